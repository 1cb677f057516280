' Handles the reservation window's keyboard shortcuts, its startup sequence, its proportional
' layout and the mapping of a stored reservation type onto the form's controls. On load, the form
' checks access rights, takes today's date from the database, fills the lookup tables and the room
' category combo, loads the reservation through a master/detail holder, then resolves the
' reservation type, which in turn sets which actions are enabled. The methods share form state:
' rows 0 of _dtMasterTable and _dtDetailTable, the Tag values on the display labels,
' _LockReservation, and _DefaultRoomCategoryID, where 99999999 means no default category.
Imports LiveLineD20

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Event Handling"


    ''' <summary>
    ''' Dispatches form-level keys to the form's actions and returns at once while the shared _Busy
    ''' flag is set. Each Ctrl test has the form ObjKey = (e.Modifiers = Control And key). The
    ''' comparison yields True (-1) or False (0), and And-ing it with the key gives the key itself
    ''' only when Control is the sole modifier, or 0 otherwise. So Ctrl+S matches, but Ctrl+Alt+S
    ''' does not. The branches are tried in order, so the first match wins.
    ''' </summary>
    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If LiveLineD20.LiveLine20Functions._Busy Then Exit Sub
            Dim blnCtrl As Boolean = e.Control
            Dim blnShift As Boolean = e.Shift
            Dim blnCtrlShift As Boolean = False
            ' Holding both Ctrl and Shift is tracked separately, because the Ctrl-only tests below
            ' need Modifiers to equal Control exactly.
            If blnCtrl And blnShift Then blnCtrlShift = True
            Dim ObjKey As System.Windows.Forms.Keys = e.KeyCode
            If ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.Q) OrElse ObjKey = Windows.Forms.Keys.Escape Then
                Me.Close()
            ElseIf ObjKey = (blnCtrlShift And Windows.Forms.Keys.F12) Then
                ' The access log is keyed by the master row's ID and number, so this shortcut
                ' needs _dtMasterTable to hold at least one row.
                Dim frmAccessLog As New LiveLineD20.AccessLog(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, Me.Text, "Reservation Number : " & _dtMasterTable.Rows(0)("ReservationNumber").ToString)
                frmAccessLog.ShowDialog()
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.S) Then
                Me.UpdateData(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.O) Then
                Me.CheckOut(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.F11) Then
                Dim frmSMS As New LiveLineD20.SMSSetting
                frmSMS.ShowDialog()
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.F12) Then
                Dim frmEMail As New LiveLineD20.EmailSetting
                frmEMail.ShowDialog()
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.N) Then
                ' A locked reservation cannot be replaced by a new one through this shortcut.
                If _LockReservation Then Exit Sub
                _DefaultRoomTitle = "-"
                ' Calls Load with Nothing instead of the current ID, which FormLoad passes. Focus
                ' then goes to the reservation type lookup so entry starts there.
                _MasterDetails.Load(Nothing)
                txtReservationTypeSearch.Focus()
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.F) Then
                Me.SearchReservation(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.E) Then
                ' Ctrl+E acts only when the grid has rows and has focus. It builds cell event
                ' arguments from the current cell and hands them to ChangeContent, as if that cell
                ' had been activated.
                If dgvRoomInformation.RowCount = 0 Then Exit Sub
                If dgvRoomInformation.Focused Then
                    Dim eventArgs As New DataGridViewCellEventArgs(dgvRoomInformation.CurrentCell.ColumnIndex, dgvRoomInformation.CurrentCell.RowIndex)
                    ChangeContent(dgvRoomInformation, eventArgs)
                    Exit Sub
                End If
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.M) Then
                Me.SendMail(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.NumPad1) OrElse ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.D1) Then
                Me.SelectDate(lblArrivalDate, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.NumPad2) OrElse ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.D2) Then
                Me.SelectDate(lblDepatureDate, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.P) Then
                PrintReservation(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.X) Then
                RemoveReference(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.Enter) Then
                ' Ctrl+Enter searches for a member only while the mobile number box has focus;
                ' elsewhere it does nothing.
                If txtMobileNumber.Focused Then SearchMember(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.B) Then
                Me.ShowBillingDetails(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.G) Then
                Me.GuestDetails(Nothing, Nothing)
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.Delete) Then
                Me.DoReservationOperation()
            ElseIf ObjKey = (e.Modifiers = Windows.Forms.Keys.Control And Windows.Forms.Keys.D) Then
                ManageVoucher(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.Enter Then
                If txtReservationTypeSearch.Focused Then
                    ' In a lookup box, Enter opens the matching prompt list, filtered by the
                    ' trimmed text typed so far, and fills the display label.
                    DefaultModule.ShowPromptsChoice(lblReservationTypeDisplay, "Reservation Type", _dtReservationType, txtReservationTypeSearch.Text.Trim)

                    Exit Sub
                ElseIf txtBillingInstructionSearch.Focused Then
                    DefaultModule.ShowPromptsChoice(lblBillingInstructionDisplay, "Billing Instruction", _dtBillingInstruction, txtBillingInstructionSearch.Text.Trim)

                    Exit Sub
                ElseIf txtReferenceSearch.Focused Then
                    Me.ShowReferences(Nothing, Nothing)
                    Exit Sub
                ElseIf txtSearch.Focused Then
                    Me.SearchReservation(Nothing, Nothing)
                    Exit Sub
                ElseIf txtReservationNarration.Focused Then
                    ' The narration and guest address boxes keep Enter for their own use, so the
                    ' key is not turned into focus movement.
                    Exit Sub
                ElseIf txtGuestAddress.Focused = True Then
                    Exit Sub
                Else
                    ' Any other focused control gets a Tab, so Enter moves to the next field.
                    SendKeys.Send("{TAB}")
                End If
            ElseIf ObjKey = Windows.Forms.Keys.F2 Then
                SetDefaultFocus()
            ElseIf ObjKey = Windows.Forms.Keys.F3 Then
                txtSearch.Focus()
            ElseIf ObjKey = Windows.Forms.Keys.Home Then
                Me.ShowHideIcons(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.F4 OrElse ObjKey = Windows.Forms.Keys.Up OrElse ObjKey = Windows.Forms.Keys.Down Then
                dgvRoomInformation.Focus()
            ElseIf ObjKey = Windows.Forms.Keys.F6 Then
                ' F6 is ignored once SetReservationType has disabled the type lookup for a fixed
                ' reservation type.
                If txtReservationTypeSearch.Enabled = True Then Me.ShowReservationType(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.F7 Then
                Me.ShowReferences(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.F8 Then
                Me.ShowBillingInstruction(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.F9 Then
                Me.SetDiscountAmount(Nothing, Nothing)
            ElseIf ObjKey = Windows.Forms.Keys.F10 Then
                Me.AddMembers(Nothing, Nothing)
            End If
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Moves focus to the first of reservation type, reference and billing instruction whose
    ''' display label still has no Tag, that is, no chosen value. If all three are set, it focuses
    ''' the search box.
    ''' </summary>
    Private Sub SetDefaultFocus()
        Try
            If lblReservationTypeDisplay.Tag = Nothing Then
                txtReservationTypeSearch.Focus()
            ElseIf lblReferenceDisplay.Tag = Nothing Then
                txtReferenceSearch.Focus()
            ElseIf lblBillingInstructionDisplay.Tag = Nothing Then
                txtBillingInstructionSearch.Focus()
            Else
                txtSearch.Focus()
            End If
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without reservation access, the form closes before anything is loaded.
        If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.ACCESS_RESERVATION, False, False) Then Me.Close() : Exit Sub

        Try
            ' Only an existing reservation, one with a non-empty ID, goes through ShowRoomExtend.
            If _ReservationMAutoID <> Nothing Then DefaultModule.ShowRoomExtend(_ReservationMAutoID)
            ' The wait indicator is hidden on every path: after success, in the inner handler and
            ' in the outer handler.
            LiveLine20Functions.ShowWait(objWaiting, True, "Please Wait ...")
            Try
                ' Today's date comes from the database clock rather than the local machine, and
                ' the date and type logic below compares against it.
                ApplicationEssential.MyTodaysDate = DLLObjects.DB.GetDateTime
                ' A new booking defaults to arriving tomorrow. Departure is arrival plus the stay
                ' in days, so a stay of 2 gives a departure three days after today.
                lblArrivalDate.Tag = ApplicationEssential.MyTodaysDate.AddDays(1)
                lblArrivalDate.Text = Format(ApplicationEssential.MyTodaysDate.AddDays(1), "dd MMM")
                lblDepatureDate.Tag = CDate(lblArrivalDate.Tag).AddDays(CDbl(nudStay.Value))
                lblDepatureDate.Text = Format(CDate(lblDepatureDate.Tag), "dd MMM")
                ' The room category combo must be filled before a default category can be selected
                ' in it. That fill also attaches the SelectedIndexChanged handler, so the next
                ' line can trigger SelectRoomCategory.
                PopulateContaints()
                If _DefaultRoomCategoryID <> 99999999 Then cmbRoomCategory.SelectedValue = _DefaultRoomCategoryID

                ' The holder is built with the master and detail table names and their ID columns,
                ' then loaded for the current reservation ID.
                _MasterDetails = New LiveLineMD10("TOP 1 * ", "tblReservationM", "ReservationMAutoID", "*", "tblReservationD", "ReservationDAutoID")

                _MasterDetails.Load(_ReservationMAutoID)
                ' SetReservationType reads _dtMasterTable and _dtDetailTable, so it stays after
                ' the load of this reservation.
                SetReservationType()

                ' The print shortcut's tooltip follows the resolved type: both check-in types
                ' print a check-in slip, and every other type prints a reservation slip.
                If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Or lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION Then
                    ttReservation.SetToolTip(lblPrint, "Check In Slip [Ctrl + P]")
                Else
                    ttReservation.SetToolTip(lblPrint, "Reservation Slip [Ctrl + P]")
                End If
            Catch ex As Exception
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                LiveLine20Functions.ShowError(Err)
            End Try
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region
#Region "User Defined Functions"
    ''' <summary>
    ''' Lays out the header captions, the room grid and the room entry row as percentages of the
    ''' screen's working width. Each SetCaptionPosition or SetControlPosition call takes the running
    ''' left edge and returns the next one. The caption widths (16+15+15+5+5+8+8+8+8+12) and the
    ''' entry row widths (6+4+6+4+26+5+5+8+8+8+8+9+3) each add up to 100 units.
    ''' </summary>
    Private Sub ApplySkin()
        Dim intGridWidth As Integer
        Dim ptGridLocation As Point
        Dim dblUnitWidth As Double
        Dim intLeft As Integer
        Try
            DLLObjects.Skin.SkinForm(Me)
            DLLObjects.Skin.SkinLogo(picLogo)
            DLLObjects.Skin.SkinPanel(pnlTop, Nothing)
            DLLObjects.Skin.SkinPanel(PnlBottom, Nothing)
            DLLObjects.Skin.SkinTitle(lblTitle, Nothing)
            DLLObjects.Skin.SkinGrid(dgvRoomInformation, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolRoomCategory, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolArrivaleDate, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolAdult, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolChildren, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolTariff, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolDiscountAmount, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolRoomTitle, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolTax, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolRoomTitle, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolNetAmount, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblcolExtraGuestTariff, Nothing)
            txtSearch.BackColor = CType(DLLObjects.Skin.NarrationColor, Color)
            txtReferenceSearch.BackColor = CType(DLLObjects.Skin.NarrationColor, Color)
            txtBillingInstructionSearch.BackColor = CType(DLLObjects.Skin.NarrationColor, Color)
            txtReservationTypeSearch.BackColor = CType(DLLObjects.Skin.NarrationColor, Color)
            ' Both panels span the working area less 25 pixels on each side. For a 1366 pixel
            ' width, the panels are 1316 wide, the grid is 1306, one unit is 13.06, and the
            ' 16-unit arrival column is about 209 pixels.
            pnlTop.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlTop.Left = 25
            PnlBottom.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            PnlBottom.Left = 25
            intGridWidth = PnlBottom.Width - 10
            dblUnitWidth = intGridWidth / 100
            intLeft = 5
            ' The grid starts just below the caption labels, so its top is 5 plus the caption
            ' height.
            ptGridLocation = New Point(5, 5 + lblcolArrivaleDate.Height)
            ' The shared running total is reset so that this caption chain starts from zero.
            DefaultModule.TotalWidth = 0
            intLeft = DefaultModule.SetCaptionPosition(lblcolArrivaleDate, dblUnitWidth, 16, intLeft, "colArrivalDateTime", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolRoomCategory, dblUnitWidth, 15, intLeft, "colRoomCategoryTitle", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolRoomTitle, dblUnitWidth, 15, intLeft, "colRoomTitle", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolAdult, dblUnitWidth, 5, intLeft, "colAdults", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolChildren, dblUnitWidth, 5, intLeft, "colChildren", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolTariff, dblUnitWidth, 8, intLeft, "colApplicableTariff", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolExtraGuestTariff, dblUnitWidth, 8, intLeft, "colExtraGuestTarrif", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolTax, dblUnitWidth, 8, intLeft, "colTax", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolDiscountAmount, dblUnitWidth, 8, intLeft, "colDiscountAmount", dgvRoomInformation)
            intLeft = DefaultModule.SetCaptionPosition(lblcolNetAmount, dblUnitWidth, 12, intLeft, "colNetAmount", dgvRoomInformation)
            dgvRoomInformation.Width = intGridWidth
            ' The grid fills the bottom panel, leaving room for the room details entry panel plus
            ' a 5 pixel gap.
            dgvRoomInformation.Height = PnlBottom.Height - (pnlRoomDetails.Height + 5)
            dgvRoomInformation.Location = ptGridLocation
            ' The entry row starts again from the left margin, independent of where the caption
            ' chain ended.
            intLeft = 5
            intLeft = DefaultModule.SetControlPosition(lblArrivalDate, dblUnitWidth, 6, intLeft)
            intLeft = DefaultModule.SetControlPosition(nudStay, dblUnitWidth, 4, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblDepatureDate, dblUnitWidth, 6, intLeft)
            intLeft = DefaultModule.SetControlPosition(nudRoomCount, dblUnitWidth, 4, intLeft)
            intLeft = DefaultModule.SetControlPosition(cmbRoomCategory, dblUnitWidth, 26, intLeft)
            intLeft = DefaultModule.SetControlPosition(nudAdults, dblUnitWidth, 5, intLeft)
            intLeft = DefaultModule.SetControlPosition(nudChildren, dblUnitWidth, 5, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblApplicableTariff, dblUnitWidth, 8, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblExtraTariff, dblUnitWidth, 8, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblTax, dblUnitWidth, 8, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblDiscount, dblUnitWidth, 8, intLeft)
            intLeft = DefaultModule.SetControlPosition(lblNetAmount, dblUnitWidth, 9, intLeft)
            intLeft = DefaultModule.SetControlPosition(cmdUpdateRoomDetails, dblUnitWidth, 3, intLeft)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the stored reservation type of an existing reservation into the type shown on the
    ''' form. Some types are promoted, and final types are locked against change. It then sets the
    ''' stay, applies the lock state and refreshes the action buttons. A new reservation, with an
    ''' empty ID, is left untouched.
    ''' </summary>
    Private Sub SetReservationType()
        Try
            If _ReservationMAutoID = Nothing Then Exit Sub
            ' When the form was opened with a default category, that category is selected and
            ' SelectRoomCategory is called directly, so its effects apply even if the selection
            ' did not change.
            If _DefaultRoomCategoryID <> 99999999 Then
                cmbRoomCategory.SelectedValue = _DefaultRoomCategoryID
                SelectRoomCategory(Nothing, Nothing)
            End If
            ' Val turns an empty or non-numeric type into 0, which falls through to Case Else and
            ' is shown as tentative.
            Select Case CInt(Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString))
                Case AppENUMS.ReservationType.TENTATIVE_RESERVATION
                    ' A tentative booking takes _DefaultReservationTypeID rather than the
                    ' tentative value. With a default category, it also takes _ReservationDateTime
                    ' as its arrival.
                    lblReservationTypeDisplay.Tag = _DefaultReservationTypeID
                    If _DefaultRoomCategoryID <> 99999999 Then
                        lblArrivalDate.Tag = _ReservationDateTime
                        lblArrivalDate.Text = Format(_ReservationDateTime, "dd MMM")
                    End If
                Case AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    ' Check-in from reservation arrives today, and its type can no longer be
                    ' changed.
                    lblArrivalDate.Tag = ApplicationEssential.MyTodaysDate
                    lblArrivalDate.Text = Format(ApplicationEssential.MyTodaysDate, "dd MMM")
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case AppENUMS.ReservationType.CONFIRMED_RESERVATION
                    ' This is the earliest arrival among undeleted confirmed detail rows. If no
                    ' row matches, Compute returns DBNull and the booking stays confirmed.
                    Dim objMinDate As Object = _dtDetailTable.Compute("MIN(ArrivalDateTime)", "IsDeleted=0 AND ReservationTypeID=" & AppENUMS.ReservationType.CONFIRMED_RESERVATION & "")
                    Dim mDate As Date = Date.MaxValue
                    If Not IsDBNull(objMinDate) Then mDate = CDate(objMinDate)
                    ' The comparison is against the server's current date and time. So if any
                    ' confirmed detail row arrives at or before now, the booking is shown as a
                    ' check-in and its type is locked; otherwise it stays confirmed.
                    If mDate <= ApplicationEssential.MyTodaysDate Then
                        lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                        lblReservationTypeDisplay.Enabled = False
                        txtReservationTypeSearch.Enabled = False
                    Else
                        lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CONFIRMED_RESERVATION
                    End If
                    _DefaultRoomTitle = "-"
                Case AppENUMS.ReservationType.CONFIRMED_WAITING
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CONFIRMED_WAITING
                    _DefaultRoomTitle = "-"
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN
                    ' Direct check-in always arrives today and reapplies the default category if
                    ' one was given.
                    lblArrivalDate.Text = Format(ApplicationEssential.MyTodaysDate, "dd MMM")
                    lblArrivalDate.Tag = ApplicationEssential.MyTodaysDate
                    If _DefaultRoomCategoryID <> 99999999 Then cmbRoomCategory.SelectedValue = _DefaultRoomCategoryID
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case AppENUMS.ReservationType.NO_SHOW
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.NO_SHOW
                    _DefaultRoomTitle = "-"
                    ' No-show, rescheduled, auto-expired and canceled are final states, so each
                    ' one disables both the type label and the type lookup.
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case AppENUMS.ReservationType.RESCHEDULED
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.RESCHEDULED
                    _DefaultRoomTitle = "-"
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case AppENUMS.ReservationType.AUTO_EXPIRED
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.AUTO_EXPIRED
                    _DefaultRoomTitle = "-"
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case AppENUMS.ReservationType.CANCELED
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CANCELED
                    _DefaultRoomTitle = "-"
                    lblReservationTypeDisplay.Enabled = False
                    txtReservationTypeSearch.Enabled = False
                Case Else
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.TENTATIVE_RESERVATION
                    _DefaultRoomTitle = "-"
            End Select
            ' This check runs after every case, so it also catches a _DefaultReservationTypeID of
            ' 9 set by the tentative branch.
            If lblReservationTypeDisplay.Tag = 9 Then lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.TENTATIVE_RESERVATION

            ' The label shows the prompt text for the resolved type, looked up under the
            ' reservation type separator.
            lblReservationTypeDisplay.Text = DLLObjects.Prompts.GetTag(CLng(lblReservationTypeDisplay.Tag), AppENUMS.PromptSeparator.RESERVATION_TYPE)

            nudStay.Focus()
            ' The default stay overwrites whatever nudStay held, so the departure shown on the
            ' form can now differ from the one FormLoad derived from the earlier stay value.
            nudStay.Value = _DefaultStay
            ' Locking only ever disables and hides: updating is turned off and the search and room
            ' entry panels are hidden. Nothing here shows them again for an unlocked reservation.
            If _LockReservation Then
                Me.Text = "Reservation - Locked"
                lblUpdate.Enabled = Not _LockReservation
                pnlSearch.Visible = Not _LockReservation
                pnlRoomDetails.Visible = Not _LockReservation
            End If
            ' Runs last so that the action buttons reflect the same reservation data this method
            ' has just read.
            EnabledDisableControls()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the lookup data for the prompt lists and the room category combo. It is run from
    ''' FormLoad before the reservation itself is loaded.
    ''' </summary>
    Private Sub PopulateContaints()
        Dim strQuery As String = Nothing
        Try
            'Load reservation types
            strQuery = "SELECT PromptValue,PromptTag FROM dbo.ST_Prompts WHERE PromptSeparator=" & AppENUMS.PromptSeparator.RESERVATION_TYPE & " AND PromptValue IN (" & (AppENUMS.ReservationType.TENTATIVE_RESERVATION) & "," & (AppENUMS.ReservationType.DIRECT_CHECK_INN) & "," & (AppENUMS.ReservationType.CONFIRMED_RESERVATION) & ") AND IsDeleted=0 ORDER BY PromptPriority"
            _dtReservationType = DLLObjects.DB.LoadDataTable(strQuery)
            'Load billing instruction
            strQuery = "SELECT PromptValue,PromptTag FROM dbo.ST_Prompts WHERE PromptSeparator=" & AppENUMS.PromptSeparator.BILLING_INSTRUCTION & " AND IsDeleted=0 ORDER BY PromptPriority"
            ' Every non-deleted billing instruction is offered, in the same priority order as the
            ' types.
            _dtBillingInstruction = DLLObjects.DB.LoadDataTable(strQuery)
            'Room Category
            DLLObjects.DB.PopulateCombo(cmbRoomCategory, objBuffer.GetRoomCategory, "CategoryTitle", "RoomCategoryID", Nothing, Nothing)
            ' The handler is attached after the combo is filled, so filling it does not run
            ' SelectRoomCategory. Each call to this method adds another handler, so running it
            ' twice would make SelectRoomCategory fire twice per change.
            AddHandler cmbRoomCategory.SelectedIndexChanged, AddressOf SelectRoomCategory
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Enables check-out, split and merge by default, then disables them for closed and
    ''' not-yet-arrived types. The type comes from the stored master row, not the resolved label
    ''' Tag. So a confirmed booking that SetReservationType shows as a check-in still has these
    ''' actions disabled.
    ''' </summary>
    Private Sub EnabledDisableControls()
        Try
            lblCheckOut.Enabled = True
            lblSplitReservation.Enabled = True
            lblReservationMerge.Enabled = True
            Select Case CInt(Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString))
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN
                    ' Direct check-in reasserts today's arrival date here as well.
                    lblArrivalDate.Tag = ApplicationEssential.MyTodaysDate
                    lblArrivalDate.Text = Format(ApplicationEssential.MyTodaysDate, "dd MMM")
                ' Check-in from reservation keeps all three actions enabled, as does any type not
                ' listed below.
                Case AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                ' Closed states (no-show, canceled, rescheduled, auto-expired and checked out)
                ' cannot be checked out, split or merged.
                Case AppENUMS.ReservationType.NO_SHOW, AppENUMS.ReservationType.CANCELED, AppENUMS.ReservationType.RESCHEDULED, AppENUMS.ReservationType.AUTO_EXPIRED, AppENUMS.ReservationType.CHECKED_OUT
                    lblCheckOut.Enabled = False
                    lblSplitReservation.Enabled = False
                    lblReservationMerge.Enabled = False
                ' Bookings that have not checked in (tentative, confirmed and confirmed waiting)
                ' also cannot be checked out, split or merged.
                Case AppENUMS.ReservationType.TENTATIVE_RESERVATION, AppENUMS.ReservationType.CONFIRMED_RESERVATION, AppENUMS.ReservationType.CONFIRMED_WAITING
                    lblCheckOut.Enabled = False
                    lblSplitReservation.Enabled = False
                    lblReservationMerge.Enabled = False
            End Select
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub
#End Region
End Class
