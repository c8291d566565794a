' A stand-in for Microsoft SQL Server (not the real thing): listens for TDS clients on 127.0.0.1
' and hands every statement on to MariaDB, one MariaDB session per client connection.
' Usage: SqlServer [port (1433)] [MariaDB port (env MIBEZO_MARIADB_PORT, else 3307)]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

Module Program
    Public MariaPort As Integer = 3307

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 1433)
        Dim env = Environment.GetEnvironmentVariable("MIBEZO_MARIADB_PORT")
        If args.Length > 1 Then MariaPort = CInt(args(1)) Else If Not String.IsNullOrEmpty(env) Then MariaPort = CInt(env)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:{0}, MariaDB on 127.0.0.1:{1}", port, MariaPort)
        Do
            Dim c = listener.AcceptTcpClient()
            Dim s As New Session(c)
            Dim th As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Sub
End Module

Public Class Session
    Const DONE As Byte = &HFD, DONEPROC As Byte = &HFE, DONEINPROC As Byte = &HFF
    Const MORE = 1, ERR = 2, COUNT = &H10
    ReadOnly client As TcpClient, ns As NetworkStream
    Dim db As MySqlConnection, tw As TokenWriter, loginDb As String, curDb As String
    Dim tranCount As Integer, tranId As Long, packetNo As Byte
    Dim fmtOnly, browse, noCount As Boolean

    Sub New(c As TcpClient)
        ' Each packet goes out as header then body: without NoDelay every reply waits for a delayed ACK.
        client = c : c.NoDelay = True : ns = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte = 0
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                tw = New TokenWriter()
                If (status And &H18) <> 0 AndAlso db IsNot Nothing Then ResetConnection()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10
                        If Not Login(msg) Then Send() : Exit Do
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    Case &HE : TransMgr(msg)
                    Case &H6 : tw.Done(DONE, &H20, 0, 0)
                    ' Bulk load and any other message type that is not matched above get an error
                    ' here, where SQL Server would process them.
                    Case Else : tw.Error(0, 20, "message type " & type & " is not handled by this stand-in") : tw.Done(DONE, ERR, 0, 0)
                End Select
                Send()
            Loop
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            db?.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ------------------------------------------------------------------------
    Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte
        Do
            If Not ReadFull(h) Then Return Nothing
            type = h(0) : status = status Or h(1)
            Dim body((h(2) * 256 + h(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            ms.Write(body)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Function ReadFull(b As Byte()) As Boolean
        Dim n = 0
        While n < b.Length
            Dim k = ns.Read(b, n, b.Length - n)
            If k <= 0 Then Return False
            n += k
        End While
        Return True
    End Function

    Sub Send()
        Dim data = tw.Buf.ToArray(), pos = 0
        Do
            Dim n = Math.Min(4088, data.Length - pos)
            Dim last = pos + n >= data.Length
            ns.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 51, packetNo, 0})
            packetNo = CByte((packetNo + 1) And 255)
            ns.Write(data, pos, n)
            pos += n
            If last Then Exit Do
        Loop
    End Sub

    ' ---- login --------------------------------------------------------------------------
    Sub PreLogin()
        ' VERSION, ENCRYPTION (2 = not supported), INSTOPT, MARS (off)
        tw.W.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                               15, 0, 7, &HD0, 0, 0, 2, 0, 0})
    End Sub

    Function Login(m As Byte()) As Boolean
        Dim field = Function(off As Integer) Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, off), BitConverter.ToUInt16(m, off + 2) * 2)
        Dim user = field(40), dbName = field(68), packetSize = BitConverter.ToInt32(m, 8)
        Dim pw = New Byte(BitConverter.ToUInt16(m, 46) * 2 - 1) {}
        For j = 0 To pw.Length - 1
            Dim b = m(BitConverter.ToUInt16(m, 44) + j) Xor &HA5
            pw(j) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        Dim cs As New MySqlConnectionStringBuilder With {.Server = "127.0.0.1", .Port = CUInt(MariaPort), .UserID = user,
            .Password = Encoding.Unicode.GetString(pw), .Database = dbName, .AllowUserVariables = True,
            .ConvertZeroDateTime = True, .Pooling = False, .SslMode = MySqlSslMode.None}
        Try
            db = New MySqlConnection(cs.ConnectionString)
            db.Open()
            Scalar("SET SESSION sql_mode = 'ANSI_QUOTES,NO_BACKSLASH_ESCAPES,NO_ENGINE_SUBSTITUTION'")
            If dbName = "" Then dbName = If(Scalar("SELECT DATABASE()")?.ToString(), "")
        Catch ex As MySqlException
            db = Nothing
            If ex.Number = 1049 Then tw.Error(4060, 11, "Cannot open database """ & dbName & """ requested by the login. The login failed.")
            tw.Error(18456, 14, "Login failed for user '" & user & "'.")
            tw.Done(DONE, ERR, 0, 0)
            Return False
        End Try
        loginDb = dbName : curDb = dbName
        tw.EnvString(1, dbName, "master")
        ' The collation change carries no bytes, whereas SQL Server sends a five-byte collation
        ' value.
        tw.EnvBytes(7, TdsType.Collation, {})
        tw.EnvString(2, "us_english", "")
        tw.LoginAck()
        ' This echoes the packet size the client asked for, but Send always cuts packets at 4096
        ' bytes whatever was agreed.
        tw.EnvString(4, packetSize.ToString(), "4096")
        tw.Done(DONE, 0, 0, 0)
        Return True
    End Function

    Sub ResetConnection()
        If tranCount > 0 Then Scalar("ROLLBACK") : tranCount = 0
        fmtOnly = False : browse = False : noCount = False
        ' A reset here only rolls back an open transaction, clears the three SET flags and returns
        ' to the login database. SQL Server's reset also drops temporary objects and restores
        ' every other session setting.
        If curDb <> loginDb AndAlso loginDb <> "" Then Scalar("USE `" & loginDb & "`") : curDb = loginDb
        tw.EnvBytes(18, {}, {})
    End Sub

    Function Scalar(sql As String) As Object
        Using c As New MySqlCommand(sql, db)
            Return c.ExecuteScalar()
        End Using
    End Function

    ' ---- requests -----------------------------------------------------------------------
    Function SkipHeaders(m As Byte()) As BinaryReader
        Dim r As New BinaryReader(New MemoryStream(m))
        r.BaseStream.Position = BitConverter.ToUInt32(m, 0)
        Return r
    End Function

    Sub Batch(m As Byte())
        Dim skip = CInt(BitConverter.ToUInt32(m, 0))
        Dim ok = RunText(Encoding.Unicode.GetString(m, skip, m.Length - skip), Nothing, DONE)
        tw.Done(DONE, If(ok, 0, ERR), 0, 0)
    End Sub

    Sub Rpc(m As Byte())
        Dim r = SkipHeaders(m)
        Dim n = r.ReadUInt16(), name As String
        If n = &HFFFF Then
            name = If(r.ReadUInt16() = 10, "sp_executesql", "?")
        Else
            name = Encoding.Unicode.GetString(r.ReadBytes(n * 2))
        End If
        r.ReadUInt16()
        Dim ps As New List(Of (Name As String, Out As Boolean, Type As TdsType, Value As Object))
        Dim ok = True
        Try
            While r.BaseStream.Position < m.Length
                Dim pn = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                Dim st = r.ReadByte(), t = TdsType.Read(r)
                ps.Add((pn, (st And 1) <> 0, t, t.ReadValue(r)))
            End While
        Catch ex As NotSupportedException
            ok = Fail(0, ex.Message, DONEINPROC)
        End Try
        Dim proc = name.Split("."c).Last().Trim("["c, "]"c)
        Dim outs As New Dictionary(Of String, Object)
        If Not ok Then
        ElseIf proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim prm As New Dictionary(Of String, Object)
            For Each p In ps.Skip(2)
                prm(p.Name.ToLowerInvariant()) = p.Value
            Next
            ok = RunText(CStr(ps(0).Value), prm, DONEINPROC)
        Else
            ok = CallProc(proc, ps.Select(Function(p) (p.Name, p.Out, p.Value)).ToList(), outs)
        End If
        ' The return status is always 0 or -6, never the value the procedure itself returned as it
        ' would be in SQL Server.
        tw.W.Write(CByte(&H79)) : tw.W.Write(If(ok, 0, -6))
        For j = 0 To ps.Count - 1
            If ps(j).Out AndAlso ok Then tw.ReturnValue(j, ps(j).Name, ps(j).Type.Nullable(), If(outs.ContainsKey(ps(j).Name), outs(ps(j).Name), DBNull.Value))
        Next
        tw.Done(DONEPROC, If(ok, 0, ERR), &HE0, 0)
    End Sub

    ' A stored procedure runs as CALL with its parameters in MariaDB's order (matched by name);
    ' OUTPUT parameters go through user variables that are read back afterwards.
    Function CallProc(proc As String, ps As List(Of (Name As String, Out As Boolean, Value As Object)), outs As Dictionary(Of String, Object)) As Boolean
        Dim order As New List(Of String)
        Try
            Using c As New MySqlCommand("SELECT PARAMETER_NAME FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA = DATABASE() " &
                                        "AND SPECIFIC_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE' AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION", db)
                c.Parameters.AddWithValue("@n", proc)
                Using rd = c.ExecuteReader()
                    While rd.Read() : order.Add(rd.GetString(0)) : End While
                End Using
            End Using
        Catch ex As MySqlException
            Return Fail(ex.Number, ex.Message, DONEINPROC)
        End Try
        If order.Count = 0 Then order = ps.Select(Function(p) p.Name.TrimStart("@"c)).ToList()
        Dim args As New List(Of String), sets As New List(Of String), vars As New List(Of (Name As String, Var As String))
        For Each o In order
            Dim i = ps.FindIndex(Function(p) p.Name.TrimStart("@"c).Equals(o, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then args.Add("NULL") : Continue For
            Dim lit = TSql.Render(New List(Of Tok) From {TSql.Literal(ps(i).Value)})
            If ps(i).Out Then
                Dim v = "@__out" & i
                sets.Add(v & " = " & lit) : args.Add(v) : vars.Add((ps(i).Name, v))
            Else
                args.Add(lit)
            End If
        Next
        If sets.Count > 0 AndAlso Not ExecSql("SET " & String.Join(", ", sets), DONEINPROC, True) Then Return False
        If Not ExecSql("CALL `" & proc & "`(" & String.Join(", ", args) & ")", DONEINPROC) Then Return False
        If vars.Count = 0 Then Return True
        Using c As New MySqlCommand("SELECT " & String.Join(", ", vars.Select(Function(v) v.Var)), db)
            Using rd = c.ExecuteReader()
                rd.Read()
                For j = 0 To vars.Count - 1
                    outs(vars(j).Name) = rd.GetValue(j)
                Next
            End Using
        End Using
        Return True
    End Function

    Sub TransMgr(m As Byte())
        Dim r = SkipHeaders(m)
        ' Only begin, commit and rollback requests act. Every other transaction-manager request is
        ' answered with a plain DONE and nothing is done.
        Select Case r.ReadUInt16()
            Case 5 : Tran("begin")
            Case 7 : Tran("commit")
            Case 8 : Tran("rollback")
        End Select
        tw.Done(DONE, 0, 0, 0)
    End Sub

    Sub Tran(kind As String)
        Dim id = BitConverter.GetBytes(tranId)
        If kind = "begin" Then
            tranCount += 1
            If tranCount > 1 Then Return
            Scalar("START TRANSACTION")
            tranId += 1 : tw.EnvBytes(8, BitConverter.GetBytes(tranId), {})
        ElseIf tranCount > 0 Then
            If kind = "commit" AndAlso tranCount > 1 Then tranCount -= 1 : Return
            Scalar(kind.ToUpperInvariant()) : tranCount = 0
            tw.EnvBytes(CByte(If(kind = "commit", 9, 10)), {}, id)
        End If
    End Sub

    ' ---- statements ---------------------------------------------------------------------
    Function RunText(sql As String, prm As Dictionary(Of String, Object), doneTok As Byte) As Boolean
        Dim stmts As List(Of Stmt)
        Try
            stmts = TSql.Parse(sql)
        Catch ex As Exception
            Return Fail(102, "Incorrect syntax: " & ex.Message, doneTok)
        End Try
        Return RunList(stmts, prm, doneTok)
    End Function

    Function RunList(stmts As List(Of Stmt), prm As Dictionary(Of String, Object), doneTok As Byte) As Boolean
        For Each s In stmts
            If Not RunOne(s, prm, doneTok) Then Return False
        Next
        Return True
    End Function

    Function RunOne(s As Stmt, prm As Dictionary(Of String, Object), doneTok As Byte) As Boolean
        Try
            Select Case s.Kind
                Case "begin", "commit", "rollback"
                    Tran(s.Kind)
                Case "use"
                    Scalar("USE `" & s.Arg & "`")
                    tw.EnvString(1, s.Arg, curDb) : curDb = s.Arg
                Case "set"
                    Dim isOn = s.Arg.EndsWith(" ON")
                    ' Only FMTONLY, NO_BROWSETABLE and NOCOUNT have any effect. Every other SET
                    ' option is accepted and ignored.
                    If s.Arg.StartsWith("FMTONLY ") Then fmtOnly = isOn
                    If s.Arg.StartsWith("NO_BROWSETABLE ") Then browse = isOn
                    If s.Arg.StartsWith("NOCOUNT ") Then noCount = isOn
                Case "if"
                    Dim cond = Scalar("SELECT " & TSql.Translate(s.Toks, prm, AddressOf Columns))
                    Dim branch = If(cond IsNot Nothing AndAlso Not TypeOf cond Is DBNull AndAlso TdsType.ToBool(cond), s.ThenS, s.ElseS)
                    Return branch Is Nothing OrElse RunList(branch, prm, doneTok)
                Case Else
                    Return ExecSql(TSql.Translate(s.Toks, prm, AddressOf Columns), doneTok)
            End Select
        Catch ex As Exception
            Return Fail(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 0), ex.Message, doneTok)
        End Try
        tw.Done(doneTok, MORE, 0, 0)
        Return True
    End Function

    Function Fail(number As Integer, msg As String, doneTok As Byte) As Boolean
        ' MariaDB error numbers are passed on as if they were SQL Server numbers, with severity
        ' always 16, so they do not match SQL Server's own codes.
        tw.Error(If(number = 0, 50000, number), 16, msg)
        tw.Done(doneTok, MORE Or ERR, 0, 0)
        Return False
    End Function

    Function Columns(schema As String, table As String) As List(Of String)
        Dim res As New List(Of String)
        Using c As New MySqlCommand("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = IFNULL(@s, DATABASE()) AND TABLE_NAME = @t " &
                                    "AND EXTRA NOT LIKE '%auto_increment%' AND IS_GENERATED = 'NEVER' ORDER BY ORDINAL_POSITION", db)
            c.Parameters.AddWithValue("@s", schema) : c.Parameters.AddWithValue("@t", table)
            Using rd = c.ExecuteReader()
                While rd.Read() : res.Add(rd.GetString(0)) : End While
            End Using
        End Using
        Return res
    End Function

    ' Runs one MariaDB statement and writes its result sets or its row count.
    Function ExecSql(sql As String, doneTok As Byte, Optional quiet As Boolean = False) As Boolean
        Dim isSelect = sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase)
        If fmtOnly AndAlso Not isSelect Then tw.Done(doneTok, MORE, 0, 0) : Return True
        If Environment.GetEnvironmentVariable("SQLSERVER_STANDIN_TRACE") = "1" Then Console.WriteLine("SQL: " & sql)
        Dim start = tw.Buf.Length
        Try
            Using c As New MySqlCommand(sql, db)
                Using rd = c.ExecuteReader()
                    Dim sets = 0
                    Do
                        If rd.FieldCount > 0 Then sets += 1 : WriteResult(rd, doneTok)
                    Loop While rd.NextResult()
                    If sets = 0 AndAlso Not quiet Then
                        Dim cmd = sql.TrimStart().Split(" "c)(0).ToUpperInvariant()
                        tw.Done(doneTok, MORE Or If(noCount, 0, COUNT), If(cmd = "INSERT", &HC3, If(cmd = "DELETE", &HC4, If(cmd = "UPDATE", &HC5, 0))), Math.Max(0, rd.RecordsAffected))
                    End If
                End Using
            End Using
        Catch ex As Exception
            tw.Buf.SetLength(start) : tw.Buf.Position = start
            Return Fail(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 0), ex.Message, doneTok)
        End Try
        Return True
    End Function

    Sub WriteResult(rd As MySqlDataReader, doneTok As Byte)
        Dim cols = rd.GetColumnSchema().Cast(Of MySqlDbColumn)().ToList()
        Dim types = cols.Select(AddressOf ColType).ToList()
        Dim w = tw.W
        w.Write(CByte(&H81)) : w.Write(CUShort(cols.Count))
        For j = 0 To cols.Count - 1
            Dim c = cols(j), fromTable = Not String.IsNullOrEmpty(c.BaseTableName)
            types(j).NotNull = c.AllowDBNull = False
            Dim flags = If(types(j).NotNull, 0, 1) Or If(c.IsAutoIncrement = True, &H10, If(fromTable, 8, 0))
            w.Write(0) : w.Write(CUShort(flags)) : types(j).WriteInfo(w) : TokenWriter.BVarChar(w, c.ColumnName)
        Next
        If browse Then
            Dim tables = cols.Select(Function(c) c.BaseTableName).Where(Function(t) Not String.IsNullOrEmpty(t)).Distinct().ToList()
            tw.Token(&HA4, Sub(b)
                               For Each t In tables
                                   b.Write(CByte(1)) : b.Write(CUShort(t.Length)) : b.Write(Encoding.Unicode.GetBytes(t))
                               Next
                           End Sub)
            tw.Token(&HA5, Sub(b)
                               For j = 0 To cols.Count - 1
                                   Dim c = cols(j), tn = tables.IndexOf(c.BaseTableName) + 1
                                   Dim diff = tn > 0 AndAlso Not String.IsNullOrEmpty(c.BaseColumnName) AndAlso c.BaseColumnName <> c.ColumnName
                                   b.Write(CByte(j + 1)) : b.Write(CByte(tn))
                                   b.Write(CByte(If(tn = 0, 4, 0) Or If(c.IsKey = True, 8, 0) Or If(diff, &H20, 0)))
                                   If diff Then TokenWriter.BVarChar(b, c.BaseColumnName)
                               Next
                           End Sub)
        End If
        Dim rows = 0L
        While Not fmtOnly AndAlso rd.Read()
            w.Write(CByte(&HD1))
            For j = 0 To cols.Count - 1
                Dim v = rd.GetValue(j)
                ' TIME values and binary data in character columns are sent as strings, because
                ' ColType has no TDS time or binary mapping.
                If TypeOf v Is TimeSpan OrElse (TypeOf v Is Byte() AndAlso types(j).IsChar()) Then v = TdsType.Str(v)
                types(j).WriteValue(w, v)
            Next
            rows += 1
        End While
        tw.Done(doneTok, MORE Or If(noCount, 0, COUNT), &HC1, rows)
    End Sub

    Function ColType(c As MySqlDbColumn) As TdsType
        Select Case c.ProviderType
            Case MySqlDbType.Bool, MySqlDbType.Bit : Return New TdsType(&H68, 1)
            Case MySqlDbType.Byte, MySqlDbType.UByte : Return New TdsType(&H26, 1)
            Case MySqlDbType.Int16, MySqlDbType.Year : Return New TdsType(&H26, 2)
            Case MySqlDbType.UInt16, MySqlDbType.Int24, MySqlDbType.UInt24, MySqlDbType.Int32 : Return New TdsType(&H26, 4)
            Case MySqlDbType.UInt32, MySqlDbType.UInt64 : Return New TdsType(&H26, 8)
            ' A BIGINT that does not come from a table column is reported as a 4-byte int.
            Case MySqlDbType.Int64 : Return New TdsType(&H26, If(String.IsNullOrEmpty(c.BaseTableName), 4, 8))
            Case MySqlDbType.Float : Return New TdsType(&H6D, 4)
            Case MySqlDbType.Double : Return New TdsType(&H6D, 8)
            Case MySqlDbType.Decimal, MySqlDbType.NewDecimal
                Dim sc = CByte(Math.Min(38, If(c.NumericScale, 0)))
                Return New TdsType(&H6A, 17, CByte(Math.Min(38, Math.Max(sc + 1, If(c.NumericPrecision, 38)))), sc)
            ' Every date and time type is sent as an 8-byte datetime, which drops precision finer
            ' than datetime's and any date outside its range.
            Case MySqlDbType.DateTime, MySqlDbType.Date, MySqlDbType.Timestamp, MySqlDbType.Newdate : Return New TdsType(&H6F, 8)
        End Select
        Dim size = If(c.ColumnSize, 0)
        ' Every type that is not matched above becomes nvarchar, or nvarchar(max) once it is over
        ' 4000 characters.
        Return New TdsType(&HE7, If(size > 0 AndAlso size <= 4000, size * 2, &HFFFF))
    End Function
End Class
