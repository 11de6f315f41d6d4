' SQL Server replacement (stand-in): the statement interpreter of a session: control flow, variables,
' DDL, EXEC, transactions, and database files (CREATE/DROP/ALTER/BACKUP/RESTORE DATABASE).
Imports System.IO
Imports Mono.Data.Sqlite

Partial Class Session
    Sub Run(sql As String, ps As List(Of Param), results As List(Of Object))
        Current = Me
        If Generation <> Srv.Generation(Database) Then Open(If(Srv.DbFile(Database) Is Nothing, "master", Database))
        Dim frame As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
        If ps IsNot Nothing Then
            For Each p In ps : frame(p.Name) = New VarSlot With {.Type = p.Type, .Value = ToSqlite(p.Value)} : Next
        End If
        Returning = False : Breaking = False
        CheckSyntax(sql, frame)
        RunFrame(sql, frame, results)
    End Sub

    ''' <summary>As SQL Server compiles a batch before running it: a syntax error anywhere stops all of it.</summary>
    Private Sub CheckSyntax(sql As String, frame As Dictionary(Of String, VarSlot))
        Frames.Add(New Dictionary(Of String, VarSlot)(frame, StringComparer.OrdinalIgnoreCase))
        Try
            Dim tr As New Tr(Lexer.Tokenize(sql), sql, Me)
            While Not tr.AtEnd()
                Stmt(tr, New List(Of Object), False)
            End While
        Catch e As SqlError When e.Number <> 102
        Finally
            Frames.RemoveAt(Frames.Count - 1)
        End Try
    End Sub

    Sub RunFrame(sql As String, frame As Dictionary(Of String, VarSlot), results As List(Of Object))
        Frames.Add(frame)
        Try
            Dim tr As New Tr(Lexer.Tokenize(sql), sql, Me)
            While Not tr.AtEnd() AndAlso Not Returning
                FailDepth = 0
                Try
                    Stmt(tr, results, True)
                Catch e As SqlError When StatementLevel.Contains(e.Number) AndAlso Frames.Count = 1 AndAlso FailDepth = 1
                    ' As SQL Server: these end the statement only; the batch goes on.
                    results.Add(e)
                    tr.Acc(";")
                End Try
            End While
        Finally
            Frames.RemoveAt(Frames.Count - 1)
            For Each kv In frame.Where(Function(x) x.Value.Type IsNot Nothing AndAlso x.Value.Type.Name = "table")
                Try
                    Raw("DROP TABLE IF EXISTS temp." & Tr.Q(kv.Key))
                Catch
                End Try
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Only these error numbers end just the statement, and only at the batch's outermost frame;
    ''' raised inside EXEC or sp_executesql they end the whole batch here, unlike SQL Server, where
    ''' such errors also leave a procedure running.
    ''' </summary>
    Shared ReadOnly StatementLevel As New HashSet(Of Integer) From {2627, 2601, 515, 547, 8152, 3902, 3903, 3201, 3241}

    Private StmtDepth, FailDepth As Integer

    Sub Stmt(tr As Tr, results As List(Of Object), run As Boolean)
        Dim saveSkip = tr.Skip
        tr.Skip = Not run
        tr.Vars.Clear() : tr.Ctes.Clear() : tr.NeedCatalog = False : tr.AssignMode = False
        StmtDepth += 1
        Try
            StmtCore(tr, results, run)
            tr.Acc(";")
        Catch e As SqlError When FailDepth = 0
            FailDepth = StmtDepth
            Throw
        Finally
            tr.Skip = saveSkip
            StmtDepth -= 1
        End Try
    End Sub

    Function Eval(e As Ex, tr As Tr) As Object
        Return Query("SELECT " & e.Sql, tr)(0)(0)
    End Function

    Function Truth(e As Ex, tr As Tr) As Boolean
        Return ToLng(Query("SELECT CASE WHEN " & e.Sql & " THEN 1 ELSE 0 END", tr)(0)(0)) = 1
    End Function

    Private Sub StmtCore(tr As Tr, results As List(Of Object), run As Boolean)
        Dim t = tr.Cur()
        If t.Is(";") Then tr.P += 1 : Return
        If t.Is("(") Then DoSelect(tr, results, run) : Return
        If t.Kind <> TK.Word Then Throw tr.Syntax()
        Select Case t.Text.ToUpperInvariant()
            Case "SELECT" : DoSelect(tr, results, run)
            Case "WITH"
                Dim save = tr.P
                Dim withSql = tr.WithClause()
                Dim cmdCode = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, tr.Cur().Text.ToUpperInvariant())
                If cmdCode < 0 Then
                    tr.P = save : DoSelect(tr, results, run)
                Else
                    Dim stmtSql = If(cmdCode = 0, tr.Insert(), If(cmdCode = 1, tr.Delete(), tr.Update()))
                    If stmtSql.StartsWith("WITH ") Then stmtSql = withSql.TrimEnd() & ", " & stmtSql.Substring(5) Else stmtSql = withSql & stmtSql
                    Dml(stmtSql, &HC3 + cmdCode, tr, results, run)
                End If
            Case "INSERT"
                If tr.Kw("BULK", 1) Then
                    tr.P += 2 : BulkTarget = tr.QName()
                    If tr.Cur().Is("(") Then tr.P += 1 : tr.SkipParens()
                    If tr.Acc("WITH") Then tr.Need("(") : tr.SkipParens()
                    Return
                End If
                Dml(tr.Insert(), &HC3, tr, results, run)
            Case "UPDATE" : Dml(tr.Update(), &HC5, tr, results, run)
            Case "DELETE" : Dml(tr.Delete(), &HC4, tr, results, run)
            Case "DECLARE" : DoDeclare(tr, run)
            Case "SET" : DoSet(tr, run)
            Case "IF"
                tr.P += 1
                Dim e = tr.Expr()
                Dim c = run AndAlso Truth(e, tr)
                Stmt(tr, results, c)
                If tr.Acc("ELSE") Then Stmt(tr, results, run AndAlso Not c)
            Case "WHILE"
                tr.P += 1
                Dim condPos = tr.P, n = 0
                Do
                    tr.P = condPos
                    Dim e = tr.Expr()
                    Dim c = run AndAlso Truth(e, tr)
                    Stmt(tr, results, c)
                    n += 1
                    ' Loops stop after 1,000,000 passes even if the condition still holds, unlike
                    ' SQL Server, which sets no such limit.
                    If Not c OrElse Breaking OrElse Returning OrElse n > 1000000 Then Exit Do
                Loop
                Breaking = False
            Case "BEGIN"
                tr.P += 1
                If tr.Acc("TRAN") OrElse tr.Acc("TRANSACTION") Then
                    If tr.Cur().Kind = TK.Word AndAlso Not Tr.StmtStart.Contains(tr.Cur().Text) OrElse tr.Cur().Kind = TK.Var Then tr.P += 1
                    If run Then
                        If TranCount = 0 Then Raw("BEGIN")
                        TranCount += 1
                    End If
                    Return
                End If
                While Not tr.Kw("END")
                    If tr.AtEnd() Then Throw tr.Syntax()
                    Dim myDepth = StmtDepth
                    Try
                        Stmt(tr, results, run AndAlso Not Returning AndAlso Not Breaking)
                    Catch e As SqlError When StatementLevel.Contains(e.Number) AndAlso Frames.Count = 1 AndAlso FailDepth = myDepth + 1
                        results.Add(e) : FailDepth = 0 : tr.Acc(";")
                    End Try
                End While
                tr.P += 1
            Case "COMMIT", "ROLLBACK"
                Dim commit = tr.Cur().Is("COMMIT")
                tr.P += 1
                If tr.Acc("TRAN") OrElse tr.Acc("TRANSACTION") OrElse tr.Acc("WORK") Then
                    If tr.Cur().Kind = TK.Var OrElse (tr.Cur().Kind = TK.Word AndAlso Not Tr.StmtStart.Contains(tr.Cur().Text)) Then tr.P += 1
                End If
                If Not run Then Return
                If TranCount = 0 Then
                    If commit Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                End If
                If commit Then
                    TranCount -= 1 : If TranCount = 0 Then Raw("COMMIT")
                Else
                    ' ROLLBACK always undoes the whole transaction here, even when it names a
                    ' savepoint, unlike SQL Server, which then rolls back only to that savepoint.
                    TranCount = 0 : Raw("ROLLBACK")
                End If
            Case "EXEC", "EXECUTE" : DoExec(tr, results, run)
            ' PRINT's expression is neither evaluated nor sent as a message here, unlike SQL
            ' Server.
            Case "PRINT" : tr.P += 1 : tr.Expr()
            Case "RETURN"
                tr.P += 1
                If Not tr.StmtEnd() Then
                    Dim e = tr.Expr()
                    If run Then ReturnValue = Eval(e, tr)
                End If
                If run Then Returning = True
            Case "BREAK" : tr.P += 1 : If run Then Breaking = True
            ' CONTINUE does nothing here, so the rest of the loop body still runs, unlike SQL
            ' Server, which jumps back to the condition.
            Case "CONTINUE" : tr.P += 1
            ' GO is skipped as a statement, so the text runs as one batch and its variables carry
            ' across it, unlike SQL Server, where GO is a client tool's batch separator and not
            ' T-SQL.
            Case "GO" : tr.P += 1
            Case "USE"
                tr.P += 1
                Dim name = tr.Name()
                If run Then
                    Dim old = Database
                    DetachAll() : Open(name)
                    results.Add("1|" & Database & "|" & old)
                End If
            Case "CREATE", "DROP", "ALTER", "TRUNCATE" : Ddl(tr, results, run)
            Case "BACKUP", "RESTORE" : BackupRestore(tr, results, run)
            Case Else : Throw tr.Syntax()
        End Select
    End Sub

    Private Sub Dml(sql As String, cmd As Integer, tr As Tr, results As List(Of Object), run As Boolean)
        If Not run Then Return
        Dim n = NonQuery(sql, tr)
        If Not NoCount Then results.Add(New RowCount(n, cmd))
    End Sub

    Private Function IsAssignSelect(tr As Tr) As Boolean
        Dim k = 0
        If Not tr.Kw("SELECT") Then Return False
        k = 1
        If tr.Kw("DISTINCT", k) Then k += 1
        If tr.Kw("TOP", k) Then k += If(tr.Peek(k + 1).Is("("), 4, 2)
        Return tr.Peek(k).Kind = TK.Var AndAlso (tr.Peek(k + 1).Is("=") OrElse tr.Peek(k + 1).Is("+="))
    End Function

    Private Sub DoSelect(tr As Tr, results As List(Of Object), run As Boolean)
        tr.AssignMode = IsAssignSelect(tr)
        Dim q = tr.Query()
        If Not run Then Return
        If q.Into IsNot Nothing Then
            SelectInto(q, tr, results)
        ElseIf q.Assigns Then
            LastRowCount = Query(q.Sql, tr).Count
        Else
            results.Add(ResultOf(q, tr))
        End If
    End Sub

    ''' <summary>SELECT ... INTO t: a new table with the query's column types (identity carried over).</summary>
    Private Sub SelectInto(q As Q, tr As Tr, results As List(Of Object))
        Dim parts = q.Into, nm = parts(parts.Count - 1)
        Dim schema = If(parts.Count >= 2, parts(parts.Count - 2), ""), dbn = If(parts.Count >= 3, parts(parts.Count - 3), "")
        Dim isTemp = nm.StartsWith("#")
        Dim prefix = If(isTemp, "temp.", DbPrefix(dbn))
        Dim table = If(schema = "" OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase), nm, schema & "." & nm)
        If Not isTemp AndAlso TableCols(prefix, table).Count > 0 Then Throw New SqlError(2714, "There is already an object named '" & nm & "' in the database.")
        Dim d As New Tr.TableDef
        Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To q.Cols.Count - 1
            Dim c = q.Cols(i), cn = If(c.Name = "" OrElse names.Contains(c.Name), "Column" & (i + 1), c.Name)
            names.Add(cn)
            Dim t = If(c.Type, New SqlType("sql_variant"))
            d.Cols.Add(Tr.Q(cn) & " " & t.Storage() & If(t.IsString, " COLLATE TSQL", ""))
            If c.IsIdentity Then d.Identity = cn
        Next
        CreateTable(prefix, table, d, isTemp)
        Dim n = NonQuery("INSERT INTO " & prefix & Tr.Q(table) & " " & q.Sql, tr)
        If d.Identity IsNot Nothing Then Raw("UPDATE " & IdentTable(isTemp, prefix) & " SET cur = (SELECT coalesce(max(" & Tr.Q(d.Identity) & "), 0) FROM " & prefix & Tr.Q(table) & ") WHERE tbl = '" & table.Replace("'", "''") & "'")
        If Not NoCount Then results.Add(New RowCount(n, &HC3))
    End Sub

    Private Function IdentTable(isTemp As Boolean, prefix As String) As String
        Return If(isTemp, "temp.__tident", prefix & "__ident")
    End Function

    ''' <summary>Creates a SQLite table from a translated definition, with identity and timestamp triggers.</summary>
    Sub CreateTable(prefix As String, table As String, d As Tr.TableDef, isTemp As Boolean)
        Dim qt = prefix & Tr.Q(table), bare = Tr.Q(table)
        If isTemp Then Raw("CREATE TEMP TABLE IF NOT EXISTS __tident(tbl TEXT PRIMARY KEY COLLATE NOCASE, col TEXT, seed INTEGER, inc INTEGER, cur INTEGER)")
        Raw("CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & If(isTemp, bare, qt) & " (" & String.Join(", ", d.Cols.Concat(d.Constraints)) & ")")
        Raw("DELETE FROM " & IdentTable(isTemp, prefix) & " WHERE tbl = '" & table.Replace("'", "''") & "'")
        If d.Identity IsNot Nothing Then IdentityColumn(prefix, table, d, isTemp)
        If d.Timestamp IsNot Nothing Then TimestampTriggers(prefix, table, d.Timestamp)
        Srv.SchemaVersion += 1
    End Sub

    ''' <summary>Makes d.Identity the table's identity column: its counter, and the trigger that numbers
    ''' new rows. Rows already there (ALTER TABLE ... ADD col int IDENTITY) are numbered in their
    ''' order, as SQL Server numbers them.</summary>
    Sub IdentityColumn(prefix As String, table As String, d As Tr.TableDef, isTemp As Boolean)
        Dim qt = prefix & Tr.Q(table), bare = Tr.Q(table), it = If(isTemp, "__tident", "__ident")
        Dim lit = "'" & table.Replace("'", "''") & "'", ic = Tr.Q(d.Identity)
        Raw("UPDATE " & qt & " SET " & ic & " = " & d.Seed & " + (`_n`.`rn` - 1) * " & d.Inc & " FROM (SELECT rowid AS `rid`, row_number() OVER (ORDER BY rowid) AS `rn` FROM " & qt & ") AS `_n` WHERE " & bare & ".rowid = `_n`.`rid`")
        Raw("INSERT INTO " & IdentTable(isTemp, prefix) & " VALUES (" & lit & ", '" & d.Identity.Replace("'", "''") & "', " & d.Seed & ", " & d.Inc & ", " & d.Seed & " + ((SELECT count(*) FROM " & qt & ") - 1) * " & d.Inc & ")")
        Raw("CREATE " & If(isTemp, "TEMP ", "") & "TRIGGER " & If(isTemp, "", prefix) & Tr.Q(table & "_identity") & " AFTER INSERT ON " & bare & " BEGIN " &
            "UPDATE " & it & " SET cur = CASE WHEN NEW." & ic & " IS NULL THEN cur + inc WHEN NEW." & ic & " > cur THEN NEW." & ic & " ELSE cur END WHERE tbl = " & lit & "; " &
            "UPDATE " & bare & " SET " & ic & " = (SELECT cur FROM " & it & " WHERE tbl = " & lit & ") WHERE rowid = NEW.rowid AND NEW." & ic & " IS NULL; " &
            "SELECT tf('setident', (SELECT " & ic & " FROM " & bare & " WHERE rowid = NEW.rowid)); END")
    End Sub

    Sub TimestampTriggers(prefix As String, table As String, col As String)
        Dim bare = Tr.Q(table), c = Tr.Q(col)
        For Each ev In {"INSERT", "UPDATE"}
            Raw("CREATE TRIGGER IF NOT EXISTS " & prefix & Tr.Q(table & "_ts_" & ev) & " AFTER " & ev & " ON " & bare & " BEGIN UPDATE " & bare & " SET " & c & " = tf('ts') WHERE rowid = NEW.rowid; END")
        Next
    End Sub

    Private Sub DoDeclare(tr As Tr, run As Boolean)
        tr.P += 1
        Do
            Dim name = tr.Cur().Text
            If tr.Cur().Kind <> TK.Var Then Throw tr.Syntax()
            tr.P += 1 : tr.Acc("AS")
            If tr.Acc("TABLE") Then
                Dim d = tr.TableBody()
                Frame()(name) = New VarSlot With {.Type = New SqlType("table")}
                Raw("DROP TABLE IF EXISTS temp." & Tr.Q(name))
                CreateTable("temp.", name, d, True)
            Else
                Dim t = tr.TypeSpec()
                Frame()(name) = New VarSlot With {.Type = t}
                If tr.Acc("=") Then
                    Dim e = tr.Expr()
                    If run Then SetVar(name, Eval(e, tr))
                End If
            End If
        Loop While tr.Acc(",")
    End Sub

    Private Sub DoSet(tr As Tr, run As Boolean)
        tr.P += 1
        If tr.Cur().Kind = TK.Var Then
            Dim name = tr.Cur().Text : tr.P += 1
            Dim op = tr.Cur().Text : tr.P += 1
            Dim e = tr.Expr()
            If op.Length = 2 Then e = tr.Arith(tr.VarRef(name), op.Substring(0, 1), e)
            If run Then
                If VarType(name) Is Nothing Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
                SetVar(name, Eval(e, tr))
            End If
            Return
        End If
        Dim opt = tr.Name().ToUpperInvariant()
        ' IDENTITY_INSERT is read but never checked, so explicit values for an identity column are
        ' accepted whether it is ON or not, unlike SQL Server, which rejects them while it is OFF.
        If opt = "IDENTITY_INSERT" Then tr.QName()
        If opt = "TRANSACTION" Then
            While Not tr.StmtEnd() : tr.P += 1 : End While
            Return
        End If
        Dim onOff As String = Nothing
        While Not tr.StmtEnd() AndAlso Not tr.Cur().Is(",")
            onOff = tr.Cur().Text.ToUpperInvariant() : tr.P += 1
        End While
        While tr.Acc(",") : tr.Name() : End While
        If Not tr.StmtEnd() Then onOff = tr.Cur().Text.ToUpperInvariant() : tr.P += 1
        If Not run Then Return
        ' Options other than these three, and SET TRANSACTION, are accepted and ignored here,
        ' unlike SQL Server.
        Select Case opt
            Case "NOCOUNT" : NoCount = onOff = "ON"
            Case "NO_BROWSETABLE" : KeyInfo = onOff = "ON"
            Case "FMTONLY" : FmtOnly = onOff = "ON"
        End Select
    End Sub

    ' ---- EXEC ----
    Private Sub DoExec(tr As Tr, results As List(Of Object), run As Boolean)
        tr.P += 1
        If tr.Acc("(") Then
            Dim e = tr.Expr() : tr.Need(")")
            If run Then RunNested(ToStr(Eval(e, tr)), New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase), results)
            Return
        End If
        ' The status variable in EXEC @r = proc is skipped and never assigned, unlike SQL Server,
        ' which stores the procedure's RETURN value in it.
        If tr.Cur().Kind = TK.Var AndAlso tr.Peek(1).Is("=") Then tr.P += 2
        While tr.Acc(".") : End While
        Dim parts = tr.QName(), proc = parts(parts.Count - 1).ToLowerInvariant()
        Dim args As New List(Of KeyValuePair(Of String, Ex))
        If Not tr.StmtEnd() Then
            Do
                Dim pname As String = Nothing
                If tr.Cur().Kind = TK.Var AndAlso tr.Peek(1).Is("=") Then pname = tr.Cur().Text : tr.P += 2
                args.Add(New KeyValuePair(Of String, Ex)(pname, tr.Expr()))
                ' OUTPUT is read, but no value is copied back to the caller's variable after the
                ' call, unlike SQL Server.
                If Not tr.Acc("OUTPUT") Then tr.Acc("OUT")
            Loop While tr.Acc(",")
        End If
        If Not run Then Return
        Dim vals = args.Select(Function(a) Eval(a.Value, tr)).ToList()
        Select Case proc
            Case "sp_executesql"
                Dim frame As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
                If vals.Count > 1 AndAlso vals(1) IsNot Nothing Then
                    Dim dt As New Tr(Lexer.Tokenize(ToStr(vals(1))), ToStr(vals(1)), Me)
                    Dim i = 2
                    While Not dt.AtEnd()
                        Dim pn = dt.Cur().Text : dt.P += 1 : dt.Acc("AS")
                        Dim pt = dt.TypeSpec()
                        If Not dt.Acc("OUTPUT") Then dt.Acc("OUT")
                        dt.Acc(",")
                        Dim idx = args.FindIndex(Function(a) String.Equals(a.Key, pn, StringComparison.OrdinalIgnoreCase))
                        If idx < 0 AndAlso i < args.Count AndAlso args(i).Key Is Nothing Then idx = i
                        frame(pn) = New VarSlot With {.Type = pt, .Value = If(idx >= 0, ForColumn(vals(idx), pt), Nothing)}
                        i += 1
                    End While
                End If
                RunNested(ToStr(vals(0)), frame, results)
            Case "sp_helpfile"
                Dim rs = ListResult("name nvarchar(128), fileid smallint, filename nvarchar(260), filegroup nvarchar(128), size nvarchar(18), maxsize nvarchar(18), growth nvarchar(18), usage varchar(9)")
                Dim f = Srv.DbFile(Database)
                ' The sizes and growth are fixed strings and are not measured from the file.
                rs.Rows.Add({Database, 1L, f, "PRIMARY", "4096 KB", "Unlimited", "1024 KB", "data only"})
                rs.Rows.Add({Database & "_log", 2L, f & "-journal", Nothing, "1024 KB", "Unlimited", "10%", "log only"})
                results.Add(rs)
            Case "sp_tablecollations_100", "sp_tablecollations_90", "sp_tablecollations"
                Dim rs = ListResult("colid int, name nvarchar(128), tds_collation_100 binary(5), collation_name nvarchar(128)")
                Dim src = TableRef(Lexer.Tokenize(ToStr(vals(0))).Where(Function(x) x.IsName()).Select(Function(x) x.Text).ToList(), tr)
                Dim i = 1
                For Each c In src.Cols
                    Dim str = c.Type IsNot Nothing AndAlso c.Type.IsString
                    ' Every string column reports the same fixed collation here, whatever
                    ' collation it was declared with.
                    rs.Rows.Add({CLng(i), c.Name, If(str, TdsWriter.Collation, Nothing), If(str, "SQL_Latin1_General_CP1_CI_AS", Nothing)}) : i += 1
                Next
                results.Add(rs)
            Case "sp_addlinkedserver"
                SyncLock Srv.Linked : Srv.Linked.Add(ToStr(vals(0))) : End SyncLock
            Case "sp_dropserver"
                SyncLock Srv.Linked : Srv.Linked.Remove(ToStr(vals(0))) : End SyncLock
            ' These procedures do nothing and return no rows here, so sp_who gives no result set,
            ' unlike SQL Server.
            Case "sp_addlinkedsrvlogin", "sp_serveroption", "sp_configure", "sp_who", "sp_reset_connection", "sp_dboption"
            Case Else
                ' Procedures are looked up by the last name part only, so schema and database
                ' qualifiers are ignored, unlike SQL Server.
                Dim def = CStr(Scalar("SELECT def FROM __objects WHERE name = @p0 AND type = 'P'", parts.Last()))
                If def Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & String.Join(".", parts) & "'.")
                Dim frame As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
                Dim body = Routine(def, frame, vals, args.Select(Function(a) a.Key).ToList())
                RunNested(body, frame, results)
                Returning = False
        End Select
    End Sub

    Function ListResult(cols As String) As ResultSet
        Dim rs As New ResultSet
        For Each c In cols.Split(","c)
            Dim a = c.Trim().Split(" "c)
            rs.Cols.Add(New OutCol With {.Name = a(0), .Type = SqlType.Parse(a(1))})
        Next
        Return rs
    End Function

    Sub RunNested(sql As String, frame As Dictionary(Of String, VarSlot), results As List(Of Object))
        Dim saveRet = Returning
        RunFrame(sql, frame, results)
        Returning = saveRet
    End Sub

    ''' <summary>Binds the parameters of a stored function/procedure text "(@a int, ...) [RETURNS t] AS body"
    ''' into frame; returns the body.</summary>
    Function Routine(def As String, frame As Dictionary(Of String, VarSlot), vals As IList(Of Object), names As IList(Of String)) As String
        Dim tr As New Tr(Lexer.Tokenize(def), def, Me)
        Dim paren = tr.Acc("("), i = 0
        While tr.Cur().Kind = TK.Var
            Dim pn = tr.Cur().Text : tr.P += 1 : tr.Acc("AS")
            Dim pt = tr.TypeSpec()
            Dim dflt As Object = Nothing
            If tr.Acc("=") Then dflt = Fn.Arg({tr.Cur().Text}, 0) : tr.P += 1
            If Not tr.Acc("OUTPUT") Then tr.Acc("OUT")
            Dim idx = If(names Is Nothing, -1, names.ToList().FindIndex(Function(n) String.Equals(n, pn, StringComparison.OrdinalIgnoreCase)))
            If idx < 0 AndAlso i < vals.Count AndAlso (names Is Nothing OrElse names(i) Is Nothing) Then idx = i
            frame(pn) = New VarSlot With {.Type = pt, .Value = ForColumn(If(idx >= 0, vals(idx), dflt), pt)}
            i += 1
            tr.Acc(",")
        End While
        If paren Then tr.Need(")")
        If tr.Acc("RETURNS") Then tr.TypeSpec()
        While tr.Acc("WITH") : tr.Name() : End While
        tr.Acc("AS")
        Return def.Substring(tr.Cur().Start)
    End Function

    ''' <summary>A scalar user function (CREATE FUNCTION ... RETURNS t AS BEGIN ... RETURN x END).</summary>
    Function CallFunction(name As String, args As Object()) As Object
        Dim def = CStr(Scalar("SELECT def FROM __objects WHERE name = @p0 AND type = 'FN'", name))
        If def Is Nothing Then Throw New SqlError(4121, "Cannot find user-defined function 'dbo." & name & "'.")
        Dim frame As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
        Dim body = Routine(def, frame, args, Nothing)
        Dim saveRet = Returning, saveVal = ReturnValue, saveId = LastIdentity, saveCount = LastRowCount
        ReturnValue = Nothing : Returning = False
        Try
            RunFrame(body, frame, New List(Of Object))
            Return ReturnValue
        Finally
            Returning = saveRet : ReturnValue = saveVal : LastIdentity = saveId : LastRowCount = saveCount
        End Try
    End Function
End Class
