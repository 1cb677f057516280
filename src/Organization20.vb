Imports System.Data.SqlClient
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

''' <summary>
''' Holds one row of ST_Organization20 in private fields behind plain properties. A constructor
''' fills the fields from the database or from a supplied DataRow, and callers change them through
''' the properties. Update saves them as a whole row, and Delete marks a row, found by key, as
''' deleted.
''' </summary>
Public Class Organization20

#Region "Properties Declaration"

    Dim _KeyAutoID As String
    Dim _OrganizationAutoID As String 'db reffernce
    Dim _ParentAutoID As String
    ''' <summary>
    ''' Both SetValues overloads fill this through Val. A text value such as "3.7" is read as 3.7
    ''' and then rounded into the Integer, giving 4. Update puts it into the SQL without quotes.
    ''' </summary>
    Dim _OrganizationCode As Integer
    Dim _OrganizationLevelID As Integer
    Dim _OrganizationTitle As String
    Dim _OrganizationPrintTitle As String
    Dim _OrganizationAddress As String
    Dim _OrganizationCity As String
    Dim _OrganizationZip As String
    Dim _OrganizationPhones As String
    Dim _OrganizationMobiles As String
    Dim _OrganizationEmail As String
    Dim _OrganizationEmailSettings As String
    Dim _OrganizationFaxNumber As String
    Dim _OrganizationMask As String
    Dim _OrganizationSMSSettings As String
    Dim _OrganizationWebSite As String
    Dim _SinglePointContactName As String
    Dim _SinglePointContactMobile As String
    Dim _SinglePointContactEmail As String
    Dim _IsDeleted As Boolean
#End Region

