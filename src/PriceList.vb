' Maps one row of the ST_PriceList table onto a class with a field and property per column, and
' writes it back. An object is filled in one of three ways: by looking up a key in the database,
' by copying a DataRow already in hand, or by resetting to blanks. Update then chooses INSERT or
' UPDATE by whether the object has a PriceListAutoID. Delete only sets the IsDeleted flag on the
' row, and the key lookup skips such rows. Every statement is built as a text string and run
' through DB from LiveLineD20.
Imports LiveLineD20
Imports LiveLineD20.LiveLine20Functions
Imports LiveLineD20.DLLObjects

Public Class PriceList

#Region "Variables and Properties"

    Private _KeyAutoID, _PriceListAutoID As String
    Private _PriceListTitleID As Integer
    Private _PriceListTitle As String
    Private _ActivationDate As Date
    Private _ExpiryDate As Date
    Private _StartTime As Date
    Private _EndTime As Date
    Private _WeekDays As String
    Private _IsDefault As Boolean
    Private _IsForce As Boolean
    Private _IsPause As Boolean
    Private _IsSystemDefined As Boolean
    Private _CompanyAutoID As String
    Private _LocationAutoID As String
    Private _IsDeleted As Boolean


    Public Property PriceListAutoID() As String
        Get
            Return _PriceListAutoID
        End Get
        Set(ByVal value As String)
            _PriceListAutoID = value
        End Set
    End Property
    Public Property PriceListTitleID() As Integer
        Get
            Return _PriceListTitleID
        End Get
        Set(ByVal value As Integer)
            _PriceListTitleID = value
        End Set
    End Property
    Public Property PriceListTitle() As String
        Get
            Return _PriceListTitle
        End Get
        Set(ByVal value As String)
            _PriceListTitle = value
        End Set
    End Property
    Public Property ActivationDate() As Date
        Get
            Return _ActivationDate
        End Get
        Set(ByVal value As Date)
            _ActivationDate = value
        End Set
    End Property
    Public Property ExpiryDate() As Date
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As Date)
            _ExpiryDate = value
        End Set
    End Property
    Public Property StartTime() As Date
        Get
            Return _StartTime
        End Get
        Set(ByVal value As Date)
            _StartTime = value
        End Set
    End Property
    Public Property EndTime() As Date
        Get
            Return _EndTime
        End Get
        Set(ByVal value As Date)
            _EndTime = value
        End Set
    End Property
    Public Property WeekDays() As String
        Get
            Return _WeekDays
        End Get
        Set(ByVal value As String)
            _WeekDays = value
        End Set
    End Property
    Public Property IsDefault() As Boolean
        Get
            Return _IsDefault
        End Get
        Set(ByVal value As Boolean)
            _IsDefault = value
        End Set
    End Property
    Public Property IsForce() As Boolean
        Get
            Return _IsForce
        End Get
        Set(ByVal value As Boolean)
            _IsForce = value
        End Set
    End Property
    Public Property IsPause() As Boolean
        Get
            Return _IsPause
        End Get
        Set(ByVal value As Boolean)
            _IsPause = value
        End Set
    End Property
    Public Property IsSystemDefined() As Boolean
        Get
            Return _IsSystemDefined
        End Get
        Set(ByVal value As Boolean)
            _IsSystemDefined = value
        End Set
    End Property
    Public Property CompanyAutoID() As String
        Get
            Return _CompanyAutoID
        End Get
        Set(ByVal value As String)
            _CompanyAutoID = value
        End Set
    End Property
    Public Property LocationAutoID() As String
        Get
            Return _LocationAutoID
        End Get
        Set(ByVal value As String)
            _LocationAutoID = value
        End Set
    End Property
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal value As Boolean)
            _IsDeleted = value
        End Set
    End Property


#End Region

