' Edits ten on/off environment settings held by the shared _Enivornment object through ten
' matching check boxes. On load, SetDataToControls copies each setting into its box.
' UpdateSetting, fired by clicking lblUpdate or from the keyboard handler, copies the boxes back,
' calls UpdateSettings and shows a green status message. The skin is applied once, in the
' constructor. Every handler passes failures to ShowError.
Imports System.Windows.Forms

Public Class frmEnvironmentSettings

#Region "Contructor "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ApplySkin()
    End Sub

#End Region

#Region "Apply Skin "

    ''' <summary>
    ''' Runs from the constructor after InitializeComponent, because pnlMain, lblTitle and picLogo
    ''' must already exist before they can be styled.
    ''' </summary>
    Sub ApplySkin()
        LiveLineD20.DLLObjects.Skin.SkinForm(Me)
        LiveLineD20.DLLObjects.Skin.SkinPanel(Me.pnlMain)
        LiveLineD20.DLLObjects.Skin.SkinTitle(Me.lblTitle)
        LiveLineD20.DLLObjects.Skin.SkinLogo(Me.picLogo)
    End Sub

#End Region

#Region "Form Load "

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetDataToControls()
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Key Operation "

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                ' Escape closes the form without saving, so any unsaved check box changes are
                ' dropped.
                Case e.Modifiers = Keys.Control And Keys.Q, Keys.Escape
                    Me.Close()

                Case e.Modifiers = Keys.Control And Keys.S
                    ' Sender and event arguments are passed as Nothing because UpdateSetting reads
                    ' neither.
                    UpdateSetting(Nothing, Nothing)
            End Select
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Update Setting "

    Private Sub UpdateSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            With _Enivornment
                .Setting1 = chkSetting1.Checked
                .Setting2 = chkSetting2.Checked
                .Setting3 = chkSetting3.Checked
                .Setting4 = chkSetting4.Checked
                .Setting5 = chkSetting5.Checked
                .Setting6 = chkSetting6.Checked
                .Setting7 = chkSetting7.Checked
                .Setting8 = chkSetting8.Checked
                .Setting9 = chkSetting9.Checked
                .Setting10 = chkSetting10.Checked
                ' Runs only after all ten properties are assigned, so it sees the full set; if it
                ' throws, the catch skips the success message.
                .UpdateSettings()
            End With
            LiveLineD20.LiveLine20Functions.DisplayStatusMessage("Environment Setting Updated Successfully", Me.lblStatus, Drawing.Color.Green, True)
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Set Data to Control "

    Private Sub SetDataToControls()
        Try
            ' Check box N always maps to SettingN, the same pairing UpdateSetting uses, so loading
            ' then saving unchanged boxes writes back the same values.
            With _Enivornment
                chkSetting1.Checked = .Setting1
                chkSetting2.Checked = .Setting2
                chkSetting3.Checked = .Setting3
                chkSetting4.Checked = .Setting4
                chkSetting5.Checked = .Setting5
                chkSetting6.Checked = .Setting6
                chkSetting7.Checked = .Setting7
                chkSetting8.Checked = .Setting8
                chkSetting9.Checked = .Setting9
                chkSetting10.Checked = .Setting10
            End With
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Form Close "

    ''' <summary>
    ''' Closes without calling UpdateSetting, like the Escape key.
    ''' </summary>
    Private Sub FormClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

#End Region

End Class
