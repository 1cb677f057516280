' Windows Forms screen for searching, viewing, creating and editing price lists held in the
' ST_PriceList table. On load it resets the editor to a blank new record and lists every
' non-deleted price list. Picking a grid row, by Enter or double-click, loads that record by ID
' into the controls. Saving validates the input, writes the controls into the shared objPriceList,
' persists it and logs access, and, when the record is marked default, clears the default flag on
' every other row. It then reloads the grid and reselects the saved row. Weekdays travel as a
' seven-character "1"/"0" mask that starts with Sunday.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

Public Class ManagePriceList

#Region "Variables/Objects"
    ''' <summary>
    ''' The record the editor is bound to. AddNew replaces it with an empty PriceList(""), and
    ''' SetDataToControl replaces it with one loaded by ID. UpdateData writes into whichever is
    ''' current, so the same save path serves both new and existing lists.
    ''' </summary>
    Private objPriceList As PriceList
    ''' <summary>
    ''' Filled once in FormLoad from the database's date and time rather than the local clock.
    ''' </summary>
    Private _MyTodaysDate As Date
#End Region

#Region "Form Operations"
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the skin calls need the designer-created controls
        ' to exist.
        ApplySkin()
    End Sub
    Private Sub ApplySkin()
        Try
            LiveLineD20.DLLObjects.Skin.SkinForm(Me)
            LiveLineD20.DLLObjects.Skin.SkinLogo(picLogo)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlRight)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlLeft)
            LiveLineD20.DLLObjects.Skin.SkinTitle(lblTitle)
            LiveLineD20.DLLObjects.Skin.SkinGrid(dgvSearchResult)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblSearchTitle)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblSearchType)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            _MyTodaysDate = DB.GetDateTime


            ShowWait(objWaiting, True)
            ' AddNew runs first so objPriceList is never Nothing when a key handler or save
            ' touches it. It also clears txtSearch, so the following search matches every title.
            AddNew(Nothing, Nothing)
            SetDataToGrid(Nothing, Nothing)
            ShowWait(objWaiting, False)
            txtSearch.Focus()
        Catch ex As Exception
            ' Hides the wait indicator on failure too, so an error does not leave it showing.
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "KeyOperations"
    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim blnControl As Boolean = e.Control
            Dim blnShift As Boolean = e.Shift

            Dim blnResult As Boolean = False
            ' True only while both Ctrl and Shift are held.
            If (blnControl And blnShift) = True Then blnResult = True
            'Escape for Come out
            With e
                Select Case .KeyCode
                    Case Keys.Escape
                        Me.Close()
                    Case Keys.F12 And blnResult 'Showing Access Log
                        ' The access log needs a stored ID, so nothing opens for a record whose ID
                        ' is still Nothing.
                        If objPriceList.PriceListAutoID Is Nothing Then Exit Sub
                        Dim frm As New AccessLog(objPriceList.PriceListAutoID, Me.Text, "Price List :" & objPriceList.PriceListTitle)

                        frm.ShowDialog()
                    Case Keys.S And e.Modifiers = Keys.Control
                        ' Ctrl+S follows lblUpdate.Enabled, so system-defined lists, which
                        ' SetDataToControl locks, cannot be saved from the keyboard either.
                        If lblUpdate.Enabled Then UpdateData(Nothing, Nothing)
                    Case Keys.N And e.Modifiers = Keys.Control
                        AddNew(Nothing, Nothing)
                    Case Keys.F And e.Modifiers = Keys.Control
                        SetDataToGrid(Nothing, Nothing)
                    Case Keys.F3
                        txtSearch.Focus()
                    Case Keys.F4
                        dgvSearchResult.Focus()
                End Select
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Events"
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            With e
                Select Case .KeyCode
                    Case Keys.Enter
                        SetDataToGrid(Nothing, Nothing)
                End Select
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    Private Sub dgvSearchResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchResult.KeyDown
        Try
            With e
                Select Case .KeyCode
                    ' Enter in the grid loads the current row, the same as a double-click.
                    Case Keys.Enter
                        SetDataToControl(Nothing, Nothing)
                End Select
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Procedures"

