' Sets field defaults and builds a filter condition, then loads the designer layout and skin
' before the caller's optional values replace the defaults; any exception goes to ShowError,
' leaving later fields unassigned.
Imports LiveLineD20

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    Private WithEvents _MasterDetails As LiveLineMD10

    Public Sub New(Optional ByVal ReservationMAutoID As String = Nothing, Optional ByVal LockReservation As Boolean = False, Optional ByVal ReservationDate As Date = #12:00:00 AM#, Optional ByVal RoomCategoryID As Integer = 99999999, Optional ByVal RoomTitle As String = "-", Optional ByVal Stay As Short = 1, Optional ByVal ReservationTypeID As AppENUMS.ReservationType = 9)
        Dim tException As Exception

        '++++++++++Initialize Constructors++++++++++
        _ReservationMAutoID = Nothing
        _LockReservation = False
        _DefaultRoomTitle = "-"
        _DefaultReservationTypeID = 9

        _DefaultStay = 0
        _DefaultDiscount = 0

        ' Matches undeleted reservations arriving after the last audit time, excluding five
        ' reservation types and rooms that are out of order or temporarily locked.
        MyCondition = "ArrivalDateTime>'" & FormatText(objSetting.LastAuditDateTime, 0, 0) & "' AND ReservationTypeID NOT IN (" & AppENUMS.ReservationType.CheckedIn & "," & AppENUMS.ReservationType.CheckedOut & "," & AppENUMS.ReservationType.Complimentary & "," & AppENUMS.ReservationType.HouseUse & "," & AppENUMS.ReservationType.BillTransfered & ") AND RoomStatusID NOT IN(" & AppENUMS.RoomStatus.OutOfOrder & "," & AppENUMS.RoomStatus.TemporaryLocked & ") AND IsDeleted=0"
        Try
            _Busy = True
            InitializeComponent()
            ApplySkin()
            _ReservationMAutoID = ReservationMAutoID
            _LockReservation = LockReservation

            _DefaultRoomTitle = RoomTitle
            _DefaultRoomCategoryID = RoomCategoryID
            _ReservationDateTime = ReservationDate
            ' A bare midnight value equals the parameter's default, so it counts as not supplied
            ' and becomes MyTodaysDate; a genuine midnight date is replaced too.
            If _ReservationDateTime = #12:00:00 AM# Then
                _ReservationDateTime = MyTodaysDate
            End If
            _DefaultReservationTypeID = ReservationTypeID
            _DefaultStay = Stay

        Catch tException
            ShowError(Err)
        End Try

    End Sub

End Class
