' SQL Server stand-in (not the real server): listens on 127.0.0.1 for SqlClient's TDS connections and hands
' every statement to PostgreSQL. Started by start.sh as
'   dotnet SqlServerStandIn.dll port=14330 pghost=127.0.0.1 pgport=54330 database=ais schema=<repo>/db/schema.sql
' (each setting optional, these are the defaults; database is the one for a login that names none).
' It logs each connection, each statement as sent to PostgreSQL and each error to standard output.

Module Program
    Public ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"port", "14330"}, {"pghost", "127.0.0.1"}, {"pgport", "54330"}, {"database", "ais"}, {"schema", ""}}

    Private schemaMap As New Dictionary(Of String, String)
    Private schemaStamp As Date

    Sub Main(args As String())
        For Each a In args
            Dim i = a.IndexOf("="c)
            If i > 0 Then Settings(a.Substring(0, i)) = a.Substring(i + 1)
        Next
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        ' Statements go to PostgreSQL as written, with positional parameters ($1, $2, ...).
        AppContext.SetSwitch("Npgsql.EnableSqlRewriting", False)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(Settings("port")))
        listener.Start()
        Log(0, "listening on 127.0.0.1:" & Settings("port") & ", PostgreSQL at " & Settings("pghost") & ":" & Settings("pgport"))
        Dim n = 0
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            n += 1
            Dim session As New TdsSession(client, n)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Public Sub Log(connection As Integer, message As String)
        SyncLock Settings
            Console.WriteLine(Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & " [" & connection & "] " & message)
            Console.Out.Flush()
        End SyncLock
    End Sub

    ''' <summary>The names db/schema.sql writes (lower case -> as written), read again when the file changes.</summary>
    Public Function SchemaSpellings() As Dictionary(Of String, String)
        SyncLock Settings
            Dim path = Settings("schema")
            If path <> "" AndAlso File.Exists(path) AndAlso File.GetLastWriteTimeUtc(path) <> schemaStamp Then
                schemaStamp = File.GetLastWriteTimeUtc(path)
                schemaMap = Translator.Spellings(File.ReadAllText(path))
            End If
            Return schemaMap
        End SyncLock
    End Function
End Module
