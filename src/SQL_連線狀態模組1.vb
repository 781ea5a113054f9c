' Both modules check whether an SQL Server answers within a time limit. The calling thread starts
' a BackgroundWorker that tries to open a connection. It then sleeps in 100 ms steps and checks a
' flag that the worker sets on success. It returns True at the first success, or False when the
' steps run out. Each module keeps its own worker, server name and flag. Repeated calls to the
' same module reuse one worker.
Imports System.Data.SqlClient
Imports System.Threading

Module SQL_連線狀態模組1
    Private BgWorker1 As New System.ComponentModel.BackgroundWorker
    Private ServerIP As String
    Private bConnect As Boolean
    Public Function ConnectTest1(ByVal varServerIP As String, Optional ByVal varTimeout As Decimal = 1.5) As Boolean
        ' Removing the handler before adding it leaves exactly one DoWork handler, however many
        ' times the function is called.
        RemoveHandler BgWorker1.DoWork, AddressOf BgWorker1_DoWork
        AddHandler BgWorker1.DoWork, AddressOf BgWorker1_DoWork
        If BgWorker1.CancellationPending Then
            BgWorker1.CancelAsync()
        End If
        Try
            ' An empty server name returns the default False without starting the worker.
            If varServerIP = "" Then
                Exit Function
            End If
            ServerIP = varServerIP
            If varTimeout <= 0 Then
                varTimeout = 1.5
            End If
            Dim integer_i As Integer
            ' The timeout in seconds becomes a count of 100 ms polls, truncated: 1.5 gives 15
            ' polls and 0.25 gives 2. Anything below 0.1 gives 0 polls, so the result is False at
            ' once.
            Dim Integer_Mod As Integer = CInt(Int(varTimeout * 10))
            ' The flag is cleared before the worker starts, so a success from an earlier call is
            ' not read as this one's.
            bConnect = False
            BgWorker1.WorkerSupportsCancellation = True
            ' If the worker is still busy from an earlier call, RunWorkerAsync throws. That
            ' exception is shown in the message box below, and the function returns False.
            BgWorker1.RunWorkerAsync()
            For integer_i = 1 To Integer_Mod
                Thread.Sleep(100)
                If bConnect = True Then
                    ConnectTest1 = True
                    Exit Function
                End If
            Next

            ConnectTest1 = False
            ' CancelAsync only sets CancellationPending, and DoWork never reads it. The open
            ' attempt therefore runs until it succeeds or its own timeout ends.
            BgWorker1.CancelAsync()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Function

    Private Sub BgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Call ConnectMSSQLServer()
    End Sub

    ''' <summary>
    ''' Success is reported only by setting bConnect. A failed Open is swallowed and leaves the flag
    ''' False.
    ''' </summary>
    Private Function ConnectMSSQLServer() As Boolean
        Dim ScnStr As String = ""
        Dim ScnConn As New SqlConnection
        ' Connection Timeout=1 ends Open within the polling loop of ConnectTest1, so the worker is
        ' free for the next test.
        ScnStr = "Data Source=" & ServerIP & ";Initial Catalog=FENRADEX-ERP-SYS;Persist Security Info=True;" &
                 "User ID=<db-user>;Password=<db-password>;Max pool size = 200;Connection Timeout=1"
        ScnConn.ConnectionString = ScnStr
        Try
            ScnConn.Open()
            ScnConn.Close()
            bConnect = True
        Catch ex As Exception
        End Try
    End Function

End Module

''' <summary>
''' Same logic as the first module, but with a default timeout of 1 second (10 polls). A
''' non-positive timeout still falls back to 1.5.
''' </summary>
Module SQL_連線狀態模組2
    Private BgWorker2 As New System.ComponentModel.BackgroundWorker
    Private ServerIP As String
    Private bConnect As Boolean
    Public Function ConnectTest2(ByVal varServerIP As String, Optional ByVal varTimeout As Decimal = 1) As Boolean
        RemoveHandler BgWorker2.DoWork, AddressOf BgWorker2_DoWork
        AddHandler BgWorker2.DoWork, AddressOf BgWorker2_DoWork
        If BgWorker2.CancellationPending Then
            BgWorker2.CancelAsync()
        End If
        Try
            If varServerIP = "" Then
                Exit Function
            End If
            ServerIP = varServerIP
            If varTimeout <= 0 Then
                varTimeout = 1.5
            End If
            Dim integer_i As Integer
            Dim Integer_Mod As Integer = CInt(Int(varTimeout * 10))
            bConnect = False
            BgWorker2.WorkerSupportsCancellation = True
            BgWorker2.RunWorkerAsync()
            For integer_i = 1 To Integer_Mod
                Thread.Sleep(100)
                If bConnect = True Then
                    ConnectTest2 = True
                    Exit Function
                End If
            Next

            ConnectTest2 = False
            BgWorker2.CancelAsync()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Function

    Private Sub BgWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Call ConnectMSSQLServer()
    End Sub

    Private Function ConnectMSSQLServer() As Boolean
        Dim ScnStr As String = ""
        Dim ScnConn As New SqlConnection
        ScnStr = "Data Source=" & ServerIP & ";Initial Catalog=FENRADEX-ERP-SYS;Persist Security Info=True;" &
                 "User ID=<db-user>;Password=<db-password>;Max pool size = 200;Connection Timeout=1"
        ScnConn.ConnectionString = ScnStr
        Try
            ScnConn.Open()
            ScnConn.Close()
            bConnect = True
        Catch ex As Exception
        End Try
    End Function

End Module
