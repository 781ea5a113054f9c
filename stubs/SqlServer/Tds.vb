' SQL Server stand-in for this program (stubs/SqlServer): TDS framing. TdsWriter cuts a response into
' packets of the negotiated size; ReadMessage joins a request's packets; the token writers produce the
' tokens the stand-in sends (ENVCHANGE, LOGINACK, COLMETADATA, ROW/NBCROW, DONE*, ERROR, RETURNSTATUS).
Imports System.Globalization
Imports System.Net.Sockets

Friend NotInheritable Class TdsMessage
    Public ReadOnly Type As Byte
    Public ReadOnly Status As Byte
    Public ReadOnly Data As Byte()

    Public Sub New(type As Byte, status As Byte, data As Byte())
        Me.Type = type
        Me.Status = status
        Me.Data = data
    End Sub
End Class

Friend Module TdsConst
    Public Const PktSqlBatch As Byte = 1
    Public Const PktRpc As Byte = 3
    Public Const PktReply As Byte = 4
    Public Const PktAttention As Byte = 6
    Public Const PktTransMgr As Byte = 14
    Public Const PktLogin7 As Byte = 16
    Public Const PktPrelogin As Byte = 18

    Public Const DoneFinal As Integer = 0
    Public Const DoneMore As Integer = 1
    Public Const DoneError As Integer = 2
    Public Const DoneCount As Integer = &H10
    Public Const DoneAttn As Integer = &H20

    Public Const TokDone As Byte = &HFD
    Public Const TokDoneProc As Byte = &HFE
    Public Const TokDoneInProc As Byte = &HFF

    ''' <summary>SQL_Latin1_General_CP1_CI_AS: the collation sent for the server and every text column.</summary>
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
End Module

Friend NotInheritable Class TdsWriter
    Private ReadOnly _s As Stream
    Private _buf As Byte() = New Byte(32767) {}
    Private _pos As Integer
    Private _type As Byte
    Private _packetId As Byte
    Public PacketSize As Integer = 4096
    Public Spid As Integer = 51

    Public Sub New(s As Stream)
        _s = s
    End Sub

    Public Sub BeginMessage(type As Byte)
        If _buf.Length < PacketSize Then ReDim _buf(PacketSize - 1)
        _type = type
        _pos = 8
        _packetId = 1
    End Sub

    Private Sub FlushPacket(last As Boolean)
        _buf(0) = _type
        _buf(1) = If(last, CByte(1), CByte(0))
        _buf(2) = CByte((_pos >> 8) And &HFF)
        _buf(3) = CByte(_pos And &HFF)
        _buf(4) = CByte((Spid >> 8) And &HFF)
        _buf(5) = CByte(Spid And &HFF)
        _buf(6) = _packetId
        _buf(7) = 0
        _s.Write(_buf, 0, _pos)
        _packetId = CByte((_packetId + 1) And &HFF)
        _pos = 8
    End Sub

    Public Sub EndMessage()
        FlushPacket(True)
        _s.Flush()
    End Sub

    Public Sub WriteByte(b As Byte)
        If _pos >= PacketSize Then FlushPacket(False)
        _buf(_pos) = b
        _pos += 1
    End Sub

    Public Sub WriteBytes(data As Byte())
        WriteBytes(data, 0, data.Length)
    End Sub

    Public Sub WriteBytes(data As Byte(), offset As Integer, count As Integer)
        While count > 0
            If _pos >= PacketSize Then FlushPacket(False)
            Dim n = Math.Min(count, PacketSize - _pos)
            Buffer.BlockCopy(data, offset, _buf, _pos, n)
            _pos += n
            offset += n
            count -= n
        End While
    End Sub

    Public Sub WriteUInt16(v As Integer)
        WriteByte(CByte(v And &HFF))
        WriteByte(CByte((v >> 8) And &HFF))
    End Sub

    Public Sub WriteInt32(v As Integer)
        WriteBytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub WriteInt64(v As Long)
        WriteBytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub WriteUnicode(s As String)
        WriteBytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>B_VARCHAR: one byte character count, then UTF-16.</summary>
    Public Sub WriteBVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        WriteByte(CByte(s.Length))
        WriteUnicode(s)
    End Sub

    ''' <summary>US_VARCHAR: two byte character count, then UTF-16.</summary>
    Public Sub WriteUSVarChar(s As String)
        If s.Length > 65535 Then s = s.Substring(0, 65535)
        WriteUInt16(s.Length)
        WriteUnicode(s)
    End Sub

    ''' <summary>A token with a two byte length before its body (ENVCHANGE, LOGINACK, ERROR, INFO).</summary>
    Public Sub WriteLengthToken(token As Byte, body As Byte())
        WriteByte(token)
        WriteUInt16(body.Length)
        WriteBytes(body)
    End Sub

    Public Sub WriteDone(token As Byte, status As Integer, curCmd As Integer, count As Long)
        WriteByte(token)
        WriteUInt16(status)
        WriteUInt16(curCmd)
        WriteInt64(count)
    End Sub

    Public Sub WriteError(number As Integer, state As Byte, errorClass As Byte, message As String, Optional token As Byte = &HAA)
        Using ms As New MemoryStream()
            Dim bw As New BinaryWriter(ms)
            bw.Write(number)
            bw.Write(state)
            bw.Write(errorClass)
            Dim m = If(message.Length > 4000, message.Substring(0, 4000), message)
            bw.Write(CUShort(m.Length))
            bw.Write(Encoding.Unicode.GetBytes(m))
            ' Every error and message token names the server SQLSTANDIN. SQL Server puts its own
            ' server name in this field, so a client that shows or checks the server of an error
            ' sees this fixed text instead.
            Dim server = "SQLSTANDIN"
            bw.Write(CByte(server.Length))
            bw.Write(Encoding.Unicode.GetBytes(server))
            ' The procedure name is always empty and the line number always 1. SQL Server reports
            ' the procedure, if any, and the batch line that raised the error.
            bw.Write(CByte(0))
            bw.Write(1)
            bw.Flush()
            WriteLengthToken(token, ms.ToArray())
        End Using
    End Sub

    Public Sub WriteEnvChange(type As Byte, newValue As String, oldValue As String)
        Using ms As New MemoryStream()
            Dim bw As New BinaryWriter(ms)
            bw.Write(type)
            bw.Write(CByte(newValue.Length))
            bw.Write(Encoding.Unicode.GetBytes(newValue))
            bw.Write(CByte(oldValue.Length))
            bw.Write(Encoding.Unicode.GetBytes(oldValue))
            bw.Flush()
            WriteLengthToken(&HE3, ms.ToArray())
        End Using
    End Sub

    Public Sub WriteEnvChangeBytes(type As Byte, newValue As Byte(), oldValue As Byte())
        Using ms As New MemoryStream()
            Dim bw As New BinaryWriter(ms)
            bw.Write(type)
            bw.Write(CByte(newValue.Length))
            bw.Write(newValue)
            bw.Write(CByte(oldValue.Length))
            bw.Write(oldValue)
            bw.Flush()
            WriteLengthToken(&HE3, ms.ToArray())
        End Using
    End Sub
End Class

Friend NotInheritable Class TdsReader
    Private ReadOnly _s As Stream
    Private ReadOnly _client As TcpClient
    Private ReadOnly _pending As New Queue(Of TdsMessage)

    Public Sub New(client As TcpClient)
        _client = client
        _s = client.GetStream()
    End Sub

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = _s.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>The next request (all its packets joined), or Nothing when the client has gone.</summary>
    Public Function ReadMessage() As TdsMessage
        If _pending.Count > 0 Then Return _pending.Dequeue()
        Return ReadFromStream()
    End Function

    Private Function ReadFromStream() As TdsMessage
        Dim hdr(7) As Byte
        Dim data As New MemoryStream()
        Dim type As Byte = 0
        Dim firstStatus As Byte = 0
        Dim first = True
        Do
            If Not ReadExact(hdr, 8) Then Return Nothing
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            If len < 8 Then Return Nothing
            Dim body(len - 9) As Byte
            If len > 8 AndAlso Not ReadExact(body, len - 8) Then Return Nothing
            data.Write(body, 0, body.Length)
            If first Then
                type = hdr(0)
                firstStatus = hdr(1)
                first = False
            End If
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return New TdsMessage(type, firstStatus, data.ToArray())
    End Function

    ''' <summary>True when the client has sent an ATTENTION while a result is being written.</summary>
    Public Function AttentionArrived() As Boolean
        If _client.Available <= 0 Then Return False
        Dim m = ReadFromStream()
        If m Is Nothing Then Return True
        If m.Type = PktAttention Then Return True
        _pending.Enqueue(m)
        Return False
    End Function
End Class
