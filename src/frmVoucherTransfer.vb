' Lists voucher account rows from a stored query, optionally narrowed to one reservation's
' ReferenceKeyID, and lets the user tick rows and move their vouchers onto another open
' reservation. On load, SetaDataToGrid builds the query, fills each row's Voucher column with the
' display name of its VoucherTypeID, and binds the table to the grid. Clicking Transfer gathers
' the ticked ReferenceKeyID values into a quoted list, asks the user to pick a target reservation
' in a search dialog, and runs one UPDATE on ST_AccountsD. Caption labels toggle the grid's sort
' order, and the header checkbox ticks or clears every row.
Imports LiveLineD20
Imports System.Windows.Forms

Imports DravoNix.DefaultModule

Public Class frmVoucherTransfer

#Region " Class Variables "
    ''' <summary>
    ''' Reservation ID given to the constructor; when it is Nothing or empty the grid shows every
    ''' row the query returns.
    ''' </summary>
    Private _ReservationMAutoID As String = Nothing
#End Region

#Region " Constructor "
    Public Sub New(Optional ByVal ReservationMAutoID As String = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ApplySkin()
        ' Read only by SetaDataToGrid during Load, so the filter must be in place before the form
        ' is shown.
        _ReservationMAutoID = ReservationMAutoID
    End Sub

    Private Sub ApplySkin()
        Try
            'SKINNING
            DLLObjects.Skin.SkinForm(Me)
            DLLObjects.Skin.SkinTitle(lblTitle)
            DLLObjects.Skin.SkinPanel(pnlMain)
            DLLObjects.Skin.SkinGrid(dgvVoucherTransfer)

            DLLObjects.Skin.SkinCellHeader(lblCaptionGuestName)
            DLLObjects.Skin.SkinCellHeader(lblCaptionAmount)
            DLLObjects.Skin.SkinCellHeader(lblCaptionVoucher)
            DLLObjects.Skin.SkinCellHeader(lblCheckGuest)

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Form Evens "
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetaDataToGrid()
        Catch ex As Exception
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, _
                     Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub SetaDataToGrid()
        Try
            Dim strQuery As String = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.VOUCHER_TRANSFER_ACCOUNT_DETAILS)
            ' VB treats Nothing and an empty string as equal here, so an empty ID also loads the
            ' unfiltered list.
            If _ReservationMAutoID <> Nothing Then
                ' The query text carries a varCondition placeholder that becomes an extra AND
                ' clause, with single quotes doubled, so ab'c is sent as 'ab''c'.
                strQuery = strQuery.Replace("varCondition", " AND ReferenceKeyID='" & _ReservationMAutoID.Replace("'", "''") & "'")
            Else
                strQuery = strQuery.Replace("varCondition", "")
            End If
            ShowWait(objWaiting, True)
            Dim dtReservation As DataTable = DLLObjects.DB.ExecuteQuery(strQuery, True)
            ShowWait(objWaiting, False)
            ' With no rows the grid is left unbound and shows nothing.
            If dtReservation.Rows.Count = 0 Then
                ShowWait(objWaiting, False)
                Exit Sub
            End If
            Dim ACObj As New AccountsLib("")
            'Fetching Voucher Values.
            Dim dtAccountSubtypes As DataTable = ACObj.VoucherTypes
            Dim dtDataRows() As DataRow = dtReservation.Select()
            For i As Integer = 0 To dtDataRows.Length - 1
                Dim drDataRow As DataRow = dtDataRows(i)
                ' Takes the first voucher type whose ValueColumn matches; if there is no match,
                ' indexing (0) throws and the Catch reports it before the grid is bound.
                Dim drAccountSubtype() As DataRow = dtAccountSubtypes.Select("ValueColumn='" & drDataRow("VoucherTypeID").ToString & "'")
                drDataRow("Voucher") = drAccountSubtype(0)("DisplayColumn").ToString
            Next
            If dtReservation.Rows.Count = 0 Then
                ShowWait(objWaiting, False)
                Exit Sub
            End If
            ' Binding happens only after every Voucher cell is filled, so the grid never shows raw
            ' type IDs.
            dgvVoucherTransfer.DataSource = dtReservation
        Catch ex As Exception
            ShowWait(objWaiting, False)
            ShowError(Err)
        End Try
    End Sub

    Private Sub VoucherTransfer(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTransfer.Click
        Try
            Dim strVoucherTransfer As String = Nothing
            Dim dtReservation As DataTable
            Dim strQuery As String
            If dgvVoucherTransfer.RowCount = 0 Then Exit Sub

            ' Ticked rows with IDs 5 and 7 build ",'5','7'"; the leading comma is dropped below,
            ' which leaves the list '5','7' for the IN clause.
            For Each dgrVoucherTransfer As DataGridViewRow In dgvVoucherTransfer.Rows
                If CBool(dgrVoucherTransfer.Cells("colCheck").Value) = True Then
                    strVoucherTransfer = strVoucherTransfer & ",'" & dgrVoucherTransfer.Cells("colReferenceKeyID").Value.ToString.Replace("'", "''") & "'"
                End If
            Next
            ' Still Nothing only when no row is ticked, so no dialog opens.
            If strVoucherTransfer = Nothing Then
                Exit Sub
            Else
                If strVoucherTransfer.StartsWith(",") = True Then
                    strVoucherTransfer = strVoucherTransfer.Remove(0, 1)
                End If
                ' Candidate targets are reservations that are not deleted or checked out and whose
                ' ReservationTypeID is 3 or 4, listed by guest name and then reservation number.
                dtReservation = DLLObjects.DB.ExecuteQuery("SELECT GuestName,ReservationNumber,ReservationMAutoID FROM tblReservationM WHERE IsDeleted=0 AND ReservationTypeID IN (3,4) AND IsCheckedOut=0 ORDER BY GuestName,ReservationNumber", True)
                If dtReservation.Rows.Count = 0 Then Exit Sub
            End If
            Dim ObjSearchReservation As New ShowSearch("Select Guest or Reservation", dtReservation, "Reservation Number", "Guest Name", "ReservationMAutoID", "ReservationNumber", "GuestName")
            ObjSearchReservation.ShowDialog()
            With ObjSearchReservation.GetResults
                ' Cancelling the search leaves every voucher unchanged.
                If .ReturnType = DLLObjects.MyReturnType.Cancel Then Exit Sub
                ' The ID returned by the search dialog becomes the new ReferenceKeyID.
                Dim strID As String = ObjSearchReservation.GetResults.ReturnColumnID
                ' The vouchers of the ticked rows' ReferenceKeyID values move to the picked
                ' reservation, under its account master for the voucher's year when it has one.
                strQuery = "UPDATE ST_AccountsD SET ReferenceKeyID='" & strID.Replace("'", "''") & "',AccountsMAutoID=ISNULL((SELECT AccountsMAutoID FROM ST_AccountsM WHERE ReferenceAutoID='" & strID.Replace("'", "''") & "' AND YearID=ST_AccountsD.YearID AND IsDeleted=0),AccountsMAutoID) WHERE ReferenceKeyID IN (" & strVoucherTransfer & ")"
                ' The grid is not reloaded afterwards, so moved rows stay visible until the form
                ' is opened again.
                DLLObjects.DB.ExecuteQuery(strQuery, True)
                Dim mbShowMessage As New MessageBox2("Voucher Transfered Successfully.", "Voucher Transfer", MessageBox2.MessageIcons.Information, False)
                mbShowMessage.ShowDialog()
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub CheckAllGuest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCheck.CheckedChanged
        Try
            ' Copies the header checkbox state to every row, including rows already ticked by
            ' hand.
            For Each dgrVoucherTransfer As DataGridViewRow In dgvVoucherTransfer.Rows
                dgrVoucherTransfer.Cells("colCheck").Value = ChkCheck.Checked
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each cell content click, so the checkbox cell's edit is committed at once and
    ''' colCheck.Value matches the tick when Transfer reads it.
    ''' </summary>
    Private Sub EndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVoucherTransfer.CellContentClick
        lblStatus.Text = Nothing
        dgvVoucherTransfer.EndEdit()
    End Sub

#End Region

#Region " Methods "
    Private Sub SortGridByColumn(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaptionGuestName.Click, _
                                                                                             lblCaptionVoucher.Click, _
                                                                                             lblCaptionAmount.Click
        Try
            Dim lblCaption As Label = CType(sender, Label)
            Dim enmSortDirection As System.ComponentModel.ListSortDirection
            ' The label's Tag serves as a toggle: when it is 0 the sort is ascending and the Tag
            ' becomes 1, otherwise the sort is descending and the Tag goes back to 0.
            If lblCaption.Tag = 0 Then
                lblCaption.Tag = 1
                enmSortDirection = System.ComponentModel.ListSortDirection.Ascending
            Else
                lblCaption.Tag = 0
                enmSortDirection = System.ComponentModel.ListSortDirection.Descending
            End If
            ' Maps each caption label to its grid column; the Amount caption sorts on
            ' colVoucherValue.
            Select Case lblCaption.Name
                Case "lblCaptionGuestName"
                    dgvVoucherTransfer.Sort(dgvVoucherTransfer.Columns("colGuestName"), enmSortDirection)
                Case "lblCaptionVoucher"
                    dgvVoucherTransfer.Sort(dgvVoucherTransfer.Columns("colVoucher"), enmSortDirection)
                Case "lblCaptionAmount"
                    dgvVoucherTransfer.Sort(dgvVoucherTransfer.Columns("colVoucherValue"), enmSortDirection)
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region " Command Button Events "
    ''' <summary>
    ''' Closes the form like Escape does; a transfer already run is not undone.
    ''' </summary>
    Private Sub FormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
#End Region

End Class
