' Stand-in for the vendor framework LiveLineD20: the master/detail loader, vouchers, serial
' numbers, reports, printing (to files), the message outbox, the skin, the splash screen with its
' demo check, and the small holders of constants the program names.
Imports System.IO
Imports System.Text

''' <summary>Loads a master row with its detail rows and saves them back.</summary>
Public Class LiveLineMD10
    Public Event OnDataLoad(ByVal MasterTable As DataTable, ByVal DetailTable As DataTable, ByVal KeyValue As String, ByVal IsNewRow As Boolean)
    Public Event OnReset()
    Public Event OnUpdate(ByVal MasterTable As DataTable, ByVal DetailTable As DataTable, ByVal KeyValue As String)
    Private _MasterSelect, _MasterTable, _MasterKey, _DetailSelect, _DetailTable, _DetailKey As String

    Public Sub New(ByVal MasterSelect As String, ByVal MasterTable As String, ByVal MasterKey As String, ByVal DetailSelect As String, ByVal DetailTable As String, ByVal DetailKey As String)
        _MasterSelect = MasterSelect : _MasterTable = MasterTable : _MasterKey = MasterKey
        _DetailSelect = DetailSelect : _DetailTable = DetailTable : _DetailKey = DetailKey
    End Sub

    ''' <summary>Loads the master row of the key and its details; no key (or an unknown one) gives a new master row.</summary>
    Public Sub Load(ByVal KeyValue As String)
        Dim Master As DataTable = DB.Run("SELECT " & _MasterSelect & " FROM " & _MasterTable & " WHERE " & _MasterKey & "=@p0", If(KeyValue, ""))
        Dim Detail As DataTable = DB.Run("SELECT " & _DetailSelect & " FROM " & _DetailTable & " WHERE " & _MasterKey & "=@p0", If(KeyValue, ""))
        Dim IsNewRow As Boolean = Master.Rows.Count = 0
        If IsNewRow Then
            Dim Row As DataRow = Master.NewRow
            For Each Column As DataColumn In Master.Columns
                If Column.DataType Is GetType(Boolean) Then
                    Row(Column) = False
                ElseIf Column.DataType IsNot GetType(String) AndAlso Column.DataType IsNot GetType(Date) Then
                    Row(Column) = 0
                End If
            Next
            KeyValue = Guid.NewGuid.ToString
            Row(_MasterKey) = KeyValue
            Master.Rows.Add(Row)
        End If
        RaiseEvent OnDataLoad(Master, Detail, KeyValue, IsNewRow)
    End Sub

    ''' <summary>Writes the master row and the detail rows (new details get a key and the master key).</summary>
    Public Sub Update(ByVal Master As DataTable, ByVal Detail As DataTable)
        Dim KeyValue As String = Master.Rows(0)(_MasterKey).ToString
        Save(_MasterTable, _MasterKey, Master)
        For Each Row As DataRow In Detail.Rows
            If Row.RowState <> DataRowState.Deleted AndAlso Detail.Columns.Contains(_MasterKey) AndAlso IsDBNull(Row(_MasterKey)) Then Row(_MasterKey) = KeyValue
        Next
        Save(_DetailTable, _DetailKey, Detail)
        Master.AcceptChanges()
        Detail.AcceptChanges()
        RaiseEvent OnUpdate(Master, Detail, KeyValue)
    End Sub

    Private Shared Sub Save(ByVal Table As String, ByVal Key As String, ByVal Data As DataTable)
        Dim TableColumns As DataColumnCollection = DB.Run("SELECT * FROM " & Table & " WHERE 1=0").Columns
        For Each Row As DataRow In Data.Rows
            If Row.RowState = DataRowState.Deleted Then
                DB.Run("DELETE FROM " & Table & " WHERE " & Key & "=@p0", Row(Key, DataRowVersion.Original))
                Continue For
            End If
            If IsDBNull(Row(Key)) OrElse Row(Key).ToString = "" Then Row(Key) = Guid.NewGuid.ToString
            ' A changed row is found by the key it was loaded with; the key itself may have changed.
            ' An empty date (VB's Nothing) is no value: the column keeps its default or stored value.
            Dim Names As New List(Of String)
            Dim Values As New List(Of Object) From {If(Row.RowState = DataRowState.Modified, Row(Key, DataRowVersion.Original), Row(Key))}
            For Each Column As DataColumn In Data.Columns
                If TableColumns.Contains(Column.ColumnName) AndAlso Not IsDBNull(Row(Column)) AndAlso Not Row(Column).Equals(Date.MinValue) Then
                    Names.Add(Column.ColumnName)
                    Values.Add(Row(Column))
                End If
            Next
            Dim Sql As String
            If DB.Run("SELECT COUNT(*) FROM " & Table & " WHERE " & Key & "=@p0", Values(0)).Rows(0)(0) > 0 Then
                Sql = "UPDATE " & Table & " SET " & String.Join(",", Names.Select(Function(N, I) N & "=@p" & (I + 1))) & " WHERE " & Key & "=@p0"
            Else
                Sql = "INSERT INTO " & Table & " (" & String.Join(",", Names) & ") VALUES (" & String.Join(",", Names.Select(Function(N, I) "@p" & (I + 1))) & ")"
            End If
            DB.Run(Sql, Values.ToArray)
        Next
    End Sub
End Class

Public Enum PayModes
    Cash = 1
    CreditCard = 2
    Bank = 3
    Transfer = 4
    BTC = 5
    OnlineCreditCard = 6
    Credit = 7
End Enum

''' <summary>Only the result type of AccountsLib.GetVoucherDetails.</summary>
Public Class AccountsD
    Public Vouchers As DataTable
