' Reservation report form that exports either a filtered reservation list or a reservation chart
' as CSV. On load it sets a default date range and fills the room-category and reservation-type
' combos from queries for that range. Picking a new date reloads both combos. ExcelReports reads
' the dates, the combos and the two radio buttons, fills a DataTable from the database or from
' Analysis, and passes it to DB.ExportCSV.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects

Public Class frmReservationReport
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ApplySkin()
    End Sub

    Private Sub ApplySkin()
        Try
            Skin.SkinForm(Me)
            Skin.SkinTitle(lblTitle, Nothing)
            Skin.SkinPanel(pnlMain, Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form. Return appears in two cases, but only the first matching case runs,
    ''' so Return always goes to ExcelReports.
    ''' </summary>
    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case e.Modifiers = Keys.Control And Keys.Q, Keys.Escape
                    Me.Close()
                Case e.Modifiers = Keys.Control And Keys.NumPad1, e.Modifiers = Keys.Control And Keys.D1
                    SelectDate(lblFromDate, Nothing)
                Case e.Modifiers = Keys.Control And Keys.NumPad2, e.Modifiers = Keys.Control And Keys.D2
                    SelectDate(lblToDate, Nothing)
                Case e.Modifiers = Keys.Control And Keys.E, Keys.Return
                    ExcelReports(Nothing, Nothing)
                Case e.Modifiers = Keys.Control And Keys.P, Keys.Return
                    ExcelReports(Nothing, Nothing)
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The range starts on day 1 of the database's current month and ends on the database's
            ' current date. For example, on day 17 of a month, the range covers days 1 to 17.
            lblFromDate.Text = FormatText(New Date(DB.GetDateTime(0).Year, DB.GetDateTime(0).Month, 1), FormatType.Date, 0)
            lblToDate.Text = FormatText(DB.GetDateTime(0), FormatType.Date, 0)

            LoadFilterContains(lblFromDate.Text, lblToDate.Text)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both filter combos from stored query text. Each date placeholder is swapped for label
    ''' text, so the query sees the dates exactly as the labels format them.
    ''' </summary>
    Private Sub LoadFilterContains(ByVal FromDate As String, ByVal ToDate As String)
        Dim str As String
        Try
            str = LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_REPORTS_ROOM_CATEGORY)
            str = str.Replace("varFromDate", FromDate)
            ' " 23:59:59" is appended so that records from anywhere in the final day fall inside
            ' the range.
            str = str.Replace("varToDate", ToDate & " 23:59:59")

            PopulateCombo(DB.ExecuteQuery(str, True), cmbCatagory, "CategoryTitle", "RoomCategoryID")

            str = LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_REPORTS_RESERVATION_TYPES)
            str = str.Replace("varPromptSeparator", CStr(3001))
            str = str.Replace("varFromDate", FromDate)
            str = str.Replace("varToDate", ToDate & " 23:59:59")

            PopulateCombo(DB.ExecuteQuery(str, True), cmbReservation, "ReservationTypeTitle", "ReservationTypeID")
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Binds a DataTable to a combo and picks its default selection from the row count.
    ''' </summary>
    Private Sub PopulateCombo(ByVal MyData As DataTable, ByVal MyCombo As ComboBox, ByVal DisplayValue As String, ByVal ValueMember As String)
        Try
            MyCombo.DisplayMember = DisplayValue
            MyCombo.ValueMember = ValueMember
            ' Combos can only be used while the reservation-list option is checked. An empty
            ' result overrides this below and disables the combo.
            MyCombo.Enabled = rbReservationList.Checked
            Select Case MyData.Rows.Count
                Case 0
                    MyCombo.DataSource = Nothing

                    MyCombo.Enabled = False
                Case 1
                    MyCombo.DataSource = MyData
                    MyCombo.SelectedValue = MyData.Rows(0).Item(ValueMember)
                ' With two or more rows, a synthetic "ALL" row with value 999 is appended and
                ' selected. ExcelReports treats 999 as no filter and drops that condition from the
                ' SQL.
                Case Else
                    Dim objRow As DataRow
                    objRow = MyData.NewRow
                    objRow.Item(ValueMember) = 999
                    objRow.Item(DisplayValue) = "ALL"
                    MyData.Rows.Add(objRow)
                    MyCombo.DataSource = MyData
                    MyCombo.SelectedValue = 999
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SelectDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFromDate.Click, lblToDate.Click
        Try
            ' The combos are reloaded only when a new date was picked.
            If Not ModifyDate(sender, False) Then Exit Sub
            LoadFilterContains(lblFromDate.Text, lblToDate.Text)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and exports one report, depending on the radio buttons. The file name and the
    ''' criteria header line come from the current selections.
    ''' </summary>
    Private Sub ExcelReports(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReport.Click
        Dim FileName, CriteriaText As String
        Dim ChartType As Boolean

        CriteriaText = "Between " & lblFromDate.Text & " to " & lblToDate.Text

        ChartType = True

        Dim MySQL As String = Nothing
        Dim objChart As Analysis

        Dim MyDataTable As New DataTable

        Try
            ' Select Case True runs the branch for the first radio button that is checked. If
            ' neither is checked, MyDataTable stays empty and the no-results message is shown.
            Select Case ChartType
                Case rbReservationList.Checked
                    ' The list report is skipped only when both combos are empty. If just one is
                    ' empty, the report still runs.
                    If cmbCatagory.Items.Count = 0 And cmbReservation.Items.Count = 0 Then Exit Sub
                    FileName = "Reservation List [" & cmbReservation.Text & "]"

                    MySQL = LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_REPORT)

                    MySQL = MySQL.Replace("varFromDate", lblFromDate.Text)
                    MySQL = MySQL.Replace("varToDate", lblToDate.Text & " 23:59:59")
                    ' When a combo has a real ID, its placeholder becomes an extra AND condition
                    ' on tblReservationD. A 999 value replaces the placeholder with nothing.
                    If cmbCatagory.SelectedValue = 999 Then
                        MySQL = MySQL.Replace("varRoomCategoryID", "")
                    Else
                        MySQL = MySQL.Replace("varRoomCategoryID", " AND tblReservationD.RoomCategoryID=" & cmbCatagory.SelectedValue & " ")
                    End If
                    If cmbReservation.SelectedValue = 999 Then
                        MySQL = MySQL.Replace("varReservationTypeID", "")
                    Else
                        MySQL = MySQL.Replace("varReservationTypeID", " AND tblReservationD.ReservationTypeID=" & cmbReservation.SelectedValue & " ")
                    End If

                    ShowWait(objWaiting, True, "Please Wait ...")

                    MyDataTable = DB.LoadDataTable(MySQL)

                    ShowWait(objWaiting, False, "Please Wait ...")
                Case rbChart.Checked
                    FileName = "Reservation Chart"

                    objChart = New Analysis

                    ' The chart data comes from Analysis instead of a query. The label dates are
                    ' converted back to Date with CDate.
                    MyDataTable = objChart.GetReservationChart(CDate(lblFromDate.Text), CDate(lblToDate.Text))
            End Select

            If MyDataTable.Rows.Count = 0 Then
                Dim msg As New MessageBox2("No results were found for specified criteria." & vbCrLf _
                & vbCrLf _
                & "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.alert, True, 5, Nothing, False)
                msg.ShowDialog()
                ' Exit Sub leaves before the final ShowWait call, so the wait display is hidden
                ' here as well.
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            ' The criteria text, followed by a line break, is passed to the export together with
            ' the file name and the table.
            DB.ExportCSV(MyDataTable, FileName & ".csv", FileName, CriteriaText & vbCrLf, True, True, True)
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
        ShowWait(objWaiting, False, "Please Wait ...")
    End Sub

    ''' <summary>
    ''' Keeps both combos usable only while the reservation list is selected. This is the same rule
    ''' PopulateCombo applies when it binds data.
    ''' </summary>
    Private Sub rbReservationList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReservationList.CheckedChanged
        Try
            cmbCatagory.Enabled = rbReservationList.Checked
            cmbReservation.Enabled = rbReservationList.Checked
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub

    Private Sub FormClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
End Class
