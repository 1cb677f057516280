<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtendStay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtendStay))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.dgvAvailableRooms = New System.Windows.Forms.DataGridView()
        Me.lblRoomTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.lblExit = New System.Windows.Forms.Label()
        Me.ttReservationOperation = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.colReservationDAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReservationMAutoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomToExtendOut = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colMyRoom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPropertyID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReservationTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomStatusID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGuestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colArrivalDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckInDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckOutDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomCategoryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomTitles = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoomTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdults = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChildren = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApplicableTarrif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActualTariff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExtraGuestTarrif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLuxaryTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServiceTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServiceCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiscountPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiscountAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNarration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuthenticationSignature = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsDeleted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvAvailableRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.dgvAvailableRooms)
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
        Me.dgvAvailableRooms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReservationDAutoID, Me.colReservationMAutoID, Me.colRoomToExtendOut, Me.colMyRoom, Me.colPropertyID, Me.colReservationTypeID, Me.colRoomStatusID, Me.colGuestName, Me.colArrivalDateTime, Me.colCheckInDateTime, Me.colCheckOutDateTime, Me.colRoomCategoryID, Me.colRoomTitles, Me.colRoomTitle, Me.colAdults, Me.colChildren, Me.colApplicableTarrif, Me.colActualTariff, Me.colExtraGuestTarrif, Me.colLuxaryTax, Me.colServiceTax, Me.colServiceCharge, Me.colDiscountPercentage, Me.colDiscountAmount, Me.colNetAmount, Me.colNarration, Me.colAuthenticationSignature, Me.colIsDeleted})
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
        Me.dgvAvailableRooms.Size = New System.Drawing.Size(468, 289)
        Me.dgvAvailableRooms.TabIndex = 12
        Me.dgvAvailableRooms.TabStop = False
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
        Me.pnlFooter.Controls.Add(Me.lblSelect)
        Me.pnlFooter.Controls.Add(Me.lblExit)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 404)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 68)
        Me.pnlFooter.TabIndex = 28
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
        Me.lblTitle.Text = "Extend Stay"
        '
        'colReservationDAutoID
        '
        Me.colReservationDAutoID.DataPropertyName = "ReservationDAutoID"
        Me.colReservationDAutoID.HeaderText = "ReservationDAutoID"
        Me.colReservationDAutoID.Name = "colReservationDAutoID"
        Me.colReservationDAutoID.Visible = False
        '
        'colReservationMAutoID
        '
        Me.colReservationMAutoID.DataPropertyName = "ReservationMAutoID"
        Me.colReservationMAutoID.HeaderText = "ReservationMAutoID"
        Me.colReservationMAutoID.Name = "colReservationMAutoID"
        Me.colReservationMAutoID.Visible = False
        '
        'colRoomToExtendOut
        '
        Me.colRoomToExtendOut.DataPropertyName = "RoomStatus"
        Me.colRoomToExtendOut.HeaderText = "RoomSelect"
        Me.colRoomToExtendOut.Name = "colRoomToExtendOut"
        '
        'colMyRoom
        '
        Me.colMyRoom.DataPropertyName = "MyRoom"
        Me.colMyRoom.HeaderText = "MyRoom"
        Me.colMyRoom.Name = "colMyRoom"
        '
        'colPropertyID
        '
        Me.colPropertyID.DataPropertyName = "PropertyID"
        Me.colPropertyID.HeaderText = "PropertyID"
        Me.colPropertyID.Name = "colPropertyID"
        Me.colPropertyID.Visible = False
        '
        'colReservationTypeID
        '
        Me.colReservationTypeID.DataPropertyName = "ReservationTypeID"
        Me.colReservationTypeID.HeaderText = "ReservationTypeID"
        Me.colReservationTypeID.Name = "colReservationTypeID"
        Me.colReservationTypeID.Visible = False
        '
        'colRoomStatusID
        '
        Me.colRoomStatusID.DataPropertyName = "RoomStatusID"
        Me.colRoomStatusID.HeaderText = "RoomStatusID"
        Me.colRoomStatusID.Name = "colRoomStatusID"
        Me.colRoomStatusID.Visible = False
        '
        'colGuestName
        '
        Me.colGuestName.DataPropertyName = "GuestName"
        Me.colGuestName.HeaderText = "GuestName"
        Me.colGuestName.Name = "colGuestName"
        Me.colGuestName.Visible = False
        '
        'colArrivalDateTime
        '
        Me.colArrivalDateTime.DataPropertyName = "ArrivalDateTime"
        Me.colArrivalDateTime.HeaderText = "ArrivalDateTime"
        Me.colArrivalDateTime.Name = "colArrivalDateTime"
        Me.colArrivalDateTime.Visible = False
        '
        'colCheckInDateTime
        '
        Me.colCheckInDateTime.DataPropertyName = "CheckInDateTime"
        Me.colCheckInDateTime.HeaderText = "CheckInDateTime"
        Me.colCheckInDateTime.Name = "colCheckInDateTime"
        Me.colCheckInDateTime.Visible = False
        '
        'colCheckOutDateTime
        '
        Me.colCheckOutDateTime.DataPropertyName = "CheckOutDateTime"
        Me.colCheckOutDateTime.HeaderText = "CheckOutDateTime"
        Me.colCheckOutDateTime.Name = "colCheckOutDateTime"
        Me.colCheckOutDateTime.Visible = False
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.DataPropertyName = "RoomCategoryID"
        Me.colRoomCategoryID.HeaderText = "RoomCategoryID"
        Me.colRoomCategoryID.Name = "colRoomCategoryID"
        Me.colRoomCategoryID.Visible = False
        '
        'colRoomTitles
        '
        Me.colRoomTitles.DataPropertyName = "RoomTitle"
        Me.colRoomTitles.HeaderText = "RoomTitle"
        Me.colRoomTitles.Name = "colRoomTitles"
        Me.colRoomTitles.ReadOnly = True
        Me.colRoomTitles.Visible = False
        '
        'colRoomTitle
        '
        Me.colRoomTitle.DataPropertyName = "RoomTitle"
        Me.colRoomTitle.HeaderText = "RoomTitle"
        Me.colRoomTitle.Name = "colRoomTitle"
        Me.colRoomTitle.Visible = False
        '
        'colAdults
        '
        Me.colAdults.DataPropertyName = "Adults"
        Me.colAdults.HeaderText = "Adults"
        Me.colAdults.Name = "colAdults"
        Me.colAdults.Visible = False
        '
        'colChildren
        '
        Me.colChildren.DataPropertyName = "Children"
        Me.colChildren.HeaderText = "Children"
        Me.colChildren.Name = "colChildren"
        Me.colChildren.Visible = False
        '
        'colApplicableTarrif
        '
        Me.colApplicableTarrif.DataPropertyName = "ApplicableTariff"
        Me.colApplicableTarrif.HeaderText = "ApplicableTarrif"
        Me.colApplicableTarrif.Name = "colApplicableTarrif"
        Me.colApplicableTarrif.Visible = False
        '
        'colActualTariff
        '
        Me.colActualTariff.DataPropertyName = "ActualTariff"
        Me.colActualTariff.HeaderText = "ActualTariff"
        Me.colActualTariff.Name = "colActualTariff"
        Me.colActualTariff.Visible = False
        '
        'colExtraGuestTarrif
        '
        Me.colExtraGuestTarrif.DataPropertyName = "ExtraGuestTarrif"
        Me.colExtraGuestTarrif.HeaderText = "ExtraGuestTarrif"
        Me.colExtraGuestTarrif.Name = "colExtraGuestTarrif"
        Me.colExtraGuestTarrif.Visible = False
        '
        'colLuxaryTax
        '
        Me.colLuxaryTax.DataPropertyName = "LuxaryTax"
        Me.colLuxaryTax.HeaderText = "LuxaryTax"
        Me.colLuxaryTax.Name = "colLuxaryTax"
        Me.colLuxaryTax.Visible = False
        '
        'colServiceTax
        '
        Me.colServiceTax.DataPropertyName = "ServiceTax"
        Me.colServiceTax.HeaderText = "ServiceTax"
        Me.colServiceTax.Name = "colServiceTax"
        Me.colServiceTax.Visible = False
        '
        'colServiceCharge
        '
        Me.colServiceCharge.DataPropertyName = "ServiceCharge"
        Me.colServiceCharge.HeaderText = "ServiceCharge"
        Me.colServiceCharge.Name = "colServiceCharge"
        Me.colServiceCharge.Visible = False
        '
        'colDiscountPercentage
        '
        Me.colDiscountPercentage.DataPropertyName = "DiscountPercentage"
        Me.colDiscountPercentage.HeaderText = "DiscountPercentage"
        Me.colDiscountPercentage.Name = "colDiscountPercentage"
        Me.colDiscountPercentage.Visible = False
        '
        'colDiscountAmount
        '
        Me.colDiscountAmount.DataPropertyName = "DiscountAmount"
        Me.colDiscountAmount.HeaderText = "DiscountAmount"
        Me.colDiscountAmount.Name = "colDiscountAmount"
        Me.colDiscountAmount.Visible = False
        '
        'colNetAmount
        '
        Me.colNetAmount.DataPropertyName = "NetAmount"
        Me.colNetAmount.HeaderText = "NetAmount"
        Me.colNetAmount.Name = "colNetAmount"
        Me.colNetAmount.Visible = False
        '
        'colNarration
        '
        Me.colNarration.DataPropertyName = "Narration"
        Me.colNarration.HeaderText = "Narration"
        Me.colNarration.Name = "colNarration"
        Me.colNarration.Visible = False
        '
        'colAuthenticationSignature
        '
        Me.colAuthenticationSignature.DataPropertyName = "AuthenticationSignature"
        Me.colAuthenticationSignature.HeaderText = "AuthenticationSignature"
        Me.colAuthenticationSignature.Name = "colAuthenticationSignature"
        Me.colAuthenticationSignature.Visible = False
        '
        'colIsDeleted
        '
        Me.colIsDeleted.DataPropertyName = "IsDeleted"
        Me.colIsDeleted.HeaderText = "IsDeleted"
        Me.colIsDeleted.Name = "colIsDeleted"
        Me.colIsDeleted.Visible = False
        '
        'frmExtendStay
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
        Me.Name = "frmExtendStay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extend Stay"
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
    Friend WithEvents lblRoomTitle As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents colReservationDAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomToExtendOut As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colMyRoom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPropertyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReservationTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomStatusID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGuestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArrivalDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckInDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckOutDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomTitles As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdults As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChildren As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApplicableTarrif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActualTariff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExtraGuestTarrif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLuxaryTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServiceCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDiscountPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDiscountAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNarration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuthenticationSignature As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsDeleted As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
