' SQL Server stand-in for this program (stubs/SqlServer): turns one T-SQL statement of the program
' into SQLite, token by token, and works out the SQL Server type of every result column.
'
' Handled (only what the program's SQL needs, kept general):
'   N'..' literals; [catalog].dbo.table, catalog..table and dbo.table (another catalog is an ATTACHed
'   database of the same name); SELECT [DISTINCT] TOP (n) / TOP n at any level -> LIMIT n;
'   PIVOT (agg(v) FOR c IN ([a],[b],..)) -> conditional aggregation grouped by the other columns;
'   the nested join form "A RIGHT JOIN B RIGHT JOIN C ON .. ON .." -> "A RIGHT JOIN (B RIGHT JOIN C ON ..) ON ..";
'   LEFT/RIGHT/REVERSE/LEN/CHARINDEX/GETDATE/ISNULL/CONVERT -> functions the stand-in registers or SQLite has;
'   string + between text operands -> || (numeric + stays +);
'   'True'/'False'/'1'/'0'/'' written into or compared with bit columns -> 1/0 (parameters through T_BIT);
'   text written into int/decimal columns is checked as SQL Server would (conversion errors).
' Case-insensitive and trailing-space-insensitive = comes from the SQLCI collation of the text columns,
' LIKE from the stand-in's own like() function; decimals are stored as SQLite REAL, so / divides as
' SQL Server does for decimal columns.
Imports System.Globalization

Friend Enum StmtKind
    Query
    Insert
    Update
    Delete
    Ddl
    Noop
    Other
End Enum

''' <summary>A top-level result column as the statement names and types it.</summary>
Friend NotInheritable Class OutCol
    Public Name As String          ' "" = an expression without alias (SQL Server sends no name)
    Public Type As SqlType
End Class

Friend NotInheritable Class Translated
    Public Sql As String
    Public Kind As StmtKind
    Public ParamNames As New List(Of String)
    Public Columns As List(Of OutCol)             ' Nothing when the select list has a *
    Public Hints As New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase)
    Public SchemaChanged As Boolean

    ''' <summary>TDS DONE curcmd for the statement.</summary>
    Public ReadOnly Property CurCmd As Integer
        Get
            Select Case Kind
                Case StmtKind.Query : Return &HC1
                Case StmtKind.Insert : Return &HC3
                Case StmtKind.Delete : Return &HC4
                Case StmtKind.Update : Return &HC5
                Case Else : Return 0
            End Select
        End Get
    End Property
End Class

