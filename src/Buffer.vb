''' <summary>
''' Caches per-location lookup tables read from the database and builds a one-row-per-room occupancy
''' grid for a chosen date. The constructor fills every cache in a fixed order. LoadOccupancyTable
''' iterates _RoomCategory, reloads _Rooms itself, and merges each room with that day's arrivals and
''' with older stays still marked occupied. The read-only properties hand out the cached tables, and
''' the default indexed property filters rooms by category. The remaining helpers bind a table to a
''' control, look up one value or row, and scan a column for a flag. Each loader reports its own
''' exceptions through ShowError and leaves the field's previous value, or Nothing on first load, in
''' place.
''' </summary>
Public Class Buffer

    ''' <summary>
    ''' Scratch text for the query of each Load method, overwritten on every call;
    ''' LoadOccupancyTable builds its queries in a local variable instead.
    ''' </summary>
    Private _MySql As String = Nothing
    Private _RoomCategory As DataTable
    Private _Rooms As DataTable
    Private _Customer As DataTable
    Private _PriceList As DataTable
    Private _Tariff As DataTable
    Private _Services As DataTable
    ''' <summary>
    ''' Replaced wholesale on each LoadOccupancyTable call, so callers holding the old reference
    ''' keep the old grid.
    ''' </summary>
    Private _OccupancyTable As DataTable

#Region " Buffer Properties "
    Public ReadOnly Property GetRoomCategory() As DataTable
        Get
            Return _RoomCategory
        End Get
    End Property

    Public ReadOnly Property GetMembers() As DataTable
        Get
            Return _Customer
        End Get
    End Property

    Public ReadOnly Property GetTariff() As DataTable
        Get
            Return _Tariff
        End Get
    End Property

    ''' <summary>
    ''' Returns DataTable of Rooms of Mentioned Room Category ID
    ''' </summary>
    ''' <param name="RoomCategoryID">Room Category ID</param>
    ''' <param name="GetBlockedRooms">Optional. Default Value=True</param>
    Default Public ReadOnly Property GetRooms(ByVal RoomCategoryID As Int16, Optional ByVal GetBlockedRooms As Boolean = True) As DataTable
        Get
            ' This is the default property, so objBuffer(id, False) reaches it. True keeps hidden
            ' and blocked rooms of the category; False adds IsHidden=0 AND IsBlocked=0. The
            ' numeric ID is concatenated into the filter, e.g. 3 gives "RoomCategoryID=3", and the
            ' result is sorted by RoomTitle.
            If GetBlockedRooms = True Then
                Return LiveLineD20.DLLObjects.DB.FilterDataTable(_Rooms, "RoomCategoryID=" & RoomCategoryID & "", "RoomTitle")
            Else
                Return LiveLineD20.DLLObjects.DB.FilterDataTable(_Rooms, "RoomCategoryID=" & RoomCategoryID & " AND IsHidden=0 AND IsBlocked=0", "RoomTitle")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the DataTable of all Rooms from Rooms Table
    ''' </summary>
    Public ReadOnly Property GetAllRooms() As DataTable
        Get
            ' Returns the cached table object itself, so any row a caller adds or removes changes
            ' what every other reader sees.
            Return _Rooms
        End Get
    End Property

    Public ReadOnly Property GetPriceList() As DataTable
        Get
            Return _PriceList
        End Get
    End Property

    Public ReadOnly Property GetServices() As DataTable
        Get
            Return _Services
        End Get
    End Property

    Public ReadOnly Property GetOccupancyTable() As DataTable
        Get
            Return _OccupancyTable
        End Get
    End Property

#End Region

