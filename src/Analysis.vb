Option Explicit On
Imports DravoNix.AppENUMS
Imports LiveLineD20
Imports LiveLineD20.DLLObjects

''' <summary>
''' Produces the guest-stay reports and printouts. Each method loads query text by key or builds it
''' inline, fills its var-prefixed tokens by plain string replacement, and runs it through DB. It
''' then reshapes the DataTable in memory by summing, appending a total row, and dropping key or
''' zero-total columns. It returns the table, or for the print methods merges tables and values into
''' report markup. Most methods toggle the objWaiting panel around database work and send exceptions
''' to ShowError, returning whatever was built before the failure.
''' </summary>
Public Class Analysis
#Region "Enum"
    ''' <summary>
    ''' Picks the query variant inside GetCancellationReport, where each member is a Select Case
    ''' label; the values start at 1.
    ''' </summary>
    Enum CancellationReport
        RESERVATION = 1
        CHECKIN = 2
        CHECKOUT = 3
        CANCELLATION = 4
    End Enum
#End Region
    
#Region "Print Invoice"
    ''' <summary>
    ''' print Guest Reservation Invoice And Preview 
    ''' </summary>
    ''' <param name="ReservartionMAutoID"></param>
    ''' <param name="ShowPreview"></param>
    ''' <remarks></remarks>
    Public Sub PrintInvoice(ByVal ReservartionMAutoID As String, ByVal ShowPreview As Boolean, Optional ByVal IsEstimate As Boolean = False)
        ' Builds an invoice from three tables: accommodation lines, other billing lines and
        ' payments. It fills header tokens and totals into the generated markup and hands the
        ' result to MyBrowserPrint10, with a preview when ShowPreview is True. An empty invoice
        ' lookup returns without printing. Any failure along the way, such as a pay mode that has
        ' no match in the payment loop, ends in ShowError and nothing is printed.
        Try
            Dim _Query As String
            Dim _ResultTable As DataTable
            Dim _BillingDetails As DataTable
            Dim _ResultBilling As DataTable
            Dim _ResultAccounts As DataTable
            Dim _Total As Double
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_INVOICE_NUMBER)
            _Query = _Query.Replace("varReservationMAutoID", ReservartionMAutoID)
            ' The invoice row drives the rest of the method. Its ReservationDateTime picks the
            ' accounting year, and its columns fill every guest, date and reference token further
            ' down, always read from row 0.
            _ResultTable = DB.ExecuteQuery(_Query)
            'Check Records
            If _ResultTable.Rows.Count = 0 Then Return
            'Acclib
            Dim AccLib As New AccountsLib(ReservartionMAutoID, LiveLine20Functions.GetYearID(CDate(_ResultTable.Rows(0)("ReservationDateTime"))))
            'Get All Voucher Details Of Current Invoice
            Dim MyAcc As AccountsD
            ' AccLib, created just above from the reservation ID and the year ID of the
            ' reservation date, is reused in the payment loop to turn PayModeID values into names.
            ' The voucher details requested here are held in MyAcc.
            MyAcc = AccLib.GetVoucherDetails(Nothing)
            'Additional table
            Dim Member As DataTable = objBuffer.GetMembers
            'Get Tariff query & Replace Room Query
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_ROOM_TARIFF)
            ' This query takes whole SQL fragments rather than bare values: a reservation
            ' condition, and an exclusion of reservation type IDs 8, 7, 5, 6 and 10. Lines of
            ' those types therefore never reach the accommodation table of the invoice.
            _Query = _Query.Replace("varReservationMAutoID", (" tblReservationD.ReservationMAutoID= '" & ReservartionMAutoID & "'"))
            _Query = _Query.Replace("varReservationTypeID", " AND tblReservationD.ReservationTypeID NOT IN (8,7,5,6,10)")
            _BillingDetails = DB.ExecuteQuery(_Query)
            'ROund
            Dim DiscAmt As Double = 0, RoundDiff As Double = 0
            ' When AddRoundingtoDiscount is on, a positive gap between NetAmount and the
            ' recomputed line total is added to the discount, so the printed parts reconcile with
            ' the net. Example: Tariff 1000, ExtraGuestTarrif 200, Luxary Tax 120, Service Tax 0
            ' and Discount Amount 50 give 1270. With NetAmount 1275 the gap is 5 and the discount
            ' becomes 55. A zero or negative gap leaves the discount unchanged.
            For Each _Datarow As DataRow In _BillingDetails.Rows
                If objSetting.AddRoundingtoDiscount Then
                    DiscAmt = 0
                    RoundDiff = 0
                    DiscAmt = Val(_Datarow("Tariff")) + Val(_Datarow("ExtraGuestTarrif")) + Val(_Datarow("Luxary Tax")) + Val(_Datarow("Service Tax")) - Val(_Datarow("Discount Amount"))
                    RoundDiff = Val(_Datarow("NetAmount")) - DiscAmt
                    If RoundDiff > 0 Then _Datarow("Discount Amount") = Val(_Datarow("Discount Amount")) + RoundDiff
                End If
                ' Runs whatever the setting. A non-zero discount is rewritten as text with a
                ' leading minus, so 55 is shown as -55, while a zero discount stays 0.
                If _Datarow("Discount Amount") <> 0 Then _Datarow("Discount Amount") = "-" & Val(_Datarow("Discount Amount"))
            Next
            'Get Biiling details query
            If objSetting.GroupBillingDetails Then
                _Query = DLLObjects.LoadQuery.GetQuery(QUERY.BILLING_DETAILS_PRINT_GROUPED)
            Else
                _Query = DLLObjects.LoadQuery.GetQuery(QUERY.BILLING_DETAILS_PRINT)
            End If
            _Query = _Query.Replace("varReferenceMAutoID", (" ReferenceMAutoID = '" & ReservartionMAutoID & "'"))
            ' Billing lines are limited to the signed-in user's location as well as to this
            ' reservation, so charges posted under another location do not appear.
            _Query = _Query.Replace("varLocationAutoID", " AND LocationAutoID = '" & CurrentUser.LocationID & "'")
            _ResultBilling = DB.ExecuteQuery(_Query)
            ' Unlike the accommodation loop, billing discounts are negated only when
            ' AddRoundingtoDiscount is on. And evaluates both operands, so the Discount comparison
            ' still runs when the setting is off.
            For Each _Datarow As DataRow In _ResultBilling.Rows
                'Add Sign
                If objSetting.AddRoundingtoDiscount And _Datarow("Discount") <> 0 Then _Datarow("Discount") = "-" & Val(_Datarow("Discount"))
            Next
            'Get Accounts Query
            _Query = LoadQuery.GetQuery(QUERY.PAYMENT_DETAILS_PRINT_ROOMWISE)
            _Query = _Query.Replace("varReferenceAutoID", " ReferenceAutoID= '" & ReservartionMAutoID & "'")
            ' Payment rows are looked up by ReferenceAutoID, the same reservation ID, and supply
            ' the Debit and Credit sums used for the paid and balance figures.
            _ResultAccounts = DB.ExecuteQuery(_Query)
            Dim ARow() As DataRow
            Dim RowIndex As Integer
            ' Each payment row gets readable names. Payment comes from the DisplayColumn of the
            ' matching AccLib.PayModes entry, and Account from the PaymentType of the matching row
            ' returned by LoadVouchers(999, Nothing, Nothing). Both lookups read FoundRows(0), so
            ' every PayModeID present in the payments must exist in both lists. A missing one
            ' throws, and the catch shows the error instead of printing. LoadVouchers is called
            ' again for every payment row.
            ARow = _ResultAccounts.Select()
            For RowIndex = 0 To ARow.Length - 1
                Dim _DataRow As DataRow
                _DataRow = ARow(RowIndex)
                Dim FoundRows() As DataRow
                FoundRows = AccLib.PayModes.Select("ValueColumn=" & _DataRow("PayModeID") & "")
                _DataRow("Payment") = FoundRows(0)("DisplayColumn").ToString
                FoundRows = AccLib.LoadVouchers(999, Nothing, Nothing).Select("PayModeID=" & _DataRow("PayModeID") & "")
                _DataRow("Account") = FoundRows(0)("PaymentType")
            Next
            'Add Table in Dataset
            Dim _dataset As DataSet
            ' The accommodation, billing and payment tables go into one DataSet in that order, and
            ' its Tables collection is what MyReport.Generate receives for the
            ' ROOM_BILLING_INVOICE layout.
            _dataset = New DataSet
            _dataset.Tables.Add(_BillingDetails)
            _dataset.Tables.Add(_ResultBilling)
            _dataset.Tables.Add(_ResultAccounts)
            'Get Guest Invoice report
            Dim _Report As String
            ' Generate returns markup that still holds var-prefixed tokens. Each Replace below
            ' swaps one token for text, and String.Replace leaves the markup as it is when a token
            ' does not occur in it.
            _Report = MyReport.Generate(Report.ROOM_BILLING_INVOICE, _dataset.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            'Replace Room No & Guest name , Set Check In Date and Check Out Date
            _Report = _Report.Replace("varOutletName", objProperty.PrintTitle)
            _Report = _Report.Replace("varOutletAddress", objProperty.PropertyAddress)
            ' An estimate prints a dash for the invoice number and the word Estimate in place of
            ' the invoice date; everything else, including the totals, is filled as for a real
            ' invoice.
            If IsEstimate Then
                _Report = _Report.Replace("varInvoiceNumber", "-")
                _Report = _Report.Replace("varInvoiceDateTime", "Estimate")
            Else
                _Report = _Report.Replace("varInvoiceNumber", _ResultTable.Rows(0)("InvoiceNumber").ToString)
                _Report = _Report.Replace("varInvoiceDateTime", LiveLine20Functions.FormatText(_ResultTable.Rows(0)("InvoiceDateTime"), FormatType.Date, 0))
            End If
            ' Arrival and departure are formatted with time, while the invoice date above is
            ' formatted as a date only.
            _Report = _Report.Replace("varArrivalDate", LiveLine20Functions.FormatText(_ResultTable.Rows(0)("Arrival"), FormatType.DateTime, 0))
            _Report = _Report.Replace("varDepartureDate", LiveLine20Functions.FormatText(_ResultTable.Rows(0)("Departure"), FormatType.DateTime, 0))
            _Report = _Report.Replace("varGuestName", _ResultTable.Rows(0)("GuestName").ToString)
            ' Line breaks in GuestAddress become <br>, so a multi-line address keeps its line
            ' structure inside the markup.
            _Report = _Report.Replace("varGuestAddress", _ResultTable.Rows(0)("GuestAddress").Replace(vbCrLf, "<br>"))
            _Report = _Report.Replace("varCity", _ResultTable.Rows(0)("City").ToString)
            _Report = _Report.Replace("varPin", _ResultTable.Rows(0)("ZipCode").ToString)
            ' A reference name of "-" blanks the token, so no empty Reference label is printed;
            ' any other value is prefixed with "Reference: ".
            If _ResultTable.Rows(0)("Reference Name").ToString = "-" Then
                _Report = _Report.Replace("varReferenceName", "")
            Else
                _Report = _Report.Replace("varReferenceName", "Reference: " & _ResultTable.Rows(0)("Reference Name").ToString)
            End If
            ' SUM over an empty table returns DBNull, so each section blanks its total when it has
            ' no rows instead of printing 0.
            If _BillingDetails.Rows.Count = 0 Then
                _Report = _Report.Replace("varTotalOccomodationAmount", "")
            Else
                _Report = _Report.Replace("varTotalOccomodationAmount", LiveLine20Functions.FormatText(Val(_BillingDetails.Compute("SUM(NetAmount)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            End If
            If _ResultBilling.Rows.Count = 0 Then
                _Report = _Report.Replace("varTotalBillingAmount", "")
            Else
                _Report = _Report.Replace("varTotalBillingAmount", LiveLine20Functions.FormatText(Val(_ResultBilling.Compute("SUM(NetAmount)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            End If
            Dim TotalBalanceAmount As Double
            ' The paid amount is the Credit sum minus the Debit sum of the payment rows. Example:
            ' credits of 3000 and debits of 500 give 2500. It is computed before the empty check
            ' because the balance below needs it in both branches, and with no rows Val of the
            ' empty text makes it 0.
            TotalBalanceAmount = Val(_ResultAccounts.Compute("SUM(Credit)", "").ToString()) - Val(_ResultAccounts.Compute("SUM(Debit)", "").ToString())
            If _ResultAccounts.Rows.Count = 0 Then
                _Report = _Report.Replace("varTotalDebit", "")
                _Report = _Report.Replace("varTotalCredit", "")
                _Report = _Report.Replace("varTotalNetAmount", "")
            Else
                _Report = _Report.Replace("varTotalDebit", LiveLine20Functions.FormatText(Val(_ResultAccounts.Compute("SUM(Debit)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
                _Report = _Report.Replace("varTotalCredit", LiveLine20Functions.FormatText(Val(_ResultAccounts.Compute("SUM(Credit)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
                _Report = _Report.Replace("varTotalNetAmount", LiveLine20Functions.FormatText(TotalBalanceAmount, FormatType.CurrencyDontShowSymbol, 0))
            End If
            ' _Total adds both NetAmount sums, and an empty table contributes 0 because Val reads
            ' the empty DBNull text as 0. The balance is _Total less the paid amount, so 5000
            ' invoiced with 2500 paid prints 2500. These two figures use 2 decimals while the
            ' section totals above use 0.
            _Total = Val(_ResultBilling.Compute("SUM(NetAmount)", "").ToString()) + Val(_BillingDetails.Compute("SUM(NetAmount)", "").ToString())
            _Report = _Report.Replace("varTotalInvoiceAmount", LiveLine20Functions.FormatText(_Total, FormatType.CurrencyDontShowSymbol, 2))
            _Report = _Report.Replace("varBalanceAmount", LiveLine20Functions.FormatText(Val(_Total) - Val(TotalBalanceAmount), FormatType.CurrencyDontShowSymbol, 2))
            'Get Amount In Words
            Dim NumberWord As New NumberToWord
            ' The amount in words is derived from the full invoice total, not from the balance.
            _Report = _Report.Replace("varAmountInWord", NumberWord.GetNumberToWordAmount(_Total))
            'Enterprise registration Details
            _Report = _Report.Replace("varLicenseInfo", "STN: " & objProperty.STNumber _
                                      & "          LTN: " & objProperty.LTNumber _
                                      & "              MVAT TIN: " _
                                      & objProperty.VATNumber & "             CST TIN: " _
                                      & objProperty.CentralSaleTaxNumber & "")
            'get thank you note
            _Report = _Report.Replace("varInvoiceFooter", objSetting.InvoiceFooter.ToString())
            'Add Logo
            Dim _LogoPath As String = Nothing
            ' The logo is referenced as the file logo.jpg under _MyPath, and the path text itself
            ' goes into the markup.
            _LogoPath = _MyPath & "logo.jpg"
            _Report = _Report.Replace("varLogo", _LogoPath)
            MyBrowserPrint10.Print(_Report, ShowPreview)
        Catch ex As Exception
            ' Every failure in the method ends here, so a partly built report is never printed.
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "GetDiscountReport"
    ''' <summary>
    ''' Get Discount Allowed on Tariff
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDiscountReport(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Lists discounts given on reservation type IDs 3 and 4 over the date range. ToDate gets
        ' 23:59:59 appended so entries on the last day are included. Effective Tariff is rewritten
        ' as formatted currency text. When there are at least two rows, a Total row is appended
        ' with each amount summed and formatted to 2 decimals.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _Row As DataRow

        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.DISCOUNT_REPORT)
            _Query = _Query.Replace("varReservationType", "3,4")
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")

            _ResultTable = DB.ExecuteQuery(_Query)

            ' The panel is hidden right after the query, before the in-memory formatting and
            ' totalling.
            ShowWait(objWaiting, False, "Please Wait ...")
            For Each _Row In _ResultTable.Rows
                _Row("Effective Tariff") = LiveLine20Functions.FormatText((_Row("Effective Tariff")), FormatType.CurrencyDontShowSymbol, 2)
            Next

            ' A single row is its own total, so the Total row is appended only from two rows
            ' upward.
            If _ResultTable.Rows.Count > 1 Then
                Dim _TotalRow As DataRow
                _TotalRow = _ResultTable.NewRow
                _TotalRow("Guest Name") = "Total"
                ' The two date columns of the Total row receive a fixed early date rather than
                ' being left empty.
                _TotalRow("Check In Date") = CDate("1 Jan 1800")
                _TotalRow("Check Out Date") = CDate("1 Jan 1800")
                ' Each total is the column SUM passed through Val and then stored as 2-decimal
                ' currency text, the same form as the Effective Tariff cells above.
                _TotalRow("Applicable Tariff") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Applicable Tariff])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Luxary Tax") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Luxary Tax])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Service Tax") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Service Tax])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Extra Guest Tariff") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Extra Guest Tariff])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Effective Tariff") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Effective Tariff])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Discount") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Discount])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _TotalRow("Net Amount") = LiveLine20Functions.FormatText(Val(_ResultTable.Compute("SUM([Net Amount])", "")), FormatType.CurrencyDontShowSymbol, 2)
                _ResultTable.Rows.Add(_TotalRow)
            End If
        Catch ex As Exception
            ' The panel is hidden here too because an exception may be raised after it was shown.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        ' The table is returned even after an error, so callers may get an empty or partly
        ' processed table.
        Return _ResultTable
    End Function
#End Region
    
#Region "GetCancellationReport"
    ''' <summary>
    ''' GetCancellation allType Report
    ''' </summary>
    ''' <param name="CancellationReportID"></param>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCancellationReport(ByVal CancellationReportID As CancellationReport, ByVal CategoryID As String, ByVal FromDate As Date, ByVal ToDate As Date)
        ' Returns the cancellation list for one of four views chosen by CancellationReportID,
        ' filtered by location and optionally by room category. No return type is declared, so
        ' callers receive the DataTable as Object.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Try
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_RESERVATION_CANCEL)

            ' RESERVATION, CHECKIN and CANCELLATION reuse GET_RESERVATION_CANCEL with the same
            ' detail type IDs 6 and 10 and differ only in the master type IDs they accept.
            ' CHECKOUT discards that text and loads CANCELLED_CHECK_OUT_REPORT, filtering by
            ' check-out date, the EXPECTED_CHECK_OUT room status and IsDeleted = 1.
            Select Case CancellationReportID
                Case CancellationReport.RESERVATION
                    _Query = _Query.Replace("varCancleReserationType", "tblReservationD.ReservationTypeID IN (6,10)")
                    _Query = _Query.Replace("varReservationType", "AND tblReservationM.ReservationTypeID IN  (1,2,0)")
                    ' Both Date parameters become text through VB's implicit conversion, and the
                    ' end bound gets 23:59:59 so the whole of ToDate is inside the BETWEEN range.
                    _Query = _Query.Replace("varDate", " AND CheckInDateTime BETWEEN '" & FromDate & "' AND '" & ToDate & " 23:59:59'")
                Case CancellationReport.CHECKIN
                    _Query = _Query.Replace("varCancleReserationType", "tblReservationD.ReservationTypeID IN (6,10)")
                    _Query = _Query.Replace("varReservationType", "AND  tblReservationM.ReservationTypeID IN  (3,4)")
                    _Query = _Query.Replace("varDate", " AND CheckInDateTime BETWEEN '" & FromDate & "' AND '" & ToDate & " 23:59:59'")
                Case CancellationReport.CHECKOUT
                    _Query = LoadQuery.GetQuery(QUERY.CANCELLED_CHECK_OUT_REPORT)
                    _Query = _Query.Replace("varDate", " CheckOutDateTime BETWEEN '" & FromDate & "' AND '" & ToDate & " 23:59:59'")
                    _Query = _Query.Replace("varRoomStatusID", "AND dbo.tblReservationD.RoomStatusID=" & RoomStatus.EXPECTED_CHECK_OUT & "")
                    _Query = _Query.Replace("varIsDeleted", "AND tblReservationD.IsDeleted='1'")
                Case CancellationReport.CANCELLATION
                    _Query = _Query.Replace("varCancleReserationType", "tblReservationD.ReservationTypeID IN (6,10)")
                    _Query = _Query.Replace("varReservationType", "AND  tblReservationM.ReservationTypeID IN  (6)")

                    _Query = _Query.Replace("varDate", " AND CheckInDateTime BETWEEN '" & FromDate & "' AND '" & ToDate & " 23:59:59'")
            End Select

            ' Applied after the Select Case so every view receives the location and category
            ' values. Replace does nothing where the chosen query has no such token.
            _Query = _Query.Replace("varLocation", CurrentUser.LocationID)
            ' In VB a String compared with = Nothing is True for both Nothing and an empty string,
            ' so either one drops the category filter. Otherwise CategoryID is placed inside IN
            ' (...) as a comma-separated ID list.
            If CategoryID = Nothing Then
                _Query = _Query.Replace("varRoomCategory", "")
            Else
                _Query = _Query.Replace("varRoomCategory", " AND dbo.tblReservationD.RoomCategoryID IN (" & CategoryID & ")")
            End If
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            ' The panel is shown only around the query itself; query text building above happens
            ' before it appears.
            _ResultTable = DB.ExecuteQuery(_Query)
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetAllBillingDetailsReport"
    ''' <summary>
    ''' GetAllBillingdetails Total
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllBillingDetailsReport(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Builds a wide billing grid with one row per reservation from GET_ALL_SERVICES_DETAILS.
        ' It then adds seven numeric columns per service and folds accommodation charges into the
        ' room columns. Grand Total and Effective Tarrif are computed per row, and a totals row is
        ' appended. Finally the zero-total service columns are removed and the rest renamed from
        ' coded names to service titles. The steps must run in this order because the coded names
        ' carry the service ID until the renaming step.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _BillingDetailsTable As DataTable
        Dim _ServicesTbele As DataTable
        '-----------------------
        Dim _Arows() As DataRow
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_ALL_SERVICES_DETAILS)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ResultTable = DB.ExecuteQuery(_Query)
            '-----------------------------------------------
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.SERVICES)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ServicesTbele = DB.ExecuteQuery(_Query)
            ' The "..." column contains no underscore, so the later loops that split names on _
            ' pass over it.
            _ResultTable.Columns.Add("...")
            ' Column names encode the service. Title_ID holds the charge, Part_ID holds each tax,
            ' charge and discount part, and Title_ID_Total holds the total. For service 7 titled
            ' Laundry this gives Laundry_7, VAT_7, LuxaryTax_7, ServiceTax_7, ServiceCharge_7,
            ' Discount_7 and Laundry_7_Total. Later loops take the ID from the second piece and
            ' recognise the total column by its three pieces. Services are added in ServiceID
            ' order.
            For Each _Row As DataRow In _ServicesTbele.Select("", "ServiceID")
                _ResultTable.Columns.Add(_Row("ServiceTitle").ToString & "_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("VAT_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("LuxaryTax_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("ServiceTax_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("ServiceCharge_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("Discount_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add(_Row("ServiceTitle") & "_" & _Row("ServiceID") & "_" & "Total", Type.GetType("System.Double"))
            Next
            ' Both columns are Double and are filled per row after the service columns have
            ' values.
            _ResultTable.Columns.Add("Grand Total", Type.GetType("System.Double"))
            _ResultTable.Columns.Add("Effective Tarrif", Type.GetType("System.Double"))
            '-----------------------------------------------
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.BILLING_DETAILS_GROUPED)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _BillingDetailsTable = DB.ExecuteQuery(_Query)
            Dim _RoomRows() As DataRow
            Dim _BillingDetailRow As DataRow
            Dim _ServiceRow As DataRow
            ' Billing lines whose service has IsAccommodation set are added onto the reservation's
            ' own room columns: Gross Tariff, Tariff, Discount, both taxes, Service Charge and
            ' Total Amount. A line is skipped unless exactly one grid row has that
            ' ReservationMAutoID. Non-accommodation lines reach the grid only through the
            ' per-service columns below.
            For Each _BillingDetailRow In _BillingDetailsTable.Rows
                _ServiceRow = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & _BillingDetailRow("ServiceID").ToString & "'")
                If _ServiceRow("IsAccommodation") Then
                    _RoomRows = _ResultTable.Select("ReservationMAutoID='" & _BillingDetailRow("ReferenceMAutoID").ToString & "'")
                    If _RoomRows.Length = 1 Then
                        ' Val of the ToString text treats an empty or DBNull cell as 0. Example: a
                        ' room row with Gross Tariff 0 and a line of 1500 ends at 1500, and a
                        ' second line of 1500 brings it to 3000.
                        _RoomRows(0)("Gross Tariff") = Val(_RoomRows(0)("Gross Tariff").ToString) + Val(_BillingDetailRow("ServiceApplicableCharges").ToString)
                        _RoomRows(0)("Tariff") = Val(_RoomRows(0)("Tariff").ToString) + Val(_BillingDetailRow("ServiceApplicableCharges").ToString)
                        _RoomRows(0)("Discount") = Val(_RoomRows(0)("Discount").ToString) + Val(_BillingDetailRow("Discount").ToString)
                        _RoomRows(0)("Luxary Tax") = Val(_RoomRows(0)("Luxary Tax").ToString) + Val(_BillingDetailRow("LuxaryTax").ToString)
                        _RoomRows(0)("Service Tax") = Val(_RoomRows(0)("Service Tax").ToString) + Val(_BillingDetailRow("ServiceTax").ToString)
                        _RoomRows(0)("Service Charge") = Val(_RoomRows(0)("Service Charge").ToString) + Val(_BillingDetailRow("ServiceCharge").ToString)
                        _RoomRows(0)("Total Amount") = Val(_RoomRows(0)("Total Amount").ToString) + Val(_BillingDetailRow("Total").ToString)
                    End If
                End If
            Next
            '-----------------------------------------------
            Dim _Column As DataColumn
            Dim _SubColumns() As String
            Dim _Total As Double
            ' Every coded column is filled for every reservation row from the grouped billing row
            ' with the same ServiceID and reservation, and no match writes 0. Tax, charge and
            ' discount parts copy the source field with the same name. The title column gets
            ' ServiceApplicableCharges. Only _Arows(0) is read, so any further matches are
            ' ignored.
            For Each _Column In _ResultTable.Columns
                _SubColumns = _Column.ColumnName.ToString.Split("_")
                If _SubColumns.Length > 1 Then
                    _Total = 0
                    For Each _Row As DataRow In _ResultTable.Rows
                        _Arows = _BillingDetailsTable.Select("ServiceID=" & _SubColumns(1) & "AND ReferenceMAutoID='" & _Row("ReservationMAutoID") & "'", "")
                        If _Arows.Length = 0 Then
                            _Row(_Column.ColumnName) = 0.0
                        Else
                            ' A total column such as Laundry_7_Total splits with "Laundry" first,
                            ' so it first takes ServiceApplicableCharges in the Else branch and is
                            ' then overwritten with Total by the length-3 check.
                            If _SubColumns(0) = "VAT" Or _SubColumns(0) = "LuxaryTax" Or _SubColumns(0) = "ServiceCharge" Or _SubColumns(0) = "ServiceTax" Or _SubColumns(0) = "Discount" Then
                                _Row(_Column.ColumnName) = _Arows(0)(_SubColumns(0))
                            Else
                                _Row(_Column.ColumnName) = Val(_Arows(0)("ServiceApplicableCharges").ToString)
                            End If
                            If _SubColumns.Length = 3 Then
                                _Row(_Column.ColumnName) = Val(_Arows(0)("Total").ToString)
                            End If
                            ' Rounding Difference is reformatted as 2-decimal currency text each
                            ' time a match is found for the row.
                            _Row("Rounding Difference") = LiveLine20Functions.FormatText(_Row("Rounding Difference"), FormatType.CurrencyDontShowSymbol, 2)
                        End If
                    Next
                End If
            Next
            '-----------------------------------------------
            For Each _Row As DataRow In _ResultTable.Rows
                _Row("Grand Total") = _Row("Total Amount").ToString
                _Row("Effective Tarrif") = _Row("Total Amount").ToString

                For Each _Column In _ResultTable.Columns
                    _SubColumns = _Column.ColumnName.ToString.Split("_")
                    ' Only the three-piece total columns feed these sums. The charge and tax part
                    ' columns are details already included in each service total.
                    If _SubColumns.Length <> 3 Then Continue For
                    ' The service row comes from the objBuffer services list and is looked up by
                    ' the ID piece of the column name. Its IsAccommodation flag decides whether
                    ' the total also counts toward Effective Tarrif.
                    _ServiceRow = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & _SubColumns(1) & "'")
                    If Not _ServiceRow("IsAccommodation") Then
                        _Row("Effective Tarrif") += _Row(_Column.ColumnName).ToString
                    End If
                    _Row("Grand Total") += _Row(_Column.ColumnName).ToString
                Next
            Next
            '-----------------------------------------------

            Dim TempString As String = Nothing
            ' The check is >= 1, so even a single reservation gets a totals row, unlike most
            ' reports in this class, which need two rows.
            If _ResultTable.Rows.Count >= 1 Then
                Dim _Row As DataRow
                Dim subColumns() As String
                _Row = _ResultTable.NewRow
                _Row("Check In") = ""
                _Row("Check Out") = ""
                _Row("Gross Tariff") = Val(_ResultTable.Compute("SUM([Gross Tariff])", "").ToString)
                _Row("Tariff") = Val(_ResultTable.Compute("SUM([Tariff])", "").ToString)
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                _Row("Service Charge") = Val(_ResultTable.Compute("SUM([Service Charge])", "").ToString)
                _Row("Total Amount") = Val(_ResultTable.Compute("SUM([Total Amount])", "").ToString)
                _Row("Rounding Difference") = Val(_ResultTable.Compute("SUM([Rounding Difference])", "").ToString)
                _Row("Grand Total") = Val(_ResultTable.Compute("SUM([Grand Total])", "").ToString)
                _Row("Effective Tarrif") = Val(_ResultTable.Compute("SUM([Effective Tarrif])", "").ToString)
                
                ' Each coded column gets its sum and is renamed in place from the services list.
                ' Laundry_7_Total becomes "Laundry Total", Laundry_7 becomes "Laundry", and VAT_7
                ' becomes "Laundry VAT". Columns whose sum is 0 are remembered by their new name
                ' in TempString, for example ",Laundry VAT,Laundry Total". Renaming changes only
                ' ColumnName, so the loop over Columns keeps going.
                For Each _Column In _ResultTable.Columns
                    subColumns = _Column.ColumnName.ToString.Split("_")
                    If subColumns.Length > 1 Then
                        ' The new row has not been added yet, so these SUMs cover only the
                        ' reservation rows.
                        _Row(_Column) = _ResultTable.Compute("SUM([" & _Column.ColumnName & "])", "")
                        Dim _Found() As DataRow
                        _Found = _ServicesTbele.Select("ServiceID=" & subColumns(1) & "", "")
                        If _Found.Length = 1 Then
                            If subColumns.Length = 3 Then
                                _Column.ColumnName = _Found(0)("ServiceTitle").ToString & " Total"
                            Else
                                If subColumns(0) = _Found(0)("ServiceTitle").ToString Then
                                    _Column.ColumnName = _Found(0)("ServiceTitle").ToString
                                Else
                                    _Column.ColumnName = _Found(0)("ServiceTitle").ToString & " " & subColumns(0)
                                End If
                            End If
                        End If
                        If Val(_Row(_Column).ToString) = 0 Then
                            TempString &= "," & _Column.ColumnName
                        End If
                    End If
                Next
                ' The row is added after the loop, once every column value and name is settled.
                _ResultTable.Rows.Add(_Row)
            End If
            'Delete Empty Columns
            If TempString <> Nothing Then
                Dim _SelectedColumns() As String
                ' TempString starts with a comma, so Split yields an empty first entry, which is
                ' skipped. The remaining names are the new titles, which is why removal has to
                ' wait until after the renaming.
                _SelectedColumns = TempString.Split(",")
                Dim _Col As String
                For Each _Col In _SelectedColumns
                    If _Col.ToString = Nothing Then
                        Continue For
                    End If
                    _ResultTable.Columns.Remove(_Col)
                Next
            End If
            ' ReservationMAutoID is removed last because every matching step above uses it as the
            ' key.
            _ResultTable.Columns.Remove("ReservationMAutoID")
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetOccupancyDetails"
    ''' <summary>
    ''' Get Occupancy Details Seaarch 
    ''' </summary>
    ''' <param name="OnDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOccupancyDetails(ByVal OnDate As Date) As DataTable
        ' Returns every room title with stay details copied onto the rooms that hold a current
        ' stay. A room gets details when its status in objBuffer.GetOccupancyTable is expected
        ' check-in, continued stay, today's check-in or expected departure. Other rooms keep only
        ' the columns GET_ALL_ROOM_TITLES returned.
        Dim _ResultTable As New DataTable
        Dim _Query As String
        Try
            'Get RoomOccupency ---------------------------------------------------
            Dim _RoomOccupencyTable As DataTable
            _RoomOccupencyTable = objBuffer.GetOccupancyTable
            _Query = LoadQuery.GetQuery(QUERY.GET_ALL_ROOM_TITLES)
            _ResultTable = DB.ExecuteQuery(_Query)
            ' With no rooms the empty room list is returned at once and no occupancy query runs.
            If _ResultTable.Rows.Count = 0 Then Return _ResultTable
            _Query = LoadQuery.GetQuery(QUERY.GET_OCCUPENCY_DETAILS)
            ' Keeps stays whose check-in day is today or earlier and whose check-out day is today
            ' or later, with today taken from the database server's GETDATE().
            _Query = _Query.Replace("varDateDiff", "DATEDIFF(DAY,tblReservationD.CheckInDateTime,GETDATE())>=0 AND DATEDIFF(DAY,tblReservationD.CheckOutDateTime,GETDATE())<=0")
            Dim _OccupencyTable As DataTable
            _OccupencyTable = DB.ExecuteQuery(_Query)
            For Each _Row As DataRow In _OccupencyTable.Select()
                Dim _ResultRow() As DataRow
                'Get Exiting Room No
                _ResultRow = _ResultTable.Select("RoomTitle='" & _Row("RoomTitle") & "'")
                ' Stays whose RoomTitle is not in the room list are skipped.
                If _ResultRow.Length = 0 Then
                    Continue For
                End If
                Dim _RoomSttaus() As DataRow
                ' _RoomSttaus(0) requires the room to be present in the buffered occupancy table,
                ' and Val turns its OccupancyStatusID into the number compared with the enum.
                _RoomSttaus = _RoomOccupencyTable.Select("RoomTitle='" & _ResultRow(0)("RoomTitle").ToString & "'")
                Dim _RoomStatus As OccupancyStatus
                _RoomStatus = Val(_RoomSttaus(0)("OccupancyStatusID"))
                If _RoomStatus = OccupancyStatus.EXPECTED_CHECK_IN Or _RoomStatus = OccupancyStatus.CONTINUED_STAY Or _RoomStatus = OccupancyStatus.TODAYS_CHECK_IN Or _RoomStatus = OccupancyStatus.EXPECTED_DEPARTURE Then
                    _ResultRow(0)("GuestName") = _Row("GuestName").ToString
                    _ResultRow(0)("GuestDetails") = _Row("GuestDetails").ToString
                    _ResultRow(0)("Arrival") = _Row("Arrival")
                    _ResultRow(0)("Departure") = _Row("Departure")
                    _ResultRow(0)("Adults") = _Row("Adults")
                    _ResultRow(0)("Children") = _Row("Children")
                    _ResultRow(0)("Tariff") = _Row("Tariff")
                    ' The grid column is spelled ReferanceName while the stay column is
                    ' ReferenceName; each side keeps the name its own query returns.
                    _ResultRow(0)("ReferanceName") = _Row("ReferenceName")
                    _ResultRow(0)("ExtraGuestTarrif") = _Row("ExtraGuestTarrif")
                    _ResultRow(0)("ServiceTax") = _Row("ServiceTax")
                    _ResultRow(0)("LuxaryTax") = _Row("LuxaryTax")
                    _ResultRow(0)("NetAmount") = _Row("NetAmount")
                End If
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetRoomServicesDetail"
    ''' <summary>
    ''' Get Room Services Detail
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRoomServicesDetail(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Lists service charges in the date range for the property and, from two rows upward,
        ' appends a Total row. Amount columns whose total is 0 are dropped, and ReferenceMAutoID
        ' is always removed before returning.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _Row As DataRow
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.ROOM_SERVICES_DETAILS)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ResultTable = DB.ExecuteQuery(_Query)
            ShowWait(objWaiting, False, "Please Wait ...")
            ' Each amount is first summed into the Total row, and its column is dropped straight
            ' after when the sum is 0. Removing a column also removes it from the pending row, so
            ' the zero just written disappears with it. Summing before removing lets each test see
            ' its own total.
            If _ResultTable.Rows.Count > 1 Then
                _Row = _ResultTable.NewRow
                _Row("Services") = "Total"
                _Row("Applicable Charges") = Val(_ResultTable.Compute("SUM([Applicable Charges])", "").ToString)
                If _Row("Applicable Charges") = 0 Then _ResultTable.Columns.Remove("Applicable Charges")
                _Row("VAT") = Val(_ResultTable.Compute("SUM([VAT])", "").ToString)
                If _Row("VAT") = 0 Then _ResultTable.Columns.Remove("VAT")
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                If _Row("Service Tax") = 0 Then _ResultTable.Columns.Remove("Service Tax")
                _Row("Service Charge") = Val(_ResultTable.Compute("SUM([Service Charge])", "").ToString)
                If _Row("Service Charge") = 0 Then _ResultTable.Columns.Remove("Service Charge")
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                If _Row("Luxary Tax") = 0 Then _ResultTable.Columns.Remove("Luxary Tax")
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                If _Row("Discount") = 0 Then _ResultTable.Columns.Remove("Discount")
                _Row("Net Amount") = Val(_ResultTable.Compute("SUM([Net Amount])", "").ToString)
                If _Row("Net Amount") = 0 Then _ResultTable.Columns.Remove("Net Amount")
                _ResultTable.Rows.Add(_Row)
            End If
            ' ReferenceMAutoID is dropped whether or not a Total row was added, so it must be
            ' present in every result of this query.
            _ResultTable.Columns.Remove("ReferenceMAutoID")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetCheckInReport"
    ''' <summary>
    ''' Get Check In Report
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <param name="CategoryID"></param>
    ''' <param name="OpenResevation"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCheckInReport(ByVal FromDate As String, ByVal ToDate As String, ByVal CategoryID As String, ByVal OpenResevation As Boolean) As DataTable
        ' Lists stays with check-in in the range for the given categories. The Status column is
        ' kept only for open reservations, and from two rows upward a Total row is appended while
        ' zero-total amount columns are dropped.
        Dim _ResultTable As New DataTable
        Dim _Query As String = Nothing
        Dim _Row As DataRow

        Try
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_CHEK_IN_REPORT)
            ' OpenResevation switches the accepted reservation type IDs between 0,1 and 3,4.
            If OpenResevation Then
                _Query = _Query.Replace("varReservationTypeID", "0,1")
            Else
                _Query = _Query.Replace("varReservationTypeID", "3,4")
            End If
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            ' The category fragment is inserted every time, so CategoryID must be a non-empty
            ' comma-separated ID list.
            _Query = _Query.Replace("varRoomCategoryID", " AND tblReservationD.RoomCategoryID IN (" & CategoryID & ")")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ' Status is removed only for the 3,4 view, so the query has to return it in both
            ' cases.
            If OpenResevation = False Then _ResultTable.Columns.Remove("Status")
            ' Like the other listings, each amount is summed into the new row and its column is
            ' dropped at once when that sum is 0. The row is added after all checks.
            If _ResultTable.Rows.Count > 1 Then
                _Row = _ResultTable.NewRow
                _Row("Actual Tariff") = Val(_ResultTable.Compute("SUM([Actual Tariff])", "").ToString)
                If _Row("Actual Tariff") = 0 Then _ResultTable.Columns.Remove("Actual Tariff")
                _Row("Applicable Tariff") = Val(_ResultTable.Compute("SUM([Applicable Tariff])", "").ToString)
                If _Row("Applicable Tariff") = 0 Then _ResultTable.Columns.Remove("Applicable Tariff")
                _Row("Additional Tariff") = Val(_ResultTable.Compute("SUM([Additional Tariff])", "").ToString)
                If _Row("Additional Tariff") = 0 Then _ResultTable.Columns.Remove("Additional Tariff")
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                If _Row("Luxary Tax") = 0 Then _ResultTable.Columns.Remove("Luxary Tax")
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                If _Row("Service Tax") = 0 Then _ResultTable.Columns.Remove("Service Tax")
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                If _Row("Discount") = 0 Then _ResultTable.Columns.Remove("Discount")
                _Row("Net Amount") = Val(_ResultTable.Compute("SUM([Net Amount])", "").ToString)
                If _Row("Net Amount") = 0 Then _ResultTable.Columns.Remove("Net Amount")
                _ResultTable.Rows.Add(_Row)
            End If
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetDepartureReport"
    ''' <summary>
    ''' Get Departure Report
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <param name="CategoryID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDepartureReport(ByVal FromDate As String, ByVal ToDate As String, ByVal CategoryID As String) As DataTable
        ' Departure listing for reservation type IDs 3 and 4 by check-out range and category. It
        ' uses the same total-row and zero-column rules as the check-in report, but without a
        ' Status column.
        Dim _ResultTable As New DataTable
        Dim _Query As String = Nothing
        Dim _Row As DataRow
        Try
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.GET_CHECK_OUT_REPORT)
            _Query = _Query.Replace("varReservationTypeID", "3,4")
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            ' As in the check-in report, CategoryID is always placed inside IN (...), so an empty
            ' value cannot be used to mean all categories.
            _Query = _Query.Replace("varRoomCategoryID", " AND tblReservationD.RoomCategoryID IN (" & CategoryID & ")")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            If _ResultTable.Rows.Count > 1 Then
                _Row = _ResultTable.NewRow
                _Row("Actual Tariff") = Val(_ResultTable.Compute("SUM([Actual Tariff])", "").ToString)
                If _Row("Actual Tariff") = 0 Then _ResultTable.Columns.Remove("Actual Tariff")
                _Row("Applicable Tariff") = Val(_ResultTable.Compute("SUM([Applicable Tariff])", "").ToString)
                If _Row("Applicable Tariff") = 0 Then _ResultTable.Columns.Remove("Applicable Tariff")
                _Row("Additional Tariff") = Val(_ResultTable.Compute("SUM([Additional Tariff])", "").ToString)
                If _Row("Additional Tariff") = 0 Then _ResultTable.Columns.Remove("Additional Tariff")
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                If _Row("Luxary Tax") = 0 Then _ResultTable.Columns.Remove("Luxary Tax")
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                If _Row("Service Tax") = 0 Then _ResultTable.Columns.Remove("Service Tax")
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                If _Row("Discount") = 0 Then _ResultTable.Columns.Remove("Discount")
                _Row("Net Amount") = Val(_ResultTable.Compute("SUM([Net Amount])", "").ToString)
                If _Row("Net Amount") = 0 Then _ResultTable.Columns.Remove("Net Amount")
                _ResultTable.Rows.Add(_Row)
            End If
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetCollectionReport"
    ''' <summary>
    ''' Get Collection Report Of All Room
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCollectionReport(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Builds a per-invoice collection grid. Reservations in the range come first. Their IDs
        ' are then joined into a quoted list for a single payments query, and each reservation row
        ' gets net amounts per pay mode and per voucher tag computed in memory.
        Dim _ResultTable As New DataTable
        'First Get Reservations
        Dim _Query As String = Nothing
        'Second Get Payments
        Dim _PaymentsQuery As String = Nothing
        Dim _Payments As DataTable
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.COLLECTION_REPORT_RESERVATIONS)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _ResultTable = DB.ExecuteQuery(_Query)
            Dim ReferenceRow As DataRow
            ' Builds 'a','b','c' by putting a comma before every ID except the first. An empty
            ' result leaves the string Nothing, and the method returns early so no payments query
            ' with an empty IN () is run.
            For Each ReferenceRow In _ResultTable.Rows
                If _PaymentsQuery <> Nothing Then _PaymentsQuery &= ","
                _PaymentsQuery &= "'" & ReferenceRow("ReservationMAutoID").ToString() & "'"
            Next
            If _PaymentsQuery = Nothing Then
                'Hide Wait Panel
                ShowWait(objWaiting, False, "Please Wait ...")
                Return _ResultTable
            End If
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.COLLECTION_REPORT_PAYMENTS)
            _Query = _Query.Replace("varReservartionMAutoID", _PaymentsQuery)
            _Payments = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ' Each amount is the VoucherValue sum for voucher type IDs 3, 1 and 5 minus the sum
            ' for 4, 2 and 6, limited to one pay mode and this reservation. Example: entries of
            ' 2000 and 500 in the first group and 300 in the second give Cash 2200. With no
            ' matches Compute returns DBNull, which Val reads as 0.
            For Each ReferenceRow In _ResultTable.Select()
                ReferenceRow("Cash") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.Cash & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Cash") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.Cash & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)

                ReferenceRow("Credit Card") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.CreditCard & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Credit Card") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.CreditCard & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)

                ReferenceRow("Bank") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.Bank & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Bank") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.Bank & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)

                ReferenceRow("Transfer") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.Transfer & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Transfer") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.Transfer & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)

                ReferenceRow("BTC") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.BTC & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("BTC") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.BTC & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)

                ReferenceRow("Credit Card Online") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.OnlineCreditCard & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Credit Card Online") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.OnlineCreditCard & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Credit") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND PayModeID=" & PayModes.Credit & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Credit") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND PayModeID=" & PayModes.Credit & " AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ' Full, Part and Advance split the same vouchers by VoucherTagID 1, 2 and 3
                ' instead of by pay mode, so they overlap the pay mode columns and are left out of
                ' Total Amount.
                ReferenceRow("Full") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND VoucherTagID=1 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Full") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND VoucherTagID=1 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Part") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND VoucherTagID=2 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Part") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND VoucherTagID=2 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Advance") = Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (3,1,5) AND VoucherTagID=3 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ReferenceRow("Advance") -= Val(_Payments.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND VoucherTagID=3 AND ReferenceKeyID='" & ReferenceRow("ReservationMAutoID").ToString() & "'").ToString)
                ' Total Amount adds the seven pay mode columns only. For example, Cash 2200 and
                ' Bank 800 with the rest at 0 give 3000.
                ReferenceRow("Total Amount") = Val(ReferenceRow("Cash").ToString) + Val(ReferenceRow("Credit Card").ToString) + Val(ReferenceRow("Bank").ToString) + Val(ReferenceRow("Transfer").ToString) + Val(ReferenceRow("BTC").ToString) + Val(ReferenceRow("Credit Card Online").ToString) + Val(ReferenceRow("Credit").ToString)
            Next
            'Fill Total
            If _ResultTable.Rows.Count > 0 Then
                Dim _TotalRow As DataRow
                _TotalRow = _ResultTable.NewRow
                _TotalRow("Invoice Date") = ""
                _TotalRow("Guest Name") = "Total"
                _TotalRow("Cash") = Val(_ResultTable.Compute("SUM(Cash)", "").ToString)
                _TotalRow("Credit Card") = Val(_ResultTable.Compute("SUM([Credit Card])", "").ToString)
                _TotalRow("Bank") = Val(_ResultTable.Compute("SUM(Bank)", "").ToString)
                _TotalRow("Transfer") = Val(_ResultTable.Compute("SUM(Transfer)", "").ToString)
                _TotalRow("BTC") = Val(_ResultTable.Compute("SUM(BTC)", "").ToString)
                _TotalRow("Credit Card Online") = Val(_ResultTable.Compute("SUM([Credit Card Online])", "").ToString)
                _TotalRow("Credit") = Val(_ResultTable.Compute("SUM(Credit)", "").ToString)
                _TotalRow("Full") = Val(_ResultTable.Compute("SUM(Full)", "").ToString)
                _TotalRow("Part") = Val(_ResultTable.Compute("SUM(Part)", "").ToString)
                _TotalRow("Advance") = Val(_ResultTable.Compute("SUM(Advance)", "").ToString)
                _TotalRow("Total Amount") = Val(_ResultTable.Compute("SUM([Total Amount])", "").ToString)
                If _TotalRow("Cash") = 0 Then _ResultTable.Columns.Remove("Cash")
                If _TotalRow("Credit Card") = 0 Then _ResultTable.Columns.Remove("Credit Card")
                If _TotalRow("Bank") = 0 Then _ResultTable.Columns.Remove("Bank")
                If _TotalRow("Transfer") = 0 Then _ResultTable.Columns.Remove("Transfer")
                If _TotalRow("BTC") = 0 Then _ResultTable.Columns.Remove("BTC")
                If _TotalRow("Credit Card Online") = 0 Then _ResultTable.Columns.Remove("Credit Card Online")
                If _TotalRow("Credit") = 0 Then _ResultTable.Columns.Remove("Credit")
                If _TotalRow("Full") = 0 Then _ResultTable.Columns.Remove("Full")
                If _TotalRow("Part") = 0 Then _ResultTable.Columns.Remove("Part")
                If _TotalRow("Advance") = 0 Then _ResultTable.Columns.Remove("Advance")
                If _TotalRow("Total Amount") = 0 Then _ResultTable.Columns.Remove("Total Amount")
                _ResultTable.Rows.Add(_TotalRow)
            End If
            ' This early return keeps the method from removing ReservationMAutoID from a table
            ' that has no rows.
            If _ResultTable.Rows.Count = 0 Then
                'Hide Wait Panel
                ShowWait(objWaiting, False, "Please Wait ...")
                Return _ResultTable
            End If
            ' The reservation ID is removed only after the payment sums, which use it as the
            ' ReferenceKeyID match.
            _ResultTable.Columns.Remove("ReservationMAutoID")
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetOccupancySummary"
    ''' <summary>
    ''' Get Occupancy Summary Report
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <param name="RoomCategory"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOccupancySummary(ByVal FromDate As String, ByVal ToDate As String, ByVal RoomCategory As String) As DataTable
        ' Occupancy summary per date and room category. Base rows come from OCCUPANCY_SUMMARY.
        ' Room counts come from a second list of checked-out stays, and the vacancy, occupancy
        ' percentage, revenue, variation, ARPP and ARR figures are derived per row. Zero-total
        ' columns are dropped when the Total row is built.
        Dim _ResultTable As New DataTable
        Dim _Query As String = Nothing
        Try
            Dim _Row As DataRow
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.OCCUPANCY_SUMMARY)
            _Query = _Query.Replace("varReservationTypeID", "3,4")
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varRoomCategoryID", "AND tblReservationD.RoomCategoryID In (" & RoomCategory & ")")
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")

            'Get Occupancy Summary Details For Son CheckIn/CheckOut Query
            _ResultTable = DB.ExecuteQuery(_Query)
            ' Lists checked-out stays of types 3 and 4 arriving in the range. All three dates are
            ' converted with style 106, day month-abbreviation year, to text of the same form as
            ' the summary's Date column, because the Select filters below compare them as strings.
            _Query = "SELECT CONVERT(VARCHAR,ArrivalDateTime,106) AS ArrivalDateTime,RoomCategoryID,RoomTitle,CONVERT(VARCHAR,CheckInDateTime,106) AS CheckInDateTime,CONVERT(VARCHAR,CheckOutDateTime,106) AS CheckOutDateTime " & _
                    "FROM dbo.tblReservationD INNER JOIN dbo.tblReservationM ON tblReservationD.ReservationMAutoID=tblReservationM.ReservationMAutoID " & _
                    "WHERE ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' AND IsCheckedOut=1 AND tblReservationD.IsDeleted=0 " & _
                    "AND tblReservationD.ReservationTypeID IN (3,4) AND RoomTitle<>'-' varRoomCategoryID " & _
                    "ORDER BY RoomTitle,ArrivalDateTime"
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varRoomCategoryID", "AND tblReservationD.RoomCategoryID In (" & RoomCategory & ")")
            Dim _ResultTableOccupancyDetail As DataTable
            _ResultTableOccupancyDetail = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            Dim _Arows() As DataRow
            ' Rows with an empty Date are skipped and keep their query values. Occupied counts
            ' stays of the category arriving that day. New Check IN counts those that also check
            ' in that day. Continued Room counts those arriving that day that checked in on
            ' another day and leave on or after it.
            For Each _Row In _ResultTable.Rows
                If _Row("Date").ToString = Nothing Then Continue For
                'Get Occupied Room
                _Arows = _ResultTableOccupancyDetail.Select("RoomCategoryID=" & _Row("RoomCategoryID") & " AND ArrivalDateTime='" & _Row("Date") & "'", "")
                _Row("Occupied Room") = _Arows.Length
                'get New Check IN
                _Arows = _ResultTableOccupancyDetail.Select("RoomCategoryID=" & _Row("RoomCategoryID") & " AND CheckInDateTime='" & _Row("Date") & "' AND ArrivalDateTime= '" & _Row("Date") & "'", "")
                _Row("New Check IN") = _Arows.Length
                'Get Continued Room
                _Arows = _ResultTableOccupancyDetail.Select("RoomCategoryID=" & _Row("RoomCategoryID") & " AND CheckInDateTime <> '" & _Row("Date") & "' AND CheckOutDateTime >='" & _Row("Date") & "'AND  ArrivalDateTime= '" & _Row("Date") & "' ", "")
                _Row("Continued Room") = _Arows.Length
                'Get Vacant Room
                _Row("Vacant Room") = Val(_Row("Total Room") - _Row("Occupied Room"))
                'Get Occupancy %
                _Row("Occupancy%") = LiveLine20Functions.FormatText(((_Row("Occupied Room") / _Row("Total Room")) * 100), FormatType.Percentage, 2)
                'Get Revenue
                _Row("Revenue") = Val(_Row("Effective")) + Val(_Row("Extra Charges"))
                'Get Variation
                _Row("Variation") = Val(_Row("Budgeted") - _Row("Revenue"))
                ' For 10 total rooms with 4 occupied, Vacant is 6 and Occupancy% is 40. With
                ' Effective 8000 and Extra Charges 400, Revenue is 8400 and ARR is 2100. ARPP
                ' divides Revenue by Guest Count, and Variation is Budgeted minus Revenue.
                _Row("ARPP") = Val(_Row("Revenue") / _Row("Guest Count"))
                ' With no occupied room, ARR is set to the whole Revenue instead of dividing by
                ' zero.
                If _Row("Occupied Room") = 0 Then
                    _Row("ARR") = Val(_Row("Revenue"))
                Else
                    _Row("ARR") = Val(_Row("Revenue") / _Row("Occupied Room"))
                End If
            Next
            ' RoomCategoryID is dropped only after the loop, which uses it in every filter.
            _ResultTable.Columns.Remove("RoomCategoryID")
            ' From two rows upward a Total row sums each money column, including ARPP and ARR,
            ' which are therefore sums of the per-row ratios. Any column whose total is 0 is
            ' removed.
            If _ResultTable.Rows.Count > 1 Then
                _Row = _ResultTable.NewRow
                _Row("Budgeted") = Val(_ResultTable.Compute("SUM([Budgeted])", "").ToString)
                If _Row("Budgeted") = 0 Then _ResultTable.Columns.Remove("Budgeted")
                _Row("Effective") = Val(_ResultTable.Compute("SUM([Effective])", "").ToString)
                If _Row("Effective") = 0 Then _ResultTable.Columns.Remove("Effective")
                _Row("Extra Charges") = Val(_ResultTable.Compute("SUM([Extra Charges])", "").ToString)
                If _Row("Extra Charges") = 0 Then _ResultTable.Columns.Remove("Extra Charges")
                _Row("Revenue") = Val(_ResultTable.Compute("SUM([Revenue])", "").ToString)
                If _Row("Revenue") = 0 Then _ResultTable.Columns.Remove("Revenue")
                _Row("Variation") = Val(_ResultTable.Compute("SUM([Variation])", "").ToString)
                If _Row("Variation") = 0 Then _ResultTable.Columns.Remove("Variation")
                _Row("ARPP") = Val(_ResultTable.Compute("SUM([ARPP])", "").ToString)
                If _Row("ARPP") = 0 Then _ResultTable.Columns.Remove("ARPP")
                _Row("ARR") = Val(_ResultTable.Compute("SUM([ARR])", "").ToString)
                If _Row("ARR") = 0 Then _ResultTable.Columns.Remove("ARR")
                _ResultTable.Rows.Add(_Row)
            End If
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetSaleSummary"
    ''' <summary>
    ''' Get Sale Summary Of Room
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSaleSummary(ByVal FromDate As String, ByVal ToDate As String, ByVal CategoryID As String) As DataTable
        ' Sale summary for the property and categories over the range. An empty result returns at
        ' once, and from two rows upward a Total row is labelled in Billing Mode with zero-total
        ' columns dropped.
        Dim _ResultTable As New DataTable
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            Dim _Query As String

            _Query = LoadQuery.GetQuery(QUERY.SALE_SUMMARY)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _Query = _Query.Replace("varRoomCategoryID", " AND tblReservationD.RoomCategoryID IN (" & CategoryID & ")")
            _ResultTable = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ' This return sits inside the Try and after the panel is hidden, so the empty case
            ' leaves no panel showing.
            If _ResultTable.Rows.Count = 0 Then Return _ResultTable
            'Fill Total
            If _ResultTable.Rows.Count > 1 Then
                Dim _Row As DataRow
                _Row = _ResultTable.NewRow
                _Row("Invoice Date") = ""
                _Row("Billing Mode") = "Total"
                _Row("Tariff") = Val(_ResultTable.Compute("SUM([Tariff])", "").ToString)
                _Row("Extra Tarrif") = Val(_ResultTable.Compute("SUM([Extra Tarrif])", "").ToString)
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                _Row("Service Charge") = Val(_ResultTable.Compute("SUM([Service Charge])", "").ToString)
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                _Row("Effective Tariff") = Val(_ResultTable.Compute("SUM([Effective Tariff])", "").ToString)
                _Row("Total Amount") = Val(_ResultTable.Compute("SUM([Total Amount])", "").ToString)
                _Row("Refund") = Val(_ResultTable.Compute("SUM([Refund])", "").ToString)
                _Row("Gross Amount") = Val(_ResultTable.Compute("SUM([Gross Amount])", "").ToString)

                ' The removals run after all ten sums have been written, so every total is read
                ' before any column disappears.
                If _Row("Tariff") = 0 Then _ResultTable.Columns.Remove("Tariff")
                If _Row("Extra Tarrif") = 0 Then _ResultTable.Columns.Remove("Extra Tarrif")
                If _Row("Service Tax") = 0 Then _ResultTable.Columns.Remove("Service Tax")
                If _Row("Luxary Tax") = 0 Then _ResultTable.Columns.Remove("Luxary Tax")
                If _Row("Service Charge") = 0 Then _ResultTable.Columns.Remove("Service Charge")
                If _Row("Discount") = 0 Then _ResultTable.Columns.Remove("Discount")
                If _Row("Effective Tariff") = 0 Then _ResultTable.Columns.Remove("Effective Tariff")
                If _Row("Total Amount") = 0 Then _ResultTable.Columns.Remove("Total Amount")
                If _Row("Refund") = 0 Then _ResultTable.Columns.Remove("Refund")
                If _Row("Gross Amount") = 0 Then _ResultTable.Columns.Remove("Gross Amount")
                _ResultTable.Rows.Add(_Row)
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetAgingReport"
    ''' <summary>
    ''' Get Aging Report
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAgingReport(ByVal FromDate As String, ByVal ToDate As String)
        ' Aging list for reservation type IDs 4 and 3. Base rows come from AGING_REPORT. Stay
        ' dates and net amount from tblReservationD, and billed amount from SL_BillingDetails, are
        ' each fetched in one IN query for all listed reservations and matched back by ID. No
        ' return type is declared, so the table comes back as Object.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _GetTotalQuery As String
        Dim _GetBillingQuery As String
        Try
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.AGING_REPORT)
            _Query = _Query.Replace("varReservationTypeID", "4,3")
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable = DB.ExecuteQuery(_Query)
            If _ResultTable.Rows.Count = 0 Then
                'Hide Wait Panel
                ShowWait(objWaiting, False, "Please Wait ...")
                Return _ResultTable
            End If
            Dim _RerenceRows As DataRow
            Dim _TotalRows() As DataRow
            Dim _RefString As String = Nothing
            ' Every ID is prefixed with a comma, giving ",'a','b'", and the leading comma is
            ' stripped next, giving 'a','b' for both IN lists.
            For Each _RerenceRows In _ResultTable.Rows
                _RefString &= ",'" & _RerenceRows("ReservationMAutoID").ToString() & "'"
            Next
            If _RefString.StartsWith(",") Then _RefString = _RefString.Remove(0, 1)
            _GetTotalQuery = "SELECT  ReservationMAutoID," _
                           & "CONVERT(VARCHAR,MIN(tblReservationD.CheckInDateTime),106) AS [Check In Date]," _
                           & "CONVERT(VARCHAR,MAX(tblReservationD.CheckOutDateTime),106) AS  [Check Out Date]," _
                           & "SUM(tblReservationD.NetAmount) AS [Net Amount] " _
                           & "FROM dbo.tblReservationD " _
                           & "WHERE tblReservationD.ReservationTypeID IN (4,3) " _
                           & "AND tblReservationD.ReservationMAutoID IN(varReservationMAutoID) " _
                           & "AND tblReservationD.IsDeleted=0 " _
                           & " GROUP BY ReservationMAutoID"
            _GetTotalQuery = _GetTotalQuery.Replace("varReservationMAutoID", _RefString)
            Dim _TotalTable As DataTable
            _TotalTable = DB.ExecuteQuery(_GetTotalQuery)
            ' Rows without a matching total keep the values AGING_REPORT gave them. Matched rows
            ' take the earliest check-in, latest check-out and summed NetAmount of their
            ' non-deleted detail lines.
            For Each _Row As DataRow In _ResultTable.Rows
                _TotalRows = _TotalTable.Select("ReservationMAutoID='" & _Row("ReservationMAutoID").ToString() & "'")
                If _TotalRows.Length = 0 Then
                    Continue For
                Else
                    _Row("Check In Date") = _TotalRows(0)("Check In Date").ToString
                    _Row("Check Out Date") = _TotalRows(0)("Check Out Date").ToString
                    _Row("Net Amount") = Val(_TotalRows(0)("Net Amount").ToString)
                End If
            Next

            _GetBillingQuery = "SELECT ReferenceMAutoID,SUM(TransactionAmount) AS TransactionAmount " _
                             & "FROM SL_BillingDetails " _
                             & "WHERE IsDeleted=0 " _
                             & "AND ReferenceMAutoID IN (varReferenceMAutoID) " _
                             & "GROUP BY ReferenceMAutoID"
            _GetBillingQuery = _GetBillingQuery.Replace("varReferenceMAutoID", _RefString)
            Dim _BillingTable As DataTable
            _BillingTable = DB.ExecuteQuery(_GetBillingQuery)
            For Each _Row As DataRow In _ResultTable.Rows
                Dim _RowAging() As DataRow
                _RowAging = _BillingTable.Select("ReferenceMAutoID='" & _Row("ReservationMAutoID").ToString() & "'", "")
                ' Billing Amount is written only when exactly one grouped billing row exists for
                ' the reservation; otherwise the query value stays.
                If _RowAging.Length = 1 Then
                    _Row("Billing Amount") = Val(_RowAging(0)("TransactionAmount").ToString)
                End If
            Next
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")

            ' The key column is removed only after both matching passes have used it.
            _ResultTable.Columns.Remove("ReservationMAutoID")
            If _ResultTable.Rows.Count > 1 Then
                Dim TotalRow As DataRow
                TotalRow = _ResultTable.NewRow
                ' The Billing column carries the Total label, and Net Amount, Balance Amount and
                ' Billing Amount are summed, each removed when its total is 0.
                TotalRow("Billing") = "Total"
                TotalRow("Net Amount") = Val(_ResultTable.Compute("SUM([Net Amount])", ""))
                If TotalRow("Net Amount") = 0 Then _ResultTable.Columns.Remove("Net Amount")
                TotalRow("Balance Amount") = Val(_ResultTable.Compute("SUM([Balance Amount])", "").ToString)
                If TotalRow("Balance Amount") = 0 Then _ResultTable.Columns.Remove("Balance Amount")
                TotalRow("Billing Amount") = Val(_ResultTable.Compute("SUM([Billing Amount])", "").ToString)
                If TotalRow("Billing Amount") = 0 Then _ResultTable.Columns.Remove("Billing Amount")
                _ResultTable.Rows.Add(TotalRow)
            End If
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "Print Reservation Invoice"
    Function GetGuestRegistrationCardReport(ByVal sReservationDAutoID As String) As String
        ' Returns registration card markup for one reservation detail, or Nothing when the record
        ' is missing or any step fails.
        Dim _Report As String = Nothing
        Try
            Dim _Query As String
            _Query = LoadQuery.GetQuery(QUERY.GET_GUEST_REGISTRATION_RECORD_PRINT)
            _Query = _Query.Replace("varReservationDAutoID", sReservationDAutoID)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            Dim _Result As DataTable
            _Result = DB.ExecuteQuery(_Query)
            If _Result.Rows.Count = 0 Then
                'Hide Wait Panel
                ShowWait(objWaiting, False, "Please Wait ...")
                Return _Report
            End If
            ' SUM wrapped in ISNULL always yields one row, even with no matching vouchers, so
            ' Rows(0) below exists. Only VoucherTypeID 1 of the parent reservation counts as
            ' advance.
            _Query = "SELECT ISNULL(SUM(VoucherValue),0) AS AdvanceValue FROM ST_AccountsD WHERE ReferenceKeyID='" & _Result.Rows(0)("ReservationMAutoID").ToString() & "' AND IsDeleted=0 AND VoucherTypeID IN (1)"
            Dim _AdvanceResult As DataTable
            _AdvanceResult = DB.ExecuteQuery(_Query)
            'Add Table 
            Dim _DataSet As DataSet
            _DataSet = New DataSet
            _DataSet.Tables.Add(_Result)
            MyReport.Generate(Report.GUEST_REGISTRATION, _DataSet.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            ' Only the registration record is passed as data; every other value enters the markup
            ' through token replacement.
            _Report = MyReport.Generate(Report.GUEST_REGISTRATION, _DataSet.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            _Report = _Report.Replace("varOutletName", objProperty.PropertyTitle.ToString)
            _Report = _Report.Replace("varOutletAddress", objProperty.PropertyAddress.ToString)
            _Report = _Report.Replace("varReservationNo", _Result.Rows(0)("ReservationNumber").ToString)
            _Report = _Report.Replace("varDateTime", LiveLine20Functions.FormatText(_Result.Rows(0)("ReservationDateTime"), FormatType.Date, 0))
            _Report = _Report.Replace("varGuestName", _Result.Rows(0)("GuestName").ToString)
            _Report = _Report.Replace("varGuestAddress", _Result.Rows(0)("GuestAddress").ToString)
            ' The token is matched together with its trailing space, which is replaced along with
            ' it.
            _Report = _Report.Replace("varCity ", _Result.Rows(0)("City").ToString)
            _Report = _Report.Replace("varZipcode", _Result.Rows(0)("ZipCode").ToString)
            _Report = _Report.Replace("varMobileNumber", _Result.Rows(0)("MobileNumber").ToString)
            ' varArrivedFrom receives the ArrivalDateTime text as stored, and the departure token
            ' below likewise receives ExpectedDeparture unformatted.
            _Report = _Report.Replace("varArrivedFrom", _Result.Rows(0)("ArrivalDateTime").ToString)
            _Report = _Report.Replace("varDepartureDateTime", _Result.Rows(0)("ExpectedDeparture").ToString)
            _Report = _Report.Replace("varRoomCategory", _Result.Rows(0)("RoomCategory").ToString)
            _Report = _Report.Replace("varRoomTitle", _Result.Rows(0)("RoomTitle").ToString)
            _Report = _Report.Replace("varTarriff", LiveLine20Functions.FormatText(Val(_Result.Rows(0)("ApplicableTariff").ToString), FormatType.CurrencyDontShowSymbol, 0))
            _Report = _Report.Replace("varAdvance", LiveLine20Functions.FormatText(Val(_AdvanceResult.Rows(0)("AdvanceValue").ToString), FormatType.CurrencyDontShowSymbol, 2))
            'Extra Tariff
            If Val(_Result.Rows(0)("ExtraGuestTarrif").ToString) = 0 Then
                ' With no extra guest tariff the token is removed together with its leading "+ ",
                ' so markup reading "varTarriff + varExtra" keeps only the tariff.
                _Report = _Report.Replace("+ varExtra", "")
            Else
                _Report = _Report.Replace("varExtra", LiveLine20Functions.FormatText(Val(_Result.Rows(0)("ExtraGuestTarrif").ToString), FormatType.CurrencyDontShowSymbol, 0))
            End If
            'Replace Discount Amount
            If Val(_Result.Rows(0)("DiscountAmount").ToString) = 0 Then
                ' In the same way, a zero discount removes the token with its "- " prefix. A
                ' non-zero discount replaces only the token, keeping the minus sign from the
                ' markup.
                _Report = _Report.Replace("- varDiscountAmount", "")
            Else
                _Report = _Report.Replace("varDiscountAmount", LiveLine20Functions.FormatText(Val(_Result.Rows(0)("DiscountAmount").ToString), FormatType.CurrencyDontShowSymbol, 0))
            End If
            
            ' Taxes are formatted with 1 decimal and suffixed " [Taxes]", unlike the tariff and
            ' extra amounts, which use 0 decimals.
            _Report = _Report.Replace("varTaxes", LiveLine20Functions.FormatText(Val(_Result.Rows(0)("Taxes").ToString), FormatType.CurrencyDontShowSymbol, 1) & " [Taxes]")
            ' The footer token is always emptied on this card.
            _Report = _Report.Replace("varFooter", "")
            'Get path of Logo
            Dim _LogoPath As String = Nothing
            _LogoPath = _MyPath & "logo.jpg"
            _Report = _Report.Replace("varLogo", _LogoPath)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _Report
    End Function
#End Region

#Region "GetGuestRegistrationCardReportGrouped"
    Function GetGuestRegistrationCardReportGrouped(ByVal ReservationMAutoID As String, ByVal ReservationNumber As String)
        ' Builds a grouped registration card for a whole reservation. It has a header row with the
        ' earliest check-in and latest check-out across detail lines, per-room billing lines with
        ' a composed tariff text, and payment rows labelled by voucher tag and pay mode. No return
        ' type is declared, so the String comes back as Object.
        Dim _Report As String = Nothing
        Try
            Dim _Query As String
            Dim _BillingDetails As DataTable
            Dim _Header As DataTable
            _Query = "SELECT InvoiceNumber,ReservationDateTime,InvoiceDateTime,tblReservationM.GuestName,tblReservationM.GuestAddress,tblReservationM.City,tblReservationM.ZipCode,MIN(CheckInDateTime) AS Arrival,MAX(CheckOutDateTime) AS Departure," _
                    & "BillingInstructionID,ISNULL(ContactTitle,'-') AS [Reference Name],MobileNumber " _
                    & "FROM tblReservationM " _
                    & "INNER JOIN tblReservationD ON tblReservationD.ReservationMAutoID=tblReservationM.ReservationMAutoID " _
                    & "AND tblReservationM.IsDeleted=0 AND tblReservationD.IsDeleted=0 " _
                    & "LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID " _
                    & " AND ST_ContactManager.IsDeleted=0 AND tblReservationM.IsDeleted=0 " _
                    & " WHERE tblReservationM.ReservationMAutoID='varReservationMAutoID' AND tblReservationD.ReservationTypeID IN (1,4,3 ) " _
                    & "GROUP BY InvoiceNumber,InvoiceDateTime,tblReservationM.GuestName,tblReservationM.GuestAddress,tblReservationM.City,tblReservationM.ZipCode,BillingInstructionID,ContactTitle,ReservationDateTime,MobileNumber"
            _Query = _Query.Replace("varReservationMAutoID", ReservationMAutoID)
            _Header = DB.ExecuteQuery(_Query)
            ' Returns before any panel is shown, so nothing needs hiding on this path.
            If _Header.Rows.Count = 0 Then Return Nothing
            '--------------------BillingDetails--------------------------------------
            _Query = LoadQuery.GetQuery(QUERY.BILLING_DETAILS_PRINT_GROUPED_NEW)
            _Query = _Query.Replace("varReservationMAutoID", " tblReservationD.ReservationMAutoID= '" & ReservationMAutoID & "'")
            ' Lines of reservation type IDs 8, 7, 5, 6 and 10 are excluded, as on the invoice.
            _Query = _Query.Replace("varReservationTypeID", " AND tblReservationD.ReservationTypeID NOT IN (8,7,5,6,10)")
            _BillingDetails = DB.ExecuteQuery(_Query)
            ' Each line's ExpectedDeparture is moved one day later and stored back as text. Tariff
            ' is then rewritten as a readable sum that leaves out zero parts. Example:
            ' ApplicableTariff 1000, ExtraGuestTarrif 0, DiscountAmount 50 and Taxes 120 give
            ' "1000 - 50 + 120 [Taxes]".
            For Each _DataRow As DataRow In _BillingDetails.Rows
                'Add One day in ExpectedDeparture
                _DataRow("ExpectedDeparture") = CDate(_DataRow("ExpectedDeparture")).AddDays(1).ToString
                If _DataRow("ExtraGuestTarrif") = 0 And _DataRow("DiscountAmount") = 0 Then
                    _DataRow("Tariff") = _DataRow("ApplicableTariff") & " + " & _DataRow("Taxes") & " [Taxes]"
                ElseIf _DataRow("ExtraGuestTarrif") = 0 Then
                    _DataRow("Tariff") = _DataRow("ApplicableTariff") & " - " & _DataRow("DiscountAmount") & " + " & _DataRow("Taxes") & " [Taxes]"
                ElseIf _DataRow("DiscountAmount") = 0 Then
                    _DataRow("Tariff") = _DataRow("ApplicableTariff") & " + " & _DataRow("ExtraGuestTarrif") & " + " & _DataRow("Taxes") & " [Taxes]"
                Else
                    _DataRow("Tariff") = _DataRow("ApplicableTariff") & " + " & _DataRow("ExtraGuestTarrif") & " - " & _DataRow("DiscountAmount") & " + " & _DataRow("Taxes") & " [Taxes]"
                End If
            Next
            '--------
            _Query = LoadQuery.GetQuery(QUERY.PAYMENT_DETAILS_PRINT_ROOMWISE)
            _Query = _Query.Replace("varReferenceAutoID", " ReferenceAutoID= '" & ReservationMAutoID & "'")
            Dim _ResultAccounts As DataTable
            _ResultAccounts = DB.ExecuteQuery(_Query)
            ' The accounts year here comes from ApplicationEssential.MyTodaysDate, whereas
            ' PrintInvoice derives it from the reservation date.
            Dim AcLib As New AccountsLib(ReservationMAutoID, LiveLine20Functions.GetYearID(ApplicationEssential.MyTodaysDate))
            _ResultAccounts.Columns.Add("Details")
            ' Payment is the VoucherTags display name looked up by VoucherTypeID, and Account is
            ' the PayModes display name. Details joins them as "Payment , Account". Both Rows(0)
            ' reads need a match, or the catch is reached.
            For Each _DataRow As DataRow In _ResultAccounts.Rows
                Dim Rows() As DataRow
                Rows = AcLib.VoucherTags.Select("ValueColumn=" & _DataRow("VoucherTypeID").ToString & "")
                _DataRow("Payment") = Rows(0)("DisplayColumn").ToString
                Rows = AcLib.PayModes.Select("ValueColumn=" & _DataRow("PayModeID").ToString & "")
                _DataRow("Account") = Rows(0)("DisplayColumn").ToString
                _DataRow("Details") = _DataRow("Payment").ToString & " , " & _DataRow("Account").ToString
            Next
            '------------------------------------------------------------------
            Dim _Dataset As New DataSet
            _Dataset.Tables.Add(_BillingDetails)
            _Dataset.Tables.Add(_ResultAccounts)
            _Report = MyReport.Generate(Report.GUEST_REGISTRATION_GROUPED, _Dataset.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            'Strng info Replace
            _Report = _Report.Replace("varOutletName", objProperty.PropertyTitle.ToString)
            _Report = _Report.Replace("varOutletAddress", objProperty.PropertyAddress.ToString)
            _Report = _Report.Replace("varCheckInDate", LiveLine20Functions.FormatText(_Header.Rows(0)("Arrival"), FormatType.DateTime, 0))
            _Report = _Report.Replace("varCheckoutDate", LiveLine20Functions.FormatText(_Header.Rows(0)("Departure"), FormatType.DateTime, 0))
            ' The reservation number comes from the parameter, since the header query does not
            ' return it.
            _Report = _Report.Replace("varReservationNo", ReservationNumber)
            _Report = _Report.Replace("varDateTime", LiveLine20Functions.FormatText(_Header.Rows(0)("ReservationDateTime"), FormatType.Date, 0))
            _Report = _Report.Replace("varGuestName", _Header.Rows(0)("GuestName").ToString)
            _Report = _Report.Replace("varGuestAddress", _Header.Rows(0)("GuestAddress").ToString)
            _Report = _Report.Replace("varCity ", _Header.Rows(0)("City").ToString)
            _Report = _Report.Replace("varZipcode", _Header.Rows(0)("ZipCode").ToString)
            _Report = _Report.Replace("varMobileNumber", _Header.Rows(0)("MobileNumber").ToString)
            ' With no payment rows both totals are blanked instead of printing 0.
            If _ResultAccounts.Rows.Count = 0 Then
                _Report = _Report.Replace("varTotalDebit", "")
                _Report = _Report.Replace("varTotalCredit", "")
            Else
                _Report = _Report.Replace("varTotalDebit", LiveLine20Functions.FormatText(Val(_ResultAccounts.Compute("SUM(Debit)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
                _Report = _Report.Replace("varTotalCredit", LiveLine20Functions.FormatText(Val(_ResultAccounts.Compute("SUM(Credit)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            End If
            If _BillingDetails.Rows.Count = 0 Then
                _Report = _Report.Replace("varTotalTarrif", "")
            Else
                _Report = _Report.Replace("varTotalTarrif", LiveLine20Functions.FormatText(Val(_BillingDetails.Compute("SUM(NetAmount)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            End If
            'Get path of Logo
            Dim _LogoPath As String = Nothing
            _LogoPath = _MyPath & "logo.jpg"
            _Report = _Report.Replace("varLogo", _LogoPath)
            'Clear Dataset
            _Dataset.Clear()
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _Report
    End Function
#End Region
    
#Region "Checkin Slip"
    Function GetCheckInSlip(ByVal ReservationMAutoID As String)
        ' Returns check-in slip markup, or Nothing when the reservation header or its billing
        ' lines of types 3 and 4 are missing. No return type is declared, so callers receive
        ' Object.
        Dim _Report As String = Nothing
        Dim _String As String = Nothing
        ' _String holds the ID wrapped in single quotes; that is the form passed to
        ' GetAccountDetails for the account totals at the end.
        _String &= "'" & ReservationMAutoID & "'"
        Try
            Dim _Query As String
            _Query = LoadQuery.GetQuery(QUERY.GET_CHECKIN_SLIP)
            ' The billing instruction separator is inserted into the query text, so the
            ' BillingInstruction column comes back already formatted for the varBillingInstruction
            ' token.
            _Query = _Query.Replace("varBillingInstructionIDPromptSeparator", PromptSeparator.BILLING_INSTRUCTION)
            _Query = _Query.Replace("varReservationMAutoID", ReservationMAutoID)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            Dim _FirstBooking As DataTable
            _FirstBooking = DB.ExecuteQuery(_Query)
            If _FirstBooking.Rows.Count = 0 Then
                Return Nothing
            End If
            _Query = LoadQuery.GetQuery(QUERY.GET_CHECKIN_SLIP_BILLING_DETAILS)
            _Query = _Query.Replace("varReservationMAutoID", ReservationMAutoID)
            _Query = _Query.Replace("varReservationTypeID", "3,4")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            Dim _BillingDetails As DataTable
            _BillingDetails = DB.ExecuteQuery(_Query)
            If _BillingDetails.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim _DataSet As DataSet
            _DataSet = New DataSet
            _DataSet.Tables.Add(_BillingDetails)
            ' A new Report30 on the shared DB connection generates this slip, instead of the
            ' MyReport instance the other print methods use.
            Dim _Reports As Report30 = New Report30(DB.SqlConnection, ApplicationInfo.ApplicationAutoID)
            _Report = _Reports.Generate(Report.CHECKIN_SLIP, _DataSet.Tables, CurrentUser.OrganizationID, CurrentUser.LocationID)
            _Report = _Report.Replace("varOutletName", objProperty.PropertyTitle.ToString)
            _Report = _Report.Replace("varOutletAddress", objProperty.PropertyAddress.ToString)
            _Report = _Report.Replace("varVATNumber", objProperty.VATNumber.ToString)
            _Report = _Report.Replace("varLTNumber", objProperty.LTNumber.ToString)
            _Report = _Report.Replace("varReservationNumber", _FirstBooking.Rows(0)("ReservationNumber").ToString)
            _Report = _Report.Replace("varGuestName", _FirstBooking.Rows(0)("GuestName").ToString)
            _Report = _Report.Replace("varGuestAddress", _FirstBooking.Rows(0)("GuestAddress").ToString)
            _Report = _Report.Replace("varCity", _FirstBooking.Rows(0)("City").ToString)
            _Report = _Report.Replace("varZipCode", _FirstBooking.Rows(0)("ZipCode").ToString)
            _Report = _Report.Replace("varDateTime", _FirstBooking.Rows(0)("ReservationDateTime").ToString)
            _Report = _Report.Replace("varBillingInstruction", _FirstBooking.Rows(0)("BillingInstruction").ToString)
            _Report = _Report.Replace("varDiscountText", _FirstBooking.Rows(0)("DefaultDiscount").ToString)
            _Report = _Report.Replace("varBillTo", _FirstBooking.Rows(0)("Reference").ToString)
            _Report = _Report.Replace("varNarration", _FirstBooking.Rows(0)("Narration").ToString)
            ' The tariff, taxes and discount tokens take sums over all billing lines, formatted
            ' with 0 decimals.
            _Report = _Report.Replace("varTarrif", LiveLine20Functions.FormatText(Val(_BillingDetails.Compute("SUM(Tarrif)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            _Report = _Report.Replace("varTaxes", LiveLine20Functions.FormatText(Val(_BillingDetails.Compute("SUM(Taxes)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            _Report = _Report.Replace("varDiscAmt", LiveLine20Functions.FormatText(Val(_BillingDetails.Compute("SUM(DiscountAmount)", "").ToString()), FormatType.CurrencyDontShowSymbol, 0))
            'Account totals
            Dim MyAccTable As DataTable = GetAccountDetails(_String)
            ' GetAccountDetails must return at least one row. NetAmount, ReciveAmount and
            ' BalanceAmount from its row 0 are inserted as plain Val numbers, without currency
            ' formatting.
            _Report = _Report.Replace("varNetPay", Val(MyAccTable.Rows(0)("NetAmount")))
            _Report = _Report.Replace("varReceived", Val(MyAccTable.Rows(0)("ReciveAmount")))
            _Report = _Report.Replace("varBalance", Val(MyAccTable.Rows(0)("BalanceAmount")))
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return _Report
    End Function
#End Region

#Region "GetRoomServiceSummary"
    ''' <summary>
    ''' Get Room Service Summary
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRoomServiceSummary(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Service summary over the date range for the property. From two rows upward a Total row
        ' is appended and columns whose total is 0 are dropped; the panel is hidden only after
        ' that work.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _Row As DataRow
        Try
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.ROOM_SERVICES_SUMMARY)
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable = DB.ExecuteQuery(_Query)
            ' Each amount is summed before its zero check. Dropping a column also takes the
            ' just-written value out of the pending row, and the remaining columns are unaffected.
            If _ResultTable.Rows.Count > 1 Then
                _Row = _ResultTable.NewRow
                _Row("Services") = "Total"
                _Row("Applicable Charges") = Val(_ResultTable.Compute("SUM([Applicable Charges])", "").ToString)
                If _Row("Applicable Charges") = 0 Then _ResultTable.Columns.Remove("Applicable Charges")
                _Row("VAT") = Val(_ResultTable.Compute("SUM([VAT])", "").ToString)
                If _Row("VAT") = 0 Then _ResultTable.Columns.Remove("VAT")
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                If _Row("Service Tax") = 0 Then _ResultTable.Columns.Remove("Service Tax")
                _Row("Service Charge") = Val(_ResultTable.Compute("SUM([Service Charge])", "").ToString)
                If _Row("Service Charge") = 0 Then _ResultTable.Columns.Remove("Service Charge")
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                If _Row("Luxary Tax") = 0 Then _ResultTable.Columns.Remove("Luxary Tax")
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                If _Row("Discount") = 0 Then _ResultTable.Columns.Remove("Discount")
                _Row("Net Amount") = Val(_ResultTable.Compute("SUM([Net Amount])", "").ToString)
                If _Row("Net Amount") = 0 Then _ResultTable.Columns.Remove("Net Amount")
                _ResultTable.Rows.Add(_Row)
            End If
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetReservationChart"
    ''' <summary>
    ''' Get Reservation Chart
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetReservationChart(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        ' Builds a date-by-category availability grid: one row per day from FromDate to ToDate
        ' inclusive and one column per room category. Each cell holds the remaining rooms followed
        ' by the checked-in and reserved counts in brackets.
        Dim _ResultTable As New DataTable
        Dim _Rooms() As DataRow
        Dim _ReservationTable As DataTable
        Dim _Query As String
        Dim _CurrentCheckFromDate As Date
        Dim _CurrentCheckToDate As Date
        Try
            _ResultTable.Columns.Add("Reservation Date")
            _CurrentCheckFromDate = FromDate
            _CurrentCheckToDate = ToDate
            ' Category columns are first named by RoomCategoryID, so Select filters can use the
            ' name directly as the ID. They are renamed to titles at the end.
            For Each _DataRow As DataRow In DefaultModule.objBuffer.GetRoomCategory.Rows
                _ResultTable.Columns.Add(_DataRow("RoomCategoryID").ToString)
            Next
            ' FromDate advances inside this loop, which is why the original bounds were copied
            ' above for the query. A three-day range yields three rows, and a ToDate before
            ' FromDate yields none.
            While ToDate >= FromDate
                Dim _Row As DataRow
                _Row = _ResultTable.NewRow
                ' This formatted date text is what the later Select compares with ReservationDate,
                ' so both must use the same date format.
                _Row("Reservation Date") = LiveLine20Functions.FormatText(FromDate, FormatType.Date, 0)
                FromDate = FromDate.AddDays(1)
                _ResultTable.Rows.Add(_Row)
            End While
            '-----------------------------------
            _Query = LoadQuery.GetQuery(QUERY.RESERVATION_CHART)

            _Query = _Query.Replace("varFromDate", LiveLine20Functions.FormatText(_CurrentCheckFromDate, FormatType.Date, 0))
            _Query = _Query.Replace("varToDate", LiveLine20Functions.FormatText(_CurrentCheckToDate, FormatType.Date, 0) & " 23:59:59")
            _Query = _Query.Replace("varCategoryID", "")

            ShowWait(objWaiting, True, "Please Wait ...")
            _ReservationTable = DB.LoadDataTable(_Query)
            Dim _TotalRooms As Short = 0    'TOtal Rooms
            Dim _TotalReservation As Short = 0
            Dim _TotalCheckInTatal As Short = 0
            Dim _TotalCheckOutTotal As Short = 0
            Dim _TotalBlock As Short = 0
            Dim sString As String
            For Each _Row As DataRow In _ResultTable.Rows
                For Each _Column As DataColumn In _ResultTable.Columns
                    If _Column.ColumnName = "Reservation Date" Then
                        Continue For
                    End If
                    _TotalRooms = 0
                    _TotalReservation = 0
                    _TotalCheckInTatal = 0
                    _TotalCheckOutTotal = 0
                    _TotalBlock = 0
                    ' TotalRooms comes from the buffered category list and stays 0 when the
                    ' category is not found.
                    _Rooms = objBuffer.GetRoomCategory.Select("RoomCategoryID=" & _Column.ColumnName & "")
                    If _Rooms.Length > 0 Then
                        _TotalRooms = _Rooms(0)("TotalRooms")
                    End If
                    _Rooms = _ReservationTable.Select("RoomCategoryID=" & _Column.ColumnName & " AND ReservationDate='" & _Row("Reservation Date") & "'")
                    For Each _DataRow As DataRow In _Rooms
                        Dim _ReservationTypeID As ReservationType = _DataRow("ReservationTypeID")
                        ' Type IDs 1, 3 and 4 add MyCount to the checked-in count, and 0 and 2 add
                        ' it to the reserved count. Types 5, 6 and 7 add nothing. Example: 10
                        ' rooms with check-in counts 2 and 1 and a reserved count of 2 gives the
                        ' cell "7 [3 - 2]".
                        Select Case _ReservationTypeID
                            Case 1, 3, 4
                                _TotalCheckInTatal += _DataRow("MyCount")
                            Case 0, 2
                                _TotalReservation += _DataRow("MyCount")
                            Case 5
                            Case 6
                            Case 7
                        End Select
                    Next
                    ' Only checked-in counts reduce the available rooms; reserved counts are shown
                    ' but not subtracted.
                    _TotalRooms -= _TotalCheckInTatal
                    sString = Nothing
                    sString = _TotalRooms & " [" & _TotalCheckInTatal & " - " & _TotalReservation & "]"
                    _Row(_Column.ColumnName) = sString
                Next
            Next
            ShowWait(objWaiting, False, "Please Wait ...")
            ' After the cells are filled, each ID column is renamed to its title followed by the
            ' room count in brackets and a trailing space, for example "Deluxe [10] ".
            For Each _Column As DataColumn In _ResultTable.Columns
                If _Column.ColumnName = "Reservation Date" Then Continue For
                _Rooms = objBuffer.GetRoomCategory.Select("RoomCategoryID=" & _Column.ColumnName & "")
                If _Rooms.Length > 0 Then
                    _Column.ColumnName = _Rooms(0)("CategoryTitle").ToString & " " & "[" & _Rooms(0)("TotalRooms").ToString & "] "
                End If
            Next
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "Reservation History"
    Public Function GetReservationHistory(ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Reservation history by arrival date range with the search, category, expiry and
        ' cancellation tokens emptied. After the query, four ID and status columns are dropped and
        ' the two time columns are renamed. The removals and renames throw if the query does not
        ' return those columns, which ends in the catch.
        Dim _ResultTable As New DataTable
        Dim _Query As String
        Try
            _Query = LoadQuery.GetQuery(QUERY.GET_RESERVATION_HISTORY)
            _Query = _Query.Replace("varPromptSaperator", PromptSeparator.RESERVATION_TYPE)
            _Query = _Query.Replace("varDate", " AND ArrivalDateTime BETWEEN '" & FromDate & "' AND '" & ToDate & " 23:59:59' ")
            _Query = _Query.Replace("varRoomCategoryID", "")
            _Query = _Query.Replace("varSearch", "")
            _Query = _Query.Replace("varReservationExpired", "")
            _Query = _Query.Replace("varCanceledReservationTypeID", "")
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable = DB.ExecuteQuery(_Query)
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            _ResultTable.Columns.Remove("ReservationNumber")
            _ResultTable.Columns.Remove("ReservationMAutoID")
            _ResultTable.Columns.Remove("ReservationTypeID")
            _ResultTable.Columns.Remove("RoomStatusID")
            _ResultTable.Columns("Arrival Time").ColumnName = "Arrival"
            _ResultTable.Columns("Departure Time").ColumnName = "Departure"
        Catch ex As Exception
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
    
#Region "GetDSRReport"
    ''' <summary>
    ''' Get DSR Report 
    ''' </summary>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDSRReport(ByVal ToDate As String) As DataTable
        ' Builds a daily sales grid with fixed rows Net Amount, Service Tax, Tax, Service Charge
        ' and With Tax. It has one column per service plus Tariff and Total. Service columns come
        ' from today's billing lines, Tariff from reservations invoiced today and checked out, and
        ' With Tax holds each column's sum. Both queries take today from the server's GETDATE().
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _Row As DataRow
        Dim _ServicesTable As DataTable
        Dim _BillingDetails As DataTable
        Dim _TariffTable As DataTable
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _ResultTable.Columns.Add("Particulars")
            ' DefaultValue 0 makes every new row start at zero in the numeric columns. The fill
            ' and removal loops skip Wine Revenue, so it stays in the output at 0.
            _ResultTable.Columns.Add("Wine Revenue", Type.GetType("System.Double")).DefaultValue = 0
            '---------------------------------------------------------------------
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.SERVICES)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ServicesTable = DB.ExecuteQuery(_Query)
            For Each _TRow As DataRow In _ServicesTable.Select("", "ServiceID")
                ' Service columns are named by their ServiceID, so the billing Select can use the
                ' name as the ID; they are renamed to titles at the end.
                _ResultTable.Columns.Add(_TRow("ServiceID"), Type.GetType("System.Double")).DefaultValue = 0
            Next
            _ResultTable.Columns.Add("Tariff", Type.GetType("System.Double")).DefaultValue = 0
            _ResultTable.Columns.Add("Total", Type.GetType("System.Double")).DefaultValue = 0
            'Hide Wait Panel
            ShowWait(objWaiting, False, "Please Wait ...")
            '------------------
            _Row = _ResultTable.NewRow
            ' The five rows are added in a fixed order, and the loops below address them by index
            ' 0 to 4.
            _Row("Particulars") = "Net Amount"
            _ResultTable.Rows.Add(_Row)
            _Row = _ResultTable.NewRow
            _Row("Particulars") = "Service Tax"
            _ResultTable.Rows.Add(_Row)
            _Row = _ResultTable.NewRow
            _Row("Particulars") = "Tax"
            _ResultTable.Rows.Add(_Row)
            _Row = _ResultTable.NewRow
            _Row("Particulars") = "Service Charge"
            _ResultTable.Rows.Add(_Row)
            _Row = _ResultTable.NewRow
            _Row("Particulars") = "With Tax"
            _ResultTable.Rows.Add(_Row)
            '-------------------------------------------------------------------
            'Select and add details of Services added today
            _Query = "SELECT SL_BillingDetails.ServiceID,SUM(SL_BillingDetails.ServiceTax) AS [Service Tax], " _
                    & "SUM(SL_BillingDetails.ServiceApplicableCharges) AS [Applicable Charges]," _
                    & "SUM(SL_BillingDetails.ServiceCharge) AS [Service Charge]," _
                    & "SUM(SL_BillingDetails.VAT)+SUM(SL_BillingDetails.LuxaryTax) AS Tax " _
                    & "FROM" & vbTab & vbTab & "SL_BillingDetails" & vbTab & vbTab & vbTab & "WHERE" & vbTab & vbTab & "DateDiff(d,SL_BillingDetails.TransactionDateTime,getdate())=0" & vbTab & "AND LocationAutoID='varPropertyID' " _
                    & "GROUP BY" & vbTab & "SL_BillingDetails.ServiceID ORDER BY" & vbTab & "SL_BillingDetails.ServiceID"
            ' The billing query groups today's lines for this location by service, with Tax as VAT
            ' plus luxury tax.
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _BillingDetails = DB.ExecuteQuery(_Query)
            'Select and add details of rooms checked out today
            _Query = "SELECT SUM(tblReservationD.ApplicableTariff)+SUM(tblReservationD.ExtraGuestTarrif) AS [NetAmountTariff],SUM(tblReservationD.ServiceTax) AS [ServiceTaxTariff]," _
                    & "SUM(tblReservationD.LuxaryTax) AS [LuxaryTaxTariff],SUM(tblReservationD.ServiceCharge) AS [ServiceChargeTariff]" _
                    & " FROM" & vbTab & "tblReservationD" & vbTab _
                    & "INNER JOIN tblReservationM" _
                    & vbTab & "ON tblReservationD.ReservationMAutoID=tblReservationM.ReservationMAutoID" _
                    & " AND tblReservationD.IsDeleted=0 AND tblReservationM.IsDeleted=0 " _
                    & "WHERE DATEDIFF(DAY,InvoiceDateTime,GETDATE())=0" _
                    & " AND tblReservationD.PropertyID='varPropertyID'" _
                    & " AND IsCheckedOut='1'"

            ' Tariff net is applicable plus extra guest tariff of reservations invoiced today and
            ' checked out. As an aggregate without GROUP BY it returns one row, read as Rows(0)
            ' below, and Val turns NULL sums into 0.
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _TariffTable = DB.ExecuteQuery(_Query)


            Dim _Column As DataColumn
            Dim _DeleteColumn As String = Nothing
            ' For a service column, the inner loop fills rows 0 to 3 from its billing group at
            ' most once and then exits. Tariff and Total leave the inner loop at once.
            For Each _Column In _ResultTable.Columns
                If _Column.ColumnName = "Particulars" Then Continue For
                If _Column.ColumnName = "Wine Revenue" Then Continue For
                '---------------------------------------------------------
                For Each row As DataRow In _ResultTable.Rows
                    If _Column.ColumnName = "Tariff" Then Exit For
                    If _Column.ColumnName = "Total" Then Exit For
                    Dim _BillingDetailsAroww() As DataRow
                    _BillingDetailsAroww = _BillingDetails.Select("ServiceID=" & _Column.ColumnName & "", "")
                    If _BillingDetailsAroww.Length = 0 Then
                        Continue For
                    Else
                        _ResultTable.Rows(0)(_Column.ColumnName) = Val(_BillingDetailsAroww(0)("Applicable Charges").ToString)
                        _ResultTable.Rows(1)(_Column.ColumnName) = Val(_BillingDetailsAroww(0)("Service Tax").ToString)
                        _ResultTable.Rows(2)(_Column.ColumnName) = Val(_BillingDetailsAroww(0)("Tax").ToString)
                        _ResultTable.Rows(3)(_Column.ColumnName) = Val(_BillingDetailsAroww(0)("Service Charge").ToString)
                        Exit For
                    End If
                Next
                If _Column.ColumnName = "Tariff" Then
                    _ResultTable.Rows(0)("Tariff") = Val(_TariffTable.Rows(0)("NetAmountTariff").ToString)
                    _ResultTable.Rows(1)("Tariff") = Val(_TariffTable.Rows(0)("ServiceTaxTariff").ToString)
                    _ResultTable.Rows(2)("Tariff") = Val(_TariffTable.Rows(0)("LuxaryTaxTariff").ToString)
                    _ResultTable.Rows(3)("Tariff") = Val(_TariffTable.Rows(0)("ServiceChargeTariff").ToString)
                    ' With Tax is the SUM of the column taken while row 4 still holds its default
                    ' 0, so it equals rows 0 to 3 added. For example, 1000, 50, 120 and 30 give
                    ' 1200.
                    _ResultTable.Rows(4)("Tariff") = Val(_ResultTable.Compute("SUM([" & _Column.ColumnName & "])", "").ToString)
                Else
                    ' Non-Tariff columns whose With Tax is 0 are queued for removal, so Tariff is
                    ' never removed.
                    _ResultTable.Rows(4)(_Column.ColumnName) = Val(_ResultTable.Compute("SUM([" & _Column.ColumnName & "])", "").ToString)
                    If Val(_ResultTable.Rows(4)(_Column.ColumnName)) = 0 Then
                        _DeleteColumn &= "," & _Column.ColumnName
                    End If
                End If
            Next
            '--Remove Columns
            If _DeleteColumn <> Nothing Then
                ' The list was built with a comma before each name, so the first one is stripped
                ' before splitting.
                If _DeleteColumn.StartsWith(",") Then
                    _DeleteColumn = _DeleteColumn.Remove(0, 1)
                End If
                Dim _Columns() As String

                _Columns = _DeleteColumn.Split(",")
                Dim _lastColumn As String
                For Each _lastColumn In _Columns
                    _ResultTable.Columns.Remove(_lastColumn)
                Next
            End If
            ' Renaming happens after the removals because the removal list holds the ServiceID
            ' names.
            For Each _Column In _ResultTable.Columns
                If _Column.ColumnName = "Particulars" Then Continue For
                If _Column.ColumnName = "Wine Revenue" Then Continue For
                If _Column.ColumnName = "Tariff" Then Continue For
                Dim _BillingDetailsAroww() As DataRow
                _BillingDetailsAroww = _ServicesTable.Select("ServiceID=" & _Column.ColumnName & "")
                If _BillingDetailsAroww.Length > 0 Then
                    'Rename Services
                    _Column.ColumnName = _BillingDetailsAroww(0)("ServiceTitle").ToString()
                End If
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region

#Region "GetAllBillingDetailsRoomCategoryWise"
    ''' <summary>
    '''  Get All Billing Details Room Category Wise 
    ''' </summary>
    ''' <param name="FromDate"></param>
    ''' <param name="ToDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllBillingDetailsRoomCategoryWise(ByVal RoomCategoryIDs As String, ByVal FromDate As String, ByVal ToDate As String) As DataTable
        ' Builds the same wide grid as GetAllBillingDetailsReport, but its rows come per
        ' reservation and room category under the given category filter. Billing matches also
        ' require the row's RoomCategoryID, IsAccommodation is read through a Services object, and
        ' RoomCategoryID is removed with the reservation key at the end.
        Dim _Query As String = Nothing
        Dim _ResultTable As New DataTable
        Dim _BillingDetailsTable As DataTable
        Dim _CurrentService As New Services
        Dim _ServicesTbele As DataTable
        '-----------------------
        Dim _Arows() As DataRow
        Try
            'Show Wait Panel
            ShowWait(objWaiting, True, "Please Wait ...")
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.ROOM_CATEGORY_ALL_SERVICES_DETAILS)
            ' The category IDs go inside IN( ... ) as a comma-separated list, so an empty value
            ' cannot stand for all categories.
            _Query = _Query.Replace("varRoomCategory", "And tblReservationD.RoomCategoryID IN( " & RoomCategoryIDs & " )")
            _Query = _Query.Replace("varFromDate", FromDate)
            _Query = _Query.Replace("varToDate", ToDate & " 23:59:59")
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ResultTable = DB.ExecuteQuery(_Query)
            '-----------------------------------------------
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.SERVICES)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            _ServicesTbele = DB.ExecuteQuery(_Query)
            _ResultTable.Columns.Add("...")
            For Each _Row As DataRow In _ServicesTbele.Select("", "ServiceID")
                _ResultTable.Columns.Add(_Row("ServiceTitle").ToString & "_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("VAT_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("LuxaryTax_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("ServiceTax_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("ServiceCharge_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add("Discount_" & _Row("ServiceID"), Type.GetType("System.Double"))
                _ResultTable.Columns.Add(_Row("ServiceTitle") & "_" & _Row("ServiceID") & "_" & "Total", Type.GetType("System.Double"))
            Next
            _ResultTable.Columns.Add("Grand Total", Type.GetType("System.Double"))
            _ResultTable.Columns.Add("Effective Tarrif", Type.GetType("System.Double"))
            '-----------------------------------------------
            _Query = DLLObjects.LoadQuery.GetQuery(QUERY.ROOM_CATEGORY_BILLING_DETAILS_GROUPED)
            _Query = _Query.Replace("varPropertyID", CurrentUser.LocationID)
            ' The grouped billing query receives only the property. Which lines reach the grid is
            ' decided by matching them against the result rows below.
            _BillingDetailsTable = DB.ExecuteQuery(_Query)
            Dim _RoomRows() As DataRow
            Dim _BillingDetailRow As DataRow
            Dim _ServiceRow As DataRow
            For Each _BillingDetailRow In _BillingDetailsTable.Rows
                _ServiceRow = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & _BillingDetailRow("ServiceID").ToString & "'")
                ' Services wraps the buffered service row and exposes IsAccommodation for the test
                ' that follows.
                _CurrentService = New Services(_ServiceRow)
                If _CurrentService.IsAccommodation Then
                    ' Accommodation lines are matched by reservation only and are added only when
                    ' exactly one grid row carries that reservation.
                    _RoomRows = _ResultTable.Select("ReservationMAutoID='" & _BillingDetailRow("ReferenceMAutoID").ToString & "'")
                    If _RoomRows.Length = 1 Then
                        _RoomRows(0)("Gross Tariff") = Val(_RoomRows(0)("Gross Tariff").ToString) + Val(_BillingDetailRow("ServiceApplicableCharges").ToString)
                        _RoomRows(0)("Tariff") = Val(_RoomRows(0)("Tariff").ToString) + Val(_BillingDetailRow("ServiceApplicableCharges").ToString)
                        _RoomRows(0)("Discount") = Val(_RoomRows(0)("Discount").ToString) + Val(_BillingDetailRow("Discount").ToString)
                        _RoomRows(0)("Luxary Tax") = Val(_RoomRows(0)("Luxary Tax").ToString) + Val(_BillingDetailRow("LuxaryTax").ToString)
                        _RoomRows(0)("Service Tax") = Val(_RoomRows(0)("Service Tax").ToString) + Val(_BillingDetailRow("ServiceTax").ToString)
                        _RoomRows(0)("Service Charge") = Val(_RoomRows(0)("Service Charge").ToString) + Val(_BillingDetailRow("ServiceCharge").ToString)
                        _RoomRows(0)("Total Amount") = Val(_RoomRows(0)("Total Amount").ToString) + Val(_BillingDetailRow("Total").ToString)
                    End If
                End If
            Next
            '-----------------------------------------------
            Dim _Column As DataColumn
            Dim _SubColumns() As String
            For Each _Column In _ResultTable.Columns
                _SubColumns = _Column.ColumnName.ToString.Split("_")
                If _SubColumns.Length > 1 Then
                    For Each _Row As DataRow In _ResultTable.Rows
                        ' Besides ServiceID and reservation, the billing row must have this grid
                        ' row's RoomCategoryID, so each category row takes only its own charges.
                        _Arows = _BillingDetailsTable.Select("ServiceID=" & _SubColumns(1) & "AND ReferenceMAutoID='" & _Row("ReservationMAutoID") & "' AND RoomCategoryID= " & _Row("RoomCategoryID") & "", "")
                        If _Arows.Length = 0 Then
                            _Row(_Column.ColumnName) = 0.0
                        Else
                            If _SubColumns(0) = "VAT" Or _SubColumns(0) = "LuxaryTax" Or _SubColumns(0) = "ServiceCharge" Or _SubColumns(0) = "ServiceTax" Or _SubColumns(0) = "Discount" Then
                                _Row(_Column.ColumnName) = _Arows(0)(_SubColumns(0))
                            Else
                                _Row(_Column.ColumnName) = Val(_Arows(0)("ServiceApplicableCharges").ToString)
                            End If
                            If _SubColumns.Length = 3 Then
                                _Row(_Column.ColumnName) = Val(_Arows(0)("Total").ToString)
                            End If
                            _Row("Rounding Difference") = LiveLine20Functions.FormatText(_Row("Rounding Difference"), FormatType.CurrencyDontShowSymbol, 2)
                        End If
                    Next
                End If
            Next

            '-----------------------------------------------
            For Each _Row As DataRow In _ResultTable.Rows
                ' Grand Total and Effective Tarrif follow the same rule as the other grid: Total
                ' Amount plus all service totals, or plus only the non-accommodation ones.
                _Row("Grand Total") = _Row("Total Amount").ToString
                _Row("Effective Tarrif") = _Row("Total Amount").ToString

                For Each _Column In _ResultTable.Columns
                    _SubColumns = _Column.ColumnName.ToString.Split("_")
                    If _SubColumns.Length <> 3 Then Continue For
                    _ServiceRow = objBuffer.GetRow(objBuffer.GetServices, "ServiceID='" & _SubColumns(1) & "'")
                    _CurrentService = New Services(_ServiceRow)
                    If _CurrentService.IsAccommodation = False Then
                        _Row("Effective Tarrif") += _Row(_Column.ColumnName).ToString
                    End If
                    _Row("Grand Total") += _Row(_Column.ColumnName).ToString
                Next
            Next
            '-----------------------------------------------

            Dim TempString As String = Nothing
            ' The totals, renaming and zero-column collection mirror GetAllBillingDetailsReport,
            ' and the totals row is added from one row upward.
            If _ResultTable.Rows.Count >= 1 Then
                Dim _Row As DataRow
                Dim subColumns() As String
                _Row = _ResultTable.NewRow
                _Row("Check In") = ""
                _Row("Check Out") = ""
                _Row("Gross Tariff") = Val(_ResultTable.Compute("SUM([Gross Tariff])", "").ToString)
                _Row("Tariff") = Val(_ResultTable.Compute("SUM([Tariff])", "").ToString)
                _Row("Discount") = Val(_ResultTable.Compute("SUM([Discount])", "").ToString)
                _Row("Luxary Tax") = Val(_ResultTable.Compute("SUM([Luxary Tax])", "").ToString)
                _Row("Service Tax") = Val(_ResultTable.Compute("SUM([Service Tax])", "").ToString)
                _Row("Service Charge") = Val(_ResultTable.Compute("SUM([Service Charge])", "").ToString)
                _Row("Total Amount") = Val(_ResultTable.Compute("SUM([Total Amount])", "").ToString)
                _Row("Rounding Difference") = Val(_ResultTable.Compute("SUM([Rounding Difference])", "").ToString)
                _Row("Grand Total") = Val(_ResultTable.Compute("SUM([Grand Total])", "").ToString)
                _Row("Effective Tarrif") = Val(_ResultTable.Compute("SUM([Effective Tarrif])", "").ToString)
                For Each _Column In _ResultTable.Columns
                    subColumns = _Column.ColumnName.ToString.Split("_")
                    If subColumns.Length > 1 Then
                        _Row(_Column) = _ResultTable.Compute("SUM([" & _Column.ColumnName & "])", "")
                        Dim _Found() As DataRow
                        _Found = _ServicesTbele.Select("ServiceID=" & subColumns(1) & "", "")
                        If _Found.Length = 1 Then
                            If subColumns.Length = 3 Then
                                _Column.ColumnName = _Found(0)("ServiceTitle").ToString & " Total"
                            Else
                                If subColumns(0) = _Found(0)("ServiceTitle").ToString Then
                                    _Column.ColumnName = _Found(0)("ServiceTitle").ToString
                                Else
                                    _Column.ColumnName = _Found(0)("ServiceTitle").ToString & " " & subColumns(0)
                                End If
                            End If
                        End If
                        If Val(_Row(_Column).ToString) = 0 Then
                            TempString &= "," & _Column.ColumnName
                        End If
                    End If
                Next
                _ResultTable.Rows.Add(_Row)
            End If
            'Delete Empty Columns
            If TempString <> Nothing Then
                Dim _SelectedColumns() As String
                _SelectedColumns = TempString.Split(",")
                Dim _Col As String
                For Each _Col In _SelectedColumns
                    If _Col.ToString = Nothing Then
                        Continue For
                    End If
                    _ResultTable.Columns.Remove(_Col)
                Next
            End If
            ' Both key columns are removed last because every match above uses them.
            _ResultTable.Columns.Remove("ReservationMAutoID")
            _ResultTable.Columns.Remove("RoomCategoryID")
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        Return _ResultTable
    End Function
#End Region
End Class
