' Handles the reservation form's icon panel. A toggle label shows or hides the panel, and one
' click handler routes each icon label to its action and then collapses the panel. Merging moves
' the source reservation's detail, billing, guest and accounting rows onto the destination in one
' batched statement and soft-deletes the source master. Several actions read the first row of
' _dtMasterTable, so they need the master table to be loaded first.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects


Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; Nothing passes
    ''' through as Nothing.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Moves everything held under SourceAutoID to DestinationAutoID and returns True; any failure
    ''' is shown to the user and yields False. The year for the account lookup comes from
    ''' ReservationDateTime in the first row of _dtMasterTable, so that table must hold a row.
    ''' </summary>
    Private Function MergeReservation(ByVal SourceAutoID As String, ByVal DestinationAutoID As String, ByVal GuestName As String) As Boolean
        Try
            Dim Query As String = Nothing
            Dim strAccountsMAutoID As String = Nothing
            Dim dt As DataTable

            'Get DestinationAccountMAutoID
            Query = "SELECT AccountsMAutoID FROM ST_AccountsM WHERE IsDeleted=0 AND ReferenceAutoID='" & EscapeSql(DestinationAutoID) & "' AND YearID='" & GetYearID(CDate(_dtMasterTable.Rows(0).Item("ReservationDateTime")), LiveLine20Functions.DateTypes.YearID) & "'"
            dt = LiveLineD20.DLLObjects.DB.ExecuteQuery(Query, True)
            ' If several account masters match, the first row is used; with none,
            ' strAccountsMAutoID stays Nothing and the branch that moves the source's account
            ' master is taken.
            If dt.Rows.Count > 0 Then
                strAccountsMAutoID = dt.Rows(0).Item("AccountsMAutoID")
            End If

            'Start Query
            Query = "UPDATE tblReservationM SET IsDeleted=1 WHERE ReservationMAutoID='" & EscapeSql(SourceAutoID) & "'"

            'Update Reservation Details
            Query += ";UPDATE tblReservationD SET ReservationMAutoID='" & EscapeSql(DestinationAutoID) & "',GuestName='" & EscapeSql(GuestName) & "' WHERE ReservationMAutoID='" & EscapeSql(SourceAutoID) & "'"

            'Update Billing Details
            Query += ";UPDATE SL_BillingDetails SET ReferenceMAutoID='" & EscapeSql(DestinationAutoID) & "' WHERE ReferenceMAutoID='" & EscapeSql(SourceAutoID) & "'"

            'Update Guests Information
            Query += ";UPDATE tblGuestDetails SET ReservationMAutoID='" & EscapeSql(DestinationAutoID) & "' WHERE ReservationMAutoID='" & EscapeSql(SourceAutoID) & "'"

            'If Accounts is Effected
            If strAccountsMAutoID <> Nothing Then
                ' The source's vouchers join the destination's account master for that year.
                Query += ";UPDATE ST_AccountsM SET IsDeleted=1 WHERE ReferenceAutoID='" & EscapeSql(SourceAutoID) & "'"
                ' Every voucher line is repointed at the destination's master, so the soft-deleted
                ' source master is left with no lines.
                Query += ";UPDATE ST_AccountsD SET ReferenceKeyID='" & EscapeSql(DestinationAutoID) & "',AccountsMAutoID='" & EscapeSql(strAccountsMAutoID) & "' WHERE ReferenceKeyID='" & EscapeSql(SourceAutoID) & "'"
            Else
                ' Without one, the source's account master passes to the destination with its vouchers.
                Query += ";UPDATE ST_AccountsM SET ReferenceAutoID=@p0 WHERE ReferenceAutoID=@p1;UPDATE ST_AccountsD SET ReferenceKeyID=@p0 WHERE ReferenceKeyID=@p1"
            End If

            ' All statements go to the database in a single call; the destination and source IDs
            ' are passed in the same order as @p0 and @p1 appear in the no-account branch.
            LiveLineD20.DLLObjects.DB.Run(Query, DestinationAutoID, SourceAutoID)

            Return True
        Catch ex As Exception
            ShowError(Err)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shared click handler for the four icon labels, dispatching on the sender's Name. Forcing Tag
    ''' to "-1" makes ShowHideIcons take its hide branch, so the panel collapses after every action.
    ''' </summary>
    Private Sub LoadSubMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSplitReservation.Click, lblReservationOperation.Click, lblReservationMerge.Click, lblVoucherTransfer.Click
        Try
            Dim objMyLabel As Label

            objMyLabel = CType(sender, Label)
            Select Case objMyLabel.Name
                Case "lblSplitReservation"
                    SplitReservation()
                Case "lblReservationMerge"
                    MeregeReservations()
                Case "lblReservationOperation"
                    DoReservationOperation()
                Case "lblVoucherTransfer"
                    DoVoucherTransfer()
            End Select
            lblShowHide.Tag = "-1"
            ShowHideIcons(Nothing, Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub DoVoucherTransfer()
        Try
            ' Without a loaded reservation ID no dialog opens.
            If _ReservationMAutoID = Nothing Then Exit Sub
            Dim objMyVoucherTransfer As New frmVoucherTransfer(_ReservationMAutoID)
            objMyVoucherTransfer.ShowDialog()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SplitReservation()
        Try
            If dgvRoomInformation.RowCount = 0 Then Exit Sub
            ' Only checked-in reservations, direct or converted from a booking, can be split;
            ' every other type exits here.
            Select Case CType(lblReservationTypeDisplay.Tag, AppENUMS.ReservationType)
                Case AppENUMS.ReservationType.DIRECT_CHECK_INN, AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION
                    Dim dt As DataTable
                    Dim strQuery As String = LoadQuery.GetQuery(AppENUMS.Query.CHECK_OUT_LOAD_OCCUPIED_ROOMS)
                    ' The stored query is a template, and its placeholders are replaced as plain
                    ' text with the reservation ID and the occupied status number.
                    strQuery = strQuery.Replace("varReservationMAutoID", _dtMasterTable.Rows(0).Item("ReservationMAutoID").ToString)
                    strQuery = strQuery.Replace("varRoomStatusID", CStr(AppENUMS.RoomStatusID.OCCUPIED))
                    dt = LiveLineD20.DLLObjects.DB.ExecuteQuery(strQuery, True)
                    ' Splitting needs at least two occupied rooms. For a single-room stay the
                    ' count is 1, so the routine stops before asking for authorisation.
                    If dt.Rows.Count <= 1 Then Exit Sub
                    Dim MyAuth As New LiveLineD20.Authentication(LiveLineD20.DLLObjects.Authentication.AppModuleName.DRAVONIX_SPLITRESERVATION, True)
                    MyAuth.ShowDialog()
                    Dim objResults As LiveLineD20.Authentication.MyResults
                    objResults = MyAuth.GetResults
                    ' A NONE result from the authentication dialog is treated as a refusal, so the
                    ' split form never opens.
                    If objResults.ReturnType = MyReturnType.NONE Then Exit Sub
                    Dim objSplit As New frmCheckOut(_dtMasterTable.Rows(0).Item("ReservationMAutoID"), frmCheckOut.OperationMode.SPLIT_RESERVATION)
                    objSplit.ShowDialog()
                    Dim SplitResult As frmCheckOut.MyValue
                    SplitResult = objSplit.GetResults
                    ' When the split form reports REFRESH_CLOSE, this form closes as well.
                    If SplitResult._ReturnType = MyReturnType.REFRESH_CLOSE Then
                        Me.Close()
                    End If
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    Private Sub ShowHideIcons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblShowHide.Click
        Try
            ' Tag holds the panel's next action: "1" shows it and "-1" hides it. Each branch flips
            ' Tag to the opposite value and updates the glyph text and tooltip to match. Any other
            ' Tag value leaves the panel unchanged.
            Select Case lblShowHide.Tag
                Case "1"
                    pnlIcons.Visible = True
                    lblShowHide.Tag = "-1"
                    lblShowHide.Text = "4"
                    ttReservation.SetToolTip(lblShowHide, "Hide Icons [Home]")
                Case "-1"
                    pnlIcons.Visible = False
                    lblShowHide.Tag = "1"
                    lblShowHide.Text = "3"
                    ttReservation.SetToolTip(lblShowHide, "Show Hidden Icons [Home]")
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub FormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

End Class
