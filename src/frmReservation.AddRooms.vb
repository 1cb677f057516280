' Adds rooms to the reservation open on the form. A button click checks the chosen room category,
' room count, guests and dates, then appends one priced detail row per room per night to the
' form's detail table. The checks run in order: the buffered room count; availability, duplicates
' and the specific room title for non-tentative types; occupancy limits; and the check-in day for
' direct check-in or day use. A confirmation dialog follows the checks. GetDetailsTable builds
' zero-priced rows so the availability check can see the proposed booking. The master and detail
' tables are shared form state, replaced whenever _MasterDetails raises its update event, and
' ClearDetails resets the entry controls once rows are added.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each validation failure exits before anything is written, and rows are only added after the
    ''' confirmation dialog, so a refusal leaves _dtDetailTable unchanged. Exit Sub inside the Try
    ''' skips the final ShowWait, so every exit after the wait indicator is shown hides it itself.
    ''' </summary>
    Private Sub UpdateRoomDetails(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdateRoomDetails.Click
        ' Clicks are ignored while the form's busy flag is set.
        If _Busy = True Then Exit Sub
        Try
            If cmbRoomCategory.Items.Count = 0 Then Exit Sub
            Dim drRoomCategoryRow As DataRow
            ' Read once here and used later for the MaxAdults and MaxChildren limits.
            drRoomCategoryRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & cmbRoomCategory.SelectedValue & " ")

            ' Compares the requested room count with the number of rows objBuffer returns for the
            ' category when passed False. For example, 3 rows and a request for 4 rooms stops
            ' here.
            If objBuffer(cmbRoomCategory.SelectedValue, False).Rows.Count < nudRoomCount.Value Then
                Dim MyMsgBox As New MessageBox2("Maximum Available Room Limit Reached.", "Reservation", MessageBox2.MessageIcons.Information, _BEEP, MessegeBoxTimeOut, Nothing, False)
                MyMsgBox.ShowDialog()
                nudAdults.Focus()
                Exit Sub
            End If


            Dim MyReservationTypeID As AppENUMS.ReservationType
            MyReservationTypeID = Me.lblReservationTypeDisplay.Tag

            ' Tentative reservations skip the availability, duplicate and room-title checks and go
            ' straight to the occupancy limits.
            If MyReservationTypeID <> AppENUMS.ReservationType.TENTATIVE_RESERVATION Then
                Dim TotalShortRooms As Short
                TotalShortRooms = 0

                Const MyNothingString As String = ""
                Dim dtDetailTable As DataTable
                dtDetailTable = DB.FilterDataTable(_dtDetailTable, MyNothingString, MyNothingString)

                Dim dtRoomAvailability As DataTable
                ' GetDetailsTable appends the proposed room-nights to dtDetailTable. Availability
                ' is therefore computed for the existing rows plus this request, over the
                ' arrival-to-departure range of the master reservation.
                dtRoomAvailability = GetAvailibility(GetDetailsTable(dtDetailTable), _
                                                     cmbRoomCategory.SelectedValue, _
                                                     _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString, _
                                                     CType(lblArrivalDate.Tag, Date), _
                                                     CType(lblDepatureDate.Tag, Date))

                ' Any positive total, meaning a shortfall on at least one night, opens the
                ' availability form instead of adding rooms.
                TotalShortRooms = Val(dtRoomAvailability.Compute("SUM(ShortRooms)", "").ToString())

                If TotalShortRooms > 0 Then
                    Dim MyRoomAvail As New frmRoomAvailabelity(dtRoomAvailability)
                    MyRoomAvail.ShowDialog()
                    Exit Sub
                End If

                Dim strRowValue As String
                strRowValue = CheckDuplicateRoom(dtDetailTable, _
                                                  cmbRoomCategory.SelectedValue, _
                                                  _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString, _
                                                  CType(lblArrivalDate.Tag, Date), _
                                                  CType(lblDepatureDate.Tag, Date))

                ' A returned value means a clashing row was found. The room title is then reset to
                ' "-", so the conflicting title is not carried into the next attempt.
                If strRowValue <> Nothing Then

                    Dim MyMsgBox As New MessageBox2("Rooms not available for specified stay/nights", "Availability", MessageBox2.MessageIcons.Information, True, MessegeBoxTimeOut, Nothing, False)
                    MyMsgBox.ShowDialog()

                    _DefaultRoomTitle = "-"
                    Exit Sub
                End If

                ' "-" means no specific room is chosen. Otherwise every night from arrival up to,
                ' but not including, departure is checked for an active row already holding this
                ' title. For example, arrival on the 10th and departure on the 12th checks the
                ' 10th and the 11th.
                If _DefaultRoomTitle <> "-" Then
                    Dim _MyDate As Date
                    _MyDate = CType(lblArrivalDate.Tag, Date)
                    While _MyDate < CType(lblDepatureDate.Tag, Date)
                        ' Each night's window runs from that day up to the next day on
                        ' ArrivalDateTime. Deleted rows and the listed expired, cancelled,
                        ' no-show, rescheduled and tentative types do not block the room.
                        Dim rows() As DataRow = _dtDetailTable.Select("ArrivalDateTime>='" & FormatText(_MyDate, FormatType.LongDate, 0) & _
                                                                      "' AND ArrivalDateTime<'" & FormatText(_MyDate.AddDays(1), FormatType.LongDate, 0) & _
                                                                      "' AND RoomCategoryID=" & cmbRoomCategory.SelectedValue & _
                                                                      " AND RoomTitle='" & _DefaultRoomTitle & _
                                                        "' AND IsDeleted=0 AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.AUTO_EXPIRED & "," & _
                                                        AppENUMS.ReservationType.CANCELED & "," & _
                                                        AppENUMS.ReservationType.CANCELED_AGAINST_ROOM_UPGRADE & "," & _
                                                        AppENUMS.ReservationType.NO_SHOW & "," & _
                                                        AppENUMS.ReservationType.RESCHEDULED & "," & _
                                                        AppENUMS.ReservationType.TENTATIVE_RESERVATION & ")")
                        If rows.Length > 0 Then
                            Dim MyMsgBox As New MessageBox2(_DefaultRoomTitle & " Rooms not available for specified stay/nights", "Availability", MessageBox2.MessageIcons.Information, True, MessegeBoxTimeOut, Nothing, False)
                            MyMsgBox.ShowDialog()
                            _DefaultRoomTitle = "-"
                            Exit Sub
                        End If
                        _MyDate = _MyDate.AddDays(1)
                    End While
                End If

            End If

            ' Both limits are tested, since Or is used and not OrElse. Going over either the adult
            ' or the child maximum of the category stops the add, and the message shows both
            ' limits.
            If drRoomCategoryRow("MaxAdults") < nudAdults.Value Or drRoomCategoryRow("MaxChildren") < nudChildren.Value Then
                Dim MyMsgBox As New MessageBox2("Permissible Adults: " & drRoomCategoryRow.Item("MaxAdults").ToString & ", Permissible Children: " & drRoomCategoryRow.Item("MaxChildren").ToString, "Room Facility", MessageBox2.MessageIcons.Information, _BEEP, MessegeBoxTimeOut, Nothing, False)
                MyMsgBox.ShowDialog()
                nudAdults.Focus()
                Exit Sub
            End If

            Select Case CType(lblReservationTypeDisplay.Tag, AppENUMS.ReservationType)
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.DAY_USE
                    ' Both dates are cut to their day before the difference is taken. Any time
                    ' today passes, and any other arrival day fails.
                    If DateDiff(DateInterval.Day, CType(FormatText(MyTodaysDate, FormatType.LongDate, 0), Date), CType(FormatText(CType(lblArrivalDate.Tag, Date), FormatType.LongDate, 0), Date)) <> 0 Then
                        Dim MyMsgBox As New MessageBox2("Please Select valid Check-In Date", "Reservation", MessageBox2.MessageIcons.Information, _BEEP, MessegeBoxTimeOut, Nothing, False)
                        MyMsgBox.ShowDialog()
                        Exit Sub
                    End If
            End Select

            ' From here on, every exit must hide this wait indicator.
            ShowWait(objWaiting, True, "Please Wait ...")

            If _DefaultRoomTitle <> "-" Then
                ' Checks that the chosen title is among the rows objBuffer returns for the
                ' category when passed True. An unknown title falls back to "-" without a message
                ' instead of stopping the add.
                Dim MydrRoomtitle As DataRow = objBuffer.GetRow(objBuffer(cmbRoomCategory.SelectedValue, True), "RoomTitle='" & _DefaultRoomTitle & "'") 'Live Line Table Select Row
                If MydrRoomtitle Is Nothing Then
                    _DefaultRoomTitle = "-"
                End If
            End If
            ' Refreshed from the database so the check-in time below uses the current server time.
            MyTodaysDate = DB.GetDateTime(0)
            Dim MyCheckOutDateTime As Date

            'CheckOut Date & Time'
            'Same value in both case of Confirmed/AdvanceDeposit Reservation and Direct Check-in
            MyCheckOutDateTime = CType(FormatText(CType(lblDepatureDate.Tag, Date), FormatType.LongDate, 0) & " 12:00:00", Date)

            'CheckIn Date & Time'
            Dim MyCheckInDateTime As Date
            ' Types not listed here leave MyCheckInDateTime at the Date default unless an existing
            ' row overrides it in the loop.
            Select Case CType(lblReservationTypeDisplay.Tag, AppENUMS.ReservationType)
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.DAY_USE
                    ' Direct check-in and day use take the current time on the arrival day. For
                    ' example, a click at 09:15 gives the arrival date at 09:15:00.
                    MyCheckInDateTime = CType(FormatText(CType(lblArrivalDate.Tag, Date), FormatType.LongDate, 0) & Format(MyTodaysDate, " HH:mm:ss"), Date)
                Case AppENUMS.ReservationType.CONFIRMED_RESERVATION, AppENUMS.ReservationType.ADVANCE_DEPOSIT_RESERVATION, AppENUMS.ReservationType.TENTATIVE_RESERVATION
                    MyCheckInDateTime = CType(FormatText(CType(lblArrivalDate.Tag, Date), FormatType.LongDate, 0) & " 12:00:00", Date)
            End Select
            Dim drNewDetailRow As DataRow
            Dim MsgBoxConDetails As MessageBox2 = New MessageBox2(nudRoomCount.Value & " " & cmbRoomCategory.Text & "(s), " & vbNewLine & nudStay.Value & " Night(s)", "Confirmation", MessageBox2.MessageIcons.Question, False, MessegeBoxTimeOut, Nothing, True)
            MsgBoxConDetails.ShowDialog()
            ' Answering No cancels before any row is written.
            If MsgBoxConDetails.GetResults = LiveLineD20.DLLObjects.MyReturnType.No Then
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            ' Applies to direct check-in only, and only when the current time is before noon on
            ' the arrival date.
            If lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.DIRECT_CHECK_INN Then
                MyTodaysDate = DB.GetDateTime(0)
                Dim MyCheckTime As Date = CType(FormatText(CType(lblArrivalDate.Tag, Date), FormatType.LongDate, 0) & " 12:00", Date)
                If MyTodaysDate < MyCheckTime Then
                    ' If the previous day is already covered by the last audit, the add is
                    ' abandoned without a message.
                    If CType(lblArrivalDate.Tag, Date).AddDays(-1) <= objSetting.LastAuditDateTime Then
                        ShowWait(objWaiting, False, "Please Wait ...")
                        Exit Sub
                    End If
                    ' Early check-in is asked about only when the current time is earlier than
                    ' noon minus the tolerance in minutes. With a tolerance of 60 it asks at 10:30
                    ' but not at 11:30. Answering No moves both arrival and departure back one
                    ' day, while the check-in time already computed is not recomputed from the
                    ' shifted date.
                    If MyTodaysDate < MyCheckTime.AddMinutes(-1 * objSetting.EarlyCheckInTolerance) Then
                        Dim MyMsgBox As New MessageBox2("Is Early Check In", "Reservation", MessageBox2.MessageIcons.Question, False, 5, Nothing, False)
                        MyMsgBox.ShowDialog()
                        If MyMsgBox.GetResults = MyReturnType.No Then
                            lblArrivalDate.Tag = CType(lblArrivalDate.Tag, Date).AddDays(-1)
                            lblDepatureDate.Tag = CType(lblDepatureDate.Tag, Date).AddDays(-1)
                        End If
                    End If
                End If
            End If

            '----------------- Adding Bulk Room -------------------'
            For RoomCountIndex As Integer = 0 To CType(nudRoomCount.Value - 1, Integer)
                ' Rows are created per room, then per night. For example, 2 rooms and 3 nights add
                ' 6 rows, with each room's nights dated arrival, arrival+1 and arrival+2 at 12:00.
                For DayIndex As Integer = 0 To CType(nudStay.Value - 1, Integer)
                    drNewDetailRow = _dtDetailTable.NewRow

                    With drNewDetailRow
                        .Item("PropertyID") = CurrentUser.LocationID
                        Dim MyArrivalDateTime As Date = CType(FormatText(CType(lblArrivalDate.Tag, Date).AddDays(CType(DayIndex, Double)), FormatType.LongDate, 0) & " 12:00:00", Date)
                        ' Each row gets a fresh GUID key and points to the master key taken from
                        ' row 0 of the master table.
                        .Item("ReservationDAutoID") = Guid.NewGuid.ToString
                        .Item("ReservationMAutoID") = _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString
                        .Item("RoomCategoryID") = cmbRoomCategory.SelectedValue
                        .Item("ArrivalDateTime") = MyArrivalDateTime
                        Dim drDetailRows() As DataRow
                        drDetailRows = _dtDetailTable.Select("RoomCategoryID='" & cmbRoomCategory.SelectedValue & _
                                            "' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.AUTO_EXPIRED & "," & _
                                                                     AppENUMS.ReservationType.NO_SHOW & "," & _
                                                                     AppENUMS.ReservationType.RESCHEDULED & "," & _
                                                                     AppENUMS.ReservationType.CANCELED & "," & _
                                                                     AppENUMS.ReservationType.CANCELED_AGAINST_ROOM_UPGRADE & _
                                                                     ") AND RoomStatusID NOT IN(" & AppENUMS.RoomStatusID.UPGRADE & "," & AppENUMS.RoomStatusID.CHECKOUT & ") AND IsDeleted=0" & _
                                            " AND CheckInDateTime>='" & FormatText(CType(lblArrivalDate.Tag, Date), FormatType.LongDate, 0) & _
                                            "' AND CheckInDateTime<'" & FormatText(CType(lblArrivalDate.Tag, Date).AddDays(1), FormatType.LongDate, 0) & "'")
                        ' The first active row of this category that is neither upgraded nor
                        ' checked out, with check-in on the arrival date, supplies the check-in
                        ' time. Once set, the variable keeps it
                        ' for every later room and night in the loop.
                        If drDetailRows.Length > 0 Then
                            MyCheckInDateTime = CDate(drDetailRows(0)("CheckInDateTime"))
                        End If

                        ' Recomputed for each row from the departure tag, so any one-day shift
                        ' made for early check-in shows up here.
                        MyCheckOutDateTime = CType(FormatText(CType(lblDepatureDate.Tag, Date), FormatType.LongDate, 0) & " 12:00:00", Date)

                        .Item("CheckInDateTime") = MyCheckInDateTime
                        .Item("CheckOutDateTime") = MyCheckOutDateTime

                        ' The tariff row is looked up per night, because the price list is chosen
                        ' from that night's arrival date.
                        Dim dr As DataRow = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & cmbRoomCategory.SelectedValue & " AND PriceListTitleID=" & GetCurrentPriceListID(.Item("ArrivalDateTime")) & "")

                        .Item("Adults") = nudAdults.Value
                        .Item("Children") = nudChildren.Value

                        .Item("ActualTariff") = dr("ActualTariff")
                        Dim MyApplicableTariff As Double = 0
                        ' A total of exactly one guest uses the single-occupancy rate. Any other
                        ' total uses ActualTariff.
                        If Val(nudAdults.Value + nudChildren.Value) = 1 Then 'Single Occupancy
                            MyApplicableTariff = Val(dr("SingleOccupancyTariff").ToString)
                        Else
                            MyApplicableTariff = Val(dr("ActualTariff").ToString)
                        End If

                        Dim MyExtraGuestTarrif As Double = 0
                        Dim intExtraCount As Integer
                        ' The Tag of each guest spinner is treated as the number of guests the
                        ' tariff includes, and only guests above it are charged. For example,
                        ' adult Tag 2 with 3 adults gives 1 extra adult. Child Tag 1 with 0
                        ' children gives -1, which is clamped to 0, so no child is charged.
                        If nudAdults.Tag < nudAdults.Value Or nudChildren.Tag < nudChildren.Value Then
                            intExtraCount = nudAdults.Value - nudAdults.Tag
                            If intExtraCount < 0 Then intExtraCount = 0
                            MyExtraGuestTarrif = intExtraCount * Val(dr("AdditionalAdultTariff").ToString)

                            intExtraCount = nudChildren.Value - nudChildren.Tag
                            If intExtraCount < 0 Then intExtraCount = 0
                            MyExtraGuestTarrif += intExtraCount * Val(dr("AdditionalChildTariff").ToString)
                        End If

                        Dim MyAmount As Double = 0
                        MyAmount = MyApplicableTariff

                        ' Complimentary billing zeroes the tariff and the extra charge. The
                        ' discount below is therefore also zero, and taxes are computed on a zero
                        ' base.
                        If CInt(lblBillingInstructionDisplay.Tag) = AppENUMS.BillingInstruction.COMPLIMENTARY Then
                            MyAmount = 0
                            MyApplicableTariff = 0
                            MyExtraGuestTarrif = 0
                        End If

                        ' MyAmount is the tax base: the tariff alone, plus the extra-guest charge
                        ' only when extra guests are set to be taxed.
                        If objSetting.ApplyTaxesOnExtraGuest = True Then MyAmount += MyExtraGuestTarrif

                        Dim MyDiscountAmount As Double = 0
                        If _DefaultDiscount <> 0 Then
                            ' Percentage of tariff plus extra-guest charge. Example: tariff 2000,
                            ' extra 500, discount 10 gives (2000 + 500) * 0.01 * 10 = 250, whether
                            ' ApplyTaxesOnExtraGuest is on or off.
                            MyDiscountAmount = (MyApplicableTariff + MyExtraGuestTarrif) * 0.01 * _DefaultDiscount
                        End If

                        .Item("ApplicableTariff") = MyApplicableTariff
                        .Item("ExtraGuestTarrif") = MyExtraGuestTarrif
                        .Item("DiscountAmount") = MyDiscountAmount

                        Dim MyLuxaryTax As Double = 0
                        Dim MyServiceTax As Double = 0

                        ' Each tax chooses on its own whether the discount reduces its base. For
                        ' example, a base of 2000 and a discount of 250 is taxed on 1750 when the
                        ' flag is on, and on 2000 otherwise.
                        If objSetting.LTOnDiscountedAmount = True Then
                            MyLuxaryTax = GetTaxAmount(MyAmount - MyDiscountAmount, AppENUMS.TaxGroupID.LT)
                        Else
                            MyLuxaryTax = GetTaxAmount(MyAmount, AppENUMS.TaxGroupID.LT)
                        End If

                        If objSetting.STOnDiscountedAmount = True Then
                            MyServiceTax = GetTaxAmount(MyAmount - MyDiscountAmount, AppENUMS.TaxGroupID.ST)
                        Else
                            MyServiceTax = GetTaxAmount(MyAmount, AppENUMS.TaxGroupID.ST)
                        End If

                        .Item("LuxaryTax") = MyLuxaryTax
                        .Item("ServiceTax") = MyServiceTax
                        .Item("ServiceCharge") = 0

                        .Item("RoomTitle") = _DefaultRoomTitle
                        .Item("ReservationTypeID") = lblReservationTypeDisplay.Tag

                        .Item("RoomStatusID") = AppENUMS.RoomStatusID.OPEN

                        ' Net amount is tariff plus extra charge plus both taxes minus discount,
                        ' whether or not the extra charge was taxed. It is then rounded with the
                        ' configured round type and number of digits.
                        .Item("NetAmount") = Round(MyApplicableTariff + MyLuxaryTax + MyServiceTax + MyExtraGuestTarrif - MyDiscountAmount, _
                                                   objSetting.NetAmountRoundTypeID, _
                                                   objSetting.NetAmountRoundingDigits)
                        .Item("AuthenticationSignature") = CurrentUser.LoginInfo.AuthenticationSignature
                        .Item("IsDeleted") = False
                    End With
                    ' The row is added straight away, so the check-in lookup for later rooms and
                    ' nights can also match rows added by this loop.
                    _dtDetailTable.Rows.Add(drNewDetailRow)
                Next
            Next
            '----------------- End Bulk Room -------------------'
            SetRoomDetails(cmbRoomCategory.Text)
            ClearDetails()
            _DefaultRoomTitle = "-"
        Catch exp As Exception
            ' Hides the wait indicator and reports the error. Rows already added before the
            ' failure stay in _dtDetailTable.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        ' Reached after a normal finish or after the catch.
        ShowWait(objWaiting, False, "Please Wait ...")
    End Sub

    ''' <summary>
    ''' Restores the entry defaults of one room, one night, one adult and no children, and sets both
    ''' amount modes back to percentage. The stay spinner's lost-focus routine and the category
    ''' selection routine are called directly so their dependent updates follow the reset values.
    ''' Focus then returns to the room count.
    ''' </summary>
    Private Sub ClearDetails()
        Try
            lblNetAmount.Text = 0
            lblDiscount.Text = 0
            lblExtraTariff.Text = 0
            lblNetAmount.Tag = AppENUMS.PercentageAmountModeID.PERCENTAGE
            lblcolDiscountAmount.Tag = AppENUMS.PercentageAmountModeID.PERCENTAGE
            nudStay.Value = 1
            LostFocusForNumericUpDown(nudStay, Nothing)
            nudAdults.Value = 1
            nudChildren.Value = 0
            nudRoomCount.Value = 1
            SelectRoomCategory(Nothing, Nothing)
            nudRoomCount.Focus()

        Catch MyExp As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Appends room count × nights placeholder rows to the passed table and returns that same
    ''' table. The rows carry the request's category, dates, title and type, with every amount at
    ''' zero. ArrivalDateTime is set from formatted date text with no time, while check-in and
    ''' check-out take the raw date tags. UpdateRoomDetails feeds this table to GetAvailibility, and
    ''' builds the priced rows it stores separately.
    ''' </summary>
    Private Function GetDetailsTable(ByVal MyTable As DataTable) As DataTable
        Dim drRow As DataRow
        Dim intCheckindex As Integer
        For _intRoomCount As Integer = 0 To CType(nudRoomCount.Value - 1, Integer)
            For intCheckindex = 0 To CType(nudStay.Value - 1, Integer)
                drRow = MyTable.NewRow
                With drRow
                    .Item("PropertyID") = CurrentUser.LocationID
                    .Item("ReservationDAutoID") = Guid.NewGuid.ToString
                    .Item("ReservationMAutoID") = _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString
                    .Item("RoomCategoryID") = cmbRoomCategory.SelectedValue
                    .Item("ArrivalDateTime") = FormatText(CType(lblArrivalDate.Tag, Date).AddDays(CType(intCheckindex, Double)), FormatType.LongDate, 0)
                    .Item("CheckInDateTime") = lblArrivalDate.Tag
                    .Item("CheckOutDateTime") = lblDepatureDate.Tag

                    .Item("ApplicableTariff") = 0
                    .Item("ExtraGuestTarrif") = 0

                    .Item("DiscountAmount") = 0

                    .Item("LuxaryTax") = 0
                    .Item("ServiceTax") = 0
                    .Item("ServiceCharge") = 0
                    .Item("RoomTitle") = _DefaultRoomTitle
                    .Item("ReservationTypeID") = lblReservationTypeDisplay.Tag

                    .Item("RoomStatusID") = AppENUMS.RoomStatusID.OPEN

                    .Item("NetAmount") = 0
                    .Item("AuthenticationSignature") = CurrentUser.LoginInfo.AuthenticationSignature
                    .Item("IsDeleted") = False
                End With
                MyTable.Rows.Add(drRow)
            Next
        Next
        Return MyTable
    End Function

    ''' <summary>
    ''' Swaps the form's master and detail tables for the ones raised by _MasterDetails.
    ''' UpdateRoomDetails reads the master key from row 0 and adds rows to this detail table, so it
    ''' needs at least one master row.
    ''' </summary>
    Private Sub _MasterDetails_OnUpdate(ByVal MasterTable As System.Data.DataTable, ByVal DetailTable As System.Data.DataTable, ByVal KeyValue As String) Handles _MasterDetails.OnUpdate
        Try
            _dtMasterTable = MasterTable
            _dtDetailTable = DetailTable
        Catch MyExp As Exception
            ShowError(Err)
        End Try
    End Sub

End Class
