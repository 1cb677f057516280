' A Windows form for maintaining service records: it lists and searches them in a grid, edits one
' at a time, saves it, removes it, and exports the list as CSV. The grid is filled from a stored
' query, filtered by the search box and the user's location. Double-clicking a row loads that
' service into the shared _Services object and copies its values into the input controls. Saving
' validates the inputs, writes them back into the same object, calls Update and then refreshes the
' grid. Keyboard shortcuts in KeyOperation call the same handlers as the clickable labels.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects

Public Class frmServices

    ''' <summary>
    ''' The service currently being edited. AddNew replaces it with an empty object and
    ''' SetDataToControl replaces it with a loaded one. UpdateData saves it, and the Ctrl+Shift+F12
    ''' access log reads its ID.
    ''' </summary>
    Private _Services As New Services()

    Public Sub New()
        InitializeComponent()
        ApplySkin()
    End Sub

    Private Sub ApplySkin()
        Skin.SkinForm(Me)

        Skin.SkinTitle(lblTitle)
        Skin.SkinLogo(picLogo)

        Skin.SkinPanel(pnlLeft)
        Skin.SkinPanel(pnlRight)
        Skin.SkinGrid(dgvServices)
        Skin.SkinCellHeader(lblServiceTitles)
        Skin.SkinCellHeader(lblUnitPrice)
        Skin.SkinCellHeader(lblTransactionModeID)

        txtSearch.BackColor = Skin.NarrationColor
    End Sub

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The wait indicator is hidden again on both the success path and the error path, so a
            ' failed load does not leave it showing.
            ShowWait(objWaiting, True, "Please Wait ...")
            AddNew(Nothing, Nothing)
            PopulateContains()
            SetDataToGrid(Nothing, Nothing)
            txtSearch.Focus()
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub

    Private Sub PopulateContains()
        Try
            Dim objDT As New DataTable
            Dim Row As DataRow

            ' The ID column is typed Int16 so that the combo's SelectedValue holds a number
            ' comparable with the TransactionMode enum values set in AddNew and UpdateData.
            objDT.Columns.Add("TransactionModeID", GetType(Int16))
            objDT.Columns.Add("TransactionMode")

            Row = objDT.NewRow : Row("TransactionModeID") = Services.TransactionMode.Debit_Credit : Row("TransactionMode") = "Debit / Credit" : objDT.Rows.Add(Row)
            Row = objDT.NewRow : Row("TransactionModeID") = Services.TransactionMode.Debit : Row("TransactionMode") = "Debit" : objDT.Rows.Add(Row)
            Row = objDT.NewRow : Row("TransactionModeID") = Services.TransactionMode.Credit : Row("TransactionMode") = "Credit" : objDT.Rows.Add(Row)

            objBuffer.PopulateContains(cmbTransactionMode, objDT, "TransactionMode", "TransactionModeID")
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim objControlKeyPressed As Boolean = e.Control
            Dim objShiftKeyPressed As Boolean = e.Shift
            Dim objShortCutKeyPressed As Boolean = False
            ' The shortcut flag is set only when Ctrl and Shift are both held; the access-log key
            ' depends on it.
            If (objControlKeyPressed And objShiftKeyPressed) = True Then objShortCutKeyPressed = True

            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    CloseForm(Nothing, Nothing)
                Case Keys.F12 And objShortCutKeyPressed
                    ' With no service loaded there is nothing to show a log for.
                    If _Services.ServiceAutoID = Nothing Then Exit Sub
                    Dim objAccessLog As New AccessLog(_Services.ServiceAutoID, Me.Text, "Service : " & _Services.ServiceTitle)
                    objAccessLog.ShowDialog()
                Case Keys.S And e.Modifiers = Keys.Control
                    UpdateData(Nothing, Nothing)
                Case Keys.N And e.Modifiers = Keys.Control
                    AddNew(Nothing, Nothing)
                Case Keys.Delete And e.Modifiers = Keys.Control
                    RemoveServiceTitle(Nothing, Nothing)
                Case Keys.E And e.Modifiers = Keys.Control
                    ServiceExcelSheet(Nothing, Nothing)
                Case Keys.F And e.Modifiers = Keys.Control
                    SetDataToGrid(Nothing, Nothing)
                Case Keys.Enter
                    ' Enter is not turned into Tab while the narration box has focus.
                    If txtNarration.Focused Then Exit Sub
                    If txtSearch.Focused Then
                        SetDataToGrid(Nothing, Nothing)
                        Exit Sub
                    End If
                    ' Anywhere else, Enter moves focus to the next control, like Tab.
                    SendKeys.Send("{TAB}")
                Case Keys.F2
                    txtServiceTitle.Focus()
                Case Keys.F3
                    txtSearch.Focus()
                Case Keys.F4, Keys.Up, Keys.Down
                    dgvServices.Focus()
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub UpdateData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            lblStatus.Text = Nothing
            ' The access right is checked before any validation, so a user without it gets no
            ' validation messages.
            If CheckAccessRight(AppENUMS.AccessRights.SERVICES_UPDATE, False, False) = False Then Exit Sub

            If ValidateTextInput(txtServiceTitle, "Please Enter Service Title", lblStatus) = False Then Exit Sub
            ' The current ServiceAutoID is passed along with the title; for a new record it is
            ' Nothing. A match stops the save and returns focus to the offending box.
            If DB.CheckDuplicateTitle(txtServiceTitle.Text, "SL_Services", "ServiceTitle", "ServiceAutoID", _Services.ServiceAutoID) = True Then
                DisplayStatusMessage("'" & txtServiceTitle.Text & "' already exist in Title", lblStatus, Color.Red, True)
                txtServiceTitle.Focus()
                Exit Sub
            End If

            If ValidateTextInput(txtServicePrintTitle, "Please Enter Service Print Title", lblStatus) = False Then Exit Sub
            If DB.CheckDuplicateTitle(txtServicePrintTitle.Text, "SL_Services", "ServicePrintTitle", "ServiceAutoID", _Services.ServiceAutoID) = True Then
                DisplayStatusMessage("'" & txtServicePrintTitle.Text & "' already exist in Print Title", lblStatus, Color.Red, True)
                txtServicePrintTitle.Focus()
                Exit Sub
            End If

            With _Services
                ' A ServiceID is assigned only to records that have no ServiceAutoID yet, so
                ' editing never renumbers a service. The first service gets 500; otherwise it gets
                ' the maximum plus one, so a highest ID of 512 gives 513. The row count here is
                ' taken with no filter argument.
                If .ServiceAutoID = Nothing Then
                    If DB.GetRowCount("SL_Services") = 0 Then .ServiceID = 500 Else .ServiceID = DB.GetMaxValue("SL_Services", "ServiceID") + 1
                End If
                .ServiceTitle = txtServiceTitle.Text.Trim
                .ServicePrintTitle = txtServicePrintTitle.Text.Trim
                ' Val reads only the leading numeric part of the text, so "12.5%" gives 12.5 and
                ' text with no leading number gives 0.
                .ServiceUnitPrice = Val(txtServiceUnitPrice.Text.Trim)
                .VATPercentage = Val(txtVAT.Text.Trim)
                .ServiceTaxPercentage = Val(txtServiceTax.Text.Trim)
                .ServiceChargePercentage = Val(txtServiceCharge.Text.Trim)
                .LuxaryTaxPercentage = Val(txtLuxaryTaxPercentage.Text.Trim)
                ' This is the value from the TransactionModeID column that PopulateContains bound
                ' to the combo.
                .TransactionModeID = cmbTransactionMode.SelectedValue
                .Narration = txtNarration.Text.Trim
                .IsNarrationRequired = chkNarrationRequired.Checked
                .IsAccommodation = chkIsAccommodation.Checked
                .IsBlocked = chkBlocked.Checked
                .Narration = txtNarration.Text.Trim
                ' This is the same LocationID that the grid and export queries substitute for
                ' varPropertyID.
                .PropertyID = CurrentUser.LocationID
                .AuthenticationSignature = CurrentUser.LoginInfo.AuthenticationSignature
                .Update()
            End With
            ' The save is logged against the service's ServiceAutoID, read after Update, together
            ' with the current user and signature.
            UpdateAccessLog(_Services.ServiceAutoID, CurrentUser.UserInfoAutoID, CurrentUser.LoginInfo.AuthenticationSignature)
            SetDataToGrid(Nothing, Nothing)
            DisplayStatusMessage("'" & txtServiceTitle.Text.Trim & "' Updated Successfully", lblStatus, Color.Green, True)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub AddNew(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNew.Click
        Try
            lblStatus.Text = Nothing
            ' A fresh object replaces the loaded record, so later saves no longer target the
            ' previously loaded service.
            _Services = New Services()

            txtServiceTitle.Text = Nothing
            txtServicePrintTitle.Text = Nothing
            ' Numeric boxes are reset to 0 rather than blank.
            txtServiceUnitPrice.Text = 0
            txtVAT.Text = 0
            txtServiceTax.Text = 0
            txtServiceCharge.Text = 0
            txtLuxaryTaxPercentage.Text = 0
            cmbTransactionMode.SelectedValue = Services.TransactionMode.Debit_Credit
            chkNarrationRequired.Checked = False
            chkBlocked.Checked = False
            chkIsAccommodation.Checked = False
            txtNarration.Text = Nothing
            txtServiceTitle.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SetDataToControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvServices.DoubleClick
        Try
            lblStatus.Text = Nothing
            ' An empty grid has no current row to read.
            If dgvServices.Rows.Count = 0 Then Exit Sub
            ' The record is reloaded through the Services constructor using the ServiceAutoID held
            ' in the current grid row. The control values below therefore come from that object,
            ' not from the grid cells.
            _Services = New Services(dgvServices.Item("colServiceAutoID", dgvServices.CurrentRow.Index).Value.ToString)
            txtServiceTitle.Text = _Services.ServiceTitle
            txtServicePrintTitle.Text = _Services.ServicePrintTitle
            txtServiceUnitPrice.Text = _Services.ServiceUnitPrice
            txtVAT.Text = _Services.VATPercentage
            txtServiceTax.Text = _Services.ServiceTaxPercentage
            txtServiceCharge.Text = _Services.ServiceChargePercentage
            txtLuxaryTaxPercentage.Text = _Services.LuxaryTaxPercentage
            cmbTransactionMode.SelectedValue = _Services.TransactionModeID
            txtNarration.Text = _Services.Narration
            chkNarrationRequired.Checked = _Services.IsNarrationRequired
            chkBlocked.Checked = _Services.IsBlocked
            chkIsAccommodation.Checked = _Services.IsAccommodation
            txtServiceTitle.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub ServiceExcelSheet(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblServiceChart.Click
        Try
            ShowWait(objWaiting, True, "Please Wait ...")
            Dim objQuery As String = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.SERVICES_EXCEL_SHEET)
            ' The placeholder varPropertyID in the stored query text is replaced with the user's
            ' location before the query runs.
            objQuery = objQuery.Replace("varPropertyID", CurrentUser.LocationID)
            Dim DT As DataTable = DB.ExecuteQuery(objQuery)
            ' On an empty result the wait indicator is hidden here, because the early exit skips
            ' the hide at the end.
            If DT.Rows.Count = 0 Then
                Dim objMessage As New MessageBox2("No results were found for specified criteria." & vbNewLine & vbNewLine & "Revise filters applicable and try again.", "No results were found", MessageBox2.MessageIcons.Exclamation, False, , , False)
                objMessage.ShowDialog()
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            ' The whole result table is written to a CSV file named "Service Chart.CSV" with a
            ' title line.
            DB.ExportCSV(DT, "Service Chart.CSV", "Service Chart" & vbNewLine, "", True, True, True)
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub

    Private Sub RemoveServiceTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRemove.Click
        Try
            lblStatus.Text = Nothing
            If dgvServices.Rows.Count = 0 Then Exit Sub
            If Not CheckAccessRight(AppENUMS.AccessRights.SERVICES_UPDATE, False, False) Then Exit Sub
            ' The ID, numeric service ID and title all come from the grid's current row, not from
            ' _Services, so the removed row is the selected one even if another record is loaded.
            Dim objServiceAutoID As String = dgvServices.Item("colServiceAutoID", dgvServices.CurrentRow.Index).Value.ToString
            Dim objServiceID As Integer = Val(dgvServices.Item("colServiceID", dgvServices.CurrentRow.Index).Value)
            Dim objServiceTitle As String = dgvServices.Item("colServiceTitle", dgvServices.CurrentRow.Index).Value.ToString
            ' Removal is refused while any non-deleted billing-detail row of the current
            ' organization references this ServiceID.
            If DB.GetRowCount("SL_BillingDetails", "ServiceID='" & objServiceID & "' AND CompanyAutoID='" & CurrentUser.OrganizationID & "' AND IsDeleted=0") > 0 Then
                DisplayStatusMessage("Title Cannot Remove.", lblStatus, Color.Red, True)
                Exit Sub
            End If
            Dim objMessage As New MessageBox2("Do you want to remove '" & objServiceTitle & "' ?", "Remove", MessageBox2.MessageIcons.Question, True, 5, Nothing, True)
            objMessage.ShowDialog()
            ' Only an explicit No cancels; any other result goes on to delete.
            If objMessage.GetResults = MyReturnType.No Then Exit Sub
            _Services.Delete(objServiceAutoID)
            ' Clearing the inputs drops the deleted record from _Services before the grid is
            ' refreshed.
            AddNew(Nothing, Nothing)
            SetDataToGrid(Nothing, Nothing)
            Dim objmessage1 As New MessageBox2("'" & objServiceTitle & "' Removed Successfully.", "Removed Successfully")
            objmessage1.ShowDialog()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SetDataToGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        Try
            Try
                lblStatus.Text = Nothing
                Dim objDT As DataTable
                Dim objQuery As String = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.SERVICES_SET_DATA_TO_GRID)
                ' Single quotes in the search text are doubled before it is pasted into the query
                ' in place of varSearch, so O'Neil becomes O''Neil and stays inside the SQL string
                ' literal.
                objQuery = objQuery.Replace("varSearch", txtSearch.Text.Trim.Replace("'", "''"))
                objQuery = objQuery.Replace("varPropertyID", CurrentUser.LocationID)
                objDT = DB.ExecuteQuery(objQuery)
                ' When nothing matches, focus goes to the title box so a new service can be typed;
                ' otherwise it goes to the grid.
                If objDT.Rows.Count = 0 Then
                    txtServiceTitle.Focus()
                Else
                    dgvServices.Focus()
                End If
                dgvServices.DataSource = objDT
                ' The label shows the grid rows over all non-deleted services, for example "3/40".
                ' The total uses only the IsDeleted=0 filter.
                lblResultCount.Text = dgvServices.Rows.Count.ToString & "/" & DB.GetRowCount("SL_Services", "IsDeleted=0")
            Catch ex As Exception
                ShowError(Err)
            End Try
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SortServiceTitles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUnitPrice.Click, lblServiceTitles.Click, lblTransactionModeID.Click
        Try
            lblStatus.Text = Nothing
            ' One handler serves all three header labels; each label's Tag stores its own sort
            ' state.
            Dim objLabel As Label = CType(sender, Label)
            Dim objSortDirection As System.ComponentModel.ListSortDirection
            ' An unset Tag compares equal to 0, so the first click sorts ascending and each later
            ' click flips the direction.
            If objLabel.Tag = 0 Then
                objLabel.Tag = 1
                objSortDirection = ComponentModel.ListSortDirection.Ascending
            Else
                objLabel.Tag = 0
                objSortDirection = ComponentModel.ListSortDirection.Descending
            End If
            ' The label's name picks the grid column to sort by.
            Select Case objLabel.Name
                Case "lblServiceTitles"
                    dgvServices.Sort(dgvServices.Columns("colServiceTitle"), objSortDirection)
                Case "lblTransactionModeID"
                    dgvServices.Sort(dgvServices.Columns("colTransactionModeID"), objSortDirection)
                Case "lblUnitPrice"
                    dgvServices.Sort(dgvServices.Columns("colServiceUnitPrice"), objSortDirection)
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub LostFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.LostFocus, txtServicePrintTitle.LostFocus, txtServiceTitle.LostFocus, txtVAT.LostFocus, txtServiceTax.LostFocus, _
    txtServiceUnitPrice.LostFocus, txtServiceCharge.LostFocus, txtLuxaryTaxPercentage.LostFocus
        ' Leaving a box restores its non-focused colour.
        Skin.SetHoverColor(sender, Skin20.FocusType.Exite)
        ' When the title box is left and the print title is still empty, the trimmed title is
        ' copied into it. A print title the user has already typed is kept.
        If sender.Equals(txtServiceTitle) And txtServicePrintTitle.Text = Nothing Then
            txtServicePrintTitle.Text = txtServiceTitle.Text.Trim
        End If
    End Sub

    Private Sub GotFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.GotFocus, txtServicePrintTitle.GotFocus, txtServiceTitle.GotFocus, txtVAT.GotFocus, txtServiceTax.GotFocus, txtLuxaryTaxPercentage.GotFocus, _
    txtServiceUnitPrice.GotFocus, txtServiceCharge.GotFocus
        ' Entering a box gives it the focused colour; LostFocusForTextBox reverses it.
        Skin.SetHoverColor(sender, Skin20.FocusType.Entry)
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

End Class
