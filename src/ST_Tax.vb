' Reads tax rows from the ST_Tax table, leaving out rows marked IsDeleted. It can hold them as a
' whole cached table or copy one chosen row's columns into fields. The parameterless constructor
' fills _Tax, and both Load overloads search only that cached table, so they need an instance
' built that way. The other two constructors query the database directly and fill the fields. Rows
' whose MinimumAmount and MaximumAmount are both 0 act as a group's flat rate, and other rows as
' amount ranges.
Imports LiveLineD20.LiveLine20Functions

Public Class ST_Tax
    Private _KeyAutoID As String
    Private _TaxAutoID As String
    Private _TaxID As Integer
    Private _TaxGroupID As Integer
    Private _TaxTitle As String
    Private _TaxValue As Double
    Private _MinimumAmount As Double
    Private _MaximumAmount As Double
    Private _IsDeleted As Boolean
    ''' <summary>
    ''' Filled only by the parameterless constructor, ordered by group and then title.
    ''' </summary>
    Private _Tax As DataTable

    '++++++++++++++++++++++++++++++++++++++++++Constructors+++++++++++++++++++++++++++++++++++++
    Public Sub New()
        Try
            Dim _SQL As String = "SELECT * FROM ST_Tax WHERE IsDeleted=0 ORDER BY TaxGroupID,TaxTitle"
            _Tax = LiveLineD20.DLLObjects.DB.LoadDataTable(_SQL)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Public Sub New(ByVal TaxID As Integer)
        Try
            ' TOP 1 keeps a single row even if a TaxID repeats. When no row matches, the fields
            ' are reset.
            Dim _SQL As String = "SELECT TOP 1 * FROM ST_Tax WHERE TaxID = " & TaxID & " AND IsDeleted=0"
            Dim _Reader As SqlClient.SqlDataReader = LiveLineD20.DLLObjects.DB.LoadDataReader(_SQL)
            If _Reader.Read() = True Then
                SetValues(_Reader)
                _Reader.Close()
            Else
                _Reader.Close()
                ResetValues()
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Public Sub New(ByVal TaxGroupID As Integer, ByVal Amount As Double)
        Try
            Dim _SQL As String
            ' First looks for the group's flat-rate row. HasFlatRate records whether one was
            ' found, so the range check later knows whether the fields are already filled.
            _SQL = "SELECT TOP 1 * FROM ST_Tax WHERE TaxGroupID=" & TaxGroupID & " AND MinimumAmount=0 AND MaximumAmount=0 AND IsDeleted=0"
            Dim _Reader As SqlClient.SqlDataReader = LiveLineD20.DLLObjects.DB.LoadDataReader(_SQL)
            Dim HasFlatRate As Boolean = _Reader.Read()
            If HasFlatRate = True Then
                SetValues(_Reader)
            End If
            _Reader.Close()
            ' InvariantCulture keeps a dot as the decimal separator in the SQL whatever the
            ' machine's culture, so 1234.5 is written rather than 1234,5. BETWEEN includes both
            ' ends, so with ranges 0–100 and 100–500 an amount of 100 fits both, and TOP 1 takes
            ' one of them. An amount of 0 also fits the flat row.
            _SQL = "SELECT TOP 1 * FROM ST_Tax WHERE TaxGroupID=" & TaxGroupID & " AND (" & Amount.ToString(CultureInfo.InvariantCulture) & " BETWEEN MinimumAmount AND MaximumAmount) AND IsDeleted=0"
            _Reader = LiveLineD20.DLLObjects.DB.LoadDataReader(_SQL)
            ' A matching slab overwrites the flat values. When neither matches, all fields are
            ' reset.
            If _Reader.Read() = True Then
                SetValues(_Reader)
                _Reader.Close()
            Else
                _Reader.Close()
                If HasFlatRate = False Then ResetValues()
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++Public Methods+++++++++++++++++++++++++++++++++++
    Public Function Load(ByVal TaxID As Integer) As DataRow
        Dim myDataRow As DataRow() = Nothing
        Try
            myDataRow = _Tax.Select("TaxID=" & TaxID)
            If myDataRow.Length = 0 Then
                ResetValues()
                Return Nothing
            Else
                SetValues(myDataRow(0))
            End If
        Catch ex As Exception
            ShowError(Err())
        End Try
        Return myDataRow(0)
    End Function

    ''' <summary>
    ''' Unlike the two-argument constructor, a flat-rate row wins here outright and the range search
    ''' is skipped. Take group 2 with a flat row and a 100–500 range, and an amount of 250: the
    ''' constructor ends with the range row, but this method returns the flat row. The range test
    ''' uses &lt;= and &gt;=, so both bounds count.
    ''' </summary>
    Public Function Load(ByVal TaxGroupID As Integer, ByVal Amount As Double) As DataRow
        Dim myDataRow As DataRow() = Nothing
        Try
            myDataRow = _Tax.Select("TaxGroupID=" & TaxGroupID & " AND MinimumAmount=0 AND MaximumAmount=0")
            If myDataRow.Length > 0 Then
                SetValues(myDataRow(0))
                Return myDataRow(0)
            Else
                myDataRow = _Tax.Select("TaxGroupID = " & TaxGroupID & " AND (MinimumAmount<=" & Amount.ToString(CultureInfo.InvariantCulture) & ") AND (MaximumAmount>=" & Amount.ToString(CultureInfo.InvariantCulture) & ") AND IsDeleted = False")
            End If
            If myDataRow.Length = 0 Then
                ResetValues()
                Return Nothing
            Else
                SetValues(myDataRow(0))
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return myDataRow(0)
    End Function

    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                ' Single quotes in text columns are replaced with an acute accent before being
                ' stored in the fields.
                _TaxAutoID = .Item("TaxAutoID").ToString().Replace("'", "´")
                _TaxID = Val(.Item("TaxID"))
                _TaxGroupID = Val(.Item("TaxGroupID"))
                _TaxTitle = .Item("TaxTitle").ToString().Replace("'", "´")
                _TaxValue = Val(.Item("TaxValue"))
                _MinimumAmount = Val(.Item("MinimumAmount"))
                _MaximumAmount = Val(.Item("MaximumAmount"))
                _IsDeleted = .Item("IsDeleted")

            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the same columns as the reader overload, so keep the two in step when columns change.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow
                _TaxAutoID = .Item("TaxAutoID").ToString().Replace("'", "´")
                _TaxID = Val(.Item("TaxID"))
                _TaxGroupID = Val(.Item("TaxGroupID"))
                _TaxTitle = .Item("TaxTitle").ToString().Replace("'", "´")
                _TaxValue = Val(.Item("TaxValue"))
                _MinimumAmount = Val(.Item("MinimumAmount"))
                _MaximumAmount = Val(.Item("MaximumAmount"))
                _IsDeleted = .Item("IsDeleted")

            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Assigning Nothing gives each value-type field its default, 0 or False, and leaves the string
    ''' fields as Nothing.
    ''' </summary>
    Private Sub ResetValues()
        Try
            _TaxAutoID = Nothing
            _TaxID = Nothing
            _TaxGroupID = Nothing
            _TaxTitle = Nothing
            _TaxValue = Nothing
            _MinimumAmount = Nothing
            _MaximumAmount = Nothing
            _IsDeleted = Nothing

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the cached table object itself rather than a copy, so a caller's changes to its rows
    ''' are what later Load calls search.
    ''' </summary>
    Public ReadOnly Property GetTaxTable() As DataTable
        Get
            Return _Tax
        End Get
    End Property

    '++++++++++++++++++++++++++++++++++++++++++++Public Properties+++++++++++++++++++++++++++++++++++++++++
    Public Property TaxAutoID() As String
        Get
            Return _TaxAutoID
        End Get
        Set(ByVal Value As String)
            _TaxAutoID = Value
        End Set
    End Property
    Public Property TaxID() As Integer
        Get
            Return _TaxID
        End Get
        Set(ByVal Value As Integer)
            _TaxID = Value
        End Set
    End Property

    Public Property TaxGroupID() As Integer
        Get
            Return _TaxGroupID
        End Get
        Set(ByVal Value As Integer)
            _TaxGroupID = Value
        End Set
    End Property

    Public Property TaxTitle() As String
        Get
            Return _TaxTitle
        End Get
        Set(ByVal Value As String)
            _TaxTitle = Value
        End Set
    End Property

    Public Property TaxValue() As Double
        Get
            Return _TaxValue
        End Get
        Set(ByVal Value As Double)
            _TaxValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the row's MinimumAmount; the upper bound has no property.
    ''' </summary>
    Public Property Amount() As Double
        Get
            Return _MinimumAmount
        End Get
        Set(ByVal Value As Double)
            _MinimumAmount = Value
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

End Class
