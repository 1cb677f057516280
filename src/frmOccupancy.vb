' Shows a paged grid of room tiles for the current occupancy and leads from it to the reservation,
' lookup, settings, chart and report screens. On load, the grid of labels is built once from the
' panel size. RefreshOccupancy then reloads the occupancy and reservation tables, works out the
' page count and calls ShowOccupancy, which paints one page of rows onto the labels and recomputes
' the status counters. A timer repeats that refresh. Most actions that open a reservation or
' sub-form stop the timer first, and RefreshOccupancy or StartTimer restarts it afterwards. Room
' label Tags carry ReservationDAutoID and counter label Tags carry occupancy status values; the
' click handlers read these to find a row or choose an action.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects
Public Class frmOccupancy
#Region " Form-Level Varialbes "
    ''' <summary>
    ''' Room labels in the order InitializeEnvironment creates them: row by row, left to right.
    ''' ShowOccupancy fills them in this order, so the first data row of a page goes in the top-left
    ''' tile.
    ''' </summary>
    Private MyRoomCollection As Collection
    ''' <summary>
    ''' Status icons are loaded from disk in the constructor. Any icon whose file is missing stays
    ''' Nothing, and every label that uses it is drawn without an image.
    ''' </summary>
    Private EXPECTED_CHECK_IN As Image
    Private TODAYS_CHECK_IN As Image
    Private CONINUED_STAY As Image
    Private EXPECTED_DEPARTURE As Image
    Private DIRTY_ROOM As Image
    Private VACANT_CLEAN_ROOM As Image
    Private OUT_OF_ORDER_ROOM As Image
    'Application Setting
    Private MyFont As New Font("Tahoma", 8, FontStyle.Bold)
    ''' <summary>
    ''' Number of pages from the last refresh. It is 0 when the occupancy table is empty.
    ''' </summary>
    Private _MaxPages As Integer
    ''' <summary>
    ''' Current page, counted from 1. RefreshOccupancy keeps it when the data is reloaded and only
    ''' pulls it back into the range 1.._MaxPages.
    ''' </summary>
    Private _PageNumber As Integer = 1
    ''' <summary>
    ''' Today's reservation list from LoadReservations, refreshed on each RefreshOccupancy.
    ''' SelectReservation searches it by guest name and reservation number.
    ''' </summary>
    Private _Reservations As DataTable
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' ApplySkin sets pnlMain's font here, before the Load event builds the room labels inside
        ' that panel.
        ApplySkin()
        ' The icons must be loaded before FormLoad runs InitializeEnvironment, which assigns them
        ' to the status counter labels.
        LoadOccupancyImages()
    End Sub
#End Region

#Region " Events "

