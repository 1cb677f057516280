' Stand-in for the dialogs of a vendor UI framework that cannot be had: plain WinForms dialogs built in code
' (no designer files), with only the public shapes the program calls. Results use DLLObjects.MyReturnType:
' OK (3) when confirmed or selected, CANCEL (0) when declined, cancelled or closed.
Imports System.IO

Friend Module DialogParts
    ' Sizes and frames a code-built dialog and puts an OK button (and a Cancel button unless cancelText is Nothing)
    ' at its bottom right; returns the OK button. Cancel closes the dialog and leaves its result at 0.
    Function DialogFrame(f As Form, title As String, w As Integer, h As Integer, Optional okText As String = "OK", Optional cancelText As String = "Cancel") As Button
        f.Text = title : f.ClientSize = New Size(w, h) : f.StartPosition = FormStartPosition.CenterScreen
        f.FormBorderStyle = FormBorderStyle.FixedDialog : f.MaximizeBox = False : f.MinimizeBox = False : f.ShowInTaskbar = False
        Dim ok As New Button With {.Text = okText, .Bounds = New Rectangle(w - 176, h - 36, 80, 26)}
        f.Controls.Add(ok) : f.AcceptButton = ok
        If cancelText Is Nothing Then
            ok.Left = w - 88 : f.CancelButton = ok
        Else
            Dim c As New Button With {.Text = cancelText, .Bounds = New Rectangle(w - 88, h - 36, 80, 26), .DialogResult = DialogResult.Cancel}
            f.Controls.Add(c) : f.CancelButton = c
        End If
        Return ok
    End Function

    ' A read-only, whole-row-selecting grid.
    Function DialogGrid(f As Form, bounds As Rectangle) As DataGridView
        Dim g As New DataGridView With {.Bounds = bounds, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        f.Controls.Add(g)
        Return g
    End Function

    ' One labelled TextBox per caption, one under the other, on a form w wide.
    Function DialogFields(f As Form, w As Integer, ParamArray captions() As String) As TextBox()
        Dim boxes(captions.Length - 1) As TextBox
        For i = 0 To captions.Length - 1
            f.Controls.Add(New Label With {.Text = captions(i), .Bounds = New Rectangle(10, 15 + 30 * i, 120, 20)})
            boxes(i) = New TextBox With {.Bounds = New Rectangle(134, 12 + 30 * i, w - 144, 22)}
            f.Controls.Add(boxes(i))
        Next
        Return boxes
    End Function

    ' A settings dialog whose values are the lines of a text file beside the program, in the order of the captions.
    Sub SettingsDialog(f As Form, title As String, fileName As String, ParamArray captions() As String)
        Dim path = IO.Path.Combine(Application.StartupPath, fileName)
        Dim boxes = DialogFields(f, 380, captions)
        If File.Exists(path) Then
            Dim lines = File.ReadAllLines(path)
            For i = 0 To Math.Min(lines.Length, boxes.Length) - 1 : boxes(i).Text = lines(i) : Next
        End If
        Dim ok = DialogFrame(f, title, 380, 30 * boxes.Length + 56, "Save")
        AddHandler ok.Click, Sub()
                                 File.WriteAllLines(path, boxes.Select(Function(b) b.Text.Trim()).ToArray())
                                 f.Close()
                             End Sub
    End Sub
End Module

Public Class MessageBox2
    Inherits Form

    Public Enum MessageIcons
        Success = 0
        CheckMark = 0
        Information = 1
        INFO = 1
        Icon_Information = 1
        Question = 2
        Help = 2
        alert = 3
        miAlert = 3
        Exclamation = 4
        ExclamationMark = 4
        Warning = 4
    End Enum

    Private Result As DLLObjects.MyReturnType = DLLObjects.MyReturnType.CANCEL
    Private ReadOnly Clock As New Timer

    ' Owner: callers pass Nothing; the dialog is owned by the active window.
    Sub New(Message As Object, Title As String, Optional Icon As MessageIcons = MessageIcons.Information, Optional Beep As Boolean = False,
            Optional TimeOut As Integer = 0, Optional Owner As Object = Nothing, Optional AskConfirmation As Boolean = False)
        Dim icons = {SystemIcons.Information, SystemIcons.Information, SystemIcons.Question, SystemIcons.Error, SystemIcons.Warning}
        Controls.Add(New PictureBox With {.Bounds = New Rectangle(14, 16, 32, 32), .Image = icons(Icon).ToBitmap()})
        Dim lbl As New Label With {.Location = New Point(58, 22), .Text = Convert.ToString(Message)}
        lbl.Size = New Size(364, TextRenderer.MeasureText(lbl.Text, lbl.Font, New Size(360, 0), TextFormatFlags.WordBreak).Height + 4)
        Controls.Add(lbl)
        Dim ask = AskConfirmation OrElse Icon = MessageIcons.Question
        Dim ok = DialogFrame(Me, Title, 440, Math.Max(lbl.Height, 32) + 80, If(ask, "Yes", "OK"), If(ask, "No", Nothing))
        AddHandler ok.Click, AddressOf Confirm
        If Beep Then Microsoft.VisualBasic.Beep()
        If TimeOut > 0 Then
            Clock.Interval = TimeOut * 1000
            AddHandler Clock.Tick, Sub() Close()
            Clock.Start()
        End If
        AddHandler FormClosed, Sub() Clock.Dispose()
    End Sub

    Private Sub Confirm(sender As Object, e As EventArgs)
        Result = DLLObjects.MyReturnType.OK
        Close()
    End Sub

    Public ReadOnly Property GetResults As DLLObjects.MyReturnType
        Get
            Return Result
        End Get
    End Property
End Class

Public Class ShowChoice
    Inherits Form

    Public Enum FORM_MODE
        GENERAL = 0
        [SELECT] = 1
        MODE_FILTER = 2
        NO_SELECTION = 3
        SINGLE_INPUT_MODE = 4
        Activated = 5
        Deactivated = 6
    End Enum

    Public Class MyResults
        Public ReturnType As DLLObjects.MyReturnType
        Public ReturnValue As Object
        Public ReturnTitle As String
    End Class

    Private ReadOnly Result As New MyResults
    Private ReadOnly List As New ListBox With {.Bounds = New Rectangle(8, 8, 304, 300), .IntegralHeight = False}
    Private ReadOnly Rows As DataRow()
    Private ReadOnly ValueColumn As String

    ' Mode and the six optional arguments: callers pass them in every combination and what they select cannot be
    ' told from their use, so every mode shows the same list.
    Sub New(Title As String, Mode As FORM_MODE, Data As DataTable, ValueMember As String, DisplayMember As String,
            Optional Flag1 As Boolean = False, Optional Flag2 As Boolean = False, Optional Arg3 As Object = Nothing,
            Optional Flag4 As Boolean = False, Optional Arg5 As Object = Nothing, Optional Arg6 As Object = Nothing)
        ValueColumn = ValueMember
        Rows = Data.Select()
        For Each r In Rows
            List.Items.Add(Convert.ToString(r(DisplayMember)))
        Next
        If List.Items.Count > 0 Then List.SelectedIndex = 0
        Controls.Add(List)
        AddHandler List.DoubleClick, AddressOf Confirm
        AddHandler DialogFrame(Me, Title, 320, 352).Click, AddressOf Confirm
    End Sub

    Private Sub Confirm(sender As Object, e As EventArgs)
        If List.SelectedIndex < 0 Then Return
        Result.ReturnType = DLLObjects.MyReturnType.OK
        Result.ReturnValue = Rows(List.SelectedIndex)(ValueColumn)
        Result.ReturnTitle = List.SelectedItem.ToString()
        Close()
    End Sub

    Public ReadOnly Property GetResults As MyResults
        Get
            Return Result
        End Get
    End Property
End Class

Public Class ShowSearch
    Inherits Form

    Public Class MyResults
        Public ReturnType As DLLObjects.MyReturnType
        Public ReturnColumnID As String
        Public ReturnColumnValue1 As String
        Public ReturnColumnValue2 As String
    End Class

    Private ReadOnly Result As New MyResults
    Private ReadOnly Search As New TextBox With {.Bounds = New Rectangle(8, 8, 464, 22)}
    Private ReadOnly Grid As DataGridView
    Private ReadOnly View As DataView
    Private ReadOnly IDCol, Col1, Col2 As String

    ' Flag: callers pass True or False; what it selects cannot be told from their use, so it is unused.
    Sub New(Title As String, Data As DataTable, Header1 As String, Header2 As String, IDColumn As String, Column1 As String,
            Column2 As String, Optional Flag As Boolean = False, Optional SearchText As String = Nothing)
        IDCol = IDColumn : Col1 = Column1 : Col2 = Column2
        View = New DataView(Data)
        Controls.Add(Search)
        Grid = DialogGrid(Me, New Rectangle(8, 36, 464, 320))
        Grid.AutoGenerateColumns = False
        Grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = Header1, .DataPropertyName = Column1})
        Grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = Header2, .DataPropertyName = Column2})
        Grid.DataSource = View
        AddHandler Search.TextChanged, AddressOf Filter
        AddHandler Grid.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then Confirm(s, e)
        AddHandler Grid.KeyDown, Sub(s, e)
                                     If e.KeyCode <> Keys.Enter Then Return
                                     e.SuppressKeyPress = True
                                     Confirm(s, e)
                                 End Sub
        AddHandler DialogFrame(Me, Title, 480, 400).Click, AddressOf Confirm
        Search.Text = SearchText
    End Sub

    ' Rows whose first or second column contains the search text; wildcard characters are dropped, quotes doubled.
    Private Sub Filter(sender As Object, e As EventArgs)
        Dim t = Search.Text.Trim()
        For Each c In {"*", "%", "[", "]"}
            t = t.Replace(c, "")
        Next
        t = t.Replace("'", "''")
        View.RowFilter = If(t = "", "", String.Format("Convert([{0}], 'System.String') LIKE '%{2}%' OR Convert([{1}], 'System.String') LIKE '%{2}%'", Col1, Col2, t))
    End Sub

    Private Sub Confirm(sender As Object, e As EventArgs)
        If Grid.CurrentRow Is Nothing Then Return
        Dim r = CType(Grid.CurrentRow.DataBoundItem, DataRowView)
        Result.ReturnType = DLLObjects.MyReturnType.OK
        Result.ReturnColumnID = r(IDCol).ToString()
        Result.ReturnColumnValue1 = r(Col1).ToString()
        Result.ReturnColumnValue2 = r(Col2).ToString()
        Close()
    End Sub

    Public ReadOnly Property GetResults As MyResults
        Get
            Return Result
        End Get
    End Property
