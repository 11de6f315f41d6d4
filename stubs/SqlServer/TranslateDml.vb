' SQL Server replacement (stand-in): translation of INSERT, UPDATE, DELETE and CREATE/ALTER TABLE
' (T-SQL forms: INSERT without INTO or column list, UPDATE/DELETE ... FROM ... JOIN, TOP (n),
' IDENTITY columns, computed columns) into SQLite statements.
Imports System.Text

Partial Class Tr
    ''' <summary>Whether a value of type src must pass tf('col') on its way into a column of type dst.</summary>
    Shared Function NeedsConv(e As Ex, dst As SqlType) As Boolean
        If dst Is Nothing OrElse e.IsNull Then Return False
        Dim src = e.Type
        If src Is Nothing Then Return True
        If dst.IsDate Then Return Not src.IsDate
        If dst.Name = "bit" Then Return Not (src.Name = "bit" OrElse e.Sql = "0" OrElse e.Sql = "1")
        If dst.IsInteger Then Return Not src.IsInteger OrElse src.Rank() < dst.Rank()
        If dst.IsExact Then Return Not (src.IsInteger OrElse (src.IsExact AndAlso src.Scale <= dst.Scale))
        If dst.IsString Then Return Not src.IsString OrElse ((dst.Name = "char" OrElse dst.Name = "nchar") AndAlso dst.Length > 0)
        Return False
    End Function

    Function ToCol(e As Ex, dst As SqlType) As String
        If NeedsConv(e, dst) Then Return "tf('col'," & e.Sql & "," & Lit(dst.ToString()) & ")"
        Return e.Sql
    End Function

    Function Target() As Source
        If Cur().Kind = TK.Var Then
            Dim v = Cur().Text : P += 1
            Return S.TableRef(New List(Of String) From {v}, Me).Clone()
        End If
        Return S.TableRef(QName(), Me).Clone()
    End Function

    Function TopClause() As String
        If Not Acc("TOP") Then Return Nothing
        Dim lim As String
        If Acc("(") Then lim = Expr().Sql : Need(")") Else lim = Cur().Text : P += 1
        ' PERCENT is read and then dropped, so TOP (n) PERCENT limits the statement to n rows,
        ' whereas SQL Server takes that percentage of the qualifying rows.
        Acc("PERCENT")
        Return lim
    End Function

    ''' <summary>Columns an INSERT without a column list fills: all but identity, computed and timestamp.</summary>
    Shared Function Insertable(cols As List(Of OutCol)) As List(Of OutCol)
        Return cols.Where(Function(c) Not c.IsIdentity AndAlso c.BaseColumn IsNot Nothing AndAlso c.Type IsNot Nothing AndAlso c.Type.Name <> "timestamp").ToList()
    End Function

    Function Insert() As String
        Need("INSERT")
        Dim top = TopClause()
        Acc("INTO")
        Dim tgt = Target()
        Dim cols As List(Of OutCol)
        If Cur().Is("(") AndAlso Not (Kw("SELECT", 1) OrElse Kw("WITH", 1)) Then
            P += 1 : cols = New List(Of OutCol)
            Do
                Dim parts = QName(), cn = parts(parts.Count - 1)
                cols.Add(If(FindCol(tgt, cn), New OutCol With {.Name = cn}))
            Loop While Acc(",")
            Need(")")
        Else
            cols = Insertable(tgt.Cols)
        End If
        Dim head = "INSERT INTO " & tgt.Sql & " (" & String.Join(", ", cols.Select(Function(c) Q(c.Name))) & ") "
        If Acc("DEFAULT") Then Need("VALUES") : Return "INSERT INTO " & tgt.Sql & " DEFAULT VALUES"
        If Acc("VALUES") Then
            Dim rows As New List(Of String)
            Do
                Need("(")
                Dim vals As New List(Of String), i = 0
                Do
                    If Acc("DEFAULT") Then
                        ' A DEFAULT in a VALUES row inserts NULL in this stub, whereas SQL Server
                        ' inserts the column's declared default.
                        vals.Add("NULL")
                    Else
                        Dim e = Expr()
                        vals.Add(ToCol(e, If(i < cols.Count, cols(i).Type, Nothing)))
                    End If
                    i += 1
                Loop While Acc(",")
                Need(")")
                If vals.Count <> cols.Count AndAlso Not Skip Then Throw New SqlError(213, "Column name or number of supplied values does not match table definition.")
                rows.Add("(" & String.Join(", ", vals) & ")")
            Loop While Acc(",")
            Return head & "VALUES " & String.Join(", ", rows)
        End If
        Dim paren = Acc("(")
        Dim q1 = Query()
        If paren Then Need(")")
        ' Both too few and too many select items raise error 120 with the "fewer items" text,
        ' whereas SQL Server reports too many items as error 121.
        If q1.Cols.Count <> cols.Count AndAlso Not Skip AndAlso Not q1.Sql.Contains("*") Then Throw New SqlError(120, "The select list for the INSERT statement contains fewer items than the insert list. The number of SELECT values must equal the number of INSERT columns.")
        Dim conv = False, exprs As New List(Of String)
        For i = 0 To cols.Count - 1
            Dim e = New Ex(Q("c" & i), If(i < q1.Cols.Count, q1.Cols(i).Type, Nothing))
            If i >= q1.Cols.Count Then e.Type = Nothing
            conv = conv OrElse NeedsConv(e, cols(i).Type)
            exprs.Add(ToCol(e, cols(i).Type))
        Next
        If Not conv AndAlso top Is Nothing Then Return head & q1.Sql
        Return "WITH `_s`(" & String.Join(", ", Enumerable.Range(0, cols.Count).Select(Function(i) Q("c" & i))) & ") AS (" & q1.Sql & ") " &
            head & "SELECT " & String.Join(", ", exprs) & " FROM `_s`" & If(top Is Nothing, "", " LIMIT " & top)
    End Function

    ''' <summary>Finds the target of UPDATE/DELETE among the FROM sources (by alias or table name).</summary>
    Function FindTarget(scope As List(Of Source), tgtName As List(Of String)) As Source
        Dim last = tgtName(tgtName.Count - 1)
        Return If(scope.FirstOrDefault(Function(s1) String.Equals(s1.Alias, last, StringComparison.OrdinalIgnoreCase)),
                  scope.FirstOrDefault(Function(s1) s1.IsTable AndAlso String.Equals(s1.Table, last, StringComparison.OrdinalIgnoreCase)))
    End Function

    Function Update() As String
        Need("UPDATE")
        Dim top = TopClause()
        Dim tgtPos = P
        Dim tgtName = If(Cur().Kind = TK.Var, New List(Of String) From {Cur().Text}, Nothing)
        If tgtName Is Nothing Then tgtName = QName() Else P += 1
        Acc("WITH") : If Cur().Is("(") Then While Not Acc(")") : P += 1 : End While
        Need("SET")
        Dim scope = PushScope(), setPos = P
        Dim fromPos = FindFrom(), fromSql As String = Nothing, afterFrom = -1
        Dim tgt As Source = Nothing
        If fromPos >= 0 Then
            P = fromPos + 1
            fromSql = FromList(scope)
            afterFrom = P
            tgt = FindTarget(scope, tgtName)
        End If
        Dim realTgt As Source
        Dim saveP = P : P = tgtPos : realTgt = Target() : P = saveP
        If tgt Is Nothing Then
            tgt = realTgt
            tgt.Alias = If(tgtName(0).StartsWith("@") OrElse tgtName(0).StartsWith("#"), tgtName(0), tgtName(tgtName.Count - 1))
            If fromSql IsNot Nothing Then
                fromSql = tgt.Sql & " AS " & Q(tgt.Alias) & ", " & fromSql
                scope.Insert(0, tgt)
            Else
                scope.Add(tgt)
            End If
        End If
        P = setPos
        Dim sets As New List(Of String), vals As New List(Of String)
        Do
            Dim parts = QName(), cn = parts(parts.Count - 1)
            Dim op = Cur().Text : P += 1
            Dim e = Expr()
            Dim oc = FindCol(realTgt, cn)
            If op.Length = 2 Then e = Arith(ColRef(parts), op.Substring(0, 1), e)
            sets.Add(Q(cn)) : vals.Add(ToCol(e, If(oc Is Nothing, Nothing, oc.Type)))
        Loop While Acc(",")
        If afterFrom >= 0 Then P = afterFrom
        Dim where = If(Acc("WHERE"), Expr().Sql, Nothing)
        If Acc("OPTION") Then Need("(") : While Not Acc(")") : P += 1 : End While
        PopScope()
        If fromSql Is Nothing AndAlso top Is Nothing Then
            Return "UPDATE " & realTgt.Sql & " SET " & String.Join(", ", sets.Select(Function(c, i) c & " = " & vals(i))) & If(where Is Nothing, "", " WHERE " & where)
        End If
        If fromSql Is Nothing Then fromSql = realTgt.Sql & " AS " & Q(tgt.Alias)
        Dim tname = Q(realTgt.Table)
        Return "UPDATE " & realTgt.Sql & " SET " & String.Join(", ", sets.Select(Function(c, i) c & " = `_u`.`v" & i & "`")) &
            " FROM (SELECT " & Q(tgt.Alias) & ".rowid AS `_rid`" & String.Concat(vals.Select(Function(v, i) ", " & v & " AS `v" & i & "`")) &
            " FROM " & fromSql & If(where Is Nothing, "", " WHERE " & where) & If(top Is Nothing, "", " LIMIT " & top) & ") AS `_u` WHERE " & tname & ".rowid = `_u`.`_rid`"
    End Function

    Function Delete() As String
        Need("DELETE")
        Dim top = TopClause()
        Acc("FROM")
        Dim tgtPos = P
        Dim realTgt = Target()
        Dim tgtName As New List(Of String) From {Toks(P - 1).Text}
        Acc("AS")
        Dim alias1 As String = Nothing
        If Cur().Kind = TK.Id OrElse (Cur().Kind = TK.Word AndAlso Not Reserved.Contains(Cur().Text)) Then alias1 = Name()
        Dim scope = PushScope(), fromSql As String = Nothing, tgt As Source = Nothing
        If Acc("FROM") Then
            fromSql = FromList(scope)
            tgt = FindTarget(scope, tgtName)
        End If
        If tgt Is Nothing Then
            tgt = realTgt
            tgt.Alias = If(alias1, tgtName(0))
            If fromSql IsNot Nothing Then fromSql = tgt.Sql & " AS " & Q(tgt.Alias) & ", " & fromSql
            scope.Insert(0, tgt)
        End If
        Dim where = If(Acc("WHERE"), Expr().Sql, Nothing)
        If Acc("OPTION") Then Need("(") : While Not Acc(")") : P += 1 : End While
        PopScope()
        If fromSql Is Nothing AndAlso top Is Nothing AndAlso alias1 Is Nothing Then Return "DELETE FROM " & realTgt.Sql & If(where Is Nothing, "", " WHERE " & where)
        If fromSql Is Nothing Then fromSql = realTgt.Sql & " AS " & Q(tgt.Alias)
        Return "DELETE FROM " & realTgt.Sql & " WHERE rowid IN (SELECT " & Q(tgt.Alias) & ".rowid FROM " & fromSql & If(where Is Nothing, "", " WHERE " & where) & If(top Is Nothing, "", " LIMIT " & top) & ")"
    End Function

    ''' <summary>Column definitions of CREATE TABLE / DECLARE @t TABLE / ALTER TABLE ADD, translated.</summary>
    Class TableDef
        Public Cols As New List(Of String), Constraints As New List(Of String), Identity As String, Seed As Long = 1, Inc As Long = 1
        Public Timestamp As String
        Public Defined As New List(Of OutCol)   ' columns so far, for computed columns' types
    End Class

    Function ColumnDef(d As TableDef, scope As List(Of Source)) As String
        Dim cn = Name()
        If Acc("AS") Then
            Dim e = Expr() : Acc("PERSISTED")
            d.Defined.Add(New OutCol With {.Name = cn, .Type = e.Type})
            Return Q(cn) & " " & If(e.Type, New SqlType("sql_variant")).Storage() & " GENERATED ALWAYS AS (" & e.Sql & ") VIRTUAL"
        End If
        Dim t = TypeSpec()
        d.Defined.Add(New OutCol With {.Name = cn, .Type = t})
        If t.Name = "rowversion" Then t = New SqlType("timestamp")
        Dim sb As New StringBuilder(Q(cn) & " " & t.Storage())
        If t.IsString Then sb.Append(" COLLATE TSQL")
        If t.Name = "timestamp" Then d.Timestamp = cn
        Do
            If Acc("IDENTITY") Then
                d.Identity = cn
                If Acc("(") Then d.Seed = CLng(Expr().Sql.Trim("("c, ")"c)) : Need(",") : d.Inc = CLng(Expr().Sql.Trim("("c, ")"c)) : Need(")")
            ElseIf Acc("NOT") Then
                Need("NULL") : If d.Identity <> cn AndAlso t.Name <> "timestamp" Then sb.Append(" NOT NULL")
            ElseIf Acc("NULL") OrElse Acc("ROWGUIDCOL") OrElse Acc("SPARSE") OrElse Acc("CLUSTERED") OrElse Acc("NONCLUSTERED") Then
            ElseIf Acc("CONSTRAINT") Then
                Name()
            ElseIf Acc("DEFAULT") Then
                Dim e = Expr()
                sb.Append(" DEFAULT (" & ToCol(e, t) & ")")
            ElseIf Acc("PRIMARY") Then
                Need("KEY") : Acc("CLUSTERED") : Acc("NONCLUSTERED") : sb.Append(" PRIMARY KEY")
                SkipWith()
            ElseIf Acc("UNIQUE") Then
                Acc("CLUSTERED") : Acc("NONCLUSTERED") : sb.Append(" UNIQUE")
            ElseIf Acc("FOREIGN") Then
                ' FOREIGN KEY and REFERENCES clauses are parsed and discarded, so the stub
                ' enforces no referential integrity or cascading actions, unlike SQL Server.
                Need("KEY") : SkipRef()
            ElseIf Kw("REFERENCES") Then
                SkipRef()
            ElseIf Acc("CHECK") Then
                ' The column CHECK constraint is skipped and never enforced, whereas SQL Server
                ' rejects rows that fail it.
                Need("(") : SkipParens()
            ElseIf Acc("COLLATE") Then
                ' The named collation is discarded and every string column keeps COLLATE TSQL,
                ' whereas SQL Server compares the column using the collation named here.
                Name()
            Else
                Exit Do
            End If
        Loop
        Return sb.ToString()
    End Function

    Sub SkipParens()
        Dim depth = 1
        While depth > 0 AndAlso Not AtEnd()
            If Cur().Is("(") Then depth += 1
            If Cur().Is(")") Then depth -= 1
            P += 1
        End While
    End Sub
    Sub SkipRef()
        Need("REFERENCES") : QName()
        If Acc("(") Then SkipParens()
        While Acc("ON")
            P += 1 : If Not Acc("CASCADE") Then P += 1
            If Kw("NULL") OrElse Kw("DEFAULT") OrElse Kw("ACTION") Then P += 1
        End While
        Acc("NOT") : Acc("FOR") : Acc("REPLICATION")
    End Sub
    Sub SkipWith()
        If Acc("WITH") Then Need("(") : SkipParens()
        If Acc("ON") Then QName()
    End Sub

    ''' <summary>( coldef | constraint, ... ) of CREATE TABLE or DECLARE @t TABLE.</summary>
    Function TableBody() As TableDef
        Dim d As New TableDef
        Need("(")
        PushScope().Add(New Source With {.Cols = d.Defined})
        Do
            If Cur().Is(")") Then Exit Do
            If Acc("CONSTRAINT") Then Name()
            If Acc("PRIMARY") OrElse Kw("UNIQUE") Then
                Dim kind = If(Acc("UNIQUE"), "UNIQUE", "PRIMARY KEY")
                If kind <> "UNIQUE" Then Need("KEY")
                Acc("CLUSTERED") : Acc("NONCLUSTERED")
                Need("(")
                Dim l As New List(Of String)
                Do
                    l.Add(Q(Name())) : If Not Acc("ASC") Then Acc("DESC")
                Loop While Acc(",")
                Need(")")
                SkipWith()
                d.Constraints.Add(kind & " (" & String.Join(", ", l) & ")")
            ElseIf Acc("FOREIGN") Then
                ' Table-level FOREIGN KEY constraints are also dropped without being enforced.
                Need("KEY") : Need("(") : SkipParens() : SkipRef()
            ElseIf Acc("CHECK") Then
                ' Table-level CHECK constraints are dropped without being enforced, whereas SQL
                ' Server rejects rows that fail them.
                Need("(") : SkipParens()
            Else
                d.Cols.Add(ColumnDef(d, Nothing))
            End If
        Loop While Acc(",")
        PopScope()
        Need(")")
        If Acc("ON") Then QName()
        If Acc("TEXTIMAGE_ON") Then QName()
        If Acc("WITH") Then Need("(") : SkipParens()
        Return d
    End Function
End Class
