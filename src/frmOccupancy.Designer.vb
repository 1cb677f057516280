<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOccupancy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOccupancy))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlOccupancyCount = New System.Windows.Forms.Panel()
        Me.lblOutofOrder = New System.Windows.Forms.Label()
        Me.lblVacantCleanRoomCount = New System.Windows.Forms.Label()
        Me.lblExpectedCheckInCount = New System.Windows.Forms.Label()
        Me.lblContinueCount = New System.Windows.Forms.Label()
        Me.lblExpectedDepatureCount = New System.Windows.Forms.Label()
        Me.lblTodaysCheckInCount = New System.Windows.Forms.Label()
        Me.lblDirtyRoomCount = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblOccupancyView = New System.Windows.Forms.Label()
        Me.lblReservation = New System.Windows.Forms.Label()
        Me.pnlIcons = New System.Windows.Forms.Panel()
        Me.lblAnalysis = New System.Windows.Forms.Label()
        Me.lblPersonalAccount = New System.Windows.Forms.Label()
        Me.lblCheckOutLookup = New System.Windows.Forms.Label()
        Me.lblReservationLookup = New System.Windows.Forms.Label()
        Me.lblAssignRoom = New System.Windows.Forms.Label()
        Me.lblSettings = New System.Windows.Forms.Label()
        Me.lblShowHide = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblReservationChart = New System.Windows.Forms.Label()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.cmsSetRefreshTime = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSetRefreshTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.ttOccupancy = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblNext = New System.Windows.Forms.Label()
        Me.lblPrevious = New System.Windows.Forms.Label()
        Me.tmrOccupancy = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlOccupancyCount.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlIcons.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.cmsSetRefreshTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.pnlOccupancyCount)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1018, 80)
        Me.pnlTop.TabIndex = 0
        '
        'pnlOccupancyCount
        '
        Me.pnlOccupancyCount.Controls.Add(Me.lblOutofOrder)
        Me.pnlOccupancyCount.Controls.Add(Me.lblVacantCleanRoomCount)
        Me.pnlOccupancyCount.Controls.Add(Me.lblExpectedCheckInCount)
        Me.pnlOccupancyCount.Controls.Add(Me.lblContinueCount)
        Me.pnlOccupancyCount.Controls.Add(Me.lblExpectedDepatureCount)
        Me.pnlOccupancyCount.Controls.Add(Me.lblTodaysCheckInCount)
        Me.pnlOccupancyCount.Controls.Add(Me.lblDirtyRoomCount)
        Me.pnlOccupancyCount.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlOccupancyCount.Location = New System.Drawing.Point(615, 0)
        Me.pnlOccupancyCount.Name = "pnlOccupancyCount"
        Me.pnlOccupancyCount.Size = New System.Drawing.Size(303, 80)
        Me.pnlOccupancyCount.TabIndex = 105
        '
        'lblOutofOrder
        '
        Me.lblOutofOrder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOutofOrder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutofOrder.Location = New System.Drawing.Point(217, 23)
        Me.lblOutofOrder.Name = "lblOutofOrder"
        Me.lblOutofOrder.Size = New System.Drawing.Size(36, 36)
        Me.lblOutofOrder.TabIndex = 19
        Me.lblOutofOrder.Text = "0"
        Me.lblOutofOrder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVacantCleanRoomCount
        '
        Me.lblVacantCleanRoomCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVacantCleanRoomCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVacantCleanRoomCount.Location = New System.Drawing.Point(258, 23)
        Me.lblVacantCleanRoomCount.Name = "lblVacantCleanRoomCount"
        Me.lblVacantCleanRoomCount.Size = New System.Drawing.Size(36, 36)
        Me.lblVacantCleanRoomCount.TabIndex = 18
        Me.lblVacantCleanRoomCount.Text = "0"
        Me.lblVacantCleanRoomCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExpectedCheckInCount
        '
        Me.lblExpectedCheckInCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExpectedCheckInCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedCheckInCount.Location = New System.Drawing.Point(12, 23)
        Me.lblExpectedCheckInCount.Name = "lblExpectedCheckInCount"
        Me.lblExpectedCheckInCount.Size = New System.Drawing.Size(36, 36)
        Me.lblExpectedCheckInCount.TabIndex = 17
        Me.lblExpectedCheckInCount.Text = "0"
        Me.lblExpectedCheckInCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblContinueCount
        '
        Me.lblContinueCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblContinueCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContinueCount.Location = New System.Drawing.Point(94, 23)
        Me.lblContinueCount.Name = "lblContinueCount"
        Me.lblContinueCount.Size = New System.Drawing.Size(36, 36)
        Me.lblContinueCount.TabIndex = 16
        Me.lblContinueCount.Text = "0"
        Me.lblContinueCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExpectedDepatureCount
        '
        Me.lblExpectedDepatureCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExpectedDepatureCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedDepatureCount.Location = New System.Drawing.Point(135, 23)
        Me.lblExpectedDepatureCount.Name = "lblExpectedDepatureCount"
        Me.lblExpectedDepatureCount.Size = New System.Drawing.Size(36, 36)
        Me.lblExpectedDepatureCount.TabIndex = 15
        Me.lblExpectedDepatureCount.Text = "0"
        Me.lblExpectedDepatureCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTodaysCheckInCount
        '
        Me.lblTodaysCheckInCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTodaysCheckInCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTodaysCheckInCount.Location = New System.Drawing.Point(53, 23)
        Me.lblTodaysCheckInCount.Name = "lblTodaysCheckInCount"
        Me.lblTodaysCheckInCount.Size = New System.Drawing.Size(36, 36)
        Me.lblTodaysCheckInCount.TabIndex = 14
        Me.lblTodaysCheckInCount.Text = "0"
        Me.lblTodaysCheckInCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDirtyRoomCount
        '
        Me.lblDirtyRoomCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDirtyRoomCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirtyRoomCount.Location = New System.Drawing.Point(176, 23)
        Me.lblDirtyRoomCount.Name = "lblDirtyRoomCount"
        Me.lblDirtyRoomCount.Size = New System.Drawing.Size(36, 36)
        Me.lblDirtyRoomCount.TabIndex = 13
        Me.lblDirtyRoomCount.Text = "0"
        Me.lblDirtyRoomCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(918, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 104
        Me.picLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 27)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(247, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Occupancy Chart"
        Me.ttOccupancy.SetToolTip(Me.lblTitle, "Select Room [F2]")
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblOccupancyView)
        Me.pnlFooter.Controls.Add(Me.lblReservation)
        Me.pnlFooter.Controls.Add(Me.pnlIcons)
        Me.pnlFooter.Controls.Add(Me.lblShowHide)
        Me.pnlFooter.Controls.Add(Me.pnlSearch)
        Me.pnlFooter.Controls.Add(Me.lblReservationChart)
        Me.pnlFooter.Controls.Add(Me.lblRefresh)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 1
        '
        'lblOccupancyView
        '
        Me.lblOccupancyView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOccupancyView.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblOccupancyView.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccupancyView.Image = My.Resources.Resources.Print
        Me.lblOccupancyView.Location = New System.Drawing.Point(280, 0)
        Me.lblOccupancyView.Name = "lblOccupancyView"
        Me.lblOccupancyView.Size = New System.Drawing.Size(70, 70)
        Me.lblOccupancyView.TabIndex = 14
        Me.ttOccupancy.SetToolTip(Me.lblOccupancyView, "Occupancy Chart [Ctrl + O]")
        '
        'lblReservation
        '
        Me.lblReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservation.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReservation.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservation.Image = My.Resources.Resources.Reservation
        Me.lblReservation.Location = New System.Drawing.Point(210, 0)
        Me.lblReservation.Name = "lblReservation"
        Me.lblReservation.Size = New System.Drawing.Size(70, 70)
        Me.lblReservation.TabIndex = 13
        Me.ttOccupancy.SetToolTip(Me.lblReservation, "Reservation [F9]")
        '
        'pnlIcons
        '
        Me.pnlIcons.Controls.Add(Me.lblAnalysis)
        Me.pnlIcons.Controls.Add(Me.lblPersonalAccount)
        Me.pnlIcons.Controls.Add(Me.lblCheckOutLookup)
        Me.pnlIcons.Controls.Add(Me.lblReservationLookup)
        Me.pnlIcons.Controls.Add(Me.lblAssignRoom)
        Me.pnlIcons.Controls.Add(Me.lblSettings)
        Me.pnlIcons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlIcons.Location = New System.Drawing.Point(382, 0)
        Me.pnlIcons.Name = "pnlIcons"
        Me.pnlIcons.Size = New System.Drawing.Size(426, 70)
        Me.pnlIcons.TabIndex = 12
        Me.pnlIcons.Visible = False
        '
        'lblAnalysis
        '
        Me.lblAnalysis.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalysis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAnalysis.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAnalysis.Image = My.Resources.Resources.ReportDesigner
        Me.lblAnalysis.Location = New System.Drawing.Point(6, 0)
        Me.lblAnalysis.Name = "lblAnalysis"
        Me.lblAnalysis.Size = New System.Drawing.Size(70, 70)
        Me.lblAnalysis.TabIndex = 10
        Me.lblAnalysis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblAnalysis, "Analysis [F11]")
        '
        'lblPersonalAccount
        '
        Me.lblPersonalAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPersonalAccount.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPersonalAccount.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonalAccount.Image = My.Resources.Resources.Calculator
        Me.lblPersonalAccount.Location = New System.Drawing.Point(76, 0)
        Me.lblPersonalAccount.Name = "lblPersonalAccount"
        Me.lblPersonalAccount.Size = New System.Drawing.Size(70, 70)
        Me.lblPersonalAccount.TabIndex = 15
        Me.ttOccupancy.SetToolTip(Me.lblPersonalAccount, "Personal Accounts [Ctrl + D]")
        '
        'lblCheckOutLookup
        '
        Me.lblCheckOutLookup.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckOutLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckOutLookup.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCheckOutLookup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCheckOutLookup.Image = My.Resources.Resources.CheckOutLookup
        Me.lblCheckOutLookup.Location = New System.Drawing.Point(146, 0)
        Me.lblCheckOutLookup.Name = "lblCheckOutLookup"
        Me.lblCheckOutLookup.Size = New System.Drawing.Size(70, 70)
        Me.lblCheckOutLookup.TabIndex = 9
        Me.lblCheckOutLookup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblCheckOutLookup, "Check Out Lookup [F6]")
        '
        'lblReservationLookup
        '
        Me.lblReservationLookup.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationLookup.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReservationLookup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationLookup.Image = My.Resources.Resources.ReservationLookup1
        Me.lblReservationLookup.Location = New System.Drawing.Point(216, 0)
        Me.lblReservationLookup.Name = "lblReservationLookup"
        Me.lblReservationLookup.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationLookup.TabIndex = 6
        Me.lblReservationLookup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblReservationLookup, "Reservation Lookup [F7]")
        '
        'lblAssignRoom
        '
        Me.lblAssignRoom.BackColor = System.Drawing.Color.Transparent
        Me.lblAssignRoom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAssignRoom.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAssignRoom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAssignRoom.Image = My.Resources.Resources.AssignRooms
        Me.lblAssignRoom.Location = New System.Drawing.Point(286, 0)
        Me.lblAssignRoom.Name = "lblAssignRoom"
        Me.lblAssignRoom.Size = New System.Drawing.Size(70, 70)
        Me.lblAssignRoom.TabIndex = 7
        Me.lblAssignRoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblAssignRoom, "Assign Rooms [F8]")
        '
        'lblSettings
        '
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSettings.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSettings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSettings.Image = My.Resources.Resources.Configuration
        Me.lblSettings.Location = New System.Drawing.Point(356, 0)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(70, 70)
        Me.lblSettings.TabIndex = 8
        Me.lblSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblSettings, "Manage Settings [Ctrl + F12]")
        '
        'lblShowHide
        '
        Me.lblShowHide.BackColor = System.Drawing.Color.Transparent
        Me.lblShowHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblShowHide.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblShowHide.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblShowHide.Font = New System.Drawing.Font("Webdings", 39.75!)
        Me.lblShowHide.ForeColor = System.Drawing.Color.Transparent
        Me.lblShowHide.Location = New System.Drawing.Point(808, 0)
        Me.lblShowHide.Name = "lblShowHide"
        Me.lblShowHide.Size = New System.Drawing.Size(70, 70)
        Me.lblShowHide.TabIndex = 11
        Me.lblShowHide.Tag = "1"
        Me.lblShowHide.Text = "3"
        Me.lblShowHide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttOccupancy.SetToolTip(Me.lblShowHide, "Home")
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSearch.Location = New System.Drawing.Point(878, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(140, 70)
        Me.pnlSearch.TabIndex = 7
        '
        'lblSearch
        '
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Image = My.Resources.Resources.Find
        Me.lblSearch.Location = New System.Drawing.Point(70, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(70, 70)
        Me.lblSearch.TabIndex = 1
        Me.ttOccupancy.SetToolTip(Me.lblSearch, "Find [Ctrl+F]")
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(0, 21)
        Me.txtSearch.MaxLength = 15
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(70, 24)
        Me.txtSearch.TabIndex = 0
        '
        'lblReservationChart
        '
        Me.lblReservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationChart.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReservationChart.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationChart.Image = My.Resources.Resources.ReservationChart
        Me.lblReservationChart.Location = New System.Drawing.Point(140, 0)
        Me.lblReservationChart.Name = "lblReservationChart"
        Me.lblReservationChart.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationChart.TabIndex = 9
        Me.ttOccupancy.SetToolTip(Me.lblReservationChart, "Reservation Chart [F10]")
        '
        'lblRefresh
        '
        Me.lblRefresh.ContextMenuStrip = Me.cmsSetRefreshTime
        Me.lblRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRefresh.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefresh.Image = My.Resources.Resources.Refresh
        Me.lblRefresh.Location = New System.Drawing.Point(70, 0)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(70, 70)
        Me.lblRefresh.TabIndex = 2
        Me.ttOccupancy.SetToolTip(Me.lblRefresh, "Refresh [F5]")
        '
        'cmsSetRefreshTime
        '
        Me.cmsSetRefreshTime.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSetRefreshTime})
        Me.cmsSetRefreshTime.Name = "cmsSetRefreshTime"
        Me.cmsSetRefreshTime.Size = New System.Drawing.Size(163, 26)
        '
        'tsmSetRefreshTime
        '
        Me.tsmSetRefreshTime.Name = "tsmSetRefreshTime"
        Me.tsmSetRefreshTime.Size = New System.Drawing.Size(162, 22)
        Me.tsmSetRefreshTime.Text = "Set Refresh Time"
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
        Me.lblExit.TabIndex = 1
        Me.ttOccupancy.SetToolTip(Me.lblExit, "Exit [Esc]")
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(70, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(878, 590)
        Me.pnlMain.TabIndex = 2
        '
        'ttOccupancy
        '
        Me.ttOccupancy.IsBalloon = True
        '
        'lblNext
        '
        Me.lblNext.BackColor = System.Drawing.Color.Transparent
        Me.lblNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblNext.Image = My.Resources.Resources.navigate_right
        Me.lblNext.Location = New System.Drawing.Point(948, 80)
        Me.lblNext.Name = "lblNext"
        Me.lblNext.Size = New System.Drawing.Size(70, 590)
        Me.lblNext.TabIndex = 4
        Me.ttOccupancy.SetToolTip(Me.lblNext, "Next Page")
        '
        'lblPrevious
        '
        Me.lblPrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrevious.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPrevious.Image = My.Resources.Resources.navigate_left
        Me.lblPrevious.Location = New System.Drawing.Point(0, 80)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(70, 590)
        Me.lblPrevious.TabIndex = 3
        Me.ttOccupancy.SetToolTip(Me.lblPrevious, "Previous Page")
        '
        'tmrOccupancy
        '
        Me.tmrOccupancy.Interval = 180000
        '
        'frmOccupancy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblNext)
        Me.Controls.Add(Me.lblPrevious)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlFooter)
        Me.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmOccupancy"
        Me.Text = " "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.pnlOccupancyCount.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlIcons.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.cmsSetRefreshTime.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ttOccupancy As System.Windows.Forms.ToolTip
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents lblNext As System.Windows.Forms.Label
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblReservationChart As System.Windows.Forms.Label
    Friend WithEvents lblShowHide As System.Windows.Forms.Label
    Friend WithEvents pnlIcons As System.Windows.Forms.Panel
    Friend WithEvents lblReservationLookup As System.Windows.Forms.Label
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents lblAssignRoom As System.Windows.Forms.Label
    Friend WithEvents pnlOccupancyCount As System.Windows.Forms.Panel
    Friend WithEvents lblExpectedCheckInCount As System.Windows.Forms.Label
    Friend WithEvents lblContinueCount As System.Windows.Forms.Label
    Friend WithEvents lblExpectedDepatureCount As System.Windows.Forms.Label
    Friend WithEvents lblTodaysCheckInCount As System.Windows.Forms.Label
    Friend WithEvents lblDirtyRoomCount As System.Windows.Forms.Label
    Friend WithEvents lblVacantCleanRoomCount As System.Windows.Forms.Label
    Friend WithEvents tmrOccupancy As System.Windows.Forms.Timer
    Friend WithEvents cmsSetRefreshTime As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmSetRefreshTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblOutofOrder As System.Windows.Forms.Label
    Friend WithEvents lblCheckOutLookup As System.Windows.Forms.Label
    Friend WithEvents lblReservation As System.Windows.Forms.Label
    Friend WithEvents lblAnalysis As System.Windows.Forms.Label
    Friend WithEvents lblOccupancyView As System.Windows.Forms.Label
    Friend WithEvents lblPersonalAccount As System.Windows.Forms.Label

End Class
