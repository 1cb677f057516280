Imports System
Imports System.Collections.Generic
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region " Designer Variable and Event "

#End Region
#Region " Private Method "
    ''' <summary>
    ''' Brings every detail row in line with the form's current reservation type before saving. Each
    ''' row may get a check-in time, a "-" room, a new type and a status derived from that type.
    ''' Each row also takes the booking name and has its taxes recalculated. After that, occupying
    ''' rows get a shared checkout date and the grid is refreshed. An empty detail table leaves
    ''' everything untouched.
    ''' </summary>
    Private Sub ValidateDetailsTable()
        Try
            If _dtDetailTable.Rows.Count = 0 Then Exit Sub
            ' The date is read once before the loop, so every row stamped below gets the same
            ' check-in time.
            MyTodaysDate = DB.GetDateTime(0)
            Dim aRows() As DataRow = _dtDetailTable.Select()
            For i As Integer = 0 To aRows.Length - 1
                Dim dtDetailr As DataRow = aRows(i)
                ' Only the case of an advance reservation on the master row that the form now
                ' marks as checked in stamps each row's CheckInDateTime.
                If CInt(lblReservationTypeDisplay.Tag) = AppENUMS.ReservationType.CHECKED_IN And Val(_dtMasterTable.Rows(0)("ReservationTypeID").ToString) = AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION Then
                    dtDetailr("CheckInDateTime") = MyTodaysDate
                End If
                ' Tentative and confirmed-waiting types hold no room, so their rows show "-" as
                ' the room title.
                Select Case lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationType.TENTATIVE_RESERVATION, AppENUMS.ReservationType.CONFIRMED_WAITING
                        dtDetailr("RoomTitle") = "-"
                End Select
                ' Rows of the first five transaction types take the form's type. Cancelled,
                ' no-show, complimentary, day-use and house-use rows keep their own type. The
                ' status chosen in the next Select reads the value this step leaves.
                Select Case CInt(dtDetailr("ReservationTypeID"))
                    Case AppENUMS.ReservationTypeTransaction.TENTATIVE_RESERVATION
                        dtDetailr("ReservationTypeID") = lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationTypeTransaction.CONFIRMEDWAITING
                        dtDetailr("ReservationTypeID") = lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION
                        dtDetailr("ReservationTypeID") = lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationTypeTransaction.CHECKED_IN
                        dtDetailr("ReservationTypeID") = lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationTypeTransaction.CHECKED_OUT
                        dtDetailr("ReservationTypeID") = lblReservationTypeDisplay.Tag
                    Case AppENUMS.ReservationTypeTransaction.CANCELLED

                    Case AppENUMS.ReservationTypeTransaction.NO_SHOW

                    Case AppENUMS.ReservationTypeTransaction.COMPLIMENTRY

                    Case AppENUMS.ReservationTypeTransaction.DAY_USE_RESERVATION

                    Case AppENUMS.ReservationTypeTransaction.HOUSE_USE

                End Select
                ' Checked-in and checked-out rows become OCCUPIED unless they are already UPGRADE
                ' or CHECKOUT, which are kept. Every other listed type is set to OPEN. A type not
                ' listed here keeps its current status.
                Select Case CInt(dtDetailr("ReservationTypeID"))
                    Case AppENUMS.ReservationTypeTransaction.TENTATIVE_RESERVATION
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN

                    Case AppENUMS.ReservationTypeTransaction.CONFIRMEDWAITING
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                    Case AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                    Case AppENUMS.ReservationTypeTransaction.CHECKED_IN, AppENUMS.ReservationTypeTransaction.CHECKED_OUT
                        Select Case dtDetailr("RoomStatusID")
                            Case AppENUMS.RoomStatusID.UPGRADE, AppENUMS.RoomStatusID.CHECKOUT
                            Case Else
                                dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OCCUPIED
                        End Select
                    Case AppENUMS.ReservationTypeTransaction.CANCELLED, AppENUMS.ReservationTypeTransaction.NO_SHOW
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                    Case AppENUMS.ReservationTypeTransaction.COMPLIMENTRY
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                    Case AppENUMS.ReservationTypeTransaction.DAY_USE_RESERVATION
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                    Case AppENUMS.ReservationTypeTransaction.HOUSE_USE
                        dtDetailr("RoomStatusID") = AppENUMS.RoomStatusID.OPEN
                End Select
                ' The guest name is copied onto every row so the rows match the header text, then
                ' tax is worked out on the row's final type and status.
                dtDetailr("GuestName") = txtBookingName.Text.Trim
                DoRowWiseTaxCalculations(dtDetailr)
            Next
            ' The criteria pick rows that hold a room: checked-out, checked-in, confirmed-waiting
            ' or advance types, not deleted, and with a status other than NOT_OPEN or CHECKED_IN.
            Dim varCriteria As String = "ReservationTypeID IN (" & AppENUMS.ReservationTypeTransaction.CHECKED_OUT & "," & AppENUMS.ReservationTypeTransaction.CHECKED_IN & "," & AppENUMS.ReservationTypeTransaction.CONFIRMEDWAITING & "," & AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION & ") AND IsDeleted=0 AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.NOT_OPEN & "," & AppENUMS.RoomStatusID.CHECKED_IN & ")"
            Dim dr() As DataRow = _dtDetailTable.Select(varCriteria)
            For i As Integer = 0 To dr.Length - 1
                Dim drr As DataRow = dr(i)
                ' MAX is computed over the same criteria on each pass, so every matched row gets
                ' the same checkout date. For example, arrivals on the 5th, 6th and 7th all get a
                ' checkout of the 8th. The loop body only runs when matching rows exist, so MAX
                ' always has a value here.
                Dim dDate As Date = _dtDetailTable.Compute("MAX(ArrivalDateTime)", varCriteria)
                drr("CheckOutDateTime") = dDate.AddDays(1)
            Next
            ' The grid is refreshed last, so it shows the types, statuses, dates and taxes set
            ' above.
            SetRoomDetails(Nothing)
        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a comma-joined list of room titles that clash on the same arrival date. A clash is a
    ''' booking in another reservation, found by the query, or an earlier row of DetailTable. The
    ''' result is Nothing when there is no clash or when an error is shown.
    ''' </summary>
    Private Function CheckDuplicateRoom(ByVal DetailTable As DataTable, ByVal RoomCategoryIDs As String, ByVal ReservationMAutoID As String, ByVal CheckInDate As Date, ByVal CheckoutDate As Date) As String
        Dim _FinalString As String = Nothing
        Try
            ' The query groups by room title and by the date as text (CONVERT style 106). It
            ' leaves out this reservation's own rows and rows with no room ("-").
            Dim sSql As String = "SELECT RoomTitle,CONVERT(VARCHAR,ArrivalDateTime,106) AS ArrivalDateTime " & _
                           "FROM dbo.tblReservationD " & _
                           "WHERE ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' AND " & _
                           " ReservationMAutoID<>'varReservationMAutoID' AND RoomCategoryID IN (varRoomCategoryID) AND " & _
                            "IsDeleted=0 AND ReservationTypeID IN (varReservationTypeID) AND RoomTitle<>'-' AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.NOT_OPEN & "," & AppENUMS.RoomStatusID.CHECKED_IN & ") " & _
                           "GROUP BY CONVERT(VARCHAR,ArrivalDateTime,106),RoomTitle"
            ' The range runs from 00:00:00 on the check-in day to 23:59:59 on the checkout day, so
            ' both whole days are searched.
            sSql = sSql.Replace("varRoomCategoryID", RoomCategoryIDs).Replace("varReservationTypeID", AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION & "," & AppENUMS.ReservationTypeTransaction.CHECKED_IN & "," & AppENUMS.ReservationTypeTransaction.CHECKED_OUT).Replace("varFromDate", LiveLine20Functions.FormatText(CheckInDate, 0, 0) & " 00:00:00").Replace("varToDate", LiveLine20Functions.FormatText(CheckoutDate, 0, 0) & " 23:59:59").Replace("varReservationMAutoID", ReservationMAutoID)
            Dim dtDuplicatess As DataTable = DB.ExecuteQuery(sSql, True)
            ' Only checked-out, advance and checked-in rows that are not deleted are checked, in
            ' RoomCategoryID order.
            Dim drr() As DataRow = DetailTable.Select("(ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.CHECKED_OUT & " OR ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION & " OR ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.CHECKED_IN & ") AND IsDeleted=0", "RoomCategoryID")
            For j As Integer = 0 To drr.Length - 1
                Dim drr1 As DataRow = drr(j)
                ' A match needs the same title and the same date text. FormatText's output for the
                ' row must therefore equal the query's text form of the date.
                Dim dr() As DataRow = dtDuplicatess.Select("RoomTitle='" & drr1("RoomTitle").ToString & "' AND ArrivalDateTime='" & LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0) & "'", "")
                If dr.Length > 0 Then
                    If dr(0)("RoomTitle").ToString <> "-" Then
                        _FinalString = _FinalString & ", " & dr(0)("RoomTitle")
                    End If
                End If
                ' Each checked row is added to the lookup table, so a later row with the same
                ' title and date is reported as well. For example, two rows for room 101 on the
                ' 5th report 101 once.
                Dim drrNew As DataRow = dtDuplicatess.NewRow
                drrNew("RoomTitle") = drr1("RoomTitle").ToString
                drrNew("ArrivalDateTime") = LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0)
                dtDuplicatess.Rows.Add(drrNew)
            Next
            ' Hits build ", 101, 102". Removing the first character gives " 101, 102", which is
            ' returned.
            If _FinalString <> Nothing Then
                If _FinalString.StartsWith(",") Then _FinalString = _FinalString.Remove(0, 1)
                Return _FinalString
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds one summary row per room category and arrival date among the detail rows. Each
    ''' summary gives total rooms, rooms allotted to this booking, rooms still available and rooms
    ''' short. The starting availability comes from the rooms other reservations already hold in the
    ''' date range.
    ''' </summary>
    Private Function GetAvailibility(ByVal DetailsTable As DataTable, ByVal RoomCategoryIDs As String, ByVal ReservationMAutoID As String, ByVal CheckInDate As Date, ByVal CheckoutDate As Date) As DataTable
        Dim dtReturn As New DataTable
        Try
            dtReturn.Columns.Add("RoomCategory")
            dtReturn.Columns.Add("RoomCategoryID", Type.GetType("System.Int32"))
            dtReturn.Columns.Add("ArrivalDateTime")
            dtReturn.Columns.Add("TotalRooms", Type.GetType("System.Int32"))
            dtReturn.Columns.Add("AllotedRooms", Type.GetType("System.Int32"))
            dtReturn.Columns.Add("AvailableRooms", Type.GetType("System.Int32"))
            dtReturn.Columns.Add("ShortRooms", Type.GetType("System.Int32"))
            ' AvailableRooms is returned as 0 and filled in per row by the loop below.
            Dim sSql As String = "SELECT COUNT(ReservationDAutoID) AS ReservedCount,0 AS AvailableRooms,RoomCategoryID,CONVERT(VARCHAR,ArrivalDateTime,106) AS ArrivalDateTime " & _
                           "FROM dbo.tblReservationD " & _
                           "WHERE ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' AND " & _
                           " ReservationMAutoID<>'varReservationMAutoID' AND RoomCategoryID IN (varRoomCategoryID) " & _
                           "AND IsDeleted=0 AND ReservationTypeID IN (varReservationTypeID) AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.NOT_OPEN & "," & AppENUMS.RoomStatusID.CHECKED_IN & ") AND IsDeleted=0 " & _
                           "GROUP BY RoomCategoryID,CONVERT(VARCHAR,ArrivalDateTime,106)"
            sSql = sSql.Replace("varRoomCategoryID", RoomCategoryIDs).Replace("varReservationTypeID", AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION & "," & AppENUMS.ReservationTypeTransaction.CHECKED_IN & "," & AppENUMS.ReservationTypeTransaction.CHECKED_OUT).Replace("varFromDate", LiveLine20Functions.FormatText(CheckInDate, 0, 0) & " 00:00:00").Replace("varToDate", LiveLine20Functions.FormatText(CheckoutDate, 0, 0) & " 23:59:59").Replace("varReservationMAutoID", ReservationMAutoID)
            Dim dtDuplicate As DataTable = DB.ExecuteQuery(sSql, True)
            For Each drNew As DataRow In dtDuplicate.Rows
                ' Availability is the row count of objBuffer for the category minus the rooms
                ' reserved elsewhere on that date.
                drNew("AvailableRooms") = objBuffer(CShort(drNew("RoomCategoryID")), True).Rows.Count - drNew("ReservedCount")
            Next
            Dim drr() As DataRow = DetailsTable.Select("(ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.CHECKED_OUT & " OR ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.ADVANCE_RESERVATION & " OR ReservationTypeID=" & AppENUMS.ReservationTypeTransaction.CHECKED_IN & ") AND IsDeleted=0 AND RoomStatusID NOT IN (" & AppENUMS.RoomStatusID.NOT_OPEN & "," & AppENUMS.RoomStatusID.CHECKED_IN & ")", "RoomCategoryID")
            For j As Integer = 0 To drr.Length - 1
                Dim drr1 As DataRow = drr(j)
                Dim drrSearch() As DataRow = dtDuplicate.Select("RoomCategoryID=" & drr1("RoomCategoryID") & " AND ArrivalDateTime='" & LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0) & "'", "")
                ' A category and date with no outside bookings gets a row with ReservedCount 0 and
                ' the full room count. It is then selected again so drrSearch(0) exists below.
                If drrSearch.Length = 0 Then
                    Dim drNew As DataRow = dtDuplicate.NewRow
                    drNew("ReservedCount") = 0
                    drNew("ArrivalDateTime") = LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0)
                    drNew("RoomCategoryID") = drr1("RoomCategoryID")
                    drNew("AvailableRooms") = objBuffer(CShort(drr1("RoomCategoryID")), True).Rows.Count
                    dtDuplicate.Rows.Add(drNew)
                    drrSearch = dtDuplicate.Select("RoomCategoryID=" & drr1("RoomCategoryID") & " AND ArrivalDateTime='" & LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0) & "'", "")
                End If
                Dim drrSearchTableAll() As DataRow = dtReturn.Select("RoomCategoryID=" & drr1("RoomCategoryID") & " AND ArrivalDateTime='" & LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0) & "'", "")
                ' The first detail row for a category and date creates the summary: one allotted
                ' room if any are available, otherwise one short room. Example: 3 rooms with 1
                ' held elsewhere gives 2 available. Row one is allotted (2 left). Row two brings
                ' it to 1 and is allotted. Row three brings it to 0 and is counted short. The
                ' result is allotted 2, short 1.
                If drrSearchTableAll.Length = 0 Then
                    Dim dr As DataRow = dtReturn.NewRow
                    dr("AvailableRooms") = drrSearch(0)("AvailableRooms")
                    dr("RoomCategory") = objBuffer.GetCaption(objBuffer.GetRoomCategory, "RoomCategoryID", drr1("RoomCategoryID"), "CategoryTitle", True)
                    dr("RoomCategoryID") = drr1("RoomCategoryID")
                    dr("ArrivalDateTime") = LiveLine20Functions.FormatText(CDate(drr1("ArrivalDateTime")), 0, 0)
                    If drrSearch(0)("AvailableRooms") = 0 Then
                        dr("AllotedRooms") = 0
                        dr("ShortRooms") = 1
                    Else
                        dr("AllotedRooms") = 1
                        dr("ShortRooms") = 0

                    End If
                    dr("TotalRooms") = objBuffer(CShort(drr1("RoomCategoryID")), True).Rows.Count
                    dtReturn.Rows.Add(dr)
                Else
                    ' Later rows use up one room each. Availability is held at 0 rather than going
                    ' negative.
                    drrSearch(0)("AvailableRooms") = drrSearch(0)("AvailableRooms") - 1
                    If drrSearch(0)("AvailableRooms") <= 0 Then
                        drrSearch(0)("AvailableRooms") = 0
                        drrSearchTableAll(0)("ShortRooms") = drrSearchTableAll(0)("ShortRooms") + 1
                    Else
                        drrSearchTableAll(0)("AllotedRooms") = drrSearchTableAll(0)("AllotedRooms") + 1
                    End If
                    drrSearchTableAll(0)("AvailableRooms") = drrSearch(0)("AvailableRooms")
                End If
            Next
            ' RoomCategoryID served only as the lookup key, so the returned table shows the
            ' category title only.
            dtReturn.Columns.Remove("RoomCategoryID")
        Catch ex As Exception
            ' On an error the rows built so far are still returned.
            LiveLine20Functions.ShowError(Err)
        End Try
        Return dtReturn
    End Function
