<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnalysis))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdDSR = New System.Windows.Forms.Button
        Me.cmdReseravationHistory = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdRoomServiceSummary = New System.Windows.Forms.Button
        Me.cmdReservationChart = New System.Windows.Forms.Button
        Me.cmdOccupancySummary = New System.Windows.Forms.Button
        Me.cmdYTDReports = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkCategory = New System.Windows.Forms.CheckedListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdAllBillingDetails = New System.Windows.Forms.Button
        Me.cmdAging = New System.Windows.Forms.Button
        Me.cmdSaleSummaryReport = New System.Windows.Forms.Button
        Me.cmdAllBillingDetailsGrouped = New System.Windows.Forms.Button
        Me.cmdRoomServiceDetails = New System.Windows.Forms.Button
        Me.cmdDiscountReport = New System.Windows.Forms.Button
        Me.cmdCollectionReports = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdOpenReservations = New System.Windows.Forms.Button
        Me.cmdCheckIn = New System.Windows.Forms.Button
        Me.cmdDeparture = New System.Windows.Forms.Button
        Me.gbCancellation = New System.Windows.Forms.GroupBox
        Me.cmdCancellationReservation = New System.Windows.Forms.Button
        Me.cmdCancelationCheckOut = New System.Windows.Forms.Button
        Me.cmdCancellationCheckIn = New System.Windows.Forms.Button
        Me.cmdCancellation = New System.Windows.Forms.Button
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.ttAnalysis = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbCancellation.SuspendLayout()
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
        Me.lblTitle.Text = "DravoNix Reports"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 16
        '
        'lblStatus
        '
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(70, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(948, 70)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ttAnalysis.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.GroupBox5)
        Me.pnlMain.Controls.Add(Me.GroupBox4)
        Me.pnlMain.Controls.Add(Me.GroupBox3)
        Me.pnlMain.Controls.Add(Me.GroupBox2)
        Me.pnlMain.Controls.Add(Me.GroupBox1)
        Me.pnlMain.Controls.Add(Me.gbCancellation)
        Me.pnlMain.Location = New System.Drawing.Point(23, 155)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 480)
        Me.pnlMain.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdDSR)
        Me.GroupBox5.Controls.Add(Me.cmdReseravationHistory)
        Me.GroupBox5.Location = New System.Drawing.Point(510, 287)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(250, 177)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'cmdDSR
        '
        Me.cmdDSR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDSR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDSR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDSR.Location = New System.Drawing.Point(36, 65)
        Me.cmdDSR.Name = "cmdDSR"
        Me.cmdDSR.Size = New System.Drawing.Size(179, 40)
        Me.cmdDSR.TabIndex = 1
        Me.cmdDSR.Text = "Daily Sale Report"
        Me.cmdDSR.UseVisualStyleBackColor = True
        '
        'cmdReseravationHistory
        '
        Me.cmdReseravationHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReseravationHistory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdReseravationHistory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReseravationHistory.Location = New System.Drawing.Point(36, 19)
        Me.cmdReseravationHistory.Name = "cmdReseravationHistory"
        Me.cmdReseravationHistory.Size = New System.Drawing.Size(179, 40)
        Me.cmdReseravationHistory.TabIndex = 0
        Me.cmdReseravationHistory.Text = "Reservation History"
        Me.cmdReseravationHistory.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdRoomServiceSummary)
        Me.GroupBox4.Controls.Add(Me.cmdReservationChart)
        Me.GroupBox4.Controls.Add(Me.cmdOccupancySummary)
        Me.GroupBox4.Controls.Add(Me.cmdYTDReports)
        Me.GroupBox4.Location = New System.Drawing.Point(259, 201)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(250, 263)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'cmdRoomServiceSummary
        '
        Me.cmdRoomServiceSummary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRoomServiceSummary.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRoomServiceSummary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRoomServiceSummary.Location = New System.Drawing.Point(36, 191)
        Me.cmdRoomServiceSummary.Name = "cmdRoomServiceSummary"
        Me.cmdRoomServiceSummary.Size = New System.Drawing.Size(179, 40)
        Me.cmdRoomServiceSummary.TabIndex = 3
        Me.cmdRoomServiceSummary.Text = "Room Services Summary"
        Me.cmdRoomServiceSummary.UseVisualStyleBackColor = True
        '
        'cmdReservationChart
        '
        Me.cmdReservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReservationChart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdReservationChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReservationChart.Location = New System.Drawing.Point(36, 80)
        Me.cmdReservationChart.Name = "cmdReservationChart"
        Me.cmdReservationChart.Size = New System.Drawing.Size(179, 40)
        Me.cmdReservationChart.TabIndex = 1
        Me.cmdReservationChart.Text = "Reservation Chart"
        Me.cmdReservationChart.UseVisualStyleBackColor = True
        '
        'cmdOccupancySummary
        '
        Me.cmdOccupancySummary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOccupancySummary.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOccupancySummary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOccupancySummary.Location = New System.Drawing.Point(36, 25)
        Me.cmdOccupancySummary.Name = "cmdOccupancySummary"
        Me.cmdOccupancySummary.Size = New System.Drawing.Size(179, 40)
        Me.cmdOccupancySummary.TabIndex = 0
        Me.cmdOccupancySummary.Text = "Occupancy Summary"
        Me.cmdOccupancySummary.UseVisualStyleBackColor = True
        '
        'cmdYTDReports
        '
        Me.cmdYTDReports.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdYTDReports.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdYTDReports.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYTDReports.Location = New System.Drawing.Point(36, 136)
        Me.cmdYTDReports.Name = "cmdYTDReports"
        Me.cmdYTDReports.Size = New System.Drawing.Size(179, 40)
        Me.cmdYTDReports.TabIndex = 2
        Me.cmdYTDReports.Text = "YTD Analysis"
        Me.cmdYTDReports.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkCategory)
        Me.GroupBox3.Location = New System.Drawing.Point(761, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(210, 266)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'chkCategory
        '
        Me.chkCategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.chkCategory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkCategory.CheckOnClick = True
        Me.chkCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCategory.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCategory.FormattingEnabled = True
        Me.chkCategory.Location = New System.Drawing.Point(16, 31)
        Me.chkCategory.Name = "chkCategory"
        Me.chkCategory.Size = New System.Drawing.Size(179, 220)
        Me.chkCategory.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdAllBillingDetails)
        Me.GroupBox2.Controls.Add(Me.cmdAging)
        Me.GroupBox2.Controls.Add(Me.cmdSaleSummaryReport)
        Me.GroupBox2.Controls.Add(Me.cmdAllBillingDetailsGrouped)
        Me.GroupBox2.Controls.Add(Me.cmdRoomServiceDetails)
        Me.GroupBox2.Controls.Add(Me.cmdDiscountReport)
        Me.GroupBox2.Controls.Add(Me.cmdCollectionReports)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 449)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'cmdAllBillingDetails
        '
        Me.cmdAllBillingDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAllBillingDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAllBillingDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAllBillingDetails.Location = New System.Drawing.Point(36, 83)
        Me.cmdAllBillingDetails.Name = "cmdAllBillingDetails"
        Me.cmdAllBillingDetails.Size = New System.Drawing.Size(179, 40)
        Me.cmdAllBillingDetails.TabIndex = 1
        Me.cmdAllBillingDetails.Text = "All Billing Details"
        Me.cmdAllBillingDetails.UseVisualStyleBackColor = True
        '
        'cmdAging
        '
        Me.cmdAging.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAging.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAging.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAging.Location = New System.Drawing.Point(36, 377)
        Me.cmdAging.Name = "cmdAging"
        Me.cmdAging.Size = New System.Drawing.Size(179, 40)
        Me.cmdAging.TabIndex = 6
        Me.cmdAging.Text = "Aging"
        Me.cmdAging.UseVisualStyleBackColor = True
        '
        'cmdSaleSummaryReport
        '
        Me.cmdSaleSummaryReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSaleSummaryReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSaleSummaryReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaleSummaryReport.Location = New System.Drawing.Point(36, 322)
        Me.cmdSaleSummaryReport.Name = "cmdSaleSummaryReport"
        Me.cmdSaleSummaryReport.Size = New System.Drawing.Size(179, 40)
        Me.cmdSaleSummaryReport.TabIndex = 5
        Me.cmdSaleSummaryReport.Text = "Sale Summary"
        Me.cmdSaleSummaryReport.UseVisualStyleBackColor = True
        '
        'cmdAllBillingDetailsGrouped
        '
        Me.cmdAllBillingDetailsGrouped.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAllBillingDetailsGrouped.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAllBillingDetailsGrouped.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAllBillingDetailsGrouped.Location = New System.Drawing.Point(36, 35)
        Me.cmdAllBillingDetailsGrouped.Name = "cmdAllBillingDetailsGrouped"
        Me.cmdAllBillingDetailsGrouped.Size = New System.Drawing.Size(179, 40)
        Me.cmdAllBillingDetailsGrouped.TabIndex = 0
        Me.cmdAllBillingDetailsGrouped.Text = "All Billing Details (Grouped)"
        Me.cmdAllBillingDetailsGrouped.UseVisualStyleBackColor = True
        '
        'cmdRoomServiceDetails
        '
        Me.cmdRoomServiceDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRoomServiceDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRoomServiceDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRoomServiceDetails.Location = New System.Drawing.Point(36, 135)
        Me.cmdRoomServiceDetails.Name = "cmdRoomServiceDetails"
        Me.cmdRoomServiceDetails.Size = New System.Drawing.Size(179, 40)
        Me.cmdRoomServiceDetails.TabIndex = 2
        Me.cmdRoomServiceDetails.Text = "Room Service Details"
        Me.cmdRoomServiceDetails.UseVisualStyleBackColor = True
        '
        'cmdDiscountReport
        '
        Me.cmdDiscountReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDiscountReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDiscountReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReport.Location = New System.Drawing.Point(36, 266)
        Me.cmdDiscountReport.Name = "cmdDiscountReport"
        Me.cmdDiscountReport.Size = New System.Drawing.Size(179, 40)
        Me.cmdDiscountReport.TabIndex = 4
        Me.cmdDiscountReport.Text = "Discount Report"
        Me.cmdDiscountReport.UseVisualStyleBackColor = True
        '
        'cmdCollectionReports
        '
        Me.cmdCollectionReports.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCollectionReports.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCollectionReports.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCollectionReports.Location = New System.Drawing.Point(36, 211)
        Me.cmdCollectionReports.Name = "cmdCollectionReports"
        Me.cmdCollectionReports.Size = New System.Drawing.Size(179, 40)
        Me.cmdCollectionReports.TabIndex = 3
        Me.cmdCollectionReports.Text = "Collection Report"
        Me.cmdCollectionReports.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdOpenReservations)
        Me.GroupBox1.Controls.Add(Me.cmdCheckIn)
        Me.GroupBox1.Controls.Add(Me.cmdDeparture)
        Me.GroupBox1.Location = New System.Drawing.Point(259, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 187)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmdOpenReservations
        '
        Me.cmdOpenReservations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOpenReservations.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOpenReservations.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenReservations.Location = New System.Drawing.Point(36, 135)
        Me.cmdOpenReservations.Name = "cmdOpenReservations"
        Me.cmdOpenReservations.Size = New System.Drawing.Size(179, 40)
        Me.cmdOpenReservations.TabIndex = 2
        Me.cmdOpenReservations.Text = "Open Reservation"
        Me.cmdOpenReservations.UseVisualStyleBackColor = True
        '
        'cmdCheckIn
        '
        Me.cmdCheckIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCheckIn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCheckIn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckIn.Location = New System.Drawing.Point(36, 35)
        Me.cmdCheckIn.Name = "cmdCheckIn"
        Me.cmdCheckIn.Size = New System.Drawing.Size(179, 40)
        Me.cmdCheckIn.TabIndex = 0
        Me.cmdCheckIn.Text = "Arrival"
        Me.cmdCheckIn.UseVisualStyleBackColor = True
        '
        'cmdDeparture
        '
        Me.cmdDeparture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDeparture.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDeparture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeparture.Location = New System.Drawing.Point(36, 83)
        Me.cmdDeparture.Name = "cmdDeparture"
        Me.cmdDeparture.Size = New System.Drawing.Size(179, 40)
        Me.cmdDeparture.TabIndex = 1
        Me.cmdDeparture.Text = "Departure"
        Me.cmdDeparture.UseVisualStyleBackColor = True
        '
        'gbCancellation
        '
        Me.gbCancellation.Controls.Add(Me.cmdCancellationReservation)
        Me.gbCancellation.Controls.Add(Me.cmdCancelationCheckOut)
        Me.gbCancellation.Controls.Add(Me.cmdCancellationCheckIn)
        Me.gbCancellation.Controls.Add(Me.cmdCancellation)
        Me.gbCancellation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbCancellation.Location = New System.Drawing.Point(510, 15)
        Me.gbCancellation.Name = "gbCancellation"
        Me.gbCancellation.Size = New System.Drawing.Size(250, 266)
        Me.gbCancellation.TabIndex = 3
        Me.gbCancellation.TabStop = False
        Me.gbCancellation.Text = "Cancellation Report"
        '
        'cmdCancellationReservation
        '
        Me.cmdCancellationReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancellationReservation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancellationReservation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancellationReservation.Location = New System.Drawing.Point(36, 35)
        Me.cmdCancellationReservation.Name = "cmdCancellationReservation"
        Me.cmdCancellationReservation.Size = New System.Drawing.Size(179, 40)
        Me.cmdCancellationReservation.TabIndex = 0
        Me.cmdCancellationReservation.Text = "Reservation"
        Me.cmdCancellationReservation.UseVisualStyleBackColor = True
        '
        'cmdCancelationCheckOut
        '
        Me.cmdCancelationCheckOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancelationCheckOut.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelationCheckOut.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelationCheckOut.Location = New System.Drawing.Point(36, 147)
        Me.cmdCancelationCheckOut.Name = "cmdCancelationCheckOut"
        Me.cmdCancelationCheckOut.Size = New System.Drawing.Size(179, 40)
        Me.cmdCancelationCheckOut.TabIndex = 2
        Me.cmdCancelationCheckOut.Text = "Check Out"
        Me.cmdCancelationCheckOut.UseVisualStyleBackColor = True
        '
        'cmdCancellationCheckIn
        '
        Me.cmdCancellationCheckIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancellationCheckIn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancellationCheckIn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancellationCheckIn.Location = New System.Drawing.Point(36, 89)
        Me.cmdCancellationCheckIn.Name = "cmdCancellationCheckIn"
        Me.cmdCancellationCheckIn.Size = New System.Drawing.Size(179, 40)
        Me.cmdCancellationCheckIn.TabIndex = 1
        Me.cmdCancellationCheckIn.Text = "Check In"
        Me.cmdCancellationCheckIn.UseVisualStyleBackColor = True
        '
        'cmdCancellation
        '
        Me.cmdCancellation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancellation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancellation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancellation.Location = New System.Drawing.Point(36, 200)
        Me.cmdCancellation.Name = "cmdCancellation"
        Me.cmdCancellation.Size = New System.Drawing.Size(179, 40)
        Me.cmdCancellation.TabIndex = 3
        Me.cmdCancellation.Text = "Cancellation"
        Me.cmdCancellation.UseVisualStyleBackColor = True
        '
        'lblToDate
        '
        Me.lblToDate.BackColor = System.Drawing.Color.White
        Me.lblToDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblToDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToDate.Location = New System.Drawing.Point(187, 20)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(150, 30)
        Me.lblToDate.TabIndex = 1
        Me.lblToDate.Text = "..."
        Me.lblToDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFromDate
        '
        Me.lblFromDate.BackColor = System.Drawing.Color.White
        Me.lblFromDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFromDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromDate.Location = New System.Drawing.Point(11, 20)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(150, 30)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "..."
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblFromDate)
        Me.pnlHeader.Controls.Add(Me.lblToDate)
        Me.pnlHeader.Location = New System.Drawing.Point(23, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 70)
        Me.pnlHeader.TabIndex = 1
        '
        'ttAnalysis
        '
        Me.ttAnalysis.IsBalloon = True
        '
        'frmAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAnalysis"
        Me.Text = "DravoNix Reports"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCancellation.ResumeLayout(False)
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
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents cmdDiscountReport As System.Windows.Forms.Button
    Friend WithEvents cmdCancellationReservation As System.Windows.Forms.Button
    Friend WithEvents cmdDeparture As System.Windows.Forms.Button
    Friend WithEvents cmdCheckIn As System.Windows.Forms.Button
    Friend WithEvents chkCategory As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdCancellation As System.Windows.Forms.Button
    Friend WithEvents cmdCancellationCheckIn As System.Windows.Forms.Button
    Friend WithEvents cmdCancelationCheckOut As System.Windows.Forms.Button
    Friend WithEvents cmdAllBillingDetailsGrouped As System.Windows.Forms.Button
    Friend WithEvents cmdCollectionReports As System.Windows.Forms.Button
    Friend WithEvents cmdOccupancySummary As System.Windows.Forms.Button
    Friend WithEvents cmdRoomServiceDetails As System.Windows.Forms.Button
    Friend WithEvents gbCancellation As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ttAnalysis As System.Windows.Forms.ToolTip
    Friend WithEvents cmdSaleSummaryReport As System.Windows.Forms.Button
    Friend WithEvents cmdYTDReports As System.Windows.Forms.Button
    Friend WithEvents cmdAging As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReservationChart As System.Windows.Forms.Button
    Friend WithEvents cmdAllBillingDetails As System.Windows.Forms.Button
    Friend WithEvents cmdRoomServiceSummary As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReseravationHistory As System.Windows.Forms.Button
    Friend WithEvents cmdDSR As System.Windows.Forms.Button
    Friend WithEvents cmdOpenReservations As System.Windows.Forms.Button
End Class
