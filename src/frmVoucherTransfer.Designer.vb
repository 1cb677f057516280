<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoucherTransfer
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVoucherTransfer))
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblTransfer = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.ttVoucherTransfer = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ChkCheck = New System.Windows.Forms.CheckBox
        Me.lblCheckGuest = New System.Windows.Forms.Label
        Me.lblCaptionAmount = New System.Windows.Forms.Label
        Me.lblCaptionVoucher = New System.Windows.Forms.Label
        Me.lblCaptionGuestName = New System.Windows.Forms.Label
        Me.dgvVoucherTransfer = New System.Windows.Forms.DataGridView
        Me.lblTitle = New System.Windows.Forms.Label
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colGuestName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVoucher = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVoucherValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVoucherTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReferenceKeyID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvVoucherTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblTransfer)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 402)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStatus.Location = New System.Drawing.Point(140, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(354, 70)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTransfer
        '
        Me.lblTransfer.BackColor = System.Drawing.Color.Transparent
        Me.lblTransfer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTransfer.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTransfer.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransfer.Image = My.Resources.Resources.GoLast
        Me.lblTransfer.Location = New System.Drawing.Point(70, 0)
        Me.lblTransfer.Name = "lblTransfer"
        Me.lblTransfer.Size = New System.Drawing.Size(70, 70)
        Me.lblTransfer.TabIndex = 1
        Me.lblTransfer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttVoucherTransfer.SetToolTip(Me.lblTransfer, "Voucher Transfer")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttVoucherTransfer.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'ttVoucherTransfer
        '
        Me.ttVoucherTransfer.IsBalloon = True
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ChkCheck)
        Me.pnlMain.Controls.Add(Me.lblCheckGuest)
        Me.pnlMain.Controls.Add(Me.lblCaptionAmount)
        Me.pnlMain.Controls.Add(Me.lblCaptionVoucher)
        Me.pnlMain.Controls.Add(Me.lblCaptionGuestName)
        Me.pnlMain.Controls.Add(Me.dgvVoucherTransfer)
        Me.pnlMain.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(13, 67)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(468, 314)
        Me.pnlMain.TabIndex = 1
        '
        'ChkCheck
        '
        Me.ChkCheck.Location = New System.Drawing.Point(10, 11)
        Me.ChkCheck.Name = "ChkCheck"
        Me.ChkCheck.Size = New System.Drawing.Size(13, 13)
        Me.ChkCheck.TabIndex = 5
        Me.ChkCheck.UseVisualStyleBackColor = True
        '
        'lblCheckGuest
        '
        Me.lblCheckGuest.BackColor = System.Drawing.Color.Maroon
        Me.lblCheckGuest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCheckGuest.ForeColor = System.Drawing.Color.White
        Me.lblCheckGuest.Location = New System.Drawing.Point(4, 4)
        Me.lblCheckGuest.Name = "lblCheckGuest"
        Me.lblCheckGuest.Size = New System.Drawing.Size(24, 25)
        Me.lblCheckGuest.TabIndex = 4
        Me.lblCheckGuest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptionAmount
        '
        Me.lblCaptionAmount.BackColor = System.Drawing.Color.Maroon
        Me.lblCaptionAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCaptionAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptionAmount.ForeColor = System.Drawing.Color.White
        Me.lblCaptionAmount.Location = New System.Drawing.Point(368, 4)
        Me.lblCaptionAmount.Name = "lblCaptionAmount"
        Me.lblCaptionAmount.Size = New System.Drawing.Size(101, 25)
        Me.lblCaptionAmount.TabIndex = 3
        Me.lblCaptionAmount.Tag = "1"
        Me.lblCaptionAmount.Text = "Amount"
        Me.lblCaptionAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptionVoucher
        '
        Me.lblCaptionVoucher.BackColor = System.Drawing.Color.Maroon
        Me.lblCaptionVoucher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCaptionVoucher.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptionVoucher.ForeColor = System.Drawing.Color.White
        Me.lblCaptionVoucher.Location = New System.Drawing.Point(211, 4)
        Me.lblCaptionVoucher.Name = "lblCaptionVoucher"
        Me.lblCaptionVoucher.Size = New System.Drawing.Size(156, 25)
        Me.lblCaptionVoucher.TabIndex = 2
        Me.lblCaptionVoucher.Tag = "1"
        Me.lblCaptionVoucher.Text = "Voucher"
        Me.lblCaptionVoucher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptionGuestName
        '
        Me.lblCaptionGuestName.BackColor = System.Drawing.Color.Maroon
        Me.lblCaptionGuestName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCaptionGuestName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptionGuestName.ForeColor = System.Drawing.Color.White
        Me.lblCaptionGuestName.Location = New System.Drawing.Point(29, 4)
        Me.lblCaptionGuestName.Name = "lblCaptionGuestName"
        Me.lblCaptionGuestName.Size = New System.Drawing.Size(181, 25)
        Me.lblCaptionGuestName.TabIndex = 1
        Me.lblCaptionGuestName.Tag = "1"
        Me.lblCaptionGuestName.Text = "Guest Name"
        Me.lblCaptionGuestName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvVoucherTransfer
        '
        Me.dgvVoucherTransfer.AllowUserToAddRows = False
        Me.dgvVoucherTransfer.AllowUserToDeleteRows = False
        Me.dgvVoucherTransfer.AllowUserToResizeColumns = False
        Me.dgvVoucherTransfer.AllowUserToResizeRows = False
        Me.dgvVoucherTransfer.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvVoucherTransfer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvVoucherTransfer.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvVoucherTransfer.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvVoucherTransfer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvVoucherTransfer.ColumnHeadersVisible = False
        Me.dgvVoucherTransfer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colGuestName, Me.colVoucher, Me.colVoucherValue, Me.colVoucherTypeID, Me.colReferenceKeyID, Me.colReservationDateTime})
        Me.dgvVoucherTransfer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvVoucherTransfer.Location = New System.Drawing.Point(3, 30)
        Me.dgvVoucherTransfer.MultiSelect = False
        Me.dgvVoucherTransfer.Name = "dgvVoucherTransfer"
        Me.dgvVoucherTransfer.RowHeadersVisible = False
        Me.dgvVoucherTransfer.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvVoucherTransfer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVoucherTransfer.Size = New System.Drawing.Size(465, 280)
        Me.dgvVoucherTransfer.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(468, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Voucher Transfer"
        '
        'colCheck
        '
        Me.colCheck.FalseValue = "0"
        Me.colCheck.HeaderText = "Check"
        Me.colCheck.IndeterminateValue = ""
        Me.colCheck.Name = "colCheck"
        Me.colCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCheck.TrueValue = "1"
        Me.colCheck.Width = 24
        '
        'colGuestName
        '
        Me.colGuestName.DataPropertyName = "GuestName"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colGuestName.DefaultCellStyle = DataGridViewCellStyle1
        Me.colGuestName.HeaderText = "GuestName"
        Me.colGuestName.Name = "colGuestName"
        Me.colGuestName.Width = 181
        '
        'colVoucher
        '
        Me.colVoucher.DataPropertyName = "Voucher"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colVoucher.DefaultCellStyle = DataGridViewCellStyle2
        Me.colVoucher.HeaderText = "Voucher"
        Me.colVoucher.Name = "colVoucher"
        Me.colVoucher.Width = 156
        '
        'colVoucherValue
        '
        Me.colVoucherValue.DataPropertyName = "VoucherValue"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVoucherValue.DefaultCellStyle = DataGridViewCellStyle3
        Me.colVoucherValue.HeaderText = "VoucherValue"
        Me.colVoucherValue.Name = "colVoucherValue"
        Me.colVoucherValue.Width = 104
        '
        'colVoucherTypeID
        '
        Me.colVoucherTypeID.DataPropertyName = "VoucherTypeID"
        Me.colVoucherTypeID.HeaderText = "VoucherTypeID"
        Me.colVoucherTypeID.Name = "colVoucherTypeID"
        Me.colVoucherTypeID.Visible = False
        '
        'colReferenceKeyID
        '
        Me.colReferenceKeyID.DataPropertyName = "ReferenceKeyID"
        Me.colReferenceKeyID.HeaderText = "ReferenceKeyID" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.colReferenceKeyID.Name = "colReferenceKeyID"
        Me.colReferenceKeyID.Visible = False
        '
        'colReservationDateTime
        '
        Me.colReservationDateTime.DataPropertyName = "ReservationDateTime"
        Me.colReservationDateTime.HeaderText = "ReservationDateTime"
        Me.colReservationDateTime.Name = "colReservationDateTime"
        Me.colReservationDateTime.Visible = False
        '
        'frmVoucherTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 472)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVoucherTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Voucher Transfer"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvVoucherTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents lblTransfer As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ttVoucherTransfer As System.Windows.Forms.ToolTip
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCaptionAmount As System.Windows.Forms.Label
    Friend WithEvents lblCaptionVoucher As System.Windows.Forms.Label
    Friend WithEvents lblCaptionGuestName As System.Windows.Forms.Label
    Friend WithEvents dgvVoucherTransfer As System.Windows.Forms.DataGridView
    Friend WithEvents ChkCheck As System.Windows.Forms.CheckBox
    Friend WithEvents lblCheckGuest As System.Windows.Forms.Label
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colGuestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoucher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoucherValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoucherTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReferenceKeyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
