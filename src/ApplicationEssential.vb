' Starts the program by showing a splash dialog, then a single login dialog, and ends the process
' if no user is logged in. Otherwise it takes the working date from DB.GetDateTime(0), runs
' StartApplication, and logs the user out before ending. CheckAccessRight grants a right from the
' current user's own rights and falls back to an Authentication dialog.
Imports LiveLineD20
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions
Imports System.Windows.Forms
Module ApplicationEssential
#Region "Essential Declarations"
    Public SelectMyDate As LiveLineD20.SelectMyDate = New LiveLineD20.SelectMyDate("", False)
    Public MyTodaysDate As Date = Date.Now
#End Region

#Region "Main Code"
    Sub Main()
        Dim SplashObj As New LiveLineD20.Splash(True)
        SplashObj.TableName = "tblReservationM"
        SplashObj.DemoCount = 3000
        Try
            SplashObj.ShowDialog()
        Catch
            ShowError(Err)
        Finally
            SplashObj = Nothing
        End Try
        Dim Log As LiveLineD20.Login
        ' Acts as an If: End stops the process, so the body never repeats.
        While DLLObjects.CloseApplication = True
            End
        End While
        ' Both branches below leave the loop, so the login dialog is shown only once.
        While True
            Log = New LiveLineD20.Login(False)
            Log.ShowDialog()
            Log = Nothing
            If DLLObjects.CurrentUser.IsLoggedIn = False Then
                End
            Else
                MyTodaysDate = DB.GetDateTime(0)
                Exit While
            End If
        End While
        StartApplication()
        While True
            CurrentUser.Logout()
            Exit While
        End While
        End
    End Sub

#End Region

#Region "Reservation Related Functions"
    ''' <summary>
    ''' An admin-only right held by a non-admin falls through to the dialog. With
    ''' SuppressedAuthentication set, it returns False there instead, and any exception is shown and
    ''' also yields False.
    ''' </summary>
    Public Function CheckAccessRight(ByVal AccessRightID As AppENUMS.AccessRights, Optional ByVal AdminLoginRequired As Boolean = False, Optional ByVal SuppressedAuthentication As Boolean = False) As Boolean
        Dim MyResults As Authentication.MyResults
        Try
            If CurrentUser.IsSuperAdmin Then Return True
            If CurrentUser.CheckAccessRight(AccessRightID) = True Then
                If AdminLoginRequired = True Then
                    If CurrentUser.IsAdmin Then Return True
                Else
                    Return True
                End If
            End If
            If SuppressedAuthentication Then Return False
            Dim Auth As Authentication = New Authentication(AccessRightID, False)
            Auth.ShowDialog()
            MyResults = Auth.GetResults
            If MyResults.ReturnType = MyReturnType.Permitted Then Return True
        Catch ex As Exception
            ShowError(Err)
        End Try
        Return False
    End Function
#End Region
End Module
