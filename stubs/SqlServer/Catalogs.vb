' SQL Server stand-in for this program (stubs/SqlServer): the catalogs. Each catalog is one SQLite
' file <dataDir>/<catalog>.db, built from db/<catalog>.sql on the first start ($(TODAY) -> today as
' yyyy/MM/dd). A session opens its login catalog as the main database and ATTACHes every other
' catalog under its own name, so [catalog].dbo.table works across catalogs.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend NotInheritable Class ColumnInfo
    Public Name As String
    Public Type As SqlType
End Class

Friend NotInheritable Class TableInfo
    Public Catalog As String
    Public Name As String
    Public ReadOnly Columns As New List(Of ColumnInfo)
    Private ReadOnly _byName As New Dictionary(Of String, ColumnInfo)(StringComparer.OrdinalIgnoreCase)

    Public Sub Add(c As ColumnInfo)
        Columns.Add(c)
        _byName(c.Name) = c
    End Sub

    Public Function Find(name As String) As ColumnInfo
        Dim c As ColumnInfo = Nothing
        _byName.TryGetValue(name, c)
        Return c
    End Function
End Class

''' <summary>The tables and column types of every catalog (a snapshot, replaced when the schema changes).</summary>
Friend NotInheritable Class SchemaSet
    Private ReadOnly _catalogs As New Dictionary(Of String, Dictionary(Of String, TableInfo))(StringComparer.OrdinalIgnoreCase)

    Public Function HasCatalog(name As String) As Boolean
        Return _catalogs.ContainsKey(name)
    End Function

    Public Sub Load(catalog As String, db As SqliteConnection, Optional schemaName As String = "main")
        Dim tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
        Dim names As New List(Of String)
        Using cmd = db.CreateCommand()
            cmd.CommandText = "SELECT name FROM " & SqlText.QuoteName(schemaName) & ".sqlite_master WHERE type IN ('table','view')"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    names.Add(CStr(r.GetValue(0)))
                End While
            End Using
        End Using
        For Each n In names
            Dim t As New TableInfo With {.Catalog = catalog, .Name = n}
            Using cmd = db.CreateCommand()
                cmd.CommandText = "PRAGMA " & SqlText.QuoteName(schemaName) & ".table_info(" & SqlText.QuoteName(n) & ")"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        t.Add(New ColumnInfo With {.Name = CStr(r.GetValue(1)), .Type = SqlType.Parse(Convert.ToString(r.GetValue(2), CultureInfo.InvariantCulture))})
                    End While
                End Using
            End Using
            tables(n) = t
        Next
        _catalogs(catalog) = tables
    End Sub

    ''' <summary>A table by name: in the given catalog, else the current one, else any other.</summary>
    Public Function FindTable(catalog As String, name As String, current As String) As TableInfo
        Dim tables As Dictionary(Of String, TableInfo) = Nothing
        Dim t As TableInfo = Nothing
        If catalog IsNot Nothing AndAlso _catalogs.TryGetValue(catalog, tables) Then
            tables.TryGetValue(name, t)
            Return t
        End If
        If current IsNot Nothing AndAlso _catalogs.TryGetValue(current, tables) AndAlso tables.TryGetValue(name, t) Then Return t
        ' A catalog prefix that names no known catalog, or an unqualified name absent from the
        ' current catalog, falls through here to a search of every other catalog; SQL Server looks
        ' only in the named or current database and fails with error 208 when the object is not
        ' there.
        For Each kv In _catalogs
            If kv.Value.TryGetValue(name, t) Then Return t
        Next
        Return Nothing
    End Function
End Class

