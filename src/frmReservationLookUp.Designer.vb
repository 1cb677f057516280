<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationLookUp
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
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationLookUp))
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblHistory = New System.Windows.Forms.Label
        Me.lblPrint = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ttREservationList = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearch = New System.Windows.Forms.Button
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkCanceled = New System.Windows.Forms.CheckBox
        Me.chkAutoExpire = New System.Windows.Forms.CheckBox
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblTotalCount = New System.Windows.Forms.Label
        Me.lblRooms = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblRoomCategory = New System.Windows.Forms.Label
        Me.lblBookingName = New System.Windows.Forms.Label
        Me.lblArrival = New System.Windows.Forms.Label
        Me.lblDeparture = New System.Windows.Forms.Label
        Me.dgvReservationLookUp = New System.Windows.Forms.DataGridView
        Me.colBookingName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomCategory = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRooms = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArrival = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDeparture = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCompany = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomStatusID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlFooter.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvReservationLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblHistory)
        Me.pnlFooter.Controls.Add(Me.lblPrint)
        Me.pnlFooter.Controls.Add(Me.lblAccount)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 3
        '
        'lblHistory
        '
        Me.lblHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHistory.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistory.Image = My.Resources.Resources.Excel
        Me.lblHistory.Location = New System.Drawing.Point(948, 0)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.Size = New System.Drawing.Size(70, 70)
        Me.lblHistory.TabIndex = 3
        Me.ttREservationList.SetToolTip(Me.lblHistory, "Excel Report [Ctrl + E]")
        '
        'lblPrint
        '
        Me.lblPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrint.Image = My.Resources.Resources.Print
        Me.lblPrint.Location = New System.Drawing.Point(140, 0)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(70, 70)
        Me.lblPrint.TabIndex = 2
        Me.ttREservationList.SetToolTip(Me.lblPrint, "Print Invoice [Ctrl + P]")
        '
        'lblAccount
        '
        Me.lblAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAccount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Image = My.Resources.Resources.Calculator
        Me.lblAccount.Location = New System.Drawing.Point(70, 0)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(70, 70)
        Me.lblAccount.TabIndex = 1
        Me.ttREservationList.SetToolTip(Me.lblAccount, "Manage Account [Ctrl + D]")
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
        Me.ttREservationList.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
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
        Me.lblTitle.Size = New System.Drawing.Size(503, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Reservation Lookup"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ttREservationList
        '
        Me.ttREservationList.IsBalloon = True
        '
        'lblSearch
        '
        Me.lblSearch.BackColor = System.Drawing.Color.White
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSearch.Image = My.Resources.Resources.WZFIND
        Me.lblSearch.Location = New System.Drawing.Point(242, 23)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(22, 25)
        Me.lblSearch.TabIndex = 1
        Me.ttREservationList.SetToolTip(Me.lblSearch, "Search [Ctrl + F]")
        Me.lblSearch.UseVisualStyleBackColor = False
        '
        'lblToDate
        '
        Me.lblToDate.BackColor = System.Drawing.Color.White
        Me.lblToDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblToDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.Location = New System.Drawing.Point(166, 20)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(150, 30)
        Me.lblToDate.TabIndex = 1
        Me.lblToDate.Text = "..."
        Me.lblToDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttREservationList.SetToolTip(Me.lblToDate, "Select Date [Ctrl + 2]")
        '
        'lblFromDate
        '
        Me.lblFromDate.BackColor = System.Drawing.Color.White
        Me.lblFromDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFromDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDate.Location = New System.Drawing.Point(10, 20)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(150, 30)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "..."
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttREservationList.SetToolTip(Me.lblFromDate, "Select Date [Ctrl + 1]")
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.Panel1)
        Me.pnlHeader.Controls.Add(Me.pnlSearch)
        Me.pnlHeader.Controls.Add(Me.lblToDate)
        Me.pnlHeader.Controls.Add(Me.lblFromDate)
        Me.pnlHeader.Location = New System.Drawing.Point(23, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 70)
        Me.pnlHeader.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkCanceled)
        Me.Panel1.Controls.Add(Me.chkAutoExpire)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(431, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 70)
        Me.Panel1.TabIndex = 4
        '
        'chkCanceled
        '
        Me.chkCanceled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCanceled.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCanceled.Location = New System.Drawing.Point(66, 38)
        Me.chkCanceled.Name = "chkCanceled"
        Me.chkCanceled.Size = New System.Drawing.Size(212, 24)
        Me.chkCanceled.TabIndex = 10
        Me.chkCanceled.Text = "Include &Canceled"
        Me.chkCanceled.UseVisualStyleBackColor = True
        '
        'chkAutoExpire
        '
        Me.chkAutoExpire.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAutoExpire.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoExpire.Location = New System.Drawing.Point(66, 8)
        Me.chkAutoExpire.Name = "chkAutoExpire"
        Me.chkAutoExpire.Size = New System.Drawing.Size(212, 24)
        Me.chkAutoExpire.TabIndex = 2
        Me.chkAutoExpire.Text = "Include Auto &Expired"
        Me.chkAutoExpire.UseVisualStyleBackColor = True
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSearch.Location = New System.Drawing.Point(711, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(275, 70)
        Me.pnlSearch.TabIndex = 3
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(3, 23)
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(238, 25)
        Me.txtSearch.TabIndex = 0
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.lblCompany)
        Me.pnlMain.Controls.Add(Me.lblTotalCount)
        Me.pnlMain.Controls.Add(Me.lblRooms)
        Me.pnlMain.Controls.Add(Me.lblStatus)
        Me.pnlMain.Controls.Add(Me.lblRoomCategory)
        Me.pnlMain.Controls.Add(Me.lblBookingName)
        Me.pnlMain.Controls.Add(Me.lblArrival)
        Me.pnlMain.Controls.Add(Me.lblDeparture)
        Me.pnlMain.Controls.Add(Me.dgvReservationLookUp)
        Me.pnlMain.Location = New System.Drawing.Point(23, 155)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 475)
        Me.pnlMain.TabIndex = 2
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.Maroon
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCompany.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompany.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCompany.ForeColor = System.Drawing.Color.Transparent
        Me.lblCompany.Location = New System.Drawing.Point(841, 8)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(133, 25)
        Me.lblCompany.TabIndex = 9
        Me.lblCompany.Tag = "0"
        Me.lblCompany.Text = "Company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTotalCount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotalCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCount.ForeColor = System.Drawing.Color.Black
        Me.lblTotalCount.Location = New System.Drawing.Point(0, 450)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(986, 25)
        Me.lblTotalCount.TabIndex = 6
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRooms
        '
        Me.lblRooms.BackColor = System.Drawing.Color.Maroon
        Me.lblRooms.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRooms.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRooms.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRooms.ForeColor = System.Drawing.Color.Transparent
        Me.lblRooms.Location = New System.Drawing.Point(405, 8)
        Me.lblRooms.Name = "lblRooms"
        Me.lblRooms.Size = New System.Drawing.Size(65, 25)
        Me.lblRooms.TabIndex = 8
        Me.lblRooms.Tag = "0"
        Me.lblRooms.Text = "Rooms"
        Me.lblRooms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Maroon
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStatus.ForeColor = System.Drawing.Color.Transparent
        Me.lblStatus.Location = New System.Drawing.Point(715, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(125, 25)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Tag = "0"
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoomCategory
        '
        Me.lblRoomCategory.BackColor = System.Drawing.Color.Maroon
        Me.lblRoomCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomCategory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRoomCategory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRoomCategory.ForeColor = System.Drawing.Color.Transparent
        Me.lblRoomCategory.Location = New System.Drawing.Point(233, 8)
        Me.lblRoomCategory.Name = "lblRoomCategory"
        Me.lblRoomCategory.Size = New System.Drawing.Size(171, 25)
        Me.lblRoomCategory.TabIndex = 1
        Me.lblRoomCategory.Tag = "0"
        Me.lblRoomCategory.Text = "Room Category"
        Me.lblRoomCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBookingName
        '
        Me.lblBookingName.BackColor = System.Drawing.Color.Maroon
        Me.lblBookingName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBookingName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBookingName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBookingName.ForeColor = System.Drawing.Color.Transparent
        Me.lblBookingName.Location = New System.Drawing.Point(11, 8)
        Me.lblBookingName.Name = "lblBookingName"
        Me.lblBookingName.Size = New System.Drawing.Size(221, 25)
        Me.lblBookingName.TabIndex = 2
        Me.lblBookingName.Tag = "0"
        Me.lblBookingName.Text = "Booking Name"
        Me.lblBookingName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblArrival
        '
        Me.lblArrival.BackColor = System.Drawing.Color.Maroon
        Me.lblArrival.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblArrival.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblArrival.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblArrival.ForeColor = System.Drawing.Color.Transparent
        Me.lblArrival.Location = New System.Drawing.Point(471, 8)
        Me.lblArrival.Name = "lblArrival"
        Me.lblArrival.Size = New System.Drawing.Size(121, 25)
        Me.lblArrival.TabIndex = 3
        Me.lblArrival.Tag = "0"
        Me.lblArrival.Text = "Arrival "
        Me.lblArrival.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeparture
        '
        Me.lblDeparture.BackColor = System.Drawing.Color.Maroon
        Me.lblDeparture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDeparture.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDeparture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDeparture.ForeColor = System.Drawing.Color.Transparent
        Me.lblDeparture.Location = New System.Drawing.Point(593, 8)
        Me.lblDeparture.Name = "lblDeparture"
        Me.lblDeparture.Size = New System.Drawing.Size(121, 25)
        Me.lblDeparture.TabIndex = 4
        Me.lblDeparture.Tag = "0"
        Me.lblDeparture.Text = "Departure"
        Me.lblDeparture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvReservationLookUp
        '
        Me.dgvReservationLookUp.AllowUserToAddRows = False
        Me.dgvReservationLookUp.AllowUserToDeleteRows = False
        Me.dgvReservationLookUp.AllowUserToResizeColumns = False
        Me.dgvReservationLookUp.AllowUserToResizeRows = False
        Me.dgvReservationLookUp.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvReservationLookUp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvReservationLookUp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvReservationLookUp.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationLookUp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvReservationLookUp.ColumnHeadersVisible = False
        Me.dgvReservationLookUp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBookingName, Me.colRoomCategory, Me.colRooms, Me.colArrival, Me.colDeparture, Me.colStatus, Me.colCompany, Me.colReservationMAutoID, Me.colReservationTypeID, Me.colReservationNumber, Me.colBalance, Me.colRoomStatusID})
        Me.dgvReservationLookUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvReservationLookUp.EnableHeadersVisualStyles = False
        Me.dgvReservationLookUp.Location = New System.Drawing.Point(14, 34)
        Me.dgvReservationLookUp.MultiSelect = False
        Me.dgvReservationLookUp.Name = "dgvReservationLookUp"
        Me.dgvReservationLookUp.ReadOnly = True
        Me.dgvReservationLookUp.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationLookUp.RowHeadersVisible = False
        Me.dgvReservationLookUp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvReservationLookUp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvReservationLookUp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvReservationLookUp.Size = New System.Drawing.Size(960, 426)
        Me.dgvReservationLookUp.TabIndex = 5
        Me.dgvReservationLookUp.TabStop = False
        '
        'colBookingName
        '
        Me.colBookingName.DataPropertyName = "Booking Name"
        Me.colBookingName.HeaderText = "BookingName"
        Me.colBookingName.Name = "colBookingName"
        Me.colBookingName.ReadOnly = True
        Me.colBookingName.Width = 312
        '
        'colRoomCategory
        '
        Me.colRoomCategory.DataPropertyName = "Room Category"
        Me.colRoomCategory.HeaderText = "Room Category"
        Me.colRoomCategory.Name = "colRoomCategory"
        Me.colRoomCategory.ReadOnly = True
        Me.colRoomCategory.Width = 214
        '
        'colRooms
        '
        Me.colRooms.DataPropertyName = "Rooms"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRooms.DefaultCellStyle = DataGridViewCellStyle1
        Me.colRooms.HeaderText = "Rooms"
        Me.colRooms.Name = "colRooms"
        Me.colRooms.ReadOnly = True
        '
        'colArrival
        '
        Me.colArrival.DataPropertyName = "Arrival Time"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "dd MMM yyyy"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colArrival.DefaultCellStyle = DataGridViewCellStyle2
        Me.colArrival.HeaderText = "Arrival"
        Me.colArrival.Name = "colArrival"
        Me.colArrival.ReadOnly = True
        Me.colArrival.Width = 155
        '
        'colDeparture
        '
        Me.colDeparture.DataPropertyName = "Departure Time"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd MMM yyyy"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colDeparture.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDeparture.HeaderText = "Departure"
        Me.colDeparture.Name = "colDeparture"
        Me.colDeparture.ReadOnly = True
        Me.colDeparture.Width = 155
        '
        'colStatus
        '
        Me.colStatus.DataPropertyName = "Status"
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        '
        'colCompany
        '
        Me.colCompany.DataPropertyName = "Company"
        Me.colCompany.HeaderText = "Company"
        Me.colCompany.Name = "colCompany"
        Me.colCompany.ReadOnly = True
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'colReservationTypeID
        '
        Me.colReservationTypeID.DataPropertyName = "ReservationTypeID"
        Me.colReservationTypeID.HeaderText = "ReservationTypeID"
        Me.colReservationTypeID.Name = "colReservationTypeID"
        Me.colReservationTypeID.ReadOnly = True
        Me.colReservationTypeID.Visible = False
        '
        'colReservationNumber
        '
        Me.colReservationNumber.DataPropertyName = "ReservationNumber"
        Me.colReservationNumber.HeaderText = "ReservationNumber"
        Me.colReservationNumber.Name = "colReservationNumber"
        Me.colReservationNumber.ReadOnly = True
        Me.colReservationNumber.Visible = False
        '
        'colBalance
        '
        Me.colBalance.DataPropertyName = "Balance"
        Me.colBalance.HeaderText = "Balance"
        Me.colBalance.Name = "colBalance"
        Me.colBalance.ReadOnly = True
        Me.colBalance.Visible = False
        '
        'colRoomStatusID
        '
        Me.colRoomStatusID.DataPropertyName = "RoomStatusID"
        Me.colRoomStatusID.HeaderText = "RoomStatusID"
        Me.colRoomStatusID.Name = "colRoomStatusID"
        Me.colRoomStatusID.ReadOnly = True
        Me.colRoomStatusID.Visible = False
        '
        'frmReservationLookUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReservationLookUp"
        Me.Text = "Reservation Lookup"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvReservationLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ttREservationList As System.Windows.Forms.ToolTip
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblRoomCategory As System.Windows.Forms.Label
    Friend WithEvents lblBookingName As System.Windows.Forms.Label
    Friend WithEvents lblArrival As System.Windows.Forms.Label
    Friend WithEvents lblDeparture As System.Windows.Forms.Label
    Friend WithEvents dgvReservationLookUp As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotalCount As System.Windows.Forms.Label
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Button
    Friend WithEvents lblRooms As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblHistory As System.Windows.Forms.Label
    Friend WithEvents chkAutoExpire As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanceled As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colBookingName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRooms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArrival As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeparture As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomStatusID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