End Class

''' <summary>Vouchers of one reference (reservation or contact) in ST_AccountsM / ST_AccountsD. Types 1, 3, 5 are received, 2, 4, 6 paid.</summary>
Public Class AccountsLib
    Public Enum VoucherType
        Auto = 0
        Reservation = 1
        SALE = 2
        JOURNAL = 3
        PAYMENT = 4
        Accounts = 5
        REFUND = 6
    End Enum
    Public Enum VoucherTag
        NORMAL = 1
        PART = 2
        ADVANCE = 3
    End Enum
    Public Enum PayMode
        CASH = 1
        CHEQUE = 3
    End Enum

    Private _ReferenceKeyID As String
    Private _YearID As String

    Public Sub New(ByVal ReferenceKeyID As String, Optional ByVal YearID As Object = Nothing)
        _ReferenceKeyID = ReferenceKeyID
        _YearID = If(YearID, GetYearID(Now)).ToString
    End Sub

    Private Shared Function EnumTable(ByVal EnumType As Type) As DataTable
        Dim Result As New DataTable
        Result.Columns.Add("ValueColumn", GetType(Integer))
        Result.Columns.Add("DisplayColumn", GetType(String))
        For Each Name As String In [Enum].GetNames(EnumType)
            Result.Rows.Add(CInt([Enum].Parse(EnumType, Name)), Name)
        Next
        Return Result
    End Function

    Public ReadOnly Property PayModes As DataTable
        Get
            Return EnumTable(GetType(PayModes))
        End Get
    End Property
    ''' <summary>The name of each voucher type, by its VoucherTypeID.</summary>
    Public ReadOnly Property VoucherTags As DataTable
        Get
            Return EnumTable(GetType(VoucherType))
        End Get
    End Property
    ''' <summary>The types a voucher can be entered with (Auto is not one).</summary>
    Public ReadOnly Property VoucherTypes As DataTable
        Get
            Return New DataView(EnumTable(GetType(VoucherType)), "ValueColumn>0", "ValueColumn", DataViewRowState.CurrentRows).ToTable
        End Get
    End Property

    Public ReadOnly Property ClosingBalance As Double
        Get
            Return DB.Run("SELECT ISNULL(SUM(OpeningBalance),0) FROM ST_AccountsM WHERE ReferenceAutoID=@p0 AND YearID=@p1 AND IsDeleted=0", _ReferenceKeyID, _YearID).Rows(0)(0) _
                + DB.Run("SELECT ISNULL(SUM(VoucherValue),0) FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND YearID=@p1 AND VoucherTypeID IN (1,3,5) AND IsDeleted=0", _ReferenceKeyID, _YearID).Rows(0)(0) _
                - DB.Run("SELECT ISNULL(SUM(VoucherValue),0) FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND YearID=@p1 AND VoucherTypeID IN (2,4,6) AND IsDeleted=0", _ReferenceKeyID, _YearID).Rows(0)(0)
        End Get
    End Property

    Public Sub AddVoucher(ByVal ReferenceKeyID As String, ByVal Type As VoucherType, ByVal VoucherDate As Date, ByVal Amount As Double, ByVal Narration As String, ByVal Unused As Integer, ByVal Tag As VoucherTag, ByVal Mode As PayMode, ByVal Unused2 As Boolean, ByVal ContactManagerAutoID As String)
        If DB.Run("SELECT COUNT(*) FROM ST_AccountsM WHERE ReferenceAutoID=@p0 AND YearID=@p1", ReferenceKeyID, _YearID).Rows(0)(0) = 0 Then
            DB.Run("INSERT INTO ST_AccountsM (AccountsMAutoID, ReferenceAutoID, YearID, OpeningBalance) VALUES (@p0, @p1, @p2, 0)", Guid.NewGuid.ToString, ReferenceKeyID, _YearID)
        End If
        DB.Run("INSERT INTO ST_AccountsD (AccountsDAutoID, AccountsMAutoID, ReferenceKeyID, VoucherTypeID, VoucherValue, VoucherDateTime, YearID, PayModeID, VoucherTagID, Narration, ContactManagerAutoID) " &
               "SELECT @p0, AccountsMAutoID, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9 FROM ST_AccountsM WHERE ReferenceAutoID=@p1 AND YearID=@p5",
               Guid.NewGuid.ToString, ReferenceKeyID, CInt(Type), Amount, VoucherDate, _YearID, CInt(Mode), CInt(Tag), Narration, ContactManagerAutoID)
    End Sub

    ''' <summary>The live vouchers of the reference with the title of their pay mode (PaymentType).</summary>
    Public Function LoadVouchers(ByVal Count As Integer, ByVal FromDate As Object, ByVal ToDate As Object) As DataTable
        Dim Result As DataTable = DB.Run("SELECT TOP " & Count & " * FROM ST_AccountsD WHERE ReferenceKeyID=@p0 AND IsDeleted=0 ORDER BY VoucherDateTime", _ReferenceKeyID)
        Result.Columns.Add("PaymentType", GetType(String))
        For Each Row As DataRow In Result.Rows
            Row("PaymentType") = [Enum].GetName(GetType(PayModes), Row("PayModeID"))
        Next
        Return Result
    End Function

    Public Function GetVoucherDetails(ByVal VoucherID As Object) As AccountsD
        Return New AccountsD With {.Vouchers = LoadVouchers(999, Nothing, Nothing)}
    End Function
