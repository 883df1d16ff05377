' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: 待ち受けと接続ごとの処理(PRELOGIN、LOGIN7、SQL バッチ、sp_executesql の RPC、
' トランザクション要求、中断要求)。接続ごとに PostgreSQL の接続を 1 本持つ。
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Npgsql

''' <summary>
''' Accepts TCP clients on the configured address and runs each on its own background thread as a
''' TdsSession, numbering spids upward from 52. The server holds the schema catalog under a lock;
''' sessions read it and reload it after DDL. A session reads whole messages, answers prelogin, and
''' checks the login before opening its PostgreSQL connection. Batches and sp_executesql calls are
''' rewritten, run one statement at a time, and their results are re-encoded as TDS tokens. A timer
''' peeks at the socket so a running command can be cancelled on attention or disconnect. Inside a
''' transaction, each statement runs under a savepoint, so a failed statement can be undone without
''' losing the transaction.
''' </summary>
Public Class TdsServer
    Public ReadOnly Cfg As Settings
    Private _catalog As New Catalog
    Private ReadOnly catalogLock As New Object
    Private nextSpid As Integer = 51

    Public Sub New(cfg As Settings)
        Me.Cfg = cfg
    End Sub

    Public ReadOnly Property Catalog As Catalog
        Get
            SyncLock catalogLock
                Return _catalog
            End SyncLock
        End Get
    End Property

    Public Sub ReloadCatalog(c As NpgsqlConnection)
        Dim cat = DbSetup.LoadCatalog(c)
        SyncLock catalogLock
            _catalog = cat
        End SyncLock
    End Sub

    Public Sub Run()
        Using c As New NpgsqlConnection(Cfg.PgConnectionString(Cfg.Database))
            c.Open()
            ReloadCatalog(c)
        End Using
        Dim listener As New TcpListener(IPAddress.Parse(Cfg.ListenAddress), Cfg.Port)
        listener.Start()
        Program.Log("listening on " & Cfg.ListenAddress & ":" & Cfg.Port & " (PostgreSQL " & Cfg.PgHost & ":" & Cfg.PgPort & ")")
        While True
            Dim client = listener.AcceptTcpClient()
            Dim session As New TdsSession(Me, client, Interlocked.Increment(nextSpid))
            Dim th As New Thread(AddressOf session.Run)
            th.IsBackground = True
            th.Start()
        End While
    End Sub
End Class

