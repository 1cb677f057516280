''' <summary>
''' The guests' ID records (tblGuestDetails, through GuestDetails) of one reservation: a grid of the
''' records and an editor for one of them.
''' </summary>
Public Class frmGuestDetails

    Private _ReservationMAutoID As String

    ''' <summary>
    ''' The record in the editor. One with no GuestDetailsAutoID makes the next Update insert a new
    ''' record.
    ''' </summary>
    Private _GuestDetails As GuestDetails

    Public Sub New(ByVal ReservationMAutoID As String)
        MyBase.New()
        InitializeComponent()
        ' It is stored before Load fires, because FormLoad's queries and every later UpdateData
        ' read it.
        _ReservationMAutoID = ReservationMAutoID
        ApplySkin()
    End Sub

    Private Sub ApplySkin()
        DLLObjects.Skin.SkinForm(Me)
        DLLObjects.Skin.SkinTitle(lblTitle)
        DLLObjects.Skin.SkinLogo(picLogo)
        DLLObjects.Skin.SkinPanel(pnlMain)
        DLLObjects.Skin.SkinGrid(dgvGuestDetails)
    End Sub

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The rooms of the reservation are the ones its tblReservationD rows hold.
            For Each Row As DataRow In LoadTable("SELECT DISTINCT RoomTitle FROM tblReservationD WHERE ReservationMAutoID=@ReservationMAutoID AND IsDeleted=0 ORDER BY RoomTitle").Rows
                cmbRoomTitle.Items.Add(Row("RoomTitle").ToString)
            Next
            ' AddNew runs before the grid is filled, so the editor opens on a blank record with
            ' the first listed room already selected.
            AddNew(Nothing, Nothing)
            SetDataToGrid()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>Runs a SELECT that takes the reservation's key as @ReservationMAutoID.</summary>
    Private Function LoadTable(ByVal SqlText As String) As DataTable
        Dim Result As New DataTable
        ' Fill opens the connection if it is closed and closes it again afterwards. The caller
        ' needs no open or close around this method.
        Using Adapter As New SqlClient.SqlDataAdapter(SqlText, DLLObjects.DB.SqlConnection)
            ' Each query passed in must use the @ReservationMAutoID parameter name. Other
            ' parameters are never bound here.
            Adapter.SelectCommand.Parameters.AddWithValue("@ReservationMAutoID", _ReservationMAutoID)
            Adapter.Fill(Result)
        End Using
        Return Result
    End Function

    Private Sub SetDataToGrid()
        Try
            ' GuestDetailsAutoID is selected so each grid row carries the key that the
            ' double-click and remove handlers read from the colGuestDetailsAutoID column.
            dgvGuestDetails.DataSource = LoadTable("SELECT RoomTitle, GuestName, DocumentNumber, GuestDetailsAutoID FROM tblGuestDetails WHERE ReservationMAutoID=@ReservationMAutoID AND IsDeleted=0 ORDER BY RoomTitle, GuestName")
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub AddNew(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNew.Click
        Try
            lblStatus.Text = Nothing
            ' A new GuestDetails has no key, so the next UpdateData inserts a record. Its default
            ' dates seed the two date pickers below.
            _GuestDetails = New GuestDetails()
            ' When the reservation has no rooms, the room list stays unselected and UpdateData
            ' refuses to save.
            If cmbRoomTitle.Items.Count > 0 Then cmbRoomTitle.SelectedIndex = 0
            txtGuestName.Text = Nothing
            ' The lists follow the numbers stored: Male 0 / Female 1, AppENUMS.AgeTypeID (ADULT 0,
            ' CHILDREN 1) and AppENUMS.IDDocumentID (PAN 0, Passport 1).
            cmbGender.SelectedIndex = 0
            cmbAgeType.SelectedIndex = AgeTypeID.ADULT
            cmbIDDocument.SelectedIndex = IDDocumentID.PAN
            txtDocumentNumber.Text = Nothing
            txtNationality.Text = Nothing
            txtIssuedBy.Text = Nothing
            dtpDateOfIssue.Value = _GuestDetails.DateOfIssue
            dtpDateOfExpiry.Value = _GuestDetails.DateOfExpiry
            txtNarration.Text = Nothing
            txtGuestName.Focus()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub SetDataToControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvGuestDetails.DoubleClick
        Try
            lblStatus.Text = Nothing
            If dgvGuestDetails.CurrentRow Is Nothing Then Exit Sub
            ' The whole record is reloaded by its key because the grid holds only four of its
            ' fields. Replacing _GuestDetails makes the next Update change this record instead of
            ' inserting one.
            _GuestDetails = New GuestDetails(dgvGuestDetails.Item("colGuestDetailsAutoID", dgvGuestDetails.CurrentRow.Index).Value.ToString)
            With _GuestDetails
                cmbRoomTitle.SelectedItem = .RoomTitle
                txtGuestName.Text = .GuestName
                ' The list indexes match the stored numbers (Male 0 / Female 1, ADULT 0 / CHILDREN
                ' 1, PAN 0 / Passport 1), so the indexes are copied in both directions.
                cmbGender.SelectedIndex = .GenderID
                cmbAgeType.SelectedIndex = .AgeTypeID
                cmbIDDocument.SelectedIndex = .IDDocumentID
                txtDocumentNumber.Text = .DocumentNumber
                txtNationality.Text = .Nationality
                txtIssuedBy.Text = .IssuedBy
                dtpDateOfIssue.Value = .DateOfIssue
                dtpDateOfExpiry.Value = .DateOfExpiry
                txtNarration.Text = .Narration
            End With
            txtGuestName.Focus()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub UpdateData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdate.Click
        Try
            lblStatus.Text = Nothing
            ' The access check comes first. On refusal, nothing is validated or saved.
            If ApplicationEssential.CheckAccessRight(AccessRights.GUEST_DETAILS_UPDATE, False, False) = False Then Exit Sub

            If cmbRoomTitle.SelectedItem Is Nothing Then
                LiveLine20Functions.DisplayStatusMessage("Please Select Room", lblStatus, Color.Red, True)
                cmbRoomTitle.Focus()
                Exit Sub
            End If
            If LiveLine20Functions.ValidateTextInput(txtGuestName, "Please Enter Guest Name", lblStatus) = False Then Exit Sub

            ' Every editor field is copied onto the current object, whether it came from AddNew or
            ' from a double-clicked row.
            With _GuestDetails
                .ReservationMAutoID = _ReservationMAutoID
                .RoomTitle = cmbRoomTitle.SelectedItem.ToString
                .PropertyID = DLLObjects.CurrentUser.LocationID
                .GuestName = txtGuestName.Text.Trim
                .GenderID = cmbGender.SelectedIndex
                .AgeTypeID = cmbAgeType.SelectedIndex
                .IDDocumentID = cmbIDDocument.SelectedIndex
                .DocumentNumber = txtDocumentNumber.Text.Trim
                .Nationality = txtNationality.Text.Trim
                .IssuedBy = txtIssuedBy.Text.Trim
                ' .Date drops the time part, so only the calendar day of issue and expiry is
                ' stored.
                .DateOfIssue = dtpDateOfIssue.Value.Date
                .DateOfExpiry = dtpDateOfExpiry.Value.Date
                .Narration = txtNarration.Text.Trim
                .AuthenticationSignature = DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature
                .Update()
            End With
            ' The log entry uses the record's key as it stands after Update.
            LiveLine20Functions.UpdateAccessLog(_GuestDetails.GuestDetailsAutoID, DLLObjects.CurrentUser.UserInfoAutoID, DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)
            ' The editor is not cleared, so _GuestDetails stays the current record and a second
            ' save goes to the same object.
            SetDataToGrid()
            LiveLine20Functions.DisplayStatusMessage("'" & txtGuestName.Text.Trim & "' Updated Successfully", lblStatus, Color.Green, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub RemoveGuestDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRemove.Click
        Try
            lblStatus.Text = Nothing
            If dgvGuestDetails.CurrentRow Is Nothing Then Exit Sub
            If ApplicationEssential.CheckAccessRight(AccessRights.GUEST_DETAILS_UPDATE, False, False) = False Then Exit Sub
            ' The key and name come from the highlighted grid row, not from the editor. The row
            ' removed can differ from the record being edited.
            Dim objGuestDetailsAutoID As String = dgvGuestDetails.Item("colGuestDetailsAutoID", dgvGuestDetails.CurrentRow.Index).Value.ToString
            Dim objGuestName As String = dgvGuestDetails.Item("colGuestName", dgvGuestDetails.CurrentRow.Index).Value.ToString
            Dim objMessage As New MessageBox2("Do you want to remove '" & objGuestName & "' ?", "Remove", MessageBox2.MessageIcons.Question, True, 5, Nothing, True)
            objMessage.ShowDialog()
            ' Only an explicit No cancels. Any other result goes on to remove the record.
            If objMessage.GetResults = DLLObjects.MyReturnType.No Then Exit Sub
            ' Delete is called with the row's key. AddNew then replaces the editor object, so the
            ' editor does not keep a record that was just removed.
            _GuestDetails.Delete(objGuestDetailsAutoID)
            AddNew(Nothing, Nothing)
            SetDataToGrid()
            LiveLine20Functions.DisplayStatusMessage("'" & objGuestName & "' Removed Successfully", lblStatus, Color.Green, True)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    CloseForm(Nothing, Nothing)
                ' The shortcuts call the same handlers as the labels and pass Nothing for sender
                ' and arguments, which those handlers never read.
                Case Keys.S And e.Modifiers = Keys.Control
                    UpdateData(Nothing, Nothing)
                Case Keys.N And e.Modifiers = Keys.Control
                    AddNew(Nothing, Nothing)
                Case Keys.Delete And e.Modifiers = Keys.Control
                    RemoveGuestDetails(Nothing, Nothing)
            End Select
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

End Class