End Class

Public Class NumericInputBox
    Inherits Form

    Public Class MyResults
        Public ReturnType As DLLObjects.MyReturnType
        Public ReturnValue As Double
    End Class

    Private ReadOnly Result As New MyResults
    Private ReadOnly Box As New TextBox With {.Bounds = New Rectangle(12, 34, 256, 22), .TextAlign = HorizontalAlignment.Right}

    ' Owner: callers pass Nothing; the dialog is owned by the active window.
    Sub New(Caption As Object, DefaultValue As Object, Optional Owner As Object = Nothing)
        Controls.Add(New Label With {.Bounds = New Rectangle(12, 10, 256, 20), .Text = Convert.ToString(Caption)})
        Box.Text = Convert.ToString(DefaultValue)
        Controls.Add(Box)
        AddHandler DialogFrame(Me, Convert.ToString(Caption), 280, 106).Click, AddressOf Confirm
    End Sub

    Private Sub Confirm(sender As Object, e As EventArgs)
        If Not IsNumeric(Box.Text) Then Box.Focus() : Box.SelectAll() : Return
        Result.ReturnType = DLLObjects.MyReturnType.OK
        Result.ReturnValue = CDbl(Box.Text)
        Close()
    End Sub

    Public ReadOnly Property GetResults As MyResults
        Get
            Return Result
        End Get
    End Property
