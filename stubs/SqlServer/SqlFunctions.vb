' SQL Server stand-in for this program (stubs/SqlServer): the SQLite functions and the collation
' that give T-SQL behaviour: SQLCI (text = and ORDER BY ignore case and trailing spaces), like()
' (SQL Server LIKE: case-insensitive, [..] classes, trailing spaces of the value ignored), and
' T_LEFT/T_RIGHT/T_REVERSE/T_LEN/T_CHARINDEX/T_GETDATE/T_BIT for the T-SQL functions SQLite lacks.
Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Registers, once per process, the SQLite collation and scalar functions declared below so that
''' SQLite queries can use them by name. The functions share this module's helpers: IsNull treats
''' Nothing and DBNull as SQL NULL, AsText turns a cell into invariant text, and LikeMatch turns a
''' LIKE pattern into an anchored, case-insensitive regex through LikeRegex, which caches it.
''' </summary>
Friend Module SqlFunctions
    Private _registered As Boolean

    Public Sub Register()
        If _registered Then Return
        _registered = True
        For Each t In {GetType(SqlCiCollation), GetType(LikeFunction2), GetType(LikeFunction3), GetType(LeftFunction),
                       GetType(RightFunction), GetType(ReverseFunction), GetType(LenFunction), GetType(CharIndexFunction),
                       GetType(GetDateFunction), GetType(BitFunction)}
            SqliteFunction.RegisterFunction(t)
        Next
    End Sub

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>A value as SQL Server would show it as text.</summary>
    Public Function AsText(v As Object) As String
        If TypeOf v Is Double Then
            Dim d = CDbl(v)
            ' SQL Server's CAST of a float to varchar keeps at most six significant digits
            ' (1234567 shows as 1.23457e+006). Here a whole number below 1e15 prints in full, and
            ' any other value prints as round-trip text.
            If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return d.ToString("0", CultureInfo.InvariantCulture)
            Return d.ToString("R", CultureInfo.InvariantCulture)
        End If
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly LikeCache As New ConcurrentDictionary(Of String, Regex)

    Public Function LikeRegex(pattern As String, escape As String) As Regex
        Dim key = If(escape, "") & ChrW(0) & pattern
        Dim rx As Regex = Nothing
        If LikeCache.TryGetValue(key, rx) Then Return rx
        Dim sb As New StringBuilder("^")
        Dim i = 0
        While i < pattern.Length
            Dim c = pattern(i)
            If escape IsNot Nothing AndAlso escape.Length = 1 AndAlso c = escape(0) AndAlso i + 1 < pattern.Length Then
                sb.Append(Regex.Escape(pattern(i + 1).ToString()))
                i += 2
                Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append("."c)
                Case "["c
                    Dim close = pattern.IndexOf("]"c, i + 1)
                    If close < 0 Then
                        sb.Append("\[")
                    Else
                        Dim body = pattern.Substring(i + 1, close - i - 1)
                        Dim neg = body.StartsWith("^", StringComparison.Ordinal)
                        If neg Then body = body.Substring(1)
                        sb.Append("["c)
                        If neg Then sb.Append("^"c)
                        For Each ch In body
                            If ch = "\"c OrElse ch = "]"c OrElse ch = "["c OrElse ch = "^"c Then sb.Append("\"c)
                            sb.Append(ch)
                        Next
                        sb.Append("]"c)
                        i = close
                    End If
                Case Else : sb.Append(Regex.Escape(c.ToString()))
            End Select
            i += 1
        End While
        sb.Append("$")
        rx = New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
        If LikeCache.Count < 5000 Then LikeCache(key) = rx
        Return rx
    End Function

    Public Function LikeMatch(pattern As Object, value As Object, escape As Object) As Object
        If IsNull(pattern) OrElse IsNull(value) Then Return DBNull.Value
        Dim rx = LikeRegex(AsText(pattern), If(IsNull(escape), Nothing, AsText(escape)))
        Dim v = AsText(value)
        Return If(rx.IsMatch(v) OrElse rx.IsMatch(v.TrimEnd(" "c)), 1L, 0L)
    End Function
End Module

<SqliteFunction(Name:="SQLCI", FuncType:=FunctionType.Collation)>
Friend NotInheritable Class SqlCiCollation
    Inherits SqliteFunction
    Public Overrides Function Compare(param1 As String, param2 As String) As Integer
        Return String.Compare(If(param1, "").TrimEnd(" "c), If(param2, "").TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
    End Function
End Class

''' <summary>like(pattern, value): SQLite calls it for "value LIKE pattern".</summary>
<SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class LikeFunction2
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return LikeMatch(args(0), args(1), Nothing)
    End Function
End Class

<SqliteFunction(Name:="like", Arguments:=3, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class LikeFunction3
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return LikeMatch(args(0), args(1), args(2))
    End Function
End Class

<SqliteFunction(Name:="T_LEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class LeftFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
        Dim s = AsText(args(0))
        ' A negative count becomes 0 here and in T_RIGHT, giving an empty string; SQL Server
        ' raises an invalid-length error instead.
        Dim n = Math.Max(0, Convert.ToInt32(args(1), CultureInfo.InvariantCulture))
        Return If(s.Length <= n, s, s.Substring(0, n))
    End Function
End Class

<SqliteFunction(Name:="T_RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class RightFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
        Dim s = AsText(args(0))
        Dim n = Math.Max(0, Convert.ToInt32(args(1), CultureInfo.InvariantCulture))
        Return If(s.Length <= n, s, s.Substring(s.Length - n))
    End Function
End Class

<SqliteFunction(Name:="T_REVERSE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class ReverseFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        Dim a = AsText(args(0)).ToCharArray()
        Array.Reverse(a)
        Return New String(a)
    End Function
End Class

<SqliteFunction(Name:="T_LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class LenFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        Return CLng(AsText(args(0)).TrimEnd(" "c).Length)
    End Function
End Class

<SqliteFunction(Name:="T_CHARINDEX", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class CharIndexFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If args.Length < 2 OrElse IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
        Dim start = If(args.Length > 2 AndAlso Not IsNull(args(2)), Math.Max(1, Convert.ToInt32(args(2), CultureInfo.InvariantCulture)), 1)
        Dim s = AsText(args(1))
        If start > s.Length Then Return 0L
        Return CLng(s.IndexOf(AsText(args(0)), start - 1, StringComparison.OrdinalIgnoreCase) + 1)
    End Function
End Class

<SqliteFunction(Name:="T_GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class GetDateFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        ' Gives the local time as a text value, where SQL Server's GETDATE returns a datetime.
        Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>T_BIT(x): a value written into or compared with a bit column ('True'/'False'/'1'/'0'/'').</summary>
<SqliteFunction(Name:="T_BIT", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend NotInheritable Class BitFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim v = args(0)
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return If(Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0, 1L, 0L)
        Dim s = AsText(v).Trim()
        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
        If s.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse s = "" Then Return 0L
        Dim d As Double
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return If(d <> 0, 1L, 0L)
        Return s

    End Function
End Class
