' Maps one row of tblReservationD to an object and writes it back with SQL text built inside the
' class. The key constructor runs a SELECT through DLLObjects.DB and hands the reader to
' SetValues. The DataRow constructor fills fields from a row the caller already holds. ResetValues
' supplies defaults when no key is given or no live row matches. Callers then change properties
' and call Update, which inserts when ReservationDAutoID is empty and otherwise updates the row
' with that ID, while Delete only sets IsDeleted on the stored row by key.
Imports LiveLineD20

''' <summary>
''' Each instance carries one row in private fields. The two SetValues overloads and both SQL
''' strings in Update all name the same columns, so a column rename or addition has to be made in
''' all four places.
''' </summary>
Public Class ReservationD

#Region "Properties"
    Private _KeyAutoID As String
    ''' <summary>
    ''' This key decides what Update does. When it is Nothing or empty, Update inserts a new row
    ''' under a fresh key. When it is set, Update rewrites the row with that key.
    ''' </summary>
    Private _ReservationDAutoID As String
    Private _ReservationMAutoID As String
    Private _PropertyID As String
    Private _ReservationTypeID As Integer
    Private _RoomStatusID As Integer
    Private _GuestName As String
    ''' <summary>
    ''' After ResetValues all three dates hold the same value from DLLObjects.DB.GetDateTime. After
    ''' the DataRow constructor is given Nothing, they keep the DateTime default, because no reset
    ''' runs on that path.
    ''' </summary>
    Private _ArrivalDateTime As DateTime
    Private _CheckInDateTime As DateTime
    Private _CheckOutDateTime As DateTime
    Private _RoomCategoryID As Integer
    Private _RoomTitle As String
    Private _Adults As Integer
    Private _Children As Integer
    ''' <summary>
    ''' Money and tax values are kept as Double. Update writes them with the invariant culture, so
    ''' 1234.5 always goes into the SQL as 1234.5 whatever the machine's decimal separator is.
    ''' </summary>
    Private _ApplicableTariff As Double
    Private _ActualTariff As Double
    Private _ExtraGuestTarrif As Double
    Private _LuxaryTax As Double
    Private _ServiceTax As Double
    Private _ServiceCharge As Double
    Private _DiscountPercentage As Double
    Private _DiscountAmount As Double
    ''' <summary>
    ''' Nothing in this class computes NetAmount from the tariffs, taxes or discounts. It is stored
    ''' and written back exactly as a caller sets it.
    ''' </summary>
    Private _NetAmount As Double
    Private _Narration As String
    ''' <summary>
    ''' Every string field read by SetValues or saved by Update has each apostrophe turned into ´. A
    ''' value like O'Neil therefore comes back as O´Neil after a round trip.
    ''' </summary>
    Private _AuthenticationSignature As String
    ''' <summary>
    ''' Soft-delete flag. Delete sets it in the table, and the key constructor only loads rows where
    ''' it is 0.
    ''' </summary>
    Private _IsDeleted As Boolean


    ''' <summary>
    ''' Setting a non-empty value here switches Update from INSERT to UPDATE. If no row has that
    ''' key, the UPDATE matches nothing and nothing is stored.
    ''' </summary>
    Public Property ReservationDAutoID() As String
        Get
            Return _ReservationDAutoID
        End Get
        Set(ByVal Value As String)
            _ReservationDAutoID = Value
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


    Public Property PropertyID() As String
        Get
            Return _PropertyID
        End Get
        Set(ByVal Value As String)
            _PropertyID = Value
        End Set
    End Property


    Public Property ReservationTypeID() As Integer
        Get
            Return _ReservationTypeID
        End Get
        Set(ByVal Value As Integer)
            _ReservationTypeID = Value
        End Set
    End Property


    Public Property RoomStatusID() As Integer
        Get
            Return _RoomStatusID
        End Get
        Set(ByVal Value As Integer)
            _RoomStatusID = Value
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


    Public Property ArrivalDateTime() As DateTime
        Get
            Return _ArrivalDateTime
        End Get
        Set(ByVal Value As DateTime)
            _ArrivalDateTime = Value
        End Set
    End Property


    Public Property CheckInDateTime() As DateTime
        Get
            Return _CheckInDateTime
        End Get
        Set(ByVal Value As DateTime)
            _CheckInDateTime = Value
        End Set
    End Property


    Public Property CheckOutDateTime() As DateTime
        Get
            Return _CheckOutDateTime
        End Get
        Set(ByVal Value As DateTime)
            _CheckOutDateTime = Value
        End Set
    End Property


    Public Property RoomCategoryID() As Integer
        Get
            Return _RoomCategoryID
        End Get
        Set(ByVal Value As Integer)
            _RoomCategoryID = Value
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


    Public Property Adults() As Integer
        Get
            Return _Adults
        End Get
        Set(ByVal Value As Integer)
            _Adults = Value
        End Set
    End Property


    Public Property Children() As Integer
        Get
            Return _Children
        End Get
        Set(ByVal Value As Integer)
            _Children = Value
        End Set
    End Property


    Public Property ApplicableTariff() As Double
        Get
            Return _ApplicableTariff
        End Get
        Set(ByVal Value As Double)
            _ApplicableTariff = Value
        End Set
    End Property


    Public Property ActualTariff() As Double
        Get
            Return _ActualTariff
        End Get
        Set(ByVal Value As Double)
            _ActualTariff = Value
        End Set
    End Property


    Public Property ExtraGuestTarrif() As Double
        Get
            Return _ExtraGuestTarrif
        End Get
        Set(ByVal Value As Double)
            _ExtraGuestTarrif = Value
        End Set
    End Property


    Public Property LuxaryTax() As Double
        Get
            Return _LuxaryTax
        End Get
        Set(ByVal Value As Double)
            _LuxaryTax = Value
        End Set
    End Property


    Public Property ServiceTax() As Double
        Get
            Return _ServiceTax
        End Get
        Set(ByVal Value As Double)
            _ServiceTax = Value
        End Set
    End Property


    Public Property ServiceCharge() As Double
        Get
            Return _ServiceCharge
        End Get
        Set(ByVal Value As Double)
            _ServiceCharge = Value
        End Set
    End Property


    Public Property DiscountPercentage() As Double
        Get
            Return _DiscountPercentage
        End Get
        Set(ByVal Value As Double)
            _DiscountPercentage = Value
        End Set
    End Property


    Public Property DiscountAmount() As Double
        Get
            Return _DiscountAmount
        End Get
        Set(ByVal Value As Double)
            _DiscountAmount = Value
        End Set
    End Property

    Public Property NetAmount() As Double
        Get
            Return _NetAmount
        End Get
        Set(ByVal Value As Double)
            _NetAmount = Value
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


    ''' <summary>
    ''' Changing this only affects the table on the next Update, which writes the flag back as
    ''' 'True' or 'False'.
    ''' </summary>
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Value As Boolean)
            _IsDeleted = Value
        End Set
    End Property
