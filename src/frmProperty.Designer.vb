<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProperty))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.gbProperty = New System.Windows.Forms.GroupBox()
        Me.lblCategoryTitle = New System.Windows.Forms.Label()
        Me.txtPropertyTitle = New System.Windows.Forms.TextBox()
        Me.lblPrintTitle = New System.Windows.Forms.Label()
        Me.txtPrintTitle = New System.Windows.Forms.TextBox()
        Me.txtZipcode = New System.Windows.Forms.TextBox()
        Me.lblPropertyAddress = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtPropertyAddress = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.gbPropertyDetails = New System.Windows.Forms.GroupBox()
        Me.lblTelephones = New System.Windows.Forms.Label()
        Me.txtTelephones = New System.Windows.Forms.TextBox()
        Me.lblMobileNumber = New System.Windows.Forms.Label()
        Me.txtWebsite = New System.Windows.Forms.TextBox()
        Me.txtMobileNumber = New System.Windows.Forms.TextBox()
        Me.lblWebsiteURL = New System.Windows.Forms.Label()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.gbTaxRegistrationDetails = New System.Windows.Forms.GroupBox()
        Me.txtLBT = New System.Windows.Forms.TextBox()
        Me.lblLBT = New System.Windows.Forms.Label()
        Me.lblCentralSaleTaxNumber = New System.Windows.Forms.Label()
        Me.txtCentralSaleTaxNumber = New System.Windows.Forms.TextBox()
        Me.lblSaleTaxNumber = New System.Windows.Forms.Label()
        Me.txtSaleTaxNumber = New System.Windows.Forms.TextBox()
        Me.lblPAN = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.txtSTNumber = New System.Windows.Forms.TextBox()
        Me.lblSTNumber = New System.Windows.Forms.Label()
        Me.txtLTNumber = New System.Windows.Forms.TextBox()
        Me.lblLTNumber = New System.Windows.Forms.Label()
        Me.txtVATNumber = New System.Windows.Forms.TextBox()
        Me.lblVATNumber = New System.Windows.Forms.Label()
        Me.gbContactPerson = New System.Windows.Forms.GroupBox()
        Me.lblContactPerson = New System.Windows.Forms.Label()
        Me.txtContactPerson = New System.Windows.Forms.TextBox()
        Me.lblContactPersonDesignation = New System.Windows.Forms.Label()
        Me.txtContactPersonDesignation = New System.Windows.Forms.TextBox()
        Me.lblContactPersonPhone = New System.Windows.Forms.Label()
        Me.txtContactPersonPhone = New System.Windows.Forms.TextBox()
        Me.lblContactPersonEmail = New System.Windows.Forms.Label()
        Me.txtContactPersonEmail = New System.Windows.Forms.TextBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.ttProperty = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.gbProperty.SuspendLayout()
        Me.gbPropertyDetails.SuspendLayout()
        Me.gbTaxRegistrationDetails.SuspendLayout()
        Me.gbContactPerson.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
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
        Me.lblTitle.Location = New System.Drawing.Point(12, 29)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(561, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Manage Property"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.gbProperty)
        Me.pnlMain.Controls.Add(Me.gbPropertyDetails)
        Me.pnlMain.Controls.Add(Me.gbTaxRegistrationDetails)
        Me.pnlMain.Controls.Add(Me.gbContactPerson)
        Me.pnlMain.Location = New System.Drawing.Point(16, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 550)
        Me.pnlMain.TabIndex = 1
        '
        'gbProperty
        '
        Me.gbProperty.Controls.Add(Me.lblCategoryTitle)
        Me.gbProperty.Controls.Add(Me.txtPropertyTitle)
        Me.gbProperty.Controls.Add(Me.lblPrintTitle)
        Me.gbProperty.Controls.Add(Me.txtPrintTitle)
        Me.gbProperty.Controls.Add(Me.txtZipcode)
        Me.gbProperty.Controls.Add(Me.lblPropertyAddress)
        Me.gbProperty.Controls.Add(Me.txtCity)
        Me.gbProperty.Controls.Add(Me.txtPropertyAddress)
        Me.gbProperty.Controls.Add(Me.lblCity)
        Me.gbProperty.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbProperty.Location = New System.Drawing.Point(37, 13)
        Me.gbProperty.Name = "gbProperty"
        Me.gbProperty.Size = New System.Drawing.Size(444, 235)
        Me.gbProperty.TabIndex = 0
        Me.gbProperty.TabStop = False
        '
        'lblCategoryTitle
        '
        Me.lblCategoryTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCategoryTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoryTitle.Location = New System.Drawing.Point(6, 35)
        Me.lblCategoryTitle.Name = "lblCategoryTitle"
        Me.lblCategoryTitle.Size = New System.Drawing.Size(111, 25)
        Me.lblCategoryTitle.TabIndex = 0
        Me.lblCategoryTitle.Text = "&Property Title"
        Me.lblCategoryTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPropertyTitle
        '
        Me.txtPropertyTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyTitle.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyTitle.Location = New System.Drawing.Point(119, 35)
        Me.txtPropertyTitle.MaxLength = 100
        Me.txtPropertyTitle.Name = "txtPropertyTitle"
        Me.txtPropertyTitle.Size = New System.Drawing.Size(288, 29)
        Me.txtPropertyTitle.TabIndex = 1
        '
        'lblPrintTitle
        '
        Me.lblPrintTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblPrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintTitle.Location = New System.Drawing.Point(14, 70)
        Me.lblPrintTitle.Name = "lblPrintTitle"
        Me.lblPrintTitle.Size = New System.Drawing.Size(104, 25)
        Me.lblPrintTitle.TabIndex = 2
        Me.lblPrintTitle.Text = "Pr&int Title"
        Me.lblPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrintTitle
        '
        Me.txtPrintTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrintTitle.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintTitle.Location = New System.Drawing.Point(119, 70)
        Me.txtPrintTitle.MaxLength = 100
        Me.txtPrintTitle.Name = "txtPrintTitle"
        Me.txtPrintTitle.Size = New System.Drawing.Size(288, 25)
        Me.txtPrintTitle.TabIndex = 3
        '
        'txtZipcode
        '
        Me.txtZipcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZipcode.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipcode.Location = New System.Drawing.Point(307, 189)
        Me.txtZipcode.MaxLength = 6
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.Size = New System.Drawing.Size(100, 25)
        Me.txtZipcode.TabIndex = 8
        Me.ttProperty.SetToolTip(Me.txtZipcode, "Zipcode")
        '
        'lblPropertyAddress
        '
        Me.lblPropertyAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblPropertyAddress.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropertyAddress.Location = New System.Drawing.Point(6, 105)
        Me.lblPropertyAddress.Name = "lblPropertyAddress"
        Me.lblPropertyAddress.Size = New System.Drawing.Size(112, 25)
        Me.lblPropertyAddress.TabIndex = 4
        Me.lblPropertyAddress.Text = "&Address"
        Me.lblPropertyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(119, 189)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(181, 25)
        Me.txtCity.TabIndex = 7
        '
        'txtPropertyAddress
        '
        Me.txtPropertyAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyAddress.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyAddress.Location = New System.Drawing.Point(119, 105)
        Me.txtPropertyAddress.MaxLength = 200
        Me.txtPropertyAddress.Multiline = True
        Me.txtPropertyAddress.Name = "txtPropertyAddress"
        Me.txtPropertyAddress.Size = New System.Drawing.Size(288, 74)
        Me.txtPropertyAddress.TabIndex = 5
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(6, 189)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(112, 25)
        Me.lblCity.TabIndex = 6
        Me.lblCity.Text = "&City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbPropertyDetails
        '
        Me.gbPropertyDetails.Controls.Add(Me.lblTelephones)
        Me.gbPropertyDetails.Controls.Add(Me.txtTelephones)
        Me.gbPropertyDetails.Controls.Add(Me.lblMobileNumber)
        Me.gbPropertyDetails.Controls.Add(Me.txtWebsite)
        Me.gbPropertyDetails.Controls.Add(Me.txtMobileNumber)
        Me.gbPropertyDetails.Controls.Add(Me.lblWebsiteURL)
        Me.gbPropertyDetails.Controls.Add(Me.lblEMail)
        Me.gbPropertyDetails.Controls.Add(Me.txtEmail)
        Me.gbPropertyDetails.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPropertyDetails.Location = New System.Drawing.Point(37, 248)
        Me.gbPropertyDetails.Name = "gbPropertyDetails"
        Me.gbPropertyDetails.Size = New System.Drawing.Size(444, 284)
        Me.gbPropertyDetails.TabIndex = 1
        Me.gbPropertyDetails.TabStop = False
        '
        'lblTelephones
        '
        Me.lblTelephones.BackColor = System.Drawing.Color.Transparent
        Me.lblTelephones.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelephones.Location = New System.Drawing.Point(7, 33)
        Me.lblTelephones.Name = "lblTelephones"
        Me.lblTelephones.Size = New System.Drawing.Size(111, 25)
        Me.lblTelephones.TabIndex = 0
        Me.lblTelephones.Text = "&Telephones"
        Me.lblTelephones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTelephones
        '
        Me.txtTelephones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelephones.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephones.Location = New System.Drawing.Point(119, 33)
        Me.txtTelephones.MaxLength = 50
        Me.txtTelephones.Name = "txtTelephones"
        Me.txtTelephones.Size = New System.Drawing.Size(288, 25)
        Me.txtTelephones.TabIndex = 1
        '
        'lblMobileNumber
        '
        Me.lblMobileNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblMobileNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileNumber.Location = New System.Drawing.Point(7, 68)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(111, 25)
        Me.lblMobileNumber.TabIndex = 2
        Me.lblMobileNumber.Text = "&Mobile Number"
        Me.lblMobileNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWebsite
        '
        Me.txtWebsite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWebsite.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebsite.Location = New System.Drawing.Point(119, 138)
        Me.txtWebsite.MaxLength = 255
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(288, 25)
        Me.txtWebsite.TabIndex = 7
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobileNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNumber.Location = New System.Drawing.Point(119, 68)
        Me.txtMobileNumber.MaxLength = 15
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Size = New System.Drawing.Size(288, 25)
        Me.txtMobileNumber.TabIndex = 3
        '
        'lblWebsiteURL
        '
        Me.lblWebsiteURL.BackColor = System.Drawing.Color.Transparent
        Me.lblWebsiteURL.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsiteURL.Location = New System.Drawing.Point(3, 138)
        Me.lblWebsiteURL.Name = "lblWebsiteURL"
        Me.lblWebsiteURL.Size = New System.Drawing.Size(115, 25)
        Me.lblWebsiteURL.TabIndex = 6
        Me.lblWebsiteURL.Text = "&Website"
        Me.lblWebsiteURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEMail
        '
        Me.lblEMail.BackColor = System.Drawing.Color.Transparent
        Me.lblEMail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMail.Location = New System.Drawing.Point(7, 103)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(111, 25)
        Me.lblEMail.TabIndex = 4
        Me.lblEMail.Text = "&EMail"
        Me.lblEMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(119, 103)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(288, 25)
        Me.txtEmail.TabIndex = 5
        '
        'gbTaxRegistrationDetails
        '
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtLBT)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblLBT)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblCentralSaleTaxNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtCentralSaleTaxNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblSaleTaxNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtSaleTaxNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblPAN)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtPAN)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtSTNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblSTNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtLTNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblLTNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.txtVATNumber)
        Me.gbTaxRegistrationDetails.Controls.Add(Me.lblVATNumber)
        Me.gbTaxRegistrationDetails.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTaxRegistrationDetails.Location = New System.Drawing.Point(492, 248)
        Me.gbTaxRegistrationDetails.Name = "gbTaxRegistrationDetails"
        Me.gbTaxRegistrationDetails.Size = New System.Drawing.Size(449, 284)
        Me.gbTaxRegistrationDetails.TabIndex = 3
        Me.gbTaxRegistrationDetails.TabStop = False
        Me.gbTaxRegistrationDetails.Text = "Tax Registration Details"
        '
        'txtLBT
        '
        Me.txtLBT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLBT.Location = New System.Drawing.Point(127, 237)
        Me.txtLBT.MaxLength = 20
        Me.txtLBT.Name = "txtLBT"
        Me.txtLBT.Size = New System.Drawing.Size(289, 25)
        Me.txtLBT.TabIndex = 13
        '
        'lblLBT
        '
        Me.lblLBT.Location = New System.Drawing.Point(23, 237)
        Me.lblLBT.Name = "lblLBT"
        Me.lblLBT.Size = New System.Drawing.Size(102, 25)
        Me.lblLBT.TabIndex = 12
        Me.lblLBT.Text = "L&BT"
        Me.lblLBT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCentralSaleTaxNumber
        '
        Me.lblCentralSaleTaxNumber.Location = New System.Drawing.Point(10, 203)
        Me.lblCentralSaleTaxNumber.Name = "lblCentralSaleTaxNumber"
        Me.lblCentralSaleTaxNumber.Size = New System.Drawing.Size(115, 25)
        Me.lblCentralSaleTaxNumber.TabIndex = 10
        Me.lblCentralSaleTaxNumber.Text = "Cent&ral Sale Tax"
        Me.lblCentralSaleTaxNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCentralSaleTaxNumber
        '
        Me.txtCentralSaleTaxNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCentralSaleTaxNumber.Location = New System.Drawing.Point(127, 203)
        Me.txtCentralSaleTaxNumber.MaxLength = 20
        Me.txtCentralSaleTaxNumber.Name = "txtCentralSaleTaxNumber"
        Me.txtCentralSaleTaxNumber.Size = New System.Drawing.Size(289, 25)
        Me.txtCentralSaleTaxNumber.TabIndex = 11
        '
        'lblSaleTaxNumber
        '
        Me.lblSaleTaxNumber.Location = New System.Drawing.Point(10, 169)
        Me.lblSaleTaxNumber.Name = "lblSaleTaxNumber"
        Me.lblSaleTaxNumber.Size = New System.Drawing.Size(115, 25)
        Me.lblSaleTaxNumber.TabIndex = 8
        Me.lblSaleTaxNumber.Text = "Sale Ta&x" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblSaleTaxNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaleTaxNumber
        '
        Me.txtSaleTaxNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaleTaxNumber.Location = New System.Drawing.Point(127, 169)
        Me.txtSaleTaxNumber.MaxLength = 20
        Me.txtSaleTaxNumber.Name = "txtSaleTaxNumber"
        Me.txtSaleTaxNumber.Size = New System.Drawing.Size(289, 25)
        Me.txtSaleTaxNumber.TabIndex = 9
        '
        'lblPAN
        '
        Me.lblPAN.Location = New System.Drawing.Point(15, 36)
        Me.lblPAN.Name = "lblPAN"
        Me.lblPAN.Size = New System.Drawing.Size(109, 18)
        Me.lblPAN.TabIndex = 0
        Me.lblPAN.Text = "PA&N"
        Me.lblPAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Location = New System.Drawing.Point(127, 33)
        Me.txtPAN.MaxLength = 20
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(289, 25)
        Me.txtPAN.TabIndex = 1
        '
        'txtSTNumber
        '
        Me.txtSTNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTNumber.Location = New System.Drawing.Point(127, 135)
        Me.txtSTNumber.MaxLength = 50
        Me.txtSTNumber.Name = "txtSTNumber"
        Me.txtSTNumber.Size = New System.Drawing.Size(289, 25)
        Me.txtSTNumber.TabIndex = 7
        '
        'lblSTNumber
        '
        Me.lblSTNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSTNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTNumber.Location = New System.Drawing.Point(36, 135)
        Me.lblSTNumber.Name = "lblSTNumber"
        Me.lblSTNumber.Size = New System.Drawing.Size(89, 25)
        Me.lblSTNumber.TabIndex = 6
        Me.lblSTNumber.Text = "&Service Tax"
        Me.lblSTNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLTNumber
        '
        Me.txtLTNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLTNumber.Location = New System.Drawing.Point(127, 101)
        Me.txtLTNumber.MaxLength = 50
        Me.txtLTNumber.Name = "txtLTNumber"
        Me.txtLTNumber.Size = New System.Drawing.Size(289, 25)
        Me.txtLTNumber.TabIndex = 5
        '
        'lblLTNumber
        '
        Me.lblLTNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblLTNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLTNumber.Location = New System.Drawing.Point(40, 101)
        Me.lblLTNumber.Name = "lblLTNumber"
        Me.lblLTNumber.Size = New System.Drawing.Size(85, 25)
        Me.lblLTNumber.TabIndex = 4
        Me.lblLTNumber.Text = "L&uxury Tax"
        Me.lblLTNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVATNumber
        '
        Me.txtVATNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVATNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVATNumber.Location = New System.Drawing.Point(127, 67)
        Me.txtVATNumber.MaxLength = 50
        Me.txtVATNumber.Name = "txtVATNumber"
        Me.txtVATNumber.Size = New System.Drawing.Size(289, 25)
        Me.txtVATNumber.TabIndex = 3
        '
        'lblVATNumber
        '
        Me.lblVATNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblVATNumber.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVATNumber.Location = New System.Drawing.Point(36, 67)
        Me.lblVATNumber.Name = "lblVATNumber"
        Me.lblVATNumber.Size = New System.Drawing.Size(89, 25)
        Me.lblVATNumber.TabIndex = 2
        Me.lblVATNumber.Text = "&VAT "
        Me.lblVATNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbContactPerson
        '
        Me.gbContactPerson.Controls.Add(Me.lblContactPerson)
        Me.gbContactPerson.Controls.Add(Me.txtContactPerson)
        Me.gbContactPerson.Controls.Add(Me.lblContactPersonDesignation)
        Me.gbContactPerson.Controls.Add(Me.txtContactPersonDesignation)
        Me.gbContactPerson.Controls.Add(Me.lblContactPersonPhone)
        Me.gbContactPerson.Controls.Add(Me.txtContactPersonPhone)
        Me.gbContactPerson.Controls.Add(Me.lblContactPersonEmail)
        Me.gbContactPerson.Controls.Add(Me.txtContactPersonEmail)
        Me.gbContactPerson.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbContactPerson.Location = New System.Drawing.Point(492, 13)
        Me.gbContactPerson.Name = "gbContactPerson"
        Me.gbContactPerson.Size = New System.Drawing.Size(449, 235)
        Me.gbContactPerson.TabIndex = 2
        Me.gbContactPerson.TabStop = False
        Me.gbContactPerson.Text = "Contact Person"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.BackColor = System.Drawing.Color.Transparent
        Me.lblContactPerson.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactPerson.Location = New System.Drawing.Point(18, 35)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(106, 25)
        Me.lblContactPerson.TabIndex = 0
        Me.lblContactPerson.Text = "Nam&e"
        Me.lblContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactPerson
        '
        Me.txtContactPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPerson.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPerson.Location = New System.Drawing.Point(128, 35)
        Me.txtContactPerson.MaxLength = 50
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Size = New System.Drawing.Size(288, 25)
        Me.txtContactPerson.TabIndex = 1
        '
        'lblContactPersonDesignation
        '
        Me.lblContactPersonDesignation.BackColor = System.Drawing.Color.Transparent
        Me.lblContactPersonDesignation.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactPersonDesignation.Location = New System.Drawing.Point(32, 70)
        Me.lblContactPersonDesignation.Name = "lblContactPersonDesignation"
        Me.lblContactPersonDesignation.Size = New System.Drawing.Size(92, 25)
        Me.lblContactPersonDesignation.TabIndex = 2
        Me.lblContactPersonDesignation.Text = " &Designation"
        Me.lblContactPersonDesignation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactPersonDesignation
        '
        Me.txtContactPersonDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPersonDesignation.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonDesignation.Location = New System.Drawing.Point(128, 70)
        Me.txtContactPersonDesignation.MaxLength = 25
        Me.txtContactPersonDesignation.Name = "txtContactPersonDesignation"
        Me.txtContactPersonDesignation.Size = New System.Drawing.Size(288, 25)
        Me.txtContactPersonDesignation.TabIndex = 3
        '
        'lblContactPersonPhone
        '
        Me.lblContactPersonPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblContactPersonPhone.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactPersonPhone.Location = New System.Drawing.Point(22, 105)
        Me.lblContactPersonPhone.Name = "lblContactPersonPhone"
        Me.lblContactPersonPhone.Size = New System.Drawing.Size(102, 25)
        Me.lblContactPersonPhone.TabIndex = 4
        Me.lblContactPersonPhone.Text = " P&hone"
        Me.lblContactPersonPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactPersonPhone
        '
        Me.txtContactPersonPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPersonPhone.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonPhone.Location = New System.Drawing.Point(128, 105)
        Me.txtContactPersonPhone.MaxLength = 20
        Me.txtContactPersonPhone.Name = "txtContactPersonPhone"
        Me.txtContactPersonPhone.Size = New System.Drawing.Size(288, 25)
        Me.txtContactPersonPhone.TabIndex = 5
        '
        'lblContactPersonEmail
        '
        Me.lblContactPersonEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblContactPersonEmail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactPersonEmail.Location = New System.Drawing.Point(5, 143)
        Me.lblContactPersonEmail.Name = "lblContactPersonEmail"
        Me.lblContactPersonEmail.Size = New System.Drawing.Size(119, 25)
        Me.lblContactPersonEmail.TabIndex = 6
        Me.lblContactPersonEmail.Text = " Emai&l"
        Me.lblContactPersonEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactPersonEmail
        '
        Me.txtContactPersonEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPersonEmail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonEmail.Location = New System.Drawing.Point(128, 143)
        Me.txtContactPersonEmail.MaxLength = 64
        Me.txtContactPersonEmail.Name = "txtContactPersonEmail"
        Me.txtContactPersonEmail.Size = New System.Drawing.Size(288, 25)
        Me.txtContactPersonEmail.TabIndex = 7
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblNote)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(210, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(808, 70)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNote.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNote.Enabled = False
        Me.lblNote.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Image = My.Resources.Resources.Note
        Me.lblNote.Location = New System.Drawing.Point(140, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(70, 70)
        Me.lblNote.TabIndex = 2
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttProperty.SetToolTip(Me.lblNote, "Add Note [Ctrl + T]")
        '
        'lblUpdate
        '
        Me.lblUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.Image = My.Resources.Resources.Update
        Me.lblUpdate.Location = New System.Drawing.Point(70, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(70, 70)
        Me.lblUpdate.TabIndex = 1
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttProperty.SetToolTip(Me.lblUpdate, "Update Data  [Ctrl + S]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttProperty.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'ttProperty
        '
        Me.ttProperty.IsBalloon = True
        '
        'frmProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmProperty"
        Me.Text = "Manage Property"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.gbProperty.ResumeLayout(False)
        Me.gbProperty.PerformLayout()
        Me.gbPropertyDetails.ResumeLayout(False)
        Me.gbPropertyDetails.PerformLayout()
        Me.gbTaxRegistrationDetails.ResumeLayout(False)
        Me.gbTaxRegistrationDetails.PerformLayout()
        Me.gbContactPerson.ResumeLayout(False)
        Me.gbContactPerson.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents txtPrintTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblPrintTitle As System.Windows.Forms.Label
    Friend WithEvents txtPropertyTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryTitle As System.Windows.Forms.Label
    Friend WithEvents txtZipcode As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtPropertyAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPropertyAddress As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents txtMobileNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNumber As System.Windows.Forms.Label
    Friend WithEvents txtTelephones As System.Windows.Forms.TextBox
    Friend WithEvents lblTelephones As System.Windows.Forms.Label
    Friend WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents lblContactPerson As System.Windows.Forms.Label
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents lblWebsiteURL As System.Windows.Forms.Label
    Friend WithEvents txtContactPersonPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblContactPersonPhone As System.Windows.Forms.Label
    Friend WithEvents txtContactPersonDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblContactPersonDesignation As System.Windows.Forms.Label
    Friend WithEvents txtContactPersonEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblContactPersonEmail As System.Windows.Forms.Label
    Friend WithEvents ttProperty As System.Windows.Forms.ToolTip
    Friend WithEvents gbContactPerson As System.Windows.Forms.GroupBox
    Friend WithEvents gbTaxRegistrationDetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtSTNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSTNumber As System.Windows.Forms.Label
    Friend WithEvents txtLTNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLTNumber As System.Windows.Forms.Label
    Friend WithEvents txtVATNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblVATNumber As System.Windows.Forms.Label
    Friend WithEvents gbPropertyDetails As System.Windows.Forms.GroupBox
    Friend WithEvents gbProperty As System.Windows.Forms.GroupBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtLBT As System.Windows.Forms.TextBox
    Friend WithEvents lblLBT As System.Windows.Forms.Label
    Friend WithEvents lblCentralSaleTaxNumber As System.Windows.Forms.Label
    Friend WithEvents txtCentralSaleTaxNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSaleTaxNumber As System.Windows.Forms.Label
    Friend WithEvents txtSaleTaxNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblPAN As System.Windows.Forms.Label
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
End Class
