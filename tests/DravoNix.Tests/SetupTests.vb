Imports System.IO

''' <summary>Setup screens, the change log, About, SMS/e-mail settings, environment settings and the dashboard (J3, J24, J34, J51-J56, J59).</summary>
<Collection("Server")>
Public Class SetupTests

    ''' <summary>
    ''' Loads the buffered room categories, rooms, tariffs and price lists again, in that order, so
    ''' that rows a test inserted or deleted show up in the buffer before the next screen reads it.
    ''' </summary>
    Private Shared Sub Reload()
        objBuffer.LoadRoomCategory()
        objBuffer.LoadRooms()
        objBuffer.LoadTariff()
        objBuffer.LoadPriceList()
    End Sub

    ''' <summary>
    ''' Fails the test if any captured text starts with "Error", and returns the same list so that a
    ''' call can check it and keep it in one expression.
    ''' </summary>
    Private Shared Function NoErrors(ByVal Seen As List(Of String)) As List(Of String)
        Assert.DoesNotContain(Seen, Function(S) S.StartsWith("Error"))
        Return Seen
    End Function

    <Fact>
    Public Sub J51_NewRoomCategoryIsSavedWithItsRoomAndTariff()
        Dim Screen As New frmRoomSetup
        Dim CategoryAutoID As String = Nothing
        ' The new category is expected to take the highest existing RoomCategoryID plus one, and
        ' its room and tariff rows share that number. For example, if the highest ID is 8, the
        ' category, room and tariff all get 9.
        Dim NextID As Integer = DB.GetMaxValue("tblRoomCategory", "RoomCategoryID") + 1
        Try
            Open(Screen)
            Screen.txtCategoryTitle.Text = "Penthouse"
            Screen.txtCategoryPrintTitle.Text = "PENTHOUSE"
            Screen.nudDefaultAdults.Value = 2
            Screen.nudMaxAdults.Value = 3
            Screen.txtRoomTitle.Text = "901 PH"
            ' Saving the room title puts one row in the room grid before any tariff is staged or
            ' the category is saved.
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblSaveRoomTitle)))
            Assert.Equal(1, Screen.dgvRoomTitles.RowCount)
            Screen.cmbPriceListTitle.SelectedValue = 1
            Screen.txtActualTariff.Text = "9000"
            Screen.txtAdditionalAdultTariff.Text = "1500"
            Screen.txtAdditionalChildTariff.Text = "700"
            Screen.txtSingleOccupancyTariff.Text = "8000"
            ' Stages one tariff row for price list 1. The four amounts typed above are the ones
            ' later compared as doubles.
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblUpdateTariff)))
            Assert.Equal(1, Screen.dgvTariff.RowCount)
            ' Ctrl+S saves the category together with its room and tariff, and the captured status
            ' text names the category title.
            Dim Seen = NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            Assert.Contains(Seen, Function(S) S.Contains("'Penthouse' Updated Successfully."))

            ' Single fails the test if the save left no matching non-deleted row or left more than
            ' one, so a doubled save is caught here.
            Dim Category = DB.Run("SELECT * FROM tblRoomCategory WHERE CategoryTitle='Penthouse' AND IsDeleted=0").Rows.Cast(Of DataRow).Single
            CategoryAutoID = Category("RoomCategoryAutoID")
            Assert.Equal(NextID, CInt(Category("RoomCategoryID")))
            ' Every value is compared as a string, so text, number and bit columns can sit in one
            ' array. TotalRooms is 1 because only one room was added.
            Assert.Equal({"PENTHOUSE", "LOC-0001", "1", "2", "3"}, {Category("CategoryPrintTitle"), Category("PropertyID"), Category("TotalRooms"), Category("DefaultAdults"), Category("MaxAdults")}.Select(Function(V) V.ToString))
            Dim Room = DB.Run("SELECT * FROM tblRooms WHERE RoomCategoryAutoID=@p0 AND IsDeleted=0", CategoryAutoID).Rows.Cast(Of DataRow).Single
            Assert.Equal({"901 PH", NextID.ToString, "False", "False"}, {Room("RoomTitle"), Room("RoomCategoryID"), Room("IsHidden"), Room("IsBlocked")}.Select(Function(V) V.ToString))
            Dim Tariff = DB.Run("SELECT * FROM tblTariff WHERE RoomCategoryAutoID=@p0 AND IsDeleted=0", CategoryAutoID).Rows.Cast(Of DataRow).Single
            ' CDbl turns each column into a double, so integer and decimal columns can be compared
            ' against one array of doubles.
            Assert.Equal({1.0, NextID, 9000.0, 1500.0, 700.0, 8000.0}, {Tariff("PriceListTitleID"), Tariff("RoomCategoryID"), Tariff("ActualTariff"), Tariff("AdditionalAdultTariff"), Tariff("AdditionalChildTariff"), Tariff("SingleOccupancyTariff")}.Select(Function(V) CDbl(V)))
            ' Exactly one access-log row keyed by the category's auto ID means the save was logged
            ' once.
            Assert.Equal(1, DB.GetRowCount("ST_AccessLog", "KeyID='" & CategoryAutoID & "'"))

            ' A room added after the save is the only room the next save writes.
            Screen.txtRoomTitle.Text = "902 PH"
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblSaveRoomTitle)))
            NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            ' Ordering by title fixes the order of the expected array. Two rows rather than three
            ' show that 901 PH was not written a second time.
            Assert.Equal({"901 PH", "902 PH"}, DB.Run("SELECT RoomTitle FROM tblRooms WHERE RoomCategoryAutoID=@p0 AND IsDeleted=0 ORDER BY RoomTitle", CategoryAutoID).Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString))
        Finally
            ' Cleanup runs even when an assertion has failed. If(CategoryAutoID, "") keeps a
            ' Nothing parameter out of the query when the failure came before the category row was
            ' read.
            Screen.Close()
            DB.Run("DELETE FROM tblRooms WHERE RoomTitle IN ('901 PH','902 PH')")
            DB.Run("DELETE FROM tblTariff WHERE RoomCategoryAutoID=@p0", If(CategoryAutoID, ""))
            DB.Run("DELETE FROM tblRoomCategory WHERE CategoryTitle='Penthouse'")
            ' Reloading last drops the deleted rows from the buffered lists, so later tests don't
            ' see them.
            Reload()
        End Try
    End Sub

    <Fact>
    Public Sub J52_TariffsOfACategoryAreChangedAddedAndRemoved()
        ' Seeds a category, room, tariff and extra price list straight into the tables, using
        ' fixed auto IDs so cleanup can delete exactly these rows. Category ID 9 is repeated in
        ' the room and tariff rows.
        DB.Run("INSERT INTO tblRoomCategory (RoomCategoryAutoID, PropertyID, RoomCategoryID, CategoryTitle, CategoryPrintTitle, TotalRooms, DefaultAdults, MaxAdults, DefaultChildren, MaxChildren) VALUES ('loft-cat', @p0, 9, 'Loft', 'LOFT', 1, 2, 2, 0, 1)", CurrentUser.LocationID)
        DB.Run("INSERT INTO tblRooms (RoomAutoID, PropertyID, RoomCategoryAutoID, RoomCategoryID, RoomTitle) VALUES ('loft-room', @p0, 'loft-cat', 9, '951 LF')", CurrentUser.LocationID)
        DB.Run("INSERT INTO tblTariff (TariffAutoID, RoomCategoryAutoID, PropertyID, PriceListTitleID, RoomCategoryID, ActualTariff, SingleOccupancyTariff, AdditionalAdultTariff, AdditionalChildTariff) VALUES ('loft-tariff', 'loft-cat', @p0, 1, 9, 4000, 3500, 800, 400)", CurrentUser.OrganizationID)
        ' The list with PriceListTitleID 77 gives the screen a second price list to attach a
        ' tariff to.
        DB.Run("INSERT INTO ST_PriceList (PriceListAutoID, PriceListTitleID, PriceListTitle, ActivationDate, ExpiryDate, StartTime, EndTime, WeekDays, CompanyAutoID, LocationAutoID) VALUES ('loft-list', 77, 'Loft Season', '2046-06-01', '2046-06-30', '2046-06-01 00:00', '2046-06-01 23:59', '1111111', @p0, @p1)", CurrentUser.OrganizationID, CurrentUser.LocationID)
        ' Reloads so the buffer holds the seeded rows before the screen opens.
        Reload()
        Dim Screen As New frmRoomSetup
        Try
            Open(Screen)
            ' Answers the search dialog by choosing "Loft", which loads that category, its one
            ' room and its tariff into the screen.
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblSearch), Sub(F) Choose(F, "Loft")))
            Assert.Equal("Loft", Screen.txtCategoryTitle.Text)
            Assert.Equal(1, Screen.dgvRoomTitles.RowCount)

            ' A double-click puts the default list's tariff into the boxes to be changed.
            Screen.dgvTariff.CurrentCell = Screen.dgvTariff.Rows(0).Cells("colActualTariff")
            ' OnDoubleClick is a protected member of Control, so it is called through reflection
            ' to raise the grid's DoubleClick. CurrentCell must be set first so that a row is
            ' selected when the event runs.
            NoErrors(WhileShowing(Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Screen.dgvTariff, {EventArgs.Empty})))
            Assert.Equal("4000", Screen.txtActualTariff.Text)
            Screen.txtActualTariff.Text = "4200"
            ' Because the boxes were filled from the existing price-list-1 row, this update
            ' changes that row instead of adding one.
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblUpdateTariff)))

            Screen.cmbPriceListTitle.SelectedValue = 77
            Screen.txtActualTariff.Text = "6100"
            Screen.txtAdditionalAdultTariff.Text = "900"
            Screen.txtAdditionalChildTariff.Text = "450"
            Screen.txtSingleOccupancyTariff.Text = "5600"
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblUpdateTariff)))
            ' Two rows: the edited tariff for list 1 and the new tariff for list 77.
            Assert.Equal(2, Screen.dgvTariff.RowCount)
            NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            ' LiveTariffs yields "listID:amount" pairs, so this array shows that both the edit and
            ' the addition reached the table.
            Assert.Equal({"1:4200", "77:6100"}, LiveTariffs())

            ' Remove (right-click) drops a price list's tariff; the save marks it deleted.
            SelectRow(Screen.dgvTariff, "colPriceListTitle", "Loft Season")
            ' Answers the confirmation box with "Yes".
            NoErrors(WhileShowing(Sub() ClickOn(Screen.cmsRemove), Sub(F) Reply(F, "Yes")))
            Assert.Equal(1, Screen.dgvTariff.RowCount)
            NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            ' The removed row is no longer counted because LiveTariffs reads only rows with
            ' IsDeleted=0.
            Assert.Equal({"1:4200"}, LiveTariffs())
        Finally
            Screen.Close()
            ' Deletes outright, soft-deleted rows included: tariffs, then the room, then the
            ' category, then the extra price list.
            DB.Run("DELETE FROM tblTariff WHERE RoomCategoryAutoID='loft-cat'")
            DB.Run("DELETE FROM tblRooms WHERE RoomAutoID='loft-room'")
            DB.Run("DELETE FROM tblRoomCategory WHERE RoomCategoryAutoID='loft-cat'")
            DB.Run("DELETE FROM ST_PriceList WHERE PriceListAutoID='loft-list'")
            Reload()
        End Try
    End Sub

    ''' <summary>
    ''' Formats each non-deleted Loft tariff as "PriceListTitleID:ActualTariff", ordered by list ID
    ''' so comparisons don't depend on the order rows come back in.
    ''' </summary>
    Private Shared Function LiveTariffs() As String()
        Return DB.Run("SELECT PriceListTitleID, ActualTariff FROM tblTariff WHERE RoomCategoryAutoID='loft-cat' AND IsDeleted=0 ORDER BY PriceListTitleID").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString & ":" & R(1).ToString).ToArray
    End Function

    <Fact>
    Public Sub J53_PriceListIsSavedAndOfferedInRoomSetup()
        Dim Screen As New frmRoomSetup
        Dim Status As String = Nothing, DefaultLocked As Boolean
        Try
            Open(Screen)
            Dim Started As Boolean
            ' Ctrl+P opens the price list manager. The handler closes any other form, and the
            ' Started flag makes the script run only once even if the handler is called again.
            Dim Seen = WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.P),
                                    Sub(F)
                                        If Not TypeOf F Is ManagePriceList Then F.Close() : Exit Sub
                                        If Started Then Exit Sub
                                        Started = True
                                        Dim Lists = CType(F, ManagePriceList)
                                        ' BeginInvoke posts the script to the dialog's message
                                        ' queue, so the key presses and the double-click run once
                                        ' the dialog is processing messages.
                                        F.BeginInvoke(Sub()
                                                          Lists.txtPriceListTitle.Text = "Monsoon 2049"
                                                          ' Clearing Sunday is expected to zero the first
                                                          ' digit of WeekDays, which gives "0111111".
                                                          Lists.chkSunday.Checked = False
                                                          Lists.dtpActivationDate.Value = New Date(2049, 6, 1)
                                                          Lists.dtpExpiryDate.Value = New Date(2049, 6, 30)
                                                          Press(Lists, Keys.Control Or Keys.S)
                                                          ' Reads the status right after the first save,
                                                          ' before the later steps can change the label.
                                                          Status = Lists.lblStatus.Text
                                                          ' The system-defined list opens read-only.
                                                          SelectRow(Lists.dgvSearchResult, "colPriceListTitle", "Default")
                                                          GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Lists.dgvSearchResult, {EventArgs.Empty})
                                                          ' A disabled Update label is what marks the Default
                                                          ' list as read-only.
                                                          DefaultLocked = Not Lists.lblUpdate.Enabled
                                                          ' A new list saved as default takes the mark from every other list.
                                                          Press(Lists, Keys.Control Or Keys.N)
                                                          Lists.txtPriceListTitle.Text = "Peak 2049"
                                                          Lists.chkIsDefault.Checked = True
                                                          Press(Lists, Keys.Control Or Keys.S)
                                                          ' Closing the dialog hands control back to Room
                                                          ' Setup, whose price-list combo is checked next.
                                                          F.Close()
                                                      End Sub)
                                    End Sub)
            NoErrors(Seen)
            ' The status shows the title in upper case even though the stored title keeps the case
            ' it was typed in.
            Assert.Equal("Price List 'MONSOON 2049' Updated Successfully", Status)
            Assert.True(DefaultLocked)
            Dim List = DB.Run("SELECT * FROM ST_PriceList WHERE PriceListTitle='Monsoon 2049' AND IsDeleted=0").Rows.Cast(Of DataRow).Single
            Assert.Equal({"0111111", "False", "False", "ORG-0001", "LOC-0001"}, {List("WeekDays"), List("IsDefault"), List("IsSystemDefined"), List("CompanyAutoID"), List("LocationAutoID")}.Select(Function(V) V.ToString))
            Assert.Equal({New Date(2049, 6, 1), New Date(2049, 6, 30)}, {CDate(List("ActivationDate")), CDate(List("ExpiryDate"))})
            Assert.Equal(1, DB.GetRowCount("ST_AccessLog", "KeyID='" & List("PriceListAutoID").ToString & "'"))
            ' Back in Room Setup the new list can be given a tariff.
            Assert.Contains(CType(Screen.cmbPriceListTitle.DataSource, DataTable).Rows.Cast(Of DataRow), Function(R) R("PriceListTitle").ToString = "Monsoon 2049")
            ' Only Peak 2049 is left with IsDefault=1, so saving it as default cleared the flag on
            ' Default.
            Assert.Equal({"Peak 2049"}, DB.Run("SELECT PriceListTitle FROM ST_PriceList WHERE IsDefault=1 AND IsDeleted=0").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString))
        Finally
            Screen.Close()
            DB.Run("DELETE FROM ST_PriceList WHERE PriceListTitle IN ('Monsoon 2049','Peak 2049')")
            ' Puts back the default flag that the save of Peak 2049 took from Default.
            DB.Run("UPDATE ST_PriceList SET IsDefault=1 WHERE PriceListTitle='Default'")
            Reload()
        End Try
    End Sub

    <Fact>
    Public Sub J54_ServiceIsSavedExportedAndRemoved()
        Dim Screen As New frmServices
        Try
            Open(Screen)
            Screen.txtServiceTitle.Text = "Spa Ritual"
            Screen.txtServicePrintTitle.Text = "SPA RITUAL"
            Screen.txtServiceUnitPrice.Text = "1200"
            Screen.txtServiceTax.Text = "5"
            ' The Debit mode is expected to be stored as TransactionModeID 3.
            Screen.cmbTransactionMode.SelectedValue = CShort(Services.TransactionMode.Debit)
            NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            Assert.Equal("'Spa Ritual' Updated Successfully", Screen.lblStatus.Text)
            Dim Service = DB.Run("SELECT * FROM SL_Services WHERE ServiceTitle='Spa Ritual' AND IsDeleted=0").Rows.Cast(Of DataRow).Single
            ' The ServiceID should be one more than the highest ID among the other services. For
            ' example, a maximum of 14 gives 15.
            Assert.Equal(DB.Run("SELECT MAX(ServiceID) FROM SL_Services WHERE ServiceTitle<>'Spa Ritual'").Rows(0)(0) + 1, CInt(Service("ServiceID")))
            Assert.Equal({"SPA RITUAL", "1200", "5", "3", "LOC-0001"}, {Service("ServicePrintTitle"), Service("ServiceUnitPrice"), Service("ServiceTaxPercentage"), Service("TransactionModeID"), Service("PropertyID")}.Select(Function(V) V.ToString))
            Assert.Equal(1, DB.GetRowCount("ST_AccessLog", "KeyID='" & Service("ServiceAutoID").ToString & "'"))

            ' Ctrl+E exports the chart. Joining the exported lines with line feeds lets one
            ' Contains call search the whole file.
            Dim Text = String.Join(vbLf, Exported("Service Chart.CSV", Sub() Press(Screen, Keys.Control Or Keys.E)))
            ' Every field is quoted, in the order the export writes them: ID, title, print title
            ' and price, then four more columns expected as 0, 5, 0 and 0.
            Assert.Contains("""" & Service("ServiceID").ToString & """,""Spa Ritual"",""SPA RITUAL"",""1200"",""0"",""5"",""0"",""0""", Text)

            Screen.txtSearch.Text = "Spa Rit"
            NoErrors(WhileShowing(Sub() ClickOn(Screen.lblSearch)))
            Assert.Equal(1, Screen.dgvServices.RowCount)
            ' Two boxes appear: the one titled "Remove" is answered "Yes", and any other box is
            ' acknowledged with "OK".
            Dim Seen = NoErrors(WhileShowing(Sub() ClickOn(Screen.lblRemove), Sub(F) Reply(F, If(F.Text = "Remove", "Yes", "OK"))))
            Assert.Contains(Seen, Function(S) S.Contains("'Spa Ritual' Removed Successfully."))
            ' The row still exists with IsDeleted set, so removal is a soft delete. That is why
            ' the Finally block deletes by title.
            Assert.True(CBool(DB.Run("SELECT IsDeleted FROM SL_Services WHERE ServiceTitle='Spa Ritual'").Rows(0)(0)))
        Finally
            Screen.Close()
            DB.Run("DELETE FROM SL_Services WHERE ServiceTitle='Spa Ritual'")
        End Try
    End Sub

    <Fact>
    Public Sub J55_PropertyProfileIsSavedAndGetsANote()
        Dim Screen As New frmProperty
        ' Keeps the current address and LBT number so the Finally block can put them back.
        Dim Original = New With {.Address = objProperty.PropertyAddress, .LBT = objProperty.LBTNumber}
        Try
            Open(Screen)
            Screen.txtPropertyAddress.Text = "7 Bay View" & vbCrLf & "Colaba"
            Screen.txtLBT.Text = "LBT-555555"
            Dim Seen = NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S)))
            Assert.Contains(Seen, Function(S) S.Contains("Property Settings Updated Successfully."))
            Dim Row = DB.Run("SELECT * FROM tblProperty WHERE PropertyID=@p0", CurrentUser.LocationID).Rows(0)
            ' Line breaks typed into the address are stored as <br>. The restore in Finally turns
            ' them back into CrLf before saving.
            Assert.Equal("7 Bay View<br>Colaba", Row("PropertyAddress"))
            Assert.Equal("LBT-555555", Row("LBTNumber"))
            Assert.Equal("Demo Hotel", Row("PropertyTitle"))
            Assert.Equal(1, DB.GetRowCount("ST_AccessLog", "KeyID='LOC-0001'"))

            ' Ctrl+T opens a note dialog holding a single text box. Single fails the test if there
            ' are more.
            NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.T),
                                  Sub(F)
                                      AllControls(F).OfType(Of TextBox).Single.Text = "Valet parking at gate 2"
                                      Reply(F, "Save")
                                  End Sub))
            ' The note is stored under the location ID as its KeyID.
            Assert.Equal("Valet parking at gate 2", DB.Run("SELECT NoteText FROM ST_Notes WHERE KeyID=@p0", CurrentUser.LocationID).Rows(0)(0))
        Finally
            ' Restores the profile through the screen's own save, then removes the note and every
            ' access-log row under the location key, including the one that restore save adds.
            Screen.txtPropertyAddress.Text = Original.Address.Replace("<br>", vbCrLf)
            Screen.txtLBT.Text = Original.LBT
            WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.S))
            Screen.Close()
            DB.Run("DELETE FROM ST_Notes WHERE KeyID=@p0", CurrentUser.LocationID)
            DB.Run("DELETE FROM ST_AccessLog WHERE KeyID=@p0", CurrentUser.LocationID)
        End Try
    End Sub

    <Fact>
    Public Sub J34_ChangeLogListsWhoChangedTheRecord()
        ' Seeds one access-log row for the property key, so the change log has one known entry.
        DB.Run("INSERT INTO ST_AccessLog (KeyID, UserInfoAutoID, AuthenticationSignature, AccessDateTime) VALUES (@p0, 'someone', 'auditor@frontdesk', '2046-07-01 10:00')", CurrentUser.LocationID)
        Dim Screen As New frmProperty
        Dim Logged As New List(Of String)
        Try
            Open(Screen)
            ' Ctrl+Shift+F12 opens the change log. The handler reads the grid's DataTable source
            ' rather than its cells, then closes the window.
            Dim Seen = WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.Shift Or Keys.F12),
                                    Sub(F)
                                        For Each R As DataRow In CType(AllControls(F).OfType(Of DataGridView).Single.DataSource, DataTable).Rows
                                            Logged.Add(R("AuthenticationSignature").ToString)
                                        Next
                                        F.Close()
                                    End Sub)
            ' The window title ends with the screen name and the property title.
            Assert.Contains(Seen, Function(S) S.EndsWith("Property - Access Log: Demo Hotel"))
            ' Only the seeded signature appears, which depends on no other log rows existing under
            ' this key. J55 deletes its log rows for the same reason.
            Assert.Equal({"auditor@frontdesk"}, Logged)
        Finally
            Screen.Close()
            DB.Run("DELETE FROM ST_AccessLog WHERE KeyID=@p0", CurrentUser.LocationID)
        End Try
    End Sub

    <Fact>
    Public Sub J3_BoardLogoShowsAbout()
        Dim Board As New frmOccupancy
        Try
            ' Shows the board inside WhileShowing so that any window it raises while loading is
            ' captured and handled.
            WhileShowing(Sub() Board.Show())
            Dim Seen = WhileShowing(Sub() ClickOn(Board.picLogo))
            ' The About window is recognised by a title starting with "About " and text that
            ' includes "Version ".
            Assert.Contains(Seen, Function(S) S.StartsWith("About ") AndAlso S.Contains("Version "))
        Finally
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J24_SmsAndMailGatewaySettingsAreKept()
        ' A booking is created because the reservation screen that carries the F11 and F12
        ' shortcuts opens for a reservation's auto ID.
        Dim MAutoID = AddBooking("Gateway Setter", 1, 1, "-", New Date(2048, 10, 4), 1)
        Dim Screen As New frmReservation(MAutoID)
        Dim SmsFile = Path.Combine(Application.StartupPath, "SMSSetting.txt"), MailFile = Path.Combine(Application.StartupPath, "EmailSetting.txt")
        Try
            WhileShowing(Sub() Screen.Show())
            ' Each pass pairs a shortcut with the values for its dialog's text boxes, in order.
            ' Ctrl+F11 writes the SMS file and Ctrl+F12 writes the e-mail file.
            For Each Setting In {New With {.Key = Keys.F11, .Values = {"https://sms.example/send", "DRAVNX"}},
                                 New With {.Key = Keys.F12, .Values = {"smtp.example", "587", "desk@example.org"}}}
                Dim Seen = NoErrors(WhileShowing(Sub() Press(Screen, Keys.Control Or Setting.Key),
                                                 Sub(F)
                                                     Dim Boxes = AllControls(F).OfType(Of TextBox).ToList
                                                     ' Boxes are filled in the order AllControls returns
                                                     ' them. A dialog with more boxes than values would
                                                     ' make the index go out of range.
                                                     For I As Integer = 0 To Boxes.Count - 1
                                                         Boxes(I).Text = Setting.Values(I)
                                                     Next
                                                     Reply(F, "Save")
                                                 End Sub))
                ' Exactly one captured window per shortcut means the save raised no further
                ' message.
                Assert.Single(Seen)
            Next
            ' Each saved value becomes one line of a settings file in the application's startup
            ' folder.
            Assert.Equal({"https://sms.example/send", "DRAVNX"}, File.ReadAllLines(SmsFile))
            Assert.Equal({"smtp.example", "587", "desk@example.org"}, File.ReadAllLines(MailFile))
        Finally
            Screen.Close()
            ' Deletes both files so later runs start with no saved gateway settings.
            File.Delete(SmsFile)
            File.Delete(MailFile)
        End Try
    End Sub

    <Fact>
    Public Sub J56_EnvironmentSettingIsSavedFromTheBoardsSetupList()
        ' Reads Setting2 from a new environment object. Before is used both to flip the value and
        ' to restore it.
        Dim Before As Boolean = New DravoNixEnvironment().Setting2
        Dim Board As New frmOccupancy, Shown As Boolean, Status As String = Nothing
        Try
            Open(Board)
            ' Ctrl+F12 raises a choice list, an authorization dialog and the settings screen, and
            ' the handler answers each one by its type.
            Dim Seen = NoErrors(WhileShowing(Sub() Press(Board, Keys.Control Or Keys.F12),
                                             Sub(F)
                                                 If TypeOf F Is ShowChoice Then
                                                     Choose(F, "Environment Settings")
                                                 ElseIf TypeOf F Is frmEnvironmentSettings Then
                                                     Dim Screen = CType(F, frmEnvironmentSettings)
                                                     Shown = Screen.chkSetting2.Checked
                                                     Screen.chkSetting2.Checked = Not Before
                                                     Press(Screen, Keys.Control Or Keys.S)
                                                     Status = Screen.lblStatus.Text
                                                     Screen.Close()
                                                 Else
                                                     ' Any other form is answered as the authorization
                                                     ' dialog, with admin credentials and "Permit".
                                                     TypeInto(F, "admin", "admin")
                                                     Dialogs.Click(F, "Permit")
                                                 End If
                                             End Sub))
            ' The second captured window is the authorization dialog, so opening the settings
            ' screen requires permission.
            Assert.StartsWith("Authorization", Seen(1))
            Assert.Equal(Before, Shown)
            Assert.Equal("Environment Setting Updated Successfully", Status)
            ' A new environment object reads the setting again, so the flipped value shows it was
            ' saved and not only held by the form.
            Assert.Equal(Not Before, New DravoNixEnvironment().Setting2)
        Finally
            ' Restores the original value through the shared environment object and saves it.
            _Enivornment.Setting2 = Before
            _Enivornment.UpdateSettings()
            Board.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J59_DashboardOpensScreensWithoutRightsChecks()
        ' Signs in as the desk user so that the dashboard runs without admin rights.
        CurrentUser.SignIn(DLLObjects.UserInfo.Find("desk", "desk"))
        Dim Screen As New frmDashBoard
        Try
            Open(Screen)
            Dim Opened As New List(Of String)
            Dim Seen = WhileShowing(Sub()
                                        ClickOn(Screen.lblSettings)
                                        Press(Screen, Keys.F8)
                                    End Sub,
                                    Sub(F)
                                        ' Records every window by its type name and closes it at
                                        ' once, so the next action can run.
                                        Opened.Add(F.GetType.Name)
                                        F.Close()
                                    End Sub)
            ' The settings label opens global settings and F8 opens services, with no
            ' authorization dialog for either.
            Assert.Equal({"frmGlobalSettings", "frmServices"}, Opened)

            ' The management studio asks for a super administrator first.
            Opened.Clear()
            WhileShowing(Sub() Press(Screen, Keys.Control Or Keys.Shift Or Keys.F1),
                         Sub(F)
                             Opened.Add(F.GetType.Name)
                             If TypeOf F Is Authentication Then
                                 Dim Boxes = AllControls(F).OfType(Of TextBox).ToList
                                 ' The first text box takes the user name and the second takes the
                                 ' password.
                                 Boxes(0).Text = "admin" : Boxes(1).Text = "admin"
                                 Reply(F, "Permit")
                             Else
                                 F.Close()
                             End If
                         End Sub)
            ' Authentication comes first and the studio opens only after "Permit".
            Assert.Equal({"Authentication", "LiveLineFrameWorkManagementStudio"}, Opened)
        Finally
            Screen.Close()
            ' Signs back in as admin so that later tests in the collection keep admin rights.
            CurrentUser.SignIn(DLLObjects.UserInfo.Find("admin", "admin"))
        End Try
    End Sub
End Class
