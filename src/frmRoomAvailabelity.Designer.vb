<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomAvailabelity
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
  Me.components = New System.ComponentModel.Container()
  Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
  Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
  Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomAvailabelity))
  Me.pnlMain = New System.Windows.Forms.Panel()
  Me.lblCategory = New System.Windows.Forms.Label()
  Me.lblAvailabelRoom = New System.Windows.Forms.Label()
  Me.lblDate = New System.Windows.Forms.Label()
  Me.dgvRoomAvailabilityChart = New System.Windows.Forms.DataGridView()
  Me.colRoomCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.colArrivalDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.colAvailableRooms = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.colShortRooms = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.colAllotedRooms = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.colTotalRooms = New System.Windows.Forms.DataGridViewTextBoxColumn()
  Me.lblTitle = New System.Windows.Forms.Label()
  Me.lblStatus = New System.Windows.Forms.Label()
  Me.pnlFooter = New System.Windows.Forms.Panel()
  Me.lblExit = New System.Windows.Forms.Label()
  Me.ttRoomReservationChart = New System.Windows.Forms.ToolTip(Me.components)
  Me.pnlMain.SuspendLayout()
  CType(Me.dgvRoomAvailabilityChart, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.pnlFooter.SuspendLayout()
  Me.SuspendLayout()
  '
  'pnlMain
  '
  Me.pnlMain.Controls.Add(Me.lblCategory)
  Me.pnlMain.Controls.Add(Me.lblAvailabelRoom)
  Me.pnlMain.Controls.Add(Me.lblDate)
  Me.pnlMain.Controls.Add(Me.dgvRoomAvailabilityChart)
  Me.pnlMain.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.pnlMain.Location = New System.Drawing.Point(11, 79)
  Me.pnlMain.Name = "pnlMain"
  Me.pnlMain.Size = New System.Drawing.Size(473, 314)
  Me.pnlMain.TabIndex = 2
  '
  'lblCategory
  '
  Me.lblCategory.BackColor = System.Drawing.Color.Maroon
  Me.lblCategory.Cursor = System.Windows.Forms.Cursors.Hand
  Me.lblCategory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
  Me.lblCategory.ForeColor = System.Drawing.Color.Transparent
  Me.lblCategory.Location = New System.Drawing.Point(6, 10)
  Me.lblCategory.Name = "lblCategory"
  Me.lblCategory.Size = New System.Drawing.Size(270, 25)
  Me.lblCategory.TabIndex = 3
  Me.lblCategory.Text = "Category"
  Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'lblAvailabelRoom
  '
  Me.lblAvailabelRoom.BackColor = System.Drawing.Color.Maroon
  Me.lblAvailabelRoom.Cursor = System.Windows.Forms.Cursors.Hand
  Me.lblAvailabelRoom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
  Me.lblAvailabelRoom.ForeColor = System.Drawing.Color.Transparent
  Me.lblAvailabelRoom.Location = New System.Drawing.Point(393, 10)
  Me.lblAvailabelRoom.Name = "lblAvailabelRoom"
  Me.lblAvailabelRoom.Size = New System.Drawing.Size(74, 25)
  Me.lblAvailabelRoom.TabIndex = 2
  Me.lblAvailabelRoom.Text = "Available"
  Me.lblAvailabelRoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'lblDate
  '
  Me.lblDate.BackColor = System.Drawing.Color.Maroon
  Me.lblDate.Cursor = System.Windows.Forms.Cursors.Hand
  Me.lblDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
  Me.lblDate.ForeColor = System.Drawing.Color.Transparent
  Me.lblDate.Location = New System.Drawing.Point(277, 10)
  Me.lblDate.Name = "lblDate"
  Me.lblDate.Size = New System.Drawing.Size(115, 25)
  Me.lblDate.TabIndex = 1
  Me.lblDate.Text = "Date"
  Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'dgvRoomAvailabilityChart
  '
  Me.dgvRoomAvailabilityChart.AllowUserToAddRows = False
  Me.dgvRoomAvailabilityChart.AllowUserToDeleteRows = False
  Me.dgvRoomAvailabilityChart.AllowUserToResizeColumns = False
  Me.dgvRoomAvailabilityChart.AllowUserToResizeRows = False
  Me.dgvRoomAvailabilityChart.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
  Me.dgvRoomAvailabilityChart.BorderStyle = System.Windows.Forms.BorderStyle.None
  Me.dgvRoomAvailabilityChart.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
  Me.dgvRoomAvailabilityChart.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
  Me.dgvRoomAvailabilityChart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
  Me.dgvRoomAvailabilityChart.ColumnHeadersVisible = False
  Me.dgvRoomAvailabilityChart.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRoomCategory, Me.colArrivalDateTime, Me.colAvailableRooms, Me.colShortRooms, Me.colAllotedRooms, Me.colTotalRooms})
  Me.dgvRoomAvailabilityChart.Cursor = System.Windows.Forms.Cursors.Hand
  Me.dgvRoomAvailabilityChart.EnableHeadersVisualStyles = False
  Me.dgvRoomAvailabilityChart.Location = New System.Drawing.Point(6, 36)
  Me.dgvRoomAvailabilityChart.MultiSelect = False
  Me.dgvRoomAvailabilityChart.Name = "dgvRoomAvailabilityChart"
  Me.dgvRoomAvailabilityChart.ReadOnly = True
  Me.dgvRoomAvailabilityChart.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
  Me.dgvRoomAvailabilityChart.RowHeadersVisible = False
  Me.dgvRoomAvailabilityChart.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
  Me.dgvRoomAvailabilityChart.ScrollBars = System.Windows.Forms.ScrollBars.None
  Me.dgvRoomAvailabilityChart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
  Me.dgvRoomAvailabilityChart.Size = New System.Drawing.Size(461, 269)
  Me.dgvRoomAvailabilityChart.TabIndex = 0
  Me.dgvRoomAvailabilityChart.TabStop = False
  '
  'colRoomCategory
  '
  Me.colRoomCategory.DataPropertyName = "RoomCategory"
  DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
  Me.colRoomCategory.DefaultCellStyle = DataGridViewCellStyle5
  Me.colRoomCategory.HeaderText = "RoomCategory"
  Me.colRoomCategory.Name = "colRoomCategory"
  Me.colRoomCategory.ReadOnly = True
  Me.colRoomCategory.Width = 270
  '
  'colArrivalDateTime
  '
  Me.colArrivalDateTime.DataPropertyName = "ArrivalDateTime"
  DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
  DataGridViewCellStyle7.Format = "dd MMM yyyy"
  DataGridViewCellStyle7.NullValue = Nothing
  Me.colArrivalDateTime.DefaultCellStyle = DataGridViewCellStyle7
  Me.colArrivalDateTime.HeaderText = "ArrivalDateTime"
  Me.colArrivalDateTime.Name = "colArrivalDateTime"
  Me.colArrivalDateTime.ReadOnly = True
  Me.colArrivalDateTime.Width = 115
  '
  'colAvailableRooms
  '
  Me.colAvailableRooms.DataPropertyName = "AvailableRooms"
  DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
  Me.colAvailableRooms.DefaultCellStyle = DataGridViewCellStyle6
  Me.colAvailableRooms.HeaderText = "AvailableRooms"
  Me.colAvailableRooms.Name = "colAvailableRooms"
  Me.colAvailableRooms.ReadOnly = True
  Me.colAvailableRooms.Width = 74
  '
  'colShortRooms
  '
  Me.colShortRooms.DataPropertyName = "ShortRooms"
  Me.colShortRooms.HeaderText = "ShortRooms"
  Me.colShortRooms.Name = "colShortRooms"
  Me.colShortRooms.ReadOnly = True
  Me.colShortRooms.Visible = False
  '
  'colAllotedRooms
  '
  Me.colAllotedRooms.DataPropertyName = "AllotedRooms"
  Me.colAllotedRooms.HeaderText = "AllotedRooms"
  Me.colAllotedRooms.Name = "colAllotedRooms"
  Me.colAllotedRooms.ReadOnly = True
  Me.colAllotedRooms.Visible = False
  '
  'colTotalRooms
  '
  Me.colTotalRooms.DataPropertyName = "TotalRooms"
  Me.colTotalRooms.HeaderText = "TotalRooms"
  Me.colTotalRooms.Name = "colTotalRooms"
  Me.colTotalRooms.ReadOnly = True
  Me.colTotalRooms.Visible = False
  '
  'lblTitle
  '
  Me.lblTitle.BackColor = System.Drawing.Color.Transparent
  Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.lblTitle.Location = New System.Drawing.Point(12, 27)
  Me.lblTitle.Name = "lblTitle"
  Me.lblTitle.Size = New System.Drawing.Size(472, 23)
  Me.lblTitle.TabIndex = 3
  Me.lblTitle.Text = "Room Availability" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
  '
  'lblStatus
  '
  Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
  Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
  Me.lblStatus.Location = New System.Drawing.Point(70, 0)
  Me.lblStatus.Name = "lblStatus"
  Me.lblStatus.Size = New System.Drawing.Size(424, 70)
  Me.lblStatus.TabIndex = 2
  Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'pnlFooter
  '
  Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
  Me.pnlFooter.Controls.Add(Me.lblStatus)
  Me.pnlFooter.Controls.Add(Me.lblExit)
  Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
  Me.pnlFooter.Location = New System.Drawing.Point(0, 402)
  Me.pnlFooter.Name = "pnlFooter"
  Me.pnlFooter.Size = New System.Drawing.Size(494, 70)
  Me.pnlFooter.TabIndex = 4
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
  Me.ttRoomReservationChart.SetToolTip(Me.lblExit, "Exit [Ctrl+Q]")
  '
  'ttRoomReservationChart
  '
  Me.ttRoomReservationChart.IsBalloon = True
  '
  'frmRoomAvailabelity
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.ClientSize = New System.Drawing.Size(494, 472)
  Me.Controls.Add(Me.pnlFooter)
  Me.Controls.Add(Me.lblTitle)
  Me.Controls.Add(Me.pnlMain)
  Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.KeyPreview = True
  Me.MaximizeBox = False
  Me.MinimizeBox = False
  Me.Name = "frmRoomAvailabelity"
  Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
  Me.Text = "Room Availability"
  Me.pnlMain.ResumeLayout(False)
  CType(Me.dgvRoomAvailabilityChart, System.ComponentModel.ISupportInitialize).EndInit()
  Me.pnlFooter.ResumeLayout(False)
  Me.ResumeLayout(False)

End Sub
Friend WithEvents pnlMain As System.Windows.Forms.Panel
Friend WithEvents lblTitle As System.Windows.Forms.Label
Friend WithEvents lblStatus As System.Windows.Forms.Label
Friend WithEvents pnlFooter As System.Windows.Forms.Panel
Friend WithEvents lblExit As System.Windows.Forms.Label
Friend WithEvents dgvRoomAvailabilityChart As System.Windows.Forms.DataGridView
Friend WithEvents lblCategory As System.Windows.Forms.Label
Friend WithEvents lblAvailabelRoom As System.Windows.Forms.Label
Friend WithEvents lblDate As System.Windows.Forms.Label
Friend WithEvents ttRoomReservationChart As System.Windows.Forms.ToolTip
Friend WithEvents colRoomCategory As System.Windows.Forms.DataGridViewTextBoxColumn
Friend WithEvents colArrivalDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
Friend WithEvents colAvailableRooms As System.Windows.Forms.DataGridViewTextBoxColumn
Friend WithEvents colShortRooms As System.Windows.Forms.DataGridViewTextBoxColumn
Friend WithEvents colAllotedRooms As System.Windows.Forms.DataGridViewTextBoxColumn
Friend WithEvents colTotalRooms As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
