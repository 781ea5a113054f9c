' SQL Server stand-in for this program (FH_ERP_SYS): SQL Server cannot be had on these machines, so
' this console program takes its place. It listens on 127.0.0.1, speaks the TDS that Mono's
' System.Data.SqlClient speaks, and keeps each catalog in a SQLite file through Mono.Data.Sqlite.
'
' Usage:   mono SqlServer.exe [port] [dataDir]
'            port     TCP port on 127.0.0.1 (default 1433; 0 = any free port)
'            dataDir  folder of the catalog files <catalog>.db (default ./data)
'          Prints exactly one line "listening on 127.0.0.1:<port>" on stdout once it accepts
'          connections; errors (and, with SQLSERVER_STANDIN_TRACE=1, every statement) go to stderr.
'
' Catalogs: one per db/<catalog>.sql. The vbproj copies the repository's db/*.sql next to the exe
' (<exe folder>/db); when that folder is missing the stand-in walks up from the exe folder to the
' first db/ folder holding *.sql (the repository's db/). A missing <dataDir>/<catalog>.db is built
' from its script on start, with the sqlcmd variable $(TODAY) replaced by today's yyyy/MM/dd.
' Delete the data folder to start again from the scripts.
'
' Files: Program.vb (this), Session.vb (TDS requests and results), Tds.vb (packets and tokens),
' Translator.vb + SqlText.vb (T-SQL -> SQLite), SqlFunctions.vb (SQLite functions/collation),
' Catalogs.vb (the SQLite files and their schema), SqlTypes.vb (SQL Server types, errors).
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Dim port = 1433
        If args.Length > 0 AndAlso Not Integer.TryParse(args(0), NumberStyles.Integer, CultureInfo.InvariantCulture, port) Then
            Console.Error.WriteLine("usage: mono SqlServer.exe [port] [dataDir]")
            Return 2
        End If
        Dim dataDir = If(args.Length > 1, args(1), Path.Combine(".", "data"))
        Dim scripts = FindScripts()
        If scripts Is Nothing Then Console.Error.WriteLine("SqlServer stand-in: no db/*.sql found; only existing catalog files are served")
        Try
            Catalogs.Init(dataDir, scripts)
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer stand-in: cannot prepare the catalogs in " & dataDir & ": " & ex.ToString())
            Return 1
        End Try

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        Try
            listener.Start(100)
        Catch ex As SocketException
            Console.Error.WriteLine("SqlServer stand-in: cannot listen on 127.0.0.1:" & port & ": " & ex.Message)
            Return 1
        End Try
        Dim actual = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        Console.Out.WriteLine("listening on 127.0.0.1:" & actual.ToString(CultureInfo.InvariantCulture))
        Console.Out.Flush()

        Do
            Dim client = listener.AcceptTcpClient()
            Dim s As New Session(client)
            Dim th As New Thread(AddressOf s.Run)
            th.IsBackground = True
            th.Start()
        Loop
    End Function

    ''' <summary>&lt;exe folder&gt;/db, else the first db/ with *.sql found walking up from the exe folder.</summary>
    Private Function FindScripts() As String
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        While Not String.IsNullOrEmpty(dir)
            Dim candidate = Path.Combine(dir, "db")
            If Directory.Exists(candidate) AndAlso Directory.GetFiles(candidate, "*.sql").Length > 0 Then Return candidate
            Dim parent = Directory.GetParent(dir.TrimEnd(Path.DirectorySeparatorChar))
            dir = If(parent Is Nothing, Nothing, parent.FullName)
        End While
        Return Nothing
    End Function
End Module
