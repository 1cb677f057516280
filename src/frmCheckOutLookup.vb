Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions

Public Class frmCheckOutLookup

#Region "Constructors"
    ''' <summary>
    ''' The designer call must run first, because ApplySkin reads and resizes the controls it
    ''' creates (picLogo, pnlMain, the header labels and the grid).
    ''' </summary>
    Public Sub New()

        MyBase.New()

        InitializeComponent()

        ApplySkin()

    End Sub
#End Region

#Region "ApplySing"
    ''' <summary>
    ''' Applies the shared skin to the form, then lays out the header labels as percentages of the
    ''' panel's inner width so they line up with the grid columns named beside them. The percentages
    ''' passed (15, 15, 10, 25, 10, 25) add up to 100, so together the captions fill the whole row.
    ''' </summary>
    Private Sub ApplySkin()
        DLLObjects.Skin.SkinForm(Me)
        DLLObjects.Skin.SkinLogo(picLogo)
        DLLObjects.Skin.SkinPanel(pnlMain, Nothing)
        DLLObjects.Skin.SkinTitle(lblTitle, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblRoomTitle, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblCategory, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblCheckOutDate, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblGuestName, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblBalanceAmount, Nothing)
        DLLObjects.Skin.SkinCellHeader(lblReference, Nothing)
        DLLObjects.Skin.SkinGrid(dgvCheckOutLookup, Nothing)
        ' The panel spans the screen's working area with a 25-pixel margin on each side; for
        ' example, a working width of 1330 gives a panel 1280 wide starting at x = 25.
        pnlMain.Width = Screen.PrimaryScreen.WorkingArea.Width - 50
        pnlMain.Left = 25
        Dim mWidth As Integer
        mWidth = (pnlMain.Width - 10)
        ' One percent of the usable width. With a 1280 panel, mWidth is 1270 and mCellLeft is
        ' 12.7, so a 15 percent caption gets about 190 pixels.
        Dim mCellLeft As Double = mWidth / 100
        Dim mLeft As Integer = 5
        Dim mPoint As Point
        ' The grid starts 5 pixels in and just below the header row, so the captions sit directly
        ' above their columns.
        mPoint = New Point(5, 5 + lblRoomTitle.Height)
        TotalWidth = 0
        mWidth = (pnlMain.Width - 10)
        mCellLeft = mWidth / 100
        mLeft = 5
        ' Each call gets back the next left edge and passes it into the following call, so the
        ' captions are placed left to right in this order; reordering these lines reorders the
        ' header row.
        mLeft = SetCaptionPosition(lblRoomTitle, mCellLeft, 15, mLeft, "colRoomTitle", dgvCheckOutLookup)
        mLeft = SetCaptionPosition(lblCategory, mCellLeft, 15, mLeft, "colCategoryTitle", dgvCheckOutLookup)
        mLeft = SetCaptionPosition(lblCheckOutDate, mCellLeft, 10, mLeft, "colCheckOutDateTime", dgvCheckOutLookup)
        mLeft = SetCaptionPosition(lblGuestName, mCellLeft, 25, mLeft, "colGuestName", dgvCheckOutLookup)
        mLeft = SetCaptionPosition(lblBalanceAmount, mCellLeft, 10, mLeft, "colBalanceAmount", dgvCheckOutLookup)
        mLeft = SetCaptionPosition(lblReference, mCellLeft, 25, mLeft, "colReference", dgvCheckOutLookup)
        dgvCheckOutLookup.Width = mWidth
        ' The grid fills the rest of the panel's height below the header, less 10 pixels of
        ' margin.
        dgvCheckOutLookup.Height = pnlMain.Height - (lblRoomTitle.Height + 10)
        dgvCheckOutLookup.Location = mPoint
    End Sub
#End Region

#Region "FormLoad"
    ''' <summary>
    ''' Errors while loading are reported through ShowError, so the form still opens, with an empty
    ''' grid.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadCheckOutLookup()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "LoadCheckOutLookup"
    ''' <summary>
    ''' Gets the lookup query text by its enum key, runs it and binds the result to the grid. Every
    ''' exit path hides the wait indicator it shows first, including the empty-result and error
    ''' paths.
    ''' </summary>
    Private Sub LoadCheckOutLookup()
        ShowWait(objWaiting, True, "Please Wait ...")
        Try
            Dim mQuery As String
            mQuery = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.CHECKOUT_LOOKUP)
            Dim dt As DataTable = DLLObjects.DB.ExecuteQuery(mQuery, True)
            ' With no rows the method returns before binding, so the grid keeps whatever it last
            ' showed and the count in the caption does not change.
            If dt.Rows.Count = 0 Then
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            dgvCheckOutLookup.DataSource = dt
            ' The first header caption doubles as a row counter, for example "Room Title [12]"
            ' when twelve rows are bound.
            lblRoomTitle.Text = "Room Title [" & dgvCheckOutLookup.RowCount.ToString & "]"
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
#End Region

#Region "KeyOperation"
    ''' <summary>
    ''' Keyboard shortcuts reuse the click handlers. Where a handler switches on the sender's name,
    ''' the matching label is passed in.
    ''' </summary>
    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                ' In each Case, the comparison binds tighter than And, so it yields True (-1) or
                ' False (0). The Case value is therefore the letter key itself only when Control
                ' alone is held, and Keys.None otherwise, so a bare Q never matches.
                Case Keys.Q And e.Modifiers = Keys.Control, Keys.Escape
                    CloseForm(Nothing, Nothing)
                Case Keys.D And e.Modifiers = Keys.Control
                    ' Passing lblAccount makes LoadSubMenu take its "lblAccount" branch, exactly
                    ' as a click on that label would.
                    LoadSubMenu(lblAccount, Nothing)
                Case Keys.E And e.Modifiers = Keys.Control
                    ExcelReport(Nothing, Nothing)
                Case Keys.B And e.Modifiers = Keys.Control
                    LoadSubMenu(lblBillingDetails, Nothing)
                Case Keys.G And e.Modifiers = Keys.Control
                    LoadSubMenu(lblGuestDetails, Nothing)
                Case Keys.P And e.Modifiers = Keys.Control
                    ReprintInvoice(Nothing, Nothing)
                Case Keys.O And e.Modifiers = Keys.Control
                    CanceledCheckOut(Nothing, Nothing)
                Case Keys.F9
                    LoadSubMenu(lblReservation, Nothing)
                Case Keys.F4
                    dgvCheckOutLookup.Focus()
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "ExcelReport"
    ''' <summary>
    ''' Exports the lookup to a CSV file. It does nothing when the grid is empty.
    ''' </summary>
    Private Sub ExcelReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelReport.Click
        Try
            If dgvCheckOutLookup.Rows.Count = 0 Then Exit Sub

            ShowWait(objWaiting, True, "Please Wait ...")

            Dim mQuery As String
            mQuery = DLLObjects.LoadQuery.GetQuery(AppENUMS.Query.CHECKOUT_LOOKUP)
            ' The query is run again into a new table instead of reusing the grid's DataSource, so
            ' removing columns below does not change what the grid shows.
            Dim dt As DataTable = DLLObjects.DB.ExecuteQuery(mQuery, True)
            ' These columns are dropped from the export. Columns.Remove throws if a name is
            ' missing from the query result, and the Catch then reports the error.
            dt.Columns.Remove("ReservationNumber")
            dt.Columns.Remove("ReservationMAutoID")
            dt.Columns.Remove("ReservationDateTime")
            dt.Columns.Remove("RoomCategoryID")
            DLLObjects.DB.ExportCSV(dt, "Check Out Lookup.csv", "Check Out Lookup" & ControlChars.NewLine, Nothing, True, True, True)
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowError(Err)
            ShowWait(objWaiting, False, "Please Wait ...")
        End Try
    End Sub
