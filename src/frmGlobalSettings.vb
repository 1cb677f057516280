''' <summary>
''' Global settings of the current property (one row of tblSettingsG, through Settings). Shown at the
''' first run, when the table has no row, and from the configuration menus.
''' </summary>
Public Class frmGlobalSettings

    ''' <summary>
    ''' The settings in the editor. A new Settings loads the row of CurrentUser.LocationID, or the
    ''' defaults with no key when there is none, so the first Update inserts the row.
    ''' </summary>
    Private _Settings As Settings

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ApplySkin()
    End Sub

    Private Sub ApplySkin()
        DLLObjects.Skin.SkinForm(Me)
        DLLObjects.Skin.SkinTitle(lblTitle)
        DLLObjects.Skin.SkinLogo(picLogo)
        DLLObjects.Skin.SkinPanel(pnlMain)
    End Sub

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetDataToControls()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub SetDataToControls()
        Try
            lblStatus.Text = Nothing
            _Settings = New Settings
            With _Settings
                dtpLastAuditDateTime.Value = .LastAuditDateTime
                nudNetAmountRoundTypeID.Value = .NetAmountRoundTypeID
                nudNetAmountRoundingDigits.Value = .NetAmountRoundingDigits
                nudTaxAmountRoundingDigits.Value = .TaxAmountRoundingDigits
                nudTolerance.Value = .Tolerance
                nudEarlyCheckInTolerance.Value = .EarlyCheckInTolerance
                ' The list holds Standard then Classic, so the index is the ChartMode value.
                cmbReservationChartMode.SelectedIndex = .ReservationChartModeID
                txtDefaultImagePath.Text = .DefaultImagePath
                txtSMSMessageText.Text = .SMSMessageText
                txtInvoiceFooter.Text = .InvoiceFooter
                chkVATOnDiscountedAmount.Checked = .VATOnDiscountedAmount
                chkLTOnDiscountedAmount.Checked = .LTOnDiscountedAmount
                chkSTOnDiscountedAmount.Checked = .STOnDiscountedAmount
                chkSCOnDiscountedAmount.Checked = .SCOnDiscountedAmount
                chkApplyTaxesOnExtraGuest.Checked = .ApplyTaxesOnExtraGuest
                chkOccupancySortByCategory.Checked = .OccupancySortByCategory
                chkSound.Checked = .Sound
                chkGroupBillingDetails.Checked = .GroupBillingDetails
                chkAddRoundingtoDiscount.Checked = .AddRoundingtoDiscount
                chkAddTentativeReservation.Checked = .AddTentativeReservation
                chkRefreshRatesforExtendStay.Checked = .RefreshRatesforExtendStay
            End With
            dtpLastAuditDateTime.Focus()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub UpdateData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            lblStatus.Text = Nothing
            With _Settings
                ' On the first run the defaults carry no PropertyID; the row must carry the
                ' location that New Settings looks for.
                .PropertyID = DLLObjects.CurrentUser.LocationID
                .LastAuditDateTime = dtpLastAuditDateTime.Value
                .NetAmountRoundTypeID = nudNetAmountRoundTypeID.Value
                .NetAmountRoundingDigits = nudNetAmountRoundingDigits.Value
                .TaxAmountRoundingDigits = nudTaxAmountRoundingDigits.Value
                .Tolerance = nudTolerance.Value
                .EarlyCheckInTolerance = nudEarlyCheckInTolerance.Value
                .ReservationChartModeID = cmbReservationChartMode.SelectedIndex
                .DefaultImagePath = txtDefaultImagePath.Text.Trim
                .SMSMessageText = txtSMSMessageText.Text.Trim
                .InvoiceFooter = txtInvoiceFooter.Text.Trim
                .VATOnDiscountedAmount = chkVATOnDiscountedAmount.Checked
                .LTOnDiscountedAmount = chkLTOnDiscountedAmount.Checked
                .STOnDiscountedAmount = chkSTOnDiscountedAmount.Checked
                .SCOnDiscountedAmount = chkSCOnDiscountedAmount.Checked
                .ApplyTaxesOnExtraGuest = chkApplyTaxesOnExtraGuest.Checked
                .OccupancySortByCategory = chkOccupancySortByCategory.Checked
                .Sound = chkSound.Checked
                .GroupBillingDetails = chkGroupBillingDetails.Checked
                .AddRoundingtoDiscount = chkAddRoundingtoDiscount.Checked
                .AddTentativeReservation = chkAddTentativeReservation.Checked
                .RefreshRatesforExtendStay = chkRefreshRatesforExtendStay.Checked
                .Update()
            End With

            LiveLine20Functions.UpdateAccessLog(_Settings.SettingGAutoID, DLLObjects.CurrentUser.UserInfoAutoID, DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)

            ' The rest of the program reads the settings from objSetting, so it is reloaded from
            ' the saved row.
            objSetting = New Settings
            _BEEP = objSetting.Sound

            Dim msgSave As MessageBox2 = New MessageBox2("Global Settings Updated Successfully.", "Updated Successfully", MessageBox2.MessageIcons.Information)
            msgSave.ShowDialog()
            SetDataToControls()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    CloseForm(Nothing, Nothing)
                Case Keys.S And e.Modifiers = Keys.Control
                    UpdateData(Nothing, Nothing)
            End Select
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

End Class
