' Loads a reservation record into the form and handles its lookup pickers: room assignment,
' reservation type, member reference, billing instruction and stay dates. The master and detail
' tables arrive through the _MasterDetails load event and are kept in _dtMasterTable and
' _dtDetailTable. The other handlers read and edit those rows in place, then call SetRoomDetails
' to redraw the grid. Each picker puts its caption in a label's Text and its key in that label's
' Tag, and later code reads the key back from the Tag. A date change runs SelectRoomCategory,
' which reloads the tariff and calls DoTaxCalculations, and every handler reports its errors
' through ShowError instead of raising them.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Adding Rooms"
    ''' <summary>
    ''' Lets the user pick a free room of the category for one detail row. It only runs for
    ''' confirmed or pending reservations, when the grid has rows, the detail row is still open, and
    ''' no undeleted billing rows reference it.
    ''' </summary>
    Private Sub RoomAssignment(ByVal ReservationDAutoID As String, ByVal RoomCategoryID As Integer, ByVal ArrivalDate As Date)
        Try
            ' Nothing follows End Try, so each Exit Try guard here ends the procedure without any
            ' message.
            Select Case CInt(lblReservationTypeDisplay.Tag)
                Case AppENUMS.ReservationType.CONFIRM_RESERVATION, AppENUMS.ReservationType.PENDING_RESERVATION
                Case Else
                    Exit Try
            End Select

            If dgvRoomInformation.RowCount = 0 Then
                Exit Try
            ElseIf _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID & "' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & "," & AppENUMS.ReservationType.MERGED & ")", "").Length = 0 Then
                Exit Try
            ElseIf DB.GetRowCount("SL_BillingDetails", "IsDeleted=0 AND ReferenceDAutoID='" & Replace(ReservationDAutoID, "'", "''") & "'") > 0 Then
                Exit Try
            End If

            Dim dtAvailableRoom As DataTable = objBuffer.GetAvailableRooms(RoomCategoryID, ArrivalDate)


            ' Rooms already held by other open detail rows arriving on the same calendar day are
            ' removed from the list. The FullDate formatting ignores the time of day, and only the
            ' first available row with that title is removed.
            Dim drDetails() As DataRow = _dtDetailTable.Select("ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.DIRECT_CHECK_INN & ")")
            For i As Integer = 0 To drDetails.Length - 1
                With drDetails(i)
                    If FormatText(.Item("ArrivalDateTime"), FormatType.FullDate, 0) = FormatText(ArrivalDate, FormatType.FullDate, 0) Then
                        Dim drAvailableRoom() As DataRow = dtAvailableRoom.Select("RoomTitle='" & .Item("RoomTitle").ToString & "'")

                        If drAvailableRoom.Length > 0 Then dtAvailableRoom.Rows.Remove(drAvailableRoom(0))
                    End If
                End With
            Next i


            ' If every room of the category is taken that day, no chooser opens.
            If dtAvailableRoom.Rows.Count = 0 Then
                Exit Try
            End If

            Dim mRoomCategory As String = objBuffer.GetCaption(objBuffer.GetRoomCategory, "RoomCategoryID", RoomCategoryID, "CategoryTitle", True)

            Dim objShow As New ShowChoice("Rooms [" & mRoomCategory & "]", ShowChoice.FORM_MODE.SELECT, dtAvailableRoom, "RoomTitle", "RoomTitle", True, True, Nothing, False, Nothing, Nothing)
            objShow.ShowDialog()

            ' Cancelling the chooser leaves all detail rows and the grid unchanged.
            If objShow.GetResults.ReturnType = DLLObjects.MyReturnType.CANCEL Then Exit Try
            Dim RoomTitle As String = objShow.GetResults.ReturnTitle
            Dim drReservationD() As DataRow = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID & "' AND IsDeleted=0")


            ' If the row already has a room, this is a room change. Only that detail row and the
            ' grid's current row are rewritten, and SetRoomDetails is not called.
            If drReservationD(0)("RoomTitle") <> "-" Then 'If not "-" then got the room change. 
                drReservationD(0)("RoomTitle") = RoomTitle 'Update the selected rooms with the newly rooms.

                ' The grid cell written is the one on the current row, not one found by
                ' ReservationDAutoID.
                dgvRoomInformation.Item("colRoomTitle", dgvRoomInformation.CurrentRow.Index).Value = objShow.GetResults.ReturnTitle 'Update the grid with the new values.
                Exit Sub
            End If


            ' The 1 Jan 1800 value marks that no arrival day has been handled yet in the loop
            ' below.
            Dim dtArrival As Date = "1 Jan 1800"
            ' The filter takes every unassigned row of the category, not only this reservation's
            ' row. Sorting by ArrivalDateTime puts rows of the same day next to each other, so
            ' only the first unassigned row for each day gets the room. For example, with two rows
            ' on day 5 and one on day 6, the first day-5 row and the day-6 row get the room, and
            ' the second day-5 row keeps "-".
            Dim drModifiedReservation() As DataRow = _dtDetailTable.Select("RoomTitle='-' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_OUT & ") AND RoomCategoryID=" & drReservationD(0)("RoomCategoryID") & "", "ArrivalDateTime") 'Get the room which are not assign a room and select the Arrival Date to populate the Room Tiltle for the arrival date.
            For i As Integer = 0 To drModifiedReservation.Length - 1
                With drModifiedReservation(i)
                    If Not dtArrival = "1 Jan 1800" Then 'Just to check the date is the previous date
                        If FormatText(.Item("ArrivalDateTime"), FormatType.FullDate, 0) = FormatText(dtArrival, FormatType.FullDate, 0) Then 'Checks the date is the previous same date.
                            Continue For
                        End If
                    End If
                    dtArrival = .Item("ArrivalDateTime")
                    .Item("RoomTitle") = RoomTitle
                End With
            Next i
            ' The grid is redrawn from the edited detail rows using the category caption.
            SetRoomDetails(mRoomCategory)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' After the user picks a type, the print tooltip switches to the check-in slip for either
    ''' check-in type and to the reservation slip otherwise. EnabledDisableControls then updates the
    ''' controls for the new type.
    ''' </summary>
    Private Sub ShowReservationType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationTypeDisplay.Click
        ShowPromptsChoice(lblReservationTypeDisplay, "Reservation Type", _dtReservationType, Nothing)

        If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Or lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION Then
            ttReservation.SetToolTip(Me.lblPrint, "Check In Slip [Ctrl + P]")
        Else
            ttReservation.SetToolTip(Me.lblPrint, "Reservation Slip [Ctrl + P]")
        End If
        EnabledDisableControls()
    End Sub
    ''' <summary>
    ''' Picks a member reference from members that are not blocked. If the search text matches
    ''' exactly one member, that member is taken without a dialog; otherwise the search dialog opens
    ''' with the text filled in.
    ''' </summary>
    Private Sub ShowReferences(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReferenceDisplay.Click
        Try
            Dim dtMembers As DataTable = DB.FilterDataTable(objBuffer.GetMembers, "IsBlocked=0", "")
            If dtMembers.Rows.Count = 0 Then Exit Try

            If Not txtReferenceSearch.Text.Trim = Nothing Then
                ' LIKE with % on both sides is a substring match on either the title or the
                ' membership number. For example, "12" matches numbers 1203 and 4512; those two
                ' matches open the dialog instead.
                Dim drMember() As DataRow = dtMembers.Select("ContactTitle LIKE '%" & txtReferenceSearch.Text.Trim.Replace("'", "''") & "%' OR MembershipNumber LIKE '%" & txtReferenceSearch.Text.Trim.Replace("'", "''") & "%' ")
                If drMember.Length = 1 Then
                    lblReferenceDisplay.Text = drMember(0).Item("ContactTitle").ToString
                    lblReferenceDisplay.Tag = drMember(0).Item("ContactManagerAutoID").ToString
                    _DefaultDiscount = Val(drMember(0).Item("DefaultDiscount").ToString)
                    ' Val gives 0 for a blank or non-numeric discount, and 0 skips SetDiscounts,
                    ' so the discounts already on the rows stay as they are.
                    If Not _DefaultDiscount = Nothing Then SetDiscounts("", _DefaultDiscount, AppENUMS.PercentageAmountModeID.PERCENTAGE)
                    Exit Try
                End If
            End If

            Dim objShow As New ShowSearch("Contact Reference", dtMembers, "Membership No", "Title", "ContactManagerAutoID", "MembershipNumber", "ContactTitle", True, txtReferenceSearch.Text.Trim)
            objShow.ShowDialog()

            ' Only a NEW_CONTACT result is applied; any other result leaves the current reference
            ' unchanged.
            If objShow.GetResults.ReturnType = DLLObjects.MyReturnType.NEW_CONTACT Then
                lblReferenceDisplay.Text = objShow.GetResults.ReturnColumnValue2
                lblReferenceDisplay.Tag = objShow.GetResults.ReturnColumnID
                ' The returned ID is looked up again in the same filtered member table to get its
                ' default discount.
                Dim drMember() As DataRow = dtMembers.Select("ContactManagerAutoID='" & lblReferenceDisplay.Tag & "'")
                _DefaultDiscount = Val(drMember(0).Item("DefaultDiscount").ToString)
                If Not _DefaultDiscount = Nothing Then SetDiscounts("", _DefaultDiscount, AppENUMS.PercentageAmountModeID.PERCENTAGE)
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' When the instruction is complimentary and the user holds the complimentary right, every
    ''' tariff, tax, discount and net amount column on the detail rows is set to zero.
    ''' </summary>
    Private Sub ShowBillingInstruction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBillingInstructionDisplay.Click
        Try
            ShowPromptsChoice(lblBillingInstructionDisplay, "Billing Instruction", _dtBillingInstruction, Nothing)
            If CInt(lblBillingInstructionDisplay.Tag) = AppENUMS.BillingInstruction.COMPLIMENTARY Then
                If Not CheckAccessRight(AppENUMS.AccessRights.RESERVATION_COMPLIMENTARY, False, False) Then
                    Exit Try
                Else
                    ' Select with no filter returns every detail row whose row state is not
                    ' Deleted, whatever its reservation type.
                    For Each drReservationD As DataRow In _dtDetailTable.Select
                        With drReservationD
                            .Item("ApplicableTariff") = 0
                            .Item("ExtraGuestTarrif") = 0
                            .Item("LuxaryTax") = 0
                            .Item("ServiceTax") = 0
                            .Item("ServiceCharge") = 0
                            .Item("DiscountPercentage") = 0
                            .Item("DiscountAmount") = 0
                            .Item("NetAmount") = 0
                        End With
                    Next
                    SetRoomDetails(Nothing)
                End If
            End If
            ' Focus moves to the narration box only when no guard above exited early.
            txtReservationNarration.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Master Details"

    ''' <summary>
    ''' Keeps references to the tables handed over by _MasterDetails, so the edits made by the other
    ''' handlers land in those same tables. A new row gets today's date as its reservation date and
    ''' a cleared form; an existing row is copied into the controls.
    ''' </summary>
    Private Sub _MasterDetails_OnDataLoad(ByVal MasterTable As System.Data.DataTable, ByVal DetailTable As System.Data.DataTable, ByVal KeyValue As String, ByVal IsNewRow As Boolean) Handles _MasterDetails.OnDataLoad
        Try
            _dtMasterTable = MasterTable
            _dtDetailTable = DetailTable

            If IsNewRow Then
                _dtMasterTable.Rows(0).Item("ReservationDateTime") = MyTodaysDate
                ClearControls()
            Else
                SetDataToControl()
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Copies master row 0 into the controls, sets the lock state, and reloads the reference's
    ''' default discount. The wait indicator is hidden on both the success path and the error path.
    ''' </summary>
    Private Sub SetDataToControl()
        Try
            If _dtMasterTable.Rows.Count = 0 Then
                Exit Try
            Else
                ShowWait(objWaiting, True, "Please Wait ...")
                With _dtMasterTable.Rows(0)

                    ' A canceled reservation cannot have its type changed.
                    If .Item("ReservationTypeID") = AppENUMS.ReservationType.CANCELED Then
                        txtReservationTypeSearch.Enabled = False
                        lblReservationTypeDisplay.Enabled = False
                    Else
                        txtReservationTypeSearch.Enabled = True
                        lblReservationTypeDisplay.Enabled = True
                    End If

                    txtMobileNumber.Text = .Item("MobileNumber").ToString
                    txtBookingName.Text = .Item("GuestName").ToString
                    txtGuestAddress.Text = .Item("GuestAddress").ToString
                    txtCity.Text = .Item("City").ToString
                    txtZipCode.Text = .Item("ZipCode").ToString
                    txtEmail.Text = .Item("EMailAddress").ToString
                    txtReservationNarration.Text = .Item("Narration").ToString


                    lblReservationTypeDisplay.Tag = .Item("ReservationTypeID")
                    lblReservationTypeDisplay.Text = Prompts.GetTag(.Item("ReservationTypeID"), AppENUMS.PromptSeparator.RESERVATION_TYPE)

                    lblBillingInstructionDisplay.Tag = .Item("BillingInstructionID")
                    lblBillingInstructionDisplay.Text = Prompts.GetTag(.Item("BillingInstructionID"), AppENUMS.PromptSeparator.BILLING_INSTRUCTION)

                    ' A blank or "0" ContactManagerAutoID means no reference; RemoveReference also
                    ' writes "0".
                    If .Item("ContactManagerAutoID").ToString = Nothing Or .Item("ContactManagerAutoID").ToString = "0" Then
                        lblReferenceDisplay.Text = "Select Reference [F7]"
                    Else
                        lblReferenceDisplay.Text = objBuffer.GetCaption(objBuffer.GetMembers, "ContactManagerAutoID", .Item("ContactManagerAutoID").ToString, "ContactTitle", False)
                    End If
                    lblReferenceDisplay.Tag = .Item("ContactManagerAutoID").ToString
                    ' The title joins the type caption, the reservation number and the update date
                    ' in short day-month-year form.
                    lblTitle.Text = lblReservationTypeDisplay.Text & " [" & .Item("ReservationNumber") & " - " & Format(.Item("UpadateDateTime"), "dd MMM yy") & "]"

                    SetRoomDetails(Nothing)

                    ' Check-in, check-out and canceled types lock the reservation, and the
                    ' IsCheckedOut flag below locks it whatever the type.
                    Select Case lblReservationTypeDisplay.Tag
                        Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION, AppENUMS.ReservationType.CHECK_OUT
                            _LockReservation = True
                        Case AppENUMS.ReservationType.CANCELED
                            _LockReservation = True
                        Case Else
                            _LockReservation = False
                    End Select
                    If .Item("IsCheckedOut") Then
                        _LockReservation = True
                        Me.Text = "Reservation [Checked Out]"
                    End If
                    ' The right-hand side is a comparison, so each control is enabled or shown
                    ' only while the reservation is unlocked.
                    lblUpdate.Enabled = _LockReservation = False
                    pnlSearch.Visible = _LockReservation = False
                    pnlRoomDetails.Visible = _LockReservation = False

                    ' If no member matches the tag, including "0", the default discount falls back
                    ' to 0.
                    Dim drMember() As DataRow = objBuffer.GetMembers.Select("ContactManagerAutoID='" & lblReferenceDisplay.Tag & "'")
                    If drMember.Length > 0 Then
                        _DefaultDiscount = Val(drMember(0).Item("DefaultDiscount").ToString)
                    Else
                        _DefaultDiscount = 0
                    End If
                    EnabledDisableControls()
                End With
                ShowWait(objWaiting, False, "Please Wait ...")
            End If
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub

    Private Sub _MasterDetails_OnReset() Handles _MasterDetails.OnReset
        ClearControls()
    End Sub
    ''' <summary>
    ''' Shared by the arrival and departure labels. Today's date is fetched again from the database
    ''' before any check, and a false result from ModifyDate cancels the change.
    ''' </summary>
    Private Sub SelectDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblArrivalDate.Click, lblDepatureDate.Click
        Try
            Dim lblCurrent As Label = sender
            MyTodaysDate = DB.GetDateTime(0)
            If Not ModifyDate(lblCurrent, False) Then Exit Try

            Dim mDateDisplay As String = Nothing
            ' The difference is counted in whole days, so today itself is accepted and only
            ' earlier days are rejected.
            If DateDiff(DateInterval.Day, MyTodaysDate, lblCurrent.Tag) < 0 Then
                Dim MsgBox As New MessageBox2("Please Select valid Check-In Date", "Reservation", MessageBox2.MessageIcons.INFO, _BEEP, MessegeBoxTimeOut, Nothing, False)
                MsgBox.ShowDialog()
                ' A rejected date is replaced by tomorrow, carrying the current time of day.
                mDateDisplay = Format(MyTodaysDate.AddDays(1), "dd MMM")
                lblCurrent.Tag = MyTodaysDate.AddDays(1)
            Else
                ' The Tag is rebuilt from the label text plus the current time, so the text left
                ' by ModifyDate must parse as a date.
                lblCurrent.Tag = lblCurrent.Text & " " & Format(MyTodaysDate, "HH:mm:ss")
                mDateDisplay = Format(CDate(lblCurrent.Text), "dd MMM")
            End If
            lblCurrent.Text = mDateDisplay
            If sender.Equals(lblArrivalDate) Then
                nudStay.Focus()
            Else
                ' The stay is the day difference between the two Tags; arrival on day 5 and
                ' departure on day 8 gives 3 nights.
                nudStay.Value = DateDiff(DateInterval.Day, CDate(lblArrivalDate.Tag), CDate(lblDepatureDate.Tag))
                nudAdults.Focus()
            End If
            ' The price list depends on the arrival date, so the tariff is looked up again after
            ' any date change.
            SelectRoomCategory(Nothing, Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the guest-list contact manager when the user has the reference right. The member
    ''' buffer is then reloaded so new contacts show up in ShowReferences.
    ''' </summary>
    Private Sub AddMembers(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReference.Click
        Try
            If Not CheckAccessRight(AppENUMS.AccessRights.ACCESS_REFERENCE, False, False) Then
                Exit Try
            End If
            Dim ObjContact As New LiveLineD20.ContactsManager(clsContactManager.ContactSubType.GUEST_LIST)
            ObjContact.ShowDialog()
            objBuffer.LoadMembers()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Billing"

    ''' <summary>
    ''' Finds the tariff row for the selected category and the price list in force on the arrival
    ''' date. Adult and child counts are reset to the category defaults, and the defaults are also
    ''' kept in the Tags. If no tariff row is found, the tariff shows 0.
    ''' </summary>
    Private Sub SelectRoomCategory(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ttReservation.SetToolTip(Me.lblTax, "")

            Dim drTariff As DataRow = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & cmbRoomCategory.SelectedValue & " AND PriceListTitleID=" & GetCurrentPriceListID(lblArrivalDate.Tag) & "")
            Dim drRoomCategory As DataRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & cmbRoomCategory.SelectedValue & "")


            nudAdults.Value = Val(drRoomCategory.Item("DefaultAdults"))
            nudChildren.Value = Val(drRoomCategory.Item("DefaultChildren"))


            nudAdults.Tag = Val(drRoomCategory.Item("DefaultAdults"))
            nudChildren.Tag = Val(drRoomCategory.Item("DefaultChildren"))
            If drTariff Is Nothing Then
                lblApplicableTariff.Text = 0
            Else
                ' The adult count was just set from the category default, so the default decides
                ' the rate: a default of 1 uses SingleOccupancyTariff, and 2 uses ActualTariff.
                If nudAdults.Value = 1 Then
                    lblApplicableTariff.Text = Val(drTariff.Item("SingleOccupancyTariff"))
                Else
                    lblApplicableTariff.Text = Val(drTariff.Item("ActualTariff"))
                End If
            End If
            DoTaxCalculations()

            ' Choosing a category other than the default clears the default room title to "-".
            If cmbRoomCategory.SelectedValue <> _DefaultRoomCategoryID Then
                _DefaultRoomTitle = "-"
            End If
        Catch ex As Exception
            ' The wait indicator is hidden here as well, in case it was showing when the error
            ' happened.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Billing details open only for checked-in stays and for users with the billing right. The
    ''' payment totals are worked out again after the dialog closes.
    ''' </summary>
    Private Sub ShowBillingDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBillingDetailsAmount.Click
        Try

            ' Billing details open only for checked-in stays.
            Select Case CInt(lblReservationTypeDisplay.Tag)
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                Case Else
                    Exit Try
            End Select

            If Not CheckAccessRight(AppENUMS.AccessRights.ACCESS_BILLING_DETAILS, False, False) Then
                Exit Try
            End If

            Dim CurrentID As String = _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString
            Dim GuestName As String =  _
                                     _dtMasterTable.Rows(0).Item("GuestName").ToString
            Dim objBillingDetails As New frmBillingDetails(CurrentID, GuestName)
            objBillingDetails.ShowDialog()
            CalculatePayment()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the reference to the "0" state that SetDataToControl treats as none. Discounts
    ''' already applied to the rows are not changed here.
    ''' </summary>
    Private Sub RemoveReference(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRemoveReference.Click
        lblReferenceDisplay.Text = "Select Reference [F7]"
        lblReferenceDisplay.Tag = "0"
        _DefaultDiscount = 0
    End Sub

#End Region


    ''' <summary>
    ''' Sets a fixed order for ten grid columns using DisplayIndex 1 to 10; no column is assigned
    ''' index 0 here.
    ''' </summary>
    Private Sub SetDisplayOrder()
        Try
            dgvRoomInformation.Columns("colArrivalDateTime").DisplayIndex = 1
            dgvRoomInformation.Columns("colRoomCategoryTitle").DisplayIndex = 2
            dgvRoomInformation.Columns("colRoomTitle").DisplayIndex = 3
            dgvRoomInformation.Columns("colAdults").DisplayIndex = 4
            dgvRoomInformation.Columns("colChildren").DisplayIndex = 5
            dgvRoomInformation.Columns("colApplicableTariff").DisplayIndex = 6
            dgvRoomInformation.Columns("colExtraGuestTarrif").DisplayIndex = 7
            dgvRoomInformation.Columns("colTax").DisplayIndex = 8
            dgvRoomInformation.Columns("colDiscountAmount").DisplayIndex = 9
            dgvRoomInformation.Columns("colNetAmount").DisplayIndex = 10
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

End Class
