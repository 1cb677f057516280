Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets

''' <summary>Starts the SQL Server stand-in on a free port and a new database made from the shipped script and signs in the administrator.</summary>
Public Class ServerFixture
    Implements IDisposable
    Public Shared ReadOnly Root As String = FindRoot()
    Private _Server As Process
    Private _Database As String = Path.Combine(Path.GetTempPath(), "dravonix-test-" & Guid.NewGuid.ToString & ".db")

    Private Shared Function FindRoot() As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(Folder, "stubs"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Folder
    End Function

    Public Sub New()
        Dim Free As New TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        DB.ConnectionString = "Data Source=127.0.0.1," & Port & ";Initial Catalog=DravoNix;User ID=sa;Password=DravoNix;Encrypt=False;Pooling=False"
        _Server = Process.Start(New ProcessStartInfo("mono", String.Join(" ", Path.Combine(Root, "stubs/SqlServer/bin/Debug/net48/SqlServer.exe"), Port, _Database, Path.Combine(Root, "src/Database/DravoNix.sql"))) With {.UseShellExecute = False})
        For Attempt As Integer = 1 To 100
            Try
                Using Client As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        CurrentUser.SignIn(DLLObjects.UserInfo.Find("admin", "admin"))
        ApplicationEssential.MyTodaysDate = DB.GetDateTime(0)
        ' The objects StartApplication makes before the board opens.
        GetType(DefaultModule).GetMethod("InitilizationObjects", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Server.HasExited Then _Server.Kill()
        _Server.WaitForExit()
        File.Delete(_Database)
    End Sub
End Class

<CollectionDefinition("Server")>
Public Class ServerCollection
    Implements ICollectionFixture(Of ServerFixture)
End Class

''' <summary>Answers the dialogs a call opens: each modal form is handed to Answer (by default closed) and its texts noted.</summary>
Public Module Dialogs
    ''' <summary>The board's tile of the room, looked for from the first page on with the board's arrows: a panel holds only the tiles that fit it.</summary>
    Public Function Tile(ByVal Board As frmOccupancy, ByVal Room As String) As Label
        For Page As Integer = 1 To 5
            ClickOn(Board.lblPrevious)
        Next
        For Page As Integer = 1 To 5
            Dim Found As Label = Board.pnlMain.Controls.OfType(Of Label).FirstOrDefault(Function(L) L.Tag IsNot Nothing AndAlso L.Text.Contains(vbCrLf & Room & vbCrLf))
            If Found IsNot Nothing Then Return Found
            ClickOn(Board.lblNext)
        Next
        Return Nothing
    End Function

    Public Function WhileShowing(ByVal Body As Action, Optional ByVal Answer As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Ticker As New Timer With {.Interval = 150}
        ' A form's Load may pump messages (the wait box does), so the dialog is answered only once Mono marks it loaded.
        Dim Loaded = GetType(Form).GetField("is_loaded", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AddHandler Ticker.Tick, Sub()
                                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
                                    If Dialog Is Nothing OrElse Not CBool(Loaded.GetValue(Dialog)) Then Exit Sub
                                    Ticker.Stop()
                                    Seen.Add(Dialog.Text & ": " & String.Join(" ", AllControls(Dialog).OfType(Of Label).Select(Function(L) L.Text)))
                                    If Answer Is Nothing Then Dialog.Close() Else Answer(Dialog)
                                    Ticker.Start()
                                End Sub
        Ticker.Start()
        Try
            Body()
        Finally
            Ticker.Dispose()
        End Try
        Return Seen
    End Function

    Public Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(AllControls(C)))
    End Function

    ''' <summary>Clicks (or with Handler "OnDoubleClick", double-clicks) a control the way the mouse does (labels have no PerformClick).</summary>
    Public Sub ClickOn(ByVal Target As Control, Optional ByVal Handler As String = "OnClick")
        GetType(Control).GetMethod(Handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>Double-clicks a grid cell as the mouse does: the cell becomes current, then the grid's CellDoubleClick runs.</summary>
    Public Sub DoubleClickCell(ByVal Cell As DataGridViewCell)
        Cell.DataGridView.CurrentCell = Cell
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Cell.DataGridView, {New DataGridViewCellEventArgs(Cell.ColumnIndex, Cell.RowIndex)})
    End Sub

    ''' <summary>A key pressed on the control (its KeyDown handler, as KeyPreview gives it to a form).</summary>
    Public Sub Press(ByVal Target As Control, ByVal KeyData As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {New KeyEventArgs(KeyData)})
    End Sub

    ''' <summary>Fills the dialog's text boxes in order.</summary>
    Public Sub TypeInto(ByVal Dialog As Form, ByVal ParamArray Texts() As String)
        Dim Boxes = AllControls(Dialog).OfType(Of TextBox).ToList
        For I As Integer = 0 To Texts.Length - 1
            Boxes(I).Text = Texts(I)
        Next
    End Sub

    ''' <summary>Clicks the first button of the dialog whose text starts with Caption.</summary>
    Public Sub Click(ByVal Dialog As Form, ByVal Caption As String)
        AllControls(Dialog).OfType(Of Button).First(Function(B) B.Text.StartsWith(Caption)).PerformClick()
    End Sub
End Module
