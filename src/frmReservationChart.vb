' Shows a day-by-day room availability chart for one room category over a date range, and lets the
' user export it, switch category, change dates and open booking or look-up forms. The selected
' category is kept in lblCategoryTitle (Tag holds the RoomCategoryID, Text the display string),
' and the range is kept as the text of lblFromDate and lblToDate. Each rebuild reads those labels.
' Load fills the category and tariff tables and then calls SetReservationChart, which builds a
' fresh table through GetReservationChart, binds it to the grid and colours the rows. Every later
' change (category pick, next/previous, date edit, refresh, return from a booking form) ends in
' that same call, and the keyboard handler routes shortcuts to the click handlers.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

Public Class frmReservationChart

#Region "Variables"
    ''' <summary>
    ''' Category rows, with an added CategoryCount display column, and the tariff table, both loaded
    ''' once in FormLoad and read by every rebuild and by the category picker and navigation.
    ''' </summary>
    Private _dtCategory, _dtTariff As DataTable
    ''' <summary>
    ''' Table behind the grid. CreateVirtualTable replaces it on every GetReservationChart call, so
    ''' it always holds the most recent build.
    ''' </summary>
    Private _dtReservationChart As DataTable
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Skinning and layout run here, before Load. When HideAnotherChart is True the classic-chart
    ''' label is disabled. A disabled label raises no Click, and the F10 shortcut also checks
    ''' Enabled, so the classic chart cannot be opened from this form.
    ''' </summary>
    Public Sub New(Optional ByVal HideAnotherChart As Boolean = False)
        InitializeComponent()
        ApplySkin()
        If HideAnotherChart Then lblReservationClassicChart.Enabled = Not HideAnotherChart
    End Sub
#End Region

#Region "Form Events"
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The server date becomes the default range start. ShowDate later uses it as the
            ' replacement for any date earlier than the server date.
            MyTodaysDate = DB.GetDateTime(0)
            lblFromDate.Text = FormatText(MyTodaysDate, FormatType.Big_Date, 0)
            lblToDate.Text = FormatText(MyTodaysDate.AddMonths(1), FormatType.Big_Date, 0)
            ' Tariffs are cached here so that GetReservationChart can price each day without
            ' another load.
            _dtTariff = objBuffer.GetTariff

            ' Only categories not marked deleted are kept, ordered by RoomCategoryID.
            ' NextPreviousCategory steps through them in this row order.
            _dtCategory = DB.FilterDataTable(objBuffer.GetRoomCategory, "IsDeleted=0", " RoomCategoryID")
            _dtCategory.Columns.Add("CategoryCount")
            For Each Dr As DataRow In _dtCategory.Rows
                ' Builds the picker and label text as title plus room count; for example, a
                ' category with CategoryTitle Deluxe and TotalRooms 10 becomes "Deluxe [10] ".
                Dr("CategoryCount") = Dr("CategoryTitle").ToString & " [" & Dr("TotalRooms").ToString & "] "
            Next
            'bind color to available room
            '0 free - red 
            '<total   - yellow
            '= total  - green
            If _dtCategory.Rows.Count = 0 Then
                ' With no categories the chart is never built and the category Tag stays unset,
                ' which makes NextPreviousCategory return at once.
                Dim objMessageBox As New MessageBox2("No results are found", "No results are found", MessageBox2.MessageIcons.Icon_Information, True, 5, Nothing, False)
                objMessageBox.ShowDialog()
                Exit Sub
            End If
            ' The first category becomes the default selection: Tag gets its ID for queries and
            ' lookups, and Text gets its display string.
            lblCategoryTitle.Tag = _dtCategory.Rows(0).Item("RoomCategoryID")
            lblCategoryTitle.Text = _dtCategory.Rows(0).Item("CategoryCount").ToString
            Call SetReservationChart()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode

                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    Me.Close()

                Case Keys.E And e.Modifiers = Keys.Control
                    CategoryWiseReservationChart(Nothing, Nothing)

                Case Keys.R And e.Modifiers = Keys.Control
                    ShowReservationReport(Nothing, Nothing)


                Case Keys.NumPad1 And e.Modifiers = Keys.Control, Keys.D1 And e.Modifiers = Keys.Control
                    ShowDate(lblFromDate, Nothing)

                Case Keys.NumPad2 And e.Modifiers = Keys.Control, Keys.D2 And e.Modifiers = Keys.Control
                    ShowDate(lblToDate, Nothing)

                Case Keys.Left And e.Modifiers = Keys.Control
                    NextPreviousCategory(lblNavigatePrevious, Nothing)

                Case Keys.Right And e.Modifiers = Keys.Control
                    NextPreviousCategory(lblNavigateNext, Nothing)

                ' Return in the search box recolours the grid by the requested room count. Return
                ' in a focused, non-empty grid builds cell event arguments from the current cell
                ' and goes through ChangeContains, the same path as a double-click.
                Case Keys.Return
                    If nudSearch.Focused Then
                        Call SetColorToGridOnSearch(Convert.ToInt32(nudSearch.Value))
                    ElseIf dgvRservationChart.RowCount = 0 Then
                        Exit Sub
                    ElseIf dgvRservationChart.Focused Then
                        Dim e1 As New DataGridViewCellEventArgs(dgvRservationChart.CurrentCell.ColumnIndex, dgvRservationChart.CurrentCell.RowIndex)
                        ChangeContains(dgvRservationChart, e1)
                    End If


                Case Keys.F3
                    ' Focuses the search box and selects its first two characters, so a typed
                    ' number replaces the value.
                    nudSearch.Focus()
                    nudSearch.Select(0, 2)
                ' Plain arrow keys and F4 move focus to the grid.
                Case Keys.Up, Keys.Down, Keys.F4, Keys.Left, Keys.Right
                    dgvRservationChart.Focus()

                Case Keys.F5 : Call RefreshData(Nothing, Nothing)

                Case Keys.F7 : Call ShowCategoryTitle(Nothing, Nothing)

                ' The F10 shortcut honours the same Enabled flag the constructor may clear.
                Case Keys.F10 : If lblReservationClassicChart.Enabled Then Call ShowReservationClassicChart(Nothing, Nothing)

            End Select
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Reservation Chart"
    Private Sub SetReservationChart()
        Try
            ' The date range and category come from the labels, so callers set the labels first
            ' and then call this.
            dgvRservationChart.DataSource = GetReservationChart(CType(lblFromDate.Text, Date), CType(lblToDate.Text, Date), CType(lblCategoryTitle.Tag, Integer))
            ' Colours are applied right after binding, because each rebuild gives the grid new
            ' rows.
            Call SetColorToGrid()
            'Iterate serialnumber
            For Each Dr As DataRow In _dtReservationChart.Rows
                ' Each serial number is raised by one after binding. The relative order stays the
                ' same, and SortReservationDate relies on that order.
                Dr("SerialNumber") += 1
            Next
            ' The header caption shows how many days, meaning grid rows, the range produced.
            lblReservationDate.Text = "Reservation Date [" & dgvRservationChart.RowCount.ToString & "]"
            ' The tooltip repeats the trimmed category text.
            ttReservationChart.SetToolTip(lblCategoryTitle, lblCategoryTitle.Text.Trim)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    Private Sub CreateVirtualTable()
        Try
            ' A new table is created each time. The previous one is left as the grid's source
            ' until SetReservationChart rebinds.
            _dtReservationChart = New DataTable
            With _dtReservationChart
                ' Added with no type, so the date is held as text. GetReservationChart fills it
                ' with the formatted Big_Date string.
                .Columns.Add("Reservation Date")
                .Columns.Add("Available Rooms", Type.GetType("System.Int32"))
                .Columns.Add("Confirmed", Type.GetType("System.Int32"))
                .Columns.Add("Confirmed Waiting", Type.GetType("System.Int32"))
                .Columns.Add("Tentative", Type.GetType("System.Int32"))
                .Columns.Add("CheckIn", Type.GetType("System.Int32"))
                ' Holds the day's tariff. GetReservationChart writes a two-decimal formatted value
                ' into it, and the column converts it to Double.
                .Columns.Add("Tariff", Type.GetType("System.Double"))
                .Columns.Add("SerialNumber", Type.GetType("System.Int32"))
            End With
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per calendar day from FromDate to ToDate inclusive, with counts by
    ''' reservation type, the tariff and the rooms left. Even on error it returns the partly filled
    ''' table.
    ''' </summary>
    Private Function GetReservationChart(ByVal FromDate As Date, ByVal ToDate As Date, ByVal RoomCategoryID As Integer) As DataTable
        Try
            ' Selects the search box text.
            nudSearch.Select(0, 2)
            'Variables
            Dim MyFilter As String, _dtTable As DataTable
            Dim DrRoomCategory As DataRow, DrTariff As DataRow
            Dim drChart As DataRow, ReservationDate As DataRow
            Dim DrReservation() As DataRow, ReservationType As AppENUMS.ReservationType
            Dim DrResult As DataRow, TotalRooms As Integer
            Call CreateVirtualTable()
            DrRoomCategory = objBuffer.GetRow(_dtCategory, "RoomCategoryID=" + CStr(RoomCategoryID) + "")
            ' The category's total room count is the starting availability for each day and is
            ' also the upper limit of the search box.
            TotalRooms = CType(DrRoomCategory("TotalRooms"), Integer)
            nudSearch.Maximum = TotalRooms
            'Generate virtual table
            With _dtReservationChart
                'Bind default values
                .Columns("Available Rooms").DefaultValue = TotalRooms
                .Columns("Confirmed").DefaultValue = 0
                .Columns("Confirmed Waiting").DefaultValue = 0
                .Columns("Tentative").DefaultValue = 0
                .Columns("CheckIn").DefaultValue = 0
                .Columns("Tariff").DefaultValue = 0.0
                .Columns("SerialNumber").DefaultValue = 0
                ' Adds one row per day. For example, a range of 1 to 3 of a month gives three
                ' rows. If ToDate is earlier than FromDate no rows are added, and callers see an
                ' empty chart.
                Do While (ToDate >= FromDate)
                    drChart = .NewRow
                    drChart("Reservation Date") = FormatText(FromDate, FormatType.Big_Date, 0)
                    .Rows.Add(drChart)
                    FromDate = FromDate.AddDays(1)
                Loop
            End With

            'load the reservation data for reservation only into memory 
            Call ShowWait(objWaiting, True, "Please Wait ...")
            ' The stored query has text placeholders that are replaced in turn. The upper date
            ' gets 23:59:59 added so that bookings on the last day are included.
            MyFilter = LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_GET_RESERVATION_CHART)
            MyFilter = MyFilter.Replace("varFromDate", lblFromDate.Text)
            MyFilter = MyFilter.Replace("varToDate", lblToDate.Text & " 23:59:59")
            ' The category placeholder becomes an extra AND clause built from the label Tag.
            MyFilter = MyFilter.Replace("varCategoryID", " AND tblReservationD.RoomCategoryID=" & CInt(lblCategoryTitle.Tag) & "")
            _dtTable = DB.LoadDataTable(MyFilter)
            ' Serial numbers follow the order in which the day rows were created, which is date
            ' order.
            Dim SerialNumber As Integer = 1
            For Each ReservationDate In _dtReservationChart.Rows
                ReservationDate("SerialNumber") = SerialNumber
                SerialNumber += 1
                'get price details of that date
                If _dtTariff.Rows.Count <> 0 Then
                    ' The price list for each day comes from GetCurrentPriceListID for that date,
                    ' and the tariff row is looked up by category and that price list. When there
                    ' is no matching row, the default 0 stays.
                    DrTariff = objBuffer.GetRow(_dtTariff, "RoomCategoryID=" + CStr(RoomCategoryID) + " AND PriceListTitleID=" + CStr(GetCurrentPriceListID(CType(ReservationDate("Reservation Date"), Date))) + "")
                    If Not DrTariff Is Nothing Then
                        ReservationDate("Tariff") = FormatText(DrTariff("ActualTariff"), FormatType.Numeric_Value, 2)
                    End If
                End If

                'Check reserevation
                DrReservation = _dtTable.Select("ReservationDate='" + ReservationDate("Reservation Date").ToString + "'")
                ' A day with no reservations keeps its defaults, so Available Rooms equals
                ' TotalRooms.
                If DrReservation.Length = 0 Then Continue For

                For Each DrResult In DrReservation
                    ' The reservation type ID is converted to the enum, and each result row
                    ' updates one column.
                    ReservationType = Val(DrResult("ReservationTypeID"))
                    Select Case ReservationType
                        Case Is = AppENUMS.ReservationType.CONFIRMED_RESERVATION
                            ' Counts are assigned, except CheckIn, which adds the CHECK_IN and
                            ' EXTENDED_STAY rows for the same date.
                            ReservationDate("Confirmed") = DrResult("MyCount")
                        Case Is = AppENUMS.ReservationType.CONFIRMED_WAITING_RESERVATION
                            ReservationDate("Confirmed Waiting") = DrResult("MyCount")
                        Case Is = AppENUMS.ReservationType.TENTATIVE_RESERVATION
                            ReservationDate("Tentative") = DrResult("MyCount")
                        ' Check-in and extended-stay rows are added together into CheckIn, so both
                        ' count as occupied rooms. In-house, check-out and under-service rows
                        ' change nothing.
                        Case Is = AppENUMS.ReservationType.CHECK_IN, AppENUMS.ReservationType.EXTENDED_STAY
                            ReservationDate("CheckIn") = CInt(ReservationDate("CheckIn")) + CInt(DrResult("MyCount"))
                        Case Is = AppENUMS.ReservationType.ROOM_IN_HOUSE
                        Case Is = AppENUMS.ReservationType.CHECK_OUT
                        Case Is = AppENUMS.ReservationType.ROOM_UNDER_SERVICE
                    End Select
                Next

                ' The setting decides whether tentative bookings use up rooms. Confirmed Waiting
                ' is never subtracted. For example, with 10 rooms, 3 confirmed, 3 checked in and 2
                ' tentative, the result is 2 when the setting is on and 4 when it is off.
                If objSetting.AddTentativeReservation = True Then
                    ReservationDate("Available Rooms") -= (ReservationDate("Confirmed") + ReservationDate("CheckIn") + ReservationDate("Tentative"))
                Else
                    ReservationDate("Available Rooms") -= (ReservationDate("Confirmed") + ReservationDate("CheckIn"))
                End If
            Next
        Catch ex As Exception
            ' The wait indicator is hidden here and again after the Try block, so it never stays
            ' open after an error.
            Call ShowWait(objWaiting, False, "Please Wait ...")
            Call ShowError(Err)
        End Try
        Call ShowWait(objWaiting, False, "Please Wait ...")
        Return _dtReservationChart
    End Function
