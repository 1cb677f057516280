<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationReport))
        Me.lblReservationType = New System.Windows.Forms.Label()
        Me.lblCatagory = New System.Windows.Forms.Label()
        Me.lblToDate = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.rbChart = New System.Windows.Forms.RadioButton()
        Me.rbReservationList = New System.Windows.Forms.RadioButton()
        Me.cmbReservation = New System.Windows.Forms.ComboBox()
        Me.cmbCatagory = New System.Windows.Forms.ComboBox()
        Me.lblFromDate = New System.Windows.Forms.Label()
        Me.ttReservation = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReservationType
        '
        Me.lblReservationType.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReservationType.Font = New System.Drawing.Font("Arial Narrow", 11.25!)
        Me.lblReservationType.Location = New System.Drawing.Point(18, 171)
        Me.lblReservationType.Name = "lblReservationType"
        Me.lblReservationType.Size = New System.Drawing.Size(146, 25)
        Me.lblReservationType.TabIndex = 5
        Me.lblReservationType.Text = "&Reservation Type"
        Me.lblReservationType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCatagory
        '
        Me.lblCatagory.BackColor = System.Drawing.Color.Transparent
        Me.lblCatagory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCatagory.Font = New System.Drawing.Font("Arial Narrow", 11.25!)
        Me.lblCatagory.Location = New System.Drawing.Point(18, 129)
        Me.lblCatagory.Name = "lblCatagory"
        Me.lblCatagory.Size = New System.Drawing.Size(146, 25)
        Me.lblCatagory.TabIndex = 3
        Me.lblCatagory.Text = "&Catagory"
        Me.lblCatagory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToDate
        '
        Me.lblToDate.BackColor = System.Drawing.Color.White
        Me.lblToDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblToDate.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.lblToDate.Location = New System.Drawing.Point(302, 16)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(150, 30)
        Me.lblToDate.TabIndex = 1
        Me.lblToDate.Text = "..."
        Me.lblToDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblToDate, "Modify Date [Ctrl + 2]")
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.rbChart)
        Me.pnlMain.Controls.Add(Me.rbReservationList)
        Me.pnlMain.Controls.Add(Me.cmbReservation)
        Me.pnlMain.Controls.Add(Me.cmbCatagory)
        Me.pnlMain.Controls.Add(Me.lblReservationType)
        Me.pnlMain.Controls.Add(Me.lblCatagory)
        Me.pnlMain.Controls.Add(Me.lblToDate)
        Me.pnlMain.Controls.Add(Me.lblFromDate)
        Me.pnlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(13, 67)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(468, 314)
        Me.pnlMain.TabIndex = 1
        '
        'rbChart
        '
        Me.rbChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbChart.Location = New System.Drawing.Point(15, 222)
        Me.rbChart.Name = "rbChart"
        Me.rbChart.Size = New System.Drawing.Size(224, 22)
        Me.rbChart.TabIndex = 7
        Me.rbChart.TabStop = True
        Me.rbChart.Text = "Reservation &Chart"
        Me.rbChart.UseVisualStyleBackColor = True
        '
        'rbReservationList
        '
        Me.rbReservationList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbReservationList.Location = New System.Drawing.Point(15, 84)
        Me.rbReservationList.Name = "rbReservationList"
        Me.rbReservationList.Size = New System.Drawing.Size(224, 22)
        Me.rbReservationList.TabIndex = 2
        Me.rbReservationList.TabStop = True
        Me.rbReservationList.Text = "Reservation &List"
        Me.rbReservationList.UseVisualStyleBackColor = True
        '
        'cmbReservation
        '
        Me.cmbReservation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReservation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbReservation.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReservation.FormattingEnabled = True
        Me.cmbReservation.Location = New System.Drawing.Point(169, 169)
        Me.cmbReservation.Name = "cmbReservation"
        Me.cmbReservation.Size = New System.Drawing.Size(283, 28)
        Me.cmbReservation.TabIndex = 6
        '
        'cmbCatagory
        '
        Me.cmbCatagory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCatagory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbCatagory.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCatagory.FormattingEnabled = True
        Me.cmbCatagory.Location = New System.Drawing.Point(169, 127)
        Me.cmbCatagory.Name = "cmbCatagory"
        Me.cmbCatagory.Size = New System.Drawing.Size(283, 28)
        Me.cmbCatagory.TabIndex = 4
        '
        'lblFromDate
        '
        Me.lblFromDate.BackColor = System.Drawing.Color.White
        Me.lblFromDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFromDate.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.lblFromDate.Location = New System.Drawing.Point(15, 16)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(150, 30)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "..."
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblFromDate, "Modify Date [Ctrl + 1]")
        Me.ttReservation.IsBalloon = True
        '
        'lblPrint
        '
        Me.lblPrint.BackColor = System.Drawing.Color.Transparent
        Me.lblPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPrint.Image = My.Resources.Resources.Print
        Me.lblPrint.Location = New System.Drawing.Point(354, 0)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(70, 70)
        Me.lblPrint.TabIndex = 1
        Me.lblPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblPrint, "Print [Ctrl + P]")
        '
        'lblReport
        '
        Me.lblReport.BackColor = System.Drawing.Color.Transparent
        Me.lblReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReport.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReport.Image = My.Resources.Resources.Excel
        Me.lblReport.Location = New System.Drawing.Point(424, 0)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(70, 70)
        Me.lblReport.TabIndex = 2
        Me.lblReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblReport, "Export To CSV ")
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
        Me.lblExit.Size = New System.Drawing.Size(69, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttReservation.SetToolTip(Me.lblExit, "Exit [Esc]")
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(469, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Reservation Reports"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblPrint)
        Me.pnlFooter.Controls.Add(Me.lblReport)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 402)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 70)
        Me.pnlFooter.TabIndex = 2
        '
        'frmReservationReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 472)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlFooter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation Reports"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblReservationType As Label
    Friend WithEvents lblCatagory As Label
    Friend WithEvents lblToDate As Label
    Friend WithEvents pnlMain As Panel
    Friend WithEvents lblFromDate As Label
    Friend WithEvents ttReservation As ToolTip
    Friend WithEvents lblReport As Label
    Friend WithEvents lblExit As Label
    Friend WithEvents lblTitle As Label
    Friend WithEvents pnlFooter As Panel
    Friend WithEvents cmbCatagory As ComboBox
    Friend WithEvents cmbReservation As ComboBox
    Friend WithEvents lblPrint As Label
    Friend WithEvents rbChart As RadioButton
    Friend WithEvents rbReservationList As RadioButton
End Class
