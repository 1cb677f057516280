' A dialog that lists a reservation's rooms in a grid with a tick column and extends each ticked
' room by one day. The constructor stores the room table and reservation ID, FormLoad binds the
' grid, and clicking lblSelect runs ExtendStay. For each ticked room that is still free on the new
' arrival date, ExtendStay saves a one-day copy of the row, recalculating the amounts when the
' setting asks for it, and updates the reservation balance. The list is then reloaded for the same
' reservation ID, and the form closes once nothing is left to extend.
#Region "Imports"

Imports System.Text

Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

#End Region

Public Class frmExtendStay

#Region "Variable Declaration"

    ''' <summary>
    ''' Callers read this through GetResults. FormLoad sets its return type to None, and no other
    ''' code in this class changes it.
    ''' </summary>
    Private _MyReturnValue As MyValue
    Private _RoomsToExtend As DataTable

    Private _MySQL As String = Nothing
    ''' <summary>
    ''' Used only after an extend, to reload the room list. When the constructor gets no ID, the
    ''' reload is called with Nothing.
    ''' </summary>
    Private _ReservationMAutoID As String = Nothing

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The table is only stored here; the grid is bound to it in FormLoad.
    ''' </summary>
    Public Sub New(ByVal RoomsToExtend As DataTable, Optional ByVal ReservationMAutoID As String = Nothing)
        InitializeComponent()
        ApplySkin()

        _RoomsToExtend = RoomsToExtend
        _ReservationMAutoID = ReservationMAutoID

    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property GetResults() As MyValue
        Get
            Return _MyReturnValue
        End Get
    End Property


#End Region

#Region "Form Operations"

#Region "KeyBoard Operations"

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region


#Region "ApplySkin"

    Private Sub ApplySkin()
        Try
            Skin.SkinForm(Me)
            Skin.SkinTitle(lblTitle)
            Skin.SkinPanel(pnlMain)

            Skin.SkinGrid(dgvAvailableRooms)
            Skin.SkinCellHeader(lblRoomTitle)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region


#Region "FormLoad"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _MyReturnValue._ReturnType = MyReturnType.None

            ' The tick column is fixed at 25 and the room column gets the rest of the panel width,
            ' so the two columns together fill the panel.
            dgvAvailableRooms.Columns("colRoomToExtendOut").Width = 25
            dgvAvailableRooms.Columns("colMyRoom").Width = pnlMain.Width - 25

            dgvAvailableRooms.DataSource = _RoomsToExtend

            ' The label shows the grid's row count, so three bound rows read "3 Room(s)".
            lblRoomTitle.Text = dgvAvailableRooms.RowCount.ToString & " Room(s)"


        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region


#Region "Operations"

#Region "ExtendStay"

    ''' <summary>
    ''' Extends each ticked room by one day and counts the rooms saved. It gathers per-room errors,
    ''' reports both in one message, and then refreshes the list.
    ''' </summary>
    Private Sub ExtendStay(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSelect.Click


        Try

            ' Commits a pending checkbox edit, so the latest tick reaches RoomStatus in the table
            ' before the loop reads it.
            dgvAvailableRooms.EndEdit()

            If dgvAvailableRooms.RowCount = 0 Then
                Return
            End If

            ShowWait(objWaiting, True, "Please Wait ...")

            MyTodaysDate = DB.GetDateTime

            Dim dt As DataTable = dgvAvailableRooms.DataSource
            Dim IsRoomNotAvailable As Boolean = False
            _MySQL = Nothing

            Dim sbError As New StringBuilder
            Dim ExtendedCount As Integer = 0
            Dim sNotAvailableRooms As String = Nothing

            For Each dr As DataRow In dt.Rows

                Try

                    ' Only ticked rows are processed. Unticked rows are neither counted nor
                    ' reported.
                    If CBool(dr("RoomStatus")) = True Then

                        Dim objExtendedRoom As New ReservationD(dr)
                        ' The copy keeps all of the source row's values except its detail ID,
                        ' which is cleared before Update.
                        objExtendedRoom.ReservationDAutoID = Nothing

                        ' Both dates move forward by exactly one day, so a stay from day N to N+1
                        ' becomes N+1 to N+2.
                        objExtendedRoom.ArrivalDateTime = objExtendedRoom.ArrivalDateTime.AddDays(1)
                        objExtendedRoom.CheckOutDateTime = objExtendedRoom.CheckOutDateTime.AddDays(1)

                        Dim AvailableRooms As DataTable = objBuffer.GetAvailableRooms(objExtendedRoom.RoomCategoryID, FormatText(objExtendedRoom.ArrivalDateTime, FormatType.LocalShortDate))
                        ' Availability is matched on the exact room title. Single quotes are
                        ' doubled so that a title containing one doesn't break the Select filter.
                        Dim RoomToExtend As DataRow() = AvailableRooms.Select("RoomTitle='" + objExtendedRoom.RoomTitle.Replace("'", "''") + "'")

                        ' The message is set before the check, so a skipped room leaves it
                        ' showing. A skipped room adds no error text, so if every room is skipped
                        ' the result reads "No Room Extended".
                        objWaiting.SetMessage = "Room Not Available"
                        If RoomToExtend.Length = 0 Then
                            Continue For
                        End If

                        ' When this setting is off, every amount is carried over unchanged from
                        ' the source row.
                        If objSetting.RefreshRatesforExtendStay = True Then

                            ' Rates come from the tariff row for the room's category and for the
                            ' price list that applies on the new arrival date.
                            Dim r1 As DataRow = objBuffer.GetRow(objBuffer.GetTariff, "RoomCategoryID=" & objExtendedRoom.RoomCategoryID & " AND PriceListTitleID=" & GetCurrentPriceListID(objExtendedRoom.ArrivalDateTime) & "")
                            objExtendedRoom.ActualTariff = r1("ActualTariff")

                            Dim ApplicableTariff As Double = 0
                            ' The single-occupancy rate applies when adults plus children equals
                            ' 1.
                            If Val(objExtendedRoom.Adults) + Val(objExtendedRoom.Children) = 1 Then
                                ApplicableTariff = Val(r1("SingleOccupancyTariff"))
                            Else
                                ApplicableTariff = Val(r1("ActualTariff"))
                            End If

                            Dim ExtraGuestTariff As Double = 0

                            Dim dtCategory As DataRow = objBuffer.GetRow(objBuffer.GetRoomCategory, "RoomCategoryID=" & objExtendedRoom.RoomCategoryID & "")
                            ' Each guest count above the category default is charged at the extra
                            ' rate, and a negative difference counts as zero. For example, with
                            ' defaults of 2 adults and 1 child, a booking of 3 adults and 0
                            ' children at an adult rate of 500 gives 1×500 + 0 = 500.
                            If dtCategory("DefaultAdults") < objExtendedRoom.Adults OrElse dtCategory("DefaultChildren") < objExtendedRoom.Children Then
                                Dim Count As Integer = objExtendedRoom.Adults - dtCategory("DefaultAdults") : If Count < 0 Then Count = 0
                                ExtraGuestTariff = Count * Val(r1("AdditionalAdultTariff").ToString)

                                Count = objExtendedRoom.Children - dtCategory("DefaultChildren") : If Count < 0 Then Count = 0
                                ExtraGuestTariff += Count * Val(r1("AdditionalChildTariff").ToString)
                            End If

                            Dim TotalTariff As Double = ApplicableTariff
                            ' A zero applicable tariff on the source row zeroes every recalculated
                            ' amount, so the copy stays at zero.
                            If objExtendedRoom.ApplicableTariff = 0 Then
                                TotalTariff = 0
                                ApplicableTariff = 0
                                ExtraGuestTariff = 0
                            End If
                            ' TotalTariff is the tax base. Extra guests enter it only under this
                            ' setting, but NetAmount always adds ExtraGuestTariff.
                            If objSetting.ApplyTaxesOnExtraGuest = True Then TotalTariff += ExtraGuestTariff

                            Dim DiscountAmount As Double = 0
                            If objExtendedRoom.DiscountPercentage <> 0 Then
                                ' The discount base is ApplicableTariff plus ExtraGuestTariff, so 1000
                                ' tariff, 200 extra guest and 10% give 120 whether or not extra guests
                                ' are taxed. Without a percentage, the fixed amount from the
                                ' source row is kept.
                                DiscountAmount = ((ApplicableTariff + ExtraGuestTariff) * 0.01) * objExtendedRoom.DiscountPercentage
                            Else
                                DiscountAmount = objExtendedRoom.DiscountAmount
                            End If


                            Dim LuxaryTax As Double = 0
                            Dim ServiceTax As Double = 0
                            ' Each tax can be charged on the amount after discount, chosen
                            ' separately for each. For example, a total of 1000 with a discount of
                            ' 100 taxes 900 when the flag is on and 1000 when it is off.
                            If objSetting.LTOnDiscountedAmount = True Then
                                LuxaryTax = GetTaxAmount(TotalTariff - DiscountAmount, AppENUMS.TaxGroupID.LT)
                            Else
                                LuxaryTax = GetTaxAmount(TotalTariff, AppENUMS.TaxGroupID.LT)
                            End If

                            If objSetting.STOnDiscountedAmount = True Then
                                ServiceTax = GetTaxAmount(TotalTariff - DiscountAmount, AppENUMS.TaxGroupID.ST)
                            Else
                                ServiceTax = GetTaxAmount(TotalTariff, AppENUMS.TaxGroupID.ST)
                            End If

                            objExtendedRoom.ApplicableTariff = ApplicableTariff
                            objExtendedRoom.ExtraGuestTarrif = ExtraGuestTariff
                            objExtendedRoom.LuxaryTax = LuxaryTax
                            objExtendedRoom.ServiceTax = ServiceTax
                            objExtendedRoom.ServiceCharge = 0
                            ' For example, a tariff of 1000, LT of 100, ST of 50, extra guests of
                            ' 200 and a discount of 120 give 1230 before rounding.
                            objExtendedRoom.NetAmount = Round(ApplicableTariff + LuxaryTax + ServiceTax + ExtraGuestTariff - DiscountAmount, _
                                                              objSetting.NetAmountRoundTypeID, objSetting.NetAmountRoundingDigits)

                        End If


                        ' The count rises only after Update returns without throwing. A throw goes
                        ' to the Catch, which records the error.
                        objExtendedRoom.Narration = Nothing
                        objExtendedRoom.AuthenticationSignature = CurrentUser.LoginInfo.AuthenticationSignature
                        objExtendedRoom.Update()
                        ExtendedCount += 1


                        ' The parent reservation's balance is recalculated once for each extended
                        ' room, not once per click.
                        UpdateBalanceAmount(0, objExtendedRoom.ReservationMAutoID, True)

                        objWaiting.SetMessage = "Room Extended " + objExtendedRoom.RoomTitle

                    End If

                Catch ex As Exception
                    ' A failure on one room skips that room, its error is kept for the message
                    ' shown after the loop, and the loop goes on with the rest.
                    sbError.AppendLine(ex.Message)
                    Continue For
                End Try

            Next


            ShowWait(objWaiting, False, "Please Wait ...")

            ' This message says whether any room was extended and lists any errors.
            Dim sMessage As String = "No Room Extended"
            If ExtendedCount > 0 Then
                sMessage = "Room Extended"
            End If
            If sbError.Length > 0 Then
                sMessage &= vbCrLf & sbError.ToString
            End If
            Dim msgbox As New MessageBox2(sMessage, "Room Extend", MessageBox2.MessageIcons.miAlert)
            msgbox.ShowDialog()

            ' Rooms are reloaded from the stored reservation ID and the grid is rebound, which
            ' also clears the old ticks.
            _RoomsToExtend = LaoadRoomsToExtend(_ReservationMAutoID)

            dgvAvailableRooms.DataSource = _RoomsToExtend

            lblRoomTitle.Text = dgvAvailableRooms.RowCount.ToString & " Room(s)"

            If _RoomsToExtend.Rows.Count = 0 Then
                Me.Close()
            End If

        Catch ex As Exception
            ShowError(Err)
        End Try


    End Sub

#End Region

#Region "dgvAvailableRooms_CellEndEdit"

    ''' <summary>
    ''' Calls EndEdit on the whole grid after each cell edit, so a checkbox change reaches the bound
    ''' table.
    ''' </summary>
    Private Sub dgvAvailableRooms_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAvailableRooms.CellEndEdit
        dgvAvailableRooms.EndEdit()
    End Sub

#End Region

#End Region

#Region "DoubleClick"


    ''' <summary>
    ''' Sets every row to the opposite of the first row's tick. If the first row is ticked, all rows
    ''' are unticked, even when the other rows were mixed.
    ''' </summary>
    Private Sub RoomTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRoomTitle.Click


        Try
            Dim dt As DataTable = dgvAvailableRooms.DataSource
            If dt.Rows.Count = 0 Then
                Return
            End If

            Dim IsSelected As Boolean = dt.Rows(0)("RoomStatus")
            IsSelected = Not IsSelected
            For Each dr As DataRow In dt.Select()
                dr("RoomStatus") = IsSelected
            Next

            ' Assigns the same table back to the grid after the loop.
            dgvAvailableRooms.DataSource = dt


        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "CloseForm"

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Structure Declaration"

    ''' <summary>
    ''' Carries only the dialog's return type, which FormLoad sets to None.
    ''' </summary>
    Structure MyValue
        Dim _ReturnType As MyReturnType
    End Structure

#End Region

#End Region

End Class
