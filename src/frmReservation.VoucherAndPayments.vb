' Builds and refreshes the money and voucher side of the reservation form: totals, received and
' remaining amounts, extra-guest charges, the booking voucher text, and guest, view and merge
' actions started by label clicks or focus changes. CalculatePayment combines billed amounts from
' the database, the in-memory detail table and the account closing balance into labels.
' GetReportString and ManageVoucher then read those labels back. The handlers share the form's
' _dtMasterTable (row 0 is the current reservation) and _dtDetailTable. Each method reports errors
' through ShowError instead of raising them, so a failed step leaves the labels or grid as they
' were.
Imports LiveLineD20.DLLObjects
Imports LiveLineD20
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the filled voucher text for one reservation, or Nothing when the header query finds
    ''' no active detail rows or any step raises an error. The key is quote-doubled before it is
    ''' placed in the SQL text. The voucher title comes from lblReceivedAmount, so CalculatePayment
    ''' should already have filled that label.
    ''' </summary>
    Private Function GetReportString(ByVal ReservationMAutoID As String) As String
        Try
            ' Aggregates over the reservation's active detail rows. Stay is the day difference
            ' between the earliest check-in and the latest check-out; for example, a check-in on
            ' day 1 and a latest check-out on day 4 give 3.
            Dim sqlSelect As String = "SELECT CONVERT(VARCHAR,ReservationDateTime,106) AS ReservationDateTime ,tblReservationM.GuestName,tblReservationM.GuestAddress AS Adress,ReservationNumber,SUM(NetAmount) AS TotalAmount,MIN(CheckInDateTime) AS Arrival,MAX(CheckOutDateTime) AS Departure,Datediff(d,MIN(CheckInDateTime),MAX(CheckOutDateTime)) AS Stay " & _
                                                            " FROM tblReservationM INNER JOIN tblReservationD  ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationD.IsDeleted=0 AND tblReservationM.ISDeleted=0 INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID" & _
                                                            " WHERE dbo.tblReservationM.ReservationMAutoID='" & Replace(ReservationMAutoID, "'", "''") & "' AND tblReservationD.ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCEL_RESERVATION & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.CANCEL_FOTCAST_RESERVATION & "," & AppENUMS.ReservationType.COMPLETED_RESERVATION & ")" & _
                                                            " GROUP BY tblReservationM.GuestName,tblReservationM.GuestAddress,ReservationNumber,ReservationDateTime"

            Dim dtReservationM As DataTable = DB.LoadDataTable(sqlSelect)
            If dtReservationM.Rows.Count = 0 Then Return Nothing

            ' The lodging table is both the report's data table and the source of the total tariff
            ' below.
            Dim dtDetail As DataTable = GetLodgingInformation(ReservationMAutoID)

            Dim Report As New LiveLineD20.Report30(DB.SqlConnection, ApplicationInfo.ApplicationAutoID)
            Dim dstReport As New DataSet
            dstReport.Tables.Add(dtDetail)

            ' Report 101 is rendered first, and its text still contains the var… tokens that the
            ' following Replace calls fill in.
            Dim ReportString As String = Report.Generate(101, dstReport.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)

            ' No money received yet gives a tentative voucher; any non-zero received amount gives
            ' a confirmation voucher.
            If Val(lblReceivedAmount.Text) = 0 Then
                ReportString = ReportString.Replace("varReservationStatusTitle", "Hotel Reservation Tentative Booking Voucher")
            Else
                ReportString = ReportString.Replace("varReservationStatusTitle", "Hotel Reservation Confirmation Voucher")
            End If
            ReportString = ReportString.Replace("varHotelName", objProperty.PrintTitle)

            ReportString = ReportString.Replace("varReservationDate", dtReservationM.Rows(0)("ReservationDateTime"))
            ReportString = ReportString.Replace("varTravelername", dtReservationM.Rows(0)("GuestName").ToString)
            ReportString = ReportString.Replace("varReservationNumber", dtReservationM.Rows(0)("ReservationNumber").ToString)
            ReportString = ReportString.Replace("varTotalAmount", LiveLine20Functions.FormatText(dtReservationM.Rows(0)("TotalAmount"), LiveLine20Functions.FormatType.Currency, 2))
            ReportString = ReportString.Replace("varBillingaddress", dtReservationM.Rows(0)("Adress").ToString)
            ReportString = ReportString.Replace("varDestination", objProperty.City)
            ReportString = ReportString.Replace("varCheckIndate", Format(dtReservationM.Rows(0)("Arrival"), "MMM dd, yyyy"))
            ReportString = ReportString.Replace("varCheckOutdate", Format(dtReservationM.Rows(0)("Departure"), "MMM dd, yyyy"))
            ReportString = ReportString.Replace("varStay", Val(dtReservationM.Rows(0)("Stay")))
            ' An empty lodging table makes Compute return DBNull, so Val turns the total tariff
            ' into 0.
            ReportString = ReportString.Replace("varTotalTarrif", Val(dtDetail.Compute("SUM([Tarrif])", "").ToString))

            Return ReportString

        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Function
    ''' <summary>
    ''' Returns one row per room category and arrival date for the reservation at the user's current
    ''' location, plus a text PAX column. On an error it returns whatever table it holds at that
    ''' point.
    ''' </summary>
    Private Function GetLodgingInformation(ByVal ReservationMAutoID As String)
        Dim dtTemp As New DataTable
        Try

            ' The category caption carries its room count, for example "Deluxe [2] ". Nights is
            ' fixed at 1 for every row because each row is a single arrival date.
            Dim sqlSelect As String = "SELECT" & vbTab & "(CategoryTitle+ ' [' + + CONVERT(VARCHAR,COUNT(dbo.tblRoomCategory.RoomCategoryID)) + '] ') " & _
                                                "AS [Room Category], ArrivalDateTime,1 AS Nights,ISNULL(SUM (Adults),0) AS [Adults] " & _
                                                ",ISNULL(SUM(Children),0) AS [Children],SUM(dbo.tblReservationD.NetAmount) AS Tarrif " & _
                                                "FROM tblReservationD " & _
                                                "INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID = " & _
                                                "tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0 AND tblReservationD.IsDeleted=0 " & _
                                                "WHERE tblReservationD.ReservationMAutoID='varReservationMAutoID' " & _
                                                "AND tblReservationD.ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCEL_RESERVATION & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.COMPLETED_RESERVATION & "," & AppENUMS.ReservationType.CANCEL_FOTCAST_RESERVATION & ")" & _
                                                " AND dbo.tblReservationD.PropertyID='varPropertyID' GROUP BY CategoryTitle,ArrivalDateTime ORDER BY " & _
                                                " ArrivalDateTime"

            ' Placeholder tokens in the SQL text are swapped for the quote-doubled key and the
            ' location ID.
            sqlSelect = sqlSelect.Replace("varReservationMAutoID", Replace(ReservationMAutoID, "'", "''"))
            sqlSelect = sqlSelect.Replace("varPropertyID", CurrentUser.LocationID)

            dtTemp = DB.ExecuteQuery(sqlSelect, True)
            ' PAX is added before the empty check, so callers always receive the column even when
            ' there are no rows.
            dtTemp.Columns.Add("PAX")
            If dtTemp.Rows.Count = 0 Then Return dtTemp
            For Each dr As DataRow In dtTemp.Rows
                ' PAX shows adults alone when there are no children, for example "2", and
                ' otherwise shows both, for example "2 + 1".
                If dr("Children") = 0 Then
                    dr("PAX") = dr("Adults")
                Else
                    dr("PAX") = dr("Adults") & " + " & dr("Children")
                End If
            Next
        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
        Return dtTemp
    End Function

    ''' <summary>
    ''' Fills the four money labels. Payable = active detail net amount + billing-detail charges.
    ''' Received = the account closing balance. Remaining = payable − received. For example, a net
    ''' of 10000, billing of 500 and 4000 received give 10500 and 6500. All arithmetic happens on
    ''' raw numbers, and currency formatting is applied last.
    ''' </summary>
    Private Sub CalculatePayment()
        Try
            If _dtMasterTable.Rows(0)("ReservationDateTime") Is Nothing Then Exit Sub
            ' Sums non-deleted billing rows that point at this reservation; IsNull makes the sum 0
            ' when there are none.
            Dim sqlSelect As String = "SELECT IsNull(SUM(TransactionAmount),0) AS TransactionAmount FROM SL_BillingDetails WHERE IsDeleted=0 AND ReferenceMAutoID='" & Replace(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, "'", "''") & "'"
            Dim dtPayment As DataTable = DB.ExecuteQuery(sqlSelect, True)

            lblBillingDetailsAmount.Text = dtPayment.Rows(0)("TransactionAmount")
            ' This net total excludes cancelled, forecast-cancelled, checked-out and completed rows.
            lblTotalNetAmount.Text = Val(_dtDetailTable.Compute("SUM(NetAmount)", " IsDeleted=0 AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCEL_RESERVATION & "," & AppENUMS.ReservationType.CANCEL_FOTCAST_RESERVATION & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.COMPLETED_RESERVATION & ")").ToString)
            lblTotalNetAmount.Text = Val(lblTotalNetAmount.Text) + Val(lblBillingDetailsAmount.Text)

            ' The closing balance is read for the reservation key within the accounting year
            ' derived from the reservation date.
            Dim objAccLib As New AccountsLib(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, LiveLine20Functions.GetYearID(_dtMasterTable.Rows(0)("ReservationDateTime"), LiveLine20Functions.DateTypes.YearID))
            lblReceivedAmount.Text = objAccLib.ClosingBalance

            lblRemainingAmount.Text = Val(lblTotalNetAmount.Text) - Val(lblReceivedAmount.Text)
            ' Tag keeps the unformatted remaining amount because the label text is replaced by
            ' currency text below; ManageVoucher passes this Tag value to UpdateBalanceAmount.
            lblRemainingAmount.Tag = lblRemainingAmount.Text
            ' Any received money moves a tentative reservation's displayed type to confirmed; the
            ' caption comes from the confirmed row of _dtReservationType.
            If Val(lblReceivedAmount.Text) > 0 And lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.TENTATIVE_RESERVATION Then
                lblReservationTypeDisplay.Tag = AppENUMS.ReservationType.CONFIRMED_RESERVATION
                Dim dr As DataRow = _dtReservationType.Select("PromptValue=" & AppENUMS.ReservationType.CONFIRMED_RESERVATION & "", "")(0)
                lblReservationTypeDisplay.Text = dr("PromptTag").ToString
            End If

            lblRemainingAmount.Text = LiveLine20Functions.FormatText(Val(lblRemainingAmount.Text), LiveLine20Functions.FormatType.Currency, 0)
            lblReceivedAmount.Text = LiveLine20Functions.FormatText(Val(lblReceivedAmount.Text), LiveLine20Functions.FormatType.Currency, 0)
            lblTotalNetAmount.Text = LiveLine20Functions.FormatText(Val(lblTotalNetAmount.Text), LiveLine20Functions.FormatType.Currency, 0)
            lblBillingDetailsAmount.Text = LiveLine20Functions.FormatText(Val(lblBillingDetailsAmount.Text), LiveLine20Functions.FormatType.Currency, 0)
        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the extra-guest tariff when either guest counter loses focus. Each counter's Tag
    ''' holds the base count for the room category. Example: base counts of 2 adults and 1 child,
    ''' entered counts of 3 adults and 0 children, an adult tariff of 1000 and a child tariff of
    ''' 500. This gives 1 × 1000 + 0 × 500 = 1000.
    ''' </summary>
    Private Sub GetExtraAdultCharges(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAdults.LostFocus, nudChildren.LostFocus

        Try
            ' The tariff row is found by the room category currently selected in the combo box;
            ' when none matches, the extra tariff is 0.
            Dim drTarrif As DataRow = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & cmbRoomCategory.SelectedValue & "")
            If drTarrif Is Nothing Then
                lblExtraTariff.Text = 0
            Else
                ' Once either count is above its base, the adult and child surpluses are charged;
                ' a count below its base adds nothing.
                If nudAdults.Tag < nudAdults.Value Or nudChildren.Tag < nudChildren.Value Then
                    'Additional Adult Charges
                    Dim ExtraGuests As Integer = nudAdults.Value - nudAdults.Tag
                    ' Clamping keeps a shortfall in one group from offsetting a surplus in the
                    ' other.
                    If ExtraGuests < 0 Then ExtraGuests = 0
                    Dim additionalcharges As Double = ExtraGuests * Val(drTarrif("AdditionalAdultTariff").ToString)

                    'Additional Child Charges
                    ExtraGuests = nudChildren.Value - nudChildren.Tag
                    If ExtraGuests < 0 Then ExtraGuests = 0
                    additionalcharges += ExtraGuests * Val(drTarrif("AdditionalChildTariff").ToString)

                    lblExtraTariff.Text = additionalcharges

                Else
                    lblExtraTariff.Text = 0
                End If
            End If
            ' Taxes are recalculated on every path, including when the extra tariff was reset to
            ' 0.
            DoTaxCalculations()

        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the received amount opens the account voucher dialog, but only for a reservation
    ''' with a guest name and for a user with the account-management right.
    ''' </summary>
    Private Sub ManageVoucher(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReceivedAmount.Click
        Try
            If _dtMasterTable.Rows.Count = 0 Then Exit Sub
            ' In Visual Basic a string compared with Nothing matches the empty string, so a blank
            ' guest name also exits here.
            If _dtMasterTable.Rows(0)("GuestName").ToString = Nothing Then Exit Sub

            If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.MANGE_ACCOUNT, False, False) = False Then Exit Sub

            Dim ReferenceMAutoID As String = _dtMasterTable.Rows(0)("ReservationMAutoID").ToString
            ' The dialog caption shows the guest, the reservation number and the stored balance,
            ' formatted as currency with no decimals.
            Dim objAccount As New LiveLineD20.Accounts(ReferenceMAutoID, _dtMasterTable.Rows(0)("GuestName").ToString & " [" & _dtMasterTable.Rows(0)("ReservationNumber").ToString & "] Balance: " & LiveLine20Functions.FormatText(Val(_dtMasterTable.Rows(0)("BalanceAmount").ToString), LiveLine20Functions.FormatType.Currency, 0), AccountsLib.VoucherType.Reservation, _dtMasterTable.Rows(0)("GuestName").ToString, _dtMasterTable.Rows(0)("ReservationNumber").ToString)
            objAccount.ShowDialog()
            ' Vouchers entered in the dialog change the closing balance, so the labels are
            ' recomputed before the balance is saved.
            CalculatePayment()
            ' For locked reservations the new remaining amount is written back using the raw value
            ' kept in the Tag.
            If _LockReservation Then UpdateBalanceAmount(Val(lblRemainingAmount.Tag), _dtMasterTable.Rows(0)("ReservationMAutoID").ToString, False)
        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Opens guest details only when the user has the right, the reservation still exists undeleted
    ''' in the database, and its type is check-in or stay-over.
    ''' </summary>
    Private Sub GuestDetails(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuestDetails.Click
        Try
            If ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.ACCESS_GUEST_DETAILS, False, False) = False Then Exit Sub

            Dim sqlSelect As String = "SELECT tblReservationM.GuestName FROM dbo.tblReservationM " & _
                                        "WHERE tblReservationM.ReservationMAutoID='" & Replace(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, "'", "''") & "' AND tblReservationM.IsDeleted=0"

            Dim dtTable As DataTable = DB.ExecuteQuery(sqlSelect, True)
            If dtTable.Rows.Count = 0 Then Exit Sub

            If Val(_dtMasterTable.Rows(0)("ReservationTypeID")) = AppENUMS.ReservationType.CHECK_IN Or Val(_dtMasterTable.Rows(0)("ReservationTypeID")) = AppENUMS.ReservationType.STAY_OVER Then
                Dim objGuestDetails As New frmGuestDetails(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString)
                objGuestDetails.ShowDialog()
            End If

        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Each click toggles the room grid between two views: all undeleted detail rows, or only
    ''' active rows (which also excludes tentative ones). Tag "1" marks the active-only view as
    ''' shown, so the next click shows all rows. The handler does nothing when Setting2 is on.
    ''' </summary>
    Private Sub ChangeReservationView(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcolArrivaleDate.Click
        If _Enivornment.Setting2 Then Exit Sub
        Dim lbl As Label = sender
        Dim dtReservationDetail As DataTable

        If lbl.Tag = "1" Then
            dtReservationDetail = DB.FilterDataTable(_dtDetailTable, "IsDeleted=0", "RoomCategoryID")
            lbl.Tag = "0"
        Else
            dtReservationDetail = DB.FilterDataTable(_dtDetailTable, "IsDeleted=0 AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCEL_RESERVATION & "," & AppENUMS.ReservationType.CHECK_OUT & "," & AppENUMS.ReservationType.COMPLETED_RESERVATION & "," & AppENUMS.ReservationType.CANCEL_FOTCAST_RESERVATION & "," & AppENUMS.ReservationType.TENTATIVE_RESERVATION & ")", "RoomCategoryID")
            lbl.Tag = "1"
        End If


        ' Display-only columns are added to the filtered table and filled per row; Tax sums luxury
        ' tax, service tax and service charge.
        dtReservationDetail.Columns.Add("RoomCategoryTitle")
        dtReservationDetail.Columns.Add("Tax", Type.GetType("System.Double"))

        For Each dr As DataRow In dtReservationDetail.Select
            dr("RoomCategoryTitle") = objBuffer.GetCaption(objBuffer.GetRoomCategory, "RoomCategoryID", dr("RoomCategoryID"), "CategoryTitle", True)
            dr("Tax") = Val(dr("LuxaryTax")) + Val(dr("ServiceTax")) + Val(dr("ServiceCharge"))
        Next
        ' Sorting by caption groups rows by category name, with arrivals in date order inside each
        ' group.
        dtReservationDetail.DefaultView.Sort = "RoomCategoryTitle,ArrivalDateTime"
        dgvRoomInformation.DataSource = dtReservationDetail

        ' The display order and row colours are applied again after the data source is replaced.
        SetDisplayOrder()
        SetColourToGrid()
    End Sub

    ''' <summary>
    ''' Merges the current checked-in or stay-over reservation into another occupied one. The target
    ''' is chosen from the occupancy buffer, the user must pass authentication and confirm, and then
    ''' the form closes. Any cancel ends the action without changes.
    ''' </summary>
    Private Sub MeregeReservations()
        Try
            Select Case CInt(Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString))
                Case AppENUMS.ReservationType.CHECK_IN, AppENUMS.ReservationType.STAY_OVER

                Case Else
                    Exit Sub
            End Select

            Dim Filter As String = "(ReservationTypeID=" & AppENUMS.ReservationType.CHECK_IN & " OR ReservationTypeID=" & AppENUMS.ReservationType.STAY_OVER & ") AND ReservationMAutoID<>'" & _dtMasterTable.Rows(0)("ReservationMAutoID") & "'"
            ' Candidate reservations are taken from the occupancy buffer before it is reloaded, so
            ' the list reflects the buffer as it was before authentication.
            Dim dtReservations As DataTable = DB.FilterDataTable(objBuffer.GetOccupancyTable, Filter, "")
            If dtReservations.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim frmObj As New Authentication(AppENUMS.AccessRights.CHANGE_RESERVATION_STATUS, True)
            frmObj.ShowDialog()
            With frmObj.GetResults
                ' A cancelled authentication ends the merge before anything is reloaded.
                If .ReturnType = DLLObjects.MyReturnType.Cancel Then Exit Sub
            End With

            Call objBuffer.LoadOccupancyTable(ApplicationEssential.MyTodaysDate)

            'Display frmShowSearch
            Dim dtToSearch As New DataTable
            ' A three-column table is built for the search dialog, with the reservation key as the
            ' returned ID, the guest name as the returned title, and a caption made of the room
            ' title and category.
            dtToSearch.Columns.Add("ReservationMAutoID")
            dtToSearch.Columns.Add("GuestName")
            dtToSearch.Columns.Add("RoomTitle")

            Dim drToAdd As DataRow
            Dim drToSearch() As DataRow
            For Each dr As DataRow In dtReservations.Select

                drToSearch = dtToSearch.Select("ReservationMAutoID='" & dr("ReservationMAutoID") & " '")
                If drToSearch.Length > 0 Then Continue For

                drToAdd = dtToSearch.NewRow
                drToAdd("ReservationMAutoID") = dr("ReservationMAutoID")
                drToAdd("GuestName") = dr("GuestName")
                drToAdd("RoomTitle") = dr("RoomTitle") & " [" & dr("RoomCategory") & "]"
                dtToSearch.Rows.Add(drToAdd)
            Next

            If dtToSearch.Rows.Count = 0 Then Exit Sub

            Dim objObj As New ShowSearch("Reservation", dtToSearch, "Guest Name", "Room Title", "ReservationMAutoID", "GuestName", "RoomTitle", True, Nothing)
            objObj.ShowDialog()

            With objObj.GetResults
                If .ReturnType = MyReturnType.Cancel Then Exit Sub
            End With

            Dim ReferenceTitle As String
            With objObj.GetResults
                ' The chosen guest name is shown in the confirmation prompt and passed to
                ' MergeReservation.
                ReferenceTitle = .ReturnColumnValue1
            End With


            Dim objMessage As New MessageBox2("Merge Current Reservation with " & vbCrLf & ReferenceTitle.ToUpper & "?", "Amalgamate", MessageBox2.MessageIcons.Help, _BEEP, MessegeBoxTimeOut, Nothing, False)
            objMessage.ShowDialog()
            If objMessage.GetResults = MyReturnType.Cancel Then Exit Sub

            With objObj.GetResults
                ' The form closes only when MergeReservation reports success; on failure it stays
                ' open with no message from this method.
                If MergeReservation(_dtMasterTable.Rows(0)("ReservationMAutoID"), .ReturnColumnID, ReferenceTitle) Then
                    objMessage = New MessageBox2("Reservation Merged Sucessfully.", "Amalgamate", MessageBox2.MessageIcons.Success, _BEEP, MessegeBoxTimeOut, Nothing, False)
                    objMessage.ShowDialog()
                    Me.Close()
                End If

            End With

        Catch ex As Exception
            Call LiveLine20Functions.ShowError(Err)
        End Try
    End Sub


End Class
