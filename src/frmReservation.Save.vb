' Resets the reservation form to a blank tentative booking and, on Update, validates the booking
' and saves it. ClearControls reads the current date from DB.GetDateTime into MyTodaysDate and
' derives the default arrival, departure and title from it. UpdateData later compares check-in
' dates against MyTodaysDate and stamps saved rows with it. The reservation type travels through
' lblReservationTypeDisplay.Tag, which every branch reads and which the prompts in UpdateData may
' rewrite before the single row of _dtMasterTable is filled from the controls. UpdateData then
' saves that row together with _dtDetailTable.
Imports LiveLineD20

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Puts every input, total and selector back to its new-booking default; any exception is
    ''' passed to ShowError and the rest of the reset is skipped.
    ''' </summary>
    Private Sub ClearControls()
        Try
            ' Fetched first because the title, the default arrival date and the timestamps written
            ' later by UpdateData all derive from this value.
            MyTodaysDate = DB.GetDateTime
            lblTitle.Text = "New Reservation [New - " & Format(MyTodaysDate, "dd MMM yy") & "]"
            txtReservationTypeSearch.Text = Nothing
            txtReferenceSearch.Text = Nothing
            txtBillingInstructionSearch.Text = Nothing
            txtSearch.Text = Nothing
            txtMobileNumber.Text = Nothing
            txtBookingName.Text = Nothing
            txtGuestAddress.Text = Nothing
            txtCity.Text = Nothing
            txtZipCode.Text = Nothing
            txtEmail.Text = Nothing
            txtReservationNarration.Text = Nothing

            lblTax.Text = 0
            lblNetAmount.Text = 0

            lblExtraTariff.Text = 0
            lblDiscount.Text = 0
            ' Both discount displays start in percentage mode; the mode is kept in Tag, not in the
            ' shown text.
            lblDiscount.Tag = AppENUMS.PercentageAmountModeID.PERCENTAGE
            lblcolDiscountAmount.Tag = AppENUMS.PercentageAmountModeID.PERCENTAGE

            lblTotalNetAmount.Text = 0
            lblReceivedAmount.Text = 0
            lblRemainingAmount.Text = 0
            ' The Tag holds the numeric balance; UpdateData stores it through Val as
            ' BalanceAmount, so a non-numeric Tag would be saved as 0.
            lblRemainingAmount.Tag = 0

            ' The type id lives in Tag and the caption is looked up from the prompt list, so later
            ' code tests Tag and never the text.
            lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.TENTATIVE_RESERVATION
            lblReservationTypeDisplay.Text = DLLObjects.Prompts.GetTag(CLng(lblReservationTypeDisplay.Tag), AppENUMS.PromptSeparator.RESERVATION_TYPE)


            lblBillingInstructionDisplay.Tag = AppENUMS.BillingInstruction.STANDARD
            lblBillingInstructionDisplay.Text = DLLObjects.Prompts.GetTag(AppENUMS.BillingInstruction.STANDARD, AppENUMS.PromptSeparator.BILLING_INSTRUCTION)
            lblReferenceDisplay.Text = "Select Reference [F7]"
            ' "0" marks that no reference is selected; UpdateData tests for this exact string when
            ' billing is bill-to-company.
            lblReferenceDisplay.Tag = "0"


            nudStay.Value = 1
            nudAdults.Value = 1
            nudChildren.Value = 0
            nudRoomCount.Value = 1


            nudAdults.Tag = 0
            nudChildren.Tag = 0


            txtReservationTypeSearch.Enabled = True
            lblReservationTypeDisplay.Enabled = True

            ' Arrival defaults to the day after MyTodaysDate, and departure is arrival plus
            ' nudStay days. For example, with today 10 Mar and a stay of 1, arrival is 11 Mar and
            ' departure is 12 Mar. The Tags keep the full Date; the Text shows only day and month.
            lblArrivalDate.Text = Format(MyTodaysDate.AddDays(1), "dd MMM")
            lblArrivalDate.Tag = MyTodaysDate.AddDays(1)
            ' This depends on nudStay having been reset to 1 and on the arrival Tag set just
            ' above.
            lblDepatureDate.Text = Format(CDate(lblArrivalDate.Tag).AddDays(CDbl(nudStay.Value)), "dd MMM")
            lblDepatureDate.Tag = CDate(lblArrivalDate.Tag).AddDays(CDbl(nudStay.Value))

            SelectRoomCategory(Nothing, Nothing)

            SetRoomDetails(Nothing)

            txtSearch.Focus()
            lblReservationTypeDisplay.Enabled = True
            txtReservationTypeSearch.Enabled = True
            ' Unlocking here matters because UpdateData returns at once while _LockReservation is
            ' True, and the update button and panels follow this flag.
            _LockReservation = False
            lblUpdate.Enabled = Not _LockReservation
            pnlSearch.Visible = Not _LockReservation
            pnlRoomDetails.Visible = Not _LockReservation
            _DefaultDiscount = 0
            lblBillingDetailsAmount.Text = 0

            If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Or lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION Then
                ttReservation.SetToolTip(lblPrint, "Check In Slip [Ctrl + P]")
            Else
                ttReservation.SetToolTip(lblPrint, "Reservation Slip [Ctrl + P]")
            End If

            Me.Text = "Reservation"
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the update click as a chain of checks, each of which can stop the save with a
    ''' message. It may then change the reservation type through prompts, copy the controls into the
    ''' master row, and save master and detail together.
    ''' </summary>
    Private Sub UpdateData(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            ' These guards run before the wait indicator is shown, so they can exit without hiding
            ' it.
            If Not CheckAccessRight(AppENUMS.AccessRights.RESERVATION_UPDATE) Then Exit Sub
            If _Busy Then Exit Sub
            If _LockReservation Then Exit Sub
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub

            ' From here on, every early exit and the error handler hide this indicator before
            ' leaving.
            ShowWait(objWaiting, True)

            ' For a direct check-in, the earliest arrival among active rows must be less than a
            ' day after MyTodaysDate. Rows that are deleted, no-show, checked out or cancelled are
            ' ignored. For example, with today 10 Mar 09:00, an arrival of 11 Mar 14:00 gives 10
            ' Mar 14:00 after subtracting a day, which is not earlier than today, so the save is
            ' rejected. If no row qualifies, Compute returns DBNull, the Date conversion throws,
            ' and the Catch block reports it.
            If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Then
                Dim MinimumArrivalDate As Date = _dtDetailTable.Compute("MIN(ArrivalDateTime)", "ReservationTypeID NOT IN (" & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_OUT_IN_TIME & ") AND IsDeleted=0")
                If MinimumArrivalDate.AddDays(-1) >= MyTodaysDate Then
                    ShowWait(objWaiting, False)
                    Dim objMsgBox As New MessageBox2("Please Select valid Check-In Date.", "Reservation", MessageBox2.MessageIcons.Question, _BEEP)
                    objMsgBox.ShowDialog()
                    Exit Sub
                End If
            End If

            ' Turning a stored tentative booking into a check-in needs confirmation. On No/Cancel,
            ' Tag and caption revert to the stored type, looked up by PromptValue in
            ' _dtReservationType. Validation continues under whichever type results.
            If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION And Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString) = AppENUMS.ReservationType.TENTATIVE_RESERVATION Then
                Dim objMsgBox As New MessageBox2("Do you want to Update Reservation with Check In.", "Reservation", MessageBox2.MessageIcons.Question, _BEEP)
                objMsgBox.ShowDialog()
                If CType(objMsgBox.GetResults, DLLObjects.MyReturnType) = DLLObjects.MyReturnType.No_Cancel Then
                    lblReservationTypeDisplay.Tag = Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString)
                    Dim drReservationType As DataRow = _dtReservationType.Select("PromptValue=" & Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString) & "", "")(0)
                    lblReservationTypeDisplay.Text = drReservationType("PromptTag").ToString
                End If
            End If

            ValidateDetailsTable()

            ' Comparing a String with Nothing treats Nothing as an empty string, so a name made
            ' only of spaces also fails this test.
            If txtBookingName.Text.Trim = Nothing Then
                ShowWait(objWaiting, False)
                Dim objMsgBox As New MessageBox2("Please Enter Booking Name.", "Reservation", MessageBox2.MessageIcons.Exclamation, _BEEP)
                objMsgBox.ShowDialog()
                txtBookingName.Focus()
                Exit Sub
            End If
            If txtGuestAddress.Text.Trim = Nothing Then
                ShowWait(objWaiting, False)
                Dim objMsgBox As New MessageBox2("Please Enter Guest Address.", "Reservation", MessageBox2.MessageIcons.Exclamation, _BEEP)
                objMsgBox.ShowDialog()
                txtGuestAddress.Focus()
                Exit Sub
            End If

            ' Bill-to-company billing needs a reference. Instead of a message, the reference
            ' picker opens and this save ends, so the user must press Update again after choosing
            ' one.
            If (lblBillingInstructionDisplay.Tag = AppENUMS.BillingInstruction.BTC_FULL Or lblBillingInstructionDisplay.Tag = AppENUMS.BillingInstruction.BTC_ROOM_RENT) And lblReferenceDisplay.Tag = "0" Then
                ShowWait(objWaiting, False)
                Call ShowReferences(Nothing, Nothing)
                Exit Sub
            End If

            ' At least one row that is not deleted must exist before the room checks below.
            If _dtDetailTable.Select("IsDeleted=0").Length = 0 Then
                ShowWait(objWaiting, False)
                Dim objMsgBox As New MessageBox2("Please Enter Room Details.", "Reservation", MessageBox2.MessageIcons.Exclamation, _BEEP)
                objMsgBox.ShowDialog()
                nudStay.Focus()
                Exit Sub
            End If

            Select Case lblReservationTypeDisplay.Tag
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    ' Check-in types need a room on every open, non-deleted row; an empty, null or
                    ' "-" RoomTitle counts as unallocated.
                    Dim drowRoom() As DataRow = _dtDetailTable.Select("(RoomTitle='' or RoomTitle IS NULL OR RoomTitle='-') AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CHECK_OUT_IN_TIME & "," & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_OUT_AUTO & ") AND IsDeleted=0", "")
                    If drowRoom.Length > 0 Then
                        ShowWait(objWaiting, False)
                        Dim objMsgBox As New MessageBox2("Please Allocate Room(s).", "Reservation", MessageBox2.MessageIcons.Exclamation, True)
                        objMsgBox.ShowDialog()
                        Exit Sub
                    End If
            End Select

            If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Or lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION Then
                Dim RoomTitles As String = Nothing
                ' Builds a quoted SQL IN list, doubling single quotes, so rooms 101 and O'Neil
                ' give ",'101','O''Neil'" before the leading comma is removed. This Select does
                ' not filter on IsDeleted.
                For Each drRoom As DataRow In _dtDetailTable.Select("RoomTitle<>'-' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_OUT_IN_TIME & ") AND RoomStatusID<>" & AppENUMS.RoomStatusID.CHECKOUT)
                    RoomTitles = RoomTitles & ",'" & drRoom("RoomTitle").ToString.Replace("'", "''") & "'"
                Next
                If RoomTitles <> Nothing Then
                    If RoomTitles.StartsWith(",") Then RoomTitles = RoomTitles.Remove(0, 1)
                    ' Counts other reservations, excluding this ReservationMAutoID, that hold any
                    ' of these rooms as checked in with a Hold or Dirty room status; any match
                    ' blocks the save.
                    If DB.GetRowCount("tblReservationD", "RoomTitle IN (" & RoomTitles & ") AND IsDeleted=0 AND RoomStatusID IN (" & AppENUMS.RoomStatus.HOLD & "," & AppENUMS.RoomStatus.Dirty & ") AND ReservationTypeID IN (" & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & "," & AppENUMS.ReservationType.DIRECT_CHECK_INN & ") AND ReservationMAutoID NOT IN ('" & _dtMasterTable.Rows(0)("ReservationMAutoID").ToString.Replace("'", "''") & "') ") > 0 Then
                        ShowWait(objWaiting, False)
                        Dim objMsgBox As New MessageBox2("Please Checkout the Room.", "Reservation", MessageBox2.MessageIcons.Exclamation, _BEEP)
                        objMsgBox.ShowDialog()
                        Exit Sub
                    End If
                End If
            End If


            ' For every type except tentative, availability is checked over all detail rows,
            ' including deleted ones. The category ids are joined with commas and duplicates are
            ' kept. The date range runs from the earliest check-in to the latest check-out across
            ' those rows.
            If lblReservationTypeDisplay.Tag <> AppENUMS.ReservationType.TENTATIVE_RESERVATION Then
                Dim RoomCategoryID As String = Nothing
                For Each drRoom As DataRow In _dtDetailTable.Rows
                    RoomCategoryID = RoomCategoryID & "," & drRoom("RoomCategoryID").ToString
                Next
                If RoomCategoryID <> Nothing Then
                    If RoomCategoryID.StartsWith(",") Then RoomCategoryID = RoomCategoryID.Remove(0, 1)
                End If
                Dim MinArrivalDate As Date = _dtDetailTable.Compute("MIN(CheckInDateTime)", "")
                Dim MaxDepartureDate As Date = _dtDetailTable.Compute("MAX(CheckOutDateTime)", "")
                Dim objAvl As DataTable = GetAvailibility(_dtDetailTable, RoomCategoryID, _dtMasterTable.Rows(0)("ReservationMAutoID").ToString, MinArrivalDate, MaxDepartureDate)
                ' Val of the string form gives 0 when SUM yields DBNull; the Int16 target
                ' overflows above 32767 and would land in the Catch block.
                Dim TotalShortRooms As Int16 = Val(objAvl.Compute("SUM(ShortRooms)", "").ToString)
                If TotalShortRooms > 0 Then
                    ShowWait(objWaiting, False)
                    Dim objShortAvl As New frmRoomAvailabelity(objAvl)
                    objShortAvl.ShowDialog()
                    Exit Sub
                End If

                ' A non-empty result means some room is already taken in the same period, which
                ' stops the save.
                Dim RoomTitles As String = CheckDuplicateRoom(_dtDetailTable, RoomCategoryID, _dtMasterTable.Rows(0)("ReservationMAutoID").ToString, MinArrivalDate, MaxDepartureDate)
                If RoomTitles <> Nothing Then
                    ShowWait(objWaiting, False)
                    Dim objMsgBox As New MessageBox2("Rooms not available for specified stay/nights", "Reservation", MessageBox2.MessageIcons.Exclamation, True)
                    objMsgBox.ShowDialog()
                    Exit Sub
                End If
            End If

            ' Both this count and the total leave out rows with IsDeleted=1. The prompt
            ' therefore appears when every active row is cancelled
            ' or auto checked out.
            Dim CancelCount As Integer = _dtDetailTable.Compute("COUNT(ReservationDAutoID)", " IsDeleted=0 AND ReservationTypeID IN (" & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.CHECK_OUT_AUTO & ")")
            ' Confirming turns the whole reservation into Cancelled; No/Cancel abandons the save.
            If CancelCount = _dtDetailTable.Select("IsDeleted=0").Length Then
                Dim objMsgBox As New MessageBox2("Do you want to Cancel Current Reservation?", "Cancel Reservation", MessageBox2.MessageIcons.Question, True)
                objMsgBox.ShowDialog()
                If CType(objMsgBox.GetResults, LiveLineD20.DLLObjects.MyReturnType) = DLLObjects.MyReturnType.No_Cancel Then
                    ShowWait(objWaiting, False)
                    Exit Sub
                Else
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CANCELED
                    lblReservationTypeDisplay.Text = DLLObjects.Prompts.GetTag(CLng(lblReservationTypeDisplay.Tag), AppENUMS.PromptSeparator.RESERVATION_TYPE)
                End If
            End If

            ' The same all-rows test is applied to no-show rows. It is evaluated after the cancel
            ' step, using the Tag that step may have changed.
            Dim NoShowCount As Integer = _dtDetailTable.Compute("COUNT(ReservationDAutoID)", " IsDeleted=0 AND ReservationTypeID=" & AppENUMS.ReservationType.NO_SHOW & "")
            If NoShowCount = _dtDetailTable.Select("IsDeleted=0").Length Then
                Dim objRD As New MessageBox2("Do you want set Current Reservation as NO SHOW?", "Cancel Reservation", MessageBox2.MessageIcons.Question, _BEEP)
                objRD.ShowDialog()
                If CType(objRD.GetResults, DLLObjects.MyReturnType) = DLLObjects.MyReturnType.No_Cancel Then
                    ShowWait(objWaiting, False)
                    Exit Sub
                Else
                    lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.NO_SHOW
                    lblReservationTypeDisplay.Text = DLLObjects.Prompts.GetTag(CLng(lblReservationTypeDisplay.Tag), AppENUMS.PromptSeparator.RESERVATION_TYPE)
                End If
            End If

            ' Because Tag may already have become Cancelled or No Show above, this only runs if it
            ' is still a check-in type. With no active row in Hold status, nobody is in house, so
            ' the booking is offered for cancellation.
            Select Case lblReservationTypeDisplay.Tag
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    Dim InHouiseCount As Integer = _dtDetailTable.Compute("COUNT(ReservationDAutoID)", " IsDeleted=0 AND RoomStatusID IN (" & AppENUMS.RoomStatus.HOLD & ")")
                    If InHouiseCount = 0 Then
                        Dim objMsgBox As New MessageBox2("Do you want to Cancel Current Reservation?", "Cancel Reservation", MessageBox2.MessageIcons.Question, True)
                        objMsgBox.ShowDialog()
                        If CType(objMsgBox.GetResults, LiveLineD20.DLLObjects.MyReturnType) = DLLObjects.MyReturnType.No_Cancel Then
                            ShowWait(objWaiting, False)
                            Exit Sub
                        Else
                            lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CANCELED
                            lblReservationTypeDisplay.Text = DLLObjects.Prompts.GetTag(CLng(lblReservationTypeDisplay.Tag), AppENUMS.PromptSeparator.RESERVATION_TYPE)
                        End If
                    End If
            End Select

            ' Fills the single master row from the controls. The reservation number and creation
            ' time are set only when the number is empty, so later edits keep them, while the
            ' update time is restamped on every save.
            With _dtMasterTable.Select()(0)
                .Item("IsCheckedOut") = False
                .Item("PropertyID") = DLLObjects.CurrentUser.LocationID
                .Item("ReservationTypeID") = lblReservationTypeDisplay.Tag
                If .Item("ReservationNumber").ToString = Nothing Then
                    .Item("ReservationNumber") = GetReservationNumber()
                    .Item("ReservationDateTime") = FormatText(MyTodaysDate, FormatType.FullDateWithTime, False)
                End If
                .Item("UpadateDateTime") = FormatText(MyTodaysDate, FormatType.FullDateWithTime, False)
                .Item("ContactManagerAutoID") = lblReferenceDisplay.Tag
                .Item("GuestName") = txtBookingName.Text.Trim
                .Item("GuestAddress") = txtGuestAddress.Text.Trim
                .Item("City") = txtCity.Text.Trim
                .Item("ZipCode") = txtZipCode.Text.Trim
                .Item("MobileNumber") = txtMobileNumber.Text.Trim
                .Item("EMailAddress") = txtEmail.Text.Trim
                .Item("BillingInstructionID") = lblBillingInstructionDisplay.Tag
                ' The reference type, reference id and booking confirmation fields are always
                ' written as zero here.
                .Item("ReservationReferenceTypeID") = 0
                .Item("ReservationReferenceAutoID") = "0"
                .Item("BookingConfirmationID") = "0"
                .Item("CompanyAutoID") = DLLObjects.CurrentUser.OrganizationID
                .Item("Narration") = txtReservationNarration.Text.Trim
                .Item("AuthenticationSignature") = DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature
                .Item("IsDeleted") = False
                .Item("BalanceAmount") = Val(lblRemainingAmount.Tag)


                ' Master and detail are saved in one call, after the master row is complete; the
                ' access log entry then uses the row's ReservationMAutoID.
                _MasterDetails.Update(_dtMasterTable, _dtDetailTable)

                Call UpdateAccessLog(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, DLLObjects.CurrentUser.UserInfoAutoID, DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)

                ShowWait(objWaiting, False)

                Dim objMSG As New MessageBox2("Reservation Updated Successfully.", "Reservation", MessageBox2.MessageIcons.Exclamation, _BEEP)
                objMSG.ShowDialog()
                ' The title is rebuilt from the final type caption, so a type changed by the
                ' prompts above is reflected after saving.
                lblTitle.Text = lblReservationTypeDisplay.Text & " [" & .Item("ReservationNumber") & " - " & Format(.Item("UpadateDateTime"), "dd MMM yy") & "]"
            End With

            EnabledDisableControls()
        Catch ex As Exception
            ' Exceptions can arise after the wait indicator was shown, so it is hidden before the
            ' error is reported.
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
    End Sub


#Region " Designer Code "
#End Region

End Class
