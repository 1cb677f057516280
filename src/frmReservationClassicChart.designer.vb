<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationClassicChart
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationClassicChart))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblToDate = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblFromDate = New System.Windows.Forms.Label()
        Me.pnlReservationChart = New System.Windows.Forms.Panel()
        Me.dgvRservationChart = New System.Windows.Forms.DataGridView()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblReservationChart = New System.Windows.Forms.Label()
        Me.lblReservationChartSheet = New System.Windows.Forms.Label()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlSpacer1 = New System.Windows.Forms.Panel()
        Me.pnlSpacer2 = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReservationChart.SuspendLayout()
        CType(Me.dgvRservationChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.lblToDate)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblFromDate)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1018, 80)
        Me.pnlTop.TabIndex = 1
        '
        'lblToDate
        '
        Me.lblToDate.BackColor = System.Drawing.Color.White
        Me.lblToDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblToDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.Location = New System.Drawing.Point(182, 25)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(150, 30)
        Me.lblToDate.TabIndex = 1
        Me.lblToDate.Tag = "1"
        Me.lblToDate.Text = "..."
        Me.lblToDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'lblFromDate
        '
        Me.lblFromDate.BackColor = System.Drawing.Color.White
        Me.lblFromDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFromDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDate.Location = New System.Drawing.Point(26, 25)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(150, 30)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "..."
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlReservationChart
        '
        Me.pnlReservationChart.Controls.Add(Me.dgvRservationChart)
        Me.pnlReservationChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlReservationChart.Location = New System.Drawing.Point(25, 80)
        Me.pnlReservationChart.Name = "pnlReservationChart"
        Me.pnlReservationChart.Size = New System.Drawing.Size(968, 590)
        Me.pnlReservationChart.TabIndex = 3
        '
        'dgvRservationChart
        '
        Me.dgvRservationChart.AllowUserToAddRows = False
        Me.dgvRservationChart.AllowUserToDeleteRows = False
        Me.dgvRservationChart.AllowUserToResizeColumns = False
        Me.dgvRservationChart.AllowUserToResizeRows = False
        Me.dgvRservationChart.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvRservationChart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRservationChart.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRservationChart.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvRservationChart.ColumnHeadersHeight = 50
        Me.dgvRservationChart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRservationChart.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvRservationChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRservationChart.Location = New System.Drawing.Point(0, 0)
        Me.dgvRservationChart.MultiSelect = False
        Me.dgvRservationChart.Name = "dgvRservationChart"
        Me.dgvRservationChart.ReadOnly = True
        Me.dgvRservationChart.RowHeadersVisible = False
        Me.dgvRservationChart.RowHeadersWidth = 80
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRservationChart.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvRservationChart.RowTemplate.Height = 45
        Me.dgvRservationChart.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvRservationChart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvRservationChart.Size = New System.Drawing.Size(968, 590)
        Me.dgvRservationChart.TabIndex = 7
        Me.dgvRservationChart.TabStop = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblReservationChart)
        Me.pnlFooter.Controls.Add(Me.lblReservationChartSheet)
        Me.pnlFooter.Controls.Add(Me.lblRefresh)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 6
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(210, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(738, 70)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationChart
        '
        Me.lblReservationChart.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationChart.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblReservationChart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationChart.Image = My.Resources.Resources.ReservationChart
        Me.lblReservationChart.Location = New System.Drawing.Point(140, 0)
        Me.lblReservationChart.Name = "lblReservationChart"
        Me.lblReservationChart.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationChart.TabIndex = 5
        Me.lblReservationChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReservationChart, "Reservation Chart [F10]")
        '
        'lblReservationChartSheet
        '
        Me.lblReservationChartSheet.BackColor = System.Drawing.Color.Transparent
        Me.lblReservationChartSheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationChartSheet.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblReservationChartSheet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationChartSheet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationChartSheet.Image = CType(resources.GetObject("lblReservationChartSheet.Image"), System.Drawing.Image)
        Me.lblReservationChartSheet.Location = New System.Drawing.Point(948, 0)
        Me.lblReservationChartSheet.Name = "lblReservationChartSheet"
        Me.lblReservationChartSheet.Size = New System.Drawing.Size(70, 70)
        Me.lblReservationChartSheet.TabIndex = 3
        Me.lblReservationChartSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReservationChartSheet, "Reservation Chart [Ctrl + E]")
        '
        'lblRefresh
        '
        Me.lblRefresh.BackColor = System.Drawing.Color.Transparent
        Me.lblRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefresh.Image = CType(resources.GetObject("lblRefresh.Image"), System.Drawing.Image)
        Me.lblRefresh.Location = New System.Drawing.Point(70, 0)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(70, 70)
        Me.lblRefresh.TabIndex = 1
        Me.lblRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRefresh, "Referesh [F5]")
        '
        'lblExit
        '
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.Image = CType(resources.GetObject("lblExit.Image"), System.Drawing.Image)
        Me.lblExit.Location = New System.Drawing.Point(0, 0)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(70, 70)
        Me.lblExit.TabIndex = 0
        Me.lblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblExit, "Exit [Ctrl+Q]")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'pnlSpacer1
        '
        Me.pnlSpacer1.BackColor = System.Drawing.Color.Transparent
        Me.pnlSpacer1.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSpacer1.Location = New System.Drawing.Point(0, 80)
        Me.pnlSpacer1.Name = "pnlSpacer1"
        Me.pnlSpacer1.Size = New System.Drawing.Size(25, 590)
        Me.pnlSpacer1.TabIndex = 8
        '
        'pnlSpacer2
        '
        Me.pnlSpacer2.BackColor = System.Drawing.Color.Transparent
        Me.pnlSpacer2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSpacer2.Location = New System.Drawing.Point(993, 80)
        Me.pnlSpacer2.Name = "pnlSpacer2"
        Me.pnlSpacer2.Size = New System.Drawing.Size(25, 590)
        Me.pnlSpacer2.TabIndex = 9
        '
        'frmReservationClassicChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlReservationChart)
        Me.Controls.Add(Me.pnlSpacer2)
        Me.Controls.Add(Me.pnlSpacer1)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReservationClassicChart"
        Me.Text = "Reservation Chart"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReservationChart.ResumeLayout(False)
        CType(Me.dgvRservationChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents pnlReservationChart As System.Windows.Forms.Panel
    Friend WithEvents dgvRservationChart As System.Windows.Forms.DataGridView
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblReservationChartSheet As System.Windows.Forms.Label
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblReservationChart As System.Windows.Forms.Label
    Friend WithEvents pnlSpacer2 As System.Windows.Forms.Panel
    Friend WithEvents pnlSpacer1 As System.Windows.Forms.Panel
End Class