End Class

Public Class SingleLineInput
    Inherits Form

    Public Class MyResults
        Public ReturnString As String
    End Class

    Private ReadOnly Result As New MyResults
    Private ReadOnly Box As New TextBox With {.Bounds = New Rectangle(12, 34, 336, 22)}

    Sub New(Caption As String)
        Controls.Add(New Label With {.Bounds = New Rectangle(12, 10, 336, 20), .Text = Caption})
        Controls.Add(Box)
        AddHandler DialogFrame(Me, Caption, 360, 106).Click, Sub()
                                                                  Result.ReturnString = Box.Text
                                                                  Close()
                                                              End Sub
    End Sub

    Public ReadOnly Property GetResult As MyResults
        Get
            Return Result
        End Get
    End Property
End Class

Public Class Waiting
    Inherits Form

    Private ReadOnly Note As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .BorderStyle = BorderStyle.FixedSingle, .Text = "Please wait ..."}

    Sub New()
        FormBorderStyle = FormBorderStyle.None : StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(280, 60) : ShowInTaskbar = False : TopMost = True
        Controls.Add(Note)
    End Sub

    Public WriteOnly Property SetMessage As String
        Set(value As String)
            Note.Text = value
        End Set
    End Property

    ' Shows the form (not modal) with the message, or hides it.
    Sub ShowMessage(Display As Boolean, Message As String)
        If Not Display Then Hide() : Return
        If Message IsNot Nothing Then Note.Text = Message
        Show() : BringToFront() : Refresh()
        Application.DoEvents()
    End Sub
End Class

Friend Class DatePicker
    Inherits Form

    ' True when the user confirmed a date other than Value, which then holds it.
    Shared Function Pick(ByRef Value As Date) As Boolean
        Using f As New DatePicker
            Dim cal As New MonthCalendar With {.Location = New Point(8, 8), .MaxSelectionCount = 1}
            If Value > cal.MinDate AndAlso Value < cal.MaxDate Then cal.SetDate(Value)
            f.Controls.Add(cal)
            DialogFrame(f, "Select Date", Math.Max(cal.Width + 16, 200), cal.Height + 56).DialogResult = DialogResult.OK
            If f.ShowDialog() <> DialogResult.OK OrElse cal.SelectionStart.Date = Value.Date Then Return False
            Value = cal.SelectionStart.Date
            Return True
        End Using
    End Function
