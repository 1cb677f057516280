' Acts as the application's dashboard. At construction it applies the skin to its own controls,
' and on load it shows today's date taken from the database. Clicking its labels and pictures
' opens other forms, and so do a few shortcut keys. Each launcher creates a new form instance and
' blocks on ShowDialog until that form closes, so nothing carries over between openings. Shortcut
' keys reuse the click handlers where they can; for example, F8 calls the services click handler
' directly.
Imports LiveLineD20

Public Class frmDashBoard

#Region "Variables"
    ''' <summary>
    ''' Filled once in DashBoardLoad from the database and used only to format the date label.
    ''' </summary>
    Private _MyDate As Date
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ApplySkin()

    End Sub

#Region "Dashboard - Load and Skin Applying"
    ''' <summary>
    ''' Called from the constructor after InitializeComponent, because the panel, title and logo
    ''' controls it styles must already exist.
    ''' </summary>
    Private Sub ApplySkin()
        DLLObjects.Skin.SkinForm(Me)
        DLLObjects.Skin.SkinPanel(pnlMain, Nothing)
        DLLObjects.Skin.SkinTitle(lblTitle, Nothing)
        DLLObjects.Skin.SkinLogo(picLogo)
    End Sub
    Private Sub DashBoardLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The date comes from the DB object rather than the local clock, so the label follows
            ' the database's day.
            _MyDate = DLLObjects.DB.GetDateTime(0)

            lblTodaysDate.Text = LiveLine20Functions.FormatText(_MyDate, LiveLine20Functions.FormatType.MediumDate, 0)

        Catch ex As Exception
            ' Passes the VB Err object, which the Catch also fills, rather than ex.
            LiveLine20Functions.ShowError(Err)

        End Try
    End Sub
#End Region

#Region "Dashboard - Keyboard Operation"
    Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Declaring variables for rendering the keys
            Dim CtrlPress As Boolean = e.Control       'Control buttton option
            Dim ShiftPress As Boolean = e.Shift        'Shift Button option
            Dim MyFrameWorkManagementStudio As LiveLineD20.LiveLineFrameWorkManagementStudio

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'If the user presses [Ctrl+Q] - Close application
            'If the user presses [Ctrl+SHIFT+F1]  - Framework Management Studio Requires Authentication
            Dim _FWManagementStudio As Boolean = False
            ' e.Control and e.Shift are true whenever those keys are held, so Ctrl+Shift+Alt still
            ' sets the flag.
            If (CtrlPress And ShiftPress) Then _FWManagementStudio = True

            Select Case e.KeyCode
                ' VB treats True as -1 (all bits set) in And, so this expression is Keys.Q when
                ' Ctrl is the only modifier and 0 otherwise. For example, Ctrl+Q gives 81 And -1 =
                ' 81, which matches KeyCode Q. Ctrl+Shift+Q gives 81 And 0 = 0, which matches no
                ' real key.
                Case Keys.Q And (e.Modifiers = Keys.Control)
                    Me.Close()

                ' The same And trick applies here, so F1 matches only when Ctrl and Shift are
                ' held. The studio opens only if AskSAAuthentication returns True; otherwise the
                ' handler exits without showing it.
                Case Keys.F1 And _FWManagementStudio
                    If Not LiveLine20Functions.AskSAAuthentication() Then Exit Sub
                    MyFrameWorkManagementStudio = New LiveLineD20.LiveLineFrameWorkManagementStudio
                    MyFrameWorkManagementStudio.ShowDialog()

                ' No modifier is checked, so Ctrl+F8 or Shift+F8 also opens services. Nothing is
                ' passed because ServicesSetup reads neither argument.
                Case Keys.F8
                    ServicesSetup(Nothing, Nothing)

            End Select

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
#End Region

#Region "Dashboard - Loader Functions"
    Private Sub frmReservationLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservation.Click
        Dim frm As New frmReservation(Nothing, False, Date.MinValue, 99999999, "-", 1, AppENUMS.ReservationType.None)
        frm.ShowDialog()
    End Sub

    Private Sub frmRoomSetupLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRoomSetup.Click
        Dim frm As New frmRoomSetup
        frm.ShowDialog()
    End Sub

    Private Sub ReservationChart(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservationChart.Click
        Dim frm As New frmReservationChart(False)
        frm.ShowDialog()
    End Sub
    Private Sub AboutForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAbout.Click
        Dim frmAbout As New LiveLineD20.About
        frmAbout.ShowDialog()
    End Sub
    Private Sub ReservationList(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReservationLookup.Click
        Dim frmRLookUp As New frmReservationLookUp(-1, Date.MinValue)
        frmRLookUp.ShowDialog()
    End Sub
    ''' <summary>
    ''' From here on, each launcher wraps creation and ShowDialog in Try, so an error raised there
    ''' is reported through ShowError instead of leaving the handler.
    ''' </summary>
    Private Sub RoomAssignment(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRoomAssignment.Click
        Try
            Dim frm As New frmAssignRoom
            frm.ShowDialog()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub ServicesSetup(ByVal sender As Object, ByVal e As System.EventArgs) Handles picServicesSetup.Click
        Try
            Dim frmServices As New frmServices
            frmServices.ShowDialog()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub Occupancy(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOccupancy.Click
        Try
            Dim frmO As New frmOccupancy
            frmO.ShowDialog()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub
    Private Sub ShowProperty(ByVal sender As Object, ByVal e As System.EventArgs) Handles picProperty.Click
        Try
            Dim frmP As New frmProperty
            frmP.ShowDialog()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    Private Sub ManageSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSettings.Click
        Try
            Dim frmGSettings As New frmGlobalSettings
            frmGSettings.ShowDialog()
        Catch ex As Exception
            LiveLine20Functions.ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the Ctrl+Q shortcut.
    ''' </summary>
    Private Sub CloseApplication(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
#End Region

End Class
