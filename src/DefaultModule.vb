Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions
Imports System.IO

Module DefaultModule

    Public Const TABLE_NAME As String = "tblReservationM"
    Public Const DEMO_COUNT As Integer = 3000
    ''' <summary>
    ''' Sentinel returned by GetCurrentPriceListID when neither a timed nor a default price list
    ''' matches.
    ''' </summary>
    Public Const UNSPECIFIED As Integer = -1
    Public objBuffer As Buffer
    Public objProperty As PropertyClass
    Public MyBrowserPrint10 As LiveLineD20.BrowserPrint10
    Public objWaiting As LiveLineD20.Waiting
    Public objTax As ST_Tax
    Public objSetting As Settings
    Public objFileLog As LiveLineD20.FileLog10
    Public MyReport As LiveLineD20.Report30
    ''' <summary>
    ''' Fully opaque pale tints: every channel is 200 or 255.
    ''' </summary>
    Public MyGreen As Color = System.Drawing.Color.FromArgb(255, 200, 255, 200)
    Public MyRed As Color = System.Drawing.Color.FromArgb(255, 255, 200, 200)
    Public MyYellow As Color = System.Drawing.Color.FromArgb(255, 255, 255, 200)
    Public MyWhite As Color = System.Drawing.Color.FromArgb(255, 255, 255, 255)
    ''' <summary>
    ''' Ends with a directory separator, so file names can be appended directly, as
    ''' LoadFontStyleDocumentDetails does.
    ''' </summary>
    Public _MyPath As String = Path.Combine(Application.StartupPath, "Environment") & Path.DirectorySeparatorChar
    ''' <summary>
    ''' Assigned as the last step of InitilizationObjects, so it stays Nothing whenever any earlier
    ''' step threw.
    ''' </summary>
    Public _Enivornment As DravoNixEnvironment
    ''' <summary>
    ''' Running sum of widths added by SetCaptionPosition. It is never reset here, so a caller
    ''' wanting a fresh total must zero it first.
    ''' </summary>
    Public TotalWidth As Integer = 0
    ''' <summary>
    ''' Running sum of widths added by SetControlPosition, kept separately from TotalWidth and
    ''' likewise never reset here.
    ''' </summary>
    Public MyTotalWidth As Integer = 0
    ''' <summary>
    ''' Used only by GetInvoiceNumber. It is Nothing until InitilizationObjects has run.
    ''' </summary>
    Private SerialNos As LiveLineD20.SerialNos20
    ''' <summary>
    ''' Set by LoadFontStyleDocumentDetails, either from FontStyle.DAT or from built-in defaults.
    ''' </summary>
    Public OccupancyLebalFont As Font
    Public OccupancyLabalWidht As Integer
    Public OccupancyLabalHeight As Integer
    ''' <summary>
    ''' Copied once from objSetting.Sound at startup, so later changes to the setting are not picked
    ''' up.
    ''' </summary>
    Public _BEEP As Boolean
    Public Const MessegeBoxTimeOut As Integer = 10

    Public Sub StartApplication()

        Try
            InitilizationObjects()
            ' InitilizationObjects swallows its own errors, so a Nothing environment is the only
            ' sign that initialization stopped partway; the application then quits.
            If _Enivornment Is Nothing Then Exit Sub

            ' An empty tblSettingsG means global settings were never saved. The settings dialog is
            ' shown, and the occupancy form is not opened in this run.
            If DB.GetRowCount("tblSettingsG", "") = 0 Then
                Dim objFrmGlobalSettings As New frmGlobalSettings
                objFrmGlobalSettings.ShowDialog()
                Exit Sub
            End If

            ' Runs before the occupancy form loads, so stale bookings already show as expired
            ' there.
            AutoExpireReservation()
            Dim objFrmOccupancy As New frmOccupancy
            objFrmOccupancy.ShowDialog()

        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub

   
    ''' <summary>
    ''' Order matters. objSetting comes first because FileLog10 needs DefaultImagePath and _BEEP
    ''' needs Sound. _Enivornment is created last, so StartApplication can detect a failure anywhere
    ''' above it.
    ''' </summary>
    Private Sub InitilizationObjects()

        Try

            objSetting = New Settings
            objBuffer = New Buffer
            MyBrowserPrint10 = New LiveLineD20.BrowserPrint10
            objProperty = New PropertyClass(CurrentUser.LocationID)
            objTax = New ST_Tax
            objWaiting = New LiveLineD20.Waiting
            objFileLog = New LiveLineD20.FileLog10(objSetting.DefaultImagePath)
            MyReport = New LiveLineD20.Report30(DB.SqlConnection, ApplicationInfo.ApplicationAutoID)
            SerialNos = New LiveLineD20.SerialNos20(ApplicationInfo.ApplicationAutoID, CurrentUser.OrganizationID, CurrentUser.LocationID)

            LoadFontStyleDocumentDetails()

            _BEEP = objSetting.Sound

            'Insert Version into tblApplicationVersions
            Dim objA = CType(Reflection.Assembly.GetExecutingAssembly.GetCustomAttributes(GetType(Reflection.AssemblyFileVersionAttribute), False)(0), Reflection.AssemblyFileVersionAttribute)
            DB.UpdateVersion(objA.Version)

            _Enivornment = New DravoNixEnvironment

        Catch ex As Exception
            ShowError(Err())
        End Try

    End Sub

    Public Sub ShowPromptsChoice(ByVal SelectionLabel As Label, ByVal ChoiceTitle As String, ByVal MyDataTable As DataTable, Optional ByVal FilterText As String = Nothing)

        Try

            ' A Nothing table simply leaves the label untouched.
            If MyDataTable Is Nothing Then Exit Sub

            ' In VB, a string compared with Nothing is treated as empty text, so both Nothing and
            ' "" skip the direct-match shortcut.
            If FilterText <> Nothing Then
                Dim DR As DataRow() = Nothing
                ' Numeric text matches PromptValue exactly ("12" finds PromptValue=12). Any other
                ' text does a substring match on PromptTag, with single quotes doubled for the
                ' filter expression.
                If IsNumeric(FilterText) Then
                    DR = MyDataTable.Select("PromptValue=" & Val(FilterText) & "")
                Else
                    DR = MyDataTable.Select("PromptTag LIKE '%" & FilterText.Replace("'", "''") & "%'")
                End If

                ' Only a single unambiguous match fills the label directly. Zero or several
                ' matches fall through to the dialog, which lists the whole table rather than the
                ' filtered rows.
                If DR.Length = 1 Then
                    SelectionLabel.Text = DR(0)("PromptTag")
                    SelectionLabel.Tag = DR(0)("PromptValue")
                    Exit Sub
                End If
               
            End If

            Dim ObjShowchoice As New ShowChoice(ChoiceTitle, 1, MyDataTable, "PromptValue", "PromptTag", True, False, Nothing, False, Nothing, Nothing)
            ObjShowchoice.ShowDialog()

            Dim MyR = ObjShowchoice.GetResults
            ' The label changes only for return type 3; any other result keeps the previous text
            ' and tag.
            If MyR.ReturnType = 3 Then
                SelectionLabel.Text = ObjShowchoice.GetResults.ReturnTitle
                SelectionLabel.Tag = ObjShowchoice.GetResults.ReturnValue
            End If

        Catch ex As Exception
            ShowError(Err())
        End Try

    End Sub

    Public Function GetCurrentPriceListID(ByVal ToDaysDate As Date) As Integer

        Dim PriceListID As Integer = UNSPECIFIED
        Try

            ' Loads every non-deleted price list whose activation-to-expiry range contains the
            ' given date.
            Dim SqlStr As String = "SELECT * FROM ST_PriceList WHERE '" & FormatText(ToDaysDate, 0, 0) & "' BETWEEN ActivationDate AND ExpiryDate AND IsDeleted=0"
            Dim DTPriceList As DataTable = DB.LoadDataTable(SqlStr)

            If (DTPriceList.Rows.Count = 0) Then Return PriceListID

            ' Sorts newest activation first, with earlier expiry breaking ties, so the most
            ' recently activated qualifying list is tried first.
            Dim DRR() As DataRow = DTPriceList.Select("", "ActivationDate DESC,ExpiryDate ASC")

            Dim StartTime, EndTime As Date

            'Get Weekday Price List
            For I As Integer = 0 To DRR.Length - 1
                With DRR(I)
                    ' WeekDays is a string of flag characters indexed by DayOfWeek (Sunday = 0).
                    ' For example, with "0111110" a Monday reads index 1, gets '1' and qualifies.
                    If (Val(.Item("WeekDays").ToString.Substring(ToDaysDate.DayOfWeek, 1)) = 1) Then

                        'Compare Time For Price List
                        StartTime = CDate(.Item("StartTime"))
                        EndTime = CDate(.Item("EndTime"))

                        ' Equal start and end times mean the list applies at every time of day.
                        If StartTime.TimeOfDay = EndTime.TimeOfDay Then
                            PriceListID = Val(.Item("PriceListTitleID"))

                        ElseIf StartTime.TimeOfDay < EndTime.TimeOfDay Then
                            ' Same-day window with both ends inclusive: 09:00–17:00 matches 12:00
                            ' and 17:00.
                            If (ToDaysDate.TimeOfDay >= StartTime.TimeOfDay And ToDaysDate.TimeOfDay <= EndTime.TimeOfDay) Then
                                PriceListID = Val(.Item("PriceListTitleID"))
                            End If
                        Else
                            ' A window crossing midnight, such as 22:00–06:00. At 23:00 the first
                            ' test matches; at 05:00 the second test matches, since 05:00 is
                            ' before 22:00 and not after 06:00.
                            If ToDaysDate.TimeOfDay >= StartTime.TimeOfDay Then PriceListID = Val(.Item("PriceListTitleID"))
                            If ToDaysDate.TimeOfDay < StartTime.TimeOfDay And ToDaysDate.TimeOfDay <= EndTime.TimeOfDay Then PriceListID = Val(.Item("PriceListTitleID"))
                        End If

                        ' The first row in sort order whose day and time fit wins.
                        If PriceListID <> UNSPECIFIED Then Exit For
                    End If
                End With
            Next

            'Get Common Price List
            If (PriceListID = UNSPECIFIED) Then
                ' The fallback takes the first IsDefault row among the date-range rows, ignoring
                ' both the weekday flags and the time window.
                DRR = DTPriceList.Select("IsDefault=1")
                If (DRR.Length > 0) Then
                    PriceListID = Val(DRR(0)("PriceListTitleID"))
                End If
            End If

        Catch ex As Exception
            ShowError(Err())
        End Try

        Return PriceListID

    End Function

    Public Function GetReservationNumber() As String
       
        Dim MyReservationNumber As String = Nothing


        Try

            ' The number is the date prefix plus a two-digit count. With four numbers already
            ' starting with today's yyMMdd, the suffix is "05". From 100 on, the suffix grows to
            ' three digits.
            MyReservationNumber = Format(MyTodaysDate, "yyMMdd")
            Dim Count As Double = DB.GetRowCount(TABLE_NAME, "ReservationNumber LIKE '" & MyReservationNumber & "%'")
            MyReservationNumber += Format(Count + 1, "00")

        Catch ex As Exception
            ShowError(Err())
        End Try

        Return MyReservationNumber
    End Function

    Public Function GetInvoiceNumber(ByVal SerialNumber As Boolean) As String

        Dim MyInvoiceNumber As String = Nothing

        Try

            ' True takes the next number from SerialNos. False builds a two-digit year prefix plus
            ' count+1, so twelve existing invoices for the year give "yy13".
            If SerialNumber Then
                MyInvoiceNumber = SerialNos.GetNumber(9003, 2)
            Else
                MyInvoiceNumber = Format(MyTodaysDate, "yy")
                Dim Count As Double = DB.GetRowCount(TABLE_NAME, "InvoiceNumber LIKE '" & MyInvoiceNumber & "%'")
                MyInvoiceNumber += Format(Count + 1, "00")
            End If

        Catch ex As Exception
            ShowError(Err())
        End Try

        Return MyInvoiceNumber

    End Function

    ''' <summary>
    ''' ReferenceAutoID must already be a comma-separated list of quoted IDs, such as 'A1','B2',
    ''' because it is placed verbatim inside each IN ( ).
    ''' </summary>
    Public Function GetAccountDetails(ByVal ReferenceAutoID As String) As DataTable
        Dim DT As New DataTable

        Try

            DT.Columns.Add("ReferenceAutoID")
            DT.Columns.Add("NetAmount", Type.GetType("System.Double"))
            DT.Columns.Add("BillingCharges", Type.GetType("System.Double"))
            DT.Columns.Add("ReciveAmount", Type.GetType("System.Double"))
            DT.Columns.Add("BalanceAmount", Type.GetType("System.Double"))

            ' The wait indicator is hidden on both the success path and the error path.
            ShowWait(objWaiting, True, "Please Wait ...")

            ' Room charges per reservation, excluding detail rows in Waiting, CheckOut or
            ' ReservationCancel status.
            Dim SqlStr As String = "SELECT ReservationMAutoID,ISNULL(SUM(NetAmount),0) AS NetAmount FROM tblReservationD WHERE ReservationMAutoID IN (varReferenceAutoID) AND ReservationTypeID NOT IN (" & ReservationStatus.Waiting & "," & ReservationStatus.CheckOut & "," & ReservationStatus.ReservationCancel & ") AND IsDeleted=0 GROUP BY ReservationMAutoID"
            SqlStr = SqlStr.Replace("varReferenceAutoID", ReferenceAutoID)
            Dim DTRoom As DataTable = DB.ExecuteQuery(SqlStr, True)

            SqlStr = "SELECT ReferenceMAutoID,ISNULL(SUM(TransactionAmount),0) AS TransactionAmount FROM SL_BillingDetails WHERE IsDeleted=0 AND ReferenceMAutoID IN (varReferenceAutoID) GROUP BY ReferenceMAutoID"
            SqlStr = SqlStr.Replace("varReferenceAutoID", ReferenceAutoID)
            Dim DTBilling As DataTable = DB.ExecuteQuery(SqlStr, True)

            ' Account totals are read for the financial year of today's date.
            Dim YearID As String = GetYearID(MyTodaysDate, DateTypes.YearID)

            SqlStr = "SELECT ReferenceAutoID,SUM(ISNULL(OpeningBalance,0)) AS OpeningBalance FROM ST_AccountsM WHERE ReferenceAutoID IN (varReferenceAutoID) AND YearID='varYearID' AND IsDeleted=0 GROUP BY ReferenceAutoID"
            SqlStr = SqlStr.Replace("varReferenceAutoID", ReferenceAutoID)
            SqlStr = SqlStr.Replace("varYearID", YearID)
            Dim DTAccountM As DataTable = DB.ExecuteQuery(SqlStr, True)

            ' Vouchers are counted up to the end of today, per reservation and voucher type.
            SqlStr = "SELECT ReferenceKeyID,VoucherTypeID, SUM(VoucherValue) AS VoucherValue FROM ST_AccountsD WHERE ReferenceKeyID IN (varReferenceAutoID) AND VoucherDateTime<'varTillDate' AND  YearID='varYearID' AND IsDeleted=0 GROUP BY ReferenceKeyID,VoucherTypeID"
            SqlStr = SqlStr.Replace("varReferenceAutoID", ReferenceAutoID)
            SqlStr = SqlStr.Replace("varYearID", YearID)
            SqlStr = SqlStr.Replace("varTillDate", FormatText(MyTodaysDate, 0, 0) & " 23:59:59")
            Dim DTAccountD As DataTable = DB.ExecuteQuery(SqlStr, True)

            ' One output row per reservation that has at least one counted room row. Reservations
            ' with no such row are left out of the result.
            For Each DRoom As DataRow In DTRoom.Rows

                Dim ReciveAmount As Double = 0
                Dim CheckWithdrawAmount As Double = 0
                Dim DirectPaymentAmount As Double = 0
                Dim BillingCharges As Double = 0
                Dim NetAmount As Double = 0
                Dim DR As DataRow()
                Dim ROpeningBalance As Double = 0

                DR = DTBilling.Select("ReferenceMAutoID='" & DRoom("ReservationMAutoID").ToString & "'", "")
                If DR.Length = 1 Then BillingCharges = Val(DR(0)("TransactionAmount").ToString)

                DR = DTRoom.Select("ReservationMAutoID='" & DRoom("ReservationMAutoID").ToString & "'", "")
                If DR.Length = 1 Then NetAmount = Val(DR(0)("NetAmount").ToString)

                DR = DTAccountM.Select("ReferenceAutoID='" & DRoom("ReservationMAutoID").ToString & "'", "")
                If DR.Length = 1 Then ROpeningBalance = Val(DR(0)("OpeningBalance").ToString)

                ' Compute returns DBNull when no voucher matches; ToString then gives "" and Val
                ' turns it into 0.
                CheckWithdrawAmount = Val(DTAccountD.Compute("SUM(VoucherValue)", "VoucherTypeID IN (1,3,5) AND ReferenceKeyID='" & DRoom("ReservationMAutoID").ToString & "'").ToString)
                DirectPaymentAmount = Val(DTAccountD.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6) AND ReferenceKeyID='" & DRoom("ReservationMAutoID").ToString & "'").ToString)
                
                ' Received = types 1,3,5 minus types 4,2,6 plus the opening balance. For example,
                ' 500 − 100 + 50 = 450.
                ReciveAmount = CheckWithdrawAmount - DirectPaymentAmount + ROpeningBalance

                Dim DRR As DataRow = DT.NewRow
                DRR("BillingCharges") = BillingCharges
                DRR("ReciveAmount") = ReciveAmount
                DRR("NetAmount") = NetAmount
                ' Balance = room charges + billing − received. For example, 1000 + 200 − 450 =
                ' 750.
                DRR("BalanceAmount") = NetAmount + BillingCharges - ReciveAmount
                DRR("ReferenceAutoID") = DRoom("ReservationMAutoID").ToString

                DT.Rows.Add(DRR)

            Next

            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err())
        End Try

        Return DT

    End Function

    Private Sub AutoExpireReservation()

        ShowWait(objWaiting, True, "Please Wait ...")

        Try

            Dim SqlStr As String
            ' GETDATE()-1 subtracts one day on the server, so only bookings whose arrival passed
            ' more than 24 hours ago and that are still Booked, Guaranteed or Tentative are
            ' picked.
            SqlStr = "SELECT ReservationMAutoID FROM tblReservationD WHERE ArrivalDateTime < GETDATE()-1 AND IsDeleted=0 AND ReservationTypeID IN (varReservationTypeID)"
            SqlStr = SqlStr.Replace("varReservationTypeID", ReservationStatus.Booked & "," & ReservationStatus.Guaranteed & "," & ReservationStatus.Tentative)

            Dim DTReservation As DataTable = DB.ExecuteQuery(SqlStr, True)
            If DTReservation.Rows.Count = 0 Then
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            ' Builds 'a','b',… with a leading comma that is stripped below. A reservation with
            ' several matching detail rows appears more than once, which IN tolerates.
            Dim MyReservationMAutoIDs As String = Nothing
            For Each DRReservation As DataRow In DTReservation.Rows
                MyReservationMAutoIDs += ",'" & DRReservation("ReservationMAutoID").ToString & "'"
            Next

            If MyReservationMAutoIDs.StartsWith(",") Then
                MyReservationMAutoIDs = MyReservationMAutoIDs.Remove(0, 1)
            End If

            'Expire Reservation
            SqlStr = "UPDATE tblReservationD SET ReservationTypeID=varReservationTypeID WHERE ReservationMAutoID IN (varReservationMAutoID)"
            ' Every detail row of a matched reservation is set to expired, not only the rows that
            ' met the arrival test, and so is its master row.
            SqlStr += ";UPDATE tblReservationM SET ReservationTypeID=varReservationTypeID WHERE ReservationMAutoID IN (varReservationMAutoID)"
            SqlStr = SqlStr.Replace("varReservationMAutoID", MyReservationMAutoIDs)
            SqlStr = SqlStr.Replace("varReservationTypeID", ReservationStatus.ResrvationExpired)
            DB.ExecuteQuery(SqlStr, True)

            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err())
        End Try

    End Sub

    Public Function SetCaptionPosition(ByVal MyLabel As Label, ByVal Ratio As Double, ByVal PercentageWidth As Integer, ByVal XPos As Integer, ByVal GridColumnName As String, ByVal dgvDataGridView As DataGridView) As Integer
        'Set Label Width
        Try

            ' The product is converted to Integer. For example, PercentageWidth 20 and Ratio 4.5
            ' give 90, so the label is 89 wide at XPos, the column is 90 wide and the next caption
            ' starts at XPos+90.
            Dim MyWidth As Integer = PercentageWidth * Ratio

            MyLabel.Width = MyWidth - 1
            MyLabel.Top = 5
            MyLabel.Left = XPos
            dgvDataGridView.Columns(GridColumnName).Width = MyWidth
            TotalWidth += MyWidth

            ' The returned position is chained into the next call. If an exception is caught, the
            ' function returns 0.
            Return XPos + MyWidth

        Catch ex As Exception
            ShowError(Err())
        End Try

    End Function

    ''' <summary>
    ''' MyControl is late-bound, so any control exposing Width, Top and Left works. The width math
    ''' and return value match SetCaptionPosition.
    ''' </summary>
    Public Function SetControlPosition(ByVal MyControl As Object, ByVal Ratio As Double, ByVal PercentageWidth As Integer, ByVal XPos As Integer) As Integer
        'Set Control Width
        Try

            Dim MyWidth As Integer = PercentageWidth * Ratio
            MyControl.Width = MyWidth - 1
            MyControl.Top = 5
            MyControl.Left = XPos
            MyTotalWidth += MyWidth

            Return XPos + MyWidth

        Catch ex As Exception
            ShowError(Err())
        End Try

    End Function

    Private Sub LoadFontStyleDocumentDetails()

        Try

            ' Without the file, the label font falls back to Tahoma 8 bold, 185 × 130.
            If Not File.Exists(_MyPath + "FontStyle.DAT") Then
                OccupancyLebalFont = New Font("Tahoma", 8, FontStyle.Bold)
                OccupancyLabalWidht = 185
                OccupancyLabalHeight = 130
                Exit Sub
            End If

            Dim SR As New StreamReader(_MyPath + "FontStyle.DAT")
            ' The file layout is "Family|Size|Style" on line one, then width and height. After a
            ' CR split each later line keeps its leading LF, which Val ignores.
            Dim MyRec() As String = SR.ReadToEnd.Split(Chr(13))
            SR.Close()

            Dim R0 As String = MyRec(0)
            Dim R0F() As String = R0.Split("|"c)

            'Font Name, Size and Style
            Dim FamilyName As String = R0F(0).Trim
            Dim EmSize As Single = Val(R0F(1))
            ' Style is the numeric FontStyle value, so "Tahoma|8|1" gives Tahoma 8 pt Bold.
            Dim Style As FontStyle = Val(R0F(2))
            OccupancyLebalFont = New Font(FamilyName, EmSize, Style)

            ' With fewer than three lines this throws after the font is already set, leaving width
            ' and height at their previous values (0 at first load).
            OccupancyLabalWidht = Val(MyRec(1))
            OccupancyLabalHeight = Val(MyRec(2))

        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the extend-stay dialog ends with Save. No rooms, any other result, or
    ''' an error gives False.
    ''' </summary>
    Public Function ShowRoomExtend(Optional ByVal ReservationMAutoID As String = Nothing) As Boolean

        Try

            Dim DT As DataTable = LaoadRoomsToExtend(ReservationMAutoID)
            If DT.Rows.Count = 0 Then Return False

            Dim objfrmExtendStay As New frmExtendStay(DT, Nothing)
            objfrmExtendStay.ShowDialog()

            Dim MR As frmExtendStay.MyValue = objfrmExtendStay.GetResults
            If MR._ReturnType = LiveLineD20.DLLObjects.MyReturnType.Save Then
                Return True
            End If

        Catch ex As Exception
            ShowError(Err())
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Has no error handling of its own, so query failures propagate to the caller; ShowRoomExtend
    ''' catches them.
    ''' </summary>
    Public Function LaoadRoomsToExtend(Optional ByVal ReservationMAutoID As String = Nothing) As DataTable

        Dim SqlStr As String = Nothing
        ' Occupied rooms in Reserved or TentativeRoomBlocked status whose checkout is already
        ' past. RoomStatus starts as the text 'FALSE', and MyRoom joins room title and guest for
        ' display.
        SqlStr = "SELECT 'FALSE' AS RoomStatus,RoomTitle + ', ' + tblReservationD.GuestName As MyRoom,tblReservationD.* FROM tblReservationD WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (" & ReservationStatus.Reserved & "," & ReservationStatus.TentativeRoomBlocked & ") AND tblReservationD.RoomStatusID IN (" & RoomStatusGroup.Occupied & ") AND tblReservationD.CheckOutDateTime<'varMyDate' varReservationCondition"
        ' The cut-off is database time minus Tolerance hours, so with Tolerance 2 only checkouts
        ' earlier than two hours ago qualify.
        SqlStr = SqlStr.Replace("varMyDate", DB.GetDateTime(0).AddHours(-1 * objSetting.Tolerance))

        ' Nothing or "" removes the placeholder entirely, since Replace with a null replacement
        ' deletes it. Otherwise the query is limited to one reservation.
        If ReservationMAutoID = Nothing Then
            SqlStr = SqlStr.Replace("varReservationCondition", Nothing)
        Else
            SqlStr = SqlStr.Replace("varReservationCondition", " AND tblReservationD.ReservationMAutoID='" & ReservationMAutoID.Replace("'", "''") & "'")
        End If

        Dim DTArrivedRoom As DataTable = DB.ExecuteQuery(SqlStr, True)

        'Get Ready To Arrive Rooms
        SqlStr = "SELECT MAX(ArrivalDateTime) AS ArrivalDateTime,RoomTitle,RoomCategoryID,ReservationMAutoID FROM tblReservationD WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (2,3) AND tblReservationD.RoomStatusID IN (1) varReservationCondition GROUP BY RoomTitle,RoomCategoryID,ReservationMAutoID"
        If ReservationMAutoID = Nothing Then
            SqlStr = SqlStr.Replace("varReservationCondition", Nothing)
        Else
            SqlStr = SqlStr.Replace("varReservationCondition", " AND tblReservationD.ReservationMAutoID='" & ReservationMAutoID.Replace("'", "''") & "'")
        End If

        Dim DTArrivalRooms As DataTable = DB.ExecuteQuery(SqlStr, True)

        ' An arrived row is dropped when the same room title and category has a row from the
        ' second query with a later arrival, so that room is not offered for extension.
        For Each DR As DataRow In DTArrivalRooms.Rows
            Dim DRR() As DataRow = DTArrivedRoom.Select("ArrivalDateTime<'" & DR("ArrivalDateTime") & "' AND RoomTitle='" & DR("RoomTitle") & "' AND RoomCategoryID=" & DR("RoomCategoryID") & "")
            Dim DR1 As DataRow
            For Each DR1 In DRR
                DTArrivedRoom.Rows.Remove(DR1)
            Next
        Next

        Return DTArrivedRoom

    End Function

    Public Sub UpdateBalanceAmount(ByVal BalanceAmount As Double, ByVal ReservationMAutoID As String, Optional ByVal RecalculateBalanceAmount As Boolean = False)

        ' Nothing or an empty ID does nothing.
        If ReservationMAutoID = Nothing Then Exit Sub

        Try

            Dim SqlStr As String = Nothing

            ' Without recalculation, the passed BalanceAmount is written as given.
            If RecalculateBalanceAmount Then

                BalanceAmount = 0

                ' Excludes more statuses than GetAccountDetails does: expired and declined rows
                ' are also left out of room charges.
                SqlStr = "SELECT ReservationMAutoID,ISNULL(SUM(NetAmount),0) AS NetAmount,ArrivalDateTime FROM tblReservationD WHERE ReservationMAutoID='varReferenceAutoID' AND ReservationTypeID NOT IN (" & ReservationStatus.Waiting & "," & ReservationStatus.CheckOut & "," & ReservationStatus.ReservationCancel & "," & ReservationStatus.ResrvationExpired & "," & ReservationStatus.ReservationDeclined & ") AND IsDeleted=0 GROUP BY ReservationMAutoID,ArrivalDateTime"
                SqlStr = SqlStr.Replace("varReferenceAutoID", ReservationMAutoID.Replace("'", "''"))
                Dim DTRoom As DataTable = DB.ExecuteQuery(SqlStr, True)

                SqlStr = "SELECT ReferenceMAutoID,ISNULL(SUM(TransactionAmount),0) AS TransactionAmount FROM SL_BillingDetails WHERE IsDeleted=0 AND ReferenceMAutoID='varReferenceAutoID' GROUP BY ReferenceMAutoID"
                SqlStr = SqlStr.Replace("varReferenceAutoID", ReservationMAutoID.Replace("'", "''"))
                Dim DTBilling As DataTable = DB.ExecuteQuery(SqlStr, True)

                Dim ToDaysDate As Date = MyTodaysDate
                ' The financial year comes from the first room row's arrival, or today if no rows
                ' remain. Vouchers are still cut off at the end of today.
                If DTRoom.Rows.Count > 0 Then ToDaysDate = DTRoom.Rows(0)("ArrivalDateTime")
                Dim YearID As String = GetYearID(ToDaysDate, DateTypes.YearID)

                SqlStr = "SELECT ReferenceAutoID,SUM(ISNULL(OpeningBalance,0)) AS OpeningBalance FROM ST_AccountsM WHERE ReferenceAutoID='varReferenceAutoID' AND YearID='varYearID' AND IsDeleted=0 GROUP BY ReferenceAutoID"
                SqlStr = SqlStr.Replace("varReferenceAutoID", ReservationMAutoID.Replace("'", "''"))
                SqlStr = SqlStr.Replace("varYearID", YearID)
                Dim DTAccountM As DataTable = DB.ExecuteQuery(SqlStr, True)

                SqlStr = "SELECT ReferenceKeyID,VoucherTypeID, SUM(VoucherValue) AS VoucherValue FROM ST_AccountsD WHERE ReferenceKeyID='varReferenceAutoID' AND VoucherDateTime<'varTillDate' AND  YearID='varYearID' AND IsDeleted=0 GROUP BY ReferenceKeyID,VoucherTypeID"
                SqlStr = SqlStr.Replace("varReferenceAutoID", ReservationMAutoID.Replace("'", "''"))
                SqlStr = SqlStr.Replace("varYearID", YearID)
                SqlStr = SqlStr.Replace("varTillDate", FormatText(MyTodaysDate, 0, 0) & " 23:59:59")
                Dim DTAccountD As DataTable = DB.ExecuteQuery(SqlStr, True)

                ' Same result as GetAccountDetails: charges + billing − opening − types 1,3,5 +
                ' types 4,2,6. An empty Compute gives DBNull, which Val turns into 0.
                BalanceAmount = Val(DTRoom.Compute("SUM(NetAmount)", "").ToString)
                BalanceAmount += Val(DTBilling.Compute("SUM(TransactionAmount)", "").ToString)
             
                BalanceAmount -= Val(DTAccountM.Compute("SUM(OpeningBalance)", "").ToString)
                BalanceAmount -= Val(DTAccountD.Compute("SUM(VoucherValue)", "VoucherTypeID IN (1,3,5)").ToString)
                BalanceAmount += Val(DTAccountD.Compute("SUM(VoucherValue)", "VoucherTypeID IN (4,2,6)").ToString)

            End If



            ' Invariant culture keeps '.' as the decimal separator, so 1234.5 is written as 1234.5
            ' whatever the regional settings.
            SqlStr = "UPDATE tblReservationM SET BalanceAmount=" & BalanceAmount.ToString(CultureInfo.InvariantCulture) & " WHERE ReservationMAutoID='" & ReservationMAutoID.Replace("'", "''") & "'"
            DB.ExecuteQuery(SqlStr, True)

        Catch ex As Exception
            ShowError(Err())
        End Try

    End Sub

    Public Function GetTaxAmount(ByVal ApplicableTariff As Double, ByVal TaxGroupID As AppENUMS.TaxGroupID) As Double

        Dim TaxAmount As Double = 0
        Try

            ' Load is expected to set TaxValue for the group and tariff. A Nothing row means no
            ' tax applies and the result is 0.
            Dim DR As DataRow = objTax.Load(TaxGroupID, ApplicableTariff)
            If DR Is Nothing Then Return 0

            ' TaxValue is a percentage of the tariff: tariff 1000 at 16 gives 160 before rounding.
            TaxAmount = Round(objTax.TaxValue * ApplicableTariff / 100, 1, objSetting.TaxAmountRoundingDigits)

        Catch ex As Exception
            ShowError(Err())
        End Try

        Return TaxAmount

    End Function

End Module
