' Stand-in for the vendor framework LiveLineD20 (the DB object): runs the program's SQL through
' System.Data.SqlClient against the connection string in the program's settings (App.config,
' appSettings key ConnectionString).
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO

Public Class SqlDatabase
    Public ConnectionString As String = ConfigurationManager.AppSettings("ConnectionString")

    ''' <summary>A new, closed connection to the program's database.</summary>
    Public ReadOnly Property SqlConnection As SqlConnection
        Get
            Return New SqlConnection(ConnectionString)
        End Get
    End Property

    ''' <summary>Runs the SQL with the values bound as @p0, @p1 … and returns its first result set.</summary>
    Public Function Run(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Using Adapter As New SqlDataAdapter(Sql, ConnectionString)
            For I As Integer = 0 To Values.Length - 1
                Adapter.SelectCommand.Parameters.AddWithValue("@p" & I, If(Values(I), DBNull.Value))
            Next
            Dim Result As New DataTable
            Adapter.Fill(Result)
            Return Result
        End Using
    End Function

    ''' <summary>Runs a batch and returns its first result set; errors are thrown, or shown when ThrowOnError is False.</summary>
    Public Function ExecuteQuery(ByVal Sql As String, Optional ByVal ThrowOnError As Boolean = False) As DataTable
        Try
            Using Adapter As New SqlDataAdapter(Sql, ConnectionString)
                Dim Result As New DataTable
                Adapter.Fill(Result)
                Return Result
            End Using
        Catch ex As SqlException When Not ThrowOnError
            ShowError(Err)
            Return New DataTable
        End Try
    End Function

    Public Sub Execute(ByVal Sql As String, Optional ByVal ThrowOnError As Boolean = False)
        ExecuteQuery(Sql, ThrowOnError)
    End Sub

    Public Function LoadDataTable(ByVal Sql As String) As DataTable
        Return ExecuteQuery(Sql, True)
    End Function

    Public Function LoadDataReader(ByVal Sql As String) As SqlDataReader
        Dim Connection As SqlConnection = SqlConnection
        Connection.Open()
        Return New SqlCommand(Sql, Connection).ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function FilterDataTable(ByVal Data As DataTable, ByVal Filter As String, Optional ByVal Sort As String = "") As DataTable
        Return New DataView(Data, Filter, Sort, DataViewRowState.CurrentRows).ToTable
    End Function

    Private Shared Function Where(ByVal Condition As String) As String
        If String.IsNullOrEmpty(Condition) Then Return ""
        Return " WHERE " & Condition
    End Function

    Public Function GetRow(ByVal Table As String, ByVal Condition As String) As DataRow
        Dim Result As DataTable = LoadDataTable("SELECT TOP 1 * FROM " & Table & Where(Condition))
        If Result.Rows.Count = 0 Then Return Nothing
        Return Result.Rows(0)
    End Function

    Public Function GetRowCount(ByVal Table As String, Optional ByVal Condition As String = "") As Integer
        Return LoadDataTable("SELECT COUNT(*) FROM " & Table & Where(Condition)).Rows(0)(0)
    End Function

    Public Function GetMaxValue(ByVal Table As String, ByVal Column As String, Optional ByVal Condition As String = Nothing) As Integer
        Return LoadDataTable("SELECT ISNULL(MAX(" & Column & "),0) FROM " & Table & Where(Condition)).Rows(0)(0)
    End Function

    ''' <summary>The database server's date and time.</summary>
    Public Function GetDateTime(Optional ByVal Mode As Integer = 0) As Date
        Return Run("SELECT GETDATE()").Rows(0)(0)
    End Function

    ''' <summary>True when another live row of the table already has this title.</summary>
    Public Function CheckDuplicateTitle(ByVal Title As String, ByVal Table As String, ByVal TitleColumn As String, ByVal KeyColumn As String, ByVal KeyValue As String) As Boolean
        Return Run("SELECT COUNT(*) FROM " & Table & " WHERE " & TitleColumn & "=@p0 AND " & KeyColumn & "<>@p1 AND IsDeleted=0", Title, If(KeyValue, "")).Rows(0)(0) > 0
    End Function

    ''' <summary>True when another live row of the table already has this value (the argument order of the callers).</summary>
    Public Function CheckUnique(ByVal Table As String, ByVal KeyColumn As String, ByVal KeyValue As String, ByVal Column As String, ByVal Value As String) As Boolean
        Return CheckDuplicateTitle(Value, Table, Column, KeyColumn, KeyValue)
    End Function

    Public Sub PopulateCombo(ByVal Combo As ComboBox, ByVal Data As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String, Optional ByVal FirstItem As Object = Nothing, Optional ByVal SelectedValue As Object = Nothing)
        Combo.DisplayMember = DisplayMember
        Combo.ValueMember = ValueMember
        Combo.DataSource = Data
        If SelectedValue IsNot Nothing Then Combo.SelectedValue = SelectedValue
    End Sub

    Public Sub UpdateVersion(ByVal Version As String)
        Run("INSERT INTO tblApplicationVersions (ApplicationAutoID, Version, UpdateDateTime) VALUES (@p0, @p1, GETDATE())", ApplicationInfo.ApplicationAutoID, Version)
    End Sub

    ''' <summary>Writes the table as CSV into the output folder, with the title and criteria on top.</summary>
    Public Sub ExportCSV(ByVal Data As DataTable, ByVal FileName As String, ByVal Title As String, Optional ByVal Criteria As String = Nothing, Optional ByVal ShowHeader As Boolean = True, Optional ByVal ShowTitle As Boolean = True, Optional ByVal Unused As Boolean = False)
        Dim Quote = Function(V As Object) """" & V.ToString.Replace("""", """""") & """"
        Dim Lines As New List(Of String)
        If ShowTitle Then Lines.Add(Quote(Title))
        If Not String.IsNullOrEmpty(Criteria) Then Lines.Add(Quote(Criteria.Trim))
        If ShowHeader Then Lines.Add(String.Join(",", Data.Columns.Cast(Of DataColumn).Select(Function(C) Quote(C.ColumnName))))
        For Each R As DataRow In Data.Rows
            Lines.Add(String.Join(",", R.ItemArray.Select(Quote)))
        Next
        Dim FullName As String = Path.Combine(OutputFolder(), FileName)
        File.WriteAllLines(FullName, Lines)
    End Sub

    ''' <summary>The folder named by the OutputFolder setting (default: Output beside the program), made when missing.</summary>
    Public Shared Function OutputFolder() As String
        Dim Folder As String = If(ConfigurationManager.AppSettings("OutputFolder"), "Output")
        Folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Folder)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function
End Class
