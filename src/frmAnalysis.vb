' A report form that takes a date range and a set of room categories, then exports one of many
' analysis reports as a CSV file. The From and To dates are kept only as text in two labels. On
' load they are set to the first of the current month and today, and the user changes them through
' a date picker opened by clicking a label or by a key shortcut. Most buttons pass the label text
' to the shared Analysis instance, and some also pass the comma-separated category IDs built by
' GetCategoryIDs; an empty result shows a message and stops, and any other result goes to
' ExportCSV. The YTD button builds a six-row table itself by running one query template once per
' period, and its occupancy figures read MyTodaysDate, which the load handler sets.
Imports LiveLineD20

Public Class frmAnalysis
#Region " Declarations "
    ''' <summary>
    ''' One Analysis instance, created with the form, serves every report handler except YTDReports,
    ''' which queries the database directly.
    ''' </summary>
    Private objAnalysis As New Analysis
    ''' <summary>
    ''' Members take the values 0 to 5 in declaration order. YTDReports stores them in its
    ''' PARTICULARSID column and switches on them to choose each row's check-in filter, so a new
    ''' period needs a member here, a row in the fill loop and a filter case.
    ''' </summary>
    Enum YTD_Particulars
        TODAY
        SAME_DAY_PREVIOUS_YEAR
        SAME_DAY_PREVIOUS_MONTH
        MONTH_TO_DATE
        YEAR_TO_DATE
        PREVIOUS_MONTH
    End Enum
#End Region

#Region "5.3.11 Form "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Skinning runs after InitializeComponent because it restyles the designer-created
        ' controls, which do not exist before that call.
        Call ApplySkin()
    End Sub
    Private Sub ApplySkin()
        Try
            ' Each control is passed to the shared skin helper one by one, so a button added to
            ' the form stays unstyled until it is listed here.
            DLLObjects.Skin.SkinForm(Me)
            DLLObjects.Skin.SkinLogo(picLogo)
            DLLObjects.Skin.SkinPanel(pnlMain)
            DLLObjects.Skin.SkinPanel(pnlHeader)
            DLLObjects.Skin.SkinTitle(lblTitle)
            DLLObjects.Skin.SkinButton(cmdDiscountReport)
            DLLObjects.Skin.SkinButton(cmdCollectionReports)
            DLLObjects.Skin.SkinButton(cmdOccupancySummary)
            DLLObjects.Skin.SkinButton(cmdRoomServiceDetails)
            DLLObjects.Skin.SkinButton(cmdCheckIn)
            DLLObjects.Skin.SkinButton(cmdDeparture)
            DLLObjects.Skin.SkinButton(cmdCancellationReservation)
            DLLObjects.Skin.SkinButton(cmdCancellationCheckIn)
            DLLObjects.Skin.SkinButton(cmdCancelationCheckOut)
            DLLObjects.Skin.SkinButton(cmdCancellation)
            DLLObjects.Skin.SkinButton(cmdAllBillingDetailsGrouped)
            DLLObjects.Skin.SkinButton(cmdSaleSummaryReport)
            DLLObjects.Skin.SkinButton(cmdYTDReports)
            DLLObjects.Skin.SkinButton(cmdAging)
            DLLObjects.Skin.SkinButton(cmdAllBillingDetails)
            DLLObjects.Skin.SkinButton(cmdReservationChart)
            DLLObjects.Skin.SkinButton(cmdRoomServiceSummary)
            DLLObjects.Skin.SkinButton(cmdDSR)
            DLLObjects.Skin.SkinButton(cmdReseravationHistory)
            DLLObjects.Skin.SkinButton(cmdOpenReservations)
            ' The checked list box takes the panel background colour from the current skin so it
            ' matches the panel around it.
            chkCategory.BackColor = DLLObjects.Skin.MySkin.PanelBackGroundColor
            ' Both panels are sized from the primary screen's working area, with a 25-pixel margin
            ' on each side. For a working area 1366 pixels wide, each panel becomes 1316 wide at
            ' left 25.
            pnlHeader.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlHeader.Left = 25
            pnlMain.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlMain.Left = 25
        Catch ex As Exception
            ' A skinning error is shown and the constructor still returns, so any styling applied
            ' before the throw stays in place.
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' MyTodaysDate comes from the database clock, not the local machine. YTDReports later
            ' reads it for its day counts, so it depends on this load having run.
            MyTodaysDate = DLLObjects.DB.GetDateTime()
            'From Date
            lblFromDate.Text = LiveLine20Functions.FormatText(New Date(MyTodaysDate.Year, DLLObjects.DB.GetDateTime().Month, 1), LiveLine20Functions.FormatType.EnterDate, 0)
            lblToDate.Text = LiveLine20Functions.FormatText(MyTodaysDate, LiveLine20Functions.FormatType.EnterDate, 0)
            'Category
            chkCategory.DataSource = objBuffer.GetRoomCategory
            chkCategory.DisplayMember = "CategoryTitle"
            chkCategory.ValueMember = "RoomCategoryID"
            ' Every category starts checked, so category-filtered reports cover all categories
            ' until the user clears some.
            For i As Integer = 0 To chkCategory.Items.Count - 1
                chkCategory.SetItemChecked(i, True)
            Next i
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the comma-separated RoomCategoryID list that category-filtered reports pass on;
    ''' checked rows with IDs 3, 7 and 9 give "3,7,9". With nothing checked it returns Nothing,
    ''' which callers test with = or &lt;&gt; Nothing, and VB treats Nothing and an empty string
    ''' alike in those comparisons.
    ''' </summary>
    Private Function GetCategoryIDs()
        ' DoEvents lets pending window messages, such as a check change the user just made, be
        ' processed before CheckedItems is read.
        System.Windows.Forms.Application.DoEvents()
        Dim strRoomCategoryID As String = Nothing

        Try
            For Each roomCategory As DataRowView In chkCategory.CheckedItems
                ' The comma is added only once the string is non-empty, so the first ID has no
                ' leading separator.
                If strRoomCategoryID <> Nothing Then strRoomCategoryID += ","
                strRoomCategoryID &= roomCategory.Row("RoomCategoryID")
            Next

        Catch ex As Exception
            ' If reading a row fails, the error is shown and the IDs collected before it are still
            ' returned.
            LiveLine20Functions.ShowError(Err)
        End Try
        Return strRoomCategoryID
    End Function
#End Region

#Region "5.3.12 Form Options "
    ''' <summary>
    ''' Escape closes the form. The other cases open the same date picker that clicking a label
    ''' opens, passing the label itself as sender and Nothing as the event arguments.
    ''' </summary>
    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case e.Modifiers = Keys.Control And Keys.Q, Keys.Escape
                    Me.Close()
                Case e.Modifiers = Keys.Control And Keys.NumPad1, e.Modifiers = Keys.Control And Keys.D1
                    'From Date
                    Call SelectDate(lblFromDate, Nothing)
                Case e.Modifiers = Keys.Control And Keys.NumPad2, e.Modifiers = Keys.Control And Keys.D2
                    'To Date
                    Call SelectDate(lblToDate, Nothing)
            End Select
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' The From and To labels are the only place the chosen range is kept. ModifyDate receives the
    ''' clicked label, and every report reads its Text; some pass the text on as a string and others
    ''' parse it with CDate.
    ''' </summary>
    Private Sub SelectDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFromDate.Click, lblToDate.Click
        Try
            LiveLine20Functions.ModifyDate(sender)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        'Close Form
        Me.Close()
    End Sub