#Region "Properties List"

    ''' <summary>
    ''' This property also decides what Update does. While it is Nothing or an empty string, Update
    ''' generates or takes a key and inserts a new row. Any other value makes Update rewrite the row
    ''' whose OrganizationAutoID equals it.
    ''' </summary>
    Public Property OrganizationAutoID() As String
        Get
            Return _OrganizationAutoID
        End Get

        Set(ByVal value As String)
            _OrganizationAutoID = value
        End Set
    End Property

    Public Property ParentAutoID() As String
        Get
            Return _ParentAutoID
        End Get

        Set(ByVal value As String)
            _ParentAutoID = value
        End Set
    End Property

    Public Property OrganizationCode() As Integer
        Get
            Return _OrganizationCode
        End Get

        Set(ByVal value As Integer)
            _OrganizationCode = value
        End Set
    End Property

    Public Property OrganizationLevelID() As Integer
        Get
            Return _OrganizationLevelID
        End Get

        Set(ByVal value As Integer)
            _OrganizationLevelID = value
        End Set
    End Property

    Public Property OrganizationTitle() As String
        Get
            Return _OrganizationTitle
        End Get

        Set(ByVal value As String)
            _OrganizationTitle = value
        End Set
    End Property

    Public Property OrganizationPrintTitle() As String
        Get
            Return _OrganizationPrintTitle
        End Get

        Set(ByVal value As String)
            _OrganizationPrintTitle = value
        End Set
    End Property

    Public Property OrganizationAddress() As String
        Get
            Return _OrganizationAddress
        End Get

        Set(ByVal value As String)
            _OrganizationAddress = value
        End Set
    End Property

    Public Property OrganizationCity() As String
        Get
            Return _OrganizationCity
        End Get

        Set(ByVal value As String)
            _OrganizationCity = value
        End Set
    End Property

    Public Property OrganizationZip() As String
        Get
            Return _OrganizationZip
        End Get

        Set(ByVal value As String)
            _OrganizationZip = value
        End Set
    End Property

    Public Property OrganizationPhones() As String
        Get
            Return _OrganizationPhones
        End Get

        Set(ByVal value As String)
            _OrganizationPhones = value
        End Set
    End Property

    Public Property OrganizationMobiles() As String
        Get
            Return _OrganizationMobiles
        End Get

        Set(ByVal value As String)
            _OrganizationMobiles = value
        End Set
    End Property

    Public Property OrganizationEmail() As String
        Get
            Return _OrganizationEmail
        End Get

        Set(ByVal value As String)
            _OrganizationEmail = value
        End Set
    End Property

    Public Property OrganizationEmailSettings() As String
        Get
            Return _OrganizationEmailSettings
        End Get

        Set(ByVal value As String)
            _OrganizationEmailSettings = value
        End Set
    End Property

    Public Property OrganizationFaxNumber() As String
        Get
            Return _OrganizationFaxNumber
        End Get

        Set(ByVal value As String)
            _OrganizationFaxNumber = value
        End Set
    End Property

    Public Property OrganizationMask() As String
        Get
            Return _OrganizationMask
        End Get

        Set(ByVal value As String)
            _OrganizationMask = value
        End Set
    End Property

    Public Property OrganizationSMSSettings() As String
        Get
            Return _OrganizationSMSSettings
        End Get

        Set(ByVal value As String)
            _OrganizationSMSSettings = value
        End Set
    End Property

    Public Property OrganizationWebSite() As String
        Get
            Return _OrganizationWebSite
        End Get

        Set(ByVal value As String)
            _OrganizationWebSite = value
        End Set
    End Property

    Public Property SinglePointContactName() As String
        Get
            Return _SinglePointContactName
        End Get

        Set(ByVal value As String)
            _SinglePointContactName = value
        End Set
    End Property

    Public Property SinglePointContactMobile() As String
        Get
            Return _SinglePointContactMobile
        End Get

        Set(ByVal value As String)
            _SinglePointContactMobile = value
        End Set
    End Property

    Public Property SinglePointContactEmail() As String
        Get
            Return _SinglePointContactEmail
        End Get

        Set(ByVal value As String)
            _SinglePointContactEmail = value
        End Set
    End Property

    ''' <summary>
    ''' Only Update writes this value back. Delete changes the stored row directly and leaves this
    ''' field alone on any instance already loaded.
    ''' </summary>
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get

        Set(ByVal value As Boolean)
            _IsDeleted = value
        End Set
    End Property
#End Region

#Region "Object Creation New"

    ''' <summary>
    ''' Loads one row that is not marked deleted. The query has no ORDER BY, so when several rows
    ''' have IsDeleted=0 the database decides which one comes back.
    ''' </summary>
    Sub New()
        Try
            'load data
            Dim DataReader As SqlDataReader
            Dim str As String
            str = "SELECT TOP 1 * FROM ST_Organization20 WHERE " & _
                " IsDeleted=0"
            DataReader = DB.LoadDataReader(str)
            ' The reader is closed on both branches. SetValues catches its own exceptions, so a
            ' bad column value still lets the Close below run.
            If DataReader.Read() = True Then
                'set value in fields
                SetValues(DataReader)
                DataReader.Close()
            Else
                DataReader.Close()
                ' With no matching row every field is cleared. This leaves OrganizationAutoID as
                ' Nothing, so a later Update inserts instead of updating.
                ResetValues()
            End If
        Catch ex As Exception
            ' Exceptions stop here and are not rethrown, so the caller can get an object whose
            ' fields are only partly set.
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the object from a row fetched elsewhere, with no database call of its own. A Nothing
    ''' row leaves strings Nothing, integers 0 and IsDeleted False, the same state ResetValues
    ''' gives.
    ''' </summary>
    Sub New(ByVal drDataRow As DataRow)
        'load data
        Try
            If Not drDataRow Is Nothing Then
                'set value in fields
                SetValues(drDataRow)
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

#End Region