#Region "Init"

    ''' <summary>
    ''' With no key, or with an empty string (VB compares a string to Nothing as equal to ""), the
    ''' object starts blank and a later Update inserts a new row. Otherwise it loads the first row
    ''' that has this key and IsDeleted=0. When no such row exists it falls back to blank values, so
    ''' a missing or soft-deleted key also leads to an insert.
    ''' </summary>
    Public Sub New(Optional ByVal KeyAutoID As String = Nothing)
        Try
            If KeyAutoID = Nothing Then
                ResetValues()
                Exit Sub
            End If

            ' Doubling each single quote keeps a key that contains one inside the SQL literal.
            ' Stored strings use a different rule, shown in SetValues and Update.
            Dim Str As String = "SELECT TOP 1 * FROM ST_PriceList WHERE PriceListAutoID = '" & Replace(KeyAutoID, "'", "''") & "' AND IsDeleted=0"

            Dim dr As SqlClient.SqlDataReader

            ' The reader is closed on both branches. If SetValues or ResetValues throws, the Catch
            ' reports the error and the reader is never closed.
            dr = LiveLineD20.DLLObjects.DB.LoadDataReader(Str)
            If dr.Read = True Then
                SetValues(dr)
                dr.Close()
            Else
                dr.Close()
                ResetValues()
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' A Nothing row leaves every field at its VB default (empty strings, zero, False,
    ''' Date.MinValue) rather than the ResetValues blanks. Only the key-lookup constructor calls
    ''' ResetValues.
    ''' </summary>
    Public Sub New(ByVal drDataRow As DataRow)
        Try
            If drDataRow Is Nothing = False Then
                SetValues(drDataRow)
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each column into its field. Text columns have each single quote swapped for an acute
    ''' accent, so a value read back matches what Update writes. Dates and flags are assigned by
    ''' implicit conversion. If a column holds DBNull, the assignment throws, ShowError reports it,
    ''' and the fields after that column keep their earlier values.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                _PriceListAutoID = .Item("PriceListAutoID").ToString.Replace("'", "´")
                ' Val parses the leading number, and the result is then narrowed to Integer.
                _PriceListTitleID = Val(.Item("PriceListTitleID"))
                _PriceListTitle = .Item("PriceListTitle").ToString.Replace("'", "´")
                _ActivationDate = .Item("ActivationDate")
                _ExpiryDate = .Item("ExpiryDate")
                _StartTime = .Item("StartTime")
                _EndTime = .Item("EndTime")
                _WeekDays = .Item("WeekDays").ToString.Replace("'", "´")
                _IsDefault = .Item("IsDefault")
                _IsForce = .Item("IsForce")
                _IsPause = .Item("IsPause")
                _IsSystemDefined = .Item("IsSystemDefined")
                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                _LocationAutoID = .Item("LocationAutoID").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Same mapping as the reader overload, used when rows come from a table already loaded.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow
                _PriceListAutoID = .Item("PriceListAutoID").ToString.Replace("'", "´")
                _PriceListTitleID = Val(.Item("PriceListTitleID"))
                _PriceListTitle = .Item("PriceListTitle").ToString.Replace("'", "´")
                _ActivationDate = .Item("ActivationDate")
                _ExpiryDate = .Item("ExpiryDate")
                _StartTime = .Item("StartTime")
                _EndTime = .Item("EndTime")
                _WeekDays = .Item("WeekDays").ToString.Replace("'", "´")
                _IsDefault = .Item("IsDefault")
                _IsForce = .Item("IsForce")
                _IsPause = .Item("IsPause")
                _IsSystemDefined = .Item("IsSystemDefined")
                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                _LocationAutoID = .Item("LocationAutoID").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' All four date fields get the same value, DB.GetDateTime(0). Strings become Nothing, and the
    ''' flags become False, because Nothing assigned to a Boolean is False.
    ''' </summary>
    Private Sub ResetValues()
        Try
            Dim dtDate As Date = DB.GetDateTime(0)
            _PriceListAutoID = Nothing
            _PriceListTitleID = 0
            _PriceListTitle = Nothing
            _ActivationDate = dtDate
            _ExpiryDate = dtDate
            _StartTime = dtDate
            _EndTime = dtDate
            _WeekDays = Nothing
            _IsDefault = Nothing
            _IsForce = Nothing
            _IsPause = Nothing
            _IsSystemDefined = Nothing
            _CompanyAutoID = Nothing
            _LocationAutoID = Nothing
            _IsDeleted = Nothing
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' NewKeyID is used only on insert. It lets a caller choose the new row's key; without it, a
    ''' new GUID is the key. During an update it is ignored.
    ''' </summary>
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        ' The insert/update choice is recorded before the key is filled in. The Catch needs it to
        ' undo a generated key.
        Dim IsInsert As Boolean = (_PriceListAutoID = Nothing)
        Try
            ' The quote-to-accent swap lets these values sit between single quotes in the
            ' statement. It also changes the fields themselves, so the object holds the stored
            ' form after this call.
            If _PriceListAutoID <> Nothing Then _PriceListAutoID = _PriceListAutoID.ToString.Replace("'", "´")
            If _PriceListTitle <> Nothing Then _PriceListTitle = _PriceListTitle.ToString.Replace("'", "´")
            If _WeekDays <> Nothing Then _WeekDays = _WeekDays.ToString.Replace("'", "´")
            If _CompanyAutoID <> Nothing Then _CompanyAutoID = _CompanyAutoID.ToString.Replace("'", "´")
            If _LocationAutoID <> Nothing Then _LocationAutoID = _LocationAutoID.ToString.Replace("'", "´")

            Dim Str As String = Nothing
            If _PriceListAutoID = Nothing Then
                If NewKeyID = Nothing Then
                    _PriceListAutoID = System.Guid.NewGuid.ToString
                Else
                    _PriceListAutoID = NewKeyID.Replace("'", "´")
                End If

                ' Dates are written as text in dd-MMM-yyyy HH:mm:ss with month names. Booleans are
                ' concatenated as 'True' or 'False', and SQL Server converts those strings to bit.
                ' PriceListTitleID is the only value written without quotes.
                Str = "INSERT INTO [ST_PriceList](PriceListAutoID,PriceListTitleID,PriceListTitle,ActivationDate,ExpiryDate,StartTime,EndTime,WeekDays,IsDefault,IsForce,IsPause,IsSystemDefined,CompanyAutoID,LocationAutoID,IsDeleted) VALUES('" & _PriceListAutoID & "'," & _PriceListTitleID & ",'" & _PriceListTitle & "','" & Format(_ActivationDate, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_ExpiryDate, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_StartTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_EndTime, "dd-MMM-yyyy HH:mm:ss") & "','" & _WeekDays & "','" & _IsDefault & "','" & _IsForce & "','" & _IsPause & "','" & _IsSystemDefined & "','" & _CompanyAutoID & "','" & _LocationAutoID & "','" & _IsDeleted & "')"
            Else
                ' The WHERE clause matches on the object's current key. Setting PriceListAutoID to
                ' that same key leaves it unchanged. If no row has this key, the statement changes
                ' nothing.
                Str = "UPDATE [ST_PriceList] SET PriceListAutoID='" & _PriceListAutoID & "',PriceListTitleID=" & _PriceListTitleID & ",PriceListTitle='" & _PriceListTitle & "',ActivationDate='" & Format(_ActivationDate, "dd-MMM-yyyy HH:mm:ss") & "',ExpiryDate='" & Format(_ExpiryDate, "dd-MMM-yyyy HH:mm:ss") & "',StartTime='" & Format(_StartTime, "dd-MMM-yyyy HH:mm:ss") & "',EndTime='" & Format(_EndTime, "dd-MMM-yyyy HH:mm:ss") & "',WeekDays='" & _WeekDays & "',IsDefault='" & _IsDefault & "',IsForce='" & _IsForce & "',IsPause='" & _IsPause & "',IsSystemDefined='" & _IsSystemDefined & "',CompanyAutoID='" & _CompanyAutoID & "',LocationAutoID='" & _LocationAutoID & "',IsDeleted='" & _IsDeleted & "' WHERE PriceListAutoID = '" & _PriceListAutoID & "'"
            End If
            DB.Execute(Str, True)

        Catch ex As Exception
            ' A failed insert puts the key back to Nothing. A retry then inserts again, instead of
            ' updating a row that was never created. The error is both reported and rethrown, so
            ' callers must handle it.
            If IsInsert Then _PriceListAutoID = Nothing
            ShowError(Err)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Acts on the key passed in, not on this object's key, and leaves this object's IsDeleted
    ''' field as it was. The row stays in the table, and the key-lookup constructor no longer finds
    ''' it.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        Dim Str As String = "UPDATE ST_PriceList SET IsDeleted=1 WHERE PriceListAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        DB.Execute(Str, True)
    End Sub

#End Region

End Class
