' Edits room pricing on the reservation form and handles its focus styling, acknowledgement mail
' or SMS, and printing. Discount, tariff and extra-guest tariff edits act on rows of
' _dtDetailTable picked by MyCondition, optionally narrowed to one ReservationDAutoID. After
' changing a row, each of these edits calls DoRowWiseTaxCalculations to refresh that row's
' LuxaryTax, ServiceTax and NetAmount, then calls SetRoomDetails(Nothing). The form-level discount
' label follows a separate path: it works only on label text and finishes with DoTaxCalculations.
' Pricing edits are gated by access-right checks, and mail and print are blocked for expired,
' cancelled and no-show reservations.
Imports LiveLineD20
Imports DravoNix.AppENUMS
Imports LiveLineD20.Skin20.FocusType
Imports LiveLineD20.Messenger20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects
Imports DravoNix.DefaultModule
Imports LiveLineD20.LiveLine20Types.DataType
Imports System.Drawing.Image

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Control-Center"

    ''' <summary>
    ''' Applies a discount to the selected room rows, either the row for ReservationDAutoID or every
    ''' row matching MyCondition. A non-zero DiscountAmount is applied directly with no dialog. In
    ''' amount mode the value is checked against a tariff; in percentage mode it is converted to an
    ''' amount per row. An over-limit value clears the discount to zero rather than capping it.
    ''' </summary>
    Private Sub SetDiscounts(Optional ByVal ReservationDAutoID As String = Nothing, Optional ByVal DiscountAmount As Double = 0, Optional ByVal DiscounType As PercentageAmountModeID = PercentageAmountModeID.PERCENTAGE)
        Try
            ' An empty detail table exits before the access check runs.
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub
            If Not CheckAccessRight(AccessRights.RESERVATION_ALLOW_DISCOUNT, False, False) Then Exit Sub

            Dim dr() As DataRow
            If ReservationDAutoID = Nothing Then
                dr = _dtDetailTable.Select(MyCondition)
            Else
                ' Single quotes in the ID are doubled so it stays one string literal inside the
                ' DataTable.Select filter expression.
                dr = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID.Replace("'", "''") & "' AND " & MyCondition)
            End If

            If dr.Length = 0 Then Exit Sub

            Dim TempDiscountAmount As Double = DiscountAmount
            Dim TempDiscounType As PercentageAmountModeID = DiscounType

            ' A zero amount means the user is asked. The dialog starts from the first selected
            ' room, using its percentage when that is non-zero, otherwise its amount in amount mode,
            ' and percentage mode when the room has no discount.
            If DiscountAmount = 0 Then
                ' Val on ToString turns an empty or DBNull cell into 0, so a room with no stored
                ' discount opens the dialog in percentage mode at zero.
                If Val(dr(0)("DiscountPercentage").ToString) = 0 Then
                    TempDiscountAmount = Val(dr(0)("DiscountAmount").ToString)
                    TempDiscounType = If(TempDiscountAmount = 0, PercentageAmountModeID.PERCENTAGE, PercentageAmountModeID.AMOUNT)
                Else
                    TempDiscountAmount = Val(dr(0)("DiscountPercentage").ToString)
                    TempDiscounType = PercentageAmountModeID.PERCENTAGE
                End If

                Dim objDwellingDiscounts As New frmDiscount("Discount", TempDiscountAmount, Nothing, TempDiscounType)
                objDwellingDiscounts.ShowDialog()
                If objDwellingDiscounts.GetResults.ReturnType = MyReturnType.CANCEL_BUTTON_PRESSED Then
                    Exit Sub
                Else
                    TempDiscountAmount = objDwellingDiscounts.GetResults.DiscountValue
                    TempDiscounType = objDwellingDiscounts.GetResults.DiscountType
                End If
            End If

            Select Case TempDiscounType
                Case PercentageAmountModeID.AMOUNT
                    ' In Visual Basic, comparing a String to Nothing treats an empty string as
                    ' equal, so an empty ID takes the all-rows branch just as Nothing does.
                    If ReservationDAutoID <> Nothing Then
                        ' The limit here is only the row's ApplicableTariff. ExtraGuestTarrif is
                        ' not counted.
                        If TempDiscountAmount > dr(0)("ApplicableTariff") Then
                            TempDiscountAmount = 0
                        End If
                        dr(0)("DiscountAmount") = Round(TempDiscountAmount)
                        dr(0)("DiscountPercentage") = 0
                        DoRowWiseTaxCalculations(dr(0))
                    Else
                        ' In the all-rows case, the limit is the tariff sum over every row with
                        ' IsDeleted=0, not just the rows in dr.
                        If TempDiscountAmount > Val(_dtDetailTable.Compute("SUM(ApplicableTariff)", "IsDeleted=0")) Then
                            TempDiscountAmount = 0
                        End If

                        ' The amount is split evenly and Int truncates the share. For example,
                        ' 1000 over 3 rows gives 333 per row, 999 in total. The remainder is
                        ' dropped.
                        Dim DistributedDiscount As Double = Int(TempDiscountAmount / dr.Length)

                        For Each drRow As DataRow In dr
                            drRow("DiscountAmount") = Round(DistributedDiscount)
                            drRow("DiscountPercentage") = 0
                            DoRowWiseTaxCalculations(drRow)
                        Next

                    End If

                Case PercentageAmountModeID.PERCENTAGE
                    If ReservationDAutoID <> Nothing Then
                        ' Percentages up to 99 are accepted; anything higher resets the discount
                        ' to zero.
                        If TempDiscountAmount > 99 Then
                            TempDiscountAmount = 0
                        End If
                        Dim MyTariff As Double = dr(0)("ApplicableTariff")
                        ' The single-row case stores a rounded percentage, while the all-rows loop
                        ' below stores it as entered. Either way, the amount is percent × 0.01 ×
                        ' tariff. For example, 10% of 2500 gives 250.
                        dr(0)("DiscountPercentage") = Round(TempDiscountAmount)
                        dr(0)("DiscountAmount") = Round((TempDiscountAmount * 0.01) * MyTariff)
                        DoRowWiseTaxCalculations(dr(0))
                    Else
                        If TempDiscountAmount > 99 Then
                            TempDiscountAmount = 0
                        End If
                        For Each drRow As DataRow In dr
                            Dim MyTariff As Double = Val(drRow("ApplicableTariff"))
                            drRow("DiscountPercentage") = TempDiscountAmount
                            drRow("DiscountAmount") = Round((TempDiscountAmount * 0.01) * MyTariff)
                            DoRowWiseTaxCalculations(drRow)
                        Next
                    End If

            End Select

            ' Records the mode last applied from this path.
            lblcolDiscountAmount.Tag = TempDiscounType

            ' Runs after all rows are recalculated, so it sees the new DiscountAmount, tax and
            ' NetAmount values.
            SetRoomDetails(Nothing)
        Catch ex As Exception
            ' Errors are reported through ShowError and not rethrown, so a failure partway leaves
            ' any rows changed before it as they are.
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' A header click discounts every row matching MyCondition, opening the dialog because no
    ''' amount is passed.
    ''' </summary>
    Private Sub SetDiscountAmount(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcolDiscountAmount.Click
        SetDiscounts()
    End Sub

    ''' <summary>
    ''' Sets the form-level discount held in lblDiscount, not any table row. The dialog starts from
    ''' the label's value, and its mode comes from lblDiscount.Tag. The result is always stored as
    ''' an amount, and the chosen mode goes back into the Tag.
    ''' </summary>
    Private Sub SetDiscount(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDiscount.Click
        Try
            If Not CheckAccessRight(AccessRights.RESERVATION_ALLOW_DISCOUNT, False, False) Then Exit Sub

            Dim TempDiscountAmount As Double

            Dim objDwellingDiscounts As New frmDiscount("Discount", Val(lblDiscount.Text).ToString, Nothing, Val(lblDiscount.Tag))
            objDwellingDiscounts.ShowDialog()
            If objDwellingDiscounts.GetResults.ReturnType = MyReturnType.CANCEL_BUTTON_PRESSED Then
                Exit Sub
            Else
                TempDiscountAmount = objDwellingDiscounts.GetResults.DiscountValue
            End If


            Select Case objDwellingDiscounts.GetResults.DiscountType
                Case PercentageAmountModeID.AMOUNT
                    ' The limit is the applicable plus extra tariff labels. An amount above that
                    ' clears the discount to zero.
                    If TempDiscountAmount > Val(lblApplicableTariff.Text) + Val(lblExtraTariff.Text) Then
                        TempDiscountAmount = 0
                    End If
                    lblDiscount.Text = Round(TempDiscountAmount)

                Case PercentageAmountModeID.PERCENTAGE
                    If TempDiscountAmount > 99 Then
                        TempDiscountAmount = 0
                    End If
                    ' A percentage is turned into an amount over both tariffs. For example, 10%
                    ' with tariff 2000 and extra 500 gives 250.
                    lblDiscount.Text = Round((TempDiscountAmount * 0.01) * (Val(lblApplicableTariff.Text) + Val(lblExtraTariff.Text)))
            End Select
            lblDiscount.Tag = objDwellingDiscounts.GetResults.DiscountType

            ' Recomputes the tax and net labels from the new discount.
            DoTaxCalculations()

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' A header click edits the tariff of every row matching MyCondition.
    ''' </summary>
    Private Sub SetTariffAmount(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcolTariff.Click
        SetTariff()
    End Sub

    Private Sub SetExtraGuestTariffAmount(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcolExtraGuestTariff.Click
        SetExtraGuestTariff()
    End Sub

    ''' <summary>
    ''' Prompts once for an extra-guest tariff, starting from the first selected row, and clamps
    ''' negatives to zero. It then writes the value only to rows whose Adults exceed the category's
    ''' DefaultAdults or whose Children exceed DefaultChildren. For example, a room with 3 adults in
    ''' a category defaulting to 2 gets the charge, while a room within its defaults keeps its old
    ''' value.
    ''' </summary>
    Private Sub SetExtraGuestTariff(Optional ByVal ReservationDAutoID As String = Nothing)
        Try
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub
            If Not CheckAccessRight(AccessRights.RESERVATION_EDIT_TARIFF, False, False) Then Exit Sub

            Dim dr() As DataRow
            If ReservationDAutoID = Nothing Then
                dr = _dtDetailTable.Select(MyCondition)
            Else
                dr = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID.Replace("'", "''") & "' AND " & MyCondition)
            End If
            If dr.Length = 0 Then Exit Sub

            Dim ExtraGuestTariff As Double

            With New NumericInputBox("Extra Tariff", dr(0)("ExtraGuestTarrif"))
                .ShowDialog()
                If .GetResults.ReturnType = MyReturnType.CANCEL_BUTTON_PRESSED Then Exit Sub
                ExtraGuestTariff = Val(.GetResults.ReturnValue)
                If ExtraGuestTariff < 0 Then
                    ExtraGuestTariff = 0
                End If
            End With

            Dim Adults As Int16 = 0
            Dim Children As Int16 = 0

            For Each MyRoom As DataRow In dr
                Dim drRoomCategory As DataRow
                Adults = Val(MyRoom("Adults").ToString)
                Children = Val(MyRoom("Children").ToString)

                ' RoomCategoryID is concatenated unquoted into the filter, so it is treated as a
                ' number. A row whose category is not found is skipped without change.
                drRoomCategory = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & MyRoom("RoomCategoryID") & "")

                If drRoomCategory IsNot Nothing Then
                    If (drRoomCategory.Item("DefaultAdults") < Adults) Or (drRoomCategory.Item("DefaultChildren") < Children) Then
                        MyRoom("ExtraGuestTarrif") = ExtraGuestTariff
                        DoRowWiseTaxCalculations(MyRoom)
                    End If
                End If
            Next

            SetRoomDetails(Nothing)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Prompts once for a tariff, starting from the first selected row, and writes the rounded
    ''' value to every selected row. Negatives become zero, and zero needs confirmation as a
    ''' complimentary room; cancelling that leaves all rows untouched.
    ''' </summary>
    Private Sub SetTariff(Optional ByVal ReservationDAutoID As String = Nothing)
        Try
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub
            If Not CheckAccessRight(AccessRights.RESERVATION_EDIT_TARIFF, False, False) Then Exit Sub

            Dim dr() As DataRow
            If ReservationDAutoID = Nothing Then
                dr = _dtDetailTable.Select(MyCondition)
            Else
                dr = _dtDetailTable.Select("ReservationDAutoID='" & ReservationDAutoID.Replace("'", "''") & "' AND " & MyCondition)
            End If
            If dr.Length = 0 Then Exit Sub

            Dim ApplicableTariff As Double

            With New NumericInputBox("Tariff", dr(0)("ApplicableTariff"))
                .ShowDialog()
                If .GetResults.ReturnType = MyReturnType.CANCEL_BUTTON_PRESSED Then Exit Sub
                ApplicableTariff = Val(.GetResults.ReturnValue)
                If ApplicableTariff < 0 Then
                    ApplicableTariff = 0
                End If
                If ApplicableTariff = 0 Then
                    Dim objMsg As New MessageBox2("Do you want make Room as Complementory Room?", "Reservation", MessageBox2.MessageIcons.Question)
                    objMsg.ShowDialog()
                    If objMsg.GetResults = MyReturnType.CANCEL_BUTTON_PRESSED Then Exit Sub
                End If
            End With

            ' Only ApplicableTariff changes here. The existing DiscountAmount is kept as stored
            ' and is not re-derived from a stored percentage, so taxes and net are recalculated
            ' against the old discount amount.
            For Each MyRoom As DataRow In dr
                MyRoom("ApplicableTariff") = Round(ApplicableTariff)
                DoRowWiseTaxCalculations(MyRoom)
            Next

            SetRoomDetails(Nothing)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the form-level tax and net amount from label text. Extra tariff joins the tax base
    ''' only when ApplyTaxesOnExtraGuest is set. The luxury and service tax are each charged on the
    ''' base less the discount or on the full base, depending on their own setting.
    ''' </summary>
    Private Sub DoTaxCalculations()
        Try
            Dim TempApplicableTarrif As Double = Val(lblApplicableTariff.Text)

            If objSetting.ApplyTaxesOnExtraGuest Then
                TempApplicableTarrif += Val(lblExtraTariff.Text)
            End If

            Dim TempLuxaryTaxAmount As Double = 0
            Dim TempServiceTaxAmount As Double = 0


            If objSetting.LTOnDiscountedAmount Then
                TempLuxaryTaxAmount = GetTaxAmount(TempApplicableTarrif - Val(lblDiscount.Text), AppENUMS.TaxGroupID.LT)
            Else
                TempLuxaryTaxAmount = GetTaxAmount(TempApplicableTarrif, AppENUMS.TaxGroupID.LT)
            End If

            If objSetting.STOnDiscountedAmount Then
                TempServiceTaxAmount = GetTaxAmount(TempApplicableTarrif - Val(lblDiscount.Text), AppENUMS.TaxGroupID.ST)
            Else
                TempServiceTaxAmount = GetTaxAmount(TempApplicableTarrif, AppENUMS.TaxGroupID.ST)
            End If

            ' The tax label shows the unrounded sum of both taxes; only the net amount is rounded.
            lblTax.Text = TempServiceTaxAmount + TempLuxaryTaxAmount

            ' Net always includes the extra tariff, even when it was left out of the tax base. For
            ' example, with tariff 2000, extra 500, discount 250 and extra excluded from tax, the
            ' taxes use 2000 or 1750, but net starts from 2250.
            lblNetAmount.Text = Round(Val(lblApplicableTariff.Text) + Val(lblExtraTariff.Text) - Val(lblDiscount.Text) + TempServiceTaxAmount + TempLuxaryTaxAmount, objSetting.NetAmountRoundTypeID, objSetting.NetAmountRoundingDigits)

            ttReservation.SetToolTip(lblTax, "Service Tax : " & TempServiceTaxAmount & vbCrLf & " Luxury Tax : " & TempLuxaryTaxAmount & "")

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same calculation as DoTaxCalculations, but on one detail row's columns, and writes
    ''' LuxaryTax, ServiceTax and NetAmount back into that row. Each pricing edit above calls it
    ''' after changing a row so these columns match the row's tariff and discount.
    ''' </summary>
    Private Sub DoRowWiseTaxCalculations(ByRef ReservationRow As DataRow)
        Try

            If ReservationRow Is Nothing Then Exit Sub

            ' Val guards against DBNull or text in the tariff column.
            Dim ApplicableTariff As Double = Val(ReservationRow("ApplicableTariff"))

            If objSetting.ApplyTaxesOnExtraGuest Then
                ApplicableTariff += Val(ReservationRow("ExtraGuestTarrif"))
            End If

            Dim TempServiceTaxAmount As Double = 0
            Dim TempLuxaryTaxAmount As Double = 0

            If objSetting.LTOnDiscountedAmount Then
                TempLuxaryTaxAmount = GetTaxAmount(ApplicableTariff - Val(ReservationRow("DiscountAmount")), AppENUMS.TaxGroupID.LT)
            Else
                TempLuxaryTaxAmount = GetTaxAmount(ApplicableTariff, AppENUMS.TaxGroupID.LT)
            End If

            If objSetting.STOnDiscountedAmount Then
                TempServiceTaxAmount = GetTaxAmount(ApplicableTariff - Val(ReservationRow("DiscountAmount")), AppENUMS.TaxGroupID.ST)
            Else
                TempServiceTaxAmount = GetTaxAmount(ApplicableTariff, AppENUMS.TaxGroupID.ST)
            End If

            ReservationRow("LuxaryTax") = TempLuxaryTaxAmount
            ReservationRow("ServiceTax") = TempServiceTaxAmount

            ' As in the label version, ExtraGuestTarrif always counts toward net, whatever
            ' ApplyTaxesOnExtraGuest says.
            Dim dresult As Double = Val(ReservationRow("ApplicableTariff")) + Val(ReservationRow("ExtraGuestTarrif")) + TempServiceTaxAmount + TempLuxaryTaxAmount - Val(ReservationRow("DiscountAmount"))

            ReservationRow("NetAmount") = Round(dresult, objSetting.NetAmountRoundTypeID, objSetting.NetAmountRoundingDigits)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Focus (System.Windows.Forms.Control)"
    Private Sub GotFocusForTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBookingName.GotFocus, _
        txtCity.GotFocus, txtEmail.GotFocus, txtGuestAddress.GotFocus, txtMobileNumber.GotFocus, txtReservationNarration.GotFocus, _
        txtZipCode.GotFocus, lblArrivalDate.GotFocus
        Skin.SetHoverColor(sender, Skin20.FocusType.GotFocus)
    End Sub

    Private Sub LostFocusForTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBookingName.LostFocus, _
        txtCity.LostFocus, txtEmail.LostFocus, txtGuestAddress.LostFocus, txtMobileNumber.LostFocus, txtReservationNarration.LostFocus, _
        txtZipCode.LostFocus, lblArrivalDate.LostFocus
        Skin.SetHoverColor(sender, Skin20.FocusType.LostFocus)
    End Sub

    Private Sub GotFocusForNumericUpDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAdults.GotFocus, nudChildren.GotFocus, nudRoomCount.GotFocus, nudStay.GotFocus
        Dim thisObject As NumericUpDown = CType(sender, NumericUpDown)
        thisObject.BackColor = Skin.MySkin.TextGotFocusColor
        ' Highlights the first two characters so typing replaces a short value at once.
        thisObject.Select(0, 2)
    End Sub

    Private Sub LostFocusForNumericUpDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAdults.LostFocus, nudChildren.LostFocus, nudRoomCount.LostFocus, nudStay.LostFocus
        Dim thisObject As NumericUpDown = CType(sender, NumericUpDown)
        thisObject.BackColor = Skin.MySkin.TextLostFocusColor
        ' Leaving the stay box moves the departure date. For example, 3 nights puts it three days
        ' after arrival. The label text and the Tag are both computed from the arrival label's
        ' Tag, which holds the full date.
        If sender.Equals(nudStay) Then
            ' The label uses "dd MMM", which has no year, while the Tag below keeps the full date.
            lblDepatureDate.Text = Format(CDate(lblArrivalDate.Tag).AddDays(nudStay.Value), "dd MMM")
            lblDepatureDate.Tag = CDate(lblArrivalDate.Tag).AddDays(nudStay.Value)
        End If
    End Sub

#End Region

#Region "Options"

    ''' <summary>
    ''' Sends the acknowledgement by SMS and, if the stored address passes validation, by email with
    ''' a CC prompt and the ReservationForm.pdf path as attachment. Contact details come from the
    ''' first master row, and the send stops only when both are empty.
    ''' </summary>
    Private Sub SendMail(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSendMailandSMS.Click
        Try
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub

            ' Expired, cancelled and no-show reservations get no acknowledgement.
            If lblReservationTypeDisplay.Tag = ReservationType.AUTO_EXPIRED Or lblReservationTypeDisplay.Tag = ReservationType.CANCELED Or lblReservationTypeDisplay.Tag = ReservationType.NO_SHOW Then Exit Sub

            Dim objConfirm As New MessageBox2("Confirm Reservation via Email and or SMS?", "Acknowledgement", MessageBox2.MessageIcons.Question, , 5, , True)
            objConfirm.ShowDialog()
            If objConfirm.GetResults = MyReturnType.CANCEL_BUTTON_PRESSED Then Exit Sub

            Dim SendTo As String = _dtMasterTable.Rows(0)("EMailAddress").ToString
            Dim SendToMobile As String = _dtMasterTable.Rows(0)("MobileNumber").ToString
            If SendToMobile = Nothing And SendTo = Nothing Then Exit Sub

            ShowWait(objWaiting, True, "Please Wait ...")
            Dim Body As String

            Body = GetReportString(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString)


            With New Messenger20
                ' Because the test uses Or, any non-empty mobile number is sent the SMS whatever
                ' its length.
                If (SendToMobile.Length >= 10 Or SendToMobile <> Nothing) Then
                    .SendSMS(SendToMobile, objSetting.SMSMessageText)
                End If

                ' An invalid email ends the send here, after any SMS has already gone, and hides
                ' the wait screen first since the closing call below is skipped.
                If Not (ValideteEmailAddress(SendTo)) Then
                    ShowWait(objWaiting, False, "Please Wait ...")
                    Exit Sub
                Else
                    With New SingleLineInput("Mail CC to...")
                        .ShowDialog()
                        If .GetResult.ReturnString <> Nothing Then
                            ' CC addresses are appended to the recipient list with a comma.
                            SendTo &= "," & .GetResult.ReturnString
                        End If
                    End With
                End If

                Dim Path As String = GetApplicationPath() & "ReservationForm.pdf"

                .SendMail(SendTo, "Reservation Acknowledgement", Body, Path)
            End With

            ShowWait(objWaiting, False, "Please Wait ...")

            Dim objMsg As New MessageBox2("Reservation Acknowledgement Sent Successfully.", "Acknowledgement", MessageBox2.MessageIcons.Info, _BEEP, 10)

            objMsg.ShowDialog()

        Catch ex As Exception
            ' Hides the wait screen so a failure does not leave it showing.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Checked-in reservations print an invoice or estimate through Analysis. Other live
    ''' reservations print the same report string used for mail, and only when it is non-empty.
    ''' </summary>
    Private Sub PrintReservation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrint.Click
        Try
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub

            ' Expired, cancelled and no-show reservations are not printed.
            If lblReservationTypeDisplay.Tag = ReservationType.AUTO_EXPIRED Or lblReservationTypeDisplay.Tag = ReservationType.CANCELED Or lblReservationTypeDisplay.Tag = ReservationType.NO_SHOW Then Exit Sub

            ShowWait(objWaiting, True, "Please Wait ...")
            If lblReservationTypeDisplay.Tag = ReservationType.DIRECT_CHECK_INN Or lblReservationTypeDisplay.Tag = ReservationType.CHECK_INN_FROM_RESERVATION Then
                Dim IsEstimate As Boolean = True
                ' A checked-out stay prints its invoice; any other stay prints an estimate.
                If _dtMasterTable.Rows(0)("IsCheckedOut") = True Then IsEstimate = False
                Dim objAnalysis As New Analysis
                objAnalysis.PrintInvoice(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString, True, IsEstimate)
            Else
                Dim Body As String
                Body = GetReportString(_dtMasterTable.Rows(0)("ReservationMAutoID").ToString)
                If Not Body = Nothing Then
                    MyBrowserPrint10.Print(Body, True)
                End If
            End If
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ' Hides the wait screen before reporting the error.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub

#End Region

End Class
