Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports LiveLineD20

''' <summary>
''' Holds one row of tblReservationM and moves it between the database and callers. A keyed
''' constructor loads a live row through a data reader, and a DataRow constructor copies an already
''' fetched row; both use the matching SetValues overload. With no key, ResetValues fills in
''' defaults, including dates from DLLObjects.DB.GetDateTime. Callers change fields through the
''' properties and call Update, which builds an INSERT or an UPDATE depending on whether the key is
''' empty. Delete marks a row deleted instead of removing it, and the keyed constructor skips such
''' rows.
''' </summary>
Public Class ReservationM

#Region "Attribute (s)"

    Private _KeyAutoID As String
    ''' <summary>
    ''' Primary key of the row as text. Nothing or empty means the object has never been saved,
    ''' which is what makes Update insert rather than update; after an insert it holds the key that
    ''' was used.
    ''' </summary>
    Private _ReservationMAutoID As String
    Private _PropertyID As String
    Private _ReservationTypeID As Integer
    Private _IsCheckedOut As Boolean
    Private _ReservationNumber As String
    Private _ReservationDateTime As Date
    ''' <summary>
    ''' Its name matches the UpadateDateTime column read in SetValues and written in Update;
    ''' renaming the column without changing both places breaks loading or saving.
    ''' </summary>
    Private _UpadateDateTime As Date
    Private _ContactManagerAutoID As String
    Private _MembershipNumber As String
    Private _GuestName As String
    Private _GuestAddress As String
    Private _City As String
    Private _ZipCode As String
    Private _MobileNumber As String
    Private _EMailAddress As String
    Private _BillingInstructionID As Integer
    Private _ReservationReferenceTypeID As Integer
    Private _ReservationReferenceAutoID As String
    Private _BookingConfirmationID As String
    Private _Narration As String
    Private _InvoiceNumber As String
    Private _InvoiceDateTime As Date
    Private _CompanyAutoID As String
    Private _AuthenticationSignature As String
    ''' <summary>
    ''' Soft-delete flag. Delete sets the column to 1, and the keyed constructor only loads rows
    ''' where it is 0, so a deleted reservation comes back as a blank, reset object.
    ''' </summary>
    Private _IsDeleted As Boolean

#End Region

