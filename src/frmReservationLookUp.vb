' Provides a reservation search screen that fills a grid from a stored query template, filtered by
' a date range or free text, by status check boxes and by an optional room category. Constructor
' arguments seed the category filter and the date range, and FormLoad runs the first search
' through SetDataToGrid. Searching, date changes, sorting and the keyboard handler all end by
' reloading or recolouring the grid. The action handlers (account, invoice reprint, reservation
' detail) each read the selected row's colReservationMAutoID. The history export uses only the two
' date labels.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions

Partial Public Class frmReservationLookUp

    ''' <summary>
    ''' -1 means no room category filter; SetDataToGrid restores it to -1 after its first query.
    ''' </summary>
    Private _RoomCategoryID As Integer = -1
    ''' <summary>
    ''' Nothing means FormLoad picks the default month-to-date range instead of a single day.
    ''' </summary>
    Private _MyDate As Date = Nothing

    ''' <summary>
    ''' Both arguments are optional, so the form can open unfiltered or preset to one category and
    ''' one day.
    ''' </summary>
    Public Sub New(Optional ByVal RoomCategoryID As Integer = -1, Optional ByVal MyDate As Date = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sizes and styles the controls the designer
        ' creates.
        ApplySkin()

        _RoomCategoryID = RoomCategoryID
        _MyDate = MyDate

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#Region "FORM"
    Private Sub ApplySkin()
        Try
            DLLObjects.Skin.SkinForm(Me)
            DLLObjects.Skin.SkinTitle(lblTitle, Nothing)
            DLLObjects.Skin.SkinPanel(pnlHeader, Nothing)
            DLLObjects.Skin.SkinPanel(pnlMain, Nothing)
            DLLObjects.Skin.SkinGrid(Me.dgvReservationLookUp, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblBookingName, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblRoomCategory, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblRooms, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblArrival, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblDeparture, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblStatus, Nothing)
            DLLObjects.Skin.SkinCellHeader(lblCompany, Nothing)
            DLLObjects.Skin.SkinLogo(picLogo)

            txtSearch.BackColor = DLLObjects.Skin.NarrationColor

            ' Both panels span the primary screen's working area minus 25 pixels on each side.
            pnlHeader.Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlHeader.Left = 25

            pnlMain.Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - 50
            pnlMain.Left = 25

            ' The grid sits 5 pixels inside each side of the main panel.
            Dim gridWidth = pnlMain.Width - 10

            ' One percent of the grid width; e.g. a 1920-pixel working area gives panels of 1870,
            ' a grid of 1860 and 18.6 pixels per percent.
            Dim PersentageToBeTaken As Double = gridWidth / 100

            Dim cellWidth As Integer = 5
            ' The grid starts just below the row of caption labels.
            Dim sp As Point = New Point(5, 5 + lblBookingName.Height)

            'set the position, length and column name of the caption.
            cellWidth = 5
            ' Reset before the chain of SetCaptionPosition calls that lay out the captions.
            TotalWidth = 0

            ''Set name of each header
            cellWidth = SetCaptionPosition(lblBookingName, PersentageToBeTaken, 18, cellWidth, "colBookingName", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblRoomCategory, PersentageToBeTaken, 15, cellWidth, "colRoomCategory", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblRooms, PersentageToBeTaken, 6, cellWidth, "colRooms", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblArrival, PersentageToBeTaken, 12, cellWidth, "colArrival", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblDeparture, PersentageToBeTaken, 12, cellWidth, "colDeparture", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblStatus, PersentageToBeTaken, 12, cellWidth, "colStatus", Me.dgvReservationLookUp)
            cellWidth = SetCaptionPosition(lblCompany, PersentageToBeTaken, 23, cellWidth, "colCompany", Me.dgvReservationLookUp)

            dgvReservationLookUp.Width = gridWidth
            ' Leaves room above the grid for the caption labels and below it for the result count
            ' label, plus 5 pixels.
            dgvReservationLookUp.Height = Me.pnlMain.Height - (lblBookingName.Height + lblTotalCount.Height + 5)
            dgvReservationLookUp.Location = sp

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The server's date is used, not the local clock.
            MyTodaysDate = DLLObjects.DB.GetDateTime(0)
            ' With no preset date the range runs from the first of the current month to today, so
            ' on the 15th it covers the 1st through the 15th.
            If _MyDate = Nothing Then

                lblFromDate.Text = LiveLine20Functions.FormatText(New Date(MyTodaysDate.Year, DLLObjects.DB.GetDateTime(0).Month, 1), LiveLine20Functions.FormatType.FDate, 0)
                lblToDate.Text = LiveLine20Functions.FormatText(MyTodaysDate, LiveLine20Functions.FormatType.FDate, 0)

            Else
                ' A preset date gives a one-day range by putting the same date in both labels.
                lblFromDate.Text = LiveLine20Functions.FormatText(_MyDate, LiveLine20Functions.FormatType.FDate, 0)
                lblToDate.Text = LiveLine20Functions.FormatText(_MyDate, LiveLine20Functions.FormatType.FDate, 0)
            End If

            ' Runs the first search as soon as the form opens, so the grid is never shown empty
            ' before a query.
            SetDataToGrid(Nothing, Nothing)
            txtSearch.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Shortcuts call the same handlers the labels use, passing Nothing for sender and event
    ''' arguments.
    ''' </summary>
    Private Sub KeyOperations(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    Me.Close()
                Case Keys.D1 And e.Modifiers = Keys.Control, Keys.NumPad1 And e.Modifiers = Keys.Control
                    SelectDate(lblFromDate, Nothing)
                Case Keys.D2 And e.Modifiers = Keys.Control, Keys.NumPad2 And e.Modifiers = Keys.Control
                    SelectDate(lblToDate, Nothing)
                Case Keys.F And e.Modifiers = Keys.Control
                    If txtSearch.Focused = False Then Exit Sub
                    SetDataToGrid(Nothing, Nothing)
                Case Keys.D And e.Modifiers = Keys.Control
                    ShowAccount(Nothing, Nothing)
                Case Keys.E And e.Modifiers = Keys.Control
                    ReservationLookup(Nothing, Nothing)
                Case Keys.P And e.Modifiers = Keys.Control
                    ReprintInvoice(Nothing, Nothing)
                ' What Enter does depends on focus: in the search box it runs the search, in the
                ' grid it opens the selected reservation, anywhere else nothing.
                Case Keys.Enter
                    If txtSearch.Focused = True Then
                        SetDataToGrid(Nothing, Nothing)
                        Exit Sub
                    End If
                    If dgvReservationLookUp.Focused = True Then
                        ShowReservation(Nothing, Nothing)
                        Exit Sub
                    End If
                Case Keys.F3
                    txtSearch.Focus()
                ' The arrow keys move focus into the grid so it can be browsed from the keyboard.
                Case Keys.F4, Keys.Up, Keys.Down
                    dgvReservationLookUp.Focus()
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The clicked label is handed to ModifyDate, which changes that label's date. If it returns
    ''' False, the grid is not reloaded.
    ''' </summary>
    Private Sub SelectDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFromDate.Click, lblToDate.Click
        Try
            If ModifyDate(CType(sender, Label), False) = False Then Exit Sub
            SetDataToGrid(Nothing, Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#Region "SET GRID DATA"
    ''' <summary>
    ''' Loads the query template, fills each placeholder with a filter fragment or an empty string,
    ''' runs it and binds the result. Every placeholder is replaced on every call, so each branch
    ''' must write a value even when the filter is off.
    ''' </summary>
    Private Sub SetDataToGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        Dim Query As String = Nothing
        Try
            Query = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.RESERVATION_LOOK_UP)

            Query = Query.Replace("varPromptSaperator", "3001")
            ' Single quotes are doubled so the text stays inside its SQL string literal; O'Neil
            ' becomes O''Neil.
            Query = Query.Replace("varSearch", Me.txtSearch.Text.Trim().Replace("'", "''"))

            ' Text in the search box drops the date range, so a text search covers all dates;
            ' txtSearch_TextChanged greys the date labels to show this.
            If txtSearch.Text = Nothing Then
                ' The time is added to the end date so its whole last day is included, up to
                ' 23:59:59.
                Query = Query.Replace("varDate", " AND ArrivalDateTime BETWEEN '" & lblFromDate.Text & "' AND '" & lblToDate.Text & " 23:59:59' ")
            Else
                Query = Query.Replace("varDate", "")
            End If

            ' Ticking chkAutoExpire leaves ReservationTypeID 8 in the results; unticking it adds a
            ' clause that excludes that type.
            If chkAutoExpire.Checked Then
                Query = Query.Replace("varReservationExpired", "")
            Else
                Query = Query.Replace("varReservationExpired", "AND tblReservationD.ReservationTypeID<>" & 8 & "")
            End If

            ' Ticking chkCanceled leaves ReservationTypeID 6 in the results; unticking it adds a
            ' clause that excludes that type.
            If chkCanceled.Checked Then
                Query = Query.Replace("varCanceledReservationTypeID", "")
            Else
                Query = Query.Replace("varCanceledReservationTypeID", "AND tblReservationD.ReservationTypeID<>" & 6 & "")
            End If

            If _RoomCategoryID = -1 Then
                Query = Query.Replace("varRoomCategoryID", "")
            Else
                Query = Query.Replace("varRoomCategoryID", "AND tblReservationD.RoomCategoryID=" & _RoomCategoryID & " ")
            End If

            ' The wait indicator is hidden again after the load, and in the Catch block if the
            ' load throws.
            ShowWait(objWaiting, True, "Please Wait ...")
            Dim RDT = DLLObjects.DB.LoadDataTable(Query)
            ShowWait(objWaiting, False, "Please Wait ...")

            Me.dgvReservationLookUp.DataSource = RDT
            lblTotalCount.Text = dgvReservationLookUp.Rows.Count & " Result(s) found.    "

            ' The category passed to the constructor only limits the first search; every later
            ' search covers all categories.
            _RoomCategoryID = -1

            ' Colouring must follow binding because it reads the status columns of the new rows.
            SetColorToGrid()

        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
    ''' <summary>
    ''' Rows with a canceled, no-show or auto-expired reservation type turn red. A checked-out room
    ''' status is tested second, so such a row ends up yellow even if it was red.
    ''' </summary>
    Private Sub SetColorToGrid()
        Try
            For Each DR As DataGridViewRow In dgvReservationLookUp.Rows
                If DR.Cells("colReservationTypeID").Value = AppENUMS.ReservationType.CANCELED Or DR.Cells("colReservationTypeID").Value = AppENUMS.ReservationType.NO_SHOW Or DR.Cells("colReservationTypeID").Value = AppENUMS.ReservationType.AUTO_EXPIRED Then
                    DR.DefaultCellStyle.BackColor = MyRed
                End If

                If DR.Cells("colRoomStatusID").Value = AppENUMS.RoomStatusID.CHECKOUT Then
                    DR.DefaultCellStyle.BackColor = MyYellow
                End If
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' An empty grid exits early, because RowCount compared with Nothing is a comparison with zero.
    ''' </summary>
    Private Sub ShowReservation(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvReservationLookUp.DoubleClick
        Try
            If dgvReservationLookUp.RowCount = Nothing Then Exit Sub

            Dim ReservationMAutoID As String = Me.dgvReservationLookUp("colReservationMAutoID", dgvReservationLookUp.CurrentRow.Index).Value.ToString
            Dim NewRes As New frmReservation(ReservationMAutoID, True, Nothing, 99999999, "-", 1, 9)
            NewRes.ShowDialog()

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Each caption label keeps its own direction in Tag, so columns toggle independently. A Tag of
    ''' 0 sorts ascending and sets 1; any other value sorts descending and resets it to 0.
    ''' </summary>
    Private Sub SortGridView(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBookingName.Click, lblRoomCategory.Click, lblRooms.Click, lblArrival.Click, lblDeparture.Click, lblStatus.Click, lblCompany.Click
        Try
            Dim LblSender As Label = CType(sender, Label)

            Dim Order As System.ComponentModel.ListSortDirection

            If LblSender.Tag = 0 Then
                LblSender.Tag = 1
                Order = System.ComponentModel.ListSortDirection.Ascending
            Else
                LblSender.Tag = 0
                Order = System.ComponentModel.ListSortDirection.Descending
            End If

            Select Case LblSender.Name
                Case "lblBookingName"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colBookingName"), Order)
                Case "lblRoomCategory"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colRoomCategory"), Order)
                Case "lblRooms"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colRooms"), Order)
                Case "lblArrival"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colArrival"), Order)
                Case "lblDeparture"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colDeparture"), Order)
                Case "lblStatus"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colStatus"), Order)
                Case "lblCompany"
                    dgvReservationLookUp.Sort(dgvReservationLookUp.Columns("colCompany"), Order)
            End Select

            ' Colours are applied again once the rows have been reordered.
            SetColorToGrid()

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Greys the date labels while search text exists, because SetDataToGrid ignores the date range
    ''' in that case.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            If txtSearch.Text = Nothing Then
                lblFromDate.BackColor = Drawing.Color.White
                lblToDate.BackColor = Drawing.Color.White
            Else
                lblFromDate.BackColor = Drawing.Color.Gray
                lblToDate.BackColor = Drawing.Color.Gray
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "ACCOUNT"
    ''' <summary>
    ''' Builds a title from the selected row's guest name, reservation number and currency-formatted
    ''' balance, then opens the accounts dialog for that reservation.
    ''' </summary>
    Private Sub ShowAccount(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAccount.Click
        Dim ReservationMAutoID As String
        Dim GuestName As String
        Dim ReservationNumber As String
        Dim ReservationBalance As Double

        Try
            If dgvReservationLookUp.Rows.Count = Nothing Then Exit Sub
            ' Without the account management right the dialog is not opened.
            If CheckAccessRight(AppENUMS.AccessRights.MANGE_ACCOUNT, False, False) = False Then Exit Sub

            ReservationMAutoID = Me.dgvReservationLookUp("colReservationMAutoID", dgvReservationLookUp.CurrentRow.Index).Value.ToString
            GuestName = Me.dgvReservationLookUp("colBookingName", dgvReservationLookUp.CurrentRow.Index).Value.ToString
            ReservationNumber = Me.dgvReservationLookUp("colReservationNumber", dgvReservationLookUp.CurrentRow.Index).Value.ToString
            ' Val turns a blank or non-numeric balance cell into 0 instead of throwing.
            ReservationBalance = Val(Me.dgvReservationLookUp("colBalance", dgvReservationLookUp.CurrentRow.Index).Value.ToString)

            Dim objAccounts = New LiveLineD20.Accounts(ReservationMAutoID, GuestName & " [" & ReservationNumber & "] Balance: " & LiveLine20Functions.FormatText(ReservationBalance, LiveLine20Functions.FormatType.Currency, 0), LiveLineD20.AccountsLib.VoucherType.Auto, GuestName, ReservationNumber)
            objAccounts.ShowDialog()

            ' Runs after the modal dialog closes, so the reservation's balance is recalculated
            ' after any vouchers entered there.
            UpdateBalanceAmount(Nothing, ReservationMAutoID, True)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "INVOICE"
    ''' <summary>
    ''' Checks whether the selected reservation is checked out and not deleted, then reprints its
    ''' invoice. The check's result goes to PrintInvoice as the third argument.
    ''' </summary>
    Private Sub ReprintInvoice(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPrint.Click
        Dim Status As String
        Dim dt As DataTable
        Dim Result As Boolean
        Dim objAnalysis As Analysis
        Dim ReservationMAutoID As String
        Try
            If dgvReservationLookUp.Rows.Count = Nothing Then Exit Sub

            ReservationMAutoID = Me.dgvReservationLookUp("colReservationMAutoID", dgvReservationLookUp.CurrentRow.Index).Value.ToString
            ' The id is quote-escaped the same way as the search text before it is embedded in the
            ' SQL.
            Status = "SELECT IsCheckedOut FROM tblReservationM WHERE ReservationMAutoID='" & ReservationMAutoID.Replace("'", "''") & "' AND IsDeleted=0 AND IsCheckedOut=1"
            dt = DLLObjects.DB.ExecuteQuery(Status, True)

            Result = True
            ' Result is False only when exactly one checked-out, undeleted row matches; otherwise
            ' it stays True.
            If dt.Rows.Count = 1 Then
                Result = False
            End If
            objAnalysis = New Analysis
            objAnalysis.PrintInvoice(Me.dgvReservationLookUp("colReservationMAutoID", dgvReservationLookUp.CurrentRow.Index).Value.ToString, True, Result)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "OPERTIONAL"
    ''' <summary>
    ''' Exports the reservation history for the current date labels to a CSV named after the report
    ''' title. The filter line records the range used, e.g. "Between &lt;from&gt; to &lt;to&gt;".
    ''' </summary>
    Private Sub ReservationLookup(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHistory.Click
        Dim ReportTitle As String = "Reservation History"
        Dim Filters As String = "Between " & Me.lblFromDate.Text & " to " & Me.lblToDate.Text
        Try
            Dim objAnalysis = New Analysis
            Dim dt = objAnalysis.GetReservationHistory(Me.lblFromDate.Text, Me.lblToDate.Text)
            ' Zero rows shows an information message and returns without creating a CSV.
            If dt.Rows.Count = Nothing Then
                Dim objMessage = New MessageBox2("No results were found for specified criteria." & vbCrLf & vbCrLf & "Revise dates or other filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Information, True, 5, Nothing, False)
                objMessage.ShowDialog()
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            DLLObjects.DB.ExportCSV(dt, ReportTitle & ".csv", ReportTitle, Filters & vbCrLf, True, True, True)

        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub
    Private Sub FormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
#End Region

End Class
