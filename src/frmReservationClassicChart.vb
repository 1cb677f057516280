' Shows room availability per room category for each day of a chosen date range, and lets the user
' open reservations from the grid or export the chart to CSV. On load, the form reads the active
' categories and the tariff table, then SetReservationChart calls GetReservationChart to build the
' table and SetColorToGrid to size and colour the grid. GetReservationChart first names each
' column by its numeric category ID so that ID can be used in row filters, and renames it to
' "Title [TotalRooms] " at the end. SetColorToGrid and ChangeContains both parse that header text
' back, so the header format ties the three methods together. Date clicks, F5, and closing a
' reservation dialog all rebuild the chart from scratch.
Option Explicit On
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Main
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.Skin20
Imports System.Drawing
Imports LiveLineD20.DLLObjects

Public Class frmReservationClassicChart
#Region "..Contructors.."
    ''' <summary>
    ''' When HideAnotherChart is True the chart link label is disabled, which also blocks its F10
    ''' shortcut, because KeyOperation checks the label's Enabled state.
    ''' </summary>
    Public Sub New(Optional ByVal HideAnotherChart As Boolean = False)
        MyBase.New()
        InitializeComponent()
        ApplySkin()
        If HideAnotherChart Then
            lblReservationChart.Enabled = Not HideAnotherChart
        End If
    End Sub
#End Region

#Region "..Local Variables.."
    ''' <summary>
    ''' Holds the non-deleted categories, sorted by ID. It is empty until FormLoad fills it, and
    ''' GetReservationChart makes one grid column per row.
    ''' </summary>
    Private _dtCategory As New DataTable 'To Store Category

    ''' <summary>
    ''' Filled in FormLoad. GetReservationChart reads it for every cell, so FormLoad must run before
    ''' any chart is built.
    ''' </summary>
    Private _dtTariff As DataTable 'Store Tariff
#End Region