#Region "Set Values Functions"

    ''' <summary>
    ''' Copies one reader row into the fields. The column names must match the table exactly,
    ''' because a missing column throws on .Item.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlDataReader)
        Try
            With _Reader
                ' ToString turns a DBNull column into an empty string. The apostrophe is swapped
                ' for an acute accent, so loaded text never holds the single quote that Update
                ' puts around string values; for example, O'Neil St becomes O´Neil St in memory.
                _OrganizationAutoID = .Item("OrganizationAutoID").ToString.Replace("'", "´")
                _ParentAutoID = .Item("ParentAutoID").ToString.Replace("'", "´")
                _OrganizationCode = Val(.Item("OrganizationCode"))
                _OrganizationLevelID = Val(.Item("OrganizationLevelID"))
                _OrganizationTitle = .Item("OrganizationTitle").ToString.Replace("'", "´")
                _OrganizationPrintTitle = .Item("OrganizationPrintTitle").ToString.Replace("'", "´")
                _OrganizationAddress = .Item("OrganizationAddress").ToString.Replace("'", "´")
                _OrganizationCity = .Item("OrganizationCity").ToString.Replace("'", "´")
                _OrganizationZip = .Item("OrganizationZip").ToString.Replace("'", "´")
                _OrganizationPhones = .Item("OrganizationPhones").ToString.Replace("'", "´")
                _OrganizationMobiles = .Item("OrganizationMobiles").ToString.Replace("'", "´")
                _OrganizationEmail = .Item("OrganizationEmail").ToString.Replace("'", "´")
                _OrganizationEmailSettings = .Item("OrganizationEmailSettings").ToString.Replace("'", "´")
                _OrganizationFaxNumber = .Item("OrganizationFaxNumber").ToString.Replace("'", "´")
                _OrganizationMask = .Item("OrganizationMask").ToString.Replace("'", "´")
                _OrganizationSMSSettings = .Item("OrganizationSMSSettings").ToString.Replace("'", "´")
                _OrganizationWebSite = .Item("OrganizationWebSite").ToString.Replace("'", "´")
                _SinglePointContactName = .Item("SinglePointContactName").ToString.Replace("'", "´")
                _SinglePointContactMobile = .Item("SinglePointContactMobile").ToString.Replace("'", "´")
                _SinglePointContactEmail = .Item("SinglePointContactEmail").ToString.Replace("'", "´")
                ' The column value is converted implicitly. If this or any earlier line throws,
                ' the catch ends the copy there: fields above the failing line hold new values and
                ' those below keep their old ones.
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same mapping as the reader overload, line for line. A column added to the table has
    ''' to be added to both overloads, to ResetValues, and to both statements in Update.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow
                _OrganizationAutoID = .Item("OrganizationAutoID").ToString.Replace("'", "´")
                _ParentAutoID = .Item("ParentAutoID").ToString.Replace("'", "´")
                _OrganizationCode = Val(.Item("OrganizationCode"))
                _OrganizationLevelID = Val(.Item("OrganizationLevelID"))
                _OrganizationTitle = .Item("OrganizationTitle").ToString.Replace("'", "´")
                _OrganizationPrintTitle = .Item("OrganizationPrintTitle").ToString.Replace("'", "´")
                _OrganizationAddress = .Item("OrganizationAddress").ToString.Replace("'", "´")
                _OrganizationCity = .Item("OrganizationCity").ToString.Replace("'", "´")
                _OrganizationZip = .Item("OrganizationZip").ToString.Replace("'", "´")
                _OrganizationPhones = .Item("OrganizationPhones").ToString.Replace("'", "´")
                _OrganizationMobiles = .Item("OrganizationMobiles").ToString.Replace("'", "´")
                _OrganizationEmail = .Item("OrganizationEmail").ToString.Replace("'", "´")
                _OrganizationEmailSettings = .Item("OrganizationEmailSettings").ToString.Replace("'", "´")
                _OrganizationFaxNumber = .Item("OrganizationFaxNumber").ToString.Replace("'", "´")
                _OrganizationMask = .Item("OrganizationMask").ToString.Replace("'", "´")
                _OrganizationSMSSettings = .Item("OrganizationSMSSettings").ToString.Replace("'", "´")
                _OrganizationWebSite = .Item("OrganizationWebSite").ToString.Replace("'", "´")
                _SinglePointContactName = .Item("SinglePointContactName").ToString.Replace("'", "´")
                _SinglePointContactMobile = .Item("SinglePointContactMobile").ToString.Replace("'", "´")
                _SinglePointContactEmail = .Item("SinglePointContactEmail").ToString.Replace("'", "´")
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every field to its type default: strings to Nothing, integers to 0 and IsDeleted to
    ''' False.
    ''' </summary>
    Private Sub ResetValues()
        Try
            Dim mDateTime As Date = DB.GetDateTime(0)
            _OrganizationAutoID = Nothing
            _ParentAutoID = Nothing
            _OrganizationCode = Nothing
            _OrganizationLevelID = Nothing
            _OrganizationTitle = Nothing
            _OrganizationPrintTitle = Nothing
            _OrganizationAddress = Nothing
            _OrganizationCity = Nothing
            _OrganizationZip = Nothing
            _OrganizationPhones = Nothing
            _OrganizationMobiles = Nothing
            _OrganizationEmail = Nothing
            _OrganizationEmailSettings = Nothing
            _OrganizationFaxNumber = Nothing
            _OrganizationMask = Nothing
            _OrganizationSMSSettings = Nothing
            _OrganizationWebSite = Nothing
            _SinglePointContactName = Nothing
            _SinglePointContactMobile = Nothing
            _SinglePointContactEmail = Nothing
            _IsDeleted = Nothing
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region

