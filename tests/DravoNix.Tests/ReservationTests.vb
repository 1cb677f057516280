''' <summary>The reservation screen (frmReservation): check-in, bookings, rooms, rates and cancellations (J7, J14, J16-J21).</summary>
<Collection("Server")>
Public Class ReservationTests

    ''' <summary>Confirms a question with Yes and closes any other dialog.</summary>
    Private Shared Sub Yes(ByVal Dialog As Form)
        ' Anything without a Yes button is closed, so callers can pass this for every dialog a
        ' step raises.
        If AllControls(Dialog).OfType(Of Button).Any(Function(B) B.Text = "Yes") Then Dialogs.Click(Dialog, "Yes") Else Dialog.Close()
    End Sub

    ''' <summary>Picks an item of a choice list.</summary>
    Private Shared Sub Choose(ByVal Dialog As Form, ByVal Item As String)
        ' Single fails unless the dialog holds exactly one list box.
        Dim List = AllControls(Dialog).OfType(Of ListBox).Single
        ' IndexOf gives -1 when the item is absent, which leaves nothing selected before OK.
        List.SelectedIndex = List.Items.IndexOf(Item)
        Dialogs.Click(Dialog, "OK")
    End Sub

    ''' <summary>Types a number into a numeric input box and confirms it.</summary>
    Private Shared Sub Enter(ByVal Dialog As Form, ByVal Value As String)
        ' The dialog must hold exactly one text box.
        AllControls(Dialog).OfType(Of TextBox).Single.Text = Value
        Dialogs.Click(Dialog, "OK")
    End Sub

    ''' <summary>The screen as the board's F9 opens it (no key), or with a booking, shown modeless.</summary>
    Private Shared Function Open(Optional ByVal MAutoID As String = Nothing) As frmReservation
        Dim Screen As New frmReservation(MAutoID, False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
        ' Any message starting with "Error" while the screen opens fails the test.
        Assert.DoesNotContain(WhileShowing(Sub() Screen.Show()), Function(S) S.StartsWith("Error"))
        Return Screen
    End Function

    ''' <summary>A new booking: guest, optionally the type (F6), arrival (Ctrl+1), nights and the rooms of a category.</summary>
    Private Shared Function Book(ByVal Guest As String, ByVal Arrival As Date, ByVal Nights As Integer, ByVal CategoryID As Integer, Optional ByVal TypeTitle As String = Nothing) As frmReservation
        ' Starts from an empty screen. The guest fields are filled before the type, arrival and
        ' stay.
        Dim Screen = Open()
        Screen.txtBookingName.Text = Guest
        Screen.txtGuestAddress.Text = "1 Hill Road"
        Screen.txtMobileNumber.Text = "9811100001"
        ' Without a title, the type is left as the screen sets it, and J14 finds such a booking
        ' saved as tentative.
        If TypeTitle IsNot Nothing Then WhileShowing(Sub() Press(Screen, Keys.F6), Sub(F) Choose(F, TypeTitle))
        ' Ctrl+1 opens a calendar dialog, where the arrival is set and confirmed.
        WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.D1),
                     Sub(F)
                         AllControls(F).OfType(Of MonthCalendar).Single.SetDate(Arrival)
                         Dialogs.Click(F, "OK")
                     End Sub)
        ' Each box gets focus before its value is set, as when a user tabs through. The category
        ' is set last, with the room-count box focused.
        Screen.nudStay.Focus()
        Screen.nudStay.Value = Nights
        Screen.nudRoomCount.Focus()
        Screen.cmbRoomCategory.SelectedValue = CategoryID
        ' No rooms are added yet; AddRooms does that.
        Return Screen
    End Function

    ''' <summary>The add button of the room-entry row, confirming the count it asks about.</summary>
    Private Shared Function AddRooms(ByVal Screen As frmReservation) As List(Of String)
        ' The returned messages include the count question, e.g. "1 Deluxe(s)" and "2 Night(s)"
        ' for one Deluxe over two nights.
        Return WhileShowing(Sub() Screen.cmdUpdateRoomDetails.PerformClick(), AddressOf Yes)
    End Function

    ''' <summary>Ctrl+S, confirming what it asks; fails unless the save is reported.</summary>
    Private Shared Function Save(ByVal Screen As frmReservation) As List(Of String)
        ' Questions raised during the save, such as whether to cancel the whole booking, are
        ' answered Yes.
        Dim Seen = WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S), AddressOf Yes)
        Assert.Contains(Seen, Function(S) S.Contains("Reservation Updated Successfully"))
        Return Seen
    End Function

    Private Shared Function Master(ByVal Guest As String) As DataRow
        ' Single needs the guest name to match exactly one master row.
        Return DB.Run("SELECT * FROM tblReservationM WHERE GuestName=@p0", Guest).Rows.Cast(Of DataRow).Single
    End Function

    Private Shared Function Nights(ByVal Guest As String) As DataRow()
        ' Ordered by arrival so per-night values can be compared in sequence.
        Return DB.Run("SELECT D.* FROM tblReservationD D INNER JOIN tblReservationM M ON M.ReservationMAutoID=D.ReservationMAutoID WHERE M.GuestName=@p0 ORDER BY D.ArrivalDateTime", Guest).Rows.Cast(Of DataRow).ToArray
    End Function

    ''' <summary>A booking number is the booking day (yyMMdd) and a two-digit count.</summary>
    Private Shared Sub AssertNumber(ByVal Row As DataRow)
        ' For a ReservationDateTime of 10 Mar 2045 the number must match ^450310\d\d$, such as
        ' 45031001.
        Assert.Matches("^" & Format(CDate(Row("ReservationDateTime")), "yyMMdd") & "\d\d$", Row("ReservationNumber").ToString)
    End Sub

    <Fact>
    Public Sub J7_WalkInIsCheckedInFromAVacantTileAndReopensLocked()
        Const Guest As String = "Walter Walkin"
        Dim Board As New frmOccupancy
        Assert.DoesNotContain(WhileShowing(Sub() Board.Show()), Function(S) S.StartsWith("Error"))
        Try
            Dim Started As Boolean
            ' Clicks the vacant 303 STE tile. The handler sees each form that opens during the
            ' click.
            Dim Seen = WhileShowing(Sub() ClickOn(Tile(Board, "303 STE")),
                                    Sub(F)
                                        ' Dialogs other than the reservation screen are confirmed
                                        ' or closed.
                                        If Not TypeOf F Is frmReservation Then Yes(F) : Exit Sub
                                        ' The flag makes the screen be filled once, even if the
                                        ' handler sees it again.
                                        If Started Then Exit Sub
                                        Started = True
                                        Dim Screen = CType(F, frmReservation)
                                        ' BeginInvoke queues the filling on the form's message
                                        ' loop, so it runs after the handler returns and the
                                        ' screen is up. Finally closes the screen even if a step
                                        ' throws.
                                        F.BeginInvoke(Sub()
                                                          Try
                                                              Screen.txtBookingName.Focus()
                                                              Screen.txtBookingName.Text = Guest
                                                              Screen.txtGuestAddress.Text = "2 Lake View"
                                                              ' The room-entry row is added, then saved with
                                                              ' Ctrl+S.
                                                              Screen.cmdUpdateRoomDetails.PerformClick()
                                                              Press(Screen, Keys.Control Or Keys.S)
                                                          Finally
                                                              Screen.Close()
                                                          End Try
                                                      End Sub)
                                    End Sub)
            ' The success message must have been seen, with no error.
            Assert.Contains(Seen, Function(S) S.Contains("Reservation Updated Successfully"))
            Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))

            ' The stay's expected dates are built from the database's today.
            Dim Today As Date = DB.GetDateTime.Date
            Dim M = Master(Guest)
            ' A tile check-in is expected as a direct check-in on both the master and night rows,
            ' with the room occupied.
            Assert.Equal(CInt(AppENUMS.ReservationType.DIRECT_CHECK_INN), CInt(M("ReservationTypeID")))
            AssertNumber(M)
            Dim D = Assert.Single(Nights(Guest))
            Assert.Equal(CInt(AppENUMS.ReservationType.DIRECT_CHECK_INN), CInt(D("ReservationTypeID")))
            Assert.Equal(CInt(AppENUMS.RoomStatusID.OCCUPIED), CInt(D("RoomStatusID")))
            Assert.Equal("303 STE", D("RoomTitle"))
            ' Arrival at noon today, checked in at some time today, due out at noon tomorrow.
            Assert.Equal(Today.AddHours(12), D("ArrivalDateTime"))
            Assert.Equal(Today, CDate(D("CheckInDateTime")).Date)
            Assert.Equal(Today.AddDays(1).AddHours(12), D("CheckOutDateTime"))
            Assert.Equal(5000.0, D("ApplicableTariff"))
            ' 5000 tariff + 500 luxury tax + 250 service tax = 5750.
            Assert.Equal(5750.0, D("NetAmount"))
            ' The tile now shows the guest name in capitals.
            Assert.StartsWith("WALTER WALKIN", Tile(Board, "303 STE").Text)

            ' The tile now opens the in-house stay, locked.
            Dim Reopened As String = Nothing
            ' A second click on the same tile. The handler records the screen's caption, the guest
            ' and whether lblUpdate is enabled, then closes each form.
            WhileShowing(Sub() ClickOn(Tile(Board, "303 STE")),
                         Sub(F)
                             If TypeOf F Is frmReservation Then
                                 Dim Screen = CType(F, frmReservation)
                                 Reopened = Screen.Text & "|" & Screen.txtBookingName.Text & "|" & Screen.lblUpdate.Enabled
                             End If
                             F.Close()
                         End Sub)
            ' Expects the locked caption, the same guest and updating switched off.
            Assert.Equal("Reservation - Locked|" & Guest & "|False", Reopened)
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J14_NewReservationIsSavedAndReopened()
        Const Guest As String = "Tara Tentative"
        ' Two nights of category 2 (Deluxe) from 10 March 2045, with no type chosen.
        Dim Screen = Book(Guest, New Date(2045, 3, 10), 2, 2)
        Try
            Assert.Contains(AddRooms(Screen), Function(S) S.Contains("1 Deluxe(s)") AndAlso S.Contains("2 Night(s)"))
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Dim M = Master(Guest)
        Assert.Equal(CInt(AppENUMS.ReservationType.TENTATIVE_RESERVATION), CInt(M("ReservationTypeID")))
        Assert.Equal("9811100001", M("MobileNumber"))
        ' 2 nights × 3450 (3000 + 10% + 5%) gives a balance of 6900.
        Assert.Equal(6900.0, M("BalanceAmount"))
        AssertNumber(M)
        ' Exactly one access-log entry is keyed by the new booking.
        Assert.Equal(1, DB.Run("SELECT COUNT(*) FROM ST_AccessLog WHERE KeyID=@p0", M("ReservationMAutoID")).Rows(0)(0))
        Dim D = Nights(Guest)
        ' One night row per night, each arriving at noon.
        Assert.Equal({New Date(2045, 3, 10, 12, 0, 0), New Date(2045, 3, 11, 12, 0, 0)}, D.Select(Function(R) CDate(R("ArrivalDateTime"))))
        For Each R In D
            Assert.Equal(CInt(AppENUMS.ReservationType.TENTATIVE_RESERVATION), CInt(R("ReservationTypeID")))
            ' No room is assigned yet, stored as "-".
            Assert.Equal("-", R("RoomTitle"))
            Assert.Equal(2, R("RoomCategoryID"))
            ' Every night carries the stay's check-in and check-out.
            Assert.Equal(New Date(2045, 3, 10, 12, 0, 0), R("CheckInDateTime"))
            Assert.Equal(New Date(2045, 3, 12, 12, 0, 0), R("CheckOutDateTime"))
            Assert.Equal(3000.0, R("ApplicableTariff"))
            Assert.Equal(3450.0, R("NetAmount"))
        Next

        ' Reopened by key on the same screen.
        Screen = Open(M("ReservationMAutoID").ToString)
        Try
            Assert.Equal(Guest, Screen.txtBookingName.Text)
            Assert.Equal("9811100001", Screen.txtMobileNumber.Text)
            Assert.StartsWith("Tentative Reservation [" & M("ReservationNumber").ToString & " - ", Screen.lblTitle.Text)
            Assert.Equal(2, Screen.dgvRoomInformation.Rows.Count)
            ' Unlike the locked check-in of J7, a tentative booking can still be updated.
            Assert.True(Screen.lblUpdate.Enabled)
        Finally
            Screen.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J16_RoomsAndNightsAreAddedPerRoomAndNightWithExtraGuests()
        Const Guest As String = "Rhea Rooms"
        ' Category 1 (Standard) for two nights from 10 April 2045, so departure is 12 April.
        Dim Screen = Book(Guest, New Date(2045, 4, 10), 2, 1)
        Try
            Assert.Equal("12 Apr", Screen.lblDepatureDate.Text)
            Screen.nudRoomCount.Value = 2
            Screen.nudAdults.Value = 3
            Screen.nudChildren.Value = 1
            ' Two rooms over two nights are confirmed as one count.
            Assert.Contains(AddRooms(Screen), Function(S) S.Contains("2 Standard(s)") AndAlso S.Contains("2 Night(s)"))
            ' 2 rooms × 2 nights = 4 grid rows, also counted in the nights label.
            Assert.Equal(4, Screen.dgvRoomInformation.Rows.Count)
            Assert.Equal("4 Night(s)", Screen.lblcolArrivaleDate.Text)
            ' Nothing is written to the database before Save.
            Assert.Equal(0, Nights(Guest).Length)
            ' The entry row is back to one night, and a departure picked (Ctrl+2) sets the nights.
            Assert.Equal({"1", "11 Apr"}, {Screen.nudStay.Value.ToString, Screen.lblDepatureDate.Text})
            ' Picking 13 April as departure from a 10 April arrival gives 3 nights. No rooms are
            ' added after it, so the saved rows stay at four.
            WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.D2), Sub(F) PickDate(F, New Date(2045, 4, 13)))
            Assert.Equal(3, Screen.nudStay.Value)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Dim D = Nights(Guest)
        Assert.Equal(4, D.Length)
        ' Two rooms share each night, so two rows arrive on 11 April.
        Assert.Equal(2, D.Count(Function(R) CDate(R("ArrivalDateTime")) = New Date(2045, 4, 11, 12, 0, 0)))
        For Each R In D
            Assert.Equal(3, R("Adults"))
            Assert.Equal(1, R("Children"))
            Assert.Equal(New Date(2045, 4, 12, 12, 0, 0), R("CheckOutDateTime"))
            Assert.Equal(2000.0, R("ApplicableTariff"))
            Assert.Equal(750.0, R("ExtraGuestTarrif"))
            Assert.Equal(275.0, R("LuxaryTax"))
            Assert.Equal(137.5, R("ServiceTax"))
            ' Per row: 2000 + 750 extra = 2750, luxury 10% = 275 and service 5% = 137.5. The net
            ' of 3162.5 is stored as 3163.
            Assert.Equal(3163.0, R("NetAmount"))
        Next
    End Sub

    <Fact>
    Public Sub J17_ConfirmedComplimentaryBookingIsSavedWithoutCharges()
        Const Guest As String = "Cora Confirmed"
        Dim Screen = Book(Guest, New Date(2045, 5, 10), 1, 3, "Confirmed Reservation")
        Try
            ' The type label's Tag carries the chosen type's number.
            Assert.Equal(CInt(AppENUMS.ReservationType.CONFIRMED_RESERVATION), CInt(Screen.lblReservationTypeDisplay.Tag))
            AddRooms(Screen)
            ' F8 offers billing instructions. The list item is spelled "Complementary".
            WhileShowing(Sub() Press(Screen, Keys.F8), Sub(F) Choose(F, "Complementary"))
            Assert.Equal("Complementary", Screen.lblBillingInstructionDisplay.Text)
            Save(Screen)
            ' After saving, the title names the confirmed type.
            Assert.StartsWith("Confirmed Reservation [", Screen.lblTitle.Text)
        Finally
            Screen.Close()
        End Try
        Dim M = Master(Guest)
        Assert.Equal(CInt(AppENUMS.ReservationType.CONFIRMED_RESERVATION), CInt(M("ReservationTypeID")))
        Assert.Equal(CInt(AppENUMS.BillingInstruction.COMPLIMENTARY), CInt(M("BillingInstructionID")))
        Dim D = Assert.Single(Nights(Guest))
        Assert.Equal(CInt(AppENUMS.ReservationType.CONFIRMED_RESERVATION), CInt(D("ReservationTypeID")))
        Assert.Equal(New Date(2045, 5, 10, 12, 0, 0), D("CheckInDateTime"))
        Assert.Equal(New Date(2045, 5, 11, 12, 0, 0), D("CheckOutDateTime"))
        ' Complimentary billing stores the night with no tariff and no net amount.
        Assert.Equal(0.0, D("ApplicableTariff"))
        Assert.Equal(0.0, D("NetAmount"))
    End Sub

    ''' <summary>F7, the reference found by the name Acme (Acme Travels, 10% discount).</summary>
    Private Shared Sub ChooseAcme(ByVal Screen As frmReservation)
        WhileShowing(Sub() Press(Screen, Keys.F7),
                     Sub(F)
                         ' The reference dialog has a single text box, where Acme is typed.
                         AllControls(F).OfType(Of TextBox).Single.Text = "Acme"
                         Dialogs.Click(F, "OK")
                     End Sub)
    End Sub

    <Fact>
    Public Sub J18_ReferenceChosenFromContactsGivesItsDiscount()
        Const Guest As String = "Remy Reference"
        Dim Screen = Book(Guest, New Date(2045, 6, 10), 1, 2)
        Try
            AddRooms(Screen)
            ' The reference is chosen after the room is added, so its discount has to reach an
            ' existing row.
            ChooseAcme(Screen)
            Assert.Equal("Acme Travels", Screen.lblReferenceDisplay.Text)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        ' The master row records the chosen contact's key.
        Assert.Equal("78149a02-fe86-4910-ba39-b4d7f781a349", Master(Guest)("ContactManagerAutoID"))
        Dim D = Assert.Single(Nights(Guest))
        Assert.Equal(10.0, D("DiscountPercentage"))
        ' 10% of 3000 = 300, and net (3000 - 300) × 1.15 = 3105.
        Assert.Equal(300.0, D("DiscountAmount"))
        Assert.Equal(3105.0, D("NetAmount"))
    End Sub

    <Fact>
    Public Sub J18_ReferenceDiscountTakesTheExtraGuestChargeOnce()
        Const Guest As String = "Remo Reference"
        Dim Screen = Book(Guest, New Date(2045, 6, 20), 1, 2)
        Try
            ' Here the reference comes before the room, with three adults to bring in an extra
            ' guest charge.
            ChooseAcme(Screen)
            Screen.nudAdults.Value = 3
            AddRooms(Screen)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Dim D = Assert.Single(Nights(Guest))
        Assert.NotEqual(0.0, D("ExtraGuestTarrif"))
        ' The 10% is taken from tariff and extra charge together, so the extra charge is counted
        ' once.
        Assert.Equal((D("ApplicableTariff") + D("ExtraGuestTarrif")) * 0.1, D("DiscountAmount"))
    End Sub

    <Fact>
    Public Sub J19_TariffAndDiscountAreSetForAllNights()
        Const Guest As String = "Tom Tariff"
        Dim Screen = Book(Guest, New Date(2045, 7, 10), 2, 3)
        Try
            AddRooms(Screen)
            ' Clicking the tariff header asks for one tariff, and 4000 is entered for every night.
            WhileShowing(Sub() ClickOn(Screen.lblcolTariff), Sub(F) Enter(F, "4000"))
            WhileShowing(Sub() Press(Screen, Keys.F9),
                         Sub(F)
                             ' In the F9 keypad, lblTitle is clicked before 600 is keyed, and
                             ' lblSelect confirms.
                             Dim Keypad = CType(F, frmDiscount)
                             ClickOn(Keypad.lblTitle)
                             Keypad.txtNumericInput.Text = "600"
                             ClickOn(Keypad.lblSelect)
                         End Sub)
            ' 600 spread over two nights is 300 each: (4000 - 300) × 1.15 = 4255, and twice that
            ' is 8510.
            Assert.Equal(FormatText(8510, FormatType.Currency, 0), Screen.lblTotalNetAmount.Text)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Dim D = Nights(Guest)
        Assert.Equal(2, D.Length)
        For Each R In D
            Assert.Equal(4000.0, R("ApplicableTariff"))
            Assert.Equal(300.0, R("DiscountAmount"))
            ' 10% of 4000 - 300 = 3700.
            Assert.Equal(370.0, R("LuxaryTax"))
            Assert.Equal(4255.0, R("NetAmount"))
        Next
    End Sub

    <Fact>
    Public Sub J20_DoubleClickOnTheNightsExtendsThemAndOnAdultsChangesTheNight()
        Const Guest As String = "Ned Nights"
        Dim Screen = Book(Guest, New Date(2045, 8, 10), 1, 2)
        Try
            AddRooms(Screen)
            Dim Grid = Screen.dgvRoomInformation
            ' Double-clicking the first row's arrival cell raises exactly one prompt, "Extend
            ' Night(s) of -…". Two more nights make three rows.
            Assert.StartsWith("Extend Night(s) of -", Assert.Single(WhileShowing(Sub() DoubleClickCell(Grid("colArrivalDateTime", 0)), Sub(F) Enter(F, "2"))))
            Assert.Equal(3, Grid.Rows.Count)
            ' Double-clicking the adults cell of row 0 changes that night only.
            Assert.StartsWith("Adult(s)", Assert.Single(WhileShowing(Sub() DoubleClickCell(Grid("colAdults", 0)), Sub(F) Enter(F, "3"))))
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Dim D = Nights(Guest)
        Assert.Equal({New Date(2045, 8, 10, 12, 0, 0), New Date(2045, 8, 11, 12, 0, 0), New Date(2045, 8, 12, 12, 0, 0)}, D.Select(Function(R) CDate(R("ArrivalDateTime"))))
        Assert.Equal({3, 2, 2}, D.Select(Function(R) CInt(R("Adults"))))
        ' Only the night with 3 adults gets the 700 extra guest charge.
        Assert.Equal({700.0, 0, 0}, D.Select(Function(R) CDbl(R("ExtraGuestTarrif"))))
        ' (3000 + 700) × 1.15 = 4255, and the other nights 3000 × 1.15 = 3450.
        Assert.Equal({4255.0, 3450, 3450}, D.Select(Function(R) CDbl(R("NetAmount"))))
    End Sub

    ''' <summary>Ctrl+Delete on the first row of the grid, answered with Cancel and a narration.</summary>
    Private Shared Sub CancelFirstRoom(ByVal Screen As frmReservation)
        ' The current cell picks the row Ctrl+Delete works on.
        Screen.dgvRoomInformation.CurrentCell = Screen.dgvRoomInformation("colArrivalDateTime", 0)
        WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.Delete),
                     Sub(F)
                         Dim Dialog = CType(F, frmCancelReservation)
                         ' Chooses Cancel with a narration, confirmed with lblSelect.
                         Dialog.rbCancel.Checked = True
                         Dialog.txtNarration.Text = "Guest called off"
                         ClickOn(Dialog.lblSelect)
                     End Sub)
    End Sub

    <Fact>
    Public Sub J21_CancellingAllNightsCancelsTheReservation()
        Const Guest As String = "Cliff Cancel"
        ' Two confirmed nights of one room.
        Dim Screen = Book(Guest, New Date(2045, 9, 10), 2, 2, "Confirmed Reservation")
        Try
            AddRooms(Screen)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Screen = Open(Master(Guest)("ReservationMAutoID").ToString)
        Try
            CancelFirstRoom(Screen)
            ' Cancelling the room's first row takes both its nights off the grid.
            Assert.Equal(0, Screen.dgvRoomInformation.Rows.Count)
            ' Save then asks whether to cancel the whole reservation, and Save's handler answers
            ' Yes.
            Assert.Contains(Save(Screen), Function(S) S.Contains("Do you want to Cancel Current Reservation?"))
        Finally
            Screen.Close()
        End Try
        Assert.Equal(CInt(AppENUMS.ReservationType.CANCELED), CInt(Master(Guest)("ReservationTypeID")))
        Dim D = Nights(Guest)
        ' Both night rows remain, marked cancelled with the narration.
        Assert.Equal(2, D.Length)
        For Each R In D
            Assert.Equal(CInt(AppENUMS.ReservationType.CANCELED), CInt(R("ReservationTypeID")))
            Assert.Equal("Guest called off", R("Narration"))
        Next
    End Sub

    <Fact>
    Public Sub J21_ACancelledRoomIsLeftOutOfTheTotal()
        Const Guest As String = "Cora Cancelone"
        Dim Screen = Book(Guest, New Date(2045, 9, 20), 1, 2, "Confirmed Reservation")
        Try
            ' One Deluxe room and then one category-3 room, one night each.
            AddRooms(Screen)
            Screen.cmbRoomCategory.SelectedValue = 3
            AddRooms(Screen)
            Save(Screen)
        Finally
            Screen.Close()
        End Try
        Screen = Open(Master(Guest)("ReservationMAutoID").ToString)
        Try
            CancelFirstRoom(Screen)
            ' Only the second room remains.
            Assert.Equal(1, Screen.dgvRoomInformation.Rows.Count)
            ' The total equals that room's net alone.
            Assert.Equal(FormatText(Screen.dgvRoomInformation("colNetAmount", 0).Value, FormatType.Currency, 0), Screen.lblTotalNetAmount.Text)
        Finally
            Screen.Close()
        End Try
    End Sub
End Class
