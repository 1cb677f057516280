<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckOutLookup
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckOutLookup))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblGuestName = New System.Windows.Forms.Label
        Me.lblReference = New System.Windows.Forms.Label
        Me.lblBalanceAmount = New System.Windows.Forms.Label
        Me.lblCheckOutDate = New System.Windows.Forms.Label
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lblRoomTitle = New System.Windows.Forms.Label
        Me.dgvCheckOutLookup = New System.Windows.Forms.DataGridView
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblGuestDetails = New System.Windows.Forms.Label
        Me.lblCancelCheckOut = New System.Windows.Forms.Label
        Me.lblBillingDetails = New System.Windows.Forms.Label
        Me.lblReservation = New System.Windows.Forms.Label
        Me.lblReprint = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblExcelReport = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.ttHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCategoryTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCheckOutDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGuestName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBalanceAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReference = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIsCheckedOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvCheckOutLookup, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlTop.Size = New System.Drawing.Size(1008, 80)
        Me.pnlTop.TabIndex = 1
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(908, 0)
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
        Me.lblTitle.Text = "Check Out Lookup"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lblGuestName)
        Me.pnlMain.Controls.Add(Me.lblReference)
        Me.pnlMain.Controls.Add(Me.lblBalanceAmount)
        Me.pnlMain.Controls.Add(Me.lblCheckOutDate)
        Me.pnlMain.Controls.Add(Me.lblCategory)
        Me.pnlMain.Controls.Add(Me.lblRoomTitle)
        Me.pnlMain.Controls.Add(Me.dgvCheckOutLookup)
        Me.pnlMain.Location = New System.Drawing.Point(16, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 550)
        Me.pnlMain.TabIndex = 2
        '
        'lblGuestName
        '
        Me.lblGuestName.BackColor = System.Drawing.Color.Maroon
        Me.lblGuestName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGuestName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestName.ForeColor = System.Drawing.Color.White
        Me.lblGuestName.Location = New System.Drawing.Point(523, 7)
        Me.lblGuestName.Name = "lblGuestName"
        Me.lblGuestName.Size = New System.Drawing.Size(189, 25)
        Me.lblGuestName.TabIndex = 10
        Me.lblGuestName.Tag = "0"
        Me.lblGuestName.Text = "Guest Name"
        Me.lblGuestName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReference
        '
        Me.lblReference.BackColor = System.Drawing.Color.Maroon
        Me.lblReference.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReference.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.ForeColor = System.Drawing.Color.White
        Me.lblReference.Location = New System.Drawing.Point(813, 7)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(170, 25)
        Me.lblReference.TabIndex = 9
        Me.lblReference.Tag = "0"
        Me.lblReference.Text = "Reference"
        Me.lblReference.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBalanceAmount
        '
        Me.lblBalanceAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblBalanceAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBalanceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceAmount.ForeColor = System.Drawing.Color.White
        Me.lblBalanceAmount.Location = New System.Drawing.Point(713, 7)
        Me.lblBalanceAmount.Name = "lblBalanceAmount"
        Me.lblBalanceAmount.Size = New System.Drawing.Size(99, 25)
        Me.lblBalanceAmount.TabIndex = 8
        Me.lblBalanceAmount.Tag = "0"
        Me.lblBalanceAmount.Text = "Balance"
        Me.lblBalanceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCheckOutDate
        '
        Me.lblCheckOutDate.BackColor = System.Drawing.Color.Maroon
        Me.lblCheckOutDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckOutDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckOutDate.ForeColor = System.Drawing.Color.White
        Me.lblCheckOutDate.Location = New System.Drawing.Point(385, 7)
        Me.lblCheckOutDate.Name = "lblCheckOutDate"
        Me.lblCheckOutDate.Size = New System.Drawing.Size(137, 25)
        Me.lblCheckOutDate.TabIndex = 7
        Me.lblCheckOutDate.Tag = "0"
        Me.lblCheckOutDate.Text = "Check Out"
        Me.lblCheckOutDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCategory
        '
        Me.lblCategory.BackColor = System.Drawing.Color.Maroon
        Me.lblCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCategory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.ForeColor = System.Drawing.Color.White
        Me.lblCategory.Location = New System.Drawing.Point(197, 7)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(187, 25)
        Me.lblCategory.TabIndex = 2
        Me.lblCategory.Tag = "0"
        Me.lblCategory.Text = "Category"
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoomTitle
        '
        Me.lblRoomTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblRoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomTitle.ForeColor = System.Drawing.Color.White
        Me.lblRoomTitle.Location = New System.Drawing.Point(5, 7)
        Me.lblRoomTitle.Name = "lblRoomTitle"
        Me.lblRoomTitle.Size = New System.Drawing.Size(191, 25)
        Me.lblRoomTitle.TabIndex = 1
        Me.lblRoomTitle.Tag = "0"
        Me.lblRoomTitle.Text = "Room Title"
        Me.lblRoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvCheckOutLookup
        '
        Me.dgvCheckOutLookup.AllowUserToAddRows = False
        Me.dgvCheckOutLookup.AllowUserToDeleteRows = False
        Me.dgvCheckOutLookup.AllowUserToResizeColumns = False
        Me.dgvCheckOutLookup.AllowUserToResizeRows = False
        Me.dgvCheckOutLookup.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvCheckOutLookup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCheckOutLookup.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvCheckOutLookup.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvCheckOutLookup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCheckOutLookup.ColumnHeadersVisible = False
        Me.dgvCheckOutLookup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReservationMAutoID, Me.colRoomTitle, Me.colCategoryTitle, Me.colCheckOutDateTime, Me.colGuestName, Me.colBalanceAmount, Me.colReference, Me.colReservationNumber, Me.colRoomCategoryID, Me.colReservationDateTime, Me.colIsCheckedOut})
        Me.dgvCheckOutLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvCheckOutLookup.EnableHeadersVisualStyles = False
        Me.dgvCheckOutLookup.Location = New System.Drawing.Point(5, 33)
        Me.dgvCheckOutLookup.MultiSelect = False
        Me.dgvCheckOutLookup.Name = "dgvCheckOutLookup"
        Me.dgvCheckOutLookup.ReadOnly = True
        Me.dgvCheckOutLookup.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvCheckOutLookup.RowHeadersVisible = False
        Me.dgvCheckOutLookup.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCheckOutLookup.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCheckOutLookup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCheckOutLookup.Size = New System.Drawing.Size(978, 514)
        Me.dgvCheckOutLookup.TabIndex = 0
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblGuestDetails)
        Me.pnlFooter.Controls.Add(Me.lblCancelCheckOut)
        Me.pnlFooter.Controls.Add(Me.lblBillingDetails)
        Me.pnlFooter.Controls.Add(Me.lblReservation)
        Me.pnlFooter.Controls.Add(Me.lblReprint)
        Me.pnlFooter.Controls.Add(Me.lblAccount)
        Me.pnlFooter.Controls.Add(Me.lblExcelReport)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 660)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1008, 70)
        Me.pnlFooter.TabIndex = 16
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
        Me.lblGuestDetails.TabIndex = 9
        Me.ttHelp.SetToolTip(Me.lblGuestDetails, "Guest Details [Ctrl + G]")
        '
        'lblCancelCheckOut
        '
        Me.lblCancelCheckOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCancelCheckOut.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCancelCheckOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelCheckOut.Image = My.Resources.Resources.CancelCheckOut
        Me.lblCancelCheckOut.Location = New System.Drawing.Point(868, 0)
        Me.lblCancelCheckOut.Name = "lblCancelCheckOut"
        Me.lblCancelCheckOut.Size = New System.Drawing.Size(70, 70)
        Me.lblCancelCheckOut.TabIndex = 8
        Me.ttHelp.SetToolTip(Me.lblCancelCheckOut, "Cancele Check Out [Ctrl + O]")
        '
        'lblBillingDetails
        '
        Me.lblBillingDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBillingDetails.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblBillingDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingDetails.Image = My.Resources.Resources.Checklist
        Me.lblBillingDetails.Location = New System.Drawing.Point(280, 0)
        Me.lblBillingDetails.Name = "lblBillingDetails"
        Me.lblBillingDetails.Size = New System.Drawing.Size(70, 70)
        Me.lblBillingDetails.TabIndex = 7
        Me.ttHelp.SetToolTip(Me.lblBillingDetails, "Billing Details [Ctrl +B]")
        '
        'lblReservation
        '
        Me.lblReservation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservation.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReservation.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservation.Image = My.Resources.Resources.Reservation
        Me.lblReservation.Location = New System.Drawing.Point(210, 0)
        Me.lblReservation.Name = "lblReservation"
        Me.lblReservation.Size = New System.Drawing.Size(70, 70)
        Me.lblReservation.TabIndex = 6
        Me.ttHelp.SetToolTip(Me.lblReservation, "Reservation [F9]")
        '
        'lblReprint
        '
        Me.lblReprint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReprint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReprint.Image = My.Resources.Resources.Print
        Me.lblReprint.Location = New System.Drawing.Point(140, 0)
        Me.lblReprint.Name = "lblReprint"
        Me.lblReprint.Size = New System.Drawing.Size(70, 70)
        Me.lblReprint.TabIndex = 5
        Me.ttHelp.SetToolTip(Me.lblReprint, "Print Invoice [Ctrl + P]")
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
        Me.lblAccount.TabIndex = 4
        Me.ttHelp.SetToolTip(Me.lblAccount, "Manage Account [Ctrl + D]")
        '
        'lblExcelReport
        '
        Me.lblExcelReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelReport.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblExcelReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelReport.Image = My.Resources.Resources.Excel
        Me.lblExcelReport.Location = New System.Drawing.Point(938, 0)
        Me.lblExcelReport.Name = "lblExcelReport"
        Me.lblExcelReport.Size = New System.Drawing.Size(70, 70)
        Me.lblExcelReport.TabIndex = 3
        Me.ttHelp.SetToolTip(Me.lblExcelReport, "Excel Report [Ctrl + E]")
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
        Me.ttHelp.SetToolTip(Me.lblExit, "Exit [Esc]")
        '
        'ttHelp
        '
        Me.ttHelp.IsBalloon = True
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'colRoomTitle
        '
        Me.colRoomTitle.DataPropertyName = "Room Title"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRoomTitle.DefaultCellStyle = DataGridViewCellStyle1
        Me.colRoomTitle.HeaderText = "RoomTitle"
        Me.colRoomTitle.Name = "colRoomTitle"
        Me.colRoomTitle.ReadOnly = True
        '
        'colCategoryTitle
        '
        Me.colCategoryTitle.DataPropertyName = "Category Title"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCategoryTitle.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCategoryTitle.HeaderText = "CategoryTitle"
        Me.colCategoryTitle.Name = "colCategoryTitle"
        Me.colCategoryTitle.ReadOnly = True
        '
        'colCheckOutDateTime
        '
        Me.colCheckOutDateTime.DataPropertyName = "Check Out Date"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd MMM yyyy"
        Me.colCheckOutDateTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCheckOutDateTime.HeaderText = "CheckOutDateTime"
        Me.colCheckOutDateTime.Name = "colCheckOutDateTime"
        Me.colCheckOutDateTime.ReadOnly = True
        '
        'colGuestName
        '
        Me.colGuestName.DataPropertyName = "Guest Name"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colGuestName.DefaultCellStyle = DataGridViewCellStyle4
        Me.colGuestName.HeaderText = "GuestName"
        Me.colGuestName.Name = "colGuestName"
        Me.colGuestName.ReadOnly = True
        '
        'colBalanceAmount
        '
        Me.colBalanceAmount.DataPropertyName = "Balance Amount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "##,##,##,##0.00"
        Me.colBalanceAmount.DefaultCellStyle = DataGridViewCellStyle5
        Me.colBalanceAmount.HeaderText = "BalanceAmount"
        Me.colBalanceAmount.Name = "colBalanceAmount"
        Me.colBalanceAmount.ReadOnly = True
        '
        'colReference
        '
        Me.colReference.DataPropertyName = "Reference"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colReference.DefaultCellStyle = DataGridViewCellStyle6
        Me.colReference.HeaderText = "Reference"
        Me.colReference.Name = "colReference"
        Me.colReference.ReadOnly = True
        '
        'colReservationNumber
        '
        Me.colReservationNumber.DataPropertyName = "ReservationNumber"
        Me.colReservationNumber.HeaderText = "ReservationNumber"
        Me.colReservationNumber.Name = "colReservationNumber"
        Me.colReservationNumber.ReadOnly = True
        Me.colReservationNumber.Visible = False
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.ReadOnly = True
        Me.colRoomCategoryID.Visible = False
        '
        'colReservationDateTime
        '
        Me.colReservationDateTime.DataPropertyName = "ReservationDateTime"
        Me.colReservationDateTime.HeaderText = "ReservationDateTime"
        Me.colReservationDateTime.Name = "colReservationDateTime"
        Me.colReservationDateTime.ReadOnly = True
        Me.colReservationDateTime.Visible = False
        '
        'colIsCheckedOut
        '
        Me.colIsCheckedOut.DataPropertyName = "IsCheckedOut"
        Me.colIsCheckedOut.HeaderText = "IsCheckedOut"
        Me.colIsCheckedOut.Name = "colIsCheckedOut"
        Me.colIsCheckedOut.ReadOnly = True
        Me.colIsCheckedOut.Visible = False
        '
        'frmCheckOutLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCheckOutLookup"
        Me.Text = "Check Out Lookup"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvCheckOutLookup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents lblBalanceAmount As System.Windows.Forms.Label
    Friend WithEvents lblCheckOutDate As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblRoomTitle As System.Windows.Forms.Label
    Friend WithEvents dgvCheckOutLookup As System.Windows.Forms.DataGridView
    Friend WithEvents lblGuestName As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExcelReport As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ttHelp As System.Windows.Forms.ToolTip
    Friend WithEvents lblReprint As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblBillingDetails As System.Windows.Forms.Label
    Friend WithEvents lblReservation As System.Windows.Forms.Label
    Friend WithEvents lblCancelCheckOut As System.Windows.Forms.Label
    Friend WithEvents lblGuestDetails As System.Windows.Forms.Label
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCategoryTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckOutDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGuestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBalanceAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReference As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsCheckedOut As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