#Region "..Local Procedure.."
    Private Sub ApplySkin()
        Try
            Skin.SkinForm(Me)
            Skin.SkinLogo(picLogo)
            Skin.SkinPanel(pnlReservationChart)
            Skin.SkinGrid(dgvRservationChart)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape 'Close Form
                    Me.Close()
                Case Keys.E And e.Modifiers = Keys.Control
                    CategoryWiseReservationChart(Nothing, Nothing)
                Case Keys.NumPad1 And e.Modifiers = Keys.Control, Keys.D1 And e.Modifiers = Keys.Control
                    'Change From Date
                    ShowDate(lblFromDate, Nothing)
                Case Keys.NumPad2 And e.Modifiers = Keys.Control, Keys.D2 And e.Modifiers = Keys.Control
                    'Change To Date
                    ShowDate(lblToDate, Nothing)
                ' Enter acts only when the grid has rows and has focus. It builds cell arguments
                ' from the current cell and reuses the double-click handler, so the keyboard and
                ' the mouse open the same forms.
                Case Keys.Enter 'Allot Room
                    'Make Reservation
                    If dgvRservationChart.RowCount = 0 Then Exit Sub
                    If dgvRservationChart.Focused Then 'To Confirm focus is of This grid
                        Dim arg As New DataGridViewCellEventArgs(dgvRservationChart.CurrentCell.ColumnIndex, _
                                                            dgvRservationChart.CurrentCell.RowIndex)
                        Call ChangeContains(dgvRservationChart, arg)
                    End If
                ' Arrow keys and F4 pull focus into the grid, so a following Enter passes the
                ' focus check above.
                Case Keys.Up, Keys.Down, Keys.F4, Keys.Left, Keys.Right
                    dgvRservationChart.Focus()
                Case Keys.F5
                    Call RefreshData(Nothing, Nothing)
                Case Keys.F10
                    If lblReservationChart.Enabled Then
                        Call ShowReservationChart(Nothing, Nothing)
                    End If
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The default range runs from today to ten days later inclusive, which gives 11 rows.
            ' This matches the fixed row count that SetColorToGrid uses for row height.
            lblFromDate.Text = FormatText(MyTodaysDate, FormatType.ServerDate)
            lblToDate.Text = FormatText(MyTodaysDate.AddDays(10), FormatType.ServerDate)
            '--Set Category
            _dtCategory = DB.FilterDataTable(objBuffer.GetRoomCategory, "IsDeleted=0", " RoomCategoryID")
            ' With no categories the form shows a message and stops, leaving the grid unbound and
            ' _dtTariff unset.
            If _dtCategory.Rows.Count = 0 Then
                Dim _objMessage As New MessageBox2("No results are found", "No results are found", 4)
                _objMessage.ShowDialog()
                Exit Sub
            End If
            _dtTariff = objBuffer.GetTariff
            SetReservationChart()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SetReservationChart()
        Try
            ' The labels hold dates in server format, so CDate turns them back into the range for
            ' the chart.
            dgvRservationChart.DataSource = GetReservationChart(CDate(lblFromDate.Text), CDate(lblToDate.Text))
            SetColorToGrid()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    'To Get Data Table
    Public Function GetReservationChart(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Dim dt As New DataTable
        Dim row() As DataRow
        Dim RowRCC() As DataRow
        Dim RowTariff As DataRow

        Dim dtinfo As DataTable
        Dim TotalRoom As Short
        Dim ConfirmedCount, TentativeCount, HoldCount As Short
        Dim str As String
        Dim TotalRoomAvailable As Short
        Dim strTariff As String = "0"
        Try

            ' Column "Date" stays first. ChangeContains reads cell 0 of a row as the date, and
            ' column index 0 opens the lookup form.
            dt.Columns.Add("Date")

            Dim DFrom As Date = FromDate
            Dim DTo As Date = ToDate

            'Add Columns
            For Each r As DataRow In _dtCategory.Rows
                ' Category IDs become temporary column names so they can go straight into the
                ' Select filters below.
                dt.Columns.Add(r("RoomCategoryID").ToString)
            Next
            'Add Date
            Do While ToDate >= FromDate
                ' Adds one row per day, counting both ends. If the from date is later than the to
                ' date, no rows are added, and callers then get a table with columns only.
                Dim x As DataRow = dt.NewRow
                x("Date") = FormatText(FromDate, FormatType.ServerDate)
                FromDate = FromDate.AddDays(1)
                dt.Rows.Add(x)
            Loop

            'Load Reservation
            Dim Query As String = LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_GET_CATEGORY_WISE_RESERVATION_CHART)
            Query = Query.Replace("varFromDate", FormatText(DFrom, FormatType.ServerDate))
            ' Appending 23:59:59 makes the query include reservations at any time on the last day.
            Query = Query.Replace("varToDate", FormatText(DTo, FormatType.ServerDate) & " 23:59:59")
            Query = Query.Replace("varCategoryID", "")
            ShowWait(objWaiting, True)
            dtinfo = DB.LoadDataTable(Query)
            TotalRoom = 0
            TentativeCount = 0
            ConfirmedCount = 0
            HoldCount = 0
            strTariff = "0"

            '-----Now
            For Each n As DataRow In dt.Rows
                ' The date cell is still in server format here, and the reservation filter matches
                ' on it. It is changed to its display form only after every column of the row is
                ' filled.
                For Each c As DataColumn In dt.Columns
                    If c.ColumnName = "Date" Then Continue For
                    ' The counters are reset for each cell, so totals never carry over from one
                    ' category or day to the next.
                    TotalRoom = 0
                    TentativeCount = 0
                    ConfirmedCount = 0
                    HoldCount = 0
                    strTariff = "0"
                    'Get Total Available
                    RowRCC = objBuffer.GetRoomCategory.Select("RoomCategoryID=" & c.ColumnName & "")
                    If RowRCC.Length > 0 Then
                        TotalRoom = CShort(RowRCC(0).Item("TotalRooms"))
                    End If
                    '-----Now Find Reservation
                    'Now Get Date
                    row = dtinfo.Select("RoomCategoryID=" & c.ColumnName & " AND ReservationDate='" & n("Date") & "'")

                    If _dtTariff.Rows.Count <> 0 Then
                        ' The tariff shown depends on the price list that applies on that day, so
                        ' the same category can show different rates on different rows. If no
                        ' match is found, the rate stays "0".
                        RowTariff = objBuffer.GetRow(_dtTariff, "RoomCategoryID=" & c.ColumnName & " AND PriceListTitleID=" & GetCurrentPriceListID(CDate(n("Date"))) & "")
                        If Not RowTariff Is Nothing Then
                            strTariff = RowTariff("ActualTariff").ToString
                        End If
                    End If

                    ' Each reservation type adds its count to its total. Both RESERVATION and
                    ' TENTATIVE_RESERVATION add to TentativeCount, and both hold types add to
                    ' HoldCount.
                    For Each r As DataRow In row
                        Select Case CType(r("ReservationTypeID"), AppENUMS.ReservationType)
                            Case AppENUMS.ReservationType.CONFIRMED_RESERVATION
                                ConfirmedCount += CShort(r("MyCount"))
                            Case AppENUMS.ReservationType.RESERVATION, AppENUMS.ReservationType.TENTATIVE_RESERVATION
                                TentativeCount += CShort(r("MyCount"))
                            Case AppENUMS.ReservationType.HOLD_SAME_24HRS_RELEASE, AppENUMS.ReservationType.HOLD_RELEASE_ON_RELEASE_DATE
                                HoldCount += CShort(r("MyCount"))
                        End Select

                    Next
                    ' The setting decides whether tentative bookings reduce availability. Example:
                    ' 10 rooms with 3 confirmed, 2 tentative and 1 hold gives 10-6=4 with the
                    ' setting on, or 10-4=6 with it off.
                    If objSetting.AddTentativeReservation Then
                        TotalRoomAvailable = CShort(TotalRoom - (ConfirmedCount + HoldCount + TentativeCount))
                    Else
                        TotalRoomAvailable = CShort(TotalRoom - (ConfirmedCount + HoldCount))
                    End If
                    ' The cell text is "available [confirmed - tentative - hold]", then a new line
                    ' and the rate, for example "4 [3 - 2 - 1]". SetColorToGrid reads the number
                    ' before the first space.
                    str = TotalRoomAvailable & " [" & ConfirmedCount & " - " & TentativeCount & " - " & HoldCount & "]" & vbNewLine & "Rs. " & FormatText(strTariff, FormatType.Currency)
                    n(c.ColumnName) = str
                Next

                'Make it to be Easy readable
                n("Date") = Format(CDate(n("Date")), "dd MMM yyyy, ddddd").Replace(",", "," & vbNewLine)
            Next

            'Modify Column Title
            For Each c As DataColumn In dt.Columns
                ' Renaming happens only after every cell lookup is done, because those lookups
                ' need the numeric column names. A category that isn't found keeps its ID as the
                ' header.
                If c.ColumnName = "Date" Then Continue For
                RowRCC = objBuffer.GetRoomCategory.Select("RoomCategoryID=" & c.ColumnName & "")
                If RowRCC.Length > 0 Then
                    ' The bracketed total-room count is what SetColorToGrid compares availability
                    ' against. The category title before the bracket is what ChangeContains uses
                    ' to find the category ID again.
                    c.ColumnName = RowRCC(0).Item("CategoryTitle").ToString & " [" & RowRCC(0).Item("TotalRooms").ToString & "] "
                End If
            Next

            ' The wait indicator is cleared on both the success path and the error path. On an
            ' error, the partly filled table is still returned.
            ShowWait(objWaiting, False)
        Catch ex As Exception
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
        Return dt
    End Function

    Private Sub SetColorToGrid()
        Try

            'Now Change Color
            Dim TotalWidth As Double = dgvRservationChart.Width - 20
            ' One extra column is counted for Date. The width, minus a 20-pixel margin, is split
            ' evenly across all columns.
            Dim TotalColumn As Double = objBuffer.GetRoomCategory.Rows.Count + 1
            Dim ColumnWidth As Double = TotalWidth / TotalColumn


            Dim TotalHeight As Double = dgvRservationChart.Height - 50
            ' A fixed 11 rows matches the default ten-day range, so longer ranges scroll.
            Dim TotalRow As Double = 11
            Dim RowHeight As Double = TotalHeight / TotalRow
            dgvRservationChart.RowTemplate.Height = CInt(RowHeight)

            For Each col As DataGridViewColumn In dgvRservationChart.Columns()
                col.Width = CInt(ColumnWidth)
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Sorting is turned off because re-sorting would move rows away from the cell
                ' colours set below.
                col.SortMode = DataGridViewColumnSortMode.NotSortable 'After Sortable it change row Color
            Next

            dgvRservationChart.ColumnHeadersDefaultCellStyle.BackColor = Skin.MySkin.GridSelectedBackGroundColor
            dgvRservationChart.ColumnHeadersDefaultCellStyle.ForeColor = Skin.MySkin.GridSelectedForeColor

            For Each col As DataGridViewColumn In dgvRservationChart.Columns()
                If col.Name = "Date" Then Continue For
                Dim arrstr1() As String
                Dim arrstr2() As String
                Dim MyDis As String


                ' Takes the text between "[" and "]" in a header such as "Deluxe [10] ", giving
                ' "10". An empty bracket skips the column.
                arrstr1 = col.Name.ToString().Split("[")
                arrstr2 = arrstr1(1).Split("]")

                If arrstr2(0).Length < 1 Then
                    Continue For
                End If
                For Each row As DataGridViewRow In dgvRservationChart.Rows
                    MyDis = dgvRservationChart.Rows(row.Index).Cells(col.Index).Value.ToString
                    Dim Mydistring() As String
                    Mydistring = MyDis.ToString().Split(" ")
                    ' The first space-separated token is the available count. A count of 0 or less
                    ' turns the cell red, a count equal to the total turns it green, and a count
                    ' in between turns it yellow. Example: "4 [3 - 2 - 1]" under "[10]" becomes
                    ' yellow.
                    If Val(Mydistring(0)) <= 0 Then
                        dgvRservationChart.Rows(row.Index).Cells(col.Index).Style.BackColor = MyRed
                    End If
                    If Val(Mydistring(0)) = Val(arrstr2(0)) Then
                        dgvRservationChart.Rows(row.Index).Cells(col.Index).Style.BackColor = MyGreen
                    End If
                    If Val(Mydistring(0)) < Val(arrstr2(0)) And Val(Mydistring(0)) > 0 Then
                        dgvRservationChart.Rows(row.Index).Cells(col.Index).Style.BackColor = MyYellow
                    End If
                Next
            Next


        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub RefreshData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
        Call SetReservationChart()
    End Sub

    Private Sub ShowDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblToDate.Click, lblFromDate.Click
        Try
            'Set Date if this is an calender box
            lblStatus.Text = Nothing
            Dim lbl As Label = CType(sender, Label)
            ' ModifyDate returns False when the user makes no change, so the chart is not rebuilt.
            If Not ModifyDate(lbl) Then Exit Sub 'Date Never changed
            Dim MyDate As String = Nothing
            'Check Date is Valid or not
            If DateDiff(DateInterval.Day, DB.GetDateTime, CDate(lbl.Text)) < 0 Then
                ' A date earlier than the server's current day is replaced with today, so the
                ' chart never starts in the past.
                MyDate = FormatText(MyTodaysDate, FormatType.ServerDate)
            Else
                MyDate = FormatText(CDate(lbl.Text), FormatType.ServerDate)
            End If
            lbl.Text = MyDate
            'set Graph
            SetReservationChart()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' A header click only reapplies the colours, because the columns are not sortable.
    ''' </summary>
    Private Sub Sort(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRservationChart.ColumnHeaderMouseClick
        Call SetColorToGrid()
    End Sub

    Private Sub ChangeContains(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRservationChart.CellDoubleClick
        Try
            ' Header clicks give a negative row index and are ignored.
            If e.RowIndex < 0 Then Exit Sub
            ' The RoomCategoryID passed to frmReservation. It stays 99999999 when the header title
            ' matches no category.
            Dim RoomCategoryID As Integer = 99999999
            Dim arrstr1() As String
            Dim RoomRowViw() As DataRow
            Dim strText As String

            'This is to find RoomCategory ID from Category Name
            strText = dgvRservationChart.Columns(e.ColumnIndex).HeaderText.Trim().ToString()
            ' Trimming and splitting at "[" leave the category title in arrstr1(0). Single quotes
            ' are doubled so the title is safe inside the Select filter string.
            arrstr1 = strText.Split("[")

            RoomRowViw = objBuffer.GetRoomCategory.Select("CategoryTitle='" & arrstr1(0).Replace("'", "''") & "'")

            If RoomRowViw.Length > 0 Then
                RoomCategoryID = CInt(Val(RoomRowViw(0)("RoomCategoryID").ToString))
            End If

            Dim arrstr2() As String

            'This is to spilt date from Date Row to Date Column
            strText = dgvRservationChart.Rows(e.RowIndex).Cells(0).Value.ToString()
            ' The date cell was formatted with a comma before the weekday, so the first part of
            ' the split is the "dd MMM yyyy" date.
            arrstr2 = strText.Split(",")


            ' The Date column opens the reservation lookup for that day. Any category column opens
            ' a new reservation with a fresh GUID, the date and the category ID.
            Select Case e.ColumnIndex()
                Case 0
                    Dim MyReservation As New frmReservationLookUp(, arrstr2(0).ToString())
                    MyReservation.ShowDialog()

                Case Else
                    Dim MyReservation As New frmReservation(Guid.NewGuid.ToString, , arrstr2(0).ToString(), RoomCategoryID, "-")
                    MyReservation.ShowDialog()

            End Select

            ' The chart is rebuilt after the dialog closes, so any booking made there shows up in
            ' the counts and colours.
            Call SetReservationChart()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub ShowReservationChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReservationChart.Click 'Show ReservationChart
        Try
            ' Opening the other chart requires the reservation-chart access right.
            If Not CheckAccessRight(AppENUMS.AccessRights.RESERVATION_CHART_ACCESS, False, False) Then Exit Sub
            Dim MyReservationChart As New frmReservationChart(True)
            MyReservationChart.ShowDialog()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub CategoryWiseReservationChart(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservationChartSheet.Click
        Const StrFile As String = "Reservation Chart "
        Dim STrFilter As String = "Between " & lblFromDate.Text & " to " & lblToDate.Text
        Try
            'Sheet
            Dim dtReport As DataTable = GetReservationChart(CDate(lblFromDate.Text), CDate(lblToDate.Text))
            ' The export builds a new table from the current label dates rather than copying the
            ' grid. An empty range shows a message and exports nothing.
            If dtReport.Rows.Count = 0 Then
                Dim objMessage As New MessageBox2("Nothing to Print", StrFile & "Report", 4)
                objMessage.ShowDialog()
                ShowWait(objWaiting, False)
                Exit Sub
            End If
            'Set filename

            DB.ExportCSV(dtReport, StrFile & ".CSV", StrFile, STrFilter & vbNewLine, True, True)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub


    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Close()
    End Sub

#End Region
End Class
