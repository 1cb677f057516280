' Stand-in for the vendor framework LiveLineD20 (module DLLObjects): the shared objects the program
' uses, the stored query texts, the dialog result codes, and the sign-in stand-ins (Login,
' Authentication) that check a user name and password against the users table of the database.
Imports System.IO

Public Module DLLObjects
    Public CloseApplication As Boolean = False
    Public DB As New SqlDatabase
    Public CurrentUser As New UserInfo
    Public Skin As New SkinManager
    Public ApplicationInfo As New AppInfo
    Public Prompts As New PromptTags

    ''' <summary>0 is a declined or cancelled dialog, 3 a confirmed one.</summary>
    Public Enum MyReturnType
        NONE = 0
        CANCEL = 0
        Cancelled = 0
        CANCEL_BUTTON_PRESSED = 0
        No = 0
        No_Button = 0
        No_Cancel = 0
        NOACTION = 0
        FAIL = 0
        OK = 3
        Ok_Button = 3
        MsgButton2 = 3
        Permitted = 3
        SUCCESS = 3
        DONE = 3
        Save = 3
        HASACTION = 3
        REFRESH_CLOSE = 3
        NEW_CONTACT = 3
    End Enum

    Public Class AppInfo
        Public ApplicationAutoID As String = "APP-0001"
    End Class

    Public Class LoginDetails
        Public AuthenticationSignature As String
    End Class

    ''' <summary>The signed-in user, read from ST_Users and ST_UserRights.</summary>
    Public Class UserInfo
        Public UserInfoAutoID As String
        Public UserTitle As String
        Public LocationID As String
        Public OrganizationID As String
        Public IsAdmin As Boolean
        Public IsSuperAdmin As Boolean
        Public IsLoggedIn As Boolean
        Public LoginInfo As New LoginDetails
        Private _Rights As New List(Of Integer)

        ''' <summary>Finds an active user with this name and password; Nothing when there is none.</summary>
        Public Shared Function Find(ByVal UserName As String, ByVal Password As String) As DataRow
            Dim DT As DataTable = DB.Run("SELECT * FROM ST_Users WHERE UserName=@p0 AND Password=@p1 AND IsDeleted=0", UserName, Password)
            If DT.Rows.Count = 0 Then Return Nothing
            Return DT.Rows(0)
        End Function

        Public Shared Function HasRight(ByVal User As DataRow, ByVal AccessRightID As Integer) As Boolean
            If User("IsSuperAdmin") Then Return True
            Return DB.Run("SELECT COUNT(*) FROM ST_UserRights WHERE UserInfoAutoID=@p0 AND AccessRightID=@p1 AND IsDeleted=0", User("UserInfoAutoID"), AccessRightID).Rows(0)(0) > 0
        End Function

        Public Sub SignIn(ByVal User As DataRow)
            UserInfoAutoID = User("UserInfoAutoID")
            UserTitle = User("UserTitle")
            LocationID = User("LocationID")
            OrganizationID = User("OrganizationID")
            IsAdmin = User("IsAdmin")
            IsSuperAdmin = User("IsSuperAdmin")
            LoginInfo.AuthenticationSignature = User("UserName") & "@" & Environment.MachineName
            _Rights.Clear()
            For Each R As DataRow In DB.Run("SELECT AccessRightID FROM ST_UserRights WHERE UserInfoAutoID=@p0 AND IsDeleted=0", UserInfoAutoID).Rows
                _Rights.Add(R(0))
            Next
            IsLoggedIn = True
        End Sub

        Public Function CheckAccessRight(ByVal AccessRightID As Integer) As Boolean
            Return IsSuperAdmin OrElse _Rights.Contains(AccessRightID)
        End Function

        Public Sub Logout()
            IsLoggedIn = False
            _Rights.Clear()
        End Sub
    End Class

    ''' <summary>Texts of ST_Prompts by separator (category) and value.</summary>
    Public Class PromptTags
        Public Function GetTag(ByVal Value As Object, ByVal Category As Integer) As String
            Dim DT As DataTable = DB.Run("SELECT PromptTag FROM ST_Prompts WHERE PromptSeparator=@p0 AND PromptValue=@p1 AND IsDeleted=0", Category, CInt(Value))
            If DT.Rows.Count = 0 Then Return ""
            Return DT.Rows(0)(0).ToString
        End Function
    End Class

    ''' <summary>The stored query texts, read from Database/Queries.sql beside the program.</summary>
    Public Class LoadQuery
        Public Enum Query
            GetYTD = 53
        End Enum

        Private Shared _Texts As Dictionary(Of Integer, String)

        Public Shared Function GetQuery(ByVal QueryID As Integer) As String
            If _Texts Is Nothing Then
                Dim Texts As New Dictionary(Of Integer, String)
                Dim ID As Integer = -1
                For Each Line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "Queries.sql"))
                    If Line.StartsWith("--#") Then
                        ID = CInt(Line.Substring(3).Split(" "c)(0))
                        Texts(ID) = ""
                    ElseIf ID >= 0 Then
                        Texts(ID) &= Line & vbCrLf
                    End If
                Next
                _Texts = Texts
            End If
            Return _Texts(QueryID)
        End Function
    End Class

    ''' <summary>The user name and password form both sign-in stand-ins show; Accept gets the user found, or Nothing.</summary>
    Public MustInherit Class CredentialsForm
        Inherits Form
        Private txtUser As New TextBox With {.Left = 110, .Width = 160}
        Private txtPassword As New TextBox With {.Left = 110, .Width = 160, .UseSystemPasswordChar = True}
        Protected lblStatus As New Label With {.Left = 10, .Width = 270, .ForeColor = Color.Red}

        Protected Sub New(ByVal Title As String, ByVal Message As String, ByVal ButtonText As String)
            Text = Title
            Dim Top As Integer = If(Message = "", 20, 40)
            ClientSize = New Size(290, Top + 125)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            txtUser.Top = Top
            txtPassword.Top = Top + 30
            lblStatus.Top = Top + 60
            Dim btnOK As New Button With {.Text = ButtonText, .Left = 110, .Top = Top + 85}
            Dim btnCancel As New Button With {.Text = "Cancel", .Left = 195, .Top = Top + 85, .DialogResult = DialogResult.Cancel}
            AddHandler btnOK.Click, Sub()
                                        Try
                                            Accept(UserInfo.Find(txtUser.Text.Trim, txtPassword.Text))
                                        Catch ex As Exception
                                            ShowError(Err)
                                        End Try
                                    End Sub
            Controls.AddRange(New Control() {New Label With {.Text = Message, .Left = 10, .Top = 12, .Width = 270, .Visible = Message <> ""},
                New Label With {.Text = "User Name", .Left = 10, .Top = Top + 3}, New Label With {.Text = "Password", .Left = 10, .Top = Top + 33},
                txtUser, txtPassword, lblStatus, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        Protected MustOverride Sub Accept(ByVal User As DataRow)
    End Class

    ''' <summary>Sign-in form: user name and password; closing it leaves the user signed out.</summary>
    Public Class Login
        Inherits CredentialsForm

        Public Sub New(ByVal Locked As Boolean)
            MyBase.New("Login", "", "Login")
        End Sub

        Protected Overrides Sub Accept(ByVal User As DataRow)
            If User Is Nothing Then
                lblStatus.Text = "Wrong user name or password."
                Exit Sub
            End If
            CurrentUser.SignIn(User)
            Close()
        End Sub
    End Class

    ''' <summary>Asks for a user who holds the right (or a super admin) to permit an action.</summary>
    Public Class Authentication
        Inherits CredentialsForm
        Public Enum AppModuleName
            DRAVONIX_SPLITRESERVATION = 1001
        End Enum

        Public Class MyResults
            Public ReturnType As MyReturnType = MyReturnType.Cancelled
        End Class

        Private _Results As New MyResults
        Private _AccessRightID As Integer
        Private _AdminRequired As Boolean

        Public Sub New(ByVal AccessRightID As Integer, ByVal AdminRequired As Boolean)
            MyBase.New("Authorization", "This action needs an authorized user.", "Permit")
            _AccessRightID = AccessRightID
            _AdminRequired = AdminRequired
        End Sub

        Public ReadOnly Property GetResults As MyResults
            Get
                Return _Results
            End Get
        End Property

        Protected Overrides Sub Accept(ByVal User As DataRow)
            If User Is Nothing OrElse Not UserInfo.HasRight(User, _AccessRightID) OrElse (_AdminRequired AndAlso Not User("IsAdmin")) Then
                lblStatus.Text = "Not permitted."
                Exit Sub
            End If
            _Results.ReturnType = MyReturnType.Permitted
            Close()
        End Sub
    End Class
End Module
