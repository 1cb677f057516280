' Drives a check-out screen for one reservation that can also split rooms off into a new
' reservation, chosen by the mode passed to the constructor. FormLoad reads the guest row, fills
' the grid of occupied rooms and shows the balance, and in split mode also caches the
' reservation's master and detail rows. The action button then either writes batched check-out
' updates, closing the reservation once no occupied room remains, or moves each ticked room to a
' freshly inserted master record. The shared _MySQL field is rebuilt by each step, and GetResults
' tells the caller whether anything was written.
Imports LiveLineD20
Public Class frmCheckOut
    Public Structure MyValue
        Public _ReturnType As MyReturnType
    End Structure
    Public Enum OperationMode
        CHECK_OUT
        SPLIT_RESERVATION
    End Enum

    ''' <summary>
    ''' Starts at NOACTION on load and becomes HASACTION once a check-out or split has been sent to
    ''' the database; the caller reads it through GetResults, and Escape only closes the form while
    ''' it is still NOACTION.
    ''' </summary>
    Private _MyReturnValue As MyValue
    ''' <summary>
    ''' Unfiltered occupied-room rows for the reservation; the grid shows a filtered copy, and
    ''' CheckOut tests this table's count to decide whether the whole reservation is finished.
    ''' </summary>
    Private _AvailableRooms As DataTable
    Private _ReservationMAutoID As String = Nothing
    ''' <summary>
    ''' Replaced by the stored reservation date during load and used to pick the accounting year ID
    ''' for the balance.
    ''' </summary>
    Private _ReservationDateTime As DateTime = MyTodaysDate
    ''' <summary>
    ''' Shared scratch buffer for SQL text; each method overwrites it before use, so no method may
    ''' rely on what another left in it.
    ''' </summary>
    Private _MySQL As String = Nothing
    Private _OperationMode As OperationMode = OperationMode.CHECK_OUT
    ''' <summary>
    ''' Filled only in split mode; SplitReservation copies the new master record's fields from its
    ''' first row and looks up the detail rows to move in _ReservationD.
    ''' </summary>
    Private _ReservationM As DataTable
    Private _ReservationD As DataTable
    ''' <summary>
    ''' Guest row kept from load so CheckOut can read its invoice number and billing instruction
    ''' when the last room is checked out.
    ''' </summary>
    Private drReservation As DataRow
    Public ReadOnly Property GetResults() As MyValue
        Get
            Return _MyReturnValue
        End Get
    End Property
    ''' <summary>
    ''' The mode must be stored here, before Load runs, because FormLoad, LoadOccupiedRooms and
    ''' CheckOut all branch on it.
    ''' </summary>
    Public Sub New(ByVal ReservationMAutoID As String, ByVal OperationMode As OperationMode)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because skinning needs the controls to exist.
        Call ApplySkin()

        'Add any initialization after the InitializeComponent() call.
        _ReservationMAutoID = ReservationMAutoID
        _OperationMode = OperationMode
        Select Case _OperationMode
            Case DravoNix.frmCheckOut.OperationMode.CHECK_OUT
                cmdCheckOut.Text = "Check Out"
            ' Split mode relabels the button and form and hides the print link, since an invoice
            ' is tied to check-out.
            Case DravoNix.frmCheckOut.OperationMode.SPLIT_RESERVATION
                cmdCheckOut.Text = "Split Reservation"
                lblPrint.Visible = False
                Me.Text = "Split Reservation"
        End Select
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, for example O'Brien
    ''' becomes O''Brien; Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

    Private Sub KeyOperation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Q And e.Modifiers = Keys.Control
                    Call CloseForm(Nothing, Nothing)
                Case Keys.P And e.Modifiers = Keys.Control
                    Call PrintInvoice(Nothing, Nothing)
                Case Keys.Enter And e.Modifiers = Keys.Control
                    Call CloseForm(Nothing, Nothing)
                ' Escape is ignored once something has been written, so the form then stays open
                ' until it is closed by a label or the Control shortcuts.
                Case Keys.Escape
                    If _MyReturnValue._ReturnType = MyReturnType.NOACTION Then
                        Call CloseForm(Nothing, Nothing)
                    End If
            End Select
        Catch ex As Exception
            Call ShowError(Err)
        End Try

    End Sub

    Private Sub ApplySkin()

        Try
            Call Skin.SkinForm(Me)
            Call Skin.SkinTitle(lblTitle, Nothing)
            Call Skin.SkinPanel(pnlMain, Nothing)
            Call Skin.SkinGrid(dgvAvailableRooms, Nothing)
            Call Skin.SkinCellHeader(lblRoomTitle, Nothing)
            Call Skin.SkinTitle(lblBalanceAmount, Nothing)

            cmdCheckOut.BackColor = MyGreen
        Catch ex As Exception
            Call ShowError(Err)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: the guest query must succeed first, because its row is cached in
    ''' drReservation, and the grid and balance depend only on the stored reservation ID.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _MyReturnValue._ReturnType = MyReturnType.NOACTION
            ' The tick column gets 25 pixels and the room title column takes the rest of the panel
            ' width.
            dgvAvailableRooms.Columns("colRoomToCheckOut").Width = 25
            dgvAvailableRooms.Columns("colRoomTitles").Width = pnlMain.Width - 25

            _MySQL = LoadQuery.GetQuery(AppENUMS.Query.CHECK_OUT_LOAD_GUEST_DETAILS)
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))

            Dim objData As DataTable = DB.ExecuteQuery(_MySQL, True)
            ' An unknown or missing reservation closes the form at once, leaving the return value
            ' at NOACTION.
            If objData.Rows.Count = 0 Then
                Me.Close()
                Exit Sub
            End If
            lblTitle.Text = objData.Rows(0)("GuestName").ToString
            _ReservationDateTime = CDate(objData.Rows(0)("ReservationDateTime"))
            ' A reservation already checked out can still be viewed and printed, but the action
            ' button is disabled.
            If objData.Rows(0)("IsCheckedOut") = True Then
                cmdCheckOut.Enabled = False
            End If
            drReservation = objData.Rows(0)
            Call LoadOccupiedRooms()
            Call SetBalanceAmount()

            ' The master and detail rows are cached only for splitting; check-out mode never reads
            ' them.
            If _OperationMode = OperationMode.SPLIT_RESERVATION Then
                Dim Query As String
                Query = "SELECT * FROM tblReservationM WHERE IsDeleted=0 AND ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "'"
                _ReservationM = DB.ExecuteQuery(Query, True)

                Query = "SELECT * FROM tblReservationD WHERE ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "'"
                _ReservationD = DB.ExecuteQuery(Query, True)
            End If

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the displayed balance from three sources: the billing transaction total, the
    ''' accommodation net amount and the closing balance of the reservation's own account for the
    ''' year of the reservation date.
    ''' </summary>
    Private Sub SetBalanceAmount()
        Try
            Dim ReservationAmount As Double = 0
            Dim Charges As Double = 0
            Dim RoomCharges As Double = 0
            Dim Balance As Double = 0

            _MySQL = LoadQuery.GetQuery(AppENUMS.Query.CHECK_OUT_LOAD_BILLING_AMOUNT)
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))

            Dim objData As DataTable = DB.ExecuteQuery(_MySQL, True)
            ReservationAmount = CDbl(objData.Rows(0)("TransactionAmount"))

            _MySQL = LoadQuery.GetQuery(AppENUMS.Query.CHECK_OUT_LOAD_ACCOMODATION_AMOUNT)
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))
            ' The placeholder is replaced by a comma-separated list of four reservation type IDs,
            ' so the stored query receives them as one IN-style list.
            _MySQL = _MySQL.Replace("varReservationTypeID", AppENUMS.ReservationType.AUTO_EXPIRED & "," & AppENUMS.ReservationType.CANCELED & "," & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.RESCHEDULED)
            objData = DB.ExecuteQuery(_MySQL, True)
            Charges = CDbl(objData.Rows(0)("NetAmount"))

            Dim objAccount As New AccountsLib(_ReservationMAutoID, GetYearID(_ReservationDateTime, LiveLine20Functions.DateTypes.YearID))
            RoomCharges = objAccount.ClosingBalance

            ' Worked example: billing 5000 plus charges 2000 minus account closing balance 6000
            ' gives 1000, shown with two decimals.
            Balance = ReservationAmount + Charges - RoomCharges
            lblBalanceAmount.Text = FormatText(Balance, FormatType.MyAmount, 2)

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every occupied room of the reservation into _AvailableRooms and binds a filtered copy
    ''' to the grid, enabling or disabling the action button according to how many rows are shown.
    ''' </summary>
    Private Sub LoadOccupiedRooms()

        Try
            _MySQL = LoadQuery.GetQuery(AppENUMS.Query.CHECK_OUT_LOAD_OCCUPIED_ROOMS)
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))
            _MySQL = _MySQL.Replace("varRoomStatusID", CStr(AppENUMS.RoomStatusID.OCCUPIED))

            _AvailableRooms = DB.ExecuteQuery(_MySQL, True)
            If _OperationMode = OperationMode.CHECK_OUT Then

                ' Check-out only lists rooms whose arrival time is earlier than the database time,
                ' so a room that has not yet arrived cannot be ticked; an empty list disables the
                ' button.
                Dim MyDateTime As DateTime = DB.GetDateTime(0)
                dgvAvailableRooms.DataSource = DB.FilterDataTable(_AvailableRooms, "ArrivalDateTime<'" & MyDateTime & "'", "")
                If dgvAvailableRooms.RowCount = 0 Then
                    cmdCheckOut.Enabled = False
                End If
            Else
                dgvAvailableRooms.DataSource = DB.FilterDataTable(_AvailableRooms, "", "")
                ' A split needs at least two rooms, because at least one must stay on the original
                ' reservation; with one row the button is disabled.
                If dgvAvailableRooms.RowCount <= 1 Then
                    cmdCheckOut.Enabled = False
                End If

            End If

            ' The caption counts the rows shown in the grid, not every occupied room returned by
            ' the query.
            lblRoomTitle.Text = dgvAvailableRooms.RowCount.ToString & " Room(s)"


        Catch ex As Exception
            Call ShowError(Err)
        End Try

    End Sub

    ''' <summary>
    ''' Check-out builds one batch of statements, each prefixed with a semicolon, for all ticked
    ''' rooms and runs it in a single call, then closes the whole reservation if no occupied room is
    ''' left.
    ''' </summary>
    Private Sub CheckOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCheckOut.Click
        Try
            ' Commits a pending checkbox edit so the ticked state is in the bound DataTable before
            ' RoomStatus is read.
            dgvAvailableRooms.EndEdit()

            If dgvAvailableRooms.RowCount = 0 Then
                Exit Sub
            End If
            ' Refreshes the shared current time from the database so check-out times and split
            ' records use server time.
            MyTodaysDate = DB.GetDateTime(0)

            If _OperationMode = OperationMode.SPLIT_RESERVATION Then
                Call SplitReservation()
                Exit Sub
            End If

            Dim dtRowsToCheckOut As DataTable
            dtRowsToCheckOut = CType(dgvAvailableRooms.DataSource, DataTable)
            Dim Found As Boolean = False
            _MySQL = Nothing
            Dim ReservationCombinedSQL As New System.Text.StringBuilder

            ' A row whose values fail conversion is skipped silently by the inner Try, and the
            ' loop continues with the next room.
            For Each dr As DataRow In dtRowsToCheckOut.Rows
                Try
                    Dim CheckOutDateTime As DateTime = MyTodaysDate
                    If CBool(dr("RoomStatus")) Then
                        ' When the stay crosses at least one calendar day, the reservation detail
                        ' gets arrival plus one day instead of now; arrival on the 10th at 14:00
                        ' and today the 12th gives a difference of 2, so the check-out time
                        ' becomes the 11th at 14:00.
                        If DateDiff(DateInterval.Day, CDate(dr("ArrivalDateTime")), MyTodaysDate) >= 1 Then
                            CheckOutDateTime = CDate(dr("ArrivalDateTime"))
                            CheckOutDateTime = CheckOutDateTime.AddDays(1)
                        End If

                        ' Only detail rows still occupied and of the two check-in reservation
                        ' types for this room, category, property and reservation are moved to
                        ' check-out status.
                        _MySQL = ";UPDATE tblReservationD SET RoomStatusID=" & AppENUMS.RoomStatusID.CHECKOUT & _
                        ",CheckOutDateTime='" & FormatText(CheckOutDateTime, FormatType.FullDateTime, 0) & "'" & _
                        " WHERE IsDeleted=0 AND RoomTitle='" & SqlText(dr("RoomTitle")) & "'" & _
                        " AND RoomCategoryID=" & dr("RoomCategoryID") & _
                        " AND PropertyID='" & SqlText(CurrentUser.LocationID) & "'" & _
                        " AND RoomStatusID=" & AppENUMS.RoomStatusID.OCCUPIED & _
                        " AND ReservationMAutoID='" & SqlText(dr("ReservationMAutoID")) & "'" & _
                        " AND ReservationTypeID IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & ")"

                        ReservationCombinedSQL.Append(_MySQL)

                        ' The room itself is marked dirty with the real current time and remembers
                        ' which reservation checked it out, independent of the adjusted detail
                        ' time above.
                        _MySQL = ";UPDATE tblRooms SET IsDirty='TRUE',CheckOutDateTime='" & FormatText(MyTodaysDate, FormatType.FullDateTime, 0) & _
                        "',CheckOutReferenceAutoID='" & SqlText(dr("ReservationMAutoID")) & _
                        "' WHERE RoomTitle='" & SqlText(dr("RoomTitle")) & "'" & _
                        " AND RoomCategoryID=" & dr("RoomCategoryID") & _
                        " AND PropertyID='" & SqlText(CurrentUser.LocationID) & "'"

                        ReservationCombinedSQL.Append(_MySQL)

                        Found = True
                    End If

                Catch ex As Exception
                End Try
            Next
            ' Nothing ticked means no SQL is run and the return value stays NOACTION.
            If Found = False Then Exit Sub
            _MySQL = ReservationCombinedSQL.ToString

            ' Set before executing, so the caller is told something was attempted even if the
            ' batch then fails.
            _MyReturnValue._ReturnType = MyReturnType.HASACTION
            DB.ExecuteQuery(_MySQL, True)

            ' Reloading refreshes both the grid and _AvailableRooms; the count test below uses the
            ' unfiltered table, so rooms hidden by the arrival filter still keep the reservation
            ' open.
            Call LoadOccupiedRooms()

            If _AvailableRooms.Rows.Count = 0 Then

                ' VB string comparison with Nothing is true for an empty string, so a missing or
                ' blank invoice number gets a new one, while an existing number is kept and only
                ' the date is stamped.
                If drReservation("InvoiceNumber").ToString = Nothing Then
                    _MySQL = "UPDATE tblReservationM SET IsCheckedOut='TRUE',InvoiceNumber='" & SqlText(GetInvoiceNumber(True)) & "',InvoiceDateTime=GETDATE() WHERE ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "' AND IsDeleted=0"
                Else
                    _MySQL = "UPDATE tblReservationM SET IsCheckedOut='TRUE',InvoiceDateTime=GETDATE() WHERE ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "' AND IsDeleted=0"
                End If

                DB.ExecuteQuery(_MySQL, True)
                cmdCheckOut.Enabled = False

                ' Bill-to-company posting happens only for the two BTC billing instructions and
                ' only after the master row is marked checked out, because BillToCompany queries
                ' for that flag.
                If drReservation("BillingInstructionID") = AppENUMS.BillingInstruction.BTC_ROOM_RENT Or _
                   drReservation("BillingInstructionID") = AppENUMS.BillingInstruction.BTC_FULL Then
                    Call BillToCompany()
                End If

                Call UpdateBalanceAmount(0, _ReservationMAutoID, True)
            End If

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Splits only when some but not all grid rows are ticked; for example with three rooms,
    ''' ticking one or two proceeds, ticking none or all three does nothing.
    ''' </summary>
    Private Sub SplitReservation()
        Try
            Dim dtCheckOut As DataTable
            dtCheckOut = CType(dgvAvailableRooms.DataSource, DataTable)

            Dim RoomsToCheckOut As Short = 0
            For Each dr As DataRow In dtCheckOut.Rows
                Try
                    If CBool(dr("RoomStatus")) = True Then
                        RoomsToCheckOut = RoomsToCheckOut + 1
                    End If
                Catch ex As Exception
                End Try
            Next
            If RoomsToCheckOut <= 0 OrElse RoomsToCheckOut >= dtCheckOut.Rows.Count Then Exit Sub

            ' Each ticked room is moved by the overload below; the counter lets the loop stop
            ' after the last ticked room instead of scanning remaining rows.
            For Each dr As DataRow In dtCheckOut.Rows
                Try
                    If CBool(dr("RoomStatus")) = True Then
                        Call SplitReservation(CStr(dr("RoomTitle")), CShort(dr("RoomCategoryID")))
                        RoomsToCheckOut = RoomsToCheckOut - 1
                        If RoomsToCheckOut = 0 Then Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
            _MyReturnValue._ReturnType = MyReturnType.HASACTION
            ' The button is disabled afterwards because the grid and cached rows no longer match
            ' the database after rooms have moved.
            cmdCheckOut.Enabled = False

        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new master reservation copied from the cached original with a new GUID and
    ''' reservation number, then repoints this room's detail rows, their billing details and its
    ''' guest details to the new ID, all sent as one batch.
    ''' </summary>
    Private Sub SplitReservation(ByVal RoomTitle As String, ByVal RoomCategoryID As Short)
        Try
            Dim objReservationM As New ReservationM()
            ' This local hides the shared _MySQL field, so the split batch never disturbs the
            ' form-level SQL buffer.
            Dim _MySQL As String = Nothing

            objReservationM.ReservationMAutoID = System.Guid.NewGuid.ToString
            objReservationM.PropertyID = _ReservationM.Rows(0)("PropertyID")
            objReservationM.ReservationTypeID = _ReservationM.Rows(0)("ReservationTypeID")
            objReservationM.IsCheckedOut = False
            objReservationM.ReservationNumber = GetReservationNumber()
            objReservationM.ReservationDateTime = _ReservationM.Rows(0)("ReservationDateTime")
            objReservationM.UpadateDateTime = MyTodaysDate
            objReservationM.ContactManagerAutoID = _ReservationM.Rows(0)("ContactManagerAutoID")
            objReservationM.MembershipNumber = _ReservationM.Rows(0)("MembershipNumber").ToString
            objReservationM.GuestName = _ReservationM.Rows(0)("GuestName").ToString
            objReservationM.GuestAddress = _ReservationM.Rows(0)("GuestAddress").ToString
            objReservationM.City = _ReservationM.Rows(0)("City").ToString
            objReservationM.ZipCode = _ReservationM.Rows(0)("ZipCode").ToString
            objReservationM.MobileNumber = _ReservationM.Rows(0)("MobileNumber").ToString
            objReservationM.EMailAddress = _ReservationM.Rows(0)("EMailAddress").ToString
            objReservationM.BillingInstructionID = _ReservationM.Rows(0)("BillingInstructionID")
            objReservationM.ReservationReferenceTypeID = _ReservationM.Rows(0)("ReservationReferenceTypeID")
            objReservationM.ReservationReferenceAutoID = _ReservationM.Rows(0)("ReservationReferenceAutoID").ToString
            objReservationM.BookingConfirmationID = _ReservationM.Rows(0)("BookingConfirmationID")
            objReservationM.Narration = _ReservationM.Rows(0)("Narration").ToString
            objReservationM.CompanyAutoID = _ReservationM.Rows(0)("CompanyAutoID")
            objReservationM.AuthenticationSignature = _ReservationM.Rows(0)("AuthenticationSignature")
            objReservationM.IsDeleted = False

            ' Boolean fields are concatenated as their text form, and dates are written in
            ' dd-MMM-yyyy HH:mm:ss format inside quotes.
            _MySQL = "INSERT INTO [tblReservationM](ReservationMAutoID,PropertyID,ReservationTypeID,IsCheckedOut,ReservationNumber,ReservationDateTime,UpadateDateTime,ContactManagerAutoID,MembershipNumber,GuestName,GuestAddress,City,ZipCode,MobileNumber,EMailAddress,BillingInstructionID,ReservationReferenceTypeID,ReservationReferenceAutoID,BookingConfirmationID,Narration,CompanyAutoID,AuthenticationSignature,IsDeleted) VALUES(" & _
            "'" & objReservationM.ReservationMAutoID & _
            "','" & SqlText(objReservationM.PropertyID) & _
            "'," & objReservationM.ReservationTypeID & _
            ",'" & objReservationM.IsCheckedOut & _
            "','" & SqlText(objReservationM.ReservationNumber) & _
            "','" & Format(objReservationM.ReservationDateTime, "dd-MMM-yyyy HH:mm:ss") & _
            "','" & Format(objReservationM.UpadateDateTime, "dd-MMM-yyyy HH:mm:ss") & _
            "','" & SqlText(objReservationM.ContactManagerAutoID) & _
            "','" & SqlText(objReservationM.MembershipNumber) & _
            "','" & SqlText(objReservationM.GuestName) & _
            "','" & SqlText(objReservationM.GuestAddress) & _
            "','" & SqlText(objReservationM.City) & _
            "','" & SqlText(objReservationM.ZipCode) & _
            "','" & SqlText(objReservationM.MobileNumber) & _
            "','" & SqlText(objReservationM.EMailAddress) & _
            "'," & objReservationM.BillingInstructionID & _
            "," & objReservationM.ReservationReferenceTypeID & _
            ",'" & SqlText(objReservationM.ReservationReferenceAutoID) & _
            "','" & SqlText(objReservationM.BookingConfirmationID) & _
            "','" & SqlText(objReservationM.Narration) & _
            "','" & SqlText(objReservationM.CompanyAutoID) & _
            "','" & SqlText(objReservationM.AuthenticationSignature) & _
            "','" & objReservationM.IsDeleted & _
            "')"

            ' Detail rows are matched in the cached table by room title and category, so the
            ' room's rows are found without another database read.
            Dim rows() As DataRow = _ReservationD.Select("RoomTitle='" & SqlText(RoomTitle) & "' AND RoomCategoryID=" & RoomCategoryID & "")
            For Each dr As DataRow In rows
                _MySQL = _MySQL & ";UPDATE tblReservationD SET ReservationMAutoID='" & objReservationM.ReservationMAutoID & "' WHERE ReservationDAutoID='" & SqlText(dr("ReservationDAutoID")) & "'"
                _MySQL = _MySQL & ";UPDATE SL_BillingDetails SET ReferenceMAutoID='" & objReservationM.ReservationMAutoID & "' WHERE ReferenceDAutoID='" & SqlText(dr("ReservationDAutoID")) & "'"
            Next
            ' Guest details are matched by room title and the original reservation ID only,
            ' without the category.
            _MySQL = _MySQL & ";UPDATE tblGuestDetails SET ReservationMAutoID='" & objReservationM.ReservationMAutoID & "' " & _
            " WHERE RoomTitle='" & SqlText(RoomTitle) & "'" & _
            " AND ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "'"

            DB.Execute(_MySQL, True)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub
    Private Sub PrintInvoice(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrint.Click
        Try
            ' The keyboard shortcut calls this directly, so the enabled state of the print link is
            ' checked here as well.
            If lblPrint.Enabled = False Then
                Exit Sub
            End If
            ' The invoice is an estimate unless exactly one checked-out master row is found.
            Dim Query As String = "SELECT IsCheckedOut FROM tblReservationM WHERE ReservationMAutoID='" & SqlText(_ReservationMAutoID) & "' AND IsDeleted=0 AND IsCheckedOut=1"
            Dim dtVoucher As DataTable = DB.ExecuteQuery(Query, True)
            Dim IsEstimate As Boolean = True
            If dtVoucher.Rows.Count = 1 Then
                IsEstimate = False
            End If

            Dim objAnalysis As New Analysis
            objAnalysis.PrintInvoice(_ReservationMAutoID, True, IsEstimate)
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Commits each cell edit right away so a ticked box is reflected in the DataTable without
    ''' leaving the row.
    ''' </summary>
    Private Sub dgvAvailableRooms_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAvailableRooms.CellEndEdit
        dgvAvailableRooms.EndEdit()
    End Sub

    ''' <summary>
    ''' Clicking the room caption toggles all rows together to the opposite of the first row's
    ''' state; if the first row is unticked, every row becomes ticked even when some already were.
    ''' </summary>
    Private Sub RoomTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRoomTitle.Click
        Try
            Dim dtAvailableRooms As DataTable = CType(dgvAvailableRooms.DataSource, DataTable)
            If dtAvailableRooms.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim RoomStatus As Boolean = CBool(dtAvailableRooms.Rows(0)("RoomStatus"))
            RoomStatus = Not RoomStatus

            Dim rows() As DataRow = dtAvailableRooms.Select()
            For Each dr As DataRow In rows
                dr("RoomStatus") = RoomStatus
            Next
            dgvAvailableRooms.DataSource = dtAvailableRooms
        Catch ex As Exception
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Posts the bill-to-company vouchers after a full check-out; it does nothing in split mode,
    ''' when the master row is not checked out with a check-in type, or when the amount works out to
    ''' zero.
    ''' </summary>
    Private Sub BillToCompany()
        If _OperationMode = OperationMode.SPLIT_RESERVATION Then Exit Sub

        Call ShowWait(objWaiting, True, "Please Wait ...")
        Try
            _MySQL = "SELECT * FROM tblReservationM WHERE ReservationMAutoID='varReservationMAutoID' AND IsDeleted=0 AND IsCheckedOut=1 AND ReservationTypeID IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & ")"
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))
            Dim dtM As DataTable = DB.ExecuteQuery(_MySQL, True)
            If dtM.Rows.Count = 0 Then
                Call ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            _MySQL = "SELECT IsNull(SUM(NetAmount),0) AS NetAmount FROM tblReservationD WHERE ReservationMAutoID='varReservationMAutoID' AND IsDeleted=0 AND ReservationTypeID IN (" & AppENUMS.ReservationType.DIRECT_CHECK_INN & "," & AppENUMS.ReservationType.CHECK_INN_FROM_RESERVATION & ")"
            _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))
            Dim dt As DataTable = DB.ExecuteQuery(_MySQL, True)

            ' Full billing adds the billing-detail transaction total to the room net amount, while
            ' room-rent billing uses only the room net amount; for example 3000 billing plus 7000
            ' rooms gives 10000 for full and 7000 for room rent.
            Dim MyAmount As Double = 0.0
            Select Case CInt(Val(dtM.Rows(0)("BillingInstructionID").ToString))
                Case AppENUMS.BillingInstruction.BTC_FULL
                    _MySQL = "SELECT IsNull(SUM(TransactionAmount),0) AS TransactionAmount FROM SL_BillingDetails WHERE IsDeleted=0 AND ReferenceMAutoID='varReservationMAutoID'"
                    _MySQL = _MySQL.Replace("varReservationMAutoID", SqlText(_ReservationMAutoID))
                    Dim dtD As DataTable = DB.ExecuteQuery(_MySQL, True)
                    MyAmount = Val(dtD.Rows(0)("TransactionAmount").ToString) + Val(dt.Rows(0)("NetAmount").ToString)
                Case AppENUMS.BillingInstruction.BTC_ROOM_RENT
                    MyAmount = Val(dt.Rows(0)("NetAmount").ToString)
            End Select
            ' Every early exit hides the wait indicator first, since it was shown before the Try.
            If MyAmount = 0 Then
                Call ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If

            Dim objAccount As New AccountsLib(_ReservationMAutoID, GetYearID(CDate(dtM.Rows(0)("ReservationDateTime")), LiveLine20Functions.DateTypes.YearID))
            Dim MyNarration As String = objBuffer.GetCaption(objBuffer.GetMembers, "ContactManagerAutoID", dtM.Rows(0)("ContactManagerAutoID").ToString, "ContactTitle", False)
            ' The same amount is posted twice: a journal voucher on the reservation's account,
            ' with the contact's title as narration, and a sale voucher on the contact's account,
            ' with the invoice and reservation numbers as narration.
            objAccount.AddVoucher(_ReservationMAutoID, AccountsLib.VoucherType.JOURNAL, MyTodaysDate, MyAmount, MyNarration, 0, AccountsLib.VoucherTag.NORMAL, AccountsLib.PayMode.CHEQUE, False, dtM.Rows(0)("ContactManagerAutoID").ToString)
            MyNarration = dtM.Rows(0)("InvoiceNumber").ToString & "," & dtM.Rows(0)("ReservationNumber").ToString

            objAccount = New AccountsLib(dtM.Rows(0)("ContactManagerAutoID").ToString, GetYearID(CDate(dtM.Rows(0)("ReservationDateTime")), LiveLine20Functions.DateTypes.YearID))
            objAccount.AddVoucher(dtM.Rows(0)("ContactManagerAutoID").ToString, AccountsLib.VoucherType.SALE, MyTodaysDate, MyAmount, MyNarration, 0, AccountsLib.VoucherTag.NORMAL, AccountsLib.PayMode.CHEQUE, False, Nothing)
            Call ShowWait(objWaiting, False, "Please Wait ...")

        Catch ex As Exception
            Call ShowWait(objWaiting, False, "Please Wait ...")
            Call ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the two close labels and the keyboard shortcuts, which pass Nothing for both
    ''' arguments.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSelect.Click, lblExit.Click
        Me.Close()
    End Sub
End Class