#Region " Buffer Procedures "

    Sub New()
        ' LoadRoomCategory must run before LoadOccupancyTable because the grid loops over
        ' _RoomCategory; if it fails and leaves Nothing, building the grid fails inside its own
        ' handler.
        LoadRoomCategory()
        LoadTariff()
        LoadRooms()
        LoadServices()
        LoadMembers()
        LoadPriceList()
        ' The initial grid is built for the date and time returned by DB.GetDateTime(0).
        LoadOccupancyTable(LiveLineD20.DLLObjects.DB.GetDateTime(0))
    End Sub

    Public Sub LoadRoomCategory()
        Try

            ' Ordering by RoomCategoryID here fixes the category order in which LoadOccupancyTable
            ' emits rows before its final sort.
            _MySql = "SELECT * FROM dbo.tblRoomCategory WHERE PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0 ORDER BY RoomCategoryID"
            _RoomCategory = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub LoadRooms()

        Try
            ' Only the columns read later are fetched: RoomCategoryID and RoomTitle for filtering,
            ' and IsHidden, IsBlocked and IsDirty for GetRooms and the occupancy flags.
            _MySql = "SELECT RoomCategoryID,RoomTitle,IsHidden,IsBlocked,IsDirty FROM tblRooms WHERE PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0 ORDER BY RoomCategoryID,RoomTitle"
            _Rooms = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try

    End Sub

    Public Sub LoadMembers()
        Try

            ' Unlike the other loaders this query is not narrowed by location; it keeps
            ' non-deleted contacts whose ContactSubTypeID equals the GUEST member type.
            _MySql = "SELECT ContactManagerAutoID,MembershipNumber,ContactTitle,ContactSubTypeID,DefaultDiscount,IsBlocked FROM dbo.ST_ContactManager WHERE ContactSubTypeID='" & AppENUMS.MemberTypes.GUEST & "' AND IsDeleted=0 "
            _Customer = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub LoadTariff()
        Try
            _MySql = "SELECT * FROM dbo.tblTariff WHERE PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0"
            _Tariff = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub LoadPriceList()
        Try
            ' The price list is matched on LocationAutoID, compared with the same
            ' CurrentUser.LocationID value that other tables compare with PropertyID.
            _MySql = "SELECT * FROM dbo.ST_PriceList WHERE LocationAutoID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0"
            _PriceList = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub LoadServices()
        Try

            _MySql = "SELECT * FROM SL_Services WHERE PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND IsDeleted=0"
            _Services = LiveLineD20.DLLObjects.DB.ExecuteQuery(_MySql, True)

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub LoadOccupancyTable(ByVal OccupancyDateTime As DateTime)
        Try
            ' Rooms are reloaded so that the blocked and dirty flags used below are current. This
            ' also refreshes what GetAllRooms and GetRooms return.
            LoadRooms()

            Dim MySql As String = Nothing

            ' Today's arrivals are rows whose ArrivalDateTime falls on the same calendar day as
            ' OccupancyDateTime, because DATEDIFF in days equals 0. Cancelled, no-show, tentative
            ' and wait-list types and closed or out-of-order rooms are excluded. The date is sent
            ' as day, abbreviated month and year text.
            MySql = "SELECT RoomTitle,'' AS RoomShortTitle,RoomCategoryID,RoomStatusID,ReservationTypeID,ReservationDAutoID,ReservationMAutoID,GuestName,ArrivalDateTime,CheckInDateTime,CheckOutDateTime,ApplicableTariff FROM tblReservationD WHERE IsDeleted=0 AND DATEDIFF(d,ArrivalDateTime,'" & Format(OccupancyDateTime, "dd MMM yyyy") & "')=0 AND ReservationTypeID NOT IN(" & AppENUMS.ReservationType.CANCELLED & "," & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.TENTATIVE_RESERVATION & "," & AppENUMS.ReservationType.WAIT_LIST & ") AND PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.CLOSED & "," & AppENUMS.RoomStatusID.OUT_OF_ORDER & ")"
            Dim dtOccupancyDetails As DataTable = LiveLineD20.DLLObjects.DB.ExecuteQuery(MySql, True)

            ' Stays still marked OCCUPIED, with a room assigned and arrival before the occupancy
            ' day, are guests carried over from earlier days. Grouping on every other column with
            ' MAX(ApplicableTariff) collapses rows that differ only in tariff and keeps the
            ' highest.
            MySql = "SELECT RoomTitle,'' AS RoomShortTitle,RoomCategoryID,RoomStatusID,ReservationTypeID,ReservationDAutoID,ReservationMAutoID,GuestName,ArrivalDateTime,CheckInDateTime,CheckOutDateTime,MAX(ApplicableTariff) AS ApplicableTariff FROM tblReservationD WHERE IsDeleted=0 AND RoomTitle<>'' AND ReservationTypeID NOT IN(" & AppENUMS.ReservationType.CANCELLED & "," & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.TENTATIVE_RESERVATION & "," & AppENUMS.ReservationType.WAIT_LIST & ") AND PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND RoomStatusID=" & AppENUMS.RoomStatusID.OCCUPIED & "  GROUP BY  RoomTitle,RoomCategoryID,RoomStatusID,ReservationTypeID,ReservationDAutoID,ReservationMAutoID,GuestName,ArrivalDateTime,CheckInDateTime,CheckOutDateTime HAVING MAX(ArrivalDateTime)< '" & Format(OccupancyDateTime, "dd MMM yyyy") & "'"
            Dim dtUncheckedOut As DataTable = LiveLineD20.DLLObjects.DB.ExecuteQuery(MySql, True)

            ' The four ID columns are Int16 and the rest untyped. ApplicableTariff defaults to 0,
            ' so rows built without a reservation show a zero tariff.
            _OccupancyTable = New DataTable
            _OccupancyTable.Columns.Add("RoomTitle")
            _OccupancyTable.Columns.Add("RoomShortTitle")
            _OccupancyTable.Columns.Add("RoomCategory")
            _OccupancyTable.Columns.Add("RoomCategoryID", GetType(Int16))
            _OccupancyTable.Columns.Add("GuestName")
            _OccupancyTable.Columns.Add("ReservationMAutoID")
            _OccupancyTable.Columns.Add("ReservationDAutoID")
            _OccupancyTable.Columns.Add("RoomStatusID", GetType(Int16))
            _OccupancyTable.Columns.Add("ReservationTypeID", GetType(Int16))
            _OccupancyTable.Columns.Add("OccupancyStatusID", GetType(Int16))
            _OccupancyTable.Columns.Add("ApplicableTariff", GetType(Double)).DefaultValue = 0


            Dim drNewRow As DataRow
            ' Each room of a loaded category yields exactly one row. A room whose category is
            ' absent from _RoomCategory yields none.
            For Each dr As DataRow In _RoomCategory.Rows
                Dim DisplayedRooms() As DataRow = _Rooms.Select("RoomCategoryID=" & dr("RoomCategoryID") & "")
                Dim i As Integer
                For i = 0 To DisplayedRooms.Length - 1
                    Dim roomDetails As DataRow = DisplayedRooms(i)
                    drNewRow = _OccupancyTable.NewRow
                    drNewRow("RoomTitle") = roomDetails("RoomTitle")
                    ' The short title is the text before the first space, e.g. "101 Deluxe" gives
                    ' "101"; a title without a space is kept whole.
                    drNewRow("RoomShortTitle") = roomDetails("RoomTitle").Split(" ")(0)
                    drNewRow("RoomCategory") = dr("CategoryTitle")
                    drNewRow("RoomCategoryID") = dr("RoomCategoryID")

                    ' Blocked is tested before dirty, so a room flagged both appears only as
                    ' blocked. Placeholder rows get fresh GUIDs so their reservation IDs are
                    ' non-empty and distinct from one another.
                    If roomDetails("IsBlocked") Then
                        drNewRow("GuestName") = Nothing
                        drNewRow("ReservationMAutoID") = System.Guid.NewGuid.ToString
                        drNewRow("ReservationDAutoID") = System.Guid.NewGuid.ToString
                        drNewRow("RoomStatusID") = AppENUMS.RoomStatusID.BLOCKED
                        drNewRow("ReservationTypeID") = AppENUMS.ReservationType.TENTATIVE_RESERVATION
                        drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.BLOCKED_ROOM
                        _OccupancyTable.Rows.Add(drNewRow)
                    ElseIf roomDetails("IsDirty") Then
                        drNewRow("GuestName") = Nothing
                        drNewRow("ReservationMAutoID") = System.Guid.NewGuid.ToString
                        drNewRow("ReservationDAutoID") = System.Guid.NewGuid.ToString
                        drNewRow("RoomStatusID") = AppENUMS.RoomStatusID.DIRTY
                        drNewRow("ReservationTypeID") = AppENUMS.ReservationType.TENTATIVE_RESERVATION
                        drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.DIRTY_ROOM
                        _OccupancyTable.Rows.Add(drNewRow)
                    Else

                        ' Only the first matching arrival is used when a room has several arrivals
                        ' on the same day.
                        Dim RoomReservations() As DataRow = dtOccupancyDetails.Select("RoomTitle='" & roomDetails("RoomTitle") & "' AND RoomCategoryID=" & dr("RoomCategoryID") & "")
                        If RoomReservations.Length > 0 Then
                            drNewRow("GuestName") = RoomReservations(0)("GuestName")
                            drNewRow("ReservationMAutoID") = RoomReservations(0)("ReservationMAutoID")
                            drNewRow("ReservationDAutoID") = RoomReservations(0)("ReservationDAutoID")
                            drNewRow("RoomStatusID") = RoomReservations(0)("RoomStatusID")
                            drNewRow("ReservationTypeID") = RoomReservations(0)("ReservationTypeID")
                            drNewRow("ApplicableTariff") = RoomReservations(0)("ApplicableTariff")

                            ' The status of today's reservation picks the branch; any status other
                            ' than the three listed leaves OccupancyStatusID null.
                            Select Case drNewRow("RoomStatusID")
                                Case AppENUMS.RoomStatusID.OPEN
                                    ' An OPEN arrival is overridden by an older unchecked-out stay
                                    ' in the same room. ApplicableTariff is not replaced, so it
                                    ' stays the tariff of today's arrival. CONTINUED_STAY applies
                                    ' when the check-in day differs from the occupancy day and
                                    ' EXPECTED_DEPARTURE when the checkout day matches it; the
                                    ' second test runs last and wins. If neither holds, the status
                                    ' stays null.
                                    RoomReservations = dtUncheckedOut.Select("RoomTitle='" & roomDetails("RoomTitle") & "' AND RoomCategoryID=" & dr("RoomCategoryID") & "")
                                    If RoomReservations.Length > 0 Then
                                        drNewRow("GuestName") = RoomReservations(0)("GuestName")
                                        drNewRow("ReservationMAutoID") = RoomReservations(0)("ReservationMAutoID")
                                        drNewRow("ReservationDAutoID") = RoomReservations(0)("ReservationDAutoID")
                                        drNewRow("RoomStatusID") = RoomReservations(0)("RoomStatusID")
                                        drNewRow("ReservationTypeID") = RoomReservations(0)("ReservationTypeID")
                                        If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckInDateTime"), 0, 0) <> LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.CONTINUED_STAY
                                        If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckOutDateTime"), 0, 0) = LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE

                                    Else
                                        ' With no older stay in the room, today's open arrival is
                                        ' shown as an expected check-in.
                                        drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_CHECK_IN
                                    End If

                                Case AppENUMS.RoomStatusID.OCCUPIED
                                    ' The status starts as TODAYS_CHECK_IN and changes only when
                                    ' check-in fell on another day. It becomes EXPECTED_DEPARTURE
                                    ' if CheckOutDateTime is at or before OccupancyDateTime,
                                    ' otherwise CONTINUED_STAY. That comparison uses full date and
                                    ' time values, while the other tests compare FormatText
                                    ' results.
                                    drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.TODAYS_CHECK_IN
                                    If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckInDateTime"), 0, 0) <> LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then
                                        If RoomReservations(0)("CheckOutDateTime") <= OccupancyDateTime Then
                                            drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE
                                        Else
                                            drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.CONTINUED_STAY
                                        End If
                                    End If
                                    ' A checkout on the occupancy day always ends as
                                    ' EXPECTED_DEPARTURE, whatever the preceding branch set.
                                    If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckOutDateTime"), 0, 0) = LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE


                                Case AppENUMS.RoomStatusID.DIRTY
                                    drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.DIRTY_ROOM
                            End Select
                        Else
                            ' With no arrival today, the room is matched against carried-over
                            ' stays. The RoomStatusID condition repeats what the second query
                            ' already guarantees.
                            RoomReservations = dtUncheckedOut.Select("RoomTitle='" & roomDetails("RoomTitle") & "' AND RoomCategoryID=" & dr("RoomCategoryID") & " AND RoomStatusID=" & AppENUMS.RoomStatusID.OCCUPIED & "")
                            If RoomReservations.Length > 0 Then

                                drNewRow("GuestName") = RoomReservations(0)("GuestName")
                                drNewRow("ReservationMAutoID") = RoomReservations(0)("ReservationMAutoID")
                                drNewRow("ReservationDAutoID") = RoomReservations(0)("ReservationDAutoID")
                                drNewRow("RoomStatusID") = RoomReservations(0)("RoomStatusID")
                                drNewRow("ReservationTypeID") = RoomReservations(0)("ReservationTypeID")
                                drNewRow("ApplicableTariff") = RoomReservations(0)("ApplicableTariff")
                                ' The decision matches the OCCUPIED case above. For example, a
                                ' check-in the day before with checkout two days later ends as
                                ' CONTINUED_STAY, while a checkout on the occupancy day ends as
                                ' EXPECTED_DEPARTURE.
                                drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.TODAYS_CHECK_IN
                                If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckInDateTime"), 0, 0) <> LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then
                                    If RoomReservations(0)("CheckOutDateTime") <= OccupancyDateTime Then
                                        drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE
                                    Else
                                        drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.CONTINUED_STAY
                                    End If
                                End If
                                If LiveLineD20.LiveLine20Functions.FormatText(RoomReservations(0)("CheckOutDateTime"), 0, 0) = LiveLineD20.LiveLine20Functions.FormatText(OccupancyDateTime, 0, 0) Then drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.EXPECTED_DEPARTURE

                            Else

                                ' With no reservation of either kind, the room is listed as open
                                ' and vacant-clean with fresh GUID IDs, and ReservationTypeID is
                                ' set to the literal 9.
                                drNewRow("GuestName") = Nothing
                                drNewRow("ReservationMAutoID") = System.Guid.NewGuid.ToString
                                drNewRow("ReservationDAutoID") = System.Guid.NewGuid.ToString
                                drNewRow("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                                drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.VACANT_CLEAN_ROOM
                                drNewRow("ReservationTypeID") = 9

                            End If
                        End If

                        If roomDetails("IsBlocked") Then drNewRow("OccupancyStatusID") = AppENUMS.OccupancyStatus.BLOCKED_ROOM

                        _OccupancyTable.Rows.Add(drNewRow)
                    End If
                Next

            Next

            ' Sorting by category title then room title, or by room title alone, depends on the
            ' OccupancySortByCategory setting.
            If objSetting.OccupancySortByCategory = True Then
                _OccupancyTable.DefaultView.Sort = "RoomCategory,RoomTitle"
            Else
                _OccupancyTable.DefaultView.Sort = "RoomTitle"
            End If

            ' ToTable copies the rows in view order into a new table, so callers that walk Rows
            ' see the sorted order rather than insertion order.
            _OccupancyTable = _OccupancyTable.DefaultView.ToTable
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the Datatable of Available  Rooms of Mentioned Room Category 
    ''' </summary>
    ''' <param name="iRoomCategoryID">Room Category ID 
    ''' </param>
    ''' <param name="ResrvationDate">Date of Room Reservation
    ''' </param>
    Public Function GetAvailableRooms(ByVal iRoomCategoryID As Int16, ByVal ResrvationDate As String) As DataTable
        Dim dt As New DataTable
        Try
            ' The query starts from the non-hidden, non-blocked rooms of the category, taken
            ' through the default property of the shared DefaultModule.objBuffer rather than this
            ' instance. If CDate cannot parse ResrvationDate below, the error is reported and dt
            ' is returned as it stands.
            dt = DefaultModule.objBuffer(iRoomCategoryID, False)
            Dim MySql As String = Nothing

            ' Only tentative, cancelled and no-show types are excluded here, so wait-list arrivals
            ' do count as taking a room. The arrival day is compared as text in SQL Server style
            ' 106, so it matches only when the FormatText output is the same text.
            MySql = "SELECT RoomTitle FROM tblReservationD WHERE IsDeleted=0 AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CANCELLED & "," & AppENUMS.ReservationType.NO_SHOW & "," & AppENUMS.ReservationType.TENTATIVE_RESERVATION & ") AND RoomTitle IS NOT NULL AND RoomTitle<>'' AND RoomTitle<>'-' AND CONVERT(varchar,ArrivalDateTime,106)='" & LiveLineD20.LiveLine20Functions.FormatText(CDate(ResrvationDate), 0, 0) & "' AND PropertyID='" & LiveLineD20.DLLObjects.CurrentUser.LocationID & "' AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.CLOSED & "," & AppENUMS.RoomStatusID.OUT_OF_ORDER & ")"
            Dim dtVacantRooms As DataTable = LiveLineD20.DLLObjects.DB.ExecuteQuery(MySql, True)
            For Each dr As DataRow In dtVacantRooms.Rows
                Dim VacantRooms() As DataRow = dt.Select("RoomTitle='" & dr("RoomTitle") & "'")
                ' Only the first row with that title is removed; if a title is reserved twice, the
                ' second lookup finds nothing and skips it.
                If VacantRooms.Length > 0 Then dt.Rows.Remove(VacantRooms(0))
            Next


        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Members are bound late on Object, so any control with DataSource, DisplayMember and
    ''' ValueMember works. A control lacking them raises an error, which is reported through
    ''' ShowError.
    ''' </summary>
    Public Sub PopulateContains(ByVal MyControl As Object, ByVal MyTable As DataTable, ByVal TextField As String, ByVal ValueField As String)
        Try
            With MyControl
                .DataSource = MyTable
                .DisplayMember = TextField
                .ValueMember = ValueField
            End With
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' IsID True builds an unquoted condition, e.g. "RoomCategoryID=3"; otherwise the value is
    ''' quoted, e.g. "RoomTitle='101'". The result is the first match's ReturnColumn as text, or
    ''' Nothing when nothing matches or an error occurs.
    ''' </summary>
    Public Function GetCaption(ByVal MyDataTable As DataTable, ByVal KeyColume As String, ByVal KeyValue As String, ByVal ReturnColumn As String, Optional ByVal IsID As Boolean = False) As String
        Dim RetVal As String = Nothing
        Try

            Dim MyCondition As String = Nothing
            If IsID = True Then
                MyCondition = KeyColume & "=" & KeyValue
            Else
                MyCondition = KeyColume & "='" & KeyValue & "'"
            End If
            Dim Getrows() As DataRow = MyDataTable.Select(MyCondition)
            If Getrows.Length = 0 Then Return Nothing
            RetVal = Getrows(0)(ReturnColumn).ToString
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' When nothing matches, a new row is returned with every column set to 0, so callers can read
    ''' fields without null checks. That row is never added to MyTable.
    ''' </summary>
    Public Function GetRow(ByVal MyTable As DataTable, ByVal MyCondition As String) As DataRow
        Dim dr As DataRow() = MyTable.Select(MyCondition)
        If dr.Length > 0 Then Return dr(0)
        Dim row As DataRow = MyTable.NewRow
        For Each col As DataColumn In MyTable.Columns
            row.Item(col) = 0
        Next
        Return row
    End Function

    ''' <summary>
    ''' Validations for CheckIn Operations
    ''' </summary>
    ''' <param name="dtDataTable">Datatable to check Value</param>
    ''' <param name="ColumnName">The Column Name for Matching</param>
    ''' <param name="CheckValue">The Value to be evaluated </param>
    ''' <returns>Boolean True/False</returns>
    Public Function checkResult(ByVal dtDataTable As DataTable, ByVal ColumnName As String, ByVal CheckValue As Boolean) As Boolean
        ' The scan returns True at the first row whose column equals CheckValue. An empty table,
        ' no match, or an error raised during the scan gives False.
        Try
            For Each dr As DataRow In dtDataTable.Rows
                ' The comparison is late-bound, so the column value is converted to match
                ' CheckValue before comparing, and a DBNull in the column raises inside the
                ' handler.
                If dr(ColumnName) = CheckValue Then
                    Return True
                End If
            Next
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
        Return False
    End Function

#End Region
End Class