End Class

Public Class About
    Inherits Form

    Sub New()
        Controls.Add(New Label With {.Bounds = New Rectangle(12, 12, 296, 50), .Text = Application.ProductName & vbCrLf & "Version " & Application.ProductVersion})
        DialogFrame(Me, "About " & Application.ProductName, 320, 104, "OK", Nothing)
    End Sub
End Class

Public Class AccessLog
    Inherits Form

    Sub New(KeyID As String, FormTitle As String, Caption As String)
        Controls.Add(New Label With {.Bounds = New Rectangle(8, 10, 464, 20), .Text = Caption})
        DialogGrid(Me, New Rectangle(8, 34, 464, 280)).DataSource =
            DB.Run("SELECT UserInfoAutoID, AuthenticationSignature, AccessDateTime FROM ST_AccessLog WHERE KeyID=@p0 ORDER BY AccessDateTime DESC", KeyID)
        DialogFrame(Me, FormTitle & " - Access Log", 480, 360, "Close", Nothing)
    End Sub
End Class

Public Class NoteID
    Inherits Form

    Private ReadOnly Key As String
    Private ReadOnly IsNew As Boolean
    Private ReadOnly Box As New TextBox With {.Bounds = New Rectangle(8, 8, 384, 220), .Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical}

    Sub New(KeyID As String, Caption As String)
        Key = KeyID
        Dim t = DB.Run("SELECT NoteText FROM ST_Notes WHERE KeyID=@p0", KeyID)
        IsNew = t.Rows.Count = 0
        If Not IsNew Then Box.Text = t.Rows(0)(0).ToString()
        Controls.Add(Box)
        AddHandler DialogFrame(Me, Caption, 400, 276, "Save").Click, AddressOf Save
    End Sub

    Private Sub Save(sender As Object, e As EventArgs)
        Try
            DB.Run(If(IsNew, "INSERT INTO ST_Notes (NoteText, UpdateDateTime, KeyID) VALUES (@p0, GETDATE(), @p1)",
                   "UPDATE ST_Notes SET NoteText=@p0, UpdateDateTime=GETDATE() WHERE KeyID=@p1"), Box.Text, Key)
            Close()
        Catch
            ShowError(Err)
        End Try
    End Sub
End Class

Public Class ContactsManager
    Inherits Form

    Private ReadOnly SubType As Integer
    Private ReadOnly Grid As DataGridView

    Sub New(SubType As Integer)
        Me.SubType = SubType
        Grid = DialogGrid(Me, New Rectangle(8, 8, 504, 300))
        LoadContacts()
        AddHandler DialogFrame(Me, "Contacts", 520, 352, "Add ...", "Close").Click, AddressOf AddContact
    End Sub

    Private Sub LoadContacts()
        Grid.DataSource = DB.Run("SELECT MembershipNumber, ContactTitle, DefaultDiscount FROM ST_ContactManager WHERE IsDeleted=0 AND ContactSubTypeID=@p0 ORDER BY ContactTitle", SubType)
    End Sub

    Private Sub AddContact(sender As Object, e As EventArgs)
        Using f As New Form
            Dim b = DialogFields(f, 360, "Membership No", "Title", "Discount %")
            DialogFrame(f, "New Contact", 360, 146).DialogResult = DialogResult.OK
            If f.ShowDialog(Me) <> DialogResult.OK OrElse b(1).Text.Trim() = "" Then Return
            Try
                DB.Run("INSERT INTO ST_ContactManager (ContactManagerAutoID, MembershipNumber, ContactTitle, ContactSubTypeID, DefaultDiscount) VALUES (@p0, @p1, @p2, @p3, @p4)",
                       Guid.NewGuid().ToString(), b(0).Text.Trim(), b(1).Text.Trim(), SubType, Val(b(2).Text))
                LoadContacts()
            Catch
                ShowError(Err)
            End Try
        End Using
    End Sub
End Class

Public Class SMSSetting
    Inherits Form

    Sub New()
        SettingsDialog(Me, "SMS Setting", "SMSSetting.txt", "Gateway URL", "Sender")
    End Sub
End Class

Public Class EmailSetting
    Inherits Form

    Sub New()
        SettingsDialog(Me, "E-mail Setting", "EmailSetting.txt", "SMTP host", "SMTP port", "Sender address")
    End Sub
End Class

Public Class LiveLineFrameWorkManagementStudio
    Inherits Form

    Sub New()
        Controls.Add(New Label With {.Bounds = New Rectangle(12, 12, 336, 50), .Text = "Stand-in for the framework's management console: it has nothing to manage."})
        DialogFrame(Me, "Management Studio", 360, 104, "Close", Nothing)
    End Sub
End Class
