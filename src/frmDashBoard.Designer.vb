<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashBoard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashBoard))
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblAbout = New System.Windows.Forms.Label
        Me.lblSettings = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.picbox8 = New System.Windows.Forms.PictureBox
        Me.picBox7 = New System.Windows.Forms.PictureBox
        Me.picboc9 = New System.Windows.Forms.PictureBox
        Me.picProperty = New System.Windows.Forms.PictureBox
        Me.picServicesSetup = New System.Windows.Forms.PictureBox
        Me.lblSourceLocation = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ttDashboard = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMaster3 = New System.Windows.Forms.Label
        Me.lblMaster2 = New System.Windows.Forms.Label
        Me.lblRoomSetup = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lbl13 = New System.Windows.Forms.Label
        Me.lbl12 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblOccupancy = New System.Windows.Forms.Label
        Me.lblRoomAssignment = New System.Windows.Forms.Label
        Me.lblReservationLookup = New System.Windows.Forms.Label
        Me.lblReservationChart = New System.Windows.Forms.Label
        Me.lblReservation = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblLoadingCaption = New System.Windows.Forms.Label
        Me.lblQuickReport5 = New System.Windows.Forms.Label
        Me.lblQuickReport4 = New System.Windows.Forms.Label
        Me.lblQuickReport3 = New System.Windows.Forms.Label
        Me.lblQuickReport2 = New System.Windows.Forms.Label
        Me.lblQuickReport1 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblTodaysDate = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.picbox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboc9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServicesSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblAbout)
        Me.pnlFooter.Controls.Add(Me.lblSettings)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 625)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1030, 71)
        Me.pnlFooter.TabIndex = 3
        '
        'lblAbout
        '
        Me.lblAbout.BackColor = System.Drawing.Color.Transparent
        Me.lblAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAbout.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAbout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbout.Image = My.Resources.Resources.About
        Me.lblAbout.Location = New System.Drawing.Point(890, 0)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(70, 71)
        Me.lblAbout.TabIndex = 2
        Me.lblAbout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttDashboard.SetToolTip(Me.lblAbout, "About")
        '
        'lblSettings
        '
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSettings.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSettings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettings.Image = My.Resources.Resources.Configuration
        Me.lblSettings.Location = New System.Drawing.Point(960, 0)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(70, 71)
        Me.lblSettings.TabIndex = 1
        Me.lblSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttDashboard.SetToolTip(Me.lblSettings, "Settings [F12]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 71)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttDashboard.SetToolTip(Me.lblExit, "Close Application [Ctrl + Q]")
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.picbox8)
        Me.pnlMain.Controls.Add(Me.picBox7)
        Me.pnlMain.Controls.Add(Me.picboc9)
        Me.pnlMain.Controls.Add(Me.picProperty)
        Me.pnlMain.Controls.Add(Me.picServicesSetup)
        Me.pnlMain.Location = New System.Drawing.Point(520, 505)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(449, 101)
        Me.pnlMain.TabIndex = 4
        '
        'picbox8
        '
        Me.picbox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picbox8.Dock = System.Windows.Forms.DockStyle.Left
        Me.picbox8.Location = New System.Drawing.Point(210, 0)
        Me.picbox8.Name = "picbox8"
        Me.picbox8.Size = New System.Drawing.Size(70, 101)
        Me.picbox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picbox8.TabIndex = 121
        Me.picbox8.TabStop = False
        '
        'picBox7
        '
        Me.picBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBox7.Dock = System.Windows.Forms.DockStyle.Left
        Me.picBox7.Location = New System.Drawing.Point(140, 0)
        Me.picBox7.Name = "picBox7"
        Me.picBox7.Size = New System.Drawing.Size(70, 101)
        Me.picBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBox7.TabIndex = 122
        Me.picBox7.TabStop = False
        '
        'picboc9
        '
        Me.picboc9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picboc9.Dock = System.Windows.Forms.DockStyle.Right
        Me.picboc9.Location = New System.Drawing.Point(379, 0)
        Me.picboc9.Name = "picboc9"
        Me.picboc9.Size = New System.Drawing.Size(70, 101)
        Me.picboc9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picboc9.TabIndex = 120
        Me.picboc9.TabStop = False
        '
        'picProperty
        '
        Me.picProperty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picProperty.Dock = System.Windows.Forms.DockStyle.Left
        Me.picProperty.Image = My.Resources.Resources.Configuration
        Me.picProperty.Location = New System.Drawing.Point(70, 0)
        Me.picProperty.Name = "picProperty"
        Me.picProperty.Size = New System.Drawing.Size(70, 101)
        Me.picProperty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picProperty.TabIndex = 119
        Me.picProperty.TabStop = False
        '
        'picServicesSetup
        '
        Me.picServicesSetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picServicesSetup.Dock = System.Windows.Forms.DockStyle.Left
        Me.picServicesSetup.Image = My.Resources.Resources.Configuration
        Me.picServicesSetup.Location = New System.Drawing.Point(0, 0)
        Me.picServicesSetup.Name = "picServicesSetup"
        Me.picServicesSetup.Size = New System.Drawing.Size(70, 101)
        Me.picServicesSetup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picServicesSetup.TabIndex = 118
        Me.picServicesSetup.TabStop = False
        Me.ttDashboard.SetToolTip(Me.picServicesSetup, "Services Setup [F8]")
        '
        'lblSourceLocation
        '
        Me.lblSourceLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.lblSourceLocation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSourceLocation.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSourceLocation.ForeColor = System.Drawing.Color.White
        Me.lblSourceLocation.Location = New System.Drawing.Point(520, 85)
        Me.lblSourceLocation.Name = "lblSourceLocation"
        Me.lblSourceLocation.Size = New System.Drawing.Size(216, 74)
        Me.lblSourceLocation.TabIndex = 106
        Me.lblSourceLocation.Text = "...."
        Me.lblSourceLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 29)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(518, 23)
        Me.lblTitle.TabIndex = 105
        Me.lblTitle.Text = "Welcome"
        '
        'ttDashboard
        '
        Me.ttDashboard.IsBalloon = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblMaster3)
        Me.Panel1.Controls.Add(Me.lblMaster2)
        Me.Panel1.Controls.Add(Me.lblRoomSetup)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Location = New System.Drawing.Point(287, 226)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 380)
        Me.Panel1.TabIndex = 106
        '
        'lblMaster3
        '
        Me.lblMaster3.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblMaster3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMaster3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaster3.Location = New System.Drawing.Point(18, 298)
        Me.lblMaster3.Name = "lblMaster3"
        Me.lblMaster3.Size = New System.Drawing.Size(180, 50)
        Me.lblMaster3.TabIndex = 119
        Me.lblMaster3.Text = "..."
        Me.lblMaster3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMaster2
        '
        Me.lblMaster2.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblMaster2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMaster2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaster2.Location = New System.Drawing.Point(18, 243)
        Me.lblMaster2.Name = "lblMaster2"
        Me.lblMaster2.Size = New System.Drawing.Size(180, 50)
        Me.lblMaster2.TabIndex = 118
        Me.lblMaster2.Text = "..."
        Me.lblMaster2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoomSetup
        '
        Me.lblRoomSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblRoomSetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomSetup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomSetup.Location = New System.Drawing.Point(18, 188)
        Me.lblRoomSetup.Name = "lblRoomSetup"
        Me.lblRoomSetup.Size = New System.Drawing.Size(180, 50)
        Me.lblRoomSetup.TabIndex = 117
        Me.lblRoomSetup.Text = "Room Setup"
        Me.lblRoomSetup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(49, 8)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(119, 97)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 114
        Me.PictureBox4.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lbl11)
        Me.Panel2.Controls.Add(Me.lbl13)
        Me.Panel2.Controls.Add(Me.lbl12)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Location = New System.Drawing.Point(753, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(216, 349)
        Me.Panel2.TabIndex = 107
        '
        'lbl11
        '
        Me.lbl11.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lbl11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl11.Enabled = False
        Me.lbl11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.Location = New System.Drawing.Point(18, 157)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(180, 50)
        Me.lbl11.TabIndex = 122
        Me.lbl11.Text = "..."
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl13
        '
        Me.lbl13.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lbl13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl13.Location = New System.Drawing.Point(18, 269)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(180, 50)
        Me.lbl13.TabIndex = 121
        Me.lbl13.Text = "..."
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl12
        '
        Me.lbl12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lbl12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.Location = New System.Drawing.Point(18, 213)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(180, 50)
        Me.lbl12.TabIndex = 120
        Me.lbl12.Text = "..."
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(16, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(200, 125)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 114
        Me.PictureBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblOccupancy)
        Me.Panel3.Controls.Add(Me.lblRoomAssignment)
        Me.Panel3.Controls.Add(Me.lblReservationLookup)
        Me.Panel3.Controls.Add(Me.lblReservationChart)
        Me.Panel3.Controls.Add(Me.lblReservation)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Location = New System.Drawing.Point(54, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(216, 472)
        Me.Panel3.TabIndex = 108
        '
        'lblOccupancy
        '
        Me.lblOccupancy.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblOccupancy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOccupancy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccupancy.Location = New System.Drawing.Point(18, 268)
        Me.lblOccupancy.Name = "lblOccupancy"
        Me.lblOccupancy.Size = New System.Drawing.Size(180, 50)
        Me.lblOccupancy.TabIndex = 119
        Me.lblOccupancy.Text = "Occupancy"
        Me.lblOccupancy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoomAssignment
        '
        Me.lblRoomAssignment.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblRoomAssignment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomAssignment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomAssignment.Location = New System.Drawing.Point(18, 205)
        Me.lblRoomAssignment.Name = "lblRoomAssignment"
        Me.lblRoomAssignment.Size = New System.Drawing.Size(180, 50)
        Me.lblRoomAssignment.TabIndex = 118
        Me.lblRoomAssignment.Text = "Assign Room"
        Me.lblRoomAssignment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationLookup
        '
        Me.lblReservationLookup.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblReservationLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationLookup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationLookup.Location = New System.Drawing.Point(18, 147)
        Me.lblReservationLookup.Name = "lblReservationLookup"
        Me.lblReservationLookup.Size = New System.Drawing.Size(180, 50)
        Me.lblReservationLookup.TabIndex = 117
        Me.lblReservationLookup.Text = "Reservation Lookup"
        Me.lblReservationLookup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationChart
        '
        Me.lblReservationChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblReservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationChart.Location = New System.Drawing.Point(18, 89)
        Me.lblReservationChart.Name = "lblReservationChart"
        Me.lblReservationChart.Size = New System.Drawing.Size(180, 50)
        Me.lblReservationChart.TabIndex = 116
        Me.lblReservationChart.Text = "Reservation Chart"
        Me.lblReservationChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservation
        '
        Me.lblReservation.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservation.Location = New System.Drawing.Point(18, 31)
        Me.lblReservation.Name = "lblReservation"
        Me.lblReservation.Size = New System.Drawing.Size(180, 50)
        Me.lblReservation.TabIndex = 114
        Me.lblReservation.Text = "Reservation"
        Me.lblReservation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(8, 396)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 75)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 113
        Me.PictureBox2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Info
        Me.Panel4.Controls.Add(Me.lblLoadingCaption)
        Me.Panel4.Controls.Add(Me.lblQuickReport5)
        Me.Panel4.Controls.Add(Me.lblQuickReport4)
        Me.Panel4.Controls.Add(Me.lblQuickReport3)
        Me.Panel4.Controls.Add(Me.lblQuickReport2)
        Me.Panel4.Controls.Add(Me.lblQuickReport1)
        Me.Panel4.Location = New System.Drawing.Point(520, 177)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(216, 302)
        Me.Panel4.TabIndex = 109
        '
        'lblLoadingCaption
        '
        Me.lblLoadingCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblLoadingCaption.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLoadingCaption.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLoadingCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadingCaption.ForeColor = System.Drawing.Color.Maroon
        Me.lblLoadingCaption.Location = New System.Drawing.Point(0, 277)
        Me.lblLoadingCaption.Name = "lblLoadingCaption"
        Me.lblLoadingCaption.Size = New System.Drawing.Size(216, 25)
        Me.lblLoadingCaption.TabIndex = 122
        Me.lblLoadingCaption.Text = "Load Reports"
        Me.lblLoadingCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQuickReport5
        '
        Me.lblQuickReport5.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickReport5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickReport5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickReport5.ForeColor = System.Drawing.Color.Maroon
        Me.lblQuickReport5.Location = New System.Drawing.Point(4, 165)
        Me.lblQuickReport5.Name = "lblQuickReport5"
        Me.lblQuickReport5.Size = New System.Drawing.Size(209, 25)
        Me.lblQuickReport5.TabIndex = 122
        Me.lblQuickReport5.Text = "..."
        Me.lblQuickReport5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuickReport4
        '
        Me.lblQuickReport4.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickReport4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickReport4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickReport4.ForeColor = System.Drawing.Color.Maroon
        Me.lblQuickReport4.Location = New System.Drawing.Point(4, 132)
        Me.lblQuickReport4.Name = "lblQuickReport4"
        Me.lblQuickReport4.Size = New System.Drawing.Size(209, 25)
        Me.lblQuickReport4.TabIndex = 121
        Me.lblQuickReport4.Text = "..."
        Me.lblQuickReport4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuickReport3
        '
        Me.lblQuickReport3.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickReport3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickReport3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickReport3.ForeColor = System.Drawing.Color.Maroon
        Me.lblQuickReport3.Location = New System.Drawing.Point(4, 99)
        Me.lblQuickReport3.Name = "lblQuickReport3"
        Me.lblQuickReport3.Size = New System.Drawing.Size(209, 25)
        Me.lblQuickReport3.TabIndex = 120
        Me.lblQuickReport3.Text = "..."
        Me.lblQuickReport3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuickReport2
        '
        Me.lblQuickReport2.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickReport2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickReport2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickReport2.ForeColor = System.Drawing.Color.Maroon
        Me.lblQuickReport2.Location = New System.Drawing.Point(4, 66)
        Me.lblQuickReport2.Name = "lblQuickReport2"
        Me.lblQuickReport2.Size = New System.Drawing.Size(209, 25)
        Me.lblQuickReport2.TabIndex = 119
        Me.lblQuickReport2.Text = "..."
        Me.lblQuickReport2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuickReport1
        '
        Me.lblQuickReport1.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickReport1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickReport1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickReport1.ForeColor = System.Drawing.Color.Maroon
        Me.lblQuickReport1.Location = New System.Drawing.Point(4, 33)
        Me.lblQuickReport1.Name = "lblQuickReport1"
        Me.lblQuickReport1.Size = New System.Drawing.Size(209, 25)
        Me.lblQuickReport1.TabIndex = 118
        Me.lblQuickReport1.Text = "..."
        Me.lblQuickReport1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(54, 576)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(216, 30)
        Me.Panel5.TabIndex = 110
        '
        'lblTodaysDate
        '
        Me.lblTodaysDate.BackColor = System.Drawing.Color.Yellow
        Me.lblTodaysDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTodaysDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTodaysDate.Location = New System.Drawing.Point(753, 85)
        Me.lblTodaysDate.Name = "lblTodaysDate"
        Me.lblTodaysDate.Size = New System.Drawing.Size(216, 30)
        Me.lblTodaysDate.TabIndex = 123
        Me.lblTodaysDate.Text = "..."
        Me.lblTodaysDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1030, 80)
        Me.pnlTop.TabIndex = 124
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(930, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 103
        Me.picLogo.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(287, 85)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 125)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        '
        'frmDashBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 696)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblTodaysDate)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblSourceLocation)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDashBoard"
        Me.Text = "DravoNix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.picbox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboc9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServicesSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ttDashboard As System.Windows.Forms.ToolTip
    Friend WithEvents lblSourceLocation As System.Windows.Forms.Label
    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReservation As System.Windows.Forms.Label
    Friend WithEvents picServicesSetup As System.Windows.Forms.PictureBox
    Friend WithEvents picProperty As System.Windows.Forms.PictureBox
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents picbox8 As System.Windows.Forms.PictureBox
    Friend WithEvents picboc9 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTodaysDate As System.Windows.Forms.Label
    Friend WithEvents lblLoadingCaption As System.Windows.Forms.Label
    Friend WithEvents picBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReservationChart As System.Windows.Forms.Label
    Friend WithEvents lblMaster3 As System.Windows.Forms.Label
    Friend WithEvents lblMaster2 As System.Windows.Forms.Label
    Friend WithEvents lblRoomSetup As System.Windows.Forms.Label
    Friend WithEvents lblQuickReport5 As System.Windows.Forms.Label
    Friend WithEvents lblQuickReport4 As System.Windows.Forms.Label
    Friend WithEvents lblQuickReport3 As System.Windows.Forms.Label
    Friend WithEvents lblQuickReport2 As System.Windows.Forms.Label
    Friend WithEvents lblQuickReport1 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblReservationLookup As System.Windows.Forms.Label
    Friend WithEvents lblRoomAssignment As System.Windows.Forms.Label
    Friend WithEvents lblOccupancy As System.Windows.Forms.Label

End Class
