' A touch-keypad dialog that collects a discount value and whether it is a percentage or a fixed
' amount. The constructor records the title, starting value, font and mode, and sets lblTitle's
' text and its Tag (0 for percentage, 1 for amount); the Load handler then skins the form and
' fills the text box. Keypad labels and backspace inject keystrokes into the focused control, and
' clicking the title or pressing Ctrl+D flips the mode by toggling that Tag. After the form
' closes, the caller reads GetResults: Select or Enter stores the entered value with OK, while
' Return or Escape stores the starting value with FAIL.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions


Public Class frmDiscount

    ''' <summary>
    ''' Filled only by SelectValue or CloseForm, so if the window closes any other way the caller
    ''' receives its zero defaults.
    ''' </summary>
    Private _Results As MyResults
    Private _Title As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Double gives 0, which is also the starting value when no default is
    ''' passed.
    ''' </summary>
    Private _Value As Double = Nothing
    Private _DiscountType As AppENUMS.PercentageAmountModeID = AppENUMS.PercentageAmountModeID.PERCENTAGE
    Private _MyFont As Font = New Font("Verdana", 18, FontStyle.Regular)

    Public ReadOnly Property GetResults() As MyResults
        Get
            Return _Results
        End Get
    End Property

    Public Sub New(ByVal Title As String, Optional ByVal DefaultValue As String = Nothing, _
    Optional ByVal TextFont As Font = Nothing, Optional ByVal DiscountType As AppENUMS.PercentageAmountModeID = AppENUMS.PercentageAmountModeID.PERCENTAGE)
        Try
            InitializeComponent()
            _Title = Title
            ' DefaultValue is converted to Double here, and Nothing or an empty string leaves 0. A
            ' non-numeric string throws, so the mode and font steps below are skipped.
            If DefaultValue <> "" Then _Value = DefaultValue
            _DiscountType = DiscountType

            ' A mode other than these two leaves the label text and Tag as the designer set them.
            Select Case _DiscountType
                Case AppENUMS.PercentageAmountModeID.AMOUNT
                    lblTitle.Text = "Discount Rs"
                    ' From here on the Tag, not _DiscountType, decides the mode that SelectValue
                    ' reports, so toggling it is what changes the result.
                    lblTitle.Tag = 1
                Case AppENUMS.PercentageAmountModeID.PERCENTAGE
                    lblTitle.Text = "Discount %"
                    lblTitle.Tag = 0
            End Select

            If TextFont IsNot Nothing Then
                _MyFont = TextFont
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Because this is a structure, GetResults hands the caller a copy of the fields as they stood
    ''' at close.
    ''' </summary>
    Public Structure MyResults

        Dim DiscountValue As Double
        Dim DiscountType As AppENUMS.PercentageAmountModeID
        Dim ReturnType As DLLObjects.MyReturnType

    End Structure

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ApplySkin()
            Me.Text = _Title
            ' The Double becomes text here, so a default of "12.50" shows as "12.5".
            Me.txtNumericInput.Text = _Value
            Me.txtNumericInput.Font = _MyFont
        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

    Private Sub ApplySkin()
        Try
            DLLObjects.Skin.SkinForm(Me)
            DLLObjects.Skin.SkinTitle(lblTitle)
            DLLObjects.Skin.SkinPanel(pnlMain)
            lblNumeric0.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric1.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric2.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric3.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric4.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric5.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric6.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric7.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric8.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric9.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblBackSpace.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumericDot.Image = DLLObjects.Skin.MySkin.ButtonBackGroundImage
            lblNumeric0.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric1.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric2.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric3.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric4.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric5.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric6.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric7.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric8.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumeric9.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblBackSpace.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            lblNumericDot.ForeColor = DLLObjects.Skin.MySkin.ButtonForeColor
            txtNumericInput.BackColor = DLLObjects.Skin.MySkin.PanelBackGroundColor
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SelectValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSelect.Click
        Try
            ' Val reads only the leading numeric part, so "12abc" gives 12 and an empty box gives
            ' 0; negatives are reset to 0.
            If Val(txtNumericInput.Text.Trim) < 0 Then txtNumericInput.Text = 0
            If lblTitle.Tag = 0 Then
                ' Percentages above 99 are reset to 0 rather than capped, e.g. 150 or 99.5 become
                ' 0 while 99 is kept; amounts have no upper limit.
                If Val(txtNumericInput.Text.Trim) > 99 Then
                    txtNumericInput.Text = 0
                End If
            End If
            If lblTitle.Tag = 0 Then
                _Results.DiscountType = AppENUMS.PercentageAmountModeID.PERCENTAGE
            Else
                _Results.DiscountType = AppENUMS.PercentageAmountModeID.AMOUNT
            End If
            ' The box is read again after the resets above, so the stored value reflects any reset
            ' to 0.
            _Results.DiscountValue = Val(txtNumericInput.Text.Trim)
            _Results.ReturnType = DLLObjects.MyReturnType.OK
            Me.Close()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape behaves like the Return label, reporting the starting value with
                    ' FAIL.
                    CloseForm(Nothing, Nothing)
                Case Keys.S And e.Modifiers = Keys.Control, Keys.Return

                    SelectValue(Nothing, Nothing)
                Case Keys.D And e.Modifiers = Keys.Control

                    SetDiscountMode(Nothing, Nothing)
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SelectAllText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericInput.GotFocus
        ' Selecting everything on focus makes the first typed or keypad digit replace the shown
        ' value instead of appending to it.
        sender.SelectAll()
    End Sub

    Private Sub NumberSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNumeric0.Click, lblNumeric1.Click, _
                                                lblNumeric2.Click, lblNumeric3.Click, lblNumeric4.Click, lblNumeric5.Click, _
                                                lblNumeric6.Click, lblNumeric7.Click, lblNumeric8.Click, lblNumeric9.Click, _
                                                lblNumericDot.Click
        Try
            ' The label's text is sent as keystrokes to whichever control has focus; labels cannot
            ' take focus, so clicking the keypad leaves the text box focused and the digits land
            ' there.
            SendKeys.Send(CType(sender, Label).Text)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub BackSpace(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBackSpace.Click
        SendKeys.Send("{BACKSPACE}")
    End Sub

    ''' <summary>
    ''' Only the label and Tag change; the number already in the box is not rechecked until
    ''' SelectValue applies the percentage limit.
    ''' </summary>
    Private Sub SetDiscountMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        Try
            If lblTitle.Tag = 0 Then
                lblTitle.Text = "Discount Rs"
                lblTitle.Tag = 1
            Else
                lblTitle.Text = "Discount %"
                lblTitle.Tag = 0
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReturn.Click
        ' Cancelling reports the value the dialog opened with, and leaves DiscountType as it
        ' already was in _Results.
        _Results.DiscountValue = _Value
        _Results.ReturnType = DLLObjects.MyReturnType.FAIL
        Me.Close()
    End Sub

End Class