#End Region

#Region "Category Properties"
    Private Sub CategoryWiseReservationChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationChartSheet.Click
        Dim MyTitle As String, MyDateRange As String
        MyTitle = "Reservation Chart - " & lblCategoryTitle.Text
        MyDateRange = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' Builds a separate copy of the chart for export. It also replaces
            ' _dtReservationChart, while the grid keeps showing its earlier table.
            Dim _dtTable As DataTable = GetReservationChart(CType(lblFromDate.Text, Date), CType(lblToDate.Text, Date), CType(lblCategoryTitle.Tag, Integer))
            ' The serial column is dropped so the exported CSV shows only the chart columns.
            _dtTable.Columns.Remove("SerialNumber")
            ' An empty result happens when the To date is earlier than the From date.
            If _dtTable.Rows.Count = 0 Then
                Dim objMessageBox As New MessageBox2("Nothing to Print", MyTitle & "Report", MessageBox2.MessageIcons.Icon_Information, True, 5, Nothing, False)
                objMessageBox.ShowDialog()
                Call ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            ' Writes a CSV named after the category title, with the date range as a header line.
            DB.ExportCSV(_dtTable, MyTitle & ".CSV", MyTitle, MyDateRange & ControlChars.NewLine, True, True, True)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    Private Sub ShowCategoryTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCategoryTitle.Click
        Try
            ' Opens a single-choice picker over the category table, keyed by RoomCategoryID and
            ' showing CategoryCount. It is declared As Object, so GetResults is resolved at run
            ' time.
            Dim objType As Object = New ShowChoice("Select Category", ShowChoice.FORM_MODE.SINGLE_INPUT_MODE, _dtCategory, "RoomCategoryID", "CategoryCount", True, True, Nothing, False, Nothing, Nothing)
            objType.ShowDialog()
            ' The selection changes only when the picker returns a value, but the chart is rebuilt
            ' in both cases.
            If objType.GetResults.ReturnValue <> Nothing Then
                lblCategoryTitle.Tag = objType.GetResults.ReturnValue
                lblCategoryTitle.Text = objType.GetResults.ReturnTitle
            End If
            Call SetReservationChart()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Colours each grid row by the rooms left against the category total. With 10 rooms, a row
    ''' with 0 is red, 1 to 9 is yellow, and 10 is green.
    ''' </summary>
    Private Sub SetColorToGrid()
        Try
            Dim DwRow As DataGridViewRow, MyYellowRooms, MyTentative As Integer
            Dim DrCategory As DataRow, TotalRooms As Integer
            MyYellowRooms = 0 : MyTentative = 0
            DrCategory = objBuffer.GetRow(_dtCategory, "RoomCategoryID=" & lblCategoryTitle.Tag & "")
            ' The total is read again from the category table for the category now in the Tag.
            TotalRooms = DrCategory("TotalRooms")
            For Each DwRow In dgvRservationChart.Rows

                MyYellowRooms = Val(DwRow.Cells("colAvailableRooms").Value)
                MyTentative = Val(DwRow.Cells("colTentative").Value)
                Select Case MyYellowRooms
                    Case Is = 0 : DwRow.DefaultCellStyle.BackColor = MyRed
                    ' With a total of 1 this range is empty, so a day with one room free falls to
                    ' green.
                    Case 1 To TotalRooms - 1 : DwRow.DefaultCellStyle.BackColor = MyYellow
                    Case Else : DwRow.DefaultCellStyle.BackColor = MyGreen
                End Select
            Next
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the three-colour scheme with two colours for a requested room count. With a request
    ''' of 3, a day with 2 free is red and a day with 3 free is green. The next rebuild or sort
    ''' restores the normal colours.
    ''' </summary>
    Private Sub SetColorToGridOnSearch(ByVal AvailableRooms As Integer)
        Try
            Dim DwRow As DataGridViewRow, MyAvlRooms As Integer = 0
            For Each DwRow In dgvRservationChart.Rows
                MyAvlRooms = Val(DwRow.Cells("colAvailableRooms").Value)
                If AvailableRooms > MyAvlRooms Then
                    DwRow.DefaultCellStyle.BackColor = MyRed
                Else
                    DwRow.DefaultCellStyle.BackColor = MyGreen
                End If

            Next
            nudSearch.Select(0, 2)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the search box applies the same search colouring as Return and reselects its text.
    ''' </summary>
    Private Sub SearchClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSearch.Click
        Call SetColorToGridOnSearch(Convert.ToInt32(nudSearch.Value))
        nudSearch.Select(0, 2)
    End Sub


