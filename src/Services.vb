Imports System.Data.SqlClient
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions


Public Class Services

    ''' <summary>
    ''' Each value is stored as a plain integer in the TransactionModeID column, and 1 and 2 have no
    ''' name here; for example, Credit is written as 4 by Update.
    ''' </summary>
    Public Enum TransactionMode
        Debit_Credit = 0
        Debit = 3
        Credit = 4
    End Enum

    ''' <summary>
    ''' The ReservationTypeID numbers whose rooms can be charged for services.
    ''' </summary>
    Public Enum ChargableReservationTypeID
        UNCONFIRMED = 0
        CHECKIN = 3
        INHOUSE = 4
        NOSHOW = 5
        CHECKOUT = 11
    End Enum


#Region "Property Definations"

    Private _KeyAutoID As String

    ''' <summary>
    ''' Each auto-property has a hidden backing field such as _ServiceAutoID. SetValues, ResetValues
    ''' and Update read and write those fields directly, so property setters play no part in loading
    ''' or saving.
    ''' </summary>
    Public Property ServiceAutoID As String
    Public Property ServiceID As Integer
    Public Property PropertyID As String
    Public Property ServiceTitle As String
    Public Property ServicePrintTitle As String
    Public Property ServiceUnitPrice As Double
    Public Property VATPercentage As Double
    Public Property ServiceTaxPercentage As Double
    Public Property ServiceChargePercentage As Double
    Public Property LuxaryTaxPercentage As Double

    Private _TransactionModeID As Integer
    ''' <summary>
    ''' Wraps the integer field so that a loaded column value of 3 reads back as Debit. A number
    ''' with no member, such as 7, still passes through unchanged as an unnamed enum value.
    ''' </summary>
    Public Property TransactionModeID As TransactionMode
        Get
            Return CType(_TransactionModeID, TransactionMode)
        End Get
        Set(ByVal value As TransactionMode)
            _TransactionModeID = CType(value, Integer)
        End Set
    End Property

    Public Property Narration As String
    Public Property IsNarrationRequired As Boolean
    Public Property IsAccommodation As Boolean
    Public Property IsBlocked As Boolean
    Public Property AuthenticationSignature As String
    Public Property IsDeleted As Boolean

#End Region

    'Constructor
    Public Sub New(Optional ByVal KeyAutoID As String = Nothing)

        Try

            ' With no key, the object starts from defaults and has an empty ServiceAutoID, which
            ' makes a later Update insert a new row.
            If KeyAutoID = Nothing Then
                Call ResetValues()
            Else

                ' Doubling quotes keeps a key containing an apostrophe inside the SQL literal. The
                ' IsDeleted=0 filter makes a soft-deleted row behave like a missing one, so the
                ' object falls back to defaults.
                Dim strSQL As String = "SELECT TOP 1 * FROM SL_Services WHERE ServiceAutoID = '" & Replace(KeyAutoID, "'", "''") & "' AND IsDeleted=0"

                Dim _Reader As SqlDataReader = DB.LoadDataReader(strSQL)

                ' Only the first matching row is used, and the reader is closed on both branches
                ' before the object is used further.
                If _Reader.Read Then
                    Call SetValues(_Reader)
                    _Reader.Close()
                Else
                    _Reader.Close()
                    Call ResetValues()
                End If
            End If

        Catch ex As Exception
            ' The error is only reported and not rethrown, so the caller still gets an object
            ' whose fields may be only partly set.
            ShowError(Err)
        End Try

    End Sub

    Public Sub New(ByVal drDataRow As DataRow)

        Try

            ' A Nothing row skips ResetValues as well, leaving every field at its .NET default: 0,
            ' False or Nothing.
            If Not drDataRow Is Nothing Then Call SetValues(drDataRow)

        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub


