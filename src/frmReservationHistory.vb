' Searches reservations by exact mobile number or partial guest name and lists one grid row per
' reservation, with its room category merged in from a second query. The constructor skins the
' controls, and loading the form puts focus in the search box. Enter or Ctrl+F in that box, or
' clicking the search label, runs SetDataToGrid. Clicking a column header label sorts the grid,
' and each label's Tag remembers which direction comes next.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class frmReservationHistory

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because the skin calls need the designer-created controls
        ' to already exist.
        ApplySkin()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ApplySkin()
        Try

            ' Any skinning failure is reported through ShowError, so the form still opens with
            ' default styling.
            LiveLineD20.DLLObjects.Skin.SkinForm(Me)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlHeader)
            LiveLineD20.DLLObjects.Skin.SkinPanel(pnlMain)
            LiveLineD20.DLLObjects.Skin.SkinTitle(lblTitle)
            LiveLineD20.DLLObjects.Skin.SkinGrid(dgvReservationHistory)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblBookingName)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblReservationNumber)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblArrival)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblDeparture)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblstatus)
            LiveLineD20.DLLObjects.Skin.SkinCellHeader(lblCatagory)
            LiveLineD20.DLLObjects.Skin.SkinLogo(picLogo)
            txtSearch.BackColor = LiveLineD20.DLLObjects.Skin.NarrationColor
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Focus()

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub KeyOperations(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                ' When Control is held, the Boolean comparison is True (-1), so the And gives
                ' Keys.F. Without Control it gives 0, so a plain F key does not match this case.
                Case Keys.F And (e.Modifiers = Keys.Control), Keys.Enter
                    ' The search runs only from the search box, so Enter pressed elsewhere, such
                    ' as in the grid, does not reload the results.
                    If Not txtSearch.Focused Then Exit Sub
                    SetDataToGrid(Nothing, Nothing)
                Case Keys.F3
                    txtSearch.Focus()
                Case Keys.F4
                    dgvReservationHistory.Focus()
                Case Keys.Q And (e.Modifiers = Keys.Control), Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub SetDataToGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        Try
            ' Grouping detail rows per reservation makes Arrival the earliest check-in and
            ' Departure the latest check-out across all its rooms. The status text comes from the
            ' matching ST_Prompts row.
            Dim strsql As String = "SELECT tblReservationD.GuestName AS [Booking Name]," & _
            "ReservationNumber AS [Reservation Number] ,MIN(CheckInDateTime) AS [Arrival Time]," & _
            "MAX(CheckOutDateTime) AS [Departure Time],PromptTag AS [Status] ," & _
            "tblReservationM.ReservationMAutoID AS [ReservationMAutoID] " & _
            "FROM tblReservationM INNER JOIN tblReservationD ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0 AND tblReservationD.IsDeleted=0" & _
            " INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblReservationD.IsDeleted=0 AND tblRoomCategory.IsDeleted=0" & _
            " INNER JOIN ST_Prompts ON ST_Prompts.PromptSeparator=3001 AND ST_Prompts.PromptValue=tblReservationM.ReservationTypeID AND ST_Prompts.IsDeleted=0 AND tblReservationM.IsDeleted=0" & _
            " WHERE (MobileNumber='varSearch' OR tblReservationD.GuestName LIKE '%varSearch%') " & _
            "GROUP BY tblReservationD.GuestName,ReservationNumber,PromptTag,tblReservationM.ReservationMAutoID" & _
            " ORDER BY [Booking Name],[Arrival Time] DESC "

            ' Both placeholders receive the trimmed text with single quotes doubled, so an
            ' apostrophe in a name stays inside the SQL literal. An empty search gives LIKE '%%',
            ' which matches every non-null guest name.
            strsql = strsql.Replace("varSearch", txtSearch.Text.Trim.Replace("'", "''"))
            ' The wait indicator is hidden again on both the success path and the error path.
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, True, "Please Wait ...")

            Dim dtHistory As DataTable = LiveLineD20.DLLObjects.DB.LoadDataTable(strsql)
            ' Added empty here and filled row by row in the loop below, since the first query
            ' returns no category.
            dtHistory.Columns.Add("Catagory")

            ' This query is not filtered by the search. It returns one row per category per
            ' reservation across all non-deleted reservations, newest departure first.
            strsql = "SELECT CategoryTitle AS [Catagory] ,MAX(ReservationNumber) AS [ReservationNumber] ," & _
                    "MAX(CheckOutDateTime) AS [Departure Time] ,tblReservationM.ReservationMAutoID AS [ReservationMAutoID] FROM tblRoomCategory" & _
                    " INNER JOIN tblReservationD ON tblReservationD.IsDeleted=0 AND tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0 " & _
            " GROUP BY CategoryTitle ,tblReservationM.ReservationMAutoID ORDER BY [DEPARTURE TIME] DESC"


            Dim dtCatagory As DataTable = LiveLineD20.DLLObjects.DB.LoadDataTable(strsql)

            For Each dr As DataRow In dtHistory.Rows
                Dim strReservationNumber As String = dr("Reservation Number").ToString.Trim
                ' Only the first matching category row is used for each history row, and its
                ' ReservationNumber value is written back over the displayed one.
                Dim drs As DataRow() = dtCatagory.Select(" ReservationNumber='" & strReservationNumber & "' ")
                dr("Catagory") = drs(0)("Catagory").ToString()
                dr("Reservation Number") = drs(0)("ReservationNumber").ToString()
            Next

            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            ' Focus moves to the grid only when rows were found; otherwise it stays where it was.
            If dtHistory.Rows.Count > 0 Then dgvReservationHistory.Focus()
            dgvReservationHistory.DataSource = dtHistory
            lblTotalCount.Text = dgvReservationHistory.Rows.Count.ToString
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowWait(objWaiting, False, "Please Wait ...")
            LiveLineD20.LiveLine20Functions.ShowError(Err)

        End Try
    End Sub

    Private Sub SortGridView(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservationNumber.Click, lblstatus.Click, lblBookingName.Click, lblArrival.Click, lblDeparture.Click
        Try
            Dim lbl As Label = CType(sender, Label)
            Dim intAsc As ListSortDirection
            ' The Tag alternates between 0 and 1. A label at 0 sorts ascending and flips to 1, so
            ' the next click on it sorts descending.
            If lbl.Tag = 0 Then
                lbl.Tag = 1
                intAsc = ListSortDirection.Ascending
            Else
                lbl.Tag = 0
                intAsc = ListSortDirection.Descending
            End If
            ' Each header label's name selects the grid column it sorts, so renaming a label or
            ' column breaks that mapping.
            Select Case lbl.Name
                Case "lblReservationNumber"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colReservationNumber"), intAsc)
                Case "lblRoom"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colRooms"), intAsc)
                Case "lblBookingName"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colBookingName"), intAsc)
                Case "lblArrival"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colArrival"), intAsc)
                Case "lblDeparture"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colDeparture"), intAsc)
                Case "lblstatus"
                    dgvReservationHistory.Sort(dgvReservationHistory.Columns("colStatus"), intAsc)
            End Select
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the exit label closes the form, the same as Escape or Ctrl+Q in KeyOperations.
    ''' </summary>
    Private Sub FormClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub

End Class
