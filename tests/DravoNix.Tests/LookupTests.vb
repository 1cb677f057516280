Imports System.IO

''' <summary>Assign Rooms, Reservation Lookup, the charts, Analysis, the guest history and the reservation reports (J35-J37, J42-J50, J57, J58).</summary>
<Collection("Server")>
Public Class LookupTests

    ''' <summary>
    ''' Copies the grid's rows into a list so the tests can run LINQ queries such as Single over
    ''' them. DataGridViewRowCollection is only a non-generic IEnumerable, which is why Cast is
    ''' needed.
    ''' </summary>
    Private Shared Function Grid(ByVal View As DataGridView) As List(Of DataGridViewRow)
        Return View.Rows.Cast(Of DataGridViewRow).ToList
    End Function

    ''' <summary>
    ''' Books two stays: one arriving on the day with no room, and one with a room that began the
    ''' day before. It then checks the stay counter, room and row colour of each on the chosen day
    ''' and again on the day after.
    ''' </summary>
    <Fact>
    Public Sub J35_AssignRoomsListsTheChosenDaysBookings()
        Dim Day As New Date(2047, 11, 23)
        ' Category 3 is the Suite category, as J44 reads 3 back from the booking form after
        ' choosing Suite. The room '-' leaves the booking unassigned.
        AddBooking("Assign Viewer", 1, 3, "-", Day, 2)
        ' Checked in at 15:00 the day before, out at noon on the third day.
        DB.Run("UPDATE tblReservationD SET CheckInDateTime=@p1 WHERE ReservationMAutoID=@p0", AddBooking("Assign Inhouse", 3, 3, "308 STE", Day.AddDays(-1), 3, 1), Day.AddDays(-1).AddHours(15))
        Dim Screen As New frmAssignRoom
        Try
            Open(Screen)
            ' The date label opens a date dialog, and the handler answers it through PickDate. The
            ' list is therefore reloaded for Day before any row is read.
            WhileShowing(Sub() ClickOn(Screen.lblDate), Sub(F) PickDate(F, Day))
            Assert.Equal("23 Nov 2047", Screen.lblDate.Text)
            Dim Rows = Grid(Screen.dgvReservationList)
            Dim Booked = Rows.Single(Function(R) R.Cells("colBookingName").Value = "Assign Viewer")
            ' colStay reads night/nights: the first of two nights on Day gives 1/2, and the next
            ' day gives 2/2.
            Assert.Equal("1/2", Booked.Cells("colStay").Value)
            Assert.Equal("-", Booked.Cells("colRoomTitle").Value)
            ' The unassigned booking is expected red and the in-house one green. J36 and J37 show
            ' the same kind of row turning yellow on assignment and back to red when the room is
            ' removed.
            Assert.Equal(MyRed, Booked.DefaultCellStyle.BackColor)
            Dim InHouse = Rows.Single(Function(R) R.Cells("colBookingName").Value = "Assign Inhouse")
            Assert.Equal("2/3", InHouse.Cells("colStay").Value)
            Assert.Equal(MyGreen, InHouse.DefaultCellStyle.BackColor)

            ' Ctrl+Right shows the next day, with the second night of the booking.
            WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.Right))
            ' Ctrl+Right moved the date on by one day and reloaded the list. The grid has to be
            ' read again because the earlier Rows list belongs to the previous load.
            Assert.Equal("24 Nov 2047", Screen.lblDate.Text)
            Assert.Equal("2/2", Grid(Screen.dgvReservationList).Single(Function(R) R.Cells("colBookingName").Value = "Assign Viewer").Cells("colStay").Value)
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Assigning from a selected row must write the room on every night row of the booking, not
    ''' just the night shown. RoomsOf returns one title per night that is not deleted, so two nights
    ''' give two entries.
    ''' </summary>
    <Fact>
    Public Sub J36_AssignRoomGivesTheRoomToEveryNight()
        Dim Day As New Date(2047, 11, 26)
        Dim MAutoID = AddBooking("Assign Taker", 1, 3, "-", Day, 2)
        Dim Screen As New frmAssignRoom
        Try
            Open(Screen)
            WhileShowing(Sub() ClickOn(Screen.lblDate), Sub(F) PickDate(F, Day))
            SelectRow(Screen.dgvReservationList, "colBookingName", "Assign Taker")
            ' Ctrl+S can raise a room choice list and then a confirmation. The handler picks the
            ' room from a ShowChoice dialog and answers Yes to any other dialog, and the texts
            ' seen are kept for the error check.
            Dim Seen = WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S),
                                    Sub(F)
                                        If TypeOf F Is ShowChoice Then Choose(F, "302 STE") Else Reply(F, "Yes")
                                    End Sub)
            Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))
            Assert.Equal("Room '302 STE' is Assigned Successfully", Screen.lblStatus.Text)
            Assert.Equal({"302 STE", "302 STE"}, RoomsOf(MAutoID))
            ' The current row is still the booking just assigned, now shown yellow.
            Assert.Equal(MyYellow, Screen.dgvReservationList.CurrentRow.DefaultCellStyle.BackColor)
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unassigning starts from a booking that holds 304 STE on both nights. After the Yes reply,
    ''' each night must read '-' again.
    ''' </summary>
    <Fact>
    Public Sub J37_UnassignRoomClearsEveryNightOfTheRoom()
        Dim Day As New Date(2047, 11, 29)
        Dim MAutoID = AddBooking("Assign Giver", 1, 3, "304 STE", Day, 2)
        Dim Screen As New frmAssignRoom
        Try
            Open(Screen)
            WhileShowing(Sub() ClickOn(Screen.lblDate), Sub(F) PickDate(F, Day))
            SelectRow(Screen.dgvReservationList, "colBookingName", "Assign Giver")
            Dim Seen = WhileShowing(Sub() ClickOn(Screen.lblRemove), Sub(F) Reply(F, "Yes"))
            ' The confirmation's text is among the collected texts, which shows the room to remove
            ' was read from the selected row.
            Assert.Contains(Seen, Function(S) S.Contains("Are you sure to unassign room '304 STE'?"))
            Assert.Equal({"-", "-"}, RoomsOf(MAutoID))
            Assert.Equal(MyRed, Screen.dgvReservationList.CurrentRow.DefaultCellStyle.BackColor)
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Three bookings share a name: a type 1 booking, a type 6 booking and one that lapses. A plain
    ''' search shows only the confirmed one, and each tick box adds the rows of its own status to
    ''' the results.
    ''' </summary>
    <Fact>
    Public Sub J42_LookupFindsByNameAndShowsCancelledAndExpiredOnlyWhenTicked()
        AddBooking("Lookup Quillon", 1, 2, "-", New Date(2048, 1, 14), 2)
        AddBooking("Lookup Quillon", 6, 2, "-", New Date(2048, 2, 3), 1)
        ' A confirmed booking that arrived two days ago is expired by the next start.
        Dim Lapsed = AddBooking("Lookup Quillon", 1, 2, "-", DB.GetDateTime.Date.AddDays(-2), 1)
        ' StartApplication must run before the search so that the booking which arrived two days
        ' ago is moved to type 8 and drops out of the plain search.
        Assert.DoesNotContain(WhileShowing(AddressOf StartApplication), Function(S) S.StartsWith("Error"))
        ' Reads the master row directly to prove the expiry was written to the database and not
        ' only shown on screen.
        Assert.Equal(8, CInt(DB.Run("SELECT ReservationTypeID FROM tblReservationM WHERE ReservationMAutoID=@p0", Lapsed).Rows(0)(0)))
        Dim Screen As New frmReservationLookUp
        Try
            Open(Screen)
            Screen.txtSearch.Text = "Quillon"
            WhileShowing(Sub() ClickOn(Screen.lblSearch))
            Dim Rows = Grid(Screen.dgvReservationLookUp)
            ' Assert.Single fails on zero rows or on several, so this also proves the cancelled
            ' and expired bookings stay hidden while both boxes are clear.
            Dim Row = Assert.Single(Rows)
            Assert.Equal("Confirmed Reservation", Row.Cells("colStatus").Value)
            ' The category 2 booking is shown as Deluxe, with one room per booking.
            Assert.Equal(1, CInt(Row.Cells("colRooms").Value))
            Assert.Equal("Deluxe", Row.Cells("colRoomCategory").Value)

            Screen.chkCanceled.Checked = True
            WhileShowing(Sub() ClickOn(Screen.lblSearch))
            Rows = Grid(Screen.dgvReservationLookUp)
            ' Ticking Canceled adds the type 6 booking to the confirmed one, giving two rows; the
            ' expired booking is still hidden.
            Assert.Equal(2, Rows.Count)
            Assert.Equal(MyRed, Rows.Single(Function(R) R.Cells("colStatus").Value = "Canceled").DefaultCellStyle.BackColor)

            ' Both boxes stay ticked here, so the expired row is picked out from the others by its
            ' status text.
            Screen.chkAutoExpire.Checked = True
            WhileShowing(Sub() ClickOn(Screen.lblSearch))
            Assert.Equal(MyRed, Grid(Screen.dgvReservationLookUp).Single(Function(R) R.Cells("colStatus").Value = "Auto Expired").DefaultCellStyle.BackColor)
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The constructor given -1 and a date opens the lookup on that date, which sets both ends of
    ''' the range. Ctrl+E then writes the history CSV for that single day.
    ''' </summary>
    <Fact>
    Public Sub J43_ReservationHistoryIsExportedForTheChartDate()
        Dim Day As New Date(2048, 3, 9)
        AddBooking("History Ormsby", 0, 1, "-", Day, 1)
        Dim Screen As New frmReservationLookUp(-1, Day)
        Try
            Open(Screen)
            Assert.Equal("09 Mar 2048", Screen.lblFromDate.Text)
            ' Exported deletes any old file first, so the checks below read only what this key
            ' press wrote.
            Dim Lines = Exported("Reservation History.csv", Sub() Press(Screen, Keys.Control Or Keys.E))
            ' The first two lines are the quoted title and the date range, the third is the column
            ' header, and data rows follow.
            Assert.Equal("""Reservation History""", Lines(0))
            Assert.Equal("""Between 09 Mar 2048 to 09 Mar 2048""", Lines(1))
            Assert.StartsWith("""Booking Name"",""Room Category"",""Rooms"",""Arrival"",""Departure"",""Status""", Lines(2))
            ' The type 0, category 1 booking is expected as a one-room Standard tentative
            ' reservation.
            Assert.Contains(Lines, Function(L) L.StartsWith("""History Ormsby"",""Standard"",""1"",") AndAlso L.Contains("""Tentative Reservation"""))
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>Two confirmed, one tentative and one held Suite on the day.</summary>
    Private Shared Sub AddChartBookings(ByVal Day As Date, ByVal Name As String)
        ' All four are one-night stays in category 3 with no room, so they fall on Day only and
        ' are counted against the Suite category's rooms.
        AddBooking(Name & " One", 1, 3, "-", Day, 1)
        AddBooking(Name & " Two", 1, 3, "-", Day, 1)
        AddBooking(Name & " Maybe", 0, 3, "-", Day, 1)
        ' Type 20 is the held booking; only its type differs from the two confirmed ones.
        AddBooking(Name & " Held", 20, 3, "-", Day, 1)
    End Sub

    ''' <summary>
    ''' Sets a from/to pair of date labels through the date dialog, from date first. The test fails
    ''' if either pick raises an error.
    ''' </summary>
    Private Shared Sub SetDates(ByVal FromLabel As Label, ByVal ToLabel As Label, ByVal FromDay As Date, ByVal ToDay As Date)
        Assert.DoesNotContain(WhileShowing(Sub() ClickOn(FromLabel), Sub(F) PickDate(F, FromDay)), Function(S) S.StartsWith("Error"))
        Assert.DoesNotContain(WhileShowing(Sub() ClickOn(ToLabel), Sub(F) PickDate(F, ToDay)), Function(S) S.StartsWith("Error"))
    End Sub

    ''' <summary>
    ''' F7 switches the chart to Suite and the range is set to the three days around Day, giving one
    ''' row per date. Day carries the four chart bookings, and the next day carries two stays with
    ''' rooms and status 1, which the chart counts as check-ins.
    ''' </summary>
    <Fact>
    Public Sub J44_StandardChartCountsTheCategorysBookingsAndBooksFromADay()
        Dim Day As New Date(2048, 5, 10)
        AddChartBookings(Day, "Chart Std")
        ' The next day has a walk-in and a check-in from a booking.
        AddBooking("Chart Std Walkin", 3, 3, "301 STE", Day.AddDays(1), 1, 1)
        AddBooking("Chart Std Arrived", 4, 3, "302 STE", Day.AddDays(1), 1, 1)
        Dim Chart As New frmReservationChart
        Try
            Open(Chart)
            ' The category entries end with a space after the room count, so the exact text 'Suite
            ' [4] ' must be passed for Choose to find it.
            WhileShowing(Sub() Press(Chart, Keys.F7), Sub(F) Choose(F, "Suite [4] "))
            Assert.Equal("Suite [4] ", Chart.lblCategoryTitle.Text)
            ' The range runs from the day before to the day after, giving three rows, one per
            ' date.
            SetDates(Chart.lblFromDate, Chart.lblToDate, Day.AddDays(-1), Day.AddDays(1))
            Assert.Equal(3, Chart.dgvRservationChart.RowCount)
            Dim Row = Grid(Chart.dgvRservationChart).Single(Function(R) R.Cells("colReservationDate").Value = "10 May 2048")
            ' Availability depends on AddTentativeReservation. Suite has 4 rooms and the 2
            ' confirmed bookings always count; with the setting on the tentative one counts too,
            ' giving 4 - 2 - 1 = 1, and with it off 4 - 2 = 2. On this chart the held booking is
            ' not subtracted.
            Assert.Equal(If(objSetting.AddTentativeReservation, 1, 2), CInt(Row.Cells("colAvailableRooms").Value))
            Assert.Equal(2, CInt(Row.Cells("colConfirmed").Value))
            Assert.Equal(1, CInt(Row.Cells("colTentative").Value))
            Assert.Equal(0, CInt(Row.Cells("colCheckIn").Value))
            ' The tariff read is 5000, not the 1000 that AddBooking writes on these rows.
            Assert.Equal(5000.0, CDbl(Row.Cells("colTariff").Value))
            Assert.Equal(MyYellow, Row.DefaultCellStyle.BackColor)
            Assert.Equal(2, CInt(Grid(Chart.dgvRservationChart).Single(Function(R) R.Cells("colReservationDate").Value = "11 May 2048").Cells("colCheckIn").Value))

            ' A double-click on the Confirmed count starts a booking of that day and category.
            Dim Category As Object = Nothing, Arrival As Object = Nothing
            ' The double-click opens a booking form. The handler copies its category and arrival
            ' while the form is showing, then closes it.
            Dim Seen = WhileShowing(Sub() DoubleClickCell(Row.Cells("colConfirmed")),
                         Sub(F)
                             If TypeOf F Is frmReservation Then
                                 Category = CType(F, frmReservation).cmbRoomCategory.SelectedValue
                                 Arrival = CType(F, frmReservation).lblArrivalDate.Tag
                             End If
                             F.Close()
                         End Sub)
            Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))
            ' Category 3 is the Suite chosen with F7, and the arrival is the date of the clicked
            ' row.
            Assert.Equal(3, CInt(Category))
            Assert.Equal(Day, CDate(Arrival).Date)
        Finally
            Chart.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The classic chart has one row per date and one column per category, each column named like
    ''' the category list entry, trailing space included.
    ''' </summary>
    <Fact>
    Public Sub J44_ClassicChartShowsEveryCategoryByDay()
        Dim Day As New Date(2048, 5, 20)
        AddChartBookings(Day, "Chart Classic")
        Dim Chart As New frmReservationClassicChart
        Try
            Open(Chart)
            SetDates(Chart.lblFromDate, Chart.lblToDate, Day.AddDays(-1), Day.AddDays(1))
            Dim Rows = Grid(Chart.dgvRservationChart)
            Assert.Equal(3, Rows.Count)
            ' Cell 0 holds the date followed by a comma and more text, so the row is found by its
            ' date prefix.
            Dim Row = Rows.Single(Function(R) R.Cells(0).Value.ToString.StartsWith("20 May 2048,"))
            ' Each cell reads the available count, three bracketed counts, then the tariff on a
            ' second line. For Suite with the four chart bookings, the count is 4 - 2 - 1 - 1 = 0
            ' with AddTentativeReservation on and 1 with it off, so here the held booking is
            ' subtracted too. Standard, with none of them, shows 5 [0 - 0 - 0].
            Assert.Equal(If(objSetting.AddTentativeReservation, 0, 1) & " [2 - 1 - 1]" & vbNewLine & "Rs. 5000.00", Row.Cells("Suite [4] ").Value)
            Assert.StartsWith("5 [0 - 0 - 0]", Row.Cells("Standard [5] ").Value)
            Assert.Equal(MyYellow, Row.Cells("Suite [4] ").Style.BackColor)
        Finally
            Chart.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Exports the Suite chart, the classic chart and the Analysis chart for one day and compares
    ''' their CSV text.
    ''' </summary>
    <Fact>
    Public Sub J45_ChartsAreExportedFromBothChartsAndAnalysis()
        Dim Day As New Date(2048, 6, 10)
        AddChartBookings(Day, "Chart Export")
        ' A Deluxe day with a confirmed and an in-house night: Analysis adds them up.
        AddBooking("Chart Export Deluxe", 1, 2, "-", Day, 1)
        ' Deluxe gets one confirmed booking and one in-house stay in 201 DLX, both on Day.
        AddBooking("Chart Export Stay", 3, 2, "201 DLX", Day, 1, 1)
        Dim Chart As New frmReservationChart, Classic As New frmReservationClassicChart, Reports As New frmAnalysis
        Try
            Open(Chart)
            WhileShowing(Sub() Press(Chart, Keys.F7), Sub(F) Choose(F, "Suite [4] "))
            SetDates(Chart.lblFromDate, Chart.lblToDate, Day, Day)
            ' The file name is the chart title including the category text and its trailing space,
            ' followed by '.CSV'.
            Dim Lines = Exported("Reservation Chart - Suite [4] .CSV", Sub() Press(Chart, Keys.Control Or Keys.E))
            ' Numbers are written without decimals, as 5000, and the available count follows the
            ' same setting rule as in J44.
            Assert.Equal({"""Reservation Chart - Suite [4] """, """Between 10 Jun 2048 to 10 Jun 2048""",
                          """Reservation Date"",""Available Rooms"",""Confirmed"",""Confirmed Waiting"",""Tentative"",""CheckIn"",""Tariff""",
                          """10 Jun 2048"",""" & If(objSetting.AddTentativeReservation, 1, 2) & """,""2"",""0"",""1"",""0"",""5000"""}, Lines)

            Open(Classic)
            SetDates(Classic.lblFromDate, Classic.lblToDate, Day, Day)
            ' A classic chart cell holds a line break, so one cell spans two lines of the file.
            ' The check on the end therefore joins all the lines again with vbCrLf.
            Lines = Exported("Reservation Chart .CSV", Sub() Press(Classic, Keys.Control Or Keys.E))
            Assert.Equal("""Date"",""Standard [5] "",""Deluxe [5] "",""Suite [4] """, Lines(2))
            Assert.StartsWith("""10 Jun 2048,", Lines(3))
            Assert.EndsWith(""",""" & If(objSetting.AddTentativeReservation, 0, 1) & " [2 - 1 - 1]" & vbCrLf & "Rs. 5000.00""", String.Join(vbCrLf, Lines))

            Open(Reports)
            SetDates(Reports.lblFromDate, Reports.lblToDate, Day, Day)
            ' Analysis gives each category an available count and two bracketed counts. Deluxe's 5
            ' rooms less its two nights on Day leave 3, Suite's 4 rooms less the 2 confirmed
            ' bookings leave 2, and Standard stays at 5.
            Lines = Exported("Reservation Chart.csv", Sub() Reports.cmdReservationChart.PerformClick())
            Assert.Equal({"""Reservation Chart""", """Between 10 Jun 2048 to 10 Jun 2048""",
                          """Reservation Date"",""Standard [5] "",""Deluxe [5] "",""Suite [4] """,
                          """10 Jun 2048"",""5 [0 - 0]"",""3 [2 - 0]"",""2 [2 - 1]"""}, Lines)
        Finally
            Chart.Close()
            Classic.Close()
            Reports.Close()
        End Try
    End Sub

    ''' <summary>The Analysis screen with the date range picked.</summary>
    Private Shared Function OpenAnalysis(ByVal FromDay As Date, ByVal ToDay As Date) As frmAnalysis
        ' Opens Analysis and sets its range; the caller owns the form and must close it.
        Dim Reports As New frmAnalysis
        Open(Reports)
        SetDates(Reports.lblFromDate, Reports.lblToDate, FromDay, ToDay)
        Return Reports
    End Function

    ''' <summary>
    ''' Returns the one export line that contains the text. Single fails if the text is absent or
    ''' appears on more than one line, so each text passed must be unique within the file.
    ''' </summary>
    Private Shared Function LineOf(ByVal Lines As String(), ByVal Text As String) As String
        Return Lines.Single(Function(L) L.Contains(Text))
    End Function

    ''' <summary>
    ''' A two-night stay at 5000 with a room and status 1, and a one-night open booking, both fall
    ''' in January. The arrival and departure reports must list only the first, and the open
    ''' reservation report only the second.
    ''' </summary>
    <Fact>
    Public Sub J46_ArrivalOpenAndDepartureReports()
        AddBooking("Arrival Gunnar", 3, 3, "301 STE", New Date(2046, 1, 10), 2, 1, 5000)
        AddBooking("Open Hadley", 1, 2, "-", New Date(2046, 1, 12), 1, 0, 3000)
        Dim Reports = OpenAnalysis(New Date(2046, 1, 1), New Date(2046, 1, 31))
        Try
            Dim Lines = Exported("Arrival Report.csv", Sub() Reports.cmdCheckIn.PerformClick())
            Assert.Equal("""Between 01 Jan 2046 to 31 Jan 2046""", Lines(0))
            Assert.StartsWith("""Reservation Number"",""Guest Name"",""Room Category"",""Room Title"",""Check In"",""Check Out""", Lines(1))
            Assert.Contains("""Arrival Gunnar"",""Suite"",""301 STE"",", LineOf(Lines, "Gunnar"))
            ' The last column is the stay's total: 2 nights × 5000 = 10000.
            Assert.EndsWith(",""10000""", LineOf(Lines, "Gunnar"))
            Assert.DoesNotContain(Lines, Function(L) L.Contains("Hadley"))

            Lines = Exported("Open Reservation Report.csv", Sub() Reports.cmdOpenReservations.PerformClick())
            Assert.StartsWith("""Confirmed Reservation"",", LineOf(Lines, "Open Hadley"))
            Assert.DoesNotContain(Lines, Function(L) L.Contains("Gunnar"))

            Lines = Exported("Departure Report.csv", Sub() Reports.cmdDeparture.PerformClick())
            Assert.Contains("""Arrival Gunnar"",""Suite"",""301 STE"",", LineOf(Lines, "Gunnar"))
            Assert.DoesNotContain(Lines, Function(L) L.Contains("Hadley"))
        Finally
            Reports.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Four bookings each fit one of the four cancellation reports, and each report must list only
    ''' its own guest. The first three have type 6 nights under master types 1, 3 and 6. The fourth
    ''' is a status 1 stay whose night rows are all marked deleted.
    ''' </summary>
    <Fact>
    Public Sub J47_CancellationReports()
        AddBooking("Cancel Ressie", 6, 1, "-", New Date(2046, 2, 10), 1, 0, 1000, 1)
        AddBooking("Cancel Checkin", 6, 1, "-", New Date(2046, 2, 11), 1, 0, 1000, 3)
        AddBooking("Cancel Whole", 6, 1, "-", New Date(2046, 2, 12), 1, 0, 1000, 6)
        Dim Undone = AddBooking("Cancel Checkout", 3, 2, "203 DLX", New Date(2046, 2, 13), 1, 1, 3000)
        DB.Run("UPDATE tblReservationD SET IsDeleted=1 WHERE ReservationMAutoID=@p0", Undone)
        Dim Reports = OpenAnalysis(New Date(2046, 2, 1), New Date(2046, 2, 28))
        Try
            ' An array of anonymous objects pairs each button with its file name and expected
            ' guest, so one loop runs all four reports.
            For Each Report In {New With {.Button = Reports.cmdCancellationReservation, .Name = "Cancellation Reservation Report", .Guest = "Cancel Ressie"},
                                New With {.Button = Reports.cmdCancellationCheckIn, .Name = "Cancellation Check In Report", .Guest = "Cancel Checkin"},
                                New With {.Button = Reports.cmdCancellation, .Name = "Cancellation Report", .Guest = "Cancel Whole"},
                                New With {.Button = Reports.cmdCancelationCheckOut, .Name = "Cancellation Check Out Report", .Guest = "Cancel Checkout"}}
                Dim Lines = Exported(Report.Name & ".CSV", Sub() Report.Button.PerformClick())
                ' The first two lines hold the title and the range, as in the other exports.
                Assert.Equal({"""" & Report.Name & """", """Between 01 Feb 2046 to 28 Feb 2046"""}, Lines.Take(2))
                ' Only lines containing '"Cancel ' are booking rows of this test. Their second
                ' column, unquoted, must be exactly the report's guest, so a guest belonging to
                ' another report fails the check.
                Assert.Equal({Report.Guest}, Lines.Where(Function(L) L.Contains("""Cancel ")).Select(Function(L) L.Split(","c)(1).Trim(""""c)))
            Next
        Finally
            Reports.Close()
        End Try
    End Sub

    ''' <summary>A checked-out booking with its invoice.</summary>
    Private Shared Function AddCheckedOut(ByVal Guest As String, ByVal CategoryID As Integer, ByVal Room As String, ByVal Arrival As Date, ByVal Nights As Integer, ByVal Tariff As Double, Optional ByVal Balance As Double = 0) As String
        ' Every night is written with type 4 and room status 5; the master row is then marked
        ' checked out with an invoice.
        Dim MAutoID = AddBooking(Guest, 4, CategoryID, Room, Arrival, Nights, 5, Tariff)
        ' The invoice number is 'INV-' plus the guest's second word, so Guest needs at least two
        ' words. The invoice time is 11:00 on the departure day: 10 May plus 2 nights gives 12 May
        ' 11:00, the date J50 expects.
        DB.Run("UPDATE tblReservationM SET IsCheckedOut=1, InvoiceNumber=@p1, InvoiceDateTime=@p2, BalanceAmount=@p3 WHERE ReservationMAutoID=@p0", MAutoID, "INV-" & Guest.Split(" "c)(1), Arrival.AddDays(Nights).AddHours(11), Balance)
        Return MAutoID
    End Function

    ''' <summary>
    ''' Covers four Analysis reports: occupancy and sales for a March checkout, then the daily sale
    ''' and YTD reports for today. These use a probe service row and a booking from last month.
    ''' Finally removes the probe rows and marks that booking's nights deleted.
    ''' </summary>
    <Fact>
    Public Sub J48_OccupancySaleDailyAndYtdReports()
        AddCheckedOut("Occupy Ingram", 1, "101 STD", New Date(2046, 3, 10), 2, 1000)
        Dim Today As Date = DB.GetDateTime
        ' Service 590, titled 'DSR Probe', gives the daily sale report a column the test can find
        ' by name.
        DB.Run("INSERT INTO SL_Services (ServiceAutoID, ServiceID, PropertyID, ServiceTitle, ServicePrintTitle, ServiceUnitPrice, VATPercentage, ServiceTaxPercentage, ServiceChargePercentage, LuxaryTaxPercentage, TransactionModeID) VALUES ('dsr-probe', 590, @p0, 'DSR Probe', 'DSR PROBE', 0, 0, 0, 0, 0, 0)", CurrentUser.LocationID)
        ' A billing row dated now: 123.45 in charges plus 6.17 service tax make the 129.62
        ' transaction amount checked later.
        DB.Run("INSERT INTO SL_BillingDetails (BillingDetailsAutoID, TransactionDateTime, ReferenceMAutoID, ServiceID, ServiceApplicableCharges, VAT, ServiceTax, ServiceCharge, LuxaryTax, DiscountAmount, TransactionAmount, CompanyAutoID, LocationAutoID) VALUES ('dsr-probe', @p0, 'dsr-probe', 590, 123.45, 0, 6.17, 0, 0, 0, 129.62, @p1, @p2)", Today, CurrentUser.OrganizationID, CurrentUser.LocationID)
        Dim Reports = OpenAnalysis(New Date(2046, 3, 1), New Date(2046, 3, 31))
        Dim Corporate As String = Nothing
        Try
            Dim Lines = Exported("Occupancy Summary.CSV", Sub() Reports.cmdOccupancySummary.PerformClick())
            Assert.Equal("""Date"",""Room Category"",""Total Room"",""Guest Count"",""Budgeted"",""Effective"",""Occupied Room"",""New Check IN"",""Continued Room"",""Vacant Room"",""Occupancy%"",""Revenue"",""ARPP"",""ARR""", Lines(2))
            ' On 10 Mar one of the 5 Standard rooms is newly occupied, leaving 4 vacant: 1/5 =
            ' 20.00%. The guest count of 2 is the two adults AddBooking writes on each night.
            Assert.StartsWith("""10 Mar 2046"",""Standard"",""5"",""2"",""1000"",""1000"",""1"",""1"",""0"",""4"",""20.00", Lines(3))
            ' On 11 Mar the same room counts as a continued room rather than a new check-in.
            Assert.StartsWith("""11 Mar 2046"",""Standard"",""5"",""2"",""1000"",""1000"",""1"",""0"",""1"",""4"",", Lines(4))

            Lines = Exported("Sale Summary Reports.CSV", Sub() Reports.cmdSaleSummaryReport.PerformClick())
            Assert.Equal("""Invoice Date"",""Billing Mode"",""Tariff"",""Extra Tarrif"",""Service Tax"",""Luxary Tax"",""Service Charge"",""Discount"",""Effective Tariff"",""Total Amount"",""Refund"",""Gross Amount""", Lines(2))
            ' The sale is dated by the invoice, 10 Mar + 2 nights = 12 Mar. Its tariff is 2 × 1000
            ' = 2000, with nothing added or taken off.
            Assert.Equal("""12 Mar 2046"",""Standard"",""2000"",""0"",""0"",""0"",""0"",""0"",""2000"",""2000"",""0"",""2000""", Lines(3))

            ' The daily sale report is the day's services and checkouts.
            SetDates(Reports.lblFromDate, Reports.lblToDate, Today.Date, Today.Date)
            ' With the range set to today, the daily sale report must include the probe inserted
            ' above.
            Lines = Exported("Daily Sale Report.CSV", Sub() Reports.cmdDSR.PerformClick())
            Dim Columns = Lines(2).Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Dim Probe As Integer = Columns.IndexOf("DSR Probe")
            ' Fails if the column is missing, where IndexOf gives -1, or if it sits in the first
            ' column.
            Assert.True(Probe > 0)
            ' Exactly five rows must follow the header, and the probe column must read 123.45,
            ' 6.17, two zeros and 129.62, the sum 123.45 + 6.17.
            Assert.Equal({"123.45", "6.17", "0", "0", "129.62"}, Lines.Skip(3).Select(Function(L) L.Split(","c)(Probe).Trim(""""c)))

            Lines = Exported("YTD Analysis.csv", Sub() Reports.cmdYTDReports.PerformClick())
            Assert.Equal("""PARTICULARS"",""COUNT"",""ADULTS"",""CHILDREN"",""OCCUPANCY%"",""REVENUE"",""ARPP"",""APP""", Lines(2))
            ' The six rows after the header come in this fixed order, which the indexes below rely
            ' on: Today is Lines(3) and Previous Month is Lines(8).
            Assert.Equal({"Today", "Same Day Previous Year", "Same Day Previous Month", "Month To Date", "Year To Date", "Previous Month"}, Lines.Skip(3).Select(Function(L) L.Split(","c)(0).Trim(""""c)))
            ' Today is expected to show zero in every figure.
            Assert.Equal("""Today"",""0"",""0"",""0"",""0.00%"",""0.00"",""0.00"",""0.00""", Lines(3))
            ' A period's occupancy counts its room nights against its rooms on each of its days.
            Dim LastMonth As Date = New Date(Today.Year, Today.Month, 1).AddMonths(-1)
            ' A checked-out two-night corporate stay from the first of last month gives that month
            ' 2 room nights and 4 adults.
            Corporate = AddBooking("Ytd Corporate", AppENUMS.ReservationType.CORPORATE, 1, "102 STD", LastMonth, 2, AppENUMS.RoomStatus.CHECKED_OUT)
            Lines = Exported("YTD Analysis.csv", Sub() Reports.cmdYTDReports.PerformClick())
            ' Occupancy is room nights × 100 over rooms × days in the month. With 2 nights that is
            ' 200 / (rooms × days); for example, 14 rooms in a 30-day month give 200 / 420 ≈ 0.48,
            ' formatted to two places before the %.
            Assert.StartsWith("""Previous Month"",""2"",""4"",""0"",""" & FormatText(200 / (objBuffer.GetAllRooms.Rows.Count * Date.DaysInMonth(LastMonth.Year, LastMonth.Month)), FormatType.PercentageComplete, 2) & "%""", Lines(8))
        Finally
            ' Marks the corporate nights deleted so that later YTD runs do not count them.
            DB.Run("UPDATE tblReservationD SET IsDeleted=1 WHERE ReservationMAutoID=@p0", Corporate)
            Reports.Close()
            ' Deletes the probe service and billing row by their fixed ID 'dsr-probe'.
            DB.Run("DELETE FROM SL_Services WHERE ServiceAutoID='dsr-probe'")
            DB.Run("DELETE FROM SL_BillingDetails WHERE BillingDetailsAutoID='dsr-probe'")
        End Try
    End Sub

    ''' <summary>
    ''' A two-night Deluxe stay at 3000 per night, with 100 off each night, gets a service 502 bill
    ''' and a service 500 bill on its first night. The reports must place these in their own columns
    ''' and totals.
    ''' </summary>
    <Fact>
    Public Sub J49_BillingServiceAndDiscountReports()
        Dim Day As New Date(2046, 4, 10)
        Dim MAutoID = AddBooking("Billing Jansen", 4, 2, "202 DLX", Day, 2, 1, 3000)
        DB.Run("UPDATE tblReservationD SET DiscountAmount=100, NetAmount=2900 WHERE ReservationMAutoID=@p0", MAutoID)
        ' The billing rows need a detail ID, and MIN picks one of the stay's night rows.
        Dim DAutoID As String = DB.Run("SELECT MIN(ReservationDAutoID) FROM tblReservationD WHERE ReservationMAutoID=@p0", MAutoID).Rows(0)(0)
        For Each Bill In {New With {.ID = 502, .Amount = 150.0, .Tax = 7.5}, New With {.ID = 500, .Amount = 500.0, .Tax = 25.0}}
            ' Each bill's transaction amount is its charge plus tax: 150 + 7.5 = 157.5 and 500 +
            ' 25 = 525.
            DB.Run("INSERT INTO SL_BillingDetails (BillingDetailsAutoID, TransactionDateTime, ReferenceMAutoID, ReferenceDAutoID, ServiceID, ServiceApplicableCharges, VAT, ServiceTax, ServiceCharge, LuxaryTax, DiscountAmount, TransactionAmount, CompanyAutoID, LocationAutoID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 0, @p6, 0, 0, 0, @p7, @p8, @p9)",
                   Guid.NewGuid.ToString, Day.AddHours(15), MAutoID, DAutoID, Bill.ID, Bill.Amount, Bill.Tax, Bill.Amount + Bill.Tax, CurrentUser.OrganizationID, CurrentUser.LocationID)
        Next
        Dim Reports = OpenAnalysis(New Date(2046, 4, 1), New Date(2046, 4, 30))
        Try
            ' Columns are found by header name rather than position, so the checks do not depend
            ' on how many service columns the report adds.
            Dim Lines = Exported("All Billing Details.CSV", Sub() Reports.cmdAllBillingDetailsGrouped.PerformClick())
            Dim Header = Lines(2).Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Dim Row = LineOf(Lines, "Billing Jansen").Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            ' A tariff of 6500 is the two nights at 3000 plus the 500 bill.
            Assert.Equal("6500", Row(Header.IndexOf("Tariff")))
            Assert.Equal("157.5", Row(Header.IndexOf("Laundry Total")))
            ' 6482.5 matches 6500 + the 157.5 laundry total + the 25 tax on the 500 bill − the 200
            ' discount.
            Assert.Equal("6482.5", Row(Header.IndexOf("Effective Tarrif")))

            Lines = Exported("All Billing Details(Room Category Wise).CSV", Sub() Reports.cmdAllBillingDetails.PerformClick())
            Header = Lines(2).Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Row = LineOf(Lines, "Billing Jansen").Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Assert.Equal("Deluxe", Row(Header.IndexOf("Room Category")))
            Assert.Equal("157.5", Row(Header.IndexOf("Laundry Total")))

            Lines = Exported("Room Service Details.CSV", Sub() Reports.cmdRoomServiceDetails.PerformClick())
            ' The 502 bill is listed as Laundry and the 500 bill as Extra Bed, each with its
            ' charge before tax.
            Assert.Contains("""Billing Jansen"",""Laundry"",""150"",", LineOf(Lines, "Laundry"))
            Assert.Contains("""Billing Jansen"",""Extra Bed"",""500"",", LineOf(Lines, "Extra Bed"))

            Lines = Exported("Room Service Summary.CSV", Sub() Reports.cmdRoomServiceSummary.PerformClick())
            Assert.StartsWith("""Extra Bed"",""500"",", LineOf(Lines, "Extra Bed"))
            Assert.StartsWith("""Laundry"",""150"",", LineOf(Lines, "Laundry"))
            ' The total row adds the two charges: 500 + 150 = 650.
            Assert.StartsWith("""Total"",""650"",", LineOf(Lines, "Total"))

            Lines = Exported("Discount Report.CSV", Sub() Reports.cmdDiscountReport.PerformClick())
            Assert.StartsWith("""Billing Jansen"",", LineOf(Lines, "Jansen"))
            ' The discount is 2 × 100 = 200 and the net is 2 × 2900 = 5800, taken from the updated
            ' night rows.
            Assert.EndsWith(",""200"",""5800""", LineOf(Lines, "Jansen"))
        Finally
            Reports.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A checked-out two-night stay at 3000 per night with a 2500 balance, paid by a 1000 cash
    ''' advance and a 500 card payment. The collection report splits the payments by mode and kind,
    ''' and the aging report shows the invoice and its balance.
    ''' </summary>
    <Fact>
    Public Sub J50_CollectionAndAgingReports()
        Dim MAutoID = AddCheckedOut("Collect Kowalski", 2, "204 DLX", New Date(2046, 5, 10), 2, 3000, 2500)
        Dim Accounts As New AccountsLib(MAutoID)
        ' The advance is dated on arrival and tagged ADVANCE, and the card payment two days later
        ' is tagged NORMAL. PayModes.CreditCard is converted with CType because AddVoucher takes
        ' an AccountsLib.PayMode.
        Accounts.AddVoucher(MAutoID, AccountsLib.VoucherType.Reservation, New Date(2046, 5, 10), 1000, "Advance", 0, AccountsLib.VoucherTag.ADVANCE, AccountsLib.PayMode.CASH, False, Nothing)
        Accounts.AddVoucher(MAutoID, AccountsLib.VoucherType.Accounts, New Date(2046, 5, 12), 500, "Card", 0, AccountsLib.VoucherTag.NORMAL, CType(PayModes.CreditCard, AccountsLib.PayMode), False, Nothing)
        Dim Reports = OpenAnalysis(New Date(2046, 5, 1), New Date(2046, 5, 31))
        Try
            Dim Lines = Exported("Collection Report.CSV", Sub() Reports.cmdCollectionReports.PerformClick())
            Dim Header = Lines(2).Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Dim Row = LineOf(Lines, "Collect Kowalski").Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            ' The row is dated by the invoice, 12 May, which is AddCheckedOut's 10 May + 2 nights.
            Assert.Equal("12 May 2046", Row(Header.IndexOf("Invoice Date")))
            Assert.Equal("1000", Row(Header.IndexOf("Cash")))
            Assert.Equal("500", Row(Header.IndexOf("Credit Card")))
            Assert.Equal("500", Row(Header.IndexOf("Full")))
            Assert.Equal("1000", Row(Header.IndexOf("Advance")))
            ' The total of 1500 is the 1000 cash advance plus the 500 card payment.
            Assert.Equal("1500", Row(Header.IndexOf("Total Amount")))

            Lines = Exported("Aging Report.CSV", Sub() Reports.cmdAging.PerformClick())
            Header = Lines(2).Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Row = LineOf(Lines, "Collect Kowalski").Split(","c).Select(Function(C) C.Trim(""""c)).ToList
            Assert.Equal("INV-Kowalski", Row(Header.IndexOf("Invoice Number")))
            Assert.Equal("10 May 2046", Row(Header.IndexOf("Check In Date")))
            Assert.Equal("12 May 2046", Row(Header.IndexOf("Check Out Date")))
            ' Net 6000 = 2 nights × 3000. The balance is the 2500 written by AddCheckedOut, not
            ' one worked out from the payments.
            Assert.Equal("6000", Row(Header.IndexOf("Net Amount")))
            Assert.Equal("2500", Row(Header.IndexOf("Balance Amount")))
        Finally
            Reports.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Searches the guest history by the mobile number AddBooking gave the booking, expecting
    ''' exactly one match.
    ''' </summary>
    <Fact>
    Public Sub J57_GuestHistoryFindsAGuestByMobileNumber()
        Dim MAutoID = AddBooking("History Pemberton", 1, 1, "-", New Date(2048, 8, 3), 2)
        ' The number is read back from the master row rather than rebuilt, since AddBooking builds
        ' it from String.GetHashCode, which may differ between processes.
        Dim Mobile As String = DB.Run("SELECT MobileNumber FROM tblReservationM WHERE ReservationMAutoID=@p0", MAutoID).Rows(0)(0)
        Dim Screen As New frmReservationHistory
        Try
            Open(Screen)
            Screen.txtSearch.Text = Mobile
            Assert.DoesNotContain(WhileShowing(Sub() ClickOn(Screen.lblSearch)), Function(S) S.StartsWith("Error"))
            Dim Row = Assert.Single(Grid(Screen.dgvReservationHistory))
            Assert.Equal("History Pemberton", Row.Cells("colBookingName").Value)
            Assert.Equal("Standard", Row.Cells("colCatagory").Value)
            Assert.Equal("Confirmed Reservation", Row.Cells("colStatus").Value)
            ' Departure is noon after the last night: 3 Aug + 2 nights = 5 Aug 12:00.
            Assert.Equal(New Date(2048, 8, 5, 12, 0, 0), CDate(Row.Cells("colDeparture").Value))
        Finally
            Screen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+R on the chart opens the reservation report form. The handler selects the list report
    ''' for September, records the filters the form then shows and exports the list before closing
    ''' the form.
    ''' </summary>
    <Fact>
    Public Sub J58_ChartCtrlROpensTheReservationListExport()
        AddBooking("Listed Quennell", 1, 2, "-", New Date(2048, 9, 14), 2, 0, 3000)
        Dim Chart As New frmReservationChart, Filters As String = Nothing, Lines As String() = Nothing
        Try
            Open(Chart)
            Dim Seen = WhileShowing(Sub() Press(Chart, Keys.Control Or Keys.R),
                                    Sub(F)
                                        Dim Screen = TryCast(F, frmReservationReport)
                                        If Screen IsNot Nothing Then
                                            Screen.rbReservationList.Checked = True
                                            SetDates(Screen.lblFromDate, Screen.lblToDate, New Date(2048, 9, 1), New Date(2048, 9, 30))
                                            ' The filters list what the chosen dates hold.
                                            Filters = Screen.cmbCatagory.Text & "/" & Screen.cmbReservation.Text
                                            ' The file name carries the chosen reservation filter
                                            ' in brackets.
                                            Lines = Exported("Reservation List [Confirmed Reservation].csv", Sub() ClickOn(Screen.lblReport))
                                        End If
                                        F.Close()
                                    End Sub)
            Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))
            Assert.Equal("Deluxe/Confirmed Reservation", Filters)
            Assert.Equal("""Between 01 Sep 2048 to 30 Sep 2048""", Lines(1))
            Assert.Contains("""Listed Quennell""", LineOf(Lines, "Quennell"))
            ' The last column is 2 nights × 3000 = 6000.
            Assert.EndsWith(",""6000""", LineOf(Lines, "Quennell"))
        Finally
            Chart.Close()
        End Try
    End Sub
End Class

''' <summary>What the lookup and setup tests share: driving forms as a user does, and making bookings.</summary>
Friend Module FormDriver
    ''' <summary>Answers the date dialog with the day.</summary>
    Sub PickDate(ByVal Dialog As Form, ByVal Day As Date)
        ' Uses the first MonthCalendar found anywhere in the dialog. Without one, the date is left
        ' as it is and the dialog is still answered OK.
        Dim Calendar = AllControls(Dialog).OfType(Of MonthCalendar).FirstOrDefault
        If Calendar IsNot Nothing Then Calendar.SetDate(Day)
        Reply(Dialog, "OK")
    End Sub

    ''' <summary>Picks the entry of a choice list; a dialog without it is closed.</summary>
    Sub Choose(ByVal Dialog As Form, ByVal Entry As String)
        Dim List = AllControls(Dialog).OfType(Of ListBox).FirstOrDefault
        ' Items.IndexOf returns -1 when the entry is missing, which leaves nothing selected.
        If List IsNot Nothing Then List.SelectedIndex = List.Items.IndexOf(Entry)
        ' With no list or no match, the dialog is closed without OK, so the choice is abandoned
        ' rather than a wrong entry picked.
        If List Is Nothing OrElse List.SelectedIndex < 0 Then Dialog.Close() Else Reply(Dialog, "OK")
    End Sub

    ''' <summary>Clicks the dialog's button whose text starts with Caption; a dialog without one is closed.</summary>
    Sub Reply(ByVal Dialog As Form, ByVal Caption As String)
        ' Matches on the start of the text, so a caption with more after 'Yes' or 'OK' still
        ' matches. The first such button in control order is clicked.
        Dim Button = AllControls(Dialog).OfType(Of Button).FirstOrDefault(Function(B) B.Text.StartsWith(Caption))
        ' Closing the dialog when no button matches keeps an unexpected dialog from blocking the
        ' test.
        If Button Is Nothing Then Dialog.Close() Else Button.PerformClick()
    End Sub

    ''' <summary>Opens the form modeless; it must show no error.</summary>
    Sub Open(ByVal Screen As Form)
        ' Show returns at once and the form stays open; each caller closes it in its Finally
        ' block.
        Assert.DoesNotContain(WhileShowing(Sub() Screen.Show()), Function(S) S.StartsWith("Error"))
    End Sub

    Sub SelectRow(ByVal View As DataGridView, ByVal Column As String, ByVal Value As String)
        ' Makes current the first row whose cell text equals Value, which is how the forms read
        ' the selection. A missing value makes First throw.
        View.CurrentCell = View.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(Column).Value.ToString = Value).Cells(Column)
    End Sub

    ''' <summary>The lines of the CSV file the action writes into the output folder.</summary>
    Function Exported(ByVal FileName As String, ByVal Action As Action) As String()
        Dim FullName As String = Path.Combine(SqlDatabase.OutputFolder(), FileName)
        ' Deleting first means the later existence check proves that this action wrote the file;
        ' File.Delete does nothing when the file is absent.
        File.Delete(FullName)
        Assert.DoesNotContain(WhileShowing(Action), Function(S) S.StartsWith("Error"))
        Assert.True(File.Exists(FullName), FileName & " was not written")
        Return File.ReadAllLines(FullName)
    End Function

    ''' <summary>A booking (tblReservationM and one tblReservationD row a night, 12:00 to 12:00) of one room.</summary>
    Function AddBooking(ByVal Guest As String, ByVal TypeID As Integer, ByVal CategoryID As Integer, ByVal Room As String, ByVal Arrival As Date, ByVal Nights As Integer,
                        Optional ByVal RoomStatusID As Integer = 0, Optional ByVal Tariff As Double = 1000, Optional ByVal MasterTypeID As Integer = -1) As String
        ' A fresh GUID per booking keeps repeated runs and same-named guests apart, and its first
        ' four characters also go into the reservation number.
        Dim MAutoID As String = Guid.NewGuid.ToString
        ' A MasterTypeID below 0, the default, gives the master row the same type as the nights;
        ' J47 passes it to set a different master type. The mobile number is '98' followed by the
        ' name's hash padded to eight digits.
        DB.Run("INSERT INTO tblReservationM (ReservationMAutoID, PropertyID, ReservationTypeID, ReservationNumber, ReservationDateTime, GuestName, MobileNumber, BillingInstructionID, ReservationReferenceTypeID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 0, 0)",
               MAutoID, CurrentUser.LocationID, If(MasterTypeID < 0, TypeID, MasterTypeID), Arrival.ToString("yyMMdd") & "-" & MAutoID.Substring(0, 4), Arrival.Date, Guest, "98" & Math.Abs(Guest.GetHashCode).ToString("00000000"))
        ' Every night row carries the whole stay's check-in and check-out, from noon on arrival to
        ' noon after the last night. For example, 10 Jan with 2 nights runs to 12 Jan 12:00.
        Dim CheckIn As Date = Arrival.Date.AddHours(12), CheckOut As Date = Arrival.Date.AddDays(Nights).AddHours(12)
        ' Writes one detail row per night, each with ArrivalDateTime at noon on its own day; zero
        ' nights writes the master row only.
        For Night As Integer = 0 To Nights - 1
            DB.Run("INSERT INTO tblReservationD (ReservationDAutoID, ReservationMAutoID, PropertyID, ReservationTypeID, RoomStatusID, GuestName, ArrivalDateTime, CheckInDateTime, CheckOutDateTime, RoomCategoryID, RoomTitle, Adults, Children, ApplicableTariff, ActualTariff, ExtraGuestTarrif, LuxaryTax, ServiceTax, ServiceCharge, DiscountPercentage, DiscountAmount, NetAmount) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, 2, 0, @p11, @p11, 0, 0, 0, 0, 0, 0, @p11)",
                   Guid.NewGuid.ToString, MAutoID, CurrentUser.LocationID, TypeID, RoomStatusID, Guest, CheckIn.AddDays(Night), CheckIn, CheckOut, CategoryID, Room, Tariff)
        Next
        Return MAutoID
    End Function

    ''' <summary>The room of each night of the booking, in night order.</summary>
    Function RoomsOf(ByVal MAutoID As String) As String()
        ' Deleted nights are skipped and rows are ordered by ArrivalDateTime, so the array lists
        ' the rooms night by night.
        Return DB.Run("SELECT RoomTitle FROM tblReservationD WHERE ReservationMAutoID=@p0 AND IsDeleted=0 ORDER BY ArrivalDateTime", MAutoID).Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray
    End Function
End Module