Friend NotInheritable Class Translator
    Private ReadOnly _schema As SchemaSet
    Private ReadOnly _catalog As String
    Private ReadOnly _paramTypes As IDictionary(Of String, SqlType)
    Private ReadOnly _tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _allTables As New List(Of TableInfo)
    Private ReadOnly _derived As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _hints As New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(schema As SchemaSet, catalog As String, paramTypes As IDictionary(Of String, SqlType))
        _schema = schema
        _catalog = catalog
        _paramTypes = If(paramTypes, New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase))
    End Sub

    ''' <summary>Splits a batch into statements at top-level semicolons.</summary>
    Public Shared Function SplitStatements(sql As String) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim toks = Lex(sql)
        For Each part In SplitTop(toks, 0, toks.Count, ";")
            If part.Count > 0 Then res.Add(part)
        Next
        Return res
    End Function

    Public Function Translate(stmt As List(Of Tok)) As Translated
        Dim tr As New Translated()
        Dim first = stmt(0)
        If first.IsWord("SELECT", "WITH") OrElse (first.IsGroup AndAlso first.Kids.Count > 0 AndAlso first.Kids(0).IsWord("SELECT")) Then
            tr.Kind = StmtKind.Query
        ElseIf first.IsWord("INSERT") Then
            tr.Kind = StmtKind.Insert
        ElseIf first.IsWord("UPDATE") Then
            tr.Kind = StmtKind.Update
        ElseIf first.IsWord("DELETE") Then
            tr.Kind = StmtKind.Delete
        ElseIf first.IsWord("CREATE", "DROP", "ALTER") Then
            tr.Kind = StmtKind.Ddl
        ElseIf first.IsWord("SET", "USE", "PRINT", "DECLARE", "GO") Then
            ' SET, USE, PRINT, DECLARE and GO are accepted and do nothing here. SQL Server changes
            ' session options or the current database, sends PRINT text as an INFO message,
            ' declares variables, and rejects GO as a syntax error because GO is only a
            ' client-side batch separator.
            tr.Kind = StmtKind.Noop
            Return tr
        ElseIf first.IsWord("BEGIN", "COMMIT", "ROLLBACK") Then
            tr.Kind = StmtKind.Other
            ' Every statement that starts with BEGIN is sent as a bare BEGIN, which opens a
            ' transaction. SQL Server only does that for BEGIN TRAN or BEGIN TRANSACTION and
            ' treats BEGIN ... END as a statement block.
            tr.Sql = If(first.IsWord("BEGIN"), "BEGIN", first.Text.ToUpperInvariant())
            Return tr
        Else
            ' Statements that start with any other word, such as EXEC or MERGE, get error 102
            ' here, though SQL Server runs them.
            Throw New SqlError(102, "Incorrect syntax near '" & first.Text & "'.")
        End If

        FixQualifiers(stmt)
        If tr.Kind = StmtKind.Ddl Then
            tr.SchemaChanged = True
            If first.IsWord("CREATE") AndAlso stmt.Count > 1 AndAlso stmt(1).IsWord("TABLE") Then
                tr.Sql = CreateTableSql(stmt)
            Else
                tr.Sql = Render(stmt)
            End If
            Return tr
        End If

        If tr.Kind = StmtKind.Delete AndAlso stmt.Count > 1 AndAlso Not stmt(1).IsWord("FROM") Then stmt.Insert(1, New Tok(TK.Word, "FROM"))
        CollectTables(stmt)
        RewritePivot(stmt)
        CollectTables(stmt)
        RewriteTop(stmt)
        RewriteOrderBy(stmt)
        RewriteJoins(stmt)
        RenameFunctions(stmt)
        CollectHints(stmt)
        ConvertLevel(stmt, If(tr.Kind = StmtKind.Update, SetRegionStart(stmt), -1), If(tr.Kind = StmtKind.Update, SetRegionEnd(stmt), -1))
        If tr.Kind = StmtKind.Insert Then ConvertInsert(stmt)
        If tr.Kind = StmtKind.Query AndAlso first.IsWord("SELECT") Then tr.Columns = TopColumns(stmt)
        For Each kv In _hints
            tr.Hints(kv.Key) = kv.Value
        Next
        CollectParams(stmt, tr.ParamNames)
        tr.Sql = Render(stmt)
        Return tr
    End Function

    ' ------------------------------------------------------------------ names and tables

    Private Function IsCatalogName(name As String) As Boolean
        Return _schema.HasCatalog(name)
    End Function

    ''' <summary>[cat].dbo.t / cat..t / dbo.t: the current catalog is dropped, another stays as [cat].t.</summary>
    Private Sub FixQualifiers(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then FixQualifiers(t.Kids)
        Next
        Dim i = 0
        While i < list.Count
            If list(i).IsName AndAlso Not (i > 0 AndAlso list(i - 1).IsOp(".")) Then
                Dim isCurrent = String.Equals(list(i).Text, _catalog, StringComparison.OrdinalIgnoreCase)
                If i + 4 < list.Count AndAlso list(i + 1).IsOp(".") AndAlso list(i + 2).IsName AndAlso
                   String.Equals(list(i + 2).Text, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso
                   list(i + 3).IsOp(".") AndAlso list(i + 4).IsName AndAlso
                   (IsCatalogName(list(i).Text) OrElse Not String.Equals(list(i).Text, "dbo", StringComparison.OrdinalIgnoreCase)) Then
                    If isCurrent Then list.RemoveRange(i, 4) Else list.RemoveRange(i + 2, 2)
                ElseIf i + 3 < list.Count AndAlso list(i + 1).IsOp(".") AndAlso list(i + 2).IsOp(".") AndAlso list(i + 3).IsName Then
                    If isCurrent Then list.RemoveRange(i, 3) Else list.RemoveRange(i + 2, 1)
                ElseIf i + 2 < list.Count AndAlso String.Equals(list(i).Text, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso
                       list(i + 1).IsOp(".") AndAlso list(i + 2).IsName Then
                    list.RemoveRange(i, 2)
                End If
            End If
            i += 1
        End While
    End Sub

    Private Function FindTable(parts As List(Of String)) As TableInfo
        Dim cat As String = If(parts.Count >= 2, parts(parts.Count - 2), Nothing)
        Return _schema.FindTable(cat, parts(parts.Count - 1), _catalog)
    End Function

    ''' <summary>Records every table and alias after FROM/JOIN/INTO/UPDATE, and derived-table aliases.</summary>
    Private Sub CollectTables(list As List(Of Tok))
        For i = 0 To list.Count - 1
            Dim t = list(i)
            If t.IsGroup Then CollectTables(t.Kids)
            If Not t.IsWord("FROM", "JOIN", "INTO", "UPDATE") Then Continue For
            Dim j = i + 1
            If j >= list.Count Then Continue For
            If list(j).IsGroup Then
                Dim k = j + 1
                If k < list.Count AndAlso list(k).IsWord("AS") Then k += 1
                If k < list.Count AndAlso list(k).IsName Then _derived.Add(list(k).Text)
            ElseIf list(j).IsName Then
                Dim e = ChainEnd(list, j)
                Dim parts = ChainParts(list, j, e)
                Dim tbl = FindTable(parts)
                If tbl Is Nothing Then Continue For
                _tables(parts(parts.Count - 1)) = tbl
                If Not _allTables.Contains(tbl) Then _allTables.Add(tbl)
                Dim k = e
                If k < list.Count AndAlso list(k).IsWord("AS") Then k += 1
                If k < list.Count AndAlso list(k).IsName AndAlso Not (k + 1 < list.Count AndAlso list(k + 1).IsOp(".")) Then
                    _tables(list(k).Text) = tbl
                End If
            End If
        Next
    End Sub

    ''' <summary>The declared type of a (qualified) column name; Unknown when it is not a column.</summary>
    Private Function ResolveColumn(parts As List(Of String)) As SqlType
        Dim col = parts(parts.Count - 1)
        Dim h As SqlType = Nothing
        If parts.Count = 1 Then
            For Each tbl In _allTables
                Dim c = tbl.Find(col)
                If c IsNot Nothing Then Return c.Type
            Next
            If _hints.TryGetValue(col, h) Then Return h
            Return SqlType.Unknown
        End If
        Dim q = parts(parts.Count - 2)
        Dim t As TableInfo = Nothing
        If _tables.TryGetValue(q, t) Then
            Dim c = t.Find(col)
            Return If(c Is Nothing, SqlType.Unknown, c.Type)
        End If
        If _derived.Contains(q) Then
            If _hints.TryGetValue(col, h) Then Return h
            Return SqlType.Unknown
        End If
        t = FindTable(parts.GetRange(0, parts.Count - 1))
        If t IsNot Nothing Then
            Dim c = t.Find(col)
            If c IsNot Nothing Then Return c.Type
        End If
        If _hints.TryGetValue(col, h) Then Return h
        Return SqlType.Unknown
    End Function

    ' ------------------------------------------------------------------ select lists

    Private Shared ReadOnly SelectEnd As String() = {"FROM", "INTO", "WHERE", "GROUP", "HAVING", "ORDER", "LIMIT", "UNION", "EXCEPT", "INTERSECT", "PIVOT"}

    Private Shared Function SelectItems(list As List(Of Tok), s As Integer) As List(Of List(Of Tok))
        Dim k = s + 1
        If k < list.Count AndAlso list(k).IsWord("DISTINCT", "ALL") Then k += 1
        Dim e = IndexOfWord(list, k, SelectEnd)
        If e < 0 Then e = list.Count
        Return SplitTop(list, k, e)
    End Function

    ''' <summary>Output name and expression of one select item.</summary>
    Private Shared Sub SplitAlias(item As List(Of Tok), ByRef name As String, ByRef expr As List(Of Tok))
        Dim a = -1
        For i = item.Count - 2 To 1 Step -1
            If item(i).IsWord("AS") Then a = i : Exit For
        Next
        If a > 0 Then
            name = item(a + 1).Text
            expr = item.GetRange(0, a)
            Return
        End If
        If item.Count >= 2 Then
            Dim last = item(item.Count - 1)
            Dim prev = item(item.Count - 2)
            If last.IsName AndAlso (prev.IsName OrElse prev.IsGroup OrElse prev.Kind = TK.Str OrElse prev.Kind = TK.Num OrElse
                                    prev.Kind = TK.Param OrElse prev.IsWord("END")) Then
                name = last.Text
                expr = item.GetRange(0, item.Count - 1)
                Return
            End If
            If item.Count >= 3 AndAlso item(0).IsName AndAlso item(1).IsOp("=") Then
                name = item(0).Text
                expr = item.GetRange(2, item.Count - 2)
                Return
            End If
        End If
        expr = item
        name = If(IsNameChain(item, 0, item.Count), item(item.Count - 1).Text, "")
    End Sub

    Private Function SourceColumnNames(src As List(Of Tok)) As List(Of String)
        Dim names As New List(Of String)
        If src.Count = 1 AndAlso src(0).IsGroup Then
            Dim kids = src(0).Kids
            Dim s = IndexOfWord(kids, 0, "SELECT")
            If s >= 0 Then
                For Each item In SelectItems(kids, s)
                    Dim n As String = Nothing, e As List(Of Tok) = Nothing
                    SplitAlias(item, n, e)
                    ' A PIVOT whose source query selects * is refused with error 8156 here; SQL
                    ' Server expands the * and pivots the result.
                    If e.Count = 1 AndAlso e(0).IsOp("*") Then Throw New SqlError(8156, "PIVOT over SELECT * is not supported by the SQL Server stand-in.")
                    names.Add(n)
                Next
                Return names
            End If
        End If
        If IsNameChain(src, 0, src.Count) Then
            Dim t = FindTable(ChainParts(src, 0, src.Count))
            If t IsNot Nothing Then Return t.Columns.Select(Function(c) c.Name).ToList()
        End If
        Throw New SqlError(102, "Incorrect syntax near 'PIVOT'.")
    End Function

    ' ------------------------------------------------------------------ rewrites

    ''' <summary>SELECT .. FROM src AS x PIVOT (agg(v) FOR c IN ([a],..)) AS p -> conditional aggregation.</summary>
    Private Sub RewritePivot(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then RewritePivot(t.Kids)
        Next
        Dim p = IndexOfWord(list, 0, "PIVOT")
        If p < 0 Then Return
        If p + 1 >= list.Count OrElse Not list(p + 1).IsGroup Then Throw New SqlError(102, "Incorrect syntax near 'PIVOT'.")
        Dim f = -1
        For k = p - 1 To 0 Step -1
            If list(k).IsWord("FROM") Then f = k : Exit For
        Next
        If f < 0 Then Throw New SqlError(102, "Incorrect syntax near 'PIVOT'.")
        Dim src = list.GetRange(f + 1, p - f - 1)
        Dim srcAlias = "PVT_SRC"
        Dim srcCore = src
        If src.Count >= 2 AndAlso src(src.Count - 1).IsName AndAlso Not src(src.Count - 2).IsOp(".") Then
            srcAlias = src(src.Count - 1).Text
            srcCore = src.GetRange(0, src.Count - 1)
            If srcCore.Count > 0 AndAlso srcCore(srcCore.Count - 1).IsWord("AS") Then srcCore.RemoveAt(srcCore.Count - 1)
        End If
        Dim pg = list(p + 1).Kids
        Dim forI = IndexOfWord(pg, 0, "FOR")
        Dim inI = If(forI < 0, -1, IndexOfWord(pg, forI + 1, "IN"))
        If forI <> 2 OrElse pg(0).Kind <> TK.Word OrElse Not pg(1).IsGroup OrElse inI < 0 OrElse inI + 1 >= pg.Count OrElse Not pg(inI + 1).IsGroup Then
            Throw New SqlError(102, "Incorrect syntax near 'PIVOT'.")
        End If
        Dim agg = pg(0).Text
        Dim valToks = pg(1).Kids
        Dim colToks = pg.GetRange(forI + 1, inI - forI - 1)
        Dim values As New List(Of String)
        For Each v In SplitTop(pg(inI + 1).Kids, 0, pg(inI + 1).Kids.Count)
            If v.Count = 0 Then Continue For
            If v.Count <> 1 Then Throw New SqlError(102, "Incorrect syntax near 'IN'.")
            values.Add(v(0).Text)
        Next
        Dim q = p + 2
        If q < list.Count AndAlso list(q).IsWord("AS") Then q += 1
        Dim pAlias = "PVT"
        Dim endI = p + 1
        If q < list.Count AndAlso list(q).IsName Then
            pAlias = list(q).Text
            endI = q
        End If
        Dim valName = valToks(valToks.Count - 1).Text
        Dim colName = colToks(colToks.Count - 1).Text
        Dim others = SourceColumnNames(srcCore).Where(Function(n) n <> "" AndAlso
                        Not String.Equals(n, valName, StringComparison.OrdinalIgnoreCase) AndAlso
                        Not String.Equals(n, colName, StringComparison.OrdinalIgnoreCase)).ToList()
        Dim qa = QuoteName(srcAlias)
        Dim otherList = String.Join(", ", others.Select(Function(o) qa & "." & QuoteName(o)))
        Dim sb As New StringBuilder("(SELECT ")
        If others.Count > 0 Then sb.Append(otherList).Append(", ")
        sb.Append(String.Join(", ", values.Select(Function(v) agg & "(CASE WHEN CAST(" & Render(colToks) & " AS TEXT) = '" &
                                                       v.Replace("'", "''") & "' THEN " & Render(valToks) & " END) AS " & QuoteName(v))))
        sb.Append(" FROM ").Append(Render(srcCore)).Append(" AS ").Append(qa)
        If others.Count > 0 Then sb.Append(" GROUP BY ").Append(otherList)
        sb.Append(") AS ").Append(QuoteName(pAlias))
        list.RemoveRange(f + 1, endI - f)
        list.InsertRange(f + 1, Lex(sb.ToString()))
    End Sub

    ''' <summary>SELECT [DISTINCT] TOP (n) ... -> SELECT [DISTINCT] ... LIMIT n, at every level.</summary>
    Private Sub RewriteTop(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then RewriteTop(t.Kids)
        Next
        Dim s = IndexOfWord(list, 0, "SELECT")
        If s < 0 Then Return
        Dim k = s + 1
        If k < list.Count AndAlso list(k).IsWord("DISTINCT", "ALL") Then k += 1
        If k >= list.Count OrElse Not list(k).IsWord("TOP") Then Return
        If k + 1 >= list.Count Then Throw New SqlError(102, "Incorrect syntax near 'TOP'.")
        Dim arg = list(k + 1)
        Dim nToks = If(arg.IsGroup, arg.Kids, New List(Of Tok) From {arg})
        Dim remove = 2
        ' TOP n PERCENT is removed without adding any LIMIT, so every row comes back, and WITH
        ' TIES is removed, so rows tied with the last one are cut off. SQL Server returns the
        ' given percentage of rows and, with WITH TIES, keeps the tied rows.
        Dim percent = k + 2 < list.Count AndAlso list(k + 2).IsWord("PERCENT")
        If percent Then remove += 1
        If k + remove + 1 < list.Count AndAlso list(k + remove).IsWord("WITH") AndAlso list(k + remove + 1).IsWord("TIES") Then remove += 2
        list.RemoveRange(k, remove)
        If Not percent Then
            list.Add(New Tok(TK.Word, "LIMIT"))
            list.Add(Tok.Group(nToks))
        End If
    End Sub

    ''' <summary>
    ''' ORDER BY x where x is the output name of a select item "t.x" (no alias): SQL Server takes the
    ''' select item, SQLite would look for a column x in every table (ambiguous); use the item itself.
    ''' </summary>
    Private Sub RewriteOrderBy(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then RewriteOrderBy(t.Kids)
        Next
        Dim s = IndexOfWord(list, 0, "SELECT")
        If s < 0 Then Return
        Dim o = -1
        For k = s + 1 To list.Count - 2
            If list(k).IsWord("ORDER") AndAlso list(k + 1).IsWord("BY") Then o = k + 2 : Exit For
        Next
        If o < 0 Then Return
        Dim aliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim chains As New Dictionary(Of String, List(Of Tok))(StringComparer.OrdinalIgnoreCase)
        For Each item In SelectItems(list, s)
            If item.Count = 0 Then Continue For
            Dim name As String = Nothing, expr As List(Of Tok) = Nothing
            SplitAlias(item, name, expr)
            If expr Is item Then
                If item.Count > 1 AndAlso IsNameChain(item, 0, item.Count) AndAlso Not chains.ContainsKey(name) Then chains(name) = item
            ElseIf name <> "" Then
                aliases.Add(name)
            End If
        Next
        Dim e = IndexOfWord(list, o, "LIMIT", "OFFSET", "OPTION", "FOR")
        If e < 0 Then e = list.Count
        For k = e - 1 To o Step -1
            Dim t = list(k)
            If Not t.IsName Then Continue For
            If k > o AndAlso Not list(k - 1).IsOp(",") Then Continue For
            If k + 1 < e AndAlso Not (list(k + 1).IsOp(",") OrElse list(k + 1).IsWord("ASC", "DESC")) Then Continue For
            Dim chain As List(Of Tok) = Nothing
            If aliases.Contains(t.Text) OrElse Not chains.TryGetValue(t.Text, chain) Then Continue For
            list.RemoveAt(k)
            list.InsertRange(k, chain.Select(Function(c) c.Clone()))
        Next
    End Sub

    ' ---- joins: re-parenthesise SQL Server's nested join form

    Private NotInheritable Class JoinNode
        Public Leaf As List(Of Tok)
        Public Left As JoinNode
        Public Right As JoinNode
        Public OpToks As List(Of Tok)
        Public Cond As List(Of Tok)

        Public Function Nested() As Boolean
            If Leaf IsNot Nothing Then Return False
            Return Right.Leaf Is Nothing OrElse Left.Nested() OrElse Right.Nested()
        End Function

        Public Sub Emit(out As List(Of Tok))
            If Leaf IsNot Nothing Then
                out.AddRange(Leaf)
                Return
            End If
            Left.Emit(out)
            out.AddRange(OpToks)
            If Right.Leaf Is Nothing Then
                Dim inner As New List(Of Tok)
                Right.Emit(inner)
                out.Add(Tok.Group(inner))
            Else
                Right.Emit(out)
            End If
            If Cond IsNot Nothing Then
                out.Add(New Tok(TK.Word, "ON"))
                out.AddRange(Cond)
            End If
        End Sub
    End Class

    Private Shared Function IsJoinStart(seg As List(Of Tok), pos As Integer) As Boolean
        If pos >= seg.Count Then Return False
        Dim t = seg(pos)
        If t.IsWord("JOIN", "INNER", "CROSS", "FULL") Then Return True
        If t.IsWord("LEFT", "RIGHT") Then Return Not (pos + 1 < seg.Count AndAlso seg(pos + 1).IsGroup)
        Return False
    End Function

    Private Shared Function ParsePrimary(seg As List(Of Tok), ByRef pos As Integer) As JoinNode
        If pos >= seg.Count Then Return Nothing
        Dim s = pos
        If seg(pos).IsGroup Then
            pos += 1
        ElseIf seg(pos).IsName Then
            pos = ChainEnd(seg, pos)
        Else
            Return Nothing
        End If
        If pos < seg.Count AndAlso seg(pos).IsWord("AS") Then pos += 1
        If pos < seg.Count AndAlso seg(pos).IsName Then pos += 1
        Return New JoinNode With {.Leaf = seg.GetRange(s, pos - s)}
    End Function

    Private Shared Function ReadJoinOp(seg As List(Of Tok), ByRef pos As Integer) As List(Of Tok)
        Dim s = pos
        While pos < seg.Count AndAlso Not seg(pos).IsWord("JOIN")
            pos += 1
        End While
        pos += 1
        Return seg.GetRange(s, Math.Min(pos, seg.Count) - s)
    End Function

    Private Shared Function ReadCond(seg As List(Of Tok), ByRef pos As Integer) As List(Of Tok)
        Dim s = pos
        While pos < seg.Count AndAlso Not IsJoinStart(seg, pos) AndAlso Not seg(pos).IsWord("ON")
            pos += 1
        End While
        Return seg.GetRange(s, pos - s)
    End Function

    Private Shared Function ParseJoinRight(seg As List(Of Tok), ByRef pos As Integer) As JoinNode
        Dim right = ParsePrimary(seg, pos)
        If right Is Nothing Then Return Nothing
        While IsJoinStart(seg, pos)
            Dim op = ReadJoinOp(seg, pos)
            If op(0).IsWord("CROSS") Then Return Nothing
            Dim r2 = ParseJoinRight(seg, pos)
            If r2 Is Nothing OrElse pos >= seg.Count OrElse Not seg(pos).IsWord("ON") Then Return Nothing
            pos += 1
            right = New JoinNode With {.Left = right, .Right = r2, .OpToks = op, .Cond = ReadCond(seg, pos)}
        End While
        Return right
    End Function

    Private Shared Function ParseTableSource(seg As List(Of Tok), ByRef pos As Integer) As JoinNode
        Dim left = ParsePrimary(seg, pos)
        If left Is Nothing Then Return Nothing
        While IsJoinStart(seg, pos)
            Dim op = ReadJoinOp(seg, pos)
            Dim right = ParseJoinRight(seg, pos)
            If right Is Nothing Then Return Nothing
            Dim cond As List(Of Tok) = Nothing
            If Not op(0).IsWord("CROSS") Then
                If pos >= seg.Count OrElse Not seg(pos).IsWord("ON") Then Return Nothing
                pos += 1
                cond = ReadCond(seg, pos)
            End If
            left = New JoinNode With {.Left = left, .Right = right, .OpToks = op, .Cond = cond}
        End While
        Return left
    End Function

    Private Shared ReadOnly FromEnd As String() = {"WHERE", "GROUP", "HAVING", "ORDER", "LIMIT", "UNION", "EXCEPT", "INTERSECT", "PIVOT", "UNPIVOT", "OPTION"}

    Private Sub RewriteJoins(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then RewriteJoins(t.Kids)
        Next
        Dim f = IndexOfWord(list, 0, "FROM")
        If f < 0 Then Return
        Dim e = IndexOfWord(list, f + 1, FromEnd)
        If e < 0 Then e = list.Count
        Dim seg = list.GetRange(f + 1, e - f - 1)
        Dim pos = 0
        Dim node = ParseTableSource(seg, pos)
        If node Is Nothing OrElse pos <> seg.Count OrElse Not node.Nested() Then Return
        Dim out As New List(Of Tok)
        node.Emit(out)
        list.RemoveRange(f + 1, e - f - 1)
        list.InsertRange(f + 1, out)
    End Sub

    ''' <summary>T-SQL functions SQLite lacks -> the stand-in's own (registered in SqlFunctions.vb).</summary>
    Private Sub RenameFunctions(list As List(Of Tok))
        For i = 0 To list.Count - 1
            Dim t = list(i)
            If t.IsGroup Then RenameFunctions(t.Kids)
            If t.Kind <> TK.Word OrElse i + 1 >= list.Count OrElse Not list(i + 1).IsGroup Then Continue For
            If i > 0 AndAlso list(i - 1).IsOp(".") Then Continue For
            Select Case t.Text.ToUpperInvariant()
                Case "LEFT" : t.Text = "T_LEFT"
                Case "RIGHT" : t.Text = "T_RIGHT"
                Case "REVERSE" : t.Text = "T_REVERSE"
                Case "LEN" : t.Text = "T_LEN"
                Case "CHARINDEX" : t.Text = "T_CHARINDEX"
                Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP" : t.Text = "T_GETDATE"
                Case "ISNULL" : t.Text = "IFNULL"
                Case "CONVERT"
                    ' Only the first two CONVERT arguments are kept, as CAST(expr AS type). A
                    ' third style argument, which SQL Server uses to choose the text format of
                    ' dates and numbers, is dropped.
                    Dim args = SplitTop(list(i + 1).Kids, 0, list(i + 1).Kids.Count)
                    If args.Count >= 2 Then
                        Dim inner As New List(Of Tok)(args(1))
                        inner.Add(New Tok(TK.Word, "AS"))
                        inner.AddRange(args(0))
                        t.Text = "CAST"
                        list(i + 1) = Tok.Group(inner)
                    End If
            End Select
        Next
    End Sub

    ' ------------------------------------------------------------------ operands and types

    ''' <summary>Start of the operand that ends just before endExcl.</summary>
    Private Shared Function OperandStart(list As List(Of Tok), endExcl As Integer) As Integer
        Dim j = endExcl - 1
        If j < 0 Then Return endExcl
        If list(j).IsGroup Then
            If j - 1 >= 0 AndAlso list(j - 1).Kind = TK.Word AndAlso Not Keywords.Contains(list(j - 1).Text) Then Return j - 1
            Return j
        End If
        If list(j).IsWord("END") Then
            Dim depth = 0
            For k = j To 0 Step -1
                If list(k).IsWord("END") Then depth += 1
                If list(k).IsWord("CASE") Then
                    depth -= 1
                    If depth = 0 Then Return k
                End If
            Next
            Return j
        End If
        If list(j).IsName OrElse list(j).IsOp("*") Then
            While j - 2 >= 0 AndAlso list(j - 1).IsOp(".") AndAlso list(j - 2).IsName
                j -= 2
            End While
        End If
        Return j
    End Function

    ''' <summary>End (exclusive) of the operand that starts at s.</summary>
    Private Shared Function OperandEnd(list As List(Of Tok), s As Integer) As Integer
        If s >= list.Count Then Return s
        Dim t = list(s)
        If t.IsWord("CASE") Then
            Dim depth = 0
            For k = s To list.Count - 1
                If list(k).IsWord("CASE") Then depth += 1
                If list(k).IsWord("END") Then
                    depth -= 1
                    If depth = 0 Then Return k + 1
                End If
            Next
            Return list.Count
        End If
        If t.Kind = TK.Word AndAlso s + 1 < list.Count AndAlso list(s + 1).IsGroup AndAlso Not Keywords.Contains(t.Text) Then Return s + 2
        If t.IsName Then Return ChainEnd(list, s)
        Return s + 1
    End Function

    Private Function ColumnTypeOf(list As List(Of Tok), s As Integer, e As Integer) As SqlType
        If Not IsNameChain(list, s, e) Then Return SqlType.Unknown
        Return ResolveColumn(ChainParts(list, s, e))
    End Function

    Private Shared Function NumberType(text As String) As SqlType
        If text.IndexOfAny({"e"c, "E"c}) >= 0 Then Return SqlType.Float
        Dim dot = text.IndexOf("."c)
        If dot >= 0 Then
            Dim digits = text.Replace(".", "").TrimStart("0"c).Length
            Dim scale = text.Length - dot - 1
            Return SqlType.Dec(Math.Max(digits, scale + 1), scale)
        End If
        Dim v As Long
        If Long.TryParse(text, NumberStyles.Integer, CultureInfo.InvariantCulture, v) Then
            ' An integer literal above the int range is typed bigint here, whereas SQL Server
            ' types it as numeric(p,0), with p its digit count; 2147483648 is numeric(10,0) there.
            Return If(v <= Integer.MaxValue, SqlType.Int, SqlType.BigInt)
        End If
        Return SqlType.Dec(38, 0)
    End Function

    Private Function InferExpr(toks As List(Of Tok)) As SqlType
        If toks Is Nothing OrElse toks.Count = 0 Then Return SqlType.Unknown
        Dim i = 0
        If toks(0).IsWord("DISTINCT", "ALL") Then i = 1
        Dim result As SqlType = Nothing
        Dim op As String = Nothing
        While i < toks.Count
            If toks(i).IsOp("-", "+", "~") Then
                i += 1
                Continue While
            End If
            Dim e = OperandEnd(toks, i)
            If e <= i Then e = i + 1
            Dim t = InferPrimary(toks, i, e)
            result = If(result Is Nothing, t, Combine(result, op, t))
            i = e
            If i < toks.Count Then
                If toks(i).IsOp("+", "-", "*", "/", "%", "||", "&", "|", "^") Then
                    op = toks(i).Text
                    i += 1
                Else
                    Return SqlType.Unknown
                End If
            End If
        End While
        Return If(result, SqlType.Unknown)
    End Function

    Private Shared Function Combine(a As SqlType, op As String, b As SqlType) As SqlType
        If op = "||" Then Return SqlType.TextMax
        If Not a.IsKnown Then Return b
        If Not b.IsKnown Then Return a
        If a.IsText OrElse b.IsText Then
            If a.IsText AndAlso b.IsText Then
                If a.Length < 0 OrElse b.Length < 0 OrElse a.Length + b.Length > 4000 Then Return SqlType.TextMax
                Return SqlType.Text(a.Length + b.Length)
            End If
            Return If(a.IsText, b, a)
        End If
        If Not a.IsNumeric OrElse Not b.IsNumeric Then Return SqlType.Unknown
        If a.Kind = SqlKind.Float OrElse b.Kind = SqlKind.Float Then Return SqlType.Float
        If a.Kind = SqlKind.Decimal OrElse b.Kind = SqlKind.Decimal Then
            Dim sa = If(a.Kind = SqlKind.Decimal, a.Scale, 0)
            Dim sb = If(b.Kind = SqlKind.Decimal, b.Scale, 0)
            ' Decimal results always get precision 38 here, with the scales chosen below (for /,
            ' max(6, left scale)). SQL Server derives both precision and scale from the operands'
            ' precisions and scales, so result columns can be described differently.
            Select Case op
                Case "*" : Return SqlType.Dec(38, Math.Min(sa + sb, 20))
                Case "/" : Return SqlType.Dec(38, Math.Max(6, sa))
                Case Else : Return SqlType.Dec(38, Math.Max(sa, sb))
            End Select
        End If
        If a.Kind = SqlKind.BigInt OrElse b.Kind = SqlKind.BigInt Then Return SqlType.BigInt
        Return SqlType.Int
    End Function

    Private Function InferPrimary(toks As List(Of Tok), s As Integer, e As Integer) As SqlType
        Dim t = toks(s)
        If e - s = 1 Then
            Select Case t.Kind
                Case TK.Str : Return SqlType.Text(Math.Max(1, Math.Min(4000, t.Text.Length)))
                Case TK.Num : Return NumberType(t.Text)
                Case TK.Param
                    Dim pt As SqlType = Nothing
                    If _paramTypes.TryGetValue(t.Text, pt) Then Return pt
                    Return SqlType.Unknown
                Case TK.Group
                    Dim s2 = If(t.Kids.Count > 0 AndAlso t.Kids(0).IsWord("SELECT"), 0, -1)
                    If s2 = 0 Then
                        Dim items = SelectItems(t.Kids, 0)
                        If items.Count = 0 Then Return SqlType.Unknown
                        Dim n As String = Nothing, ex As List(Of Tok) = Nothing
                        SplitAlias(items(0), n, ex)
                        Return InferExpr(ex)
                    End If
                    Return InferExpr(t.Kids)
            End Select
            If t.IsName Then Return ResolveColumn(New List(Of String) From {t.Text})
            Return SqlType.Unknown
        End If
        If t.IsWord("CASE") Then Return CaseType(toks.GetRange(s, e - s))
        If IsNameChain(toks, s, e) Then Return ResolveColumn(ChainParts(toks, s, e))
        If e - s = 2 AndAlso t.Kind = TK.Word AndAlso toks(s + 1).IsGroup Then Return InferFunction(t.Text, toks(s + 1).Kids)
        Return SqlType.Unknown
    End Function

    Private Function CaseType(toks As List(Of Tok)) As SqlType
        Dim depth = 0
        Dim start = -1
        For k = 0 To toks.Count - 1
            Dim t = toks(k)
            If t.IsWord("CASE") Then depth += 1
            If depth = 1 AndAlso (t.IsWord("WHEN", "ELSE", "END") OrElse (t.IsWord("THEN") AndAlso start >= 0)) AndAlso start >= 0 Then
                Dim r = InferExpr(toks.GetRange(start, k - start))
                If r.IsKnown Then Return r
                start = -1
            End If
            If depth = 1 AndAlso t.IsWord("THEN", "ELSE") Then start = k + 1
            If t.IsWord("END") Then depth -= 1
        Next
        Return SqlType.Unknown
    End Function

    Private Function InferFunction(name As String, args As List(Of Tok)) As SqlType
        Dim items = SplitTop(args, 0, args.Count)
        Dim first = If(items.Count > 0, InferExpr(items(0)), SqlType.Unknown)
        Select Case name.ToUpperInvariant()
            Case "SUM", "AVG"
                Select Case first.Kind
                    Case SqlKind.Decimal : Return SqlType.Dec(38, first.Scale)
                    Case SqlKind.Float : Return SqlType.Float
                    Case SqlKind.BigInt : Return SqlType.BigInt
                    Case SqlKind.Bit, SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int : Return SqlType.Int
                    ' SUM or AVG over text is typed float here, and over bit typed int. SQL Server
                    ' rejects both operand types as invalid for the sum and avg operators.
                    Case SqlKind.NVarChar : Return SqlType.Float
                    Case Else : Return SqlType.Unknown
                End Select
            Case "MIN", "MAX", "ABS", "ROUND", "CEILING", "FLOOR", "SIGN"
                Return first
            Case "COUNT"
                Return SqlType.Int
            Case "COUNT_BIG"
                Return SqlType.BigInt
            Case "T_LEFT", "T_RIGHT", "SUBSTRING", "SUBSTR", "T_REVERSE", "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "REPLACE", "STUFF", "REPLICATE"
                Return If(first.IsText, first, SqlType.Text(4000))
            Case "CONCAT"
                Return SqlType.TextMax
            Case "T_LEN", "LENGTH", "T_CHARINDEX", "INSTR", "DATALENGTH"
                Return SqlType.Int
            Case "IFNULL", "COALESCE"
                If first.IsKnown Then Return first
                Return If(items.Count > 1, InferExpr(items(1)), SqlType.Unknown)
            Case "T_BIT"
                Return SqlType.Bit
            Case "T_GETDATE"
                ' GETDATE, SYSDATETIME and CURRENT_TIMESTAMP are typed nvarchar(23) here, whereas
                ' SQL Server returns datetime (datetime2 for SYSDATETIME).
                Return SqlType.Text(23)
            Case "CAST"
                For k = args.Count - 2 To 1 Step -1
                    If args(k).IsWord("AS") Then Return SqlType.Parse(Render(args.GetRange(k + 1, args.Count - k - 1)))
                Next
        End Select
        Return SqlType.Unknown
    End Function

    ' ------------------------------------------------------------------ hints and result columns

    Private Sub CollectHints(list As List(Of Tok))
        For Each t In list
            If t.IsGroup Then CollectHints(t.Kids)
        Next
        Dim s = IndexOfWord(list, 0, "SELECT")
        If s < 0 Then Return
        For Each item In SelectItems(list, s)
            If item.Count = 0 Then Continue For
            Dim name As String = Nothing, expr As List(Of Tok) = Nothing
            SplitAlias(item, name, expr)
            If name = "" Then Continue For
            Dim t = InferExpr(expr)
            If t.IsKnown Then _hints(name) = t
        Next
    End Sub

    Private Function TopColumns(list As List(Of Tok)) As List(Of OutCol)
        Dim res As New List(Of OutCol)
        For Each item In SelectItems(list, 0)
            If item.Count = 0 Then Return Nothing
            If item(item.Count - 1).IsOp("*") Then Return Nothing
            Dim name As String = Nothing, expr As List(Of Tok) = Nothing
            SplitAlias(item, name, expr)
            res.Add(New OutCol With {.Name = name, .Type = InferExpr(expr)})
        Next
        Return res
    End Function

    Private Shared Sub CollectParams(list As List(Of Tok), names As List(Of String))
        For Each t In list
            If t.IsGroup Then
                CollectParams(t.Kids, names)
            ElseIf t.Kind = TK.Param AndAlso Not names.Contains(t.Text, StringComparer.OrdinalIgnoreCase) Then
                names.Add(t.Text)
            End If
        Next
    End Sub

    ' ------------------------------------------------------------------ typed literals, string +

    Private Shared Function SetRegionStart(list As List(Of Tok)) As Integer
        Return IndexOfWord(list, 0, "SET")
    End Function

    Private Shared Function SetRegionEnd(list As List(Of Tok)) As Integer
        Dim s = IndexOfWord(list, 0, "SET")
        If s < 0 Then Return -1
        Dim w = IndexOfWord(list, s, "WHERE", "FROM")
        Return If(w < 0, list.Count, w)
    End Function

    ''' <summary>Comparisons and SET assignments with typed columns, and string + (recursively).</summary>
    Private Sub ConvertLevel(list As List(Of Tok), assignFrom As Integer, assignTo As Integer)
        For Each t In list
            If t.IsGroup Then ConvertLevel(t.Kids, -1, -1)
        Next
        Dim i = -1
        While i + 1 < list.Count
            i += 1
            Dim t = list(i)
            Dim isCmp = t.IsOp("=", "<>", "!=", "<", ">", "<=", ">=")
            Dim isLike = t.IsWord("LIKE")
            If isCmp OrElse isLike Then
                Dim le = If(isLike AndAlso i > 0 AndAlso list(i - 1).IsWord("NOT"), i - 1, i)
                Dim ls = OperandStart(list, le)
                Dim rs = i + 1
                Dim re = OperandEnd(list, rs)
                Dim assign = t.IsOp("=") AndAlso i > assignFrom AndAlso i < assignTo
                Dim lt = ColumnTypeOf(list, ls, le)
                If lt.IsKnown AndAlso re = rs + 1 Then
                    ConvertAt(list, rs, lt, assign, isLike)
                ElseIf le = ls + 1 AndAlso ls < le Then
                    Dim rt = ColumnTypeOf(list, rs, re)
                    If rt.IsKnown Then ConvertAt(list, ls, rt, False, isLike)
                End If
            ElseIf t.IsOp("+") AndAlso i > 0 AndAlso i + 1 < list.Count Then
                Dim prev = list(i - 1)
                If prev.Kind = TK.Op Then Continue While
                If prev.IsWord("AND", "OR", "NOT", "SELECT", "WHERE", "ON", "THEN", "ELSE", "WHEN", "LIKE", "IN", "BETWEEN") Then Continue While
                Dim ls = OperandStart(list, i)
                Dim re = OperandEnd(list, i + 1)
                Dim lt = InferExpr(list.GetRange(ls, i - ls))
                Dim rt = InferExpr(list.GetRange(i + 1, re - i - 1))
                If (lt.IsText AndAlso Not rt.IsNumeric) OrElse (rt.IsText AndAlso Not lt.IsNumeric) Then t.Text = "||"
            End If
        End While
    End Sub

    ''' <summary>A literal or parameter next to a typed column, written or compared as SQL Server would.</summary>
    Private Shared Sub ConvertAt(list As List(Of Tok), idx As Integer, colType As SqlType, assign As Boolean, isLike As Boolean)
        Dim t = list(idx)
        If t.Kind = TK.Param Then
            If colType.Kind = SqlKind.Bit Then
                list(idx) = New Tok(TK.Word, "T_BIT")
                list.Insert(idx + 1, Tok.Group(New List(Of Tok) From {t}))
            End If
            Return
        End If
        If t.Kind <> TK.Str Then Return
        Dim v = t.Text.Trim()
        ' Conversion errors for text that is not a number are raised only when the text is
        ' assigned, as in SET or INSERT. SQL Server also raises them when such text is compared
        ' with a bit, int or decimal column: WHERE id = 'abc' fails there with error 245, but here
        ' it runs.
        Select Case colType.Kind
            Case SqlKind.Bit
                Dim lower = v.ToLowerInvariant()
                If lower = "true" Then
                    list(idx) = New Tok(TK.Num, "1")
                ElseIf lower = "false" Then
                    list(idx) = New Tok(TK.Num, "0")
                ElseIf v = "" Then
                    If Not isLike Then list(idx) = New Tok(TK.Num, "0")
                ElseIf IsNumberText(v) Then
                    Dim d = Double.Parse(v, NumberStyles.Float, CultureInfo.InvariantCulture)
                    If Not isLike Then list(idx) = New Tok(TK.Num, If(assign, If(d <> 0, "1", "0"), d.ToString("R", CultureInfo.InvariantCulture)))
                ElseIf assign Then
                    Throw New SqlError(245, "Conversion failed when converting the nvarchar value '" & t.Text & "' to data type bit.")
                End If
            Case SqlKind.TinyInt, SqlKind.SmallInt, SqlKind.Int, SqlKind.BigInt
                If isLike Then Return
                If v = "" Then
                    list(idx) = New Tok(TK.Num, "0")
                ElseIf Not IsIntegerText(v) AndAlso assign Then
                    Throw New SqlError(245, "Conversion failed when converting the nvarchar value '" & t.Text & "' to data type int.")
                End If
            Case SqlKind.Decimal, SqlKind.Float
                If isLike Then Return
                If Not IsNumberText(v) AndAlso assign Then
                    Throw New SqlError(8114, "Error converting data type nvarchar to numeric.")
                End If
        End Select
    End Sub

    Private Shared Function IsIntegerText(s As String) As Boolean
        Dim v As Long
        Return Long.TryParse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, v)
    End Function

    ''' <summary>INSERT INTO t [(cols)] VALUES (..) / SELECT ..: each value against its column's type.</summary>
    Private Sub ConvertInsert(list As List(Of Tok))
        Dim k = 1
        If k < list.Count AndAlso list(k).IsWord("INTO") Then k += 1
        If k >= list.Count OrElse Not list(k).IsName Then Return
        Dim e = ChainEnd(list, k)
        Dim tbl = FindTable(ChainParts(list, k, e))
        If tbl Is Nothing Then Return
        Dim cols As New List(Of ColumnInfo)
        If e < list.Count AndAlso list(e).IsGroup Then
            For Each item In SplitTop(list(e).Kids, 0, list(e).Kids.Count)
                If item.Count <> 1 Then Return
                cols.Add(tbl.Find(item(0).Text))
            Next
            e += 1
        Else
            cols.AddRange(tbl.Columns)
        End If
        If e >= list.Count Then Return
        If list(e).IsWord("VALUES") Then
            For g = e + 1 To list.Count - 1
                If list(g).IsGroup Then ConvertValueList(list(g).Kids, 0, list(g).Kids.Count, cols)
            Next
        ElseIf list(e).IsWord("SELECT") Then
            Dim s = e + 1
            If s < list.Count AndAlso list(s).IsWord("DISTINCT", "ALL") Then s += 1
            Dim en = IndexOfWord(list, s, SelectEnd)
            ConvertValueList(list, s, If(en < 0, list.Count, en), cols)
        End If
    End Sub

    Private Shared Sub ConvertValueList(list As List(Of Tok), from As Integer, toExcl As Integer, cols As List(Of ColumnInfo))
        Dim starts As New List(Of Integer) From {from}
        For i = from To toExcl - 1
            If list(i).IsOp(",") Then starts.Add(i + 1)
        Next
        ' walk backwards so inserted tokens (T_BIT(..)) don't shift the positions still to visit
        For n = starts.Count - 1 To 0 Step -1
            If n >= cols.Count OrElse cols(n) Is Nothing Then Continue For
            Dim s = starts(n)
            Dim en = If(n + 1 < starts.Count, starts(n + 1) - 1, toExcl)
            If en - s = 1 Then ConvertAt(list, s, cols(n).Type, True, False)
        Next
    End Sub

    ' ------------------------------------------------------------------ CREATE TABLE

    ''' <summary>CREATE TABLE in SQLite terms, keeping the SQL Server type as the declared type.</summary>
    Private Function CreateTableSql(stmt As List(Of Tok)) As String
        Dim k = 2
        If k >= stmt.Count OrElse Not stmt(k).IsName Then Throw New SqlError(102, "Incorrect syntax near 'TABLE'.")
        Dim e = ChainEnd(stmt, k)
        Dim parts = ChainParts(stmt, k, e)
        If e >= stmt.Count OrElse Not stmt(e).IsGroup Then Throw New SqlError(102, "Incorrect syntax near '" & parts.Last() & "'.")
        Dim defs As New List(Of String)
        For Each d In SplitTop(stmt(e).Kids, 0, stmt(e).Kids.Count)
            ' Table-level CONSTRAINT, PRIMARY KEY, UNIQUE, FOREIGN KEY, CHECK and INDEX
            ' definitions are skipped, so none of them is created or enforced, unlike in SQL
            ' Server.
            If d.Count < 2 OrElse d(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then Continue For
            Dim i = 2
            Dim typeToks As New List(Of Tok) From {d(1)}
            If i < d.Count AndAlso d(i).IsGroup Then
                typeToks.Add(d(i))
                i += 1
            End If
            Dim sb As New StringBuilder(QuoteName(d(0).Text))
            sb.Append(" "c).Append(SqliteDeclaredType(Render(typeToks)))
            While i < d.Count
                If d(i).IsWord("NOT") AndAlso i + 1 < d.Count AndAlso d(i + 1).IsWord("NULL") Then
                    sb.Append(" NOT NULL")
                    i += 2
                ElseIf d(i).IsWord("DEFAULT") AndAlso i + 1 < d.Count Then
                    Dim v = d(i + 1)
                    While v.IsGroup AndAlso v.Kids.Count = 1
                        v = v.Kids(0)
                    End While
                    If v.Kind = TK.Str Then
                        sb.Append(" DEFAULT '").Append(v.Text.Replace("'", "''")).Append("'"c)
                    ElseIf v.Kind = TK.Num Then
                        sb.Append(" DEFAULT ").Append(v.Text)
                    End If
                    i += 2
                ElseIf d(i).IsWord("PRIMARY") AndAlso i + 1 < d.Count AndAlso d(i + 1).IsWord("KEY") Then
                    sb.Append(" PRIMARY KEY")
                    i += 2
                Else
                    ' Any other column option, such as IDENTITY(1,1), NULL, UNIQUE, CHECK or
                    ' COLLATE, is dropped here. A DEFAULT is kept only when it is a string or
                    ' number literal, so DEFAULT GETDATE() is lost. SQL Server applies all of
                    ' these.
                    i += 1
                End If
            End While
            defs.Add(sb.ToString())
        Next
        Dim name = If(parts.Count >= 2 AndAlso Not String.Equals(parts(parts.Count - 2), _catalog, StringComparison.OrdinalIgnoreCase),
                      QuoteName(parts(parts.Count - 2)) & "." & QuoteName(parts.Last()), QuoteName(parts.Last()))
        Return "CREATE TABLE " & name & " (" & String.Join(", ", defs) & ")"
    End Function

    ''' <summary>
    ''' The SQLite declared type for a SQL Server type. It keeps the SQL Server name (read back as the
    ''' column's type) and picks the affinity: text with the SQLCI collation, "decimal real(p,s)" (REAL
    ''' affinity, so division is never integer division), bit/int as integers, pictures as blobs.
    ''' </summary>
    Public Shared Function SqliteDeclaredType(sqlServerType As String) As String
        Dim t = SqlType.Parse(sqlServerType)
        Select Case t.Kind
            Case SqlKind.NVarChar : Return "nvarchar(" & t.Length.ToString(CultureInfo.InvariantCulture) & ") COLLATE SQLCI"
            Case SqlKind.Decimal : Return "decimal real(" & t.Precision & "," & t.Scale & ")"
            Case SqlKind.Bit : Return "bit"
            Case SqlKind.TinyInt : Return "tinyint"
            Case SqlKind.SmallInt : Return "smallint"
            Case SqlKind.Int : Return "int"
            Case SqlKind.BigInt : Return "bigint"
            Case SqlKind.Float : Return "float"
            Case SqlKind.Image : Return "image"
            Case SqlKind.VarBinary : Return "varbinary(" & t.Length.ToString(CultureInfo.InvariantCulture) & ")"
            ' An unknown type name becomes nvarchar(max) here, while SQL Server refuses a CREATE
            ' TABLE that uses a type it cannot find.
            Case Else : Return "nvarchar(-1) COLLATE SQLCI"
        End Select
    End Function
End Class
