''' <summary>
''' Shows a dialog where the user picks one of five reservation outcomes with radio buttons and
''' enters a narration, then hands the choice back through GetResults. The load handler checks the
''' first option and marks the result CANCEL, so any close that skips confirmation reports CANCEL.
''' SelectOperation validates the narration, maps the checked button to a ReservationOperation,
''' stores the trimmed text, sets SUCCESS and closes; CloseForm sets CANCEL and closes. Callers
''' should read GetResults only after the form has closed.
''' </summary>
Public Class frmCancelReservation
    ''' <summary>
    ''' REMOVE is pinned to 0 and the rest follow as 1 to 4, so a fresh MyValue defaults to REMOVE.
    ''' </summary>
    Public Enum ReservationOperation
        REMOVE = 0
        CANCEL
        NO_SHOW
        RESCHEDULED
        ROOM_UPDRADE
    End Enum
    Public Structure MyValue
        Dim _ReturnType As LiveLineD20.DLLObjects.MyReturnType
        Dim _ReturnOperationValue As ReservationOperation
        Dim _ReturnNarration As String
    End Structure
    ''' <summary>
    ''' The only state the handlers share; each exit path writes its return type here before Close.
    ''' </summary>
    Private _MyReturnValue As MyValue
    ReadOnly Property GetResults() As MyValue
        Get
            Return _MyReturnValue
        End Get
    End Property

#Region "FORM CODE"

#Region "Initialize"
    Public Sub New(Optional ByVal RoomTitle As String = "-")
        MyBase.New()
        InitializeComponent()
        ApplySkin()
        ' With the default argument the title reads "Cancel Reservation [ - ]".
        Me.lblTitle.Text = "Cancel Reservation [ " & RoomTitle.ToString & " ]"
    End Sub
#End Region

#Region "Apply Skin"
    Private Sub ApplySkin()
        '################################################
        'FORM CONTROL SKIN.
        LiveLineD20.DLLObjects.Skin.SkinForm(Me)

        LiveLineD20.DLLObjects.Skin.SkinTitle(lblTitle)
        LiveLineD20.DLLObjects.Skin.SkinPanel(pnlMain)

        Me.txtNarration.BackColor = LiveLineD20.DLLObjects.Skin.NarrationColor
        '################################################
    End Sub
#End Region

#Region "Form Load"
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Checking Remove by default means the selection in SelectOperation normally matches
            ' some case.
            Me.rbRemove.Checked = True
            'Setting - Cancel
            Me._MyReturnValue._ReturnType = LiveLineD20.DLLObjects.MyReturnType.CANCEL
        Catch ex As Exception
            Call LiveLineD20.LiveLine20Functions.ShowError(Err())
        End Try
    End Sub
#End Region

#End Region

#Region "Key Operation"
    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    Call CloseForm(Nothing, Nothing)
                Case Keys.S And e.Modifiers = Keys.Control, Keys.Enter And e.Modifiers = Keys.Control
                    Call SelectOperation(Nothing, Nothing)
                Case Keys.Enter
                    ' Plain Enter inside the narration box does not submit, while Ctrl+Enter
                    ' submits from anywhere.
                    If txtNarration.Focused Then Exit Sub
                    Call SelectOperation(Nothing, Nothing)
            End Select
        Catch ex As Exception
            Call LiveLineD20.LiveLine20Functions.ShowError(Err())
        End Try
    End Sub
#End Region

#Region "SELECT - RESERVATION OPERATION"
    Private Sub SelectOperation(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSelect.Click
        Dim SelectOperation As Boolean = True
        Try
            ' On failed validation the method exits before anything is written, so the result
            ' stays CANCEL from load.
            If LiveLineD20.LiveLine20Functions.ValidateTextInput(Me.txtNarration, _
                "Please Enter Narration", Me.lblStatus, LiveLineD20.LiveLine20Functions.InputType.ALPHANUMERIC) = False Then Exit Sub
            ' Select Case on True takes the first case whose Checked is True; if none is checked,
            ' the operation keeps its earlier value, REMOVE by default.
            Select Case SelectOperation
                Case rbRemove.Checked
                    Me._MyReturnValue._ReturnOperationValue = ReservationOperation.REMOVE
                Case rbCancel.Checked
                    Me._MyReturnValue._ReturnOperationValue = ReservationOperation.CANCEL
                Case rbNoShow.Checked
                    Me._MyReturnValue._ReturnOperationValue = ReservationOperation.NO_SHOW
                Case rbRescheduled.Checked
                    Me._MyReturnValue._ReturnOperationValue = ReservationOperation.RESCHEDULED
                Case rbRoomUpdrade.Checked
                    Me._MyReturnValue._ReturnOperationValue = ReservationOperation.ROOM_UPDRADE
            End Select
            'Getting Narration
            Me._MyReturnValue._ReturnNarration = Me.txtNarration.Text.Trim
            'Setting - Success
            Me._MyReturnValue._ReturnType = LiveLineD20.DLLObjects.MyReturnType.SUCCESS
            ' SUCCESS is set before Close, so the caller sees it once the dialog returns.
            Me.Close()
        Catch ex As Exception
            Call LiveLineD20.LiveLine20Functions.ShowError(Err())
        End Try
    End Sub
#End Region

#Region "CLOSE FORM"
    ''' <summary>
    ''' Reached from the exit label and from Escape or Ctrl+Q in KeyOperation.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        'Setting - CANCEL
        Me._MyReturnValue._ReturnType = LiveLineD20.DLLObjects.MyReturnType.CANCEL
        Me.Close()
    End Sub
#End Region
End Class