#End Region

#Region "GridSorting"
    ''' <summary>
    ''' Each header label toggles its own sort direction, using its Tag as a flag that is separate
    ''' for each label. A Tag of 0 sorts ascending and stores 1; anything else sorts descending and
    ''' stores 0, so repeated clicks alternate.
    ''' </summary>
    Private Sub GridSorting(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRoomTitle.Click, lblCategory.Click, lblCheckOutDate.Click, lblGuestName.Click, lblBalanceAmount.Click, lblReference.Click
        Try
            Dim lbl As Label = CType(sender, Label)
            Dim sortOrder As ComponentModel.ListSortDirection
            If lbl.Tag = 0 Then
                lbl.Tag = 1
                sortOrder = ComponentModel.ListSortDirection.Ascending
            Else
                lbl.Tag = 0
                sortOrder = ComponentModel.ListSortDirection.Descending
            End If
            ' The label names map to the same grid columns that ApplySkin pairs them with.
            Select Case lbl.Name
                Case "lblRoomTitle"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colRoomTitle"), sortOrder)
                Case "lblCategory"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colCategoryTitle"), sortOrder)
                Case "lblCheckOutDate"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colCheckOutDateTime"), sortOrder)
                Case "lblGuestName"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colGuestName"), sortOrder)
                Case "lblBalanceAmount"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colBalanceAmount"), sortOrder)
                Case "lblReference"
                    dgvCheckOutLookup.Sort(dgvCheckOutLookup.Columns("colReference"), sortOrder)
            End Select
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Reprint Invoice"
    ''' <summary>
    ''' Prints the invoice for the reservation in the currently selected row. An empty grid is
    ''' ignored.
    ''' </summary>
    Private Sub ReprintInvoice(ByVal sender As Object, ByVal e As EventArgs) Handles lblReprint.Click
        Try
            If dgvCheckOutLookup.Rows.Count = 0 Then Exit Sub
            Dim mReservationMID As String
            mReservationMID = dgvCheckOutLookup.Item("colReservationMAutoID", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mAnalysis As Analysis
            mAnalysis = New Analysis
            mAnalysis.PrintInvoice(mReservationMID, True, False)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "ShowReservation"
    ''' <summary>
    ''' A double-click opens the reservation of the current row modally, if the user holds the
    ''' reservation access right. The grid is then reloaded and the selection restored.
    ''' </summary>
    Private Sub ShowReservation(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheckOutLookup.DoubleClick
        Try
            If dgvCheckOutLookup.Rows.Count = 0 Then Exit Sub
            If Not CheckAccessRight(AccessRights.ACCESS_RESERVATION, False, False) Then Exit Sub
            Dim mReservationMID As String
            mReservationMID = dgvCheckOutLookup.Item("colReservationMAutoID", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mGuestName As String
            mGuestName = dgvCheckOutLookup.Item("colGuestName", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mIsCheckedOut As Boolean
            mIsCheckedOut = CBool(dgvCheckOutLookup.Item("colIsCheckedOut", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim objReservation As frmReservation
            ' The reservation master ID is passed in, so the form opens on this reservation.
            objReservation = New frmReservation(mReservationMID, True, Date.MinValue, 99999999, "-", 1, ReservationType.None)
            objReservation.ShowDialog()

            ' The form may have changed the data, so the grid is reloaded after the modal dialog
            ' closes.
            LoadCheckOutLookup()
            ' The selection is restored by guest name. If several rows share a name, the first one
            ' is selected. If no row matches, the selection stays where the reload left it.
            For Each _r As DataGridViewRow In dgvCheckOutLookup.Rows
                If _r.Cells("colGuestName").Value = mGuestName Then
                    dgvCheckOutLookup.CurrentCell = dgvCheckOutLookup.Item("colGuestName", _r.Index)
                    dgvCheckOutLookup.CurrentRow.Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "LoadSubmenu"
    ''' <summary>
    ''' Opens one of four detail forms for the current row, chosen by the name of the clicked label.
    ''' It then recalculates that reservation's balance, reloads the grid and reselects the guest.
    ''' </summary>
    Private Sub LoadSubMenu(ByVal sender As Object, ByVal e As EventArgs) Handles lblBillingDetails.Click, lblGuestDetails.Click, lblReservation.Click, lblAccount.Click
        Try
            If dgvCheckOutLookup.Rows.Count = 0 Then Exit Sub
            Dim mLable As Label = CType(sender, Label)
            Dim mForm As Form = New Form
            Dim mReservationMID As String
            ' All values are read from the current row before any dialog opens, because
            ' LoadCheckOutLookup rebinds the grid afterwards.
            mReservationMID = dgvCheckOutLookup.Item("colReservationMAutoID", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mGuestName As String
            mGuestName = dgvCheckOutLookup.Item("colGuestName", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mReservationNumber As String
            mReservationNumber = dgvCheckOutLookup.Item("colReservationNumber", dgvCheckOutLookup.CurrentRow.Index).Value.ToString
            Dim mIsCheckedOut As Boolean
            mIsCheckedOut = CBool(dgvCheckOutLookup.Item("colIsCheckedOut", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim mBalance As Double
            ' Val reads the leading number of the text and yields 0 for text that is not numeric,
            ' so a blank balance gives 0 rather than an exception. For example, "1250.50" gives
            ' 1250.5.
            mBalance = Val(dgvCheckOutLookup.Item("colBalanceAmount", dgvCheckOutLookup.CurrentRow.Index).Value.ToString)

            Select Case mLable.Name
                Case "lblGuestDetails"
                    ' Each branch checks its own access right first. A denied check leaves the
                    ' method before any form is shown or any data is refreshed.
                    If Not CheckAccessRight(AccessRights.ACCESS_GUEST_DETAILS, False, False) Then Exit Sub
                    mForm = New frmGuestDetails(mReservationMID)
                Case "lblBillingDetails"
                    If Not CheckAccessRight(AccessRights.ACCESS_BILLING_DETAILS, False, False) Then Exit Sub
                    mForm = New frmBillingDetails(mReservationMID, mGuestName)
                Case "lblReservation"
                    If Not CheckAccessRight(AccessRights.ACCESS_RESERVATION, False, False) Then Exit Sub
                    mForm = New frmReservation(mReservationMID, True, Date.MinValue, 99999999, "-", 1, ReservationType.None)
                Case "lblAccount"
                    If Not CheckAccessRight(AccessRights.MANGE_ACCOUNT, False, False) Then Exit Sub
                    ' The account form's caption is built from the row, for example "Guest [1001]
                    ' Balance: " followed by the balance formatted as an amount.
                    mForm = New Accounts(mReservationMID, mGuestName & " [" & mReservationNumber & "] Balance: " & FormatText(mBalance, FormatType.Amount, 0), AccountsLib.VoucherType.Accounts, mGuestName, mReservationNumber)
            End Select
            mForm.ShowDialog()
            ' The balance is recalculated for this reservation before the reload, so the refreshed
            ' grid shows any postings made in the form.
            UpdateBalanceAmount(0, mReservationMID, True)
            LoadCheckOutLookup()
            For Each _r As DataGridViewRow In dgvCheckOutLookup.Rows
                If _r.Cells("colGuestName").Value = mGuestName Then
                    dgvCheckOutLookup.CurrentCell = dgvCheckOutLookup.Item("colGuestName", _r.Index)
                    dgvCheckOutLookup.CurrentRow.Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "CanceledCheckOut"
    ''' <summary>
    ''' Reopens a checked-out room. The steps run in order: authentication, confirmation, a same-day
    ''' check, finding the last checked-out detail row, and checking that the room is available. It
    ''' then writes a single SQL batch that replaces the row with a checked-in copy.
    ''' </summary>
    Private Sub CanceledCheckOut(ByVal sender As Object, ByVal e As EventArgs) Handles lblCancelCheckOut.Click
        Try
            If dgvCheckOutLookup.RowCount = 0 Then Exit Sub
            Dim objAuthentication As Authentication = New Authentication(32, True)
            objAuthentication.ShowDialog()
            With objAuthentication.GetResults
                ' Cancelling the authentication dialog stops here, before the user is asked to
                ' confirm.
                If .ReturnType = DLLObjects.MyReturnType.Cancel Then Exit Sub
            End With
            Dim mCheckOutDateTime As Date = CDate(dgvCheckOutLookup.Item("colCheckOutDateTime", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim objMessage As MessageBox2
            objMessage = New MessageBox2("Are you sure u want to cancel checkout of " & dgvCheckOutLookup.Item("colGuestName", dgvCheckOutLookup.CurrentRow.Index).Value & " [" & dgvCheckOutLookup.Item("colRoomTitle", dgvCheckOutLookup.CurrentRow.Index).Value & "]?", "Cancel Checkout", MessageBox2.MessageIcons.Question, False, 5, Nothing, False)
            objMessage.ShowDialog()
            If objMessage.GetResults = DLLObjects.MyReturnType.Cancel Then Exit Sub
            ' Both dates are compared as short-date strings, so the time of day is ignored. A
            ' checkout at 10:30 on the current business date passes, while one from the day before
            ' is refused.
            If (Not FormatText(mCheckOutDateTime, LiveLine20Functions.FormatType.ShortDate, 0) = FormatText(MyTodaysDate, LiveLine20Functions.FormatType.ShortDate, 0)) Then
                objMessage = New MessageBox2("Checkout Can Not be Cancel", "Cancel Checkout", MessageBox2.MessageIcons.ExclamationMark, False, 5, Nothing, False)
                objMessage.ShowDialog()
                Exit Sub
            End If
            Dim mReservationMID As String = CStr(dgvCheckOutLookup.Item("colReservationMAutoID", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim mRoomTitle As String = CStr(dgvCheckOutLookup.Item("colRoomTitle", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim mRoomCategoryID As String = CStr(dgvCheckOutLookup.Item("colRoomCategoryID", dgvCheckOutLookup.CurrentRow.Index).Value)
            Dim mQuery As String
            ' Only live Stay or Restaurant detail rows that are checked out, for this reservation,
            ' room and category, are considered. Sorting by ArrivalDateTime descending with TOP 1
            ' picks the latest stay when the room was checked out more than once under this
            ' reservation.
            mQuery = "SELECT TOP 1 * FROM tblReservationD WHERE IsDeleted=0 AND RoomStatusID=" & RoomStatus.Checked_Out & " AND ReservationTypeID IN (" & ReservationType.Stay & "," & ReservationType.Restaurant & ") AND ReservationMAutoID='" & SqlValue(mReservationMID) & "' AND RoomTitle='" & SqlValue(mRoomTitle) & "' AND RoomCategoryID=" & mRoomCategoryID & " ORDER BY ArrivalDateTime DESC"
            Dim dt As DataTable
            dt = DLLObjects.DB.ExecuteQuery(mQuery, True)
            If dt.Rows.Count = 0 Then
                objMessage = New MessageBox2("Checkout Can Not be Cancel", "Cancel Checkout", MessageBox2.MessageIcons.ExclamationMark, False, 5, Nothing, False)
                objMessage.ShowDialog()
                Exit Sub
            End If
            Dim dRow As DataRow = dt.Rows(0)
            Dim dtAvailable As DataTable
            ' The category ID must fit Int16; a larger value throws and is reported by the Catch.
            ' Availability is checked for the short date of the original arrival.
            dtAvailable = objBuffer.GetAvailableRooms(CType(mRoomCategoryID, Int16), FormatText(dRow.Item("ArrivalDateTime"), LiveLine20Functions.FormatType.ShortDate, 0))
            If dtAvailable.Rows.Count = 0 Then
                objMessage = New MessageBox2("Room Not Available", "Cancel Checkout", MessageBox2.MessageIcons.ExclamationMark, False, 5, Nothing, False)
                objMessage.ShowDialog()
                Exit Sub
            End If
            Dim foundRows() As DataRow
            ' The category may have free rooms that are not this one, so the specific room title
            ' must be among the available rows. DataTable filter expressions also escape a single
            ' quote by doubling it, so SqlValue works here too.
            foundRows = dtAvailable.Select("RoomTitle='" & SqlValue(mRoomTitle) & "'")
            If foundRows.Length = 0 Then
                objMessage = New MessageBox2("Room Not Available", "Cancel Checkout", MessageBox2.MessageIcons.ExclamationMark, False, 5, Nothing, False)
                objMessage.ShowDialog()
                Exit Sub
            End If
            Dim objreservationD As ReservationD = New ReservationD()
            ' The reopened stay becomes a new detail row with a fresh GUID. The old row is kept
            ' but marked deleted further down.
            objreservationD.ReservationDAutoID = System.Guid.NewGuid.ToString
            objreservationD.ReservationMAutoID = CStr(dRow("ReservationMAutoID"))
            objreservationD.ReservationTypeID = CInt(dRow("ReservationTypeID"))
            objreservationD.RoomCategoryID = CInt(dRow("RoomCategoryID"))
            ' The copy is identical to the checked-out row except for its new ID and this status.
            objreservationD.RoomStatusID = RoomStatus.Checked_In
            objreservationD.RoomTitle = CStr(dRow("RoomTitle"))
            objreservationD.ServiceCharge = CDbl(dRow("ServiceCharge"))
            objreservationD.ServiceTax = CDbl(dRow("ServiceTax"))
            objreservationD.ActualTariff = CDbl(dRow("ActualTariff"))
            objreservationD.Adults = CInt(dRow("Adults"))
            objreservationD.ApplicableTariff = CDbl(dRow("ApplicableTariff"))
            objreservationD.ArrivalDateTime = CDate(dRow("ArrivalDateTime"))
            objreservationD.AuthenticationSignature = CStr(dRow("AuthenticationSignature"))
            objreservationD.CheckInDateTime = CDate(dRow("CheckInDateTime"))
            objreservationD.CheckOutDateTime = CDate(dRow("CheckOutDateTime"))
            objreservationD.Children = CInt(dRow("Children"))
            objreservationD.DiscountAmount = CDbl(dRow("DiscountAmount"))
            ' DiscountPercentage goes through ToString and Val, so a NULL column becomes 0. The
            ' CDbl, CInt, CStr and CDate conversions around it throw on a NULL, which the Catch
            ' reports.
            objreservationD.DiscountPercentage = Val(dRow("DiscountPercentage").ToString)
            objreservationD.ExtraGuestTarrif = CDbl(dRow("ExtraGuestTarrif"))
            objreservationD.GuestName = CStr(dRow("GuestName"))
            objreservationD.LuxaryTax = CDbl(dRow("LuxaryTax"))
            ' ToString turns a NULL narration into an empty string instead of throwing.
            objreservationD.Narration = dRow("Narration").ToString
            objreservationD.NetAmount = CDbl(dRow("NetAmount"))
            objreservationD.PropertyID = CStr(dRow("PropertyID"))
            ' The query filtered on IsDeleted=0, so this copies False.
            objreservationD.IsDeleted = CBool(dRow("IsDeleted"))
            ' Numbers are written with the invariant culture so the decimal separator is always a
            ' period, whatever the machine's locale. The Boolean IsDeleted is written as the
            ' quoted text 'False', which SQL Server converts to a bit.
            mQuery = "INSERT INTO [tblReservationD](ReservationDAutoID,ReservationMAutoID,PropertyID,ReservationTypeID,RoomStatusID,GuestName,ArrivalDateTime,CheckInDateTime,CheckOutDateTime,RoomCategoryID,RoomTitle,Adults,Children,ApplicableTariff,ActualTariff,ExtraGuestTarrif,LuxaryTax,ServiceTax,ServiceCharge,DiscountPercentage,DiscountAmount,NetAmount,Narration,AuthenticationSignature,IsDeleted) VALUES('" & objreservationD.ReservationDAutoID & "','" & SqlValue(objreservationD.ReservationMAutoID) & "','" & SqlValue(objreservationD.PropertyID) & "'," & objreservationD.ReservationTypeID & "," & objreservationD.RoomStatusID & ",'" & SqlValue(objreservationD.GuestName) & "','" & Format(objreservationD.ArrivalDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(objreservationD.CheckInDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(objreservationD.CheckOutDateTime, "dd-MMM-yyyy HH:mm:ss") & "'," & objreservationD.RoomCategoryID & ",'" & SqlValue(objreservationD.RoomTitle) & "'," & objreservationD.Adults & "," & objreservationD.Children & "," & objreservationD.ApplicableTariff.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.ActualTariff.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.ExtraGuestTarrif.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.LuxaryTax.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.ServiceTax.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.ServiceCharge.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.DiscountPercentage.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.DiscountAmount.ToString(CultureInfo.InvariantCulture) & "," & objreservationD.NetAmount.ToString(CultureInfo.InvariantCulture) & ",'" & SqlValue(objreservationD.Narration) & "','" & SqlValue(objreservationD.AuthenticationSignature) & "','" & objreservationD.IsDeleted & "')"
            ' Soft-deletes the original checked-out row now that the new checked-in copy replaces
            ' it.
            mQuery &= ";UPDATE tblReservationD SET IsDeleted=1 WHERE ReservationDAutoID='" & dRow("ReservationDAutoID") & "'"
            ' Marks the reservation master as not checked out again.
            mQuery &= ";UPDATE tblReservationM SET IsCheckedOut='FALSE' WHERE ReservationMAutoID='" & SqlValue(mReservationMID) & "' AND IsDeleted=0"
            ' Clears the room's checkout reference and checkout date and resets IsDirty. The
            ' update is limited to the current user's location.
            mQuery &= ";UPDATE tblRooms SET CheckOutReferenceAutoID=NULL,CheckOutDateTime='1 JAN 1800',IsDirty='0' WHERE RoomTitle='" & SqlValue(mRoomTitle) & "' AND RoomCategoryID=" & mRoomCategoryID & " AND IsDeleted=0 AND PropertyID='" & SqlValue(DLLObjects.CurrentUser.LocationID) & "'"
            ' Billing lines that pointed at the old detail row are moved to the new ID, so the
            ' reopened stay keeps its charges.
            mQuery &= ";UPDATE SL_BillingDetails SET ReferenceDAutoID='" & objreservationD.ReservationDAutoID & "' WHERE ReferenceDAutoID='" & dt.Rows(0)("ReservationDAutoID").ToString & "'"
            ' All five statements are sent in one Execute call, in the order they were appended.
            DLLObjects.DB.Execute(mQuery, True)
            objMessage = New MessageBox2("Cancel Checkout Sucessfully", "Cancel Checkout", MessageBox2.MessageIcons.CheckMark, False, 5, Nothing, False)
            objMessage.ShowDialog()
            ' The grid is refreshed so it shows the data as changed by the batch.
            LoadCheckOutLookup()
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
#End Region

#Region "SqlValue"
    ''' <summary>
    ''' Doubles every single quote so that a value stays inside its quoted SQL literal; for example,
    ''' Guest's Room becomes Guest''s Room. Numeric values concatenated without quotes are not
    ''' passed through it.
    ''' </summary>
    Private Function SqlValue(ByVal mValue As String) As String
        Return Replace(mValue, "'", "''")
    End Function
#End Region

#Region "CloseForm"
    ''' <summary>
    ''' Escape and Ctrl+Q also reach this handler, through KeyOperation.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
#End Region

End Class
