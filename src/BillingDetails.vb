' Loads, holds and saves one row of the SL_BillingDetails table. A row comes in either by key
' through the first constructor, which skips rows whose IsDeleted is set, or from a DataRow the
' caller already has. Both paths fill the private fields through matching SetValues overloads,
' while ResetValues gives a blank record stamped with the database time. Update builds an INSERT
' when the key is empty and an UPDATE otherwise, as concatenated SQL text. Delete only sets
' IsDeleted on a row by key. Apostrophes in text fields become ´ on load and before saving,
' whereas the key lookups in the constructor and Delete double them instead.
Imports System.Data.SqlClient
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Public Class BillingDetails
#Region "Constructor"
    Dim _KeyAutoID As String
    ''' <summary>
    ''' With no key, or an empty string (VB treats "" as equal to Nothing), the object becomes a
    ''' blank record from ResetValues. Otherwise the first row with that key and IsDeleted=0 is
    ''' loaded. A key with no live row also gives a blank record, so "not found" and "new" look the
    ''' same except that BillingDetailsAutoID is Nothing afterwards.
    ''' </summary>
    Public Sub New(Optional KeyAutoID As String = Nothing)
        Try

            If KeyAutoID = Nothing Then
                ResetValues()
                Exit Sub
            End If
            ' Quotes in the key are doubled here, while Update stores them as ´. A record saved
            ' from a key typed as "a'b" is held as "a´b", so it is found only when "a´b" itself is
            ' passed.
            Dim sqlString As String = "SELECT TOP 1 * FROM SL_BillingDetails WHERE BillingDetailsAutoID = '" & Replace(KeyAutoID, "'", "''") & "' AND IsDeleted=0"
            Dim Reader As SqlDataReader = DB.LoadDataReader(sqlString)
            ' Only one row is read. The reader is closed right after the row is copied or the
            ' record is reset.
            If Reader.Read Then
                SetValues(Reader)
                Reader.Close()
            Else
                Reader.Close()
                ResetValues()
            End If
        Catch ex As Exception
            ' The error is shown and not rethrown, so a failed load still returns an object
            ' holding whatever fields were set before the failure.
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' A Nothing row leaves every field at its type default: strings Nothing, numbers 0, both dates
    ''' Date.MinValue and IsDeleted False. Unlike the key constructor it never calls ResetValues, so
    ''' the dates are not set to the database time. A row with IsDeleted set is loaded as it is.
    ''' </summary>
    Public Sub New(drDataRow As DataRow)
        Try

            If Not drDataRow Is Nothing Then SetValues(drDataRow)
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Copies one reader row into the fields. The column names must match the DataRow overload
    ''' below and both statements in Update. Text columns go through ToString, so a DBNull text
    ''' column becomes an empty string, which Update then treats like Nothing.
    ''' </summary>
    Private Sub SetValues(_Reader As SqlDataReader)
        Try
            With _Reader
                ' ´ replaces each apostrophe so the value can later sit between quotes in the SQL
                ' that Update builds; "O'Brien" is held as "O´Brien".
                _BillingDetailsAutoID = .Item("BillingDetailsAutoID").ToString.Replace("'", "´")
                _TransactionNumber = .Item("TransactionNumber").ToString.Replace("'", "´")
                ' Dates and IsDeleted are converted directly, so a DBNull here raises an error.
                ' The catch stops the copy at that column, and later fields keep their earlier
                ' values.
                _TransactionDateTime = .Item("TransactionDateTime")
                _UpdateDateTime = .Item("UpdateDateTime")
                _ReferenceMAutoID = .Item("ReferenceMAutoID").ToString.Replace("'", "´")
                _ReferenceDAutoID = .Item("ReferenceDAutoID").ToString.Replace("'", "´")
                ' Val yields a Double. For ServiceID it is narrowed to Integer on assignment,
                ' rounding halves to even, so 2.5 gives 2.
                _ServiceID = Val(.Item("ServiceID"))
                _ServiceUnitPrice = Val(.Item("ServiceUnitPrice"))
                _ServiceApplicableCharges = Val(.Item("ServiceApplicableCharges"))
                _VAT = Val(.Item("VAT"))
                _ServiceTax = Val(.Item("ServiceTax"))
                _ServiceCharge = Val(.Item("ServiceCharge"))
                _LuxaryTax = Val(.Item("LuxaryTax"))
                _DiscountAmount = Val(.Item("DiscountAmount"))
                _TransactionAmount = Val(.Item("TransactionAmount"))
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                _LocationAutoID = .Item("LocationAutoID").ToString.Replace("'", "´")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Same mapping as the reader overload, for a DataRow the caller already holds. Any column
    ''' added must be added to both.
    ''' </summary>
    Private Sub SetValues(drDataRow As DataRow)
        Try
            With drDataRow
                _BillingDetailsAutoID = .Item("BillingDetailsAutoID").ToString.Replace("'", "´")
                _TransactionNumber = .Item("TransactionNumber").ToString.Replace("'", "´")
                _TransactionDateTime = .Item("TransactionDateTime")
                _UpdateDateTime = .Item("UpdateDateTime")
                _ReferenceMAutoID = .Item("ReferenceMAutoID").ToString.Replace("'", "´")
                _ReferenceDAutoID = .Item("ReferenceDAutoID").ToString.Replace("'", "´")
                _ServiceID = Val(.Item("ServiceID"))
                _ServiceUnitPrice = Val(.Item("ServiceUnitPrice"))
                _ServiceApplicableCharges = Val(.Item("ServiceApplicableCharges"))
                _VAT = Val(.Item("VAT"))
                _ServiceTax = Val(.Item("ServiceTax"))
                _ServiceCharge = Val(.Item("ServiceCharge"))
                _LuxaryTax = Val(.Item("LuxaryTax"))
                _DiscountAmount = Val(.Item("DiscountAmount"))
                _TransactionAmount = Val(.Item("TransactionAmount"))
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                _LocationAutoID = .Item("LocationAutoID").ToString.Replace("'", "´")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    ''' <summary>
    ''' Gives a blank record. Setting the key to Nothing is what makes the next Update insert rather
    ''' than update.
    ''' </summary>
    Private Sub ResetValues()
        Try
            ' A single DB.GetDateTime value is used for both dates, so a new record starts with
            ' TransactionDateTime equal to UpdateDateTime.
            Dim SystemDate As Date = DB.GetDateTime()
            _BillingDetailsAutoID = Nothing
            _TransactionNumber = Nothing
            _TransactionDateTime = SystemDate
            _UpdateDateTime = SystemDate
            _ReferenceMAutoID = Nothing
            _ReferenceDAutoID = Nothing
            _ServiceID = 0
            _ServiceUnitPrice = 0
            _ServiceApplicableCharges = 0
            _VAT = 0
            _ServiceTax = 0
            _ServiceCharge = 0
            _LuxaryTax = 0
            _DiscountAmount = 0
            _TransactionAmount = 0
            _Narration = Nothing
            _CompanyAutoID = Nothing
            _LocationAutoID = Nothing
            _AuthenticationSignature = Nothing
            _IsDeleted = False
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region
#Region "Properties"

    ''' <summary>
    ''' The key. Nothing or an empty string marks a record not yet stored. Setting it on a blank
    ''' object makes Update issue an UPDATE for that key instead of an INSERT.
    ''' </summary>
    Private _BillingDetailsAutoID As String
    Public Property BillingDetailsAutoID() As String
        Get
            Return _BillingDetailsAutoID
        End Get
        Set(ByVal value As String)
            _BillingDetailsAutoID = value
        End Set
    End Property

    Private _TransactionNumber As String
    Public Property TransactionNumber() As String
        Get
            Return _TransactionNumber
        End Get
        Set(ByVal value As String)
            _TransactionNumber = value
        End Set
    End Property

    Private _TransactionDateTime As Date
    Public Property TransactionDateTime() As Date
        Get
            Return _TransactionDateTime
        End Get
        Set(ByVal value As Date)
            _TransactionDateTime = value
        End Set
    End Property

    Private _UpdateDateTime As Date
    Public Property UpdateDateTime() As Date
        Get
            Return _UpdateDateTime
        End Get
        Set(ByVal value As Date)
            _UpdateDateTime = value
        End Set
    End Property

    Private _ReferenceMAutoID As String
    Public Property ReferenceMAutoID() As String
        Get
            Return _ReferenceMAutoID
        End Get
        Set(ByVal value As String)
            _ReferenceMAutoID = value
        End Set
    End Property

    Private _ReferenceDAutoID As String
    Public Property ReferenceDAutoID() As String
        Get
            Return _ReferenceDAutoID
        End Get
        Set(ByVal value As String)
            _ReferenceDAutoID = value
        End Set
    End Property

    Private _ServiceID As Integer
    Public Property ServiceID() As Integer
        Get
            Return _ServiceID
        End Get
        Set(ByVal value As Integer)
            _ServiceID = value
        End Set
    End Property

    Private _ServiceUnitPrice As Double
    Public Property ServiceUnitPrice() As Double
        Get
            Return _ServiceUnitPrice
        End Get
        Set(ByVal value As Double)
            _ServiceUnitPrice = value
        End Set
    End Property

    Private _ServiceApplicableCharges As Double
    Public Property ServiceApplicableCharges() As Double
        Get
            Return _ServiceApplicableCharges
        End Get
        Set(ByVal value As Double)
            _ServiceApplicableCharges = value
        End Set
    End Property

    Private _VAT As Double
    Public Property VAT() As Double
        Get
            Return _VAT
        End Get
        Set(ByVal value As Double)
            _VAT = value
        End Set
    End Property

    Private _ServiceTax As Double
    Public Property ServiceTax() As Double
        Get
            Return _ServiceTax
        End Get
        Set(ByVal value As Double)
            _ServiceTax = value
        End Set
    End Property

    Private _ServiceCharge As Double
    Public Property ServiceCharge() As Double
        Get
            Return _ServiceCharge
        End Get
        Set(ByVal value As Double)
            _ServiceCharge = value
        End Set
    End Property

    Private _LuxaryTax As Double
    Public Property LuxaryTax() As Double
        Get
            Return _LuxaryTax
        End Get
        Set(ByVal value As Double)
            _LuxaryTax = value
        End Set
    End Property

    Private _DiscountAmount As Double
    Public Property DiscountAmount() As Double
        Get
            Return _DiscountAmount
        End Get
        Set(ByVal value As Double)
            _DiscountAmount = value
        End Set
    End Property

    Private _TransactionAmount As Double
    Public Property TransactionAmount() As Double
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal value As Double)
            _TransactionAmount = value
        End Set
    End Property

    Private _Narration As String
    Public Property Narration() As String
        Get
            Return _Narration
        End Get
        Set(ByVal value As String)
            _Narration = value
        End Set
    End Property

    Private _CompanyAutoID As String
    Public Property CompanyAutoID() As String
        Get
            Return _CompanyAutoID
        End Get
        Set(ByVal value As String)
            _CompanyAutoID = value
        End Set
    End Property

    Private _LocationAutoID As String
    Public Property LocationAutoID() As String
        Get
            Return _LocationAutoID
        End Get
        Set(ByVal value As String)
            _LocationAutoID = value
        End Set
    End Property

    Private _AuthenticationSignature As String
    Public Property AuthenticationSignature() As String
        Get
            Return _AuthenticationSignature
        End Get
        Set(ByVal value As String)
            _AuthenticationSignature = value
        End Set
    End Property

    ''' <summary>
    ''' Update writes this value as it is. Saving an object holding False over a row marked deleted
    ''' therefore clears the flag.
    ''' </summary>
    Private _IsDeleted As Boolean
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal value As Boolean)
            _IsDeleted = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Saves the object. NewKeyID is only used when inserting; when the object already has a key it
    ''' is ignored.
    ''' </summary>
    Public Sub Update(Optional NewKeyID As String = Nothing)
        ' Taken before any key is generated so the catch below can tell an insert from an update.
        Dim IsInsert As Boolean = (_BillingDetailsAutoID = Nothing)
        Try
            ' The apostrophe swap is written back to the fields, so after Update the properties
            ' return the changed text, e.g. Narration "it's" reads back as "it´s".
            If _BillingDetailsAutoID <> Nothing Then _BillingDetailsAutoID = _BillingDetailsAutoID.ToString.Replace("'", "´")
            If _TransactionNumber <> Nothing Then _TransactionNumber = _TransactionNumber.ToString.Replace("'", "´")
            If _ReferenceMAutoID <> Nothing Then _ReferenceMAutoID = _ReferenceMAutoID.ToString.Replace("'", "´")
            If _ReferenceDAutoID <> Nothing Then _ReferenceDAutoID = _ReferenceDAutoID.ToString.Replace("'", "´")
            If _Narration <> Nothing Then _Narration = _Narration.ToString.Replace("'", "´")
            If _CompanyAutoID <> Nothing Then _CompanyAutoID = _CompanyAutoID.ToString.Replace("'", "´")
            If _LocationAutoID <> Nothing Then _LocationAutoID = _LocationAutoID.ToString.Replace("'", "´")
            If _AuthenticationSignature <> Nothing Then _AuthenticationSignature = _AuthenticationSignature.ToString.Replace("'", "´")
            Dim sqlString As String = Nothing
            If _BillingDetailsAutoID = Nothing Then
                ' Once the row is stored the object holds its key, so a second Update call issues
                ' an UPDATE for the same row.
                _BillingDetailsAutoID = If(NewKeyID = Nothing, Guid.NewGuid.ToString, NewKeyID.Replace("'", "´"))
                ' Dates are written as "dd-MMM-yyyy HH:mm:ss", so fractions of a second are
                ' dropped. The month name follows the current culture. Doubles are written with
                ' the invariant culture, so their decimal separator is always ".". IsDeleted is
                ' written as 'True' or 'False', which SQL Server turns into 1 or 0.
                sqlString = "INSERT INTO [SL_BillingDetails](BillingDetailsAutoID,TransactionNumber,TransactionDateTime,UpdateDateTime,ReferenceMAutoID,ReferenceDAutoID,ServiceID,ServiceUnitPrice,ServiceApplicableCharges,VAT,ServiceTax,ServiceCharge,LuxaryTax,DiscountAmount,TransactionAmount,Narration,CompanyAutoID,LocationAutoID,AuthenticationSignature,IsDeleted) VALUES('" & _BillingDetailsAutoID & "','" & _TransactionNumber & "','" & Format(_TransactionDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_UpdateDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & _ReferenceMAutoID & "','" & _ReferenceDAutoID & "'," & _ServiceID & "," & _ServiceUnitPrice.ToString(CultureInfo.InvariantCulture) & "," & _ServiceApplicableCharges.ToString(CultureInfo.InvariantCulture) & "," & _VAT.ToString(CultureInfo.InvariantCulture) & "," & _ServiceTax.ToString(CultureInfo.InvariantCulture) & "," & _ServiceCharge.ToString(CultureInfo.InvariantCulture) & "," & _LuxaryTax.ToString(CultureInfo.InvariantCulture) & "," & _DiscountAmount.ToString(CultureInfo.InvariantCulture) & "," & _TransactionAmount.ToString(CultureInfo.InvariantCulture) & ",'" & _Narration & "','" & _CompanyAutoID & "','" & _LocationAutoID & "','" & _AuthenticationSignature & "','" & _IsDeleted & "')"
            Else
                ' The WHERE has no IsDeleted filter, so this also writes to a row already marked
                ' deleted. A key with no row matches nothing.
                sqlString = "UPDATE [SL_BillingDetails] SET BillingDetailsAutoID='" & _BillingDetailsAutoID & "',TransactionNumber='" & _TransactionNumber & "',TransactionDateTime='" & Format(_TransactionDateTime, "dd-MMM-yyyy HH:mm:ss") & "',UpdateDateTime='" & Format(_UpdateDateTime, "dd-MMM-yyyy HH:mm:ss") & "',ReferenceMAutoID='" & _ReferenceMAutoID & "',ReferenceDAutoID='" & _ReferenceDAutoID & "',ServiceID=" & _ServiceID & ",ServiceUnitPrice=" & _ServiceUnitPrice.ToString(CultureInfo.InvariantCulture) & ",ServiceApplicableCharges=" & _ServiceApplicableCharges.ToString(CultureInfo.InvariantCulture) & ",VAT=" & _VAT.ToString(CultureInfo.InvariantCulture) & ",ServiceTax=" & _ServiceTax.ToString(CultureInfo.InvariantCulture) & ",ServiceCharge=" & _ServiceCharge.ToString(CultureInfo.InvariantCulture) & ",LuxaryTax=" & _LuxaryTax.ToString(CultureInfo.InvariantCulture) & ",DiscountAmount=" & _DiscountAmount.ToString(CultureInfo.InvariantCulture) & ",TransactionAmount=" & _TransactionAmount.ToString(CultureInfo.InvariantCulture) & ",Narration='" & _Narration & "',CompanyAutoID='" & _CompanyAutoID & "',LocationAutoID='" & _LocationAutoID & "',AuthenticationSignature='" & _AuthenticationSignature & "',IsDeleted='" & _IsDeleted & "' WHERE BillingDetailsAutoID = '" & _BillingDetailsAutoID & "'"
            End If
            DB.Execute(sqlString, True)
        Catch ex As Exception
            ' On a failed insert the generated key is cleared, so the object stays new and a retry
            ' inserts again with a fresh key. Unlike the constructors, the error is rethrown after
            ' being shown, so callers must handle it.
            If IsInsert Then _BillingDetailsAutoID = Nothing
            LiveLine20Functions.ShowError(Err)
            Throw
        End Try
    End Sub
#Region "Delete Function"
    ''' <summary>
    ''' Marks the row with this key as deleted instead of removing it, so the key constructor no
    ''' longer finds it. It works on whatever key is passed and leaves this object's fields,
    ''' IsDeleted included, unchanged. There is no catch, so errors reach the caller.
    ''' </summary>
    Public Sub Delete(KeyAutoID As String)
        ' Quotes are doubled here, as in the key constructor, not swapped for ´ as Update does.
        Dim sqlString As String = "UPDATE SL_BillingDetails SET IsDeleted=1 WHERE BillingDetailsAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        DB.Execute(sqlString, True)
    End Sub
#End Region
End Class
