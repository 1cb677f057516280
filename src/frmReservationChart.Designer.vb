<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationChart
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationChart))
        Me.pnlReservationChart = New System.Windows.Forms.Panel
        Me.lblcolScroll = New System.Windows.Forms.Label
        Me.lblTariff = New System.Windows.Forms.Label
        Me.dgvRservationChart = New System.Windows.Forms.DataGridView
        Me.colSerialNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAvailableRooms = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colConfirmed = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colConfirmedWaiting = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTentative = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCheckIn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTariff = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScroll = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblCheckedIn = New System.Windows.Forms.Label
        Me.lblTentative = New System.Windows.Forms.Label
        Me.lblConfirmedWaiting = New System.Windows.Forms.Label
        Me.lblConfirmed = New System.Windows.Forms.Label
        Me.lblAvailableRooms = New System.Windows.Forms.Label
        Me.lblReservationDate = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblReservationChartSheet = New System.Windows.Forms.Label
        Me.lblExploreReport = New System.Windows.Forms.Label
        Me.lblRefresh = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.ttReservationChart = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblNavigateNext = New System.Windows.Forms.Label
        Me.lblNavigatePrevious = New System.Windows.Forms.Label
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.nudSearch = New System.Windows.Forms.NumericUpDown
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblCategoryTitle = New System.Windows.Forms.Label
        Me.lblSearchRooms = New System.Windows.Forms.Label
        Me.lblReservationClassicChart = New System.Windows.Forms.Label
        Me.pnlReservationChart.SuspendLayout()
        CType(Me.dgvRservationChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        CType(Me.nudSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlReservationChart
        '
        Me.pnlReservationChart.Controls.Add(Me.lblcolScroll)
        Me.pnlReservationChart.Controls.Add(Me.lblTariff)
        Me.pnlReservationChart.Controls.Add(Me.dgvRservationChart)
        Me.pnlReservationChart.Controls.Add(Me.lblCheckedIn)
        Me.pnlReservationChart.Controls.Add(Me.lblTentative)
        Me.pnlReservationChart.Controls.Add(Me.lblConfirmedWaiting)
        Me.pnlReservationChart.Controls.Add(Me.lblConfirmed)
        Me.pnlReservationChart.Controls.Add(Me.lblAvailableRooms)
        Me.pnlReservationChart.Controls.Add(Me.lblReservationDate)
        Me.pnlReservationChart.Location = New System.Drawing.Point(23, 155)
        Me.pnlReservationChart.Name = "pnlReservationChart"
        Me.pnlReservationChart.Size = New System.Drawing.Size(986, 475)
        Me.pnlReservationChart.TabIndex = 2
        '
        'lblcolScroll
        '
        Me.lblcolScroll.BackColor = System.Drawing.Color.Maroon
        Me.lblcolScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolScroll.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolScroll.ForeColor = System.Drawing.Color.White
        Me.lblcolScroll.Location = New System.Drawing.Point(940, -2)
        Me.lblcolScroll.Name = "lblcolScroll"
        Me.lblcolScroll.Size = New System.Drawing.Size(35, 24)
        Me.lblcolScroll.TabIndex = 8
        Me.lblcolScroll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTariff
        '
        Me.lblTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblTariff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTariff.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTariff.ForeColor = System.Drawing.Color.White
        Me.lblTariff.Location = New System.Drawing.Point(816, 8)
        Me.lblTariff.Name = "lblTariff"
        Me.lblTariff.Size = New System.Drawing.Size(159, 24)
        Me.lblTariff.TabIndex = 6
        Me.lblTariff.Text = "Tariff"
        Me.lblTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvRservationChart
        '
        Me.dgvRservationChart.AllowUserToAddRows = False
        Me.dgvRservationChart.AllowUserToDeleteRows = False
        Me.dgvRservationChart.AllowUserToResizeColumns = False
        Me.dgvRservationChart.AllowUserToResizeRows = False
        Me.dgvRservationChart.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvRservationChart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRservationChart.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvRservationChart.ColumnHeadersVisible = False
        Me.dgvRservationChart.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSerialNumber, Me.colReservationDate, Me.colAvailableRooms, Me.colConfirmed, Me.colConfirmedWaiting, Me.colTentative, Me.colCheckIn, Me.colTariff, Me.colScroll})
        Me.dgvRservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRservationChart.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRservationChart.Location = New System.Drawing.Point(13, 33)
        Me.dgvRservationChart.MultiSelect = False
        Me.dgvRservationChart.Name = "dgvRservationChart"
        Me.dgvRservationChart.ReadOnly = True
        Me.dgvRservationChart.RowHeadersVisible = False
        Me.dgvRservationChart.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvRservationChart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvRservationChart.Size = New System.Drawing.Size(962, 393)
        Me.dgvRservationChart.TabIndex = 7
        Me.dgvRservationChart.TabStop = False
        '
        'colSerialNumber
        '
        Me.colSerialNumber.DataPropertyName = "SerialNumber"
        DataGridViewCellStyle1.NullValue = "1"
        Me.colSerialNumber.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSerialNumber.HeaderText = "SerialNumber"
        Me.colSerialNumber.Name = "colSerialNumber"
        Me.colSerialNumber.ReadOnly = True
        Me.colSerialNumber.Visible = False
        '
        'colReservationDate
        '
        Me.colReservationDate.DataPropertyName = "Reservation Date"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colReservationDate.DefaultCellStyle = DataGridViewCellStyle2
        Me.colReservationDate.HeaderText = "ReservationDate"
        Me.colReservationDate.Name = "colReservationDate"
        Me.colReservationDate.ReadOnly = True
        Me.colReservationDate.Width = 182
        '
        'colAvailableRooms
        '
        Me.colAvailableRooms.DataPropertyName = "Available Rooms"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAvailableRooms.DefaultCellStyle = DataGridViewCellStyle3
        Me.colAvailableRooms.HeaderText = "AvailableRooms"
        Me.colAvailableRooms.Name = "colAvailableRooms"
        Me.colAvailableRooms.ReadOnly = True
        Me.colAvailableRooms.Width = 124
        '
        'colConfirmed
        '
        Me.colConfirmed.DataPropertyName = "Confirmed"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colConfirmed.DefaultCellStyle = DataGridViewCellStyle4
        Me.colConfirmed.HeaderText = "Confirmed"
        Me.colConfirmed.Name = "colConfirmed"
        Me.colConfirmed.ReadOnly = True
        Me.colConfirmed.Width = 124
        '
        'colConfirmedWaiting
        '
        Me.colConfirmedWaiting.DataPropertyName = "Confirmed Waiting"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colConfirmedWaiting.DefaultCellStyle = DataGridViewCellStyle5
        Me.colConfirmedWaiting.HeaderText = "ConfirmedWaiting"
        Me.colConfirmedWaiting.Name = "colConfirmedWaiting"
        Me.colConfirmedWaiting.ReadOnly = True
        Me.colConfirmedWaiting.Visible = False
        Me.colConfirmedWaiting.Width = 124
        '
        'colTentative
        '
        Me.colTentative.DataPropertyName = "Tentative"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTentative.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTentative.HeaderText = "Tentative"
        Me.colTentative.Name = "colTentative"
        Me.colTentative.ReadOnly = True
        Me.colTentative.Width = 124
        '
        'colCheckIn
        '
        Me.colCheckIn.DataPropertyName = "CheckIn"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCheckIn.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCheckIn.HeaderText = "CheckIn"
        Me.colCheckIn.Name = "colCheckIn"
        Me.colCheckIn.ReadOnly = True
        Me.colCheckIn.Width = 124
        '
        'colTariff
        '
        Me.colTariff.DataPropertyName = "Tariff"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "##,##,##,##0.00"
        Me.colTariff.DefaultCellStyle = DataGridViewCellStyle8
        Me.colTariff.HeaderText = "Tariff"
        Me.colTariff.Name = "colTariff"
        Me.colTariff.ReadOnly = True
        Me.colTariff.Width = 160
        '
        'colScroll
        '
        Me.colScroll.HeaderText = "colScroll"
        Me.colScroll.Name = "colScroll"
        Me.colScroll.ReadOnly = True
        Me.colScroll.Visible = False
        '
        'lblCheckedIn
        '
        Me.lblCheckedIn.BackColor = System.Drawing.Color.Maroon
        Me.lblCheckedIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCheckedIn.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckedIn.ForeColor = System.Drawing.Color.White
        Me.lblCheckedIn.Location = New System.Drawing.Point(692, 8)
        Me.lblCheckedIn.Name = "lblCheckedIn"
        Me.lblCheckedIn.Size = New System.Drawing.Size(123, 24)
        Me.lblCheckedIn.TabIndex = 5
        Me.lblCheckedIn.Text = "Checked In"
        Me.lblCheckedIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTentative
        '
        Me.lblTentative.BackColor = System.Drawing.Color.Maroon
        Me.lblTentative.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTentative.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTentative.ForeColor = System.Drawing.Color.White
        Me.lblTentative.Location = New System.Drawing.Point(568, 8)
        Me.lblTentative.Name = "lblTentative"
        Me.lblTentative.Size = New System.Drawing.Size(123, 24)
        Me.lblTentative.TabIndex = 4
        Me.lblTentative.Text = "Tentative"
        Me.lblTentative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblConfirmedWaiting
        '
        Me.lblConfirmedWaiting.BackColor = System.Drawing.Color.Maroon
        Me.lblConfirmedWaiting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfirmedWaiting.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmedWaiting.ForeColor = System.Drawing.Color.White
        Me.lblConfirmedWaiting.Location = New System.Drawing.Point(444, 8)
        Me.lblConfirmedWaiting.Name = "lblConfirmedWaiting"
        Me.lblConfirmedWaiting.Size = New System.Drawing.Size(123, 24)
        Me.lblConfirmedWaiting.TabIndex = 3
        Me.lblConfirmedWaiting.Text = "Confirmed Waiting"
        Me.lblConfirmedWaiting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblConfirmedWaiting.Visible = False
        '
        'lblConfirmed
        '
        Me.lblConfirmed.BackColor = System.Drawing.Color.Maroon
        Me.lblConfirmed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfirmed.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmed.ForeColor = System.Drawing.Color.White
        Me.lblConfirmed.Location = New System.Drawing.Point(320, 8)
        Me.lblConfirmed.Name = "lblConfirmed"
        Me.lblConfirmed.Size = New System.Drawing.Size(123, 24)
        Me.lblConfirmed.TabIndex = 2
        Me.lblConfirmed.Text = "Confirmed"
        Me.lblConfirmed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAvailableRooms
        '
        Me.lblAvailableRooms.BackColor = System.Drawing.Color.Maroon
        Me.lblAvailableRooms.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvailableRooms.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailableRooms.ForeColor = System.Drawing.Color.White
        Me.lblAvailableRooms.Location = New System.Drawing.Point(196, 8)
        Me.lblAvailableRooms.Name = "lblAvailableRooms"
        Me.lblAvailableRooms.Size = New System.Drawing.Size(123, 24)
        Me.lblAvailableRooms.TabIndex = 1
        Me.lblAvailableRooms.Text = "Available Room"
        Me.lblAvailableRooms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationDate
        '
        Me.lblReservationDate.BackColor = System.Drawing.Color.Maroon
        Me.lblReservationDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationDate.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationDate.ForeColor = System.Drawing.Color.White
        Me.lblReservationDate.Location = New System.Drawing.Point(13, 8)
        Me.lblReservationDate.Name = "lblReservationDate"
        Me.lblReservationDate.Size = New System.Drawing.Size(182, 24)
        Me.lblReservationDate.TabIndex = 0
        Me.lblReservationDate.Tag = "0"
        Me.lblReservationDate.Text = "Reservation Date"
        Me.lblReservationDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lblTitle.Size = New System.Drawing.Size(578, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Reservation Chart"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblReservationClassicChart)
        Me.pnlFooter.Controls.Add(Me.lblReservationChartSheet)
        Me.pnlFooter.Controls.Add(Me.lblExploreReport)
        Me.pnlFooter.Controls.Add(Me.lblRefresh)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(210, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(668, 70)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationChartSheet
        '
        Me.lblReservationChartSheet.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationChartSheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationChartSheet.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReservationChartSheet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationChartSheet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationChartSheet.Image = CType(resources.GetObject("lblReservationChartSheet.Image"), System.Drawing.Image)
        Me.lblReservationChartSheet.Location = New System.Drawing.Point(878, 0)
        Me.lblReservationChartSheet.Name = "lblReservationChartSheet"
        Me.lblReservationChartSheet.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationChartSheet.TabIndex = 3
        Me.lblReservationChartSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblReservationChartSheet, "Reservation Chart [Ctrl + E]")
        '
        'lblExploreReport
        '
        Me.lblExploreReport.BackColor = System.Drawing.Color.Transparent
        Me.lblExploreReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExploreReport.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblExploreReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExploreReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExploreReport.Image = CType(resources.GetObject("lblExploreReport.Image"), System.Drawing.Image)
        Me.lblExploreReport.Location = New System.Drawing.Point(948, 0)
        Me.lblExploreReport.Name = "lblExploreReport"
        Me.lblExploreReport.Size = New System.Drawing.Size(70, 70)
        Me.lblExploreReport.TabIndex = 4
        Me.lblExploreReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblExploreReport, "Excel Reports [Ctrl + R]")
        '
        'lblRefresh
        '
        Me.lblRefresh.BackColor = System.Drawing.Color.Transparent
        Me.lblRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefresh.Image = CType(resources.GetObject("lblRefresh.Image"), System.Drawing.Image)
        Me.lblRefresh.Location = New System.Drawing.Point(70, 0)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(70, 70)
        Me.lblRefresh.TabIndex = 1
        Me.lblRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblRefresh, "Refresh [F5]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = CType(resources.GetObject("lblExit.Image"), System.Drawing.Image)
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        Me.ttReservationChart.IsBalloon = True
        '
        'lblNavigateNext
        '
        Me.lblNavigateNext.BackColor = System.Drawing.Color.Transparent
        Me.lblNavigateNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNavigateNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblNavigateNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNavigateNext.Image = CType(resources.GetObject("lblNavigateNext.Image"), System.Drawing.Image)
        Me.lblNavigateNext.Location = New System.Drawing.Point(916, 0)
        Me.lblNavigateNext.Name = "lblNavigateNext"
        Me.lblNavigateNext.Size = New System.Drawing.Size(70, 70)
        Me.lblNavigateNext.TabIndex = 6
        Me.lblNavigateNext.Tag = "1"
        Me.lblNavigateNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblNavigateNext, "Next Category")
        '
        'lblNavigatePrevious
        '
        Me.lblNavigatePrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblNavigatePrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNavigatePrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblNavigatePrevious.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNavigatePrevious.Image = CType(resources.GetObject("lblNavigatePrevious.Image"), System.Drawing.Image)
        Me.lblNavigatePrevious.Location = New System.Drawing.Point(541, 0)
        Me.lblNavigatePrevious.Name = "lblNavigatePrevious"
        Me.lblNavigatePrevious.Size = New System.Drawing.Size(70, 70)
        Me.lblNavigatePrevious.TabIndex = 4
        Me.lblNavigatePrevious.Tag = "-1"
        Me.lblNavigatePrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblNavigatePrevious, "Previous Category")
        '
        'lblToDate
        '
        Me.lblToDate.BackColor = System.Drawing.Color.White
        Me.lblToDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblToDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.Location = New System.Drawing.Point(169, 20)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(150, 30)
        Me.lblToDate.TabIndex = 1
        Me.lblToDate.Tag = "1"
        Me.lblToDate.Text = "..."
        Me.lblToDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblToDate, "To Date [Ctrl + 2]")
        '
        'lblFromDate
        '
        Me.lblFromDate.BackColor = System.Drawing.Color.White
        Me.lblFromDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFromDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDate.Location = New System.Drawing.Point(13, 20)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(150, 30)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "..."
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblFromDate, "From Date [Ctrl + 1]")
        '
        'nudSearch
        '
        Me.nudSearch.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSearch.Location = New System.Drawing.Point(325, 20)
        Me.nudSearch.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudSearch.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSearch.Name = "nudSearch"
        Me.nudSearch.Size = New System.Drawing.Size(55, 31)
        Me.nudSearch.TabIndex = 10
        Me.nudSearch.Tag = "1"
        Me.nudSearch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttReservationChart.SetToolTip(Me.nudSearch, "Search Available Rooms")
        Me.nudSearch.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblNavigatePrevious)
        Me.pnlHeader.Controls.Add(Me.lblCategoryTitle)
        Me.pnlHeader.Controls.Add(Me.lblNavigateNext)
        Me.pnlHeader.Controls.Add(Me.lblSearchRooms)
        Me.pnlHeader.Controls.Add(Me.nudSearch)
        Me.pnlHeader.Controls.Add(Me.lblToDate)
        Me.pnlHeader.Controls.Add(Me.lblFromDate)
        Me.pnlHeader.Location = New System.Drawing.Point(23, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 70)
        Me.pnlHeader.TabIndex = 1
        '
        'lblCategoryTitle
        '
        Me.lblCategoryTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCategoryTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCategoryTitle.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCategoryTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoryTitle.Location = New System.Drawing.Point(611, 0)
        Me.lblCategoryTitle.Name = "lblCategoryTitle"
        Me.lblCategoryTitle.Size = New System.Drawing.Size(305, 70)
        Me.lblCategoryTitle.TabIndex = 5
        Me.lblCategoryTitle.Tag = "1"
        Me.lblCategoryTitle.Text = "Select Category [ F7 ]"
        Me.lblCategoryTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearchRooms
        '
        Me.lblSearchRooms.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchRooms.Location = New System.Drawing.Point(387, 24)
        Me.lblSearchRooms.Name = "lblSearchRooms"
        Me.lblSearchRooms.Size = New System.Drawing.Size(55, 23)
        Me.lblSearchRooms.TabIndex = 11
        Me.lblSearchRooms.Text = "Rooms"
        Me.lblSearchRooms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReservationClassicChart
        '
        Me.lblReservationClassicChart.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationClassicChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationClassicChart.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReservationClassicChart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationClassicChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationClassicChart.Image = My.Resources.Resources.ReservationChart
        Me.lblReservationClassicChart.Location = New System.Drawing.Point(140, 0)
        Me.lblReservationClassicChart.Name = "lblReservationClassicChart"
        Me.lblReservationClassicChart.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationClassicChart.TabIndex = 5
        Me.lblReservationClassicChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationChart.SetToolTip(Me.lblReservationClassicChart, "Reservation Chart [F10]")
        '
        'frmReservationChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlReservationChart)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReservationChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation Chart"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlReservationChart.ResumeLayout(False)
        CType(Me.dgvRservationChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.nudSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlReservationChart As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ttReservationChart As System.Windows.Forms.ToolTip
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents lblReservationDate As System.Windows.Forms.Label
    Friend WithEvents lblCheckedIn As System.Windows.Forms.Label
    Friend WithEvents lblTentative As System.Windows.Forms.Label
    Friend WithEvents lblConfirmedWaiting As System.Windows.Forms.Label
    Friend WithEvents lblConfirmed As System.Windows.Forms.Label
    Friend WithEvents lblAvailableRooms As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lblNavigatePrevious As System.Windows.Forms.Label
    Friend WithEvents lblCategoryTitle As System.Windows.Forms.Label
    Friend WithEvents lblNavigateNext As System.Windows.Forms.Label
    Friend WithEvents lblExploreReport As System.Windows.Forms.Label
    Friend WithEvents lblReservationChartSheet As System.Windows.Forms.Label
    Friend WithEvents lblTariff As System.Windows.Forms.Label
    Friend WithEvents nudSearch As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSearchRooms As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgvRservationChart As System.Windows.Forms.DataGridView
    Friend WithEvents lblcolScroll As System.Windows.Forms.Label
    Friend WithEvents colSerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAvailableRooms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConfirmed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConfirmedWaiting As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTentative As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScroll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblReservationClassicChart As System.Windows.Forms.Label
End Class