#Region "General Functions"

    ''' <summary>
    ''' Writes the current field values back as a single INSERT or UPDATE. NewKeyID is used only
    ''' when the object has no key yet, and lets the caller choose the new row's OrganizationAutoID
    ''' instead of a generated GUID.
    ''' </summary>
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        Try
            ' Apostrophes set through the properties after loading are replaced here, so after
            ' Update the properties themselves return the accented form. VB treats Nothing and ""
            ' as equal in this comparison, so empty strings skip the replacement.
            If _OrganizationAutoID <> Nothing Then _OrganizationAutoID = _OrganizationAutoID.ToString.Replace("'", "´")
            If _ParentAutoID <> Nothing Then _ParentAutoID = _ParentAutoID.ToString.Replace("'", "´")
            If _OrganizationTitle <> Nothing Then _OrganizationTitle = _OrganizationTitle.ToString.Replace("'", "´")
            If _OrganizationPrintTitle <> Nothing Then _OrganizationPrintTitle = _OrganizationPrintTitle.ToString.Replace("'", "´")
            If _OrganizationAddress <> Nothing Then _OrganizationAddress = _OrganizationAddress.ToString.Replace("'", "´")
            If _OrganizationCity <> Nothing Then _OrganizationCity = _OrganizationCity.ToString.Replace("'", "´")
            If _OrganizationZip <> Nothing Then _OrganizationZip = _OrganizationZip.ToString.Replace("'", "´")
            If _OrganizationPhones <> Nothing Then _OrganizationPhones = _OrganizationPhones.ToString.Replace("'", "´")
            If _OrganizationMobiles <> Nothing Then _OrganizationMobiles = _OrganizationMobiles.ToString.Replace("'", "´")
            If _OrganizationEmail <> Nothing Then _OrganizationEmail = _OrganizationEmail.ToString.Replace("'", "´")
            If _OrganizationEmailSettings <> Nothing Then _OrganizationEmailSettings = _OrganizationEmailSettings.ToString.Replace("'", "´")
            If _OrganizationFaxNumber <> Nothing Then _OrganizationFaxNumber = _OrganizationFaxNumber.ToString.Replace("'", "´")
            If _OrganizationMask <> Nothing Then _OrganizationMask = _OrganizationMask.ToString.Replace("'", "´")
            If _OrganizationSMSSettings <> Nothing Then _OrganizationSMSSettings = _OrganizationSMSSettings.ToString.Replace("'", "´")
            If _OrganizationWebSite <> Nothing Then _OrganizationWebSite = _OrganizationWebSite.ToString.Replace("'", "´")
            If _SinglePointContactName <> Nothing Then _SinglePointContactName = _SinglePointContactName.ToString.Replace("'", "´")
            If _SinglePointContactMobile <> Nothing Then _SinglePointContactMobile = _SinglePointContactMobile.ToString.Replace("'", "´")
            If _SinglePointContactEmail <> Nothing Then _SinglePointContactEmail = _SinglePointContactEmail.ToString.Replace("'", "´")
            Dim str As String = Nothing
            ' True for both Nothing and an empty string. For example, an id of "" is replaced by a
            ' new GUID and a new row is inserted, rather than updating a row with an empty key.
            If _OrganizationAutoID = Nothing Then
                If NewKeyID = Nothing Then
                    ' Guid.ToString gives the 36-character form of five groups of hex digits
                    ' (8-4-4-4-12) joined by hyphens.
                    _OrganizationAutoID = Guid.NewGuid.ToString()
                Else
                    ' A supplied key gets the same apostrophe swap as the fields, so a key of a'b
                    ' is stored as a´b.
                    _OrganizationAutoID = NewKeyID.ToString.Replace("'", "´")
                End If
                ' Strings that are still Nothing add no text when concatenated, so those columns
                ' receive '' rather than NULL. The two integers go in without quotes. IsDeleted is
                ' written as the quoted text True or False, which SQL Server converts to a bit.
                str = "INSERT INTO [ST_Organization20](OrganizationAutoID,ParentAutoID,OrganizationCode,OrganizationLevelID,OrganizationTitle,OrganizationPrintTitle,OrganizationAddress,OrganizationCity,OrganizationZip,OrganizationPhones,OrganizationMobiles,OrganizationEmail,OrganizationEmailSettings,OrganizationFaxNumber,OrganizationMask,OrganizationSMSSettings,OrganizationWebSite,SinglePointContactName,SinglePointContactMobile,SinglePointContactEmail,IsDeleted) " & _
                "VALUES('" & _OrganizationAutoID & "','" & _ParentAutoID & "'," & _OrganizationCode & "," & _OrganizationLevelID & ",'" & _OrganizationTitle & "','" & _OrganizationPrintTitle & "','" & _OrganizationAddress & "','" & _OrganizationCity & "','" & _OrganizationZip & "','" & _OrganizationPhones & "','" & _OrganizationMobiles & "','" & _OrganizationEmail & "','" & _OrganizationEmailSettings & "','" & _OrganizationFaxNumber & "','" & _OrganizationMask & "','" & _OrganizationSMSSettings & "','" & _OrganizationWebSite & "','" & _SinglePointContactName & "','" & _SinglePointContactMobile & "','" & _SinglePointContactEmail & "','" & _IsDeleted & "')"
            Else
                ' The key is set to its own value and also used in the WHERE, so this never
                ' changes a row's key. If no row has that key, nothing is written and no new row
                ' is created.
                str = "UPDATE [ST_Organization20] SET OrganizationAutoID='" & _OrganizationAutoID & "',ParentAutoID='" & _ParentAutoID & "',OrganizationCode=" & _OrganizationCode & ",OrganizationLevelID=" & _OrganizationLevelID & ",OrganizationTitle='" & _OrganizationTitle & "',OrganizationPrintTitle='" & _OrganizationPrintTitle & "',OrganizationAddress='" & _OrganizationAddress & "',OrganizationCity='" & _OrganizationCity & "',OrganizationZip='" & _OrganizationZip & "',OrganizationPhones='" & _OrganizationPhones & "',OrganizationMobiles='" & _OrganizationMobiles & "',OrganizationEmail='" & _OrganizationEmail & "',OrganizationEmailSettings='" & _OrganizationEmailSettings & "',OrganizationFaxNumber='" & _OrganizationFaxNumber & "',OrganizationMask='" & _OrganizationMask & "',OrganizationSMSSettings='" & _OrganizationSMSSettings & "',OrganizationWebSite='" & _OrganizationWebSite & "',SinglePointContactName='" & _SinglePointContactName & "',SinglePointContactMobile='" & _SinglePointContactMobile & "',SinglePointContactEmail='" & _SinglePointContactEmail & "',IsDeleted='" & _IsDeleted & "' WHERE OrganizationAutoID = '" & _OrganizationAutoID & "'"
            End If
            ' The insert and update paths both run through this one call, so they share the error
            ' handling below.
            DB.Execute(str, True)
        Catch ex As Exception
            ShowError(Err)
            ' Unlike the constructors and SetValues, this method rethrows after ShowError, so the
            ' caller can tell the save did not happen.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Soft-deletes by setting IsDeleted=1 for the given key, which need not be this instance's own
    ''' key. The row stays in the table, but the parameterless constructor no longer picks it, and
    ''' this instance's fields are not changed. There is no Try block, so errors go straight to the
    ''' caller.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        ' The key is escaped by doubling single quotes, not by the accent swap used elsewhere. Ids
        ' read through SetValues already have ´ in place of ', so this Replace leaves them
        ' unchanged and they still match the stored key.
        Dim str As String = "UPDATE ST_Organization20 SET IsDeleted=1 WHERE OrganizationAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        DB.Execute(str, True)
    End Sub

#End Region


End Class
