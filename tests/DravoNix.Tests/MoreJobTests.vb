Imports System.IO

''' <summary>The board's status export (J11) and, inside frmReservation, the lookups (J15) and the acknowledgement (J23).</summary>
<Collection("Server")>
Public Class MoreJobTests

    ''' <summary>A booking (tblReservationM and one tblReservationD night) of the given type, room status and room.</summary>
    Private Shared Function AddBooking(ByVal Guest As String, ByVal Number As String, ByVal Mobile As String, ByVal Arrival As Date, Optional ByVal TypeID As Integer = 1, Optional ByVal RoomStatusID As Integer = 0, Optional ByVal Room As String = "-") As String
        ' The new key links the master row to its night row; it is returned so a test can reopen
        ' or delete the booking.
        Dim MAutoID As String = Guid.NewGuid.ToString
        DB.Run("INSERT INTO tblReservationM (ReservationMAutoID, PropertyID, ReservationTypeID, ReservationNumber, ReservationDateTime, GuestName, GuestAddress, City, ZipCode, MobileNumber, EMailAddress, BillingInstructionID, ReservationReferenceTypeID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, 0, 0)",
               MAutoID, CurrentUser.LocationID, TypeID, Number, Arrival.Date, Guest, Number & " Harbour Street", "Port " & Number, "4900" & Number.Substring(4, 2), Mobile, Guest.Split(" "c)(0).ToLower & "@example.com")
        ' One night only. Check-in equals Arrival because @p6 is used twice, and check-out is noon
        ' of the next day. The fixed amounts add up: 5000 + 600 + 250 = 5850 net.
        DB.Run("INSERT INTO tblReservationD (ReservationDAutoID, ReservationMAutoID, PropertyID, ReservationTypeID, RoomStatusID, GuestName, ArrivalDateTime, CheckInDateTime, CheckOutDateTime, RoomCategoryID, RoomTitle, Adults, Children, ApplicableTariff, ActualTariff, ExtraGuestTarrif, LuxaryTax, ServiceTax, ServiceCharge, DiscountPercentage, DiscountAmount, NetAmount) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p6, @p7, 3, @p8, 2, 1, 5000, 5000, 0, 600, 250, 0, 0, 0, 5850)",
               Guid.NewGuid.ToString, MAutoID, CurrentUser.LocationID, TypeID, RoomStatusID, Guest, Arrival, Arrival.Date.AddDays(1).AddHours(12), Room)
        Return MAutoID
    End Function

    ''' <summary>The screen as the board's F9 opens it (no key), or with a booking, shown modeless.</summary>
    Private Shared Function Open(Optional ByVal MAutoID As String = Nothing) As frmReservation
        Dim Screen As New frmReservation(MAutoID, False, Nothing, 99999999, "-", 1, AppENUMS.ReservationType.ALL)
        ' Any message seen while the form shows that starts with "Error" fails the test.
        Assert.DoesNotContain(WhileShowing(Sub() Screen.Show()), Function(S) S.StartsWith("Error"))
        Return Screen
    End Function

    <Fact>
    Public Sub J11_TodaysCheckInCountExportsItsRoomsToCsv()
        ' The export's "As on" date and arrival time are compared with this database time.
        Dim Now As Date = DB.GetDateTime
        ' A room of its own, so no other test's stay of today shares it.
        DB.Run("INSERT INTO tblRooms (RoomAutoID, PropertyID, RoomCategoryAutoID, RoomCategoryID, RoomTitle) VALUES (@p0, @p1, '', 3, '309 STE')", Guid.NewGuid.ToString, CurrentUser.LocationID)
        ' Type 3 with room status 1 in 309 STE is the booking this test expects the today's
        ' check-in count to export. Category 3 is expected to print as Suite.
        Dim MAutoID = AddBooking("Esme Export", "990101-01", "9499900011", Now, 3, 1, "309 STE")
        Dim Csv As String = Path.Combine(SqlDatabase.OutputFolder(), "Todays New Arrival.csv")
        ' Removing an earlier export means the lines read below can only come from this click.
        ' File.Delete does nothing when the file is absent.
        File.Delete(Csv)
        Dim Board As New frmOccupancy
        Try
            Assert.DoesNotContain(WhileShowing(Sub() Board.Show()), Function(S) S.StartsWith("Error"))
            Assert.DoesNotContain(WhileShowing(Sub() ClickOn(Board.lblTodaysCheckInCount)), Function(S) S.StartsWith("Error"))
            ' Expected layout: a title line, an "As on" line, column headers, one row per room,
            ' then a last line whose first two fields are empty.
            Dim Lines = File.ReadAllLines(Csv)
            Assert.Equal("""Todays New Arrival""", Lines(0))
            Assert.Equal("""As on " & FormatText(Now, FormatType.Date, 0) & """", Lines(1))
            Assert.Equal("""Room Title"",""Category Title"",""Guest Name"",""Referance"",""Arrival"",""Departure"",""Adults"",""Children"",""Applicable Tariff"",""Extra Guest Tarrif"",""Luxary Tax"",""Service Tax"",""Net Amount""", Lines(2))
            ' Splitting on "," leaves the opening quote on the first field and the closing quote
            ' on the last. Field 0 is therefore not compared, and the numbers are read with Val,
            ' which stops at the trailing quote, so 5850" gives 5850.
            Dim Row = Lines.Single(Function(L) L.StartsWith("""309 STE""")).Split({""","""}, StringSplitOptions.None)
            Assert.Equal({"Suite", "Esme Export", "0 Walkin Customer"}, Row.Skip(1).Take(3))
            ' Compared within a second, since the exported text need not keep fractions of a
            ' second.
            Assert.Equal(Now, CDate(Row(4)), TimeSpan.FromSeconds(1))
            Assert.Equal(Now.Date.AddDays(1).AddHours(12), CDate(Row(5)))
            ' Adults 2, children 1, tariff 5000, extra 0, luxury tax 600, service tax 250 and net
            ' 5850, as AddBooking stored them.
            Assert.Equal({2.0, 1, 5000, 0, 600, 250, 5850}, Row.Skip(6).Select(Function(V) Val(V)))
            ' Checks that the last line begins with two empty quoted fields.
            Assert.StartsWith("""""," & """"",", Lines.Last)
        Finally
            Board.Close()
            ' Night rows are deleted before their master row, then the room is deleted by its
            ' title.
            DB.Run("DELETE FROM tblReservationD WHERE ReservationMAutoID=@p0", MAutoID)
            DB.Run("DELETE FROM tblReservationM WHERE ReservationMAutoID=@p0", MAutoID)
            DB.Run("DELETE FROM tblRooms WHERE RoomTitle='309 STE'")
            ' The occupancy buffer is reloaded so later tests do not see the room and stay removed
            ' here.
            objBuffer.LoadOccupancyTable(DB.GetDateTime)
        End Try
    End Sub

    <Fact>
    Public Sub J15_FindByGuestNameLoadsTheReservation()
        AddBooking("Fenella Findlater", "490301-01", "9490000015", New Date(2049, 3, 1, 12, 0, 0))
        Dim Screen = Open()
        Try
            ' A lower-case fragment of the surname, so the lookup must match part of the name
            ' regardless of case.
            Screen.txtSearch.Text = "findlat"
            Assert.DoesNotContain(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.F)), Function(S) S.StartsWith("Error"))
            Assert.Equal("Fenella Findlater", Screen.txtBookingName.Text)
            Assert.Equal("9490000015", Screen.txtMobileNumber.Text)
            ' AddBooking's default type 1 is shown as a confirmed reservation, followed by its
            ' number.
            Assert.StartsWith("Confirmed Reservation [490301-01 - ", Screen.lblTitle.Text)
            ' One grid row for the single night row stored.
            Assert.Equal(1, Screen.dgvRoomInformation.Rows.Count)
        Finally
            Screen.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J15_MobileNumberFillsTheGuestFromTheLatestBooking()
        AddBooking("Rupert Returner", "490401-01", "9490000115", New Date(2049, 4, 1, 12, 0, 0))
        ' The same mobile number is on two bookings. The later arrival, 2 April, is the one
        ' expected to fill the form.
        AddBooking("Rupert Returning", "490402-01", "9490000115", New Date(2049, 4, 2, 12, 0, 0))
        Dim Screen = Open()
        Try
            ' The lookup key is sent with the mobile box focused, as after a user types the
            ' number.
            Screen.txtMobileNumber.Focus()
            Screen.txtMobileNumber.Text = "9490000115"
            Assert.DoesNotContain(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.Enter)), Function(S) S.StartsWith("Error"))
            ' Every value comes from the 490402-01 booking: zip "4900" & "02", and the e-mail from
            ' the lower-cased first name.
            Assert.Equal({"Rupert Returning", "490402-01 Harbour Street", "Port 490402-01", "490002", "rupert@example.com"},
                         {Screen.txtBookingName.Text, Screen.txtGuestAddress.Text, Screen.txtCity.Text, Screen.txtZipCode.Text, Screen.txtEmail.Text})
        Finally
            Screen.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J23_AcknowledgementGoesBySmsAndMail()
        Dim MAutoID = AddBooking("Anika Acknowledge", "490501-01", "9490000023", New Date(2049, 5, 1, 12, 0, 0))
        Dim Outbox As String = Path.Combine(SqlDatabase.OutputFolder(), "Outbox.txt")
        ' Deleting the outbox first means the text read below holds only this send.
        File.Delete(Outbox)
        Dim Screen = Open(MAutoID)
        Try
            ' Ctrl+M sends the acknowledgement. The handler answers each dialog that opens while
            ' it runs.
            Dim Seen = WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.M),
                                    Sub(F)
                                        If TypeOf F Is SingleLineInput Then
                                            TypeInto(F, "desk@example.com")
                                            Dialogs.Click(F, "OK")
                                        ElseIf AllControls(F).OfType(Of Button).Any(Function(B) B.Text = "Yes") Then
                                            Dialogs.Click(F, "Yes")
                                        Else
                                            F.Close()
                                        End If
                                    End Sub)
            Assert.Contains(Seen, Function(S) S.Contains("Reservation Acknowledgement Sent Successfully"))
            Dim Sent = File.ReadAllText(Outbox)
            ' Outbox entries are tab-separated. The SMS goes to the booking's mobile number with a
            ' fixed text.
            Assert.Contains(vbTab & "SMS" & vbTab & "9490000023" & vbTab & "Thank you for your reservation with Demo Hotel. We look forward to welcoming you." & vbCrLf, Sent)
            Assert.Contains(vbTab & "MAIL" & vbTab & "anika@example.com,desk@example.com" & vbTab & "Reservation Acknowledgement" & vbTab, Sent)
            ' The mail text after the MAIL marker is expected to name the guest.
            Assert.Contains("Anika Acknowledge", Sent.Substring(Sent.IndexOf(vbTab & "MAIL" & vbTab)))
            ' The outbox must end with the mail's attachment path under the application folder.
            Assert.EndsWith(vbTab & GetApplicationPath() & "ReservationForm.pdf" & vbCrLf, Sent)
        Finally
            Screen.Close()
        End Try
    End Sub
End Class
