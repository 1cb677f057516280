<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelReservation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCancelReservation))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.rbRescheduled = New System.Windows.Forms.RadioButton
        Me.rbRoomUpdrade = New System.Windows.Forms.RadioButton
        Me.txtNarration = New System.Windows.Forms.TextBox
        Me.lblNarration = New System.Windows.Forms.Label
        Me.rbNoShow = New System.Windows.Forms.RadioButton
        Me.rbCancel = New System.Windows.Forms.RadioButton
        Me.rbRemove = New System.Windows.Forms.RadioButton
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.ttReservationOperation = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(469, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Cancel Reservation"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.rbRescheduled)
        Me.pnlMain.Controls.Add(Me.rbRoomUpdrade)
        Me.pnlMain.Controls.Add(Me.txtNarration)
        Me.pnlMain.Controls.Add(Me.lblNarration)
        Me.pnlMain.Controls.Add(Me.rbNoShow)
        Me.pnlMain.Controls.Add(Me.rbCancel)
        Me.pnlMain.Controls.Add(Me.rbRemove)
        Me.pnlMain.Location = New System.Drawing.Point(13, 67)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(468, 314)
        Me.pnlMain.TabIndex = 1
        '
        'rbRescheduled
        '
        Me.rbRescheduled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbRescheduled.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRescheduled.Location = New System.Drawing.Point(18, 103)
        Me.rbRescheduled.Name = "rbRescheduled"
        Me.rbRescheduled.Size = New System.Drawing.Size(444, 24)
        Me.rbRescheduled.TabIndex = 3
        Me.rbRescheduled.Text = "R&escheduled"
        Me.rbRescheduled.UseVisualStyleBackColor = True
        '
        'rbRoomUpdrade
        '
        Me.rbRoomUpdrade.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbRoomUpdrade.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRoomUpdrade.Location = New System.Drawing.Point(18, 133)
        Me.rbRoomUpdrade.Name = "rbRoomUpdrade"
        Me.rbRoomUpdrade.Size = New System.Drawing.Size(444, 24)
        Me.rbRoomUpdrade.TabIndex = 4
        Me.rbRoomUpdrade.Text = "C&ancelled Against Room Upgrade"
        Me.rbRoomUpdrade.UseVisualStyleBackColor = True
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNarration.Location = New System.Drawing.Point(18, 220)
        Me.txtNarration.MaxLength = 250
        Me.txtNarration.Multiline = True
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(433, 75)
        Me.txtNarration.TabIndex = 6
        '
        'lblNarration
        '
        Me.lblNarration.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNarration.Location = New System.Drawing.Point(18, 193)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(224, 25)
        Me.lblNarration.TabIndex = 5
        Me.lblNarration.Text = "Narrat&ion"
        Me.lblNarration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbNoShow
        '
        Me.rbNoShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNoShow.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNoShow.Location = New System.Drawing.Point(18, 73)
        Me.rbNoShow.Name = "rbNoShow"
        Me.rbNoShow.Size = New System.Drawing.Size(444, 24)
        Me.rbNoShow.TabIndex = 2
        Me.rbNoShow.Text = "&No Show"
        Me.rbNoShow.UseVisualStyleBackColor = True
        '
        'rbCancel
        '
        Me.rbCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCancel.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCancel.Location = New System.Drawing.Point(18, 43)
        Me.rbCancel.Name = "rbCancel"
        Me.rbCancel.Size = New System.Drawing.Size(444, 24)
        Me.rbCancel.TabIndex = 1
        Me.rbCancel.Text = "&Cancel Room"
        Me.rbCancel.UseVisualStyleBackColor = True
        '
        'rbRemove
        '
        Me.rbRemove.Checked = True
        Me.rbRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbRemove.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRemove.Location = New System.Drawing.Point(18, 13)
        Me.rbRemove.Name = "rbRemove"
        Me.rbRemove.Size = New System.Drawing.Size(444, 24)
        Me.rbRemove.TabIndex = 0
        Me.rbRemove.TabStop = True
        Me.rbRemove.Text = "&Remove Room [Delete]"
        Me.rbRemove.UseVisualStyleBackColor = True
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblSelect)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 404)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 68)
        Me.pnlFooter.TabIndex = 28
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(69, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(355, 68)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'frmCancelReservation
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
        Me.Name = "frmCancelReservation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancel Reservation"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents rbRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rbNoShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbCancel As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ttReservationOperation As System.Windows.Forms.ToolTip
    Friend WithEvents rbRescheduled As System.Windows.Forms.RadioButton
    Friend WithEvents rbRoomUpdrade As System.Windows.Forms.RadioButton
End Class
