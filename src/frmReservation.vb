' Declares the designer half of a Windows Forms reservation window. It holds the header, footer,
' search and room panels, the guest contact text boxes, the numeric up-downs and the DataGridView
' with its text columns, plus the private state the other parts of frmReservation share. That
' state is two DataTables for the reservation master and its detail rows, two lookup tables, the
' master AutoID, a lock flag and a set of Default-prefixed values. None of these fields is
' initialised here, so each DataTable is Nothing and each value field holds its type's default
' until other code of the class assigns it. Dispose releases the designer's component container
' before handing off to the base Form.
Imports System.Data
Imports System.Data.SqlClient
Imports LiveLineD20
Imports LiveLineD20.LiveLineEventArgs
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReservation
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Managed components are released only when disposing is True, which means an explicit
		' Dispose call; on the finalizer path other managed objects may already be collected. The
		' Nothing check covers a form whose designer put nothing into the container.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' This call sits outside the If, so the base Form frees its window handle and resources on
		' both paths, even when disposing is False or components is Nothing.
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declaring each control WithEvents lets handlers elsewhere in the partial class attach
	''' through Handles clauses; assigning a new instance to one of these fields moves those
	''' bindings to the new control.
	''' </summary>
	Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ttReservation As System.Windows.Forms.ToolTip
    Friend WithEvents lblBookingName As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtMobileNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtBookingName As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtGuestAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents cmbRoomCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblArrivalDate As System.Windows.Forms.Label
    Friend WithEvents lblDepatureDate As System.Windows.Forms.Label
    Friend WithEvents lblcolArrivaleDate As System.Windows.Forms.Label
    Friend WithEvents lblcolRoomCategory As System.Windows.Forms.Label
    Friend WithEvents lblcolTariff As System.Windows.Forms.Label
    Friend WithEvents lblReservationTypeDisplay As System.Windows.Forms.Label
    Friend WithEvents lblBillingInstruction As System.Windows.Forms.Label
    Friend WithEvents lblBillingInstructionDisplay As System.Windows.Forms.Label
    Friend WithEvents txtReservationNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents lblReferenceDisplay As System.Windows.Forms.Label
    Friend WithEvents txtBillingInstructionSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtReservationTypeSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalNetAmount As System.Windows.Forms.Label
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents txtReferenceSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblReceivedAmount As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents lblRemainingAmount As System.Windows.Forms.Label
    Friend WithEvents lblcolAdult As System.Windows.Forms.Label
    Friend WithEvents lblcolChildren As System.Windows.Forms.Label
    ''' <summary>
    ''' Room rows are shown in this grid. Cells under DataGridViewTextBoxColumn columns edit as
    ''' text, so amounts, counts and dates read back from them need converting before arithmetic or
    ''' comparison.
    ''' </summary>
    Friend WithEvents dgvRoomInformation As System.Windows.Forms.DataGridView
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lblExit As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblcolDiscountAmount As System.Windows.Forms.Label
    Friend WithEvents lblReservationType As System.Windows.Forms.Label
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so moving it to or from Double fields such as _DefaultStay
    ''' needs an explicit conversion. Setting Value outside the control's Minimum and Maximum raises
    ''' an ArgumentOutOfRangeException rather than clamping.
    ''' </summary>
    Friend WithEvents nudAdults As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudChildren As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStay As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdUpdateRoomDetails As System.Windows.Forms.Button
    Friend WithEvents lblRemoveReference As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents lblSendMailandSMS As System.Windows.Forms.Label
    Friend WithEvents lblcolRoomTitle As System.Windows.Forms.Label
    Friend WithEvents lblApplicableTariff As System.Windows.Forms.Label
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRoomDetails As System.Windows.Forms.Panel
    Friend WithEvents lblcolExtraGuestTariff As System.Windows.Forms.Label
    Friend WithEvents lblcolTax As System.Windows.Forms.Label
    Friend WithEvents lblcolNetAmount As System.Windows.Forms.Label
    Friend WithEvents lblExtraTariff As System.Windows.Forms.Label
    Friend WithEvents lblNetAmount As System.Windows.Forms.Label
    ''' <summary>
    ''' The same Decimal and range rules as the other up-downs apply to the room count.
    ''' </summary>
    Friend WithEvents nudRoomCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBillingDetailsAmount As System.Windows.Forms.Label
    Friend WithEvents lblReservationOperation As System.Windows.Forms.Label
    Friend WithEvents lblCheckOut As System.Windows.Forms.Label
    Friend WithEvents lblGuestDetails As System.Windows.Forms.Label
    Friend WithEvents lblReservationMerge As System.Windows.Forms.Label
	Friend WithEvents lblSplitReservation As System.Windows.Forms.Label
	Friend WithEvents lblShowHide As System.Windows.Forms.Label
	Friend WithEvents pnlIcons As System.Windows.Forms.Panel
    Friend WithEvents lblVoucherTransfer As System.Windows.Forms.Label
    ''' <summary>
    ''' The column fields are named after reservation data, including IDs, flags and tax amounts.
    ''' They exist as members of the form, so code can read a cell by column object or name instead
    ''' of by a fixed index that would shift if columns were reordered.
    ''' </summary>
    Friend WithEvents colArrivalDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRoomCategoryTitle As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRoomTitle As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colAdults As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colChildren As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colApplicableTariff As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colExtraGuestTarrif As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colDiscountAmount As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colTax As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colNetAmount As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colLuxaryTax As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colServiceTax As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRoomCategoryID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colCheckInDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colReservationDAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colCheckOutDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colServiceCharge As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colGuestName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colReservationMAutoID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colDiscountPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRoomStatusID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colReservationTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colPropertyID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colActualTariff As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colAuthenticationSignature As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colIsDeleted As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colNarration As System.Windows.Forms.DataGridViewTextBoxColumn

    '-------------Call LiveLine Control------------------
    '----------------------------------------------------

    Dim _dtMasterTable As DataTable                                             'Stores Reservation Holder's Master Details
    ''' <summary>
    ''' Like the master table, this stays Nothing until assigned, so code that reads its rows before
    ''' then fails with a NullReferenceException.
    ''' </summary>
    Dim _dtDetailTable As DataTable                                             'Stores Reservation's Detail Table (Room Details of Reservation Holder)

    Dim _dtReservationType As DataTable                                         'Stores Details of RuleID 'Reservation Type'
    Dim _dtBillingInstruction As DataTable                                      'Stores Details of RuleID 'Billing Instructions'

    ''' <summary>
    ''' The AutoID is kept as a String, so any numeric comparison or typed SQL parameter built from
    ''' it needs a conversion. It is Nothing until assigned, which code can test to tell an unsaved
    ''' reservation from a saved one.
    ''' </summary>
    Dim _ReservationMAutoID As String                                           'Stores AutoID of Reservation Holder (Inserted into Database)

    ''' <summary>
    ''' A Boolean field starts False, so a freshly opened form counts as unlocked until code sets
    ''' this flag.
    ''' </summary>
    Dim _LockReservation As Boolean                                             'Tells Whether Reservation Record is Lock or Unlock

    ''' <summary>
    ''' These Private fields and the bare Dim fields above have the same visibility, because a Dim
    ''' field in a class is Private. Every field here is reachable only inside frmReservation and
    ''' its other partial parts.
    ''' </summary>
    Private _DefaultRoomTitle As String
    Private _DefaultRoomCategoryID As Integer
    ''' <summary>
    ''' An unassigned Date holds the default value of the Date type rather than Nothing in the
    ''' reference sense, so a "not set" test must compare against that default.
    ''' </summary>
    Private _ReservationDateTime As Date
    ''' <summary>
    ''' Until assigned, this enum field holds the value zero, which need not match any named member
    ''' of AppENUMS.ReservationType.
    ''' </summary>
    Private _DefaultReservationTypeID As AppENUMS.ReservationType
    ''' <summary>
    ''' Stay and discount are Doubles while the up-downs use Decimal, so values copied between them
    ''' can pick up binary rounding, for example 0.1 stored as a Double.
    ''' </summary>
    Private _DefaultStay As Double
    Private _DefaultDiscount As Double

    ''' <summary>
    ''' MyCondition is a bare Dim String and starts as Nothing, like the other reference fields.
    ''' </summary>
    Dim MyCondition As String
End Class