#Region " Form Events "
    ''' <summary>
    ''' Builds the label grid before the first refresh. RefreshOccupancy depends on both
    ''' MyRoomCollection and the panel's control count to page the data.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        InitializeEnvironment()
        Me.Text = "DravoNix" & " " & "[" & CurrentUser.UserTitle & "]"
        ' This first refresh also starts the timer with its designer interval. The next lines set
        ' the interval to 300000 ms (five minutes) and start the timer again.
        RefreshOccupancy(Nothing, Nothing)
        tmrOccupancy.Interval = 300000
        StartTimer()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the form. For these keys to reach the form before the focused
    ''' control, the form needs KeyPreview enabled.
    ''' </summary>
    Private Sub KeyOperation(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim blnControl As Boolean
            Dim blnShift As Boolean
            Dim blnAlt As Boolean
            blnControl = e.Control
            blnShift = e.Shift
            blnAlt = False
            If blnControl And blnShift Then
                blnAlt = True
            End If
            ' Select Case True runs only the first Case whose comparison is True, so the order of
            ' the cases decides which one wins if several match.
            Select Case True
                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.Q)
                    Close()

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.F)
                    SelectReservation(Nothing, Nothing)

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.F12)
                    LoadSubMenu(lblSettings, Nothing)

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.B)
                    TodaysNewArrival()

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.P)
                    OccupancyChart()

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.O)
                    OccupancyView(Nothing, Nothing)

                Case e.KeyCode = ((e.Modifiers = Keys.Control) And Keys.D)
                    LoadSubMenu(lblPersonalAccount, Nothing)

                ' The function-key cases compare only KeyCode, so they fire whether or not Ctrl,
                ' Shift or Alt is held.
                Case e.KeyCode = Keys.F5
                    RefreshOccupancy(Nothing, Nothing)

                Case e.KeyCode = Keys.F2
                    SelectRoom(Nothing, Nothing)

                Case e.KeyCode = Keys.F3
                    txtSearch.Focus()

                Case e.KeyCode = Keys.F9
                    LoadReservation(Nothing, Nothing)

                Case e.KeyCode = Keys.F6
                    LoadSubMenu(lblCheckOutLookup, Nothing)

                Case e.KeyCode = Keys.F7
                    LoadSubMenu(lblReservationLookup, Nothing)

                Case e.KeyCode = Keys.F8
                    LoadSubMenu(lblAssignRoom, Nothing)


                Case e.KeyCode = Keys.F10
                    ReservationChart(Nothing, Nothing)

                Case e.KeyCode = Keys.F11
                    LoadSubMenu(lblAnalysis, Nothing)


                Case e.KeyCode = Keys.Home
                    ShowHideIcons(Nothing, Nothing)

                Case e.KeyCode = Keys.PageDown
                    ShowNextPage(Nothing, Nothing)

                Case e.KeyCode = Keys.PageUp
                    ShowPreviousPage(Nothing, Nothing)

                ' Enter starts a search only while the search box has focus, so Enter typed in
                ' other controls is not taken over.
                Case e.KeyCode = Keys.Enter
                    If txtSearch.Focused Then
                        SelectReservation(Nothing, Nothing)
                    End If
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region


#Region " Apply Skin & Initialize Environment "
    ''' <summary>
    ''' Applies the shared skin to the form, logo, title and search box. pnlMain's font is set here
    ''' so the room labels created later inherit it.
    ''' </summary>
    Private Sub ApplySkin()
        Skin.SkinForm(Me)
        Skin.SkinLogo(Me.picLogo)
        Skin.SkinTitle(Me.lblTitle)
        Me.txtSearch.BackColor = Skin.NarrationColor
        Me.pnlMain.Font = OccupancyLebalFont
    End Sub

    ''' <summary>
    ''' Divides pnlMain into a grid of labels with fixed width and height, spreading the leftover
    ''' space as gaps between them. Each label becomes a clickable room tile, and the status counter
    ''' labels get their icons, colours, tooltips and status Tags.
    ''' </summary>
    Private Sub InitializeEnvironment()
        Dim MyLebalWidth As Integer = OccupancyLabalWidht
        Dim MyLebalHeight As Integer = OccupancyLabalHeight
        Dim MyNewLabel As Label
        Dim MyLeft As Integer = 0
        Dim MyTop As Integer = 0
        Dim ID As Integer
        Dim MyColumns As Short
        Dim MyRows As Short
        Dim Column As Short
        Dim Row As Short
        Dim MarginLeft As Short
        Dim MarginTop As Short
        Dim MyRoomTitle As String
        Try
            ' Integer division truncates, so 878 \ 100 gives 8 columns and 8 * 100 = 800 fits
            ' within the panel.
            MyColumns = pnlMain.Width \ MyLebalWidth
            MyRows = pnlMain.Height \ MyLebalHeight
            ' The leftover width is split among the gaps between columns. With a panel 878 wide
            ' and labels 100 wide there are 8 columns, so (878 - 800) / 7 is about 11 for each
            ' gap.
            MarginLeft = (pnlMain.Width - (MyColumns * MyLebalWidth)) / (MyColumns - 1)
            ' The leftover height is divided by the row count rather than the gap count, so part
            ' of the spare height is left below the last row.
            MarginTop = (pnlMain.Height - (MyRows * MyLebalHeight)) / (MyRows)

            ID = 1
            ' A new collection is made each time, so the labels from any earlier call are no
            ' longer painted by ShowOccupancy.
            MyRoomCollection = New Collection
            For Row = 1 To MyRows
                For Column = 1 To MyColumns
                    ' Format "00" pads single digits, giving names such as lblRooms01. From 100
                    ' onward the names have three digits.
                    MyRoomTitle = "lblRooms" & Format(ID, "00")
                    'lblRooms 01,lblRooms02.... just name the table for idividual work 
                    MyNewLabel = New Label
                    MyNewLabel.Name = MyRoomTitle
                    MyNewLabel.Size = New Point(MyLebalWidth, MyLebalHeight)
                    MyNewLabel.Size = New Point(MyLebalWidth, MyLebalHeight)
                    MyNewLabel.Location() = New Point(MyLeft, MyTop)
                    MyNewLabel.BorderStyle = BorderStyle.None
                    ' The page size used for paging is pnlMain.Controls.Count. It matches the
                    ' number of room labels only when the panel holds no other controls.
                    MyNewLabel.Parent = pnlMain
                    MyNewLabel.Cursor = Cursors.Hand
                    MyNewLabel.Image = Nothing
                    MyNewLabel.BackColor = Color.Transparent
                    MyNewLabel.ForeColor = Skin.MySkin.SubTitleColor
                    MyNewLabel.TextAlign = ContentAlignment.MiddleCenter
                    MyNewLabel.BringToFront()
                    ' Every tile shares one click handler. The handler finds the clicked tile's
                    ' row from the ReservationDAutoID that ShowOccupancy stores in its Tag.
                    AddHandler MyNewLabel.Click, AddressOf ShowReservation
                    pnlMain.Controls.Add(MyNewLabel)
                    MyRoomCollection.Add(MyNewLabel)

                    ID += 1
                    ' The left edge of the next label is worked out after the current one is
                    ' placed. With width 100 and gap 11, columns 1, 2 and 3 start at 0, 111 and
                    ' 222.
                    MyLeft = Column * (MyLebalWidth + MarginLeft)
                Next
                MyLeft = 0
                ' The rows step down the same way. MyLeft goes back to 0 so every row starts at
                ' the panel's left edge.
                MyTop = Row * (MyLebalHeight + MarginTop)
            Next

            'Set occupancy status icons
            Me.lblExpectedCheckInCount.Image = EXPECTED_CHECK_IN
            Me.lblTodaysCheckInCount.Image = TODAYS_CHECK_IN
            Me.lblContinueCount.Image = CONINUED_STAY
            Me.lblExpectedDepatureCount.Image = EXPECTED_DEPARTURE
            Me.lblDirtyRoomCount.Image = DIRTY_ROOM
            Me.lblVacantCleanRoomCount.Image = VACANT_CLEAN_ROOM
            Me.lblOutofOrder.Image = OUT_OF_ORDER_ROOM

            'set ForeColor of lable
            Me.lblVacantCleanRoomCount.ForeColor = Color.Black
            Me.lblExpectedCheckInCount.ForeColor = Color.Black
            Me.lblTodaysCheckInCount.ForeColor = Color.White
            Me.lblContinueCount.ForeColor = Color.White
            Me.lblDirtyRoomCount.ForeColor = Color.White
            Me.lblOutofOrder.ForeColor = Color.White
            Me.lblExpectedDepatureCount.ForeColor = Color.White


            ' These Tags select the action in OccupancyStatusReports and OccupancyViewReport. Both
            ' handlers compare the Tag with the OccupancyStatus values.
            Me.lblVacantCleanRoomCount.Tag = AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM
            Me.lblExpectedCheckInCount.Tag = AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN
            Me.lblTodaysCheckInCount.Tag = AppENUMS.OccupancyStatus.TODAYS_CHECK_IN
            Me.lblContinueCount.Tag = AppENUMS.OccupancyStatus.CONTINUED_STAY
            Me.lblDirtyRoomCount.Tag = AppENUMS.OccupancyStatus.DIRTY_ROOM
            Me.lblOutofOrder.Tag = AppENUMS.OccupancyStatus.BLOCKED_ROOM
            Me.lblExpectedDepatureCount.Tag = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE

            Me.ttOccupancy.SetToolTip(Me.lblVacantCleanRoomCount, "Vacant Clean Rooms")
            Me.ttOccupancy.SetToolTip(Me.lblExpectedCheckInCount, "Expected Check-ins")
            Me.ttOccupancy.SetToolTip(Me.lblTodaysCheckInCount, "Todays Check-ins")
            Me.ttOccupancy.SetToolTip(Me.lblContinueCount, "Continued Stay")
            Me.ttOccupancy.SetToolTip(Me.lblDirtyRoomCount, "Dirty Rooms")
            Me.ttOccupancy.SetToolTip(Me.lblOutofOrder, "Out of Order or Under Maintenance")
            Me.ttOccupancy.SetToolTip(Me.lblExpectedDepatureCount, "Expected Depatures")
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Show Occupancy & Page Change "
    ''' <summary>
    ''' Paints one page of the occupancy table onto the room labels and then recomputes the status
    ''' counters from the whole table, not just the page.
    ''' </summary>
    Private Sub ShowOccupancy(ByVal PageNumber As Integer)
        Try
            Dim PageNo As Integer = PageNumber
            ' Index of the first row on the page. With 40 labels, page 3 starts at row (3 - 1) *
            ' 40 = 80.
            Dim DataCount As Integer = (PageNumber - 1) * pnlMain.Controls.Count
            Dim MyBuffer As DataTable
            Dim MyBufferRoomCount As Double
            Dim MyRoomLabel As Label
            Dim MyNextRoomLabel As Label
            Dim MyRow As DataRow
            Dim OccupancyStatusID As AppENUMS.OccupancyStatus
            Dim RoomNarration As String
            ' Every tile is cleared first, so on a short last page the unused tiles stay blank and
            ' their Tag is Nothing. ShowReservation ignores clicks on tiles with no Tag.
            For Each MyRoomLabel In MyRoomCollection
                With MyRoomLabel
                    .Tag = Nothing
                    .Text = Nothing
                    .Image = Nothing
                    .Cursor = Cursors.Default
                    Me.ttOccupancy.SetToolTip(MyRoomLabel, Nothing)
                End With
            Next

            For Each MyNextRoomLabel In MyRoomCollection
                ' Each label moves the row index forward one place. Labels past the end of the
                ' table fail the second check and stay cleared.
                If objBuffer.GetOccupancyTable.Rows.Count > 0 Then
                    If objBuffer.GetOccupancyTable.Rows.Count > DataCount Then
                        MyRow = objBuffer.GetOccupancyTable.Rows.Item(DataCount)
                        ' Tile text is the guest name in capitals, a blank line, then the room
                        ' title and the room category on separate lines.
                        RoomNarration = MyRow("GuestName").ToString.ToUpper & vbCrLf & vbCrLf & MyRow("RoomTitle").ToString & vbCrLf & MyRow("RoomCategory").ToString()
                        OccupancyStatusID = MyRow("OccupancyStatusID")
                        With MyNextRoomLabel
                            ' The detail row's ID is stored as text. ShowReservation quotes it in
                            ' a filter to find the same row again.
                            .Tag = MyRow("ReservationDAutoID").ToString
                            .Text = RoomNarration
                            .Image = GetOccupancyImage(OccupancyStatusID)
                            .Cursor = Cursors.Hand
                            Select Case OccupancyStatusID
                                Case AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN, AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM
                                    .ForeColor = Color.Black

                                Case AppENUMS.OccupancyStatus.TODAYS_CHECK_IN, AppENUMS.OccupancyStatus.CONTINUED_STAY _
                                    , AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE, AppENUMS.OccupancyStatus.DIRTY_ROOM _
                                    , AppENUMS.OccupancyStatus.BLOCKED_ROOM
                                    .ForeColor = Color.White
                            End Select

                            ' This second check runs after the colour chosen by status. Occupied
                            ' statuses whose ApplicableTariff gives 0 through Val, including a
                            ' blank value, are shown in yellow instead.
                            Select Case OccupancyStatusID
                                Case AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN, AppENUMS.OccupancyStatus.TODAYS_CHECK_IN _
                                    , AppENUMS.OccupancyStatus.CONTINUED_STAY, AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE
                                    If Val(MyRow("ApplicableTariff").ToString) = 0 Then
                                        .ForeColor = Color.Yellow
                                    End If
                            End Select
                        End With
                    End If
                    ' DataCount moves forward only while the table has rows; with an empty table,
                    ' every label stays blank.
                    DataCount += 1
                End If
            Next
            'Count of Room
            MyBuffer = objBuffer.GetOccupancyTable
            ' The expected check-in counter comes from a separate query of today's pending
            ' arrivals, not from the occupancy table.
            Me.lblExpectedCheckInCount.Text = Val(GetTodaysNewArrivals.Rows.Count.ToString)

            ' Each counter is a COUNT over the whole occupancy table for one status. Val turns the
            ' result into a number for the label text.
            Me.lblVacantCleanRoomCount.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM & "").ToString)
            Me.lblTodaysCheckInCount.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.TODAYS_CHECK_IN & "").ToString)
            Me.lblContinueCount.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.CONTINUED_STAY & "").ToString)

            Me.lblDirtyRoomCount.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.DIRTY_ROOM & "").ToString)
            Me.lblOutofOrder.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.BLOCKED_ROOM & "").ToString)
            Me.lblExpectedDepatureCount.Text = Val(MyBuffer.Compute("COUNT(OccupancyStatusID)", "OccupancyStatusID=" & AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE & "").ToString)

            ' Counts today's direct check-in reservation details whose RoomTitle is still "-".
            MyBufferRoomCount = DB.GetRowCount("tblReservationD", "IsDeleted=0 AND ReservationTypeID IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & ") AND DATEDIFF(d,ArrivalDateTime,GETDATE())=0 AND RoomTitle='" & "-" & "'")

            ' When such rows exist, their count replaces the arrivals count and is shown in red.
            ' Otherwise the arrivals count stays, in black.
            If MyBufferRoomCount > 0 Then
                Me.lblExpectedCheckInCount.ForeColor = Color.Red
                Me.lblExpectedCheckInCount.Text = MyBufferRoomCount.ToString
            Else
                Me.lblExpectedCheckInCount.ForeColor = Color.Black
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub


    ''' <summary>
    ''' Moves one page back and never goes below page 1.
    ''' </summary>
    Private Sub ShowPreviousPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrevious.Click
        Try
            ' The Enabled check matters for PageUp, which calls this handler directly even when
            ' RefreshOccupancy has disabled the button because there is only one page.
            If lblPrevious.Enabled = False Then Exit Sub

            _PageNumber -= 1
            If _PageNumber < 1 Then _PageNumber = 1
            ShowOccupancy(_PageNumber)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Moves one page forward and never goes past _MaxPages. The same Enabled check blocks PageDown
    ''' when there is only one page.
    ''' </summary>
    Private Sub ShowNextPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNext.Click
        Try
            If lblNext.Enabled = False Then Exit Sub

            _PageNumber += 1
            If _PageNumber > _MaxPages Then _PageNumber = _MaxPages
            ShowOccupancy(_PageNumber)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region " Refresh Occupancy "
    ''' <summary>
    ''' Reloads the occupancy and reservation data, recomputes paging and repaints the current page.
    ''' The timer, menu actions and F5 all call it, and it restarts the timer each time.
    ''' </summary>
    Private Sub RefreshOccupancy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
        Try
            ' Stopping and starting the timer here restarts the full countdown, so an automatic
            ' refresh does not follow right after a manual one.
            StopTimer()
            ShowRoomExtend()
            StartTimer()
            ShowWait(objWaiting, True, "Please Wait ...")

            ' The occupancy table is loaded for the database server's date and time, not the local
            ' clock.
            objBuffer.LoadOccupancyTable(DB.GetDateTime)
            LoadReservations()
            ' The page count is worked out before drawing, from the newly loaded table.
            _MaxPages = GetPageCount(objBuffer.GetOccupancyTable.Rows.Count, pnlMain.Controls.Count)
            ' When the data shrinks the current page is pulled back to the last page. With no rows
            ' _MaxPages is 0, and the next line then sets the page to 1.
            If _PageNumber > _MaxPages Then _PageNumber = _MaxPages
            If _PageNumber < 1 Then _PageNumber = 1
            ShowOccupancy(_PageNumber)
            ShowWait(objWaiting, False, "Please Wait ...")
            ' The paging buttons are enabled only when there are at least two pages.
            If _MaxPages = 1 Or _MaxPages = 0 Then
                Me.lblPrevious.Enabled = False
                Me.lblNext.Enabled = False
            Else
                Me.lblPrevious.Enabled = True
                Me.lblNext.Enabled = True
            End If
        Catch ex As Exception
            ' The wait indicator is hidden here too, so a failure during the reload does not leave
            ' it on screen.
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub

    ''' <summary>
    ''' Ceiling division of rows by page size. For example, 85 rows at 40 per page gives 2.125,
    ''' which becomes 2 and then 3 pages; 80 rows gives exactly 2; 0 rows gives 0.
    ''' </summary>
    Private Function GetPageCount(ByVal Rows As Integer, ByVal PageSize As Short)
        Dim PageCount As Integer = 0
        Try
            Dim MyCalculatedValue As Double = 0

            MyCalculatedValue = Rows / PageSize
            PageCount = Int(MyCalculatedValue)

            ' One page is added only when the division leaves a fraction, which covers the partly
            ' filled last page.
            If MyCalculatedValue > Int(MyCalculatedValue) Then
                PageCount += 1
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return PageCount
    End Function

    ''' <summary>
    ''' Loads today's reservation list into _Reservations for the guest and reservation number
    ''' search. If the query fails, the error is shown and the previous list is kept.
    ''' </summary>
    Private Sub LoadReservations()
        Try
            Dim MyQuery As String = LoadQuery.GetQuery(AppENUMS.Query.TODAYS_RESERVATION_LIST)
            ' The stored query uses the placeholder varDate, which is replaced with the server
            ' date in the shared date format.
            MyQuery = MyQuery.Replace("varDate", LiveLine20Functions.FormatText(DB.GetDateTime, FormatType.Date, 0))
            _Reservations = DB.ExecuteQuery(MyQuery, True)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub


#End Region

#Region "Occupancy Image Loader "
    ''' <summary>
    ''' Loads each status icon from a PNG in the application path. A missing file gives Nothing for
    ''' that status instead of an error.
    ''' </summary>
    Private Sub LoadOccupancyImages()
        Try

            Dim MyImagePath As String
            MyImagePath = (_MyPath & "ExpectedCheckIn.png")
            If IO.File.Exists(MyImagePath) Then
                ' Image.FromFile keeps the file open for as long as the image exists, so these
                ' PNGs stay locked while the form is open.
                EXPECTED_CHECK_IN = Drawing.Image.FromFile(MyImagePath)
            Else
                EXPECTED_CHECK_IN = Nothing
            End If

            MyImagePath = (_MyPath & "TodaysCheckIn.png")
            If IO.File.Exists(MyImagePath) Then
                TODAYS_CHECK_IN = Drawing.Image.FromFile(MyImagePath)
            Else
                TODAYS_CHECK_IN = Nothing
            End If

            MyImagePath = (_MyPath & "ContinuedStay.png")
            If IO.File.Exists(MyImagePath) Then
                CONINUED_STAY = Drawing.Image.FromFile(MyImagePath)
            Else
                CONINUED_STAY = Nothing
            End If

            MyImagePath = (_MyPath & "ExpectedDeparture.png")
            If IO.File.Exists(MyImagePath) Then
                EXPECTED_DEPARTURE = Drawing.Image.FromFile(MyImagePath)
            Else
                EXPECTED_DEPARTURE = Nothing
            End If

            MyImagePath = (_MyPath & "DirtyRoom.png")
            If IO.File.Exists(MyImagePath) Then
                DIRTY_ROOM = Drawing.Image.FromFile(MyImagePath)
            Else
                DIRTY_ROOM = Nothing
            End If

            MyImagePath = (_MyPath & "VacantCleenRoom.png")
            If IO.File.Exists(MyImagePath) Then
                VACANT_CLEAN_ROOM = Drawing.Image.FromFile(MyImagePath)
            Else
                VACANT_CLEAN_ROOM = Nothing
            End If


            MyImagePath = (_MyPath & "OutOfOrderRoom.png")
            If IO.File.Exists(MyImagePath) Then
                OUT_OF_ORDER_ROOM = Drawing.Image.FromFile(MyImagePath)
            Else
                OUT_OF_ORDER_ROOM = Nothing
            End If

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Maps an occupancy status to its loaded icon. A status with no case here, or an icon whose
    ''' file was missing, gives Nothing and the tile shows no image.
    ''' </summary>
    Private Function GetOccupancyImage(ByVal OccupancyStatusID As AppENUMS.OccupancyStatus) As Image
        Dim MyImage As Image = Nothing
        Try
            Select Case OccupancyStatusID
                Case AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN
                    MyImage = EXPECTED_CHECK_IN
                Case AppENUMS.OccupancyStatus.TODAYS_CHECK_IN
                    MyImage = TODAYS_CHECK_IN
                Case AppENUMS.OccupancyStatus.CONTINUED_STAY
                    MyImage = CONINUED_STAY
                Case AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE
                    MyImage = EXPECTED_DEPARTURE
                Case AppENUMS.OccupancyStatus.DIRTY_ROOM
                    MyImage = DIRTY_ROOM
                Case AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM
                    MyImage = VACANT_CLEAN_ROOM
                Case AppENUMS.OccupancyStatus.BLOCKED_ROOM
                    MyImage = OUT_OF_ORDER_ROOM
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return MyImage
    End Function

#End Region

#Region " Reservation "

#Region " Show Occupancy Status "
    'Shows Reservation on Occupancy Chart
    Private Sub ShowReservation(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Click handler for the room tiles. Blocked rooms do nothing, dirty rooms offer to mark
        ' the room clean, and any other status opens the reservation form for the tile's
        ' reservation and then refreshes the grid.
        Try
            Dim MyRow As DataRow
            Dim MyLabel As Label = CType(sender, Label)
            ' Blank tiles have no Tag, so clicking them does nothing.
            If MyLabel.Tag Is Nothing Then Exit Sub

            'Find Record From Occupancy
            MyRow = objBuffer.GetRow(objBuffer.GetOccupancyTable, "ReservationDAutoID='" & MyLabel.Tag & "'")

            If MyRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.BLOCKED_ROOM Then Exit Sub

            ' For a dirty room, confirming the prompt clears IsDirty in tblRooms for the row's
            ' category and room title, and a refresh then repaints the grid.
            If MyRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.DIRTY_ROOM Then
                Dim MyMessage As New MessageBox2("Is Room Cleaned?", "Occupancy", MessageBox2.MessageIcons.Question, , 5)
                MyMessage.ShowDialog()
                If MyMessage.GetResults = MyReturnType.MsgButton2 Then 'Yes
                    Dim MyQuery As String = ""
                    ' Single quotes in the category ID and room title are doubled so they stay
                    ' inside the SQL string literals.
                    MyQuery = "UPDATE tblRooms" & " " & "SET IsDirty='FALSE'" & " " & "WHERE RoomCategoryID='" & Replace(MyRow("RoomCategoryID").ToString, "'", "''") & "'" & " " & "AND RoomTitle='" & Replace(MyRow("RoomTitle").ToString, "'", "''") & "'"
                    DB.ExecuteQuery(MyQuery, True)
                    RefreshOccupancy(Nothing, Nothing)
                End If
                Exit Sub
            End If
            ' The timer is stopped while the reservation dialog is open so no refresh runs behind
            ' it. The RefreshOccupancy afterwards restarts it.
            StopTimer()
            Dim MyReservation As New frmReservation(MyRow("ReservationMAutoID"), False, MyTodaysDate, MyRow("RoomCategoryID"), MyRow("RoomTitle"), 1, AppENUMS.ReservationType.DIRECT_CHECK_INN)
            MyReservation.ShowDialog()
            RefreshOccupancy(Nothing, Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Find Search & Show Reservation"
    ''' <summary>
    ''' Room search: a picker over the occupancy table, prefilled with the search box text, that
    ''' returns a ReservationDAutoID and opens the reservation for that room.
    ''' </summary>
    Private Sub SelectRoom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        Try

            Dim MyRow As DataRow
            ' The picker shows room title and guest name and returns the ReservationDAutoID column
            ' of the chosen row.
            Dim objSearch As New ShowSearch("Select Room", objBuffer.GetOccupancyTable, "Room Title", "Guest Name", "ReservationDAutoID", "RoomTitle", "GuestName", True, txtSearch.Text.Trim)
            objSearch.ShowDialog()
            Dim MyResult As ShowSearch.MyResults = objSearch.GetResults

            If MyResult.ReturnType = MyReturnType.Cancelled Then Exit Sub
            ' The chosen detail ID is looked up again in the occupancy table to get the master ID,
            ' category and room needed to open the reservation.
            MyRow = objBuffer.GetRow(objBuffer.GetOccupancyTable, "ReservationDAutoID='" & objSearch.GetResults.ReturnColumnID & "'")
            If MyRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.BLOCKED_ROOM Then Exit Sub

            StopTimer()
            Dim objReservation As New frmReservation(MyRow("ReservationMAutoID").ToString, False, MyTodaysDate, MyRow("RoomCategoryID"), MyRow("RoomTitle"), 1, AppENUMS.ReservationType.DIRECT_CHECK_INN)
            objReservation.ShowDialog()
            RefreshOccupancy(Nothing, Nothing)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a reservation from the search box text. It tries an exact single match first and falls
    ''' back to a picker when there are several matches or none.
    ''' </summary>
    Private Sub SelectReservation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        Try
            Dim objSearch As ShowSearch
            Dim objReservation As frmReservation
            Dim MyBuffer As DataTable
            Dim MyBuffer1 As DataTable
            ' An empty or whitespace-only search box compares equal to Nothing, so the picker then
            ' shows all of today's reservations.
            If txtSearch.Text.Trim = Nothing Then
                objSearch = New ShowSearch("Select Guest or Reservation", _Reservations, "Reservation Number", "Guest Name", "ReservationMAutoID", "ReservationNumber", "GuestName", True)
                objSearch.ShowDialog()
                If objSearch.GetResults.ReturnType = MyReturnType.Cancelled Then Exit Sub
                StopTimer()
                objReservation = New frmReservation(objSearch.GetResults.ReturnColumnID, False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
                objReservation.ShowDialog()
                RefreshOccupancy(Nothing, Nothing)
            Else
                'Find Guest & Reservation
                MyBuffer = DB.FilterDataTable(objBuffer.GetOccupancyTable, "RoomTitle LIKE '%" & txtSearch.Text.Trim.Replace("'", "''") & "%'", "")
                ' Exactly one room whose title contains the text opens directly. For example, "10"
                ' matching rooms 101 and 110 gives two rows and falls through to the guest and
                ' reservation search.
                If MyBuffer.Rows.Count = 1 Then
                    StopTimer()
                    objReservation = New frmReservation(MyBuffer.Rows(0).Item("ReservationMautoID"), False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
                    objReservation.ShowDialog()
                    RefreshOccupancy(Nothing, Nothing)
                Else
                    ' Second attempt: a substring match on guest name or reservation number in
                    ' today's reservations, with quotes doubled for the filter expression.
                    Dim MyQuery As String = "GuestName LIKE '%" & txtSearch.Text.Trim.Replace("'", "''") & "%'" & " " & "OR ReservationNumber LIKE '%" & txtSearch.Text.Trim.Replace("'", "''") & "%'"
                    MyBuffer1 = DB.FilterDataTable(_Reservations, MyQuery, "GuestName")
                    ' With no match the picker lists all of today's reservations sorted by guest
                    ' name. With one match that reservation opens at once. With several, only the
                    ' matches are listed.
                    Select Case MyBuffer1.Rows.Count
                        Case 0
                            MyBuffer1 = DB.FilterDataTable(_Reservations, "", "GuestName")
                        Case 1
                            StopTimer()
                            objReservation = New frmReservation(MyBuffer1.Rows(0).Item("ReservationMautoID"), False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
                            objReservation.ShowDialog()
                            RefreshOccupancy(Nothing, Nothing)
                            Exit Sub
                    End Select
                    objSearch = New ShowSearch("Select Guest or Reservation", MyBuffer1, "Reservation Number", "Guest Name", "ReservationMAutoID", "ReservationNumber", "GuestName", True)
                    objSearch.ShowDialog()
                    If objSearch.GetResults.ReturnType = MyReturnType.Cancelled Then Exit Sub
                    StopTimer()
                    objReservation = New frmReservation(objSearch.GetResults.ReturnColumnID, False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
                    objReservation.ShowDialog()
                    RefreshOccupancy(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#End Region

#Region " Show Hide Icons "
    ''' <summary>
    ''' Toggles the icon panel using lblShowHide.Tag: "1" shows the panel, "-1" hides it. Any other
    ''' Tag value leaves everything unchanged.
    ''' </summary>
    Private Sub ShowHideIcons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblShowHide.Click
        Try
            Dim Status As Object
            Status = lblShowHide.Tag
            ' Callers that want the panel hidden set Tag to "-1" before calling this, so the
            ' toggle always ends hidden.
            If Status = "1" Then
                pnlIcons.Visible = True
                lblShowHide.Tag = "-1"
                lblShowHide.Text = "4"
                ttOccupancy.SetToolTip(Me.lblShowHide, "Hide Icons [Home]")
            ElseIf Status = "-1" Then
                pnlIcons.Visible = False
                lblShowHide.Tag = "1"
                lblShowHide.Text = "3"
                ttOccupancy.SetToolTip(Me.lblShowHide, "Show Hidden Icons [Home]")
            End If

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region " Load Submenu "
    ''' <summary>
    ''' Opens a sub-form chosen by the Name of the clicked label. Each choice is gated by an access
    ''' right, and the icon panel is hidden and the occupancy reloaded after the dialog closes.
    ''' Keyboard shortcuts pass the labels themselves as sender so the same name dispatch applies.
    ''' </summary>
    Private Sub LoadSubMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationLookup.Click, lblSettings.Click, lblAssignRoom.Click, lblPersonalAccount.Click, lblCheckOutLookup.Click, lblAnalysis.Click
        Try
            Dim MyLabel As Label = CType(sender, Label)
            ' A plain Form is the default. Each Case replaces it unless its access check exits
            ' first.
            Dim SelectedForm As Form = New Form
            Select Case MyLabel.Name
                Case "lblAnalysis"
                    If CheckAccessRight(AppENUMS.AccessRights.ACCESS_ANALYSIS, False, False) = False Then Exit Sub
                    SelectedForm = New frmAnalysis

                Case "lblCheckOutLookup"
                    If CheckAccessRight(AppENUMS.AccessRights.ACCESS_CHECKOUT_LOOKUP, False, False) = False Then Exit Sub
                    SelectedForm = New frmCheckOutLookup

                Case "lblReservationLookup"
                    If CheckAccessRight(AppENUMS.AccessRights.ACCESS_RESERVATION_LOOKUP, False, False) = False Then Exit Sub
                    SelectedForm = New frmReservationLookUp(-1, Nothing)

                Case "lblPersonalAccount"
                    If CheckAccessRight(AppENUMS.AccessRights.MANGE_ACCOUNT, False, False) = False Then Exit Sub
                    SelectedForm = New Accounts(objBuffer.GetMembers, "ContactManagerAutoID", "ContactTitle", "MembershipNumber")

                Case "lblAssignRoom"
                    If CheckAccessRight(AppENUMS.AccessRights.ACCESS_ASSIGN_ROOM, False, False) = False Then Exit Sub
                    SelectedForm = New frmAssignRoom()
                Case "lblSettings"
                    ' Settings first shows a picker of five setup screens, numbered 0 to 4. The
                    ' numbers become the ReturnValue tested below.
                    Dim MyBuffer As New DataTable
                    Dim MyRow As DataRow
                    MyBuffer.Columns.Add("FormID", Type.GetType("System.Int32"))
                    MyBuffer.Columns.Add("FormTitle")
                    MyRow = MyBuffer.NewRow
                    MyRow("FormID") = 0
                    MyRow("FormTitle") = "Configuration"
                    MyBuffer.Rows.Add(MyRow)
                    MyRow = MyBuffer.NewRow
                    MyRow("FormID") = 1
                    MyRow("FormTitle") = "Manage Room Setup"
                    MyBuffer.Rows.Add(MyRow)

                    MyRow = MyBuffer.NewRow
                    MyRow("FormID") = 2
                    MyRow("FormTitle") = "Manage Service"
                    MyBuffer.Rows.Add(MyRow)

                    MyRow = MyBuffer.NewRow
                    MyRow("FormID") = 3
                    MyRow("FormTitle") = "Manage Property"
                    MyBuffer.Rows.Add(MyRow)

                    MyRow = MyBuffer.NewRow
                    MyRow("FormID") = 4
                    MyRow("FormTitle") = "Environment Settings"
                    MyBuffer.Rows.Add(MyRow)

                    Dim SelectedModule As New ShowChoice("Setup", ShowChoice.FORM_MODE.Deactivated, MyBuffer, "FormID", "FormTitle")
                    SelectedModule.ShowDialog()
                    Dim MyResults As ShowChoice.MyResults = SelectedModule.GetResults
                    ' Cancelling the settings picker still hides the icon panel, but nothing is
                    ' reloaded.
                    If MyResults.ReturnType = MyReturnType.Cancelled Then
                        lblShowHide.Tag = "-1"
                        ShowHideIcons(Nothing, Nothing)
                        Exit Sub

                    Else
                        MyResults = SelectedModule.GetResults
                        Select Case MyResults.ReturnValue
                            Case 0, 4
                                ' Configuration and Environment Settings need their own authentication
                                ' dialog instead of the access-right check the other choices use.
                                Dim objAu As New Authentication(AppENUMS.AccessRights.CONFIGURATION_ACCESS, True)
                                objAu.ShowDialog()
                                Dim MyE As Authentication.MyResults = objAu.GetResults
                                If MyE.ReturnType = MyReturnType.Cancelled Then Exit Sub
                                SelectedForm = If(MyResults.ReturnValue = 0, New frmGlobalSettings, New frmEnvironmentSettings)

                            Case 1
                                If CheckAccessRight(AppENUMS.AccessRights.ACCESS_ROOM_SETUP, False, False) = False Then Exit Sub
                                SelectedForm = New frmRoomSetup

                            Case 2
                                If CheckAccessRight(AppENUMS.AccessRights.ACCESS_SERVICES, False, False) = False Then Exit Sub
                                SelectedForm = New frmServices

                            Case 3
                                If CheckAccessRight(AppENUMS.AccessRights.ACCESS_PROPERTY, False, False) = False Then Exit Sub
                                SelectedForm = New frmProperty
                        End Select
                    End If
            End Select

            ' The timer is stopped for the sub-form's modal lifetime. RefreshOccupancy below
            ' restarts it.
            StopTimer()
            SelectedForm.ShowDialog()
            lblShowHide.Tag = "-1"
            ShowHideIcons(Nothing, Nothing)
            ' objBuffer is replaced with a new Buffer before the refresh, so the reload reads
            ' through a fresh instance after the sub-form may have changed setup data.
            objBuffer = New Buffer
            RefreshOccupancy(Nothing, Nothing)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Reservation Chart & Occupancy Status Reports "
    ''' <summary>
    ''' Opens the reservation chart after the access check, using the standard or classic layout
    ''' depending on the chart mode setting, then refreshes the grid.
    ''' </summary>
    Private Sub ReservationChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationChart.Click
        Try
            If CheckAccessRight(AppENUMS.AccessRights.RESERVATION_CHART_ACCESS, False, False) = False Then Exit Sub

            StopTimer()
            Dim MyForm As New Form
            If objSetting.ReservationChartModeID = AppENUMS.ChartMode.STANDARD Then
                MyForm = New frmReservationChart(False)
            Else
                MyForm = New frmReservationClassicChart(False)
            End If
            MyForm.ShowDialog()
            RefreshOccupancy(Nothing, Nothing)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#Region " Occupancy Status Report "

    ''' <summary>
    ''' Wired only to the vacant clean and expected check-in counters, so only those two Tag values
    ''' lead to an action. The other listed statuses do nothing here.
    ''' </summary>
    Private Sub OccupancyStatusReports(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVacantCleanRoomCount.Click, lblExpectedCheckInCount.Click
        Try
            Dim sndr As Label = CType(sender, Label)
            ' The Tag holds the status value set in InitializeEnvironment, so the counter's
            ' meaning, not its name, selects the case.
            Select Case sndr.Tag
                Case AppENUMS.OccupancyStatus.BLOCKED_ROOM

                Case AppENUMS.OccupancyStatus.CONTINUED_STAY

                Case AppENUMS.OccupancyStatus.DIRTY_ROOM

                Case AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN
                    If CheckAccessRight(AppENUMS.AccessRights.ACCESS_ASSIGN_ROOM, False, False) = False Then Exit Sub
                    StopTimer()
                    Dim objAssignRooms As New frmAssignRoom
                    objAssignRooms.ShowDialog()
                    RefreshOccupancy(Nothing, Nothing)

                Case AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE

                Case AppENUMS.OccupancyStatus.TODAYS_CHECK_IN

                Case AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM
                    'Show Vacant Room 
                    Dim dtVacantRooms As DataTable = DB.FilterDataTable(objBuffer.GetOccupancyTable, "OccupancyStatusID=" & AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM & "", "RoomTitle")
                    ' Lists only vacant clean rooms, sorted by room title, and returns the
                    ' ReservationMAutoID of the chosen row.
                    Dim objSCh As New ShowChoice("Select Room", ShowChoice.FORM_MODE.Deactivated, dtVacantRooms, "ReservationMAutoID", "RoomTitle", True)
                    objSCh.ShowDialog()
                    Dim MyResult As ShowChoice.MyResults = objSCh.GetResults
                    If MyResult.ReturnType = MyReturnType.Cancelled Then Exit Sub

                    ' The chosen ID is looked up in the same filtered table. With no match the
                    ' handler exits before anything is opened.
                    Dim drRow As DataRow = objBuffer.GetRow(dtVacantRooms, "ReservationMAutoID='" & objSCh.GetResults.ReturnValue & "'")
                    If drRow Is Nothing Then
                        Exit Sub
                    End If

                    StopTimer()
                    Dim frmR As New frmReservation(drRow("ReservationMAutoID").ToString, False, MyTodaysDate, drRow("RoomCategoryID"), drRow("RoomTitle"), 1, AppENUMS.ReservationType.DIRECT_CHECK_INN)
                    frmR.ShowDialog()
                    RefreshOccupancy(Nothing, Nothing)
            End Select

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#End Region

#Region " Set Refresh Time "
    ''' <summary>
    ''' Every timer tick reloads the grid. Because RefreshOccupancy stops and restarts the timer,
    ''' each tick begins a new full interval.
    ''' </summary>
    Private Sub AutoRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOccupancy.Tick
        RefreshOccupancy(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Lets a user with the access right set the auto refresh interval in minutes.
    ''' </summary>
    Private Sub SetRefreshTime(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetRefreshTime.Click
        Try
            If CheckAccessRight(AppENUMS.AccessRights.SET_REFRESH_TIMER, False, False) = False Then Exit Sub
            ' The dialog shows the current interval in minutes, for example 300000 ms as 5.
            Dim MyRefreshTimeBox As New NumericInputBox("Auto Refresh Time", tmrOccupancy.Interval / 60000, Nothing)
            MyRefreshTimeBox.ShowDialog()
            Dim MyResult As NumericInputBox.MyResults = MyRefreshTimeBox.GetResults
            If MyResult.ReturnType = MyReturnType.MsgButton2 Then
                StopTimer()
                ' A value of 0 is treated as one minute, so the interval is never set to zero.
                If MyRefreshTimeBox.GetResults.ReturnValue = 0 Then
                    tmrOccupancy.Interval = 60000
                Else
                    ' Fractional minutes are allowed. For example, 2.5 becomes 150000 ms.
                    tmrOccupancy.Interval = Int(MyRefreshTimeBox.GetResults.ReturnValue * 60000)
                End If
                StartTimer()
            End If

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Occupancy Status View Report "
    ''' <summary>
    ''' Exports a CSV of the occupancy details for one counter: today's check-ins, continued stays
    ''' or expected departures. It keeps only rooms that have that status in the loaded occupancy
    ''' table, appends a totals row and formats the money columns.
    ''' </summary>
    Private Sub OccupancyViewReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTodaysCheckInCount.Click, lblContinueCount.Click, lblExpectedDepatureCount.Click
        Dim Msg As String = Nothing
        ' The wait indicator is shown before the Try block. Every exit path below, including the
        ' error path, hides it again.
        ShowWait(objWaiting, True, "Please Wait ...")
        Try
            Dim MyRow As DataRow
            Dim MyRows() As DataRow
            Dim MyBuffer As DataTable

            Dim MyNewBuffer As DataTable
            Dim MyNewRow As DataRow
            Dim objAnalysis As Analysis
            Dim MyLabel As Label

            MyLabel = CType(sender, Label)
            objAnalysis = New Analysis
            MyBuffer = objBuffer.GetOccupancyTable
            MyNewBuffer = DB.FilterDataTable(objAnalysis.GetOccupancyDetails(MyTodaysDate), "", "") 'Form the Reservation

            ' The clicked counter's Tag picks the status used for filtering and the export title.
            Select Case MyLabel.Tag
                Case AppENUMS.OccupancyStatus.TODAYS_CHECK_IN
                    Msg = "Todays New Arrival"
                    ' The loop runs over the array returned by Select, not over Rows, so rows can
                    ' be removed from the table during the loop without breaking it.
                    For Each MyRow In MyNewBuffer.Select
                        ' Rows with a blank arrival are dropped before the room is checked against
                        ' the occupancy table.
                        If MyRow("Arrival").ToString.Trim = Nothing Then
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        End If

                        'check Wther Row is  panding
                        MyRows = MyBuffer.Select("RoomTitle='" & MyRow("RoomTitle") & "'" & " AND OccupancyStatusID=" & AppENUMS.OccupancyStatus.TODAYS_CHECK_IN & "")
                        ' A row is kept only if the occupancy table has the same room title with
                        ' the status being reported.
                        If MyRows.Length = 0 Then
                            'Not able to Find any data this mens he is walked In 
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        Else
                            ' A blank reference name is filled with a fixed placeholder so the
                            ' export always shows a reference.
                            If MyRow("ReferanceName").ToString = Nothing Then
                                'No Aauthorised Person Called
                                MyRow("ReferanceName") = "0 Walkin Customer"
                            End If
                        End If
                    Next

                Case AppENUMS.OccupancyStatus.CONTINUED_STAY
                    Msg = "Continue Stay"
                    For Each MyRow In MyNewBuffer.Select
                        If MyRow("Arrival").ToString.Trim = Nothing Then
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        End If

                        'check Wther Row is  panding
                        MyRows = MyBuffer.Select("RoomTitle='" & MyRow("RoomTitle") & "'" & " AND OccupancyStatusID=" & AppENUMS.OccupancyStatus.CONTINUED_STAY & "", "")
                        If MyRows.Length = 0 Then
                            'Not able to Find any data this mens he is walked In 
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        Else
                            If MyRow("ReferanceName").ToString = Nothing Then
                                'No Aauthorised Person Called
                                MyRow("ReferanceName") = "0 Walkin Customer"
                            End If
                        End If
                    Next
                Case AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE
                    Msg = "Expected Depatures"
                    For Each MyRow In MyNewBuffer.Select
                        If MyRow("Arrival").ToString.Trim = Nothing Then
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        End If

                        'check Wther Row is  panding
                        MyRows = MyBuffer.Select("RoomTitle='" & MyRow("RoomTitle") & "'" & " AND OccupancyStatusID=" & AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE & "")
                        If MyRows.Length = 0 Then
                            'Not able to Find any data this mens he is walked In 
                            MyNewBuffer.Rows.Remove(MyRow)
                            Continue For
                        Else
                            If MyRow("ReferanceName").ToString = Nothing Then
                                'No Aauthorised Person Called
                                MyRow("ReferanceName") = "0 Walkin Customer"
                            End If
                        End If
                    Next

            End Select
            'Check Wether Buffer is Blank
            If MyNewBuffer.Rows.Count = 0 Then
                ' With nothing left after filtering, no file is produced and the indicator is
                ' hidden before returning.
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            Else
                ' The totals row is added after filtering, so its sums cover only the kept rows.
                ' Its text columns are empty.
                MyRow = MyNewBuffer.NewRow
                MyRow("Tariff") = MyNewBuffer.Compute("SUM(Tariff)", "")
                MyRow("ExtraGuestTarrif") = MyNewBuffer.Compute("SUM(ExtraGuestTarrif)", "")
                MyRow("LuxaryTax") = MyNewBuffer.Compute("SUM(LuxaryTax)", "")
                MyRow("LuxaryTax") = MyNewBuffer.Compute("SUM(LuxaryTax)", "")
                MyRow("ServiceTax") = MyNewBuffer.Compute("SUM(ServiceTax)", "")
                MyRow("NetAmount") = MyNewBuffer.Compute("SUM(NetAmount)", "")
                MyNewBuffer.Rows.Add(MyRow)

                ' The export table uses display column names. Amount columns are strings because
                ' they hold already formatted money text.
                Dim objT As New DataTable
                With objT.Columns
                    .Add("Room Title", Type.GetType("System.String"))
                    .Add("Category Title", Type.GetType("System.String"))
                    .Add("Guest Name", Type.GetType("System.String"))
                    .Add("Referance", Type.GetType("System.String"))
                    .Add("Arrival", Type.GetType("System.String"))
                    .Add("Departure", Type.GetType("System.String"))
                    .Add("Adults", Type.GetType("System.Int32"))
                    .Add("Children", Type.GetType("System.Int32"))
                    .Add("Applicable Tariff", Type.GetType("System.String"))
                    .Add("Extra Guest Tarrif", Type.GetType("System.String"))
                    .Add("Luxary Tax", Type.GetType("System.String"))
                    .Add("Service Tax", Type.GetType("System.String"))
                    .Add("Net Amount", Type.GetType("System.String"))
                End With
                For Each MyRow In MyNewBuffer.Rows
                    MyNewRow = objT.NewRow
                    With MyNewRow
                        .Item("Room Title") = MyRow("RoomTitle").ToString
                        .Item("Category Title") = MyRow("CategoryTitle").ToString
                        .Item("Guest Name") = MyRow("GuestName").ToString
                        .Item("Referance") = MyRow("ReferanceName").ToString
                        .Item("Arrival") = MyRow("Arrival").ToString
                        .Item("Departure") = MyRow("Departure").ToString
                        .Item("Adults") = MyRow("Adults")
                        .Item("Children") = MyRow("Children")
                        .Item("Applicable Tariff") = LiveLine20Functions.FormatText(MyRow("Tariff"), FormatType.Money, 0)
                        .Item("Extra Guest Tarrif") = LiveLine20Functions.FormatText(MyRow("ExtraGuestTarrif"), FormatType.Money, 0)
                        ' Tax columns are rounded to the configured tax rounding digits, while the
                        ' tariff, extra guest tariff and net amount columns use 0.
                        .Item("Luxary Tax") = LiveLine20Functions.FormatText(MyRow("LuxaryTax"), FormatType.Money, objSetting.TaxAmountRoundingDigits)
                        .Item("Service Tax") = LiveLine20Functions.FormatText(MyRow("ServiceTax"), FormatType.Money, objSetting.TaxAmountRoundingDigits)
                        .Item("Net Amount") = LiveLine20Functions.FormatText(MyRow("NetAmount"), FormatType.Money, 0)
                    End With
                    objT.Rows.Add(MyNewRow)
                Next

                MyNewBuffer.Columns.Remove("RoomCategoryID")
                ' The file name and heading both come from Msg, for example "Continue Stay.csv",
                ' with the business date added as a subtitle.
                DB.ExportCSV(objT, Msg & "." & "csv", Msg, "As on " & LiveLineD20.LiveLine20Functions.FormatText(MyTodaysDate, FormatType.Date, 0) & vbCrLf)
                ShowWait(objWaiting, False, "Please Wait ...")
            End If
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Revenure Report "
    ''' <summary>
    ''' Builds and prints the occupancy chart. It counts occupied rooms per room category, totals
    ''' guests and tariff, tallies today's arrivals, departures and continued stays, and fills those
    ''' figures into the generated HTML.
    ''' </summary>
    Private Sub OccupancyChart()
        Try
            Dim MyHtml As String
            Dim MyBuffer As DataTable
            Dim MyRow As DataRow
            Dim MyRows() As DataRow
            Dim myDataSet As New DataSet
            Dim objAnalysis As New Analysis
            Dim MyExpectedDeparture As Integer
            Dim MyNewArrival As Integer
            Dim MyContinueStay As Integer
            Dim MyArrivalDate As Date
            Dim MyDepartureDate As Date

            ' Buffer of DaraBase;
            MyBuffer = objAnalysis.GetOccupancyDetails(MyTodaysDate)
            ' One row per room category holding its total rooms and its occupied count. This
            ' becomes the second table handed to the report.
            Dim MyRoomTable As New DataTable
            MyRoomTable.Columns.Add("RoomType")
            MyRoomTable.Columns.Add("OccupiedRoomCount", GetType(Integer))
            MyRoomTable.Columns.Add("TotalRoomCount", GetType(Integer))

            Dim intOccupied As Integer = 0
            ' For each category row the table is searched again by title, and the first match
            ' supplies the data. If two categories share a title, both rows use the first one's
            ' figures.
            For Each MyRow In objBuffer.GetRoomCategory.Rows
                MyRows = objBuffer.GetRoomCategory.Select("CategoryTitle='" & MyRow("CategoryTitle") & "'")
                If MyRows.Length > 0 Then
                    MyRow = MyRoomTable.NewRow
                    MyRow("RoomType") = MyRows(0).Item("CategoryTitle").ToString
                    MyRow("TotalRoomCount") = MyRows(0).Item("TotalRooms")
                    ' A room counts as occupied when its occupancy row has a non-blank GuestName.
                    ' Val turns an empty Compute result into 0.
                    intOccupied = Val(MyBuffer.Compute("COUNT(RoomCategoryID)", "GuestName<>'' AND  RoomCategoryID=" & MyRows(0).Item("RoomCategoryID") & " ").ToString)
                    MyRow("OccupiedRoomCount") = intOccupied
                    MyRoomTable.Rows.Add(MyRow)
                End If
            Next
            ' The tables are passed in this order, occupancy details first and then room counts,
            ' through myDataSet.Tables.
            myDataSet.Tables.Add(MyBuffer)
            myDataSet.Tables.Add(MyRoomTable)

            Dim objReport1 As New LiveLineD20.Report30(DB.SqlConnection, ApplicationInfo.ApplicationAutoID)

            MyHtml = objReport1.Generate(LiveLineD20.AppConst.OCCUPANY_CHART, myDataSet.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            ' Only rows with an arrival value are included in the three tallies below.
            MyRows = MyBuffer.Select("Arrival<>''")
            MyNewArrival = 0
            MyExpectedDeparture = 0
            MyContinueStay = 0

            If MyRows.Length > 0 Then
                For Each MyRow In MyRows
                    ' 1 EXPECTED CHECKIN
                    MyArrivalDate = MyRow("Arrival")
                    ' These tallies compare calendar dates, year included. An arrival on 30 Dec
                    ' seen on 2 Jan is not today's arrival but counts as a continued stay.
                    If MyArrivalDate.Date = MyTodaysDate.Date Then
                        MyNewArrival += 1
                    End If
                    'Expected deparature
                    MyDepartureDate = MyRow("Departure")
                    ' A departure counts when its calendar date is today, whatever the time of
                    ' day.
                    If MyDepartureDate.Date = MyTodaysDate.Date Then
                        MyExpectedDeparture += 1
                    End If
                    'Expected First Day of Continue Stay
                    MyArrivalDate = MyRow("Arrival")
                    ' A continued stay arrived before today and departs after the business date,
                    ' compared as full date-times.
                    If (MyArrivalDate.Date < MyTodaysDate.Date) And (MyDepartureDate > MyTodaysDate) Then
                        MyContinueStay += 1
                    End If
                Next
            End If
            MyHtml = MyHtml.Replace("varOrganizationTitle", objProperty.PrintTitle)
            MyHtml = MyHtml.Replace("varDate", LiveLineD20.LiveLine20Functions.FormatText(MyTodaysDate, FormatType.Date, 0))

            MyHtml = MyHtml.Replace("varRoomCount1", MyRoomTable.Compute("SUM(OccupiedRoomCount)", "").ToString)
            ' House count is adults plus children over all occupancy rows. Val makes it 0 when the
            ' table is empty and the sums are null.
            MyHtml = MyHtml.Replace("varHouseCount1", Val(MyBuffer.Compute("SUM(Adults)+SUM(Children)", "").ToString))
            MyHtml = MyHtml.Replace("varRevenue", LiveLineD20.LiveLine20Functions.FormatText(Val(MyBuffer.Compute("SUM(tariff)", "").ToString), FormatType.Money, 0))
            MyHtml = MyHtml.Replace("varNewArrival", MyNewArrival)
            MyHtml = MyHtml.Replace("varExpectedDeparture", MyExpectedDeparture)
            MyHtml = MyHtml.Replace("varContinuedGuest", MyContinueStay)

            MyBrowserPrint10.Print(MyHtml, True)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns today's pending direct and frozen check-ins that already have a room, for the
    ''' current location. On failure it shows the error and returns an empty table. ShowOccupancy
    ''' uses its row count for the expected check-in counter.
    ''' </summary>
    Private Function GetTodaysNewArrivals() As DataTable
        Dim mybuffer As New DataTable
        Try
            ' Only detail and category rows not marked deleted are joined, and DATEDIFF with day
            ' units against GetDate() keeps arrivals dated today on the server clock.
            Dim MyQuery As String = "SELECT" & vbTab & "RoomTitle,CategoryTitle,GuestName,ArrivalDateTime AS Arrival,CheckOutDateTime AS Departure" & " " & "FROM" & vbTab & "tblReservationD" & " " & "INNER JOIN tblRoomCategory ON tblReservationD.RoomCategoryID=tblRoomCategory.RoomCategoryID AND tblReservationD.IsDeleted=0 AND tblRoomCategory.IsDeleted=0" & " " & "WHERE DATEDIFF(d,ArrivalDateTime,GetDate()) =0" & " " & "AND ReservationTypeID IN(" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.FROZEN_CHECK_IN & ")" & " " & "AND RoomStatusID IN (" & AppENUMS.ReservationStatus.PENDING & ")" & " " & "AND tblReservationD.PropertyID='varProperty'" & " " & "AND RoomTitle <> '-'" & " " & "ORDER BY RoomTitle,ArrivalDateTime"
            ' The varProperty placeholder is replaced with the current location ID, with any
            ' quotes doubled.
            MyQuery = MyQuery.Replace("varProperty", Replace(CStr(CurrentUser.LocationID), "'", "''"))
            mybuffer = DB.ExecuteQuery(MyQuery, True)

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return mybuffer
    End Function

    ''' <summary>
    ''' Offers a choice between the occupancy chart and the new arrivals report, and runs the one
    ''' chosen. The choice IDs are the strings "1" and "2".
    ''' </summary>
    Private Sub OccupancyView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOccupancyView.Click
        Try
            Dim MyBuffer As New DataTable
            Dim MyRow As DataRow
            Dim MyChoice As ShowChoice
            MyBuffer.Columns.Add("ID")
            MyBuffer.Columns.Add("Title")
            MyRow = MyBuffer.NewRow
            MyRow("ID") = "1"
            MyRow("Title") = "Occupancy Chart"
            MyBuffer.Rows.Add(MyRow)
            MyRow = MyBuffer.NewRow
            MyRow("ID") = "2"
            MyRow("Title") = "Todays New Arrivals"
            MyBuffer.Rows.Add(MyRow)
            MyChoice = New ShowChoice("Todays Chart", ShowChoice.FORM_MODE.Activated, MyBuffer, "ID", "Title")
            MyChoice.ShowDialog()
            Dim MyResult As ShowChoice.MyResults = MyChoice.GetResults
            If MyResult.ReturnType = MyReturnType.Cancelled Then Exit Sub
            Select Case MyResult.ReturnValue
                Case "1"
                    OccupancyChart()
                Case "2"
                    TodaysNewArrival()
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Start & Stop Timer "


#Region " Start & Stop Timer "
    ''' <summary>
    ''' Stop and Enabled = False have the same effect on a WinForms Timer; both are set here.
    ''' </summary>
    Private Sub StopTimer()
        tmrOccupancy.Stop()
        tmrOccupancy.Enabled = False
    End Sub

    ''' <summary>
    ''' Starting the timer begins a full interval from now.
    ''' </summary>
    Private Sub StartTimer()
        tmrOccupancy.Enabled = True
        tmrOccupancy.Start()
    End Sub
    ''' <summary>
    ''' Opens the About dialog with the timer stopped, then restarts the timer without reloading the
    ''' grid.
    ''' </summary>
    Private Sub About(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click
        StopTimer()
        Dim MyAbout As New LiveLineD20.About()
        MyAbout.ShowDialog()
        StartTimer()
    End Sub

#End Region

    ''' <summary>
    ''' Opens a blank reservation form for a new reservation.
    ''' </summary>
    Private Sub LoadReservation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservation.Click
        Try
            StopTimer()
            Dim objReservation As New frmReservation(Nothing, False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
            objReservation.ShowDialog()
            ' Unlike most other dialogs, this one only restarts the timer. The grid stays as it
            ' was until the next tick or a manual refresh.
            StartTimer()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region


#Region " Todays New Arrival "
    ''' <summary>
    ''' Prints today's new arrivals report from GetTodaysNewArrivals, with the property title and
    ''' date filled in and the footer placeholder removed.
    ''' </summary>
    Private Sub TodaysNewArrival()
        Try
            Dim MyDate As Date = MyTodaysDate
            Dim MyBuffer As DataTable
            Dim myDataSet As New DataSet
            Dim MyHtml As String = Nothing

            MyBuffer = GetTodaysNewArrivals()

            ' With no arrivals nothing is printed.
            If MyBuffer.Rows.Count = 0 Then
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            myDataSet.Tables.Add(MyBuffer)
            MyHtml = MyReport.Generate(AppConst.REPORT_OCCUPANCY_NEW_ARIVALL_CHECK_IN, myDataSet.Tables, LiveLineD20.DLLObjects.CurrentUser.OrganizationID, LiveLineD20.DLLObjects.CurrentUser.LocationID)

            MyHtml = MyHtml.Replace("varOrganizationTitle", objProperty.PropertyTitle)
            MyHtml = MyHtml.Replace("varDate", LiveLine20Functions.FormatText(MyDate, FormatType.Date, 0))
            MyHtml = MyHtml.Replace("varFooter", "")
            ' Printing is skipped when the generated HTML is empty.
            If MyHtml <> Nothing Then
                MyBrowserPrint10.Print(MyHtml, True)
            End If
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Form Close "
    ''' <summary>
    ''' Asks for confirmation before closing the form.
    ''' </summary>
    Private Sub FormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click

        Dim MyMessage As New MessageBox2("Are you sure you want to exit?", "DravoNix", MessageBox2.MessageIcons.Question, , 5)
        MyMessage.ShowDialog()
        ' Only a Cancelled result keeps the form open; any other result goes on to close it.
        If MyMessage.GetResults = MyReturnType.Cancelled Then Exit Sub
        ' The timer is stopped before closing so no refresh tick runs on a form that is closing.
        StopTimer()
        Me.Close()
    End Sub
#End Region

#End Region

End Class
