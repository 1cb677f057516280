' Edits one room category at a time: its titles and guest limits, its tariffs per price list, and
' the rooms that belong to it. LiveLineMD10 is given the tblRoomCategory and tblTariff tables, and
' they come back through its OnDataLoad event, which stores them in _MasterTable and _DetailTable
' and fills the controls. Saving validates the screen, writes the master row, hands both tables
' back to LiveLineMD10.Update and then sends one batch of room INSERT and UPDATE statements. Rooms
' are edited on screen in _RoomsTable, whose extra IsUpdate column marks 0 for a row to insert, 1
' for a row to update and -1 for a row already saved. _AllRooms holds every saved room of the
' location for duplicate checks and counts. _OperationMode gates the room batch: it becomes ADD
' when a room is added or a category is picked from the choice list, and NO_OPERATION after a
' reset or a successful save.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Public Class frmRoomSetup

#Region "Global Declarations"

#Region "Objects"

    ''' <summary>
    ''' Declared WithEvents so that _MasterDetails_OnDataLoad receives the master and detail tables.
    ''' It is created in FormLoad before the first AddNew.
    ''' </summary>
    Private WithEvents _MasterDetails As LiveLineD20.LiveLineMD10

#End Region
#Region "DataTables"

    ''' <summary>
    ''' Holds the tblRoomCategory row being edited and is replaced by the table that OnDataLoad
    ''' passes. The code reads it as Rows(0) throughout, so it expects at least one row.
    ''' </summary>
    Private _MasterTable As New DataTable
    ''' <summary>
    ''' Tariff rows of the category, with one live row per price list kept by AddTariff. Removed
    ''' tariffs stay in the table with IsDeleted set.
    ''' </summary>
    Private _DetailTable As New DataTable
    ''' <summary>
    ''' Rooms of the category as edited on screen, plus the IsUpdate column. It is filtered on
    ''' IsDeleted=0 whenever it is rebound to the grid.
    ''' </summary>
    Private _RoomsTable As New DataTable
    ''' <summary>
    ''' Every saved, non-deleted room of the current location, reloaded by LoadAllRooms. It is used
    ''' to reject a room title already taken in any category and to count a category's available
    ''' rooms.
    ''' </summary>
    Private _AllRooms As New DataTable

#End Region
#Region "Variables"

    ''' <summary>
    ''' Numeric category ID. It holds the loaded row's value, or for a new category the table's
    ''' current maximum plus one, set in ClearControls.
    ''' </summary>
    Private _RoomCategoryID As Integer = 0
    ''' <summary>
    ''' Key of the master row, copied in OnDataLoad. It is passed as the record to skip in the
    ''' duplicate title checks and is stamped on each tariff row.
    ''' </summary>
    Private _RoomCategoryAutoID As String = Nothing
    ''' <summary>
    ''' Gates the room statements in UpdateData and decides which room ID UpdateRoomTitle leaves out
    ''' of its duplicate check.
    ''' </summary>
    Private _OperationMode As OperationMode = OperationMode.ADD

#End Region

#End Region
#Region "Enum's"

    ''' <summary>
    ''' NO_OPERATION makes UpdateData skip the room batch. ADD and UPDATE let it run, and UPDATE
    ''' also makes UpdateRoomTitle use the grid's current row as the room to skip.
    ''' </summary>
    Enum OperationMode

        NO_OPERATION
        ADD
        UPDATE

    End Enum

#End Region

#Region "Form Routines"

    ''' <summary>
    ''' The skin is applied once the designer controls exist, before the form loads.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ApplySkin()

    End Sub

#Region "Event's"

    ''' <summary>
    ''' Order matters here: the combo needs its price lists before AddNew clears the controls and
    ''' sets its SelectedValue to 1, and _MasterDetails must exist before AddNew calls its Load.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            PopulateCombo()

            ' The arguments name tblRoomCategory, keyed by RoomCategoryAutoID, as the master side
            ' and tblTariff, keyed by TariffAutoID, as the detail side.
            _MasterDetails = New LiveLineD20.LiveLineMD10("TOP 1 * ", "tblRoomCategory", "RoomCategoryAutoID", "*", "tblTariff", "TariffAutoID")

            AddNew(Nothing, Nothing)

            LoadAllRooms()

            ' AddNew ran ResetRoomData while _AllRooms was still an empty table, so the rooms
            ' table is rebuilt here from the loaded schema and gets IsUpdate again.
            _RoomsTable = _AllRooms.Clone()
            _RoomsTable.Columns.Add("IsUpdate")
            txtSearch.Focus()

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Asks _MasterDetails to load with no key, then empties the room list and sets the mode to
    ''' NO_OPERATION through ResetRoomData.
    ''' </summary>
    Private Sub AddNew(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNew.Click

        Try

            ShowWait(objWaiting, True, "Please Wait ...")

            _MasterDetails.Load(Nothing)

            ResetRoomData()

            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception

            ' The wait indicator is hidden on failure too, so it does not stay on screen.
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Checks run in this order and stop at the first failure, each writing its message to
    ''' lblStatus: access right, category title present and unique, print title present, at least
    ''' one room in the grid, print title unique, and maximum adults and children not below their
    ''' defaults.
    ''' </summary>
    Private Sub UpdateData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdate.Click

        Try

            lblStatus.Text = Nothing

            If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.ROOM_SETUP_UPDATE) Then

                Exit Sub

            End If

            If Not LiveLine20Functions.ValidateTextInput(txtCategoryTitle, "Please Enter Category Title", lblStatus) Then

                Exit Sub

            End If

            ' The current record's key is passed as the row to skip, so saving a category again
            ' under its own title is not a duplicate.
            If DLLObjects.DB.CheckDuplicateTitle(txtCategoryTitle.Text, "tblRoomCategory", "CategoryTitle", "RoomCategoryAutoID", _RoomCategoryAutoID) Then

                DisplayStatusMessage("Category Title already exist", lblStatus, Color.Red, True)
                txtCategoryTitle.Focus()
                Exit Sub

            End If

            If Not LiveLine20Functions.ValidateTextInput(txtCategoryPrintTitle, "Please Enter Category Print Title", lblStatus) Then

                Exit Sub

            End If

            If dgvRoomTitles.RowCount = 0 Then

                DisplayStatusMessage("Please enter rooms", lblStatus, Color.Red, True)
                txtRoomTitle.Focus()
                Exit Sub

            End If

            If DLLObjects.DB.CheckDuplicateTitle(txtCategoryPrintTitle.Text, "tblRoomCategory", "CategoryPrintTitle", "RoomCategoryAutoID", _RoomCategoryAutoID) Then

                DisplayStatusMessage("Category Print Title already exist", lblStatus, Color.Red, True)
                txtCategoryPrintTitle.Focus()
                Exit Sub

            End If

            ' Example: default 2 with maximum 1 is rejected, and default 2 with maximum 2 passes.
            If nudMaxAdults.Value < nudDefaultAdults.Value Then

                DisplayStatusMessage("Max Adults must be equal or greater than Default Adults", lblStatus, Color.Red, True)
                nudDefaultAdults.Focus()
                Exit Sub

            End If

            If nudMaxChildren.Value < nudDefaultChildren.Value Then

                DisplayStatusMessage("Maximum children must be equal or greater than Default children", lblStatus, Color.Red, True)
                nudDefaultChildren.Focus()
                Exit Sub

            End If

            If _DetailTable.Rows.Count = 0 Then

                If Not LiveLine20Functions.ValidateTextInput(txtActualTariff, "Please Enter Actual Tariff", lblStatus) Then

                    Exit Sub

                End If

                If Not LiveLine20Functions.ValidateTextInput(txtAdditionalAdultTariff, "Please Enter Additional Adult Tariff", lblStatus) Then

                    Exit Sub

                End If

                If Not LiveLine20Functions.ValidateTextInput(txtAdditionalChildTariff, "Please Enter Additional Children Tariff", lblStatus) Then

                    Exit Sub

                End If

                If Not LiveLine20Functions.ValidateTextInput(txtSingleOccupancyTariff, "Please Enter Single Occupancy Tariff", lblStatus) Then

                    Exit Sub

                End If

                ' While _DetailTable has no rows, the four filled tariff boxes are added as a
                ' tariff row before the save continues. This count includes rows marked IsDeleted.
                AddTariff(Nothing, Nothing)

            End If

            ShowWait(objWaiting, True, "Please Wait ...")

            Dim MyRow As DataRow = _MasterTable.Select()(0)

            With MyRow

                .Item("PropertyID") = CurrentUser.LocationID
                .Item("RoomCategoryID") = _RoomCategoryID
                .Item("CategoryTitle") = txtCategoryTitle.Text.Trim()
                .Item("CategoryPrintTitle") = txtCategoryPrintTitle.Text.Trim()
                ' TotalRooms is taken from the room grid's row count, not from _RoomsTable.
                .Item("TotalRooms") = dgvRoomTitles.RowCount
                .Item("DefaultAdults") = nudDefaultAdults.Value
                .Item("MaxAdults") = nudMaxAdults.Value
                .Item("DefaultChildren") = nudDefaultChildren.Value
                .Item("MaxChildren") = nudMaxChildren.Value
                .Item("IsDeleted") = False

            End With

            ' Master and tariff rows are written before the rooms, and the room statements read
            ' RoomCategoryAutoId and RoomCategoryId back from the master row.
            _MasterDetails.Update(_MasterTable, _DetailTable)

            'Updating tblRoom.
            Dim sb As New System.Text.StringBuilder
            Dim sql As String = Nothing

            ' Each room row's IsUpdate flag picks its statement. A 0 gives an INSERT with
            ' IsDeleted 0, and a 1 gives an UPDATE of title, hidden, blocked and deleted flags
            ' matched on RoomAutoID. Single quotes in titles are doubled.
            For Each rowRooms As DataRow In _RoomsTable.Rows

                ' With no room change since the last reset or save, the loop ends before building
                ' any statement.
                If _OperationMode = OperationMode.NO_OPERATION Then
                    Exit For
                End If

                If Val(rowRooms("IsUpdate")) = 0 Then

                    sql = "INSERT INTO [tblRooms](RoomAutoID,PropertyID,RoomCategoryAutoID,RoomCategoryID,RoomTitle,IsHidden,IsBlocked,IsDeleted) " & _
                    "VALUES('" & rowRooms("RoomAutoID").ToString & "','" & CurrentUser.LocationID & "','" & _
                    _MasterTable.Rows(0)("RoomCategoryAutoId") & "'," & _MasterTable.Rows(0)("RoomCategoryId") & _
                    ",'" & rowRooms("RoomTitle").ToString().Replace("'", "''") & "','" & rowRooms("IsHidden") & "','" & rowRooms("IsBlocked") & "',0);"
                ElseIf Val(rowRooms("IsUpdate")) = 1 Then

                    sql = "UPDATE tblRooms SET RoomTitle='" & rowRooms("RoomTitle").ToString.Replace("'", "''") & "',IsHidden='" & _
                           rowRooms("IsHidden") & "',IsBlocked='" & rowRooms("IsBlocked") & "' ,IsDeleted='" & _
                    rowRooms("IsDeleted") & "' WHERE RoomAutoID='" & rowRooms("RoomAutoID").ToString & "';"

                End If

                sb = sb.Append(sql)

            Next

            sql = sb.ToString()

            ' In Visual Basic a String compared with Nothing is compared with the empty string, so
            ' an empty batch is not executed. After the batch runs, every room is marked -1 so the
            ' next save does not insert or update it again.
            If sql <> Nothing Then
                DLLObjects.DB.Execute(sql, True)
                For Each rowRooms As DataRow In _RoomsTable.Rows
                    rowRooms("IsUpdate") = -1
                Next
            End If

            ' Writes the audit entry for the saved category with the user's ID and login
            ' signature.
            UpdateAccessLog(_MasterTable.Rows(0)("RoomCategoryAutoID").ToString, _
            LiveLineD20.DLLObjects.CurrentUser.UserInfoAutoID, DLLObjects.CurrentUser.LoginInfo.AuthenticationSignature)
            ' Later saves skip the room batch until a room is added or a category is picked again.
            _OperationMode = OperationMode.NO_OPERATION
            ShowWait(objWaiting, False, "Please Wait ...")
            Dim MyMessageBox As New MessageBox2(" '" & MyRow("CategoryTitle") & "' Updated Successfully.", "Updated Successfully")
            MyMessageBox.ShowDialog()

            ' Reloads _AllRooms so the newly saved room titles count in later duplicate checks.
            LoadAllRooms()

        Catch ex As Exception

            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Every load lands here. The tables become the form's working tables; a new row clears the
    ''' controls, which also fetches the next RoomCategoryID, and an existing row fills them. The
    ''' key is read in both cases.
    ''' </summary>
    Private Sub _MasterDetails_OnDataLoad(ByVal MasterTable As System.Data.DataTable, ByVal DetailTable As System.Data.DataTable, ByVal KeyValue As String, ByVal IsNewRow As Boolean) Handles _MasterDetails.OnDataLoad

        _MasterTable = MasterTable
        _DetailTable = DetailTable

        If IsNewRow Then

            ClearControls()

        Else

            SetDataToControls()

        End If

        _RoomCategoryAutoID = _MasterTable.Rows(0)("RoomCategoryAutoID")

    End Sub

    ''' <summary>
    ''' Keeps one live tariff row per price list. If a non-deleted row for the selected price list
    ''' exists it is overwritten, otherwise a row is added. Example: entering price list 2 twice
    ''' replaces its figures and does not add a second row.
    ''' </summary>
    Private Sub AddTariff(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUpdateTariff.Click

        Try

            lblStatus.Text = Nothing

            Dim MyRows() As DataRow = _DetailTable.Select("PriceListTitleID=" & cmbPriceListTitle.SelectedValue & " AND IsDeleted=0")

            Dim MyRow As DataRow
            If MyRows.Length > 0 Then

                MyRow = MyRows(0)

            Else

                MyRow = _DetailTable.NewRow
                _DetailTable.Rows.Add(MyRow)

            End If

            With MyRow

                ' A fresh TariffAutoID is written even when an existing row is reused.
                .Item("TariffAutoID") = Guid.NewGuid.ToString
                .Item("RoomCategoryAutoID") = _RoomCategoryAutoID
                .Item("PropertyID") = DLLObjects.CurrentUser.OrganizationID
                .Item("PriceListTitleID") = cmbPriceListTitle.SelectedValue
                .Item("RoomCategoryID") = _RoomCategoryID
                ' Val reads the leading number of the text, so an empty box gives 0 and "150abc"
                ' gives 150.
                .Item("ActualTariff") = Val(txtActualTariff.Text.Trim())
                .Item("AdditionalAdultTariff") = Val(txtAdditionalAdultTariff.Text.Trim())
                .Item("AdditionalChildTariff") = Val(txtAdditionalChildTariff.Text.Trim())
                .Item("SingleOccupancyTariff") = Val(txtSingleOccupancyTariff.Text.Trim())
                .Item("IsDeleted") = False

            End With

            ' Rebuilds the tariff grid, then resets the editor to price list 1 with empty boxes
            ' for the next entry.
            SetTariffDetails()

            cmbPriceListTitle.Focus()
            cmbPriceListTitle.SelectedValue = 1

            txtActualTariff.Text = Nothing
            txtAdditionalAdultTariff.Text = Nothing
            txtAdditionalChildTariff.Text = Nothing
            txtSingleOccupancyTariff.Text = Nothing

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the double-clicked tariff row back into the editor. Saving it again through AddTariff
    ''' finds the same price list and overwrites that row.
    ''' </summary>
    Private Sub LoadTariff(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTariff.DoubleClick

        Try
            lblStatus.Text = Nothing

            If dgvTariff.Rows.Count = 0 Then

                Exit Sub

            End If

            With dgvTariff.CurrentRow

                cmbPriceListTitle.SelectedValue = .Cells("colPriceListTitleID").Value
                txtActualTariff.Text = .Cells("colActualTariff").Value
                txtAdditionalAdultTariff.Text = .Cells("colAdditionalAdultTariff").Value
                txtAdditionalChildTariff.Text = .Cells("colAdditionalChildTariff").Value
                txtSingleOccupancyTariff.Text = .Cells("colSingleOccupancyTariff").Value

            End With


            txtActualTariff.Focus()

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Shared by all four guest-count boxes; the sender is cast to the box that lost focus.
    ''' </summary>
    Private Sub LostFocusNumericUpDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudDefaultChildren.LostFocus, nudDefaultAdults.LostFocus, nudMaxChildren.LostFocus, nudMaxAdults.LostFocus

        Dim MyNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)

        MyNumericUpDown.BackColor = DLLObjects.Skin.MySkin.TextLostFocusColor

    End Sub

    Private Sub GotFocusNumericUpDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
         nudDefaultChildren.GotFocus, nudDefaultAdults.GotFocus, nudMaxChildren.GotFocus, nudMaxAdults.GotFocus

        Dim MyNumericUpDown As NumericUpDown = CType(sender, NumericUpDown)

        MyNumericUpDown.BackColor = DLLObjects.Skin.MySkin.TextGotFocusColor
        ' Selects the first two characters, so typing replaces a one- or two-digit value.
        MyNumericUpDown.Select(0, 2)

    End Sub

    Private Sub LostFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSingleOccupancyTariff.LostFocus, txtAdditionalChildTariff.LostFocus, _
        txtAdditionalAdultTariff.LostFocus, txtActualTariff.LostFocus, txtCategoryTitle.LostFocus, _
        txtCategoryPrintTitle.LostFocus, txtRoomTitle.LostFocus

        DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.LOST_FOCUS)

        ' When the user leaves the category title while the print title is empty, the print title
        ' is filled from the trimmed title. A print title already typed is kept.
        If sender.Equals(txtCategoryTitle) And txtCategoryPrintTitle.Text = Nothing Then

            txtCategoryPrintTitle.Text = txtCategoryTitle.Text.Trim()

        End If

    End Sub

    Private Sub GotFocusForTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSingleOccupancyTariff.GotFocus, txtAdditionalChildTariff.GotFocus, _
        txtAdditionalAdultTariff.GotFocus, txtActualTariff.GotFocus, txtCategoryTitle.GotFocus, _
        txtCategoryPrintTitle.GotFocus, txtRoomTitle.GotFocus

        DLLObjects.Skin.SetHoverColor(sender, Skin20.FocusType.GOT_FOCUS)

    End Sub

    ''' <summary>
    ''' After the price list dialog closes, the buffered price list is reloaded and the combo
    ''' repopulated, so changes made in the dialog appear in the combo at once.
    ''' </summary>
    Private Sub SetPriceList(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPriceList.Click

        Try

            If Not ApplicationEssential.CheckAccessRight(AppENUMS.AccessRights.MANAGE_PRICE_LIST, False, False) Then

                Exit Sub

            End If

            Dim objManagePriceList As New ManagePriceList
            objManagePriceList.ShowDialog()

            ShowWait(objWaiting, True, "Please Wait ...")
            ''Reload Price List Table.
            objBuffer.LoadPriceList()

            PopulateCombo()

            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception

            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Adds the typed room to the category on screen. Nothing happens without a room title and a
    ''' category title, and a master row with an empty key only clears the room box.
    ''' </summary>
    Private Sub UpdateRoomTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSaveRoomTitle.Click

        lblStatus.Text = Nothing

        Try

            If txtRoomTitle.Text.Trim() = Nothing Then

                Exit Sub

            End If

            If txtCategoryTitle.Text = Nothing Then

                Exit Sub

            End If

            If _MasterTable.Rows(0)("RoomCategoryAutoID").ToString = Nothing Then

                txtRoomTitle.Text = Nothing
                Exit Sub

            End If

            Dim _sRoomAutoId As String = Nothing

            ' In UPDATE mode the current grid row's ID is left out of the duplicate check. In ADD
            ' mode a new GUID is used, which matches no row, so every existing room is checked.
            If _OperationMode = OperationMode.UPDATE Then

                _sRoomAutoId = dgvRoomTitles.Item("colRoomAutoID", dgvRoomTitles.CurrentRow.Index).Value.ToString() & ""

            ElseIf _OperationMode = OperationMode.ADD Then

                _sRoomAutoId = Guid.NewGuid.ToString()

            End If

            ' IsLoadRoomTitles either rejects a duplicate title or appends the new row; the grid
            ' is rebound only on success.
            If Not IsLoadRoomTitles(_sRoomAutoId) Then

                Exit Sub

            End If

            ' The grid shows only rooms not marked deleted, ordered by title.
            dgvRoomTitles.DataSource = DLLObjects.DB.FilterDataTable(_RoomsTable, "IsDeleted=0", "RoomTitle")

            ' The count comes from _AllRooms, so it covers saved rooms of this category that are
            ' not hidden, blocked or deleted.
            Dim MyRows() As DataRow = _AllRooms.Select("RoomCategoryAutoID='" & _MasterTable.Rows(0)("RoomCategoryAutoID") & _
            "' AND IsHidden=0 AND IsBlocked=0 AND IsDeleted=0")

            lblRoomCount.Text = MyRows.Length() & " Room(s) Available"
            txtRoomTitle.Text = Nothing
            _OperationMode = OperationMode.ADD

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Normalises the typed room title when the box loses focus, so the text shown matches what
    ''' IsLoadRoomTitles will store.
    ''' </summary>
    Private Sub ValidateRoomTitle(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoomTitle.LostFocus

        Try

            txtRoomTitle.Text = FormatRoomTitles(txtRoomTitle.Text.Trim())


        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Hides the current room after confirmation. The change stays in _RoomsTable until the next
    ''' save writes it.
    ''' </summary>
    Private Sub HideRoom(ByVal sender As Object, ByVal e As System.EventArgs) Handles RoomHide.Click

        lblStatus.Text = Nothing

        If dgvRoomTitles.RowCount = 0 Then

            Exit Sub

        End If

        Try

            Dim myMessageBox2 As New MessageBox2("Are you sure to hide room  " & dgvRoomTitles.Item("colRoomTitle", dgvRoomTitles.CurrentRow.Index).Value.ToString() & " ?", "Hide", MessageBox2.MessageIcons.Question, True, 5, Nothing, True)
            myMessageBox2.ShowDialog()

            If myMessageBox2.GetResults = DLLObjects.MyReturnType.No_Button Then
                Exit Sub
            End If

            ' The room is found in _RoomsTable by the RoomAutoID in the grid's current row.
            Dim MyRow() As DataRow = _RoomsTable.Select("RoomAutoID='" & dgvRoomTitles.Item("colRoomAutoID", _
            dgvRoomTitles.CurrentRow.Index).Value.ToString() & "'")
            ' A saved room (IsUpdate -1) is marked 1 so the save updates it. A room added on this
            ' screen keeps 0 and is inserted with the flag.
            MyRow(0).Item("IsHidden") = 1
            If Val(MyRow(0).Item("IsUpdate")) = -1 Then
                MyRow(0).Item("IsUpdate") = 1
            End If
            dgvRoomTitles.DataSource = DLLObjects.DB.FilterDataTable(_RoomsTable, "IsDeleted=0", "RoomTitle")

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Tag alternates between 0 and 1 on each click, so clicks switch between ascending and
    ''' descending sorts by room title.
    ''' </summary>
    Private Sub SortRooms(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRoomCount.Click

        Try

            lblStatus.Text = Nothing

            If dgvRoomTitles.RowCount = 0 Then

                Exit Sub

            End If

            Dim MyListSortDirection As ListSortDirection

            If lblRoomCount.Tag = 0 Then

                lblRoomCount.Tag = 1
                MyListSortDirection = System.ComponentModel.ListSortDirection.Ascending

            Else

                lblRoomCount.Tag = 0
                MyListSortDirection = System.ComponentModel.ListSortDirection.Descending

            End If

            dgvRoomTitles.Sort(dgvRoomTitles.Columns("colRoomTitle"), MyListSortDirection)

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    Private Sub RemoveRoom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoomRemove.Click

        Try

            lblStatus.Text = Nothing

            If dgvRoomTitles.RowCount = 0 Then

                Exit Sub

            End If

            ' A room whose title appears in any non-deleted reservation detail row of this
            ' location cannot be removed.
            If DLLObjects.DB.GetRowCount("tblReservationD", "RoomTitle='" & dgvRoomTitles.Item("colRoomTitle", _
                                        dgvRoomTitles.CurrentRow.Index).Value.ToString().Replace("'", "''") & "' AND PropertyID='" & _
                                        DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0") > 0 Then

                DisplayStatusMessage("Room cannot be remove ", lblStatus, Color.Red, False)
                Exit Sub

            End If

            Dim myMessageBox2 As New MessageBox2("Are you sure to remove room " & dgvRoomTitles.Item("colRoomTitle", dgvRoomTitles.CurrentRow.Index).Value.ToString() & "?", "Remove Room", MessageBox2.MessageIcons.Question, False, 5, Nothing, True)
            myMessageBox2.ShowDialog()

            If myMessageBox2.GetResults = DLLObjects.MyReturnType.No_Button Then
                Exit Sub
            End If

            ' Removal is a soft delete. The row is marked deleted and flagged 1, so the save
            ' issues an UPDATE that sets IsDeleted.
            Dim MyRow() As DataRow = _RoomsTable.Select("RoomAutoID='" & dgvRoomTitles.Item("colRoomAutoID", _
            dgvRoomTitles.CurrentRow.Index).Value.ToString() & "'")
            MyRow(0).Item("IsDeleted") = 1
            MyRow(0).Item("IsUpdate") = 1

            ' The matching saved room in _AllRooms is marked as well, so its title no longer
            ' counts as a duplicate and can be reused before the next reload.
            MyRow = _AllRooms.Select("RoomAutoID='" & dgvRoomTitles.Item("colRoomAutoID", _
            dgvRoomTitles.CurrentRow.Index).Value.ToString() & "'")
            If MyRow.Length() = 1 Then
                MyRow(0).Item("IsDeleted") = 1
            End If

            dgvRoomTitles.DataSource = DLLObjects.DB.FilterDataTable(_RoomsTable, "IsDeleted=0", "RoomTitle")
            ' Here the count is the grid's row count after the filter.
            lblRoomCount.Text = dgvRoomTitles.RowCount & " Room(s) Available"

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same alternating sort as SortRooms, on the tariff grid's price list title column,
    ''' driven by lblPriceListTitle.Tag.
    ''' </summary>
    Private Sub SortPriceListTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPriceListTitle.Click

        Try

            lblStatus.Text = Nothing

            Dim MyListSortDirection As ListSortDirection

            If lblPriceListTitle.Tag = 0 Then

                lblPriceListTitle.Tag = 1
                MyListSortDirection = System.ComponentModel.ListSortDirection.Ascending

            Else

                lblPriceListTitle.Tag = 0
                MyListSortDirection = System.ComponentModel.ListSortDirection.Descending

            End If

            dgvTariff.Sort(dgvTariff.Columns("colPriceListTitle"), MyListSortDirection)

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub
#End Region
#Region "Function Declarations"

#Region "Routines"

    ''' <summary>
    ''' Reads every non-deleted room of the current location, ordered by title. On failure the
    ''' assignment is skipped and the previous _AllRooms stays in place.
    ''' </summary>
    Private Sub LoadAllRooms()
        Try
            Dim sSQL As String = "SELECT * FROM tblRooms WHERE PropertyId='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0 ORDER BY RoomTitle"
            _AllRooms = LiveLineD20.DLLObjects.DB.ExecuteQuery(sSQL, True)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True after appending the typed room as a new row, and False when the title is taken
    ''' or an error occurs. It checks first the saved rooms of the location in _AllRooms, then the
    ''' rows on screen in _RoomsTable not marked deleted, skipping sRoomAutoID in both.
    ''' </summary>
    Private Function IsLoadRoomTitles(ByVal sRoomAutoID As String) As Boolean

        Try

            ' FormatRoomTitles turns every character other than letters, digits, hyphen and slash
            ' into a space, so the title holds no single quote inside the quoted filter values
            ' below.
            Dim RoomTitle As String = FormatRoomTitles(txtRoomTitle.Text)
            Dim MyRows() As DataRow = _AllRooms.Select("RoomTitle='" & RoomTitle & _
            "' AND PropertyID='" & DLLObjects.CurrentUser.LocationID & "' AND RoomAutoID <> '" & sRoomAutoID & "' AND IsDeleted=0")

            If MyRows.Length > 0 Then

                LiveLine20Functions.DisplayStatusMessage(txtRoomTitle.Text & " Already Exists", lblStatus, Color.Red, False)
                Return False

            End If

            'Checking for available rooms in UI Table
            MyRows = _RoomsTable.Select("RoomTitle='" & RoomTitle & "' AND RoomAutoID <>'" & sRoomAutoID & "' AND IsDeleted='False'")

            If MyRows.Length > 0 Then

                LiveLine20Functions.DisplayStatusMessage(txtRoomTitle.Text & " Already Exists", lblStatus, Color.Red, False)

                Return False


            End If

            ' The new row gets its own GUID and IsUpdate 0, so the next save inserts it. Setting
            ' ADD lets that save build the room batch.
            Dim rowRoom As DataRow = _RoomsTable.NewRow()

            rowRoom.Item("RoomAutoID") = Guid.NewGuid().ToString()
            rowRoom.Item("RoomTitle") = RoomTitle
            rowRoom.Item("IsHidden") = 0
            rowRoom.Item("IsBlocked") = 0
            rowRoom.Item("IsUpdate") = 0
            rowRoom.Item("IsDeleted") = 0



            _RoomsTable.Rows.Add(rowRoom)


            _OperationMode = OperationMode.ADD


        Catch ex As Exception

            ShowError(Err)
            Return False

        End Try


        Return True

    End Function

    ''' <summary>
    ''' Applies the shared skin to the form, its panels, both grids and their header labels. The
    ''' search box takes the narration colour.
    ''' </summary>
    Private Sub ApplySkin()

        Try

            LiveLineD20.DLLObjects.Skin.SkinForm(Me)
            LiveLineD20.DLLObjects.Skin.SkinTitle(lblTitle)
            LiveLineD20.DLLObjects.Skin.SkinLogo(picLogo)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlLeft)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlRight)
            LiveLineD20.DLLObjects.Skin.SkinGrid(dgvTariff)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblPriceListTitle)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblActualTariff)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblAdditionalAdultTariff)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblAdditionalChildTariff)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblSingleOccupancyTariff)
            LiveLineD20.DLLObjects.Skin.SkinGrid(dgvRoomTitles)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblRoomCount)
            txtSearch.BackColor = LiveLineD20.DLLObjects.Skin.NarrationColor

        Catch ex As Exception

            LiveLine20Functions.ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Binds the price list combo to the buffered price list, using the PriceListTitle and
    ''' PriceListTitleID columns.
    ''' </summary>
    Private Sub PopulateCombo()

        'Populate Price List
        objBuffer.PopulateContains(cmbPriceListTitle, objBuffer.GetPriceList, "PriceListTitle", "PriceListTitleID")

    End Sub

    ''' <summary>
    ''' Shows the non-deleted tariff rows ordered by price list ID. It adds a PriceListTitle column
    ''' to the filtered table and fills it by looking up each row's ID in the buffered price list.
    ''' </summary>
    Private Sub SetTariffDetails()

        Try

            Dim _TempDetailTable As DataTable = DLLObjects.DB.FilterDataTable(_DetailTable, "IsDeleted=0", "PriceListTitleID")

            _TempDetailTable.Columns.Add("PriceListTitle")

            For Each MyRow As DataRow In _TempDetailTable.Rows

                ' IDs with no match in the price list leave PriceListTitle empty.
                Dim MyPriceListRows() As DataRow = objBuffer.GetPriceList.Select("PriceListTitleID=" & MyRow("PriceListTitleID") & "")

                If MyPriceListRows.Length > 0 Then

                    MyRow("PriceListTitle") = MyPriceListRows(0)("PriceListTitle").ToString()

                End If

            Next

            dgvTariff.DataSource = _TempDetailTable

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Starts an empty room list with _AllRooms' columns plus IsUpdate, and sets the mode to
    ''' NO_OPERATION so a save builds no room statements until a room is added.
    ''' </summary>
    Private Sub ResetRoomData()
        Try
            txtRoomTitle.Text = Nothing
            _OperationMode = OperationMode.NO_OPERATION
            _RoomsTable = _AllRooms.Clone()
            _RoomsTable.Columns.Add("IsUpdate")
            dgvRoomTitles.DataSource = _RoomsTable
            lblRoomCount.Text = "0 Room(s) Available"
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the defaults for a new category: one default and one maximum adult, no default children
    ''' and one maximum child, price list 1 and empty tariff boxes.
    ''' </summary>
    Private Sub ClearControls()

        'Clear controls to accept new entry .

        Try

            lblStatus.Text = Nothing
            txtCategoryTitle.Text = Nothing
            txtCategoryPrintTitle.Text = Nothing
            lblRoomCount.Text = "Room(s)"
            nudDefaultAdults.Value = 1
            nudMaxAdults.Value = 1
            nudDefaultChildren.Value = 0
            nudMaxChildren.Value = 1
            cmbPriceListTitle.SelectedValue = 1
            txtActualTariff.Text = Nothing
            txtAdditionalAdultTariff.Text = Nothing
            txtAdditionalChildTariff.Text = Nothing
            txtSingleOccupancyTariff.Text = Nothing
            txtCategoryTitle.Focus()
            SetTariffDetails()

            ' With 7 as the highest existing RoomCategoryID, the new category gets 8.
            _RoomCategoryID = DLLObjects.DB.GetMaxValue("tblRoomCategory", "RoomCategoryID", Nothing) + 1

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the controls from the loaded master row and keeps its RoomCategoryID for the next
    ''' save.
    ''' </summary>
    Private Sub SetDataToControls()

        Try

            Dim MyRow As DataRow = _MasterTable.Rows(0)
            ShowWait(objWaiting, True, "Please Wait ...")

            txtCategoryTitle.Text = MyRow("CategoryTitle").ToString()
            txtCategoryPrintTitle.Text = MyRow("CategoryPrintTitle").ToString()
            nudDefaultAdults.Value = MyRow("DefaultAdults").ToString()
            nudMaxAdults.Value = MyRow("MaxAdults").ToString()
            nudDefaultChildren.Value = MyRow("DefaultChildren").ToString()
            nudMaxChildren.Value = MyRow("MaxChildren").ToString()
            _RoomCategoryID = _MasterTable.Rows(0)("RoomCategoryID")

            SetTariffDetails()

            ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception

            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)

        End Try

    End Sub

