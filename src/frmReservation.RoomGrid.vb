' Builds and maintains the reservation form's room grid from the in-memory detail table
' `_dtDetailTable`. SetRoomDetails filters that table, adds a category title and a combined tax to
' each row, binds the result to `dgvRoomInformation`, and then colours the rows and refreshes the
' payment totals. DoReservationOperation acts on the selected grid row through a cancellation
' dialog. It applies the chosen outcome to that night and to every later active night of the same
' room and category, and then calls SetRoomDetails again so the grid shows the edited rows.
Imports LiveLineD20

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region " Variables Methods & Properties "

#End Region


#Region " SetRoomDetails "
    ''' <summary>
    ''' Rebuilds the grid from `_dtDetailTable`, then reselects the first row whose category title
    ''' equals RoomCategoryTitle, if one is given.
    ''' </summary>
    Private Sub SetRoomDetails(ByVal Optional RoomCategoryTitle As String = Nothing)
        Try

            Dim dtfilteredRoomDetail As DataTable


            ' When the reservation is locked and `Setting2` is off, every row is shown, including
            ' deleted and inactive ones. Otherwise only undeleted rows that are not shifted,
            ' no-show, canceled, canceled for upgrade or rescheduled are kept, with
            ' "RoomCategoryID" passed as the third argument.
            If _LockReservation = True And _Enivornment.Setting2 = False Then
                dtfilteredRoomDetail = DB.FilterDataTable(_dtDetailTable, "", "")
            Else
                dtfilteredRoomDetail = DB.FilterDataTable(_dtDetailTable, "IsDeleted=0 AND ReservationTypeID NOT IN (" & ReservationType.SHIFTED & "," & ReservationType.NO_SHOW & "," & ReservationType.CANCELED_AGAINST_ROOM_UPGRADE & "," & ReservationType.CANCELED & "," & ReservationType.RESCHEDULED & ")", "RoomCategoryID")
            End If

            ' These two columns are filled only in the loop below, so the grid can sort and
            ' display by category title and show one tax figure.
            dtfilteredRoomDetail.Columns.Add("RoomCategoryTitle")
            dtfilteredRoomDetail.Columns.Add("Tax", Type.GetType("System.Double"))

            Dim drCategory() As DataRow = dtfilteredRoomDetail.Select()

            For Each row As DataRow In drCategory

                row("RoomCategoryTitle") = objBuffer.GetCaption(objBuffer.GetRoomCategory, "RoomCategoryID", row("RoomCategoryID"), "CategoryTitle", True)

                ' Tax is the sum of the three tax fields read with Val, so a text value that does
                ' not start with a number adds 0. For example, 5 + 2.5 + 10 gives 17.5.
                row("Tax") = (Val(row("LuxaryTax")) + Val(row("ServiceTax")) + Val(row("ServiceCharge")))

            Next


            ' Rows are grouped by category title, with nights in arrival order inside each group.
            dtfilteredRoomDetail.DefaultView.Sort = "RoomCategoryTitle,ArrivalDateTime"

            dgvRoomInformation.DataSource = dtfilteredRoomDetail

            ' The night count always uses the active-row filter, even when the unfiltered table is
            ' shown. For example, 3 active rows plus 1 canceled row gives "3 Night(s)".
            lblcolArrivaleDate.Text = dtfilteredRoomDetail.Select("IsDeleted=0 AND ReservationTypeID NOT IN (" & ReservationType.SHIFTED & "," & ReservationType.CANCELED & "," & ReservationType.RESCHEDULED & "," & ReservationType.NO_SHOW & "," & ReservationType.CANCELED_AGAINST_ROOM_UPGRADE & ")", "").Length & " Night(s)"


            If RoomCategoryTitle <> Nothing Then


                For Each row As DataGridViewRow In dgvRoomInformation.Rows
                    ' Only the first matching row becomes current, because the loop exits on it.
                    If row.Cells("colRoomCategoryTitle").Value = RoomCategoryTitle.ToString Then
                        dgvRoomInformation.CurrentCell = dgvRoomInformation.Item("colRoomCategoryTitle", row.Index)
                        dgvRoomInformation.CurrentRow.Selected = True
                        Exit For
                    End If

                Next

            End If
            ' Colouring and ordering run before the empty check, so they also run on an empty
            ' grid.
            SetColourToGrid()
            SetDisplayOrder()


            ' With no rows, the amount labels are zeroed and the sub returns, so payment
            ' calculation and category selection are skipped.
            If dgvRoomInformation.Rows.Count = 0 Then
                lblTotalNetAmount.Text = 0
                lblReceivedAmount.Text = 0
                lblRemainingAmount.Text = 0
                lblRemainingAmount.Tag = 0
                Exit Sub
            End If
            CalculatePayment()

            SelectRoomCategory(Nothing, Nothing)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Set colour to grid "
    ''' <summary>
    ''' Sets the back colour of each grid row from its reservation type. Rows of any other type keep
    ''' their default colour.
    ''' </summary>
    Private Sub SetColourToGrid()
        Try
            Dim RType As ReservationType
            For Each row As DataGridViewRow In dgvRoomInformation.Rows
                RType = Val(row.Cells("colReservationTypeID").Value)
                Select Case RType
                    ' Booking and pre-checkout rows are yellow only when their room status is
                    ' checked out or canceled.
                    Case ReservationType.PRE_CHECKOUT, ReservationType.BOOKING
                        Select Case CInt(row.Cells("colRoomStatusID").Value)
                            Case RoomStatusID.CHECK_OUTED, RoomStatusID.CANCELED
                                row.DefaultCellStyle.BackColor = MyYellow
                        End Select
                    ' Canceled, no-show and upgrade-canceled rows are red whatever their room
                    ' status is.
                    Case ReservationType.CANCELED, ReservationType.NO_SHOW, ReservationType.CANCELED_AGAINST_ROOM_UPGRADE
                        row.DefaultCellStyle.BackColor = MyRed
                End Select

            Next
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region " DoReservationOperation "
    ''' <summary>
    ''' Lets the user cancel, mark as no-show, remove, reschedule or upgrade the selected night and
    ''' all later active nights of the same room. The changes are made to the rows of
    ''' `_dtDetailTable`.
    ''' </summary>
    Private Sub DoReservationOperation()
        Dim fCancelReserv As frmCancelReservation = Nothing
        Try
            Dim dr() As DataRow

            If dgvRoomInformation.RowCount = 0 Then
                Exit Sub
            End If

            ' Users without the reservation-cancellation right leave here before any dialog is
            ' created.
            If ApplicationEssential.CheckAccessRight(AccessRights.RESERVATION_CANCELLATION, False, False) = False Then
                Exit Sub
            End If

            Dim ReserverDAutoID As String = dgvRoomInformation.Item("colReservationDAutoID", dgvRoomInformation.CurrentRow.Index).Value.ToString
            Dim RoomTitle As String = dgvRoomInformation.Item("colRoomTitle", dgvRoomInformation.CurrentRow.Index).Value.ToString
            ' The selected row must still exist undeleted in `_dtDetailTable`, with a room status
            ' other than checked out or canceled. Its first match, dr(0), supplies the arrival
            ' date, room and category for the later selection.
            dr = _dtDetailTable.Select("ReservationDAutoID='" & ReserverDAutoID & "' AND IsDeleted=0 AND RoomStatusID NOT IN (" & RoomStatusID.CHECK_OUTED & "," & RoomStatusID.CANCELED & ")")
            If dr.Length = 0 Then
                Exit Sub
            End If


            fCancelReserv = New frmCancelReservation(RoomTitle)


            ' Advance bookings and pre-check-ins open the dialog with "-" instead of the room
            ' title. Inactive types return before any dialog is shown, and the Finally block
            ' disposes the instance created above.
            Select Case CType(Val(dgvRoomInformation.Item("colReservationTypeID", dgvRoomInformation.CurrentRow.Index).Value), ReservationType)
                Case ReservationType.ADVANCEBOOKING
                    fCancelReserv.Dispose()
                    fCancelReserv = New frmCancelReservation("-")
                    fCancelReserv.ShowDialog()

                Case ReservationType.PRE_CHECKIN
                    fCancelReserv.Dispose()
                    fCancelReserv = New frmCancelReservation("-")
                    fCancelReserv.ShowDialog()
                Case ReservationType.BOOKING
                    fCancelReserv.Dispose()
                    fCancelReserv = New frmCancelReservation(RoomTitle)
                    fCancelReserv.ShowDialog()
                Case ReservationType.PRE_RESERVATION
                    fCancelReserv.Dispose()
                    fCancelReserv = New frmCancelReservation(RoomTitle)
                    fCancelReserv.ShowDialog()
                Case ReservationType.PRE_CHECKOUT
                    fCancelReserv.Dispose()
                    fCancelReserv = New frmCancelReservation(RoomTitle)
                    fCancelReserv.ShowDialog()
                Case ReservationType.CANCELED, ReservationType.NO_SHOW, ReservationType.RESCHEDULED, ReservationType.SHIFTED, ReservationType.CANCELED_AGAINST_ROOM_UPGRADE
                    Exit Sub
            End Select

            Dim ReturnValue As frmCancelReservation.MyValue


            ReturnValue = fCancelReserv.GetResults

            ' Answering No leaves every row unchanged.
            If ReturnValue._ReturnType = DLLObjects.MyReturnType.No Then
                Exit Sub
            End If

            ' Selects every active, not checked-out or canceled row of the same room title and
            ' category arriving on or after the selected night. For example, choosing night 2 of a
            ' four-night stay affects nights 2, 3 and 4. Quotes in the room title are doubled so
            ' the filter string stays valid.
            dr = _dtDetailTable.Select("IsDeleted=0 AND ReservationTypeID NOT IN (" & ReservationType.SHIFTED & "," & ReservationType.NO_SHOW & "," & ReservationType.CANCELED_AGAINST_ROOM_UPGRADE & "," & ReservationType.CANCELED & "," & ReservationType.RESCHEDULED & ") AND RoomStatusID NOT IN (" & RoomStatusID.CHECK_OUTED & "," & RoomStatusID.CANCELED & ") AND ArrivalDateTime>='" & dr(0).Item("ArrivalDateTime") & "' AND RoomTitle='" & dr(0).Item("RoomTitle").ToString.Replace("'", "''") & "' AND RoomCategoryID=" & dr(0).Item("RoomCategoryID") & "")

            If dr.Length = 0 Then
                Exit Sub
            End If

            Dim ReservationDAutoIDs As String = Nothing
            For Each row As DataRow In dr
                ' Each ID is quoted and doubled-quote escaped, with a comma prefixed. For example,
                ' two rows give ",'A1','A2'", and the Remove below strips the leading comma.
                ReservationDAutoIDs &= ",'" & row.Item("ReservationDAutoID").ToString.Replace("'", "''") & "'"
            Next

            ' dr is non-empty at this point, so ReservationDAutoIDs is never Nothing here.
            ReservationDAutoIDs = ReservationDAutoIDs.Remove(0, 1)

            ReturnValue = fCancelReserv.GetResults

            Select Case ReturnValue._ReturnOperationValue
                Case frmCancelReservation.ReservationOperation.CANCEL

                    ' Any undeleted billing detail referencing one of the affected IDs blocks the
                    ' operation for all of them, and no row is changed.
                    If DB.GetRowCount("SL_BillingDetails", "IsDeleted=0 AND ReferenceDAutoID IN (" & ReservationDAutoIDs & ")") > 0 Then
                        Dim msg As New MessageBox2("Billing Details Found," & vbNewLine & "Room Cannot be Canceled", "Reservation", MessageBox2.MessageIcons.Warning, _BEEP, MessegeBoxTimeOut, Nothing, False)
                        msg.ShowDialog()
                        Exit Sub
                    End If

                    For Each row As DataRow In dr

                        ' A canceled night gets status OPEN and the narration entered in the
                        ' dialog.
                        row("ReservationTypeID") = ReservationType.CANCELED
                        row("RoomStatusID") = RoomStatusID.OPEN
                        row("Narration") = fCancelReserv.GetResults._ReturnNarration

                    Next


                Case frmCancelReservation.ReservationOperation.NO_SHOW

                    If DB.GetRowCount("SL_BillingDetails", "IsDeleted=0 AND ReferenceDAutoID IN (" & ReservationDAutoIDs & ")") > 0 Then
                        Dim msg As New MessageBox2("Billing Details Found," & vbNewLine & "Room Cannot be Canceled", "Reservation", MessageBox2.MessageIcons.Warning, _BEEP, MessegeBoxTimeOut, Nothing, False)
                        msg.ShowDialog()
                        Exit Sub
                    End If

                    For Each row As DataRow In dr

                        ' A no-show is recorded like a cancellation, but with the NO_SHOW type.
                        row("ReservationTypeID") = ReservationType.NO_SHOW
                        row("RoomStatusID") = RoomStatusID.OPEN
                        row("Narration") = fCancelReserv.GetResults._ReturnNarration
                    Next
                Case frmCancelReservation.ReservationOperation.REMOVE

                    If DB.GetRowCount("SL_BillingDetails", "IsDeleted=0 AND ReferenceDAutoID IN (" & ReservationDAutoIDs & ")") > 0 Then
                        Dim msg As New MessageBox2("Billing Details Found," & vbNewLine & "Room Cannot be Canceled", "Reservation", MessageBox2.MessageIcons.Warning, _BEEP, MessegeBoxTimeOut, Nothing, False)
                        msg.ShowDialog()
                        Exit Sub
                    End If
                    For Each row As DataRow In dr
                        ' Remove flags the rows as deleted instead of changing their reservation
                        ' type, so the active filters above drop them.
                        row("IsDeleted") = True
                        row("RoomStatusID") = RoomStatusID.OPEN
                        row("Narration") = fCancelReserv.GetResults._ReturnNarration
                    Next
                Case frmCancelReservation.ReservationOperation.ROOM_UPDRADE
                    ' A room upgrade has no billing check, so billed nights can still be marked as
                    ' canceled against the upgrade.
                    For Each row As DataRow In dr
                        row("ReservationTypeID") = ReservationType.CANCELED_AGAINST_ROOM_UPGRADE
                        row("RoomStatusID") = RoomStatusID.OPEN
                        row("Narration") = fCancelReserv.GetResults._ReturnNarration
                    Next
                Case frmCancelReservation.ReservationOperation.RESCHEDULED


                    If DB.GetRowCount("SL_BillingDetails", "IsDeleted=0 AND ReferenceDAutoID IN (" & ReservationDAutoIDs & ")") > 0 Then
                        Dim msg As New MessageBox2("Billing Details Found," & vbNewLine & "Room Cannot be Canceled", "Reservation", MessageBox2.MessageIcons.Warning, _BEEP, MessegeBoxTimeOut, Nothing, False)
                        msg.ShowDialog()
                        Exit Sub
                    End If

                    ' A rescheduled night is excluded by the same active filters as a canceled
                    ' one.
                    For Each row As DataRow In dr
                        row("ReservationTypeID") = ReservationType.RESCHEDULED
                        row("RoomStatusID") = RoomStatusID.OPEN
                        row("Narration") = fCancelReserv.GetResults._ReturnNarration
                    Next
            End Select

            ' The grid is rebuilt with no category preselected, so it reflects the edited rows.
            SetRoomDetails(Nothing)

        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        Finally
            ' The dialog is disposed on every path, including early exits and errors.
            If fCancelReserv IsNot Nothing Then
                fCancelReserv.Dispose()
            End If
        End Try
    End Sub
#End Region

End Class
