''' <summary>
''' Shows the billed charges of one reservation in a grid and lets the user post or remove charges.
''' The constructor loads the chargeable rooms and drops those with no billable date; FormLoad binds
''' the room combo, clears the input row and fills the grid. Choosing a room refills the date combo,
''' and choosing a service fills amount, taxes and net total through DoCalculation, which runs again
''' when the amount loses focus. UpdateData saves the input row as a new BillingDetails record,
''' RemoveBillingDetails deletes the selected row under audit rules, and ExcelReport exports the
''' charges as CSV; lblServiceTitle.Tag carries the chosen service ID, or -1 for none.
''' </summary>
Public Class frmBillingDetails

#Region " Constructor and Variables "
    ''' <summary>
    ''' Record being built from the input row; AddNew replaces it with a fresh instance after every
    ''' save, and RemoveBillingDetails also calls Delete through it.
    ''' </summary>
    Dim _BillingDetails As BillingDetails
    ''' <summary>
    ''' Created in FormLoad for the current application, organization and location; UpdateData draws
    ''' each new TransactionNumber from it, so saving before FormLoad would fail.
    ''' </summary>
    Dim _SerialNos As LiveLineD20.SerialNos20
    ''' <summary>
    ''' Rooms of the reservation with an added IsDeleted flag; after PopulateCombo it holds only
    ''' rooms that still have billable dates, and PopulateDates and UpdateData look rows up in it by
    ''' ReservationDAutoID.
    ''' </summary>
    Dim _RoomTitle As DataTable
    Dim _ReservationMAutoID, _GuestName As String
    ''' <summary>
    ''' One table reused for every date list: the constructor fills and clears it per room only to
    ''' count dates, and PopulateDates refills it as the bound source of cmbDates.
    ''' </summary>
    Dim _Dates As DataTable

    ''' <summary>
    ''' Skinning runs right after InitializeComponent so that layout uses the designer controls; all
    ''' room loading happens here, before FormLoad, so a failure is reported and leaves _RoomTitle
    ''' unset.
    ''' </summary>
    Public Sub New(ByVal sReservationMAutoID As String, ByVal sGuestName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ApplySkin()

        ' Add any initialization after the InitializeComponent() call.
        _ReservationMAutoID = sReservationMAutoID
        _GuestName = sGuestName

        Try

            ' The stored query is completed by text replacement of its placeholder tokens: the
            ' reservation ID, a comma list of the chargeable reservation types and a comma list of
            ' the allowed room statuses.
            Dim sCommand As String = LiveLineD20.DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.BILLING_DETAILS_GET_RESERVATION_ROOM)
            sCommand = sCommand.Replace("varReservationMAutoID", sReservationMAutoID)
            sCommand = sCommand.Replace("varReservationTypeID", "" & Services.ChargableReservationTypeID.CHECKIN & "," & Services.ChargableReservationTypeID.NOSHOW & "," & Services.ChargableReservationTypeID.CHECKOUT & "," & Services.ChargableReservationTypeID.INHOUSE & "," & Services.ChargableReservationTypeID.UNCONFIRMED & "")
            sCommand = sCommand.Replace("varRoomStatusID", "" & AppENUMS.ReservationStatus.RESERVED & "," & AppENUMS.ReservationStatus.ARRIVAL & "")
            _RoomTitle = LiveLineD20.DLLObjects.DB.ExecuteQuery(sCommand, True)
            ' The flag column is not returned by the query; it is added here so each room can be
            ' marked before PopulateCombo filters on IsDeleted=0.
            _RoomTitle.Columns.Add("IsDeleted", Type.GetType("System.Boolean"))
            ' No rooms means nothing can be billed, so the whole input panel is disabled;
            ' UpdateData, ShowChoiceForService and RemoveBillingDetails all exit early when it is
            ' disabled.
            If _RoomTitle.Rows.Count = 0 Then pnlInput.Enabled = False

            Dim dtDate As DateTime
            _Dates = New DataTable
            _Dates.Columns.Add("Dates")
            _Dates.Columns.Add("FullDate")

            ' For each room the billable dates run from the later of check-in and the last audit
            ' up to, but not including, today. Example: check-in 10 Mar, last audit 12 Mar, today
            ' 14 Mar gives 12 Mar and 13 Mar, so the room stays; a room checked in today gives no
            ' dates and is marked for removal.
            For Each drRoomtitle As DataRow In _RoomTitle.Select
                ' Only the first space-separated word of the room title is kept, matching the
                ' shortening done for grid rows in SetDataToGrid.
                drRoomtitle("RoomTitle") = drRoomtitle("RoomTitle").ToString.Split(" ")(0)
                dtDate = drRoomtitle("CheckInDateTime")
                If objSetting.LastAuditDateTime > dtDate Then dtDate = objSetting.LastAuditDateTime
                dtDate = LiveLineD20.LiveLine20Functions.FormatText(dtDate)

                _Dates.Rows.Clear()
                While dtDate < ApplicationEssential.MyTodaysDate
                    Dim drNewDate As DataRow = _Dates.NewRow()
                    drNewDate("Dates") = Format(dtDate, "dd MMM yyyy")
                    drNewDate("FullDate") = Format(dtDate, "dd MMM")
                    _Dates.Rows.Add(drNewDate)
                    dtDate = dtDate.AddDays(1)
                End While

                ' IsDeleted is the only result of this loop; the dates themselves are discarded
                ' and rebuilt by PopulateDates when the room is chosen.
                If _Dates.Rows.Count = 0 Then
                    drRoomtitle("IsDeleted") = True
                Else
                    drRoomtitle("IsDeleted") = False
                End If
                _Dates.Rows.Clear()
            Next
            ' Attached only after every room row is complete, because PopulateDates reads
            ' _RoomTitle for the selected room.
            AddHandler cmbRoom.SelectedIndexChanged, AddressOf PopulateDates

        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Apply Skin "
    ''' <summary>
    ''' Layout is proportional: each panel spans the screen's working area less 25 pixels per side,
    ''' and controls get a percentage of (panel width - 10), placed left to right.
    ''' </summary>
    Private Sub ApplySkin()
        Try
            LiveLineD20.DLLObjects.Skin.SkinForm(Me)
            LiveLineD20.DLLObjects.Skin.SkinLogo(picLogo)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlHeader)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlMain)
            LiveLineD20.DLLObjects.Skin.SkinTitle(lblTitle)

            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolServiceTitle)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolDate)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolAmount)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolVAT)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolServiceTax)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolServiceCharges)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblDiscountCaption)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblcolNetAmount)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblNarrationCaption)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblLuxaryTaxCaption)

            LiveLineD20.DLLObjects.Skin.SkinGrid(Me.dgvBillingDetails)

            ' Example: a working area 1366 wide gives panels 1316 wide at left 25, an inner width
            ' of 1306 and a width unit of 13.06 pixels per percent.
            pnlHeader.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlHeader.Left = 25
            pnlMain.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlMain.Left = 25

            Dim iWidth, iLeft As Integer
            Dim dWidthUnit As Double
            Dim tPoint As Point
            iLeft = 5
            iWidth = pnlHeader.Width - 10
            dWidthUnit = iWidth / 100
            tPoint = New Point(5, 5 + lblBillingAmount.Height)

            TotalWidth = 0
            ' Each positioning helper returns the next left offset, so the calls must stay in
            ' display order and each result must feed the next call.
            iLeft = SetControlPosition(lblBillingAmount, dWidthUnit, 60, iLeft)
            iLeft = SetControlPosition(lblBillingAmount, dWidthUnit, 40, iLeft)

            iLeft = 5
            iWidth = pnlMain.Width - 10
            dWidthUnit = iWidth / 100
            tPoint = New Point(5, 5 + lblcolServiceTitle.Height)

            TotalWidth = 0
            ' Grid captions take 23, 8, 7 six times, 8 and 19 percent, which sums to 100; changing
            ' one width needs another adjusted so the row still fits the grid width.
            iLeft = SetCaptionPosition(lblcolServiceTitle, dWidthUnit, 23, iLeft, "colParticular", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolDate, dWidthUnit, 8, iLeft, "colTransactionDateTime", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolAmount, dWidthUnit, 7, iLeft, "colServiceApplicableCharges", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolVAT, dWidthUnit, 7, iLeft, "colVAT", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolServiceTax, dWidthUnit, 7, iLeft, "colServiceTax", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolServiceCharges, dWidthUnit, 7, iLeft, "colServiceCharge", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblLuxaryTaxCaption, dWidthUnit, 7, iLeft, "colLuxaryTax", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblDiscountCaption, dWidthUnit, 7, iLeft, "colDiscountAmount", dgvBillingDetails)
            iLeft = SetCaptionPosition(lblcolNetAmount, dWidthUnit, 8, iLeft, "colTransactionAmount", dgvBillingDetails)

            iLeft = SetCaptionPosition(lblNarrationCaption, dWidthUnit, 19, iLeft, "colNarration", dgvBillingDetails)

            ' The grid uses the same inner width as the captions and fills the main panel height
            ' except the input panel plus a 5-pixel gap.
            dgvBillingDetails.Width = iWidth
            dgvBillingDetails.Height = pnlMain.Height - (pnlInput.Height + 5)
            dgvBillingDetails.Location = tPoint


            'Set Position and Size for Input Controls.
            iLeft = 5
            ' Input controls take 17, 6, 8, 7 six times, 8, 16 and 3 percent, also 100 in total,
            ' so each editor sits under its grid column.
            MyTotalWidth = 0
            iLeft = SetControlPosition(lblServiceTitle, dWidthUnit, 17, iLeft)
            iLeft = SetControlPosition(cmbRoom, dWidthUnit, 6, iLeft)
            iLeft = SetControlPosition(cmbDates, dWidthUnit, 8, iLeft)
            iLeft = SetControlPosition(txtAmount, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(txtVAT, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(txtServiceTax, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(txtServiceCharge, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(txtLuxaryTax, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(txtDiscountAmount, dWidthUnit, 7, iLeft)
            iLeft = SetControlPosition(lblTrancationAmount, dWidthUnit, 8, iLeft)
            iLeft = SetControlPosition(txtNarration, dWidthUnit, 16, iLeft)
            iLeft = SetControlPosition(lblSave, dWidthUnit, 3, iLeft)
        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region " Form Load "
    ''' <summary>
    ''' Order matters: the room combo is bound before AddNew puts focus on it, and the grid is
    ''' filled last so its total and row count reflect saved data.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _SerialNos = New LiveLineD20.SerialNos20(LiveLineD20.DLLObjects.ApplicationInfo.ApplicationAutoID, _
                                         LiveLineD20.DLLObjects.CurrentUser.OrganizationID, _
                                         LiveLineD20.DLLObjects.CurrentUser.LocationID)

            ' With no guest name supplied, the header label falls back to a generic title.
            If _GuestName <> Nothing Then
                lblGuestName.Text = _GuestName
            Else
                lblGuestName.Text = "Billing Details"
            End If
            PopulateCombo()
            AddNew()
            SetDataToGrid()

            ' Repeated here because PopulateCombo has just removed rooms without billable dates,
            ' which can leave no rooms even if the query returned some.
            If _RoomTitle.Rows.Count = 0 Then pnlInput.Enabled = False

        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Key Operation "

    ''' <summary>
    ''' Form-wide shortcuts: Escape or Ctrl+Q closes, Ctrl+S saves, Ctrl+Delete removes, Ctrl+E
    ''' exports, Ctrl+Shift+F12 shows the access log of the selected row, F7 picks a service, F2
    ''' focuses the room combo.
    ''' </summary>
    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim isCtrl As Boolean = e.Control
            Dim isShift As Boolean = e.Shift
            Dim isShiftCtrl As Boolean = False
            If isCtrl And isShift Then
                isShiftCtrl = True
            End If
            Select Case e.KeyCode
                ' Each Case joins a key code to a Boolean with And: True converts to -1 and leaves
                ' the key code unchanged, False yields 0, so the key matches only when its
                ' modifier condition holds.
                Case Keys.Escape, Keys.Q And e.Modifiers = Keys.Control
                    Me.Close()
                Case Keys.F12 And isShiftCtrl = True
                    If dgvBillingDetails.RowCount = 0 Then Exit Sub
                    Dim AutoID As String = dgvBillingDetails.Item("colBillingDetailsAutoID", dgvBillingDetails.CurrentRow.Index).Value.ToString()
                    Dim frmAccessLog As New LiveLineD20.AccessLog(AutoID, Me.Text, dgvBillingDetails.Item("colParticular", dgvBillingDetails.CurrentRow.Index).Value.ToString())
                    frmAccessLog.ShowDialog()
                Case Keys.S And e.Modifiers = Keys.Control
                    UpdateData(Nothing, Nothing)
                Case Keys.Delete And e.Modifiers = Keys.Control
                    RemoveBillingDetails(Nothing, Nothing)
                Case Keys.E And e.Modifiers = Keys.Control
                    ExcelReport(Nothing, Nothing)
                ' Enter moves to the next field like Tab, except in the narration box, the last
                ' input, where it saves instead.
                Case Keys.Return
                    If txtNarration.Focused Then
                        UpdateData(Nothing, Nothing)
                        Exit Sub
                    End If
                    SendKeys.Send("{TAB}")
                Case Keys.F7
                    ShowChoiceForService(Nothing, Nothing)
                Case Keys.F2
                    cmbRoom.Focus()
            End Select
        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err())
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Replaces _RoomTitle with only the rooms flagged IsDeleted=0 and binds them to cmbRoom,
    ''' showing RoomTitle and keeping ReservationDAutoID as the value.
    ''' </summary>
    Private Sub PopulateCombo()
        _RoomTitle = LiveLineD20.DLLObjects.DB.FilterDataTable(_RoomTitle, "IsDeleted=0")
        LiveLineD20.DLLObjects.DB.PopulateCombo(cmbRoom, _RoomTitle, "RoomTitle", "ReservationDAutoID")
    End Sub
#Region "populate Dates"
    ''' <summary>
    ''' Rebuilds cmbDates for the selected room with the same range rule as the constructor; each
    ''' item keeps "dd MMM yyyy" as its value, which UpdateData reads back as a date, and shows the
    ''' shorter "dd MMM". Errors are swallowed, so a failed lookup leaves the previous list.
    ''' </summary>
    Private Sub PopulateDates(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dr As DataRow
        Dim oRows() As DataRow
        Dim dtDate As DateTime

        Try

            oRows = _RoomTitle.Select("ReservationDAutoID='" & cmbRoom.SelectedValue & "'")
            ' No match happens while the combo has no valid selection; the date list is then left
            ' unchanged.
            If oRows.Length = 0 Then Exit Sub

            dtDate = oRows(0)("CheckInDateTime")
            If objSetting.LastAuditDateTime > dtDate Then dtDate = objSetting.LastAuditDateTime
            dtDate = LiveLineD20.LiveLine20Functions.FormatText(dtDate)

            _Dates.Rows.Clear()
            While dtDate < ApplicationEssential.MyTodaysDate
                dr = _Dates.NewRow()
                dr("Dates") = Format(dtDate, "dd MMM yyyy")
                dr("FullDate") = Format(dtDate, "dd MMM")
                _Dates.Rows.Add(dr)
                dtDate = dtDate.AddDays(1)
            End While

            cmbDates.DataSource = _Dates
            cmbDates.ValueMember = "Dates"
            cmbDates.DisplayMember = "FullDate"
        Catch
        End Try
    End Sub
#End Region
#Region " Filter Tables "
    Private Sub FilterTables()
        Try

        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Add New "
    ''' <summary>
    ''' Resets the input row for the next entry: a fresh BillingDetails, all amounts zero, narration
    ''' and status empty, and Tag set to -1 so that UpdateData asks for a service first.
    ''' </summary>
    Private Sub AddNew()
        Try
            _BillingDetails = New BillingDetails("")
            lblServiceTitle.Text = "Select Service [F7]"
            lblServiceTitle.Tag = -1

            txtAmount.Text = 0
            txtVAT.Text = 0
            txtServiceCharge.Text = 0
            txtServiceTax.Text = 0
            txtLuxaryTax.Text = 0
            txtDiscountAmount.Text = 0
            lblTrancationAmount.Text = 0

            txtNarration.Text = Nothing
            lblStatus.Text = Nothing
            cmbRoom.Focus()
        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Update Data "
    ''' <summary>
    ''' Validation runs in order: panel enabled, update right, a service chosen, the extra right for
    ''' low service IDs, narration when the service requires it, and confirmation when the amount is
    ''' zero. Any failure exits before a serial number is drawn or anything is saved.
    ''' </summary>
    Private Sub UpdateData(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave.Click
        Try
            Dim dr As DataRow
            Dim msg As LiveLineD20.MessageBox2
            Dim oService As Services = Nothing

            lblStatus.Text = Nothing
            If Not pnlInput.Enabled Then Exit Sub

            If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.BILLING_DETAILS_UPDATE, False, False) Then Exit Sub

            ' With no service chosen, the chooser opens and the save stops; the user must save
            ' again after choosing.
            If lblServiceTitle.Tag = -1 Then
                ShowChoiceForService(Nothing, Nothing)
                Exit Sub
            End If

            ' Service IDs below 500 also need the post-bill update right; the third argument to
            ' this check is True here, unlike the general check above.
            If Val(lblServiceTitle.Tag) < 500 Then
                If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.BILLING_DETAILS_POST_BILL_UPDATE, True, False) Then Exit Sub
            End If

            'Get Service Information from DataTable.
            dr = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & lblServiceTitle.Tag & "'")
            oService = New Services(dr)

            If oService.IsNarrationRequired Then
                If txtNarration.Text.Trim = Nothing Then
                    msg = New LiveLineD20.MessageBox2("Please Enter Narration", "Billing Details", 4, False, 5)
                    msg.ShowDialog()
                    txtNarration.Focus()
                    Exit Sub
                End If
            End If

            ' A zero amount is allowed only as a complimentary service the user confirms; a dialog
            ' result of 0 returns focus to the amount instead.
            If Val(txtAmount.Text) = 0 Then
                msg = New LiveLineD20.MessageBox2("Do you want add '" & lblServiceTitle.Text.ToString() & "' as Complementry Service?", "Billing Details", 2, False, 5)
                msg.ShowDialog()
                If msg.GetResults = 0 Then
                    txtAmount.Focus()
                    Exit Sub
                End If
            End If

            ' Every figure is first made positive so that its sign depends only on the service's
            ' transaction mode; without this, a value typed as negative would turn positive for a
            ' debit service.
            txtAmount.Text = Math.Abs(Val(txtAmount.Text))
            txtVAT.Text = Math.Abs(Val(txtVAT.Text))
            txtServiceTax.Text = Math.Abs(Val(txtServiceTax.Text))
            txtServiceCharge.Text = Math.Abs(Val(txtServiceCharge.Text))
            txtDiscountAmount.Text = Math.Abs(Val(txtDiscountAmount.Text))
            txtLuxaryTax.Text = Math.Abs(Val(txtLuxaryTax.Text))
            lblTrancationAmount.Text = Math.Abs(Val(lblTrancationAmount.Text))


            ' Debit services are stored with every figure negated. Example: amount 1000, VAT 50,
            ' net 1050 become -1000, -50 and -1050, and the grid total sums these signed values.
            If oService.TransactionModeID = Services.TransactionMode.Debit Then
                txtAmount.Text = -1 * Val(txtAmount.Text)
                txtVAT.Text = -1 * Val(txtVAT.Text)
                txtServiceTax.Text = -1 * Val(txtServiceTax.Text)
                txtServiceCharge.Text = -1 * Val(txtServiceCharge.Text)
                txtDiscountAmount.Text = -1 * Val(txtDiscountAmount.Text)
                txtLuxaryTax.Text = -1 * Val(txtLuxaryTax.Text)
                lblTrancationAmount.Text = -1 * Val(lblTrancationAmount.Text)
            End If

            Dim dt As DateTime
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, True, "Please Wait ...")
            With _BillingDetails
                .ReferenceMAutoID = _ReservationMAutoID
                .ReferenceDAutoID = cmbRoom.SelectedValue
                ' The serial number is drawn only after all validation, so an abandoned save does
                ' not use up a number.
                .TransactionNumber = _SerialNos.GetNumber(AppENUMS.SerialType.CheckIn, LiveLineD20.SerialNos20.SerialNumberType.Automatic)
                dt = cmbDates.SelectedValue
                ' A past date is stamped at 23:59 of that day; today's date takes the current
                ' time. Example: billing 13 Mar on 14 Mar at 10:15 gives 13 Mar 23:59, while
                ' billing 14 Mar gives 14 Mar 10:15.
                If Not LiveLineD20.LiveLine20Functions.FormatText(dt) = LiveLineD20.LiveLine20Functions.FormatText(ApplicationEssential.MyTodaysDate) Then
                    .TransactionDateTime = LiveLineD20.LiveLine20Functions.FormatText(dt) & " 23:59"
                Else
                    .TransactionDateTime = LiveLineD20.LiveLine20Functions.FormatText(dt) & " " & Format(ApplicationEssential.MyTodaysDate, "HH:mm")
                End If
                .UpdateDateTime = LiveLineD20.DLLObjects.DB.GetDateTime()
                .ServiceID = Val(lblServiceTitle.Tag)
                .ServiceUnitPrice = oService.ServiceUnitPrice
                .ServiceApplicableCharges = Val(txtAmount.Text)
                .VAT = Val(txtVAT.Text)
                .ServiceTax = Val(txtServiceTax.Text)
                .ServiceCharge = Val(txtServiceCharge.Text)
                .DiscountAmount = Val(txtDiscountAmount.Text)
                .LuxaryTax = Val(txtLuxaryTax.Text)
                .TransactionAmount = Val(lblTrancationAmount.Text)
                .Narration = txtNarration.Text
                .CompanyAutoID = LiveLineD20.DLLObjects.CurrentUser.OrganizationID
                .LocationAutoID = LiveLineD20.DLLObjects.CurrentUser.LocationID
                .AuthenticationSignature = LiveLineD20.DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature
            End With

            ' After Update the record's BillingDetailsAutoID is read to write the access log entry
            ' for the current user.
            _BillingDetails.Update()

            LiveLineD20.LiveLine20Functions.UpdateAccessLog(_BillingDetails.BillingDetailsAutoID, LiveLineD20.DLLObjects.CurrentUser.UserInfoAutoID, LiveLineD20.DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)

            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")

            Dim Caption As String = objBuffer.GetCaption(_RoomTitle, "ReservationDAutoID", cmbRoom.SelectedValue, "RoomTitle")
            msg = New LiveLineD20.MessageBox2(lblServiceTitle.Text & "'[ " & Caption & " ]' Updated Successfully", "Update", 0, False, 5, Nothing, True)
            msg.ShowDialog()
            ' The grid is reloaded before the input is reset so the new row, the total and the
            ' particulars count appear before the next entry starts.
            SetDataToGrid()
            AddNew()
        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Set Data to Grid "
    ''' <summary>
    ''' Loads the reservation's billing rows for the user's location, builds the Particular text
    ''' shown in the grid, selects the last row and shows the summed transaction amount.
    ''' </summary>
    Private Sub SetDataToGrid()
        Try
            Dim dt As DataTable

            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, True, "Please Wait ...")
            Dim sCommand As String = LiveLineD20.DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.BILLING_DETAILS_GET_BILLING_DETAILS)
            sCommand = sCommand.Replace("varReservationMAutoID", _ReservationMAutoID)
            sCommand = sCommand.Replace("varLocationID", LiveLineD20.DLLObjects.CurrentUser.LocationID)
            dt = LiveLineD20.DLLObjects.DB.ExecuteQuery(sCommand, True)

            For Each drRow As DataRow In dt.Rows
                drRow("RoomTitle") = drRow("RoomTitle").ToString.Split(" ")(0)
                ' Particular is "ServiceTitle [ Room ]", using the already shortened room title;
                ' the F12 access log and the remove prompts show this text.
                drRow("Particular") = drRow("ServiceTitle").ToString & " [ " & drRow("RoomTitle").ToString & " ]"
            Next
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")

            dgvBillingDetails.DataSource = dt
            ' Selecting the last row scrolls to the newest entry; an empty grid has no row to
            ' select, so this is skipped.
            If dgvBillingDetails.RowCount > 0 Then
                dgvBillingDetails.CurrentCell = dgvBillingDetails("colTransactionDateTime", dgvBillingDetails.RowCount - 1)
                dgvBillingDetails.CurrentRow.Selected = True
            End If
            ' With no rows the SUM yields DBNull, whose text is empty, and Val turns it into 0, so
            ' an empty reservation shows a zero total.
            lblBillingAmount.Text = LiveLineD20.LiveLine20Functions.FormatText(Val(dt.Compute("SUM(TransactionAmount)", "").ToString()), LiveLineD20.LiveLine20Functions.FormatType.CurrencyDecimal, 2)
            lblcolServiceTitle.Text = "Particulars [ " & dgvBillingDetails.RowCount & " ]"
        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Show Choice "
    ''' <summary>
    ''' Opens the service chooser; on a choice the title and ID go to lblServiceTitle and
    ''' DoCalculation fills all amounts from the service's unit price.
    ''' </summary>
    Private Sub ShowChoiceForService(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblServiceTitle.Click
        Try
            Dim dr As DataRow
            If Not pnlInput.Enabled Then Exit Sub

            Dim frmChoice As LiveLineD20.ShowChoice = New LiveLineD20.ShowChoice("Services", LiveLineD20.ShowChoice.FORM_MODE.GENERAL, objBuffer.GetServices, "ServiceID", "ServiceTitle", True, True)
            frmChoice.ShowDialog()

            ' A return type of 0 leaves the previous service and amounts unchanged.
            If frmChoice.GetResults.ReturnType = 0 Then Exit Sub
            lblServiceTitle.Text = frmChoice.GetResults.ReturnTitle
            lblServiceTitle.Tag = frmChoice.GetResults.ReturnValue

            dr = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & lblServiceTitle.Tag & "'")
            DoCalculation(CDbl(dr("ServiceUnitPrice").ToString))

            cmbRoom.Focus()
        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    
#End Region

#Region " Do Calculation "
    ''' <summary>
    ''' Fills the amount, the four taxes and the net total for the chosen service from a base
    ''' amount. Each tax is its percentage of the base, or of base minus discount when the matching
    ''' setting says so, rounded to the configured tax digits. Example: base 1000, discount 100, VAT
    ''' 5% on the discounted amount gives 45.
    ''' </summary>
    Private Sub DoCalculation(ByVal iApplicableCharges As Double)
        Try

            Dim dr As DataRow
            Dim iVatApplicableAmount, iServiceTaxApplicableAmount, iServiceChargeApplicableAmount, iLuxaryTaxApplicableAmount As Double

            ' Nothing happens if the service ID in Tag is not found, which covers Tag still being
            ' -1.
            dr = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & lblServiceTitle.Tag & "'")

            If Not dr Is Nothing Then

                ' The unit price is kept in the amount box's Tag, while the text takes the base
                ' passed in, which may be a price the user typed.
                txtAmount.Tag = dr("ServiceUnitPrice").ToString
                txtAmount.Text = iApplicableCharges

                iVatApplicableAmount = iApplicableCharges
                iServiceTaxApplicableAmount = iApplicableCharges
                iServiceChargeApplicableAmount = iApplicableCharges
                iLuxaryTaxApplicableAmount = iApplicableCharges

                If objSetting.VATOnDiscountedAmount Then iVatApplicableAmount = iApplicableCharges - Val(txtDiscountAmount.Text)
                If objSetting.STOnDiscountedAmount Then iServiceTaxApplicableAmount = iApplicableCharges - Val(txtDiscountAmount.Text)
                If objSetting.SCOnDiscountedAmount Then iServiceChargeApplicableAmount = iApplicableCharges - Val(txtDiscountAmount.Text)
                If objSetting.LTOnDiscountedAmount Then iLuxaryTaxApplicableAmount = iApplicableCharges - Val(txtDiscountAmount.Text)

                txtVAT.Text = LiveLineD20.LiveLine20Functions.Round(CDbl(dr("VATPercentage").ToString) * iVatApplicableAmount * 0.01, 1, objSetting.TaxAmountRoundingDigits)
                txtServiceTax.Text = LiveLineD20.LiveLine20Functions.Round(CDbl(dr("ServiceTaxPercentage").ToString) * iServiceTaxApplicableAmount * 0.01, 1, objSetting.TaxAmountRoundingDigits)
                txtServiceCharge.Text = LiveLineD20.LiveLine20Functions.Round(CDbl(dr("ServiceChargePercentage").ToString) * iServiceChargeApplicableAmount * 0.01, 1, objSetting.TaxAmountRoundingDigits)
                txtLuxaryTax.Text = LiveLineD20.LiveLine20Functions.Round(CDbl(dr("LuxaryTaxPercentage").ToString) * iLuxaryTaxApplicableAmount * 0.01, 1, objSetting.TaxAmountRoundingDigits)

                ' Net is amount plus the four taxes minus discount, rounded with the configured
                ' net type and digits. Example: 1000 + 45 VAT - 100 discount with no other tax
                ' gives 945 before rounding.
                lblTrancationAmount.Text = LiveLineD20.LiveLine20Functions.Round(Val(txtAmount.Text) + Val(txtVAT.Text) + Val(txtServiceTax.Text) + Val(txtServiceCharge.Text) + Val(txtLuxaryTax.Text) - Val(txtDiscountAmount.Text), _
                        CShort(objSetting.NetAmountRoundTypeID), objSetting.NetAmountRoundingDigits)
            End If

        Catch
            LiveLineD20.LiveLine20Functions.ShowError(Err)

        End Try
    End Sub
    
#End Region

#Region "Supress Billing Details"
    ''' <summary>
    ''' Deletes the selected grid row after checks: panel enabled, rows present, update right, no
    ''' transaction reference, and a transaction time later than the last audit.
    ''' </summary>
    Private Sub RemoveBillingDetails(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveToolStripMenuItem.Click, lblRemove.Click
        Try
            Dim AutoID As String
            Dim Particular As String
            Dim TransDateTime As DateTime
            Dim msg As LiveLineD20.MessageBox2
            Dim TransDate, TransactionReferenceAutoID As String
            If Not pnlInput.Enabled Then Exit Sub
            If dgvBillingDetails.RowCount = 0 Then Exit Sub
            If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.BILLING_DETAILS_UPDATE, False, False) Then Exit Sub

            AutoID = dgvBillingDetails.Item("colBillingDetailsAutoID", dgvBillingDetails.CurrentRow.Index).Value.ToString()
            TransDate = dgvBillingDetails.Item("colTransactionDateTime", dgvBillingDetails.CurrentRow.Index).Value
            Particular = dgvBillingDetails.Item("colParticular", dgvBillingDetails.CurrentRow.Index).Value.ToString()
            TransactionReferenceAutoID = dgvBillingDetails.Item("colTransactionReferenceAutoID", dgvBillingDetails.CurrentRow.Index).Value.ToString()

            ' A row that carries a transaction reference is refused outright, before its date is
            ' checked.
            If TransactionReferenceAutoID <> Nothing Then
                msg = New LiveLineD20.MessageBox2("'" & Particular & "' Billing Details can not be delete.", "Remove", 4, False, 10)
                msg.ShowDialog()
                Exit Sub
            End If

            TransDateTime = CDate(TransDate)

            ' The difference in minutes from the transaction to the last audit is negative only
            ' when the transaction is later. Example: transaction 14 Mar 10:00 with audit 13 Mar
            ' 23:59 gives -601, so removal is offered; a transaction before or at the audit time
            ' is refused.
            If DateDiff(DateInterval.Minute, TransDateTime, objSetting.LastAuditDateTime) < 0 Then
                msg = New LiveLineD20.MessageBox2("Are you Sure You Want To Romove '" & Particular & "' Billing Details ?", "Remove", 2, False, 10)
                msg.ShowDialog()
                ' Only a dialog result of 3 deletes; the grid is then reloaded so the total and
                ' count update.
                If msg.GetResults = 3 Then
                    _BillingDetails.Delete(AutoID)
                    SetDataToGrid()
                End If
            Else
                msg = New LiveLineD20.MessageBox2("'" & Particular & "' Billing Details can not be delete.", "Remove", 4, False, 10)
                msg.ShowDialog()
                Exit Sub
            End If

        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' On leaving the amount, all taxes and the net are recalculated from the typed amount; on
    ''' leaving a tax or discount box, its value is normalised and only the net is recomputed.
    ''' Leaving the narration only resets its colour.
    ''' </summary>
    Private Sub LostFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                            txtServiceTax.LostFocus, txtNarration.LostFocus, txtVAT.LostFocus, txtServiceCharge.LostFocus, txtLuxaryTax.LostFocus, _
                            txtDiscountAmount.LostFocus, txtAmount.LostFocus
        Try
            LiveLineD20.DLLObjects.Skin.SetHoverColor(sender)
            If sender.Equals(txtAmount) Then
                DoCalculation(Val(txtAmount.Text))
            End If
            If sender.Equals(txtServiceTax) Or _
                sender.Equals(txtVAT) Or _
                sender.Equals(txtServiceCharge) Or _
                sender.Equals(txtDiscountAmount) Or sender.Equals(txtLuxaryTax) Then

                Dim oSender As TextBox = CType(sender, TextBox)
                oSender.Text = Val(oSender.Text)
                ' A tax or discount larger than the amount is reset to 0. Example: amount 100 with
                ' VAT typed as 150 leaves VAT at 0.
                If oSender.Text > Val(txtAmount.Text) Then
                    oSender.Text = 0
                End If

                lblTrancationAmount.Text = LiveLineD20.LiveLine20Functions.Round(Val(txtAmount.Text) + Val(txtVAT.Text) + Val(txtServiceTax.Text) + Val(txtServiceCharge.Text) + Val(txtLuxaryTax.Text) - Val(txtDiscountAmount.Text), CShort(objSetting.NetAmountRoundTypeID), objSetting.NetAmountRoundingDigits)
            End If
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Only changes the colour of the focused input; the matching LostFocus handler restores it.
    ''' </summary>
    Private Sub GotFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                            txtServiceTax.GotFocus, txtNarration.GotFocus, txtVAT.GotFocus, txtServiceCharge.GotFocus, _
                            txtLuxaryTax.GotFocus, txtDiscountAmount.GotFocus, txtAmount.GotFocus
        LiveLineD20.DLLObjects.Skin.SetHoverColor(sender, LiveLineD20.Skin20.FocusType.Focus)

    End Sub

    ''' <summary>
    ''' Exports the guest's billing for this reservation to CSV, with a title holding the guest name
    ''' and a criteria line holding the reservation number.
    ''' </summary>
    Private Sub ExcelReport(ByVal sender As Object, ByVal e As EventArgs) Handles lblExcelReport.Click
        Dim ReportCriteria1 As String = Nothing
        Dim ReportTitle As String = Nothing
        Try
            If dgvBillingDetails.RowCount = 0 Then Exit Sub
            Dim drReservation As DataRow = LiveLineD20.DLLObjects.DB.GetRow("dbo.tblReservationM", "ReservationMAutoID='" & _ReservationMAutoID & "'")
            ReportTitle = "Billing Details" + " [ " & _GuestName & " ]"
            ReportCriteria1 = "Reservation Number - " + drReservation("ReservationNumber").ToString() & " "
            Dim sCommand As String = LiveLineD20.DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.BILLING_DETAILS_GET_GUEST_BILLING_DETAILS)
            sCommand = sCommand.Replace("varReservationMAutoID", _ReservationMAutoID)
            sCommand = sCommand.Replace("varLocationID", LiveLineD20.DLLObjects.CurrentUser.LocationID)
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, True, "Please Wait ...")
            Dim dt2 As DataTable = LiveLineD20.DLLObjects.DB.ExecuteQuery(sCommand, True)
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")

            ' An empty result shows a message and stops, so no empty file is written.
            If dt2.Rows.Count = 0 Then
                Dim msg As New LiveLineD20.MessageBox2("No results were found for specified criteria." + vbCrLf + vbCrLf + "Revise dates or other filters applicable and try again.", "No results were found", 4, True)
                msg.ShowDialog()
                LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            ' TransactionDateTime is removed from the exported table before export, so that column
            ' is never written to the file.
            dt2.Columns.Remove("TransactionDateTime")
            LiveLineD20.DLLObjects.DB.ExportCSV(dt2, ReportTitle + ".csv", ReportTitle, ReportCriteria1 + vbCrLf, True, True, True)

        Catch
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    ''' <summary>
    ''' Same effect as Escape or Ctrl+Q in KeyOperation.
    ''' </summary>
    Private Sub FormClose(ByVal sender As Object, ByVal e As EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
End Class