#End Region

    ''' <summary>
    ''' Ignored while the search panel is hidden or the form is busy.
    ''' </summary>
    Private Sub SearchReservation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSearch.Click
        If pnlSearch.Visible = False Then Exit Sub
        If _Busy Then Exit Sub
        ShowWait(objWaiting, True, "Please Wait ...")
        Try
            ' The whole reservation list for the user's location is read, then filtered in memory.
            Dim varQry As String = LoadQuery.GetQuery(AppENUMS.Query.FIND_RESERVATION)
            varQry = varQry.Replace("varLocationID", CurrentUser.LocationID)
            Dim dt As DataTable = DB.ExecuteQuery(varQry, True)
            ' With no reservations at the location, the wait indicator is closed and nothing else
            ' happens.
            If dt.Rows.Count = 0 Then
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            ' Single quotes are doubled so the text stays inside the LIKE literal. The text may
            ' match anywhere in the reservation number or the guest name.
            Dim drr() As DataRow = dt.Select("ReservationNumber LIKE '%" & txtSearch.Text.Trim.Replace("'", "''") & "%' OR GuestName LIKE '%" & txtSearch.Text.Trim.Replace("'", "''") & "%'", "ReservationNumber")
            ' Exactly one match loads that reservation at once, with no dialog.
            If drr.Length = 1 Then
                _MasterDetails.Load(drr(0)("ReservationMAutoID").ToString)
                ShowWait(objWaiting, False, "Please Wait ...")
                Return
            End If

            ShowWait(objWaiting, False, "Please Wait ...")
            ' With zero or several matches, the dialog gets the full unfiltered list with the
            ' search text already filled in.
            Dim Dues As New ShowSearch("Search Reservations", dt, "Reservation No", "Guest Name", "ReservationMAutoID", "ReservationNumber", "GuestName", False, txtSearch.Text.Trim)
            Dues.ShowDialog()
            ' A None result means no reservation was chosen, and the wait indicator is already
            ' hidden.
            If Dues.GetResults.ReturnType = MyReturnType.None Then Exit Sub
            ShowWait(objWaiting, True, "Please Wait ...")
            _MasterDetails.Load(Dues.GetResults.ReturnColumnID)
            txtMobileNumber.Focus()
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
        ' Paths that leave by Exit Sub or Return hide the indicator themselves, since there is no
        ' Finally.
        ShowWait(objWaiting, False, "Please Wait ...")
    End Sub
    ''' <summary>
    ''' Fills the guest fields from the latest reservation whose mobile number contains the typed
    ''' text.
    ''' </summary>
    Private Sub SearchMember(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearchMobileNo.Click
        If _Busy Then Exit Sub
        ' Fewer than ten characters are not searched.
        If txtMobileNumber.Text.Length < 10 Then Exit Sub
        ShowWait(objWaiting, True, "Please Wait ...")
        Try
            ' TOP 1 with ReservationNumber DESC picks the most recent matching reservation at the
            ' property.
            Dim sSql As String = "SELECT TOP 1 ReservationMAutoID,GuestName,GuestAddress,City,ZipCode,EMailAddress,MobileNumber FROM dbo.tblReservationM WHERE PropertyID='varPropertyID' AND MobileNumber LIKE '%varMobileNumber%' AND IsDeleted=0 ORDER BY ReservationNumber DESC"
            sSql = sSql.Replace("varPropertyID", CurrentUser.LocationID).Replace("varMobileNumber", txtMobileNumber.Text.Trim.Replace("'", "''"))
            Dim dt As DataTable = DB.ExecuteQuery(sSql, True)
            ' With no match, focus moves to the booking name so a new guest can be typed in.
            If dt.Rows.Count = 0 Then
                txtBookingName.Focus()
                ShowWait(objWaiting, False, "Please Wait ...")
                Exit Sub
            End If
            ' The mobile number box keeps the typed text, and only the other guest fields are
            ' overwritten.
            With dt.Rows(0)
                txtBookingName.Text = .Item("GuestName").ToString
                txtGuestAddress.Text = .Item("GuestAddress").ToString
                txtCity.Text = .Item("City").ToString
                txtZipCode.Text = .Item("ZipCode").ToString
                txtEmail.Text = .Item("EMailAddress").ToString
                txtEmail.Focus()
            End With
            ShowWait(objWaiting, False, "Please Wait ...")
        Catch ex As Exception
            ShowWait(objWaiting, False, "Please Wait ...")
            ShowError(Err)
        End Try
    End Sub
End Class