End Class

''' <summary>Running serial numbers per application, organisation, location and kind (ST_SerialNos).</summary>
Public Class SerialNos20
    Public Enum SerialNumberType
        Manual = 1
        Automatic = 2
    End Enum
    Private _Keys() As Object

    Public Sub New(ByVal ApplicationAutoID As Object, ByVal OrganizationID As Object, ByVal LocationID As String)
        _Keys = {ApplicationAutoID, OrganizationID, LocationID}
    End Sub

    Public Function GetNumber(ByVal SerialKind As Integer, ByVal Type As SerialNumberType) As String
        Const KeyFilter As String = " WHERE ApplicationAutoID=@p0 AND OrganizationID=@p1 AND LocationID=@p2 AND SerialKind=@p3"
        Dim Args() As Object = {_Keys(0), _Keys(1), _Keys(2), SerialKind}
        If DB.Run("SELECT COUNT(*) FROM ST_SerialNos" & KeyFilter, Args).Rows(0)(0) = 0 Then
            DB.Run("INSERT INTO ST_SerialNos (ApplicationAutoID, OrganizationID, LocationID, SerialKind, LastNumber) VALUES (@p0, @p1, @p2, @p3, 0)", Args)
        End If
        DB.Run("UPDATE ST_SerialNos SET LastNumber=LastNumber+1" & KeyFilter, Args)
        Return DB.Run("SELECT LastNumber FROM ST_SerialNos" & KeyFilter, Args).Rows(0)(0).ToString
    End Function
End Class

''' <summary>Fills the HTML template Database/Reports/&lt;id&gt;.html: {Tn.Column} takes the first row of table n; a block
''' &lt;!--Tn--&gt;…&lt;!--/Tn--&gt; is repeated for each row of table n with {Column} filled.</summary>
Public Class Report30
    Public Sub New(ByVal Connection As Object, ByVal ApplicationAutoID As Object)
    End Sub

    Public Function Generate(ByVal ReportID As Integer, ByVal Tables As DataTableCollection, ByVal OrganizationID As Object, ByVal LocationID As String) As String
        Dim Html As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "Reports", ReportID & ".html"))
        For N As Integer = 0 To Tables.Count - 1
            Dim Table As DataTable = Tables(N)
            Dim Tag As String = "<!--T" & N & "-->", EndTag As String = "<!--/T" & N & "-->"
            Dim Start As Integer = Html.IndexOf(Tag)
            If Start >= 0 Then
                Dim Block As String = Html.Substring(Start + Tag.Length, Html.IndexOf(EndTag) - Start - Tag.Length)
                Dim Rows As New StringBuilder
                For Each Row As DataRow In Table.Rows
                    Rows.Append(Fill(Block, Row, "{"))
                Next
                Html = Html.Substring(0, Start) & Rows.ToString & Html.Substring(Html.IndexOf(EndTag) + EndTag.Length)
            End If
            If Table.Rows.Count > 0 Then Html = Fill(Html, Table.Rows(0), "{T" & N & ".")
        Next
        Return Html
    End Function

    Private Shared Function Fill(ByVal Text As String, ByVal Row As DataRow, ByVal Prefix As String) As String
        For Each Column As DataColumn In Row.Table.Columns
            Dim Value As Object = Row(Column)
            Text = Text.Replace(Prefix & Column.ColumnName & "}", If(TypeOf Value Is Date, FormatText(Value), If(TypeOf Value Is Double, FormatText(Value, FormatType.Amount), Value.ToString)))
        Next
        Return Text
    End Function
End Class

Public Class AppConst
    Public Const OCCUPANY_CHART As Integer = 103
    Public Const REPORT_OCCUPANCY_NEW_ARIVALL_CHECK_IN As Integer = 107
End Class

''' <summary>Printer stand-in: writes each page as an HTML file into the output folder.</summary>
Public Class BrowserPrint10
    Public Sub Print(ByVal Html As String, ByVal Preview As Boolean)
        Dim FileName As String = Path.Combine(SqlDatabase.OutputFolder(), "Print-" & Now.ToString("yyyyMMdd-HHmmss-fff") & ".html")
        File.WriteAllText(FileName, Html)
        If Preview Then Call New MessageBox2("The page is written to " & FileName, "Print").ShowDialog()
    End Sub
