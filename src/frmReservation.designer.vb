Partial Class frmReservation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservation))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblBillingDetailsAmount = New System.Windows.Forms.Label()
        Me.lblRemoveReference = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblRemainingAmount = New System.Windows.Forms.Label()
        Me.lblBookingName = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblReceivedAmount = New System.Windows.Forms.Label()
        Me.lblSearchMobileNo = New System.Windows.Forms.Label()
        Me.lblTotalNetAmount = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.lblReservationTypeDisplay = New System.Windows.Forms.Label()
        Me.txtReferenceSearch = New System.Windows.Forms.TextBox()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.txtBillingInstructionSearch = New System.Windows.Forms.TextBox()
        Me.txtBookingName = New System.Windows.Forms.TextBox()
        Me.lblReferenceDisplay = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtReservationNarration = New System.Windows.Forms.TextBox()
        Me.lblReservationType = New System.Windows.Forms.Label()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtGuestAddress = New System.Windows.Forms.TextBox()
        Me.lblBillingInstructionDisplay = New System.Windows.Forms.Label()
        Me.txtReservationTypeSearch = New System.Windows.Forms.TextBox()
        Me.lblBillingInstruction = New System.Windows.Forms.Label()
        Me.txtMobileNumber = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblMobileNo = New System.Windows.Forms.Label()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.lblcolNetAmount = New System.Windows.Forms.Label()
        Me.lblcolTax = New System.Windows.Forms.Label()
        Me.lblcolExtraGuestTariff = New System.Windows.Forms.Label()
        Me.pnlRoomDetails = New System.Windows.Forms.Panel()
        Me.nudRoomCount = New System.Windows.Forms.NumericUpDown()
        Me.lblExtraTariff = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblApplicableTariff = New System.Windows.Forms.Label()
        Me.lblDepatureDate = New System.Windows.Forms.Label()
        Me.lblArrivalDate = New System.Windows.Forms.Label()
        Me.nudStay = New System.Windows.Forms.NumericUpDown()
        Me.cmbRoomCategory = New System.Windows.Forms.ComboBox()
        Me.cmdUpdateRoomDetails = New System.Windows.Forms.Button()
        Me.lblNetAmount = New System.Windows.Forms.Label()
        Me.nudAdults = New System.Windows.Forms.NumericUpDown()
        Me.nudChildren = New System.Windows.Forms.NumericUpDown()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.lblcolRoomCategory = New System.Windows.Forms.Label()
        Me.lblcolRoomTitle = New System.Windows.Forms.Label()
        Me.lblcolArrivaleDate = New System.Windows.Forms.Label()
        Me.lblcolAdult = New System.Windows.Forms.Label()
        Me.lblcolChildren = New System.Windows.Forms.Label()
        Me.lblcolTariff = New System.Windows.Forms.Label()
        Me.lblcolDiscountAmount = New System.Windows.Forms.Label()
        Me.dgvRoomInformation = New System.Windows.Forms.DataGridView()
        Me.colArrivalDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdults = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChildren = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApplicableTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExtraGuestTarrif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiscountAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLuxaryTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServiceTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckInDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReservationDAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckOutDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServiceCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGuestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiscountPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomStatusID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReservationTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPropertyID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActualTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuthenticationSignature = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsDeleted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNarration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ttReservation = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSplitReservation = New System.Windows.Forms.Label()
        Me.lblReservationMerge = New System.Windows.Forms.Label()
        Me.lblGuestDetails = New System.Windows.Forms.Label()
        Me.lblReservationOperation = New System.Windows.Forms.Label()
        Me.lblCheckOut = New System.Windows.Forms.Label()
        Me.lblSendMailandSMS = New System.Windows.Forms.Label()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.lblVoucherTransfer = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlIcons = New System.Windows.Forms.Panel()
        Me.lblShowHide = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlHeader.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.pnlRoomDetails.SuspendLayout()
        CType(Me.nudRoomCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAdults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRoomInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlIcons.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.picLogo)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1028, 80)
        Me.pnlHeader.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(928, 0)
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
        Me.lblTitle.Size = New System.Drawing.Size(892, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Reservation"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblBillingDetailsAmount)
        Me.pnlTop.Controls.Add(Me.lblRemoveReference)
        Me.pnlTop.Controls.Add(Me.lblEmail)
        Me.pnlTop.Controls.Add(Me.lblRemainingAmount)
        Me.pnlTop.Controls.Add(Me.lblBookingName)
        Me.pnlTop.Controls.Add(Me.lbl)
        Me.pnlTop.Controls.Add(Me.txtEmail)
        Me.pnlTop.Controls.Add(Me.lblReceivedAmount)
        Me.pnlTop.Controls.Add(Me.lblSearchMobileNo)
        Me.pnlTop.Controls.Add(Me.lblTotalNetAmount)
        Me.pnlTop.Controls.Add(Me.lblCity)
        Me.pnlTop.Controls.Add(Me.lblPayment)
        Me.pnlTop.Controls.Add(Me.lblReservationTypeDisplay)
        Me.pnlTop.Controls.Add(Me.txtReferenceSearch)
        Me.pnlTop.Controls.Add(Me.txtZipCode)
        Me.pnlTop.Controls.Add(Me.txtBillingInstructionSearch)
        Me.pnlTop.Controls.Add(Me.txtBookingName)
        Me.pnlTop.Controls.Add(Me.lblReferenceDisplay)
        Me.pnlTop.Controls.Add(Me.txtCity)
        Me.pnlTop.Controls.Add(Me.txtReservationNarration)
        Me.pnlTop.Controls.Add(Me.lblReservationType)
        Me.pnlTop.Controls.Add(Me.lblReference)
        Me.pnlTop.Controls.Add(Me.lblNarration)
        Me.pnlTop.Controls.Add(Me.txtGuestAddress)
        Me.pnlTop.Controls.Add(Me.lblBillingInstructionDisplay)
        Me.pnlTop.Controls.Add(Me.txtReservationTypeSearch)
        Me.pnlTop.Controls.Add(Me.lblBillingInstruction)
        Me.pnlTop.Controls.Add(Me.txtMobileNumber)
        Me.pnlTop.Controls.Add(Me.lblAddress)
        Me.pnlTop.Controls.Add(Me.lblMobileNo)
        Me.pnlTop.Location = New System.Drawing.Point(16, 80)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(986, 264)
        Me.pnlTop.TabIndex = 1
        '
        'lblBillingDetailsAmount
        '
        Me.lblBillingDetailsAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBillingDetailsAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBillingDetailsAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBillingDetailsAmount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingDetailsAmount.Location = New System.Drawing.Point(631, 217)
        Me.lblBillingDetailsAmount.Name = "lblBillingDetailsAmount"
        Me.lblBillingDetailsAmount.Size = New System.Drawing.Size(100, 25)
        Me.lblBillingDetailsAmount.TabIndex = 27
        Me.lblBillingDetailsAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblBillingDetailsAmount, "Billing Details [Ctrl + B]")
        '
        'lblRemoveReference
        '
        Me.lblRemoveReference.BackColor = System.Drawing.Color.White
        Me.lblRemoveReference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemoveReference.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRemoveReference.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemoveReference.Location = New System.Drawing.Point(946, 19)
        Me.lblRemoveReference.Name = "lblRemoveReference"
        Me.lblRemoveReference.Size = New System.Drawing.Size(24, 25)
        Me.lblRemoveReference.TabIndex = 18
        Me.lblRemoveReference.Text = "X"
        Me.lblRemoveReference.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblRemoveReference, "Remove Reference [Ctrl + X]")
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(45, 218)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(107, 23)
        Me.lblEmail.TabIndex = 13
        Me.lblEmail.Text = "Emai&l"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemainingAmount
        '
        Me.lblRemainingAmount.BackColor = System.Drawing.Color.LightCoral
        Me.lblRemainingAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemainingAmount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemainingAmount.ForeColor = System.Drawing.Color.White
        Me.lblRemainingAmount.Location = New System.Drawing.Point(844, 184)
        Me.lblRemainingAmount.Name = "lblRemainingAmount"
        Me.lblRemainingAmount.Size = New System.Drawing.Size(100, 25)
        Me.lblRemainingAmount.TabIndex = 26
        Me.lblRemainingAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblRemainingAmount, "Balance Amount")
        '
        'lblBookingName
        '
        Me.lblBookingName.BackColor = System.Drawing.Color.Transparent
        Me.lblBookingName.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookingName.Location = New System.Drawing.Point(19, 89)
        Me.lblBookingName.Name = "lblBookingName"
        Me.lblBookingName.Size = New System.Drawing.Size(133, 23)
        Me.lblBookingName.TabIndex = 6
        Me.lblBookingName.Text = "&Booking Name"
        Me.lblBookingName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.White
        Me.lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Location = New System.Drawing.Point(738, 217)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(206, 25)
        Me.lbl.TabIndex = 28
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(155, 217)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(322, 25)
        Me.txtEmail.TabIndex = 14
        '
        'lblReceivedAmount
        '
        Me.lblReceivedAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReceivedAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReceivedAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReceivedAmount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceivedAmount.Location = New System.Drawing.Point(738, 184)
        Me.lblReceivedAmount.Name = "lblReceivedAmount"
        Me.lblReceivedAmount.Size = New System.Drawing.Size(100, 25)
        Me.lblReceivedAmount.TabIndex = 25
        Me.lblReceivedAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblReceivedAmount, "Received Amount [Ctrl + D]")
        '
        'lblSearchMobileNo
        '
        Me.lblSearchMobileNo.BackColor = System.Drawing.Color.White
        Me.lblSearchMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSearchMobileNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearchMobileNo.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchMobileNo.Image = My.Resources.Resources.WZFIND
        Me.lblSearchMobileNo.Location = New System.Drawing.Point(453, 55)
        Me.lblSearchMobileNo.Name = "lblSearchMobileNo"
        Me.lblSearchMobileNo.Size = New System.Drawing.Size(23, 23)
        Me.lblSearchMobileNo.TabIndex = 5
        Me.lblSearchMobileNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblSearchMobileNo, "Search [Enter]")
        '
        'lblTotalNetAmount
        '
        Me.lblTotalNetAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalNetAmount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNetAmount.Location = New System.Drawing.Point(631, 184)
        Me.lblTotalNetAmount.Name = "lblTotalNetAmount"
        Me.lblTotalNetAmount.Size = New System.Drawing.Size(100, 25)
        Me.lblTotalNetAmount.TabIndex = 24
        Me.lblTotalNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblTotalNetAmount, "Accomodation Charges")
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(49, 185)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(103, 23)
        Me.lblCity.TabIndex = 10
        Me.lblCity.Text = "Cit&y"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPayment
        '
        Me.lblPayment.BackColor = System.Drawing.Color.Transparent
        Me.lblPayment.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayment.Location = New System.Drawing.Point(524, 185)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(103, 23)
        Me.lblPayment.TabIndex = 23
        Me.lblPayment.Text = "Payment"
        Me.lblPayment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReservationTypeDisplay
        '
        Me.lblReservationTypeDisplay.BackColor = System.Drawing.Color.White
        Me.lblReservationTypeDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReservationTypeDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationTypeDisplay.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationTypeDisplay.Location = New System.Drawing.Point(207, 19)
        Me.lblReservationTypeDisplay.Name = "lblReservationTypeDisplay"
        Me.lblReservationTypeDisplay.Size = New System.Drawing.Size(269, 25)
        Me.lblReservationTypeDisplay.TabIndex = 2
        Me.lblReservationTypeDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblReservationTypeDisplay, "  Select Reservation Type [F6]")
        '
        'txtReferenceSearch
        '
        Me.txtReferenceSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceSearch.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceSearch.Location = New System.Drawing.Point(630, 19)
        Me.txtReferenceSearch.MaxLength = 50
        Me.txtReferenceSearch.Name = "txtReferenceSearch"
        Me.txtReferenceSearch.Size = New System.Drawing.Size(46, 25)
        Me.txtReferenceSearch.TabIndex = 16
        Me.ttReservation.SetToolTip(Me.txtReferenceSearch, "Search Reference")
        '
        'txtZipCode
        '
        Me.txtZipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZipCode.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipCode.Location = New System.Drawing.Point(368, 184)
        Me.txtZipCode.MaxLength = 6
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(109, 25)
        Me.txtZipCode.TabIndex = 12
        Me.ttReservation.SetToolTip(Me.txtZipCode, "Zipcode")
        '
        'txtBillingInstructionSearch
        '
        Me.txtBillingInstructionSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillingInstructionSearch.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillingInstructionSearch.Location = New System.Drawing.Point(630, 54)
        Me.txtBillingInstructionSearch.MaxLength = 50
        Me.txtBillingInstructionSearch.Name = "txtBillingInstructionSearch"
        Me.txtBillingInstructionSearch.Size = New System.Drawing.Size(46, 25)
        Me.txtBillingInstructionSearch.TabIndex = 19
        Me.ttReservation.SetToolTip(Me.txtBillingInstructionSearch, "Search Billing Instruction ")
        '
        'txtBookingName
        '
        Me.txtBookingName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookingName.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBookingName.Location = New System.Drawing.Point(155, 86)
        Me.txtBookingName.MaxLength = 50
        Me.txtBookingName.Name = "txtBookingName"
        Me.txtBookingName.Size = New System.Drawing.Size(322, 29)
        Me.txtBookingName.TabIndex = 7
        '
        'lblReferenceDisplay
        '
        Me.lblReferenceDisplay.BackColor = System.Drawing.Color.White
        Me.lblReferenceDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReferenceDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReferenceDisplay.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReferenceDisplay.Location = New System.Drawing.Point(682, 19)
        Me.lblReferenceDisplay.Name = "lblReferenceDisplay"
        Me.lblReferenceDisplay.Size = New System.Drawing.Size(262, 25)
        Me.lblReferenceDisplay.TabIndex = 17
        Me.lblReferenceDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblReferenceDisplay, "Select Reference [F7]")
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(155, 184)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(210, 25)
        Me.txtCity.TabIndex = 11
        '
        'txtReservationNarration
        '
        Me.txtReservationNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReservationNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReservationNarration.Location = New System.Drawing.Point(630, 86)
        Me.txtReservationNarration.MaxLength = 500
        Me.txtReservationNarration.Multiline = True
        Me.txtReservationNarration.Name = "txtReservationNarration"
        Me.txtReservationNarration.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReservationNarration.Size = New System.Drawing.Size(314, 52)
        Me.txtReservationNarration.TabIndex = 22
        '
        'lblReservationType
        '
        Me.lblReservationType.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationType.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationType.Location = New System.Drawing.Point(16, 20)
        Me.lblReservationType.Name = "lblReservationType"
        Me.lblReservationType.Size = New System.Drawing.Size(136, 23)
        Me.lblReservationType.TabIndex = 0
        Me.lblReservationType.Text = "Reser&vation Type"
        Me.lblReservationType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReference
        '
        Me.lblReference.BackColor = System.Drawing.Color.Transparent
        Me.lblReference.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReference.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(511, 20)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(116, 23)
        Me.lblReference.TabIndex = 15
        Me.lblReference.Text = "&Reference"
        Me.lblReference.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttReservation.SetToolTip(Me.lblReference, "Add Reference [F10]")
        '
        'lblNarration
        '
        Me.lblNarration.BackColor = System.Drawing.Color.Transparent
        Me.lblNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNarration.Location = New System.Drawing.Point(532, 86)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(95, 23)
        Me.lblNarration.TabIndex = 21
        Me.lblNarration.Text = "&Narration"
        Me.lblNarration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGuestAddress
        '
        Me.txtGuestAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGuestAddress.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGuestAddress.Location = New System.Drawing.Point(155, 122)
        Me.txtGuestAddress.MaxLength = 500
        Me.txtGuestAddress.Multiline = True
        Me.txtGuestAddress.Name = "txtGuestAddress"
        Me.txtGuestAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGuestAddress.Size = New System.Drawing.Size(322, 52)
        Me.txtGuestAddress.TabIndex = 9
        '
        'lblBillingInstructionDisplay
        '
        Me.lblBillingInstructionDisplay.BackColor = System.Drawing.Color.White
        Me.lblBillingInstructionDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBillingInstructionDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBillingInstructionDisplay.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingInstructionDisplay.Location = New System.Drawing.Point(682, 54)
        Me.lblBillingInstructionDisplay.Name = "lblBillingInstructionDisplay"
        Me.lblBillingInstructionDisplay.Size = New System.Drawing.Size(262, 25)
        Me.lblBillingInstructionDisplay.TabIndex = 20
        Me.lblBillingInstructionDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblBillingInstructionDisplay, "Select Billing Instruction [F8]")
        '
        'txtReservationTypeSearch
        '
        Me.txtReservationTypeSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReservationTypeSearch.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReservationTypeSearch.Location = New System.Drawing.Point(155, 19)
        Me.txtReservationTypeSearch.MaxLength = 50
        Me.txtReservationTypeSearch.Name = "txtReservationTypeSearch"
        Me.txtReservationTypeSearch.Size = New System.Drawing.Size(46, 25)
        Me.txtReservationTypeSearch.TabIndex = 1
        Me.ttReservation.SetToolTip(Me.txtReservationTypeSearch, "Search Reservation Type")
        '
        'lblBillingInstruction
        '
        Me.lblBillingInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblBillingInstruction.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingInstruction.Location = New System.Drawing.Point(498, 55)
        Me.lblBillingInstruction.Name = "lblBillingInstruction"
        Me.lblBillingInstruction.Size = New System.Drawing.Size(129, 23)
        Me.lblBillingInstruction.TabIndex = 18
        Me.lblBillingInstruction.Text = "B&illing Instruction"
        Me.lblBillingInstruction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobileNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNumber.Location = New System.Drawing.Point(155, 54)
        Me.txtMobileNumber.MaxLength = 30
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Size = New System.Drawing.Size(295, 25)
        Me.txtMobileNumber.TabIndex = 4
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(23, 122)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(129, 23)
        Me.lblAddress.TabIndex = 8
        Me.lblAddress.Text = "&Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMobileNo
        '
        Me.lblMobileNo.BackColor = System.Drawing.Color.Transparent
        Me.lblMobileNo.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileNo.Location = New System.Drawing.Point(19, 55)
        Me.lblMobileNo.Name = "lblMobileNo"
        Me.lblMobileNo.Size = New System.Drawing.Size(133, 23)
        Me.lblMobileNo.TabIndex = 3
        Me.lblMobileNo.Text = "&Mobile No"
        Me.lblMobileNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.lblcolNetAmount)
        Me.PnlBottom.Controls.Add(Me.lblcolTax)
        Me.PnlBottom.Controls.Add(Me.lblcolExtraGuestTariff)
        Me.PnlBottom.Controls.Add(Me.pnlRoomDetails)
        Me.PnlBottom.Controls.Add(Me.lblcolRoomCategory)
        Me.PnlBottom.Controls.Add(Me.lblcolRoomTitle)
        Me.PnlBottom.Controls.Add(Me.lblcolArrivaleDate)
        Me.PnlBottom.Controls.Add(Me.lblcolAdult)
        Me.PnlBottom.Controls.Add(Me.lblcolChildren)
        Me.PnlBottom.Controls.Add(Me.lblcolTariff)
        Me.PnlBottom.Controls.Add(Me.lblcolDiscountAmount)
        Me.PnlBottom.Controls.Add(Me.dgvRoomInformation)
        Me.PnlBottom.Location = New System.Drawing.Point(16, 351)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(990, 286)
        Me.PnlBottom.TabIndex = 2
        '
        'lblcolNetAmount
        '
        Me.lblcolNetAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblcolNetAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolNetAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolNetAmount.ForeColor = System.Drawing.Color.White
        Me.lblcolNetAmount.Location = New System.Drawing.Point(884, 3)
        Me.lblcolNetAmount.Name = "lblcolNetAmount"
        Me.lblcolNetAmount.Size = New System.Drawing.Size(101, 25)
        Me.lblcolNetAmount.TabIndex = 9
        Me.lblcolNetAmount.Tag = ""
        Me.lblcolNetAmount.Text = "Net Amount"
        Me.lblcolNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolTax
        '
        Me.lblcolTax.BackColor = System.Drawing.Color.Maroon
        Me.lblcolTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolTax.ForeColor = System.Drawing.Color.White
        Me.lblcolTax.Location = New System.Drawing.Point(732, 3)
        Me.lblcolTax.Name = "lblcolTax"
        Me.lblcolTax.Size = New System.Drawing.Size(75, 25)
        Me.lblcolTax.TabIndex = 7
        Me.lblcolTax.Tag = ""
        Me.lblcolTax.Text = "Tax"
        Me.lblcolTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblcolTax, "Luxary Tax + Service Tax")
        '
        'lblcolExtraGuestTariff
        '
        Me.lblcolExtraGuestTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblcolExtraGuestTariff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcolExtraGuestTariff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolExtraGuestTariff.ForeColor = System.Drawing.Color.White
        Me.lblcolExtraGuestTariff.Location = New System.Drawing.Point(633, 3)
        Me.lblcolExtraGuestTariff.Name = "lblcolExtraGuestTariff"
        Me.lblcolExtraGuestTariff.Size = New System.Drawing.Size(98, 25)
        Me.lblcolExtraGuestTariff.TabIndex = 6
        Me.lblcolExtraGuestTariff.Tag = ""
        Me.lblcolExtraGuestTariff.Text = "Extra Guest"
        Me.lblcolExtraGuestTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRoomDetails
        '
        Me.pnlRoomDetails.Controls.Add(Me.nudRoomCount)
        Me.pnlRoomDetails.Controls.Add(Me.lblExtraTariff)
        Me.pnlRoomDetails.Controls.Add(Me.lblTax)
        Me.pnlRoomDetails.Controls.Add(Me.lblApplicableTariff)
        Me.pnlRoomDetails.Controls.Add(Me.lblDepatureDate)
        Me.pnlRoomDetails.Controls.Add(Me.lblArrivalDate)
        Me.pnlRoomDetails.Controls.Add(Me.nudStay)
        Me.pnlRoomDetails.Controls.Add(Me.cmbRoomCategory)
        Me.pnlRoomDetails.Controls.Add(Me.cmdUpdateRoomDetails)
        Me.pnlRoomDetails.Controls.Add(Me.lblNetAmount)
        Me.pnlRoomDetails.Controls.Add(Me.nudAdults)
        Me.pnlRoomDetails.Controls.Add(Me.nudChildren)
        Me.pnlRoomDetails.Controls.Add(Me.lblDiscount)
        Me.pnlRoomDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRoomDetails.Location = New System.Drawing.Point(0, 245)
        Me.pnlRoomDetails.Name = "pnlRoomDetails"
        Me.pnlRoomDetails.Size = New System.Drawing.Size(990, 41)
        Me.pnlRoomDetails.TabIndex = 11
        '
        'nudRoomCount
        '
        Me.nudRoomCount.BackColor = System.Drawing.Color.Honeydew
        Me.nudRoomCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRoomCount.Location = New System.Drawing.Point(184, 7)
        Me.nudRoomCount.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudRoomCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRoomCount.Name = "nudRoomCount"
        Me.nudRoomCount.Size = New System.Drawing.Size(40, 25)
        Me.nudRoomCount.TabIndex = 3
        Me.nudRoomCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttReservation.SetToolTip(Me.nudRoomCount, "Room Count")
        Me.nudRoomCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblExtraTariff
        '
        Me.lblExtraTariff.BackColor = System.Drawing.Color.White
        Me.lblExtraTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExtraTariff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblExtraTariff.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraTariff.Location = New System.Drawing.Point(633, 7)
        Me.lblExtraTariff.Name = "lblExtraTariff"
        Me.lblExtraTariff.Size = New System.Drawing.Size(100, 25)
        Me.lblExtraTariff.TabIndex = 8
        Me.lblExtraTariff.Tag = ""
        Me.lblExtraTariff.Text = "0.00"
        Me.lblExtraTariff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTax
        '
        Me.lblTax.BackColor = System.Drawing.Color.White
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblTax.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTax.Location = New System.Drawing.Point(734, 7)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(75, 25)
        Me.lblTax.TabIndex = 9
        Me.lblTax.Tag = ""
        Me.lblTax.Text = "0.00"
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApplicableTariff
        '
        Me.lblApplicableTariff.BackColor = System.Drawing.Color.White
        Me.lblApplicableTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblApplicableTariff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblApplicableTariff.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicableTariff.Location = New System.Drawing.Point(534, 7)
        Me.lblApplicableTariff.Name = "lblApplicableTariff"
        Me.lblApplicableTariff.Size = New System.Drawing.Size(98, 25)
        Me.lblApplicableTariff.TabIndex = 7
        Me.lblApplicableTariff.Tag = ""
        Me.lblApplicableTariff.Text = "0.00"
        Me.lblApplicableTariff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDepatureDate
        '
        Me.lblDepatureDate.BackColor = System.Drawing.Color.White
        Me.lblDepatureDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDepatureDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDepatureDate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepatureDate.Location = New System.Drawing.Point(104, 7)
        Me.lblDepatureDate.Name = "lblDepatureDate"
        Me.lblDepatureDate.Size = New System.Drawing.Size(74, 25)
        Me.lblDepatureDate.TabIndex = 2
        Me.lblDepatureDate.Tag = ""
        Me.lblDepatureDate.Text = "1 Jun"
        Me.lblDepatureDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblDepatureDate, "Select Date [Ctrl + 2]")
        '
        'lblArrivalDate
        '
        Me.lblArrivalDate.BackColor = System.Drawing.Color.White
        Me.lblArrivalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArrivalDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblArrivalDate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrivalDate.ForeColor = System.Drawing.Color.Black
        Me.lblArrivalDate.Location = New System.Drawing.Point(3, 7)
        Me.lblArrivalDate.Name = "lblArrivalDate"
        Me.lblArrivalDate.Size = New System.Drawing.Size(57, 25)
        Me.lblArrivalDate.TabIndex = 0
        Me.lblArrivalDate.Tag = ""
        Me.lblArrivalDate.Text = "31 May"
        Me.lblArrivalDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblArrivalDate, "Select Date [Ctrl + 1]")
        '
        'nudStay
        '
        Me.nudStay.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStay.Location = New System.Drawing.Point(61, 7)
        Me.nudStay.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudStay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStay.Name = "nudStay"
        Me.nudStay.Size = New System.Drawing.Size(40, 25)
        Me.nudStay.TabIndex = 1
        Me.nudStay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttReservation.SetToolTip(Me.nudStay, "Stay")
        Me.nudStay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbRoomCategory
        '
        Me.cmbRoomCategory.BackColor = System.Drawing.Color.Honeydew
        Me.cmbRoomCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRoomCategory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRoomCategory.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRoomCategory.FormattingEnabled = True
        Me.cmbRoomCategory.Location = New System.Drawing.Point(238, 7)
        Me.cmbRoomCategory.Name = "cmbRoomCategory"
        Me.cmbRoomCategory.Size = New System.Drawing.Size(203, 25)
        Me.cmbRoomCategory.TabIndex = 4
        '
        'cmdUpdateRoomDetails
        '
        Me.cmdUpdateRoomDetails.BackColor = System.Drawing.Color.White
        Me.cmdUpdateRoomDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdUpdateRoomDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdUpdateRoomDetails.Image = My.Resources.Resources.WZSAVE11
        Me.cmdUpdateRoomDetails.Location = New System.Drawing.Point(965, 7)
        Me.cmdUpdateRoomDetails.Name = "cmdUpdateRoomDetails"
        Me.cmdUpdateRoomDetails.Size = New System.Drawing.Size(22, 25)
        Me.cmdUpdateRoomDetails.TabIndex = 12
        Me.cmdUpdateRoomDetails.UseVisualStyleBackColor = False
        '
        'lblNetAmount
        '
        Me.lblNetAmount.BackColor = System.Drawing.Color.White
        Me.lblNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNetAmount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetAmount.Location = New System.Drawing.Point(886, 7)
        Me.lblNetAmount.Name = "lblNetAmount"
        Me.lblNetAmount.Size = New System.Drawing.Size(77, 25)
        Me.lblNetAmount.TabIndex = 11
        Me.lblNetAmount.Tag = ""
        Me.lblNetAmount.Text = "0.00"
        Me.lblNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudAdults
        '
        Me.nudAdults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudAdults.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAdults.Location = New System.Drawing.Point(442, 7)
        Me.nudAdults.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAdults.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAdults.Name = "nudAdults"
        Me.nudAdults.Size = New System.Drawing.Size(45, 25)
        Me.nudAdults.TabIndex = 5
        Me.nudAdults.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAdults.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudChildren
        '
        Me.nudChildren.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudChildren.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudChildren.Location = New System.Drawing.Point(488, 7)
        Me.nudChildren.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudChildren.Name = "nudChildren"
        Me.nudChildren.Size = New System.Drawing.Size(45, 25)
        Me.nudChildren.TabIndex = 6
        Me.nudChildren.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscount
        '
        Me.lblDiscount.BackColor = System.Drawing.Color.White
        Me.lblDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDiscount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscount.Location = New System.Drawing.Point(810, 7)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(75, 25)
        Me.lblDiscount.TabIndex = 10
        Me.lblDiscount.Tag = ""
        Me.lblDiscount.Text = "0"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcolRoomCategory
        '
        Me.lblcolRoomCategory.BackColor = System.Drawing.Color.Maroon
        Me.lblcolRoomCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolRoomCategory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolRoomCategory.ForeColor = System.Drawing.Color.White
        Me.lblcolRoomCategory.Location = New System.Drawing.Point(195, 3)
        Me.lblcolRoomCategory.Name = "lblcolRoomCategory"
        Me.lblcolRoomCategory.Size = New System.Drawing.Size(153, 25)
        Me.lblcolRoomCategory.TabIndex = 1
        Me.lblcolRoomCategory.Tag = ""
        Me.lblcolRoomCategory.Text = "Room Cate&gory"
        Me.lblcolRoomCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolRoomTitle
        '
        Me.lblcolRoomTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblcolRoomTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolRoomTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolRoomTitle.ForeColor = System.Drawing.Color.White
        Me.lblcolRoomTitle.Location = New System.Drawing.Point(349, 3)
        Me.lblcolRoomTitle.Name = "lblcolRoomTitle"
        Me.lblcolRoomTitle.Size = New System.Drawing.Size(92, 25)
        Me.lblcolRoomTitle.TabIndex = 2
        Me.lblcolRoomTitle.Tag = ""
        Me.lblcolRoomTitle.Text = "&Room Title"
        Me.lblcolRoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolArrivaleDate
        '
        Me.lblcolArrivaleDate.BackColor = System.Drawing.Color.Maroon
        Me.lblcolArrivaleDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcolArrivaleDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolArrivaleDate.ForeColor = System.Drawing.Color.White
        Me.lblcolArrivaleDate.Location = New System.Drawing.Point(3, 3)
        Me.lblcolArrivaleDate.Name = "lblcolArrivaleDate"
        Me.lblcolArrivaleDate.Size = New System.Drawing.Size(191, 25)
        Me.lblcolArrivaleDate.TabIndex = 0
        Me.lblcolArrivaleDate.Tag = "1"
        Me.lblcolArrivaleDate.Text = "0 Night(s)"
        Me.lblcolArrivaleDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolAdult
        '
        Me.lblcolAdult.BackColor = System.Drawing.Color.Maroon
        Me.lblcolAdult.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolAdult.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolAdult.ForeColor = System.Drawing.Color.White
        Me.lblcolAdult.Location = New System.Drawing.Point(442, 3)
        Me.lblcolAdult.Name = "lblcolAdult"
        Me.lblcolAdult.Size = New System.Drawing.Size(45, 25)
        Me.lblcolAdult.TabIndex = 3
        Me.lblcolAdult.Tag = ""
        Me.lblcolAdult.Text = "Ad&ults"
        Me.lblcolAdult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolChildren
        '
        Me.lblcolChildren.BackColor = System.Drawing.Color.Maroon
        Me.lblcolChildren.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcolChildren.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolChildren.ForeColor = System.Drawing.Color.White
        Me.lblcolChildren.Location = New System.Drawing.Point(488, 3)
        Me.lblcolChildren.Name = "lblcolChildren"
        Me.lblcolChildren.Size = New System.Drawing.Size(45, 25)
        Me.lblcolChildren.TabIndex = 4
        Me.lblcolChildren.Tag = ""
        Me.lblcolChildren.Text = "Chil&d"
        Me.lblcolChildren.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolTariff
        '
        Me.lblcolTariff.BackColor = System.Drawing.Color.Maroon
        Me.lblcolTariff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcolTariff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolTariff.ForeColor = System.Drawing.Color.White
        Me.lblcolTariff.Location = New System.Drawing.Point(534, 3)
        Me.lblcolTariff.Name = "lblcolTariff"
        Me.lblcolTariff.Size = New System.Drawing.Size(98, 25)
        Me.lblcolTariff.TabIndex = 5
        Me.lblcolTariff.Tag = ""
        Me.lblcolTariff.Text = "Tariff"
        Me.lblcolTariff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcolDiscountAmount
        '
        Me.lblcolDiscountAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblcolDiscountAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcolDiscountAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolDiscountAmount.ForeColor = System.Drawing.Color.White
        Me.lblcolDiscountAmount.Location = New System.Drawing.Point(808, 3)
        Me.lblcolDiscountAmount.Name = "lblcolDiscountAmount"
        Me.lblcolDiscountAmount.Size = New System.Drawing.Size(75, 25)
        Me.lblcolDiscountAmount.TabIndex = 8
        Me.lblcolDiscountAmount.Tag = ""
        Me.lblcolDiscountAmount.Text = "Discount"
        Me.lblcolDiscountAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblcolDiscountAmount, "Discount [F9]")
        '
        'dgvRoomInformation
        '
        Me.dgvRoomInformation.AllowUserToAddRows = False
        Me.dgvRoomInformation.AllowUserToDeleteRows = False
        Me.dgvRoomInformation.AllowUserToResizeColumns = False
        Me.dgvRoomInformation.AllowUserToResizeRows = False
        Me.dgvRoomInformation.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvRoomInformation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRoomInformation.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvRoomInformation.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvRoomInformation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRoomInformation.ColumnHeadersVisible = False
        Me.dgvRoomInformation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colArrivalDateTime, Me.colRoomCategoryTitle, Me.colRoomTitle, Me.colAdults, Me.colChildren, Me.colApplicableTariff, Me.colExtraGuestTarrif, Me.colDiscountAmount, Me.colTax, Me.colNetAmount, Me.colLuxaryTax, Me.colServiceTax, Me.colRoomCategoryID, Me.colCheckInDateTime, Me.colReservationDAutoID, Me.colCheckOutDateTime, Me.colServiceCharge, Me.colGuestName, Me.colReservationMAutoID, Me.colDiscountPercentage, Me.colRoomStatusID, Me.colReservationTypeID, Me.colPropertyID, Me.colActualTariff, Me.colAuthenticationSignature, Me.colIsDeleted, Me.colNarration})
        Me.dgvRoomInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvRoomInformation.EnableHeadersVisualStyles = False
        Me.dgvRoomInformation.Location = New System.Drawing.Point(3, 29)
        Me.dgvRoomInformation.MultiSelect = False
        Me.dgvRoomInformation.Name = "dgvRoomInformation"
        Me.dgvRoomInformation.ReadOnly = True
        Me.dgvRoomInformation.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvRoomInformation.RowHeadersVisible = False
        Me.dgvRoomInformation.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRoomInformation.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvRoomInformation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRoomInformation.Size = New System.Drawing.Size(984, 210)
        Me.dgvRoomInformation.TabIndex = 10
        Me.dgvRoomInformation.TabStop = False
        '
        'colArrivalDateTime
        '
        Me.colArrivalDateTime.DataPropertyName = "ArrivalDateTime"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Format = "ddd, dd MMM yyyy"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.colArrivalDateTime.DefaultCellStyle = DataGridViewCellStyle23
        Me.colArrivalDateTime.HeaderText = "ArrivalDateTime"
        Me.colArrivalDateTime.Name = "colArrivalDateTime"
        Me.colArrivalDateTime.ReadOnly = True
        Me.colArrivalDateTime.Width = 136
        '
        'colRoomCategoryTitle
        '
        Me.colRoomCategoryTitle.DataPropertyName = "RoomCategoryTitle"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRoomCategoryTitle.DefaultCellStyle = DataGridViewCellStyle14
        Me.colRoomCategoryTitle.HeaderText = "RoomCategoryTitle"
        Me.colRoomCategoryTitle.Name = "colRoomCategoryTitle"
        Me.colRoomCategoryTitle.ReadOnly = True
        Me.colRoomCategoryTitle.Width = 166
        '
        'colRoomTitle
        '
        Me.colRoomTitle.DataPropertyName = "RoomTitle"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRoomTitle.DefaultCellStyle = DataGridViewCellStyle15
        Me.colRoomTitle.HeaderText = "RoomTitle"
        Me.colRoomTitle.Name = "colRoomTitle"
        Me.colRoomTitle.ReadOnly = True
        Me.colRoomTitle.Width = 93
        '
        'colAdults
        '
        Me.colAdults.DataPropertyName = "Adults"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdults.DefaultCellStyle = DataGridViewCellStyle16
        Me.colAdults.HeaderText = "Adults"
        Me.colAdults.Name = "colAdults"
        Me.colAdults.ReadOnly = True
        Me.colAdults.Width = 46
        '
        'colChildren
        '
        Me.colChildren.DataPropertyName = "Children"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colChildren.DefaultCellStyle = DataGridViewCellStyle17
        Me.colChildren.HeaderText = "Children"
        Me.colChildren.Name = "colChildren"
        Me.colChildren.ReadOnly = True
        Me.colChildren.Width = 46
        '
        'colApplicableTariff
        '
        Me.colApplicableTariff.DataPropertyName = "ApplicableTariff"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "##,##,##,##0"
        Me.colApplicableTariff.DefaultCellStyle = DataGridViewCellStyle18
        Me.colApplicableTariff.HeaderText = "ApplicableTariff"
        Me.colApplicableTariff.Name = "colApplicableTariff"
        Me.colApplicableTariff.ReadOnly = True
        Me.colApplicableTariff.Width = 102
        '
        'colExtraGuestTarrif
        '
        Me.colExtraGuestTarrif.DataPropertyName = "ExtraGuestTarrif"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "##,##,##,##0"
        Me.colExtraGuestTarrif.DefaultCellStyle = DataGridViewCellStyle19
        Me.colExtraGuestTarrif.HeaderText = "ExtraGuestTarrif"
        Me.colExtraGuestTarrif.Name = "colExtraGuestTarrif"
        Me.colExtraGuestTarrif.ReadOnly = True
        Me.colExtraGuestTarrif.Width = 50
        '
        'colDiscountAmount
        '
        Me.colDiscountAmount.DataPropertyName = "DiscountAmount"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "##,##,##,##0.00"
        Me.colDiscountAmount.DefaultCellStyle = DataGridViewCellStyle20
        Me.colDiscountAmount.HeaderText = "DiscountAmount"
        Me.colDiscountAmount.Name = "colDiscountAmount"
        Me.colDiscountAmount.ReadOnly = True
        Me.colDiscountAmount.Width = 76
        '
        'colTax
        '
        Me.colTax.DataPropertyName = "Tax"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "##,##,##,##0.00"
        Me.colTax.DefaultCellStyle = DataGridViewCellStyle21
        Me.colTax.HeaderText = "Tax"
        Me.colTax.Name = "colTax"
        Me.colTax.ReadOnly = True
        Me.colTax.Width = 33
        '
        'colNetAmount
        '
        Me.colNetAmount.DataPropertyName = "NetAmount"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "##,##,##,##0"
        Me.colNetAmount.DefaultCellStyle = DataGridViewCellStyle22
        Me.colNetAmount.HeaderText = "NetAmount"
        Me.colNetAmount.Name = "colNetAmount"
        Me.colNetAmount.ReadOnly = True
        Me.colNetAmount.Width = 50
        '
        'colLuxaryTax
        '
        Me.colLuxaryTax.DataPropertyName = "LuxaryTax"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLuxaryTax.DefaultCellStyle = DataGridViewCellStyle24
        Me.colLuxaryTax.HeaderText = "LuxaryTax"
        Me.colLuxaryTax.Name = "colLuxaryTax"
        Me.colLuxaryTax.ReadOnly = True
        Me.colLuxaryTax.Visible = False
        '
        'colServiceTax
        '
        Me.colServiceTax.DataPropertyName = "ServiceTax"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colServiceTax.DefaultCellStyle = DataGridViewCellStyle25
        Me.colServiceTax.HeaderText = "ServiceTax"
        Me.colServiceTax.Name = "colServiceTax"
        Me.colServiceTax.ReadOnly = True
        Me.colServiceTax.Visible = False
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.ReadOnly = True
        Me.colRoomCategoryID.Visible = False
        '
        'colCheckInDateTime
        '
        Me.colCheckInDateTime.DataPropertyName = "CheckInDateTime"
        Me.colCheckInDateTime.HeaderText = "CheckInDateTime"
        Me.colCheckInDateTime.Name = "colCheckInDateTime"
        Me.colCheckInDateTime.ReadOnly = True
        Me.colCheckInDateTime.Visible = False
        '
        'colReservationDAutoID
        '
        Me.colReservationDAutoID.DataPropertyName = "ReservationDAutoID"
        Me.colReservationDAutoID.HeaderText = "ReservationDAutoID"
        Me.colReservationDAutoID.Name = "colReservationDAutoID"
        Me.colReservationDAutoID.ReadOnly = True
        Me.colReservationDAutoID.Visible = False
        '
        'colCheckOutDateTime
        '
        Me.colCheckOutDateTime.DataPropertyName = "CheckOutDateTime"
        Me.colCheckOutDateTime.HeaderText = "CheckOutDateTime"
        Me.colCheckOutDateTime.Name = "colCheckOutDateTime"
        Me.colCheckOutDateTime.ReadOnly = True
        Me.colCheckOutDateTime.Visible = False
        '
        'colServiceCharge
        '
        Me.colServiceCharge.DataPropertyName = "ServiceCharge"
        Me.colServiceCharge.HeaderText = "ServiceCharge"
        Me.colServiceCharge.Name = "colServiceCharge"
        Me.colServiceCharge.ReadOnly = True
        Me.colServiceCharge.Visible = False
        '
        'colGuestName
        '
        Me.colGuestName.DataPropertyName = "GuestName"
        Me.colGuestName.HeaderText = "GuestName"
        Me.colGuestName.Name = "colGuestName"
        Me.colGuestName.ReadOnly = True
        Me.colGuestName.Visible = False
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'colDiscountPercentage
        '
        Me.colDiscountPercentage.DataPropertyName = "DiscountPercentage"
        Me.colDiscountPercentage.HeaderText = "DiscountPercentage"
        Me.colDiscountPercentage.Name = "colDiscountPercentage"
        Me.colDiscountPercentage.ReadOnly = True
        Me.colDiscountPercentage.Visible = False
        '
        'colRoomStatusID
        '
        Me.colRoomStatusID.DataPropertyName = "RoomStatusID"
        Me.colRoomStatusID.HeaderText = "RoomStatusID"
        Me.colRoomStatusID.Name = "colRoomStatusID"
        Me.colRoomStatusID.ReadOnly = True
        Me.colRoomStatusID.Visible = False
        '
        'colReservationTypeID
        '
        Me.colReservationTypeID.DataPropertyName = "ReservationTypeID"
        Me.colReservationTypeID.HeaderText = "ReservationTypeID"
        Me.colReservationTypeID.Name = "colReservationTypeID"
        Me.colReservationTypeID.ReadOnly = True
        Me.colReservationTypeID.Visible = False
        '
        'colPropertyID
        '
        Me.colPropertyID.DataPropertyName = "PropertyID"
        Me.colPropertyID.HeaderText = "PropertyID"
        Me.colPropertyID.Name = "colPropertyID"
        Me.colPropertyID.ReadOnly = True
        Me.colPropertyID.Visible = False
        '
        'colActualTariff
        '
        Me.colActualTariff.DataPropertyName = "ActualTariff"
        Me.colActualTariff.HeaderText = "ActualTariff"
        Me.colActualTariff.Name = "colActualTariff"
        Me.colActualTariff.ReadOnly = True
        Me.colActualTariff.Visible = False
        '
        'colAuthenticationSignature
        '
        Me.colAuthenticationSignature.DataPropertyName = "AuthenticationSignature"
        Me.colAuthenticationSignature.HeaderText = "AuthenticationSignature"
        Me.colAuthenticationSignature.Name = "colAuthenticationSignature"
        Me.colAuthenticationSignature.ReadOnly = True
        Me.colAuthenticationSignature.Visible = False
        '
        'colIsDeleted
        '
        Me.colIsDeleted.DataPropertyName = "IsDeleted"
        Me.colIsDeleted.HeaderText = "IsDeleted"
        Me.colIsDeleted.Name = "colIsDeleted"
        Me.colIsDeleted.ReadOnly = True
        Me.colIsDeleted.Visible = False
        '
        'colNarration
        '
        Me.colNarration.DataPropertyName = "Narration"
        Me.colNarration.HeaderText = "Narration"
        Me.colNarration.Name = "colNarration"
        Me.colNarration.ReadOnly = True
        Me.colNarration.Visible = False
        '
        'ttReservation
        '
        Me.ttReservation.IsBalloon = True
        '
        'lblSplitReservation
        '
        Me.lblSplitReservation.BackColor = System.Drawing.Color.Transparent
        Me.lblSplitReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSplitReservation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSplitReservation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSplitReservation.Image = My.Resources.Resources.split
        Me.lblSplitReservation.Location = New System.Drawing.Point(150, 0)
        Me.lblSplitReservation.Name = "lblSplitReservation"
        Me.lblSplitReservation.Size = New System.Drawing.Size(70, 70)
        Me.lblSplitReservation.TabIndex = 19
        Me.lblSplitReservation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblSplitReservation, "Split Reservation")
        '
        'lblReservationMerge
        '
        Me.lblReservationMerge.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationMerge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationMerge.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReservationMerge.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationMerge.Image = My.Resources.Resources.Merge
        Me.lblReservationMerge.Location = New System.Drawing.Point(220, 0)
        Me.lblReservationMerge.Name = "lblReservationMerge"
        Me.lblReservationMerge.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationMerge.TabIndex = 18
        Me.lblReservationMerge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblReservationMerge, "Merge Reservation")
        '
        'lblGuestDetails
        '
        Me.lblGuestDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGuestDetails.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblGuestDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestDetails.Image = My.Resources.Resources.GuestDetails
        Me.lblGuestDetails.Location = New System.Drawing.Point(350, 0)
        Me.lblGuestDetails.Name = "lblGuestDetails"
        Me.lblGuestDetails.Size = New System.Drawing.Size(70, 70)
        Me.lblGuestDetails.TabIndex = 17
        Me.ttReservation.SetToolTip(Me.lblGuestDetails, "Guest Details [Ctrl+G]")
        '
        'lblReservationOperation
        '
        Me.lblReservationOperation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationOperation.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReservationOperation.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationOperation.Image = My.Resources.Resources.Delete
        Me.lblReservationOperation.Location = New System.Drawing.Point(290, 0)
        Me.lblReservationOperation.Name = "lblReservationOperation"
        Me.lblReservationOperation.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationOperation.TabIndex = 5
        Me.ttReservation.SetToolTip(Me.lblReservationOperation, "Reservation Operation  [Ctrl+ Delete]")
        '
        'lblCheckOut
        '
        Me.lblCheckOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckOut.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCheckOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckOut.Image = My.Resources.Resources.CheckOut
        Me.lblCheckOut.Location = New System.Drawing.Point(280, 0)
        Me.lblCheckOut.Name = "lblCheckOut"
        Me.lblCheckOut.Size = New System.Drawing.Size(70, 70)
        Me.lblCheckOut.TabIndex = 4
        Me.ttReservation.SetToolTip(Me.lblCheckOut, "Checkout [Ctrl + O]")
        '
        'lblSendMailandSMS
        '
        Me.lblSendMailandSMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSendMailandSMS.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSendMailandSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendMailandSMS.Image = My.Resources.Resources.eMail
        Me.lblSendMailandSMS.Location = New System.Drawing.Point(210, 0)
        Me.lblSendMailandSMS.Name = "lblSendMailandSMS"
        Me.lblSendMailandSMS.Size = New System.Drawing.Size(70, 70)
        Me.lblSendMailandSMS.TabIndex = 3
        Me.ttReservation.SetToolTip(Me.lblSendMailandSMS, "Send  [Ctrl+M]")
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
        Me.ttReservation.SetToolTip(Me.lblPrint, "Print [Ctrl+P]")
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
        Me.ttReservation.SetToolTip(Me.lblSearch, "Find [Ctrl+F]")
        '
        'lblUpdate
        '
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.Image = My.Resources.Resources.Update
        Me.lblUpdate.Location = New System.Drawing.Point(70, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(70, 70)
        Me.lblUpdate.TabIndex = 1
        Me.ttReservation.SetToolTip(Me.lblUpdate, "Update [Ctrl+S]")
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
        Me.ttReservation.SetToolTip(Me.lblExit, "Exit [Ctrl+Q]")
        '
        'lblVoucherTransfer
        '
        Me.lblVoucherTransfer.BackColor = System.Drawing.Color.Transparent
        Me.lblVoucherTransfer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVoucherTransfer.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblVoucherTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVoucherTransfer.Image = My.Resources.Resources.Calculator
        Me.lblVoucherTransfer.Location = New System.Drawing.Point(80, 0)
        Me.lblVoucherTransfer.Name = "lblVoucherTransfer"
        Me.lblVoucherTransfer.Size = New System.Drawing.Size(70, 70)
        Me.lblVoucherTransfer.TabIndex = 20
        Me.lblVoucherTransfer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblVoucherTransfer, "Voucher Transfer")
        Me.lblVoucherTransfer.Visible = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.pnlIcons)
        Me.pnlFooter.Controls.Add(Me.lblShowHide)
        Me.pnlFooter.Controls.Add(Me.lblGuestDetails)
        Me.pnlFooter.Controls.Add(Me.lblCheckOut)
        Me.pnlFooter.Controls.Add(Me.lblSendMailandSMS)
        Me.pnlFooter.Controls.Add(Me.lblPrint)
        Me.pnlFooter.Controls.Add(Me.pnlSearch)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1028, 70)
        Me.pnlFooter.TabIndex = 14
        '
        'pnlIcons
        '
        Me.pnlIcons.Controls.Add(Me.lblVoucherTransfer)
        Me.pnlIcons.Controls.Add(Me.lblSplitReservation)
        Me.pnlIcons.Controls.Add(Me.lblReservationMerge)
        Me.pnlIcons.Controls.Add(Me.lblReservationOperation)
        Me.pnlIcons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlIcons.Location = New System.Drawing.Point(458, 0)
        Me.pnlIcons.Name = "pnlIcons"
        Me.pnlIcons.Size = New System.Drawing.Size(360, 70)
        Me.pnlIcons.TabIndex = 12
        Me.pnlIcons.Visible = False
        '
        'lblShowHide
        '
        Me.lblShowHide.BackColor = System.Drawing.Color.Transparent
        Me.lblShowHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblShowHide.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblShowHide.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblShowHide.Font = New System.Drawing.Font("Webdings", 39.75!)
        Me.lblShowHide.ForeColor = System.Drawing.Color.Transparent
        Me.lblShowHide.Location = New System.Drawing.Point(818, 0)
        Me.lblShowHide.Name = "lblShowHide"
        Me.lblShowHide.Size = New System.Drawing.Size(70, 70)
        Me.lblShowHide.TabIndex = 20
        Me.lblShowHide.Tag = "1"
        Me.lblShowHide.Text = "3"
        Me.lblShowHide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSearch.Location = New System.Drawing.Point(888, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(140, 70)
        Me.pnlSearch.TabIndex = 7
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
        'frmReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 740)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.PnlBottom)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReservation"
        Me.Text = "Reservation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.PnlBottom.ResumeLayout(False)
        Me.pnlRoomDetails.ResumeLayout(False)
        CType(Me.nudRoomCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAdults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRoomInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlIcons.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