Friend NotInheritable Class Catalogs
    Private Sub New()
    End Sub

    Public Shared DataDir As String
    Public Shared ScriptDir As String
    Public Shared ReadOnly Names As New List(Of String)
    Private Shared _schema As New SchemaSet()
    Private Shared ReadOnly SchemaLock As New Object()

    Public Shared ReadOnly Property Schema As SchemaSet
        Get
            SyncLock SchemaLock
                Return _schema
            End SyncLock
        End Get
    End Property

    ''' <summary>Finds the catalogs (db/*.sql and existing *.db files) and builds any missing file.</summary>
    Public Shared Sub Init(dataDir As String, scriptDir As String)
        Catalogs.DataDir = Path.GetFullPath(dataDir)
        Catalogs.ScriptDir = scriptDir
        Directory.CreateDirectory(Catalogs.DataDir)
        SqlFunctions.Register()
        Dim found As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If scriptDir IsNot Nothing Then
            For Each f In Directory.GetFiles(scriptDir, "*.sql")
                found.Add(Path.GetFileNameWithoutExtension(f))
            Next
        End If
        For Each f In Directory.GetFiles(Catalogs.DataDir, "*.db")
            found.Add(Path.GetFileNameWithoutExtension(f))
        Next
        Names.Clear()
        Names.AddRange(found)
        For Each n In Names
            If Not File.Exists(DbPath(n)) Then Create(n, Path.Combine(scriptDir, n & ".sql"))
        Next
        ReloadSchema()
    End Sub

    Public Shared Function DbPath(catalog As String) As String
        Return Path.Combine(DataDir, catalog & ".db")
    End Function

    ''' <summary>The canonical catalog name, or Nothing when there is no such catalog.</summary>
    Public Shared Function Find(name As String) As String
        For Each n In Names
            If String.Equals(n, name, StringComparison.OrdinalIgnoreCase) Then Return n
        Next
        Return Nothing
    End Function

    Private Shared Function OpenFile(file As String) As SqliteConnection
        Dim db As New SqliteConnection("Data Source=" & file & ";Version=3;")
        db.Open()
        Exec(db, "PRAGMA busy_timeout = 60000")
        Return db
    End Function

    Public Shared Sub Exec(db As SqliteConnection, sql As String)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A session's connection: the catalog as main, every other catalog attached under its name.</summary>
    Public Shared Function Open(catalog As String) As SqliteConnection
        Dim db = OpenFile(DbPath(catalog))
        For Each n In Names
            If String.Equals(n, catalog, StringComparison.OrdinalIgnoreCase) Then Continue For
            Exec(db, "ATTACH DATABASE '" & DbPath(n).Replace("'", "''") & "' AS " & SqlText.QuoteName(n))
        Next
        Return db
    End Function

    Public Shared Sub ReloadSchema()
        Dim s As New SchemaSet()
        For Each n In Names
            Using db = OpenFile(DbPath(n))
                s.Load(n, db)
            End Using
        Next
        SyncLock SchemaLock
            _schema = s
        End SyncLock
    End Sub

    ''' <summary>Builds <dataDir>/<catalog>.db from db/<catalog>.sql (a file beside it first, renamed when complete).</summary>
    Private Shared Sub Create(catalog As String, script As String)
        Dim target = DbPath(catalog)
        Dim tmp = target & ".new"
        If File.Exists(tmp) Then File.Delete(tmp)
        Dim text = If(File.Exists(script), File.ReadAllText(script, Encoding.UTF8), "")
        text = text.Replace("$(TODAY)", Date.Today.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture))
        Using db = OpenFile(tmp)
            Exec(db, "BEGIN")
            Dim schema As New SchemaSet()
            schema.Load(catalog, db)
            For Each batch In Regex.Split(text, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                For Each stmt In Translator.SplitStatements(batch)
                    Dim tr = New Translator(schema, catalog, Nothing).Translate(stmt)
                    If tr.Sql Is Nothing Then Continue For
                    Exec(db, tr.Sql)
                    If tr.SchemaChanged Then
                        schema = New SchemaSet()
                        schema.Load(catalog, db)
                    End If
                Next
            Next
            Exec(db, "COMMIT")
        End Using
        File.Move(tmp, target)
        Using db = OpenFile(target)
            Using cmd = db.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode = WAL"
                cmd.ExecuteScalar()
            End Using
        End Using
    End Sub
End Class
