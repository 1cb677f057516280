''' <summary>Start-up, access rights, global settings and the occupancy board (J1, J2, J4, J5, J6, J8, J13).</summary>
<Collection("Server")>
Public Class BoardTests

    ''' <summary>
    ''' Looks up the user whose name and password are both the given name and makes that user
    ''' current. Tests that switch user call this with "admin" in their Finally blocks, so the next
    ''' test in the shared "Server" collection starts as the administrator.
    ''' </summary>
    Private Shared Sub SignIn(ByVal Name As String)
        CurrentUser.SignIn(DLLObjects.UserInfo.Find(Name, Name))
    End Sub

    ''' <summary>An in-house direct check-in of one room (tblReservationM and one tblReservationD night).</summary>
    Private Shared Function AddStay(ByVal Guest As String, ByVal Room As String, ByVal CategoryID As Integer, ByVal Arrival As Date, ByVal CheckOut As Date) As String
        ' Inserts one master row and one night that arrives and checks in at Arrival, with 2
        ' adults and a tariff and net of 2000. The reservation number is "T" plus the part of the
        ' room title before the space, so "201 DLX" gives "T201". The master key is returned so a
        ' test can find the stay's nights later, as J13 does.
        Dim MAutoID As String = Guid.NewGuid.ToString
        DB.Run("INSERT INTO tblReservationM (ReservationMAutoID, PropertyID, ReservationTypeID, ReservationNumber, ReservationDateTime, GuestName, BillingInstructionID, ReservationReferenceTypeID) VALUES (@p0, @p1, 3, @p2, @p3, @p4, 0, 0)",
               MAutoID, CurrentUser.LocationID, "T" & Room.Split(" "c)(0), Arrival, Guest)
        DB.Run("INSERT INTO tblReservationD (ReservationDAutoID, ReservationMAutoID, PropertyID, ReservationTypeID, RoomStatusID, GuestName, ArrivalDateTime, CheckInDateTime, CheckOutDateTime, RoomCategoryID, RoomTitle, Adults, Children, ApplicableTariff, ActualTariff, ExtraGuestTarrif, LuxaryTax, ServiceTax, ServiceCharge, DiscountPercentage, DiscountAmount, NetAmount) VALUES (@p0, @p1, @p2, 3, 1, @p3, @p4, @p4, @p5, @p6, @p7, 2, 0, 2000, 2000, 0, 0, 0, 0, 0, 0, 2000)",
               Guid.NewGuid.ToString, MAutoID, CurrentUser.LocationID, Guest, Arrival, CheckOut, CategoryID, Room)
        Return MAutoID
    End Function

    ''' <summary>The board as StartApplication opens it, shown modeless.</summary>
    Private Shared Function OpenBoard() As frmOccupancy
        ' The board is shown modeless so the test can keep driving it. The assertion fails if any
        ' text collected during Show starts with "Error", so a load failure shows up here and not
        ' later as a missing tile.
        Dim Board As New frmOccupancy
        Assert.DoesNotContain(WhileShowing(Sub() Board.Show()), Function(S) S.StartsWith("Error"))
        Return Board
    End Function

    <Fact>
    Public Sub J1_SplashEndsTheDemoAtTheRecordLimit()
        ' The first pass uses a limit one above the current row count and must neither request a
        ' close nor show "demo limit". The second pass uses a limit equal to the count and must do
        ' both. The Finally resets the shared CloseApplication flag so later tests are not told to
        ' close.
        Dim Count As Integer = DB.GetRowCount("tblReservationM")
        Try
            For Each Limit As Integer In {Count + 1, Count}
                Dim Splash As New LiveLineD20.Splash(True)
                Splash.TableName = "tblReservationM"
                Splash.DemoCount = Limit
                Dim Seen = WhileShowing(Sub() Splash.ShowDialog())
                Assert.Equal(Limit <= Count, DLLObjects.CloseApplication)
                Assert.Equal(Limit <= Count, Seen.Any(Function(S) S.Contains("demo limit")))
            Next
        Finally
            DLLObjects.CloseApplication = False
        End Try
    End Sub

    <Fact>
    Public Sub J1_LoginRefusesAWrongPasswordAndSignsInWithTheRightOne()
        ' The handler runs on each Login appearance. On the first it types a wrong password. On
        ' the second it records that the refusal left the user signed out and then types the right
        ' one. Tries = 2 shows the form came back exactly once after the refusal.
        Dim Tries As Integer = 0
        Dim RefusedStillSignedOut As Boolean
        Try
            ' Logging out first means the IsLoggedIn checks can only pass because of this dialog,
            ' not because of an earlier sign-in.
            CurrentUser.Logout()
            Dim Seen = WhileShowing(Sub() Call New LiveLineD20.Login(False).ShowDialog(),
                                    Sub(F)
                                        Tries += 1
                                        If Tries = 1 Then
                                            TypeInto(F, "admin", "wrong")
                                        Else
                                            RefusedStillSignedOut = Not CurrentUser.IsLoggedIn
                                            TypeInto(F, "admin", "admin")
                                        End If
                                        Dialogs.Click(F, "Login")
                                    End Sub)
            Assert.Equal(2, Tries)
            Assert.True(RefusedStillSignedOut)
            ' The second collected text is the refusal message, raised between the two Login
            ' attempts.
            Assert.Contains("Wrong user name or password", Seen(1))
            Assert.True(CurrentUser.IsLoggedIn)
            Assert.True(CurrentUser.IsSuperAdmin)
        Finally
            SignIn("admin")
        End Try
    End Sub

    <Fact>
    Public Sub CheckAccessRight_PromptsOnlyAUserWithoutTheRight()
        Dim Granted As Boolean
        Try
            ' The administrator holds ACCESS_ANALYSIS, so the check passes without any dialog
            ' being collected.
            Assert.Empty(WhileShowing(Sub() Granted = CheckAccessRight(AppENUMS.AccessRights.ACCESS_ANALYSIS)))
            Assert.True(Granted)

            ' "desk" lacks ACCESS_ANALYSIS. With no handler answering it, the single Authorization
            ' prompt is left unanswered and the right is refused.
            SignIn("desk")
            Dim Seen = WhileShowing(Sub() Granted = CheckAccessRight(AppENUMS.AccessRights.ACCESS_ANALYSIS))
            Assert.False(Granted)
            Assert.StartsWith("Authorization", Assert.Single(Seen))

            ' Typing the administrator's credentials and pressing Permit grants the right for this
            ' one call, even though "desk" is still the current user.
            WhileShowing(Sub() Granted = CheckAccessRight(AppENUMS.AccessRights.ACCESS_ANALYSIS),
                         Sub(F)
                             TypeInto(F, "admin", "admin")
                             Dialogs.Click(F, "Permit")
                         End Sub)
            Assert.True(Granted)

            ' No prompt is shown for ACCESS_RESERVATION, so "desk" holds that right itself.
            Assert.Empty(WhileShowing(Sub() Granted = CheckAccessRight(AppENUMS.AccessRights.ACCESS_RESERVATION)))
            Assert.True(Granted)
        Finally
            SignIn("admin")
        End Try
    End Sub

    <Fact>
    Public Sub J2_GlobalSettingsSaveAChangedSetting()
        ' A fresh GUID makes the footer unique, so the assertions cannot pass on a value saved by
        ' an earlier run.
        Dim Footer As String = "Footer " & Guid.NewGuid.ToString
        Dim Editor As New frmGlobalSettings
        Try
            Editor.Show()
            Editor.txtInvoiceFooter.Text = Footer
            Dim Seen = WhileShowing(Sub() ClickOn(Editor.lblUpdate))
            Assert.Contains(Seen, Function(S) S.Contains("Global Settings Updated Successfully"))
            ' A newly constructed Settings shows that the value was stored.
            ' DefaultModule.objSetting shows that the copy held in memory was refreshed too.
            Assert.Equal(Footer, New Settings().InvoiceFooter)
            Assert.Equal(Footer, DefaultModule.objSetting.InvoiceFooter)
        Finally
            Editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J1_ExitAsksAndClosesOnlyOnYes()
        Dim Board As frmOccupancy = OpenBoard()
        Try
            ' Answering No must leave the board open; answering Yes on the second click must
            ' dispose it. The Finally calls Dispose again, which is harmless on a disposed form
            ' and closes the board if an assertion fails first.
            Dim Seen = WhileShowing(Sub() ClickOn(Board.lblExit), Sub(F) Dialogs.Click(F, "No"))
            Assert.Contains(Seen, Function(S) S.Contains("Are you sure you want to exit?"))
            Assert.False(Board.IsDisposed)
            WhileShowing(Sub() ClickOn(Board.lblExit), Sub(F) Dialogs.Click(F, "Yes"))
            Assert.True(Board.IsDisposed)
        Finally
            Board.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub J4_BoardShowsTheRoomsByCategoryAndAnOccupiedRoom()
        ' The server clock is used so the stay counts as arriving "today" by the same date the
        ' board uses.
        Dim Now As Date = DB.GetDateTime
        ' The stay arrives now and leaves at noon tomorrow in category 2, the category the "DLX"
        ' rooms get from their leading digit.
        AddStay("Board Guest", "201 DLX", 2, Now, Now.Date.AddDays(1).AddHours(12))
        Dim Board = OpenBoard()
        Try
            Dim Seeded = {"101 STD", "102 STD", "103 STD", "104 STD", "105 STD", "201 DLX", "202 DLX", "203 DLX", "204 DLX", "205 DLX", "301 STE", "302 STE", "303 STE", "304 STE"}
            For Each Room In Seeded
                ' The leading digit picks the category name: for example "302 STE" gives 3 - 1 =
                ' index 2, which is "Suite".
                Dim Category As String = {"Standard", "Deluxe", "Suite"}(CInt(Room.Substring(0, 1)) - 1)
                Assert.True(Tile(Board, Room) IsNot Nothing, "no tile for " & Room)
                ' Every tile's text ends with a line break, the room title, a line break and the
                ' category name. An occupied tile also starts with the guest name in upper case,
                ' as the next assertion checks.
                Assert.EndsWith(vbCrLf & Room & vbCrLf & Category, Tile(Board, Room).Text)
            Next
            Assert.StartsWith("BOARD GUEST", Tile(Board, "201 DLX").Text)
            Dim Row As DataRow = objBuffer.GetOccupancyTable.Select("RoomTitle='201 DLX'")(0)
            ' A stay arriving today puts its room in the TODAYS_CHECK_IN status in the buffered
            ' occupancy table.
            Assert.Equal(CInt(AppENUMS.OccupancyStatus.TODAYS_CHECK_IN), CInt(Row("OccupancyStatusID")))

            ' The board's search list (its CheckInLookup query, as LoadReservations fills it in).
            Dim Query As String = LoadQuery.GetQuery(AppENUMS.Query.TODAYS_RESERVATION_LIST).Replace("varDate", FormatText(DB.GetDateTime, FormatType.Date, 0))
            ' The guest must appear among the rows this query returns for today's server date,
            ' with "varDate" replaced by the formatted date.
            Assert.Contains(DB.ExecuteQuery(Query, True).Rows.Cast(Of DataRow), Function(R) R("GuestName").ToString = "Board Guest")
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J5_SetRefreshTimeChangesTheTimer()
        Dim Board = OpenBoard()
        Try
            ' The handler types 2 into the numeric box and presses OK, and closes any other form.
            ' The timer interval is expected to be 2 × 60000 = 120000 ms, and the timer is left
            ' running.
            WhileShowing(Sub() Board.tsmSetRefreshTime.PerformClick(),
                         Sub(F)
                             If TypeOf F Is NumericInputBox Then TypeInto(F, "2") : Dialogs.Click(F, "OK") Else F.Close()
                         End Sub)
            Assert.Equal(120000, Board.tmrOccupancy.Interval)
            Assert.True(Board.tmrOccupancy.Enabled)
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J6_DirtyRoomIsMarkedClean()
        ' The room is marked dirty in the database before the board opens, so the board loads it
        ' already dirty.
        DB.Run("UPDATE tblRooms SET IsDirty=1 WHERE RoomTitle=@p0", "105 STD")
        Dim Board = OpenBoard()
        Try
            Dim Room = Tile(Board, "105 STD")
            ' A dirty tile carries the same Image object as the dirty-room counter label, which is
            ' how the test identifies the dirty state.
            Assert.Same(Board.lblDirtyRoomCount.Image, Room.Image)
            Dim Seen = WhileShowing(Sub() ClickOn(Room),
                                    Sub(F)
                                        ' Only the confirmation titled "Occupancy" is answered
                                        ' Yes; every other form is closed.
                                        If F.Text = "Occupancy" Then Dialogs.Click(F, "Yes") Else F.Close()
                                    End Sub)
            Assert.Contains(Seen, Function(S) S.Contains("Is Room Cleaned?"))
            Assert.False(CBool(DB.Run("SELECT IsDirty FROM tblRooms WHERE RoomTitle=@p0", "105 STD").Rows(0)(0)))
            ' After cleaning, the buffered occupancy table shows the room as VACANT_CLEAN_ROOM,
            ' not just the database flag cleared.
            Assert.Equal(CInt(AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM), CInt(objBuffer.GetOccupancyTable.Select("RoomTitle='105 STD'")(0)("OccupancyStatusID")))
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J8_FindingAGuestByNameOpensTheReservation()
        Dim Now As Date = DB.GetDateTime
        AddStay("Findme Searchguest", "301 STE", 3, Now, Now.Date.AddDays(1).AddHours(12))
        Dim Board = OpenBoard()
        Dim Opened As String = Nothing
        Try
            ' Only part of the surname is typed. The search must still match the stay and open its
            ' reservation form, whose booking name the handler captures before closing it.
            Board.txtSearch.Text = "Searchgu"
            Dim Seen = WhileShowing(Sub() ClickOn(Board.lblSearch),
                         Sub(F)
                             If TypeOf F Is frmReservation Then Opened = CType(F, frmReservation).txtBookingName.Text
                             F.Close()
                         End Sub)
            Assert.Equal("Findme Searchguest", Opened)
            Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J13_OverdueStayIsOfferedAndExtendedByANight()
        Dim Now As Date = DB.GetDateTime
        ' The stay runs from yesterday minus three hours to three hours ago, so it is overdue. For
        ' example, with the server at 10:00 it arrives yesterday at 07:00 and was due out today at
        ' 07:00.
        Dim Arrival As Date = Now.AddDays(-1).AddHours(-3)
        Dim MAutoID = AddStay("Overdue Guest", "104 STD", 1, Arrival, Now.AddHours(-3))
        Dim Visits As Integer = 0
        Dim Offered As Boolean
        Dim Seen = WhileShowing(Sub() ShowRoomExtend(),
                                Sub(F)
                                    ' Only the first frmExtendStay is handled. A second one, and
                                    ' any other form such as the result message, is closed at
                                    ' once.
                                    If TypeOf F Is frmExtendStay Then Visits += 1
                                    If Not TypeOf F Is frmExtendStay OrElse Visits > 1 Then F.Close() : Exit Sub
                                    Dim Extend = CType(F, frmExtendStay)
                                    For Each R As DataRow In CType(Extend.dgvAvailableRooms.DataSource, DataTable).Rows
                                        ' Only this stay's row is ticked, so other overdue stays
                                        ' left in the database are not extended. Offered records
                                        ' that the stay was listed at all.
                                        R("RoomStatus") = (R("ReservationMAutoID").ToString = MAutoID)
                                        Offered = Offered OrElse R("ReservationMAutoID").ToString = MAutoID
                                    Next
                                    ' The Select click is queued on the form's thread to run after
                                    ' this handler returns, once the form has finished opening.
                                    F.BeginInvoke(Sub() ClickOn(Extend.lblSelect))
                                End Sub)
        Assert.True(Offered)
        Assert.Contains(Seen, Function(S) S.StartsWith("Room Extend"))
        Dim Nights = DB.Run("SELECT ArrivalDateTime, RoomTitle FROM tblReservationD WHERE ReservationMAutoID=@p0 AND IsDeleted=0 ORDER BY ArrivalDateTime", MAutoID)
        ' Extending adds exactly one live night, arriving the day after the first arrival in the
        ' same room.
        Assert.Equal(2, Nights.Rows.Count)
        Assert.Equal(Arrival.Date.AddDays(1), CDate(Nights.Rows(1)("ArrivalDateTime")).Date)
        Assert.Equal("104 STD", Nights.Rows(1)("RoomTitle"))
        ' The master's balance must equal the sum of NetAmount over its live nights, including the
        ' added one.
        Assert.Equal(DB.Run("SELECT SUM(NetAmount) FROM tblReservationD WHERE ReservationMAutoID=@p0 AND IsDeleted=0", MAutoID).Rows(0)(0), DB.Run("SELECT BalanceAmount FROM tblReservationM WHERE ReservationMAutoID=@p0", MAutoID).Rows(0)(0))
    End Sub
End Class
