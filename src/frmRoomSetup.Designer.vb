<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomSetup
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomSetup))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.lblPriceList = New System.Windows.Forms.Label()
        Me.lblNew = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSingleOccupancyTariff = New System.Windows.Forms.Label()
        Me.lblAdditionalChildTariff = New System.Windows.Forms.Label()
        Me.lblAdditionalAdultTariff = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblRoomCount = New System.Windows.Forms.Label()
        Me.lblSaveRoomTitle = New System.Windows.Forms.Label()
        Me.txtRoomTitle = New System.Windows.Forms.TextBox()
        Me.dgvRoomTitles = New System.Windows.Forms.DataGridView()
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsHidden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsBlocked = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomPropertyID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryAutoID1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryID1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsDeleted1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsDirty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckOutDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckOutReferenceAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsUpdated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsRooms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RoomHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.RoomRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.nudDefaultChildren = New System.Windows.Forms.NumericUpDown()
        Me.nudDefaultAdults = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxChildren = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxAdults = New System.Windows.Forms.NumericUpDown()
        Me.lblMaxChildren = New System.Windows.Forms.Label()
        Me.lblDefaultChildren = New System.Windows.Forms.Label()
        Me.lblMaxAdults = New System.Windows.Forms.Label()
        Me.lblDefaultAdults = New System.Windows.Forms.Label()
        Me.txtCategoryPrintTitle = New System.Windows.Forms.TextBox()
        Me.lblCategoryPrintTitle = New System.Windows.Forms.Label()
        Me.txtCategoryTitle = New System.Windows.Forms.TextBox()
        Me.lblCategoryTitle = New System.Windows.Forms.Label()
        Me.cmsRemove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblUpdateTariff = New System.Windows.Forms.Label()
        Me.txtActualTariff = New System.Windows.Forms.TextBox()
        Me.txtAdditionalChildTariff = New System.Windows.Forms.TextBox()
        Me.txtSingleOccupancyTariff = New System.Windows.Forms.TextBox()
        Me.txtAdditionalAdultTariff = New System.Windows.Forms.TextBox()
        Me.cmbPriceListTitle = New System.Windows.Forms.ComboBox()
        Me.lblActualTariff = New System.Windows.Forms.Label()
        Me.lblPriceListTitle = New System.Windows.Forms.Label()
        Me.dgvTariff = New System.Windows.Forms.DataGridView()
        Me.colTariffAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPropertyID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPriceListTitleID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPriceListTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActualTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdditionalAdultTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdditionalChildTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSingleOccupancyTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsDeleted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        CType(Me.dgvRoomTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsRooms.SuspendLayout()
        CType(Me.nudDefaultChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDefaultAdults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxAdults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsRemove.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.dgvTariff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lblTitle.Text = "Manage Room Setup"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.pnlSearch)
        Me.pnlFooter.Controls.Add(Me.lblPriceList)
        Me.pnlFooter.Controls.Add(Me.lblNew)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(210, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(595, 70)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSearch.Location = New System.Drawing.Point(805, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(143, 70)
        Me.pnlSearch.TabIndex = 4
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(2, 23)
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(70, 25)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.TabStop = False
        '
        'lblSearch
        '
        Me.lblSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Image = Global.DravoNix.My.Resources.Resources.Find
        Me.lblSearch.Location = New System.Drawing.Point(73, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(70, 70)
        Me.lblSearch.TabIndex = 1
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.lblSearch, "Search [Ctrl + F]")
        '
        'lblPriceList
        '
        Me.lblPriceList.BackColor = System.Drawing.Color.Transparent
        Me.lblPriceList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPriceList.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPriceList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceList.Image = Global.DravoNix.My.Resources.Resources.PriceTag
        Me.lblPriceList.Location = New System.Drawing.Point(948, 0)
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.Size = New System.Drawing.Size(70, 70)
        Me.lblPriceList.TabIndex = 5
        Me.lblPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.lblPriceList, "Price List [Ctrl + P]")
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
        Me.ttToolTip.SetToolTip(Me.lblNew, "Add New [Ctrl + N]")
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
        Me.ttToolTip.SetToolTip(Me.lblUpdate, "Update [Ctrl + S]")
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
        Me.ttToolTip.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        Me.ttToolTip.IsBalloon = True
        '
        'lblSingleOccupancyTariff
        '
        Me.lblSingleOccupancyTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblSingleOccupancyTariff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSingleOccupancyTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSingleOccupancyTariff.ForeColor = System.Drawing.Color.White
        Me.lblSingleOccupancyTariff.Location = New System.Drawing.Point(396, 29)
        Me.lblSingleOccupancyTariff.Name = "lblSingleOccupancyTariff"
        Me.lblSingleOccupancyTariff.Size = New System.Drawing.Size(75, 24)
        Me.lblSingleOccupancyTariff.TabIndex = 8
        Me.lblSingleOccupancyTariff.Tag = ""
        Me.lblSingleOccupancyTariff.Text = "&Single"
        Me.lblSingleOccupancyTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.lblSingleOccupancyTariff, "Single Occupancy Tariff")
        '
        'lblAdditionalChildTariff
        '
        Me.lblAdditionalChildTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblAdditionalChildTariff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdditionalChildTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdditionalChildTariff.ForeColor = System.Drawing.Color.White
        Me.lblAdditionalChildTariff.Location = New System.Drawing.Point(320, 29)
        Me.lblAdditionalChildTariff.Name = "lblAdditionalChildTariff"
        Me.lblAdditionalChildTariff.Size = New System.Drawing.Size(75, 24)
        Me.lblAdditionalChildTariff.TabIndex = 6
        Me.lblAdditionalChildTariff.Tag = ""
        Me.lblAdditionalChildTariff.Text = "Add. Ch&ild"
        Me.lblAdditionalChildTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.lblAdditionalChildTariff, "Additional Child Tariff")
        '
        'lblAdditionalAdultTariff
        '
        Me.lblAdditionalAdultTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblAdditionalAdultTariff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdditionalAdultTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdditionalAdultTariff.ForeColor = System.Drawing.Color.White
        Me.lblAdditionalAdultTariff.Location = New System.Drawing.Point(244, 29)
        Me.lblAdditionalAdultTariff.Name = "lblAdditionalAdultTariff"
        Me.lblAdditionalAdultTariff.Size = New System.Drawing.Size(75, 24)
        Me.lblAdditionalAdultTariff.TabIndex = 4
        Me.lblAdditionalAdultTariff.Tag = ""
        Me.lblAdditionalAdultTariff.Text = "Add. Ad&ult"
        Me.lblAdditionalAdultTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.lblAdditionalAdultTariff, "Additional Adult Tariff")
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.Silver
        Me.pnlLeft.Controls.Add(Me.lblRoomCount)
        Me.pnlLeft.Controls.Add(Me.lblSaveRoomTitle)
        Me.pnlLeft.Controls.Add(Me.txtRoomTitle)
        Me.pnlLeft.Controls.Add(Me.dgvRoomTitles)
        Me.pnlLeft.Controls.Add(Me.nudDefaultChildren)
        Me.pnlLeft.Controls.Add(Me.nudDefaultAdults)
        Me.pnlLeft.Controls.Add(Me.nudMaxChildren)
        Me.pnlLeft.Controls.Add(Me.nudMaxAdults)
        Me.pnlLeft.Controls.Add(Me.lblMaxChildren)
        Me.pnlLeft.Controls.Add(Me.lblDefaultChildren)
        Me.pnlLeft.Controls.Add(Me.lblMaxAdults)
        Me.pnlLeft.Controls.Add(Me.lblDefaultAdults)
        Me.pnlLeft.Controls.Add(Me.txtCategoryPrintTitle)
        Me.pnlLeft.Controls.Add(Me.lblCategoryPrintTitle)
        Me.pnlLeft.Controls.Add(Me.txtCategoryTitle)
        Me.pnlLeft.Controls.Add(Me.lblCategoryTitle)
        Me.pnlLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLeft.Location = New System.Drawing.Point(27, 80)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(500, 550)
        Me.pnlLeft.TabIndex = 1
        '
        'lblRoomCount
        '
        Me.lblRoomCount.BackColor = System.Drawing.Color.Maroon
        Me.lblRoomCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomCount.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomCount.ForeColor = System.Drawing.Color.White
        Me.lblRoomCount.Location = New System.Drawing.Point(140, 109)
        Me.lblRoomCount.Name = "lblRoomCount"
        Me.lblRoomCount.Size = New System.Drawing.Size(288, 24)
        Me.lblRoomCount.TabIndex = 4
        Me.lblRoomCount.Tag = "-1"
        Me.lblRoomCount.Text = "Room(s)"
        Me.lblRoomCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveRoomTitle
        '
        Me.lblSaveRoomTitle.BackColor = System.Drawing.Color.White
        Me.lblSaveRoomTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSaveRoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSaveRoomTitle.Image = Global.DravoNix.My.Resources.Resources.WZSAVE11
        Me.lblSaveRoomTitle.Location = New System.Drawing.Point(407, 405)
        Me.lblSaveRoomTitle.Name = "lblSaveRoomTitle"
        Me.lblSaveRoomTitle.Size = New System.Drawing.Size(21, 26)
        Me.lblSaveRoomTitle.TabIndex = 7
        '
        'txtRoomTitle
        '
        Me.txtRoomTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoomTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoomTitle.Location = New System.Drawing.Point(140, 405)
        Me.txtRoomTitle.MaxLength = 20
        Me.txtRoomTitle.Name = "txtRoomTitle"
        Me.txtRoomTitle.Size = New System.Drawing.Size(266, 25)
        Me.txtRoomTitle.TabIndex = 6
        '
        'dgvRoomTitles
        '
        Me.dgvRoomTitles.AllowUserToAddRows = False
        Me.dgvRoomTitles.AllowUserToDeleteRows = False
        Me.dgvRoomTitles.AllowUserToResizeColumns = False
        Me.dgvRoomTitles.AllowUserToResizeRows = False
        Me.dgvRoomTitles.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvRoomTitles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRoomTitles.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvRoomTitles.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvRoomTitles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRoomTitles.ColumnHeadersVisible = False
        Me.dgvRoomTitles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRoomTitle, Me.colRoomAutoID, Me.colIsHidden, Me.colIsBlocked, Me.colRoomPropertyID, Me.colRoomCategoryAutoID1, Me.colRoomCategoryID1, Me.colIsDeleted1, Me.colIsDirty, Me.colCheckOutDateTime, Me.colCheckOutReferenceAutoID, Me.colIsUpdated})
        Me.dgvRoomTitles.ContextMenuStrip = Me.cmsRooms
        Me.dgvRoomTitles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvRoomTitles.EnableHeadersVisualStyles = False
        Me.dgvRoomTitles.Location = New System.Drawing.Point(140, 134)
        Me.dgvRoomTitles.MultiSelect = False
        Me.dgvRoomTitles.Name = "dgvRoomTitles"
        Me.dgvRoomTitles.ReadOnly = True
        Me.dgvRoomTitles.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvRoomTitles.RowHeadersVisible = False
        Me.dgvRoomTitles.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRoomTitles.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvRoomTitles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRoomTitles.Size = New System.Drawing.Size(288, 263)
        Me.dgvRoomTitles.TabIndex = 5
        Me.dgvRoomTitles.TabStop = False
        '
        'colRoomTitle
        '
        Me.colRoomTitle.DataPropertyName = "RoomTitle"
        Me.colRoomTitle.HeaderText = "RoomTitle"
        Me.colRoomTitle.Name = "colRoomTitle"
        Me.colRoomTitle.ReadOnly = True
        Me.colRoomTitle.Width = 288
        '
        'colRoomAutoID
        '
        Me.colRoomAutoID.DataPropertyName = "RoomAutoID"
        Me.colRoomAutoID.HeaderText = "RoomAutoID"
        Me.colRoomAutoID.Name = "colRoomAutoID"
        Me.colRoomAutoID.ReadOnly = True
        Me.colRoomAutoID.Visible = False
        '
        'colIsHidden
        '
        Me.colIsHidden.DataPropertyName = "IsHidden"
        Me.colIsHidden.HeaderText = "IsHidden"
        Me.colIsHidden.Name = "colIsHidden"
        Me.colIsHidden.ReadOnly = True
        Me.colIsHidden.Visible = False
        '
        'colIsBlocked
        '
        Me.colIsBlocked.DataPropertyName = "IsBlocked"
        Me.colIsBlocked.HeaderText = "IsBlocked"
        Me.colIsBlocked.Name = "colIsBlocked"
        Me.colIsBlocked.ReadOnly = True
        Me.colIsBlocked.Visible = False
        '
        'colRoomPropertyID
        '
        Me.colRoomPropertyID.DataPropertyName = "PropertyID"
        Me.colRoomPropertyID.HeaderText = "RoomPropertyID"
        Me.colRoomPropertyID.Name = "colRoomPropertyID"
        Me.colRoomPropertyID.ReadOnly = True
        Me.colRoomPropertyID.Visible = False
        '
        'colRoomCategoryAutoID1
        '
        Me.colRoomCategoryAutoID1.DataPropertyName = "RoomCategoryAutoID"
        Me.colRoomCategoryAutoID1.HeaderText = "RoomCategoryAutoID1"
        Me.colRoomCategoryAutoID1.Name = "colRoomCategoryAutoID1"
        Me.colRoomCategoryAutoID1.ReadOnly = True
        Me.colRoomCategoryAutoID1.Visible = False
        '
        'colRoomCategoryID1
        '
        Me.colRoomCategoryID1.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID1.HeaderText = "RoomCategoryID1"
        Me.colRoomCategoryID1.Name = "colRoomCategoryID1"
        Me.colRoomCategoryID1.ReadOnly = True
        Me.colRoomCategoryID1.Visible = False
        '
        'colIsDeleted1
        '
        Me.colIsDeleted1.DataPropertyName = "IsDeleted"
        Me.colIsDeleted1.HeaderText = "IsDeleted1"
        Me.colIsDeleted1.Name = "colIsDeleted1"
        Me.colIsDeleted1.ReadOnly = True
        Me.colIsDeleted1.Visible = False
        '
        'colIsDirty
        '
        Me.colIsDirty.DataPropertyName = "IsDirty"
        Me.colIsDirty.HeaderText = "IsDirty"
        Me.colIsDirty.Name = "colIsDirty"
        Me.colIsDirty.ReadOnly = True
        Me.colIsDirty.Visible = False
        '
        'colCheckOutDateTime
        '
        Me.colCheckOutDateTime.DataPropertyName = "CheckOutDateTime"
        Me.colCheckOutDateTime.HeaderText = "CheckOutDateTime"
        Me.colCheckOutDateTime.Name = "colCheckOutDateTime"
        Me.colCheckOutDateTime.ReadOnly = True
        Me.colCheckOutDateTime.Visible = False
        '
        'colCheckOutReferenceAutoID
        '
        Me.colCheckOutReferenceAutoID.DataPropertyName = "CheckOutReferenceAutoID"
        Me.colCheckOutReferenceAutoID.HeaderText = "CheckOutReferenceAutoID"
        Me.colCheckOutReferenceAutoID.Name = "colCheckOutReferenceAutoID"
        Me.colCheckOutReferenceAutoID.ReadOnly = True
        Me.colCheckOutReferenceAutoID.Visible = False
        '
        'colIsUpdated
        '
        Me.colIsUpdated.DataPropertyName = "IsUpdate"
        Me.colIsUpdated.HeaderText = "IsUpdated"
        Me.colIsUpdated.Name = "colIsUpdated"
        Me.colIsUpdated.ReadOnly = True
        Me.colIsUpdated.Visible = False
        '
        'cmsRooms
        '
        Me.cmsRooms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RoomHide, Me.RoomRemove})
        Me.cmsRooms.Name = "cmsRightClick"
        Me.cmsRooms.Size = New System.Drawing.Size(153, 48)
        '
        'RoomHide
        '
        Me.RoomHide.Name = "RoomHide"
        Me.RoomHide.Size = New System.Drawing.Size(152, 22)
        Me.RoomHide.Text = "Hide Room"
        '
        'RoomRemove
        '
        Me.RoomRemove.Name = "RoomRemove"
        Me.RoomRemove.Size = New System.Drawing.Size(152, 22)
        Me.RoomRemove.Text = "Remove Room"
        '
        'nudDefaultChildren
        '
        Me.nudDefaultChildren.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDefaultChildren.Location = New System.Drawing.Point(139, 492)
        Me.nudDefaultChildren.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDefaultChildren.Name = "nudDefaultChildren"
        Me.nudDefaultChildren.Size = New System.Drawing.Size(69, 25)
        Me.nudDefaultChildren.TabIndex = 13
        Me.nudDefaultChildren.Tag = "1"
        Me.nudDefaultChildren.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDefaultAdults
        '
        Me.nudDefaultAdults.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDefaultAdults.Location = New System.Drawing.Point(139, 460)
        Me.nudDefaultAdults.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDefaultAdults.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDefaultAdults.Name = "nudDefaultAdults"
        Me.nudDefaultAdults.Size = New System.Drawing.Size(69, 25)
        Me.nudDefaultAdults.TabIndex = 9
        Me.nudDefaultAdults.Tag = "1"
        Me.nudDefaultAdults.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDefaultAdults.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMaxChildren
        '
        Me.nudMaxChildren.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMaxChildren.Location = New System.Drawing.Point(359, 491)
        Me.nudMaxChildren.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudMaxChildren.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxChildren.Name = "nudMaxChildren"
        Me.nudMaxChildren.Size = New System.Drawing.Size(69, 25)
        Me.nudMaxChildren.TabIndex = 15
        Me.nudMaxChildren.Tag = "1"
        Me.nudMaxChildren.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMaxChildren.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMaxAdults
        '
        Me.nudMaxAdults.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMaxAdults.Location = New System.Drawing.Point(359, 460)
        Me.nudMaxAdults.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudMaxAdults.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxAdults.Name = "nudMaxAdults"
        Me.nudMaxAdults.Size = New System.Drawing.Size(69, 25)
        Me.nudMaxAdults.TabIndex = 11
        Me.nudMaxAdults.Tag = "1"
        Me.nudMaxAdults.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMaxAdults.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblMaxChildren
        '
        Me.lblMaxChildren.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxChildren.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxChildren.Location = New System.Drawing.Point(214, 490)
        Me.lblMaxChildren.Name = "lblMaxChildren"
        Me.lblMaxChildren.Size = New System.Drawing.Size(143, 25)
        Me.lblMaxChildren.TabIndex = 14
        Me.lblMaxChildren.Text = "Ma&x Children"
        Me.lblMaxChildren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefaultChildren
        '
        Me.lblDefaultChildren.BackColor = System.Drawing.Color.Transparent
        Me.lblDefaultChildren.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultChildren.Location = New System.Drawing.Point(4, 491)
        Me.lblDefaultChildren.Name = "lblDefaultChildren"
        Me.lblDefaultChildren.Size = New System.Drawing.Size(133, 25)
        Me.lblDefaultChildren.TabIndex = 12
        Me.lblDefaultChildren.Text = "&Default Children"
        Me.lblDefaultChildren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMaxAdults
        '
        Me.lblMaxAdults.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxAdults.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxAdults.Location = New System.Drawing.Point(229, 458)
        Me.lblMaxAdults.Name = "lblMaxAdults"
        Me.lblMaxAdults.Size = New System.Drawing.Size(128, 25)
        Me.lblMaxAdults.TabIndex = 10
        Me.lblMaxAdults.Text = "&Max Adults"
        Me.lblMaxAdults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDefaultAdults
        '
        Me.lblDefaultAdults.BackColor = System.Drawing.Color.Transparent
        Me.lblDefaultAdults.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultAdults.Location = New System.Drawing.Point(7, 459)
        Me.lblDefaultAdults.Name = "lblDefaultAdults"
        Me.lblDefaultAdults.Size = New System.Drawing.Size(130, 25)
        Me.lblDefaultAdults.TabIndex = 8
        Me.lblDefaultAdults.Text = "Default &Adult(s)"
        Me.lblDefaultAdults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCategoryPrintTitle
        '
        Me.txtCategoryPrintTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategoryPrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoryPrintTitle.Location = New System.Drawing.Point(140, 65)
        Me.txtCategoryPrintTitle.MaxLength = 50
        Me.txtCategoryPrintTitle.Name = "txtCategoryPrintTitle"
        Me.txtCategoryPrintTitle.Size = New System.Drawing.Size(288, 25)
        Me.txtCategoryPrintTitle.TabIndex = 3
        '
        'lblCategoryPrintTitle
        '
        Me.lblCategoryPrintTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCategoryPrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoryPrintTitle.Location = New System.Drawing.Point(3, 65)
        Me.lblCategoryPrintTitle.Name = "lblCategoryPrintTitle"
        Me.lblCategoryPrintTitle.Size = New System.Drawing.Size(136, 25)
        Me.lblCategoryPrintTitle.TabIndex = 2
        Me.lblCategoryPrintTitle.Text = "Category &Print Title"
        Me.lblCategoryPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCategoryTitle
        '
        Me.txtCategoryTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategoryTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoryTitle.Location = New System.Drawing.Point(140, 31)
        Me.txtCategoryTitle.MaxLength = 50
        Me.txtCategoryTitle.Name = "txtCategoryTitle"
        Me.txtCategoryTitle.Size = New System.Drawing.Size(288, 25)
        Me.txtCategoryTitle.TabIndex = 1
        '
        'lblCategoryTitle
        '
        Me.lblCategoryTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCategoryTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoryTitle.Location = New System.Drawing.Point(3, 29)
        Me.lblCategoryTitle.Name = "lblCategoryTitle"
        Me.lblCategoryTitle.Size = New System.Drawing.Size(135, 25)
        Me.lblCategoryTitle.TabIndex = 0
        Me.lblCategoryTitle.Text = "&Category Title"
        Me.lblCategoryTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmsRemove
        '
        Me.cmsRemove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveToolStripMenuItem1})
        Me.cmsRemove.Name = "cmsRightClick"
        Me.cmsRemove.Size = New System.Drawing.Size(118, 26)
        '
        'RemoveToolStripMenuItem1
        '
        Me.RemoveToolStripMenuItem1.Name = "RemoveToolStripMenuItem1"
        Me.RemoveToolStripMenuItem1.Size = New System.Drawing.Size(117, 22)
        Me.RemoveToolStripMenuItem1.Text = "Remove"
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.Silver
        Me.pnlRight.Controls.Add(Me.lblUpdateTariff)
        Me.pnlRight.Controls.Add(Me.txtActualTariff)
        Me.pnlRight.Controls.Add(Me.txtAdditionalChildTariff)
        Me.pnlRight.Controls.Add(Me.txtSingleOccupancyTariff)
        Me.pnlRight.Controls.Add(Me.txtAdditionalAdultTariff)
        Me.pnlRight.Controls.Add(Me.cmbPriceListTitle)
        Me.pnlRight.Controls.Add(Me.lblSingleOccupancyTariff)
        Me.pnlRight.Controls.Add(Me.lblAdditionalChildTariff)
        Me.pnlRight.Controls.Add(Me.lblAdditionalAdultTariff)
        Me.pnlRight.Controls.Add(Me.lblActualTariff)
        Me.pnlRight.Controls.Add(Me.lblPriceListTitle)
        Me.pnlRight.Controls.Add(Me.dgvTariff)
        Me.pnlRight.Location = New System.Drawing.Point(529, 80)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(480, 550)
        Me.pnlRight.TabIndex = 2
        '
        'lblUpdateTariff
        '
        Me.lblUpdateTariff.BackColor = System.Drawing.Color.White
        Me.lblUpdateTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpdateTariff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdateTariff.Image = Global.DravoNix.My.Resources.Resources.WZSAVE11
        Me.lblUpdateTariff.Location = New System.Drawing.Point(453, 491)
        Me.lblUpdateTariff.Name = "lblUpdateTariff"
        Me.lblUpdateTariff.Size = New System.Drawing.Size(21, 26)
        Me.lblUpdateTariff.TabIndex = 11
        '
        'txtActualTariff
        '
        Me.txtActualTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActualTariff.Location = New System.Drawing.Point(169, 491)
        Me.txtActualTariff.MaxLength = 10
        Me.txtActualTariff.Name = "txtActualTariff"
        Me.txtActualTariff.Size = New System.Drawing.Size(75, 25)
        Me.txtActualTariff.TabIndex = 3
        Me.txtActualTariff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAdditionalChildTariff
        '
        Me.txtAdditionalChildTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdditionalChildTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionalChildTariff.Location = New System.Drawing.Point(321, 491)
        Me.txtAdditionalChildTariff.MaxLength = 10
        Me.txtAdditionalChildTariff.Name = "txtAdditionalChildTariff"
        Me.txtAdditionalChildTariff.Size = New System.Drawing.Size(75, 25)
        Me.txtAdditionalChildTariff.TabIndex = 7
        Me.txtAdditionalChildTariff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSingleOccupancyTariff
        '
        Me.txtSingleOccupancyTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSingleOccupancyTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSingleOccupancyTariff.Location = New System.Drawing.Point(397, 491)
        Me.txtSingleOccupancyTariff.MaxLength = 10
        Me.txtSingleOccupancyTariff.Name = "txtSingleOccupancyTariff"
        Me.txtSingleOccupancyTariff.Size = New System.Drawing.Size(55, 25)
        Me.txtSingleOccupancyTariff.TabIndex = 9
        Me.txtSingleOccupancyTariff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAdditionalAdultTariff
        '
        Me.txtAdditionalAdultTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdditionalAdultTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionalAdultTariff.Location = New System.Drawing.Point(245, 491)
        Me.txtAdditionalAdultTariff.MaxLength = 10
        Me.txtAdditionalAdultTariff.Name = "txtAdditionalAdultTariff"
        Me.txtAdditionalAdultTariff.Size = New System.Drawing.Size(75, 25)
        Me.txtAdditionalAdultTariff.TabIndex = 5
        Me.txtAdditionalAdultTariff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbPriceListTitle
        '
        Me.cmbPriceListTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceListTitle.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbPriceListTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPriceListTitle.FormattingEnabled = True
        Me.cmbPriceListTitle.Location = New System.Drawing.Point(7, 491)
        Me.cmbPriceListTitle.Name = "cmbPriceListTitle"
        Me.cmbPriceListTitle.Size = New System.Drawing.Size(160, 28)
        Me.cmbPriceListTitle.TabIndex = 1
        '
        'lblActualTariff
        '
        Me.lblActualTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblActualTariff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActualTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualTariff.ForeColor = System.Drawing.Color.White
        Me.lblActualTariff.Location = New System.Drawing.Point(168, 29)
        Me.lblActualTariff.Name = "lblActualTariff"
        Me.lblActualTariff.Size = New System.Drawing.Size(75, 24)
        Me.lblActualTariff.TabIndex = 2
        Me.lblActualTariff.Tag = "-1"
        Me.lblActualTariff.Text = "Tarif&f"
        Me.lblActualTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPriceListTitle
        '
        Me.lblPriceListTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblPriceListTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPriceListTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceListTitle.ForeColor = System.Drawing.Color.White
        Me.lblPriceListTitle.Location = New System.Drawing.Point(7, 29)
        Me.lblPriceListTitle.Name = "lblPriceListTitle"
        Me.lblPriceListTitle.Size = New System.Drawing.Size(160, 24)
        Me.lblPriceListTitle.TabIndex = 0
        Me.lblPriceListTitle.Tag = "-1"
        Me.lblPriceListTitle.Text = "&Tariff Title"
        Me.lblPriceListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvTariff
        '
        Me.dgvTariff.AllowUserToAddRows = False
        Me.dgvTariff.AllowUserToDeleteRows = False
        Me.dgvTariff.AllowUserToResizeColumns = False
        Me.dgvTariff.AllowUserToResizeRows = False
        Me.dgvTariff.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvTariff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTariff.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvTariff.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvTariff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTariff.ColumnHeadersVisible = False
        Me.dgvTariff.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTariffAutoID, Me.colRoomCategoryAutoID, Me.colPropertyID, Me.colPriceListTitleID, Me.colRoomCategoryID, Me.colPriceListTitle, Me.colActualTariff, Me.colAdditionalAdultTariff, Me.colAdditionalChildTariff, Me.colSingleOccupancyTariff, Me.colIsDeleted})
        Me.dgvTariff.ContextMenuStrip = Me.cmsRemove
        Me.dgvTariff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvTariff.EnableHeadersVisualStyles = False
        Me.dgvTariff.Location = New System.Drawing.Point(7, 55)
        Me.dgvTariff.MultiSelect = False
        Me.dgvTariff.Name = "dgvTariff"
        Me.dgvTariff.ReadOnly = True
        Me.dgvTariff.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvTariff.RowHeadersVisible = False
        Me.dgvTariff.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvTariff.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvTariff.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTariff.Size = New System.Drawing.Size(465, 434)
        Me.dgvTariff.TabIndex = 10
        Me.dgvTariff.TabStop = False
        '
        'colTariffAutoID
        '
        Me.colTariffAutoID.DataPropertyName = "TariffAutoID"
        Me.colTariffAutoID.HeaderText = "TariffAutoID"
        Me.colTariffAutoID.Name = "colTariffAutoID"
        Me.colTariffAutoID.ReadOnly = True
        Me.colTariffAutoID.Visible = False
        Me.colTariffAutoID.Width = 5
        '
        'colRoomCategoryAutoID
        '
        Me.colRoomCategoryAutoID.DataPropertyName = "RoomCategoryAutoID"
        Me.colRoomCategoryAutoID.HeaderText = "RoomCategoryAutoID"
        Me.colRoomCategoryAutoID.Name = "colRoomCategoryAutoID"
        Me.colRoomCategoryAutoID.ReadOnly = True
        Me.colRoomCategoryAutoID.Visible = False
        Me.colRoomCategoryAutoID.Width = 5
        '
        'colPropertyID
        '
        Me.colPropertyID.DataPropertyName = "PropertyID"
        Me.colPropertyID.HeaderText = "PropertyID"
        Me.colPropertyID.Name = "colPropertyID"
        Me.colPropertyID.ReadOnly = True
        Me.colPropertyID.Visible = False
        Me.colPropertyID.Width = 5
        '
        'colPriceListTitleID
        '
        Me.colPriceListTitleID.DataPropertyName = "PriceListTitleID"
        Me.colPriceListTitleID.HeaderText = "PriceListTitleID"
        Me.colPriceListTitleID.Name = "colPriceListTitleID"
        Me.colPriceListTitleID.ReadOnly = True
        Me.colPriceListTitleID.Visible = False
        Me.colPriceListTitleID.Width = 5
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.ReadOnly = True
        Me.colRoomCategoryID.Visible = False
        Me.colRoomCategoryID.Width = 5
        '
        'colPriceListTitle
        '
        Me.colPriceListTitle.DataPropertyName = "PriceListTitle"
        Me.colPriceListTitle.HeaderText = "PriceListTitle"
        Me.colPriceListTitle.Name = "colPriceListTitle"
        Me.colPriceListTitle.ReadOnly = True
        Me.colPriceListTitle.Width = 160
        '
        'colActualTariff
        '
        Me.colActualTariff.DataPropertyName = "ActualTariff"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colActualTariff.DefaultCellStyle = DataGridViewCellStyle8
        Me.colActualTariff.HeaderText = "ActualTariff"
        Me.colActualTariff.Name = "colActualTariff"
        Me.colActualTariff.ReadOnly = True
        Me.colActualTariff.Width = 76
        '
        'colAdditionalAdultTariff
        '
        Me.colAdditionalAdultTariff.DataPropertyName = "AdditionalAdultTariff"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdditionalAdultTariff.DefaultCellStyle = DataGridViewCellStyle9
        Me.colAdditionalAdultTariff.HeaderText = "AdditionalAdultTariff"
        Me.colAdditionalAdultTariff.Name = "colAdditionalAdultTariff"
        Me.colAdditionalAdultTariff.ReadOnly = True
        Me.colAdditionalAdultTariff.Width = 76
        '
        'colAdditionalChildTariff
        '
        Me.colAdditionalChildTariff.DataPropertyName = "AdditionalChildTariff"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdditionalChildTariff.DefaultCellStyle = DataGridViewCellStyle10
        Me.colAdditionalChildTariff.HeaderText = "AdditionalChildTariff"
        Me.colAdditionalChildTariff.Name = "colAdditionalChildTariff"
        Me.colAdditionalChildTariff.ReadOnly = True
        Me.colAdditionalChildTariff.Width = 76
        '
        'colSingleOccupancyTariff
        '
        Me.colSingleOccupancyTariff.DataPropertyName = "SingleOccupancyTariff"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSingleOccupancyTariff.DefaultCellStyle = DataGridViewCellStyle11
        Me.colSingleOccupancyTariff.HeaderText = "SingleOccupancyTariff"
        Me.colSingleOccupancyTariff.Name = "colSingleOccupancyTariff"
        Me.colSingleOccupancyTariff.ReadOnly = True
        Me.colSingleOccupancyTariff.Width = 76
        '
        'colIsDeleted
        '
        Me.colIsDeleted.DataPropertyName = "IsDeleted"
        Me.colIsDeleted.HeaderText = "IsDeleted"
        Me.colIsDeleted.Name = "colIsDeleted"
        Me.colIsDeleted.ReadOnly = True
        Me.colIsDeleted.Visible = False
        Me.colIsDeleted.Width = 5
        '
        'frmRoomSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmRoomSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Room Setup"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        CType(Me.dgvRoomTitles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsRooms.ResumeLayout(False)
        CType(Me.nudDefaultChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDefaultAdults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxAdults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsRemove.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        CType(Me.dgvTariff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents lblSingleOccupancyTariff As System.Windows.Forms.Label
    Friend WithEvents lblAdditionalChildTariff As System.Windows.Forms.Label
    Friend WithEvents lblAdditionalAdultTariff As System.Windows.Forms.Label
    Friend WithEvents lblActualTariff As System.Windows.Forms.Label
    Friend WithEvents lblPriceListTitle As System.Windows.Forms.Label
    Friend WithEvents dgvTariff As System.Windows.Forms.DataGridView
    Friend WithEvents txtCategoryPrintTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryPrintTitle As System.Windows.Forms.Label
    Friend WithEvents txtCategoryTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryTitle As System.Windows.Forms.Label
    Friend WithEvents txtActualTariff As System.Windows.Forms.TextBox
    Friend WithEvents txtAdditionalChildTariff As System.Windows.Forms.TextBox
    Friend WithEvents txtSingleOccupancyTariff As System.Windows.Forms.TextBox
    Friend WithEvents txtAdditionalAdultTariff As System.Windows.Forms.TextBox
    Friend WithEvents cmbPriceListTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaxChildren As System.Windows.Forms.Label
    Friend WithEvents lblDefaultChildren As System.Windows.Forms.Label
    Friend WithEvents lblMaxAdults As System.Windows.Forms.Label
    Friend WithEvents lblDefaultAdults As System.Windows.Forms.Label
    Friend WithEvents lblUpdateTariff As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmsRemove As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents nudMaxAdults As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDefaultChildren As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDefaultAdults As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxChildren As System.Windows.Forms.NumericUpDown
    Friend WithEvents colTariffAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPropertyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriceListTitleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriceListTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActualTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdditionalAdultTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdditionalChildTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSingleOccupancyTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsDeleted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents lblPriceList As System.Windows.Forms.Label
    Friend WithEvents lblSaveRoomTitle As System.Windows.Forms.Label
    Friend WithEvents txtRoomTitle As System.Windows.Forms.TextBox
    Friend WithEvents dgvRoomTitles As System.Windows.Forms.DataGridView
    Friend WithEvents lblRoomCount As System.Windows.Forms.Label
    Friend WithEvents cmsRooms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RoomHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoomRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsHidden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsBlocked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomPropertyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryAutoID1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsDeleted1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsDirty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckOutDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckOutReferenceAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsUpdated As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
