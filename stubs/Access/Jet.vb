' Stand-in for the Microsoft Jet database engine (Access .mdb files) over SQLite: the .mdb file the
' program names is a SQLite database of that name, opened through Mono.Data.Sqlite. This file holds
' what the ADODB, DAO and OleDb stand-ins share: the open file, the one place where Access SQL and
' Jet DDL are turned into SQLite, the Jet column types kept in each column's declared type, and the
' conversion of values between .NET and the stored form (Yes/No as -1/0, dates as sortable text).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace AccessEngine

    Friend Enum JetType
        Unknown
        Text
        Memo
        Bool
        [Byte]
        [Short]
        [Long]
        Counter
        [Single]
        [Double]
        [Date]
    End Enum

    Friend Class JetColumn
        Public Name As String
        Public Type As JetType
        Public Size As Integer
        Public NotNull As Boolean
        Public DefaultSql As String
    End Class

    Friend Class JetIndex
        Public Name As String
        Public Unique As Boolean
        Public Columns As New List(Of String)
    End Class

    Friend Class JetTable
        Public Name As String
        Public Columns As New List(Of JetColumn)
        Public PrimaryKey As New List(Of String)
        Public Indexes As New List(Of JetIndex)

        Public Function Column(ByVal name As String) As JetColumn
            Return Columns.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    ''' <summary>The rows of a SELECT, read whole. Table and Ids are set when the SELECT reads one table.</summary>
    Friend Class JetResult
        Public Names As New List(Of String)
        Public Types As New List(Of JetType)
        Public Rows As New List(Of Object())
        Public Table As String
        Public Ids As List(Of Long)

        Public Function IndexOf(ByVal name As String) As Integer
            Return Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    ''' <summary>One open .mdb file.</summary>
    Friend Class JetDb
        Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fffffff"
        Private Const RowIdName As String = "__jet_rowid__"
        Private Shared ReadOnly StoredDate As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{7}$")
        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Private Const Name As String = "(\[[^\]]+\]|\w+)"

        Private mCn As SqliteConnection
        Private mLevel As Integer

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFormatFunction))
            SqliteFunction.RegisterFunction(GetType(JetDateAddFunction))
            SqliteFunction.RegisterFunction(GetType(JetIsNullFunction))
        End Sub

        ''' <summary>
        ''' Opens the file; create says the file must not exist yet, otherwise it must. A missing
        ''' folder gets Jet's "not a valid path" message, which the start looks for.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal create As Boolean)
            If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))) Then
                Throw New IO.DirectoryNotFoundException("'" & path & "' is not a valid path.  Make sure that the path name is spelled correctly and that you are connected to the server on which the file resides.")
            End If
            If create AndAlso IO.File.Exists(path) Then Throw New InvalidOperationException("Database already exists.")
            If create Then IO.File.Delete(path & "-journal") ' left by a file deleted mid-transaction, it would roll back into the new one
            If Not create AndAlso Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.")
            mCn = New SqliteConnection("Data Source=" & path & ";Version=3")
            mCn.Open()
        End Sub

        Public Sub Close()
            mCn.Close()
            mCn.Dispose()
        End Sub

#Region " Transactions "
        Public Function BeginTrans() As Integer
            Exec(If(mLevel = 0, "BEGIN", "SAVEPOINT jet" & mLevel), Nothing)
            mLevel += 1
            Return mLevel
        End Function

        Public Sub CommitTrans()
            If mLevel = 0 Then Return
            mLevel -= 1
            Exec(If(mLevel = 0, "COMMIT", "RELEASE jet" & mLevel), Nothing)
        End Sub

        Public Sub RollbackTrans()
            If mLevel = 0 Then Return
            mLevel -= 1
            Exec(If(mLevel = 0, "ROLLBACK", "ROLLBACK TO jet" & mLevel & "; RELEASE jet" & mLevel), Nothing)
        End Sub
#End Region

#Region " Running statements "
        Private Function Command(ByVal sql As String, ByVal params As IList) As SqliteCommand
            Dim cmd As SqliteCommand = mCn.CreateCommand()
            cmd.CommandText = sql
            If params IsNot Nothing Then
                For Each p As Object In params
                    cmd.Parameters.Add(New SqliteParameter With {.Value = If(p, DBNull.Value)})
                Next
            End If
            Return cmd
        End Function

        Private Function Exec(ByVal sql As String, ByVal params As IList) As Integer
            Using cmd As SqliteCommand = Command(sql, params)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Reads all rows; raw leaves values as SQLite gives them.</summary>
        Private Function Query(ByVal sql As String, ByVal params As IList, Optional ByVal raw As Boolean = False) As JetResult
            Dim res As New JetResult
            Using cmd As SqliteCommand = Command(sql, params), r As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To r.FieldCount - 1
                    res.Names.Add(r.GetName(i))
                    res.Types.Add(If(raw, JetType.Unknown, DeclaredType(r.GetDataTypeName(i), Nothing)))
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    For i As Integer = 0 To r.FieldCount - 1
                        row(i) = If(raw, r.GetValue(i), FromDb(r.GetValue(i), res.Types(i)))
                    Next
                    res.Rows.Add(row)
                End While
            End Using
            Return res
        End Function

        ''' <summary>
        ''' Runs a SELECT. When it reads one table (no join, grouping or union) each row's rowid is
        ''' kept in Ids, so that the row can be written back while other recordsets are open.
        ''' </summary>
        Public Function OpenSelect(ByVal sql As String, ByVal params As IList) As JetResult
            Dim table As String = Nothing
            Dim s As String = Translate(sql, table)
            If table IsNot Nothing Then s = Regex.Replace(s, "^\s*SELECT\s", "SELECT rowid AS " & RowIdName & ", ", Opts)
            Dim res As JetResult = Query(s, params)
            If table IsNot Nothing Then
                res.Table = table
                res.Ids = New List(Of Long)
                For i As Integer = 0 To res.Rows.Count - 1
                    Dim row As Object() = res.Rows(i)
                    res.Ids.Add(CLng(row(0)))
                    res.Rows(i) = row.Skip(1).ToArray()
                Next
                res.Names.RemoveAt(0)
                res.Types.RemoveAt(0)
            End If
            Return res
        End Function

        ''' <summary>Runs anything but a SELECT: Jet DDL is emulated, the rest translated.</summary>
        Public Function NonQuery(ByVal sql As String, ByVal params As IList) As Integer
            If Ddl(sql) Then Return 0
            Return Exec(Translate(sql, Nothing), params)
        End Function

        Public Function Insert(ByVal table As String, ByVal cols As List(Of String), ByVal vals As List(Of Object)) As Long
            If cols.Count = 0 Then
                Exec("INSERT INTO " & Q(table) & " DEFAULT VALUES", Nothing)
            Else
                Exec("INSERT INTO " & Q(table) & " (" & String.Join(", ", cols.Select(AddressOf Q)) & ") VALUES (" &
                     String.Join(", ", cols.Select(Function(c) "?")) & ")", vals)
            End If
            Using cmd As SqliteCommand = Command("SELECT last_insert_rowid()", Nothing)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>Updates the row whose key columns hold keyVals (or whose rowid is the one value).</summary>
        Public Function UpdateRow(ByVal table As String, ByVal cols As List(Of String), ByVal vals As List(Of Object),
                                  ByVal keyCols As List(Of String), ByVal keyVals As List(Of Object)) As Integer
            If cols.Count = 0 Then Return 1
            Return Exec("UPDATE " & Q(table) & " SET " & String.Join(", ", cols.Select(Function(c) Q(c) & " = ?")) &
                        KeyWhere(keyCols), vals.Concat(keyVals).ToList())
        End Function

        Public Function DeleteRow(ByVal table As String, ByVal keyCols As List(Of String), ByVal keyVals As List(Of Object)) As Integer
            Return Exec("DELETE FROM " & Q(table) & KeyWhere(keyCols), keyVals)
        End Function

        Public Function ReadRow(ByVal table As String, ByVal rowid As Long) As JetResult
            Return Query("SELECT * FROM " & Q(table) & " WHERE rowid = ?", New Object() {rowid})
        End Function

        Public Shared Function RowIdKey() As List(Of String)
            Return New List(Of String) From {"rowid"}
        End Function

        Private Shared Function KeyWhere(ByVal keyCols As List(Of String)) As String
            Return " WHERE " & String.Join(" AND ", keyCols.Select(Function(c) If(c = "rowid", "rowid = ?", Q(c) & " IS ?")))
        End Function
