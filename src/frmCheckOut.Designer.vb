<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckOut))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.dgvAvailableRooms = New System.Windows.Forms.DataGridView
        Me.colRoomToCheckOut = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colRoomTitles = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArrivalDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCheckOut = New System.Windows.Forms.Button
        Me.lblRoomTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblBalanceAmount = New System.Windows.Forms.Label
        Me.lblPrint = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.ttReservationOperation = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvAvailableRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.dgvAvailableRooms)
        Me.pnlMain.Controls.Add(Me.cmdCheckOut)
        Me.pnlMain.Controls.Add(Me.lblRoomTitle)
        Me.pnlMain.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(13, 67)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(468, 314)
        Me.pnlMain.TabIndex = 1
        '
        'dgvAvailableRooms
        '
        Me.dgvAvailableRooms.AllowUserToAddRows = False
        Me.dgvAvailableRooms.AllowUserToDeleteRows = False
        Me.dgvAvailableRooms.AllowUserToResizeColumns = False
        Me.dgvAvailableRooms.AllowUserToResizeRows = False
        Me.dgvAvailableRooms.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvAvailableRooms.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAvailableRooms.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvAvailableRooms.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvAvailableRooms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAvailableRooms.ColumnHeadersVisible = False
        Me.dgvAvailableRooms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRoomToCheckOut, Me.colRoomTitles, Me.colRoomCategoryID, Me.colArrivalDateTime, Me.colReservationMAutoID})
        Me.dgvAvailableRooms.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvAvailableRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAvailableRooms.EnableHeadersVisualStyles = False
        Me.dgvAvailableRooms.Location = New System.Drawing.Point(0, 25)
        Me.dgvAvailableRooms.MultiSelect = False
        Me.dgvAvailableRooms.Name = "dgvAvailableRooms"
        Me.dgvAvailableRooms.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvAvailableRooms.RowHeadersVisible = False
        Me.dgvAvailableRooms.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvAvailableRooms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvAvailableRooms.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAvailableRooms.Size = New System.Drawing.Size(468, 238)
        Me.dgvAvailableRooms.TabIndex = 12
        Me.dgvAvailableRooms.TabStop = False
        '
        'colRoomToCheckOut
        '
        Me.colRoomToCheckOut.DataPropertyName = "RoomStatus"
        Me.colRoomToCheckOut.HeaderText = "RoomSelect"
        Me.colRoomToCheckOut.Name = "colRoomToCheckOut"
        '
        'colRoomTitles
        '
        Me.colRoomTitles.DataPropertyName = "RoomTitle"
        Me.colRoomTitles.HeaderText = "Room Title"
        Me.colRoomTitles.Name = "colRoomTitles"
        Me.colRoomTitles.ReadOnly = True
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.Visible = False
        '
        'colArrivalDateTime
        '
        Me.colArrivalDateTime.DataPropertyName = "ArrivalDateTime"
        Me.colArrivalDateTime.HeaderText = "ArrivalDateTime"
        Me.colArrivalDateTime.Name = "colArrivalDateTime"
        Me.colArrivalDateTime.Visible = False
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.Visible = False
        '
        'cmdCheckOut
        '
        Me.cmdCheckOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCheckOut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdCheckOut.Location = New System.Drawing.Point(0, 263)
        Me.cmdCheckOut.Name = "cmdCheckOut"
        Me.cmdCheckOut.Size = New System.Drawing.Size(468, 51)
        Me.cmdCheckOut.TabIndex = 14
        Me.cmdCheckOut.Text = "Check Out"
        Me.cmdCheckOut.UseVisualStyleBackColor = True
        '
        'lblRoomTitle
        '
        Me.lblRoomTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblRoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRoomTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomTitle.ForeColor = System.Drawing.Color.White
        Me.lblRoomTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblRoomTitle.Name = "lblRoomTitle"
        Me.lblRoomTitle.Size = New System.Drawing.Size(468, 25)
        Me.lblRoomTitle.TabIndex = 13
        Me.lblRoomTitle.Tag = ""
        Me.lblRoomTitle.Text = "Room(s)"
        Me.lblRoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblBalanceAmount)
        Me.pnlFooter.Controls.Add(Me.lblPrint)
        Me.pnlFooter.Controls.Add(Me.lblSelect)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 404)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 68)
        Me.pnlFooter.TabIndex = 28
        '
        'lblBalanceAmount
        '
        Me.lblBalanceAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblBalanceAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBalanceAmount.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceAmount.Location = New System.Drawing.Point(139, 0)
        Me.lblBalanceAmount.Name = "lblBalanceAmount"
        Me.lblBalanceAmount.Size = New System.Drawing.Size(285, 68)
        Me.lblBalanceAmount.TabIndex = 106
        Me.lblBalanceAmount.Text = "Balance Amount"
        Me.lblBalanceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint
        '
        Me.lblPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrint.Image = My.Resources.Resources.Print
        Me.lblPrint.Location = New System.Drawing.Point(69, 0)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(70, 68)
        Me.lblPrint.TabIndex = 4
        Me.ttReservationOperation.SetToolTip(Me.lblPrint, "Print Invoice [Ctrl + P]")
        '
        'lblSelect
        '
        Me.lblSelect.BackColor = System.Drawing.Color.Transparent
        Me.lblSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSelect.Image = My.Resources.Resources.Select2
        Me.lblSelect.Location = New System.Drawing.Point(424, 0)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(70, 68)
        Me.lblSelect.TabIndex = 2
        Me.lblSelect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationOperation.SetToolTip(Me.lblSelect, "Select [Ctrl + S]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Image = My.Resources.Resources._Exit
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(69, 68)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservationOperation.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
        '
        'ttReservationOperation
        '
        Me.ttReservationOperation.IsBalloon = True
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(473, 23)
        Me.lblTitle.TabIndex = 105
        Me.lblTitle.Text = "Check Out"
        '
        'frmCheckOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 472)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Out"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvAvailableRooms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ttReservationOperation As System.Windows.Forms.ToolTip
    Friend WithEvents dgvAvailableRooms As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCheckOut As System.Windows.Forms.Button
    Friend WithEvents lblRoomTitle As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents lblBalanceAmount As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents colRoomToCheckOut As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colRoomTitles As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArrivalDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
