' SQL Server replacement (stand-in): one client session. Runs T-SQL batches statement by statement
' (DECLARE/SET/IF/WHILE/BEGIN..END/EXEC/transactions/USE here; queries and DML translated by Tr and
' run on SQLite), keeps variables, table variables and #temp tables, and emulates the catalogue.
Imports System.IO
Imports Mono.Data.Sqlite

Class VarSlot
    Public Type As SqlType, Value As Object
End Class

Partial Class Session
    <ThreadStatic> Public Shared Current As Session
    Public Srv As Server, User As String, Database As String, LoginDb As String
    Public Db As SqliteConnection
    Public KeyInfo, FmtOnly, NoCount As Boolean
    Public LastIdentity As Object, LastRowCount As Long, TranCount As Integer
    Public PendingError As SqlError
    Private Frames As New List(Of Dictionary(Of String, VarSlot))
    Private Cache As New Dictionary(Of String, List(Of OutCol))(StringComparer.OrdinalIgnoreCase)
    Private CacheVersion As Integer = -1, Generation As Integer, Attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private BulkTarget As List(Of String), ReturnValue As Object, Returning As Boolean, Breaking As Boolean

    Sub New(srv As Server, user As String, db As String)
        Me.Srv = srv : Me.User = user : LoginDb = db
        Open(db)
    End Sub

    ' ---- database files ----
    Sub Open(name As String)
        Dim file = Srv.DbFile(name)
        If file Is Nothing Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        If Srv.Offline.Contains(name) Then Throw New SqlError(942, "Database '" & name & "' cannot be opened because it is offline.")
        Close()
        Db = New SqliteConnection("Data Source=" & file & ";Version=3;")
        Db.Open()
        Database = Path.GetFileNameWithoutExtension(file)
        Generation = Srv.Generation(Database)
        Attached.Clear()
        Raw("PRAGMA busy_timeout=30000; PRAGMA synchronous=OFF")
        CreateMeta(Db)
    End Sub

    ''' <summary>The bookkeeping tables of a database file (identity counters, views/functions, schemas).</summary>
    Shared Sub CreateMeta(c As SqliteConnection)
        Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS __ident(tbl TEXT PRIMARY KEY COLLATE NOCASE, col TEXT, seed INTEGER, inc INTEGER, cur INTEGER);" &
            "CREATE TABLE IF NOT EXISTS __objects(name TEXT PRIMARY KEY COLLATE NOCASE, type TEXT, def TEXT, rettype TEXT, cols TEXT);" &
            "CREATE TABLE IF NOT EXISTS __schemas(name TEXT PRIMARY KEY COLLATE NOCASE);" &
            "CREATE TABLE IF NOT EXISTS __meta(k TEXT PRIMARY KEY, v)", c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Sub Close()
        If Db IsNot Nothing Then
            Try
                Db.Close() : Db.Dispose()
            Catch
            End Try
            Db = Nothing
        End If
    End Sub

    ''' <summary>Back to a clean session (SqlClient's connection reset when a pooled connection is reused).</summary>
    Sub Reset()
        KeyInfo = False : FmtOnly = False : NoCount = False : TranCount = 0
        Open(LoginDb)
    End Sub

    Sub Raw(sql As String)
        Wrap(Sub()
                 Using cmd As New SqliteCommand(sql, Db)
                     cmd.ExecuteNonQuery()
                 End Using
             End Sub)
    End Sub

    Function Scalar(sql As String, ParamArray args As Object()) As Object
        Using cmd As New SqliteCommand(sql, Db)
            For i = 0 To args.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, args(i)) : Next
            Dim v = cmd.ExecuteScalar()
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Using
    End Function

    ''' <summary>The SQLite prefix for another database named in a three-part name (attached on demand).</summary>
    Function DbPrefix(name As String) As String
        If name = "" OrElse String.Equals(name, Database, StringComparison.OrdinalIgnoreCase) Then Return ""
        If Not Attached.Contains(name) Then
            Dim file = Srv.DbFile(name)
            If file Is Nothing Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
            Using cmd As New SqliteCommand("ATTACH DATABASE @f AS " & Tr.Q(name.ToLowerInvariant()), Db)
                cmd.Parameters.AddWithValue("@f", file) : cmd.ExecuteNonQuery()
            End Using
            Attached.Add(name)
        End If
        Return Tr.Q(name.ToLowerInvariant()) & "."
    End Function

    Sub DetachAll()
        For Each a In Attached.ToList()
            Try
                Raw("DETACH DATABASE " & Tr.Q(a.ToLowerInvariant()))
            Catch
            End Try
        Next
        Attached.Clear()
    End Sub

    ' ---- variables ----
    Function Frame() As Dictionary(Of String, VarSlot)
        Return Frames(Frames.Count - 1)
    End Function
    Function VarType(name As String) As SqlType
        Dim v As VarSlot = Nothing
        Return If(Frame().TryGetValue(name, v), v.Type, Nothing)
    End Function
    Function GetVar(name As String) As Object
        Dim v As VarSlot = Nothing
        If Not Frame().TryGetValue(name, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Return v.Value
    End Function
    Sub SetVar(name As String, value As Object)
        Dim v As VarSlot = Nothing
        If Not Frame().TryGetValue(name, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        v.Value = If(v.Type Is Nothing OrElse v.Type.Name = "table", ToSqlite(value), ForColumn(value, v.Type))
        If v.Type IsNot Nothing AndAlso v.Type.IsString AndAlso v.Type.Length > 0 AndAlso TypeOf v.Value Is String AndAlso CStr(v.Value).Length > v.Type.Length Then v.Value = CStr(v.Value).Substring(0, v.Type.Length)
    End Sub
    Function NextTimestamp() As Long
        Raw("INSERT OR IGNORE INTO __meta VALUES ('ts', 2000); UPDATE __meta SET v = v + 1 WHERE k = 'ts'")
        Return CLng(Scalar("SELECT v FROM __meta WHERE k = 'ts'"))
    End Function

    ' ---- tables and catalogue ----
    Shared ReadOnly CatalogCols As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"sys.objects", "object_id int, name nvarchar(128), type char(2), type_desc nvarchar(60), schema_id int, parent_object_id int, create_date datetime, modify_date datetime"},
        {"sys.tables", "object_id int, name nvarchar(128), type char(2), type_desc nvarchar(60), schema_id int, create_date datetime, modify_date datetime"},
        {"sys.views", "object_id int, name nvarchar(128), schema_id int"},
        {"sys.columns", "object_id int, name nvarchar(128), column_id int, system_type_id tinyint, user_type_id int, max_length smallint, precision tinyint, scale tinyint, is_nullable bit, is_identity bit, is_computed bit"},
        {"sys.schemas", "schema_id int, name nvarchar(128), principal_id int"},
        {"sys.databases", "database_id int, name nvarchar(128), state tinyint, state_desc nvarchar(60), user_access_desc nvarchar(60), create_date datetime, compatibility_level tinyint"},
        {"sys.servers", "server_id int, name nvarchar(128), data_source nvarchar(4000), product nvarchar(128), provider nvarchar(128), is_linked bit"},
        {"sysindexes", "id int, indid smallint, rows int, rowcnt bigint, name nvarchar(128)"},
        {"sysobjects", "id int, name nvarchar(128), xtype char(2), type char(2), uid smallint"},
        {"sysdatabases", "dbid smallint, name nvarchar(128), filename nvarchar(260)"}}

    Function CatalogDefCols(name As String) As List(Of OutCol)
        Return CatalogCols(name).Split(","c).Select(Function(c) c.Trim().Split(" "c)).Select(Function(a) New OutCol With {.Name = a(0), .Type = SqlType.Parse(a(1))}).ToList()
    End Function

    ''' <summary>
    ''' Ids come from a 32-bit FNV-1a hash of the lower-cased name, cut to 30 bits, plus 1000. An
    ''' object therefore keeps its id across drop and re-create, unlike SQL Server, which gives each
    ''' newly created object a new object_id.
    ''' </summary>
    Shared Function ObjId(name As String) As Integer
        Dim h As UInteger = 2166136261UI
        For Each ch In name.ToLowerInvariant()
            h = CUInt((CULng(h Xor AscW(ch)) * 16777619UL) And &HFFFFFFFFUL)
        Next
        Return CInt(h And &H3FFFFFFFUI) + 1000
    End Function

    ''' <summary>Rebuilds the temp tables that stand for sys.* views from the SQLite schema.</summary>
    Sub RefreshCatalog()
        For Each kv In CatalogCols
            Raw("DROP TABLE IF EXISTS temp." & Tr.Q(kv.Key) & "; CREATE TEMP TABLE " & Tr.Q(kv.Key) & " (" &
                String.Join(", ", CatalogDefCols(kv.Key).Select(Function(c) Tr.Q(c.Name) & " " & c.Type.Storage() & If(c.Type.IsString, " COLLATE TSQL", ""))) &
                If(kv.Key = "sys.columns", ", PRIMARY KEY (object_id, column_id)) WITHOUT ROWID", ")"))
        Next
        Dim schemas As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {{"dbo", 1}, {"sys", 4}}
        Using tx = If(TranCount > 0, Nothing, Db.BeginTransaction())
            Dim sid = 5
            For Each s In Query("SELECT name FROM __schemas ORDER BY name")
                schemas(CStr(s(0))) = sid : sid += 1
            Next
            For Each kv In schemas
                Ins("sys.schemas", kv.Value, kv.Key, 1)
            Next
            ' Every create_date and modify_date here is this one fixed value. SQL Server instead
            ' records when each object or database was created and last altered.
            Dim now = New Date(2020, 1, 1)
            For Each o In Query("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE '\_\_%' ESCAPE '\' AND name NOT LIKE 'sqlite%' UNION ALL SELECT name, type FROM __objects WHERE type NOT IN ('V')")
                Dim full = CStr(o(0)), typ = CStr(o(1)), schemaName = "dbo", nm = full
                If full.Contains(".") AndAlso typ = "table" Then schemaName = full.Substring(0, full.IndexOf("."c)) : nm = full.Substring(full.IndexOf("."c) + 1)
                Dim sch = If(schemas.ContainsKey(schemaName), schemas(schemaName), 1)
                Dim id = ObjId(full), code = If(typ = "table", "U", If(typ = "view", "V", typ))
                Dim desc = If(code = "U", "USER_TABLE", If(code = "V", "VIEW", If(code = "P", "SQL_STORED_PROCEDURE", "SQL_SCALAR_FUNCTION")))
                Ins("sys.objects", id, nm, code, desc, sch, 0, now, now)
                Ins("sysobjects", id, nm, code, code, sch)
                If code = "U" Then
                    Ins("sys.tables", id, nm, code, desc, sch, now, now)
                    ' Only one heap row (indid 0) per table is listed, whatever indexes exist. SQL
                    ' Server lists each index, with indid 1 for a clustered one.
                    Ins("sysindexes", id, 0, Scalar("SELECT count(*) FROM " & Tr.Q(full)), Scalar("SELECT count(*) FROM " & Tr.Q(full)), nm)
                End If
                If code = "V" Then Ins("sys.views", id, nm, sch)
                If code = "U" OrElse code = "V" Then
                    Dim colId = 1
                    For Each c In TableCols("", full)
                        Dim t = c.Type
                        ' max_length is -1 for max types, twice the length for n-string types, and
                        ' 8 for any type without a positive length, where SQL Server gives each
                        ' fixed-size type its own byte size, such as 4 for int. is_computed is
                        ' always 0 here, even for generated columns, which SQL Server marks 1.
                        Ins("sys.columns", id, c.Name, colId, TypeId(t), TypeId(t), If(t Is Nothing, 0, If(t.Length = -1, -1, If(t.Name.StartsWith("n") AndAlso t.IsString, t.Length * 2, If(t.Length > 0, t.Length, 8)))),
                            If(t Is Nothing, 0, t.Prec), If(t Is Nothing, 0, t.Scale), Not c.NotNull, c.IsIdentity, False)
                        colId += 1
                    Next
                End If
            Next
            ' database_id follows the sorted file list with master first, so ids shift as
            ' databases are created or dropped. SQL Server keeps each id fixed, with 2 to 4 taken
            ' by tempdb, model and msdb. compatibility_level is always 120 here.
            Dim dbid = 1
            For Each f In Srv.DatabaseNames()
                Ins("sys.databases", dbid, f, If(Srv.Offline.Contains(f), 6, 0), If(Srv.Offline.Contains(f), "OFFLINE", "ONLINE"), "MULTI_USER", now, 120)
                Ins("sysdatabases", dbid, f, Srv.DbFile(f)) : dbid += 1
            Next
            Ins("sys.servers", 0, Srv.Name, Srv.Name, "SQL Server", "SQLNCLI", False)
            For Each l In Srv.Linked
                ' Every linked server gets server_id 1 and a data source pointing back at this
                ' same listener, whereas SQL Server numbers each linked server separately.
                Ins("sys.servers", 1, l, "127.0.0.1," & Srv.Port, "SQL Server", "SQLNCLI", True)
            Next
            If tx IsNot Nothing Then tx.Commit()
        End Using
    End Sub

    Private Sub Ins(table As String, ParamArray v As Object())
        Using cmd As New SqliteCommand("INSERT INTO temp." & Tr.Q(table) & " VALUES (" & String.Join(",", v.Select(Function(x, i) "@p" & i)) & ")", Db)
            For i = 0 To v.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, ToSqlite(v(i))) : Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Shared Function TypeId(t As SqlType) As Integer
        If t Is Nothing Then Return 0
        Dim ids As New Dictionary(Of String, Integer) From {{"image", 34}, {"text", 35}, {"uniqueidentifier", 36}, {"date", 40}, {"time", 41}, {"datetime2", 42}, {"tinyint", 48}, {"smallint", 52}, {"int", 56},
            {"smalldatetime", 58}, {"real", 59}, {"money", 60}, {"datetime", 61}, {"float", 62}, {"ntext", 99}, {"bit", 104}, {"decimal", 106}, {"smallmoney", 122}, {"bigint", 127},
            {"varbinary", 165}, {"varchar", 167}, {"binary", 173}, {"char", 175}, {"timestamp", 189}, {"nvarchar", 231}, {"nchar", 239}}
        Return If(ids.ContainsKey(t.Name), ids(t.Name), 231)
    End Function

    ''' <summary>Columns of a table or view, with declared types, identity and key (cached per schema version).</summary>
    Function TableCols(prefix As String, table As String) As List(Of OutCol)
        If CacheVersion <> Srv.SchemaVersion Then Cache.Clear() : CacheVersion = Srv.SchemaVersion
        Dim key = prefix & Tr.Q(table), cols As List(Of OutCol) = Nothing
        If Cache.TryGetValue(key, cols) Then Return cols
        cols = New List(Of OutCol)
        Dim identity = ""
        If prefix <> "temp." OrElse CLng(Scalar("SELECT count(*) FROM temp.sqlite_master WHERE name = '__tident'")) > 0 Then
            identity = CStr(If(Scalar("SELECT col FROM " & If(prefix = "temp.", "temp.__tident", prefix & "__ident") & " WHERE tbl = @p0", table), ""))
        End If
        Dim viewCols As String = Nothing
        If prefix <> "temp." Then viewCols = CStr(Scalar("SELECT cols FROM " & prefix & "__objects WHERE name = @p0 AND type = 'V'", table))
        For Each r In Query("PRAGMA " & prefix & "table_xinfo(" & Tr.Q(table) & ")")
            Dim c As New OutCol With {.Name = CStr(r(1)), .Type = SqlType.Parse(CStr(If(r(2), ""))), .NotNull = ToLng(r(3)) <> 0 OrElse ToLng(r(5)) <> 0, .IsKey = ToLng(r(5)) <> 0}
            c.IsIdentity = String.Equals(c.Name, identity, StringComparison.OrdinalIgnoreCase)
            c.NotNull = c.NotNull OrElse c.IsIdentity
            c.BaseColumn = If(ToLng(r(6)) = 0, c.Name, Nothing)
            cols.Add(c)
        Next
        If viewCols IsNot Nothing Then
            Dim defs = viewCols.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To Math.Min(defs.Length, cols.Count) - 1
                Dim kv = defs(i).Split(vbTab(0))
                If kv.Length > 1 AndAlso kv(1) <> "" Then cols(i).Type = SqlType.Parse(kv(1))
                cols(i).IsKey = False
            Next
        End If
        Cache(key) = cols
        Return cols
    End Function

    ''' <summary>Maps a T-SQL table name (db.schema.table, #temp, @tablevar, sys.*) to a SQLite source.</summary>
    Function TableRef(parts As List(Of String), tr As Tr) As Source
        Dim nm = parts(parts.Count - 1), schema = If(parts.Count >= 2, parts(parts.Count - 2), ""), dbn = If(parts.Count >= 3, parts(parts.Count - 3), "")
        Dim src As New Source With {.Alias = nm}
        src.Names.Add(nm.ToLowerInvariant()) : src.Names.Add(String.Join(".", parts.Where(Function(x) x <> "")).ToLowerInvariant())
        If nm.StartsWith("@") OrElse nm.StartsWith("#") Then
            src.Sql = "temp." & Tr.Q(nm) : src.IsTable = True : src.Prefix = "temp." : src.Table = nm
            src.Cols = TableCols("temp.", nm).Select(Function(c) WithBase(c, nm)).ToList()
            If src.Cols.Count = 0 AndAlso Not tr.Skip Then Throw New SqlError(If(nm.StartsWith("@"), 1087, 208), If(nm.StartsWith("@"), "Must declare the table variable """ & nm & """.", "Invalid object name '" & nm & "'."))
            Return src
        End If
        Dim catName = If(schema.ToLowerInvariant() = "sys", "sys." & nm.ToLowerInvariant(), nm.ToLowerInvariant())
        If CatalogCols.ContainsKey(catName) AndAlso (schema.ToLowerInvariant() = "sys" OrElse catName.StartsWith("sys")) Then
            tr.NeedCatalog = True
            src.Sql = "temp." & Tr.Q(CatalogCols.Keys.First(Function(k) k.Equals(catName, StringComparison.OrdinalIgnoreCase)))
            src.Cols = CatalogDefCols(catName)
            Return src
        End If
        Dim prefix = DbPrefix(dbn)
        Dim table = If(schema = "" OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase), nm, schema & "." & nm)
        src.Sql = prefix & Tr.Q(table) : src.IsTable = True : src.Prefix = prefix : src.Table = table
        src.Cols = TableCols(prefix, table).Select(Function(c) WithBase(c, nm)).ToList()
        If src.Cols.Count = 0 AndAlso Not tr.Skip Then Throw New SqlError(208, "Invalid object name '" & String.Join(".", parts) & "'.")
        Return src
    End Function

    Private Shared Function WithBase(c As OutCol, table As String) As OutCol
        Dim r = c.Clone()
        r.BaseTable = If(c.BaseColumn Is Nothing, Nothing, table)
        Return r
    End Function

    Function FunctionType(name As String) As SqlType
        Return SqlType.Parse(CStr(Scalar("SELECT rettype FROM __objects WHERE name = @p0 AND type = 'FN'", name)))
    End Function

    ' ---- running SQL on SQLite ----
    Function Command(sql As String, tr As Tr) As SqliteCommand
        If tr IsNot Nothing AndAlso tr.NeedCatalog Then RefreshCatalog() : tr.NeedCatalog = False
        Dim cmd As New SqliteCommand(sql, Db)
        If tr IsNot Nothing Then
            For Each v In tr.Vars
                Dim slot As VarSlot = Nothing
                If Frame().TryGetValue(v, slot) AndAlso (slot.Type Is Nothing OrElse slot.Type.Name <> "table") Then cmd.Parameters.AddWithValue(v, If(slot.Value, DBNull.Value))
            Next
        End If
        Return cmd
    End Function

    Function Query(sql As String, Optional tr As Tr = Nothing) As List(Of Object())
        Dim rows As New List(Of Object())
        Wrap(Sub()
                 Using cmd = Command(sql, tr), rdr = cmd.ExecuteReader()
                     While rdr.Read()
                         Dim row(rdr.FieldCount - 1) As Object
                         rdr.GetValues(row)
                         For i = 0 To row.Length - 1 : If TypeOf row(i) Is DBNull Then row(i) = Nothing
                         Next
                         rows.Add(row)
                     End While
                 End Using
             End Sub)
        Return rows
    End Function

    Function NonQuery(sql As String, tr As Tr) As Long
        Dim n As Long
        Wrap(Sub()
                 Using cmd = Command(sql, tr)
                     n = cmd.ExecuteNonQuery()
                 End Using
             End Sub)
        LastRowCount = n
        Return n
    End Function

    ''' <summary>Runs a query and returns its result set with SQL Server types.</summary>
    Function ResultOf(q As Q, tr As Tr) As ResultSet
        Dim rs As New ResultSet With {.MetaOnly = FmtOnly, .KeyInfo = KeyInfo}
        Dim decl As New List(Of String), names As New List(Of String)
        Wrap(Sub()
                 Using cmd = Command(q.Sql, tr), rdr = cmd.ExecuteReader()
                     For i = 0 To rdr.FieldCount - 1
                         names.Add(rdr.GetName(i)) : decl.Add(rdr.GetDataTypeName(i))
                     Next
                     While rdr.Read()
                         Dim row(rdr.FieldCount - 1) As Object
                         rdr.GetValues(row)
                         For i = 0 To row.Length - 1 : If TypeOf row(i) Is DBNull Then row(i) = Nothing
                         Next
                         rs.Rows.Add(row)
                     End While
                 End Using
             End Sub)
        Dim known = q.Cols.Count = names.Count
        For i = 0 To names.Count - 1
            Dim c = If(known, q.Cols(i).Clone(), New OutCol With {.Name = names(i)})
            If c.Type Is Nothing Then c.Type = SqlType.Parse(If(decl(i) IsNot Nothing AndAlso decl(i).StartsWith("T_"), decl(i), ""))
            If c.Type Is Nothing OrElse c.Type.Name = "sql_variant" Then c.Type = Infer(rs.Rows, i)
            If c.Name Is Nothing Then c.Name = ""
            rs.Cols.Add(c)
        Next
        If KeyInfo Then
            For Each grp In rs.Cols.Where(Function(c) c.BaseTable IsNot Nothing).GroupBy(Function(c) c.BaseTable.ToLowerInvariant())
                Dim all = TableCols("", grp.First().BaseTable).Where(Function(c) c.IsKey).Select(Function(c) c.Name.ToLowerInvariant()).ToList()
                Dim have = grp.Where(Function(c) c.IsKey).Select(Function(c) c.BaseColumn.ToLowerInvariant()).ToList()
                If all.Count = 0 OrElse all.Except(have).Any() Then
                    For Each c In grp : c.IsKey = False : Next
                End If
            Next
        Else
            For Each c In rs.Cols : c.IsKey = False : Next
        End If
        LastRowCount = rs.Rows.Count
        Return rs
    End Function

    ''' <summary>The type of a computed column nobody could type statically, from its values.</summary>
    Shared Function Infer(rows As List(Of Object()), i As Integer) As SqlType
        Dim t As String = Nothing
        For Each r In rows
            Dim v = r(i)
            If v Is Nothing Then Continue For
            Dim k = If(TypeOf v Is Long, If(CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue, "bigint", "int"), If(TypeOf v Is Double, "float", If(TypeOf v Is Byte(), "varbinary", "nvarchar")))
            If t Is Nothing OrElse t = k Then
                t = k
            ElseIf (t = "int" OrElse t = "bigint" OrElse t = "float") AndAlso (k = "int" OrElse k = "bigint" OrElse k = "float") Then
                t = If(t = "float" OrElse k = "float", "float", "bigint")
            Else
                t = "nvarchar"
            End If
        Next
        Return New SqlType(If(t, "int"), -1)
    End Function

    ''' <summary>Runs SQLite work, turning its errors into SQL Server errors.</summary>
    Sub Wrap(work As Action)
        PendingError = Nothing
        Try
            work()
        Catch e As SqliteException
            If PendingError IsNot Nothing Then Dim pe = PendingError : PendingError = Nothing : Throw pe
            Throw MapError(e.Message)
        End Try
    End Sub

    Shared Function MapError(msg As String) As SqlError
        Dim m = msg.Replace(vbCr, " ").Replace(vbLf, " ")
        Dim after = Function(key As String) m.Substring(m.IndexOf(key) + key.Length).Trim()
        If m.Contains("no such table:") Then Return New SqlError(208, "Invalid object name '" & after("no such table:").Replace("main.", "") & "'.")
        If m.Contains("no such column:") Then Return New SqlError(207, "Invalid column name '" & after("no such column:").Split("."c).Last().Trim(""""c, "`"c) & "'.")
        ' Every SQLite UNIQUE failure becomes 2627 about a PRIMARY KEY, with no constraint name or
        ' duplicate value. SQL Server names the constraint, gives the key value, and reports
        ' unique-index violations as 2601.
        If m.Contains("UNIQUE constraint failed") Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object '" & after("UNIQUE constraint failed:").Split("."c)(0) & "'.")
        If m.Contains("NOT NULL constraint failed") Then
            Dim tc = after("NOT NULL constraint failed:").Split("."c)
            ' The message always says INSERT fails, even for an UPDATE, where SQL Server says
            ' UPDATE fails.
            Return New SqlError(515, "Cannot insert the value NULL into column '" & tc.Last() & "', table '" & tc(0) & "'; column does not allow nulls. INSERT fails.")
        End If
        If m.Contains("already exists") Then Return New SqlError(2714, "There is already an object named '" & m.Split(""""c).Reverse().Skip(1).FirstOrDefault() & "' in the database.")
        If m.Contains("ambiguous column name") Then Return New SqlError(209, "Ambiguous column name '" & after("ambiguous column name:") & "'.")
        ' SQL Server's 102 text reads Incorrect syntax near a token; here SQLite's own message is
        ' appended instead.
        If m.Contains("syntax error") Then Return New SqlError(102, "Incorrect syntax: " & m)
        ' Any other SQLite failure surfaces as error 50000, the number SQL Server uses for
        ' RAISERROR with a message text.
        Return New SqlError(50000, m)
    End Function
End Class