#End Region

#Region " Access SQL to SQLite "
        ''' <summary>
        ''' The one place where Access SQL becomes SQLite SQL. Literals ('..', [..]) are set aside
        ''' first; #date# literals become stored-date text; True/False become -1/0; Format, DateAdd
        ''' and IsNull call the functions below (IIf is SQLite's own iif); DELETE * loses its star;
        ''' the targets of UPDATE T SET T.col = lose their table; / always divides as real numbers;
        ''' LIKE patterns take * and ? as % and _. Text columns are NOCASE, so = LIKE and ORDER BY
        ''' ignore case as in Access. table is set when the statement is a SELECT of one table.
        ''' </summary>
        Public Shared Function Translate(ByVal sql As String, ByRef table As String) As String
            Dim lits As New List(Of String)
            Dim s As String = Regex.Replace(sql, "'(?:[^']|'')*'|\[[^\]]*\]|#[^#']*#",
                Function(m)
                    Dim t As String = m.Value
                    If t.StartsWith("#") Then t = "'" & ParseJetDate(t.Trim("#"c)).ToString(DateFormat, CultureInfo.InvariantCulture) & "'"
                    lits.Add(t)
                    Return ChrW(1) & (lits.Count - 1) & ChrW(1)
                End Function)
            s = Regex.Replace(s, "\bTrue\b", "-1", Opts)
            s = Regex.Replace(s, "\bFalse\b", "0", Opts)
            s = Regex.Replace(s, "\bDELETE\s+\*\s*FROM\b", "DELETE FROM", Opts)
            s = Regex.Replace(s, "\b(Format|DateAdd|IsNull)\s*\(", "JET_$1(", Opts)
            s = s.Replace("/", "*1.0/")
            s = Regex.Replace(s, "\bLIKE\s+\x01(\d+)\x01",
                Function(m)
                    Dim i As Integer = CInt(m.Groups(1).Value)
                    lits(i) = lits(i).Replace("*", "%").Replace("?", "_")
                    Return m.Value
                End Function, Opts)
            Dim upd As Match = Regex.Match(s, "^\s*UPDATE\s+(\w+)\s+SET\b", Opts)
            If upd.Success Then s = Regex.Replace(s, "(?<=(\bSET|,)\s*)" & upd.Groups(1).Value & "\.", "", Opts)
            table = Nothing
            Dim sel As Match = Regex.Match(s, "^\s*SELECT\s+(?!DISTINCT\b|TOP\b)([^(]+?)\s+FROM\s+(\w+|\x01\d+\x01)\s*(;|\bWHERE\b|\bORDER\b|$)", Opts)
            If sel.Success AndAlso Not Regex.IsMatch(s, "\bUNION\b|\bJOIN\b|\bGROUP\s+BY\b|\(\s*SELECT\b", Opts) Then
                table = Regex.Replace(sel.Groups(2).Value, "\x01(\d+)\x01", Function(m) lits(CInt(m.Groups(1).Value))).Trim("["c, "]"c)
            End If
            Return Regex.Replace(s, "\x01(\d+)\x01", Function(m) lits(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>A #date# literal: as the code wrote it (this culture), else US/ISO as Jet reads it.</summary>
        Private Shared Function ParseJetDate(ByVal s As String) As Date
            Dim d As Date
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Throw New FormatException("Syntax error in date in query expression '#" & s & "#'.")
        End Function
#End Region

#Region " Jet DDL "
        ''' <summary>
        ''' Emulates the Jet DDL that SQLite reads differently: CREATE TABLE with Jet types,
        ''' CREATE INDEX ... WITH PRIMARY, and ALTER TABLE ADD/ALTER/DROP COLUMN, DROP CONSTRAINT and
        ''' ADD FOREIGN KEY. Returns False for anything else.
        ''' </summary>
        Private Function Ddl(ByVal sql As String) As Boolean
            Dim m As Match = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+" & Name & "\s*\((.*)\)[\s;]*$", Opts)
            If m.Success Then
                Dim t As New JetTable With {.Name = Unbracket(m.Groups(1).Value)}
                For Each item As String In Regex.Split(m.Groups(2).Value, ",(?![^(]*\))")
                    Dim pk As Match = Regex.Match(item, "^\s*(CONSTRAINT\s+" & Name & "\s+)?PRIMARY\s+KEY\s*\(([^)]*)\)", Opts)
                    If pk.Success Then
                        t.PrimaryKey = NameList(pk.Groups(3).Value)
                    Else
                        t.Columns.Add(ParseColumn(item))
                        If Regex.IsMatch(item, "\bPRIMARY\s+KEY\b", Opts) Then t.PrimaryKey.Add(t.Columns.Last.Name)
                    End If
                Next
                CreateTable(t)
                Return True
            End If
            m = Regex.Match(sql, "^\s*CREATE\s+(UNIQUE\s+)?INDEX\s+" & Name & "\s+ON\s+" & Name & "\s*\(([^)]*)\)\s*(WITH\s+PRIMARY\b)?", Opts)
            If m.Success Then
                Dim t As JetTable = TableOrFail(m.Groups(3).Value)
                If m.Groups(5).Success Then
                    t.PrimaryKey = NameList(m.Groups(4).Value)
                    Rebuild(t)
                Else
                    Dim idx As New JetIndex With {.Name = Unbracket(m.Groups(2).Value), .Unique = m.Groups(1).Success, .Columns = NameList(m.Groups(4).Value)}
                    Exec(IndexSql(t, idx), Nothing)
                End If
                Return True
            End If
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+" & Name & "\s+(.*?)[\s;]*$", Opts)
            If Not m.Success Then Return False
            Dim tbl As JetTable = TableOrFail(m.Groups(1).Value)
            Dim rest As String = m.Groups(2).Value
            m = Regex.Match(rest, "^ADD\s+(CONSTRAINT\s+" & Name & "\s+)?FOREIGN\s+KEY\s*\(([^)]*)\)\s*REFERENCES\s+" & Name & "\s*\(([^)]*)\)", Opts)
            If m.Success Then
                ' SQLite would only enforce it if the table were rebuilt with the key and foreign keys
                ' were switched on; the key is checked and otherwise has no effect here.
                Dim parent As JetTable = TableOrFail(m.Groups(4).Value)
                For Each c As String In NameList(m.Groups(3).Value) : ColumnOrFail(tbl, c) : Next
                For Each c As String In NameList(m.Groups(5).Value) : ColumnOrFail(parent, c) : Next
                Return True
            End If
            m = Regex.Match(rest, "^DROP\s+CONSTRAINT\s+" & Name & "$", Opts)
            If m.Success Then
                Dim idx As JetIndex = tbl.Indexes.Find(Function(i) String.Equals(i.Name, Unbracket(m.Groups(1).Value), StringComparison.OrdinalIgnoreCase))
                If idx Is Nothing Then Throw New InvalidOperationException("CHECK constraint '" & Unbracket(m.Groups(1).Value) & "' does not exist.")
                Exec("DROP INDEX " & Q(idx.Name), Nothing)
                Return True
            End If
            m = Regex.Match(rest, "^ADD\s+(COLUMN\s+)?(.*)$", Opts)
            If m.Success Then
                Dim col As JetColumn = ParseColumn(m.Groups(2).Value)
                If tbl.Column(col.Name) IsNot Nothing Then Throw New InvalidOperationException("Field '" & col.Name & "' already exists in table '" & tbl.Name & "'.")
                tbl.Columns.Add(col)
                Rebuild(tbl)
                Return True
            End If
            m = Regex.Match(rest, "^ALTER\s+(COLUMN\s+)?(.*)$", Opts)
            If m.Success Then
                Dim col As JetColumn = ParseColumn(m.Groups(2).Value)
                Dim old As JetColumn = ColumnOrFail(tbl, col.Name)
                If Not Regex.IsMatch(m.Groups(2).Value, "\bNULL\b", Opts) Then col.NotNull = old.NotNull
                col.DefaultSql = old.DefaultSql
                col.Name = old.Name
                tbl.Columns(tbl.Columns.IndexOf(old)) = col
                Rebuild(tbl)
                Return True
            End If
            m = Regex.Match(rest, "^DROP\s+(COLUMN\s+)?" & Name & "$", Opts)
            If m.Success Then
                Dim col As JetColumn = ColumnOrFail(tbl, Unbracket(m.Groups(2).Value))
                If tbl.PrimaryKey.Concat(tbl.Indexes.SelectMany(Function(i) i.Columns)).Any(Function(c) String.Equals(c, col.Name, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New InvalidOperationException("Cannot delete a field that is part of an index or is needed by the system.")
                End If
                tbl.Columns.Remove(col)
                Rebuild(tbl)
                Return True
            End If
            Throw New InvalidOperationException("Syntax error in ALTER TABLE statement.")
        End Function

        Private Function TableOrFail(ByVal name As String) As JetTable
            Dim t As JetTable = Table(Unbracket(name))
            If t Is Nothing Then Throw New InvalidOperationException("The Microsoft Jet database engine cannot find the input table or query '" & Unbracket(name) & "'.")
            Return t
        End Function

        Private Shared Function ColumnOrFail(ByVal t As JetTable, ByVal name As String) As JetColumn
            Dim c As JetColumn = t.Column(name)
            If c Is Nothing Then Throw New InvalidOperationException("Field '" & name & "' does not exist in table '" & t.Name & "'.")
            Return c
        End Function

        ''' <summary>A Jet column definition: name type[(size)] [NOT NULL | NULL] [PRIMARY KEY].</summary>
        Private Shared Function ParseColumn(ByVal def As String) As JetColumn
            Dim m As Match = Regex.Match(def, "^\s*" & Name & "\s+(\w+)\s*(\(\s*(\d+)\s*\))?", Opts)
            If Not m.Success Then Throw New InvalidOperationException("Syntax error in field definition '" & def.Trim() & "'.")
            Dim col As New JetColumn With {.Name = Unbracket(m.Groups(1).Value), .NotNull = Regex.IsMatch(def, "\bNOT\s+NULL\b", Opts)}
            col.Type = JetTypeOf(m.Groups(2).Value)
            If col.Type = JetType.Unknown Then Throw New InvalidOperationException("Syntax error in field definition '" & def.Trim() & "'.")
            col.Size = If(m.Groups(4).Success, CInt(m.Groups(4).Value), 255)
            Return col
        End Function

        Private Shared Function NameList(ByVal s As String) As List(Of String)
            Return s.Split(","c).Select(Function(n) Unbracket(n.Trim())).ToList()
        End Function

        Private Shared Function Unbracket(ByVal s As String) As String
            Return s.Trim().TrimStart("["c).TrimEnd("]"c)
        End Function

        Public Shared Function Q(ByVal name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Private Shared ReadOnly JetWords As New Dictionary(Of String, JetType)(StringComparer.OrdinalIgnoreCase) From {
            {"TEXT", JetType.Text}, {"VARCHAR", JetType.Text}, {"CHAR", JetType.Text},
            {"MEMO", JetType.Memo}, {"LONGTEXT", JetType.Memo}, {"BIT", JetType.Bool}, {"YESNO", JetType.Bool},
            {"BYTE", JetType.Byte}, {"SHORT", JetType.Short}, {"SMALLINT", JetType.Short},
            {"LONG", JetType.Long}, {"INT", JetType.Long}, {"INTEGER", JetType.Long},
            {"COUNTER", JetType.Counter}, {"AUTOINCREMENT", JetType.Counter},
            {"SINGLE", JetType.Single}, {"REAL", JetType.Single}, {"DOUBLE", JetType.Double}, {"FLOAT", JetType.Double},
            {"DATE", JetType.Date}, {"DATETIME", JetType.Date}, {"TIME", JetType.Date}}

        Private Shared Function JetTypeOf(ByVal word As String) As JetType
            Dim t As JetType
            Return If(JetWords.TryGetValue(word, t), t, JetType.Unknown)
        End Function

        ''' <summary>
        ''' The Jet type kept in a SQLite declared type. The stand-in writes VARCHAR(n), LONGTEXT,
        ''' BIT, BYTE, SHORT, LONG, COUNTER, SINGLE, DOUBLE and DATETIME, and INTEGER only for an
        ''' AutoNumber primary key (SQLite's rowid).
        ''' </summary>
        Public Shared Function DeclaredType(ByVal decl As String, ByRef size As Integer) As JetType
            Dim m As Match = Regex.Match(If(decl, ""), "^\s*(\w+)\s*(\(\s*(\d+))?")
            If Not m.Success Then Return JetType.Unknown
            size = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 255)
            If m.Groups(1).Value.Equals("INTEGER", StringComparison.OrdinalIgnoreCase) Then Return JetType.Counter
            Return JetTypeOf(m.Groups(1).Value)
        End Function

        Private Shared Function DeclSql(ByVal c As JetColumn) As String
            Select Case c.Type
                Case JetType.Text : Return "VARCHAR(" & c.Size & ")"
                Case JetType.Memo : Return "LONGTEXT"
                Case JetType.Date : Return "DATETIME"
                Case JetType.Bool : Return "BIT"
                Case Else : Return c.Type.ToString().ToUpperInvariant()
            End Select
        End Function
#End Region

#Region " Tables "
        ''' <summary>The table as SQLite holds it, or Nothing.</summary>
        Public Function Table(ByVal name As String) As JetTable
            Dim found As JetResult = Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name = ? COLLATE NOCASE", New Object() {name}, True)
            If found.Rows.Count = 0 Then Return Nothing
            Dim t As New JetTable With {.Name = CStr(found.Rows(0)(0))}
            Dim pk As New SortedList(Of Long, String)
            For Each r As Object() In Query("PRAGMA table_info(" & Q(t.Name) & ")", Nothing, True).Rows
                Dim c As New JetColumn With {.Name = CStr(r(1)), .NotNull = CLng(r(3)) <> 0,
                                             .DefaultSql = If(IsDBNull(r(4)), Nothing, CStr(r(4)))}
                c.Type = DeclaredType(CStr(r(2)), c.Size)
                t.Columns.Add(c)
                If CLng(r(5)) > 0 Then pk.Add(CLng(r(5)), c.Name)
            Next
            t.PrimaryKey = pk.Values.ToList()
            For Each r As Object() In Query("PRAGMA index_list(" & Q(t.Name) & ")", Nothing, True).Rows
                If CStr(r(3)) <> "c" Then Continue For
                Dim idx As New JetIndex With {.Name = CStr(r(1)), .Unique = CLng(r(2)) <> 0}
                For Each ir As Object() In Query("PRAGMA index_info(" & Q(idx.Name) & ")", Nothing, True).Rows
                    idx.Columns.Add(CStr(ir(2)))
                Next
                t.Indexes.Add(idx)
            Next
            Return t
        End Function

        Public Sub CreateTable(ByVal t As JetTable)
            Exec(TableSql(t, t.Name), Nothing)
            For Each s As String In ExtraSql(t) : Exec(s, Nothing) : Next
        End Sub

        ''' <summary>
        ''' Re-creates a table in the shape t now describes (SQLite cannot alter columns or keys),
        ''' keeping the rows of the columns that remain.
        ''' </summary>
        Private Sub Rebuild(ByVal t As JetTable)
            Dim keep As String = String.Join(", ", Table(t.Name).Columns.Where(Function(c) t.Column(c.Name) IsNot Nothing).Select(Function(c) Q(c.Name)))
            Exec("SAVEPOINT jet_ddl", Nothing)
            Try
                Exec(TableSql(t, "jet_rebuild"), Nothing)
                Exec("INSERT INTO jet_rebuild (" & keep & ") SELECT " & keep & " FROM " & Q(t.Name), Nothing)
                Exec("DROP TABLE " & Q(t.Name), Nothing)
                Exec("ALTER TABLE jet_rebuild RENAME TO " & Q(t.Name), Nothing)
                For Each s As String In ExtraSql(t) : Exec(s, Nothing) : Next
                Exec("RELEASE jet_ddl", Nothing)
            Catch
                Exec("ROLLBACK TO jet_ddl", Nothing)
                Exec("RELEASE jet_ddl", Nothing)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Text and memo are NOCASE (Access compares text without case) and text keeps its size;
        ''' Yes/No is never Null and defaults to No; an AutoNumber key is SQLite's rowid.
        ''' </summary>
        Private Shared Function TableSql(ByVal t As JetTable, ByVal name As String) As String
            Dim rowidKey As Boolean = t.PrimaryKey.Count = 1 AndAlso t.Column(t.PrimaryKey(0)).Type = JetType.Counter
            Dim defs As New List(Of String)
            For Each c As JetColumn In t.Columns
                Dim inKey As Boolean = t.PrimaryKey.Any(Function(k) String.Equals(k, c.Name, StringComparison.OrdinalIgnoreCase))
                If rowidKey AndAlso inKey Then
                    defs.Add(Q(c.Name) & " INTEGER PRIMARY KEY AUTOINCREMENT")
                    Continue For
                End If
                Dim d As String = Q(c.Name) & " " & DeclSql(c)
                If c.Type = JetType.Text OrElse c.Type = JetType.Memo Then d &= " COLLATE NOCASE"
                If c.Type = JetType.Bool Then
                    d &= " NOT NULL DEFAULT " & If(c.DefaultSql, "0")
                Else
                    If (c.NotNull OrElse inKey) AndAlso c.Type <> JetType.Counter Then d &= " NOT NULL"
                    If c.DefaultSql IsNot Nothing Then d &= " DEFAULT " & c.DefaultSql
                End If
                If c.Type = JetType.Text Then d &= " CHECK (length(" & Q(c.Name) & ") <= " & c.Size & ")"
                defs.Add(d)
            Next
            If t.PrimaryKey.Count > 0 AndAlso Not rowidKey Then defs.Add("PRIMARY KEY (" & String.Join(", ", t.PrimaryKey.Select(AddressOf Q)) & ")")
            Return "CREATE TABLE " & Q(name) & " (" & String.Join(", ", defs) & ")"
        End Function

        ''' <summary>The indexes, and a trigger numbering each AutoNumber column that is not the rowid.</summary>
        Private Shared Function ExtraSql(ByVal t As JetTable) As List(Of String)
            Dim list As List(Of String) = t.Indexes.Select(Function(i) IndexSql(t, i)).ToList()
            For Each c As JetColumn In t.Columns.Where(Function(x) x.Type = JetType.Counter)
                If t.PrimaryKey.Count = 1 AndAlso String.Equals(t.PrimaryKey(0), c.Name, StringComparison.OrdinalIgnoreCase) Then Continue For
                list.Add("CREATE TRIGGER " & Q("jet_autonumber_" & t.Name & "_" & c.Name) & " AFTER INSERT ON " & Q(t.Name) &
                         " WHEN NEW." & Q(c.Name) & " IS NULL BEGIN UPDATE " & Q(t.Name) & " SET " & Q(c.Name) &
                         " = (SELECT IFNULL(MAX(" & Q(c.Name) & "), 0) + 1 FROM " & Q(t.Name) & ") WHERE rowid = NEW.rowid; END")
            Next
            Return list
        End Function

        Private Shared Function IndexSql(ByVal t As JetTable, ByVal i As JetIndex) As String
            Return "CREATE " & If(i.Unique, "UNIQUE ", "") & "INDEX " & Q(i.Name) & " ON " & Q(t.Name) &
                   " (" & String.Join(", ", i.Columns.Select(AddressOf Q)) & ")"
        End Function
#End Region

#Region " Values "
        ''' <summary>
        ''' A stored value as Access gives it: Yes/No as Boolean, Long as Integer, Integer as Short,
        ''' dates as Date. Values of expressions keep their kind, with 32-bit numbers as Integer and
        ''' stored-date text as Date.
        ''' </summary>
        Public Shared Function FromDb(ByVal v As Object, ByVal t As JetType) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Select Case t
                Case JetType.Text, JetType.Memo : Return CStr(v)
                Case JetType.Bool : Return CBool(v)
                Case JetType.Byte : Return CByte(v)
                Case JetType.Short : Return CShort(v)
                Case JetType.Long, JetType.Counter : Return CInt(v)
                Case JetType.Single : Return CSng(v)
                Case JetType.Double : Return CDbl(v)
                Case JetType.Date
                    If TypeOf v Is Date Then Return v
                    Return Date.ParseExact(CStr(v), DateFormat, CultureInfo.InvariantCulture)
            End Select
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            If TypeOf v Is String AndAlso StoredDate.IsMatch(CStr(v)) Then Return Date.ParseExact(CStr(v), DateFormat, CultureInfo.InvariantCulture)
            Return v
        End Function

        ''' <summary>A value as it is stored in a column of type t (Null into Yes/No stores No).</summary>
        Public Shared Function ToDb(ByVal v As Object, ByVal t As JetType) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return If(t = JetType.Bool, CObj(0), DBNull.Value)
            Select Case t
                Case JetType.Text, JetType.Memo : Return CStr(v)
                Case JetType.Bool : Return If(CBool(v), -1, 0)
                Case JetType.Byte : Return CByte(v)
                Case JetType.Short : Return CShort(v)
                Case JetType.Long, JetType.Counter : Return CInt(v)
                Case JetType.Single : Return CDbl(CSng(v))
                Case JetType.Double : Return CDbl(v)
                Case JetType.Date : Return CDate(v).ToString(DateFormat, CultureInfo.InvariantCulture)
            End Select
            If TypeOf v Is Date Then Return CDate(v).ToString(DateFormat, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            Return v
        End Function
#End Region

    End Class

#Region " Access functions for SQLite "
    ''' <summary>Access Format(value, 'yyyy' | 'mm-yyyy' | 'yyyymm' ...): m is month, n minute.</summary>
    <SqliteFunction(Name:="JET_FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormatFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim v As Object = JetDb.FromDb(args(0), JetType.Unknown)
            If IsDBNull(v) Then Return DBNull.Value
            If Not TypeOf v Is Date Then Return Format(v, CStr(args(1)))
            Dim afterHour As Boolean = False
            Dim net As String = Regex.Replace(CStr(args(1)), "y+|m+|d+|h+|n+|s+|.",
                Function(m)
                    Dim tk As String = m.Value.ToLowerInvariant()
                    Select Case tk(0)
                        Case "y"c : Return If(tk.Length > 2, "yyyy", "yy")
                        Case "m"c : Return If(afterHour, tk, tk.ToUpperInvariant())
                        Case "d"c : Return tk
                        Case "h"c : afterHour = True : Return tk.ToUpperInvariant()
                        Case "n"c : Return tk.Replace("n", "m")
                        Case "s"c : Return tk
                        Case Else : Return "\" & tk
                    End Select
                End Function, RegexOptions.IgnoreCase)
            Return CDate(v).ToString(If(net.Length = 1, "%" & net, net), CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Access DateAdd(interval, number, date), e.g. DateAdd('d', -30, #...#).</summary>
    <SqliteFunction(Name:="JET_DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateAddFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim v As Object = JetDb.FromDb(args(2), JetType.Unknown)
            If IsDBNull(v) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Return JetDb.ToDb(DateAdd(CStr(args(0)), CDbl(args(1)), CDate(v)), JetType.Date)
        End Function
    End Class

    ''' <summary>Access IsNull(value): True (-1) or False (0).</summary>
    <SqliteFunction(Name:="JET_ISNULL", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNullFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(IsDBNull(args(0)), -1, 0)
        End Function
    End Class
#End Region

End Namespace
