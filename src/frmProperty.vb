' Edits the single property record held in objProperty through a skinned form. On load,
' SetDataToControls copies the record's fields into the text boxes. UpdateData copies them back,
' trimmed, and saves them once the user's access right and the title check pass. The note label
' and the Ctrl+T shortcut open a narration dialog only once tblProperty has at least one row.
' Keyboard shortcuts call the same handlers the labels use, passing Nothing for sender and event
' arguments.
Imports DravoNix.AppENUMS
Imports LiveLineD20
Public Class frmProperty

#Region " Constructor "
    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Skinning comes after InitializeComponent because it works on controls the designer
        ' creates.
        ApplySkin()
    End Sub
#End Region

#Region " Private Subs & Functions "
    Private Sub ApplySkin()
        'Using the Global Skin
        DLLObjects.Skin.SkinForm(Me)
        DLLObjects.Skin.SkinTitle(lblTitle)
        DLLObjects.Skin.SkinLogo(picLogo)
        DLLObjects.Skin.SkinPanel(pnlMain)
        ' Gives the panel a 25-pixel margin on each side, so a working area 1366 wide yields a
        ' panel 1316 wide starting at x=25.
        pnlMain.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
        pnlMain.Left = 25

    End Sub

#End Region

#Region " Event Functions "
    Private Sub PropertyLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The note label stays disabled until a property row exists, because the narration
            ' dialog is keyed on PropertyID.
            If DLLObjects.DB.GetRowCount("tblProperty") <> 0 Then
                lblNote.Enabled = True
            End If

            SetDataToControls()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            'if ctrl key is pressed then bool ctrl is true
            Dim ctrl As Boolean = e.Control
            'if shift key is pressed then bool shift is true
            Dim shift As Boolean = e.Shift
            'shift key is pressed then flag is made to be true.
            'helpful for checking ctrl-shft-something
            Dim flag As Boolean = False

            ' flag is only true when both Ctrl and Shift are held, and the F12 case below uses it
            ' to require Ctrl+Shift+F12.
            If ctrl And shift Then
                flag = True
            End If

            'escape close the form
            Select Case e.KeyCode
                'cls form - ctrl+Q
                Case (e.Modifiers = Keys.Control) And Keys.Q, Keys.Escape
                    CloseForm(Nothing, Nothing)

                    'show form access log
                Case Keys.F12 And flag
                    If objProperty.PropertyID Is Nothing Then Exit Sub
                    Dim objAccessLog As New AccessLog(objProperty.PropertyID, Text, objProperty.PropertyTitle)
                    objAccessLog.ShowDialog()

                    'save - ctrl + S
                Case (e.Modifiers = Keys.Control) And Keys.S
                    UpdateData(Nothing, Nothing)
                    'note open
                Case (e.Modifiers = Keys.Control) And Keys.T
                    ' Mirrors the enabled state of lblNote: Ctrl+T does nothing until a property
                    ' row exists.
                    If DLLObjects.DB.GetRowCount("tblProperty") = 0 Then Exit Sub
                    Narration(Nothing, Nothing)
                Case Keys.Enter
                    'enter tab navigation
                    If txtPropertyAddress.Focused Then
                        Exit Sub
                    Else
                        SendKeys.Send("{TAB}")
                    End If
                Case Keys.F2
                    txtPropertyTitle.Focus()

            End Select

        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    Private Sub UpdateData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            'initailizing
            lblStatus.Text = Nothing

            ' The check runs before validation, so a user without update rights gets no changes
            ' applied to objProperty.
            If ApplicationEssential.CheckAccessRight(AccessRights.PROPERTY_UPDATE, False) = False Then
                Exit Sub
            End If

            'if the property title is null then
            If LiveLine20Functions.ValidateTextInput(txtPropertyTitle, "Please Enter Property Title", lblStatus) = False Then Exit Sub

            'add necessary values 
            With objProperty
                .PropertyTitle = txtPropertyTitle.Text.Trim
                .PrintTitle = txtPrintTitle.Text.Trim
                ' Line breaks are stored as <br>, so "12 Main St" + CRLF + "Suite 4" is saved as
                ' "12 Main St<br>Suite 4"; SetDataToControls reverses this.
                .PropertyAddress = txtPropertyAddress.Text.Trim.Replace(vbCrLf, "<br>")
                .City = txtCity.Text.Trim
                .Zipcode = txtZipcode.Text.Trim
                .Telephones = txtTelephones.Text.Trim
                .MobileNumber = txtMobileNumber.Text.Trim
                .EMail = txtEmail.Text.Trim
                .WebsiteURL = txtWebsite.Text.Trim
                .ContactPerson = txtContactPerson.Text.Trim
                .ContactPersonDesignation = txtContactPersonDesignation.Text.Trim
                .ContactPersonPhone = txtContactPersonPhone.Text.Trim
                .ContactPersonEmail = txtContactPersonEmail.Text.Trim
                .VATNumber = txtVATNumber.Text.Trim
                .LTNumber = txtLTNumber.Text.Trim
                .SaleTaxNumber = txtSaleTaxNumber.Text.Trim
                .STNumber = txtSTNumber.Text.Trim
                .CentralSaleTaxNumber = txtCentralSaleTaxNumber.Text.Trim
                .LBTNumber = txtLBT.Text.Trim
                .PAN = txtPAN.Text.Trim

                ' The organization and authentication signature come from the logged-in user, and
                ' the location ID is passed to Update. The record is therefore saved under the
                ' current session's context.
                .CompanyAutoID = DLLObjects.CurrentUser.OrganizationID
                .AuthenticationSignature = DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature
                .Update(DLLObjects.CurrentUser.LocationID)
            End With

            'logging access
            LiveLine20Functions.UpdateAccessLog(objProperty.PropertyID, DLLObjects.CurrentUser.UserInfoAutoID, DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)

            Dim msgSave As MessageBox2 = New MessageBox2("Property Settings Updated Successfully.", "Updated Successfully", MessageBox2.MessageIcons.Information)
            msgSave.ShowDialog()

            ' A first save may have created the row, so the note label is re-enabled here without
            ' reloading the form.
            If DLLObjects.DB.GetRowCount("tblProperty") <> 0 Then
                lblNote.Enabled = True
            End If

            txtPropertyTitle.Focus()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    Private Sub SetDataToControls()
        Try
            'initailizing
            lblStatus.Text = Nothing

            'set values 
            txtPropertyTitle.Text = objProperty.PropertyTitle
            txtPrintTitle.Text = objProperty.PrintTitle
            ' Turns stored <br> markers back into line breaks for display in the address box.
            txtPropertyAddress.Text = objProperty.PropertyAddress.Replace("<br>", vbCrLf)
            txtCity.Text = objProperty.City
            txtZipcode.Text = objProperty.Zipcode
            txtTelephones.Text = objProperty.Telephones
            txtMobileNumber.Text = objProperty.MobileNumber
            txtEmail.Text = objProperty.EMail
            txtWebsite.Text = objProperty.WebsiteURL
            txtContactPerson.Text = objProperty.ContactPerson
            txtContactPersonDesignation.Text = objProperty.ContactPersonDesignation
            txtContactPersonPhone.Text = objProperty.ContactPersonPhone
            txtContactPersonEmail.Text = objProperty.ContactPersonEmail
            txtVATNumber.Text = objProperty.VATNumber
            txtLTNumber.Text = objProperty.LTNumber
            txtSaleTaxNumber.Text = objProperty.SaleTaxNumber
            txtSTNumber.Text = objProperty.STNumber
            txtCentralSaleTaxNumber.Text = objProperty.CentralSaleTaxNumber
            txtLBT.Text = objProperty.LBTNumber
            txtPAN.Text = objProperty.PAN

            txtPropertyTitle.Focus()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    Private Sub Narration(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNote.Click
        ' The note is tied to the current PropertyID and opened modally, so the form waits until
        ' it closes.
        Dim frmNote As NoteID = New NoteID(objProperty.PropertyID, "Narration")
        frmNote.ShowDialog()
    End Sub

    Private Sub LostFocusForTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPropertyTitle.LostFocus, txtMobileNumber.LostFocus, txtSTNumber.LostFocus, txtLTNumber.LostFocus, txtVATNumber.LostFocus, txtContactPersonEmail.LostFocus, txtContactPersonPhone.LostFocus, txtContactPersonDesignation.LostFocus, txtContactPerson.LostFocus, txtEmail.LostFocus, txtTelephones.LostFocus, txtWebsite.LostFocus, txtCentralSaleTaxNumber.LostFocus, txtSaleTaxNumber.LostFocus, txtZipcode.LostFocus, txtCity.LostFocus, txtPropertyAddress.LostFocus, txtPrintTitle.LostFocus, txtLBT.LostFocus, txtPAN.LostFocus

        DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.LOSTFOCUS)

        ' Leaving the title box always overwrites the print title with the title text, so a
        ' different print title must be typed after the title is final.
        If sender.Equals(txtPropertyTitle) Then
            txtPrintTitle.Text = txtPropertyTitle.Text
        End If
    End Sub

    Private Sub GotFocusForTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPropertyTitle.GotFocus, txtMobileNumber.GotFocus, txtSTNumber.GotFocus, txtLTNumber.GotFocus, txtVATNumber.GotFocus, txtContactPersonEmail.GotFocus, txtContactPersonPhone.GotFocus, txtContactPersonDesignation.GotFocus, txtContactPerson.GotFocus, txtEmail.GotFocus, txtTelephones.GotFocus, txtWebsite.GotFocus, txtCentralSaleTaxNumber.GotFocus, txtSaleTaxNumber.GotFocus, txtZipcode.GotFocus, txtCity.GotFocus, txtPropertyAddress.GotFocus, txtPrintTitle.GotFocus, txtLBT.GotFocus, txtPAN.GotFocus

        DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.GOTFOCUS)
    End Sub

    ''' <summary>
    ''' Also reached from the Escape and Ctrl+Q shortcuts with Nothing arguments, which this handler
    ''' does not use.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
#End Region

End Class
