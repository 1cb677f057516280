<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnvironmentSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnvironmentSettings))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.gbSettings = New System.Windows.Forms.GroupBox()
        Me.chkSetting5 = New System.Windows.Forms.CheckBox()
        Me.chkSetting6 = New System.Windows.Forms.CheckBox()
        Me.chkSetting4 = New System.Windows.Forms.CheckBox()
        Me.chkSetting7 = New System.Windows.Forms.CheckBox()
        Me.chkSetting3 = New System.Windows.Forms.CheckBox()
        Me.chkSetting8 = New System.Windows.Forms.CheckBox()
        Me.chkSetting2 = New System.Windows.Forms.CheckBox()
        Me.chkSetting9 = New System.Windows.Forms.CheckBox()
        Me.chkSetting1 = New System.Windows.Forms.CheckBox()
        Me.chkSetting10 = New System.Windows.Forms.CheckBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.ttpEnvironmentSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.gbSettings.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.ForeColor = System.Drawing.Color.Black
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1018, 80)
        Me.pnlTop.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(918, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 29)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(313, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Environment Settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Silver
        Me.pnlMain.Controls.Add(Me.gbSettings)
        Me.pnlMain.Location = New System.Drawing.Point(16, 80)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 550)
        Me.pnlMain.TabIndex = 1
        '
        'gbSettings
        '
        Me.gbSettings.Controls.Add(Me.chkSetting5)
        Me.gbSettings.Controls.Add(Me.chkSetting6)
        Me.gbSettings.Controls.Add(Me.chkSetting4)
        Me.gbSettings.Controls.Add(Me.chkSetting7)
        Me.gbSettings.Controls.Add(Me.chkSetting3)
        Me.gbSettings.Controls.Add(Me.chkSetting8)
        Me.gbSettings.Controls.Add(Me.chkSetting2)
        Me.gbSettings.Controls.Add(Me.chkSetting9)
        Me.gbSettings.Controls.Add(Me.chkSetting1)
        Me.gbSettings.Controls.Add(Me.chkSetting10)
        Me.gbSettings.Location = New System.Drawing.Point(42, 25)
        Me.gbSettings.Name = "gbSettings"
        Me.gbSettings.Size = New System.Drawing.Size(902, 500)
        Me.gbSettings.TabIndex = 15
        Me.gbSettings.TabStop = False
        Me.gbSettings.Text = "Environment Settings"
        '
        'chkSetting5
        '
        Me.chkSetting5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting5.Location = New System.Drawing.Point(30, 220)
        Me.chkSetting5.Name = "chkSetting5"
        Me.chkSetting5.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting5.TabIndex = 14
        Me.chkSetting5.Text = "..."
        Me.chkSetting5.UseVisualStyleBackColor = True
        '
        'chkSetting6
        '
        Me.chkSetting6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting6.Location = New System.Drawing.Point(30, 266)
        Me.chkSetting6.Name = "chkSetting6"
        Me.chkSetting6.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting6.TabIndex = 5
        Me.chkSetting6.Text = "..."
        Me.chkSetting6.UseVisualStyleBackColor = True
        '
        'chkSetting4
        '
        Me.chkSetting4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting4.Location = New System.Drawing.Point(30, 174)
        Me.chkSetting4.Name = "chkSetting4"
        Me.chkSetting4.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting4.TabIndex = 13
        Me.chkSetting4.Text = "..."
        Me.chkSetting4.UseVisualStyleBackColor = True
        '
        'chkSetting7
        '
        Me.chkSetting7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting7.Location = New System.Drawing.Point(30, 312)
        Me.chkSetting7.Name = "chkSetting7"
        Me.chkSetting7.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting7.TabIndex = 6
        Me.chkSetting7.Text = "..."
        Me.chkSetting7.UseVisualStyleBackColor = True
        '
        'chkSetting3
        '
        Me.chkSetting3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting3.Location = New System.Drawing.Point(30, 128)
        Me.chkSetting3.Name = "chkSetting3"
        Me.chkSetting3.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting3.TabIndex = 12
        Me.chkSetting3.Text = "..."
        Me.chkSetting3.UseVisualStyleBackColor = True
        '
        'chkSetting8
        '
        Me.chkSetting8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting8.Location = New System.Drawing.Point(30, 358)
        Me.chkSetting8.Name = "chkSetting8"
        Me.chkSetting8.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting8.TabIndex = 7
        Me.chkSetting8.Text = "..."
        Me.chkSetting8.UseVisualStyleBackColor = True
        '
        'chkSetting2
        '
        Me.chkSetting2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting2.Location = New System.Drawing.Point(30, 82)
        Me.chkSetting2.Name = "chkSetting2"
        Me.chkSetting2.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting2.TabIndex = 11
        Me.chkSetting2.Text = "Do not Show Canceled Booking"
        Me.chkSetting2.UseVisualStyleBackColor = True
        '
        'chkSetting9
        '
        Me.chkSetting9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting9.Location = New System.Drawing.Point(30, 404)
        Me.chkSetting9.Name = "chkSetting9"
        Me.chkSetting9.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting9.TabIndex = 8
        Me.chkSetting9.Text = "..."
        Me.chkSetting9.UseVisualStyleBackColor = True
        '
        'chkSetting1
        '
        Me.chkSetting1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting1.Location = New System.Drawing.Point(30, 36)
        Me.chkSetting1.Name = "chkSetting1"
        Me.chkSetting1.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting1.TabIndex = 10
        Me.chkSetting1.Text = "Guest Registration Card (Grouped)"
        Me.chkSetting1.UseVisualStyleBackColor = True
        '
        'chkSetting10
        '
        Me.chkSetting10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSetting10.Location = New System.Drawing.Point(30, 450)
        Me.chkSetting10.Name = "chkSetting10"
        Me.chkSetting10.Size = New System.Drawing.Size(582, 40)
        Me.chkSetting10.TabIndex = 9
        Me.chkSetting10.Text = "..."
        Me.chkSetting10.UseVisualStyleBackColor = True
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblUpdate)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(140, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(878, 70)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUpdate
        '
        Me.lblUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUpdate.Image = My.Resources.Resources.Update
        Me.lblUpdate.Location = New System.Drawing.Point(70, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(70, 70)
        Me.lblUpdate.TabIndex = 3
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttpEnvironmentSettings.SetToolTip(Me.lblUpdate, "Update[Ctrl + S]")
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
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 1
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttpEnvironmentSettings.SetToolTip(Me.lblExit, "Exit[Esc]")
        '
        'frmEnvironmentSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmEnvironmentSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Environment Settings"
        Me.ttpEnvironmentSettings.SetToolTip(Me, "Exit[Esc]")
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.gbSettings.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents chkSetting10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting6 As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetting5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetting1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents gbSettings As System.Windows.Forms.GroupBox
    Friend WithEvents ttpEnvironmentSettings As System.Windows.Forms.ToolTip
End Class