Public Class TdsSession
    Private Const MsgBatch As Integer = &H1
    Private Const MsgRpc As Integer = &H3
    Private Const MsgAttention As Integer = &H6
    Private Const MsgTabular As Integer = &H4
    Private Const MsgTransaction As Integer = &HE
    Private Const MsgLogin7 As Integer = &H10
    Private Const MsgPrelogin As Integer = &H12

    Private ReadOnly srv As TdsServer
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly spid As Integer
    Private packetSize As Integer = 4096
    Private packetId As Integer = 1
    Private pg As NpgsqlConnection
    Private inTran As Boolean
    Private tranId As Long
    Private loggedIn As Boolean
    Private ReadOnly serverName As String = Environment.MachineName

    ' 中断要求(attention)の見張り
    Private watchCmd As NpgsqlCommand
    Private watchTimer As System.Threading.Timer
    Private attnPending As Boolean
    Private ReadOnly watchLock As New Object

    Public Sub New(srv As TdsServer, client As TcpClient, spid As Integer)
        Me.srv = srv
        Me.client = client
        Me.spid = spid
        client.NoDelay = True
        stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            While True
                Dim type = 0, status = 0
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit While
                ' Both reset bits only roll back an open transaction here. SQL Server also resets
                ' session options and temporary state on a reset. With the 0x10 bit (reset but
                ' keep the transaction), SQL Server keeps the transaction that this code rolls
                ' back.
                If (status And &H18) <> 0 Then ResetConnection()
                Select Case type
                    Case MsgPrelogin
                        SendPrelogin()
                    Case MsgLogin7
                        If Not HandleLogin(msg) Then Exit While
                    Case MsgAttention
                        Dim w As New TdsWriter
                        w.Done(TdsWriter.TokDone, TdsWriter.DoneAttn, 0, 0)
                        Send(w)
                    Case MsgBatch, MsgRpc, MsgTransaction
                        If Not loggedIn Then Exit While
                        Dim w As New TdsWriter
                        If type = MsgBatch Then
                            HandleBatch(msg, w)
                        ElseIf type = MsgRpc Then
                            HandleRpc(msg, w)
                        Else
                            HandleTransaction(msg, w)
                        End If
                        If attnPending Then
                            ' 中断された: それまでの応答は捨て、中断の確認だけを返す
                            Dim at = 0, ast = 0
                            ReadMessage(at, ast)
                            attnPending = False
                            w = New TdsWriter
                            w.Done(TdsWriter.TokDone, TdsWriter.DoneAttn, 0, 0)
                        End If
                        Send(w)
                        If pg Is Nothing OrElse pg.FullState <> ConnectionState.Open Then Exit While
                    Case Else
                        Program.Log("spid " & spid & ": unknown message type " & type)
                        Exit While
                End Select
            End While
        Catch ex As Exception
            Program.Log("spid " & spid & ": " & ex.GetType().Name & ": " & ex.Message)
        Finally
            Try
                If pg IsNot Nothing Then pg.Dispose()
            Catch
            End Try
            client.Close()
        End Try
    End Sub

    ' ================================================================ パケット

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim k = stream.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    ''' <summary>メッセージ 1 つ(EOM までのパケット)を読む。切断なら Nothing。</summary>
    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New IO.MemoryStream
        Dim first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            If first Then
                type = h(0)
                status = h(1)
                first = False
            End If
            If len > 8 Then
                Dim body = ReadExact(len - 8)
                If body Is Nothing Then Return Nothing
                ms.Write(body, 0, body.Length)
            End If
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(w As TdsWriter, Optional type As Integer = MsgTabular)
        Dim data = w.ToArray()
        Dim max = packetSize - 8
        Dim off = 0
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = (off + n >= data.Length)
            Dim pkt(n + 7) As Byte
            pkt(0) = CByte(type)
            pkt(1) = CByte(If(last, 1, 0))
            pkt(2) = CByte((n + 8) >> 8)
            pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte(spid >> 8)
            pkt(5) = CByte(spid And &HFF)
            pkt(6) = CByte(packetId And &HFF)
            pkt(7) = 0
            packetId = (packetId + 1) And &HFF
            Array.Copy(data, off, pkt, 8, n)
            stream.Write(pkt, 0, pkt.Length)
            off += n
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    ' ================================================================ PRELOGIN / LOGIN7

    Private Sub SendPrelogin()
        ' VERSION, ENCRYPTION(ENCRYPT_NOT_SUP), INSTOPT, THREADID, MARS、終端
        Dim opts = {New Byte() {0, 6}, New Byte() {1, 1}, New Byte() {2, 1}, New Byte() {3, 4}, New Byte() {4, 1}}
        Dim data = {New Byte() {11, 0, &HC, &H38, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim w As New TdsWriter
        Dim off = opts.Length * 5 + 1
        For k = 0 To opts.Length - 1
            w.U8(opts(k)(0))
            w.U8(off >> 8) : w.U8(off And &HFF)
            w.U8(0) : w.U8(data(k).Length)
            off += data(k).Length
        Next
        w.U8(&HFF)
        For Each d In data
            w.Bytes(d)
        Next
        Send(w)
    End Sub

    Private Function LoginString(msg As Byte(), at As Integer, Optional password As Boolean = False) As String
        Dim off = msg(at) Or (CInt(msg(at + 1)) << 8)
        Dim cch = msg(at + 2) Or (CInt(msg(at + 3)) << 8)
        If cch = 0 OrElse off + cch * 2 > msg.Length Then Return ""
        Dim b(cch * 2 - 1) As Byte
        Array.Copy(msg, off, b, 0, cch * 2)
        If password Then
            For k = 0 To b.Length - 1
                Dim x = b(k) Xor &HA5
                b(k) = CByte(((x And &HF) << 4) Or (x >> 4))
            Next
        End If
        Return Text.Encoding.Unicode.GetString(b)
    End Function

    Private Function HandleLogin(msg As Byte()) As Boolean
        Dim tdsVersion = BitConverter.ToUInt32(msg, 4)
        Dim requested = BitConverter.ToInt32(msg, 8)
        Dim user = LoginString(msg, 40)
        Dim pass = LoginString(msg, 44, True)
        Dim db = LoginString(msg, 68)
        Dim w As New TdsWriter
        If user <> srv.Cfg.User OrElse pass <> srv.Cfg.Password Then
            Program.Log("spid " & spid & ": login failed for " & user)
            w.ErrorOrInfo(TdsWriter.TokError, 18456, 1, 14, "Login failed for user '" & user & "'.", serverName)
            w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
            Send(w)
            Return False
        End If
        If db = "" Then db = srv.Cfg.Database
        If Not String.Equals(db, srv.Cfg.Database, StringComparison.OrdinalIgnoreCase) Then
            w.ErrorOrInfo(TdsWriter.TokError, 4060, 1, 11, "Cannot open database """ & db & """ requested by the login. The login failed.", serverName)
            w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
            Send(w)
            Return False
        End If
        Try
            pg = New NpgsqlConnection(srv.Cfg.PgConnectionString(srv.Cfg.Database))
            pg.Open()
        Catch ex As Exception
            Program.Log("spid " & spid & ": PostgreSQL: " & ex.Message)
            w.ErrorOrInfo(TdsWriter.TokError, 4060, 1, 11, "Cannot open database """ & db & """ requested by the login. " & ex.Message, serverName)
            w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
            Send(w)
            Return False
        End Try
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        w.EnvChange(1, srv.Cfg.Database, "master")
        w.EnvChangeBytes(7, TdsWriter.Collation, New Byte() {})
        w.EnvChange(2, "us_english", "")
        w.EnvChange(4, packetSize.ToString(), "4096")
        Dim ack As New TdsWriter
        ack.U8(1)
        ack.U8(CInt(tdsVersion >> 24)) : ack.U8(CInt((tdsVersion >> 16) And &HFF)) : ack.U8(CInt((tdsVersion >> 8) And &HFF)) : ack.U8(CInt(tdsVersion And &HFF))
        ack.BVarChar("Microsoft SQL Server")
        ack.U8(11) : ack.U8(0) : ack.U8(&HC) : ack.U8(&H38)
        w.Token(TdsWriter.TokLoginAck, ack)
        w.Done(TdsWriter.TokDone, TdsWriter.DoneFinal, 0, 0)
        Send(w)
        loggedIn = True
        Program.Log("spid " & spid & ": login " & user & " from " & client.Client.RemoteEndPoint.ToString())
        Return True
    End Function

    ''' <summary>接続の再利用(プールから取り出し): 残ったトランザクションを取り消す</summary>
    Private Sub ResetConnection()
        If inTran Then
            Try
                PgExec("ROLLBACK")
            Catch
            End Try
            inTran = False
        End If
    End Sub

    ' ================================================================ 要求

    Private Sub HandleBatch(msg As Byte(), w As TdsWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim sql = r.Unicode(r.Remaining \ 2)
        ExecuteRequest(sql, New List(Of TdsParam), False, w)
    End Sub

    Private Sub HandleRpc(msg As Byte(), w As TdsWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim nameLen = r.U16()
        Dim procId = -1
        Dim procName = ""
        If nameLen = &HFFFF Then procId = r.U16() Else procName = r.Unicode(nameLen)
        r.U16()
        Dim ps As New List(Of TdsParam)
        Try
            While r.Remaining > 0
                Dim nx = msg(r.Pos)
                If nx = &HFF OrElse nx = &H80 Then Exit While
                Dim p As New TdsParam
                p.Name = r.Unicode(r.U8())
                r.U8()
                r.ReadTypedValue(p)
                ps.Add(p)
            End While
        Catch ex As NotSupportedException
            w.ErrorOrInfo(TdsWriter.TokError, 50000, 1, 16, ex.Message, serverName)
            w.Done(TdsWriter.TokDoneProc, TdsWriter.DoneError, 0, 0)
            Return
        End Try
        ' Only sp_executesql, called by name or by procedure id 10, is run. SQL Server also
        ' accepts other system procedures, such as sp_prepare and sp_execute, and user stored
        ' procedures; here those get error 2812.
        If Not (procId = 10 OrElse procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) OrElse ps.Count = 0 Then
            w.ErrorOrInfo(TdsWriter.TokError, 2812, 62, 16, "Could not find stored procedure '" & If(procName = "", "#" & procId, procName) & "'.", serverName)
            w.Done(TdsWriter.TokDoneProc, TdsWriter.DoneError, 0, 0)
            Return
        End If
        Dim sql = CStr(If(ps(0).Value, ""))
        ExecuteRequest(sql, ps.Skip(2).ToList(), True, w)
    End Sub

    Private Sub HandleTransaction(msg As Byte(), w As TdsWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim req = r.U16()
        Try
            Select Case req
                Case 5  ' BEGIN
                    Dim iso = r.U8()
                    ' SQL Server accepts a begin request inside an open transaction and only
                    ' raises the nesting count, whereas here the request is refused with error
                    ' 50000.
                    If inTran Then
                        w.ErrorOrInfo(TdsWriter.TokError, 50000, 1, 16, "Nested transactions are not supported.", serverName)
                        w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
                        Return
                    End If
                    ' Codes 3, 4 and 5 (snapshot) map as written. Code 0 (keep the current level)
                    ' and code 1 (read uncommitted) both become READ COMMITTED, whereas SQL Server
                    ' keeps the level or lowers it.
                    Dim level = If(iso = 3, "REPEATABLE READ", If(iso = 4, "SERIALIZABLE", If(iso = 5, "REPEATABLE READ", "READ COMMITTED")))
                    PgExec("BEGIN ISOLATION LEVEL " & level)
                    inTran = True
                    tranId += 1
                    w.EnvChangeBytes(8, BitConverter.GetBytes(tranId), New Byte() {})
                Case 7, 8  ' COMMIT / ROLLBACK
                    Dim name = r.Unicode(r.U8())
                    If Not inTran Then
                        If req = 7 Then
                            w.ErrorOrInfo(TdsWriter.TokError, 3902, 1, 16, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", serverName)
                        Else
                            w.ErrorOrInfo(TdsWriter.TokError, 3903, 1, 16, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", serverName)
                        End If
                        w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
                        Return
                    End If
                    If req = 8 AndAlso name <> "" Then
                        PgExec("ROLLBACK TO SAVEPOINT " & QuoteName(name))
                    Else
                        inTran = False
                        PgExec(If(req = 7, "COMMIT", "ROLLBACK"))
                        w.EnvChangeBytes(If(req = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(tranId))
                    End If
                Case 9  ' SAVE
                    Dim name = r.Unicode(r.U8())
                    PgExec("SAVEPOINT " & QuoteName(name))
                Case Else
                    w.ErrorOrInfo(TdsWriter.TokError, 50000, 1, 16, "Transaction request " & req & " is not supported.", serverName)
                    w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
                    Return
            End Select
            w.Done(TdsWriter.TokDone, TdsWriter.DoneFinal, 0, 0)
        Catch ex As PostgresException
            WriteError(w, ex, Nothing)
            w.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
        End Try
    End Sub

    Private Shared Function QuoteName(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Sub PgExec(sql As String)
        Using cmd As New NpgsqlCommand(sql, pg)
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>SQL(バッチまたは sp_executesql の文)を書き換えて 1 文ずつ実行し、応答を書く。</summary>
    Private Sub ExecuteRequest(sql As String, ps As List(Of TdsParam), isRpc As Boolean, w As TdsWriter)
        Dim doneTok = If(isRpc, TdsWriter.TokDoneInProc, TdsWriter.TokDone)
        Dim untyped As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each p In ps
            If p.Untyped Then untyped.Add(p.Name)
        Next
        Dim failed = False
        Dim stmts As List(Of RewrittenStatement) = Nothing
        Try
            stmts = Rewriter.Rewrite(sql, untyped, srv.Catalog)
        Catch ex As Exception
            Program.Log("spid " & spid & ": rewrite failed: " & ex.Message & vbLf & sql)
            w.ErrorOrInfo(TdsWriter.TokError, 102, 1, 15, "Incorrect syntax: " & ex.Message, serverName)
            failed = True
        End Try
        If stmts IsNot Nothing Then
            For Each st In stmts
                If st.Sql = "" Then Continue For
                If srv.Cfg.LogSql Then
                    Program.Log("spid " & spid & ": " & st.Original.Replace(vbLf, " ") & vbLf & "    -> " & st.Sql.Replace(vbLf, " ") &
                                If(ps.Count > 0, vbLf & "    params: " & String.Join(", ", ps.Select(Function(p) p.Name & " " & p.TypeName & "=" & If(p.Value Is Nothing, "NULL", TdsValues.TextOf(p.Value)))), ""))
                End If
                Try
                    If inTran Then PgExec("SAVEPOINT tds_stmt")
                    Try
                        RunStatement(st, ps, w, doneTok, False)
                    Catch ex As PostgresException When ex.SqlState = "42P18"
                        ' 型の決まらないパラメーター(@p IS NULL だけ など)は text として渡し直す
                        If inTran Then PgExec("ROLLBACK TO SAVEPOINT tds_stmt")
                        RunStatement(st, ps, w, doneTok, True)
                    End Try
                    If inTran Then PgExec("RELEASE SAVEPOINT tds_stmt")
                    If st.Verb = "CREATE" OrElse st.Verb = "ALTER" OrElse st.Verb = "DROP" Then srv.ReloadCatalog(pg)
                Catch ex As Exception
                    ' 文の取り消し(SQL Server と同じく、トランザクションは続けて使える)
                    If inTran AndAlso pg.FullState = ConnectionState.Open Then
                        Try
                            PgExec("ROLLBACK TO SAVEPOINT tds_stmt")
                            PgExec("RELEASE SAVEPOINT tds_stmt")
                        Catch
                        End Try
                    End If
                    If attnPending Then Exit For
                    Program.Log("spid " & spid & ": error: " & ex.Message & vbLf & "    T-SQL: " & st.Original.Replace(vbLf, " ") & vbLf & "    PostgreSQL: " & st.Sql.Replace(vbLf, " "))
                    WriteError(w, ex, st)
                    failed = True
                    ' The batch stops at the first failing statement. SQL Server goes on to the
                    ' next statement after statement-level errors, such as a key violation or a
                    ' NULL in a NOT NULL column.
                    Exit For
                End Try
            Next
        End If
        If isRpc Then
            w.U8(TdsWriter.TokReturnStatus)
            w.I32(0)
            w.Done(TdsWriter.TokDoneProc, If(failed, TdsWriter.DoneError, TdsWriter.DoneFinal), &HE0, 0)
        Else
            w.Done(TdsWriter.TokDone, If(failed, TdsWriter.DoneError, TdsWriter.DoneFinal), 0, 0)
        End If
    End Sub

    Private Sub RunStatement(st As RewrittenStatement, ps As List(Of TdsParam), w As TdsWriter, doneTok As Byte, untypedAsText As Boolean)
        Using cmd As New NpgsqlCommand(st.Sql, pg)
            cmd.CommandTimeout = 0
            For Each name In Rewriter.ParamNames(st.Sql)
                Dim p = ps.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Continue For
                Dim np As New NpgsqlParameter(name.TrimStart("@"c), If(p.Untyped AndAlso untypedAsText, NpgsqlTypes.NpgsqlDbType.Text, p.PgType))
                np.Value = If(p.Value, DBNull.Value)
                cmd.Parameters.Add(np)
            Next
            Dim hadResult = False
            Dim affected As Integer
            StartWatch(cmd)
            Try
                Using rdr = cmd.ExecuteReader()
                    Do
                        If rdr.FieldCount > 0 Then
                            WriteResultSet(rdr, st, w, doneTok)
                            hadResult = True
                        End If
                    Loop While rdr.NextResult()
                    affected = rdr.RecordsAffected
                End Using
            Finally
                StopWatch()
            End Try
            Dim curCmd = 0
            Select Case st.Verb
                Case "INSERT" : curCmd = &HC3
                Case "DELETE" : curCmd = &HC4
                Case "UPDATE" : curCmd = &HC5
            End Select
            If curCmd <> 0 Then
                w.Done(doneTok, TdsWriter.DoneMore Or TdsWriter.DoneCount, curCmd, Math.Max(affected, 0))
            ElseIf Not hadResult Then
                w.Done(doneTok, TdsWriter.DoneMore, 0, 0)
            End If
        End Using
    End Sub

    ''' <summary>結果の組を読み切り、列の型を決めて COLMETADATA・ROW・DONE を書く。</summary>
    Private Sub WriteResultSet(rdr As NpgsqlDataReader, st As RewrittenStatement, w As TdsWriter, doneTok As Byte)
        Dim n = rdr.FieldCount
        Dim rows As New List(Of Object())
        While rdr.Read()
            Dim vals(n - 1) As Object
            For i = 0 To n - 1
                If rdr.IsDBNull(i) Then Continue For
                Try
                    vals(i) = rdr.GetValue(i)
                Catch ex As InvalidCastException
                    vals(i) = rdr.GetProviderSpecificValue(i).ToString()
                End Try
                ' timestamptz values arrive as DateTimeOffset, are shifted to local time and are
                ' sent as datetime, so the offset is dropped; SQL Server's datetimeoffset keeps
                ' it.
                If TypeOf vals(i) Is DateTimeOffset Then vals(i) = CType(vals(i), DateTimeOffset).LocalDateTime
            Next
            rows.Add(vals)
        End While
        Dim types(n - 1) As ColType
        Dim scales(n - 1) As Integer
        For i = 0 To n - 1
            Dim ft = rdr.GetFieldType(i)
            Dim col = i
            Dim present = rows.Select(Function(r) r(col)).Where(Function(v) v IsNot Nothing).ToList()
            If ft Is GetType(Short) Then
                types(i) = ColType.Int2
            ElseIf ft Is GetType(Integer) Then
                types(i) = ColType.Int4
            ElseIf ft Is GetType(Long) Then
                ' COUNT(*) や SUM(int) は SQL Server では int
                types(i) = If(present.All(Function(v) Convert.ToInt64(v) >= Integer.MinValue AndAlso Convert.ToInt64(v) <= Integer.MaxValue), ColType.Int4, ColType.Int8)
            ElseIf ft Is GetType(Decimal) Then
                types(i) = ColType.Decimal_
                Dim sc = 0, intDigits = 1
                For Each v In present
                    Dim d = CDec(v)
                    sc = Math.Max(sc, TdsValues.DecimalScale(d))
                    intDigits = Math.Max(intDigits, Decimal.Truncate(Math.Abs(d)).ToString(Globalization.CultureInfo.InvariantCulture).Length)
                Next
                ' The scale comes from the largest scale among the returned values, not from the
                ' declared numeric scale that SQL Server reports. It is capped so the integer
                ' digits still fit in 38: a value of 12345.6 gives 5 integer digits, which limits
                ' the scale to 33.
                scales(i) = Math.Min(sc, 38 - intDigits)
            ElseIf ft Is GetType(Double) Then
                types(i) = ColType.Float8
            ElseIf ft Is GetType(Single) Then
                types(i) = ColType.Float4
            ElseIf ft Is GetType(Boolean) Then
                types(i) = ColType.Bit
            ElseIf ft Is GetType(DateTime) OrElse ft Is GetType(DateTimeOffset) Then
                types(i) = ColType.DateTime_
            ElseIf ft Is GetType(Byte()) Then
                ' As with text below, the max type is chosen only when some returned value is over
                ' the limit, so the same query can report different column types for different
                ' data; SQL Server's metadata does not depend on the rows.
                types(i) = If(present.Any(Function(v) CType(v, Byte()).Length > 8000), ColType.VarBinaryMax, ColType.VarBinary)
            ElseIf ft Is GetType(Guid) Then
                types(i) = ColType.Guid_
            Else
                types(i) = If(present.Any(Function(v) TdsValues.TextOf(v).Length > 4000), ColType.NVarCharMax, ColType.NVarChar)
            End If
        Next
        w.U8(TdsWriter.TokColMetadata)
        w.U16(n)
        For i = 0 To n - 1
            w.I32(0)
            w.U16(&H9)
            TdsValues.WriteTypeInfo(w, types(i), scales(i))
            w.BVarChar(ColumnName(rdr.GetName(i), st))
        Next
        For Each r In rows
            w.U8(TdsWriter.TokRow)
            For i = 0 To n - 1
                TdsValues.WriteValue(w, types(i), scales(i), r(i))
            Next
        Next
        w.Done(doneTok, TdsWriter.DoneMore Or TdsWriter.DoneCount, &HC1, rows.Count)
    End Sub

    Private Shared ReadOnly RewriteFuncs As New HashSet(Of String) From {"?column?", "case", "convert_varchar", "isnull", "dateadd", "datediff", "str", "getdate", "coalesce"}

    ''' <summary>
    ''' 結果の列名: PostgreSQL が小文字にした名前を、元の SQL にある綴り(大文字小文字を区別せずに一致)に
    ''' 戻す。なければ大文字(スキーマの名前は大文字)。別名のない式(関数・CASE)は SQL Server と同じく空。
    ''' </summary>
    Private Shared Function ColumnName(pgName As String, st As RewrittenStatement) As String
        Dim low = pgName.ToLowerInvariant()
        Dim spelled As String = Nothing
        If st.Names.TryGetValue(low, spelled) Then Return spelled
        If RewriteFuncs.Contains(low) OrElse st.FuncNames.Contains(low) Then Return ""
        Return pgName.ToUpperInvariant()
    End Function

    ''' <summary>PostgreSQL のエラーを SQL Server のエラー番号にして ERROR トークンを書く。</summary>
    Private Sub WriteError(w As TdsWriter, ex As Exception, st As RewrittenStatement)
        Dim number = 50000, severity = 16, state = 1
        Dim message = ex.Message
        Dim pex = TryCast(ex, PostgresException)
        If pex IsNot Nothing Then
            message = pex.MessageText & " (SQLSTATE " & pex.SqlState & ")"
            Select Case pex.SqlState
                Case "55P03"
                    number = 1222 : state = 45
                    message = "Lock request time out period exceeded."
                Case "23505"
                    number = 2627 : severity = 14
                    Dim key = ""
                    If pex.Detail IsNot Nothing AndAlso pex.Detail.Contains(")=(") Then
                        Dim s = pex.Detail.IndexOf(")=(") + 2
                        Dim e = pex.Detail.LastIndexOf(")")
                        If e > s Then key = " The duplicate key value is " & pex.Detail.Substring(s, e - s + 1) & "."
                    End If
                    ' Every unique violation is reported as a PRIMARY KEY violation with error
                    ' 2627. SQL Server uses UNIQUE KEY wording for unique constraints and error
                    ' 2601 for unique indexes.
                    message = "Violation of PRIMARY KEY constraint '" & UCase(pex.ConstraintName) & "'. Cannot insert duplicate key in object 'dbo." & UCase(pex.TableName) & "'." & key
                Case "40P01"
                    number = 1205 : severity = 13 : state = 51
                    message = "Transaction (Process ID " & spid & ") was deadlocked on lock resources with another process and has been chosen as the deadlock victim. Rerun the transaction."
                Case "23502"
                    number = 515 : state = 2
                    message = "Cannot insert the value NULL into column '" & UCase(pex.ColumnName) & "', table '" & srv.Cfg.Database & ".dbo." & UCase(pex.TableName) & "'; column does not allow nulls. " & If(st IsNot Nothing, st.Verb, "") & " fails."
                Case "22001"
                    number = 8152 : state = 14
                    message = "String or binary data would be truncated."
                Case "22012"
                    number = 8134
                    message = "Divide by zero error encountered."
            End Select
        End If
        w.ErrorOrInfo(TdsWriter.TokError, number, state, severity, message, serverName)
    End Sub

    ' ================================================================ 中断要求の見張り

    Private Sub StartWatch(cmd As NpgsqlCommand)
        SyncLock watchLock
            watchCmd = cmd
            watchTimer = New System.Threading.Timer(AddressOf Watch, Nothing, 200, 200)
        End SyncLock
    End Sub

    Private Sub StopWatch()
        SyncLock watchLock
            watchCmd = Nothing
            If watchTimer IsNot Nothing Then watchTimer.Dispose()
            watchTimer = Nothing
        End SyncLock
    End Sub

    Private Sub Watch(state As Object)
        SyncLock watchLock
            If watchCmd Is Nothing OrElse attnPending Then Return
            Try
                If client.Client.Available >= 8 Then
                    Dim b(0) As Byte
                    If client.Client.Receive(b, 0, 1, SocketFlags.Peek) = 1 AndAlso b(0) = MsgAttention Then
                        Program.Log("spid " & spid & ": attention")
                        attnPending = True
                        watchCmd.Cancel()
                    End If
                ElseIf client.Client.Poll(0, SelectMode.SelectRead) AndAlso client.Client.Available = 0 Then
                    ' 相手が切断した: 実行中の文を取り消す
                    Program.Log("spid " & spid & ": client disconnected during execution")
                    watchCmd.Cancel()
                    watchCmd = Nothing
                End If
            Catch ex As Exception
                Program.Log("spid " & spid & ": cancel: " & ex.Message)
            End Try
        End SyncLock
    End Sub
End Class
