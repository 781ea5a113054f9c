' SQL Server stand-in for this program (stubs/SqlServer): the token model of T-SQL text.
' Lex turns a statement into tokens, with each parenthesised part as one Group token holding its
' own tokens, so rewrites can work level by level; Render writes the tokens back as SQLite text.
Imports System.Globalization

Friend Enum TK
    Word        ' bare identifier or keyword
    QName       ' [bracketed] or "quoted" identifier; Text is the name itself
    Str         ' string literal (N'..' or '..'); Text is the value
    Num         ' number literal
    Param       ' @name
    Op          ' operator or punctuation: , . ; + - * / % = < > <= >= <> != ||
    Group       ' ( ... ); Kids holds the inner tokens
End Enum

Friend NotInheritable Class Tok
    Public Kind As TK
    Public Text As String
    Public Kids As List(Of Tok)

    Public Sub New(kind As TK, text As String)
        Me.Kind = kind
        Me.Text = text
    End Sub

    Public Shared Function Group(kids As List(Of Tok)) As Tok
        Dim t As New Tok(TK.Group, "()")
        t.Kids = kids
        Return t
    End Function

    Public Function IsWord(ParamArray words As String()) As Boolean
        If Kind <> TK.Word Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(ParamArray ops As String()) As Boolean
        If Kind <> TK.Op Then Return False
        For Each o In ops
            If Text = o Then Return True
        Next
        Return False
    End Function

    ''' <summary>A name: bracketed, or a bare word that is not a keyword.</summary>
    Public ReadOnly Property IsName As Boolean
        Get
            ' LIMIT and TIES are in Keywords, so a bare word with either name is not a name here,
            ' although SQL Server does not reserve them.
            Return Kind = TK.QName OrElse (Kind = TK.Word AndAlso Not SqlText.Keywords.Contains(Text))
        End Get
    End Property

    Public ReadOnly Property IsGroup As Boolean
        Get
            Return Kind = TK.Group
        End Get
    End Property

    Public Function Clone() As Tok
        Dim t As New Tok(Kind, Text)
        If Kids IsNot Nothing Then t.Kids = Kids.Select(Function(k) k.Clone()).ToList()
        Return t
    End Function

    Public Overrides Function ToString() As String
        Return SqlText.Render(New List(Of Tok) From {Me})
    End Function
End Class

Friend Module SqlText
    ''' <summary>Words that never name a table, column or alias.</summary>
    Public ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "GROUP", "BY", "ORDER", "HAVING", "AND", "OR", "NOT", "IN", "IS", "NULL",
        "LIKE", "BETWEEN", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "UNION",
        "ALL", "DISTINCT", "TOP", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE", "CASE", "WHEN",
        "THEN", "ELSE", "END", "EXISTS", "PIVOT", "UNPIVOT", "FOR", "ASC", "DESC", "LIMIT", "WITH", "PERCENT",
        "TIES", "ESCAPE", "CREATE", "TABLE", "DROP", "ALTER", "COLLATE", "DEFAULT", "PRIMARY", "KEY",
        "CONSTRAINT", "EXCEPT", "INTERSECT", "OPTION", "OFFSET", "FETCH", "OVER", "TRUNCATE", "EXEC",
        "EXECUTE", "BEGIN", "COMMIT", "ROLLBACK", "DECLARE", "USE", "GO"}

    Private Function IsIdentChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse
               (AscW(c) > 127 AndAlso Not Char.IsWhiteSpace(c))
    End Function

    ''' <summary>Tokens of one or more statements. Throws SqlError 102 on broken text.</summary>
    Public Function Lex(sql As String) As List(Of Tok)
        Dim root As New List(Of Tok)
        Dim stack As New Stack(Of List(Of Tok))
        Dim cur = root
        Dim i = 0
        Dim n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) OrElse c = ChrW(0) Then
                i += 1
                Continue While
            End If
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> ControlChars.Lf
                    i += 1
                End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
                Continue While
            End If
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c AndAlso (i = 0 OrElse Not IsIdentChar(sql(i - 1))) Then
                i += 1
                c = "'"c
            End If
            If c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                Dim closed = False
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c)
                            i += 2
                            Continue While
                        End If
                        i += 1
                        closed = True
                        Exit While
                    End If
                    sb.Append(sql(i))
                    i += 1
                End While
                If Not closed Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                cur.Add(New Tok(TK.Str, sb.ToString()))
                Continue While
            End If
            If c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder
                i += 1
                Dim closed = False
                While i < n
                    If sql(i) = close Then
                        If i + 1 < n AndAlso sql(i + 1) = close Then
                            sb.Append(close)
                            i += 2
                            Continue While
                        End If
                        i += 1
                        closed = True
                        Exit While
                    End If
                    sb.Append(sql(i))
                    i += 1
                End While
                If Not closed Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                cur.Add(New Tok(TK.QName, sb.ToString()))
                Continue While
            End If
            If c = "@"c Then
                Dim s = i
                i += 1
                If i < n AndAlso sql(i) = "@"c Then i += 1
                While i < n AndAlso IsIdentChar(sql(i))
                    i += 1
                End While
                Dim t = sql.Substring(s, i - s)
                cur.Add(New Tok(If(t.StartsWith("@@", StringComparison.Ordinal), TK.Word, TK.Param), t))
                Continue While
            End If
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim s = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                    i += 1
                End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "+"c OrElse sql(i + 1) = "-"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i))
                        i += 1
                    End While
                End If
                If i < n AndAlso IsIdentChar(sql(i)) AndAlso Not Char.IsDigit(sql(i)) Then
                    ' a name that starts with digits (e.g. 5_col) stays one word
                    While i < n AndAlso IsIdentChar(sql(i))
                        i += 1
                    End While
                    cur.Add(New Tok(TK.Word, sql.Substring(s, i - s)))
                Else
                    cur.Add(New Tok(TK.Num, sql.Substring(s, i - s)))
                End If
                Continue While
            End If
            If IsIdentChar(c) Then
                Dim s = i
                While i < n AndAlso IsIdentChar(sql(i))
                    i += 1
                End While
                cur.Add(New Tok(TK.Word, sql.Substring(s, i - s)))
                Continue While
            End If
            If c = "("c Then
                Dim g = Tok.Group(New List(Of Tok))
                cur.Add(g)
                stack.Push(cur)
                cur = g.Kids
                i += 1
                Continue While
            End If
            If c = ")"c Then
                If stack.Count = 0 Then Throw New SqlError(102, "Incorrect syntax near ')'.")
                cur = stack.Pop()
                i += 1
                Continue While
            End If
            If i + 1 < n Then
                Dim two = sql.Substring(i, 2)
                If two = "<>" OrElse two = "!=" OrElse two = "<=" OrElse two = ">=" OrElse two = "||" OrElse two = "!<" OrElse two = "!>" Then
                    cur.Add(New Tok(TK.Op, If(two = "!<", ">=", If(two = "!>", "<=", two))))
                    i += 2
                    Continue While
                End If
            End If
            cur.Add(New Tok(TK.Op, c.ToString()))
            i += 1
        End While
        If stack.Count > 0 Then Throw New SqlError(102, "Incorrect syntax near '('.")
        Return root
    End Function

    Public Function QuoteName(name As String) As String
        If name.IndexOf("]"c) < 0 Then Return "[" & name & "]"
        Return """" & name.Replace("""", """""") & """"
    End Function

    Public Function Render(list As List(Of Tok)) As String
        Dim sb As New StringBuilder
        RenderTo(sb, list)
        Return sb.ToString()
    End Function

    Private Sub RenderTo(sb As StringBuilder, list As List(Of Tok))
        Dim prev As Tok = Nothing
        For Each t In list
            If prev IsNot Nothing Then
                Dim tight = prev.IsOp(".") OrElse t.IsOp(".") OrElse t.IsOp(",") OrElse
                            (t.IsGroup AndAlso prev.Kind = TK.Word AndAlso Not Keywords.Contains(prev.Text))
                If Not tight Then sb.Append(" "c)
            End If
            Select Case t.Kind
                Case TK.Str
                    sb.Append("'"c).Append(t.Text.Replace("'", "''")).Append("'"c)
                Case TK.QName
                    sb.Append(QuoteName(t.Text))
                Case TK.Group
                    sb.Append("("c)
                    RenderTo(sb, t.Kids)
                    sb.Append(")"c)
                Case Else
                    sb.Append(t.Text)
            End Select
            prev = t
        Next
    End Sub

    ''' <summary>Splits list(from..toExcl-1) at the given operator (a comma by default).</summary>
    Public Function SplitTop(list As List(Of Tok), from As Integer, toExcl As Integer, Optional sep As String = ",") As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        For i = from To toExcl - 1
            If list(i).IsOp(sep) Then
                res.Add(cur)
                cur = New List(Of Tok)
            Else
                cur.Add(list(i))
            End If
        Next
        res.Add(cur)
        Return res
    End Function

    Public Function IndexOfWord(list As List(Of Tok), start As Integer, ParamArray words As String()) As Integer
        For i = Math.Max(0, start) To list.Count - 1
            If list(i).IsWord(words) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>True when list(from..toExcl-1) is a dotted name: a, a.b, a.b.c.</summary>
    Public Function IsNameChain(list As List(Of Tok), from As Integer, toExcl As Integer) As Boolean
        If toExcl <= from Then Return False
        If (toExcl - from) Mod 2 = 0 Then Return False
        For i = from To toExcl - 1
            If (i - from) Mod 2 = 0 Then
                If Not list(i).IsName Then Return False
            Else
                If Not list(i).IsOp(".") Then Return False
            End If
        Next
        Return True
    End Function

    Public Function ChainParts(list As List(Of Tok), from As Integer, toExcl As Integer) As List(Of String)
        Dim parts As New List(Of String)
        For i = from To toExcl - 1 Step 2
            parts.Add(list(i).Text)
        Next
        Return parts
    End Function

    ''' <summary>End (exclusive) of the dotted name that starts at i.</summary>
    Public Function ChainEnd(list As List(Of Tok), i As Integer) As Integer
        If i >= list.Count OrElse Not list(i).IsName Then Return i
        Dim j = i + 1
        While j + 1 < list.Count AndAlso list(j).IsOp(".") AndAlso (list(j + 1).IsName OrElse list(j + 1).IsOp("*"))
            j += 2
        End While
        Return j
    End Function

    Public Function IsNumberText(s As String) As Boolean
        Dim d As Double
        Return Double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, d)
    End Function
End Module
