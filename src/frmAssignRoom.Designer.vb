<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignRoom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssignRoom))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblGuestRegistrationCard = New System.Windows.Forms.Label
        Me.lblRemove = New System.Windows.Forms.Label
        Me.lblRoomAssign = New System.Windows.Forms.Label
        Me.lblExit = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ttRoomAssign = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblNavigateNextdate = New System.Windows.Forms.Label
        Me.lblNavigatePreviousDate = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblStay = New System.Windows.Forms.Label
        Me.lblRoomTitle = New System.Windows.Forms.Label
        Me.lblReservationNumber = New System.Windows.Forms.Label
        Me.lblTotalCount = New System.Windows.Forms.Label
        Me.lblRoom = New System.Windows.Forms.Label
        Me.lblBookingName = New System.Windows.Forms.Label
        Me.lblArrival = New System.Windows.Forms.Label
        Me.lblDeparture = New System.Windows.Forms.Label
        Me.dgvReservationList = New System.Windows.Forms.DataGridView
        Me.colReservationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBookingName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArrival = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCheckOutDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmsRemove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.colCategoryTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCheckInDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationDAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.pnlFooter.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvReservationList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsRemove.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.Controls.Add(Me.lblStatus)
        Me.pnlFooter.Controls.Add(Me.lblGuestRegistrationCard)
        Me.pnlFooter.Controls.Add(Me.lblRemove)
        Me.pnlFooter.Controls.Add(Me.lblRoomAssign)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFooter.Location = New System.Drawing.Point(0, 670)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1018, 70)
        Me.pnlFooter.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(280, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(738, 70)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGuestRegistrationCard
        '
        Me.lblGuestRegistrationCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGuestRegistrationCard.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblGuestRegistrationCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestRegistrationCard.ForeColor = System.Drawing.Color.White
        Me.lblGuestRegistrationCard.Image = My.Resources.Resources.Print
        Me.lblGuestRegistrationCard.Location = New System.Drawing.Point(210, 0)
        Me.lblGuestRegistrationCard.Name = "lblGuestRegistrationCard"
        Me.lblGuestRegistrationCard.Size = New System.Drawing.Size(70, 70)
        Me.lblGuestRegistrationCard.TabIndex = 4
        Me.ttRoomAssign.SetToolTip(Me.lblGuestRegistrationCard, "Guest Registration Card [Ctrl +P]")
        '
        'lblRemove
        '
        Me.lblRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRemove.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemove.ForeColor = System.Drawing.Color.White
        Me.lblRemove.Image = My.Resources.Resources.Delete
        Me.lblRemove.Location = New System.Drawing.Point(140, 0)
        Me.lblRemove.Name = "lblRemove"
        Me.lblRemove.Size = New System.Drawing.Size(70, 70)
        Me.lblRemove.TabIndex = 2
        Me.ttRoomAssign.SetToolTip(Me.lblRemove, "Remove Room [Ctrl + Delete]")
        '
        'lblRoomAssign
        '
        Me.lblRoomAssign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomAssign.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRoomAssign.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomAssign.ForeColor = System.Drawing.Color.White
        Me.lblRoomAssign.Image = My.Resources.Resources.AssignRooms
        Me.lblRoomAssign.Location = New System.Drawing.Point(70, 0)
        Me.lblRoomAssign.Name = "lblRoomAssign"
        Me.lblRoomAssign.Size = New System.Drawing.Size(70, 70)
        Me.lblRoomAssign.TabIndex = 1
        Me.ttRoomAssign.SetToolTip(Me.lblRoomAssign, "Assign Room [Ctrl + S]")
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
        Me.ttRoomAssign.SetToolTip(Me.lblExit, "Exit [Ctrl + Q]")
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
        Me.lblTitle.Text = "Assign Rooms"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ttRoomAssign
        '
        Me.ttRoomAssign.IsBalloon = True
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(70, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(155, 70)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "..."
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttRoomAssign.SetToolTip(Me.lblDate, "Select Date [Ctrl + 1]")
        '
        'lblNavigateNextdate
        '
        Me.lblNavigateNextdate.BackColor = System.Drawing.Color.Transparent
        Me.lblNavigateNextdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNavigateNextdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNavigateNextdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNavigateNextdate.Image = CType(resources.GetObject("lblNavigateNextdate.Image"), System.Drawing.Image)
        Me.lblNavigateNextdate.Location = New System.Drawing.Point(225, 0)
        Me.lblNavigateNextdate.Name = "lblNavigateNextdate"
        Me.lblNavigateNextdate.Size = New System.Drawing.Size(70, 70)
        Me.lblNavigateNextdate.TabIndex = 8
        Me.lblNavigateNextdate.Tag = "1"
        Me.lblNavigateNextdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttRoomAssign.SetToolTip(Me.lblNavigateNextdate, "Next")
        '
        'lblNavigatePreviousDate
        '
        Me.lblNavigatePreviousDate.BackColor = System.Drawing.Color.Transparent
        Me.lblNavigatePreviousDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNavigatePreviousDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNavigatePreviousDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNavigatePreviousDate.Image = CType(resources.GetObject("lblNavigatePreviousDate.Image"), System.Drawing.Image)
        Me.lblNavigatePreviousDate.Location = New System.Drawing.Point(0, 0)
        Me.lblNavigatePreviousDate.Name = "lblNavigatePreviousDate"
        Me.lblNavigatePreviousDate.Size = New System.Drawing.Size(70, 70)
        Me.lblNavigatePreviousDate.TabIndex = 7
        Me.lblNavigatePreviousDate.Tag = "-1"
        Me.lblNavigatePreviousDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttRoomAssign.SetToolTip(Me.lblNavigatePreviousDate, "Previous ")
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.lblStay)
        Me.pnlMain.Controls.Add(Me.lblRoomTitle)
        Me.pnlMain.Controls.Add(Me.lblReservationNumber)
        Me.pnlMain.Controls.Add(Me.lblTotalCount)
        Me.pnlMain.Controls.Add(Me.lblRoom)
        Me.pnlMain.Controls.Add(Me.lblBookingName)
        Me.pnlMain.Controls.Add(Me.lblArrival)
        Me.pnlMain.Controls.Add(Me.lblDeparture)
        Me.pnlMain.Controls.Add(Me.dgvReservationList)
        Me.pnlMain.Location = New System.Drawing.Point(16, 157)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 475)
        Me.pnlMain.TabIndex = 2
        '
        'lblStay
        '
        Me.lblStay.BackColor = System.Drawing.Color.Maroon
        Me.lblStay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStay.ForeColor = System.Drawing.Color.Transparent
        Me.lblStay.Location = New System.Drawing.Point(304, 8)
        Me.lblStay.Name = "lblStay"
        Me.lblStay.Size = New System.Drawing.Size(72, 25)
        Me.lblStay.TabIndex = 8
        Me.lblStay.Tag = "0"
        Me.lblStay.Text = "Stay"
        Me.lblStay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoomTitle
        '
        Me.lblRoomTitle.BackColor = System.Drawing.Color.Maroon
        Me.lblRoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoomTitle.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRoomTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRoomTitle.ForeColor = System.Drawing.Color.Transparent
        Me.lblRoomTitle.Location = New System.Drawing.Point(679, 8)
        Me.lblRoomTitle.Name = "lblRoomTitle"
        Me.lblRoomTitle.Size = New System.Drawing.Size(139, 25)
        Me.lblRoomTitle.TabIndex = 5
        Me.lblRoomTitle.Tag = "0"
        Me.lblRoomTitle.Text = "Room Title"
        Me.lblRoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReservationNumber
        '
        Me.lblReservationNumber.BackColor = System.Drawing.Color.Maroon
        Me.lblReservationNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReservationNumber.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReservationNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReservationNumber.ForeColor = System.Drawing.Color.Transparent
        Me.lblReservationNumber.Location = New System.Drawing.Point(14, 8)
        Me.lblReservationNumber.Name = "lblReservationNumber"
        Me.lblReservationNumber.Size = New System.Drawing.Size(99, 25)
        Me.lblReservationNumber.TabIndex = 0
        Me.lblReservationNumber.Tag = "0"
        Me.lblReservationNumber.Text = "Number"
        Me.lblReservationNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTotalCount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotalCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCount.ForeColor = System.Drawing.Color.Black
        Me.lblTotalCount.Location = New System.Drawing.Point(0, 450)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(986, 25)
        Me.lblTotalCount.TabIndex = 7
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRoom
        '
        Me.lblRoom.BackColor = System.Drawing.Color.Maroon
        Me.lblRoom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRoom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRoom.ForeColor = System.Drawing.Color.Transparent
        Me.lblRoom.Location = New System.Drawing.Point(819, 8)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(155, 25)
        Me.lblRoom.TabIndex = 4
        Me.lblRoom.Tag = "0"
        Me.lblRoom.Text = "Room Category"
        Me.lblRoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBookingName
        '
        Me.lblBookingName.BackColor = System.Drawing.Color.Maroon
        Me.lblBookingName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBookingName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBookingName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBookingName.ForeColor = System.Drawing.Color.Transparent
        Me.lblBookingName.Location = New System.Drawing.Point(114, 8)
        Me.lblBookingName.Name = "lblBookingName"
        Me.lblBookingName.Size = New System.Drawing.Size(189, 25)
        Me.lblBookingName.TabIndex = 1
        Me.lblBookingName.Tag = "0"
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
        Me.lblArrival.Location = New System.Drawing.Point(377, 8)
        Me.lblArrival.Name = "lblArrival"
        Me.lblArrival.Size = New System.Drawing.Size(150, 25)
        Me.lblArrival.TabIndex = 2
        Me.lblArrival.Tag = "0"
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
        Me.lblDeparture.Location = New System.Drawing.Point(528, 8)
        Me.lblDeparture.Name = "lblDeparture"
        Me.lblDeparture.Size = New System.Drawing.Size(150, 25)
        Me.lblDeparture.TabIndex = 3
        Me.lblDeparture.Tag = "0"
        Me.lblDeparture.Text = "Departure"
        Me.lblDeparture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvReservationList
        '
        Me.dgvReservationList.AllowUserToAddRows = False
        Me.dgvReservationList.AllowUserToDeleteRows = False
        Me.dgvReservationList.AllowUserToResizeColumns = False
        Me.dgvReservationList.AllowUserToResizeRows = False
        Me.dgvReservationList.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.dgvReservationList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvReservationList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvReservationList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvReservationList.ColumnHeadersVisible = False
        Me.dgvReservationList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReservationNumber, Me.colBookingName, Me.colStay, Me.colArrival, Me.colCheckOutDateTime, Me.colRoomTitle, Me.colCategoryTitle, Me.colCheckInDateTime, Me.colReservationTypeID, Me.colReservationDAutoID, Me.colReservationMAutoID, Me.colRoomCategoryID})
        Me.dgvReservationList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvReservationList.EnableHeadersVisualStyles = False
        Me.dgvReservationList.Location = New System.Drawing.Point(14, 34)
        Me.dgvReservationList.MultiSelect = False
        Me.dgvReservationList.Name = "dgvReservationList"
        Me.dgvReservationList.ReadOnly = True
        Me.dgvReservationList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvReservationList.RowHeadersVisible = False
        Me.dgvReservationList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvReservationList.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvReservationList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvReservationList.Size = New System.Drawing.Size(960, 409)
        Me.dgvReservationList.TabIndex = 6
        Me.dgvReservationList.TabStop = False
        '
        'colReservationNumber
        '
        Me.colReservationNumber.DataPropertyName = "ReservationNumber"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colReservationNumber.DefaultCellStyle = DataGridViewCellStyle1
        Me.colReservationNumber.HeaderText = "ReservationNumber"
        Me.colReservationNumber.Name = "colReservationNumber"
        Me.colReservationNumber.ReadOnly = True
        '
        'colBookingName
        '
        Me.colBookingName.DataPropertyName = "GuestName"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBookingName.DefaultCellStyle = DataGridViewCellStyle2
        Me.colBookingName.HeaderText = "BookingName"
        Me.colBookingName.Name = "colBookingName"
        Me.colBookingName.ReadOnly = True
        Me.colBookingName.Width = 190
        '
        'colStay
        '
        Me.colStay.DataPropertyName = "Stay"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colStay.DefaultCellStyle = DataGridViewCellStyle3
        Me.colStay.HeaderText = "Stay"
        Me.colStay.Name = "colStay"
        Me.colStay.ReadOnly = True
        Me.colStay.Width = 73
        '
        'colArrival
        '
        Me.colArrival.DataPropertyName = "ArrivalDateTime"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "ddd, dd MMM"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colArrival.DefaultCellStyle = DataGridViewCellStyle4
        Me.colArrival.HeaderText = "Arrival"
        Me.colArrival.Name = "colArrival"
        Me.colArrival.ReadOnly = True
        Me.colArrival.Width = 150
        '
        'colCheckOutDateTime
        '
        Me.colCheckOutDateTime.DataPropertyName = "CheckOutDateTime"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "ddd, dd MMM"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colCheckOutDateTime.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCheckOutDateTime.HeaderText = "Departure"
        Me.colCheckOutDateTime.Name = "colCheckOutDateTime"
        Me.colCheckOutDateTime.ReadOnly = True
        Me.colCheckOutDateTime.Width = 150
        '
        'colRoomTitle
        '
        Me.colRoomTitle.ContextMenuStrip = Me.cmsRemove
        Me.colRoomTitle.DataPropertyName = "RoomTitle"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRoomTitle.DefaultCellStyle = DataGridViewCellStyle6
        Me.colRoomTitle.HeaderText = "RoomTitle"
        Me.colRoomTitle.Name = "colRoomTitle"
        Me.colRoomTitle.ReadOnly = True
        Me.colRoomTitle.Width = 141
        '
        'cmsRemove
        '
        Me.cmsRemove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveToolStripMenuItem})
        Me.cmsRemove.Name = "cmsRoomAssign"
        Me.cmsRemove.Size = New System.Drawing.Size(118, 26)
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'colCategoryTitle
        '
        Me.colCategoryTitle.DataPropertyName = "CategoryTitle"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCategoryTitle.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCategoryTitle.HeaderText = "CategoryTitle"
        Me.colCategoryTitle.Name = "colCategoryTitle"
        Me.colCategoryTitle.ReadOnly = True
        Me.colCategoryTitle.Width = 155
        '
        'colCheckInDateTime
        '
        Me.colCheckInDateTime.DataPropertyName = "CheckInDateTime"
        Me.colCheckInDateTime.HeaderText = "CheckInDateTime"
        Me.colCheckInDateTime.Name = "colCheckInDateTime"
        Me.colCheckInDateTime.ReadOnly = True
        Me.colCheckInDateTime.Visible = False
        '
        'colReservationTypeID
        '
        Me.colReservationTypeID.DataPropertyName = "ReservationTypeID"
        Me.colReservationTypeID.HeaderText = "ReservationTypeID"
        Me.colReservationTypeID.Name = "colReservationTypeID"
        Me.colReservationTypeID.ReadOnly = True
        Me.colReservationTypeID.Visible = False
        '
        'colReservationDAutoID
        '
        Me.colReservationDAutoID.DataPropertyName = "ReservationDAutoID"
        Me.colReservationDAutoID.HeaderText = "ReservationDAutoID"
        Me.colReservationDAutoID.Name = "colReservationDAutoID"
        Me.colReservationDAutoID.ReadOnly = True
        Me.colReservationDAutoID.Visible = False
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.ReadOnly = True
        Me.colReservationMAutoID.Visible = False
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.ReadOnly = True
        Me.colRoomCategoryID.Visible = False
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblNavigateNextdate)
        Me.pnlHeader.Controls.Add(Me.lblDate)
        Me.pnlHeader.Controls.Add(Me.lblNavigatePreviousDate)
        Me.pnlHeader.Location = New System.Drawing.Point(16, 82)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(986, 70)
        Me.pnlHeader.TabIndex = 1
        '
        'frmAssignRoom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 740)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAssignRoom"
        Me.Text = "Assign Rooms"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvReservationList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsRemove.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblRoomAssign As System.Windows.Forms.Label
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ttRoomAssign As System.Windows.Forms.ToolTip
    Friend WithEvents lblRemove As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblReservationNumber As System.Windows.Forms.Label
    Friend WithEvents lblTotalCount As System.Windows.Forms.Label
    Friend WithEvents lblRoom As System.Windows.Forms.Label
    Friend WithEvents lblBookingName As System.Windows.Forms.Label
    Friend WithEvents lblArrival As System.Windows.Forms.Label
    Friend WithEvents lblDeparture As System.Windows.Forms.Label
    Friend WithEvents dgvReservationList As System.Windows.Forms.DataGridView
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblRoomTitle As System.Windows.Forms.Label
    Friend WithEvents cmsRemove As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblNavigateNextdate As System.Windows.Forms.Label
    Friend WithEvents lblNavigatePreviousDate As System.Windows.Forms.Label
    Friend WithEvents lblStay As System.Windows.Forms.Label
    Friend WithEvents colReservationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBookingName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArrival As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckOutDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCategoryTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckInDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationDAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblGuestRegistrationCard As System.Windows.Forms.Label
End Class