#Region "SetValues"

    ''' <summary>
    ''' Text columns have each straight apostrophe swapped for an acute accent, so "O'Neil" becomes
    ''' "O´Neil". This keeps loaded text from breaking the quoted literals that Update builds later.
    ''' The fields are assigned in order, so a failed conversion, such as a null in a Boolean
    ''' column, stops the remaining assignments and is only reported.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlDataReader)

        Try

            With _Reader

                _ServiceAutoID = .Item("ServiceAutoID").ToString.Replace("'", "´")
                _ServiceID = Val(.Item("ServiceID"))
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _ServiceTitle = .Item("ServiceTitle").ToString.Replace("'", "´")
                _ServicePrintTitle = .Item("ServicePrintTitle").ToString.Replace("'", "´")
                _ServiceUnitPrice = Val(.Item("ServiceUnitPrice"))
                _VATPercentage = Val(.Item("VATPercentage"))
                _ServiceTaxPercentage = Val(.Item("ServiceTaxPercentage"))
                _ServiceChargePercentage = Val(.Item("ServiceChargePercentage"))
                _LuxaryTaxPercentage = Val(.Item("LuxaryTaxPercentage"))
                _TransactionModeID = Val(.Item("TransactionModeID"))
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _IsNarrationRequired = .Item("IsNarrationRequired")
                _IsAccommodation = .Item("IsAccommodation")
                _IsBlocked = .Item("IsBlocked")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With

        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same column mapping and apostrophe swap as the reader overload. The only difference
    ''' is that TransactionModeID goes through ToString before Val.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)

        Try

            With drDataRow

                _ServiceAutoID = .Item("ServiceAutoID").ToString.Replace("'", "´")
                _ServiceID = Val(.Item("ServiceID"))
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _ServiceTitle = .Item("ServiceTitle").ToString.Replace("'", "´")
                _ServicePrintTitle = .Item("ServicePrintTitle").ToString.Replace("'", "´")
                _ServiceUnitPrice = Val(.Item("ServiceUnitPrice"))
                _VATPercentage = Val(.Item("VATPercentage"))
                _ServiceTaxPercentage = Val(.Item("ServiceTaxPercentage"))
                _ServiceChargePercentage = Val(.Item("ServiceChargePercentage"))
                _LuxaryTaxPercentage = Val(.Item("LuxaryTaxPercentage"))
                _TransactionModeID = Val(.Item("TransactionModeID").ToString)
                _Narration = .Item("Narration").ToString.Replace("'", "´")
                _IsNarrationRequired = .Item("IsNarrationRequired")
                _IsAccommodation = .Item("IsAccommodation")
                _IsBlocked = .Item("IsBlocked")
                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With

        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

#End Region

