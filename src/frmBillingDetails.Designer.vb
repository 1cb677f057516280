<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillingDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBillingDetails))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblExcelReport = New System.Windows.Forms.Label
        Me.lblRemove = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblLuxaryTaxCaption = New System.Windows.Forms.Label
        Me.pnlInput = New System.Windows.Forms.Panel
        Me.cmbDates = New System.Windows.Forms.ComboBox
        Me.txtLuxaryTax = New System.Windows.Forms.TextBox
        Me.txtDiscountAmount = New System.Windows.Forms.TextBox
        Me.lblServiceTitle = New System.Windows.Forms.Label
        Me.txtServiceCharge = New System.Windows.Forms.TextBox
        Me.lblSave = New System.Windows.Forms.Label
        Me.txtServiceTax = New System.Windows.Forms.TextBox
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.txtNarration = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.cmbRoom = New System.Windows.Forms.ComboBox
        Me.lblTrancationAmount = New System.Windows.Forms.Label
        Me.lblNarrationCaption = New System.Windows.Forms.Label
        Me.lblcolVAT = New System.Windows.Forms.Label
        Me.lblcolNetAmount = New System.Windows.Forms.Label
        Me.lblcolServiceTax = New System.Windows.Forms.Label
        Me.lblcolAmount = New System.Windows.Forms.Label
        Me.lblDiscountCaption = New System.Windows.Forms.Label
        Me.lblcolServiceCharges = New System.Windows.Forms.Label
        Me.lblcolDate = New System.Windows.Forms.Label
        Me.lblcolServiceTitle = New System.Windows.Forms.Label
        Me.dgvBillingDetails = New System.Windows.Forms.DataGridView
        Me.cmsBillingDetails = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ttBillingDetails = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblGuestName = New System.Windows.Forms.Label
        Me.lblBillingAmount = New System.Windows.Forms.Label
        Me.colParticular = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTransactionDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceApplicableCharges = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVAT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceCharge = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLuxaryTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDiscountAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTransactionAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNarration = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReferenceDAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBillingDetailsAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColUpdateDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTranscationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTransactionReferenceAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        CType(Me.dgvBillingDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsBillingDetails.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(1018, 80)
        Me.pnlTop.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(918, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 103
        Me.picLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(12, 27)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(528, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Billing Details"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblExcelReport)
        Me.pnlFooter.Controls.Add(Me.lblRemove)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 15
        '
        'lblStatus
        '
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(140, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(808, 70)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExcelReport
        '
        Me.lblExcelReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelReport.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblExcelReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelReport.Image = My.Resources.Resources.Excel
        Me.lblExcelReport.Location = New System.Drawing.Point(948, 0)
        Me.lblExcelReport.Name = "lblExcelReport"
        Me.lblExcelReport.Size = New System.Drawing.Size(70, 70)
        Me.lblExcelReport.TabIndex = 3
        Me.ttBillingDetails.SetToolTip(Me.lblExcelReport, "Export To Excel [Ctrl + E]")
        '
        'lblRemove
        '
        Me.lblRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRemove.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemove.Image = My.Resources.Resources.Delete
        Me.lblRemove.Location = New System.Drawing.Point(70, 0)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(70, 70)
        Me.lblRemove.TabIndex = 1
        Me.ttBillingDetails.SetToolTip(Me.lblRemove, "Remove [Ctrl + Delete]")
        '
        'lblExit
        '
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.ttBillingDetails.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lblLuxaryTaxCaption)
        Me.pnlMain.Controls.Add(Me.pnlInput)
        Me.pnlMain.Controls.Add(Me.lblNarrationCaption)
        Me.pnlMain.Controls.Add(Me.lblcolVAT)
        Me.pnlMain.Controls.Add(Me.lblcolNetAmount)
        Me.pnlMain.Controls.Add(Me.lblcolServiceTax)
        Me.pnlMain.Controls.Add(Me.lblcolAmount)
        Me.pnlMain.Controls.Add(Me.lblDiscountCaption)
        Me.pnlMain.Controls.Add(Me.lblcolServiceCharges)
        Me.pnlMain.Controls.Add(Me.lblcolDate)
        Me.pnlMain.Controls.Add(Me.lblcolServiceTitle)
        Me.pnlMain.Controls.Add(Me.dgvBillingDetails)
        Me.pnlMain.Location = New System.Drawing.Point(16, 160)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 475)
        Me.pnlMain.TabIndex = 2
        '
        'lblLuxaryTaxCaption
        '
        Me.lblLuxaryTaxCaption.BackColor = System.Drawing.Color.Maroon
        Me.lblLuxaryTaxCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLuxaryTaxCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLuxaryTaxCaption.ForeColor = System.Drawing.Color.White
        Me.lblLuxaryTaxCaption.Location = New System.Drawing.Point(606, 7)
        Me.lblLuxaryTaxCaption.Name = "lblLuxaryTaxCaption"
        Me.lblLuxaryTaxCaption.Size = New System.Drawing.Size(51, 25)
        Me.lblLuxaryTaxCaption.TabIndex = 6
        Me.lblLuxaryTaxCaption.Tag = ""
        Me.lblLuxaryTaxCaption.Text = "L.&T."
        Me.lblLuxaryTaxCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlInput
        '
        Me.pnlInput.BackColor = System.Drawing.Color.Transparent
        Me.pnlInput.Controls.Add(Me.cmbDates)
        Me.pnlInput.Controls.Add(Me.txtLuxaryTax)
        Me.pnlInput.Controls.Add(Me.txtDiscountAmount)
        Me.pnlInput.Controls.Add(Me.lblServiceTitle)
        Me.pnlInput.Controls.Add(Me.txtServiceCharge)
        Me.pnlInput.Controls.Add(Me.lblSave)
        Me.pnlInput.Controls.Add(Me.txtServiceTax)
        Me.pnlInput.Controls.Add(Me.txtVAT)
        Me.pnlInput.Controls.Add(Me.txtNarration)
        Me.pnlInput.Controls.Add(Me.txtAmount)
        Me.pnlInput.Controls.Add(Me.cmbRoom)
        Me.pnlInput.Controls.Add(Me.lblTrancationAmount)
        Me.pnlInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlInput.Location = New System.Drawing.Point(0, 440)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(986, 35)
        Me.pnlInput.TabIndex = 0
        '
        'cmbDates
        '
        Me.cmbDates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDates.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbDates.FormattingEnabled = True
        Me.cmbDates.Location = New System.Drawing.Point(239, 3)
        Me.cmbDates.Name = "cmbDates"
        Me.cmbDates.Size = New System.Drawing.Size(58, 28)
        Me.cmbDates.TabIndex = 2
        Me.cmbDates.Tag = ""
        '
        'txtLuxaryTax
        '
        Me.txtLuxaryTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLuxaryTax.Location = New System.Drawing.Point(604, 5)
        Me.txtLuxaryTax.MaxLength = 10
        Me.txtLuxaryTax.Name = "txtLuxaryTax"
        Me.txtLuxaryTax.Size = New System.Drawing.Size(53, 25)
        Me.txtLuxaryTax.TabIndex = 7
        Me.txtLuxaryTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiscountAmount
        '
        Me.txtDiscountAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscountAmount.Location = New System.Drawing.Point(661, 5)
        Me.txtDiscountAmount.MaxLength = 10
        Me.txtDiscountAmount.Name = "txtDiscountAmount"
        Me.txtDiscountAmount.Size = New System.Drawing.Size(75, 25)
        Me.txtDiscountAmount.TabIndex = 8
        Me.txtDiscountAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblServiceTitle
        '
        Me.lblServiceTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblServiceTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblServiceTitle.Location = New System.Drawing.Point(3, 5)
        Me.lblServiceTitle.Name = "lblServiceTitle"
        Me.lblServiceTitle.Size = New System.Drawing.Size(148, 25)
        Me.lblServiceTitle.TabIndex = 0
        Me.lblServiceTitle.Text = "Driver Accommodation"
        Me.lblServiceTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ttBillingDetails.SetToolTip(Me.lblServiceTitle, "Select Service [F7]")
        '
        'txtServiceCharge
        '
        Me.txtServiceCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceCharge.Location = New System.Drawing.Point(526, 5)
        Me.txtServiceCharge.MaxLength = 10
        Me.txtServiceCharge.Name = "txtServiceCharge"
        Me.txtServiceCharge.Size = New System.Drawing.Size(75, 25)
        Me.txtServiceCharge.TabIndex = 6
        Me.txtServiceCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSave
        '
        Me.lblSave.BackColor = System.Drawing.Color.White
        Me.lblSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSave.Image = My.Resources.Resources.WZSAVE11
        Me.lblSave.Location = New System.Drawing.Point(956, 5)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(25, 25)
        Me.lblSave.TabIndex = 11
        Me.ttBillingDetails.SetToolTip(Me.lblSave, "Update  [Ctrl + S]")
        '
        'txtServiceTax
        '
        Me.txtServiceTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceTax.Location = New System.Drawing.Point(450, 5)
        Me.txtServiceTax.MaxLength = 10
        Me.txtServiceTax.Name = "txtServiceTax"
        Me.txtServiceTax.Size = New System.Drawing.Size(75, 25)
        Me.txtServiceTax.TabIndex = 5
        Me.txtServiceTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVAT
        '
        Me.txtVAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVAT.Location = New System.Drawing.Point(375, 5)
        Me.txtVAT.MaxLength = 10
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(74, 25)
        Me.txtVAT.TabIndex = 4
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Location = New System.Drawing.Point(816, 5)
        Me.txtNarration.MaxLength = 100
        Me.txtNarration.Multiline = True
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(139, 25)
        Me.txtNarration.TabIndex = 10
        '
        'txtAmount
        '
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount.Location = New System.Drawing.Point(299, 5)
        Me.txtAmount.MaxLength = 10
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(75, 25)
        Me.txtAmount.TabIndex = 3
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbRoom
        '
        Me.cmbRoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRoom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRoom.FormattingEnabled = True
        Me.cmbRoom.Location = New System.Drawing.Point(152, 3)
        Me.cmbRoom.Name = "cmbRoom"
        Me.cmbRoom.Size = New System.Drawing.Size(85, 28)
        Me.cmbRoom.TabIndex = 1
        Me.cmbRoom.Tag = ""
        '
        'lblTrancationAmount
        '
        Me.lblTrancationAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblTrancationAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrancationAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrancationAmount.Location = New System.Drawing.Point(739, 5)
        Me.lblTrancationAmount.Name = "lblTrancationAmount"
        Me.lblTrancationAmount.Size = New System.Drawing.Size(75, 25)
        Me.lblTrancationAmount.TabIndex = 9
        Me.lblTrancationAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNarrationCaption
        '
        Me.lblNarrationCaption.BackColor = System.Drawing.Color.Maroon
        Me.lblNarrationCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNarrationCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNarrationCaption.ForeColor = System.Drawing.Color.White
        Me.lblNarrationCaption.Location = New System.Drawing.Point(813, 7)
        Me.lblNarrationCaption.Name = "lblNarrationCaption"
        Me.lblNarrationCaption.Size = New System.Drawing.Size(170, 25)
        Me.lblNarrationCaption.TabIndex = 9
        Me.lblNarrationCaption.Tag = ""
        Me.lblNarrationCaption.Text = "Na&rration"
        Me.lblNarrationCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolVAT
        '
        Me.lblcolVAT.BackColor = System.Drawing.Color.Maroon
        Me.lblcolVAT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolVAT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolVAT.ForeColor = System.Drawing.Color.White
        Me.lblcolVAT.Location = New System.Drawing.Point(375, 7)
        Me.lblcolVAT.Name = "lblcolVAT"
        Me.lblcolVAT.Size = New System.Drawing.Size(71, 25)
        Me.lblcolVAT.TabIndex = 3
        Me.lblcolVAT.Tag = ""
        Me.lblcolVAT.Text = "&VAT"
        Me.lblcolVAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolNetAmount
        '
        Me.lblcolNetAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblcolNetAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolNetAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolNetAmount.ForeColor = System.Drawing.Color.White
        Me.lblcolNetAmount.Location = New System.Drawing.Point(736, 7)
        Me.lblcolNetAmount.Name = "lblcolNetAmount"
        Me.lblcolNetAmount.Size = New System.Drawing.Size(76, 25)
        Me.lblcolNetAmount.TabIndex = 8
        Me.lblcolNetAmount.Tag = ""
        Me.lblcolNetAmount.Text = "&Net Amount"
        Me.lblcolNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolServiceTax
        '
        Me.lblcolServiceTax.BackColor = System.Drawing.Color.Maroon
        Me.lblcolServiceTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolServiceTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolServiceTax.ForeColor = System.Drawing.Color.White
        Me.lblcolServiceTax.Location = New System.Drawing.Point(450, 7)
        Me.lblcolServiceTax.Name = "lblcolServiceTax"
        Me.lblcolServiceTax.Size = New System.Drawing.Size(72, 25)
        Me.lblcolServiceTax.TabIndex = 4
        Me.lblcolServiceTax.Tag = ""
        Me.lblcolServiceTax.Text = "&S.T."
        Me.lblcolServiceTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttBillingDetails.SetToolTip(Me.lblcolServiceTax, "Service Tax")
        '
        'lblcolAmount
        '
        Me.lblcolAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblcolAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolAmount.ForeColor = System.Drawing.Color.White
        Me.lblcolAmount.Location = New System.Drawing.Point(299, 7)
        Me.lblcolAmount.Name = "lblcolAmount"
        Me.lblcolAmount.Size = New System.Drawing.Size(75, 25)
        Me.lblcolAmount.TabIndex = 2
        Me.lblcolAmount.Tag = "0"
        Me.lblcolAmount.Text = "&Amount"
        Me.lblcolAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDiscountCaption
        '
        Me.lblDiscountCaption.BackColor = System.Drawing.Color.Maroon
        Me.lblDiscountCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDiscountCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscountCaption.ForeColor = System.Drawing.Color.White
        Me.lblDiscountCaption.Location = New System.Drawing.Point(658, 7)
        Me.lblDiscountCaption.Name = "lblDiscountCaption"
        Me.lblDiscountCaption.Size = New System.Drawing.Size(72, 25)
        Me.lblDiscountCaption.TabIndex = 7
        Me.lblDiscountCaption.Tag = ""
        Me.lblDiscountCaption.Text = "D&iscount"
        Me.lblDiscountCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolServiceCharges
        '
        Me.lblcolServiceCharges.BackColor = System.Drawing.Color.Maroon
        Me.lblcolServiceCharges.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolServiceCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolServiceCharges.ForeColor = System.Drawing.Color.White
        Me.lblcolServiceCharges.Location = New System.Drawing.Point(526, 7)
        Me.lblcolServiceCharges.Name = "lblcolServiceCharges"
        Me.lblcolServiceCharges.Size = New System.Drawing.Size(72, 25)
        Me.lblcolServiceCharges.TabIndex = 5
        Me.lblcolServiceCharges.Tag = ""
        Me.lblcolServiceCharges.Text = "S.&C."
        Me.lblcolServiceCharges.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttBillingDetails.SetToolTip(Me.lblcolServiceCharges, "Service Charge")
        '
        'lblcolDate
        '
        Me.lblcolDate.BackColor = System.Drawing.Color.Maroon
        Me.lblcolDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolDate.ForeColor = System.Drawing.Color.White
        Me.lblcolDate.Location = New System.Drawing.Point(239, 7)
        Me.lblcolDate.Name = "lblcolDate"
        Me.lblcolDate.Size = New System.Drawing.Size(58, 25)
        Me.lblcolDate.TabIndex = 1
        Me.lblcolDate.Tag = "0"
        Me.lblcolDate.Text = "&Date"
        Me.lblcolDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolServiceTitle
        '
        Me.lblcolServiceTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblcolServiceTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolServiceTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolServiceTitle.ForeColor = System.Drawing.Color.White
        Me.lblcolServiceTitle.Location = New System.Drawing.Point(5, 7)
        Me.lblcolServiceTitle.Name = "lblcolServiceTitle"
        Me.lblcolServiceTitle.Size = New System.Drawing.Size(232, 25)
        Me.lblcolServiceTitle.TabIndex = 0
        Me.lblcolServiceTitle.Tag = "0"
        Me.lblcolServiceTitle.Text = "&Particulars"
        Me.lblcolServiceTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvBillingDetails
        '
        Me.dgvBillingDetails.AllowUserToAddRows = False
        Me.dgvBillingDetails.AllowUserToDeleteRows = False
        Me.dgvBillingDetails.AllowUserToResizeColumns = False
        Me.dgvBillingDetails.AllowUserToResizeRows = False
        Me.dgvBillingDetails.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvBillingDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBillingDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvBillingDetails.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvBillingDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBillingDetails.ColumnHeadersVisible = False
        Me.dgvBillingDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParticular, Me.colTransactionDateTime, Me.colServiceApplicableCharges, Me.colVAT, Me.colServiceTax, Me.colServiceCharge, Me.colLuxaryTax, Me.colDiscountAmount, Me.colTransactionAmount, Me.colNarration, Me.colReferenceDAutoID, Me.colBillingDetailsAutoID, Me.ColUpdateDateTime, Me.colReservationMAutoID, Me.colTranscationNumber, Me.colTransactionReferenceAutoID})
        Me.dgvBillingDetails.ContextMenuStrip = Me.cmsBillingDetails
        Me.dgvBillingDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvBillingDetails.EnableHeadersVisualStyles = False
        Me.dgvBillingDetails.Location = New System.Drawing.Point(5, 33)
        Me.dgvBillingDetails.MultiSelect = False
        Me.dgvBillingDetails.Name = "dgvBillingDetails"
        Me.dgvBillingDetails.ReadOnly = True
        Me.dgvBillingDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvBillingDetails.RowHeadersVisible = False
        Me.dgvBillingDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBillingDetails.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvBillingDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBillingDetails.Size = New System.Drawing.Size(978, 411)
        Me.dgvBillingDetails.TabIndex = 0
        '
        'cmsBillingDetails
        '
        Me.cmsBillingDetails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveToolStripMenuItem})
        Me.cmsBillingDetails.Name = "cmsBillingDetails"
        Me.cmsBillingDetails.Size = New System.Drawing.Size(118, 26)
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'ttBillingDetails
        '
        Me.ttBillingDetails.IsBalloon = True
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblGuestName)
        Me.pnlHeader.Controls.Add(Me.lblBillingAmount)
        Me.pnlHeader.Location = New System.Drawing.Point(16, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 75)
        Me.pnlHeader.TabIndex = 1
        '
        'lblGuestName
        '
        Me.lblGuestName.BackColor = System.Drawing.Color.Transparent
        Me.lblGuestName.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestName.ForeColor = System.Drawing.Color.Black
        Me.lblGuestName.Location = New System.Drawing.Point(5, 27)
        Me.lblGuestName.Name = "lblGuestName"
        Me.lblGuestName.Size = New System.Drawing.Size(524, 23)
        Me.lblGuestName.TabIndex = 0
        Me.lblGuestName.Text = "Billing Details"
        Me.lblGuestName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBillingAmount
        '
        Me.lblBillingAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblBillingAmount.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingAmount.ForeColor = System.Drawing.Color.Black
        Me.lblBillingAmount.Location = New System.Drawing.Point(559, 0)
        Me.lblBillingAmount.Name = "lblBillingAmount"
        Me.lblBillingAmount.Size = New System.Drawing.Size(407, 75)
        Me.lblBillingAmount.TabIndex = 1
        Me.lblBillingAmount.Text = "0.00"
        Me.lblBillingAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colParticular
        '
        Me.colParticular.DataPropertyName = "Particular"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colParticular.DefaultCellStyle = DataGridViewCellStyle1
        Me.colParticular.Frozen = True
        Me.colParticular.HeaderText = "Particular"
        Me.colParticular.Name = "colParticular"
        Me.colParticular.ReadOnly = True
        Me.colParticular.Width = 255
        '
        'colTransactionDateTime
        '
        Me.colTransactionDateTime.DataPropertyName = "TransactionDateTime"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.Format = "dd MMM"
        DataGridViewCellStyle13.NullValue = "0"
        Me.colTransactionDateTime.DefaultCellStyle = DataGridViewCellStyle13
        Me.colTransactionDateTime.Frozen = True
        Me.colTransactionDateTime.HeaderText = "TransactionDateTime"
        Me.colTransactionDateTime.Name = "colTransactionDateTime"
        Me.colTransactionDateTime.ReadOnly = True
        Me.colTransactionDateTime.Width = 59
        '
        'colServiceApplicableCharges
        '
        Me.colServiceApplicableCharges.DataPropertyName = "ServiceApplicableCharges"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colServiceApplicableCharges.DefaultCellStyle = DataGridViewCellStyle2
        Me.colServiceApplicableCharges.Frozen = True
        Me.colServiceApplicableCharges.HeaderText = "ServiceApplicableCharges"
        Me.colServiceApplicableCharges.Name = "colServiceApplicableCharges"
        Me.colServiceApplicableCharges.ReadOnly = True
        Me.colServiceApplicableCharges.Width = 70
        '
        'colVAT
        '
        Me.colVAT.DataPropertyName = "VAT"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colVAT.DefaultCellStyle = DataGridViewCellStyle3
        Me.colVAT.Frozen = True
        Me.colVAT.HeaderText = "VAT"
        Me.colVAT.Name = "colVAT"
        Me.colVAT.ReadOnly = True
        Me.colVAT.Width = 70
        '
        'colServiceTax
        '
        Me.colServiceTax.DataPropertyName = "ServiceTax"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colServiceTax.DefaultCellStyle = DataGridViewCellStyle4
        Me.colServiceTax.Frozen = True
        Me.colServiceTax.HeaderText = "ServiceTax"
        Me.colServiceTax.Name = "colServiceTax"
        Me.colServiceTax.ReadOnly = True
        Me.colServiceTax.Width = 71
        '
        'colServiceCharge
        '
        Me.colServiceCharge.DataPropertyName = "ServiceCharge"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colServiceCharge.DefaultCellStyle = DataGridViewCellStyle5
        Me.colServiceCharge.Frozen = True
        Me.colServiceCharge.HeaderText = "ServiceCharge"
        Me.colServiceCharge.Name = "colServiceCharge"
        Me.colServiceCharge.ReadOnly = True
        Me.colServiceCharge.Width = 72
        '
        'colLuxaryTax
        '
        Me.colLuxaryTax.DataPropertyName = "LuxaryTax"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLuxaryTax.DefaultCellStyle = DataGridViewCellStyle6
        Me.colLuxaryTax.Frozen = True
        Me.colLuxaryTax.HeaderText = "LuxaryTax"
        Me.colLuxaryTax.Name = "colLuxaryTax"
        Me.colLuxaryTax.ReadOnly = True
        '
        'colDiscountAmount
        '
        Me.colDiscountAmount.DataPropertyName = "DiscountAmount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDiscountAmount.DefaultCellStyle = DataGridViewCellStyle7
        Me.colDiscountAmount.Frozen = True
        Me.colDiscountAmount.HeaderText = "DiscountAmount"
        Me.colDiscountAmount.Name = "colDiscountAmount"
        Me.colDiscountAmount.ReadOnly = True
        Me.colDiscountAmount.Width = 71
        '
        'colTransactionAmount
        '
        Me.colTransactionAmount.DataPropertyName = "TransactionAmount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTransactionAmount.DefaultCellStyle = DataGridViewCellStyle8
        Me.colTransactionAmount.Frozen = True
        Me.colTransactionAmount.HeaderText = "TransactionAmount"
        Me.colTransactionAmount.Name = "colTransactionAmount"
        Me.colTransactionAmount.ReadOnly = True
        Me.colTransactionAmount.Width = 70
        '
        'colNarration
        '
        Me.colNarration.DataPropertyName = "Narration"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colNarration.DefaultCellStyle = DataGridViewCellStyle14
        Me.colNarration.Frozen = True
        Me.colNarration.HeaderText = "Narration"
        Me.colNarration.Name = "colNarration"
        Me.colNarration.ReadOnly = True
        Me.colNarration.Width = 233
        '
        'colReferenceDAutoID
        '
        Me.colReferenceDAutoID.DataPropertyName = "ReferenceDAutoID"
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colReferenceDAutoID.DefaultCellStyle = DataGridViewCellStyle9
        Me.colReferenceDAutoID.Frozen = True
        Me.colReferenceDAutoID.HeaderText = "ReferenceDAutoID"
        Me.colReferenceDAutoID.Name = "colReferenceDAutoID"
        Me.colReferenceDAutoID.ReadOnly = True
        Me.colReferenceDAutoID.Visible = False
        '
        'colBillingDetailsAutoID
        '
        Me.colBillingDetailsAutoID.DataPropertyName = "BillingDetailsAutoID"
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBillingDetailsAutoID.DefaultCellStyle = DataGridViewCellStyle10
        Me.colBillingDetailsAutoID.Frozen = True
        Me.colBillingDetailsAutoID.HeaderText = "BillingDetailsAutoID"
        Me.colBillingDetailsAutoID.Name = "colBillingDetailsAutoID"
        Me.colBillingDetailsAutoID.ReadOnly = True
        Me.colBillingDetailsAutoID.Visible = False
        '
        'ColUpdateDateTime
        '
        Me.ColUpdateDateTime.DataPropertyName = "UpdateDateTime"
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColUpdateDateTime.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColUpdateDateTime.Frozen = True
        Me.ColUpdateDateTime.HeaderText = "UpdateDateTime"
        Me.ColUpdateDateTime.Name = "ColUpdateDateTime"
        Me.ColUpdateDateTime.ReadOnly = True
        Me.ColUpdateDateTime.Visible = False
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReferenceMAutoID"
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colReservationMAutoID.DefaultCellStyle = DataGridViewCellStyle12
        Me.colReservationMAutoID.Frozen = True
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'colTranscationNumber
        '
        Me.colTranscationNumber.DataPropertyName = "TransactionNumber"
        Me.colTranscationNumber.Frozen = True
        Me.colTranscationNumber.HeaderText = "TranscationNumber"
        Me.colTranscationNumber.Name = "colTranscationNumber"
        Me.colTranscationNumber.ReadOnly = True
        Me.colTranscationNumber.Visible = False
        '
        'colTransactionReferenceAutoID
        '
        Me.colTransactionReferenceAutoID.DataPropertyName = "TransactionReferenceAutoID"
        Me.colTransactionReferenceAutoID.Frozen = True
        Me.colTransactionReferenceAutoID.HeaderText = "TransactionReferenceAutoID"
        Me.colTransactionReferenceAutoID.Name = "colTransactionReferenceAutoID"
        Me.colTransactionReferenceAutoID.ReadOnly = True
        Me.colTransactionReferenceAutoID.Visible = False
        '
        'frmBillingDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmBillingDetails"
        Me.Text = " Billing Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInput.PerformLayout()
        CType(Me.dgvBillingDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsBillingDetails.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents dgvBillingDetails As System.Windows.Forms.DataGridView
    Friend WithEvents lblNarrationCaption As System.Windows.Forms.Label
    Friend WithEvents lblcolVAT As System.Windows.Forms.Label
    Friend WithEvents lblcolNetAmount As System.Windows.Forms.Label
    Friend WithEvents lblcolServiceTax As System.Windows.Forms.Label
    Friend WithEvents lblcolAmount As System.Windows.Forms.Label
    Friend WithEvents lblDiscountCaption As System.Windows.Forms.Label
    Friend WithEvents lblcolServiceCharges As System.Windows.Forms.Label
    Friend WithEvents lblcolDate As System.Windows.Forms.Label
    Friend WithEvents lblcolServiceTitle As System.Windows.Forms.Label
    Friend WithEvents lblServiceTitle As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblTrancationAmount As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents ttBillingDetails As System.Windows.Forms.ToolTip
    Friend WithEvents cmsBillingDetails As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblRemove As System.Windows.Forms.Label
    Friend WithEvents cmbRoom As System.Windows.Forms.ComboBox
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblBillingAmount As System.Windows.Forms.Label
    Friend WithEvents lblGuestName As System.Windows.Forms.Label
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents txtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceCharge As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceTax As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblExcelReport As System.Windows.Forms.Label
    Friend WithEvents lblLuxaryTaxCaption As System.Windows.Forms.Label
    Friend WithEvents txtLuxaryTax As System.Windows.Forms.TextBox
    Friend WithEvents cmbDates As System.Windows.Forms.ComboBox
    Friend WithEvents colParticular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTransactionDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceApplicableCharges As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLuxaryTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDiscountAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTransactionAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNarration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReferenceDAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillingDetailsAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUpdateDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranscationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTransactionReferenceAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
