' SQL Server replacement (stand-in): CREATE/DROP/ALTER/TRUNCATE, database files (BACKUP/RESTORE as
' copies of the SQLite file) and the rows of a SqlBulkCopy.
Imports System.IO
Imports Mono.Data.Sqlite

Partial Class Session
    Private Sub Ddl(tr As Tr, results As List(Of Object), run As Boolean)
        Dim verb = tr.Name().ToUpperInvariant()
        If verb = "CREATE" AndAlso tr.Acc("OR") Then tr.Need("ALTER") : verb = "ALTER"
        ' UNIQUE and the clustering words are read and dropped, so CREATE UNIQUE INDEX builds a
        ' plain index here that accepts duplicate keys, unlike SQL Server, which rejects them.
        tr.Acc("UNIQUE") : tr.Acc("CLUSTERED") : tr.Acc("NONCLUSTERED")
        Dim what = tr.Name().ToUpperInvariant()
        If what = "PROC" Then what = "PROCEDURE"
        Dim ifExists = False
        If verb = "DROP" AndAlso tr.Kw("IF") AndAlso tr.Kw("EXISTS", 1) Then tr.P += 2 : ifExists = True
        Select Case what
            Case "TABLE"
                If verb = "CREATE" Then
                    Dim parts = tr.QName(), d = tr.TableBody()
                    If run Then
                        Dim nm = parts.Last(), isTemp = nm.StartsWith("#")
                        Dim schema = If(parts.Count >= 2, parts(parts.Count - 2), "")
                        Dim table = If(schema = "" OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase), nm, schema & "." & nm)
                        Dim prefix = If(isTemp, "temp.", DbPrefix(If(parts.Count >= 3, parts(parts.Count - 3), "")))
                        If TableCols(prefix, table).Count > 0 Then Throw New SqlError(2714, "There is already an object named '" & nm & "' in the database.")
                        CreateTable(prefix, table, d, isTemp)
                    End If
                ElseIf verb = "DROP" Then
                    Do
                        Dim src = TableRef(tr.QName(), New Tr(Nothing, "", Me) With {.Skip = True})
                        If run Then
                            If src.Cols.Count = 0 Then
                                If Not ifExists Then Throw New SqlError(3701, "Cannot drop the table '" & src.Alias & "', because it does not exist or you do not have permission.")
                            Else
                                Raw("DROP TABLE " & src.Sql)
                                Raw("DELETE FROM " & If(src.Prefix = "temp.", "temp.__tident", src.Prefix & "__ident") & " WHERE tbl = '" & src.Table.Replace("'", "''") & "'")
                                Srv.SchemaVersion += 1
                            End If
                        End If
                    Loop While tr.Acc(",")
                ElseIf verb = "TRUNCATE" Then
                    Dim src = TableRef(tr.QName(), tr)
                    If run Then
                        NonQuery("DELETE FROM " & src.Sql, Nothing)
                        Raw("UPDATE " & If(src.Sql.StartsWith("temp."), "temp.__tident", "__ident") & " SET cur = seed - inc WHERE tbl = '" & src.Alias.Replace("'", "''") & "'")
                    End If
                Else
                    AlterTable(tr, run)
                End If
            Case "VIEW", "FUNCTION", "PROCEDURE"
                If verb = "DROP" Then
                    Do
                        Dim nm = tr.QName().Last()
                        If run Then
                            If CLng(Scalar("SELECT count(*) FROM __objects WHERE name = @p0", nm)) = 0 AndAlso Not ifExists Then Throw New SqlError(3701, "Cannot drop the " & what.ToLowerInvariant() & " '" & nm & "', because it does not exist or you do not have permission.")
                            DropObject(nm)
                        End If
                    Loop While tr.Acc(",")
                    Return
                End If
                Dim name = tr.QName().Last(), start = tr.Cur().Start
                If what = "VIEW" Then
                    Dim colNames As List(Of String) = Nothing
                    If tr.Acc("(") Then
                        colNames = New List(Of String)
                        Do : colNames.Add(tr.Name()) : Loop While tr.Acc(",")
                        tr.Need(")")
                    End If
                    While tr.Acc("WITH") : tr.Name() : End While
                    tr.Need("AS")
                    Dim q = tr.Query()
                    If colNames IsNot Nothing Then
                        For i = 0 To Math.Min(colNames.Count, q.Cols.Count) - 1 : q.Cols(i) = q.Cols(i).Clone() : q.Cols(i).Name = colNames(i) : Next
                    End If
                    If run Then
                        If verb = "ALTER" Then DropObject(name)
                        Dim sel = If(colNames Is Nothing, q.Sql, "SELECT * FROM (" & q.Sql & ")")
                        Wrap(Sub() Raw("CREATE VIEW " & Tr.Q(name) & If(colNames Is Nothing, "", "(" & String.Join(", ", colNames.Select(AddressOf Tr.Q)) & ")") & " AS " & sel))
                        SaveObject(name, "V", tr.Text.Substring(start), Nothing, String.Join(vbLf, q.Cols.Select(Function(c) c.Name & vbTab & If(c.Type Is Nothing, "", c.Type.ToString()))))
                    End If
                Else
                    Dim rt As String = Nothing
                    Dim save = tr.P
                    While Not tr.AtEnd() AndAlso Not tr.Kw("RETURNS") AndAlso Not tr.Kw("AS") : tr.P += 1 : End While
                    If tr.Acc("RETURNS") Then rt = tr.TypeSpec().ToString()
                    Dim body = tr.Text.Substring(start)
                    tr.P = tr.Toks.Count - 1
                    If run Then
                        If verb = "ALTER" Then DropObject(name)
                        If CLng(Scalar("SELECT count(*) FROM __objects WHERE name = @p0", name)) > 0 Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
                        SaveObject(name, If(what = "FUNCTION", "FN", "P"), body, rt, Nothing)
                    End If
                End If
            Case "INDEX"
                Dim nm = tr.Name()
                tr.Need("ON")
                Dim src = TableRef(tr.QName(), tr)
                If verb = "DROP" Then
                    ' A missing index is dropped silently here even without IF EXISTS, unlike SQL
                    ' Server, which raises an error.
                    If run Then Raw("DROP INDEX IF EXISTS " & Tr.Q(src.Alias & "." & nm))
                    Return
                End If
                tr.Need("(")
                Dim cols As New List(Of String)
                Do
                    cols.Add(Tr.Q(tr.Name())) : If Not tr.Acc("ASC") Then tr.Acc("DESC")
                Loop While tr.Acc(",")
                tr.Need(")")
                If tr.Acc("INCLUDE") Then tr.Need("(") : tr.SkipParens()
                If tr.Acc("WHERE") Then tr.Expr()
                tr.SkipWith()
                If run Then Raw("CREATE INDEX IF NOT EXISTS " & Tr.Q(src.Alias & "." & nm) & " ON " & src.Sql.Replace("temp.", "") & " (" & String.Join(", ", cols) & ")")
            Case "SCHEMA"
                Dim nm = tr.Name()
                If tr.Acc("AUTHORIZATION") Then tr.Name()
                If run Then
                    If verb = "CREATE" Then
                        If CLng(Scalar("SELECT count(*) FROM __schemas WHERE name = @p0", nm)) > 0 Then Throw New SqlError(2714, "There is already an object named '" & nm & "' in the database.")
                        Raw("INSERT INTO __schemas VALUES ('" & nm.Replace("'", "''") & "')")
                    Else
                        ' Dropping a schema that does not exist is a silent no-op here, unlike SQL
                        ' Server, which raises an error.
                        Raw("DELETE FROM __schemas WHERE name = '" & nm.Replace("'", "''") & "'")
                    End If
                End If
            Case "DATABASE"
                Dim names As New List(Of String) From {tr.Name()}
                While verb = "DROP" AndAlso tr.Acc(",") : names.Add(tr.Name()) : End While
                Dim opts As New List(Of String)
                tr.Acc("SET")
                While Not tr.StmtEnd()
                    If tr.Cur().Is("(") Then tr.P += 1 : tr.SkipParens() Else opts.Add(tr.Cur().Text.ToUpperInvariant()) : tr.P += 1
                    If tr.Kw("ROLLBACK") AndAlso opts.LastOrDefault() = "WITH" Then tr.P += 1
                End While
                If Not run Then Return
                Select Case verb
                    Case "CREATE"
                        If Srv.DbFile(names(0)) IsNot Nothing Then Throw New SqlError(1801, "Database '" & names(0) & "' already exists. Choose a different database name.")
                        Srv.CreateDatabase(names(0))
                    Case "DROP"
                        For Each nm In names
                            If Srv.DbFile(nm) Is Nothing Then Throw New SqlError(3701, "Cannot drop the database '" & nm & "', because it does not exist or you do not have permission.")
                            If String.Equals(nm, Database, StringComparison.OrdinalIgnoreCase) Then Throw New SqlError(3702, "Cannot drop database """ & nm & """ because it is currently in use.")
                            DetachAll()
                            Srv.DropDatabase(nm)
                        Next
                    Case "ALTER"
                        If opts.Contains("OFFLINE") Then
                            ' Only OFFLINE and ONLINE take effect; every other ALTER DATABASE
                            ' option is read and ignored, unlike SQL Server.
                            SyncLock Srv.Offline : Srv.Offline.Add(names(0)) : End SyncLock
                            Srv.Bump(names(0))
                        End If
                        If opts.Contains("ONLINE") Then SyncLock Srv.Offline : Srv.Offline.Remove(names(0)) : End SyncLock
                End Select
            Case "LOGIN", "USER", "TRIGGER", "STATISTICS", "SYNONYM"
                ' Logins, users, triggers, statistics and synonyms are skipped without being
                ' created, so such a trigger never fires here, unlike SQL Server.
                While Not tr.AtEnd() AndAlso Not tr.Kw("GO") AndAlso Not (tr.Cur().Is(";")) : tr.P += 1 : End While
            Case Else
                Throw tr.Syntax()
        End Select
    End Sub

    Private Sub SaveObject(name As String, type As String, def As String, rettype As String, cols As String)
        Using cmd As New SqliteCommand("INSERT OR REPLACE INTO __objects VALUES (@n, @t, @d, @r, @c)", Db)
            cmd.Parameters.AddWithValue("@n", name) : cmd.Parameters.AddWithValue("@t", type) : cmd.Parameters.AddWithValue("@d", def)
            cmd.Parameters.AddWithValue("@r", If(rettype, CObj(DBNull.Value))) : cmd.Parameters.AddWithValue("@c", If(cols, CObj(DBNull.Value)))
            cmd.ExecuteNonQuery()
        End Using
        Srv.SchemaVersion += 1
    End Sub

    Private Sub DropObject(name As String)
        Dim t = CStr(Scalar("SELECT type FROM __objects WHERE name = @p0", name))
        If t = "V" Then Raw("DROP VIEW IF EXISTS " & Tr.Q(name))
        Raw("DELETE FROM __objects WHERE name = '" & name.Replace("'", "''") & "'")
        Srv.SchemaVersion += 1
    End Sub

    Private Sub AlterTable(tr As Tr, run As Boolean)
        Dim parts = tr.QName()
        Dim src = TableRef(parts, tr)
        If tr.Acc("WITH") Then tr.P += 1
        Dim tname = If(parts.Count >= 2 AndAlso Not parts(parts.Count - 2).Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso parts(parts.Count - 2) <> "", parts(parts.Count - 2) & "." & parts.Last(), parts.Last())
        If tr.Acc("ADD") Then
            Do
                ' Named constraints are parsed and discarded, so keys, foreign keys, CHECK and
                ' DEFAULT constraints added by ALTER TABLE are never enforced here, unlike SQL
                ' Server.
                If tr.Acc("CONSTRAINT") Then
                    tr.Name()
                    If tr.Acc("DEFAULT") Then
                        tr.Expr() : tr.Need("FOR") : tr.Name()
                    ElseIf tr.Acc("PRIMARY") OrElse tr.Acc("UNIQUE") OrElse tr.Acc("FOREIGN") OrElse tr.Acc("CHECK") Then
                        tr.Acc("KEY") : tr.Acc("CLUSTERED") : tr.Acc("NONCLUSTERED")
                        If tr.Acc("(") Then tr.SkipParens()
                        If tr.Kw("REFERENCES") Then tr.SkipRef()
                        tr.SkipWith()
                    End If
                ElseIf tr.Acc("PRIMARY") OrElse tr.Acc("FOREIGN") Then
                    tr.Acc("KEY") : tr.Acc("CLUSTERED") : tr.Acc("NONCLUSTERED") : tr.Need("(") : tr.SkipParens()
                    If tr.Kw("REFERENCES") Then tr.SkipRef()
                Else
                    tr.Acc("COLUMN")
                    Dim d As New Tr.TableDef
                    Dim def = tr.ColumnDef(d, Nothing)
                    ' A NOT NULL column added without DEFAULT becomes nullable here, unlike SQL
                    ' Server, which keeps it NOT NULL and fails on a table that already has rows.
                    If Not def.Contains(" DEFAULT ") Then def = def.Replace(" NOT NULL", "")
                    If run Then
                        If src.Cols.Any(Function(c) def.StartsWith(Tr.Q(c.Name) & " ", StringComparison.OrdinalIgnoreCase)) Then Throw New SqlError(2705, "Column names in each table must be unique. Column name '" & def.Split(""""c)(1) & "' in table '" & tname & "' is specified more than once.")
                        Wrap(Sub() Raw("ALTER TABLE " & src.Sql & " ADD COLUMN " & def))
                        If d.Identity IsNot Nothing Then IdentityColumn(src.Prefix, tname, d, src.Prefix = "temp.")
                        If d.Timestamp IsNot Nothing Then
                            TimestampTriggers(src.Prefix, tname, d.Timestamp)
                            Raw("UPDATE " & src.Sql & " SET " & Tr.Q(d.Timestamp) & " = tf('ts')")
                        End If
                        Srv.SchemaVersion += 1
                        src.Cols = TableCols("", tname)
                    End If
                End If
            Loop While tr.Acc(",")
        ElseIf tr.Acc("DROP") Then
            Do
                If tr.Acc("CONSTRAINT") Then
                    ' DROP CONSTRAINT only reads the name and removes nothing, unlike SQL Server.
                    tr.Name()
                Else
                    tr.Acc("COLUMN")
                    Dim cn = tr.Name()
                    If run Then
                        For Each ev In {"INSERT", "UPDATE"}
                            Raw("DROP TRIGGER IF EXISTS " & Tr.Q(tname & "_ts_" & ev))
                        Next
                        Wrap(Sub() Raw("ALTER TABLE " & src.Sql & " DROP COLUMN " & Tr.Q(cn)))
                        Dim other = src.Cols.FirstOrDefault(Function(c) c.Type IsNot Nothing AndAlso c.Type.Name = "timestamp" AndAlso Not c.Name.Equals(cn, StringComparison.OrdinalIgnoreCase))
                        If other IsNot Nothing Then TimestampTriggers("", tname, other.Name)
                        Srv.SchemaVersion += 1
                    End If
                End If
            Loop While tr.Acc(",")
        ElseIf tr.Acc("ALTER") Then
            ' ALTER COLUMN is parsed, but the column's type and nullability stay as they were,
            ' unlike SQL Server.
            tr.Acc("COLUMN") : tr.Name() : tr.TypeSpec()
            While tr.Acc("NOT") OrElse tr.Acc("NULL") OrElse tr.Acc("COLLATE") : If tr.Toks(tr.P - 1).Is("COLLATE") Then tr.Name()
            End While
        Else
            While Not tr.StmtEnd() : tr.P += 1 : End While
        End If
    End Sub

    ' ---- database files ----
    ''' <summary>A Windows path as Mono names it for the program: C:\X is the folder C: in the working folder (the program's).</summary>
    Function MapPath(p As String) As String
        Return p.Replace("\", "/")
    End Function

    Private Sub BackupRestore(tr As Tr, results As List(Of Object), run As Boolean)
        Dim backup = tr.Name().ToUpperInvariant() = "BACKUP"
        Dim kind = tr.Name().ToUpperInvariant()
        Dim dbn As String = Nothing
        If kind = "DATABASE" OrElse kind = "LOG" Then dbn = tr.Name()
        tr.Acc("TO") : tr.Acc("FROM") : tr.Need("DISK") : tr.Need("=")
        Dim pathEx = tr.Expr()
        If tr.Acc("WITH") Then
            Do
                If tr.Cur().IsName() Then tr.P += 1
                If tr.Acc("=") OrElse (tr.Cur().Kind = TK.Str) Then tr.Expr()
                If tr.Acc("TO") Then tr.Expr()
            Loop While tr.Acc(",")
        End If
        If Not run Then Return
        Dim bak = MapPath(ToStr(Eval(pathEx, tr)))
        ' BACKUP LOG makes the same full file copy as BACKUP DATABASE here, unlike SQL Server.
        If backup Then
            Dim src = Srv.DbFile(dbn)
            If src Is Nothing Then Throw New SqlError(911, "Database '" & dbn & "' does not exist. Make sure that the name is entered correctly.")
            Dim dir = Path.GetDirectoryName(bak)
            If dir <> "" AndAlso Not Directory.Exists(dir) Then Throw New SqlError(3201, "Cannot open backup device '" & bak & "'. Operating system error 3(The system cannot find the path specified.).")
            If File.Exists(bak) Then File.Delete(bak)
            Dim pre = If(String.Equals(dbn, Database, StringComparison.OrdinalIgnoreCase), "", DbPrefix(dbn))
            Raw("INSERT OR REPLACE INTO " & pre & "__meta VALUES ('dbname', '" & dbn.Replace("'", "''") & "')")
            Using cmd As New SqliteCommand("VACUUM " & If(pre = "", "", pre.TrimEnd("."c) & " ") & "INTO @f", Db)
                cmd.Parameters.AddWithValue("@f", bak) : cmd.ExecuteNonQuery()
            End Using
            Return
        End If
        If Not File.Exists(bak) Then Throw New SqlError(3201, "Cannot open backup device '" & bak & "'. Operating system error 2(The system cannot find the file specified.).")
        Dim origin As String
        Try
            Using c As New SqliteConnection("Data Source=" & bak & ";Version=3;Read Only=True")
                c.Open()
                Using cmd As New SqliteCommand("SELECT v FROM __meta WHERE k = 'dbname'", c)
                    origin = CStr(If(cmd.ExecuteScalar(), Path.GetFileNameWithoutExtension(bak)))
                End Using
            End Using
        Catch e As SqliteException
            Throw New SqlError(3241, "The media family on device '" & bak & "' is incorrectly formed. SQL Server cannot process this media family.")
        End Try
        If kind = "FILELISTONLY" OrElse kind = "HEADERONLY" Then
            Dim rs As ResultSet
            If kind = "FILELISTONLY" Then
                rs = ListResult("LogicalName nvarchar(128), PhysicalName nvarchar(260), Type char(1), FileGroupName nvarchar(128), Size decimal(20), MaxSize decimal(20), FileId bigint")
                ' Apart from the data file's length, these sizes are fixed values and are not read
                ' from any database.
                rs.Rows.Add({origin, Path.Combine(Srv.DataDir, origin & ".mdf"), "D", "PRIMARY", New FileInfo(bak).Length, 35184372080640L, 1L})
                rs.Rows.Add({origin & "_log", Path.Combine(Srv.DataDir, origin & "_log.ldf"), "L", Nothing, 0L, 2199023255552L, 2L})
            Else
                rs = ListResult("BackupName nvarchar(128), BackupDescription nvarchar(255), BackupType smallint, DatabaseName nvarchar(128), ServerName nvarchar(128), BackupStartDate datetime, BackupFinishDate datetime, Position smallint")
                rs.Rows.Add({origin & "-Full Database Backup", Nothing, 1L, origin, Srv.Name, File.GetLastWriteTime(bak), File.GetLastWriteTime(bak), 1L})
            End If
            results.Add(rs)
            Return
        End If
        ' RESTORE LOG does nothing here, unlike SQL Server, which applies the log backup.
        If kind <> "DATABASE" Then Return
        Dim target = If(Srv.DbFile(dbn), Path.Combine(Srv.DataDir, dbn & ".mdf"))
        Dim mine = String.Equals(dbn, Database, StringComparison.OrdinalIgnoreCase)
        If mine Then Close() Else DetachAll()
        SyncLock Srv
            If File.Exists(target) Then File.Delete(target)
            File.Copy(bak, target)
            Srv.Bump(dbn)
        End SyncLock
        If mine Then Open(dbn)
    End Sub

    ''' <summary>The rows of a SqlBulkCopy (after its INSERT BULK statement), into the target table.</summary>
    Sub BulkInsert(names As List(Of String), rows As List(Of Object()))
        Current = Me
        If BulkTarget Is Nothing Then Throw New SqlError(4866, "Bulk load without INSERT BULK.")
        Dim tr As New Tr(New List(Of Tok) From {New Tok With {.Kind = TK.EOF}}, "", Me)
        Dim src = TableRef(BulkTarget, tr)
        BulkTarget = Nothing
        Dim cols = names.Select(Function(n) src.Cols.FirstOrDefault(Function(c) c.Name.Equals(n, StringComparison.OrdinalIgnoreCase))).ToList()
        Dim inTx = TranCount > 0
        Wrap(Sub()
                 Using tx = If(inTx, Nothing, Db.BeginTransaction()), cmd As New SqliteCommand("INSERT INTO " & src.Sql & " (" & String.Join(", ", names.Select(AddressOf Tr.Q)) & ") VALUES (" & String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")", Db)
                     For Each r In rows
                         cmd.Parameters.Clear()
                         For i = 0 To names.Count - 1
                             cmd.Parameters.AddWithValue("@p" & i, ForColumn(r(i), If(cols(i) Is Nothing, Nothing, cols(i).Type)))
                         Next
                         cmd.ExecuteNonQuery()
                     Next
                     If tx IsNot Nothing Then tx.Commit()
                 End Using
             End Sub)
    End Sub
End Class
