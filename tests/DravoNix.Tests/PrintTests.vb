Imports System.Text.RegularExpressions

''' <summary>The printed pages: occupancy chart, new arrivals, reservation voucher, invoice, registration card (J9, J10, J22, J30, J38).</summary>
<Collection("Server")>
Public Class PrintTests

    ''' <summary>Runs Body, which prints; returns the page named in the "written to" message, checked for unfilled placeholders.</summary>
    Private Shared Function Printed(ByVal Body As Action) As String
        ' WhileShowing returns the messages seen while Body ran, and one of them must name the
        ' written page.
        Dim Seen = WhileShowing(Body)
        ' The first message matching "written to <path>.html" gives the file path in group 1.
        ' FirstOrDefault yields Nothing when no message matches.
        Dim Found = Seen.Select(Function(S) Regex.Match(S, "written to (.+\.html)")).FirstOrDefault(Function(M) M.Success)
        ' On failure the assertion lists every message seen, to show what the print reported
        ' instead.
        Assert.True(Found IsNot Nothing, "no page written: " & String.Join(" | ", Seen))
        Dim Html As String = IO.File.ReadAllText(Found.Groups(1).Value)
        ' Text of "var" followed by a capital letter, or any brace, fails the check. A printed
        ' page may therefore contain no "{" at all.
        Assert.DoesNotMatch("var[A-Z]|\{", Html)
        Return Html
    End Function

    ''' <summary>A tblReservationM row and one tblReservationD row per night from Arrival (check-out at noon after the last night).</summary>
    Private Shared Function AddBooking(ByVal Guest As String, ByVal Number As String, ByVal TypeID As Integer, ByVal StatusID As Integer, ByVal Room As String, ByVal CategoryID As Integer, ByVal Arrival As Date, ByVal Nights As Integer, ByVal Tariff As Double, Optional ByVal Extra As Double = 0) As String
        ' Key shared by the master row and all its night rows; it is returned for Remove.
        Dim MAutoID As String = Guid.NewGuid.ToString
        ' Address, city, zip and mobile are fixed, and the printed pages are checked against them,
        ' e.g. 9822000038 and "5 Lake View, Nashik 422001".
        DB.Run("INSERT INTO tblReservationM (ReservationMAutoID, PropertyID, ReservationTypeID, ReservationNumber, ReservationDateTime, GuestName, GuestAddress, City, ZipCode, MobileNumber, BillingInstructionID, ReservationReferenceTypeID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, '5 Lake View', 'Nashik', '422001', '9822000038', 0, 0)",
               MAutoID, CurrentUser.LocationID, TypeID, Number, Arrival.Date, Guest)
        ' Nights of 0 leaves the master row with no night rows.
        For Night As Integer = 0 To Nights - 1
            ' Arrival moves one day per night, while check-in stays at Arrival and check-out is
            ' noon after the last night. Luxury tax is 10% and service tax 5% of the tariff, and
            ' net = tariff × 1.15 + extra. For 3000 with extra 700 this gives 300, 150 and a net
            ' of 4150.
            DB.Run("INSERT INTO tblReservationD (ReservationDAutoID, ReservationMAutoID, PropertyID, ReservationTypeID, RoomStatusID, GuestName, ArrivalDateTime, CheckInDateTime, CheckOutDateTime, RoomCategoryID, RoomTitle, Adults, Children, ApplicableTariff, ActualTariff, ExtraGuestTarrif, LuxaryTax, ServiceTax, ServiceCharge, DiscountPercentage, DiscountAmount, NetAmount) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, 2, 1, @p11, @p11, @p12, @p13, @p14, 0, 0, 0, @p15)",
                   Guid.NewGuid.ToString, MAutoID, CurrentUser.LocationID, TypeID, StatusID, Guest, Arrival.AddDays(Night), Arrival, Arrival.Date.AddDays(Nights).AddHours(12), CategoryID, Room, Tariff, Extra, Tariff * 0.1, Tariff * 0.05, Tariff * 1.15 + Extra)
        Next
        Return MAutoID
    End Function

    Private Shared Sub Remove(ByVal MAutoID As String)
        ' Night rows go first, then the master.
        DB.Run("DELETE FROM tblReservationD WHERE ReservationMAutoID=@p0", MAutoID)
        DB.Run("DELETE FROM tblReservationM WHERE ReservationMAutoID=@p0", MAutoID)
    End Sub

    Private Shared Function OpenBoard() As frmOccupancy
        Dim Board As New frmOccupancy
        ' Any message starting with "Error" while the board opens fails the test.
        Assert.DoesNotContain(WhileShowing(Sub() Board.Show()), Function(S) S.StartsWith("Error"))
        Return Board
    End Function

    Private Shared Sub SelectRow(ByVal Grid As DataGridView, ByVal Column As String, ByVal Value As String)
        ' First throws when no row holds Value in that column. A cell whose Value is Nothing
        ' throws on ToString.
        Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(Column).Value.ToString = Value)
        ' The first visible cell of the row is made current, because DataGridView rejects a hidden
        ' cell as the current cell. This selects the row for the key press that follows.
        Grid.CurrentCell = Row.Cells.Cast(Of DataGridViewCell).First(Function(C) C.Visible)
    End Sub

    <Fact>
    Public Sub J9_CtrlPPrintsTodaysOccupancyChart()
        ' Database time, so the booking falls on the day the chart prints and the heading date
        ' matches.
        Dim Now As Date = DB.GetDateTime
        ' Type 3, status 1, in 102 STD of category 1, for one night from now at 5000.
        Dim MAutoID = AddBooking("Chart Guest", "P-J9", 3, 1, "102 STD", 1, Now, 1, 5000)
        Dim Board = OpenBoard()
        Try
            Dim Html = Printed(Sub() Press(Board, Keys.Control Or Keys.P))
            Assert.Contains("DEMO HOTEL", Html)
            Assert.Contains("Occupancy Chart " & FormatText(Now, FormatType.Date, 0), Html)
            ' The room's row shows category Standard, the guest and the fixed mobile number.
            Assert.Contains("<td>102 STD</td><td>Standard</td><td>Chart Guest</td><td>9822000038</td>", Html)
            ' The count after the category is accepted anywhere from 1 to 5 rather than fixed,
            ' while the next cell must be 5.
            Assert.Matches("<td>Standard</td><td>[1-5]</td><td>5</td>", Html)
        Finally
            Board.Close()
            ' The booking is removed even when an assertion failed.
            Remove(MAutoID)
        End Try
    End Sub

    <Fact>
    Public Sub J10_CtrlBPrintsTodaysNewArrivals()
        Dim Now As Date = DB.GetDateTime
        Dim MAutoID = AddBooking("Arrival Guest", "P-J10", 3, 1, "103 STD", 1, Now, 1, 5000)
        Dim Board = OpenBoard()
        Try
            Dim Html = Printed(Sub() Press(Board, Keys.Control Or Keys.B))
            ' This page heads with the hotel name in mixed case, where the chart uses capitals.
            Assert.Contains("Demo Hotel", Html)
            Assert.Contains("Todays New Arrivals " & FormatText(Now, FormatType.Date, 0), Html)
            Assert.Contains("<td>103 STD</td><td>Standard</td><td>Arrival Guest</td>", Html)
        Finally
            Board.Close()
            Remove(MAutoID)
        End Try
    End Sub

    <Fact>
    Public Sub J22_CtrlPPrintsTheReservationVoucher()
        ' Two nights of category 2 at 3000 from 10 May 2044, each 3450 net.
        Dim MAutoID = AddBooking("Vera Voucher", "P-J22", 1, 0, "-", 2, New Date(2044, 5, 10, 14, 0, 0), 2, 3000)
        Dim Screen As New frmReservation(MAutoID)
        Try
            Assert.DoesNotContain(WhileShowing(Sub() Screen.Show()), Function(S) S.StartsWith("Error"))
            Dim Html = Printed(Sub() Press(Screen, Keys.Control Or Keys.P))
            Assert.Contains("Hotel Reservation Tentative Booking Voucher", Html)
            Assert.Contains("<td>P-J22</td>", Html)
            Assert.Contains("<td>Vera Voucher</td>", Html)
            ' Check-in 10 May and check-out 12 May follow from two nights, with check-out at noon
            ' after the last.
            Assert.Contains("<td>May 10, 2044</td><td>Check Out</td><td>May 12, 2044</td>", Html)
            Assert.Contains("<td>Deluxe [1] </td><td>11 May 2044</td>", Html)
            ' Two nights × 3450 gives the 6900.00 total.
            Assert.Contains("<td>2</td><td>Total Amount</td><td>6900.00</td>", Html)
        Finally
            Screen.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J30_CheckOutLookupCtrlPPrintsTheFinalInvoice()
        ' Two nights at 3000 in 204 DLX, 3450 each, so 6900 of room charges.
        Dim MAutoID = AddBooking("Ivan Invoice", "P-J30", 3, 5, "204 DLX", 2, New Date(2044, 6, 1, 14, 0, 0), 2, 3000)
        ' Marks the stay checked out with an invoice number and date. 3 June 2044 is expected to
        ' print as "03 Jun 2044".
        DB.Run("UPDATE tblReservationM SET IsCheckedOut=1, InvoiceNumber='INV-J30', InvoiceDateTime=@p1 WHERE ReservationMAutoID=@p0", MAutoID, New Date(2044, 6, 3, 11, 0, 0))
        ' One extra service charge of 150 plus 7.5 service tax = 157.5, expected on the invoice as
        ' Laundry.
        DB.Run("INSERT INTO SL_BillingDetails (BillingDetailsAutoID, TransactionDateTime, ReferenceMAutoID, ServiceID, ServiceUnitPrice, ServiceApplicableCharges, VAT, ServiceTax, ServiceCharge, LuxaryTax, DiscountAmount, TransactionAmount, LocationAutoID) VALUES (@p0, @p1, @p2, 502, 150, 150, 0, 7.5, 0, 0, 0, 157.5, @p3)",
               Guid.NewGuid.ToString, New Date(2044, 6, 2, 9, 0, 0), MAutoID, CurrentUser.LocationID)
        ' A 5000 cash payment booked against the reservation.
        Call New AccountsLib(MAutoID, "2044").AddVoucher(MAutoID, AccountsLib.VoucherType.Reservation, New Date(2044, 6, 3), 5000, "Payment", 0, AccountsLib.VoucherTag.NORMAL, AccountsLib.PayMode.CASH, False, Nothing)
        Dim Lookup As New frmCheckOutLookup
        Try
            Assert.DoesNotContain(WhileShowing(Sub() Lookup.Show()), Function(S) S.StartsWith("Error"))
            ' The lookup row is chosen by its reservation key before Ctrl+P.
            SelectRow(Lookup.dgvCheckOutLookup, "colReservationMAutoID", MAutoID)
            Dim Html = Printed(Sub() Press(Lookup, Keys.Control Or Keys.P))
            Assert.Contains("<td>INV-J30</td><td>Invoice Date</td><td>03 Jun 2044</td>", Html)
            Assert.Contains("<td>Ivan Invoice</td>", Html)
            Assert.Contains("<td>204 DLX</td><td>Deluxe</td><td>2</td>", Html)
            Assert.Contains("<td>Laundry</td>", Html)
            Assert.Contains("<td>Cash</td><td>Cash</td>", Html)
            ' 6900 room charges + 157.5 service = 7057.50 total.
            Assert.Contains(">7057.50<", Html)
            ' 7057.50 less the 5000 payment leaves 2057.50.
            Assert.Contains(">2057.50<", Html)
            ' The total written out in words.
            Assert.Contains("Seven Thousand Fifty Seven and Fifty Paise Only", Html)
        Finally
            Lookup.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J38_AssignRoomCtrlPPrintsTheRegistrationCardPerNightOrGrouped()
        ' 14:00 on 1 July. The date part is what the arrival calendar gets below.
        Dim Day As New Date(2044, 7, 1, 14, 0, 0)
        ' One night at 3000 with a 700 extra guest charge: taxes 300 + 150 = 450, net 4150.
        Dim MAutoID = AddBooking("Gita Guestcard", "P-J38", 1, 0, "205 DLX", 2, Day, 1, 3000, 700)
        ' A 1000 cash advance, which both card layouts are expected to show.
        Call New AccountsLib(MAutoID, "2044").AddVoucher(MAutoID, AccountsLib.VoucherType.Reservation, Day, 1000, "Advance", 0, AccountsLib.VoucherTag.ADVANCE, AccountsLib.PayMode.CASH, False, Nothing)
        Dim Screen As New frmAssignRoom
        Try
            Assert.DoesNotContain(WhileShowing(Sub() Screen.Show()), Function(S) S.StartsWith("Error"))
            ' Ctrl+1 asks for a date. The booking's day is picked so the list holds this booking.
            WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.D1),
                         Sub(F)
                             AllControls(F).OfType(Of MonthCalendar).Single.SetDate(Day.Date)
                             Dialogs.Click(F, "OK")
                         End Sub)
            ' Selects the booking's row by key for the print.
            SelectRow(Screen.dgvReservationList, "colReservationMAutoID", MAutoID)

            Dim Card = Printed(Sub() Press(Screen, Keys.Control Or Keys.P))
            Assert.Contains("<td>Gita Guestcard</td><td>Mobile</td><td>9822000038</td>", Card)
            Assert.Contains("5 Lake View, Nashik 422001", Card)
            Assert.Contains("<td>Deluxe</td><td>Room</td><td>205 DLX</td>", Card)
            ' Tariff, extra and the 450 of taxes, as the per-night card shows them.
            Assert.Contains("3000.00 + 700.00  + 450.0 [Taxes]", Card)
            Assert.Contains(">1000.00<", Card)

            ' With Setting1 on, the same Ctrl+P prints the grouped card, which lists the booking
            ' number and the room with its dates.
            DefaultModule._Enivornment.Setting1 = True
            Dim Grouped = Printed(Sub() Press(Screen, Keys.Control Or Keys.P))
            Assert.Contains("<td>P-J38</td>", Grouped)
            Assert.Contains("<td>205 DLX</td><td>Deluxe</td><td>1</td><td>01 Jul 2044</td><td>02 Jul 2044</td><td>3000 + 700 + 450 [Taxes]</td>", Grouped)
            ' 3000 + 700 + 450 = 4150.00.
            Assert.Contains(">4150.00<", Grouped)
            Assert.Contains(">Reservation , Cash</td><td align=""right"">0.00</td><td align=""right"">1000.00</td></tr>", Grouped)
        Finally
            ' Reset in Finally so later tests print the per-night card.
            DefaultModule._Enivornment.Setting1 = False
            Screen.Close()
        End Try
    End Sub
End Class
