' SQL Server stand-in (not the real server): one client connection speaking TDS 7.4, as SqlClient does.
' Every statement goes to PostgreSQL on the connection opened with the client's login; every row, count and
' error sent back comes from PostgreSQL. Requests: PRELOGIN (no encryption), LOGIN7, SQL batch, RPC
' (sp_executesql and stored procedures by name), attention; the reset flag of pooled connections.

Public Class TdsSession
    Private Const MSG_PRELOGIN = &H12, MSG_LOGIN7 = &H10, MSG_BATCH = &H1, MSG_RPC = &H3, MSG_ATTENTION = &H6, MSG_REPLY = &H4
    Private Const DONE = &HFD, DONEPROC = &HFE, DONEINPROC = &HFF
    Private Const DONE_MORE = &H1, DONE_ERROR = &H2, DONE_COUNT = &H10, DONE_ATTN = &H20
    Private Const CMD_SELECT = &HC1

    ''' <summary>The OID of each database last seen by a connection string: a database made again by
    ''' start.sh --reset has new type OIDs (citext), which Npgsql then loads again.</summary>
    Private Shared ReadOnly DatabaseOids As New Dictionary(Of String, UInteger)

    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private ReadOnly id As Integer
    Private packetSize As Integer = 4096
    Private pg As NpgsqlConnection
    Private pgConnString As String
    Private fmtOnly, browse As Boolean         ' SET FMTONLY, SET NO_BROWSETABLE
    Private spell As Dictionary(Of String, String)
    ' The last DONE of a SQL batch waits here: it gets DONE_MORE if another token follows.
    Private pending As (status As Integer, cmd As Integer, count As Long)?
    Private inProc As Boolean
    ' The next message, read while a request runs: an attention then cancels the running statement.
    Private nextMessage As Task(Of TdsMessage)
    Private running As NpgsqlBatch
    Private attention, executing As Boolean
    Private ReadOnly gate As New Object

    Public Sub New(client As TcpClient, id As Integer)
        Me.client = client
        Me.id = id
        net = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            nextMessage = ReadMessageAsync()
            Do
                Dim m = nextMessage.Result
                If m.Data Is Nothing Then Exit Do
                ' The next message is read meanwhile: while a request runs, only an attention may come.
                nextMessage = ReadMessageAsync()
                Select Case m.Type
                    Case MSG_PRELOGIN : Prelogin()
                    Case MSG_LOGIN7 : If Not Login(m.Data) Then Exit Do
                    Case MSG_BATCH, MSG_RPC
                        If (m.Status And &H18) <> 0 Then ResetConnection()
                        Dim w = Execute(Sub(tw) If m.Type = MSG_BATCH Then Batch(tw, m.Data) Else Rpcs(tw, m.Data))
                        Send(w)
                    Case MSG_ATTENTION      ' came after the reply was sent
                        Program.Log(id, "attention")
                        SendDone(DONE, DONE_ATTN)
                    Case Else : Throw New NotSupportedException("TDS message type 0x" & m.Type.ToString("X2"))
                End Select
            Loop
        Catch ex As Exception
            Program.Log(id, "connection ended: " & ex.Message)
        Finally
            pg?.Dispose()
            client.Dispose()
        End Try
    End Sub

    ' ---- Packets ----------------------------------------------------------------------------------------

    Private Class TdsMessage
        Public Type, Status As Integer
        Public Data As Byte()   ' the packets' data joined; Nothing when the client has gone
    End Class

    Private Async Function ReadExactAsync(n As Integer) As Task(Of Byte())
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim k = Await net.ReadAsync(b, got, n - got)
            If k = 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    Private Async Function ReadMessageAsync() As Task(Of TdsMessage)
        Dim m As New TdsMessage, ms As New MemoryStream()
        Do
            Dim h = Await ReadExactAsync(8)
            If h Is Nothing Then Return m
            If ms.Length = 0 Then m.Type = h(0) : m.Status = h(1)
            Dim body = Await ReadExactAsync(h(2) * 256 + h(3) - 8)
            If body Is Nothing Then Return m
            ms.Write(body)
            If (h(1) And 1) <> 0 Then m.Data = ms.ToArray() : Return m
        Loop
    End Function

    Private Sub Send(w As TdsWriter)
        Dim data = w.Buffer.ToArray()
        Dim pos = 0, packetId = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim h As Byte() = {MSG_REPLY, If(pos + n = data.Length, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, CByte(packetId And &HFF), 0}
            net.Write(h, 0, 8)
            net.Write(data, pos, n)
            pos += n
            packetId += 1
        Loop While pos < data.Length
    End Sub

    Private Sub SendDone(token As Integer, status As Integer)
        Dim w As New TdsWriter
        w.B(token) : w.U16(status) : w.U16(0) : w.I64(0)
        Send(w)
    End Sub

    ' ---- Login ------------------------------------------------------------------------------------------

    Private Sub Prelogin()
        ' Options VERSION, ENCRYPTION (2: not supported), INSTOPT, MARS (off); then their data.
        Dim opts As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim w As New TdsWriter
        Dim offset = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            w.B(If(i = 3, 4, i)) : w.B(offset >> 8) : w.B(offset) : w.B(0) : w.B(opts(i).Length)
            offset += opts(i).Length
        Next
        w.B(&HFF)
        For Each o In opts
            w.Bytes(o)
        Next
        Send(w)
    End Sub

    Private Shared Function LoginString(msg As Byte(), at As Integer, Optional password As Boolean = False) As String
        Dim off = BitConverter.ToUInt16(msg, at), len = BitConverter.ToUInt16(msg, at + 2) * 2
        Dim b = msg.Skip(off).Take(len).ToArray()
        If password Then          ' each byte: XOR 0xA5, then swap the nibbles
            For i = 0 To b.Length - 1
                Dim x = b(i) Xor &HA5
                b(i) = CByte(((x << 4) Or (x >> 4)) And &HFF)
            Next
        End If
        Return Encoding.Unicode.GetString(b)
    End Function

    ''' <summary>Logs in by opening the PostgreSQL connection with the login's user, password and database.</summary>
    Private Function Login(msg As Byte()) As Boolean
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(msg, 8)))
        Dim user = LoginString(msg, 40), database = LoginString(msg, 68)
        If database = "" Then database = Program.Settings("database")
        pgConnString = New NpgsqlConnectionStringBuilder With {
            .Host = Program.Settings("pghost"), .Port = CInt(Program.Settings("pgport")), .Database = database,
            .Username = user, .Password = LoginString(msg, 44, True), .Pooling = False, .CommandTimeout = 0}.ConnectionString
        Dim w As New TdsWriter
        Try
            OpenPostgres()
        Catch ex As Exception
            Program.Log(id, "login of " & user & " to " & database & " failed: " & Message(ex))
            WriteError(w, ex, 18456, 14)
            w.B(DONE) : w.U16(DONE_ERROR) : w.U16(0) : w.I64(0)
            Send(w)
            Return False
        End Try
        Program.Log(id, "login of " & user & " to " & database)
        EnvChange(w, 1, database, "master")
        EnvChange(w, 2, "us_english", "")
        Dim coll As New TdsWriter
        coll.B(7) : coll.B(5) : coll.Bytes(TdsColumn.Collation) : coll.B(0)
        w.Token(&HE3, coll)
        EnvChange(w, 4, packetSize.ToString(CultureInfo.InvariantCulture), "4096")
        Dim ack As New TdsWriter
        ack.B(1) : ack.Bytes({&H74, 0, 0, 4}) : ack.BVarChar("Microsoft SQL Server") : ack.Bytes({15, 0, 7, &HD0})
        w.Token(&HAD, ack)
        w.B(DONE) : w.U16(0) : w.U16(0) : w.I64(0)
        Send(w)
        Return True
    End Function

    Private Shared Sub EnvChange(w As TdsWriter, type As Integer, newValue As String, oldValue As String)
        Dim b As New TdsWriter
        b.B(type) : b.BVarChar(newValue) : b.BVarChar(oldValue)
        w.Token(&HE3, b)
    End Sub

    Private Sub OpenPostgres()
        pg?.Dispose()
        pg = New NpgsqlConnection(pgConnString)
        pg.Open()
        Dim oid = CUInt(New NpgsqlCommand("SELECT oid FROM pg_database WHERE datname = current_database()", pg).ExecuteScalar())
        SyncLock DatabaseOids
            Dim known As UInteger
            If DatabaseOids.TryGetValue(pgConnString, known) AndAlso known <> oid Then pg.ReloadTypes()
            DatabaseOids(pgConnString) = oid
        End SyncLock
    End Sub

    ''' <summary>The reset flag of a connection taken again from SqlClient's pool.</summary>
    Private Sub ResetConnection()
        fmtOnly = False
        browse = False
        Try
            Using c As New NpgsqlCommand("DISCARD ALL", pg)
                c.ExecuteNonQuery()
            End Using
        Catch ex As Exception When pg.State <> ConnectionState.Open
            OpenPostgres()   ' the database was made again (start.sh --reset): a new session
        End Try
    End Sub

    ' ---- Requests ---------------------------------------------------------------------------------------

    ''' <summary>Runs a request; an attention (or the client going) meanwhile cancels the running PostgreSQL
    ''' statement, and the reply is then the attention's acknowledgement.</summary>
    Private Function Execute(work As Action(Of TdsWriter)) As TdsWriter
        Dim w As New TdsWriter
        pending = Nothing
        attention = False
        SyncLock gate
            executing = True
        End SyncLock
        nextMessage.ContinueWith(Sub(t)
                                     SyncLock gate
                                         If Not executing OrElse t IsNot nextMessage Then Return   ' another request's
                                         attention = True
                                     End SyncLock
                                     Program.Log(id, If(t.Result.Data Is Nothing, "client gone", "attention"))
                                     Try
                                         running?.Cancel()
                                     Catch
                                     End Try
                                 End Sub)
        Try
            work(w)
        Catch ex As Exception When Not attention  ' not PostgreSQL's: a request the stand-in cannot read
            Program.Log(id, "error: " & ex.ToString())
            w = New TdsWriter
            WriteError(w, ex, 50000, 16)
            w.B(DONE) : w.U16(DONE_ERROR) : w.U16(0) : w.I64(0)
        End Try
        SyncLock gate
            executing = False
        End SyncLock
        If attention Then
            If nextMessage.Result.Data IsNot Nothing Then nextMessage = ReadMessageAsync()   ' the attention is answered here
            w = New TdsWriter
            w.B(DONE) : w.U16(DONE_ATTN) : w.U16(0) : w.I64(0)
        End If
        Return w
    End Function

    Private Sub Batch(w As TdsWriter, msg As Byte())
        Dim text = Encoding.Unicode.GetString(msg, BitConverter.ToInt32(msg, 0), msg.Length - BitConverter.ToInt32(msg, 0))
        inProc = False
        RunStatements(w, text, Translator.Translate(text), New List(Of TdsParam))
        If pending.HasValue Then FlushDone(w, False) Else w.B(DONE) : w.U16(0) : w.U16(0) : w.I64(0)
    End Sub

    Private Sub Rpcs(w As TdsWriter, msg As Byte())
        Dim r As New BinaryReader(New MemoryStream(msg))
        r.BaseStream.Position = r.ReadInt32()     ' ALL_HEADERS
        inProc = True
        Do
            Dim proc As String
            Dim nameLen = r.ReadUInt16()
            If nameLen = &HFFFF Then
                Dim procId = r.ReadUInt16()
                proc = If(procId = 10, "sp_executesql", "#" & procId)
            Else
                proc = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
            End If
            r.ReadUInt16()                         ' option flags
            Dim ps As New List(Of TdsParam)
            While r.BaseStream.Position < r.BaseStream.Length AndAlso msg(CInt(r.BaseStream.Position)) <> &HFF AndAlso msg(CInt(r.BaseStream.Position)) <> &H80
                Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                r.ReadByte()                       ' status flags (output parameters are not answered)
                ps.Add(TdsParam.Read(r, name))
            End While
            Dim ok As Boolean
            If proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Dim text = CStr(ps(0).Value)
                ' SET options set inside sp_executesql last for that call only, as on SQL Server.
                Dim kept = (fmtOnly, browse)
                ok = RunStatements(w, text, Translator.Translate(text), ps.Skip(2).ToList())
                fmtOnly = kept.Item1 : browse = kept.Item2
            Else
                ok = RunStatements(w, proc, {CallOf(proc, ps)}.ToList(), ps)
            End If
            Dim more = r.BaseStream.Position < r.BaseStream.Length
            If more Then r.ReadByte()              ' the separator of batched RPCs
            If ok Then w.B(&H79) : w.I32(0)        ' RETURNSTATUS
            w.B(DONEPROC) : w.U16(If(ok, 0, DONE_ERROR) Or If(more, DONE_MORE, 0)) : w.U16(0) : w.I64(0)
            If Not more OrElse Not ok Then Exit Do
        Loop
    End Sub

    ''' <summary>A stored procedure by name: a PostgreSQL procedure (CALL) or function (SELECT) of that name,
    ''' called with named parameters; one left out takes the routine's DEFAULT.</summary>
    Private Function CallOf(proc As String, ps As List(Of TdsParam)) As Statement
        Dim name = Translator.Fold(Translator.Unquote(proc.Split("."c).Last()))
        Dim kind = "p", returns = ""
        For attempt = 1 To 2
            Try
                Using c As New NpgsqlCommand("SELECT p.prokind::text, p.prorettype::regtype::text FROM pg_proc p WHERE p.proname = $1 AND pg_function_is_visible(p.oid) LIMIT 1", pg)
                    c.Parameters.Add(New NpgsqlParameter With {.Value = name})
                    Using rd = c.ExecuteReader()
                        If rd.Read() Then kind = rd.GetString(0) : returns = rd.GetString(1)
                    End Using
                End Using
                Exit For
            Catch ex As Exception When attempt = 1 AndAlso pg.State <> ConnectionState.Open
                OpenPostgres()     ' the database was made again (start.sh --reset): a new session
            End Try
        Next
        Dim st As New Statement With {.DiscardRows = returns = "void"}
        Dim args = String.Join(", ", ps.Select(Function(p, i) """" & Translator.Fold(p.Name.TrimStart("@"c)) & """ => $" & (i + 1)))
        st.Sql = If(kind = "p", "CALL ", If(returns = "void", "SELECT ", "SELECT * FROM ")) & """" & name & """(" & args & ")"
        st.ParamNames.AddRange(ps.Select(Function(p) p.Name))
        Return st
    End Function

    ''' <summary>Runs the statements, writing their results; stops at the first error. Returns False after one.</summary>
    Private Function RunStatements(w As TdsWriter, text As String, statements As List(Of Statement), ps As List(Of TdsParam)) As Boolean
        spell = Translator.Spellings(text)
        For Each st In statements
            If attention Then Return False
            If st.IsSet Then
                If st.Sql.StartsWith("FMTONLY ") Then fmtOnly = st.Sql.EndsWith(" ON")
                If st.Sql.StartsWith("NO_BROWSETABLE ") Then browse = st.Sql.EndsWith(" ON")
                Continue For
            End If
            If fmtOnly AndAlso Not st.IsQuery Then Continue For
            Program.Log(id, "pg: " & st.Sql)
            Try
                RunStatement(w, st, ps)
            Catch ex As Exception
                If attention Then Return False      ' cancelled: the reply is the attention's acknowledgement
                Program.Log(id, "error: " & Message(ex) & "  (T-SQL: " & text & ")")
                If pending.HasValue Then FlushDone(w, True)
                WriteError(w, ex, 0, 16)
                If inProc Then
                    w.B(DONEINPROC) : w.U16(DONE_ERROR Or DONE_MORE) : w.U16(0) : w.I64(0)
                Else
                    pending = (DONE_ERROR, 0, 0)
                End If
                Return False
            End Try
        Next
        Return Not attention
    End Function

    Private Sub RunStatement(w As TdsWriter, st As Statement, ps As List(Of TdsParam))
        ' KeyInfo: Npgsql reads base tables, columns and keys from the catalog (for names and browse mode).
        Dim behavior = If(fmtOnly, CommandBehavior.SchemaOnly, CommandBehavior.Default) Or CommandBehavior.KeyInfo
        Dim cols As List(Of TdsColumn) = Nothing, rows As New List(Of Object()), tables As New List(Of String)
        Dim type = Npgsql.StatementType.Unknown, affected = 0
        Dim emptyIsZero As New HashSet(Of Integer)   ' positions of '' parameters PostgreSQL read as numbers
        For attempt = 1 To 3
            Try
                ' Parameters go untyped; a statement where PostgreSQL cannot tell a type gets them typed.
                Dim typed = attempt = 3
                Using b As New NpgsqlBatch(pg)
                    Dim bc As New NpgsqlBatchCommand(st.Sql)
                    For Each n In st.ParamNames
                        Dim p = ps.FirstOrDefault(Function(x) String.Equals(x.Name, n, StringComparison.OrdinalIgnoreCase))
                        If p Is Nothing Then Continue For
                        Dim np = p.ToNpgsql(typed)
                        If emptyIsZero.Contains(bc.Parameters.Count + 1) Then np.Value = "0"
                        bc.Parameters.Add(np)
                    Next
                    b.BatchCommands.Add(bc)
                    running = b
                    rows.Clear()
                    Using rd = b.ExecuteReader(behavior)
                        If rd.FieldCount > 0 AndAlso Not st.DiscardRows Then
                            While rd.Read()
                                Dim vals(rd.FieldCount - 1) As Object
                                rd.GetValues(vals)
                                rows.Add(vals)
                            End While
                            cols = Columns(rd, rows, tables)
                        End If
                    End Using
                    type = bc.StatementType
                    affected = bc.RecordsAffected
                End Using
                Exit For
            Catch ex As Exception When attempt = 1 AndAlso pg.State <> ConnectionState.Open
                OpenPostgres()     ' the database was made again (start.sh --reset): a new session, same statement
            Catch ex As PostgresException When ex.SqlState = "22P02" AndAlso Regex.IsMatch(If(ex.Where, ""), "parameter \$\d+ = ''")
                ' '' read as a number: SQL Server converts it to 0, so once more with that parameter as 0
                emptyIsZero.Add(CInt(Regex.Match(ex.Where, "parameter \$(\d+) = ''").Groups(1).Value))
                attempt -= 1
            Catch ex As PostgresException When attempt < 3 AndAlso {"42P18", "42P08", "42725"}.Contains(ex.SqlState) AndAlso ps.Count > 0
                attempt = 2        ' indeterminate or ambiguous parameter type: once more, typed
            Finally
                running = Nothing
            End Try
        Next
        If cols IsNot Nothing Then
            If pending.HasValue Then FlushDone(w, True)
            w.B(&H81) : w.U16(cols.Count)
            For Each c In cols
                c.WriteMeta(w)
            Next
            If browse Then
                Dim tn As New TdsWriter
                For Each t In tables
                    tn.B(1) : tn.UsVarChar(t)
                Next
                w.Token(&HA4, tn)
                Dim ci As New TdsWriter
                For i = 0 To cols.Count - 1
                    Dim c = cols(i)
                    Dim different = Not c.IsExpression AndAlso c.BaseName <> c.Name
                    ci.B(i + 1) : ci.B(c.TableNum)
                    ci.B(If(c.IsExpression, 4, 0) Or If(c.IsKey, 8, 0) Or If(different, &H20, 0))
                    If different Then ci.BVarChar(c.BaseName)
                Next
                w.Token(&HA5, ci)
            End If
            For Each row In rows
                w.B(&HD1)
                For i = 0 To cols.Count - 1
                    cols(i).WriteValue(w, row(i))
                Next
            Next
            WriteDone(w, If(fmtOnly, 0, DONE_COUNT), CMD_SELECT, rows.Count)
        Else
            Dim cmd = 0             ' SQL Server's numbers for the statements that count rows
            Select Case type
                Case Npgsql.StatementType.Insert : cmd = &HC3
                Case Npgsql.StatementType.Delete : cmd = &HC4
                Case Npgsql.StatementType.Update, Npgsql.StatementType.Merge : cmd = &HC5
            End Select
            WriteDone(w, If(cmd = 0, 0, DONE_COUNT), cmd, Math.Max(0, affected))
        End If
    End Sub

    ''' <summary>The result's columns, named as the query or db/schema.sql spells them; in browse mode with
    ''' their base tables (into tables), base columns and keys from PostgreSQL's catalog.</summary>
    Private Function Columns(rd As NpgsqlDataReader, rows As List(Of Object()), tables As List(Of String)) As List(Of TdsColumn)
        Dim cols As New List(Of TdsColumn)
        Dim schema = rd.GetColumnSchema()
        For i = 0 To rd.FieldCount - 1
            Dim ordinal = i, s = schema(i), name = rd.GetName(i)
            Dim table = If(s.TableOID = 0, Nothing, s.BaseTableName)
            Dim c = TdsColumn.FromPostgres(If(name = "?column?", "", Spelled(name, table)), rd.GetPostgresType(i).InternalName,
                                           rd.GetDataTypeName(i), rows.Select(Function(r) r(ordinal)))
            If browse Then
                If table Is Nothing OrElse s.BaseColumnName Is Nothing Then
                    c.IsExpression = True
                Else
                    Dim t = Spelled(table, Nothing)
                    If Not tables.Contains(t) Then tables.Add(t)
                    c.TableNum = tables.IndexOf(t) + 1
                    c.BaseName = Spelled(s.BaseColumnName, table)
                    c.IsKey = s.IsKey.GetValueOrDefault()
                    c.IsIdentity = s.IsAutoIncrement.GetValueOrDefault() OrElse s.IsIdentity.GetValueOrDefault()
                End If
            End If
            cols.Add(c)
        Next
        Return cols
    End Function

    ''' <summary>A name PostgreSQL gives back (folded to lower case) as the query writes it, or else as
    ''' db/schema.sql does (for a column of a table: in that table).</summary>
    Private Function Spelled(name As String, table As String) As String
        Dim s As String = Nothing
        Dim schema = Program.SchemaSpellings()
        If spell.TryGetValue(name, s) OrElse (table IsNot Nothing AndAlso schema.TryGetValue(table & "." & name, s)) OrElse schema.TryGetValue(name, s) Then Return s
        Return name
    End Function

    ' ---- Tokens -----------------------------------------------------------------------------------------

    Private Sub WriteDone(w As TdsWriter, status As Integer, cmd As Integer, count As Long)
        If inProc Then
            w.B(DONEINPROC) : w.U16(status Or DONE_MORE) : w.U16(cmd) : w.I64(count)
        Else
            If pending.HasValue Then FlushDone(w, True)
            pending = (status, cmd, count)
        End If
    End Sub

    Private Sub FlushDone(w As TdsWriter, more As Boolean)
        w.B(DONE) : w.U16(pending.Value.status Or If(more, DONE_MORE, 0)) : w.U16(pending.Value.cmd) : w.I64(pending.Value.count)
        pending = Nothing
    End Sub

    ''' <summary>An ERROR token carrying PostgreSQL's message (number: SQL Server's for the same kind of error).</summary>
    Private Sub WriteError(w As TdsWriter, ex As Exception, number As Integer, severity As Integer)
        Dim state = If(TypeOf ex Is PostgresException, CType(ex, PostgresException).SqlState, "")
        If number = 0 Then
            Select Case state
                Case "23505" : number = 2627      ' unique violation
                Case "23503" : number = 547       ' foreign key
                Case "23502" : number = 515       ' not null
                Case "42601" : number = 102       ' syntax error
                Case "42P01" : number = 208       ' no such table
                Case "42703" : number = 207       ' no such column
                Case "22P02", "22007", "22008" : number = 245  ' conversion failed
                Case "22012" : number = 8134      ' division by zero
                Case Else : number = 50000
            End Select
        End If
        Dim b As New TdsWriter
        b.I32(number) : b.B(1) : b.B(severity) : b.UsVarChar(Message(ex)) : b.BVarChar("") : b.BVarChar("") : b.I32(1)
        w.Token(&HAA, b)
    End Sub

    Private Shared Function Message(ex As Exception) As String
        Return If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message)
    End Function
End Class