#Region " Property Procedures "

    ''' <summary>
    ''' Setting this to Nothing or an empty string before Update turns the save into an INSERT with
    ''' a fresh key. Setting it to another key makes Update overwrite that row, or change nothing if
    ''' no row has that key.
    ''' </summary>
    Public Property ReservationMAutoID() As String
        Get
            Return (_ReservationMAutoID)
        End Get
        Set(ByVal Value As String)
            _ReservationMAutoID = Value
        End Set
    End Property

    Public Property PropertyID() As String
        Get
            Return (_PropertyID)
        End Get
        Set(ByVal Value As String)
            _PropertyID = Value
        End Set
    End Property

    Public Property ReservationTypeID() As Integer
        Get
            Return (_ReservationTypeID)
        End Get
        Set(ByVal Value As Integer)
            _ReservationTypeID = Value
        End Set
    End Property

    Public Property IsCheckedOut() As Boolean
        Get
            Return (_IsCheckedOut)
        End Get
        Set(ByVal Value As Boolean)
            _IsCheckedOut = Value
        End Set
    End Property

    Public Property ReservationNumber() As String
        Get
            Return (_ReservationNumber)
        End Get
        Set(ByVal Value As String)
            _ReservationNumber = Value
        End Set
    End Property

    Public Property ReservationDateTime() As Date
        Get
            Return (_ReservationDateTime)
        End Get
        Set(ByVal Value As Date)
            _ReservationDateTime = Value
        End Set
    End Property

    Public Property UpadateDateTime() As Date
        Get
            Return (_UpadateDateTime)
        End Get
        Set(ByVal Value As Date)
            _UpadateDateTime = Value
        End Set
    End Property

    Public Property ContactManagerAutoID() As String
        Get
            Return (_ContactManagerAutoID)
        End Get
        Set(ByVal Value As String)
            _ContactManagerAutoID = Value
        End Set
    End Property

    Public Property MembershipNumber() As String
        Get
            Return (_MembershipNumber)
        End Get
        Set(ByVal Value As String)
            _MembershipNumber = Value
        End Set
    End Property

    Public Property GuestName() As String
        Get
            Return (_GuestName)
        End Get
        Set(ByVal Value As String)
            _GuestName = Value
        End Set
    End Property

    Public Property GuestAddress() As String
        Get
            Return (_GuestAddress)
        End Get
        Set(ByVal Value As String)
            _GuestAddress = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return (_City)
        End Get
        Set(ByVal Value As String)
            _City = Value
        End Set
    End Property

    Public Property ZipCode() As String
        Get
            Return (_ZipCode)
        End Get
        Set(ByVal Value As String)
            _ZipCode = Value
        End Set
    End Property

    Public Property MobileNumber() As String
        Get
            Return (_MobileNumber)
        End Get
        Set(ByVal Value As String)
            _MobileNumber = Value
        End Set
    End Property

    Public Property EMailAddress() As String
        Get
            Return (_EMailAddress)
        End Get
        Set(ByVal Value As String)
            _EMailAddress = Value
        End Set
    End Property

    Public Property BillingInstructionID() As Integer
        Get
            Return (_BillingInstructionID)
        End Get
        Set(ByVal Value As Integer)
            _BillingInstructionID = Value
        End Set
    End Property

    Public Property ReservationReferenceTypeID() As Integer
        Get
            Return (_ReservationReferenceTypeID)
        End Get
        Set(ByVal Value As Integer)
            _ReservationReferenceTypeID = Value
        End Set
    End Property

    Public Property ReservationReferenceAutoID() As String
        Get
            Return (_ReservationReferenceAutoID)
        End Get
        Set(ByVal Value As String)
            _ReservationReferenceAutoID = Value
        End Set
    End Property

    Public Property BookingConfirmationID() As String
        Get
            Return (_BookingConfirmationID)
        End Get
        Set(ByVal Value As String)
            _BookingConfirmationID = Value
        End Set
    End Property

    Public Property Narration() As String
        Get
            Return (_Narration)
        End Get
        Set(ByVal Value As String)
            _Narration = Value
        End Set
    End Property

    Public Property InvoiceNumber() As String
        Get
            Return (_InvoiceNumber)
        End Get
        Set(ByVal Value As String)
            _InvoiceNumber = Value
        End Set
    End Property

    Public Property InvoiceDateTime() As Date
        Get
            Return (_InvoiceDateTime)
        End Get
        Set(ByVal Value As Date)
            _InvoiceDateTime = Value
        End Set
    End Property

    Public Property CompanyAutoID() As String
        Get
            Return (_CompanyAutoID)
        End Get
        Set(ByVal Value As String)
            _CompanyAutoID = Value
        End Set
    End Property

    Public Property AuthenticationSignature() As String
        Get
            Return (_AuthenticationSignature)
        End Get
        Set(ByVal Value As String)
            _AuthenticationSignature = Value
        End Set
    End Property

    Public Property IsDeleted() As Boolean
        Get
            Return (_IsDeleted)
        End Get
        Set(ByVal Value As Boolean)
            _IsDeleted = Value
        End Set
    End Property

#End Region

#Region " Constructor (s)"


    ''' <summary>
    ''' Loads the reservation whose key is KeyAutoID, or starts a blank one when no key is given.
    ''' When the key matches no live row, the object is reset rather than left partly filled, so
    ''' "not found" and "new" look the same: ReservationMAutoID stays Nothing in both cases.
    ''' </summary>
    Public Sub New(Optional ByVal KeyAutoID As String = Nothing)
        Try
            ' VB compares a string to Nothing as if it were the empty string, so both a missing
            ' argument and "" take the reset path.
            If KeyAutoID = Nothing Then
                ResetValues()
            Else
                Dim _Reader As SqlDataReader
                Dim _SQL As String

                ' Apostrophes in the key are doubled so the value stays inside the quoted literal;
                ' a key of ab'c is sent as 'ab''c'. TOP 1 limits the result to one row even if
                ' several rows share the key.
                _SQL = "SELECT TOP 1 * FROM tblReservationM WHERE ReservationMAutoID = '" & Replace(KeyAutoID, "'", "''") & "' AND IsDeleted=0"

                _Reader = DLLObjects.DB.LoadDataReader(_SQL)

                ' The reader is closed on both branches. SetValues catches its own errors, so the
                ' Close after it still runs even when a column fails to convert.
                If _Reader.Read = True Then
                    SetValues(_Reader)
                    _Reader.Close()
                Else
                    _Reader.Close()
                    ResetValues()
                End If
            End If
        Catch ex As Exception
            ' Any failure, including one from the database call, is reported here and not
            ' rethrown, so the constructor still returns an object whose fields may be only partly
            ' set.
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Copies an already fetched row, such as one from a DataTable, without another database query.
    ''' A Nothing row leaves every field at its type default (Nothing, 0, False and Date's minimum
    ''' value), because ResetValues is not called on this path.
    ''' </summary>
    Public Sub New(ByVal drDataRow As DataRow)
        Try
            If drDataRow IsNot Nothing Then
                SetValues(drDataRow)
            End If
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub


#End Region

#Region " Private Sub(s)"

    ''' <summary>
    ''' Copies each column of the current reader row into its field with the same conversions as the
    ''' DataRow overload, so the two must be changed together when a column is added. Text columns
    ''' have each straight apostrophe replaced by an acute accent, so a guest name such as O'Brien
    ''' is held as O´Brien and can later be concatenated into SQL without ending a quoted literal.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlDataReader)
        Try
            With _Reader

                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´")

                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")

                ' Val reads the leading number from the column's text form, so a stored 3 becomes
                ' 3 and a non-numeric value becomes 0 instead of raising an error.
                _ReservationTypeID = Val(.Item("ReservationTypeID"))

                ' With Option Strict Off the column object is converted implicitly. A NULL here or
                ' in any date column raises an exception, and every field after it in this list
                ' keeps its earlier value.
                _IsCheckedOut = .Item("IsCheckedOut")

                _ReservationNumber = .Item("ReservationNumber").ToString.Replace("'", "´")

                _ReservationDateTime = .Item("ReservationDateTime")

                _UpadateDateTime = .Item("UpadateDateTime")

                _ContactManagerAutoID = .Item("ContactManagerAutoID").ToString.Replace("'", "´")

                _MembershipNumber = .Item("MembershipNumber").ToString.Replace("'", "´")

                _GuestName = .Item("GuestName").ToString.Replace("'", "´")

                _GuestAddress = .Item("GuestAddress").ToString.Replace("'", "´")

                _City = .Item("City").ToString.Replace("'", "´")

                _ZipCode = .Item("ZipCode").ToString.Replace("'", "´")

                _MobileNumber = .Item("MobileNumber").ToString.Replace("'", "´")

                _EMailAddress = .Item("EMailAddress").ToString.Replace("'", "´")

                _BillingInstructionID = Val(.Item("BillingInstructionID"))

                _ReservationReferenceTypeID = Val(.Item("ReservationReferenceTypeID"))

                _ReservationReferenceAutoID = .Item("ReservationReferenceAutoID").ToString.Replace("'", "´")

                _BookingConfirmationID = .Item("BookingConfirmationID").ToString.Replace("'", "´")

                _Narration = .Item("Narration").ToString.Replace("'", "´")

                _InvoiceNumber = .Item("InvoiceNumber").ToString.Replace("'", "´")

                _InvoiceDateTime = .Item("InvoiceDateTime")

                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")

                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")

                _IsDeleted = .Item("IsDeleted")

            End With
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try


    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, used by the DataRow constructor. Each column name must
    ''' exist in the row's table, or the lookup throws and the remaining fields are left unset.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow

                _ReservationMAutoID = .Item("ReservationMAutoID").ToString.Replace("'", "´")

                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")

                _ReservationTypeID = Val(.Item("ReservationTypeID"))

                _IsCheckedOut = .Item("IsCheckedOut")

                _ReservationNumber = .Item("ReservationNumber").ToString.Replace("'", "´")

                _ReservationDateTime = .Item("ReservationDateTime")

                _UpadateDateTime = .Item("UpadateDateTime")

                _ContactManagerAutoID = .Item("ContactManagerAutoID").ToString.Replace("'", "´")

                _MembershipNumber = .Item("MembershipNumber").ToString.Replace("'", "´")

                _GuestName = .Item("GuestName").ToString.Replace("'", "´")

                _GuestAddress = .Item("GuestAddress").ToString.Replace("'", "´")

                _City = .Item("City").ToString.Replace("'", "´")

                _ZipCode = .Item("ZipCode").ToString.Replace("'", "´")

                _MobileNumber = .Item("MobileNumber").ToString.Replace("'", "´")

                _EMailAddress = .Item("EMailAddress").ToString.Replace("'", "´")

                _BillingInstructionID = Val(.Item("BillingInstructionID"))

                _ReservationReferenceTypeID = Val(.Item("ReservationReferenceTypeID"))

                _ReservationReferenceAutoID = .Item("ReservationReferenceAutoID").ToString.Replace("'", "´")

                _BookingConfirmationID = .Item("BookingConfirmationID").ToString.Replace("'", "´")

                _Narration = .Item("Narration").ToString.Replace("'", "´")

                _InvoiceNumber = .Item("InvoiceNumber").ToString.Replace("'", "´")

                _InvoiceDateTime = .Item("InvoiceDateTime")

                _CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")

                _AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")

                _IsDeleted = .Item("IsDeleted")

            End With
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the object into a new-reservation state: text fields Nothing, numbers 0, flags False.
    ''' Leaving the key Nothing is what later sends Update down its INSERT path.
    ''' </summary>
    Private Sub ResetValues()
        Try

            ' The time is fetched once, so the reservation, update and invoice dates all start
            ' with the same value.
            Dim CurrentDate As Date = DLLObjects.DB.GetDateTime
            _ReservationMAutoID = Nothing
            _PropertyID = Nothing
            _ReservationTypeID = 0
            _IsCheckedOut = False
            _ReservationNumber = Nothing
            _ReservationDateTime = CurrentDate
            _UpadateDateTime = CurrentDate
            _ContactManagerAutoID = Nothing
            _MembershipNumber = Nothing
            _GuestName = Nothing
            _GuestAddress = Nothing
            _City = Nothing
            _ZipCode = Nothing
            _MobileNumber = Nothing
            _EMailAddress = Nothing
            _BillingInstructionID = 0
            _ReservationReferenceTypeID = 0
            _ReservationReferenceAutoID = Nothing
            _BookingConfirmationID = Nothing
            _Narration = Nothing
            _InvoiceNumber = Nothing
            _InvoiceDateTime = CurrentDate
            _CompanyAutoID = Nothing
            _AuthenticationSignature = Nothing
            _IsDeleted = False

        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

#End Region

#Region " Public Sub(s)"

    ''' <summary>
    ''' Inserts a new row when the key is empty and otherwise rewrites every column of the row with
    ''' that key. NewKeyID is used only on the insert path and only when given. The key field is set
    ''' before the statement runs, so a second call on the same object takes the UPDATE path instead
    ''' of inserting again.
    ''' </summary>
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)

        Dim _SQL As String

        Try

            ' Text set through the properties may still contain straight apostrophes, so each
            ' field is converted the same way SetValues converts loaded data. Nothing and empty
            ' strings are skipped because ToString on Nothing would throw. The fields themselves
            ' change, so the properties return the accented text after saving.
            If _ReservationMAutoID <> Nothing Then _ReservationMAutoID = _ReservationMAutoID.ToString.Replace("'", "´")
            If _PropertyID <> Nothing Then _PropertyID = _PropertyID.ToString.Replace("'", "´")
            If _ReservationNumber <> Nothing Then _ReservationNumber = _ReservationNumber.ToString.Replace("'", "´")
            If _ContactManagerAutoID <> Nothing Then _ContactManagerAutoID = _ContactManagerAutoID.ToString.Replace("'", "´")
            If _MembershipNumber <> Nothing Then _MembershipNumber = _MembershipNumber.ToString.Replace("'", "´")
            If _GuestName <> Nothing Then _GuestName = _GuestName.ToString.Replace("'", "´")
            If _GuestAddress <> Nothing Then _GuestAddress = _GuestAddress.ToString.Replace("'", "´")
            If _City <> Nothing Then _City = _City.ToString.Replace("'", "´")
            If _ZipCode <> Nothing Then _ZipCode = _ZipCode.ToString.Replace("'", "´")
            If _MobileNumber <> Nothing Then _MobileNumber = _MobileNumber.ToString.Replace("'", "´")
            If _EMailAddress <> Nothing Then _EMailAddress = _EMailAddress.ToString.Replace("'", "´")
            If _ReservationReferenceAutoID <> Nothing Then _ReservationReferenceAutoID = _ReservationReferenceAutoID.ToString.Replace("'", "´")
            If _BookingConfirmationID <> Nothing Then _BookingConfirmationID = _BookingConfirmationID.ToString.Replace("'", "´")
            If _Narration <> Nothing Then _Narration = _Narration.ToString.Replace("'", "´")
            If _InvoiceNumber <> Nothing Then _InvoiceNumber = _InvoiceNumber.ToString.Replace("'", "´")
            If _CompanyAutoID <> Nothing Then _CompanyAutoID = _CompanyAutoID.ToString.Replace("'", "´")
            If _AuthenticationSignature <> Nothing Then _AuthenticationSignature = _AuthenticationSignature.ToString.Replace("'", "´")
            _SQL = Nothing

            ' The same empty-or-Nothing test as the constructor decides between insert and update,
            ' so a key of "" is treated as unsaved.
            If _ReservationMAutoID = Nothing Then

                If NewKeyID = Nothing Then
                    ' A new GUID string becomes the key when the caller supplies none. A supplied
                    ' key has its apostrophes replaced like every other text value.
                    _ReservationMAutoID = System.Guid.NewGuid().ToString
                Else
                    _ReservationMAutoID = NewKeyID.Replace("'", "´")
                End If

                ' Numbers are written unquoted and Booleans as the quoted text True or False,
                ' which SQL Server converts for bit columns. Dates use a two-digit day, a
                ' three-letter month, a four-digit year and 24-hour time. Text fields that are
                ' Nothing concatenate as empty strings, so they are stored as '' rather than NULL.
                _SQL = "INSERT INTO [tblReservationM](ReservationMAutoID,PropertyID,ReservationTypeID,IsCheckedOut,ReservationNumber,ReservationDateTime,UpadateDateTime,ContactManagerAutoID,MembershipNumber,GuestName,GuestAddress,City,ZipCode,MobileNumber,EMailAddress,BillingInstructionID,ReservationReferenceTypeID,ReservationReferenceAutoID,BookingConfirmationID,Narration,InvoiceNumber,InvoiceDateTime,CompanyAutoID,AuthenticationSignature,IsDeleted) VALUES('" & _ReservationMAutoID & "','" & _PropertyID & "'," & _ReservationTypeID & ",'" & _IsCheckedOut & "','" & _ReservationNumber & "','" & Format(_ReservationDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & Format(_UpadateDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & _ContactManagerAutoID & "','" & _MembershipNumber & "','" & _GuestName & "','" & _GuestAddress & "','" & _City & "','" & _ZipCode & "','" & _MobileNumber & "','" & _EMailAddress & "'," & _BillingInstructionID & "," & _ReservationReferenceTypeID & ",'" & _ReservationReferenceAutoID & "','" & _BookingConfirmationID & "','" & _Narration & "','" & _InvoiceNumber & "','" & Format(_InvoiceDateTime, "dd-MMM-yyyy HH:mm:ss") & "','" & _CompanyAutoID & "','" & _AuthenticationSignature & "','" & _IsDeleted & "')"

            Else

                ' Every column, including the key itself, is rewritten from the object's fields.
                ' Any field the caller never loaded or set therefore overwrites what the row held,
                ' with its default value.
                _SQL = "UPDATE [tblReservationM] SET ReservationMAutoID='" & _ReservationMAutoID & "',PropertyID='" & _PropertyID & "',ReservationTypeID=" & _ReservationTypeID & ",IsCheckedOut='" & _IsCheckedOut & "',ReservationNumber='" & _ReservationNumber & "',ReservationDateTime='" & Format(_ReservationDateTime, "dd-MMM-yyyy HH:mm:ss") & "',UpadateDateTime='" & Format(_UpadateDateTime, "dd-MMM-yyyy HH:mm:ss") & "',ContactManagerAutoID='" & _ContactManagerAutoID & "',MembershipNumber='" & _MembershipNumber & "',GuestName='" & _GuestName & "',GuestAddress='" & _GuestAddress & "',City='" & _City & "',ZipCode='" & _ZipCode & "',MobileNumber='" & _MobileNumber & "',EMailAddress='" & _EMailAddress & "',BillingInstructionID=" & _BillingInstructionID & ",ReservationReferenceTypeID=" & _ReservationReferenceTypeID & ",ReservationReferenceAutoID='" & _ReservationReferenceAutoID & "',BookingConfirmationID='" & _BookingConfirmationID & "',Narration='" & _Narration & "',InvoiceNumber='" & _InvoiceNumber & "',InvoiceDateTime='" & Format(_InvoiceDateTime, "dd-MMM-yyyy HH:mm:ss") & "',CompanyAutoID='" & _CompanyAutoID & "',AuthenticationSignature='" & _AuthenticationSignature & "',IsDeleted='" & _IsDeleted & "' WHERE ReservationMAutoID = '" & _ReservationMAutoID & "'"

            End If

            ' Any exception from building or running the statement is reported by ShowError and
            ' not passed back, so the caller gets no sign that the save failed.
            DLLObjects.DB.Execute(_SQL, True)

        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try

    End Sub


    ''' <summary>
    ''' Soft-deletes by setting IsDeleted to 1 and leaves the row in the table; afterwards the keyed
    ''' constructor treats that key as not found. It works from the key argument and does not touch
    ''' this object's fields. Unlike the other methods it has no error handler, so its exceptions
    ''' reach the caller.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        Dim _SQL As String
        ' The key's apostrophes are doubled, as in the keyed constructor, so the value stays
        ' inside a single quoted literal.
        _SQL = "UPDATE tblReservationM SET IsDeleted=1 WHERE ReservationMAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        DLLObjects.DB.Execute(_SQL, True)
    End Sub
#End Region

End Class
