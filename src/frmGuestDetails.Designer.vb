<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGuestDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGuestDetails))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.dgvGuestDetails = New System.Windows.Forms.DataGridView()
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGuestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocumentNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGuestDetailsAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCaptionRoomTitle = New System.Windows.Forms.Label()
        Me.cmbRoomTitle = New System.Windows.Forms.ComboBox()
        Me.lblCaptionGuestName = New System.Windows.Forms.Label()
        Me.txtGuestName = New System.Windows.Forms.TextBox()
        Me.lblCaptionGender = New System.Windows.Forms.Label()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.lblCaptionAgeType = New System.Windows.Forms.Label()
        Me.cmbAgeType = New System.Windows.Forms.ComboBox()
        Me.lblCaptionIDDocument = New System.Windows.Forms.Label()
        Me.cmbIDDocument = New System.Windows.Forms.ComboBox()
        Me.lblCaptionDocumentNumber = New System.Windows.Forms.Label()
        Me.txtDocumentNumber = New System.Windows.Forms.TextBox()
        Me.lblCaptionNationality = New System.Windows.Forms.Label()
        Me.txtNationality = New System.Windows.Forms.TextBox()
        Me.lblCaptionIssuedBy = New System.Windows.Forms.Label()
        Me.txtIssuedBy = New System.Windows.Forms.TextBox()
        Me.lblCaptionDateOfIssue = New System.Windows.Forms.Label()
        Me.dtpDateOfIssue = New System.Windows.Forms.DateTimePicker()
        Me.lblCaptionDateOfExpiry = New System.Windows.Forms.Label()
        Me.dtpDateOfExpiry = New System.Windows.Forms.DateTimePicker()
        Me.lblCaptionNarration = New System.Windows.Forms.Label()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblNew = New System.Windows.Forms.Label()
        Me.lblRemove = New System.Windows.Forms.Label()
        Me.ttGuestDetails = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGuestDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(900, 60)
        Me.pnlTop.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(800, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 60)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(12, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(500, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Guest Details"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.dgvGuestDetails)
        Me.pnlMain.Controls.Add(Me.lblCaptionRoomTitle)
        Me.pnlMain.Controls.Add(Me.cmbRoomTitle)
        Me.pnlMain.Controls.Add(Me.lblCaptionGuestName)
        Me.pnlMain.Controls.Add(Me.txtGuestName)
        Me.pnlMain.Controls.Add(Me.lblCaptionGender)
        Me.pnlMain.Controls.Add(Me.cmbGender)
        Me.pnlMain.Controls.Add(Me.lblCaptionAgeType)
        Me.pnlMain.Controls.Add(Me.cmbAgeType)
        Me.pnlMain.Controls.Add(Me.lblCaptionIDDocument)
        Me.pnlMain.Controls.Add(Me.cmbIDDocument)
        Me.pnlMain.Controls.Add(Me.lblCaptionDocumentNumber)
        Me.pnlMain.Controls.Add(Me.txtDocumentNumber)
        Me.pnlMain.Controls.Add(Me.lblCaptionNationality)
        Me.pnlMain.Controls.Add(Me.txtNationality)
        Me.pnlMain.Controls.Add(Me.lblCaptionIssuedBy)
        Me.pnlMain.Controls.Add(Me.txtIssuedBy)
        Me.pnlMain.Controls.Add(Me.lblCaptionDateOfIssue)
        Me.pnlMain.Controls.Add(Me.dtpDateOfIssue)
        Me.pnlMain.Controls.Add(Me.lblCaptionDateOfExpiry)
        Me.pnlMain.Controls.Add(Me.dtpDateOfExpiry)
        Me.pnlMain.Controls.Add(Me.lblCaptionNarration)
        Me.pnlMain.Controls.Add(Me.txtNarration)
        Me.pnlMain.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(10, 66)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(880, 418)
        Me.pnlMain.TabIndex = 1
        '
        'dgvGuestDetails
        '
        Me.dgvGuestDetails.AllowUserToAddRows = False
        Me.dgvGuestDetails.AllowUserToDeleteRows = False
        Me.dgvGuestDetails.AllowUserToResizeRows = False
        Me.dgvGuestDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGuestDetails.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRoomTitle, Me.colGuestName, Me.colDocumentNumber, Me.colGuestDetailsAutoID})
        Me.dgvGuestDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvGuestDetails.Location = New System.Drawing.Point(10, 10)
        Me.dgvGuestDetails.MultiSelect = False
        Me.dgvGuestDetails.ReadOnly = True
        Me.dgvGuestDetails.RowHeadersVisible = False
        Me.dgvGuestDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGuestDetails.Size = New System.Drawing.Size(400, 398)
        Me.dgvGuestDetails.TabIndex = 0
        Me.dgvGuestDetails.TabStop = False
        Me.dgvGuestDetails.Name = "dgvGuestDetails"
        '
        'colRoomTitle
        '
        Me.colRoomTitle.DataPropertyName = "RoomTitle"
        Me.colRoomTitle.FillWeight = 30.0!
        Me.colRoomTitle.HeaderText = "Room"
        Me.colRoomTitle.ReadOnly = True
        Me.colRoomTitle.Name = "colRoomTitle"
        '
        'colGuestName
        '
        Me.colGuestName.DataPropertyName = "GuestName"
        Me.colGuestName.FillWeight = 45.0!
        Me.colGuestName.HeaderText = "Guest Name"
        Me.colGuestName.ReadOnly = True
        Me.colGuestName.Name = "colGuestName"
        '
        'colDocumentNumber
        '
        Me.colDocumentNumber.DataPropertyName = "DocumentNumber"
        Me.colDocumentNumber.FillWeight = 35.0!
        Me.colDocumentNumber.HeaderText = "Document Number"
        Me.colDocumentNumber.ReadOnly = True
        Me.colDocumentNumber.Name = "colDocumentNumber"
        '
        'colGuestDetailsAutoID
        '
        Me.colGuestDetailsAutoID.DataPropertyName = "GuestDetailsAutoID"
        Me.colGuestDetailsAutoID.FillWeight = 10.0!
        Me.colGuestDetailsAutoID.HeaderText = "GuestDetailsAutoID"
        Me.colGuestDetailsAutoID.ReadOnly = True
        Me.colGuestDetailsAutoID.Visible = False
        Me.colGuestDetailsAutoID.Name = "colGuestDetailsAutoID"
        '
        'lblCaptionRoomTitle
        '
        Me.lblCaptionRoomTitle.AutoSize = True
        Me.lblCaptionRoomTitle.Location = New System.Drawing.Point(425, 13)
        Me.lblCaptionRoomTitle.TabIndex = 1
        Me.lblCaptionRoomTitle.Text = "Room"
        Me.lblCaptionRoomTitle.Name = "lblCaptionRoomTitle"
        '
        'cmbRoomTitle
        '
        Me.cmbRoomTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRoomTitle.FormattingEnabled = True
        Me.cmbRoomTitle.Location = New System.Drawing.Point(560, 10)
        Me.cmbRoomTitle.Size = New System.Drawing.Size(305, 27)
        Me.cmbRoomTitle.TabIndex = 2
        Me.cmbRoomTitle.Name = "cmbRoomTitle"
        '
        'lblCaptionGuestName
        '
        Me.lblCaptionGuestName.AutoSize = True
        Me.lblCaptionGuestName.Location = New System.Drawing.Point(425, 47)
        Me.lblCaptionGuestName.TabIndex = 3
        Me.lblCaptionGuestName.Text = "Guest Name"
        Me.lblCaptionGuestName.Name = "lblCaptionGuestName"
        '
        'txtGuestName
        '
        Me.txtGuestName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGuestName.Location = New System.Drawing.Point(560, 44)
        Me.txtGuestName.MaxLength = 100
        Me.txtGuestName.Size = New System.Drawing.Size(305, 25)
        Me.txtGuestName.TabIndex = 4
        Me.txtGuestName.Name = "txtGuestName"
        '
        'lblCaptionGender
        '
        Me.lblCaptionGender.AutoSize = True
        Me.lblCaptionGender.Location = New System.Drawing.Point(425, 81)
        Me.lblCaptionGender.TabIndex = 5
        Me.lblCaptionGender.Text = "Gender"
        Me.lblCaptionGender.Name = "lblCaptionGender"
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cmbGender.Location = New System.Drawing.Point(560, 78)
        Me.cmbGender.Size = New System.Drawing.Size(305, 27)
        Me.cmbGender.TabIndex = 6
        Me.cmbGender.Name = "cmbGender"
        '
        'lblCaptionAgeType
        '
        Me.lblCaptionAgeType.AutoSize = True
        Me.lblCaptionAgeType.Location = New System.Drawing.Point(425, 115)
        Me.lblCaptionAgeType.TabIndex = 7
        Me.lblCaptionAgeType.Text = "Age Type"
        Me.lblCaptionAgeType.Name = "lblCaptionAgeType"
        '
        'cmbAgeType
        '
        Me.cmbAgeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAgeType.FormattingEnabled = True
        Me.cmbAgeType.Items.AddRange(New Object() {"Adult", "Child"})
        Me.cmbAgeType.Location = New System.Drawing.Point(560, 112)
        Me.cmbAgeType.Size = New System.Drawing.Size(305, 27)
        Me.cmbAgeType.TabIndex = 8
        Me.cmbAgeType.Name = "cmbAgeType"
        '
        'lblCaptionIDDocument
        '
        Me.lblCaptionIDDocument.AutoSize = True
        Me.lblCaptionIDDocument.Location = New System.Drawing.Point(425, 149)
        Me.lblCaptionIDDocument.TabIndex = 9
        Me.lblCaptionIDDocument.Text = "ID Document"
        Me.lblCaptionIDDocument.Name = "lblCaptionIDDocument"
        '
        'cmbIDDocument
        '
        Me.cmbIDDocument.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIDDocument.FormattingEnabled = True
        Me.cmbIDDocument.Items.AddRange(New Object() {"PAN", "Passport"})
        Me.cmbIDDocument.Location = New System.Drawing.Point(560, 146)
        Me.cmbIDDocument.Size = New System.Drawing.Size(305, 27)
        Me.cmbIDDocument.TabIndex = 10
        Me.cmbIDDocument.Name = "cmbIDDocument"
        '
        'lblCaptionDocumentNumber
        '
        Me.lblCaptionDocumentNumber.AutoSize = True
        Me.lblCaptionDocumentNumber.Location = New System.Drawing.Point(425, 183)
        Me.lblCaptionDocumentNumber.TabIndex = 11
        Me.lblCaptionDocumentNumber.Text = "Document Number"
        Me.lblCaptionDocumentNumber.Name = "lblCaptionDocumentNumber"
        '
        'txtDocumentNumber
        '
        Me.txtDocumentNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDocumentNumber.Location = New System.Drawing.Point(560, 180)
        Me.txtDocumentNumber.MaxLength = 50
        Me.txtDocumentNumber.Size = New System.Drawing.Size(305, 25)
        Me.txtDocumentNumber.TabIndex = 12
        Me.txtDocumentNumber.Name = "txtDocumentNumber"
        '
        'lblCaptionNationality
        '
        Me.lblCaptionNationality.AutoSize = True
        Me.lblCaptionNationality.Location = New System.Drawing.Point(425, 217)
        Me.lblCaptionNationality.TabIndex = 13
        Me.lblCaptionNationality.Text = "Nationality"
        Me.lblCaptionNationality.Name = "lblCaptionNationality"
        '
        'txtNationality
        '
        Me.txtNationality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNationality.Location = New System.Drawing.Point(560, 214)
        Me.txtNationality.MaxLength = 50
        Me.txtNationality.Size = New System.Drawing.Size(305, 25)
        Me.txtNationality.TabIndex = 14
        Me.txtNationality.Name = "txtNationality"
        '
        'lblCaptionIssuedBy
        '
        Me.lblCaptionIssuedBy.AutoSize = True
        Me.lblCaptionIssuedBy.Location = New System.Drawing.Point(425, 251)
        Me.lblCaptionIssuedBy.TabIndex = 15
        Me.lblCaptionIssuedBy.Text = "Issued By"
        Me.lblCaptionIssuedBy.Name = "lblCaptionIssuedBy"
        '
        'txtIssuedBy
        '
        Me.txtIssuedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIssuedBy.Location = New System.Drawing.Point(560, 248)
        Me.txtIssuedBy.MaxLength = 100
        Me.txtIssuedBy.Size = New System.Drawing.Size(305, 25)
        Me.txtIssuedBy.TabIndex = 16
        Me.txtIssuedBy.Name = "txtIssuedBy"
        '
        'lblCaptionDateOfIssue
        '
        Me.lblCaptionDateOfIssue.AutoSize = True
        Me.lblCaptionDateOfIssue.Location = New System.Drawing.Point(425, 285)
        Me.lblCaptionDateOfIssue.TabIndex = 17
        Me.lblCaptionDateOfIssue.Text = "Date Of Issue"
        Me.lblCaptionDateOfIssue.Name = "lblCaptionDateOfIssue"
        '
        'dtpDateOfIssue
        '
        Me.dtpDateOfIssue.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateOfIssue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateOfIssue.Location = New System.Drawing.Point(560, 282)
        Me.dtpDateOfIssue.Size = New System.Drawing.Size(305, 25)
        Me.dtpDateOfIssue.TabIndex = 18
        Me.dtpDateOfIssue.Name = "dtpDateOfIssue"
        '
        'lblCaptionDateOfExpiry
        '
        Me.lblCaptionDateOfExpiry.AutoSize = True
        Me.lblCaptionDateOfExpiry.Location = New System.Drawing.Point(425, 319)
        Me.lblCaptionDateOfExpiry.TabIndex = 19
        Me.lblCaptionDateOfExpiry.Text = "Date Of Expiry"
        Me.lblCaptionDateOfExpiry.Name = "lblCaptionDateOfExpiry"
        '
        'dtpDateOfExpiry
        '
        Me.dtpDateOfExpiry.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateOfExpiry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateOfExpiry.Location = New System.Drawing.Point(560, 316)
        Me.dtpDateOfExpiry.Size = New System.Drawing.Size(305, 25)
        Me.dtpDateOfExpiry.TabIndex = 20
        Me.dtpDateOfExpiry.Name = "dtpDateOfExpiry"
        '
        'lblCaptionNarration
        '
        Me.lblCaptionNarration.AutoSize = True
        Me.lblCaptionNarration.Location = New System.Drawing.Point(425, 353)
        Me.lblCaptionNarration.TabIndex = 21
        Me.lblCaptionNarration.Text = "Narration"
        Me.lblCaptionNarration.Name = "lblCaptionNarration"
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Location = New System.Drawing.Point(560, 350)
        Me.txtNarration.Multiline = True
        Me.txtNarration.Size = New System.Drawing.Size(305, 56)
        Me.txtNarration.TabIndex = 22
        Me.txtNarration.Name = "txtNarration"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblRemove)
        Me.pnlFooter.Controls.Add(Me.lblNew)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 490)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(900, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(280, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(620, 70)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Image = Global.DravoNix.My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttGuestDetails.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'lblUpdate
        '
        Me.lblUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUpdate.Image = Global.DravoNix.My.Resources.Resources.Update
        Me.lblUpdate.Location = New System.Drawing.Point(70, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(70, 70)
        Me.lblUpdate.TabIndex = 1
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttGuestDetails.SetToolTip(Me.lblUpdate, "Update Data  [Ctrl + S]")
        '
        'lblNew
        '
        Me.lblNew.BackColor = System.Drawing.Color.Transparent
        Me.lblNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNew.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNew.Image = Global.DravoNix.My.Resources.Resources.New1
        Me.lblNew.Location = New System.Drawing.Point(140, 0)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(70, 70)
        Me.lblNew.TabIndex = 2
        Me.lblNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttGuestDetails.SetToolTip(Me.lblNew, "Add New [Ctrl + N]")
        '
        'lblRemove
        '
        Me.lblRemove.BackColor = System.Drawing.Color.Transparent
        Me.lblRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRemove.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRemove.Image = Global.DravoNix.My.Resources.Resources.Delete
        Me.lblRemove.Location = New System.Drawing.Point(210, 0)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(70, 70)
        Me.lblRemove.TabIndex = 3
        Me.lblRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttGuestDetails.SetToolTip(Me.lblRemove, "Remove [Ctrl + Delete]")
        '
        'frmGuestDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmGuestDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Guest Details"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGuestDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents dgvGuestDetails As System.Windows.Forms.DataGridView
    Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGuestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDocumentNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGuestDetailsAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCaptionRoomTitle As System.Windows.Forms.Label
    Friend WithEvents cmbRoomTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaptionGuestName As System.Windows.Forms.Label
    Friend WithEvents txtGuestName As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptionGender As System.Windows.Forms.Label
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaptionAgeType As System.Windows.Forms.Label
    Friend WithEvents cmbAgeType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaptionIDDocument As System.Windows.Forms.Label
    Friend WithEvents cmbIDDocument As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaptionDocumentNumber As System.Windows.Forms.Label
    Friend WithEvents txtDocumentNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptionNationality As System.Windows.Forms.Label
    Friend WithEvents txtNationality As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptionIssuedBy As System.Windows.Forms.Label
    Friend WithEvents txtIssuedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptionDateOfIssue As System.Windows.Forms.Label
    Friend WithEvents dtpDateOfIssue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCaptionDateOfExpiry As System.Windows.Forms.Label
    Friend WithEvents dtpDateOfExpiry As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCaptionNarration As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents lblRemove As System.Windows.Forms.Label
    Friend WithEvents ttGuestDetails As System.Windows.Forms.ToolTip
End Class
