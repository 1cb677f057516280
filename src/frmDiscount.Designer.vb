<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiscount))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblNumeric5 = New System.Windows.Forms.Label
        Me.txtNumericInput = New System.Windows.Forms.TextBox
        Me.lblNumeric6 = New System.Windows.Forms.Label
        Me.lblNumeric1 = New System.Windows.Forms.Label
        Me.lblNumeric2 = New System.Windows.Forms.Label
        Me.lblNumeric0 = New System.Windows.Forms.Label
        Me.lblNumeric4 = New System.Windows.Forms.Label
        Me.lblNumericDot = New System.Windows.Forms.Label
        Me.lblNumeric7 = New System.Windows.Forms.Label
        Me.lblNumeric9 = New System.Windows.Forms.Label
        Me.lblNumeric8 = New System.Windows.Forms.Label
        Me.lblNumeric3 = New System.Windows.Forms.Label
        Me.lblBackSpace = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lblReturn = New System.Windows.Forms.Label
        Me.ttNumericInput = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(9, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(232, 23)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Tag = "0"
        Me.lblTitle.Text = "Discount % "
        Me.ttNumericInput.SetToolTip(Me.lblTitle, "Set Discount Mode [Ctrl + D]")
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMain.Controls.Add(Me.lblNumeric5)
        Me.pnlMain.Controls.Add(Me.txtNumericInput)
        Me.pnlMain.Controls.Add(Me.lblNumeric6)
        Me.pnlMain.Controls.Add(Me.lblNumeric1)
        Me.pnlMain.Controls.Add(Me.lblNumeric2)
        Me.pnlMain.Controls.Add(Me.lblNumeric0)
        Me.pnlMain.Controls.Add(Me.lblNumeric4)
        Me.pnlMain.Controls.Add(Me.lblNumericDot)
        Me.pnlMain.Controls.Add(Me.lblNumeric7)
        Me.pnlMain.Controls.Add(Me.lblNumeric9)
        Me.pnlMain.Controls.Add(Me.lblNumeric8)
        Me.pnlMain.Controls.Add(Me.lblNumeric3)
        Me.pnlMain.Controls.Add(Me.lblBackSpace)
        Me.pnlMain.Location = New System.Drawing.Point(12, 49)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(229, 328)
        Me.pnlMain.TabIndex = 31
        '
        'lblNumeric5
        '
        Me.lblNumeric5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric5.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric5.Location = New System.Drawing.Point(80, 117)
        Me.lblNumeric5.Name = "lblNumeric5"
        Me.lblNumeric5.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric5.TabIndex = 4
        Me.lblNumeric5.Tag = "5"
        Me.lblNumeric5.Text = "5"
        Me.lblNumeric5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNumericInput
        '
        Me.txtNumericInput.BackColor = System.Drawing.SystemColors.Info
        Me.txtNumericInput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumericInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumericInput.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumericInput.Location = New System.Drawing.Point(8, 9)
        Me.txtNumericInput.Name = "txtNumericInput"
        Me.txtNumericInput.Size = New System.Drawing.Size(213, 30)
        Me.txtNumericInput.TabIndex = 1
        Me.txtNumericInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNumeric6
        '
        Me.lblNumeric6.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric6.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric6.Location = New System.Drawing.Point(152, 117)
        Me.lblNumeric6.Name = "lblNumeric6"
        Me.lblNumeric6.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric6.TabIndex = 5
        Me.lblNumeric6.Tag = "6"
        Me.lblNumeric6.Text = "6"
        Me.lblNumeric6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric1
        '
        Me.lblNumeric1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric1.Location = New System.Drawing.Point(8, 49)
        Me.lblNumeric1.Name = "lblNumeric1"
        Me.lblNumeric1.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric1.TabIndex = 0
        Me.lblNumeric1.Tag = "1"
        Me.lblNumeric1.Text = "1"
        Me.lblNumeric1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric2
        '
        Me.lblNumeric2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric2.Location = New System.Drawing.Point(80, 49)
        Me.lblNumeric2.Name = "lblNumeric2"
        Me.lblNumeric2.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric2.TabIndex = 1
        Me.lblNumeric2.Tag = "2"
        Me.lblNumeric2.Text = "2"
        Me.lblNumeric2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric0
        '
        Me.lblNumeric0.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric0.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric0.Location = New System.Drawing.Point(8, 253)
        Me.lblNumeric0.Name = "lblNumeric0"
        Me.lblNumeric0.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric0.TabIndex = 9
        Me.lblNumeric0.Tag = "0"
        Me.lblNumeric0.Text = "0"
        Me.lblNumeric0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric4
        '
        Me.lblNumeric4.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric4.Location = New System.Drawing.Point(8, 117)
        Me.lblNumeric4.Name = "lblNumeric4"
        Me.lblNumeric4.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric4.TabIndex = 3
        Me.lblNumeric4.Tag = "4"
        Me.lblNumeric4.Text = "4"
        Me.lblNumeric4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumericDot
        '
        Me.lblNumericDot.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumericDot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumericDot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumericDot.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumericDot.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumericDot.Location = New System.Drawing.Point(80, 253)
        Me.lblNumericDot.Name = "lblNumericDot"
        Me.lblNumericDot.Size = New System.Drawing.Size(69, 64)
        Me.lblNumericDot.TabIndex = 10
        Me.lblNumericDot.Tag = "."
        Me.lblNumericDot.Text = "."
        Me.lblNumericDot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric7
        '
        Me.lblNumeric7.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric7.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric7.Location = New System.Drawing.Point(8, 185)
        Me.lblNumeric7.Name = "lblNumeric7"
        Me.lblNumeric7.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric7.TabIndex = 6
        Me.lblNumeric7.Tag = "7"
        Me.lblNumeric7.Text = "7"
        Me.lblNumeric7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric9
        '
        Me.lblNumeric9.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric9.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric9.Location = New System.Drawing.Point(152, 185)
        Me.lblNumeric9.Name = "lblNumeric9"
        Me.lblNumeric9.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric9.TabIndex = 8
        Me.lblNumeric9.Tag = "9"
        Me.lblNumeric9.Text = "9"
        Me.lblNumeric9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric8
        '
        Me.lblNumeric8.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric8.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric8.Location = New System.Drawing.Point(80, 185)
        Me.lblNumeric8.Name = "lblNumeric8"
        Me.lblNumeric8.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric8.TabIndex = 7
        Me.lblNumeric8.Tag = "8"
        Me.lblNumeric8.Text = "8"
        Me.lblNumeric8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumeric3
        '
        Me.lblNumeric3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblNumeric3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumeric3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNumeric3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeric3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNumeric3.Location = New System.Drawing.Point(152, 49)
        Me.lblNumeric3.Name = "lblNumeric3"
        Me.lblNumeric3.Size = New System.Drawing.Size(69, 64)
        Me.lblNumeric3.TabIndex = 2
        Me.lblNumeric3.Tag = "3"
        Me.lblNumeric3.Text = "3"
        Me.lblNumeric3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackSpace
        '
        Me.lblBackSpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblBackSpace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackSpace.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBackSpace.Font = New System.Drawing.Font("Webdings", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblBackSpace.ForeColor = System.Drawing.Color.Black
        Me.lblBackSpace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackSpace.Location = New System.Drawing.Point(152, 253)
        Me.lblBackSpace.Name = "lblBackSpace"
        Me.lblBackSpace.Size = New System.Drawing.Size(69, 64)
        Me.lblBackSpace.TabIndex = 11
        Me.lblBackSpace.Tag = "1"
        Me.lblBackSpace.Text = "3"
        Me.lblBackSpace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblSelect)
        Me.pnlFooter.Controls.Add(Me.lblReturn)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 374)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(254, 68)
        Me.pnlFooter.TabIndex = 32
        '
        'lblSelect
        '
        Me.lblSelect.BackColor = System.Drawing.Color.Transparent
        Me.lblSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSelect.Image = My.Resources.Resources.Select2
        Me.lblSelect.Location = New System.Drawing.Point(184, 0)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(70, 68)
        Me.lblSelect.TabIndex = 5
        Me.lblSelect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttNumericInput.SetToolTip(Me.lblSelect, "Select")
        '
        'lblReturn
        '
        Me.lblReturn.BackColor = System.Drawing.Color.Transparent
        Me.lblReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReturn.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReturn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReturn.Image = My.Resources.Resources._Exit
        Me.lblReturn.Location = New System.Drawing.Point(0, 0)
        Me.lblReturn.Name = "lblReturn"
        Me.lblReturn.Size = New System.Drawing.Size(69, 68)
        Me.lblReturn.TabIndex = 0
        Me.lblReturn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttNumericInput.SetToolTip(Me.lblReturn, "Close [Esc]")
        '
        'ttNumericInput
        '
        Me.ttNumericInput.IsBalloon = True
        '
        'frmDiscount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 442)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDiscount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discount"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtNumericInput As System.Windows.Forms.TextBox
    Friend WithEvents lblNumeric5 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric6 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric2 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric4 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric7 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric1 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric3 As System.Windows.Forms.Label
    Friend WithEvents lblBackSpace As System.Windows.Forms.Label
    Friend WithEvents lblNumeric8 As System.Windows.Forms.Label
    Friend WithEvents lblNumeric9 As System.Windows.Forms.Label
    Friend WithEvents lblNumericDot As System.Windows.Forms.Label
    Friend WithEvents lblNumeric0 As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lblReturn As System.Windows.Forms.Label
    Friend WithEvents ttNumericInput As System.Windows.Forms.ToolTip
End Class
