' SQL Server stand-in for this program (stubs/SqlServer): one client connection. It answers PRELOGIN
' (no encryption), LOGIN7 (the Initial Catalog becomes the SQLite main database), SQL batches, RPC
' sp_executesql (by id 10 or by name, nvarchar/ntext/varbinary/image/number parameters, declared ones
' that the text never uses are ignored) and ATTENTION. Every statement is translated (Translator.vb)
' and run on SQLite; SELECT results go back as COLMETADATA with SQL Server types + ROW/NBCROW + DONE
' with the row count, INSERT/UPDATE/DELETE as DONE with the row count only (also under ExecuteReader),
' errors as ERROR + DONE with the error bit.
Imports System.Globalization
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend NotInheritable Class Session
    Private Shared ReadOnly Trace As Boolean = Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("SQLSERVER_STANDIN_TRACE"))
    Private Shared _nextId As Integer = 50

    Private ReadOnly _client As TcpClient
    Private ReadOnly _reader As TdsReader
    Private ReadOnly _w As TdsWriter
    Private ReadOnly _id As Integer
    Private _catalog As String
    Private _db As SqliteConnection
    Private _tdsVersion As UInteger = &H74000004UI
    Private _fmtOnly As Boolean

    Public Sub New(client As TcpClient)
        _client = client
        _client.NoDelay = True
        _reader = New TdsReader(client)
        _w = New TdsWriter(client.GetStream())
        _id = Threading.Interlocked.Increment(_nextId)
        _w.Spid = _id
    End Sub

    Private Shared Sub Log(msg As String)
        SyncLock GetType(Session)
            Console.Error.WriteLine(Date.Now.ToString("HH:mm:ss.fff", CultureInfo.InvariantCulture) & " " & msg)
        End SyncLock
    End Sub

    Public Sub Run()
        Try
            Do
                Dim m = _reader.ReadMessage()
                If m Is Nothing Then Exit Do
                Select Case m.Type
                    Case PktPrelogin
                        Prelogin(m)
                    Case PktLogin7
                        If Not Login(m) Then Exit Do
                    Case PktSqlBatch
                        Batch(m)
                    Case PktRpc
                        Rpc(m)
                    Case PktAttention
                        _w.BeginMessage(PktReply)
                        _w.WriteDone(TokDone, DoneAttn, 0, 0)
                        _w.EndMessage()
                    Case PktTransMgr
                        _w.BeginMessage(PktReply)
                        _w.WriteDone(TokDone, DoneFinal, 0, 0)
                        _w.EndMessage()
                    Case Else
                        _w.BeginMessage(PktReply)
                        _w.WriteError(4002, 1, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect.")
                        _w.WriteDone(TokDone, DoneError, 0, 0)
                        _w.EndMessage()
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Log("session " & _id & ": " & ex.ToString())
        Finally
            If _db IsNot Nothing Then _db.Dispose()
            _client.Close()
        End Try
    End Sub

    ' ------------------------------------------------------------------ PRELOGIN / LOGIN7

    Private Sub Prelogin(m As TdsMessage)
        Dim opts As New List(Of KeyValuePair(Of Byte, Byte()))
        opts.Add(New KeyValuePair(Of Byte, Byte())(0, New Byte() {15, 0, 7, 208, 0, 0}))   ' VERSION 15.0.2000
        ' Encryption is always answered as not supported, so the whole exchange, login included,
        ' stays unencrypted; SQL Server normally offers at least login encryption with its own
        ' certificate.
        opts.Add(New KeyValuePair(Of Byte, Byte())(1, New Byte() {2}))                   ' ENCRYPT_NOT_SUP
        opts.Add(New KeyValuePair(Of Byte, Byte())(2, New Byte() {0}))                   ' INSTOPT ok
        opts.Add(New KeyValuePair(Of Byte, Byte())(4, New Byte() {0}))                   ' MARS off
        Dim off = opts.Count * 5 + 1
        Dim head As New List(Of Byte)
        Dim body As New List(Of Byte)
        For Each o In opts
            head.Add(o.Key)
            head.Add(CByte((off >> 8) And &HFF))
            head.Add(CByte(off And &HFF))
            head.Add(CByte((o.Value.Length >> 8) And &HFF))
            head.Add(CByte(o.Value.Length And &HFF))
            body.AddRange(o.Value)
            off += o.Value.Length
        Next
        head.Add(&HFF)
        _w.BeginMessage(PktReply)
        _w.WriteBytes(head.ToArray())
        _w.WriteBytes(body.ToArray())
        _w.EndMessage()
    End Sub

    ''' <summary>
    ''' The user name and password in the LOGIN7 record are never read, so any login naming an
    ''' existing catalog succeeds; SQL Server checks them and refuses with error 18456.
    ''' </summary>
    Private Function Login(m As TdsMessage) As Boolean
        Dim d = m.Data
        Dim ver = BitConverter.ToUInt32(d, 4)
        If ver = &H72090002UI OrElse ver = &H730A0003UI OrElse ver = &H730B0003UI OrElse ver = &H74000004UI Then _tdsVersion = ver
        Dim packetSize = BitConverter.ToInt32(d, 8)
        If packetSize < 512 OrElse packetSize > 32767 Then packetSize = 4096
        Dim ibDb = BitConverter.ToUInt16(d, 68)
        Dim cchDb = BitConverter.ToUInt16(d, 70)
        Dim dbName = If(cchDb > 0 AndAlso ibDb + cchDb * 2 <= d.Length, Encoding.Unicode.GetString(d, ibDb, cchDb * 2), "")
        ' With no Initial Catalog, the session gets the first catalog in sorted name order,
        ' whereas SQL Server uses the login's default database.
        If dbName = "" AndAlso Catalogs.Names.Count > 0 Then dbName = Catalogs.Names(0)
        Dim cat = Catalogs.Find(dbName)
        _w.BeginMessage(PktReply)
        If cat Is Nothing Then
            _w.WriteError(4060, 1, 11, "Cannot open database """ & dbName & """ requested by the login. The login failed.")
            _w.WriteDone(TokDone, DoneError, 0, 0)
            _w.EndMessage()
            Return False
        End If
        _catalog = cat
        _db = Catalogs.Open(cat)
        _w.WriteEnvChange(1, cat, "master")
        _w.WriteEnvChangeBytes(7, Collation, New Byte() {})
        _w.WriteEnvChange(2, "us_english", "")
        _w.WriteEnvChange(4, packetSize.ToString(CultureInfo.InvariantCulture), "4096")
        Using ms As New MemoryStream()
            Dim bw As New BinaryWriter(ms)
            bw.Write(CByte(1))
            bw.Write(CByte((_tdsVersion >> 24) And &HFFUI))
            bw.Write(CByte((_tdsVersion >> 16) And &HFFUI))
            bw.Write(CByte((_tdsVersion >> 8) And &HFFUI))
            bw.Write(CByte(_tdsVersion And &HFFUI))
            Dim prog = "Microsoft SQL Server"
            bw.Write(CByte(prog.Length))
            bw.Write(Encoding.Unicode.GetBytes(prog))
            bw.Write(New Byte() {15, 0, 7, 208})
            bw.Flush()
            _w.WriteLengthToken(&HAD, ms.ToArray())
        End Using
        _w.WriteDone(TokDone, DoneFinal, 0, 0)
        _w.EndMessage()
        _w.PacketSize = packetSize
        If Trace Then Log("session " & _id & ": login to " & cat & ", packet size " & packetSize)
        Return True
    End Function

    ' ------------------------------------------------------------------ requests

    Private Function SkipAllHeaders(d As Byte()) As Integer
        If _tdsVersion < &H72000000UI OrElse d.Length < 4 Then Return 0
        Dim total = BitConverter.ToUInt32(d, 0)
        If total >= 4 AndAlso total <= d.Length Then Return CInt(total)
        Return 0
    End Function

    Private Sub Batch(m As TdsMessage)
        Dim off = SkipAllHeaders(m.Data)
        Dim sql = Encoding.Unicode.GetString(m.Data, off, m.Data.Length - off)
        Execute(sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase),
                New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase), False, IsReset(m))
    End Sub

    Private Sub Rpc(m As TdsMessage)
        Dim d = m.Data
        Dim pos = SkipAllHeaders(d)
        Dim procName As String
        Dim nameLen = BitConverter.ToUInt16(d, pos)
        pos += 2
        If nameLen = &HFFFF Then
            Dim procId = BitConverter.ToUInt16(d, pos)
            pos += 2
            procName = If(procId = 10, "sp_executesql", "proc id " & procId)
        Else
            procName = Encoding.Unicode.GetString(d, pos, nameLen * 2)
            pos += nameLen * 2
        End If
        pos += 2 ' option flags
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        Dim types As New List(Of SqlType)
        Try
            While pos < d.Length
                If d(pos) = &H80 OrElse d(pos) = &HFF OrElse d(pos) = &HFE Then Exit While
                Dim nl = d(pos)
                pos += 1
                names.Add(Encoding.Unicode.GetString(d, pos, nl * 2))
                pos += nl * 2
                pos += 1 ' status flags
                Dim t As SqlType = Nothing
                values.Add(ReadParamValue(d, pos, t))
                types.Add(t)
            End While
        Catch ex As SqlError
            RpcError(ex)
            Return
        End Try
        Dim bare = procName.Substring(procName.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        ' Only sp_executesql is run here, by name or by id 10, and every other procedure gives
        ' error 2812, where SQL Server would execute it.
        If Not bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            RpcError(New SqlError(2812, "Could not find stored procedure '" & procName & "'."))
            Return
        End If
        If values.Count = 0 OrElse Not TypeOf values(0) Is String Then
            RpcError(New SqlError(214, "Procedure expects parameter '@statement' of type 'ntext/nchar/nvarchar'."))
            Return
        End If
        Dim pv As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim pt As New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase)
        ' The second value, the parameter definition string, is skipped without parsing, so each
        ' type comes from the TDS type info alone and parameters that no definition declares are
        ' still accepted; SQL Server checks the supplied parameters against that declaration.
        For i = 2 To values.Count - 1
            Dim n = names(i)
            If Not n.StartsWith("@", StringComparison.Ordinal) Then n = "@" & n
            pv(n) = values(i)
            pt(n) = types(i)
        Next
        Execute(CStr(values(0)), pv, pt, True, IsReset(m))
    End Sub

    ''' <summary>A pooled connection handed out again: the client asks for a session reset (status 0x08/0x10).</summary>
    Private Shared Function IsReset(m As TdsMessage) As Boolean
        Return (m.Status And &H18) <> 0
    End Function

    Private Sub RpcError(err As SqlError)
        Log("session " & _id & ": error " & err.Number & ": " & err.Message)
        _w.BeginMessage(PktReply)
        _w.WriteError(err.Number, err.State, err.Class, err.Message)
        _w.WriteDone(TokDoneProc, DoneError, 0, 0)
        _w.EndMessage()
    End Sub

    ' ---- parameter values (TYPE_INFO + value as Mono's SqlClient writes them)

    Private Shared Function ReadPlp(d As Byte(), ByRef pos As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(d, pos)
        pos += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim chunk = BitConverter.ToInt32(d, pos)
            pos += 4
            If chunk <= 0 Then Exit Do
            ms.Write(d, pos, chunk)
            pos += chunk
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function Take(d As Byte(), ByRef pos As Integer, n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(d, pos, b, 0, n)
        pos += n
        Return b
    End Function

    Private Shared Function DateText(days As Integer, Optional base As Date = Nothing) As Date
        If base = Nothing Then base = New Date(1900, 1, 1)
        Return base.AddDays(days)
    End Function

    Private Shared Function ReadFixed(type As Byte, b As Byte(), ByRef t As SqlType) As Object
        Select Case type
            Case &H30 : t = New SqlType(SqlKind.TinyInt) : Return CLng(b(0))
            Case &H32 : t = SqlType.Bit : Return If(b(0) <> 0, 1L, 0L)
            Case &H34 : t = New SqlType(SqlKind.SmallInt) : Return CLng(BitConverter.ToInt16(b, 0))
            Case &H38 : t = SqlType.Int : Return CLng(BitConverter.ToInt32(b, 0))
            Case &H7F : t = SqlType.BigInt : Return BitConverter.ToInt64(b, 0)
            Case &H3B : t = SqlType.Float : Return CDbl(BitConverter.ToSingle(b, 0))
            Case &H3E : t = SqlType.Float : Return BitConverter.ToDouble(b, 0)
            Case &H3C
                t = SqlType.Dec(19, 4)
                Dim v = (CLng(BitConverter.ToInt32(b, 0)) << 32) Or CLng(BitConverter.ToUInt32(b, 4))
                Return CDbl(v) / 10000.0
            Case &H7A : t = SqlType.Dec(10, 4) : Return CDbl(BitConverter.ToInt32(b, 0)) / 10000.0
            Case &H3D
                t = SqlType.Text(23)
                Dim dt = DateText(BitConverter.ToInt32(b, 0)).AddMilliseconds(BitConverter.ToUInt32(b, 4) * 10.0 / 3.0)
                Return dt.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            Case &H3A
                t = SqlType.Text(19)
                Dim dt = DateText(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return dt.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Select
        Throw New SqlError(8009, "The incoming RPC parameter type 0x" & type.ToString("X2", CultureInfo.InvariantCulture) & " is not supported by the SQL Server stand-in.")
    End Function

    Private Shared Function ReadParamValue(d As Byte(), ByRef pos As Integer, ByRef t As SqlType) As Object
        Dim type = d(pos)
        pos += 1
        Select Case type
            Case &H1F
                t = SqlType.Unknown
                Return DBNull.Value
            Case &H30, &H32 : Return ReadFixed(type, Take(d, pos, 1), t)
            Case &H34 : Return ReadFixed(type, Take(d, pos, 2), t)
            Case &H38, &H3B, &H7A, &H3A : Return ReadFixed(type, Take(d, pos, 4), t)
            Case &H7F, &H3E, &H3C, &H3D : Return ReadFixed(type, Take(d, pos, 8), t)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                pos += 1 ' max length
                Dim len = d(pos)
                pos += 1
                t = If(type = &H68, SqlType.Bit, If(type = &H6D, SqlType.Float, If(type = &H24, SqlType.Text(36), SqlType.BigInt)))
                If len = 0 Then Return DBNull.Value
                Dim b = Take(d, pos, len)
                Select Case type
                    Case &H26
                        Select Case len
                            Case 1 : Return ReadFixed(&H30, b, t)
                            Case 2 : Return ReadFixed(&H34, b, t)
                            Case 4 : Return ReadFixed(&H38, b, t)
                            Case Else : Return ReadFixed(&H7F, b, t)
                        End Select
                    Case &H68 : Return ReadFixed(&H32, b, t)
                    Case &H6D : Return ReadFixed(If(len = 4, CByte(&H3B), CByte(&H3E)), b, t)
                    Case &H6E : Return ReadFixed(If(len = 4, CByte(&H7A), CByte(&H3C)), b, t)
                    Case &H6F : Return ReadFixed(If(len = 4, CByte(&H3A), CByte(&H3D)), b, t)
                    Case Else : Return New Guid(b).ToString()
                End Select
            Case &H6A, &H6C
                pos += 1
                Dim prec = d(pos)
                Dim scale = d(pos + 1)
                pos += 2
                t = SqlType.Dec(prec, scale)
                Dim len = d(pos)
                pos += 1
                If len = 0 Then Return DBNull.Value
                Dim b = Take(d, pos, len)
                Dim mag(15) As Byte
                Buffer.BlockCopy(b, 1, mag, 0, Math.Min(16, len - 1))
                Dim v As New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), b(0) = 0, scale)
                ' Decimal and numeric parameters, like money above, are handed on as Double, so
                ' digits beyond double precision are lost; SQL Server keeps them exact.
                Return CDbl(v)
            Case &H28
                Dim len = d(pos)
                pos += 1
                t = SqlType.Text(10)
                If len = 0 Then Return DBNull.Value
                Dim b = Take(d, pos, len)
                Dim days = b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
                Return New Date(1, 1, 1).AddDays(days).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            Case &H29, &H2A, &H2B
                Dim scale = d(pos)
                pos += 1
                Dim len = d(pos)
                pos += 1
                t = SqlType.Text(34)
                If len = 0 Then Return DBNull.Value
                Dim b = Take(d, pos, len)
                Dim timeLen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim units As Long = 0
                For k = timeLen - 1 To 0 Step -1
                    units = (units << 8) Or b(k)
                Next
                Dim ticks = units * CLng(Math.Pow(10, 7 - scale))
                If type = &H29 Then Return New TimeSpan(ticks).ToString()
                Dim days = b(timeLen) Or (CInt(b(timeLen + 1)) << 8) Or (CInt(b(timeLen + 2)) << 16)
                Return New Date(1, 1, 1).AddDays(days).AddTicks(ticks).ToString("yyyy-MM-dd HH:mm:ss.fffffff", CultureInfo.InvariantCulture)
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                Dim maxLen = BitConverter.ToUInt16(d, pos)
                pos += 2
                Dim isChar = type = &HA7 OrElse type = &HAF OrElse type = &HE7 OrElse type = &HEF
                Dim isUnicode = type = &HE7 OrElse type = &HEF
                If isChar Then pos += 5
                Dim bytes As Byte()
                If maxLen = &HFFFF Then
                    bytes = ReadPlp(d, pos)
                Else
                    Dim len = BitConverter.ToUInt16(d, pos)
                    pos += 2
                    bytes = If(len = &HFFFF, Nothing, Take(d, pos, len))
                End If
                If isChar Then
                    t = SqlType.Text(If(maxLen = &HFFFF, -1, If(isUnicode, maxLen \ 2, CInt(maxLen))))
                Else
                    t = New SqlType(SqlKind.VarBinary, If(maxLen = &HFFFF, -1, CInt(maxLen)))
                End If
                If bytes Is Nothing Then Return DBNull.Value
                If Not isChar Then Return bytes
                ' Non-Unicode character data is always decoded as Latin-1, and the five collation
                ' bytes skipped above are ignored; SQL Server uses the code page of the
                ' parameter's collation.
                Return If(isUnicode, Encoding.Unicode.GetString(bytes), Encoding.GetEncoding(28591).GetString(bytes))
            Case &H22, &H23, &H63
                pos += 4
                If type <> &H22 Then pos += 5
                Dim len = BitConverter.ToInt32(d, pos)
                pos += 4
                t = If(type = &H22, SqlType.Image, SqlType.TextMax)
                If len < 0 Then Return DBNull.Value
                Dim b = Take(d, pos, len)
                If type = &H22 Then Return b
                Return If(type = &H63, Encoding.Unicode.GetString(b), Encoding.GetEncoding(28591).GetString(b))
            Case &HF1
                Dim schemaPresent = d(pos)
                pos += 1
                If schemaPresent <> 0 Then
                    pos += 1 + d(pos) * 2
                    pos += 1 + d(pos) * 2
                    pos += 2 + BitConverter.ToUInt16(d, pos) * 2
                End If
                t = SqlType.TextMax
                Dim b = ReadPlp(d, pos)
                If b Is Nothing Then Return DBNull.Value
                Return Encoding.Unicode.GetString(b)
        End Select
        Throw New SqlError(8009, "The incoming RPC parameter type 0x" & type.ToString("X2", CultureInfo.InvariantCulture) & " is not supported by the SQL Server stand-in.")
    End Function

    ' ------------------------------------------------------------------ execution

    Private Sub Execute(sql As String, params As Dictionary(Of String, Object), paramTypes As Dictionary(Of String, SqlType), isRpc As Boolean, reset As Boolean)
        _w.BeginMessage(PktReply)
        If reset Then
            ' sp_reset_connection: nothing of the session survives but the catalog; acknowledge it
            _fmtOnly = False
            ' Only the FMTONLY flag goes back to its default here; SQL Server's reset also drops
            ' temporary tables, rolls back an open transaction and restores the SET options and
            ' the login's database.
            _w.WriteByte(&HE3) : _w.WriteUInt16(3) : _w.WriteByte(18) : _w.WriteByte(0) : _w.WriteByte(0)
        End If
        Dim stmts As List(Of List(Of Tok))
        Try
            stmts = Translator.SplitStatements(sql)
        Catch ex As SqlError
            FinishWithError(ex, isRpc, sql, Nothing)
            Return
        End Try
        Dim doneTok = If(isRpc, TokDoneInProc, TokDone)
        For i = 0 To stmts.Count - 1
            Dim more = If(isRpc OrElse i < stmts.Count - 1, DoneMore, DoneFinal)
            Dim translated As String = Nothing
            Try
                If RunStatement(stmts(i), params, paramTypes, doneTok, more, translated) Then
                    _w.WriteDone(TokDone, DoneAttn, 0, 0)
                    _w.EndMessage()
                    Return
                End If
            Catch ex As SqlError
                ' The first failing statement ends the whole batch here, and later statements
                ' never run; in SQL Server many errors, such as a constraint violation, end only
                ' that statement and the batch continues.
                FinishWithError(ex, isRpc, sql, translated)
                Return
            Catch ex As SqliteException
                FinishWithError(MapSqlite(ex), isRpc, sql, translated)
                Return
            Catch ex As Exception
                FinishWithError(New SqlError(50000, ex.Message), isRpc, sql, translated)
                Log(ex.ToString())
                Return
            End Try
        Next
        If stmts.Count = 0 AndAlso Not isRpc Then _w.WriteDone(TokDone, DoneFinal, 0, 0)
        ' Only a return status of 0 is sent; output parameters never come back, while SQL Server
        ' returns a RETURNVALUE token for each of them.
        If isRpc Then
            _w.WriteByte(&H79)
            _w.WriteInt32(0)
            _w.WriteDone(TokDoneProc, DoneFinal, &HE0, 0)
        End If
        _w.EndMessage()
    End Sub

    Private Sub FinishWithError(err As SqlError, isRpc As Boolean, sql As String, translated As String)
        Log("session " & _id & " [" & _catalog & "]: error " & err.Number & ": " & err.Message & Environment.NewLine &
            "  T-SQL:  " & OneLine(sql) & If(translated Is Nothing, "", Environment.NewLine & "  SQLite: " & OneLine(translated)))
        _w.WriteError(err.Number, err.State, err.Class, err.Message)
        _w.WriteDone(If(isRpc, TokDoneProc, TokDone), DoneError, 0, 0)
        _w.EndMessage()
    End Sub

    Private Shared Function OneLine(s As String) As String
        Return Regex.Replace(s, "\s+", " ").Trim()
    End Function

    ''' <summary>SQLite's message as the SQL Server error the program would have seen.</summary>
    Private Shared Function MapSqlite(ex As SqliteException) As SqlError
        Dim lines = ex.Message.Split({ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim msg = If(lines.Length > 0, lines(lines.Length - 1).Trim(), ex.Message)
        Dim m = Regex.Match(msg, "^no such table: (?:\S+\.)?(.+)$")
        If m.Success Then Return New SqlError(208, "Invalid object name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "^no such column: (.+\..+)$")
        If m.Success Then Return New SqlError(4104, "The multi-part identifier """ & m.Groups(1).Value & """ could not be bound.")
        m = Regex.Match(msg, "^no such column: (.+)$")
        If m.Success Then Return New SqlError(207, "Invalid column name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "^ambiguous column name: (?:.+\.)?(.+)$")
        If m.Success Then Return New SqlError(209, "Ambiguous column name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "^near ""(.*)"": syntax error$")
        If m.Success Then Return New SqlError(102, "Incorrect syntax near '" & m.Groups(1).Value & "'.")
        If msg.Contains("has no column named") Then
            m = Regex.Match(msg, "has no column named (.+)$")
            Return New SqlError(207, "Invalid column name '" & m.Groups(1).Value & "'.")
        End If
        If msg.Contains("values were supplied") OrElse msg.Contains("values for") Then
            Return New SqlError(213, "Column name or number of supplied values does not match table definition.")
        End If
        If msg.Contains("already exists") Then Return New SqlError(2714, "There is already an object named in the database. (" & msg & ")")
        If msg.Contains("UNIQUE constraint") Then Return New SqlError(2627, "Violation of UNIQUE KEY constraint. (" & msg & ")", 14)
        If msg.Contains("locked") OrElse msg.Contains("busy") Then Return New SqlError(1222, "Lock request time out period exceeded.")
        Return New SqlError(50000, msg)
    End Function

    ''' <summary>Runs one statement; True when an ATTENTION stopped it.</summary>
    Private Function RunStatement(stmt As List(Of Tok), params As Dictionary(Of String, Object), paramTypes As Dictionary(Of String, SqlType),
                                  doneTok As Byte, more As Integer, ByRef translated As String) As Boolean
        Dim tr = New Translator(Catalogs.Schema, _catalog, paramTypes).Translate(stmt)
        translated = tr.Sql
        If Trace Then Log("session " & _id & " [" & _catalog & "]: " & OneLine(If(tr.Sql, Render(stmt))))
        Select Case tr.Kind
            Case StmtKind.Noop
                If stmt.Count >= 3 AndAlso stmt(0).IsWord("SET") AndAlso stmt(1).IsWord("FMTONLY") Then _fmtOnly = stmt(2).IsWord("ON")
                _w.WriteDone(doneTok, more, 0, 0)
                Return False
            Case StmtKind.Query
                Return RunQuery(tr, params, doneTok, more)
        End Select
        ' INSERT, UPDATE and DELETE run even when SET FMTONLY ON is in force; SQL Server changes
        ' no data under FMTONLY.
        Using cmd = _db.CreateCommand()
            cmd.CommandText = tr.Sql
            Bind(cmd, tr, params)
            Dim n = cmd.ExecuteNonQuery()
            If tr.SchemaChanged Then Catalogs.ReloadSchema()
            If tr.CurCmd <> 0 Then
                _w.WriteDone(doneTok, more Or DoneCount, tr.CurCmd, Math.Max(0, n))
            Else
                _w.WriteDone(doneTok, more, 0, 0)
            End If
        End Using
        Return False
    End Function

    Private Shared Sub Bind(cmd As SqliteCommand, tr As Translated, params As Dictionary(Of String, Object))
        For Each pn In tr.ParamNames
            Dim v As Object = Nothing
            If Not params.TryGetValue(pn, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & pn & """.", 15, 2)
            If TypeOf v Is Decimal Then v = CDbl(DirectCast(v, Decimal))
            cmd.Parameters.Add(New SqliteParameter(pn, v))
        Next
    End Sub

    Private Function RunQuery(tr As Translated, params As Dictionary(Of String, Object), doneTok As Byte, more As Integer) As Boolean
        Using cmd = _db.CreateCommand()
            cmd.CommandText = tr.Sql
            Bind(cmd, tr, params)
            Using r = cmd.ExecuteReader()
                Dim n = r.FieldCount
                Dim names(n - 1) As String
                Dim types(n - 1) As SqlType
                Dim mine = tr.Columns IsNot Nothing AndAlso tr.Columns.Count = n
                Dim unknown = False
                For i = 0 To n - 1
                    names(i) = r.GetName(i)
                    Dim t = SqlType.Parse(r.GetDataTypeName(i))
                    If mine Then
                        names(i) = tr.Columns(i).Name
                        If Not t.IsKnown Then t = tr.Columns(i).Type
                    End If
                    Dim h As SqlType = Nothing
                    If Not t.IsKnown AndAlso names(i) <> "" AndAlso tr.Hints.TryGetValue(names(i), h) Then t = h
                    types(i) = t
                    If Not t.IsKnown Then unknown = True
                Next
                Dim buffered As List(Of Object()) = Nothing
                If unknown Then
                    buffered = New List(Of Object())
                    While r.Read()
                        buffered.Add(ReadRow(r, n))
                    End While
                    For i = 0 To n - 1
                        If types(i).IsKnown Then Continue For
                        If Trace Then Log("session " & _id & ": column " & i & " '" & names(i) & "' typed from its values")
                        types(i) = SqlType.Int
                        For Each row In buffered
                            Dim v = row(i)
                            If SqlFunctions.IsNull(v) Then Continue For
                            If TypeOf v Is Long OrElse TypeOf v Is Integer Then
                                types(i) = If(Math.Abs(Convert.ToInt64(v, CultureInfo.InvariantCulture)) > Integer.MaxValue, SqlType.BigInt, SqlType.Int)
                                If types(i).Kind = SqlKind.BigInt Then Exit For
                                Continue For
                            End If
                            types(i) = If(TypeOf v Is Double, SqlType.Float, If(TypeOf v Is Byte(), New SqlType(SqlKind.VarBinary, -1), SqlType.TextMax))
                            Exit For
                        Next
                    Next
                End If
                WriteColMetadata(names, types)
                Dim count As Long = 0
                ' Under FMTONLY the query is still executed and only its rows are withheld,
                ' whereas SQL Server sends the metadata without running it.
                If Not _fmtOnly Then
                    If buffered IsNot Nothing Then
                        For Each row In buffered
                            WriteRow(row, types)
                            count += 1
                            If count Mod 32 = 0 AndAlso _reader.AttentionArrived() Then Return True
                        Next
                    Else
                        While r.Read()
                            WriteRow(ReadRow(r, n), types)
                            count += 1
                            If count Mod 32 = 0 AndAlso _reader.AttentionArrived() Then Return True
                        End While
                    End If
                End If
                _w.WriteDone(doneTok, more Or DoneCount, &HC1, count)
            End Using
        End Using
        Return False
    End Function

    Private Shared Function ReadRow(r As SqliteDataReader, n As Integer) As Object()
        Dim row(n - 1) As Object
        For i = 0 To n - 1
            Try
                row(i) = r.GetValue(i)
            Catch ex As Exception
                row(i) = DBNull.Value
            End Try
        Next
        Return row
    End Function

    ' ------------------------------------------------------------------ result encoding

    Private Sub WriteTypeInfo(t As SqlType)
        Select Case t.Kind
            Case SqlKind.Bit
                _w.WriteByte(&H68) : _w.WriteByte(1)
            Case SqlKind.TinyInt
                _w.WriteByte(&H26) : _w.WriteByte(1)
            Case SqlKind.SmallInt
                _w.WriteByte(&H26) : _w.WriteByte(2)
            Case SqlKind.Int
                _w.WriteByte(&H26) : _w.WriteByte(4)
            Case SqlKind.BigInt
                _w.WriteByte(&H26) : _w.WriteByte(8)
            Case SqlKind.Decimal
                _w.WriteByte(&H6A) : _w.WriteByte(17) : _w.WriteByte(CByte(t.Precision)) : _w.WriteByte(CByte(t.Scale))
            Case SqlKind.Float
                _w.WriteByte(&H6D) : _w.WriteByte(8)
            Case SqlKind.Image
                _w.WriteByte(&H22) : _w.WriteInt32(Integer.MaxValue)
                _w.WriteByte(0) ' table name: no parts
            Case SqlKind.VarBinary
                _w.WriteByte(&HA5) : _w.WriteUInt16(If(IsPlp(t), &HFFFF, t.Length))
            Case Else
                ' Every character column goes out as nvarchar, including varchar and char ones,
                ' which SQL Server would describe with their own non-Unicode types.
                _w.WriteByte(&HE7) : _w.WriteUInt16(If(IsPlp(t), &HFFFF, Math.Max(2, t.Length * 2))) : _w.WriteBytes(Collation)
        End Select
    End Sub

    Private Shared Function IsPlp(t As SqlType) As Boolean
        Select Case t.Kind
            Case SqlKind.VarBinary : Return t.Length < 0 OrElse t.Length > 8000
            Case SqlKind.NVarChar, SqlKind.Unknown : Return t.Length < 0 OrElse t.Length > 4000 OrElse t.Kind = SqlKind.Unknown
        End Select
        Return False
    End Function

    Private Sub WriteColMetadata(names As String(), types As SqlType())
        _w.WriteByte(&H81)
        _w.WriteUInt16(names.Length)
        For i = 0 To names.Length - 1
            _w.WriteInt32(0)        ' user type
            ' Every column is reported nullable whatever its declaration, while SQL Server sends
            ' the column's real nullability.
            _w.WriteUInt16(&H9)     ' nullable, updatable unknown
            WriteTypeInfo(types(i))
            _w.WriteBVarChar(If(names(i), ""))
        Next
    End Sub

    ''' <summary>The value converted to the column's type; Nothing for NULL.</summary>
    Private Shared Function Coerce(v As Object, t As SqlType) As Object
        If SqlFunctions.IsNull(v) Then Return Nothing
        Try
            Select Case t.Kind
                Case SqlKind.Bit
                    If TypeOf v Is Boolean Then Return v
                    If TypeOf v Is String Then
                        Dim s = DirectCast(v, String).Trim()
                        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
                        If s.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse s = "" Then Return False
                        Return Double.Parse(s, NumberStyles.Float, CultureInfo.InvariantCulture) <> 0
                    End If
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
                Case SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int, SqlKind.BigInt
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                    If TypeOf v Is String Then Return CLng(Math.Truncate(Double.Parse(DirectCast(v, String).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)))
                    Return CLng(Math.Truncate(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
                Case SqlKind.Decimal
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1D, 0D)
                    If TypeOf v Is String Then Return Decimal.Parse(DirectCast(v, String).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
                    Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                Case SqlKind.Float
                    If TypeOf v Is String Then Return Double.Parse(DirectCast(v, String).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case SqlKind.Image, SqlKind.VarBinary
                    If TypeOf v Is Byte() Then Return v
                    Return Encoding.UTF8.GetBytes(SqlFunctions.AsText(v))
                Case Else
                    If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
                    Return SqlFunctions.AsText(v)
            End Select
        Catch ex As FormatException
            ' A value that cannot be converted to the column's type is sent as NULL here; SQL
            ' Server raises a conversion error instead.
            Return Nothing
        Catch ex As OverflowException
            Return Nothing
        Catch ex As InvalidCastException
            Return Nothing
        End Try
    End Function

    Private Sub WriteRow(row As Object(), types As SqlType())
        Dim n = row.Length
        Dim vals(n - 1) As Object
        Dim anyNull = False
        For i = 0 To n - 1
            vals(i) = Coerce(row(i), types(i))
            If vals(i) Is Nothing Then anyNull = True
        Next
        Dim nbc = anyNull AndAlso _tdsVersion >= &H730B0003UI
        If nbc Then
            _w.WriteByte(&HD2)
            Dim bitmap((n + 7) \ 8 - 1) As Byte
            For i = 0 To n - 1
                If vals(i) Is Nothing Then bitmap(i \ 8) = CByte(bitmap(i \ 8) Or (1 << (i Mod 8)))
            Next
            _w.WriteBytes(bitmap)
        Else
            _w.WriteByte(&HD1)
        End If
        For i = 0 To n - 1
            If nbc AndAlso vals(i) Is Nothing Then Continue For
            WriteValue(vals(i), types(i))
        Next
    End Sub

    Private Sub WritePlp(data As Byte())
        If data Is Nothing Then
            _w.WriteInt64(-1L)
            Return
        End If
        _w.WriteInt64(data.LongLength)
        If data.Length > 0 Then
            _w.WriteInt32(data.Length)
            _w.WriteBytes(data)
        End If
        _w.WriteInt32(0)
    End Sub

    Private Shared ReadOnly Pow10 As Decimal() = Enumerable.Range(0, 29).Select(Function(k) CDec(Math.Pow(10, k))).ToArray()

    Private Sub WriteValue(v As Object, t As SqlType)
        Select Case t.Kind
            Case SqlKind.Bit
                If v Is Nothing Then
                    _w.WriteByte(0)
                Else
                    _w.WriteByte(1) : _w.WriteByte(If(CBool(v), CByte(1), CByte(0)))
                End If
            Case SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int, SqlKind.BigInt
                Dim size = If(t.Kind = SqlKind.TinyInt, 1, If(t.Kind = SqlKind.SmallInt, 2, If(t.Kind = SqlKind.Int, 4, 8)))
                If v Is Nothing Then
                    _w.WriteByte(0)
                Else
                    _w.WriteByte(CByte(size))
                    _w.WriteBytes(BitConverter.GetBytes(CLng(v)), 0, size)
                End If
            Case SqlKind.Decimal
                If v Is Nothing Then
                    _w.WriteByte(0)
                    Return
                End If
                Dim d = CDec(v)
                Dim scaled As Decimal
                Try
                    scaled = Decimal.Truncate(Math.Abs(Math.Round(d, Math.Min(t.Scale, 28), MidpointRounding.AwayFromZero) * Pow10(Math.Min(t.Scale, 28))))
                Catch ex As OverflowException
                    scaled = 0D
                End Try
                Dim bits = Decimal.GetBits(scaled)
                _w.WriteByte(17)
                _w.WriteByte(If(d < 0, CByte(0), CByte(1)))
                _w.WriteInt32(bits(0))
                _w.WriteInt32(bits(1))
                _w.WriteInt32(bits(2))
                _w.WriteInt32(0)
            Case SqlKind.Float
                If v Is Nothing Then
                    _w.WriteByte(0)
                Else
                    _w.WriteByte(8) : _w.WriteBytes(BitConverter.GetBytes(CDbl(v)))
                End If
            Case SqlKind.Image
                If v Is Nothing Then
                    _w.WriteByte(0)
                    Return
                End If
                Dim b = DirectCast(v, Byte())
                _w.WriteByte(16)
                _w.WriteBytes(New Byte(15) {})
                _w.WriteBytes(New Byte(7) {})
                _w.WriteInt32(b.Length)
                _w.WriteBytes(b)
            Case SqlKind.VarBinary
                Dim b = DirectCast(v, Byte())
                If IsPlp(t) Then
                    WritePlp(b)
                ElseIf b Is Nothing Then
                    _w.WriteUInt16(&HFFFF)
                Else
                    _w.WriteUInt16(b.Length) : _w.WriteBytes(b)
                End If
            Case Else
                Dim b = If(v Is Nothing, Nothing, Encoding.Unicode.GetBytes(CStr(v)))
                If IsPlp(t) Then
                    WritePlp(b)
                ElseIf b Is Nothing Then
                    _w.WriteUInt16(&HFFFF)
                Else
                    If b.Length > 65534 Then ReDim Preserve b(65533)
                    _w.WriteUInt16(b.Length) : _w.WriteBytes(b)
                End If
        End Select
    End Sub
End Class