End Class

''' <summary>SMS and e-mail gateway stand-in: each message is appended to Outbox.txt in the output folder.</summary>
Public Class Messenger20
    Private Sub Post(ByVal Text As String)
        File.AppendAllText(Path.Combine(SqlDatabase.OutputFolder(), "Outbox.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Text & vbCrLf)
    End Sub

    Public Sub SendSMS(ByVal MobileNumber As String, ByVal Message As String)
        Post("SMS" & vbTab & MobileNumber & vbTab & Message)
    End Sub

    Public Sub SendMail(ByVal Address As String, ByVal Subject As String, ByVal Body As String, ByVal Attachment As String)
        Post("MAIL" & vbTab & Address & vbTab & Subject & vbTab & Body & vbTab & Attachment)
    End Sub
End Class

Public Class NumberToWord
    Private Shared ReadOnly Units() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private Shared ReadOnly Tens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

    Private Shared Function Words(ByVal N As Long) As String
        If N < 20 Then Return Units(N)
        If N < 100 Then Return (Tens(N \ 10) & " " & Units(N Mod 10)).Trim
        If N < 1000 Then Return (Units(N \ 100) & " Hundred " & Words(N Mod 100)).Trim
        If N < 1000000 Then Return (Words(N \ 1000) & " Thousand " & Words(N Mod 1000)).Trim
        Return (Words(N \ 1000000) & " Million " & Words(N Mod 1000000)).Trim
    End Function

    Public Function GetNumberToWordAmount(ByVal Amount As Double) As String
        Dim Whole As Long = Math.Floor(Math.Abs(Amount))
        Dim Cents As Long = Math.Round((Math.Abs(Amount) - Whole) * 100)
        Return If(Whole = 0, "Zero", Words(Whole)) & If(Cents > 0, " and " & Words(Cents) & " Paise", "") & " Only"
    End Function
End Class

Public Class FileLog10
    Public LogPath As String
    Public Sub New(ByVal LogPath As String)
        Me.LogPath = LogPath
    End Sub
End Class

Public Class SelectMyDate
    Public Sub New(ByVal Caption As String, ByVal AllowPastDate As Boolean)
    End Sub
End Class

Public Class clsContactManager
    Public Enum ContactSubType
        GUEST_LIST = 1
    End Enum
End Class

''' <summary>Not an Enum: an imported Enum would hide VB's Format.</summary>
Public Class Skin20
    Public Class FocusType
        Public Const GotFocus As Integer = 1, GOT_FOCUS As Integer = 1, Focus As Integer = 1, Entry As Integer = 1
        Public Const LostFocus As Integer = 2, LOST_FOCUS As Integer = 2, Exite As Integer = 2
    End Class
