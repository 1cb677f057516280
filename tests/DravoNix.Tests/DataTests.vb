''' <summary>Saving and loading through the program's entity classes and the Buffer/DefaultModule queries.</summary>
<Collection("Server")>
Public Class DataTests

    ''' <summary>Runs Body and fails when it opened any dialog (an error shown by the program).</summary>
    Private Shared Sub Quiet(ByVal Body As Action)
        ' The body runs inside WhileShowing, and the collection it returns must be empty. Every
        ' other test therefore wraps its database calls in Quiet, so that a dialog the program
        ' raises fails the test.
        Assert.Empty(WhileShowing(Body))
    End Sub

    ''' <summary>One tblReservationD night written by ReservationD.Update; returns its key.</summary>
    Private Shared Function AddNight(ByVal MAutoID As String, ByVal Room As String, ByVal CategoryID As Integer, ByVal Arrival As Date, ByVal TypeID As Integer, ByVal NetAmount As Double) As String
        ' The night is built field by field and saved with Update. The key is read only
        ' afterwards, so callers get the key of the saved row.
        Dim D As New ReservationD
        D.ReservationMAutoID = MAutoID
        D.PropertyID = CurrentUser.LocationID
        D.ReservationTypeID = TypeID
        D.RoomStatusID = AppENUMS.RoomStatusID.OPEN
        D.GuestName = "Guest " & Room
        D.ArrivalDateTime = Arrival
        D.CheckInDateTime = Arrival
        ' Check-out is always noon on the day after arrival, whatever the arrival hour. For
        ' example, an arrival at 2040-03-15 14:00 checks out at 2040-03-16 12:00.
        D.CheckOutDateTime = Arrival.Date.AddDays(1).AddHours(12)
        D.RoomCategoryID = CategoryID
        D.RoomTitle = Room
        D.Adults = 2
        D.NetAmount = NetAmount
        D.Update()
        Return D.ReservationDAutoID
    End Function

    <Fact>
    Public Sub ReservationIsWrittenAndReadBackWithItsValues()
        ' Both keys are set inside the lambda and captured here, so the Finally block can delete
        ' the rows that the first Quiet wrote.
        Dim MKey As String = Nothing, DKey As String = Nothing
        ' The fixed time has non-zero seconds, so the exact Date comparisons below catch any loss
        ' of seconds in storage.
        Dim Booked As New Date(2039, 11, 5, 10, 20, 30)
        Quiet(Sub()
                  Dim M As New ReservationM
                  M.PropertyID = CurrentUser.LocationID
                  M.ReservationTypeID = 1
                  M.IsCheckedOut = True
                  M.ReservationNumber = "391105-07"
                  M.ReservationDateTime = Booked
                  M.GuestName = "Zoë Müller"
                  M.City = "Pune"
                  M.BillingInstructionID = 2
                  M.InvoiceDateTime = Booked.AddDays(3)
                  ' The master is saved first because the detail below takes its
                  ' ReservationMAutoID from the key that this save produces.
                  M.Update()
                  MKey = M.ReservationMAutoID

                  Dim D As New ReservationD
                  D.ReservationMAutoID = MKey
                  D.PropertyID = CurrentUser.LocationID
                  D.ReservationTypeID = 1
                  D.GuestName = "Zoë Müller"
                  D.ArrivalDateTime = Booked.AddDays(1)
                  D.CheckInDateTime = Booked.AddDays(1).AddHours(4)
                  ' Arrival is 2039-11-06 10:20:30 and check-in is four hours later, at 14:20:30.
                  ' Check-out is a separate literal date, so each of the three columns is checked
                  ' on its own.
                  D.CheckOutDateTime = New Date(2039, 11, 8, 11, 0, 0)
                  D.RoomCategoryID = 2
                  D.RoomTitle = "204 DLX"
                  D.Adults = 3
                  D.Children = 1
                  D.ApplicableTariff = 2499.75
                  D.DiscountPercentage = 12.5
                  ' NetAmount is set directly, not computed here. 2187.28 is 2499.75 less 12.5%
                  ' (2187.28125), rounded to cents.
                  D.NetAmount = 2187.28
                  D.Update()
                  DKey = D.ReservationDAutoID
              End Sub)
        ' The Try starts only after both inserts have finished, so the Finally block deletes rows
        ' that exist.
        Try
            Quiet(Sub()
                      ' Both entities are reloaded through their key constructors, so these
                      ' asserts read stored values, not the objects written above.
                      Dim M As New ReservationM(MKey)
                      Assert.Equal(MKey, M.ReservationMAutoID)
                      Assert.Equal("Zoë Müller", M.GuestName)
                      Assert.Equal("391105-07", M.ReservationNumber)
                      Assert.Equal("Pune", M.City)
                      Assert.Equal(2, M.BillingInstructionID)
                      Assert.True(M.IsCheckedOut)
                      Assert.Equal(Booked, M.ReservationDateTime)
                      Assert.Equal(Booked.AddDays(3), M.InvoiceDateTime)

                      Dim D As New ReservationD(DKey)
                      Assert.Equal(MKey, D.ReservationMAutoID)
                      Assert.Equal("204 DLX", D.RoomTitle)
                      Assert.Equal(2, D.RoomCategoryID)
                      Assert.Equal(3, D.Adults)
                      Assert.Equal(1, D.Children)
                      ' The doubles are compared exactly, so the tariff, discount and net amount
                      ' must survive storage with no rounding.
                      Assert.Equal(2499.75, D.ApplicableTariff)
                      Assert.Equal(12.5, D.DiscountPercentage)
                      Assert.Equal(2187.28, D.NetAmount)
                      Assert.False(D.IsDeleted)
                      Assert.Equal(Booked.AddDays(1), D.ArrivalDateTime)
                      Assert.Equal(Booked.AddDays(1).AddHours(4), D.CheckInDateTime)
                      Assert.Equal(New Date(2039, 11, 8, 11, 0, 0), D.CheckOutDateTime)
                  End Sub)
        Finally
            ' The detail is deleted before its master, each through a fresh instance that is given
            ' only the key.
            Call New ReservationD().Delete(DKey)
            Call New ReservationM().Delete(MKey)
        End Try
    End Sub

    <Fact>
    Public Sub OccupancyShowsABookedRoomOnItsDayOnly()
        Dim DKey As String = Nothing
        ' The master key is a random Guid with no ReservationM row behind it, so the night stands
        ' alone. It is room 103 STD, arriving 2040-03-15 at 14:00.
        Quiet(Sub() DKey = AddNight(Guid.NewGuid.ToString, "103 STD", 1, New Date(2040, 3, 15, 14, 0, 0), AppENUMS.ReservationType.CONFIRMED_RESERVATION, 2000))
        Try
            Dim Board As Buffer = Nothing
            ' RoomOn reloads the board for the given day and returns the first 103 STD row.
            ' Indexing with (0) throws if the room is absent. Board is captured and assigned
            ' inside the next Quiet before RoomOn is first called.
            Dim RoomOn = Function(Day As Date) As DataRow
                             Board.LoadOccupancyTable(Day)
                             Return Board.GetOccupancyTable.Select("RoomTitle='103 STD'")(0)
                         End Function
            Quiet(Sub()
                      Board = New Buffer
                      ' 09:00 on the arrival day is before the 14:00 arrival, yet the same day.
                      Dim Row As DataRow = RoomOn(New Date(2040, 3, 15, 9, 0, 0))
                      Assert.Equal(DKey, Row("ReservationDAutoID").ToString)
                      Assert.Equal("Guest 103 STD", Row("GuestName").ToString)
                      ' On the arrival day the room shows this reservation as an expected
                      ' check-in.
                      Assert.Equal(CInt(AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN), CInt(Row("OccupancyStatusID")))
                      ' 09:00 the next day is less than 24 hours after the arrival, but another day.
                      For Each Other As Date In {New Date(2040, 3, 16, 9, 0, 0), New Date(2040, 3, 14, 20, 0, 0)}
                          ' Two other times are checked: 2040-03-16 09:00, which is 19 hours after
                          ' arrival, and 2040-03-14 20:00, the evening before. Both must show the
                          ' room vacant and clean, without this reservation's key.
                          Row = RoomOn(Other)
                          Assert.NotEqual(DKey, Row("ReservationDAutoID").ToString)
                          Assert.Equal(CInt(AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM), CInt(Row("OccupancyStatusID")))
                      Next
                  End Sub)
        Finally
            Call New ReservationD().Delete(DKey)
        End Try
    End Sub

    <Fact>
    Public Sub AvailableRoomsLeaveOutTheRoomBookedThatDay()
        Dim DKey As String = Nothing
        Quiet(Sub() DKey = AddNight(Guid.NewGuid.ToString, "102 STD", 1, New Date(2040, 4, 10, 14, 0, 0), AppENUMS.ReservationType.CONFIRMED_RESERVATION, 2000))
        Try
            Quiet(Sub()
                      ' The day is passed as a short-date string. Titles keep the order the table
                      ' returns, and Assert.Equal compares the arrays in order.
                      Dim Rooms = Function(Day As String) DefaultModule.objBuffer.GetAvailableRooms(1, Day).Rows.Cast(Of DataRow).Select(Function(R) R("RoomTitle").ToString).ToArray
                      ' 102 STD is missing on 2040-04-10. It is listed again on 2040-04-11,
                      ' although AddNight sets check-out for noon that day, so the checkout day
                      ' counts as free.
                      Assert.Equal({"101 STD", "103 STD", "104 STD", "105 STD"}, Rooms(FormatText(New Date(2040, 4, 10), FormatType.ShortDate)))
                      Assert.Equal({"101 STD", "102 STD", "103 STD", "104 STD", "105 STD"}, Rooms(FormatText(New Date(2040, 4, 11), FormatType.ShortDate)))
                  End Sub)
        Finally
            Call New ReservationD().Delete(DKey)
        End Try
    End Sub

    <Fact>
    Public Sub CurrentPriceListIsTheDefaultOrTodaysListInItsHours()
        ' Today is taken from the database's date and time, cut to midnight. All the hours below
        ' are offsets from it.
        Dim ThisDay As Date = DB.GetDateTime(0).Date
        ' Before any extra list is saved, noon resolves to list 1.
        Quiet(Sub() Assert.Equal(1, DefaultModule.GetCurrentPriceListID(ThisDay.AddHours(12))))
        Dim Weekdays As Char() = "0000000".ToCharArray
        ' DayOfWeek counts from Sunday as 0, so only today's character becomes 1. On a Wednesday
        ' (3), the string is "0001000".
        Weekdays(ThisDay.DayOfWeek) = "1"c
        ' The special list covers today only, from 10:00 to 14:00.
        Dim Special As New PriceList With {.PriceListTitleID = 2, .PriceListTitle = "Today only", .ActivationDate = ThisDay, .ExpiryDate = ThisDay,
                                           .StartTime = ThisDay.AddHours(10), .EndTime = ThisDay.AddHours(14), .WeekDays = New String(Weekdays),
                                           .CompanyAutoID = CurrentUser.OrganizationID, .LocationAutoID = CurrentUser.LocationID}
        Quiet(Sub() Special.Update())
        Dim Evening As PriceList = Nothing
        Try
            Quiet(Sub()
                      ' Noon falls inside the special window, so list 2 is chosen. At 16:00 the
                      ' hours no longer fit, and tomorrow at noon the expiry date has passed, so
                      ' both fall back to 1.
                      Assert.Equal(2, DefaultModule.GetCurrentPriceListID(ThisDay.AddHours(12)))
                      Assert.Equal(1, DefaultModule.GetCurrentPriceListID(ThisDay.AddHours(16)))
                      Assert.Equal(1, DefaultModule.GetCurrentPriceListID(ThisDay.AddDays(1).AddHours(12)))
                  End Sub)
            ' A later list whose hours fit is taken when the first list of the day does not fit.
            Evening = New PriceList With {.PriceListTitleID = 3, .PriceListTitle = "Evenings", .ActivationDate = ThisDay, .ExpiryDate = ThisDay.AddDays(1),
                                          .StartTime = ThisDay.AddHours(15), .EndTime = ThisDay.AddHours(20), .WeekDays = "1111111",
                                          .CompanyAutoID = CurrentUser.OrganizationID, .LocationAutoID = CurrentUser.LocationID}
            ' Evening covers today and tomorrow from 15:00 to 20:00 on all seven days. At 16:00
            ' the special list misses and Evening fits, giving 3.
            Quiet(Sub() Evening.Update())
            Quiet(Sub() Assert.Equal(3, DefaultModule.GetCurrentPriceListID(ThisDay.AddHours(16))))
        Finally
            ' Special is always deleted. Evening is deleted only when the Try got far enough to
            ' create it.
            Special.Delete(Special.PriceListAutoID)
            If Evening IsNot Nothing Then Evening.Delete(Evening.PriceListAutoID)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsBitsAreWrittenAndReadBack()
        ' Both objects load the same stored settings. Original is kept unchanged so the Finally
        ' block can write it back.
        Dim Original As Settings = Nothing, Changed As Settings = Nothing
        Quiet(Sub()
                  Original = New Settings
                  Changed = New Settings
              End Sub)
        ' Sound and RefreshRatesforExtendStay are flipped against what is stored, so a missed
        ' write is caught whichever value was there. The other two are set to fixed values.
        Changed.Sound = Not Original.Sound
        Changed.GroupBillingDetails = True
        Changed.VATOnDiscountedAmount = False
        Changed.RefreshRatesforExtendStay = Not Original.RefreshRatesforExtendStay
        Try
            Quiet(Sub()
                      Changed.Update()
                      Dim ReadBack As New Settings
                      ' The read-back must load the same settings row that was just changed.
                      Assert.Equal(Original.SettingGAutoID, ReadBack.SettingGAutoID)
                      Assert.Equal(Not Original.Sound, ReadBack.Sound)
                      Assert.True(ReadBack.GroupBillingDetails)
                      Assert.False(ReadBack.VATOnDiscountedAmount)
                      Assert.Equal(Not Original.RefreshRatesforExtendStay, ReadBack.RefreshRatesforExtendStay)
                      ' LTOnDiscountedAmount was not touched, so it must keep its original value,
                      ' showing the changed bits leave their neighbours alone.
                      Assert.Equal(Original.LTOnDiscountedAmount, ReadBack.LTOnDiscountedAmount)
                  End Sub)
        Finally
            ' Writing Original back restores every bit this test changed.
            Quiet(Sub() Original.Update())
        End Try
    End Sub

    <Fact>
    Public Sub AccountDetailsSumRoomsBillingAndVouchers()
        ' Two random master keys, with no ReservationM rows, group the nights, bills and vouchers.
        Dim M1 As String = Guid.NewGuid.ToString, M2 As String = Guid.NewGuid.ToString
        Dim Keys As New List(Of String), Bills As New List(Of String)
        Quiet(Sub()
                  Dim Day As Date = ApplicationEssential.MyTodaysDate
                  Keys.Add(AddNight(M1, "201 DLX", 2, Day, AppENUMS.ReservationType.CHECK_IN, 3000))
                  Keys.Add(AddNight(M1, "202 DLX", 2, Day, AppENUMS.ReservationType.CHECK_IN, 1500))
                  ' The cancelled night of 999 must not count. M1's net amount is 3000 + 1500 =
                  ' 4500.
                  Keys.Add(AddNight(M1, "203 DLX", 2, Day, AppENUMS.ReservationType.CANCELLED, 999))
                  Keys.Add(AddNight(M2, "301 STE", 3, Day, AppENUMS.ReservationType.CHECK_IN, 2000))
                  ' Two bills of 250 and 120.5 on M1 make billing charges of 370.5.
                  For Each Amount As Double In {250, 120.5}
                      Dim Bill As New BillingDetails With {.ReferenceMAutoID = M1, .ServiceID = 502, .TransactionAmount = Amount, .LocationAutoID = CurrentUser.LocationID}
                      Bill.Update()
                      Bills.Add(Bill.BillingDetailsAutoID)
                  Next
                  Dim Accounts As New AccountsLib(M1, GetYearID(Day, 4))
                  ' An advance of 1000 and a refund of 200 give a received amount of 1000 − 200 =
                  ' 800.
                  Accounts.AddVoucher(M1, AccountsLib.VoucherType.Reservation, Day, 1000, "Advance", 0, AccountsLib.VoucherTag.ADVANCE, AccountsLib.PayMode.CASH, False, Nothing)
                  Accounts.AddVoucher(M1, AccountsLib.VoucherType.SALE, Day, 200, "Refund", 0, AccountsLib.VoucherTag.NORMAL, AccountsLib.PayMode.CASH, False, Nothing)
              End Sub)
        Try
            Quiet(Sub()
                      ' The keys are passed as a quoted, comma-separated list, 'M1','M2', and one
                      ' row comes back per key.
                      Dim Details As DataTable = DefaultModule.GetAccountDetails("'" & M1 & "','" & M2 & "'")
                      Assert.Equal(2, Details.Rows.Count)
                      Dim First As DataRow = Details.Select("ReferenceAutoID='" & M1 & "'")(0)
                      Assert.Equal(4500.0, CDbl(First("NetAmount")))
                      Assert.Equal(370.5, CDbl(First("BillingCharges")))
                      Assert.Equal(800.0, CDbl(First("ReciveAmount")))
                      ' The balance is the net amount plus billing charges minus the amount
                      ' received: 4500 + 370.5 − 800 = 4070.5.
                      Assert.Equal(4070.5, CDbl(First("BalanceAmount")))
                      Dim Second As DataRow = Details.Select("ReferenceAutoID='" & M2 & "'")(0)
                      Assert.Equal(2000.0, CDbl(Second("NetAmount")))
                      Assert.Equal(0.0, CDbl(Second("BillingCharges")))
                      ' M2 has neither bills nor vouchers, so its balance equals its net amount of
                      ' 2000.
                      Assert.Equal(2000.0, CDbl(Second("BalanceAmount")))
                  End Sub)
        Finally
            ' Every night and bill key collected above is deleted, including the cancelled night.
            Keys.ForEach(Sub(K) Call New ReservationD().Delete(K))
            Bills.ForEach(Sub(K) Call New BillingDetails().Delete(K))
        End Try
    End Sub

    <Fact>
    Public Sub AFailingStatementShowsTheServerErrorAndSavesNothing()
        ' The reservation is built outside Quiet and never saved successfully, so its key is the
        ' only trace the count below can look for.
        Dim D As New ReservationD With {.ReservationMAutoID = Guid.NewGuid.ToString, .PropertyID = CurrentUser.LocationID, .RoomTitle = "104 STD", .RoomCategoryID = 1}
        ' A tariff of 0/0 reaches the statement as the bare word NaN, which the server reads as a column.
        D.ApplicableTariff = Double.NaN
        ' Assert.Throws consumes the SqlException inside WhileShowing, so only the dialogs shown
        ' during the failed Update are returned.
        Dim Seen = WhileShowing(Sub() Assert.Throws(Of SqlClient.SqlException)(Sub() D.Update()))
        Assert.Single(Seen)
        ' Exactly one dialog appears. Its text starts with "Error:" and includes the offending
        ' word.
        Assert.StartsWith("Error:", Seen(0))
        Assert.Contains("NaN", Seen(0))
        ' The count of rows under the object's key must be zero after the failed statement.
        Quiet(Sub() Assert.Equal(0, DB.GetRowCount("tblReservationD", "ReservationDAutoID='" & D.ReservationDAutoID & "'")))
    End Sub

    <Fact>
    Public Sub EntitiesSaveAndLoadTheirValues()
        ' A single instant, 2041-02-03 09:15, is reused for dates so that the exact Date
        ' comparisons work.
        Dim Day As New Date(2041, 2, 3, 9, 15, 0)
        Quiet(Sub()
                  Dim Hotel As New PropertyClass With {.PropertyTitle = "Annexe", .City = "Goa", .CompanyAutoID = CurrentUser.OrganizationID}
                  Hotel.Update()
                  ' Service 900 is saved here and used again by the bill below.
                  Dim Service As New Services With {.ServiceID = 900, .PropertyID = CurrentUser.LocationID, .ServiceTitle = "Spa", .ServiceUnitPrice = 75.5, .IsNarrationRequired = True, .TransactionModeID = Services.TransactionMode.Debit}
                  Service.Update()
                  ' IsDefault is left unset and asserted False on reload. WeekDays "0101010"
                  ' checks that the string round-trips character by character.
                  Dim Prices As New PriceList With {.PriceListTitleID = 9, .PriceListTitle = "Winter", .ActivationDate = Day, .ExpiryDate = Day.AddDays(30), .WeekDays = "0101010", .IsPause = True, .LocationAutoID = CurrentUser.LocationID}
                  Prices.Update()
                  Dim Bill As New BillingDetails With {.ReferenceMAutoID = Guid.NewGuid.ToString, .ServiceID = 900, .TransactionAmount = 123.45, .TransactionDateTime = Day, .Narration = "Spa visit"}
                  Bill.Update()
                  Dim Guest As New GuestDetails With {.GuestName = "Ana Silva", .GenderID = 1, .IDDocumentID = 1, .DocumentNumber = "P123", .DateOfIssue = Day, .DateOfExpiry = Day.AddYears(10)}
                  Guest.Update()
                  ' The inner Try sits inside the Quiet body, so the deletes run before Quiet
                  ' checks for dialogs. A failed delete would therefore also fail the test.
                  Try
                      With New PropertyClass(Hotel.PropertyID)
                          Assert.Equal("Annexe", .PropertyTitle)
                          Assert.Equal("Goa", .City)
                      End With
                      With New Services(Service.ServiceAutoID)
                          Assert.Equal(900, .ServiceID)
                          Assert.Equal("Spa", .ServiceTitle)
                          Assert.Equal(75.5, .ServiceUnitPrice)
                          Assert.True(.IsNarrationRequired)
                          Assert.Equal(Services.TransactionMode.Debit, .TransactionModeID)
                      End With
                      With New PriceList(Prices.PriceListAutoID)
                          Assert.Equal(9, .PriceListTitleID)
                          Assert.Equal("0101010", .WeekDays)
                          Assert.Equal(Day.AddDays(30), .ExpiryDate)
                          Assert.True(.IsPause)
                          Assert.False(.IsDefault)
                      End With
                      With New BillingDetails(Bill.BillingDetailsAutoID)
                          Assert.Equal(123.45, .TransactionAmount)
                          Assert.Equal(Day, .TransactionDateTime)
                          Assert.Equal("Spa visit", .Narration)
                      End With
                      With New GuestDetails(Guest.GuestDetailsAutoID)
                          Assert.Equal("Ana Silva", .GuestName)
                          Assert.Equal(1, .GenderID)
                          Assert.Equal(Day.AddYears(10), .DateOfExpiry)
                      End With
                      ' ST_Tax has no save in the program: it loads by TaxID and by group and amount.
                      With New ST_Tax(2)
                          Assert.Equal("Service Tax", .TaxTitle)
                          Assert.Equal(5.0, .TaxValue)
                      End With
                      ' 200 on 2000 is 10%, the same flat rate that the next line reads from the
                      ' LT group.
                      Assert.Equal(200.0, DefaultModule.GetTaxAmount(2000, AppENUMS.TaxGroupID.LT))
                      ' The group's flat rate holds for an amount that no slab covers.
                      Assert.Equal(10.0, New ST_Tax(AppENUMS.TaxGroupID.LT, 2000).TaxValue)
                  Finally
                      ' Each entity is deleted by the key its own Update produced, in the order it
                      ' was created.
                      Hotel.Delete(Hotel.PropertyID)
                      Service.Delete(Service.ServiceAutoID)
                      Prices.Delete(Prices.PriceListAutoID)
                      Bill.Delete(Bill.BillingDetailsAutoID)
                      Guest.Delete(Guest.GuestDetailsAutoID)
                  End Try
              End Sub)
    End Sub
End Class
