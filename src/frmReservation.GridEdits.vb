' Handles the reservation form's room grid double-clicks and its check-out label. A double-click
' on the grid dispatches on the clicked column. Column 0 appends extra nights to _dtDetailTable:
' each new row is priced either from the tariff buffer or from the last active night of that room.
' Columns 2 to 7 reassign the room, edit tariffs or pax counts, or set discounts. Pax edits
' recompute the extra-guest charge before calling DoRowWiseTaxCalculations, and the extend and pax
' branches refresh the grid through SetRoomDetails(Nothing). Check-out confirms that the master
' record exists, opens frmCheckOut and closes this form when that dialog reports DONE.
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects
Imports System.Windows.Forms
Imports System.Data

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid's current row, not e.RowIndex, supplies the detail ID and room category used by
    ''' every branch. Column 1 has no case, so double-clicking it does nothing.
    ''' </summary>
    Private Sub ChangeContent(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRoomInformation.CellDoubleClick
        Try
            ' With no rows CurrentRow is Nothing, and the lookups below would throw.
            If dgvRoomInformation.RowCount = 0 Then Exit Sub
            Dim ReservationDAutoID As String
            ReservationDAutoID = dgvRoomInformation("colReservationDAutoID", dgvRoomInformation.CurrentRow.Index).Value.ToString
            ' Val gives 0 for empty or non-numeric text, so a blank category cell produces
            ' category 0 in the filters below.
            Dim RoomCategoryID As Integer = Val(dgvRoomInformation("colRoomCategoryID", dgvRoomInformation.CurrentRow.Index).Value)
            Select Case e.ColumnIndex
                Case 0          'EXTEND NIGHT
                    ' A denied access check leaves without a message, as do the other access
                    ' checks in this handler.
                    If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.RESERVATION_STAY_EXTENDED, False, False) = False Then Exit Sub
                    Dim aRows As DataRow()
                    ' The selected detail row only supplies the room title and category for the
                    ' next lookup of that room's active rows.
                    aRows = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID & "'")
                    If aRows.Length = 0 Then Exit Sub
                    'ROOM NO WISE AND ACTIVE
                    aRows = _dtDetailTable.Select("RoomTitle='" & aRows(0)("RoomTitle") & "' AND RoomCategoryID=" & aRows(0)("RoomCategoryID") & " AND IsDeleted=0 AND ReservationTypeID IN (" & AppENUMS.ReservationType.TENTATIVE_RESERVATION & "," & AppENUMS.ReservationType.CONFIRMED_RESERVATION & "," & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & ") AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.CHECKOUT & "," & AppENUMS.RoomStatusID.UPGRADE & ")", "ArrivalDateTime DESC")
                    If aRows.Length = 0 Then Exit Sub
                    Dim Days As Double
                    ' The prompt suggests one night by default.
                    Dim nid As New LiveLineD20.NumericInputBox("Extend Night(s) of " & aRows(0)("RoomTitle"), 1, Nothing)
                    nid.ShowDialog()
                    If nid.GetResults.ReturnType = MyReturnType.CANCEL Then Exit Sub
                    Days = nid.GetResults.ReturnValue
                    ' A zero or negative count changes nothing.
                    If Days <= 0 Then Exit Sub
                    Dim aRow As DataRow
                    Dim rRow As DataRow = aRows(0)
                    ' Starts at the last night's arrival and moves one day per loop. A last
                    ' arrival on day D with Days 3 adds nights on D+1, D+2 and D+3.
                    Dim ArrivalDateTime As Date = rRow("ArrivalDateTime")

                    '<---------------------    18th Aug 2006 To Overcome NULL Field Problem -------------------------->
                    Dim crRoomCategory As DataRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & RoomCategoryID & "")
                    ' The category row supplies the default pax counts for the extra-guest charge.
                    ' A missing category stops the extension before any row is added.
                    If crRoomCategory Is Nothing Then Exit Sub
                    '<---------------------------------------------------------------------   -------------------------->
                    Dim j As Int16

                    ' Each pass builds one detail row for a single extra night.
                    For j = 1 To Days
                        '<---------------------   DETAIL ROW --------------------------->
                        aRow = _dtDetailTable.NewRow
                        ArrivalDateTime = ArrivalDateTime.AddDays(1)
                        With aRow
                            .Item("PropertyID") = CurrentUser.LocationID
                            ' A fresh GUID keeps each night row distinct. Every row is tied to the
                            ' single master row's ID.
                            .Item("ReservationDAutoID") = Guid.NewGuid.ToString
                            .Item("ReservationMAutoID") = _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString
                            .Item("RoomCategoryID") = RoomCategoryID
                            .Item("ArrivalDateTime") = ArrivalDateTime
                            aRows = _dtDetailTable.Select("RoomCategoryID='" & RoomCategoryID & "' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_IN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & "," & AppENUMS.ReservationType.COMPLIMENTARY_CHECK_INN & "," & AppENUMS.ReservationType.COMPLIMENTARY & ") AND RoomStatusID NOT IN(" & AppENUMS.RoomStatusID.OPEN & "," & AppENUMS.RoomStatusID.UPGRADE & ") AND IsDeleted=0")
                            .Item("CheckInDateTime") = rRow.Item("CheckInDateTime")
                            .Item("CheckOutDateTime") = rRow.Item("CheckOutDateTime")
                            ' Check-in and check-out are copied from the last night. If the copied
                            ' check-out is not after the new arrival, it moves to the day after
                            ' it. A new arrival of D+1 with a copied check-out of D+1 gives D+2.
                            If .Item("CheckOutDateTime") <= ArrivalDateTime Then .Item("CheckOutDateTime") = ArrivalDateTime.AddDays(1)
                            .Item("Adults") = rRow.Item("Adults")
                            .Item("Children") = rRow.Item("Children")

                            Dim ApplicableTarrif As Double = 0
                            Dim ExtraTarrif As Double = 0
                            ' This setting decides between a fresh tariff lookup for the new date
                            ' and copying the last night's rates unchanged.
                            If objSetting.RefreshRatesforExtendStay = True Then
                                '<---------------------------------------------------------------------------------------->
                                'GET TARIFF
                                'UPDATE
                                'REFRESH RATES

                                Dim crTariff As DataRow
                                ' The price list is chosen by the new night's arrival date, so
                                ' nights that fall into another price-list period get that
                                ' period's tariff.
                                crTariff = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & RoomCategoryID & " AND PriceListTitleID=" & GetCurrentPriceListID(.Item("ArrivalDateTime")) & "")
                                .Item("ActualTariff") = crTariff("ActualTariff")
                                .Item("ApplicableTariff") = crTariff("ActualTariff")

                                ' One guest in total uses the single-occupancy rate, otherwise the
                                ' actual tariff is used. ApplicableTariff set just above is
                                ' overwritten later with this value.
                                If Val(rRow.Item("Adults")) + Val(rRow.Item("Children")) = 1 Then
                                    ApplicableTarrif = Val(crTariff("SingleOccupancyTariff"))

                                Else
                                    ApplicableTarrif = Val(crTariff("ActualTariff"))
                                End If
                                ' The extra charge is adults above the category default times the
                                ' adult rate, plus children above the default times the child
                                ' rate. With defaults of 2 adults and 0 children, 3 adults and 1
                                ' child, and rates of 500 and 200, the charge is 500 + 200 = 700.
                                If crRoomCategory("DefaultAdults") < rRow.Item("Adults") Or crRoomCategory("DefaultChildren") < rRow.Item("Children") Then
                                    Dim i As Integer
                                    i = rRow.Item("Adults") - crRoomCategory("DefaultAdults")
                                    If i < 0 Then i = 0
                                    ExtraTarrif = i * Val(crTariff("AdditionalAdultTariff").ToString)

                                    i = rRow.Item("Children") - crRoomCategory("DefaultChildren")
                                    If i < 0 Then i = 0
                                    ExtraTarrif += i * Val(crTariff("AdditionalChildTariff").ToString)
                                End If
                            Else
                                'SAME RATES
                                .Item("ActualTariff") = rRow.Item("ActualTariff")
                                .Item("ApplicableTariff") = rRow.Item("ApplicableTariff")
                                ' With rates kept, the tariff and extra-guest charge come straight
                                ' from the last night.
                                ApplicableTarrif = rRow.Item("ApplicableTariff")
                                ExtraTarrif = rRow.Item("ExtraGuestTarrif")
                            End If
                            Dim NetAmount As Double = ApplicableTarrif
                            ' A no-charges billing instruction zeroes the tariff, the extra charge
                            ' and the taxable base. Discount and taxes are then computed on zero.
                            If CInt(lblBillingInstructionDisplay.Tag) = BillingInstruction.NO_CHARGES Then
                                NetAmount = 0
                                ApplicableTarrif = 0
                                ExtraTarrif = 0
                            End If
                            ' NetAmount is the taxable base. It always holds the tariff and adds
                            ' the extra charge only when taxes apply to extra guests. The extra
                            ' charge still enters the stored net amount either way.
                            If objSetting.ApplyTaxesOnExtraGuest Then NetAmount += ExtraTarrif

                            Dim DiscountAmount As Double = 0
                            ' _DefaultDiscount is a percentage of tariff plus extra-guest charge.
                            ' With ApplicableTarrif 100, ExtraTarrif 20 and a 10 percent discount:
                            ' (100 + 20) * 0.01 * 10 = 12.
                            If _DefaultDiscount <> 0 Then DiscountAmount = (ApplicableTarrif + ExtraTarrif) * 0.01 * _DefaultDiscount
                            .Item("ApplicableTariff") = ApplicableTarrif
                            .Item("ExtraGuestTarrif") = ExtraTarrif
                            .Item("DiscountAmount") = DiscountAmount
                            Dim LT As Double = 0
                            Dim ST As Double = 0
                            ' Each tax is taken either on the base minus the discount or on the
                            ' full base, per setting. With a base of 120 and a discount of 12, LT
                            ' is computed on 108 when LTOnDiscountedAmount is set.
                            If objSetting.LTOnDiscountedAmount Then
                                LT = GetTaxAmount(NetAmount - DiscountAmount, AppENUMS.TaxGroupID.LT)
                            Else
                                LT = GetTaxAmount(NetAmount, AppENUMS.TaxGroupID.LT)
                            End If
                            If objSetting.STOnDiscountedAmount Then
                                ST = GetTaxAmount(NetAmount - DiscountAmount, AppENUMS.TaxGroupID.ST)
                            Else
                                ST = GetTaxAmount(NetAmount, AppENUMS.TaxGroupID.ST)
                            End If
                            .Item("LuxaryTax") = LT
                            .Item("ServiceTax") = ST
                            .Item("ServiceCharge") = 0
                            .Item("RoomTitle") = rRow.Item("RoomTitle")
                            ' New nights take the form's current reservation type and start with
                            ' the OPEN room status.
                            .Item("ReservationTypeID") = lblReservationTypeDisplay.Tag
                            .Item("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                            ' Stored net = tariff + LT + ST + extra charge − discount, rounded by
                            ' the configured type and digits. With the earlier figures this is 100
                            ' + LT + ST + 20 − 12.
                            .Item("NetAmount") = Round(ApplicableTarrif + LT + ST + ExtraTarrif - DiscountAmount, objSetting.NetAmountRoundTypeID, objSetting.NetAmountRoundingDigits)
                            .Item("AuthenticationSignature") = CurrentUser.LoginInfo.AuthenticationSignature
                            .Item("IsDeleted") = False
                        End With
                        ' Rows are added one per pass, so if a later pass throws, the nights
                        ' already added stay in the table.
                        _dtDetailTable.Rows.Add(aRow)

                    Next
                    ' The grid is redrawn once, after all new nights are in the table.
                    SetRoomDetails(Nothing)
                Case 5
                    ' Tariff editing for the selected night is handed off by its detail ID.
                    SetTariff(ReservationDAutoID)
                Case 6
                    ' Extra-guest tariff editing is handed off the same way.
                    SetExtraGuestTariff(ReservationDAutoID)
                Case 2
                    If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.RESERVATION_UPDATE, False, False) = False Then Exit Sub
                    ' The arrival is read from the grid cell's text and converted to a Date
                    ' implicitly.
                    Dim ArrivalDateTime As Date = dgvRoomInformation("colArrivalDateTime", dgvRoomInformation.CurrentRow.Index).Value.ToString
                    ' Nights arriving before the last audit cannot be reassigned. They leave
                    ' silently.
                    If ArrivalDateTime < objSetting.LastAuditDateTime Then Exit Sub
                    RoomAssignment(ReservationDAutoID, RoomCategoryID, ArrivalDateTime)


                Case 3
                    If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.RESERVATION_EDIT_PAX, False, False) = False Then Exit Sub
                    ' The detail row must also satisfy MyCondition. Otherwise the edit is skipped.
                    Dim aRows As DataRow() = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID & "' AND " & MyCondition)
                    If aRows.Length = 0 Then Exit Sub
                    Dim nid As New LiveLineD20.NumericInputBox("Adult(s)", aRows(0)("Adults"), Nothing)
                    nid.ShowDialog()
                    If nid.GetResults.ReturnType = MyReturnType.CANCEL Then Exit Sub

                    Dim crRoomCategory As DataRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & RoomCategoryID & "")
                    If crRoomCategory Is Nothing Then Exit Sub
                    Dim Adults As Int16
                    ' Int truncates any fractional entry before the range checks.
                    Adults = Int(Val(nid.GetResults.ReturnValue))
                    ' Zero adults and counts above the category's MaxAdults are both rejected,
                    ' leaving the row unchanged.
                    If Adults = 0 Then Exit Sub
                    If Adults > crRoomCategory("MaxAdults") Then Exit Sub
                    '<-------------------------------------- AUG 20th, 2006 Modification for ExtraGuestTariff --------------------------------------->
                    aRows(0)("Adults") = Adults
                    Dim ExtraGuestAdultTariff As Double = 0
                    ' This is the same excess rule as the extend branch. When neither count
                    ' exceeds its default, the stored charge resets to 0.
                    If crRoomCategory("DefaultAdults") < aRows(0)("Adults") Or crRoomCategory("DefaultChildren") < aRows(0)("Children") Then
                        Dim ExtraCount As Integer
                        Dim crTariff As DataRow
                        ExtraCount = aRows(0)("Adults") - crRoomCategory("DefaultAdults")
                        If ExtraCount < 0 Then ExtraCount = 0
                        crTariff = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & RoomCategoryID & " AND PriceListTitleID=" & GetCurrentPriceListID(aRows(0)("ArrivalDateTime")) & "")
                        ExtraGuestAdultTariff = ExtraCount * Val(crTariff("AdditionalAdultTariff").ToString)

                        ExtraCount = aRows(0)("Children") - crRoomCategory("DefaultChildren")
                        If ExtraCount < 0 Then ExtraCount = 0
                        ExtraGuestAdultTariff = ExtraGuestAdultTariff + ExtraCount * Val(crTariff("AdditionalChildTariff").ToString)
                    End If
                    '<------------------------------------------------------------------------------------------------------------------------------->
                    aRows(0)("ExtraGuestTarrif") = ExtraGuestAdultTariff
                    'UPDATE
                    DoRowWiseTaxCalculations(aRows(0))
                    SetRoomDetails(Nothing)
                Case 4
                    If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.RESERVATION_EDIT_PAX, False, False) = False Then Exit Sub
                    Dim aRows As DataRow() = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID & "' AND " & MyCondition)
                    If aRows.Length = 0 Then Exit Sub
                    Dim nid As New LiveLineD20.NumericInputBox("Children", aRows(0)("Children"), Nothing)
                    nid.ShowDialog()
                    If nid.GetResults.ReturnType = MyReturnType.CANCEL Then Exit Sub
                    '<----------------  FOR PREVENTING EXCEED UPPER LIMIT OF CATEGORISE OCCUPANCY ----------->
                    Dim crRoomCategory As DataRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & RoomCategoryID & "")
                    If crRoomCategory Is Nothing Then Exit Sub
                    Dim Children As Int16
                    Children = Int(Val(nid.GetResults.ReturnValue))
                    ' Unlike adults, zero children is accepted. Only counts above the category's
                    ' MaxChildren are rejected.
                    If Children > crRoomCategory("MaxChildren") Then Exit Sub
                    '<--Children-->
                    aRows(0)("Children") = Children
                    Dim ExtraGuestChildrenTariff As Double = 0
                    If crRoomCategory("DefaultAdults") < aRows(0)("Adults") Or crRoomCategory("DefaultChildren") < aRows(0)("Children") Then
                        Dim ExtraCount As Integer
                        Dim crTariff As DataRow
                        ExtraCount = aRows(0)("Adults") - crRoomCategory("DefaultAdults")
                        If ExtraCount < 0 Then ExtraCount = 0
                        crTariff = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & RoomCategoryID & " AND PriceListTitleID=" & GetCurrentPriceListID(aRows(0)("ArrivalDateTime")) & "")
                        ExtraGuestChildrenTariff = ExtraCount * Val(crTariff("AdditionalAdultTariff").ToString)

                        ExtraCount = aRows(0)("Children") - crRoomCategory("DefaultChildren")
                        If ExtraCount < 0 Then ExtraCount = 0
                        ExtraGuestChildrenTariff = ExtraGuestChildrenTariff + ExtraCount * Val(crTariff("AdditionalChildTariff").ToString)
                    End If
                    aRows(0)("ExtraGuestTarrif") = ExtraGuestChildrenTariff
                    'UPDATE
                    DoRowWiseTaxCalculations(aRows(0))
                    SetRoomDetails(Nothing)
                Case 7
                    ' Discount editing opens for the selected night with 0 and percentage mode.
                    SetDiscounts(ReservationDAutoID, 0, AppENUMS.PercentageAmountModeID.PERCENTAGE)
            End Select
        Catch ex As Exception
            ' Any failure in the branches above is reported through ShowError with Err rather than
            ' ex.
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Check-out works only on checked-in stays and needs the check-out access right. Both checks
    ''' leave silently when they fail.
    ''' </summary>
    Private Sub CheckOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCheckOut.Click
        Try
            If dgvRoomInformation.RowCount = 0 Then Exit Sub
            If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.RESERVATION_CHECK_OUT, False, False) = False Then Exit Sub
            ' Only checked-in stays can be checked out here. Any other type leaves without a
            ' message.
            Select Case CInt(lblReservationTypeDisplay.Tag)
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    ' Confirms the master record exists in the database, by the ID held in the
                    ' in-memory master table, before the dialog opens. No match exits.
                    Dim SQL As String = "SELECT GuestName,IsCheckedOut,ReservationDateTime FROM tblReservationM WHERE ReservationMAutoID='" & _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString & "'"
                    Dim dt As DataTable = DB.ExecuteQuery(SQL, True)
                    If dt.Rows.Count = 0 Then Exit Sub
                    ' frmCheckOut runs in check-out mode for this master ID. Only a DONE result
                    ' closes the reservation form. Any other result keeps it open.
                    Dim objCheckOut As New frmCheckOut(_dtMasterTable.Rows(0).Item("ReservationMAutoID"), frmCheckOut.OperationMode.CHECK_OUT)
                    objCheckOut.ShowDialog()
                    Dim CheckOutResult As frmCheckOut.MyValue = objCheckOut.GetResults
                    If CheckOutResult._ReturnType = MyReturnType.DONE Then
                        Me.Close()
                    End If
                Case Else
                    Exit Sub

            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub


End Class
