''' <summary>
''' Holds one guest's identity-document record from tblGuestDetails and moves it between the
''' database and the caller. A key passed to the first constructor loads the single non-deleted row
''' through a data reader, while the second constructor copies from a DataRow. Both go through the
''' matching SetValues overload, and a missing key or row falls back to ResetValues. Callers then
''' edit the properties and call Update, which inserts when no key is held and otherwise rewrites
''' the row by its key. Delete stands apart: it soft-deletes whatever row matches the key it is
''' given and leaves this object unchanged.
''' </summary>
Public Class GuestDetails
    Private _KeyAutoID As String
    Private _GuestDetailsAutoID As String
    Private _ReservationMAutoID As String
    Private _RoomTitle As String
    Private _PropertyID As String
    Private _GuestName As String
    Private _GenderID As Integer
    Private _AgeTypeID As Integer
    Private _IDDocumentID As Integer
    Private _DocumentNumber As String
    Private _DateOfIssue As Date
    Private _DateOfExpiry As Date
    Private _Nationality As String
    Private _IssuedBy As String
    Private _Narration As String
    Private _AuthenticationSignature As String
    Private _IsDeleted As Boolean

    Public Property GuestDetailsAutoID() As String
        Get
            Return _GuestDetailsAutoID
        End Get
        Set(ByVal Value As String)
            _GuestDetailsAutoID = Value
        End Set
    End Property

    Public Property ReservationMAutoID() As String
        Get
            Return _ReservationMAutoID
        End Get
        Set(ByVal Value As String)
            _ReservationMAutoID = Value
        End Set
    End Property

    Public Property RoomTitle() As String
        Get
            Return _RoomTitle
        End Get
        Set(ByVal Value As String)
            _RoomTitle = Value
        End Set
    End Property

    Public Property PropertyID() As String
        Get
            Return _PropertyID
        End Get
        Set(ByVal Value As String)
            _PropertyID = Value
        End Set
    End Property

    Public Property GuestName() As String
        Get
            Return _GuestName
        End Get
        Set(ByVal Value As String)
            _GuestName = Value
        End Set
    End Property

    Public Property GenderID() As Integer
        Get
            Return _GenderID
        End Get
        Set(ByVal Value As Integer)
            _GenderID = Value
        End Set
    End Property

    Public Property AgeTypeID() As Integer
        Get
            Return _AgeTypeID
        End Get
        Set(ByVal Value As Integer)
            _AgeTypeID = Value
        End Set
    End Property

    Public Property IDDocumentID() As Integer
        Get
            Return _IDDocumentID
        End Get
        Set(ByVal Value As Integer)
            _IDDocumentID = Value
        End Set
    End Property

    Public Property DocumentNumber() As String
        Get
            Return _DocumentNumber
        End Get
        Set(ByVal Value As String)
            _DocumentNumber = Value
        End Set
    End Property

    Public Property DateOfIssue() As Date
        Get
            Return _DateOfIssue
        End Get
        Set(ByVal Value As Date)
            _DateOfIssue = Value
        End Set
    End Property

    Public Property DateOfExpiry() As Date
        Get
            Return _DateOfExpiry
        End Get
        Set(ByVal Value As Date)
            _DateOfExpiry = Value
        End Set
    End Property

    Public Property Nationality() As String
        Get
            Return _Nationality
        End Get
        Set(ByVal Value As String)
            _Nationality = Value
        End Set
    End Property

    Public Property IssuedBy() As String
        Get
            Return _IssuedBy
        End Get
        Set(ByVal Value As String)
            _IssuedBy = Value
        End Set
    End Property

    Public Property Narration() As String
        Get
            Return _Narration
        End Get
        Set(ByVal Value As String)
            _Narration = Value
        End Set
    End Property

    Public Property AuthenticationSignature() As String
        Get
            Return _AuthenticationSignature
        End Get
        Set(ByVal Value As String)
            _AuthenticationSignature = Value
        End Set
    End Property

    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Value As Boolean)
            _IsDeleted = Value
        End Set
    End Property

    ''' <summary>
    ''' With no key, the object starts blank, ready for a later Update to insert it. With a key, the
    ''' lookup also filters on IsDeleted=0, so a soft-deleted or unknown key yields a blank object
    ''' rather than an error. Apostrophes in the key are doubled to fit inside the SQL literal.
    ''' </summary>
    Sub New(Optional ByVal KeyAutoID As String = Nothing)
        Try
            If KeyAutoID = Nothing Then
                ResetValues()
                Exit Sub
            End If

            Dim strSQL As String
            strSQL = "SELECT TOP 1 * FROM tblGuestDetails WHERE GuestDetailsAutoID = '" & Replace(KeyAutoID, "'", "''") & "'" & " AND IsDeleted=0"
            Dim _Reader As SqlClient.SqlDataReader = LiveLineD20.DLLObjects.DB.LoadDataReader(strSQL)
            ' The reader is closed on both branches before anything else runs, so no open reader
            ' is left behind whether or not a row was found.
            If _Reader.Read Then
                SetValues(_Reader)
                _Reader.Close()
            Else
                _Reader.Close()
                Call ResetValues()
            End If
        Catch ex As Exception
            ' Errors are shown through ShowError and not rethrown, so the caller gets an object
            ' holding whatever was set before the failure.
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Sub New(ByVal drDataRow As DataRow)
        Try
            ' A Nothing row is skipped without calling ResetValues, so the dates keep Date's
            ' default value instead of the value ResetValues assigns.
            If Not drDataRow Is Nothing Then SetValues(drDataRow)
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one row by column name. Apostrophes in text columns become acute accents, so "it's"
    ''' is held as "it´s"; Update applies the same change, so a loaded value saves back unchanged.
    ''' Val turns the numeric columns into numbers, which are then converted into the Integer
    ''' fields.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                _GuestDetailsAutoID = .Item("GuestDetailsAutoID").ToString.Replace("'", "´")
                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´")
                _RoomTitle = .Item("RoomTitle").ToString.Replace("'", "´")
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _GuestName = .Item("GuestName").ToString.Replace("'", "´")
                _GenderID = Val(.Item("GenderID"))
                _AgeTypeID = Val(.Item("AgeTypeID"))
                _IDDocumentID = Val(.Item("IDDocumentID"))
                _DocumentNumber = .Item("DocumentNumber").ToString.Replace("'", "´")
                ' The dates and IsDeleted are assigned without a null check; a DBNull here raises
                ' an error, caught below, so every field after it keeps its earlier value.
                _DateOfIssue = .Item("DateOfIssue")
                _DateOfExpiry = .Item("DateOfExpiry")
                _Nationality = .Item("Nationality").ToString.Replace("'", "´")
                _IssuedBy = .Item("IssuedBy").ToString.Replace("'", "´")
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, column for column, so a change to either overload must
    ''' be made in both.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow
                _GuestDetailsAutoID = .Item("GuestDetailsAutoID").ToString.Replace("'", "´")
                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´")
                _RoomTitle = .Item("RoomTitle").ToString.Replace("'", "´")
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _GuestName = .Item("GuestName").ToString.Replace("'", "´")
                _GenderID = Val(.Item("GenderID"))
                _AgeTypeID = Val(.Item("AgeTypeID"))
                _IDDocumentID = Val(.Item("IDDocumentID"))
                _DocumentNumber = .Item("DocumentNumber").ToString.Replace("'", "´")
                _DateOfIssue = .Item("DateOfIssue")
                _DateOfExpiry = .Item("DateOfExpiry")
                _Nationality = .Item("Nationality").ToString.Replace("'", "´")
                _IssuedBy = .Item("IssuedBy").ToString.Replace("'", "´")
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Blank state for a new record: the string fields become Nothing, which Update reads as "no
    ''' key, so insert", and the integer fields set to Nothing become 0.
    ''' </summary>
    Private Sub ResetValues()
        Try
            Dim dtZeroTime As Date
            ' Both dates get this same value, fetched once.
            dtZeroTime = LiveLineD20.DLLObjects.DB.GetDateTime(0)

            _GuestDetailsAutoID = Nothing
            _ReservationMAutoID = Nothing
            _RoomTitle = Nothing
            _PropertyID = Nothing
            _GuestName = Nothing
            _GenderID = Nothing
            _AgeTypeID = Nothing
            _IDDocumentID = Nothing
            _DocumentNumber = Nothing
            _DateOfIssue = dtZeroTime
            _DateOfExpiry = dtZeroTime
            _Nationality = Nothing
            _IssuedBy = Nothing
            _Narration = Nothing
            _AuthenticationSignature = Nothing
            _IsDeleted = False

        Catch ex As Exception
            LiveLineD20.LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        ' Captured before a key can be generated below, so the catch block knows whether this call
        ' created the key.
        Dim IsInsert As Boolean = (_GuestDetailsAutoID = Nothing)
        Try
            ' Each non-empty text field is rewritten in place with apostrophes turned into acute
            ' accents, so the object keeps the changed text after saving and no single quote
            ' reaches the string literals built below.
            If _GuestDetailsAutoID <> Nothing Then _GuestDetailsAutoID = _GuestDetailsAutoID.ToString.Replace("'", "´")
            If _ReservationMAutoID <> Nothing Then _ReservationMAutoID = _ReservationMAutoID.ToString.Replace("'", "´")
            If _RoomTitle <> Nothing Then _RoomTitle = _RoomTitle.ToString.Replace("'", "´")
            If _PropertyID <> Nothing Then _PropertyID = _PropertyID.ToString.Replace("'", "´")
            If _GuestName <> Nothing Then _GuestName = _GuestName.ToString.Replace("'", "´")
            If _DocumentNumber <> Nothing Then _DocumentNumber = _DocumentNumber.ToString.Replace("'", "´")
            If _Nationality <> Nothing Then _Nationality = _Nationality.ToString.Replace("'", "´")
            If _IssuedBy <> Nothing Then _IssuedBy = _IssuedBy.ToString.Replace("'", "´")
            If _Narration <> Nothing Then _Narration = _Narration.ToString.Replace("'", "´")
            If _AuthenticationSignature <> Nothing Then _AuthenticationSignature = _AuthenticationSignature.ToString.Replace("'", "´")

            Dim strSQL As String = Nothing
            ' Insert path: the key comes from NewKeyID when one is given, with its apostrophes
            ' changed too, and otherwise from a new GUID. NewKeyID is ignored when the object
            ' already holds a key.
            If _GuestDetailsAutoID = Nothing Then
                If NewKeyID = Nothing Then
                    _GuestDetailsAutoID = Guid.NewGuid.ToString
                Else
                    _GuestDetailsAutoID = NewKeyID.Replace("'", "´")
                End If

                ' Numbers go in unquoted, and dates go in as text in dd-MMM-yyyy HH:mm:ss form
                ' with an abbreviated month name. IsDeleted goes in as the quoted text of the
                ' Boolean, True or False.
                strSQL = "INSERT INTO [tblGuestDetails]" & _
                "(GuestDetailsAutoID,ReservationMAutoID,RoomTitle,PropertyID,GuestName,GenderID,AgeTypeID,IDDocumentID,DocumentNumber,DateOfIssue,DateOfExpiry,Nationality,IssuedBy,Narration,AuthenticationSignature,IsDeleted)" & _
                " " & _
                "VALUES('" & _GuestDetailsAutoID & "','" & _ReservationMAutoID & "','" & _RoomTitle & "','" & _PropertyID & "','" & _GuestName & "'," & _GenderID & "," & _AgeTypeID & "," & _IDDocumentID & ",'" & _DocumentNumber & "','" & Format(_DateOfIssue, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_DateOfExpiry, "dd-MMM-yyyy HH:mm:ss") & "','" & _Nationality & "','" & _IssuedBy & "','" & _Narration & "','" & _AuthenticationSignature & "','" & _IsDeleted & "')"
            Else
                ' Every column is rewritten, the key included, and the key's unchanged value
                ' selects the row.
                strSQL = "UPDATE [tblGuestDetails]" & _
                " SET GuestDetailsAutoID='" & _GuestDetailsAutoID & "',ReservationMAutoID='" & _ReservationMAutoID & "',RoomTitle='" & _RoomTitle & "',PropertyID='" & _PropertyID & "',GuestName='" & _GuestName & "',GenderID=" & _GenderID & ",AgeTypeID=" & _AgeTypeID & ",IDDocumentID=" & _IDDocumentID & ",DocumentNumber='" & _DocumentNumber & "',DateOfIssue='" & Format(_DateOfIssue, "dd-MMM-yyyy HH:mm:ss") & "',DateOfExpiry='" & Format(_DateOfExpiry, "dd-MMM-yyyy HH:mm:ss") & "',Nationality='" & _Nationality & "',IssuedBy='" & _IssuedBy & "',Narration='" & _Narration & "',AuthenticationSignature='" & _AuthenticationSignature & "',IsDeleted='" & _IsDeleted & "'" & _
                " WHERE GuestDetailsAutoID = '" & _GuestDetailsAutoID & "'"
            End If

            LiveLineD20.DLLObjects.DB.Execute(strSQL, True)
        Catch ex As Exception
            ' Clearing a key generated by this call makes a retry insert again, rather than update
            ' a row that was never written. The error is shown and then rethrown to the caller.
            If IsInsert Then _GuestDetailsAutoID = Nothing
            LiveLineD20.LiveLine20Functions.ShowError(Err)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Marks the row as deleted rather than removing it, so the constructor's IsDeleted=0 filter
    ''' stops finding it. It acts on the given key, not on this object's key or fields. Like the
    ''' lookup, it doubles apostrophes, and it has no Try block, so failures go straight to the
    ''' caller.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        Dim strSQL As String
        strSQL = "UPDATE tblGuestDetails SET IsDeleted=1 WHERE GuestDetailsAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        LiveLineD20.DLLObjects.DB.Execute(strSQL, True)
    End Sub
End Class
