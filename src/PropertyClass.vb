' Holds one row of tblProperty in memory and moves it to and from the database. The constructors
' fill the public properties in one of two ways: by querying a single non-deleted row by
' PropertyID, or from a DataRow the caller already has. Both routes share the same
' column-to-property mapping through the two SetValues overloads. Update writes the current values
' back, choosing INSERT when PropertyID is empty and UPDATE otherwise, and Delete only flags a row
' as deleted. Apostrophes are swapped for ´ both when reading and before writing, because every
' value is placed inside single-quoted SQL literals.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects

Public Class PropertyClass

    Private _KeyAutoID As String

#Region "Properties"
    ''' <summary>
    ''' Each string property maps to the tblProperty column of the same name. Values loaded from the
    ''' database are never Nothing, since a null column becomes an empty string, while ResetValues
    ''' leaves them Nothing.
    ''' </summary>
    Public Property PropertyID As String
    Public Property PropertyTitle As String
    Public Property PrintTitle As String
    Public Property PropertyAddress As String
    Public Property City As String
    Public Property Zipcode As String
    Public Property Telephones As String
    Public Property MobileNumber As String
    Public Property EMail As String
    Public Property WebsiteURL As String
    Public Property ContactPerson As String
    Public Property ContactPersonDesignation As String
    Public Property ContactPersonPhone As String
    Public Property ContactPersonEmail As String
    Public Property VATNumber As String
    Public Property LTNumber As String
    Public Property SaleTaxNumber As String
    Public Property STNumber As String
    Public Property CentralSaleTaxNumber As String
    Public Property LBTNumber As String
    Public Property PAN As String
    Public Property CompanyAutoID As String
    Public Property AuthenticationSignature As String
    ''' <summary>
    ''' Rows loaded by key always have False here because the query filters on IsDeleted=0, but a
    ''' DataRow passed in by the caller may carry either value.
    ''' </summary>
    Public Property IsDeleted As Boolean
#End Region

#Region "Methods"
    ''' <summary>
    ''' Loads the property whose PropertyID equals KeyAutoID, or starts a blank one. The VB test
    ''' KeyAutoID = Nothing is also true for an empty string, so New("") behaves like New() and
    ''' gives a blank object ready for inserting.
    ''' </summary>
    Public Sub New(Optional ByVal KeyAutoID As String = Nothing)
        Try
            If (KeyAutoID = Nothing) Then
                Call ResetValues()
            Else
                Dim drTable As SqlClient.SqlDataReader
                Dim strSQL As String
                ' Apostrophes in the key are doubled so the lookup compares against the literal
                ' key text. Keys written by Update store any apostrophe as ´, so callers must pass
                ' that form. A row flagged IsDeleted is not found, which yields a blank object.
                strSQL = "SELECT TOP 1 * FROM tblProperty WHERE PropertyID = '" + Replace(KeyAutoID, "'", "''") + "' AND IsDeleted=0"
                drTable = DB.LoadDataReader(strSQL)
                ' Only the first row is read. SetValues catches its own exceptions, so the reader
                ' is still closed in both branches.
                If drTable.Read Then
                    Call SetValues(drTable)
                    drTable.Close()
                Else
                    drTable.Close()
                    Call ResetValues()
                End If
            End If
        Catch ex As Exception
            ' Errors are reported and swallowed, so the caller gets an object that may be blank or
            ' only partly filled instead of an exception.
            ShowError(Err())
        End Try
    End Sub

    ''' <summary>
    ''' Fills the object from a row the caller already fetched, without touching the database. A
    ''' Nothing row leaves every property at its default (Nothing strings, IsDeleted False), which
    ''' is the same state ResetValues would give.
    ''' </summary>
    Public Sub New(ByVal drDataRow As DataRow)
        Try
            If Not (drDataRow Is Nothing) Then
                Call SetValues(drDataRow)
            End If
        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub

    ''' <summary>
    ''' Copies columns by name from the reader's current row. A missing column throws, and the Catch
    ''' below keeps whatever was already assigned. This mapping must stay identical to the DataRow
    ''' overload.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                ' ToString turns DBNull into an empty string, and Replace swaps ' for ´. So
                ' "O'Brien" is held as "O´Brien" and can be concatenated straight into Update's
                ' SQL.
                PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                PropertyTitle = .Item("PropertyTitle").ToString.Replace("'", "´")
                PrintTitle = .Item("PrintTitle").ToString.Replace("'", "´")
                PropertyAddress = .Item("PropertyAddress").ToString.Replace("'", "´")
                City = .Item("City").ToString.Replace("'", "´")
                Zipcode = .Item("Zipcode").ToString.Replace("'", "´")
                Telephones = .Item("Telephones").ToString.Replace("'", "´")
                MobileNumber = .Item("MobileNumber").ToString.Replace("'", "´")
                EMail = .Item("EMail").ToString.Replace("'", "´")
                WebsiteURL = .Item("WebsiteURL").ToString.Replace("'", "´")
                ContactPerson = .Item("ContactPerson").ToString.Replace("'", "´")
                ContactPersonDesignation = .Item("ContactPersonDesignation").ToString.Replace("'", "´")
                ContactPersonPhone = .Item("ContactPersonPhone").ToString.Replace("'", "´")
                ContactPersonEmail = .Item("ContactPersonEmail").ToString.Replace("'", "´")
                VATNumber = .Item("VATNumber").ToString.Replace("'", "´")
                LTNumber = .Item("LTNumber").ToString.Replace("'", "´")
                SaleTaxNumber = .Item("SaleTaxNumber").ToString.Replace("'", "´")
                STNumber = .Item("STNumber").ToString.Replace("'", "´")
                CentralSaleTaxNumber = .Item("CentralSaleTaxNumber").ToString.Replace("'", "´")
                LBTNumber = .Item("LBTNumber").ToString.Replace("'", "´")
                PAN = .Item("PAN").ToString.Replace("'", "´")
                CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                ' Implicit conversion of the column to Boolean. A NULL IsDeleted cannot convert,
                ' so the exception lands in the Catch with all string properties already set.
                IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, applied to a DataRow. The two must list the same
    ''' columns in the same way.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As DataRow)
        Try
            With drDataRow
                PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                PropertyTitle = .Item("PropertyTitle").ToString.Replace("'", "´")
                PrintTitle = .Item("PrintTitle").ToString.Replace("'", "´")
                PropertyAddress = .Item("PropertyAddress").ToString.Replace("'", "´")
                City = .Item("City").ToString.Replace("'", "´")
                Zipcode = .Item("Zipcode").ToString.Replace("'", "´")
                Telephones = .Item("Telephones").ToString.Replace("'", "´")
                MobileNumber = .Item("MobileNumber").ToString.Replace("'", "´")
                EMail = .Item("EMail").ToString.Replace("'", "´")
                WebsiteURL = .Item("WebsiteURL").ToString.Replace("'", "´")
                ContactPerson = .Item("ContactPerson").ToString.Replace("'", "´")
                ContactPersonDesignation = .Item("ContactPersonDesignation").ToString.Replace("'", "´")
                ContactPersonPhone = .Item("ContactPersonPhone").ToString.Replace("'", "´")
                ContactPersonEmail = .Item("ContactPersonEmail").ToString.Replace("'", "´")
                VATNumber = .Item("VATNumber").ToString.Replace("'", "´")
                LTNumber = .Item("LTNumber").ToString.Replace("'", "´")
                SaleTaxNumber = .Item("SaleTaxNumber").ToString.Replace("'", "´")
                STNumber = .Item("STNumber").ToString.Replace("'", "´")
                CentralSaleTaxNumber = .Item("CentralSaleTaxNumber").ToString.Replace("'", "´")
                LBTNumber = .Item("LBTNumber").ToString.Replace("'", "´")
                PAN = .Item("PAN").ToString.Replace("'", "´")
                CompanyAutoID = .Item("CompanyAutoID").ToString.Replace("'", "´")
                AuthenticationSignature = .Item("AuthenticationSignature").ToString.Replace("'", "´")
                IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub
    ''' <summary>
    ''' Puts every property back to its empty state, so a later Update on this object takes the
    ''' INSERT path.
    ''' </summary>
    Private Sub ResetValues()
        Try
            Dim _DateTime As DateTime = DB.GetDateTime(0)
            PropertyID = Nothing
            PropertyTitle = Nothing
            PrintTitle = Nothing
            PropertyAddress = Nothing
            City = Nothing
            Zipcode = Nothing
            Telephones = Nothing
            MobileNumber = Nothing
            EMail = Nothing
            WebsiteURL = Nothing
            ContactPerson = Nothing
            ContactPersonDesignation = Nothing
            ContactPersonPhone = Nothing
            ContactPersonEmail = Nothing
            VATNumber = Nothing
            LTNumber = Nothing
            SaleTaxNumber = Nothing
            STNumber = Nothing
            CentralSaleTaxNumber = Nothing
            LBTNumber = Nothing
            PAN = Nothing
            CompanyAutoID = Nothing
            AuthenticationSignature = Nothing
            IsDeleted = False
        Catch ex As Exception
            ShowError(Err())
        End Try
    End Sub

    ''' <summary>
    ''' Saves the object: an empty PropertyID inserts a new row, and anything else rewrites the row
    ''' with that key. NewKeyID is used only on the insert path and is ignored when PropertyID is
    ''' already set.
    ''' </summary>
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        ' Captured before PropertyID can be assigned below, so the Catch can tell an insert from
        ' an update even after a new key has been generated.
        Dim IsInsert As Boolean = (PropertyID = Nothing)
        Try
            ' Values are cleaned again because callers may have set text containing apostrophes
            ' after loading. The <> Nothing test skips both Nothing and empty strings, and those
            ' concatenate as empty text anyway.
            If (PropertyID <> Nothing) Then
                PropertyID = PropertyID.ToString.Replace("'", "´")
            End If
            If (PropertyTitle <> Nothing) Then
                PropertyTitle = PropertyTitle.ToString.Replace("'", "´")
            End If
            If (PrintTitle <> Nothing) Then
                PrintTitle = PrintTitle.ToString.Replace("'", "´")
            End If
            If (PropertyAddress <> Nothing) Then
                PropertyAddress = PropertyAddress.ToString.Replace("'", "´")
            End If
            If (City <> Nothing) Then
                City = City.ToString.Replace("'", "´")
            End If
            If (Zipcode <> Nothing) Then
                Zipcode = Zipcode.ToString.Replace("'", "´")
            End If
            If (Telephones <> Nothing) Then
                Telephones = Telephones.ToString.Replace("'", "´")
            End If
            If (MobileNumber <> Nothing) Then
                MobileNumber = MobileNumber.ToString.Replace("'", "´")
            End If
            If (EMail <> Nothing) Then
                EMail = EMail.ToString.Replace("'", "´")
            End If
            If (WebsiteURL <> Nothing) Then
                WebsiteURL = WebsiteURL.ToString.Replace("'", "´")
            End If
            If (ContactPerson <> Nothing) Then
                ContactPerson = ContactPerson.ToString.Replace("'", "´")
            End If
            If (ContactPersonDesignation <> Nothing) Then
                ContactPersonDesignation = ContactPersonDesignation.ToString.Replace("'", "´")
            End If
            If (ContactPersonPhone <> Nothing) Then
                ContactPersonPhone = ContactPersonPhone.ToString.Replace("'", "´")
            End If
            If (ContactPersonEmail <> Nothing) Then
                ContactPersonEmail = ContactPersonEmail.ToString.Replace("'", "´")
            End If
            If (VATNumber <> Nothing) Then
                VATNumber = VATNumber.ToString.Replace("'", "´")
            End If
            If (LTNumber <> Nothing) Then
                LTNumber = LTNumber.ToString.Replace("'", "´")
            End If
            If (SaleTaxNumber <> Nothing) Then
                SaleTaxNumber = SaleTaxNumber.ToString.Replace("'", "´")
            End If
            If (STNumber <> Nothing) Then
                STNumber = STNumber.ToString.Replace("'", "´")
            End If
            If (CentralSaleTaxNumber <> Nothing) Then
                CentralSaleTaxNumber = CentralSaleTaxNumber.ToString.Replace("'", "´")
            End If
            If (LBTNumber <> Nothing) Then
                LBTNumber = LBTNumber.ToString.Replace("'", "´")
            End If
            If (PAN <> Nothing) Then
                PAN = PAN.ToString.Replace("'", "´")
            End If
            If (CompanyAutoID <> Nothing) Then
                CompanyAutoID = CompanyAutoID.ToString.Replace("'", "´")
            End If
            If (AuthenticationSignature <> Nothing) Then
                AuthenticationSignature = AuthenticationSignature.ToString.Replace("'", "´")
            End If

            Dim strSQL As String = Nothing

            ' Both Nothing and "" count as no key here, because VB compares strings that way.
            If (PropertyID = Nothing) Then
                If (NewKeyID = Nothing) Then
                    ' Without a supplied key, a new GUID string (36 characters, e.g. "3f2a…-…")
                    ' becomes the key and is left on the object once the row is stored. Calling
                    ' Update again then changes that same row.
                    PropertyID = Guid.NewGuid().ToString
                Else
                    PropertyID = NewKeyID.Replace("'", "´")
                End If

                ' Properties that are Nothing are written as empty strings rather than NULL.
                ' IsDeleted is joined with &, so it appears as the quoted text True or False, for
                ' example ...,'False').
                strSQL = "INSERT INTO [tblProperty](PropertyID,PropertyTitle,PrintTitle,PropertyAddress,City,Zipcode,Telephones,MobileNumber,EMail,WebsiteURL,ContactPerson,ContactPersonDesignation,ContactPersonPhone,ContactPersonEmail,VATNumber,LTNumber,SaleTaxNumber,STNumber,CentralSaleTaxNumber,LBTNumber,PAN,CompanyAutoID,AuthenticationSignature,IsDeleted) VALUES('" + PropertyID + "','" + PropertyTitle + "','" + PrintTitle + "','" + PropertyAddress + "','" + City + "','" + Zipcode + "','" + Telephones + "','" + MobileNumber + "','" + EMail + "','" + WebsiteURL + "','" + ContactPerson + "','" + ContactPersonDesignation + "','" + ContactPersonPhone + "','" + ContactPersonEmail + "','" + VATNumber + "','" + LTNumber + "','" + SaleTaxNumber + "','" + STNumber + "','" + CentralSaleTaxNumber + "','" + LBTNumber + "','" + PAN + "','" + CompanyAutoID + "','" + AuthenticationSignature + "','" & IsDeleted & "')"
            Else
                ' The row is located by PropertyID, and the SET list writes PropertyID back with
                ' its own value, so the key never changes on this path. Every column is
                ' overwritten, including IsDeleted. Saving an object that was loaded before a
                ' Delete therefore writes IsDeleted='False' over the flag.
                strSQL = "UPDATE [tblProperty] SET PropertyID='" + PropertyID + "',PropertyTitle='" + PropertyTitle + "',PrintTitle='" + PrintTitle + "',PropertyAddress='" + PropertyAddress + "',City='" + City + "',Zipcode='" + Zipcode + "',Telephones='" + Telephones + "',MobileNumber='" + MobileNumber + "',EMail='" + EMail + "',WebsiteURL='" + WebsiteURL + "',ContactPerson='" + ContactPerson + "',ContactPersonDesignation='" + ContactPersonDesignation + "',ContactPersonPhone='" + ContactPersonPhone + "',ContactPersonEmail='" + ContactPersonEmail + "',VATNumber='" + VATNumber + "',LTNumber='" + LTNumber + "',SaleTaxNumber='" + SaleTaxNumber + "',STNumber='" + STNumber + "',CentralSaleTaxNumber='" + CentralSaleTaxNumber + "',LBTNumber='" + LBTNumber + "',PAN='" + PAN + "',CompanyAutoID='" + CompanyAutoID + "',AuthenticationSignature='" + AuthenticationSignature + "',IsDeleted='" & IsDeleted & "' WHERE PropertyID = '" + PropertyID + "'"
            End If
            DB.Execute(strSQL, True)
        Catch ex As Exception
            ' Clears the key that was assigned for a failed insert, so that retrying Update
            ' inserts again instead of updating a row that was never created. The error is then
            ' reported and rethrown, unlike in the constructors.
            If IsInsert Then PropertyID = Nothing
            ShowError(Err())
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Soft-deletes by key: the row stays in tblProperty with IsDeleted=1, which hides it from the
    ''' key constructor. It acts on the KeyAutoID argument, not on this object's PropertyID, and it
    ''' leaves this object's IsDeleted unchanged. There is no Try here, so database errors reach the
    ''' caller.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        Dim strSQL As String = "UPDATE tblProperty SET IsDeleted=1 WHERE PropertyID = '" + Replace(KeyAutoID, "'", "''") + "'"
        DB.Execute(strSQL, True)
    End Sub
#End Region

End Class
