' Stand-in for Microsoft SQL Server: answers the TDS protocol (PRELOGIN, LOGIN7, SQL batch, RPC sp_executesql)
' on 127.0.0.1 and runs each batch on SQLite through Mono.Data.Sqlite.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Module Server
    Public Db As SqliteConnection
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Function Main(args As String()) As Integer
        Dim port = If(args.Length > 0, CInt(args(0)), 14330)
        Dim dbFile = If(args.Length > 1, args(1), "dravonix.db")
        Dim script = If(args.Length > 2, args(2), Path.Combine("src", "Database", "DravoNix.sql"))
        For Each f In {GetType(FnDateDiff), GetType(FnDatePart), GetType(FnConv106), GetType(FnText), GetType(FnBit)}
            SqliteFunction.RegisterFunction(f)
        Next
        Dim isNew = Not File.Exists(dbFile)
        If isNew AndAlso Not File.Exists(script) Then
            Console.Error.WriteLine("No database " & dbFile & " and no script " & script & " to make it.")
            Return 1
        End If
        Db = New SqliteConnection("Data Source=" & dbFile)
        Db.Open()
        LoadSchema()
        If isNew Then
            Exec("BEGIN")
            Dim err = Run(File.ReadAllText(script), Nothing, Nothing, 0)
            If err IsNot Nothing Then
                Console.Error.WriteLine("Script " & script & " failed: " & err)
                Db.Close()
                File.Delete(dbFile)
                Return 1
            End If
            Exec("COMMIT")
            Console.WriteLine("Created " & dbFile & " from " & script)
        End If
        ' Only loopback connections are accepted, whereas SQL Server can take connections from
        ' other machines.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", database " & Path.GetFullPath(dbFile))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim th As New Thread(Sub() Serve(client))
            th.IsBackground = True
            th.Start()
        Loop
    End Function

    Sub Exec(sql As String)
        Using c As New SqliteCommand(sql, Db)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Sub Serve(client As TcpClient)
        Dim s = client.GetStream()
        Dim packetSize = 4096
        Try
            Do
                Dim type As Integer
                Dim msg = ReadMessage(s, type)
                If msg Is Nothing Then Exit Do
                Dim w As New Tds
                Try
                    Select Case type
                        Case 18 : PreLogin(w)
                        Case 16
                            Dim want = BitConverter.ToInt32(msg, 8)
                            packetSize = If(want >= 512 AndAlso want <= 32767, want, 4096)
                            Dim dbName = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), 2 * BitConverter.ToUInt16(msg, 70))
                            ' Any LOGIN7 is accepted without reading the user name or password it
                            ' carries, unlike SQL Server, which checks them and refuses a bad
                            ' login. An empty database name is replaced by a fixed one.
                            Login(w, packetSize, If(dbName = "", "DravoNix", dbName))
                        Case 1
                            Dim h = BitConverter.ToInt32(msg, 0)
                            Batch(w, Encoding.Unicode.GetString(msg, h, msg.Length - h), Nothing, False)
                        Case 3 : Rpc(w, msg)
                        ' An attention packet only gets a DONE with the attention bit (0x20) set.
                        ' Each request is answered before the next is read, so there is nothing
                        ' left to cancel, whereas SQL Server stops the running request.
                        Case 6 : w.Done(&HFD, &H20, 0, 0)
                        ' Other packet types, such as bulk load, get an error here, while SQL
                        ' Server handles them.
                        Case Else : Throw New NotSupportedException("Request type " & type & " is not supported.")
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException
                    w = New Tds
                    w.Err(ex.Message)
                    w.Done(&HFD, 2, 0, 0)
                End Try
                Send(s, w.M.ToArray(), packetSize)
            Loop
        Catch ex As Exception ' the client went away, or sent what cannot be read
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine("Connection closed: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ' One whole message: the bodies of its packets up to the one marked end-of-message.
    Function ReadMessage(s As Stream, ByRef type As Integer) As Byte()
        Dim m As New MemoryStream
        Dim h(7) As Byte
        Do
            If Not ReadFull(s, h) Then Return Nothing
            type = h(0)
            Dim body((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
            If Not ReadFull(s, body) Then Return Nothing
            m.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return m.ToArray()
        Loop
    End Function

    Function ReadFull(s As Stream, b As Byte()) As Boolean
        Dim got = 0
        While got < b.Length
            Dim n = s.Read(b, got, b.Length - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ' Sends a tabular answer split into packets of the negotiated size.
    Sub Send(s As Stream, data As Byte(), size As Integer)
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(size - 8, data.Length - pos)
            Dim p(n + 7) As Byte
            p(0) = 4
            p(1) = If(pos + n >= data.Length, 1, 0)
            p(2) = (n + 8) >> 8
            p(3) = (n + 8) And 255
            p(5) = 52
            p(6) = id And 255
            Buffer.BlockCopy(data, pos, p, 8, n)
            s.Write(p, 0, p.Length)
            pos += n
            id += 1
        Loop While pos < data.Length
    End Sub

    ''' <summary>
    ''' Encryption is answered with 2 (not supported), so clients that require encryption cannot
    ''' connect, unlike SQL Server, which can offer TLS.
    ''' </summary>
    Sub PreLogin(w As Tds)
        ' VERSION, ENCRYPTION = not supported, INSTOPT, THREADID (empty), MARS = off
        Dim opts = {New Byte() {15, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim off = 26
        For k = 0 To 4
            w.B(k, off >> 8, off And 255, 0, opts(k).Length)
            off += opts(k).Length
        Next
        w.B(&HFF)
        For Each o In opts
            w.B(o)
        Next
    End Sub

    Sub Login(w As Tds, size As Integer, dbName As String)
        w.EnvChange(1, dbName, "master")
        Dim c As New Tds
        c.B(7, 5)
        c.B(Collation)
        c.B(0)
        w.Token(&HE3, c)
        Dim a As New Tds
        a.B(1, &H74, 0, 0, 4)
        a.BVar("Microsoft SQL Server")
        a.B(15, 0, 7, 208)
        w.Token(&HAD, a)
        w.EnvChange(4, size.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    ' RPC: only sp_executesql; its first parameter is the statement, the second the declarations, then the values.
    Sub Rpc(w As Tds, m As Byte())
        Dim p = BitConverter.ToInt32(m, 0)
        Dim nameLen = BitConverter.ToUInt16(m, p)
        Dim proc As String
        If nameLen = &HFFFF Then
            proc = If(BitConverter.ToUInt16(m, p + 2) = 10, "sp_executesql", "procedure id " & BitConverter.ToUInt16(m, p + 2))
            p += 4
        Else
            proc = Encoding.Unicode.GetString(m, p + 2, nameLen * 2)
            p += 2 + nameLen * 2
        End If
        ' Only sp_executesql is run. Any other procedure name or id gets SQL Server's
        ' missing-procedure error text, even when SQL Server would have that procedure.
        If Not proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Throw New NotSupportedException("Could not find stored procedure '" & proc & "'.")
        End If
        p += 2
        Dim names As New List(Of String), values As New List(Of Object)
        While p < m.Length AndAlso m(p) < &H80
            names.Add(Encoding.Unicode.GetString(m, p + 1, m(p) * 2))
            p += 2 + m(p) * 2
            values.Add(ReadValue(m, p))
        End While
        Dim prm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        ' The declarations string (the second parameter) is skipped, so each value keeps the TDS
        ' type it was sent with. SQL Server would convert it to its declared type.
        For k = 2 To names.Count - 1
            prm(names(k)) = values(k)
        Next
        Batch(w, CStr(values(0)), prm, True)
    End Sub

    ' One parameter value (TYPE_INFO then data) as an SQLite value: Long, Double, String or Byte().
    Function ReadValue(m As Byte(), ByRef p As Integer) As Object
        Dim ty = m(p)
        p += 1
        Select Case ty
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24 ' INTN BITN FLTN DATETIMN MONEYN GUID
                Dim n = m(p + 1)
                p += 2 + n
                Return If(n = 0, DBNull.Value, Fixed(ty, m, p - n, n))
            Case &H30, &H34, &H38, &H7F, &H32, &H3E, &H3B, &H3D ' INT1 INT2 INT4 INT8 BIT FLT8 FLT4 DATETIME
                Dim n = If(ty = &H30 OrElse ty = &H32, 1, If(ty = &H34, 2, If(ty = &H38 OrElse ty = &H3B, 4, 8)))
                p += n
                Return Fixed(ty, m, p - n, n)
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim scale = m(p + 2), n = m(p + 3)
                p += 4
                If n = 0 Then Return DBNull.Value
                Dim v As Double = 0
                For k = n - 1 To 1 Step -1
                    v = v * 256 + m(p + k)
                Next
                ' Decimal and numeric values become Double, so digits beyond Double's precision
                ' are lost, while SQL Server keeps them exact.
                v = v / 10 ^ scale * If(m(p) = 0, -1, 1)
                p += n
                Return v
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(m, p)
                p += If(ty = &HA5 OrElse ty = &HAD, 2, 7)
                Dim ms As New MemoryStream
                If max = &HFFFF Then
                    If BitConverter.ToUInt64(m, p) = ULong.MaxValue Then p += 8 : Return DBNull.Value
                    p += 8
                    Do
                        Dim c = BitConverter.ToInt32(m, p)
                        p += 4
                        If c = 0 Then Exit Do
                        ms.Write(m, p, c)
                        p += c
                    Loop
                Else
                    Dim n = BitConverter.ToUInt16(m, p)
                    p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    ms.Write(m, p, n)
                    p += n
                End If
                If ty = &HA5 OrElse ty = &HAD Then Return ms.ToArray()
                Dim s = If(ty = &HE7 OrElse ty = &HEF, Encoding.Unicode, Encoding.GetEncoding(28591)).GetString(ms.ToArray())
                Dim d = ParseDate(s)
                Return If(d.HasValue, Iso(d.Value), s)
            Case &H2A, &H28 ' DATETIME2N DATEN
                Dim scale = If(ty = &H2A, m(p), 0)
                If ty = &H2A Then p += 1
                Dim n = m(p)
                p += 1 + n
                If n = 0 Then Return DBNull.Value
                Dim t As Long = 0
                For k = n - 4 To 0 Step -1
                    t = t * 256 + m(p - n + k)
                Next
                Dim days = m(p - 3) + m(p - 2) * 256 + m(p - 1) * 65536
                Return Iso(New DateTime(1, 1, 1).AddDays(days).AddTicks(CLng(t * 10 ^ (7 - scale))))
        End Select
        Throw New NotSupportedException("Parameter type 0x" & ty.ToString("X2") & " is not supported.")
    End Function

    Function Fixed(ty As Byte, m As Byte(), at As Integer, n As Integer) As Object
        Select Case ty
            Case &H68, &H32 : Return If(m(at) <> 0, 1L, 0L)
            Case &H6D, &H3E, &H3B : Return If(n = 4, CDbl(BitConverter.ToSingle(m, at)), BitConverter.ToDouble(m, at))
            Case &H6E : Return If(n = 4, BitConverter.ToInt32(m, at), (CLng(BitConverter.ToInt32(m, at)) << 32) Or BitConverter.ToUInt32(m, at + 4)) / 10000.0
            Case &H24
                Dim g(15) As Byte
                Buffer.BlockCopy(m, at, g, 0, 16)
                Return New Guid(g).ToString()
            Case &H6F, &H3D
                If n = 4 Then Return Iso(New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, at)).AddMinutes(BitConverter.ToUInt16(m, at + 2)))
                Return Iso(New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(m, at)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, at + 4) * 10 / 3.0)))
        End Select
        Select Case n
            Case 1 : Return CLng(m(at))
            Case 2 : Return CLng(BitConverter.ToInt16(m, at))
            Case 4 : Return CLng(BitConverter.ToInt32(m, at))
        End Select
        Return BitConverter.ToInt64(m, at)
    End Function

    ' Runs a batch (statements in a procedure for RPC) and writes its results; an error ends the batch.
    Sub Batch(w As Tds, sql As String, prm As Dictionary(Of String, Object), rpc As Boolean)
        Dim err As String
        ' Every client shares one SQLite connection, locked per batch. Batches from different
        ' connections therefore run one at a time, and there are no separate sessions or
        ' transactions per connection as in SQL Server.
        SyncLock Db
            err = Run(sql, prm, w, If(rpc, &HFF, &HFD))
        End SyncLock
        If err IsNot Nothing Then
            w.Err(err)
            w.Done(If(rpc, &HFF, &HFD), 3, 0, 0)
        End If
        If rpc Then
            w.B(&H79)
            w.I32(0)
            w.Done(&HFE, If(err Is Nothing, 0, 2), 0, 0)
        ElseIf w.LastDone < 0 Then
            w.Done(&HFD, 0, 0, 0)
        Else
            w.M.GetBuffer()(w.LastDone) = w.M.GetBuffer()(w.LastDone) And &HFE
        End If
    End Sub

    ' Runs every statement; returns the error text of the first that fails, or Nothing.
    Function Run(sql As String, prm As Dictionary(Of String, Object), w As Tds, tok As Byte) As String
        ' The first failing statement ends the whole batch, while SQL Server goes on to the next
        ' statement after many statement-level errors, such as a constraint violation.
        For Each st In Split(sql)
            Dim q As String = Nothing
            Try
                q = Translate(st, prm)
                If q Is Nothing Then Continue For
                Using c As New SqliteCommand(q, Db)
                    If prm IsNot Nothing Then
                        For Each kv In prm
                            c.Parameters.Add(New SqliteParameter(kv.Key, kv.Value))
                        Next
                    End If
                    Using r = c.ExecuteReader()
                        If w Is Nothing Then
                        ElseIf r.FieldCount > 0 Then
                            WriteResult(w, r, tok)
                        ElseIf IsDdl(q) Then
                            w.Done(tok, 1, 0, 0)
                        Else
                            w.Done(tok, &H11, 0, Math.Max(r.RecordsAffected, 0))
                        End If
                    End Using
                End Using
                If IsDdl(q) Then LoadSchema()
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message.Replace(vbLf, " ") & " IN: " & If(q, "(translation)"))
                Return Text.RegularExpressions.Regex.Replace(ex.Message, "^SQLite error\s*", "")
            End Try
        Next
        Return Nothing
    End Function

    Function IsDdl(q As String) As Boolean
        Dim u = q.TrimStart().ToUpperInvariant()
        Return u.StartsWith("CREATE") OrElse u.StartsWith("ALTER") OrElse u.StartsWith("DROP")
    End Function

    ' COLMETADATA, ROWs and DONE; each column gets the SQL type of its table column, or one read off its values.
    Sub WriteResult(w As Tds, r As SqliteDataReader, tok As Byte)
        Dim n = r.FieldCount
        Dim decl(n - 1) As String, kinds(n - 1) As Char
        For k = 0 To n - 1
            decl(k) = If(r.GetDataTypeName(k), "").ToLowerInvariant()
        Next
        Dim rows As New List(Of Object())
        While r.Read()
            Dim row(n - 1) As Object
            For k = 0 To n - 1
                row(k) = GetVal(r, k)
            Next
            rows.Add(row)
        End While
        w.B(&H81)
        w.U16(n)
        For k = 0 To n - 1
            kinds(k) = KindOf(decl(k), rows, k)
            w.I32(0)
            w.U16(1)
            ' Columns go out only as int, bigint, float, bit, datetime or nvarchar. Decimal,
            ' money, date or varchar columns therefore arrive as other types than SQL Server would
            ' send.
            Select Case kinds(k)
                Case "I"c : w.B(&H26, 4)
                Case "L"c : w.B(&H26, 8)
                Case "F"c : w.B(&H6D, 8)
                Case "B"c : w.B(&H68, 1)
                Case "D"c : w.B(&H6F, 8)
                Case Else
                    w.B(&HE7)
                    w.U16(If(kinds(k) = "P"c, &HFFFF, 8000))
                    w.B(Collation)
            End Select
            w.BVar(r.GetName(k))
        Next
        For Each row In rows
            w.B(&HD1)
            For k = 0 To n - 1
                WriteVal(w, kinds(k), row(k))
            Next
        Next
        w.Done(tok, &H11, &HC1, rows.Count)
    End Sub

    Function GetVal(r As SqliteDataReader, k As Integer) As Object
        If r.IsDBNull(k) Then Return DBNull.Value
        Try
            Return r.GetValue(k)
        Catch ex As FormatException ' a datetime column holding text that is no date, e.g. ''
            Return If(ParseDate(Convert.ToString(r.GetString(k))), New DateTime(1900, 1, 1))
        End Try
    End Function

    ' I int, L bigint, F float, B bit, D datetime, S nvarchar(4000), P nvarchar(max)
    Function KindOf(decl As String, rows As List(Of Object()), k As Integer) As Char
        Dim ints = False, big = False, floats = False, strs = False, notDate = False, longText = False, bits = False
        For Each row In rows
            Dim v = row(k)
            If TypeOf v Is Long Then
                ints = True
                big = big OrElse v > Integer.MaxValue OrElse v < Integer.MinValue
            ElseIf TypeOf v Is Double Then
                floats = True
            ElseIf TypeOf v Is Byte() Then
                bits = True
            ElseIf Not IsDBNull(v) Then
                strs = True
                Dim s = Convert.ToString(v, Inv)
                longText = longText OrElse s.Length > 4000
                notDate = notDate OrElse Not (TypeOf v Is DateTime OrElse (s.Length = 19 AndAlso ParseDate(s).HasValue))
            End If
        Next
        If decl.Contains("bigint") Then Return "L"c
        If decl.Contains("int") Then Return "I"c
        If decl.Contains("float") OrElse decl.Contains("real") OrElse decl.Contains("money") OrElse decl.Contains("decimal") OrElse decl.Contains("numeric") Then Return "F"c
        If decl = "bit" Then Return "B"c
        If decl.Contains("date") Then Return "D"c
        If decl <> "" OrElse strs Then
            If decl = "" AndAlso strs AndAlso Not notDate AndAlso Not ints AndAlso Not floats Then Return "D"c
            Return If(longText, "P"c, "S"c)
        End If
        If floats Then Return "F"c
        If bits AndAlso Not ints Then Return "B"c
        If ints Then Return If(big, "L"c, "I"c)
        Return "S"c
    End Function

    Sub WriteVal(w As Tds, kind As Char, v As Object)
        If IsDBNull(v) Then
            If kind = "S"c Then
                w.U16(&HFFFF)
            ElseIf kind = "P"c Then
                w.I64(-1)
            Else
                w.B(0)
            End If
            Return
        End If
        Select Case kind
            Case "I"c : w.B(4) : w.I32(CInt(Num(v)))
            Case "L"c : w.B(8) : w.I64(CLng(Num(v)))
            Case "F"c : w.B(8) : w.B(BitConverter.GetBytes(Num(v)))
            Case "B"c : w.B(1, If(Num(v) <> 0, 1, 0))
            Case "D"c
                Dim d As DateTime = If(TypeOf v Is DateTime, v, If(ParseDate(CStr(v)), New DateTime(1900, 1, 1)))
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                Dim days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                If ticks >= 25920000 Then days += 1 : ticks = 0
                w.B(8)
                w.I32(days)
                w.I32(CInt(ticks))
            Case Else
                Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v, Inv))
                If kind = "S"c Then
                    w.U16(b.Length)
                    w.B(b)
                Else
                    w.I64(b.Length)
                    If b.Length > 0 Then w.I32(b.Length) : w.B(b)
                    w.I32(0)
                End If
        End Select
    End Sub

    Function Num(v As Object) As Double
        If TypeOf v Is Boolean Then Return If(v, 1, 0)
        If TypeOf v Is Byte() Then Return If(v.Length > 0, v(0), 0)
        Dim d As Double
        If TypeOf v Is String Then
            If String.Equals(v, "true", StringComparison.OrdinalIgnoreCase) Then Return 1
            Return If(Double.TryParse(v, Globalization.NumberStyles.Float, Inv, d), d, 0)
        End If
        Return Convert.ToDouble(v, Inv)
    End Function