#Region "ResetValues"

    ''' <summary>
    ''' Nothing assigned to the Integer and Boolean fields becomes 0 and False. A reset
    ''' TransactionModeID therefore reads as Debit_Credit, and the cleared _ServiceAutoID marks the
    ''' object as not yet saved.
    ''' </summary>
    Private Sub ResetValues()

        Try

            Dim newTime As DateTime = DB.GetDateTime(0)

            _ServiceAutoID = Nothing
            _ServiceID = Nothing
            _PropertyID = Nothing
            _ServiceTitle = Nothing
            _ServicePrintTitle = Nothing
            _ServiceUnitPrice = 0.0
            _VATPercentage = 0.0
            _ServiceTaxPercentage = 0.0
            _ServiceChargePercentage = 0.0
            _LuxaryTaxPercentage = 0.0
            _TransactionModeID = Nothing
            _Narration = Nothing
            _IsNarrationRequired = Nothing
            _IsAccommodation = Nothing
            _IsBlocked = Nothing
            _AuthenticationSignature = Nothing
            _IsDeleted = Nothing
        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

#End Region

#Region "Update"

    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)

        ' Captured before a key is generated below, so the Catch block can still tell whether this
        ' call was an insert.
        Dim IsInsert As Boolean = (Me._ServiceAutoID = Nothing)

        Try

            ' Repeats the apostrophe swap for values set through the properties after loading,
            ' because these fields are concatenated into quoted SQL literals.
            If Me._ServiceAutoID <> Nothing Then Me._ServiceAutoID = Me._ServiceAutoID.ToString.Replace("'", "´")
            If Me._PropertyID <> Nothing Then Me._PropertyID = Me._PropertyID.ToString.Replace("'", "´")
            If Me._ServiceTitle <> Nothing Then Me._ServiceTitle = Me._ServiceTitle.ToString.Replace("'", "´")
            If Me._ServicePrintTitle <> Nothing Then Me._ServicePrintTitle = Me._ServicePrintTitle.ToString.Replace("'", "´")
            If Me._Narration <> Nothing Then Me._Narration = Me._Narration.ToString.Replace("'", "´")
            If Me._AuthenticationSignature <> Nothing Then Me._AuthenticationSignature = Me._AuthenticationSignature.ToString.Replace("'", "´")

            Dim strSQL As String = Nothing

            If Me._ServiceAutoID = Nothing Then

                If NewKeyID = Nothing Then

                    ' A caller-supplied NewKeyID is used as the key when it is given; otherwise a
                    ' fresh GUID string becomes the key.
                    Me._ServiceAutoID = System.Guid.NewGuid.ToString

                Else

                    Me._ServiceAutoID = NewKeyID

                End If

                ' Numbers are formatted with the invariant culture so the decimal separator is
                ' always a dot. For example, 12.5 can never become "12,5", which SQL would read as
                ' two values. Booleans are written as quoted 'True' or 'False', which SQL Server
                ' converts to bit.
                strSQL = "INSERT INTO [SL_Services]" _
                & "(ServiceAutoID,ServiceID,PropertyID,ServiceTitle,ServicePrintTitle,ServiceUnitPrice,VATPercentage,ServiceTaxPercentage,ServiceChargePercentage,LuxaryTaxPercentage,TransactionModeID,Narration,IsNarrationRequired,IsAccommodation,IsBlocked,AuthenticationSignature,IsDeleted) " _
                & "VALUES('" & Replace(_ServiceAutoID, "'", "''") & "'," & _ServiceID & ",'" & _PropertyID & "','" & _ServiceTitle & "','" & _ServicePrintTitle & "'," & _ServiceUnitPrice.ToString(CultureInfo.InvariantCulture) & "," & _VATPercentage.ToString(CultureInfo.InvariantCulture) & "," & _ServiceTaxPercentage.ToString(CultureInfo.InvariantCulture) & "," & _ServiceChargePercentage.ToString(CultureInfo.InvariantCulture) & "," & _LuxaryTaxPercentage.ToString(CultureInfo.InvariantCulture) & "," & _TransactionModeID & ",'" & _Narration & "','" & _IsNarrationRequired & "','" & _IsAccommodation & "','" & _IsBlocked & "','" & _AuthenticationSignature & "','" & _IsDeleted & "')"

            Else

                ' Every column is rewritten, including the key itself, and the WHERE clause
                ' matches the row on the same ServiceAutoID.
                strSQL = "UPDATE [SL_Services] SET " _
                & "ServiceAutoID='" & _ServiceAutoID & "',ServiceID=" & _ServiceID & ",PropertyID='" & _PropertyID & "',ServiceTitle='" & _ServiceTitle & "',ServicePrintTitle='" & _ServicePrintTitle & "',ServiceUnitPrice=" & _ServiceUnitPrice.ToString(CultureInfo.InvariantCulture) & ",VATPercentage=" & _VATPercentage.ToString(CultureInfo.InvariantCulture) & ",ServiceTaxPercentage=" & _ServiceTaxPercentage.ToString(CultureInfo.InvariantCulture) & ",ServiceChargePercentage=" & _ServiceChargePercentage.ToString(CultureInfo.InvariantCulture) & ",LuxaryTaxPercentage=" & _LuxaryTaxPercentage.ToString(CultureInfo.InvariantCulture) & ",TransactionModeID=" & _TransactionModeID & ",Narration='" & _Narration & "',IsNarrationRequired='" & _IsNarrationRequired & "',IsAccommodation='" & _IsAccommodation & "',IsBlocked='" & _IsBlocked & "',AuthenticationSignature='" & _AuthenticationSignature & "',IsDeleted='" & _IsDeleted & "' " _
                & "WHERE ServiceAutoID = '" & Me._ServiceAutoID & "'"

            End If

            DB.Execute(strSQL, True)

        Catch ex As Exception
            ' Clearing the key that was just assigned lets a retried Update attempt the insert
            ' again with a new key. Unlike the constructors, this method reports the error and
            ' then rethrows it to the caller.
            If IsInsert Then Me._ServiceAutoID = Nothing
            ShowError(Err)
            Throw
        End Try

    End Sub
#End Region

#Region "Delete"

    ''' <summary>
    ''' This is a soft delete: the row stays in SL_Services with IsDeleted=1, so the key-based
    ''' constructor no longer loads it. It acts on the key passed in, not on this object, and leaves
    ''' this instance's IsDeleted field unchanged.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)

        Dim strSQL As String = Nothing

        strSQL = "UPDATE SL_Services SET IsDeleted=1 WHERE ServiceAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"

        DB.Execute(strSQL, True)


    End Sub


#End Region

End Class
