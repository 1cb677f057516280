<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalSettings))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblLastAuditDateTime = New System.Windows.Forms.Label()
        Me.dtpLastAuditDateTime = New System.Windows.Forms.DateTimePicker()
        Me.lblNetAmountRoundTypeID = New System.Windows.Forms.Label()
        Me.nudNetAmountRoundTypeID = New System.Windows.Forms.NumericUpDown()
        Me.lblNetAmountRoundingDigits = New System.Windows.Forms.Label()
        Me.nudNetAmountRoundingDigits = New System.Windows.Forms.NumericUpDown()
        Me.lblTaxAmountRoundingDigits = New System.Windows.Forms.Label()
        Me.nudTaxAmountRoundingDigits = New System.Windows.Forms.NumericUpDown()
        Me.lblTolerance = New System.Windows.Forms.Label()
        Me.nudTolerance = New System.Windows.Forms.NumericUpDown()
        Me.lblEarlyCheckInTolerance = New System.Windows.Forms.Label()
        Me.nudEarlyCheckInTolerance = New System.Windows.Forms.NumericUpDown()
        Me.lblReservationChartMode = New System.Windows.Forms.Label()
        Me.cmbReservationChartMode = New System.Windows.Forms.ComboBox()
        Me.lblDefaultImagePath = New System.Windows.Forms.Label()
        Me.txtDefaultImagePath = New System.Windows.Forms.TextBox()
        Me.lblSMSMessageText = New System.Windows.Forms.Label()
        Me.txtSMSMessageText = New System.Windows.Forms.TextBox()
        Me.lblInvoiceFooter = New System.Windows.Forms.Label()
        Me.txtInvoiceFooter = New System.Windows.Forms.TextBox()
        Me.chkVATOnDiscountedAmount = New System.Windows.Forms.CheckBox()
        Me.chkLTOnDiscountedAmount = New System.Windows.Forms.CheckBox()
        Me.chkSTOnDiscountedAmount = New System.Windows.Forms.CheckBox()
        Me.chkSCOnDiscountedAmount = New System.Windows.Forms.CheckBox()
        Me.chkApplyTaxesOnExtraGuest = New System.Windows.Forms.CheckBox()
        Me.chkGroupBillingDetails = New System.Windows.Forms.CheckBox()
        Me.chkOccupancySortByCategory = New System.Windows.Forms.CheckBox()
        Me.chkSound = New System.Windows.Forms.CheckBox()
        Me.chkAddRoundingtoDiscount = New System.Windows.Forms.CheckBox()
        Me.chkAddTentativeReservation = New System.Windows.Forms.CheckBox()
        Me.chkRefreshRatesforExtendStay = New System.Windows.Forms.CheckBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.ttGlobalSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNetAmountRoundTypeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNetAmountRoundingDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTaxAmountRoundingDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEarlyCheckInTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlTop.Size = New System.Drawing.Size(860, 60)
        Me.pnlTop.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(760, 0)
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
        Me.lblTitle.Text = "Global Settings"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.lblLastAuditDateTime)
        Me.pnlMain.Controls.Add(Me.dtpLastAuditDateTime)
        Me.pnlMain.Controls.Add(Me.lblNetAmountRoundTypeID)
        Me.pnlMain.Controls.Add(Me.nudNetAmountRoundTypeID)
        Me.pnlMain.Controls.Add(Me.lblNetAmountRoundingDigits)
        Me.pnlMain.Controls.Add(Me.nudNetAmountRoundingDigits)
        Me.pnlMain.Controls.Add(Me.lblTaxAmountRoundingDigits)
        Me.pnlMain.Controls.Add(Me.nudTaxAmountRoundingDigits)
        Me.pnlMain.Controls.Add(Me.lblTolerance)
        Me.pnlMain.Controls.Add(Me.nudTolerance)
        Me.pnlMain.Controls.Add(Me.lblEarlyCheckInTolerance)
        Me.pnlMain.Controls.Add(Me.nudEarlyCheckInTolerance)
        Me.pnlMain.Controls.Add(Me.lblReservationChartMode)
        Me.pnlMain.Controls.Add(Me.cmbReservationChartMode)
        Me.pnlMain.Controls.Add(Me.lblDefaultImagePath)
        Me.pnlMain.Controls.Add(Me.txtDefaultImagePath)
        Me.pnlMain.Controls.Add(Me.lblSMSMessageText)
        Me.pnlMain.Controls.Add(Me.txtSMSMessageText)
        Me.pnlMain.Controls.Add(Me.lblInvoiceFooter)
        Me.pnlMain.Controls.Add(Me.txtInvoiceFooter)
        Me.pnlMain.Controls.Add(Me.chkVATOnDiscountedAmount)
        Me.pnlMain.Controls.Add(Me.chkLTOnDiscountedAmount)
        Me.pnlMain.Controls.Add(Me.chkSTOnDiscountedAmount)
        Me.pnlMain.Controls.Add(Me.chkSCOnDiscountedAmount)
        Me.pnlMain.Controls.Add(Me.chkApplyTaxesOnExtraGuest)
        Me.pnlMain.Controls.Add(Me.chkGroupBillingDetails)
        Me.pnlMain.Controls.Add(Me.chkOccupancySortByCategory)
        Me.pnlMain.Controls.Add(Me.chkSound)
        Me.pnlMain.Controls.Add(Me.chkAddRoundingtoDiscount)
        Me.pnlMain.Controls.Add(Me.chkAddTentativeReservation)
        Me.pnlMain.Controls.Add(Me.chkRefreshRatesforExtendStay)
        Me.pnlMain.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(10, 66)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(840, 458)
        Me.pnlMain.TabIndex = 1
        '
        'lblLastAuditDateTime
        '
        Me.lblLastAuditDateTime.AutoSize = True
        Me.lblLastAuditDateTime.Location = New System.Drawing.Point(15, 18)
        Me.lblLastAuditDateTime.TabIndex = 0
        Me.lblLastAuditDateTime.Text = "Last Audit Date Time"
        Me.lblLastAuditDateTime.Name = "lblLastAuditDateTime"
        '
        'dtpLastAuditDateTime
        '
        Me.dtpLastAuditDateTime.CustomFormat = "dd-MMM-yyyy HH:mm"
        Me.dtpLastAuditDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLastAuditDateTime.Location = New System.Drawing.Point(230, 15)
        Me.dtpLastAuditDateTime.Size = New System.Drawing.Size(170, 25)
        Me.dtpLastAuditDateTime.TabIndex = 1
        Me.dtpLastAuditDateTime.Name = "dtpLastAuditDateTime"
        '
        'lblNetAmountRoundTypeID
        '
        Me.lblNetAmountRoundTypeID.AutoSize = True
        Me.lblNetAmountRoundTypeID.Location = New System.Drawing.Point(15, 50)
        Me.lblNetAmountRoundTypeID.TabIndex = 2
        Me.lblNetAmountRoundTypeID.Text = "Net Amount Round Type"
        Me.lblNetAmountRoundTypeID.Name = "lblNetAmountRoundTypeID"
        '
        'nudNetAmountRoundTypeID
        '
        Me.nudNetAmountRoundTypeID.Location = New System.Drawing.Point(230, 47)
        Me.nudNetAmountRoundTypeID.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudNetAmountRoundTypeID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNetAmountRoundTypeID.Size = New System.Drawing.Size(170, 25)
        Me.nudNetAmountRoundTypeID.TabIndex = 3
        Me.nudNetAmountRoundTypeID.Name = "nudNetAmountRoundTypeID"
        '
        'lblNetAmountRoundingDigits
        '
        Me.lblNetAmountRoundingDigits.AutoSize = True
        Me.lblNetAmountRoundingDigits.Location = New System.Drawing.Point(15, 82)
        Me.lblNetAmountRoundingDigits.TabIndex = 4
        Me.lblNetAmountRoundingDigits.Text = "Net Amount Rounding Digits"
        Me.lblNetAmountRoundingDigits.Name = "lblNetAmountRoundingDigits"
        '
        'nudNetAmountRoundingDigits
        '
        Me.nudNetAmountRoundingDigits.Location = New System.Drawing.Point(230, 79)
        Me.nudNetAmountRoundingDigits.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudNetAmountRoundingDigits.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudNetAmountRoundingDigits.Size = New System.Drawing.Size(170, 25)
        Me.nudNetAmountRoundingDigits.TabIndex = 5
        Me.nudNetAmountRoundingDigits.Name = "nudNetAmountRoundingDigits"
        '
        'lblTaxAmountRoundingDigits
        '
        Me.lblTaxAmountRoundingDigits.AutoSize = True
        Me.lblTaxAmountRoundingDigits.Location = New System.Drawing.Point(15, 114)
        Me.lblTaxAmountRoundingDigits.TabIndex = 6
        Me.lblTaxAmountRoundingDigits.Text = "Tax Amount Rounding Digits"
        Me.lblTaxAmountRoundingDigits.Name = "lblTaxAmountRoundingDigits"
        '
        'nudTaxAmountRoundingDigits
        '
        Me.nudTaxAmountRoundingDigits.Location = New System.Drawing.Point(230, 111)
        Me.nudTaxAmountRoundingDigits.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudTaxAmountRoundingDigits.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudTaxAmountRoundingDigits.Size = New System.Drawing.Size(170, 25)
        Me.nudTaxAmountRoundingDigits.TabIndex = 7
        Me.nudTaxAmountRoundingDigits.Name = "nudTaxAmountRoundingDigits"
        '
        'lblTolerance
        '
        Me.lblTolerance.AutoSize = True
        Me.lblTolerance.Location = New System.Drawing.Point(15, 146)
        Me.lblTolerance.TabIndex = 8
        Me.lblTolerance.Text = "Tolerance (Hours)"
        Me.lblTolerance.Name = "lblTolerance"
        '
        'nudTolerance
        '
        Me.nudTolerance.Location = New System.Drawing.Point(230, 143)
        Me.nudTolerance.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudTolerance.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudTolerance.Size = New System.Drawing.Size(170, 25)
        Me.nudTolerance.TabIndex = 9
        Me.nudTolerance.Name = "nudTolerance"
        '
        'lblEarlyCheckInTolerance
        '
        Me.lblEarlyCheckInTolerance.AutoSize = True
        Me.lblEarlyCheckInTolerance.Location = New System.Drawing.Point(15, 178)
        Me.lblEarlyCheckInTolerance.TabIndex = 10
        Me.lblEarlyCheckInTolerance.Text = "Early Check-In Tolerance (Minutes)"
        Me.lblEarlyCheckInTolerance.Name = "lblEarlyCheckInTolerance"
        '
        'nudEarlyCheckInTolerance
        '
        Me.nudEarlyCheckInTolerance.Location = New System.Drawing.Point(230, 175)
        Me.nudEarlyCheckInTolerance.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudEarlyCheckInTolerance.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEarlyCheckInTolerance.Size = New System.Drawing.Size(170, 25)
        Me.nudEarlyCheckInTolerance.TabIndex = 11
        Me.nudEarlyCheckInTolerance.Name = "nudEarlyCheckInTolerance"
        '
        'lblReservationChartMode
        '
        Me.lblReservationChartMode.AutoSize = True
        Me.lblReservationChartMode.Location = New System.Drawing.Point(15, 210)
        Me.lblReservationChartMode.TabIndex = 12
        Me.lblReservationChartMode.Text = "Reservation Chart Mode"
        Me.lblReservationChartMode.Name = "lblReservationChartMode"
        '
        'cmbReservationChartMode
        '
        Me.cmbReservationChartMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReservationChartMode.FormattingEnabled = True
        Me.cmbReservationChartMode.Items.AddRange(New Object() {"Standard", "Classic"})
        Me.cmbReservationChartMode.Location = New System.Drawing.Point(230, 207)
        Me.cmbReservationChartMode.Size = New System.Drawing.Size(170, 27)
        Me.cmbReservationChartMode.TabIndex = 13
        Me.cmbReservationChartMode.Name = "cmbReservationChartMode"
        '
        'lblDefaultImagePath
        '
        Me.lblDefaultImagePath.AutoSize = True
        Me.lblDefaultImagePath.Location = New System.Drawing.Point(15, 242)
        Me.lblDefaultImagePath.TabIndex = 14
        Me.lblDefaultImagePath.Text = "Default Image Path"
        Me.lblDefaultImagePath.Name = "lblDefaultImagePath"
        '
        'txtDefaultImagePath
        '
        Me.txtDefaultImagePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultImagePath.Location = New System.Drawing.Point(230, 239)
        Me.txtDefaultImagePath.MaxLength = 250
        Me.txtDefaultImagePath.Size = New System.Drawing.Size(600, 25)
        Me.txtDefaultImagePath.TabIndex = 15
        Me.txtDefaultImagePath.Name = "txtDefaultImagePath"
        '
        'lblSMSMessageText
        '
        Me.lblSMSMessageText.AutoSize = True
        Me.lblSMSMessageText.Location = New System.Drawing.Point(15, 274)
        Me.lblSMSMessageText.TabIndex = 16
        Me.lblSMSMessageText.Text = "SMS Message Text"
        Me.lblSMSMessageText.Name = "lblSMSMessageText"
        '
        'txtSMSMessageText
        '
        Me.txtSMSMessageText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSMSMessageText.Location = New System.Drawing.Point(230, 271)
        Me.txtSMSMessageText.Multiline = True
        Me.txtSMSMessageText.Size = New System.Drawing.Size(600, 56)
        Me.txtSMSMessageText.TabIndex = 17
        Me.txtSMSMessageText.Name = "txtSMSMessageText"
        '
        'lblInvoiceFooter
        '
        Me.lblInvoiceFooter.AutoSize = True
        Me.lblInvoiceFooter.Location = New System.Drawing.Point(15, 338)
        Me.lblInvoiceFooter.TabIndex = 18
        Me.lblInvoiceFooter.Text = "Invoice Footer"
        Me.lblInvoiceFooter.Name = "lblInvoiceFooter"
        '
        'txtInvoiceFooter
        '
        Me.txtInvoiceFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceFooter.Location = New System.Drawing.Point(230, 335)
        Me.txtInvoiceFooter.Multiline = True
        Me.txtInvoiceFooter.Size = New System.Drawing.Size(600, 56)
        Me.txtInvoiceFooter.TabIndex = 19
        Me.txtInvoiceFooter.Name = "txtInvoiceFooter"
        '
        'chkVATOnDiscountedAmount
        '
        Me.chkVATOnDiscountedAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkVATOnDiscountedAmount.Location = New System.Drawing.Point(430, 15)
        Me.chkVATOnDiscountedAmount.Size = New System.Drawing.Size(205, 25)
        Me.chkVATOnDiscountedAmount.TabIndex = 20
        Me.chkVATOnDiscountedAmount.Text = "VAT On Discounted Amount"
        Me.chkVATOnDiscountedAmount.UseVisualStyleBackColor = False
        Me.chkVATOnDiscountedAmount.Name = "chkVATOnDiscountedAmount"
        '
        'chkLTOnDiscountedAmount
        '
        Me.chkLTOnDiscountedAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLTOnDiscountedAmount.Location = New System.Drawing.Point(430, 47)
        Me.chkLTOnDiscountedAmount.Size = New System.Drawing.Size(205, 25)
        Me.chkLTOnDiscountedAmount.TabIndex = 21
        Me.chkLTOnDiscountedAmount.Text = "LT On Discounted Amount"
        Me.chkLTOnDiscountedAmount.UseVisualStyleBackColor = False
        Me.chkLTOnDiscountedAmount.Name = "chkLTOnDiscountedAmount"
        '
        'chkSTOnDiscountedAmount
        '
        Me.chkSTOnDiscountedAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSTOnDiscountedAmount.Location = New System.Drawing.Point(430, 79)
        Me.chkSTOnDiscountedAmount.Size = New System.Drawing.Size(205, 25)
        Me.chkSTOnDiscountedAmount.TabIndex = 22
        Me.chkSTOnDiscountedAmount.Text = "ST On Discounted Amount"
        Me.chkSTOnDiscountedAmount.UseVisualStyleBackColor = False
        Me.chkSTOnDiscountedAmount.Name = "chkSTOnDiscountedAmount"
        '
        'chkSCOnDiscountedAmount
        '
        Me.chkSCOnDiscountedAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSCOnDiscountedAmount.Location = New System.Drawing.Point(430, 111)
        Me.chkSCOnDiscountedAmount.Size = New System.Drawing.Size(205, 25)
        Me.chkSCOnDiscountedAmount.TabIndex = 23
        Me.chkSCOnDiscountedAmount.Text = "SC On Discounted Amount"
        Me.chkSCOnDiscountedAmount.UseVisualStyleBackColor = False
        Me.chkSCOnDiscountedAmount.Name = "chkSCOnDiscountedAmount"
        '
        'chkApplyTaxesOnExtraGuest
        '
        Me.chkApplyTaxesOnExtraGuest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkApplyTaxesOnExtraGuest.Location = New System.Drawing.Point(430, 143)
        Me.chkApplyTaxesOnExtraGuest.Size = New System.Drawing.Size(205, 25)
        Me.chkApplyTaxesOnExtraGuest.TabIndex = 24
        Me.chkApplyTaxesOnExtraGuest.Text = "Apply Taxes On Extra Guest"
        Me.chkApplyTaxesOnExtraGuest.UseVisualStyleBackColor = False
        Me.chkApplyTaxesOnExtraGuest.Name = "chkApplyTaxesOnExtraGuest"
        '
        'chkGroupBillingDetails
        '
        Me.chkGroupBillingDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkGroupBillingDetails.Location = New System.Drawing.Point(430, 175)
        Me.chkGroupBillingDetails.Size = New System.Drawing.Size(205, 25)
        Me.chkGroupBillingDetails.TabIndex = 25
        Me.chkGroupBillingDetails.Text = "Group Billing Details"
        Me.chkGroupBillingDetails.UseVisualStyleBackColor = False
        Me.chkGroupBillingDetails.Name = "chkGroupBillingDetails"
        '
        'chkOccupancySortByCategory
        '
        Me.chkOccupancySortByCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOccupancySortByCategory.Location = New System.Drawing.Point(640, 15)
        Me.chkOccupancySortByCategory.Size = New System.Drawing.Size(205, 25)
        Me.chkOccupancySortByCategory.TabIndex = 26
        Me.chkOccupancySortByCategory.Text = "Occupancy Sort By Category"
        Me.chkOccupancySortByCategory.UseVisualStyleBackColor = False
        Me.chkOccupancySortByCategory.Name = "chkOccupancySortByCategory"
        '
        'chkSound
        '
        Me.chkSound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSound.Location = New System.Drawing.Point(640, 47)
        Me.chkSound.Size = New System.Drawing.Size(205, 25)
        Me.chkSound.TabIndex = 27
        Me.chkSound.Text = "Sound"
        Me.chkSound.UseVisualStyleBackColor = False
        Me.chkSound.Name = "chkSound"
        '
        'chkAddRoundingtoDiscount
        '
        Me.chkAddRoundingtoDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAddRoundingtoDiscount.Location = New System.Drawing.Point(640, 79)
        Me.chkAddRoundingtoDiscount.Size = New System.Drawing.Size(205, 25)
        Me.chkAddRoundingtoDiscount.TabIndex = 28
        Me.chkAddRoundingtoDiscount.Text = "Add Rounding to Discount"
        Me.chkAddRoundingtoDiscount.UseVisualStyleBackColor = False
        Me.chkAddRoundingtoDiscount.Name = "chkAddRoundingtoDiscount"
        '
        'chkAddTentativeReservation
        '
        Me.chkAddTentativeReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAddTentativeReservation.Location = New System.Drawing.Point(640, 111)
        Me.chkAddTentativeReservation.Size = New System.Drawing.Size(205, 25)
        Me.chkAddTentativeReservation.TabIndex = 29
        Me.chkAddTentativeReservation.Text = "Add Tentative Reservation"
        Me.chkAddTentativeReservation.UseVisualStyleBackColor = False
        Me.chkAddTentativeReservation.Name = "chkAddTentativeReservation"
        '
        'chkRefreshRatesforExtendStay
        '
        Me.chkRefreshRatesforExtendStay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkRefreshRatesforExtendStay.Location = New System.Drawing.Point(640, 143)
        Me.chkRefreshRatesforExtendStay.Size = New System.Drawing.Size(205, 25)
        Me.chkRefreshRatesforExtendStay.TabIndex = 30
        Me.chkRefreshRatesforExtendStay.Text = "Refresh Rates for Extend Stay"
        Me.chkRefreshRatesforExtendStay.UseVisualStyleBackColor = False
        Me.chkRefreshRatesforExtendStay.Name = "chkRefreshRatesforExtendStay"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 530)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(860, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(140, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(720, 70)
        Me.lblStatus.TabIndex = 2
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
        Me.ttGlobalSettings.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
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
        Me.ttGlobalSettings.SetToolTip(Me.lblUpdate, "Update Data  [Ctrl + S]")
        '
        'frmGlobalSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 600)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmGlobalSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Global Settings"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNetAmountRoundTypeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNetAmountRoundingDigits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTaxAmountRoundingDigits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEarlyCheckInTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblLastAuditDateTime As System.Windows.Forms.Label
    Friend WithEvents dtpLastAuditDateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNetAmountRoundTypeID As System.Windows.Forms.Label
    Friend WithEvents nudNetAmountRoundTypeID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNetAmountRoundingDigits As System.Windows.Forms.Label
    Friend WithEvents nudNetAmountRoundingDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTaxAmountRoundingDigits As System.Windows.Forms.Label
    Friend WithEvents nudTaxAmountRoundingDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTolerance As System.Windows.Forms.Label
    Friend WithEvents nudTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEarlyCheckInTolerance As System.Windows.Forms.Label
    Friend WithEvents nudEarlyCheckInTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblReservationChartMode As System.Windows.Forms.Label
    Friend WithEvents cmbReservationChartMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultImagePath As System.Windows.Forms.Label
    Friend WithEvents txtDefaultImagePath As System.Windows.Forms.TextBox
    Friend WithEvents lblSMSMessageText As System.Windows.Forms.Label
    Friend WithEvents txtSMSMessageText As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceFooter As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceFooter As System.Windows.Forms.TextBox
    Friend WithEvents chkVATOnDiscountedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkLTOnDiscountedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkSTOnDiscountedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkSCOnDiscountedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyTaxesOnExtraGuest As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupBillingDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkOccupancySortByCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddRoundingtoDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddTentativeReservation As System.Windows.Forms.CheckBox
    Friend WithEvents chkRefreshRatesforExtendStay As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents ttGlobalSettings As System.Windows.Forms.ToolTip
End Class