#End Region

#Region "5.3.13 Commands "
    ''' <summary>
    ''' The discount report filters by date only: the range is passed as the label strings and the
    ''' category selection is not used.
    ''' </summary>
    Private Sub DiscountReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountReport.Click
        'Vraible Declaration
        Dim ReportName As String = "Discount Report"
        ' The header line written above the CSV data repeats the label text as it stands, so it
        ' matches whatever format FormatText produced.
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            Dim objData As DataTable = objAnalysis.GetDiscountReport(lblFromDate.Text, lblToDate.Text)
            ' An empty result shows an information message and returns without writing a file.
            If objData.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(objData, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves four cancellation buttons. The clicked button's Name picks both the
    ''' CancellationReport kind and the file name, so renaming any of these buttons in the designer
    ''' means changing the matching string literal here.
    ''' </summary>
    Private Sub CancellationReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancellationReservation.Click, cmdCancellationCheckIn.Click, cmdCancellation.Click, cmdCancelationCheckOut.Click
        ' DirectCast needs sender to be a Button, which holds for all four controls in the Handles
        ' clause.
        Dim objButton As Button = DirectCast(sender, Button)
        Dim Data As New DataTable
        Dim ReportName As String = Nothing
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Dim objCancellationReport As Analysis.CancellationReport
        Try
            Dim RoomCategoryIDs As String
            RoomCategoryIDs = GetCategoryIDs()
            Select Case objButton.Name
                Case "cmdCancellationReservation"
                    objCancellationReport = Analysis.CancellationReport.RESERVATION
                    ReportName = "Cancellation Reservation Report"
                Case "cmdCancellationCheckIn"
                    objCancellationReport = Analysis.CancellationReport.CHECKIN
                    ReportName = "Cancellation Check In Report"
                Case "cmdCancellation"
                    objCancellationReport = Analysis.CancellationReport.CANCELLATION
                    ReportName = "Cancellation Report"
                Case "cmdCancelationCheckOut"
                    objCancellationReport = Analysis.CancellationReport.CHECKOUT
                    ReportName = "Cancellation Check Out Report"
            End Select
            ' With no category checked, the query is skipped and Data stays the empty table
            ' created above, so the user gets the no-results message rather than the silent return
            ' used in CheckInReport.
            If RoomCategoryIDs <> Nothing Then
                ' This call parses both labels with CDate, so text that cannot be read as a date
                ' in the current culture throws and is handled by the Catch block.
                Data = objAnalysis.GetCancellationReport(objCancellationReport, RoomCategoryIDs, _
                                                                                  CDate(lblFromDate.Text), CDate(lblToDate.Text))
            End If
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Exports under the name "All Billing Details" with the date range only. AllBillingDetails
    ''' below adds the room category filter.
    ''' </summary>
    Private Sub AllBillingDetailsGrouped(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllBillingDetailsGrouped.Click
        'Vraible Declaration
        Dim ReportName As String = "All Billing Details"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            Dim Data As DataTable = objAnalysis.GetAllBillingDetailsReport(lblFromDate.Text, lblToDate.Text)
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub RoomServiceDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRoomServiceDetails.Click
        'Vraible Declaration
        Dim ReportName As String = "Room Service Details"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' The room service detail query takes the date range as label text, with no category
            ' filter.
            Dim Data As DataTable = objAnalysis.GetRoomServicesDetail(lblFromDate.Text, lblToDate.Text)
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                           "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves two buttons. Both call GetCheckInReport with the same range and
    ''' categories, and only the final Boolean differs: True for the open reservations button and
    ''' False for the arrivals button.
    ''' </summary>
    Private Sub CheckInReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckIn.Click, cmdOpenReservations.Click
        Dim Data As New DataTable
        Dim ReportName As String = Nothing
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            Dim RoomCategoryIDs As String = GetCategoryIDs()
            ' With no category checked, the handler exits without any message.
            If RoomCategoryIDs = Nothing Then Exit Sub
            Dim selectedButton As Button = DirectCast(sender, Button)

            Select Case selectedButton.Name
                Case "cmdCheckIn"
                    Data = objAnalysis.GetCheckInReport(lblFromDate.Text, lblToDate.Text, RoomCategoryIDs, False)
                    ReportName = "Arrival Report"
                Case "cmdOpenReservations"
                    Data = objAnalysis.GetCheckInReport(lblFromDate.Text, lblToDate.Text, RoomCategoryIDs, True)
                    ReportName = "Open Reservation Report"
            End Select

            If Data.Rows.Count = 0 Then
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                               "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, True, 5, Nothing, False) 'MessageBox
                objMsgBox.ShowDialog()
                Return
            End If
            ' The sixth ExportCSV argument is False here and in DepatureReport, while the other
            ' reports pass True.
            DLLObjects.DB.ExportCSV(Data, ReportName & ".csv", ReportName, strReportParams & vbCrLf, True, False, True) 'Export
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' The departure report filters by date range and checked categories and, like CheckInReport,
    ''' exits without a message when no category is checked.
    ''' </summary>
    Private Sub DepatureReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeparture.Click
        Dim Data As New DataTable
        Dim ReportName As String = "Departure Report"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            Dim RoomCategoryIDs As String
            RoomCategoryIDs = GetCategoryIDs()
            If RoomCategoryIDs = Nothing Then Exit Sub
            Data = objAnalysis.GetDepartureReport(lblFromDate.Text, lblToDate.Text, RoomCategoryIDs)
            If Data.Rows.Count = 0 Then
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, True, 5, Nothing, False) 'MessageBox
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".csv", ReportName, strReportParams & vbCrLf, True, False, True) 'Export
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub CollectionReports(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCollectionReports.Click
        'Vraible Declaration
        Dim ReportName As String = "Collection Report"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' The collection report uses the date range only.
            Dim Data As DataTable = objAnalysis.GetCollectionReport(lblFromDate.Text, lblToDate.Text)
            If Data.Rows.Count = 0 Then
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                           "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub OccupancySummary(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOccupancySummary.Click
        'Vraible Declaration
        Dim ReportName As String = "Occupancy Summary"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Dim Data As New DataTable
        Try
            Dim RoomCategoryIDs As String
            RoomCategoryIDs = GetCategoryIDs()
            ' The occupancy summary needs at least one checked category and returns without a
            ' message otherwise.
            If RoomCategoryIDs = Nothing Then Exit Sub
            If RoomCategoryIDs <> Nothing Then Data = objAnalysis.GetOccupancySummary(lblFromDate.Text, lblToDate.Text, RoomCategoryIDs)
            If Data.Rows.Count = 0 Then
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                              "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub SaleSummaryReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaleSummaryReport.Click
        'Vraible Declaration
        Dim ReportName As String = "Sale Summary Reports"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Dim Data As New DataTable
        Try
            Dim RoomCategoryIDs As String
            RoomCategoryIDs = GetCategoryIDs()
            ' The sale summary is filtered by category, but an empty selection skips the query and
            ' ends in the no-results message instead of a silent exit.
            If RoomCategoryIDs <> Nothing Then Data = objAnalysis.GetSaleSummary(lblFromDate.Text, lblToDate.Text, RoomCategoryIDs)
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a fixed six-row comparison table, one row per YTD_Particulars value. Each row is
    ''' filled by running the same query template with a different check-in date filter. A period
    ''' that returns no rows keeps its zero values, and the file is still written with the other
    ''' periods.
    ''' </summary>
    Private Sub YTDReports(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYTDReports.Click
        Try
            '------------------------- Objects------------
            Dim oDt, Data As DataTable
            ' strQuery holds the template with its shared placeholders filled once, and
            ' strSQLQUery is rebuilt from it for each period.
            Dim strQuery, strSQLQUery As String
            '----------------------Variable ----------------
            Dim oDR As DataRow
            '------------- Integers----------
            'Data Row Creation
            oDt = New DataTable
            ' The count columns are Integer, while the occupancy and money columns are String
            ' because they receive text that is already formatted.
            With oDt.Columns
                .Add("PARTICULARS", GetType(String))
                .Add("PARTICULARSID", GetType(Integer))
                .Add("COUNT", GetType(Integer))
                .Add("ADULTS", GetType(Integer))
                .Add("CHILDREN", GetType(Integer))
                .Add("OCCUPANCY%", GetType(String))
                .Add("REVENUE", GetType(String))
                .Add("ARPP", GetType(String))
                .Add("APP", GetType(String))
            End With
            oDR = oDt.NewRow
            'Data Insertion
            For i As Integer = 0 To 5
                oDR = oDt.NewRow
                With oDR
                    Select Case i
                        Case 0
                            .Item("PARTICULARS") = "Today"
                            .Item("PARTICULARSID") = YTD_Particulars.TODAY
                        Case 1
                            .Item("PARTICULARS") = "Same Day Previous Year"
                            .Item("PARTICULARSID") = YTD_Particulars.SAME_DAY_PREVIOUS_YEAR
                        Case 2
                            .Item("PARTICULARS") = "Same Day Previous Month"
                            .Item("PARTICULARSID") = YTD_Particulars.SAME_DAY_PREVIOUS_MONTH
                        Case 3
                            .Item("PARTICULARS") = "Month To Date"
                            .Item("PARTICULARSID") = YTD_Particulars.MONTH_TO_DATE
                        Case 4
                            .Item("PARTICULARS") = "Year To Date"
                            .Item("PARTICULARSID") = YTD_Particulars.YEAR_TO_DATE
                        Case 5
                            .Item("PARTICULARS") = "Previous Month"
                            .Item("PARTICULARSID") = YTD_Particulars.PREVIOUS_MONTH
                    End Select
                    .Item("COUNT") = 0
                    .Item("ADULTS") = 0
                    .Item("CHILDREN") = 0
                    .Item("OCCUPANCY%") = "0"
                    .Item("REVENUE") = "0"
                    .Item("ARPP") = "0"
                    .Item("APP") = "0"
                End With
                oDt.Rows.Add(oDR)
            Next
            'Source Data
            strQuery = DLLObjects.LoadQuery.GetQuery(LoadQuery.Query.GetYTD)
            ' Room status and reservation type each become two enum values written as numbers and
            ' joined by a comma. They are the same for every period, so they are filled in once,
            ' outside the loop.
            strQuery = strQuery.Replace("varRoomStatus", CStr(RoomStatus.CHECKED_OUT) & "," & CStr(RoomStatus.ADVANCE_CHECK_OUT))
            strQuery = strQuery.Replace("varReservationType", CStr(ReservationType.TRAVEL_AGENT) & "," & CStr(ReservationType.CORPORATE))
            Dim dtYTD As New DataTable
            strSQLQUery = Nothing
            ' oDt.Select with no filter returns all six rows as an array, and assigning to oDR's
            ' columns writes straight into the rows of oDt.
            For Each oDR In oDt.Select
                ' The number of days the period's rooms could be sold on.
                Dim Days As Integer = 1
                ' Days stays 1 for Today and the two same-day comparisons; only the three
                ' multi-day periods below set it.
                Select Case oDR.Item("PARTICULARSID")
                    Case YTD_Particulars.TODAY
                        ' Each case starts again from strQuery, so one period's filter text never
                        ' carries into the next.
                        strSQLQUery = strQuery
                        ' DATEDIFF with DAY counts calendar-day boundaries on the database
                        ' server's clock, so 0 means a check-in on the server's current date at
                        ' any time of day.
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(DAY,CheckInDateTime,GETDATE())=0")
                    Case YTD_Particulars.SAME_DAY_PREVIOUS_YEAR
                        strSQLQUery = strQuery
                        ' Matches check-ins in the previous calendar year on today's month and
                        ' day. On 29 Feb no rows match.
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(YEAR,CheckInDateTime,GETDATE())=1 AND DATEPART(MM,CheckInDateTime)=DATEPART(MM,GETDATE()) AND DATEPART(dd,CheckInDateTime)=DATEPART(dd,GETDATE())")
                    Case YTD_Particulars.SAME_DAY_PREVIOUS_MONTH
                        strSQLQUery = strQuery
                        ' Compares the day-of-month numbers directly, so this matches check-ins
                        ' one calendar month back on the same day number as today.
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(MONTH,CheckInDateTime,GETDATE())=1 AND DATEDIFF(DAY,DATEPART(dd,CheckInDateTime),DATEPART(dd,GETDATE()))=0")
                    Case YTD_Particulars.MONTH_TO_DATE
                        strSQLQUery = strQuery
                        ' Month-to-date counts check-ins in the current calendar month, and Days
                        ' is today's day number. On the 5th, with 100 rooms and a summed count of
                        ' 250, occupancy is 250 × 100 / (100 × 5) = 50.00%.
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(MONTH,CheckInDateTime,GETDATE())=0")
                        Days = MyTodaysDate.Day
                    Case YTD_Particulars.YEAR_TO_DATE
                        strSQLQUery = strQuery
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(YEAR,CheckInDateTime,GETDATE())=0 AND DATEDIFF(MONTH,CheckInDateTime,GETDATE())<=DATEPART(MM,GETDATE()) ")
                        ' Year-to-date divides by the day of the year, so on the 60th day of the
                        ' year the room stock is counted 60 times.
                        Days = MyTodaysDate.DayOfYear
                    Case YTD_Particulars.PREVIOUS_MONTH
                        strSQLQUery = strQuery
                        strSQLQUery = strSQLQUery.Replace("varCheckInDateTime", "DATEDIFF(MONTH,CheckInDateTime,GETDATE())=1")
                        ' Previous month counts check-ins in the calendar month before the current
                        ' one. Days is that month's length, taken from one month back from
                        ' MyTodaysDate, so after a 30-day month the divisor uses 30 days.
                        Days = Date.DaysInMonth(MyTodaysDate.AddMonths(-1).Year, MyTodaysDate.AddMonths(-1).Month)
                End Select
                ' Each period runs its own query, so one click makes six database round trips.
                dtYTD = DLLObjects.DB.ExecuteQuery(strSQLQUery)
                ' An empty period keeps its zero values and the loop moves on.
                If dtYTD.Rows.Count = 0 Then Continue For
                ' Compute sums COUNT, Adults and Children over all returned rows, so the query
                ' result must have those columns. Val turns each sum into a number before it is
                ' stored.
                oDR("COUNT") = Val(dtYTD.Compute("SUM(COUNT)", ""))
                oDR("ADULTS") = Val(dtYTD.Compute("SUM(Adults)", ""))
                oDR("CHILDREN") = Val(dtYTD.Compute("SUM(Children)", ""))
                ' Occupancy is the summed count as a share of all rooms in the buffer on each day of
                ' the period. For example, 30 counted against 120 rooms on one day gives 25.00%.
                oDR("OCCUPANCY%") = LiveLine20Functions.FormatText((Val(dtYTD.Compute("SUM(COUNT)", ""))) * 100 / (objBuffer.GetAllRooms.Rows.Count * Days), LiveLine20Functions.FormatType.PercentageComplete, 2) & "%"
                ' Revenue and the two per-person figures are summed and formatted with the same
                ' two-decimal format type as occupancy, without the % sign, and stored as text.
                oDR("REVENUE") = LiveLine20Functions.FormatText(Val(dtYTD.Compute("SUM(REVENUE)", "")), LiveLine20Functions.FormatType.PercentageComplete, 2)
                oDR("ARPP") = LiveLine20Functions.FormatText(Val(dtYTD.Compute("SUM(ARPP)", "")), LiveLine20Functions.FormatType.PercentageComplete, 2)
                oDR("APP") = LiveLine20Functions.FormatText(Val(dtYTD.Compute("SUM(APP)", "")), LiveLine20Functions.FormatType.PercentageComplete, 2)
            Next
            ' PARTICULARSID is dropped only after the loop because the loop switches on it; the
            ' exported file shows just the period label.
            oDt.Columns.Remove("PARTICULARSID")
            ' The header reads "As on" and today's date rather than the From and To labels,
            ' because every period here is measured from the current date and the selected range
            ' is not used.
            DLLObjects.DB.ExportCSV(oDt, "YTD Analysis.csv", "YTD Analysis", "As on  " & LiveLine20Functions.FormatText(ApplicationEssential.MyTodaysDate, LiveLine20Functions.FormatType.EnterDate, 0) & vbCrLf, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub AgingReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAging.Click
        Dim ReportName As String = "Aging Report"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' The aging report filters by date range only.
            Dim objData As DataTable = objAnalysis.GetAgingReport(lblFromDate.Text, lblToDate.Text)
            If objData.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(objData, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
    Private Sub RoomServiceSummary(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRoomServiceSummary.Click
        'Vraible Declaration
        Dim ReportName As String = "Room Service Summary"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' The room service summary uses the date range only.
            Dim dt As DataTable = objAnalysis.GetRoomServiceSummary(lblFromDate.Text, lblToDate.Text)
            If dt.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(dt, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
    Private Sub ReservationChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReservationChart.Click
        'Vraible Declaration
        Dim ReportName As String = "Reservation Chart"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' Both labels are parsed with CDate before the call, so unreadable date text throws
            ' into the Catch block.
            Dim Data As DataTable = objAnalysis.GetReservationChart(CDate(lblFromDate.Text), CDate(lblToDate.Text))
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                            "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, True, 5, Nothing, False)
                objMsgBox.ShowDialog()
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Return
            End If

            DLLObjects.DB.ExportCSV(Data, ReportName & ".csv", ReportName, strReportParams & vbCrLf, True, True, True) 'Export
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub ReseravationHistory(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReseravationHistory.Click
        'Vraible Declaration
        Dim ReportName As String = "Reservation History"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            ' Reservation history uses the date range only, passed as label text.
            Dim Data As DataTable = objAnalysis.GetReservationHistory(lblFromDate.Text, lblToDate.Text)
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                             "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, True, 5, Nothing, False) 'MessageBox
                objMsgBox.ShowDialog()
                LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
                Return
            End If

            DLLObjects.DB.ExportCSV(Data, ReportName & ".csv", ReportName, strReportParams & vbCrLf, True, True, True) 'Export
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub AllBillingDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllBillingDetails.Click
        'Vraible Declaration
        Dim ReportName As String = "All Billing Details(Room Category Wise)"
        Dim strReportParams As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Dim Data As New DataTable
        Try
            Dim RoomCategoryIDs As String
            RoomCategoryIDs = GetCategoryIDs()
            ' This is the category variant of the billing export. The category list comes first in
            ' the argument order, and an empty selection ends in the no-results message.
            If RoomCategoryIDs <> Nothing Then Data = objAnalysis.GetAllBillingDetailsRoomCategoryWise(RoomCategoryIDs, lblFromDate.Text, lblToDate.Text)
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                           "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If
            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub DailySaleReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSR.Click
        'Vraible Declaration
        Dim ReportName As String = "Daily Sale Report"
        ' The daily sale report uses only the To date, so its header names that single date and
        ' the From label is not read.
        Dim strReportParams As String = "As on " & lblToDate.Text
        Dim Data As New DataTable
        Try
            ' " 23:59:59" is appended to the To date text, so the value passed marks the last
            ' second of that day instead of its midnight start.
            Data = objAnalysis.GetDSRReport(lblToDate.Text & " 23:59:59")
            If Data.Rows.Count = 0 Then
                Dim objMsgBox As New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & _
                                                           "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, False, 5, Nothing, False)
                objMsgBox.ShowDialog()
                Return
            End If

            DLLObjects.DB.ExportCSV(Data, ReportName & ".CSV", ReportName, strReportParams & vbCrLf, True, True, True)
        Catch ex As Exception
            LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region
End Class