#End Region
#Region "Functions"

#End Region

#End Region

#Region "Keyboard Operations"

    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            Dim bControl As Boolean = e.Control = True
            Dim bShift As Boolean = e.Shift = True

            Dim fShift As Boolean = False

            If bControl And bShift Then

                fShift = True

            End If

            Select Case e.KeyCode

                ' Each Case value is a Boolean And a key. True converts to -1, so -1 And Keys.Q is
                ' Keys.Q, while False gives 0. Example: Ctrl+Q makes the value Keys.Q and matches,
                ' but Q alone makes it 0 and does not match. Escape closes the form without a
                ' modifier.
                Case (e.Modifiers = Keys.Control) And Keys.Q, Keys.Escape

                    Me.Close()

                ' fShift is True only when Ctrl and Shift are both down, so Ctrl+Shift+F12 opens
                ' the access log of the loaded category.
                Case fShift And Keys.F12

                    If _MasterTable.Rows(0)("RoomCategoryAutoID").ToString Is Nothing Then

                        Exit Sub

                    End If

                    Dim MyAccessLog As New AccessLog(_MasterTable.Rows(0)("RoomCategoryAutoID").ToString(), Me.Text, "Room Category : " & _MasterTable.Rows(0)("CategoryTitle").ToString())
                    MyAccessLog.ShowDialog()

                Case (e.Modifiers = Keys.Control) And Keys.F

                    SearchCategory(Nothing, Nothing)

                Case (e.Modifiers = Keys.Control) And Keys.N

                    AddNew(Nothing, Nothing)

                Case (e.Modifiers = Keys.Control) And Keys.P

                    SetPriceList(Nothing, Nothing)

                Case (e.Modifiers = Keys.Control) And Keys.S

                    UpdateData(Nothing, Nothing)

                ' Enter does nothing on the room grid, adds the tariff from the last tariff box,
                ' and searches from the search box. Anywhere else it moves on like Tab.
                Case Keys.Return

                    If dgvRoomTitles.Focused Then

                        Exit Sub

                    End If

                    If txtSingleOccupancyTariff.Focused Then

                        AddTariff(Nothing, Nothing)
                        Exit Sub

                    End If

                    If txtSearch.Focused Then

                        SearchCategory(Nothing, Nothing)
                        Exit Sub

                    End If


                    SendKeys.Send("{TAB}")

                Case Keys.F2

                    txtCategoryTitle.Focus()

                Case Keys.F3

                    txtSearch.Focus()

                Case Keys.F4

                    dgvTariff.Focus()
                Case Keys.Up, Keys.Down
                    dgvRoomTitles.Focus()
            End Select

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Any answer but No counts as yes. The tariff is soft-deleted by setting IsDeleted, so it
    ''' stays in _DetailTable and reaches _MasterDetails.Update on save. Only the first live row of
    ''' that price list is marked.
    ''' </summary>
    Private Sub RemoveTariff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsRemove.Click

        Try

            If dgvTariff.RowCount = 0 Then

                Exit Sub

            End If

            Dim iPriceTitleID As Integer = dgvTariff("colPriceListTitleID", dgvTariff.CurrentRow.Index).Value
            Dim iPriceTitle As String = dgvTariff("colPriceListTitle", dgvTariff.CurrentRow.Index).Value

            Dim myMessageBox2 As New MessageBox2("Do you want to remove " & iPriceTitle & " ?", "Remove", MessageBox2.MessageIcons.Question, True, 5, Nothing, True)
            myMessageBox2.ShowDialog()

            If myMessageBox2.GetResults <> DLLObjects.MyReturnType.No_Button Then

                Dim MyRow() As DataRow = _DetailTable.Select("PriceListTitleID=" & iPriceTitleID & " AND IsDeleted=0")

                If MyRow.Length = 0 Then

                    Exit Sub

                End If

                MyRow(0).Item("IsDeleted") = "True"

                SetTariffDetails()

            End If

        Catch ex As Exception

            ShowError(Err)

        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Reloads the category buffer and matches the search text anywhere in CategoryTitle; an empty
    ''' box matches every category. Exactly one match is loaded at once. Otherwise a choice list of
    ''' all buffered categories is shown.
    ''' </summary>
    Private Sub SearchCategory(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSearch.Click

        Try

            lblStatus.Text = Nothing

            Dim _sRoomCategoryAutoID As String = Nothing

            objBuffer.LoadRoomCategory()

            If objBuffer.GetRoomCategory.Rows.Count = 0 Then

                Exit Sub

            End If

            Dim MyRows() As DataRow = objBuffer.GetRoomCategory.Select("CategoryTitle Like '%" & txtSearch.Text.Trim() & "%'")

            If MyRows.Length = 1 Then

                _sRoomCategoryAutoID = MyRows(0)("RoomCategoryAutoID").ToString

                _MasterDetails.Load(_sRoomCategoryAutoID)
                txtCategoryTitle.Focus()
                Exit Sub

            End If

            Dim MyShowChoice As New LiveLineD20.ShowChoice("Room Category", LiveLineD20.ShowChoice.FORM_MODE.MODE_FILTER, objBuffer.GetRoomCategory, "RoomCategoryAutoID", "CategoryTitle", False, True, Nothing, False, Nothing, Nothing)
            MyShowChoice.ShowDialog()

            Dim result As LiveLineD20.ShowChoice.MyResults = MyShowChoice.GetResults
            If result.ReturnType = DLLObjects.MyReturnType.Ok_Button Then

                Dim myResult As LiveLineD20.ShowChoice.MyResults = MyShowChoice.GetResults
                _sRoomCategoryAutoID = myResult.ReturnValue

                _MasterDetails.Load(_sRoomCategoryAutoID)

                ' Rooms come back with IsUpdate -1, marking them as already saved so the next
                ' batch does not insert them.
                Dim sSQL As String = "SELECT *,-1 AS IsUpdate FROM tblRooms WHERE PropertyId='" & _
                DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0 AND RoomCategoryAutoID='" & _sRoomCategoryAutoID & "' ORDER BY RoomTitle"

                _RoomsTable = DLLObjects.DB.ExecuteQuery(sSQL, True)
                dgvRoomTitles.DataSource = _RoomsTable

                Dim _MySpecificRooms() As DataRow = _AllRooms.Select("RoomCategoryAutoID='" & _MasterTable.Rows(0)("RoomCategoryAutoID") & _
                "' AND IsHidden=0 AND IsBlocked=0 AND IsDeleted=0")

                lblRoomCount.Text = _MySpecificRooms.Length & " Room(s) Available"

                ' ADD lets the next save build the room batch.
                _OperationMode = OperationMode.ADD

                txtCategoryTitle.Focus()

            End If

        Catch ex As Exception

            ShowError(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Colours each room grid row red when it is hidden or blocked and green otherwise.
    ''' </summary>
    Private Sub SetColorToGrid()

        lblStatus.Text = Nothing

        If dgvRoomTitles.RowCount = 0 Then

            Exit Sub

        End If

        Try

            For Each row As DataGridViewRow In dgvRoomTitles.Rows

                If row.Cells("colIsHidden").Value = True Or row.Cells("colIsBlocked").Value = True Then

                    row.DefaultCellStyle.BackColor = MyRed

                Else

                    row.DefaultCellStyle.BackColor = MyGreen

                End If

            Next

        Catch ex As Exception

            ShowError(Err)

        End Try
    End Sub

    Private Sub lblRoomCountCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Joins the given comma-separated titles with the RoomTitles of every buffered category except
    ''' SkipRoomCategoryID. It then returns the first title seen twice after FormatString and
    ''' trimming, or Nothing. Example: "101,102" with another category holding "103,101" gives
    ''' "101,102,103,101" and returns "101". A repeat inside MyString itself is found the same way,
    ''' and an error also yields Nothing.
    ''' </summary>
    Public Function CheckDuplicateRoomTitle(ByVal MyString As String, ByVal SkipRoomCategoryID As Int16) As String

        Try

            Dim MyReturnValue As String = Nothing

            For Each MyRow As DataRow In DefaultModule.objBuffer.GetRoomCategory.Rows

                If SkipRoomCategoryID <> MyRow("RoomCategoryID") Then

                    MyString = MyString & "," & MyRow("RoomTitles")

                End If

            Next


            Dim SplitCharacter() As String = MyString.Split(",")

            Dim MyDataTable As New DataTable
            MyDataTable.Columns.Add("RoomTitles")

            For Each MyString In SplitCharacter

                MyString = FormatString(MyString).Trim()
                Dim MyRows() As DataRow = MyDataTable.Select("RoomTitles='" & MyString & "'")

                If MyRows.Length > 0 Then

                    Return MyString

                End If

                Dim MyNewRow As DataRow = MyDataTable.NewRow
                MyNewRow("RoomTitles") = MyString

                MyDataTable.Rows.Add(MyNewRow)

            Next

        Catch ex As Exception

            ShowError(Err)

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Example: "A'1, B2" becomes "A 1  B2" after the replace, which has no comma left, so the
    ''' split yields one piece. That piece is prefixed with ", ", and the leading comma is then
    ''' removed and the result trimmed, giving "A 1  B2". A string left blank by the replace returns
    ''' Nothing.
    ''' </summary>
    Public Function FormatRoomTitles(ByVal sMyString As String) As String


        Dim iTotalRooms As Int16 = 0
        'Formatting in proper form to save in Database.
        Dim strString As String = Nothing

        Try

            sMyString = Regex.Replace(sMyString, "[^A-Za-z0-9\-/]", " ")

            If sMyString.Trim() = Nothing Then

                Return strString

            End If
            Dim _splitNumbers() As String = sMyString.Split(",")

            For Each _sCharacter As String In _splitNumbers

                If _sCharacter.Trim() <> Nothing Then

                    strString = strString & ", " & _sCharacter.Trim()
                    iTotalRooms = iTotalRooms + 1

                End If

            Next

            If strString <> Nothing Then

                ' Drops the comma placed before the first piece.
                strString = strString.Trim().Remove(0, 1)

            End If

        Catch ex As Exception

            ShowError(Err)

        End Try

        Return strString.Trim()

    End Function

#End Region

End Class