End Module

' A TDS token stream being written.
Class Tds
    Public M As New MemoryStream
    Public LastDone As Integer = -1

    Sub B(ParamArray v As Byte())
        M.Write(v, 0, v.Length)
    End Sub
    Sub U16(v As Integer)
        B(v And 255, (v >> 8) And 255)
    End Sub
    Sub I32(v As Integer)
        B(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        B(BitConverter.GetBytes(v))
    End Sub
    Sub BVar(s As String)
        B(s.Length)
        B(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub Token(tok As Byte, body As Tds)
        B(tok)
        U16(body.M.Length)
        B(body.M.ToArray())
    End Sub
    Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        Dim e As New Tds
        e.B(type)
        e.BVar(newValue)
        e.BVar(oldValue)
        Token(&HE3, e)
    End Sub
    Sub Done(tok As Byte, status As Integer, cmd As Integer, count As Long)
        LastDone = CInt(M.Position) + 1
        B(tok)
        U16(status)
        U16(cmd)
        I64(count)
    End Sub
    Sub Err(msg As String)
        Dim e As New Tds
        e.I32(50000)
        e.B(1, 16)
        e.U16(msg.Length)
        e.B(Encoding.Unicode.GetBytes(msg))
        e.BVar("DravoNix")
        e.BVar("")
        e.I32(1)
        Token(&HAA, e)
    End Sub
End Class