#Region "CRUD Operations"
    ''' <summary>
    ''' Procedure for Add New Calling
    ''' </summary>
    Private Sub AddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAddNew.Click
        Try
            ' Re-enables saving, which SetDataToControl turns off for system-defined lists.
            lblUpdate.Enabled = True
            lblSystemDefinedPriceList.Visible = False
            objPriceList = New PriceList("")
            'Clear Existing Data in TextBoxes
            txtPriceListTitle.Text = Nothing
            lblStatus.Text = Nothing
            txtSearch.Text = Nothing
            chkMonday.Checked = True
            chkTuesday.Checked = True
            chkWednesday.Checked = True
            chkThursday.Checked = True
            chkFriday.Checked = True
            chkSaturday.Checked = True
            chkSunday.Checked = True
            ' Unticking here fires MarkASDefault, but it only acts when the box is ticked, so the
            ' defaults set below are not overwritten.
            chkIsDefault.Checked = False
            dtpStartTime.Value = Today.Date
            ' Today at midnight minus one minute gives the previous day at 23:59. The time pickers
            ' therefore default to 00:00–23:59, a whole day.
            dtpEndTime.Value = Today.Date.AddMinutes(-1)
            dtpActivationDate.Value = Today.Date
            ' Expiry defaults to ten years after activation.
            dtpExpiryDate.Value = dtpActivationDate.Value.AddYears(10)
            txtPriceListTitle.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Procedure for Updating Data
    ''' </summary>
    Private Sub UpdateData(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            ' Each check writes its message to lblStatus and exits before anything is saved.
            If ValidateTextInput(txtPriceListTitle, "Enter Price List Title", lblStatus) = False Then Exit Sub

            If DB.CheckUnique("ST_PriceList", "PriceListAutoID", objPriceList.PriceListAutoID, "PriceListTitle", Me.txtPriceListTitle.Text.Trim) Then
                DisplayStatusMessage("Price List '" & Me.txtPriceListTitle.Text.Trim.ToUpper & "' Already Exist.", Me.lblStatus, Color.Red, True)
                Exit Sub
            End If
            ' DateDiff returns activation minus expiry in days. For example, expiry 1 Mar with
            ' activation 5 Mar gives 4 and is rejected, while the same day gives 0 and passes.
            If DateDiff(DateInterval.Day, Me.dtpExpiryDate.Value, Me.dtpActivationDate.Value) > 0 Then
                DisplayStatusMessage("Expiry Date must be greater than Activation Date", Me.lblStatus, Color.Red, True)
                Exit Sub
            End If
            'Verify time
            If DateDiff(DateInterval.Day, Me.dtpExpiryDate.Value, Me.dtpActivationDate.Value) = 0 And DateDiff(DateInterval.Hour, Me.dtpEndTime.Value, Me.dtpStartTime.Value) > 0 Then
                DisplayStatusMessage("End Time must be greater than Start Time", Me.lblStatus, Color.Red, True)
                Exit Sub
            End If
            ' Reapplies the fixed default ranges in case the user edited days or dates after
            ' ticking the box.
            If chkIsDefault.Checked Then MarkASDefault(Nothing, Nothing)
            'Starting Save
            ShowWait(objWaiting, True)

            ' SetDataToObject rethrows its errors, so a failed save lands in this Catch, which
            ' hides the wait indicator.
            SetDataToObject()
            ' Runs after the save so objPriceList already carries the ID that ResetPriceListStatus
            ' looks up.
            If chkIsDefault.Checked Then ResetPriceListStatus()
            SetDataToGrid(Nothing, Nothing)
            ' The grid is refreshed with the current search text, and the row whose title exactly
            ' equals the trimmed entry is selected. If the filter excludes the saved title, no row
            ' is selected.
            For Each R As DataGridViewRow In dgvSearchResult.Rows
                If R.Cells("colPriceListTitle").Value.ToString = txtPriceListTitle.Text.Trim Then
                    dgvSearchResult.CurrentCell = dgvSearchResult.Item("colPriceListTitle", R.Index)
                    dgvSearchResult.CurrentRow.Selected = True
                End If
            Next
            ShowWait(objWaiting, False)
            DisplayStatusMessage("Price List '" & txtPriceListTitle.Text.ToUpper & "' Updated Successfully", lblStatus, Color.Green, True)
        Catch ex As Exception
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Procedure for Setting Data To Object 
    ''' </summary>
    Private Sub SetDataToObject()
        Try

            ' Only new records get a title ID, computed as the current maximum plus one; for
            ' example, a maximum of 7 gives 8.
            If objPriceList.PriceListAutoID = Nothing Then objPriceList.PriceListTitleID = DB.GetMaxValue("ST_PriceList", "PriceListTitleID") + 1
            objPriceList.PriceListTitle = txtPriceListTitle.Text.ToString.Trim
            objPriceList.IsSystemDefined = False
            ' Dates are stored as "dd MMM yyyy" strings. The times below keep their date part as
            ' well as HH:mm.
            objPriceList.ActivationDate = Format(dtpActivationDate.Value, "dd MMM yyyy")
            objPriceList.ExpiryDate = Format(dtpExpiryDate.Value, "dd MMM yyyy")
            objPriceList.StartTime = Format(dtpStartTime.Value, "dd MMM yyyy HH:mm")
            Dim dtpDate As Date = dtpEndTime.Value
            ' An end time that reads 00:00 is moved back one minute, both on the picker and in the
            ' object. For example, 10 Jan 00:00 is saved as 9 Jan 23:59.
            If dtpEndTime.Text = "00:00" Then
                dtpEndTime.Value = dtpDate.AddMinutes(-1)
                objPriceList.EndTime = Format(dtpEndTime.Value, "dd MMM yyyy HH:mm")
            Else
                objPriceList.EndTime = Format(dtpEndTime.Value, "dd MMM yyyy HH:mm")
            End If


            objPriceList.WeekDays = GetWeekDays()
            objPriceList.IsDefault = chkIsDefault.Checked
            objPriceList.IsForce = chkIsForce.Checked
            objPriceList.IsPause = chkIsPause.Checked
            objPriceList.CompanyAutoID = LiveLineD20.DLLObjects.CurrentUser.OrganizationID
            objPriceList.LocationAutoID = LiveLineD20.DLLObjects.CurrentUser.LocationID
            ' The access log entry is written after Update so it can use the record's ID.
            objPriceList.Update()
            UpdateAccessLog(objPriceList.PriceListAutoID, LiveLineD20.DLLObjects.CurrentUser.UserInfoAutoID, LiveLineD20.DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)
        Catch ex As Exception
            ' Rethrows so UpdateData's handler reports the error and clears the wait state.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Procedure for Setting Data from Grid To Control
    ''' </summary>
    Private Sub SetDataToControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSearchResult.DoubleClick
        Try
            lblStatus.Text = Nothing
            If dgvSearchResult.Rows.Count = 0 Then Exit Sub

            ' Reloads the full record by the row's ID instead of reading grid cells, because the
            ' grid query carries only a few columns.
            objPriceList = New PriceList(dgvSearchResult.Item("colPriceListAutoID", dgvSearchResult.CurrentRow.Index).Value.ToString)
            ' A system-defined list shows a red banner and has saving disabled. Any other list
            ' clears the banner and re-enables saving.
            If objPriceList.IsSystemDefined = True Then
                lblSystemDefinedPriceList.Visible = True
                lblSystemDefinedPriceList.BackColor = Color.Red
                lblUpdate.Enabled = False
            Else
                lblSystemDefinedPriceList.Visible = False
                lblUpdate.Enabled = True
            End If
            ' Reads the mask in the same Sunday-first order that GetWeekDays writes it. CType
            ' turns "1" into True and "0" into False.
            Dim strWeekDays As String = objPriceList.WeekDays.ToString
            chkSunday.Checked = CType(strWeekDays.Substring(0, 1), Boolean)
            chkMonday.Checked = CType(strWeekDays.Substring(1, 1), Boolean)
            chkTuesday.Checked = CType(strWeekDays.Substring(2, 1), Boolean)
            chkWednesday.Checked = CType(strWeekDays.Substring(3, 1), Boolean)
            chkThursday.Checked = CType(strWeekDays.Substring(4, 1), Boolean)
            chkFriday.Checked = CType(strWeekDays.Substring(5, 1), Boolean)
            chkSaturday.Checked = CType(strWeekDays.Substring(6, 1), Boolean)
            txtPriceListTitle.Text = objPriceList.PriceListTitle
            dtpActivationDate.Value = objPriceList.ActivationDate
            dtpExpiryDate.Value = objPriceList.ExpiryDate
            dtpStartTime.Value = objPriceList.StartTime
            dtpEndTime.Value = objPriceList.EndTime
            chkIsForce.Checked = objPriceList.IsForce
            chkIsPause.Checked = objPriceList.IsPause
            ' If this ticks the box, CheckedChanged runs MarkASDefault. That overwrites the days,
            ' dates and times just loaded with the fixed default ranges.
            chkIsDefault.Checked = objPriceList.IsDefault
            txtPriceListTitle.Focus()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Procedure for Setting Data from DB to Grid
    ''' </summary>
    Private Sub SetDataToGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        Try
            lblStatus.Text = Nothing
            Dim dtbResult As DataTable
            Dim strQuery As String

            strQuery = "SELECT PriceListAutoID,PriceListTitleID,PriceListTitle,ExpiryDate,IsSystemDefined " &
            "FROM ST_PriceList WHERE PriceListTitle LIKE '%varSearch%' AND IsDeleted=0 " &
            "ORDER BY PriceListTitle"


            ' Doubles single quotes so the text fits inside the SQL literal; for example, O'Neil
            ' becomes O''Neil. Empty text yields LIKE '%%', which matches every title.
            strQuery = strQuery.Replace("varSearch", txtSearch.Text.Trim.Replace("'", "''"))


            dtbResult = DB.ExecuteQuery(strQuery, True)
            ' Focus moves to the grid when there are results and back to the search box when there
            ' are none.
            If dtbResult.Rows.Count = 0 Then
                txtSearch.Focus()
            Else
                dgvSearchResult.Focus()
            End If
            dgvSearchResult.DataSource = dtbResult
            ' The count comes from the grid after binding, not from the query.
            lblResultCount.Text = dgvSearchResult.Rows.Count & " Price List(s)"
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Both text boxes share these two handlers, which hand focus changes to the skin so it can
    ''' recolour them.
    ''' </summary>
    Private Sub LostFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceListTitle.LostFocus, txtSearch.LostFocus
        LiveLineD20.DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.LostFocus)
    End Sub

    Private Sub GotFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceListTitle.GotFocus, txtSearch.GotFocus
        LiveLineD20.DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.GotFocus)
    End Sub
    ''' <summary>
    ''' Builds a seven-character mask from Sunday to Saturday, with "1" for each ticked box. For
    ''' example, Monday to Friday gives "0111110". If an error occurs, it shows it and returns
    ''' whatever was built so far.
    ''' </summary>
    Private Function GetWeekDays()
        Dim strWeekdays As String = Nothing
        Dim blnBoolean As Boolean
        Try
            blnBoolean = chkSunday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkMonday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkTuesday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkWednesday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkThursday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkFriday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
            blnBoolean = chkSaturday.Checked
            If blnBoolean Then
                strWeekdays = strWeekdays + "1"
            Else
                strWeekdays = strWeekdays + "0"
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return strWeekdays
    End Function
    ''' <summary>
    ''' Confirms the just-saved row exists and is not deleted. If the row is not found, it changes
    ''' nothing. Otherwise it clears IsDefault on every other row in ST_PriceList, with no company
    ''' or location filter, so only the saved list keeps the flag.
    ''' </summary>
    Private Sub ResetPriceListStatus()
        Dim strPriceListAutoID As String = Nothing
        Try
            Dim dtbResult As DataTable
            Dim strQuery As String

            strQuery = "SELECT PriceListAutoID,PriceListTitleID,PriceListTitle,ExpiryDate,IsSystemDefined " &
            "FROM ST_PriceList WHERE PriceListAutoID='varPriceListAutoID' AND IsDeleted=0 " &
            "ORDER BY PriceListTitle"


            strQuery = strQuery.Replace("varPriceListAutoID", objPriceList.PriceListAutoID)


            dtbResult = DB.LoadDataTable(strQuery)
            If dtbResult.Rows.Count = 0 Then
                Exit Sub
            Else
                ' The list that keeps IsDefault is the one just saved.
                strPriceListAutoID = dtbResult.Rows(0).Item("PriceListAutoID").ToString
            End If
            strQuery = "UPDATE ST_PriceList SET IsDefault=0 WHERE PriceListAutoID <>'varPriceListAutoID'"
            strQuery = strQuery.Replace("varPriceListAutoID", strPriceListAutoID)
            ' Failures are shown here and not rethrown, so UpdateData still reports success after
            ' this step.
            DB.Execute(strQuery, True)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Fires on every change of the box but acts only when it is ticked. The default list gets
    ''' every day, a 2000–2050 date range and a whole-day 00:00–23:59 window. Unticking leaves the
    ''' current values in place.
    ''' </summary>
    Private Sub MarkASDefault(sender As Object, e As EventArgs) Handles chkIsDefault.CheckedChanged
        Try
            If chkIsDefault.Checked Then
                chkSunday.Checked = True
                chkMonday.Checked = True
                chkTuesday.Checked = True
                chkWednesday.Checked = True
                chkThursday.Checked = True
                chkFriday.Checked = True
                chkSaturday.Checked = True
                ' These string literals are converted to Date values when assigned.
                dtpActivationDate.Value = "1 Jan 2000"
                dtpExpiryDate.Value = "31 Dec 2050"
                dtpStartTime.Value = "1 Jan 2000 00:00"
                dtpEndTime.Value = "1 Jan 2000 23:59"
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#End Region

#Region "Close Operation"
    ''' <summary>
    ''' Closes the form, the same as pressing Escape.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

#End Region

End Class
