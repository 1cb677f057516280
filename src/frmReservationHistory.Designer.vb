<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationHistory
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblReservationNumber = New System.Windows.Forms.Label
        Me.lblstatus = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblCatagory = New System.Windows.Forms.Label
        Me.lblTotalCount = New System.Windows.Forms.Label
        Me.lblBookingName = New System.Windows.Forms.Label
        Me.lblArrival = New System.Windows.Forms.Label
        Me.lblDeparture = New System.Windows.Forms.Label
        Me.dgvReservationHistory = New System.Windows.Forms.DataGridView
        Me.colBookingName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCatagory = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArrival = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDeparture = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ttREservationHistory = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearch = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvReservationHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReservationNumber
        '
        Me.lblReservationNumber.BackColor = System.Drawing.Color.Maroon
        Me.lblReservationNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationNumber.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReservationNumber.ForeColor = System.Drawing.Color.Transparent
        Me.lblReservationNumber.Location = New System.Drawing.Point(415, 10)
        Me.lblReservationNumber.Name = "lblReservationNumber"
        Me.lblReservationNumber.Size = New System.Drawing.Size(124, 25)
        Me.lblReservationNumber.TabIndex = 1
        Me.lblReservationNumber.Text = "Number"
        Me.lblReservationNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.Maroon
        Me.lblstatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblstatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblstatus.ForeColor = System.Drawing.Color.Transparent
        Me.lblstatus.Location = New System.Drawing.Point(850, 10)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(126, 25)
        Me.lblstatus.TabIndex = 4
        Me.lblstatus.Text = "Status"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.lblCatagory)
        Me.pnlMain.Controls.Add(Me.lblTotalCount)
        Me.pnlMain.Controls.Add(Me.lblReservationNumber)
        Me.pnlMain.Controls.Add(Me.lblstatus)
        Me.pnlMain.Controls.Add(Me.lblBookingName)
        Me.pnlMain.Controls.Add(Me.lblArrival)
        Me.pnlMain.Controls.Add(Me.lblDeparture)
        Me.pnlMain.Controls.Add(Me.dgvReservationHistory)
        Me.pnlMain.Location = New System.Drawing.Point(23, 161)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 472)
        Me.pnlMain.TabIndex = 2
        '
        'lblCatagory
        '
        Me.lblCatagory.BackColor = System.Drawing.Color.Maroon
        Me.lblCatagory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCatagory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCatagory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCatagory.ForeColor = System.Drawing.Color.Transparent
        Me.lblCatagory.Location = New System.Drawing.Point(243, 10)
        Me.lblCatagory.Name = "lblCatagory"
        Me.lblCatagory.Size = New System.Drawing.Size(171, 25)
        Me.lblCatagory.TabIndex = 7
        Me.lblCatagory.Text = "Catagory"
        Me.lblCatagory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTotalCount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotalCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCount.ForeColor = System.Drawing.Color.Black
        Me.lblTotalCount.Location = New System.Drawing.Point(759, 463)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(215, 25)
        Me.lblTotalCount.TabIndex = 6
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBookingName
        '
        Me.lblBookingName.BackColor = System.Drawing.Color.Maroon
        Me.lblBookingName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBookingName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBookingName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBookingName.ForeColor = System.Drawing.Color.Transparent
        Me.lblBookingName.Location = New System.Drawing.Point(11, 10)
        Me.lblBookingName.Name = "lblBookingName"
        Me.lblBookingName.Size = New System.Drawing.Size(231, 25)
        Me.lblBookingName.TabIndex = 0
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
        Me.lblArrival.Location = New System.Drawing.Point(540, 10)
        Me.lblArrival.Name = "lblArrival"
        Me.lblArrival.Size = New System.Drawing.Size(154, 25)
        Me.lblArrival.TabIndex = 2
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
        Me.lblDeparture.Location = New System.Drawing.Point(695, 10)
        Me.lblDeparture.Name = "lblDeparture"
        Me.lblDeparture.Size = New System.Drawing.Size(154, 25)
        Me.lblDeparture.TabIndex = 3
        Me.lblDeparture.Text = "Departure"
        Me.lblDeparture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvReservationHistory
        '
        Me.dgvReservationHistory.AllowUserToAddRows = False
        Me.dgvReservationHistory.AllowUserToDeleteRows = False
        Me.dgvReservationHistory.AllowUserToResizeColumns = False
        Me.dgvReservationHistory.AllowUserToResizeRows = False
        Me.dgvReservationHistory.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvReservationHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvReservationHistory.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvReservationHistory.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvReservationHistory.ColumnHeadersVisible = False
        Me.dgvReservationHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBookingName, Me.colCatagory, Me.colReservationNumber, Me.colArrival, Me.colDeparture, Me.colStatus, Me.colReservationMAutoID})
        Me.dgvReservationHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvReservationHistory.EnableHeadersVisualStyles = False
        Me.dgvReservationHistory.Location = New System.Drawing.Point(12, 36)
        Me.dgvReservationHistory.MultiSelect = False
        Me.dgvReservationHistory.Name = "dgvReservationHistory"
        Me.dgvReservationHistory.ReadOnly = True
        Me.dgvReservationHistory.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationHistory.RowHeadersVisible = False
        Me.dgvReservationHistory.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvReservationHistory.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvReservationHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReservationHistory.Size = New System.Drawing.Size(964, 409)
        Me.dgvReservationHistory.TabIndex = 5
        Me.dgvReservationHistory.TabStop = False
        '
        'colBookingName
        '
        Me.colBookingName.DataPropertyName = "Booking Name"
        Me.colBookingName.HeaderText = "BookingName"
        Me.colBookingName.Name = "colBookingName"
        Me.colBookingName.ReadOnly = True
        Me.colBookingName.Width = 231
        '
        'colCatagory
        '
        Me.colCatagory.DataPropertyName = "Catagory"
        Me.colCatagory.HeaderText = "Catagory"
        Me.colCatagory.Name = "colCatagory"
        Me.colCatagory.ReadOnly = True
        Me.colCatagory.Width = 172
        '
        'colReservationNumber
        '
        Me.colReservationNumber.DataPropertyName = "Reservation Number"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colReservationNumber.DefaultCellStyle = DataGridViewCellStyle2
        Me.colReservationNumber.HeaderText = "ReservationNumber"
        Me.colReservationNumber.Name = "colReservationNumber"
        Me.colReservationNumber.ReadOnly = True
        Me.colReservationNumber.Width = 125
        '
        'colArrival
        '
        Me.colArrival.DataPropertyName = "Arrival Time"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd MMM yyyy"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colArrival.DefaultCellStyle = DataGridViewCellStyle3
        Me.colArrival.HeaderText = "Arrival"
        Me.colArrival.Name = "colArrival"
        Me.colArrival.ReadOnly = True
        Me.colArrival.Width = 155
        '
        'colDeparture
        '
        Me.colDeparture.DataPropertyName = "Departure Time"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd MMM yyyy"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colDeparture.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.colStatus.Width = 126
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 3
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
        Me.ttREservationHistory.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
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
        Me.lblTitle.Text = "Reservation History"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ttREservationHistory
        '
        Me.ttREservationHistory.IsBalloon = True
        '
        'lblSearch
        '
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.ForeColor = System.Drawing.Color.White
        Me.lblSearch.Image = My.Resources.Resources.Find
        Me.lblSearch.Location = New System.Drawing.Point(906, 3)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(70, 70)
        Me.lblSearch.TabIndex = 6
        Me.ttREservationHistory.SetToolTip(Me.lblSearch, "Find [Ctrl + F]")
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblSearch)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Location = New System.Drawing.Point(23, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 77)
        Me.pnlHeader.TabIndex = 4
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(662, 26)
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(238, 25)
        Me.txtSearch.TabIndex = 2
        '
        'frmReservationHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmReservationHistory"
        Me.Text = "Reservation History"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvReservationHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblReservationNumber As System.Windows.Forms.Label
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblBookingName As System.Windows.Forms.Label
    Friend WithEvents lblArrival As System.Windows.Forms.Label
    Friend WithEvents lblDeparture As System.Windows.Forms.Label
    Friend WithEvents dgvReservationHistory As System.Windows.Forms.DataGridView
    Friend WithEvents ttREservationHistory As System.Windows.Forms.ToolTip
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTotalCount As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblCatagory As System.Windows.Forms.Label
    Friend WithEvents colBookingName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCatagory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArrival As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeparture As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