#End Region

#Region "Data Access"

    '//========================================================================================
    '// Function: CONSTRUCTOR()
    '// Purpose: '// This function do initial values
    '//========================================================================================
    Sub New(Optional ByVal KeyAutoID As String = Nothing)
        Try
            ' In VB a String compared with Nothing treats Nothing as empty, so both Nothing and ""
            ' take this branch and get default values.
            If KeyAutoID = Nothing Then
                ResetValues()
                Exit Sub
            End If

            ' TOP 1 with IsDeleted=0 returns at most one live row. A soft-deleted row is treated
            ' as not found. Apostrophes in the key are doubled, so a key O'x is sent as 'O''x'.
            Dim strSQL As String = "SELECT TOP 1 * FROM tblReservationD WHERE ReservationDAutoID = '" & Replace(KeyAutoID, "'", "''") & "' AND IsDeleted=0"
            Dim _Reader As SqlClient.SqlDataReader = DLLObjects.DB.LoadDataReader(strSQL)
            ' The reader is closed on both branches. SetValues catches its own exceptions, so the
            ' close after it still runs when a column fails to convert.
            If _Reader.Read Then
                SetValues(_Reader)
                _Reader.Close()
            Else
                _Reader.Close()
                ' A key with no live row ends up the same as no key. ReservationDAutoID stays
                ' Nothing, so a later Update inserts a new row instead of touching the missing
                ' one.
                ResetValues()
            End If
        Catch ex As Exception
            ' The constructor does not rethrow. On failure the object is still created, with
            ' fields at whatever point loading had reached.
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    '//========================================================================================
    '// Function: CONSTRUCTOR()
    '// Purpose: '// This function do initial values
    '//========================================================================================
    Sub New(ByVal drDataRow As DataRow)
        Try
            ' Passing Nothing skips loading entirely. Strings stay Nothing, numbers 0, dates at
            ' the DateTime default and IsDeleted False.
            If Not drDataRow Is Nothing Then SetValues(drDataRow)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub


    '//========================================================================================
    '// Function: SETVALUES()
    '// Purpose: '// This function used to load data from datareader
    '//========================================================================================
    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                ' ToString turns a DB NULL into an empty string, so NULL text columns load as ""
                ' rather than Nothing.
                _ReservationDAutoID = .Item("ReservationDAutoID").ToString.Replace("'", "´") ' READ DATA
                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´") ' READ DATA
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´") ' READ DATA
                ' Val yields a Double, which is then converted to Integer. A value such as 3 loads
                ' as 3.
                _ReservationTypeID = Val(.Item("ReservationTypeID"))
                _RoomStatusID = Val(.Item("RoomStatusID"))
                _GuestName = .Item("GuestName").ToString.Replace("'", "´") ' READ DATA
                ' Date and IsDeleted columns are assigned without conversion. A NULL there cannot
                ' become a DateTime or Boolean and throws, and the catch then leaves this field
                ' and every later one unchanged.
                _ArrivalDateTime = .Item("ArrivalDateTime") ' READ DATA
                _CheckInDateTime = .Item("CheckInDateTime") ' READ DATA
                _CheckOutDateTime = .Item("CheckOutDateTime") ' READ DATA
                _RoomCategoryID = Val(.Item("RoomCategoryID"))
                _RoomTitle = .Item("RoomTitle").ToString.Replace("'", "´") ' READ DATA
                _Adults = Val(.Item("Adults"))
                _Children = Val(.Item("Children"))
                ' Going through ToString first means a NULL becomes "" and Val("") gives 0, so
                ' missing amounts load as zero.
                _ApplicableTariff = Val(.Item("ApplicableTariff").ToString)
                _ActualTariff = Val(.Item("ActualTariff").ToString)
                _ExtraGuestTarrif = Val(.Item("ExtraGuestTarrif").ToString)
                _LuxaryTax = Val(.Item("LuxaryTax").ToString)
                _ServiceTax = Val(.Item("ServiceTax").ToString)
                _ServiceCharge = Val(.Item("ServiceCharge").ToString)
                _DiscountPercentage = Val(.Item("DiscountPercentage").ToString)
                _DiscountAmount = Val(.Item("DiscountAmount").ToString)
                _NetAmount = Val(.Item("NetAmount").ToString)
                _Narration = .Item("Narration").ToString.Replace("'", "´") ' READ DATA
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´") ' READ DATA
                ' A NULL here throws like the date columns. Since this is the last assignment, all
                ' earlier fields are already set when that happens.
                _IsDeleted = .Item("IsDeleted")
            End With

        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub


    '//========================================================================================
    '// Function: SETVALUES()
    '// Purpose: '// This function used to load data from datatable
    '//========================================================================================
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try

            With drDataRow
                ' Same columns and conversions as the reader overload, so both loading paths give
                ' identical field values for the same row.
                _ReservationDAutoID = .Item("ReservationDAutoID").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                _ReservationTypeID = Val(.Item("ReservationTypeID"))
                ' CHECK COLUMN IN TABLE
                _RoomStatusID = Val(.Item("RoomStatusID"))
                ' CHECK COLUMN IN TABLE
                _GuestName = .Item("GuestName").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                ' As in the reader overload, a NULL in any date column throws here. The remaining
                ' fields keep their previous values, or the type defaults when called from the
                ' constructor.
                _ArrivalDateTime = .Item("ArrivalDateTime") ' CHECK COLUMN IN TABLE
                _CheckInDateTime = .Item("CheckInDateTime") ' CHECK COLUMN IN TABLE
                _CheckOutDateTime = .Item("CheckOutDateTime") ' CHECK COLUMN IN TABLE
                _RoomCategoryID = Val(.Item("RoomCategoryID"))
                ' CHECK COLUMN IN TABLE
                _RoomTitle = .Item("RoomTitle").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                _Adults = Val(.Item("Adults"))
                ' CHECK COLUMN IN TABLE
                _Children = Val(.Item("Children"))
                ' CHECK COLUMN IN TABLE
                _ApplicableTariff = Val(.Item("ApplicableTariff").ToString)
                ' Amounts are read through ToString and Val here too, so a NULL in any amount
                ' column loads as 0.
                _ActualTariff = Val(.Item("ActualTariff").ToString)
                _ExtraGuestTarrif = Val(.Item("ExtraGuestTarrif").ToString)
                _LuxaryTax = Val(.Item("LuxaryTax").ToString)
                _ServiceTax = Val(.Item("ServiceTax").ToString)
                _ServiceCharge = Val(.Item("ServiceCharge").ToString)
                _DiscountPercentage = Val(.Item("DiscountPercentage").ToString)
                _DiscountAmount = Val(.Item("DiscountAmount").ToString)
                _NetAmount = Val(.Item("NetAmount").ToString)
                ' CHECK COLUMN IN TABLE
                _Narration = .Item("Narration").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´") ' CHECK COLUMN IN TABLE
                ' Cast directly from the row value, so it needs a non-NULL bit column.
                _IsDeleted = .Item("IsDeleted")
                ' CHECK COLUMN IN TABLE

            End With
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    '//========================================================================================
    '// Function: RESETVALUES()
    '// Purpose: '// This function used to reset the value to default
    '//========================================================================================
    Private Sub ResetValues()
        Try
            ' The time is fetched before any field changes. If this call throws, no field is reset
            ' at all.
            Dim dtNow As DateTime = DLLObjects.DB.GetDateTime ' LOAD DBDATETIME
            _ReservationDAutoID = Nothing ' RESETE VALUE
            _ReservationMAutoID = Nothing ' RESETE VALUE
            _PropertyID = Nothing ' RESETE VALUE
            ' Nothing assigned to an Integer field becomes 0, so every ID and count starts at
            ' zero.
            _ReservationTypeID = Nothing ' RESETE VALUE
            _RoomStatusID = Nothing ' RESETE VALUE
            _GuestName = Nothing ' RESETE VALUE
            _ArrivalDateTime = dtNow ' RESETE VALUE
            _CheckInDateTime = dtNow ' RESETE VALUE
            _CheckOutDateTime = dtNow ' RESETE VALUE
            _RoomCategoryID = Nothing ' RESETE VALUE
            _RoomTitle = Nothing ' RESETE VALUE
            _Adults = Nothing ' RESETE VALUE
            _Children = Nothing ' RESETE VALUE
            _ApplicableTariff = 0
            _ActualTariff = 0
            _ExtraGuestTarrif = 0
            _LuxaryTax = 0
            _ServiceTax = 0
            _ServiceCharge = 0
            _DiscountPercentage = 0
            _DiscountAmount = 0
            ' Nothing assigned to a Double is 0.0, the same as the other amounts set explicitly
            ' above.
            _NetAmount = Nothing ' RESETE VALUE
            _Narration = Nothing ' RESETE VALUE
            _AuthenticationSignature = Nothing ' RESETE VALUE
            _IsDeleted = False
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        Finally
        End Try
    End Sub

    '//========================================================================================
    '// Function: Update()
    '// Purpose: '// This function add or update active object into database.
    '//========================================================================================
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        Try

            ' Only non-empty strings are rewritten. This runs before the SQL text is built, so no
            ' raw apostrophe can end a quoted literal early, and the in-memory values keep the ´
            ' afterwards.
            If Not _ReservationDAutoID = Nothing Then _ReservationDAutoID = _ReservationDAutoID.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _ReservationMAutoID = Nothing Then _ReservationMAutoID = _ReservationMAutoID.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _PropertyID = Nothing Then _PropertyID = _PropertyID.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _GuestName = Nothing Then _GuestName = _GuestName.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _RoomTitle = Nothing Then _RoomTitle = _RoomTitle.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _Narration = Nothing Then _Narration = _Narration.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
            If Not _AuthenticationSignature = Nothing Then _AuthenticationSignature = _AuthenticationSignature.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT

            ' Strings that are Nothing concatenate as empty, so they are stored as '' rather than
            ' NULL. Dates go out as text in the dd-MMM-yyyy HH:mm:ss pattern. IsDeleted goes out
            ' as 'True' or 'False', which SQL Server converts to a bit.
            Dim strSQL As String = Nothing ' RESETE STRING
            ' CHECK IF NEW ROW IN TO TABLE
            If _ReservationDAutoID = Nothing Then
                ' ADD NEW ID INTO TABLE
                If NewKeyID = Nothing Then
                    ' Guid.NewGuid.ToString gives the 36-character hyphenated form, and that
                    ' becomes the row key.
                    _ReservationDAutoID = Guid.NewGuid.ToString
                Else
                    ' A caller-supplied key gets the same apostrophe replacement as the other
                    ' strings, so a key of a'b is stored as a´b.
                    _ReservationDAutoID = NewKeyID.ToString.Replace("'", "´") ' ENCODING FOR SQL FORMAT
                End If
                ' SQL TO INSERT INTO ROW
                strSQL = "INSERT INTO [tblReservationD](" & _
                "ReservationDAutoID,ReservationMAutoID,PropertyID,ReservationTypeID,RoomStatusID,GuestName,ArrivalDateTime,CheckInDateTime,CheckOutDateTime,RoomCategoryID,RoomTitle,Adults,Children,ApplicableTariff,ActualTariff,ExtraGuestTarrif,LuxaryTax,ServiceTax,ServiceCharge,DiscountPercentage,DiscountAmount,NetAmount,Narration,AuthenticationSignature,IsDeleted" & _
                ") VALUES(" & _
                "'" & _ReservationDAutoID & "','" & _ReservationMAutoID & "','" & _PropertyID & "'," & _ReservationTypeID & "," & _RoomStatusID & ",'" & _GuestName & "','" & Format(_ArrivalDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_CheckInDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_CheckOutDateTime, "dd-MMM-yyyy HH:mm:ss") & "'," & _RoomCategoryID & ",'" & _RoomTitle & "'," & _Adults & "," & _Children & "," & _ApplicableTariff.ToString(CultureInfo.InvariantCulture) & "," & _ActualTariff.ToString(CultureInfo.InvariantCulture) & "," & _ExtraGuestTarrif.ToString(CultureInfo.InvariantCulture) & "," & _LuxaryTax.ToString(CultureInfo.InvariantCulture) & "," & _ServiceTax.ToString(CultureInfo.InvariantCulture) & "," & _ServiceCharge.ToString(CultureInfo.InvariantCulture) & "," & _DiscountPercentage.ToString(CultureInfo.InvariantCulture) & "," & _DiscountAmount.ToString(CultureInfo.InvariantCulture) & "," & _NetAmount.ToString(CultureInfo.InvariantCulture) & ",'" & _Narration & "','" & _AuthenticationSignature & "','" & _IsDeleted & "'" & _
                ")"
            Else
                ' ACTIVE OBJECT IS EXISTING, SQL TO UPDATE TABLE ROW
                strSQL = "UPDATE [tblReservationD] SET " & _
                "ReservationDAutoID='" & _ReservationDAutoID & "',ReservationMAutoID='" & _ReservationMAutoID & "',PropertyID='" & _PropertyID & "',ReservationTypeID=" & _ReservationTypeID & ",RoomStatusID=" & _RoomStatusID & ",GuestName='" & _GuestName & "',ArrivalDateTime='" & Format(_ArrivalDateTime, "dd-MMM-yyyy HH:mm:ss") & "',CheckInDateTime='" & Format(_CheckInDateTime, "dd-MMM-yyyy HH:mm:ss") & "',CheckOutDateTime='" & Format(_CheckOutDateTime, "dd-MMM-yyyy HH:mm:ss") & "',RoomCategoryID=" & _RoomCategoryID & ",RoomTitle='" & _RoomTitle & "',Adults=" & _Adults & ",Children=" & _Children & ",ApplicableTariff=" & _ApplicableTariff.ToString(CultureInfo.InvariantCulture) & ",ActualTariff=" & _ActualTariff.ToString(CultureInfo.InvariantCulture) & ",ExtraGuestTarrif=" & _ExtraGuestTarrif.ToString(CultureInfo.InvariantCulture) & ",LuxaryTax=" & _LuxaryTax.ToString(CultureInfo.InvariantCulture) & ",ServiceTax=" & _ServiceTax.ToString(CultureInfo.InvariantCulture) & ",ServiceCharge=" & _ServiceCharge.ToString(CultureInfo.InvariantCulture) & ",DiscountPercentage=" & _DiscountPercentage.ToString(CultureInfo.InvariantCulture) & ",DiscountAmount=" & _DiscountAmount.ToString(CultureInfo.InvariantCulture) & ",NetAmount=" & _NetAmount.ToString(CultureInfo.InvariantCulture) & ",Narration='" & _Narration & "',AuthenticationSignature='" & _AuthenticationSignature & "',IsDeleted='" & _IsDeleted & "'" & _
               " WHERE ReservationDAutoID = '" & _ReservationDAutoID & "'"
            End If
            ' The new key is assigned before this runs. After an insert, or after a failed insert,
            ' the object carries that key, so calling Update again issues an UPDATE for it rather
            ' than a second INSERT.
            DLLObjects.DB.Execute(strSQL, True)
        Catch ex As Exception
            ' Every exception is shown to the user and then passed on, so the caller can tell
            ' that the save failed.
            LiveLine20Functions.ShowError(Err)
            Throw
        Finally
        End Try
    End Sub

    '//========================================================================================
    '// Function: Delete()
    '// Purpose: '// This function delete active object from database.
    '//========================================================================================
    Public Sub Delete(ByVal KeyAutoID As String)
        ' The key comes from the argument, not from this object, so any row can be flagged. The
        ' row stays in the table with IsDeleted=1, and the key constructor no longer finds it.
        ' There is no Try here, so database errors reach the caller directly.
        Dim strSQL As String = "UPDATE tblReservationD SET IsDeleted=1 WHERE ReservationDAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        ' The in-memory _IsDeleted is left as it was. If this object is later passed to Update, it
        ' writes its own flag back over the one set here.
        DLLObjects.DB.Execute(strSQL, True)
    End Sub


#End Region

End Class  ' END CLASS DEFINITION ReservationD