End Class

Public Class SkinColors
    Public ButtonBackGroundImage As Image = Nothing
    Public ButtonForeColor As Color = Color.White
    Public ButtonBackColor As Color = Color.FromArgb(45, 85, 140)
    Public GridSelectedBackGroundColor As Color = Color.FromArgb(45, 85, 140)
    Public GridSelectedForeColor As Color = Color.White
    Public PanelBackGroundColor As Color = Color.FromArgb(230, 236, 245)
    Public TitleColor As Color = Color.FromArgb(25, 55, 100)
    Public SubTitleColor As Color = Color.FromArgb(70, 100, 150)
    Public TextGotFocusColor As Color = Color.FromArgb(255, 255, 200)
    Public TextLostFocusColor As Color = Color.White
End Class

''' <summary>The colours the program's forms are painted with.</summary>
Public Class SkinManager
    Public MySkin As New SkinColors
    Public NarrationColor As Color = Color.DimGray

    Public Sub SkinForm(ByVal Target As Form)
        Target.BackColor = Color.White
    End Sub
    Public Sub SkinLogo(ByVal Logo As PictureBox)
        Logo.BackColor = MySkin.PanelBackGroundColor
    End Sub
    Public Sub SkinButton(ByVal Target As Button)
        Target.BackColor = MySkin.ButtonBackColor
        Target.ForeColor = MySkin.ButtonForeColor
    End Sub
    Public Sub SkinTitle(ByVal Target As Label, Optional ByVal Unused As Object = Nothing)
        Target.ForeColor = MySkin.TitleColor
    End Sub
    Public Sub SkinPanel(ByVal Target As Panel, Optional ByVal Unused As Object = Nothing)
        Target.BackColor = MySkin.PanelBackGroundColor
    End Sub
    Public Sub SkinGrid(ByVal Grid As DataGridView, Optional ByVal Unused As Object = Nothing)
        Grid.BackgroundColor = Color.White
        Grid.DefaultCellStyle.SelectionBackColor = MySkin.GridSelectedBackGroundColor
        Grid.DefaultCellStyle.SelectionForeColor = MySkin.GridSelectedForeColor
    End Sub
    Public Sub SkinCellHeader(ByVal Target As Label, Optional ByVal Unused As Object = Nothing)
        Target.BackColor = MySkin.SubTitleColor
        Target.ForeColor = Color.White
    End Sub
    Public Sub SetHoverColor(ByVal Sender As Object, Optional ByVal Focus As Integer = Skin20.FocusType.GotFocus)
        Sender.BackColor = If(Focus = Skin20.FocusType.GotFocus, MySkin.TextGotFocusColor, MySkin.TextLostFocusColor)
    End Sub
End Class

''' <summary>Splash screen. The licence stand-in always refuses, so the program runs as a demo: when the table
''' holds DemoCount rows or more, the demo is over and CloseApplication is set.</summary>
Public Class Splash
    Inherits Form
    Public TableName As String
    Public DemoCount As Integer

    Public Sub New(ByVal ShowLicence As Boolean)
        Text = "DravoNix"
        ClientSize = New Size(360, 120)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Text = "Loading… (demo version)", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Application.DoEvents()
        If DB.GetRowCount(TableName) >= DemoCount Then
            CloseApplication = True
            Call New MessageBox2("The demo limit of " & DemoCount & " records is reached. A licence is needed to go on.", "Demo", MessageBox2.MessageIcons.Exclamation).ShowDialog()
        End If
        Close()
    End Sub
End Class

''' <summary>Voucher list of a reference (or of the member chosen), with a form to add a receipt or payment.</summary>
Public Class Accounts
    Inherits Form
    Private _ReferenceKeyID As String
    Private _Lib As AccountsLib
    Private grdVouchers As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Private lblBalance As New Label With {.Dock = DockStyle.Bottom}
    Private Entry As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}

    Public Sub New(ByVal Members As DataTable, ByVal ValueColumn As String, ByVal TitleColumn As String, ByVal MemberNoColumn As String)
        Me.New(Nothing, "Members", AccountsLib.VoucherType.Accounts, "", "")
        Dim cmbMember As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 180, .DisplayMember = TitleColumn, .ValueMember = ValueColumn, .DataSource = Members}
        AddHandler cmbMember.SelectedIndexChanged, Sub() ShowAccount(cmbMember.SelectedValue)
        AddHandler Load, Sub() ShowAccount(cmbMember.SelectedValue)
        Entry.Controls.Add(cmbMember)
        Entry.Controls.SetChildIndex(cmbMember, 0)
    End Sub

    Public Sub New(ByVal ReferenceKeyID As String, ByVal Caption As Object, ByVal Type As AccountsLib.VoucherType, ByVal GuestName As String, ByVal ReservationNumber As String)
        Text = "Accounts - " & Caption & " " & GuestName & " " & ReservationNumber
        ClientSize = New Size(880, 360)
        StartPosition = FormStartPosition.CenterScreen
        Dim cmbType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "DisplayColumn", .ValueMember = "ValueColumn", .DataSource = New AccountsLib(Nothing).VoucherTypes}
        Dim cmbMode As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "DisplayColumn", .ValueMember = "ValueColumn", .DataSource = New AccountsLib(Nothing).PayModes}
        Dim txtAmount As New TextBox With {.Width = 80}
        Dim txtNarration As New TextBox With {.Width = 160}
        Dim btnAdd As New Button With {.Text = "Add"}
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        AddHandler btnAdd.Click, Sub()
                                     If _Lib Is Nothing OrElse Val(txtAmount.Text) <= 0 Then Exit Sub
                                     _Lib.AddVoucher(_ReferenceKeyID, cmbType.SelectedValue, DB.GetDateTime, Val(txtAmount.Text), txtNarration.Text, 0, AccountsLib.VoucherTag.NORMAL, cmbMode.SelectedValue, False, Nothing)
                                     LoadVouchers()
                                 End Sub
        AddHandler Load, Sub() cmbType.SelectedValue = CInt(If(Type = AccountsLib.VoucherType.Auto, AccountsLib.VoucherType.Accounts, Type))
        Entry.Controls.AddRange(New Control() {cmbType, cmbMode, txtAmount, txtNarration, btnAdd, btnClose})
        CancelButton = btnClose
        Controls.AddRange(New Control() {grdVouchers, Entry, lblBalance})
        ShowAccount(ReferenceKeyID)
    End Sub

    Private Sub ShowAccount(ByVal ReferenceKeyID As Object)
        If ReferenceKeyID Is Nothing OrElse TypeOf ReferenceKeyID Is DataRowView Then Exit Sub
        _ReferenceKeyID = ReferenceKeyID.ToString
        _Lib = New AccountsLib(_ReferenceKeyID)
        LoadVouchers()
    End Sub

    Private Sub LoadVouchers()
        grdVouchers.DataSource = _Lib.LoadVouchers(999, Nothing, Nothing)
        lblBalance.Text = "Balance: " & FormatText(_Lib.ClosingBalance, FormatType.Amount)
    End Sub
End Class
