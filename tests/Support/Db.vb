Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Data.SqlClient

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) once per test run on a free loopback port with a
''' fresh data folder, and points the program's server settings at it.
''' </summary>
Friend Module Db
    Private server As Process
    Public Port As Integer
    Public DataFolder As String

    Public Sub Start()
        If server IsNot Nothing Then Return
        ' Binding to port 0 lets the system pick a free loopback port; the listener is stopped at
        ' once so the child process can bind the same port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        DataFolder = Path.Combine(Path.GetTempPath(), "fherp-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(DataFolder)
        Dim exe = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "SqlServer.exe")
        ' Runs the executable under mono with the port and data folder as arguments, each path in
        ' quotes so spaces in it survive.
        server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Port & " """ & DataFolder & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Blocks until the child's first output line; anything not starting with "listening" (or
        ' end of output) fails the run with the child's error output.
        Dim line = server.StandardOutput.ReadLine()
        If line Is Nothing OrElse Not line.StartsWith("listening") Then
            Throw New Exception("SQL Server stand-in did not start: " & line & server.StandardError.ReadToEnd())
        End If
        ' Kills the child when the test process exits, so the server does not outlive the run.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Not server.HasExited Then server.Kill()
        Dim address = "127.0.0.1," & Port
        Ui.Run(Sub()
                   Global.FH_ERP_SYS.My.MySettings.Default("公司伺服器") = address
                   Global.FH_ERP_SYS.My.MySettings.Default("測試伺服器") = address
                   Global.FH_ERP_SYS.My.MySettings.Default("SCADA伺服器") = address
                   全域變數.登入人IP = address
                   SQL_連線字串.SQL_連線字串_主機()
                   SQL_連線字串.SQL_連線字串_正式_工程SQL()
               End Sub)
    End Sub

    ''' <summary>Runs a statement against a catalog, outside the program, to set up or check data.</summary>
    Public Function Query(sql As String, ParamArray args As Object()) As DataTable
        Return QueryIn("FENRADEX-ERP-SYS", sql, args)
    End Function

    Public Function QueryIn(catalog As String, sql As String, ParamArray args As Object()) As DataTable
        Start()
        ' With pooling off, every call opens and closes its own connection.
        Using c As New SqlConnection("Data Source=127.0.0.1," & Port & ";Initial Catalog=" & catalog & ";User ID=t;Password=t;Pooling=false")
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                ' Arguments bind by position: the first is @p0, the second @p1, and so on.
                For i = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                Dim t As New DataTable
                ' Statements without a result set, such as INSERT, come back as an empty table.
                Using r = cmd.ExecuteReader()
                    t.Load(r)
                End Using
                Return t
            End Using
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray args As Object()) As Object
        Dim t = Query(sql, args)
        ' No rows gives Nothing, but a NULL first cell gives DBNull, so callers check both.
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function
End Module
