' Lists the reservation lines for one chosen date in a grid and lets the user attach a room to, or
' remove a room from, a reservation line in tblReservationD. SetDataToGrid runs on load and on
' each date change: it fills the form-level _Reservation table, adds a Stay text to each row,
' binds the table and colours the rows through SetColorToGrid. RoomAssign and UnassignRoom act on
' the grid's current row, write to the database, then patch both _Reservation and the visible cell
' instead of reloading. The date label is the shared state: every query reads its text, and
' SelectDate and ChangeDate reset it to today when it would fall before today. Keyboard shortcuts
' and label clicks lead into the same handlers.
Imports LiveLineD20

Public Class frmAssignRoom

    ''' <summary>
    ''' Holds the rows last loaded by SetDataToGrid and is the grid's DataSource; RoomAssign and
    ''' UnassignRoom edit its RoomTitle by ReservationDAutoID so the bound data matches what was
    ''' written. It is set to Nothing when the form closes.
    ''' </summary>
    Private _Reservation As New DataTable

    Sub New()
        InitializeComponent()
        ' Skinning and layout run in the constructor after InitializeComponent, because they
        ' resize controls that must already exist; layout is therefore fixed before Load fires.
        ApplySkin()
    End Sub

    Private Sub ApplySkin()

        Try
            Skin.SkinForm(Me)
            Skin.SkinLogo(picLogo)
            Skin.SkinTitle(lblTitle, Nothing)
            Skin.SkinPanel(pnlHeader, Nothing)
            Skin.SkinPanel(pnlMain, Nothing)
            Skin.SkinGrid(Me.dgvReservationList, Nothing)
            Skin.SkinCellHeader(Me.lblReservationNumber, Nothing)
            Skin.SkinCellHeader(Me.lblBookingName, Nothing)
            Skin.SkinCellHeader(Me.lblStay, Nothing)
            Skin.SkinCellHeader(Me.lblArrival, Nothing)
            Skin.SkinCellHeader(Me.lblDeparture, Nothing)
            Skin.SkinCellHeader(Me.lblRoom, Nothing)
            Skin.SkinCellHeader(Me.lblRoomTitle, Nothing)
            ' Both panels span the primary screen's working area less a 25 pixel margin on each
            ' side; a 1920 pixel wide working area gives panels 1870 wide starting at Left 25.
            Me.pnlHeader.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            Me.pnlHeader.Left = 25
            Me.pnlMain.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            Me.pnlMain.Left = 25

            Dim GridWidth As Integer = (pnlMain.Width - 10)
            ' One hundredth of the grid width; the shares passed below add up to 100
            ' (14+15+5+15+15+17+19), so the header columns together cover the grid width.
            Dim _RatioCompare As Double = (GridWidth / 100)
            Dim MyCaptionPosition As Integer = 5
            ' The grid sits 5 pixels in from the panel edge, directly below the row of header
            ' labels.
            Dim _MyIconPosition As Drawing.Point = New Drawing.Point(5, CInt(5 + lblReservationNumber.Height))
            MyCaptionPosition = 5
            TotalWidth = 0
            ' Each call takes the position returned by the previous one, so the order of these
            ' calls sets the left-to-right order of the header labels.
            MyCaptionPosition = SetCaptionPosition(lblReservationNumber, _RatioCompare, 14, MyCaptionPosition, "colReservationNumber", Me.dgvReservationList)
            MyCaptionPosition = SetCaptionPosition(lblBookingName, _RatioCompare, 15, MyCaptionPosition, "colBookingName", Me.dgvReservationList)
            MyCaptionPosition = SetCaptionPosition(lblStay, _RatioCompare, 5, MyCaptionPosition, "colStay", Me.dgvReservationList)
            MyCaptionPosition = SetCaptionPosition(lblArrival, _RatioCompare, 15, MyCaptionPosition, "colArrival", Me.dgvReservationList)
            ' lblDeparture is tied to colCheckOutDateTime, and below lblRoomTitle goes with
            ' colRoomTitle and lblRoom with colCategoryTitle; SortGridView uses the same pairs.
            MyCaptionPosition = SetCaptionPosition(lblDeparture, _RatioCompare, 15, MyCaptionPosition, "colCheckOutDateTime", Me.dgvReservationList)
            MyCaptionPosition = SetCaptionPosition(lblRoomTitle, _RatioCompare, 17, MyCaptionPosition, "colRoomTitle", Me.dgvReservationList)
            MyCaptionPosition = SetCaptionPosition(lblRoom, _RatioCompare, 19, MyCaptionPosition, "colCategoryTitle", Me.dgvReservationList)

            Me.dgvReservationList.Width = GridWidth
            ' The grid height leaves room for the header label row, the total count label and a 5
            ' pixel gap.
            Me.dgvReservationList.Height = pnlMain.Height - (lblReservationNumber.Height + lblTotalCount.Height + 5)
            Me.dgvReservationList.Location = _MyIconPosition

        Catch ex As Exception
            Call ShowError(Err)
        End Try

    End Sub

    Private Sub FromLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing is loaded while the shared _Busy flag is set.
        If _Busy = True Then Exit Sub
        Try
            ' Today's date is read through DB.GetDateTime, and the label starts at that day; every
            ' later query reads the label text, not this variable.
            MyTodaysDate = DB.GetDateTime(0)
            Me.lblDate.Text = FormatText(MyTodaysDate, FormatType.MyDate, 0)
            ' The wait indicator is also hidden in the Catch, so a failed load does not leave it
            ' on screen.
            ShowWait(objWaiting, True, "Please Wait ...")
            Call SetDataToGrid()
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level key handler. Escape closes the form, Enter on the focused grid acts like a
    ''' double-click on the current cell, arrows and F4 move focus to the grid, and the other cases
    ''' call SelectDate, RoomAssign, UnassignRoom, ChangeDate and PrintGuestRegistrationCard.
    ''' </summary>
    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim ev As DataGridViewCellEventArgs

        Try
            Select Case e.KeyCode
                Case e.Modifiers = Keys.Control And Keys.Q, Keys.Escape
                    _Reservation = Nothing
                    Me.Close()
                Case e.Modifiers = Keys.Control And Keys.D1, e.Modifiers = Keys.Control And Keys.NumPad1
                    SelectDate(Me.lblDate, Nothing)
                Case e.Modifiers = Keys.Control And Keys.S
                    RoomAssign(Nothing, Nothing)
                Case e.Modifiers = Keys.Control And Keys.Delete
                    UnassignRoom(Nothing, Nothing)
                Case e.Modifiers = Keys.Control And Keys.Right
                    ChangeDate(Me.lblNavigateNextdate, Nothing)
                Case e.Modifiers = Keys.Control And Keys.P
                    PrintGuestRegistrationCard(Nothing, Nothing)
                Case e.Modifiers = Keys.Control And Keys.Left
                    ChangeDate(Me.lblNavigatePreviousDate, Nothing)
                Case Keys.Enter
                    ' Checked first because an empty grid has no current cell to build the event
                    ' from.
                    If Me.dgvReservationList.RowCount = 0 Then Exit Sub
                    If Me.dgvReservationList.Focused Then
                        ' Passes the current cell's column and row so ChangeContain treats Enter
                        ' as a double-click: column 0 or 1 opens the reservation, column 5 assigns
                        ' a room.
                        ev = New DataGridViewCellEventArgs(Me.dgvReservationList.CurrentCell.ColumnIndex, Me.dgvReservationList.CurrentCell.RowIndex)
                        Call ChangeContain(Me.dgvReservationList, ev)
                    End If
                Case Keys.Up, Keys.Down, Keys.F4, Keys.Right, Keys.Left
                    Me.dgvReservationList.Focus()
            End Select

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the reservation lines for the shown date from a stored query template, fills its
    ''' placeholders, adds Stay text, binds and colours. Called on load and by SelectDate and
    ''' ChangeDate.
    ''' </summary>
    Private Sub SetDataToGrid()
        Dim _Sql As String
        Dim dRow As DataRow

        Try
            _Sql = LoadQuery.GetQuery(AppENUMS.Query.ASSIGN_ROOM_TODAYS_RESERVATION)
            ' The shown date is put into the query as quoted text. Vacant, checked-in and
            ' dirty-for-day-checkout nights of reservations, in-house stays and departures are listed.
            _Sql = _Sql.Replace("varTodaysDate", "'" & lblDate.Text & "' ")
            ' These placeholders become comma-separated lists of the enum numbers for room status
            ' and reservation type.
            _Sql = _Sql.Replace("varRoomStatusID", CStr(AppENUMS.RoomStatus.Status_Vacant) & ", " & CStr(AppENUMS.RoomStatus.Checked_In) & ", " & CStr(AppENUMS.RoomStatus.Status_DirtyForDayCheckOut))
            _Sql = _Sql.Replace("varReservationTypeID", CStr(AppENUMS.ReservationType.ReservationType_Reservation) & "," & CStr(AppENUMS.ReservationType.ReservationType_InHouse) & "," & CStr(AppENUMS.ReservationType.ReservationType_Departure))
            ' The table is replaced as a whole, so earlier rows and in-memory edits are dropped.
            _Reservation = DB.ExecuteQuery(_Sql, True)
            lblStatus.Text = Nothing
            ' An empty result is still bound, so old rows disappear and the count reads "0
            ' Result(s) found."; colouring is skipped.
            If _Reservation.Rows.Count = 0 Then
                Me.dgvReservationList.DataSource = _Reservation
                Me.lblTotalCount.Text = Me.dgvReservationList.RowCount.ToString & " Result(s) found.    "
                Exit Sub
            End If

            ' Stay is written into each DataRow before binding, so the value is present in the
            ' bound table itself.
            For Each dRow In _Reservation.Rows
                ' Stay reads "night/total nights". A check-in and check-out on the same day shows
                ' 1/1. For example, arrival and check-in on the 10th, check-out on the 13th and
                ' shown date the 11th give 2/3. Both count in days from the day of CheckInDateTime.
                If DateDiff(DateInterval.Day, CDate(dRow("CheckInDateTime")), CDate(dRow("CheckOutDateTime"))) = 0 Then
                    dRow("Stay") = "1/1"
                Else
                    dRow("Stay") = DateDiff(DateInterval.Day, CDate(dRow("CheckInDateTime")).Date, CDate(lblDate.Text)) + 1 & "/" & DateDiff(DateInterval.Day, CDate(dRow("CheckInDateTime")).Date, CDate(dRow("CheckOutDateTime")).Date)
                End If
            Next

            Me.dgvReservationList.DataSource = _Reservation
            Me.lblTotalCount.Text = Me.dgvReservationList.RowCount.ToString & " Result(s) found.    "
            ' Colouring comes after binding because it styles DataGridViewRow objects, which exist
            ' only once DataSource is set.
            Call SetColorToGrid()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Red marks rows with no room, green marks in-house and departure rows, yellow marks
    ''' reservation rows that have a room. Rows of any other type keep the back colour they already
    ''' had.
    ''' </summary>
    Private Sub SetColorToGrid()
        Dim _Row As DataGridViewRow

        Try
            For Each _Row In Me.dgvReservationList.Rows
                ' "-" is the no-room marker; UnassignRoom writes it and PrintGuestRegistrationCard
                ' refuses to print rows that carry it.
                If _Row.Cells("colRoomTitle").Value.ToString = "-" Then
                    _Row.DefaultCellStyle.BackColor = MyRed
                Else
                    Select Case Val(_Row.Cells("colReservationTypeID").Value.ToString)
                        Case AppENUMS.ReservationType.ReservationType_InHouse, AppENUMS.ReservationType.ReservationType_Departure
                            _Row.DefaultCellStyle.BackColor = MyGreen
                        Case AppENUMS.ReservationType.ReservationType_Reservation
                            _Row.DefaultCellStyle.BackColor = MyYellow
                    End Select
                End If
            Next
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Works only on the current row, only with the allocate-rooms right and only for Reservation
    ''' type. It offers the free rooms of the row's category on the shown date, asks for
    ''' confirmation, sends one batch of updates covering this line and further lines from the
    ''' ROOM_ASSIGNMENT query, then patches the grid row.
    ''' </summary>
    Private Sub RoomAssign(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRoomAssign.Click
        Dim dRows() As DataRow
        Dim table As DataTable
        Dim dtRoom As DataTable
        Dim _RoomCategoryID, _ReservationType As Integer
        Dim _SelectRoomTitle As ShowChoice
        Dim _Result As ShowChoice.MyResults
        Dim _MsgBox As MessageBox2
        Dim _Sql As String
        Dim _RoomTitle, _ReservationDAutoID, _ReservationMAutoID, _ReservationNumber As String
        Dim _MyArrivalDateTime As Date
        Dim _builder As Text.StringBuilder
        Dim dRow As DataRow

        Try
            lblStatus.Text = Nothing
            If Me.dgvReservationList.RowCount = 0 Then Exit Sub
            If CheckAccessRight(AppENUMS.AccessRights.ASSIGN_ROOM_ALLOCATE_ROOMS, False, False) = False Then Exit Sub

            _ReservationType = Val(dgvReservationList("colReservationTypeID", dgvReservationList.CurrentRow.Index).Value)

            ' In-house and departure rows are left alone, with no message.
            If _ReservationType <> AppENUMS.ReservationType.ReservationType_Reservation Then Exit Sub

            _ReservationDAutoID = dgvReservationList("colReservationDAutoID", dgvReservationList.CurrentRow.Index).Value.ToString
            _ReservationMAutoID = dgvReservationList("colReservationMAutoID", dgvReservationList.CurrentRow.Index).Value.ToString
            _ReservationNumber = dgvReservationList("colReservationNumber", dgvReservationList.CurrentRow.Index).Value.ToString
            _RoomCategoryID = Val(dgvReservationList("colRoomCategoryID", dgvReservationList.CurrentRow.Index).Value)


            dtRoom = objBuffer.GetAvailableRooms(_RoomCategoryID, Me.lblDate.Text)

            ' When no room of the category is free, the method returns without a message.
            If dtRoom.Rows.Count = 0 Then Exit Sub

            _SelectRoomTitle = New ShowChoice("Rooms", ShowChoice.FORM_MODE.NO_SELECTION, dtRoom, "RoomTitle", "RoomTitle", True, True, Nothing, False, Nothing, Nothing)
            _SelectRoomTitle.ShowDialog()
            _Result = _SelectRoomTitle.GetResults

            ' The room picker was closed without a choice.
            If _Result.ReturnType = DLLObjects.MyReturnType.No Then Exit Sub

            _MsgBox = New MessageBox2("Are you sure to assign room ?", "Confirmation", MessageBox2.MessageIcons.Question, False, 5, Nothing, True)
            _MsgBox.ShowDialog()
            If _MsgBox.GetResults = MyReturnType.No Then Exit Sub

            ' The results are read again after the confirmation box; the picker still holds the
            ' chosen room.
            _Result = _SelectRoomTitle.GetResults
            _RoomTitle = _Result.ReturnTitle

            ShowWait(objWaiting, True, "Please Wait ...")

            _builder = New Text.StringBuilder
            ' First statement of the batch: sets the room on the selected line. Single quotes
            ' inside values are doubled before the values are embedded.
            _Sql = "UPDATE tblReservationD SET RoomTitle='" & Replace(_RoomTitle, "'", "''") & "' WHERE ReservationDAutoID='" & Replace(_ReservationDAutoID, "'", "''") & "'"
            _builder.Append(_Sql)
            ' The ReservationDAutoID came from this table through the grid, so Select finds its
            ' row and the bound table stays in step.
            dRows = _Reservation.Select("ReservationDAutoID='" & dgvReservationList("colReservationDAutoID", dgvReservationList.CurrentRow.Index).Value & "'")
            dRows(0)("Roomtitle") = _RoomTitle

            ' The template is filled with category, master id, type and detail id; its rows supply
            ' the ReservationDAutoID and ArrivalDateTime that the loop below reads.
            _Sql = LoadQuery.GetQuery(AppENUMS.Query.ROOM_ASSIGNMENT)
            _Sql = _Sql.Replace("varRoomCategorID", _RoomCategoryID)
            _Sql = _Sql.Replace("varReservationMAutoID", _ReservationMAutoID)
            _Sql = _Sql.Replace("varReservationTypeID", CStr(AppENUMS.ReservationType.ReservationType_Reservation))
            _Sql = _Sql.Replace("varReservationDAutoID", _ReservationDAutoID)
            table = DB.ExecuteQuery(_Sql, True)

            'Checking Extra Night

            _MyArrivalDateTime = Me.lblDate.Text

            For Each dRow In table.Select
                ' Ends the loop once the chosen room is found on a non-deleted line of this
                ' property, category and type set whose status is neither vacant nor
                ' dirty-for-day-checkout.
                If DB.GetRowCount("tblReservationD", "RoomTitle='" & Replace(_RoomTitle, "'", "''") & "' AND RoomCategoryID=" & _RoomCategoryID & " AND IsDeleted=0 AND PropertyID='" & CurrentUser.LocationID & "' AND ReservationTypeID IN (" & AppENUMS.ReservationType.ReservationType_Reservation & "," & AppENUMS.ReservationType.ReservationType_Departure & "," & AppENUMS.ReservationType.ReservationType_InHouse & ") AND RoomStatusID NOT IN(" & AppENUMS.RoomStatus.Status_DirtyForDayCheckOut & "," & AppENUMS.RoomStatus.Status_Vacant & ")") > 0 Then
                    Exit For
                End If
                ' Only the first row of each new arrival date is added. With the shown date on the
                ' 10th and rows arriving on the 10th, 11th, 11th and 12th in that order: the 10th
                ' is skipped, the first 11th is added, the second 11th is skipped, and the 12th is
                ' added.
                If FormatText(dRow("ArrivalDateTime"), FormatType.MyDate, 0) = FormatText(_MyArrivalDateTime, FormatType.MyDate, 0) Then Continue For
                _MyArrivalDateTime = CDate(dRow("ArrivalDateTime"))

                ' Statements are joined with semicolons, so the whole batch runs in the single
                ' ExecuteQuery call after the loop.
                _Sql = ";UPDATE tblReservationD SET RoomTitle='" & Replace(_RoomTitle, "'", "''") & "' WHERE ReservationDAutoID='" & Replace(dRow("ReservationDAutoID").ToString, "'", "''") & "'"
                _builder.Append(_Sql)
            Next

            _Sql = _builder.ToString
            DB.ExecuteQuery(_Sql, True)

            ' The cell and colour are patched directly rather than reloading; yellow is what
            ' SetColorToGrid gives a Reservation row that has a room.
            dgvReservationList("colRoomTitle", dgvReservationList.CurrentRow.Index).Value = _RoomTitle
            dgvReservationList.CurrentRow.DefaultCellStyle.BackColor = MyYellow

            ShowWait(objWaiting, False, "Please Wait ...")
            DisplayStatusMessage("Room '" & _RoomTitle & "' is Assigned Successfully", Me.lblStatus, Color.Green, True)

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Same guards as RoomAssign, plus the current row must have a room. The UPDATE clears that
    ''' room title on every non-deleted line of the same master reservation, but only the current
    ''' row is patched in _Reservation and the grid; the other lines show the old title until the
    ''' next reload.
    ''' </summary>
    Private Sub UnassignRoom(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsRemove.Click
        Dim _Sql, _ReservationDAutoID, _ReservationMAutoID, _RoomTitle As String
        Dim dRows() As DataRow
        Dim _ReservationType As Integer
        Dim _MsgBox As MessageBox2

        If _Busy = True Then Exit Sub
        Try
            lblStatus.Text = Nothing
            If Me.dgvReservationList.RowCount = 0 Then Exit Sub
            If CheckAccessRight(AppENUMS.AccessRights.ASSIGN_ROOM_ALLOCATE_ROOMS, False, False) = False Then Exit Sub
            _ReservationType = Val(dgvReservationList("colReservationTypeID", dgvReservationList.CurrentRow.Index).Value)

            If _ReservationType <> AppENUMS.ReservationType.ReservationType_Reservation Then Exit Sub

            _RoomTitle = dgvReservationList("colRoomTitle", dgvReservationList.CurrentRow.Index).Value.ToString
            ' For a String, = Nothing is also true when the string is empty, so both blank and "-"
            ' count as no room.
            If _RoomTitle = "-" Or _RoomTitle = Nothing Then Exit Sub

            ' The cell values are converted to String implicitly here.
            _ReservationDAutoID = dgvReservationList("colReservationDAutoID", dgvReservationList.CurrentRow.Index).Value
            _ReservationMAutoID = dgvReservationList("colReservationMAutoID", dgvReservationList.CurrentRow.Index).Value

            _MsgBox = New MessageBox2("Are you sure to unassign room '" & _RoomTitle & "'?", "Confirmation", MessageBox2.MessageIcons.Question, False, 5, Nothing, True)
            _MsgBox.ShowDialog()

            If _MsgBox.GetResults = MyReturnType.No Then Exit Sub

            ShowWait(objWaiting, True, "Please Wait ...")

            _Sql = "UPDATE tblReservationD SET RoomTitle='-' WHERE ReservationMAutoID='" & Replace(_ReservationMAutoID, "'", "''") & "' AND IsDeleted=0 AND RoomTitle='" & Replace(_RoomTitle, "'", "''") & "'"
            DB.Execute(_Sql, True)

            dRows = _Reservation.Select("ReservationDAutoID='" & _ReservationDAutoID & "'")
            dRows(0)("Roomtitle") = "-"

            dgvReservationList("colRoomTitle", dgvReservationList.CurrentRow.Index).Value = "-"
            ' Red matches what SetColorToGrid gives a row with no room.
            dgvReservationList.CurrentRow.DefaultCellStyle.BackColor = MyRed
            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' ModifyDate returns False when the user does not change the label. A date before today resets
    ''' the label to today and skips the reload.
    ''' </summary>
    Private Sub SelectDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDate.Click
        Try
            If ModifyDate(Me.lblDate, False) = False Then Exit Sub
            ' The label date gets the current time of day, so the gap is whole days: today the
            ' 10th at 14:00 and a chosen 9th give 9th 14:00, a difference of -1, and a reset.
            If DateDiff(DateInterval.Day, ApplicationEssential.MyTodaysDate, CDate(Me.lblDate.Text & " " & Format(ApplicationEssential.MyTodaysDate, "HH:mm:ss"))) < 0 Then
                Me.lblDate.Text = FormatText(ApplicationEssential.MyTodaysDate, FormatType.MyDate, 0)
                Exit Sub
            End If
            SetDataToGrid()
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes today from the database, moves the label back one day when the clicked label's Tag
    ''' is "-1" and forward otherwise, and reloads unless the result falls before today, in which
    ''' case the label is reset to today.
    ''' </summary>
    Private Sub ChangeDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNavigateNextdate.Click, lblNavigatePreviousDate.Click
        Dim _Lbl As Label
        Try
            _Lbl = CType(sender, Label)

            MyTodaysDate = DB.GetDateTime(0)

            ' The date is tested with one day added. With today the 10th, a label on the 8th gives
            ' the 9th, -1 and a reset; a label on the 9th gives the 10th and 0, so it goes on, and
            ' a back step to the 8th is then caught by the check below.
            If DateDiff(DateInterval.Day, ApplicationEssential.MyTodaysDate, CDate(Me.lblDate.Text & " " & Format(ApplicationEssential.MyTodaysDate, "HH:mm:ss")).AddDays(1)) < 0 Then
                Me.lblDate.Text = FormatText(ApplicationEssential.MyTodaysDate, FormatType.MyDate, 0)
                Exit Sub
            End If

            ' Tag is compared as text; the navigation labels' Tag values come from the designer.
            If _Lbl.Tag = "-1" Then
                Me.lblDate.Text = FormatText(CDate(Me.lblDate.Text).AddDays(-1), FormatType.MyDate, 0)
                If DateDiff(DateInterval.Day, ApplicationEssential.MyTodaysDate, CDate(Me.lblDate.Text & " " & Format(ApplicationEssential.MyTodaysDate, "HH:mm:ss"))) < 0 Then
                    Me.lblDate.Text = FormatText(ApplicationEssential.MyTodaysDate, FormatType.MyDate, 0)
                    Exit Sub
                End If
            Else
                Me.lblDate.Text = FormatText(CDate(Me.lblDate.Text).AddDays(1), FormatType.MyDate, 0)
                If DateDiff(DateInterval.Day, ApplicationEssential.MyTodaysDate, CDate(Me.lblDate.Text & " " & Format(ApplicationEssential.MyTodaysDate, "HH:mm:ss"))) < 0 Then
                    Me.lblDate.Text = FormatText(ApplicationEssential.MyTodaysDate, FormatType.MyDate, 0)
                    Exit Sub
                End If
            End If
            SetDataToGrid()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are chosen by position, so reordering the grid's columns changes which double-click
    ''' opens a reservation or assigns a room. Any exception is swallowed here with no message.
    ''' </summary>
    Private Sub ChangeContain(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReservationList.CellDoubleClick
        Try
            Select Case e.ColumnIndex
                Case 0, 1
                    Call ShowReservation()
                Case 5
                    RoomAssign(Nothing, Nothing)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowReservation()
        Dim objReservation As frmReservation
        Try
            ' Opens the reservation form modally for the current row's trimmed master id; the
            ' other arguments are fixed.
            objReservation = New frmReservation(dgvReservationList("colReservationMAutoID", dgvReservationList.CurrentRow.Index).Value.Trim, False, DateTime.MinValue, 99999999, "-", 1, AppENUMS.ReservationType.ReservationType_All)
            objReservation.ShowDialog()
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Each label's Tag toggles the direction: "0" sorts ascending and becomes "1", any other value
    ''' sorts descending and becomes "0", so the first click depends on the Tag set in the designer.
    ''' lblStay is not wired, so Stay has no header sort.
    ''' </summary>
    Private Sub SortGridView(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservationNumber.Click, lblRoomTitle.Click, lblBookingName.Click, lblArrival.Click, lblDeparture.Click, lblRoom.Click
        Dim _Lbl As Label
        Dim _SortName As String
        Dim _sort As ComponentModel.ListSortDirection

        Try
            _Lbl = CType(sender, Label)
            If _Lbl.Tag = "0" Then
                _Lbl.Tag = "1"
                _sort = ComponentModel.ListSortDirection.Ascending
            Else
                _Lbl.Tag = "0"
                _sort = ComponentModel.ListSortDirection.Descending
            End If
            _SortName = _Lbl.Name
            Select Case _SortName
                Case "lblReservationNumber"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colReservationNumber"), _sort)
                Case "lblBookingName"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colBookingName"), _sort)
                Case "lblArrival"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colArrival"), _sort)
                Case "lblDeparture"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colCheckOutDateTime"), _sort)
                Case "lblRoomTitle"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colRoomTitle"), _sort)
                Case "lblRoom"
                    Me.dgvReservationList.Sort(Me.dgvReservationList.Columns("colCategoryTitle"), _sort)
            End Select

            ' Colours are reapplied after sorting so each row's colour again matches its own room
            ' and type.
            SetColorToGrid()

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Same action as the remove menu item.
    ''' </summary>
    Private Sub RemoveRoom(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRemove.Click
        Try
            UnassignRoom(Nothing, Nothing)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Prints only for rows that have a room. _Enivornment.Setting1 picks the grouped card for the
    ''' whole reservation (master id and number) or the card for this single line.
    ''' </summary>
    Private Sub PrintGuestRegistrationCard(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuestRegistrationCard.Click
        Dim _str As String = Nothing
        Dim _objAnalysis As Analysis
        Dim _ReservationDAutoID, _ReservationMAutoID, _ReservationNumber, _RoomTitle As String

        Try
            If dgvReservationList.RowCount = 0 Then Exit Sub

            _ReservationDAutoID = dgvReservationList("colReservationDAutoID", dgvReservationList.CurrentRow.Index).Value.ToString
            _ReservationMAutoID = dgvReservationList("colReservationMAutoID", dgvReservationList.CurrentRow.Index).Value.ToString
            _ReservationNumber = dgvReservationList("colReservationNumber", dgvReservationList.CurrentRow.Index).Value.ToString
            _RoomTitle = dgvReservationList("colRoomTitle", dgvReservationList.CurrentRow.Index).Value.ToString

            If _RoomTitle = "-" Then Exit Sub

            _objAnalysis = New Analysis

            If _Enivornment.Setting1 = True Then

                _str = _objAnalysis.GetGuestRegistrationCardReportGrouped(_ReservationMAutoID, _ReservationNumber)
            Else
                _str = _objAnalysis.GetGuestRegistrationCardReport(_ReservationDAutoID)
            End If

            ' For a String, <> Nothing excludes both Nothing and an empty string, so an empty
            ' report is not printed.
            If _str <> Nothing Then MyBrowserPrint10.Print(_str, True)

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Clears _Reservation before closing, as the Escape key does.
    ''' </summary>
    Private Sub FormClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        _Reservation = Nothing
        Me.Close()
    End Sub

End Class