#End Region

#Region "Next-Previous"

    ''' <summary>
    ''' The Tag of the clicked navigation label is added to the current position as a step, and the
    ''' list wraps around at both ends.
    ''' </summary>
    Private Sub NextPreviousCategory(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNavigatePrevious.Click, lblNavigateNext.Click
        Try
            ' Returns when no category has been selected, for example when Load found none.
            If lblCategoryTitle.Tag = Nothing Then Exit Sub

            lblCategoryTitle.Tag = _dtCategory.Rows.IndexOf(_dtCategory.Select("RoomCategoryID=" & lblCategoryTitle.Tag & "")(0)) + 1 + CType(sender, Label).Tag

            If lblCategoryTitle.Tag > _dtCategory.Rows.Count Then lblCategoryTitle.Tag = 1

            If lblCategoryTitle.Tag < 1 Then lblCategoryTitle.Tag = _dtCategory.Rows.Count

            ' The position is turned back into a row index to set the text. The Tag then gets that
            ' row's ID, so the text must be set before the Tag is overwritten.
            lblCategoryTitle.Text = CType(_dtCategory.Rows(lblCategoryTitle.Tag - 1)("CategoryCount"), String)
            lblCategoryTitle.Tag = _dtCategory.Rows(lblCategoryTitle.Tag - 1)("RoomCategoryID")
            Call SetReservationChart()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Show Date"
    ''' <summary>
    ''' Both date labels share this handler. The sender decides which end of the range is edited.
    ''' </summary>
    Private Sub ShowDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblToDate.Click, lblFromDate.Click
        Try
            lblStatus.Text = Nothing
            Dim MyLabel As Label = CType(sender, Label)
            ' When ModifyDate returns False the label and chart stay as they were.
            If ModifyDate(MyLabel, False) = False Then Exit Sub
            Dim ModifiedText As String = Nothing
            ' Any date before the current server date is replaced by the date read at load.
            ' Nothing here keeps From earlier than To; when it isn't, the chart has no rows.
            If DateDiff(DateInterval.Day, DB.GetDateTime(0), CType(MyLabel.Text, Date)) < 0 Then
                ModifiedText = FormatText(MyTodaysDate, FormatType.Big_Date, 0)
            Else
                ModifiedText = FormatText(CType(MyLabel.Text, Date), FormatType.Big_Date, 0)
            End If


            ' Writing the label back in Big_Date format keeps the text in the form that
            ' GetReservationChart and the query placeholders read.
            MyLabel.Text = ModifiedText
            Call SetReservationChart()

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Show Reservation Classic Chart"
    Private Sub ShowReservationClassicChart(ByVal sender As System.Object, ByVal e As EventArgs) Handles lblReservationClassicChart.Click
        Try
            ' The classic chart opens only if the user holds the reservation chart access right.
            If CheckAccessRight(AppENUMS.AccessRights.RESERVATION_CHART_ACCESS, False, False) = False Then Exit Sub
            Dim objForm As New frmReservationClassicChart(True)
            objForm.ShowDialog()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
#End Region

    Private Sub ShowReservationReport(ByVal sender As System.Object, ByVal e As EventArgs) Handles lblExploreReport.Click
        Try
            Dim objForm As New frmReservationReport
            objForm.ShowDialog()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

#Region "Refresh"
    Private Sub RefreshData(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
        Call SetReservationChart()
    End Sub
#End Region

#Region "Edit Reservation"

    ''' <summary>
    ''' Double-click, or Return on the grid, acts by column index: indexes 3 and 5 open a new
    ''' reservation, index 1 opens the look-up for that day, and other columns do nothing. Each path
    ''' rebuilds the chart after its modal form closes.
    ''' </summary>
    Private Sub ChangeContains(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRservationChart.CellDoubleClick
        Try
            ' The row's date is read from the formatted text in the date column and converted to
            ' Date.
            Dim ReservationDate As Date = dgvRservationChart.Item("colReservationDate", dgvRservationChart.CurrentRow.Index).Value

            Select Case e.ColumnIndex
                Case 3
                    ' Each new reservation gets a fresh GUID string. The search box value is
                    ' passed along with the day and category.
                    Dim MyGuid As Guid = System.Guid.NewGuid
                    Dim frm As New frmReservation(MyGuid.ToString, False, ReservationDate, Val(lblCategoryTitle.Tag), "-", Convert.ToInt16(nudSearch.Value), AppENUMS.ReservationType.CONFIRMED_RESERVATION)
                    frm.ShowDialog()
                    Call SetReservationChart()
                Case 5
                    Dim MyGuid As Guid = System.Guid.NewGuid
                    Dim frm As New frmReservation(MyGuid.ToString, False, ReservationDate, Val(lblCategoryTitle.Tag), "-", Convert.ToInt16(nudSearch.Value), AppENUMS.ReservationType.TENTATIVE_RESERVATION)
                    frm.ShowDialog()
                    Call SetReservationChart()
                Case 1
                    Dim frm As New frmReservationLookUp(CType(lblCategoryTitle.Tag, Integer), CType(ReservationDate.ToString, Date))
                    frm.ShowDialog()
                    Call SetReservationChart()
            End Select
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Sort"

    Private Sub SortReservationDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationDate.Click
        Try
            lblStatus.Text = Nothing
            Dim My_ListSort As System.ComponentModel.ListSortDirection
            ' The Tag switches between 0 and 1, and an unset Tag counts as 0, so the first click
            ' sorts descending and the next one ascending.
            If lblReservationDate.Tag = 0 Then
                lblReservationDate.Tag = 1
                My_ListSort = System.ComponentModel.ListSortDirection.Descending
            Else
                lblReservationDate.Tag = 0
                My_ListSort = System.ComponentModel.ListSortDirection.Ascending
            End If

            ' The sort uses the serial column, which follows the order in which the day rows were
            ' created.
            dgvRservationChart.Sort(dgvRservationChart.Columns("colSerialNumber"), My_ListSort)
            ' Row colours belong to grid rows, so they are applied again after the rows are
            ' reordered. Any search colouring is replaced.
            Call SetColorToGrid()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Close"

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Skin Control"

    Private Sub ApplySkin()
        Try
            Skin.SkinForm(Me)
            Skin.SkinTitle(lblTitle, Nothing)
            Skin.SkinLogo(picLogo)
            Skin.SkinPanel(pnlReservationChart, Nothing)
            Skin.SkinPanel(pnlHeader, Nothing)
            Skin.SkinGrid(dgvRservationChart, Nothing)
            Skin.SkinCellHeader(lblReservationDate, Nothing)
            Skin.SkinCellHeader(lblAvailableRooms, Nothing)
            Skin.SkinCellHeader(lblConfirmed, Nothing)
            Skin.SkinCellHeader(lblConfirmedWaiting, Nothing)
            Skin.SkinCellHeader(lblTentative, Nothing)
            Skin.SkinCellHeader(lblCheckedIn, Nothing)
            Skin.SkinCellHeader(lblTariff, Nothing)
            Skin.SkinCellHeader(lblcolScroll, Nothing)
            ' The panels fill the screen's working area minus a 25-pixel margin on each side. For
            ' example, a width of 1366 gives panels 1316 wide.
            pnlHeader.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlHeader.Left = 25
            pnlReservationChart.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlReservationChart.Left = 25
            ' Column captions are sized as percentages of the panel width minus 10. For a 1316
            ' panel this gives 1306, so OnePercent is 13.06. The shares passed below add up to
            ' 100.
            Dim MyWidth As Integer = pnlReservationChart.Width - 10
            Dim OnePercent As Double = MyWidth / 100
            Dim L As Integer = 5
            Dim GridCell As New Point(5, 5 + lblReservationDate.Height)
            ' TotalWidth is reset before the chain. Each SetCaptionPosition call returns the next
            ' left position, and that value is fed into the next call.
            TotalWidth = 0
            L = SetCaptionPosition(lblReservationDate, OnePercent, 18, L, "colReservationDate", dgvRservationChart)
            L = SetCaptionPosition(lblAvailableRooms, OnePercent, 16, L, "colAvailableRooms", dgvRservationChart)
            L = SetCaptionPosition(lblConfirmed, OnePercent, 16, L, "colConfirmed", dgvRservationChart)
            L = SetCaptionPosition(lblTentative, OnePercent, 16, L, "colTentative", dgvRservationChart)
            L = SetCaptionPosition(lblCheckedIn, OnePercent, 16, L, "colCheckIn", dgvRservationChart)
            L = SetCaptionPosition(lblTariff, OnePercent, 16, L, "colTariff", dgvRservationChart)
            L = SetCaptionPosition(lblcolScroll, OnePercent, 2, L, "colScroll", dgvRservationChart)

            ' The grid sits below the caption row, starting at the caption height plus 5, and
            ' fills the rest of the panel's height.
            dgvRservationChart.Width = MyWidth
            dgvRservationChart.Height = pnlReservationChart.Height - (lblReservationDate.Height + 5)
            dgvRservationChart.Location = GridCell
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

#End Region


End Class
