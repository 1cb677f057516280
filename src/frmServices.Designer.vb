Imports LiveLineD20
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServices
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
        Me.components = New System.ComponentModel.Container
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServices))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblRemove = New System.Windows.Forms.Label
        Me.lblServiceChart = New System.Windows.Forms.Label
        Me.lblNew = New System.Windows.Forms.Label
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.lblUnitPrice = New System.Windows.Forms.Label
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblResultCount = New System.Windows.Forms.Label
        Me.lblTransactionModeID = New System.Windows.Forms.Label
        Me.lblServiceTitles = New System.Windows.Forms.Label
        Me.dgvServices = New System.Windows.Forms.DataGridView
        Me.colServiceTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTransactionModeID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colServiceAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIsDeleted = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtNarration = New System.Windows.Forms.TextBox
        Me.lblNarration = New System.Windows.Forms.Label
        Me.chkNarrationRequired = New System.Windows.Forms.CheckBox
        Me.chkBlocked = New System.Windows.Forms.CheckBox
        Me.cmbTransactionMode = New System.Windows.Forms.ComboBox
        Me.lblTransactionMode = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLuxaryTaxPercentage = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.lblVAT = New System.Windows.Forms.Label
        Me.txtServiceTax = New System.Windows.Forms.TextBox
        Me.lblServiceTax = New System.Windows.Forms.Label
        Me.txtServiceCharge = New System.Windows.Forms.TextBox
        Me.lblServiceCharge = New System.Windows.Forms.Label
        Me.txtServiceUnitPrice = New System.Windows.Forms.TextBox
        Me.lblServiceUnitPrice = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtServicePrintTitle = New System.Windows.Forms.TextBox
        Me.lblServicePrintTitle = New System.Windows.Forms.Label
        Me.txtServiceTitle = New System.Windows.Forms.TextBox
        Me.lblServiceTitle = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkIsAccommodation = New System.Windows.Forms.CheckBox
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.dgvServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.lblTitle.Size = New System.Drawing.Size(561, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Manage Services"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblRemove)
        Me.pnlFooter.Controls.Add(Me.lblServiceChart)
        Me.pnlFooter.Controls.Add(Me.lblNew)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(280, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(668, 70)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRemove
        '
        Me.lblRemove.BackColor = System.Drawing.Color.Transparent
        Me.lblRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRemove.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemove.Image = Global.DravoNix.My.Resources.Resources.Delete
        Me.lblRemove.Location = New System.Drawing.Point(210, 0)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(70, 70)
        Me.lblRemove.TabIndex = 3
        Me.lblRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRemove, "Remove [Ctrl + Delete]")
        '
        'lblServiceChart
        '
        Me.lblServiceChart.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblServiceChart.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblServiceChart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblServiceChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceChart.Image = CType(resources.GetObject("lblServiceChart.Image"), System.Drawing.Image)
        Me.lblServiceChart.Location = New System.Drawing.Point(948, 0)
        Me.lblServiceChart.Name = "lblServiceChart"
        Me.lblServiceChart.Size = New System.Drawing.Size(70, 70)
        Me.lblServiceChart.TabIndex = 5
        Me.lblServiceChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblServiceChart, "Export To CSV [Ctrl + E]")
        '
        'lblNew
        '
        Me.lblNew.BackColor = System.Drawing.Color.Transparent
        Me.lblNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNew.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNew.Image = Global.DravoNix.My.Resources.Resources.New1
        Me.lblNew.Location = New System.Drawing.Point(140, 0)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(70, 70)
        Me.lblNew.TabIndex = 2
        Me.lblNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNew, "Add New [Ctrl + N]")
        '
        'lblUpdate
        '
        Me.lblUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.Image = Global.DravoNix.My.Resources.Resources.Update
        Me.lblUpdate.Location = New System.Drawing.Point(70, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(70, 70)
        Me.lblUpdate.TabIndex = 1
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblUpdate, "Update [Ctrl + S]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = Global.DravoNix.My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.Silver
        Me.pnlRight.Controls.Add(Me.lblUnitPrice)
        Me.pnlRight.Controls.Add(Me.lblSearch)
        Me.pnlRight.Controls.Add(Me.txtSearch)
        Me.pnlRight.Controls.Add(Me.lblResultCount)
        Me.pnlRight.Controls.Add(Me.lblTransactionModeID)
        Me.pnlRight.Controls.Add(Me.lblServiceTitles)
        Me.pnlRight.Controls.Add(Me.dgvServices)
        Me.pnlRight.Location = New System.Drawing.Point(529, 80)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(480, 550)
        Me.pnlRight.TabIndex = 2
        '
        'lblUnitPrice
        '
        Me.lblUnitPrice.BackColor = System.Drawing.Color.Maroon
        Me.lblUnitPrice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUnitPrice.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitPrice.ForeColor = System.Drawing.Color.White
        Me.lblUnitPrice.Location = New System.Drawing.Point(263, 51)
        Me.lblUnitPrice.Name = "lblUnitPrice"
        Me.lblUnitPrice.Size = New System.Drawing.Size(96, 24)
        Me.lblUnitPrice.TabIndex = 3
        Me.lblUnitPrice.Tag = "-1"
        Me.lblUnitPrice.Text = "Unit Price"
        Me.lblUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearch
        '
        Me.lblSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearch.Image = Global.DravoNix.My.Resources.Resources.WZFIND
        Me.lblSearch.Location = New System.Drawing.Point(449, 21)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(22, 24)
        Me.lblSearch.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.lblSearch, "Find [Ctrl + F]")
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(121, 21)
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(326, 25)
        Me.txtSearch.TabIndex = 0
        '
        'lblResultCount
        '
        Me.lblResultCount.BackColor = System.Drawing.Color.Transparent
        Me.lblResultCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultCount.Location = New System.Drawing.Point(7, 524)
        Me.lblResultCount.Name = "lblResultCount"
        Me.lblResultCount.Size = New System.Drawing.Size(465, 23)
        Me.lblResultCount.TabIndex = 6
        Me.lblResultCount.Text = "0"
        Me.lblResultCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTransactionModeID
        '
        Me.lblTransactionModeID.BackColor = System.Drawing.Color.Maroon
        Me.lblTransactionModeID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTransactionModeID.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransactionModeID.ForeColor = System.Drawing.Color.White
        Me.lblTransactionModeID.Location = New System.Drawing.Point(360, 51)
        Me.lblTransactionModeID.Name = "lblTransactionModeID"
        Me.lblTransactionModeID.Size = New System.Drawing.Size(112, 24)
        Me.lblTransactionModeID.TabIndex = 4
        Me.lblTransactionModeID.Tag = "-1"
        Me.lblTransactionModeID.Text = "Transaction Mode"
        Me.lblTransactionModeID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServiceTitles
        '
        Me.lblServiceTitles.BackColor = System.Drawing.Color.Maroon
        Me.lblServiceTitles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblServiceTitles.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceTitles.ForeColor = System.Drawing.Color.White
        Me.lblServiceTitles.Location = New System.Drawing.Point(7, 51)
        Me.lblServiceTitles.Name = "lblServiceTitles"
        Me.lblServiceTitles.Size = New System.Drawing.Size(255, 24)
        Me.lblServiceTitles.TabIndex = 2
        Me.lblServiceTitles.Tag = "-1"
        Me.lblServiceTitles.Text = "Title"
        Me.lblServiceTitles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvServices
        '
        Me.dgvServices.AllowUserToAddRows = False
        Me.dgvServices.AllowUserToDeleteRows = False
        Me.dgvServices.AllowUserToResizeColumns = False
        Me.dgvServices.AllowUserToResizeRows = False
        Me.dgvServices.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvServices.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvServices.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvServices.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvServices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvServices.ColumnHeadersVisible = False
        Me.dgvServices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colServiceTitle, Me.colServiceUnitPrice, Me.colTransactionModeID, Me.colServiceID, Me.colServiceAutoID, Me.colIsDeleted})
        Me.dgvServices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvServices.EnableHeadersVisualStyles = False
        Me.dgvServices.Location = New System.Drawing.Point(7, 77)
        Me.dgvServices.MultiSelect = False
        Me.dgvServices.Name = "dgvServices"
        Me.dgvServices.ReadOnly = True
        Me.dgvServices.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvServices.RowHeadersVisible = False
        Me.dgvServices.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvServices.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvServices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvServices.Size = New System.Drawing.Size(465, 441)
        Me.dgvServices.TabIndex = 5
        Me.dgvServices.TabStop = False
        '
        'colServiceTitle
        '
        Me.colServiceTitle.DataPropertyName = "ServiceTitle"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colServiceTitle.DefaultCellStyle = DataGridViewCellStyle1
        Me.colServiceTitle.Frozen = True
        Me.colServiceTitle.HeaderText = "ServiceTitle"
        Me.colServiceTitle.Name = "colServiceTitle"
        Me.colServiceTitle.ReadOnly = True
        Me.colServiceTitle.Width = 255
        '
        'colServiceUnitPrice
        '
        Me.colServiceUnitPrice.DataPropertyName = "ServiceUnitPrice"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colServiceUnitPrice.DefaultCellStyle = DataGridViewCellStyle2
        Me.colServiceUnitPrice.Frozen = True
        Me.colServiceUnitPrice.HeaderText = "ServiceUnitPrice"
        Me.colServiceUnitPrice.Name = "colServiceUnitPrice"
        Me.colServiceUnitPrice.ReadOnly = True
        Me.colServiceUnitPrice.Width = 98
        '
        'colTransactionModeID
        '
        Me.colTransactionModeID.DataPropertyName = "TransactionModeID"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colTransactionModeID.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTransactionModeID.Frozen = True
        Me.colTransactionModeID.HeaderText = "TransactionModeID"
        Me.colTransactionModeID.Name = "colTransactionModeID"
        Me.colTransactionModeID.ReadOnly = True
        Me.colTransactionModeID.Width = 112
        '
        'colServiceID
        '
        Me.colServiceID.DataPropertyName = "ServiceID"
        Me.colServiceID.Frozen = True
        Me.colServiceID.HeaderText = "ServiceID"
        Me.colServiceID.Name = "colServiceID"
        Me.colServiceID.ReadOnly = True
        Me.colServiceID.Visible = False
        '
        'colServiceAutoID
        '
        Me.colServiceAutoID.DataPropertyName = "ServiceAutoID"
        Me.colServiceAutoID.Frozen = True
        Me.colServiceAutoID.HeaderText = "ServiceAutoID"
        Me.colServiceAutoID.Name = "colServiceAutoID"
        Me.colServiceAutoID.ReadOnly = True
        Me.colServiceAutoID.Visible = False
        '
        'colIsDeleted
        '
        Me.colIsDeleted.DataPropertyName = "IsDeleted"
        Me.colIsDeleted.Frozen = True
        Me.colIsDeleted.HeaderText = "IsDeleted"
        Me.colIsDeleted.Name = "colIsDeleted"
        Me.colIsDeleted.ReadOnly = True
        Me.colIsDeleted.Visible = False
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.Silver
        Me.pnlLeft.Controls.Add(Me.GroupBox3)
        Me.pnlLeft.Controls.Add(Me.GroupBox2)
        Me.pnlLeft.Controls.Add(Me.GroupBox1)
        Me.pnlLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLeft.Location = New System.Drawing.Point(27, 80)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(500, 550)
        Me.pnlLeft.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtNarration)
        Me.GroupBox3.Controls.Add(Me.lblNarration)
        Me.GroupBox3.Controls.Add(Me.chkNarrationRequired)
        Me.GroupBox3.Controls.Add(Me.chkBlocked)
        Me.GroupBox3.Controls.Add(Me.cmbTransactionMode)
        Me.GroupBox3.Controls.Add(Me.lblTransactionMode)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 341)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 176)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNarration.Location = New System.Drawing.Point(139, 112)
        Me.txtNarration.MaxLength = 500
        Me.txtNarration.Multiline = True
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(296, 52)
        Me.txtNarration.TabIndex = 5
        '
        'lblNarration
        '
        Me.lblNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNarration.Location = New System.Drawing.Point(20, 112)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(117, 25)
        Me.lblNarration.TabIndex = 4
        Me.lblNarration.Text = "Narrat&ion"
        Me.lblNarration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkNarrationRequired
        '
        Me.chkNarrationRequired.BackColor = System.Drawing.Color.Transparent
        Me.chkNarrationRequired.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNarrationRequired.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNarrationRequired.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNarrationRequired.Location = New System.Drawing.Point(139, 74)
        Me.chkNarrationRequired.Name = "chkNarrationRequired"
        Me.chkNarrationRequired.Size = New System.Drawing.Size(197, 22)
        Me.chkNarrationRequired.TabIndex = 2
        Me.chkNarrationRequired.Tag = ""
        Me.chkNarrationRequired.Text = "&Narration Required"
        Me.chkNarrationRequired.UseVisualStyleBackColor = False
        '
        'chkBlocked
        '
        Me.chkBlocked.BackColor = System.Drawing.Color.Transparent
        Me.chkBlocked.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBlocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBlocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlocked.Location = New System.Drawing.Point(342, 74)
        Me.chkBlocked.Name = "chkBlocked"
        Me.chkBlocked.Size = New System.Drawing.Size(112, 22)
        Me.chkBlocked.TabIndex = 3
        Me.chkBlocked.Tag = ""
        Me.chkBlocked.Text = "&Blocked"
        Me.chkBlocked.UseVisualStyleBackColor = False
        '
        'cmbTransactionMode
        '
        Me.cmbTransactionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransactionMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbTransactionMode.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTransactionMode.FormattingEnabled = True
        Me.cmbTransactionMode.Location = New System.Drawing.Point(139, 32)
        Me.cmbTransactionMode.Name = "cmbTransactionMode"
        Me.cmbTransactionMode.Size = New System.Drawing.Size(197, 25)
        Me.cmbTransactionMode.TabIndex = 1
        '
        'lblTransactionMode
        '
        Me.lblTransactionMode.BackColor = System.Drawing.Color.Transparent
        Me.lblTransactionMode.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransactionMode.Location = New System.Drawing.Point(7, 32)
        Me.lblTransactionMode.Name = "lblTransactionMode"
        Me.lblTransactionMode.Size = New System.Drawing.Size(130, 25)
        Me.lblTransactionMode.TabIndex = 0
        Me.lblTransactionMode.Text = "Transaction &Mode"
        Me.lblTransactionMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkIsAccommodation)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtLuxaryTaxPercentage)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtVAT)
        Me.GroupBox2.Controls.Add(Me.lblVAT)
        Me.GroupBox2.Controls.Add(Me.txtServiceTax)
        Me.GroupBox2.Controls.Add(Me.lblServiceTax)
        Me.GroupBox2.Controls.Add(Me.txtServiceCharge)
        Me.GroupBox2.Controls.Add(Me.lblServiceCharge)
        Me.GroupBox2.Controls.Add(Me.txtServiceUnitPrice)
        Me.GroupBox2.Controls.Add(Me.lblServiceUnitPrice)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 129)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 206)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(244, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 25)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLuxaryTaxPercentage
        '
        Me.txtLuxaryTaxPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLuxaryTaxPercentage.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLuxaryTaxPercentage.Location = New System.Drawing.Point(139, 151)
        Me.txtLuxaryTaxPercentage.MaxLength = 6
        Me.txtLuxaryTaxPercentage.Name = "txtLuxaryTaxPercentage"
        Me.txtLuxaryTaxPercentage.Size = New System.Drawing.Size(103, 25)
        Me.txtLuxaryTaxPercentage.TabIndex = 13
        Me.txtLuxaryTaxPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Luxary Tax"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(244, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 25)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(244, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 25)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(244, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 25)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVAT
        '
        Me.txtVAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVAT.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVAT.Location = New System.Drawing.Point(139, 61)
        Me.txtVAT.MaxLength = 6
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(103, 25)
        Me.txtVAT.TabIndex = 4
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVAT
        '
        Me.lblVAT.BackColor = System.Drawing.Color.Transparent
        Me.lblVAT.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblVAT.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT.Location = New System.Drawing.Point(1, 61)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(136, 25)
        Me.lblVAT.TabIndex = 3
        Me.lblVAT.Text = "&VAT"
        Me.lblVAT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServiceTax
        '
        Me.txtServiceTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceTax.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceTax.Location = New System.Drawing.Point(139, 91)
        Me.txtServiceTax.MaxLength = 6
        Me.txtServiceTax.Name = "txtServiceTax"
        Me.txtServiceTax.Size = New System.Drawing.Size(103, 25)
        Me.txtServiceTax.TabIndex = 7
        Me.txtServiceTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblServiceTax
        '
        Me.lblServiceTax.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceTax.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblServiceTax.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceTax.Location = New System.Drawing.Point(1, 91)
        Me.lblServiceTax.Name = "lblServiceTax"
        Me.lblServiceTax.Size = New System.Drawing.Size(136, 25)
        Me.lblServiceTax.TabIndex = 6
        Me.lblServiceTax.Text = "Ta&x"
        Me.lblServiceTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServiceCharge
        '
        Me.txtServiceCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceCharge.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceCharge.Location = New System.Drawing.Point(139, 121)
        Me.txtServiceCharge.MaxLength = 6
        Me.txtServiceCharge.Name = "txtServiceCharge"
        Me.txtServiceCharge.Size = New System.Drawing.Size(103, 25)
        Me.txtServiceCharge.TabIndex = 10
        Me.txtServiceCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblServiceCharge
        '
        Me.lblServiceCharge.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceCharge.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblServiceCharge.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceCharge.Location = New System.Drawing.Point(1, 121)
        Me.lblServiceCharge.Name = "lblServiceCharge"
        Me.lblServiceCharge.Size = New System.Drawing.Size(136, 25)
        Me.lblServiceCharge.TabIndex = 9
        Me.lblServiceCharge.Text = "Service &Charge"
        Me.lblServiceCharge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServiceUnitPrice
        '
        Me.txtServiceUnitPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceUnitPrice.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceUnitPrice.Location = New System.Drawing.Point(139, 31)
        Me.txtServiceUnitPrice.MaxLength = 10
        Me.txtServiceUnitPrice.Name = "txtServiceUnitPrice"
        Me.txtServiceUnitPrice.Size = New System.Drawing.Size(103, 25)
        Me.txtServiceUnitPrice.TabIndex = 1
        Me.txtServiceUnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblServiceUnitPrice
        '
        Me.lblServiceUnitPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceUnitPrice.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblServiceUnitPrice.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceUnitPrice.Location = New System.Drawing.Point(1, 31)
        Me.lblServiceUnitPrice.Name = "lblServiceUnitPrice"
        Me.lblServiceUnitPrice.Size = New System.Drawing.Size(136, 25)
        Me.lblServiceUnitPrice.TabIndex = 0
        Me.lblServiceUnitPrice.Text = "&Unit Price"
        Me.lblServiceUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtServicePrintTitle)
        Me.GroupBox1.Controls.Add(Me.lblServicePrintTitle)
        Me.GroupBox1.Controls.Add(Me.txtServiceTitle)
        Me.GroupBox1.Controls.Add(Me.lblServiceTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtServicePrintTitle
        '
        Me.txtServicePrintTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServicePrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServicePrintTitle.Location = New System.Drawing.Point(139, 55)
        Me.txtServicePrintTitle.MaxLength = 50
        Me.txtServicePrintTitle.Name = "txtServicePrintTitle"
        Me.txtServicePrintTitle.Size = New System.Drawing.Size(288, 25)
        Me.txtServicePrintTitle.TabIndex = 3
        '
        'lblServicePrintTitle
        '
        Me.lblServicePrintTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblServicePrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServicePrintTitle.Location = New System.Drawing.Point(1, 55)
        Me.lblServicePrintTitle.Name = "lblServicePrintTitle"
        Me.lblServicePrintTitle.Size = New System.Drawing.Size(136, 25)
        Me.lblServicePrintTitle.TabIndex = 2
        Me.lblServicePrintTitle.Text = "&Print Title"
        Me.lblServicePrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServiceTitle
        '
        Me.txtServiceTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceTitle.Location = New System.Drawing.Point(139, 24)
        Me.txtServiceTitle.MaxLength = 50
        Me.txtServiceTitle.Name = "txtServiceTitle"
        Me.txtServiceTitle.Size = New System.Drawing.Size(288, 25)
        Me.txtServiceTitle.TabIndex = 1
        '
        'lblServiceTitle
        '
        Me.lblServiceTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceTitle.Location = New System.Drawing.Point(2, 24)
        Me.lblServiceTitle.Name = "lblServiceTitle"
        Me.lblServiceTitle.Size = New System.Drawing.Size(135, 25)
        Me.lblServiceTitle.TabIndex = 0
        Me.lblServiceTitle.Text = "&Title"
        Me.lblServiceTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'chkIsAccommodation
        '
        Me.chkIsAccommodation.BackColor = System.Drawing.Color.Transparent
        Me.chkIsAccommodation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIsAccommodation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsAccommodation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAccommodation.Location = New System.Drawing.Point(285, 32)
        Me.chkIsAccommodation.Name = "chkIsAccommodation"
        Me.chkIsAccommodation.Size = New System.Drawing.Size(142, 22)
        Me.chkIsAccommodation.TabIndex = 2
        Me.chkIsAccommodation.Tag = ""
        Me.chkIsAccommodation.Text = "&Accommodation"
        Me.chkIsAccommodation.UseVisualStyleBackColor = False
        '
        'frmServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmServices"
        Me.Text = "Manage Services"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        CType(Me.dgvServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents pnlFooter As Panel
    Friend WithEvents lblStatus As Label
    Friend WithEvents lblNew As Label
    Friend WithEvents lblUpdate As Label
    Friend WithEvents lblExit As Label
    Friend WithEvents pnlRight As Panel
    Friend WithEvents lblTransactionModeID As Label
    Friend WithEvents lblServiceTitles As Label
    Friend WithEvents dgvServices As DataGridView
    Friend WithEvents pnlLeft As Panel
    Friend WithEvents lblResultCount As Label
    Friend WithEvents lblServiceChart As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtNarration As TextBox
    Friend WithEvents lblNarration As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents chkNarrationRequired As CheckBox
    Friend WithEvents chkBlocked As CheckBox
    Friend WithEvents cmbTransactionMode As ComboBox
    Friend WithEvents lblTransactionMode As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtVAT As TextBox
    Friend WithEvents lblVAT As Label
    Friend WithEvents txtServiceTax As TextBox
    Friend WithEvents lblServiceTax As Label
    Friend WithEvents txtServiceCharge As TextBox
    Friend WithEvents lblServiceCharge As Label
    Friend WithEvents txtServiceUnitPrice As TextBox
    Friend WithEvents lblServiceUnitPrice As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtServicePrintTitle As TextBox
    Friend WithEvents lblServicePrintTitle As Label
    Friend WithEvents txtServiceTitle As TextBox
    Friend WithEvents lblServiceTitle As Label
    Friend WithEvents lblRemove As Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblUnitPrice As System.Windows.Forms.Label
    Friend WithEvents colServiceTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTransactionModeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsDeleted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents txtLuxaryTaxPercentage As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents chkIsAccommodation As CheckBox
End Class
