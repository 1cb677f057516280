Imports System.IO

''' <summary>Extra charges, accounts, guests' IDs, check-out, split and merge of stays, and the check-out lookup (J12, J25-J29, J31-J33, J39-J41).</summary>
<Collection("Server")>
Public Class CheckOutTests

    ''' <summary>Answers the sign-in of an authorization with the administrator and confirms a Yes/No question; closes anything else.</summary>
    Private Shared Sub PermitAndConfirm(ByVal Dialog As Form)
        ' Used as a dialog handler. An Authentication prompt is granted with the administrator's
        ' credentials, any form with a Yes button is confirmed, and everything else is closed so
        ' the action can finish.
        If TypeOf Dialog Is Authentication Then
            TypeInto(Dialog, "admin", "admin")
            Dialogs.Click(Dialog, "Permit")
        ElseIf AllControls(Dialog).OfType(Of Button).Any(Function(B) B.Text = "Yes") Then
            Dialogs.Click(Dialog, "Yes")
        Else
            Dialog.Close()
        End If
    End Sub

    Private Shared Function ServerDay() As Date
        ' This is the server's date at midnight, so stays are placed relative to the same "today"
        ' the program uses.
        Return DB.GetDateTime.Date
    End Function

    ''' <summary>
    ''' The exporting forms are expected to write their CSV files here. Each export test deletes the
    ''' file first, so a file left by an earlier run cannot pass.
    ''' </summary>
    Private Shared ReadOnly OutputFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestOutput")

    ''' <summary>A direct check-in as the reservation form saves it: the master row and, for each room, a night a day
    ''' from the arrival day, occupied (RoomStatusID 1) or checked out (5, out the day after the last night).</summary>
    Private Shared Function AddStay(ByVal Guest As String, ByVal CheckIn As Date, ByVal NightCount As Integer, ByVal CheckedOut As Boolean, ByVal ParamArray Rooms() As String) As String
        ' A unique reservation number is "CO" plus the first eight characters of the GUID. Leave
        ' is the check-in date plus NightCount days, at noon while in house or at midnight once
        ' checked out. For example, check-in 10 Mar 14:00 for 1 night gives 11 Mar 12:00, or 11
        ' Mar 00:00 if checked out.
        Dim MAutoID As String = Guid.NewGuid.ToString
        DB.Run("INSERT INTO tblReservationM (ReservationMAutoID, PropertyID, ReservationTypeID, IsCheckedOut, ReservationNumber, ReservationDateTime, UpadateDateTime, ContactManagerAutoID, GuestName, BillingInstructionID, ReservationReferenceTypeID, ReservationReferenceAutoID, BookingConfirmationID, CompanyAutoID, AuthenticationSignature) VALUES (@p0, @p1, 3, @p2, @p3, @p4, @p4, '0', @p5, 0, 0, '0', '0', @p6, @p7)",
               MAutoID, CurrentUser.LocationID, CheckedOut, "CO" & MAutoID.Substring(0, 8), CheckIn, Guest, CurrentUser.OrganizationID, CurrentUser.LoginInfo.AuthenticationSignature)
        Dim Leave As Date = CheckIn.Date.AddDays(NightCount).AddHours(If(CheckedOut, 0, 12))
        For Each Room As String In Rooms
            ' One row is inserted per room per night, so two rooms for two nights give four rows
            ' at 2000 each. The room's leading digit becomes its category, so "302 STE" gets
            ' category 3.
            For Night As Integer = 0 To NightCount - 1
                DB.Run("INSERT INTO tblReservationD (ReservationDAutoID, ReservationMAutoID, PropertyID, ReservationTypeID, RoomStatusID, GuestName, ArrivalDateTime, CheckInDateTime, CheckOutDateTime, RoomCategoryID, RoomTitle, Adults, Children, ApplicableTariff, ActualTariff, ExtraGuestTarrif, LuxaryTax, ServiceTax, ServiceCharge, DiscountPercentage, DiscountAmount, NetAmount, AuthenticationSignature) VALUES (@p0, @p1, @p2, 3, @p3, @p4, @p5, @p6, @p7, @p8, @p9, 2, 0, 2000, 2000, 0, 0, 0, 0, 0, 0, 2000, @p10)",
                       Guid.NewGuid.ToString, MAutoID, CurrentUser.LocationID, If(CheckedOut, 5, 1), Guest, CheckIn.Date.AddDays(Night), CheckIn, Leave, CInt(Room.Substring(0, 1)), Room, CurrentUser.LoginInfo.AuthenticationSignature)
            Next
        Next
        Return MAutoID
    End Function

    ''' <summary>The room and input state of the billing form that a key or click opens.</summary>
    Private Shared Function BillingOpened(ByVal Opener As Action) As String
        ' Returns the billing form's room text and whether its input panel is enabled, for example
        ' "302 True". It returns Nothing if no billing form appeared. Every form shown is closed.
        Dim Opened As String = Nothing
        WhileShowing(Opener, Sub(F)
                                 If TypeOf F Is frmBillingDetails Then Opened = CType(F, frmBillingDetails).cmbRoom.Text & " " & CType(F, frmBillingDetails).pnlInput.Enabled
                                 F.Close()
                             End Sub)
        Return Opened
    End Function

    ''' <summary>A laundry charge on a night of the stay.</summary>
    Private Shared Function AddBill(ByVal MAutoID As String, ByVal DAutoID As String, ByVal Amount As Double, ByVal Narration As String, ByVal Day As Date) As String
        Dim Key As String = Guid.NewGuid.ToString
        ' The transaction number 'T1', ServiceID 502 and unit price 150 are fixed. Amount goes
        ' into both the applicable charges and the transaction amount, with all taxes zero, so J26
        ' expects 275.5 in both columns.
        DB.Run("INSERT INTO SL_BillingDetails (BillingDetailsAutoID, TransactionNumber, TransactionDateTime, UpdateDateTime, ReferenceMAutoID, ReferenceDAutoID, ServiceID, ServiceUnitPrice, ServiceApplicableCharges, VAT, ServiceTax, ServiceCharge, LuxaryTax, DiscountAmount, TransactionAmount, Narration, CompanyAutoID, LocationAutoID) VALUES (@p0, 'T1', @p1, @p1, @p2, @p3, 502, 150, @p4, 0, 0, 0, 0, 0, @p4, @p5, @p6, @p7)",
               Key, Day, MAutoID, DAutoID, Amount, Narration, CurrentUser.OrganizationID, CurrentUser.LocationID)
        Return Key
    End Function

    Private Shared Function AddGuest(ByVal MAutoID As String, ByVal Room As String, ByVal Name As String) As String
        Dim Key As String = Guid.NewGuid.ToString
        DB.Run("INSERT INTO tblGuestDetails (GuestDetailsAutoID, ReservationMAutoID, RoomTitle, PropertyID, GuestName) VALUES (@p0, @p1, @p2, @p3, @p4)", Key, MAutoID, Room, CurrentUser.LocationID, Name)
        Return Key
    End Function

    Private Shared Function Nights(ByVal MAutoID As String) As DataRow()
        ' Only live nights are returned, ordered by room and then by arrival. Tests compare room
        ' arrays and pick index 0 by this order.
        Return DB.Run("SELECT * FROM tblReservationD WHERE ReservationMAutoID=@p0 AND IsDeleted=0 ORDER BY RoomTitle, ArrivalDateTime", MAutoID).Rows.Cast(Of DataRow).ToArray
    End Function

    Private Shared Function Field(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        ' Single throws unless the query returns exactly one row, so every Field call also asserts
        ' uniqueness.
        Return DB.Run(Sql, Values).Rows.Cast(Of DataRow).Single()(0)
    End Function

    ''' <summary>Takes the test's stays off the board and the lists (a soft delete, as the program deletes).</summary>
    Private Shared Sub Remove(ByVal ParamArray Stays() As String)
        ' The stays are soft-deleted by setting IsDeleted on the nights and the master. Queries
        ' that filter on IsDeleted=0 then no longer see them, though the rows stay in the tables.
        For Each MAutoID As String In Stays
            DB.Run("UPDATE tblReservationD SET IsDeleted=1 WHERE ReservationMAutoID=@p0", MAutoID)
            DB.Run("UPDATE tblReservationM SET IsDeleted=1 WHERE ReservationMAutoID=@p0", MAutoID)
        Next
    End Sub

    ''' <summary>An advance paid in cash on the stay.</summary>
    Private Shared Sub PayAdvance(ByVal MAutoID As String, ByVal Day As Date, ByVal Amount As Double)
        ' The voucher is a cash advance of the Reservation type, keyed by the stay, in the
        ' accounting year GetYearID gives for that day.
        Call New AccountsLib(MAutoID, GetYearID(Day, 4)).AddVoucher(MAutoID, AccountsLib.VoucherType.Reservation, Day, Amount, "Advance", 0, AccountsLib.VoucherTag.ADVANCE, AccountsLib.PayMode.CASH, False, Nothing)
    End Sub

    ''' <summary>The stay's payments count for it and are all listed on its invoice (query 19, through its account master).</summary>
    Private Shared Sub AssertPaid(ByVal MAutoID As String, ByVal Amount As Double)
        ' The stay is checked twice: the live vouchers referencing it must sum to Amount, and the
        ' Credit column of the room-wise payment print query, filtered to this stay, must sum to
        ' Amount as well.
        Assert.Equal(Amount, CDbl(Field("SELECT SUM(VoucherValue) FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND IsDeleted=0", MAutoID)))
        Assert.Equal(Amount, CDbl(DB.ExecuteQuery(LoadQuery.GetQuery(AppENUMS.Query.PAYMENT_DETAILS_PRINT_ROOMWISE).Replace("varReferenceAutoID", "ReferenceAutoID='" & MAutoID & "'")).Compute("SUM(Credit)", "")))
    End Sub

    ''' <summary>The stay as the board opens an occupied room, shown modeless.</summary>
    Private Shared Function OpenStay(ByVal MAutoID As String, ByVal Room As String) As frmReservation
        ' The category comes from the room's leading digit and the date from
        ' ApplicationEssential.MyTodaysDate. Assert.Empty requires that no dialog at all appears
        ' while the form loads.
        Dim Stay As New frmReservation(MAutoID, False, ApplicationEssential.MyTodaysDate, CInt(Room.Substring(0, 1)), Room, 1, AppENUMS.ReservationType.DIRECT_CHECK_INN)
        Assert.Empty(WhileShowing(Sub() Stay.Show()))
        Return Stay
    End Function

    <Fact>
    Public Sub J12_MemberAccountTakesAPayment()
        ' The member's key is looked up by its contact title so the voucher can be checked against
        ' it.
        Dim Member As String = Field("SELECT ContactManagerAutoID FROM ST_ContactManager WHERE ContactTitle=@p0", "Acme Travels").ToString
        Dim Board As New frmOccupancy
        Try
            Assert.DoesNotContain(WhileShowing(Sub() Board.Show()), Function(S) S.StartsWith("Error"))
            Dim Seen = WhileShowing(Sub() ClickOn(Board.lblPersonalAccount),
                                    Sub(F)
                                        If TypeOf F Is Accounts Then
                                            ' The first combo box on the Accounts form selects the
                                            ' member. TypeInto then fills the amount and the
                                            ' narration.
                                            AllControls(F).OfType(Of ComboBox).First.SelectedValue = Member
                                            TypeInto(F, "750", "Settlement J12")
                                            Dialogs.Click(F, "Add")
                                        End If
                                        F.Close()
                                    End Sub)
            Assert.Contains(Seen, Function(S) S.StartsWith("Accounts - Members"))
            ' The unique narration finds the voucher, which must reference the member, be an
            ' Accounts voucher and carry 750.
            Dim Voucher As DataRow = DB.Run("SELECT * FROM ST_AccountsD WHERE Narration=@p0 AND IsDeleted=0", "Settlement J12").Rows.Cast(Of DataRow).Single
            Assert.Equal(Member, Voucher("ReferenceKeyID").ToString)
            Assert.Equal(CInt(AccountsLib.VoucherType.Accounts), CInt(Voucher("VoucherTypeID")))
            Assert.Equal(750.0, CDbl(Voucher("VoucherValue")))
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J25_ExtraChargeIsPostedOnANightAndVoided()
        ' Check-in two days ago at 14:00 for three nights gives nights on the day before
        ' yesterday, yesterday and today.
        Dim CheckIn As Date = ServerDay.AddDays(-2).AddHours(14)
        Dim Stay As String = AddStay("Charge Guest", CheckIn, 3, False, "302 STE")
        Dim Bills As New frmBillingDetails(Stay, "Charge Guest")
        Try
            ' Ctrl+B on the in-house stay opens billing with its room.
            Dim Screen = OpenStay(Stay, "302 STE")
            ' Ctrl+B on the open stay must open billing showing the room number without its suffix
            ' and with input enabled.
            Assert.Equal("302 True", BillingOpened(Sub() Press(Screen, Keys.Control Or Keys.B)))
            Screen.Close()
            Assert.Empty(WhileShowing(Sub() Bills.Show()))
            Assert.Equal("302", Bills.cmbRoom.Text)
            ' The nights open to charges run from the check-in day (it is after the last audit) to today.
            Assert.Equal({0, 1, 2}.Select(Function(D) Format(CheckIn.AddDays(D), "dd MMM")).ToArray, Bills.cmbDates.Items.Cast(Of DataRowView).Select(Function(R) R("FullDate").ToString).ToArray)
            WhileShowing(Sub() ClickOn(Bills.lblServiceTitle),
                         Sub(F)
                             ' From the ShowChoice list, "Laundry" is picked and confirmed; other
                             ' forms are closed.
                             If TypeOf F Is ShowChoice Then AllControls(F).OfType(Of ListBox).Single.SelectedItem = "Laundry" : Dialogs.Click(F, "OK") Else F.Close()
                         End Sub)
            ' Laundry: 150 and 5% service tax, the net rounded to whole units.
            Assert.Equal("158", Bills.lblTrancationAmount.Text)
            ' Index 1 is the middle night, yesterday. The saved charge is dated that day at 23:59,
            ' not at the time of saving.
            Bills.cmbDates.SelectedIndex = 1
            Bills.txtNarration.Text = "Two shirts"
            ' Exactly one text is collected on save, and it reports success.
            Assert.Contains("Updated Successfully", Assert.Single(WhileShowing(Sub() ClickOn(Bills.lblSave))))
            Dim Bill As DataRow = DB.Run("SELECT * FROM SL_BillingDetails WHERE ReferenceMAutoID=@p0", Stay).Rows.Cast(Of DataRow).Single
            ' The charge is attached to one of the stay's live nights.
            Assert.Contains(Bill("ReferenceDAutoID").ToString, Nights(Stay).Select(Function(N) N("ReservationDAutoID").ToString))
            Assert.Equal(502, CInt(Bill("ServiceID")))
            Assert.Equal(CheckIn.Date.AddDays(1).AddHours(23).AddMinutes(59), CDate(Bill("TransactionDateTime")))
            Assert.Equal(150.0, CDbl(Bill("ServiceApplicableCharges")))
            ' The service tax is 5% of 150, which is 7.5, and the transaction amount rounds 157.5
            ' up to 158.
            Assert.Equal(7.5, CDbl(Bill("ServiceTax")))
            Assert.Equal(158.0, CDbl(Bill("TransactionAmount")))
            Assert.Equal("Two shirts", Bill("Narration").ToString)
            ' Unlike AddBill's fixed "T1", a saved charge gets a transaction number generated on
            ' save.
            Assert.NotEqual("", Bill("TransactionNumber").ToString)
            Assert.Equal("158.00", Bills.lblBillingAmount.Text)

            ' Removing requires authorization and then confirmation, and PermitAndConfirm answers
            ' both. The single collected text is the confirmation question.
            Dim Asked = WhileShowing(Sub() ClickOn(Bills.lblRemove), AddressOf PermitAndConfirm)
            Assert.Contains("Are you Sure You Want To Romove", Assert.Single(Asked))
            ' The charge is soft-deleted. The grid empties and the billed total drops to 0.00.
            Assert.True(CBool(Field("SELECT IsDeleted FROM SL_BillingDetails WHERE BillingDetailsAutoID=@p0", Bill("BillingDetailsAutoID"))))
            Assert.Equal(0, Bills.dgvBillingDetails.RowCount)
            Assert.Equal("0.00", Bills.lblBillingAmount.Text)
        Finally
            Bills.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J26_BillingDetailsAreExportedToCsv()
        ' A fixed date makes the CSV's date column predictable as "10 May 2041".
        Dim Stay As String = AddStay("Export Guest", New Date(2041, 5, 10, 14, 0, 0), 1, False, "303 STE")
        AddBill(Stay, Nights(Stay)(0)("ReservationDAutoID"), 275.5, "Room service", New Date(2041, 5, 10, 20, 0, 0))
        ' The export file is named after the guest, inside brackets.
        Dim Csv As String = Path.Combine(OutputFolder, "Billing Details [ Export Guest ].csv")
        If File.Exists(Csv) Then File.Delete(Csv)
        Dim Bills As New frmBillingDetails(Stay, "Export Guest")
        Try
            Assert.Empty(WhileShowing(Sub() Bills.Show()))
            Assert.Empty(WhileShowing(Sub() ClickOn(Bills.lblExcelReport)))
            ' The file holds a title line, the reservation number line, the header and one data
            ' row, with every field quoted. Amounts are written unformatted, such as 275.5, and
            ' the room appears with its full title.
            Assert.Equal({"""Billing Details [ Export Guest ]""",
                          """Reservation Number - " & Field("SELECT ReservationNumber FROM tblReservationM WHERE ReservationMAutoID=@p0", Stay).ToString & """",
                          """Date"",""Transaction Number"",""Room"",""Particulars"",""Applicable Charges"",""VAT"",""Service Tax"",""Service Charge"",""Luxary Tax"",""Discount"",""Amount"",""Narration""",
                          """10 May 2041"",""T1"",""303 STE"",""Laundry"",""275.5"",""0"",""0"",""0"",""0"",""0"",""275.5"",""Room service"""},
                         File.ReadAllLines(Csv))
        Finally
            Bills.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J27_AdvanceTakenOnTheStayLowersItsBalance()
        ' Check-in yesterday for two nights gives 2 × 2000 = 4000. Taking an advance of 1500
        ' leaves the 2500 checked below.
        Dim Stay As String = AddStay("Advance Guest", ServerDay.AddDays(-1).AddHours(14), 2, False, "304 STE")
        Dim Form = OpenStay(Stay, "304 STE")
        Try
            Dim Seen = WhileShowing(Sub() ClickOn(Form.lblReceivedAmount),
                                    Sub(F)
                                        If TypeOf F Is Accounts Then TypeInto(F, "1500", "Advance at desk") : Dialogs.Click(F, "Add")
                                        F.Close()
                                    End Sub)
            ' The single collected text is the Accounts dialog title, which names the guest.
            Assert.StartsWith("Accounts - Advance Guest [", Assert.Single(Seen))
            Dim Voucher As DataRow = DB.Run("SELECT * FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND IsDeleted=0", Stay).Rows.Cast(Of DataRow).Single
            Assert.Equal(CInt(AccountsLib.VoucherType.Reservation), CInt(Voucher("VoucherTypeID")))
            Assert.Equal(1500.0, CDbl(Voucher("VoucherValue")))
            Assert.Equal("Advance at desk", Voucher("Narration").ToString)
            ' Two nights at 2000 less the advance.
            Assert.Equal("1500.00", Form.lblReceivedAmount.Text)
            Assert.Equal("2500.00", Form.lblRemainingAmount.Text)
            Assert.Equal(2500.0, CDbl(Field("SELECT BalanceAmount FROM tblReservationM WHERE ReservationMAutoID=@p0", Stay)))
        Finally
            Form.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J28_GuestIdIsRecordedForARoomOfTheStay()
        ' A one-room stay, so the guest form must offer only "205 DLX".
        Dim Stay As String = AddStay("Id Guest", ServerDay.AddDays(-1).AddHours(14), 2, False, "205 DLX")
        Dim Form = OpenStay(Stay, "205 DLX")
        Dim Rooms As String() = Nothing, Status As String = Nothing
        Try
            WhileShowing(Sub() ClickOn(Form.lblGuestDetails),
                         Sub(F)
                             If Not TypeOf F Is frmGuestDetails Then F.Close() : Exit Sub
                             Dim Guests = CType(F, frmGuestDetails)
                             Rooms = Guests.cmbRoomTitle.Items.Cast(Of String).ToArray
                             Guests.txtGuestName.Text = "Asha Rao"
                             Guests.cmbGender.SelectedIndex = 1
                             ' The combo's index is set straight from the enum value, so this
                             ' relies on the list order matching the enum.
                             Guests.cmbIDDocument.SelectedIndex = AppENUMS.IDDocumentID.Passport
                             Guests.txtDocumentNumber.Text = "Z1234567"
                             Guests.txtNationality.Text = "Indian"
                             ' The Update click is queued to run after the handler returns. It
                             ' then reads the status text and closes the form.
                             F.BeginInvoke(Sub()
                                               ClickOn(Guests.lblUpdate)
                                               Status = Guests.lblStatus.Text
                                               F.Close()
                                           End Sub)
                         End Sub)
            Assert.Equal({"205 DLX"}, Rooms)
            Assert.Equal("'Asha Rao' Updated Successfully", Status)
            Dim Guest As DataRow = DB.Run("SELECT * FROM tblGuestDetails WHERE ReservationMAutoID=@p0 AND IsDeleted=0", Stay).Rows.Cast(Of DataRow).Single
            Assert.Equal("205 DLX", Guest("RoomTitle").ToString)
            Assert.Equal("Asha Rao", Guest("GuestName").ToString)
            Assert.Equal(1, CInt(Guest("GenderID")))
            Assert.Equal(CInt(AppENUMS.IDDocumentID.Passport), CInt(Guest("IDDocumentID")))
            Assert.Equal("Z1234567", Guest("DocumentNumber").ToString)
            Assert.Equal("Indian", Guest("Nationality").ToString)
        Finally
            Form.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J29_CheckingOutAllRoomsClosesTheStayAndBillsTheCompany()
        Dim Company As String = Field("SELECT ContactManagerAutoID FROM ST_ContactManager WHERE ContactTitle=@p0", "Globex Corporation").ToString
        ' A fixed past check-in, one night, two rooms, so the balance is 2 × 2000 = 4000.
        Dim CheckIn As New Date(2025, 3, 10, 14, 0, 0)
        Dim Stay As String = AddStay("Leaving Guest", CheckIn, 1, False, "202 DLX", "203 DLX")
        ' The stay is switched to bill room rent to the company, with the company as its contact.
        DB.Run("UPDATE tblReservationM SET BillingInstructionID=@p1, ContactManagerAutoID=@p2 WHERE ReservationMAutoID=@p0", Stay, CInt(AppENUMS.BillingInstruction.BTC_ROOM_RENT), Company)
        Dim Out As New frmCheckOut(Stay, frmCheckOut.OperationMode.CHECK_OUT)
        Try
            Assert.Empty(WhileShowing(Sub() Out.Show()))
            Assert.Equal("2 Room(s)", Out.lblRoomTitle.Text)
            Assert.Equal("4000.00", Out.lblBalanceAmount.Text)
            ClickOn(Out.lblRoomTitle)
            ' Checking out raises no dialog, and afterwards the button is disabled so the stay
            ' cannot be checked out twice.
            Assert.Empty(WhileShowing(Sub() Out.cmdCheckOut.PerformClick()))
            Assert.False(Out.cmdCheckOut.Enabled)
            ' A stay that began on an earlier day leaves a day after its last night.
            For Each Night As DataRow In Nights(Stay)
                Assert.Equal(5, CInt(Night("RoomStatusID")))
                Assert.Equal(CheckIn.Date.AddDays(1), CDate(Night("CheckOutDateTime")))
            Next
            For Each Room As String In {"202 DLX", "203 DLX"}
                ' Each room is left dirty and points back to this stay as its check-out reference.
                Dim Row As DataRow = DB.Run("SELECT IsDirty, CheckOutReferenceAutoID FROM tblRooms WHERE RoomTitle=@p0", Room).Rows(0)
                Assert.True(CBool(Row("IsDirty")))
                Assert.Equal(Stay, Row("CheckOutReferenceAutoID").ToString)
            Next
            Dim Master As DataRow = DB.Run("SELECT * FROM tblReservationM WHERE ReservationMAutoID=@p0", Stay).Rows(0)
            Assert.True(CBool(Master("IsCheckedOut")))
            Assert.NotEqual("", Master("InvoiceNumber").ToString)
            ' Bill to company (room rent): a journal on the stay settles it, a sale goes on the company.
            Assert.Equal(4000.0, CDbl(Field("SELECT VoucherValue FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND VoucherTypeID=3 AND ContactManagerAutoID=@p1", Stay, Company)))
            ' The company's sale voucher is keyed by the company and narrated as
            ' "InvoiceNumber,ReservationNumber".
            Assert.Equal(4000.0, CDbl(Field("SELECT VoucherValue FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND VoucherTypeID=2 AND Narration=@p1", Company, Master("InvoiceNumber") & "," & Master("ReservationNumber"))))
            Assert.Equal(0.0, CDbl(Master("BalanceAmount")))
        Finally
            Out.Close()
            Remove(Stay)
            ' Remove does not touch tblRooms, so the rooms' dirty flags are reset here for later
            ' tests.
            DB.Run("UPDATE tblRooms SET IsDirty=0 WHERE RoomTitle IN (@p0, @p1)", "202 DLX", "203 DLX")
        End Try
    End Sub

    <Fact>
    Public Sub J31_SplittingMovesATickedRoomToANewReservation()
        Dim CheckIn As Date = ServerDay.AddDays(-1).AddHours(14)
        Dim Stay As String = AddStay("Split Guest", CheckIn, 2, False, "204 DLX", "205 DLX")
        ' Nights orders by room, so index 0 is 204 DLX's first night; the minibar charge goes on
        ' the room that will move.
        Dim Bill As String = AddBill(Stay, Nights(Stay)(0)("ReservationDAutoID"), 120, "Minibar", CheckIn)
        Dim Moving As String = AddGuest(Stay, "204 DLX", "Ravi Split"), Staying As String = AddGuest(Stay, "205 DLX", "Mira Split")
        Dim Form = OpenStay(Stay, "204 DLX")
        Dim Copy As String = Nothing
        Dim MastersWithAllTicked As Integer
        Try
            Dim Seen = WhileShowing(Sub() ClickOn(Form.lblSplitReservation),
                                    Sub(F)
                                        If Not TypeOf F Is frmCheckOut Then PermitAndConfirm(F) : Exit Sub
                                        Dim Split = CType(F, frmCheckOut)
                                        Dim Rooms = CType(Split.dgvAvailableRooms.DataSource, DataTable)
                                        ' Both rooms are ticked first. A split with every room
                                        ' ticked must leave a single master, and only then is 205
                                        ' unticked so that just 204 moves.
                                        Rooms.Select("RoomTitle='204 DLX'")(0)("RoomStatus") = True
                                        Rooms.Select("RoomTitle='205 DLX'")(0)("RoomStatus") = True
                                        F.BeginInvoke(Sub()
                                                          ' With every room ticked nothing is split: the stay keeps one room.
                                                          Split.cmdCheckOut.PerformClick()
                                                          MastersWithAllTicked = DB.GetRowCount("tblReservationM", "GuestName='Split Guest' AND IsDeleted=0")
                                                          Rooms.Select("RoomTitle='205 DLX'")(0)("RoomStatus") = False
                                                          Split.cmdCheckOut.PerformClick()
                                                          F.Close()
                                                      End Sub)
                                    End Sub)
            Assert.Equal(1, MastersWithAllTicked)
            ' The collected texts, cut at their first colon, are an authorization prompt followed
            ' by the split message.
            Assert.Equal({"Authorization", "Split Reservation"}, Seen.Select(Function(S) S.Split(":"c)(0)).ToArray)
            Dim Master As DataRow = DB.Run("SELECT * FROM tblReservationM WHERE GuestName=@p0 AND ReservationMAutoID<>@p1 AND IsDeleted=0", "Split Guest", Stay).Rows.Cast(Of DataRow).Single
            Copy = Master("ReservationMAutoID").ToString
            Assert.Equal(3, CInt(Master("ReservationTypeID")))
            Assert.False(CBool(Master("IsCheckedOut")))
            ' The new reservation gets its own number and keeps the direct type and the in-house
            ' state.
            Assert.NotEqual(Field("SELECT ReservationNumber FROM tblReservationM WHERE ReservationMAutoID=@p0", Stay).ToString, Master("ReservationNumber").ToString)
            Assert.Equal({"204 DLX", "204 DLX"}, Nights(Copy).Select(Function(N) N("RoomTitle").ToString).ToArray)
            Assert.Equal({"205 DLX", "205 DLX"}, Nights(Stay).Select(Function(N) N("RoomTitle").ToString).ToArray)
            ' The charge and the guest on 204 DLX follow it to the new reservation, while the
            ' guest on 205 DLX stays with the original.
            Assert.Equal(Copy, Field("SELECT ReferenceMAutoID FROM SL_BillingDetails WHERE BillingDetailsAutoID=@p0", Bill).ToString)
            Assert.Equal(Copy, Field("SELECT ReservationMAutoID FROM tblGuestDetails WHERE GuestDetailsAutoID=@p0", Moving).ToString)
            Assert.Equal(Stay, Field("SELECT ReservationMAutoID FROM tblGuestDetails WHERE GuestDetailsAutoID=@p0", Staying).ToString)
        Finally
            Form.Close()
            ' Copy is Nothing if the test failed before the new master was found.
            Remove(Stay, Copy)
        End Try
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub J32_MergingMovesTheStayItsChargesAndPaymentsIntoAnother(ByVal TargetHasPaid As Boolean)
        ' The theory runs with and without a prior payment on the target. The expected total paid
        ' is the source's 500 plus the target's 1000 when present.
        Dim CheckIn As Date = ServerDay.AddDays(-1).AddHours(14)
        Dim Source As String = AddStay("Merge Source", CheckIn, 2, False, "302 STE")
        Dim Target As String = AddStay("Merge Target", CheckIn, 2, False, "304 STE")
        Dim Bill As String = AddBill(Source, Nights(Source)(0)("ReservationDAutoID"), 80, "Taxi", CheckIn)
        Dim Guest As String = AddGuest(Source, "302 STE", "Sam Merge")
        PayAdvance(Source, CheckIn, 500)
        If TargetHasPaid Then PayAdvance(Target, CheckIn, 1000)
        ' The board the stay is opened from holds today's occupancy.
        objBuffer.LoadOccupancyTable(DB.GetDateTime)
        Dim Form = OpenStay(Source, "302 STE")
        Try
            Dim Seen = WhileShowing(Sub() ClickOn(Form.lblReservationMerge),
                                    Sub(F)
                                        ' In the search box the target guest's name is typed and
                                        ' confirmed; authorization and confirmation are answered
                                        ' by PermitAndConfirm.
                                        If TypeOf F Is ShowSearch Then TypeInto(F, "Merge Target") : Dialogs.Click(F, "OK") Else PermitAndConfirm(F)
                                    End Sub)
            Assert.Contains(Seen, Function(S) S.Contains("Reservation Merged Sucessfully."))
            ' After the merge the source master is soft-deleted. Its nights now belong to the
            ' target and carry the target guest's name, giving four nights ordered by room.
            Assert.True(CBool(Field("SELECT IsDeleted FROM tblReservationM WHERE ReservationMAutoID=@p0", Source)))
            Assert.Equal({"302 STE", "302 STE", "304 STE", "304 STE"}, Nights(Target).Select(Function(N) N("RoomTitle").ToString).ToArray)
            Assert.All(Nights(Target), Sub(N) Assert.Equal("Merge Target", N("GuestName").ToString))
            Assert.Equal(Target, Field("SELECT ReferenceMAutoID FROM SL_BillingDetails WHERE BillingDetailsAutoID=@p0", Bill).ToString)
            Assert.Equal(Target, Field("SELECT ReservationMAutoID FROM tblGuestDetails WHERE GuestDetailsAutoID=@p0", Guest).ToString)
            ' No live account master is left on the source, since its voucher moved to the target.
            Assert.Equal(0, DB.GetRowCount("ST_AccountsM", "ReferenceAutoID='" & Source & "' AND IsDeleted=0"))
            ' The source's advance now counts for the stay it was merged into, and is listed on its invoice.
            AssertPaid(Target, If(TargetHasPaid, 1500.0, 500.0))
        Finally
            Form.Close()
            Remove(Source, Target)
        End Try
    End Sub

    <Fact>
    Public Sub J33_TickedVouchersMoveToThePickedReservation()
        Dim CheckIn As Date = ServerDay.AddDays(-1).AddHours(14)
        Dim Source As String = AddStay("Voucher Source", CheckIn, 2, False, "203 DLX")
        Dim Target As String = AddStay("Voucher Target", CheckIn, 2, False, "204 DLX")
        PayAdvance(Source, CheckIn, 500)
        PayAdvance(Target, CheckIn, 1000)
        ' The transfer form lists the source's vouchers. Ticking row 0 selects its only voucher,
        ' the 500 advance.
        Dim Transfer As New frmVoucherTransfer(Source)
        Try
            Assert.Empty(WhileShowing(Sub() Transfer.Show()))
            Transfer.dgvVoucherTransfer.Rows(0).Cells("colCheck").Value = True
            Dim Seen = WhileShowing(Sub() ClickOn(Transfer.lblTransfer),
                                    Sub(F)
                                        ' In the search box the target stay is picked; other forms
                                        ' are closed.
                                        If TypeOf F Is ShowSearch Then TypeInto(F, "Voucher Target") : Dialogs.Click(F, "OK") Else F.Close()
                                    End Sub)
            Assert.Contains(Seen, Function(S) S.Contains("Voucher Transfered Successfully."))
            ' Both payments count for the picked stay and are listed on its invoice.
            AssertPaid(Target, 1500)
        Finally
            Transfer.Close()
            Remove(Source, Target)
        End Try
    End Sub

    <Fact>
    Public Sub J39_CheckedOutStayIsListedAndOpensLocked()
        ' A checked-out stay from 7 Apr 14:00 for two nights leaves on 9 Apr at midnight. The
        ' balance is set to 350 so the lookup's balance column can be checked.
        Dim Stay As String = AddStay("Lookup Guest", New Date(2025, 4, 7, 14, 0, 0), 2, True, "203 DLX")
        DB.Run("UPDATE tblReservationM SET BalanceAmount=@p1 WHERE ReservationMAutoID=@p0", Stay, 350)
        Dim Lookup As New frmCheckOutLookup
        Dim Opened As String = Nothing
        Try
            Assert.Empty(WhileShowing(Sub() Lookup.Show()))
            Dim Row As DataGridViewRow = Lookup.dgvCheckOutLookup.Rows.Cast(Of DataGridViewRow).Single(Function(R) R.Cells("colGuestName").Value.ToString = "Lookup Guest")
            Assert.Equal("203 DLX", Row.Cells("colRoomTitle").Value.ToString)
            Assert.Equal("Deluxe", Row.Cells("colCategoryTitle").Value.ToString)
            Assert.Equal(New Date(2025, 4, 9), CDate(Row.Cells("colCheckOutDateTime").Value))
            Assert.Equal(350.0, CDbl(Row.Cells("colBalanceAmount").Value))
            ' Selecting the row and double-clicking the grid must open the stay read-only, which
            ' its form title shows.
            Lookup.dgvCheckOutLookup.CurrentCell = Row.Cells("colGuestName")
            WhileShowing(Sub() ClickOn(Lookup.dgvCheckOutLookup, "OnDoubleClick"),
                         Sub(F)
                             If TypeOf F Is frmReservation Then Opened = F.Text & ": " & CType(F, frmReservation).txtBookingName.Text
                             F.Close()
                         End Sub)
            Assert.Equal("Reservation - Locked: Lookup Guest", Opened)
        Finally
            Lookup.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J40_CheckOutListIsExportedToCsv()
        ' A checked-out one-night stay. Its CSV line must begin with room and category and end
        ' with guest, balance "0", reference "-" and "True".
        Dim Stay As String = AddStay("Export Leaver", New Date(2025, 5, 12, 14, 0, 0), 1, True, "202 DLX")
        Dim Csv As String = Path.Combine(OutputFolder, "Check Out Lookup.csv")
        If File.Exists(Csv) Then File.Delete(Csv)
        Dim Lookup As New frmCheckOutLookup
        Try
            Assert.Empty(WhileShowing(Sub() Lookup.Show()))
            Assert.Empty(WhileShowing(Sub() ClickOn(Lookup.lblExcelReport)))
            Dim Lines As String() = File.ReadAllLines(Csv)
            Assert.Contains("""Room Title"",""Category Title"",""Check Out Date"",""Guest Name"",""Balance Amount"",""Reference"",""IsCheckedOut""", Lines)
            Dim Line As String = Lines.Single(Function(L) L.Contains("""Export Leaver"""))
            Assert.StartsWith("""202 DLX"",""Deluxe"",", Line)
            Assert.EndsWith(",""Export Leaver"",""0"",""-"",""True""", Line)
        Finally
            Lookup.Close()
            Remove(Stay)
        End Try
    End Sub

    <Fact>
    Public Sub J41_CancellingTodaysCheckOutPutsTheGuestBackInTheRoom()
        ' One night yesterday, checked out, so Leave falls at today's midnight.
        Dim LastNight As Date = ServerDay.AddDays(-1)
        Dim Stay As String = AddStay("Return Guest", LastNight.AddHours(14), 1, True, "303 STE")
        Dim OldNight As String = Nights(Stay)(0)("ReservationDAutoID").ToString
        Dim Bill As String = AddBill(Stay, OldNight, 60, "Snacks", LastNight.AddHours(20))
        ' The room is marked dirty and checked out today by this stay, the state the lookup's
        ' cancel acts on.
        DB.Run("UPDATE tblRooms SET IsDirty=1, CheckOutDateTime=@p1, CheckOutReferenceAutoID=@p2 WHERE RoomTitle=@p0", "303 STE", ServerDay, Stay)
        Dim Lookup As New frmCheckOutLookup
        Try
            Assert.Empty(WhileShowing(Sub() Lookup.Show()))
            Lookup.dgvCheckOutLookup.CurrentCell = Lookup.dgvCheckOutLookup.Rows.Cast(Of DataGridViewRow).Single(Function(R) R.Cells("colGuestName").Value.ToString = "Return Guest").Cells("colGuestName")
            ' Its charges can still be posted: Ctrl+B opens billing with the checked-out room.
            Assert.Equal("303 True", BillingOpened(Sub() Press(Lookup, Keys.Control Or Keys.B)))
            ' Cancelling needs authorization and then confirmation, both answered by
            ' PermitAndConfirm.
            Dim Seen = WhileShowing(Sub() ClickOn(Lookup.lblCancelCheckOut), AddressOf PermitAndConfirm)
            Assert.Contains(Seen, Function(S) S.Contains("Cancel Checkout Sucessfully"))
            Dim Back As DataRow = Nights(Stay).Single
            ' The checked-out night is replaced by a new occupied row with a new key and the same
            ' arrival, and the old row is soft-deleted.
            Assert.NotEqual(OldNight, Back("ReservationDAutoID").ToString)
            Assert.Equal(1, CInt(Back("RoomStatusID")))
            Assert.Equal(LastNight, CDate(Back("ArrivalDateTime")))
            Assert.True(CBool(Field("SELECT IsDeleted FROM tblReservationD WHERE ReservationDAutoID=@p0", OldNight)))
            Assert.False(CBool(Field("SELECT IsCheckedOut FROM tblReservationM WHERE ReservationMAutoID=@p0", Stay)))
            Dim Room As DataRow = DB.Run("SELECT IsDirty, CheckOutReferenceAutoID FROM tblRooms WHERE RoomTitle=@p0", "303 STE").Rows(0)
            ' The room returns clean with no check-out reference, and the charge is moved onto the
            ' new night.
            Assert.False(CBool(Room("IsDirty")))
            Assert.True(IsDBNull(Room("CheckOutReferenceAutoID")))
            Assert.Equal(Back("ReservationDAutoID").ToString, Field("SELECT ReferenceDAutoID FROM SL_BillingDetails WHERE BillingDetailsAutoID=@p0", Bill).ToString)
        Finally
            Lookup.Close()
            Remove(Stay)
        End Try
    End Sub
End Class
