' Stand-in for Microsoft SQL Server: turns the T-SQL the program sends into SQLite, with SQL Server's date
' functions (DATEDIFF, DATEPART, CONVERT style 106) as SQLite functions.
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

' Kind: W space or comment, S 'string', I name or keyword, B [bracketed] or "quoted" name, N number, O operator
Class Tok
    Public Kind As Char, Text As String
    Sub New(k As Char, t As String)
        Kind = k
        Text = t
    End Sub
End Class

' State of one statement being translated.
Class Ctx
    Public Prm As Dictionary(Of String, Object)
    Public Create As Boolean, InValues As Boolean, ValIdx As Integer
    Public Cols As List(Of String)
End Class

Module Translator
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ReadOnly TextCols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    ReadOnly BitCols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    ReadOnly TableCols As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
    ReadOnly DateFormats As String() = {"d-MMM-yyyy H:mm:ss", "d-MMM-yyyy", "d MMM yyyy H:mm:ss", "d MMM yyyy H:mm", "d MMM yyyy",
        "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm:ss", "M/d/yyyy", "yyyy-MM-dd H:mm:ss", "yyyy-MM-dd H:mm:ss.FFFFFFF",
        "yyyy-MM-ddTH:mm:ss", "yyyy-MM-dd"}
    ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"SELECT", "WHERE", "AND", "OR", "NOT",
        "ON", "THEN", "ELSE", "WHEN", "CASE", "SET", "VALUES", "BY", "HAVING", "BETWEEN", "LIKE", "IN", "IS", "AS", "DISTINCT"}

    ' Column names by type, read from the database after every CREATE/ALTER/DROP.
    Sub LoadSchema()
        TextCols.Clear()
        BitCols.Clear()
        TableCols.Clear()
        Using c As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table'", Db), r = c.ExecuteReader()
            While r.Read()
                TableCols(r.GetString(0)) = New List(Of String)
            End While
        End Using
        For Each t In TableCols
            Using c As New SqliteCommand("PRAGMA table_info([" & t.Key & "])", Db), r = c.ExecuteReader()
                While r.Read()
                    Dim name = Convert.ToString(r(1)), ty = Convert.ToString(r(2)).ToLowerInvariant()
                    t.Value.Add(name)
                    If ty.Contains("char") OrElse ty.Contains("text") Then TextCols.Add(name)
                    If ty = "bit" Then BitCols.Add(name)
                End While
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Only the listed formats with English month names are accepted, whereas SQL Server reads date
    ''' strings under the session's language and DATEFORMAT and accepts many more forms.
    ''' </summary>
    Function ParseDate(s As String) As DateTime?
        Dim d As DateTime
        If DateTime.TryParseExact(s.Trim(), DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
        Return Nothing
    End Function

    Function Iso(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
    End Function

    Function Tokenize(s As String) As List(Of Tok)
        Dim l As New List(Of Tok), i = 0
        While i < s.Length
            Dim c = s(i), j = i + 1, k = "O"c
            Dim two = If(j < s.Length, s.Substring(i, 2), "")
            If Char.IsWhiteSpace(c) Then
                While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
                k = "W"c
            ElseIf two = "--" Then
                j = s.IndexOf(ControlChars.Lf, i)
                If j < 0 Then j = s.Length
                k = "W"c
            ElseIf two = "/*" Then
                j = s.IndexOf("*/", i + 2)
                j = If(j < 0, s.Length, j + 2)
                k = "W"c
            ElseIf c = "'"c Then
                Do
                    j = s.IndexOf("'"c, j)
                    If j < 0 Then Throw New Exception("Unclosed quotation mark after the character string " & s.Substring(i))
                    j += 1
                    If j < s.Length AndAlso s(j) = "'"c Then j += 1 Else Exit Do
                Loop
                k = "S"c
            ElseIf c = "["c OrElse c = """"c Then
                j = s.IndexOf(If(c = "["c, "]"c, """"c), j)
                j = If(j < 0, s.Length, j + 1)
                k = "B"c
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0)
                    j += 1
                End While
                k = "I"c
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < s.Length AndAlso Char.IsDigit(s(j))) Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "."c)
                    j += 1
                End While
                k = "N"c
            ElseIf two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" Then
                j += 1
            End If
            l.Add(New Tok(k, s.Substring(i, j - i)))
            i = j
        End While
        Return l
    End Function

    ' The statements of a batch, split at the semicolons outside strings.
    Function Split(sql As String) As List(Of List(Of Tok))
        ' Statements are split only at semicolons, so a batch with several statements and no
        ' semicolons between them stays one statement here, while SQL Server accepts and runs them
        ' as separate statements.
        Dim all As New List(Of List(Of Tok)) From {New List(Of Tok)}
        For Each t In Tokenize(sql)
            If t.Kind = "O"c AndAlso t.Text = ";" Then all.Add(New List(Of Tok)) Else all(all.Count - 1).Add(t)
        Next
        Return all
    End Function

    Function Bare(s As String) As String
        Return If(s.StartsWith("[") OrElse s.StartsWith(""""), s.Substring(1, s.Length - 2), s)
    End Function

    Function NextSig(t As List(Of Tok), i As Integer, b As Integer) As Integer
        Dim j = i + 1
        While j < b AndAlso t(j).Kind = "W"c
            j += 1
        End While
        Return If(j < b, j, -1)
    End Function

    Function PrevSig(t As List(Of Tok), i As Integer, a As Integer) As Integer
        Dim j = i - 1
        While j >= a AndAlso t(j).Kind = "W"c
            j -= 1
        End While
        Return If(j >= a, j, -1)
    End Function

    ' Index of the bracket matching the one at i, searching forward (dir 1) or back (dir -1) within a..b-1.
    Function Match(t As List(Of Tok), i As Integer, a As Integer, b As Integer, dir As Integer) As Integer
        Dim d = 0, j = i
        While j >= a AndAlso j < b
            If t(j).Kind = "O"c AndAlso t(j).Text = "(" Then d += dir
            If t(j).Kind = "O"c AndAlso t(j).Text = ")" Then d -= dir
            If d = 0 Then Return j
            j += dir
        End While
        Throw New Exception("Incorrect syntax near '" & t(i).Text & "'.")
    End Function

    ' The T-SQL statement in SQLite, or Nothing for one to ignore (SET options, USE).
    Function Translate(t As List(Of Tok), prm As Dictionary(Of String, Object)) As String
        Dim f = NextSig(t, -1, t.Count)
        If f < 0 Then Return Nothing
        Dim first = t(f).Text.ToUpperInvariant()
        ' A SET option or USE statement is dropped and has no effect here, whereas SQL Server
        ' applies the option (such as SET DATEFORMAT or SET NOCOUNT) or switches the current
        ' database.
        If first = "SET" OrElse first = "USE" Then Return Nothing
        Dim cx As New Ctx With {.Prm = prm, .Create = first = "CREATE"}
        If first = "INSERT" Then ' the columns the VALUES go into: the list given, else the table's
            Dim table As String = Nothing
            For j = f + 1 To t.Count - 1
                Dim u = t(j).Text.ToUpperInvariant()
                If t(j).Text = "(" AndAlso table IsNot Nothing Then
                    cx.Cols = New List(Of String)
                    For c = j + 1 To Match(t, j, 0, t.Count, 1)
                        If t(c).Kind = "I"c OrElse t(c).Kind = "B"c Then cx.Cols.Add(Bare(t(c).Text))
                    Next
                    Exit For
                ElseIf u = "VALUES" OrElse u = "SELECT" Then
                    If table IsNot Nothing AndAlso TableCols.ContainsKey(table) Then cx.Cols = TableCols(table)
                    Exit For
                ElseIf (t(j).Kind = "I"c OrElse t(j).Kind = "B"c) AndAlso u <> "INTO" Then
                    table = Bare(t(j).Text)
                End If
            Next
        End If
        Return Tr(t, 0, t.Count, cx)
    End Function

    Function Tr(t As List(Of Tok), a As Integer, b As Integer, cx As Ctx) As String
        Dim sb As New StringBuilder, depth = 0, limits As New Dictionary(Of Integer, String), i = a
        While i < b
            Dim k = t(i), u = k.Text.ToUpperInvariant(), nx = NextSig(t, i, b)
            Dim nt = If(nx >= 0, t(nx).Text, "")
            Select Case k.Kind
                Case "W"c : sb.Append(" ")
                Case "S"c : sb.Append(Lit(t, i, a, cx, depth))
                Case "O"c
                    Select Case k.Text
                        Case "("
                            depth += 1
                            If depth = 1 Then cx.ValIdx = 0
                        Case ")"
                            If limits.ContainsKey(depth) Then sb.Append(" LIMIT " & limits(depth)) : limits.Remove(depth)
                            depth -= 1
                        Case ","
                            If depth = 1 Then cx.ValIdx += 1
                        Case "+"
                            If IsBinary(t, PrevSig(t, i, a)) AndAlso (LeftTexty(t, PrevSig(t, i, a), a, cx) OrElse RightTexty(t, i, b, cx)) Then
                                sb.Append("||")
                                i += 1
                                Continue While
                            End If
                    End Select
                    sb.Append(k.Text)
                Case "I"c, "B"c
                    If Bare(u) = "DBO" AndAlso nt = "." Then i = nx + 1 : Continue While
                    If u = "N" AndAlso i + 1 < b AndAlso t(i + 1).Kind = "S"c Then i += 1 : Continue While
                    If u = "TOP" AndAlso nx >= 0 Then
                        Dim e = If(nt = "(", Match(t, nx, a, b, 1), nx)
                        limits(depth) = Tr(t, nx, e + 1, New Ctx With {.Prm = cx.Prm})
                        i = e + 1
                        Continue While
                    End If
                    If u = "VALUES" Then cx.InValues = cx.Cols IsNot Nothing
                    If cx.Create AndAlso (u = "CLUSTERED" OrElse u = "NONCLUSTERED") Then i += 1 : Continue While
                    If cx.Create AndAlso {"NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT"}.Contains(Bare(u)) Then
                        Dim p = PrevSig(t, i, a), q = If(p >= 0, PrevSig(t, p, a), -1)
                        If p >= 0 AndAlso q >= 0 AndAlso (t(p).Kind = "I"c OrElse t(p).Kind = "B"c) AndAlso (t(q).Text = "(" OrElse t(q).Text = ",") Then
                            sb.Append(k.Text)
                            i += 1
                            If nt = "(" Then
                                Dim e = Match(t, nx, a, b, 1)
                                For j = nx To e
                                    sb.Append(If(t(j).Text.ToUpperInvariant() = "MAX", "1073741823", t(j).Text))
                                Next
                                i = e + 1
                            End If
                            sb.Append(" COLLATE NOCASE")
                            Continue While
                        End If
                    End If
                    If nt = "(" AndAlso k.Kind = "I"c Then
                        Dim s = Fn(t, i, nx, b, cx)
                        If s IsNot Nothing Then sb.Append(s) : Continue While
                    End If
                    sb.Append(k.Text)
                Case Else : sb.Append(k.Text)
            End Select
            i += 1
        End While
        If limits.ContainsKey(0) Then sb.Append(" LIMIT " & limits(0))
        Return sb.ToString()
    End Function

    ' SQL Server functions with no SQLite twin; i moves past the call.
    Function Fn(t As List(Of Tok), ByRef i As Integer, o As Integer, b As Integer, cx As Ctx) As String
        Dim u = t(i).Text.ToUpperInvariant()
        If Not {"GETDATE", "DATEDIFF", "DATEPART", "CONVERT", "ISNULL", "CAST"}.Contains(u) Then Return Nothing
        Dim c = Match(t, o, 0, b, 1), ar As New List(Of Integer) From {o}, d = 0
        For j = o + 1 To c - 1
            If t(j).Text = "(" Then d += 1
            If t(j).Text = ")" Then d -= 1
            If d = 0 AndAlso t(j).Text = "," Then ar.Add(j)
        Next
        ar.Add(c)
        Dim arg = Function(n As Integer) Tr(t, ar(n) + 1, ar(n + 1), New Ctx With {.Prm = cx.Prm}).Trim()
        Dim r As String
        Select Case u
            ' SQL Server gives ISNULL the type of its first argument, so a longer replacement can
            ' be cut short, while SQLite's IFNULL returns the second value whole.
            Case "ISNULL" : r = "IFNULL(" & arg(0) & "," & arg(1) & ")"
            Case "CAST" ' CAST(x AS bit) gives a one-byte blob that goes out as a bit; dates stay as they are
                Dim x = o + 1
                While x < c AndAlso Not (t(x).Kind = "I"c AndAlso t(x).Text.ToUpperInvariant() = "AS")
                    x += 1
                End While
                Dim v = Tr(t, o + 1, x, New Ctx With {.Prm = cx.Prm})
                Dim ty = String.Concat(t.Skip(x + 1).Take(c - x - 1).Select(Function(z) z.Text)).Trim()
                If ty.ToUpperInvariant() = "BIT" Then
                    r = "tds_bit(" & v & ")"
                ElseIf ty.ToUpperInvariant().Contains("DATE") Then
                    ' A CAST to a date type passes the value through unchanged, while SQL Server
                    ' converts it; CAST(x AS date), for instance, drops the time part.
                    r = v
                Else
                    r = "CAST(" & v & " AS " & RegularExpressions.Regex.Replace(ty, "\(\s*max\s*\)", "", RegularExpressions.RegexOptions.IgnoreCase) & ")"
                End If
            Case "GETDATE"
                Dim m = NextSig(t, c, b), n = If(m >= 0, NextSig(t, m, b), -1)
                If n >= 0 AndAlso (t(m).Text = "-" OrElse t(m).Text = "+") AndAlso t(n).Kind = "N"c Then
                    r = "(datetime('now','localtime','" & t(m).Text & t(n).Text & " days'))"
                    c = n
                Else
                    ' This gives local time to whole seconds, whereas SQL Server's GETDATE also
                    ' carries fractions of a second.
                    r = "(datetime('now','localtime'))"
                End If
            Case "DATEDIFF", "DATEPART"
                Dim unit = arg(0).ToLowerInvariant()
                If {"d", "dd", "day"}.Contains(unit) Then
                    unit = "day"
                ElseIf {"m", "mm", "month"}.Contains(unit) Then
                    unit = "month"
                ElseIf {"yy", "yyyy", "year"}.Contains(unit) Then
                    unit = "year"
                Else
                    ' Only day, month and year units are handled; SQL Server also accepts units
                    ' such as hour, minute, week and quarter, which throw here.
                    Throw New Exception(u & " with '" & unit & "' is not supported.")
                End If
                r = If(u = "DATEDIFF", "tds_datediff('" & unit & "'," & arg(1) & "," & arg(2) & ")", "tds_datepart('" & unit & "'," & arg(1) & ")")
            Case Else ' CONVERT(type, value[, style])
                Dim ty = arg(0).ToUpperInvariant()
                If ty.Contains("CHAR") OrElse ty.Contains("TEXT") Then
                    ' Every style other than 106 is ignored and the value goes out as plain text,
                    ' while SQL Server formats dates by the style given, such as 103 for
                    ' dd/mm/yyyy.
                    r = If(ar.Count > 3 AndAlso arg(2) = "106", "tds_conv106(", "tds_text(") & arg(1) & ")"
                ElseIf ty.Contains("INT") Then
                    r = "CAST(" & arg(1) & " AS INTEGER)"
                ElseIf {"FLOAT", "REAL", "MONEY", "DECIMAL", "NUMERIC"}.Any(Function(x) ty.Contains(x)) Then
                    r = "CAST(" & arg(1) & " AS REAL)"
                Else
                    ' A CONVERT to any other type, such as datetime, returns the value unchanged,
                    ' while SQL Server converts it to that type.
                    r = arg(1)
                End If
        End Select
        i = c + 1
        Return r
    End Function

    ' A string literal: 'True'/'False' for a bit column become 1/0; a date becomes 'yyyy-MM-dd HH:mm:ss', or
    ' 'dd Mon yyyy' when compared with CONVERT(..., 106).
    Function Lit(t As List(Of Tok), i As Integer, a As Integer, cx As Ctx, depth As Integer) As String
        Dim s = t(i).Text, v = s.Substring(1, s.Length - 2), lv = v.ToLowerInvariant()
        Dim bit = cx.InValues AndAlso depth = 1 AndAlso cx.ValIdx < cx.Cols.Count AndAlso BitCols.Contains(cx.Cols(cx.ValIdx))
        ' Any string literal that parses as a date is rewritten as 'yyyy-MM-dd HH:mm:ss', even one
        ' stored in or compared with a text column, while SQL Server keeps such a character
        ' literal exactly as written.
        Dim d = ParseDate(v.Replace("''", "'"))
        Dim p = PrevSig(t, i, a)
        If p >= 0 AndAlso {"=", "<>", "!=", "<", ">", "<=", ">="}.Contains(t(p).Text) Then
            Dim q = PrevSig(t, p, a)
            If q >= 0 AndAlso (t(q).Kind = "I"c OrElse t(q).Kind = "B"c) Then bit = BitCols.Contains(Bare(t(q).Text))
            If q >= 0 AndAlso t(q).Text = ")" AndAlso d.HasValue AndAlso t(PrevSig(t, q, a)).Text = "106" Then
                Return "'" & d.Value.ToString("dd MMM yyyy", Inv) & "'"
            End If
        End If
        If bit AndAlso (lv = "true" OrElse lv = "false") Then Return If(lv = "true", "1", "0")
        Return If(d.HasValue, "'" & Iso(d.Value) & "'", s)
    End Function

    Function IsBinary(t As List(Of Tok), p As Integer) As Boolean
        If p < 0 Then Return False
        Return t(p).Kind = "S"c OrElse t(p).Kind = "N"c OrElse t(p).Kind = "B"c OrElse t(p).Text = ")" OrElse
            (t(p).Kind = "I"c AndAlso Not Keywords.Contains(t(p).Text))
    End Function

    ' Whether the operand left of a + (ending at token j) is text.
    Function LeftTexty(t As List(Of Tok), j As Integer, a As Integer, cx As Ctx) As Boolean
        If t(j).Text <> ")" Then Return TokTexty(t(j), cx)
        Dim o = Match(t, j, a, j + 1, -1)
        Return GroupTexty(t, PrevSig(t, o, a), o, j, cx)
    End Function

    ' Whether the operand right of the + at i is text (unary + and - skipped).
    Function RightTexty(t As List(Of Tok), i As Integer, b As Integer, cx As Ctx) As Boolean
        Dim j = NextSig(t, i, b)
        While j >= 0 AndAlso (t(j).Text = "+" OrElse t(j).Text = "-")
            j = NextSig(t, j, b)
        End While
        If j < 0 Then Return False
        If t(j).Text = "(" Then Return GroupTexty(t, -1, j, Match(t, j, 0, b, 1), cx)
        Dim n = NextSig(t, j, b)
        If n >= 0 AndAlso t(n).Text = "(" AndAlso t(j).Kind = "I"c Then Return GroupTexty(t, j, n, Match(t, n, 0, b, 1), cx)
        While n >= 0 AndAlso t(n).Text = "." AndAlso NextSig(t, n, b) >= 0
            j = NextSig(t, n, b)
            n = NextSig(t, j, b)
        End While
        Return TokTexty(t(j), cx)
    End Function

    ' A call f(...) or a bracketed group (f = -1) between tokens o and c: text when CONVERT to a char type,
    ' never for counts, sums and date numbers, else when its first operand is text.
    Function GroupTexty(t As List(Of Tok), f As Integer, o As Integer, c As Integer, cx As Ctx) As Boolean
        Dim name = If(f >= 0 AndAlso t(f).Kind = "I"c, t(f).Text.ToUpperInvariant(), "")
        If name = "CONVERT" Then
            Dim x = NextSig(t, o, c)
            Return x >= 0 AndAlso (t(x).Text.ToUpperInvariant().Contains("CHAR") OrElse t(x).Text.ToUpperInvariant().Contains("TEXT"))
        End If
        If {"COUNT", "SUM", "AVG", "DATEDIFF", "DATEPART", "LEN", "ABS", "ROUND"}.Contains(name) Then Return False
        Return RightTexty(t, o, c, cx)
    End Function

    Function TokTexty(k As Tok, cx As Ctx) As Boolean
        If k.Kind = "S"c Then Return True
        If k.Kind <> "I"c AndAlso k.Kind <> "B"c Then Return False
        Dim n = Bare(k.Text)
        If cx.Prm IsNot Nothing AndAlso cx.Prm.ContainsKey(n) Then Return TypeOf cx.Prm(n) Is String
        Return TextCols.Contains(n)
    End Function

    ' A function argument as a date: text in one of the known formats, or a number of days after 1900-01-01.
    Function ToDate(o As Object) As DateTime?
        If TypeOf o Is Long OrElse TypeOf o Is Double Then Return New DateTime(1900, 1, 1).AddDays(CDbl(o))
        If TypeOf o Is String Then Return ParseDate(o)
        Return Nothing
    End Function
End Module

<SqliteFunction(Name:="tds_datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
Class FnDateDiff
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Dim x = ToDate(a(1)), y = ToDate(a(2))
        If Not x.HasValue OrElse Not y.HasValue Then Return DBNull.Value
        Select Case CStr(a(0))
            Case "day" : Return CLng((y.Value.Date - x.Value.Date).TotalDays)
            Case "month" : Return CLng((y.Value.Year - x.Value.Year) * 12 + y.Value.Month - x.Value.Month)
            Case Else : Return CLng(y.Value.Year - x.Value.Year)
        End Select
    End Function
End Class

<SqliteFunction(Name:="tds_datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
Class FnDatePart
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Dim x = ToDate(a(1))
        If Not x.HasValue Then Return DBNull.Value
        Select Case CStr(a(0))
            Case "day" : Return CLng(x.Value.Day)
            Case "month" : Return CLng(x.Value.Month)
            Case Else : Return CLng(x.Value.Year)
        End Select
    End Function
End Class

<SqliteFunction(Name:="tds_bit", Arguments:=1, FuncType:=FunctionType.Scalar)>
Class FnBit
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If a(0) Is Nothing OrElse IsDBNull(a(0)) Then Return DBNull.Value
        Return New Byte() {If(Num(a(0)) <> 0, 1, 0)}
    End Function
End Class

<SqliteFunction(Name:="tds_conv106", Arguments:=1, FuncType:=FunctionType.Scalar)>
Class FnConv106
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Dim x = ToDate(a(0))
        Return If(x.HasValue, x.Value.ToString("dd MMM yyyy", Inv), DBNull.Value)
    End Function
End Class

<SqliteFunction(Name:="tds_text", Arguments:=1, FuncType:=FunctionType.Scalar)>
Class FnText
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return If(a(0) Is Nothing OrElse IsDBNull(a(0)), DBNull.Value, Convert.ToString(a(0), Inv))
    End Function
End Class
