' SQL Server stand-in for this program (stubs/SqlServer): the SQL Server column types the stand-in
' reports to the client, and the error it raises as a TDS ERROR token.
Imports System.Globalization

Friend Enum SqlKind
    Unknown
    NVarChar
    Bit
    TinyInt
    SmallInt
    Int
    BigInt
    [Decimal]
    Float
    Image
    VarBinary
End Enum

''' <summary>A SQL Server type: kind, length in characters/bytes (-1 = max), precision and scale.</summary>
Friend NotInheritable Class SqlType
    Public ReadOnly Kind As SqlKind
    Public ReadOnly Length As Integer
    Public ReadOnly Precision As Integer
    Public ReadOnly Scale As Integer

    Public Shared ReadOnly Unknown As New SqlType(SqlKind.Unknown)
    Public Shared ReadOnly Bit As New SqlType(SqlKind.Bit)
    Public Shared ReadOnly Int As New SqlType(SqlKind.Int)
    Public Shared ReadOnly BigInt As New SqlType(SqlKind.BigInt)
    Public Shared ReadOnly Float As New SqlType(SqlKind.Float)
    Public Shared ReadOnly Image As New SqlType(SqlKind.Image)
    Public Shared ReadOnly TextMax As New SqlType(SqlKind.NVarChar, -1)

    Public Sub New(kind As SqlKind, Optional length As Integer = 0, Optional precision As Integer = 0, Optional scale As Integer = 0)
        Me.Kind = kind
        Me.Length = length
        Me.Precision = precision
        Me.Scale = scale
    End Sub

    Public Shared Function Text(length As Integer) As SqlType
        Return New SqlType(SqlKind.NVarChar, length)
    End Function

    Public Shared Function Dec(precision As Integer, scale As Integer) As SqlType
        ' Out-of-range values are clamped here (precision 40 becomes 38; scale 5 with precision 3
        ' becomes 3), whereas SQL Server rejects such a declaration with an error.
        precision = Math.Max(1, Math.Min(38, precision))
        scale = Math.Max(0, Math.Min(precision, scale))
        Return New SqlType(SqlKind.Decimal, 0, precision, scale)
    End Function

    Public ReadOnly Property IsKnown As Boolean
        Get
            Return Kind <> SqlKind.Unknown
        End Get
    End Property

    Public ReadOnly Property IsText As Boolean
        Get
            Return Kind = SqlKind.NVarChar
        End Get
    End Property

    Public ReadOnly Property IsNumeric As Boolean
        Get
            Select Case Kind
                Case SqlKind.Bit, SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int, SqlKind.BigInt, SqlKind.Decimal, SqlKind.Float
                    Return True
            End Select
            Return False
        End Get
    End Property

    Public ReadOnly Property IsInteger As Boolean
        Get
            Select Case Kind
                Case SqlKind.Bit, SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int, SqlKind.BigInt
                    Return True
            End Select
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Reads a SQL Server type name ("nvarchar(50)", "decimal(18, 4)", "bit", "image") or the
    ''' declared type the stand-in gives SQLite columns ("nvarchar(-1)" = max, "decimal real(18,4)").
    ''' </summary>
    Public Shared Function Parse(decl As String) As SqlType
        If String.IsNullOrWhiteSpace(decl) Then Return Unknown
        Dim d = decl.Trim().ToLowerInvariant()
        Dim name = d
        Dim args As New List(Of Integer)
        Dim p = d.IndexOf("("c)
        If p >= 0 Then
            name = d.Substring(0, p).Trim()
            Dim q = d.IndexOf(")"c, p)
            If q < 0 Then q = d.Length
            For Each a In d.Substring(p + 1, q - p - 1).Split(","c)
                Dim s = a.Trim()
                Dim v As Integer
                If s = "max" Then
                    args.Add(-1)
                ElseIf Integer.TryParse(s, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, v) Then
                    args.Add(v)
                End If
            Next
        End If
        If name.Contains("decimal") OrElse name.Contains("numeric") Then
            Return Dec(If(args.Count > 0, args(0), 18), If(args.Count > 1, args(1), 0))
        End If
        If name.Contains("money") Then Return Dec(19, 4)
        If name.Contains("char") OrElse name.Contains("text") OrElse name.Contains("clob") Then
            ' text and ntext are reported as nvarchar(max) here, whereas SQL Server keeps them as
            ' their own types.
            If name.Contains("text") Then Return TextMax
            Return Text(If(args.Count > 0, If(args(0) <= 0, -1, args(0)), 4000))
        End If
        If name = "bit" OrElse name = "boolean" Then Return Bit
        If name.Contains("bigint") Then Return BigInt
        If name.Contains("smallint") Then Return New SqlType(SqlKind.SmallInt)
        If name.Contains("tinyint") Then Return New SqlType(SqlKind.TinyInt)
        If name.Contains("int") Then Return Int
        ' real is reported as the 8-byte float here, while SQL Server's real is float(24), a
        ' 4-byte type.
        If name.Contains("float") OrElse name.Contains("real") OrElse name.Contains("double") Then Return Float
        If name.Contains("image") Then Return Image
        If name.Contains("binary") OrElse name.Contains("blob") Then
            Return New SqlType(SqlKind.VarBinary, If(args.Count > 0, If(args(0) <= 0, -1, args(0)), -1))
        End If
        If name.Contains("date") OrElse name.Contains("time") OrElse name.Contains("uniqueidentifier") Then Return Text(50)
        Return Unknown
    End Function

    Public Overrides Function ToString() As String
        Select Case Kind
            Case SqlKind.NVarChar : Return "nvarchar(" & If(Length < 0, "max", Length.ToString(CultureInfo.InvariantCulture)) & ")"
            Case SqlKind.Decimal : Return "decimal(" & Precision & "," & Scale & ")"
            Case SqlKind.VarBinary : Return "varbinary(" & If(Length < 0, "max", Length.ToString(CultureInfo.InvariantCulture)) & ")"
            Case Else : Return Kind.ToString().ToLowerInvariant()
        End Select
    End Function
End Class

''' <summary>An error reported to the client as a SQL Server error (ERROR token, class 16 by default).</summary>
Friend NotInheritable Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly [Class] As Byte
    Public ReadOnly State As Byte

    Public Sub New(number As Integer, message As String, Optional errorClass As Byte = 16, Optional state As Byte = 1)
        MyBase.New(message)
        Me.Number = number
        Me.Class = errorClass
        Me.State = state
    End Sub
End Class
