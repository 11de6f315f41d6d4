' SQL Server replacement (stand-in): translates T-SQL queries and statements into SQLite SQL while
' parsing them, and works out the SQL Server type of every expression on the way (so `+` is
' concatenation or addition, dates compare as dates, and result columns get their SQL Server types).
Imports System.Text

''' <summary>A translated expression: SQLite text and SQL Server type (Nothing when unknown).</summary>
Class Ex
    Public Sql As String, Type As SqlType, Col As OutCol, IsNull As Boolean, Name As String
    Sub New(sql As String, type As SqlType)
        Me.Sql = sql : Me.Type = type
    End Sub
End Class

''' <summary>A table source in a FROM clause (table, view, derived table, CTE, catalogue view).</summary>
Class Source
    Public [Alias] As String, Sql As String, Cols As List(Of OutCol), Names As New List(Of String), IsTable As Boolean
    Public Prefix As String, Table As String   ' SQLite schema prefix ("", "temp.", "`db`.") and table name
    Function Clone() As Source
        Return CType(MemberwiseClone(), Source)
    End Function
End Class

''' <summary>A translated query.</summary>
Class Q
    Public Sql As String, Cols As New List(Of OutCol), Into As List(Of String), Assigns As Boolean, Top As String
    Public ItemsEnd As Integer   ' where the select list ends in Sql
End Class

Class Tr
    Public Toks As List(Of Tok), P As Integer, S As Session, Text As String
    Public Skip As Boolean, AssignMode As Boolean, NeedCatalog As Boolean
    Public Ctes As New Dictionary(Of String, Source)(StringComparer.OrdinalIgnoreCase)
    Public Vars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private Scopes As New List(Of List(Of Source))
    Private PendingCte As Source

    Public Shared ReadOnly Reserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "INTO", "ON", "JOIN", "INNER", "LEFT", "RIGHT",
        "FULL", "CROSS", "OUTER", "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "DECLARE", "IF", "ELSE", "BEGIN", "END", "WHILE",
        "EXEC", "EXECUTE", "RETURN", "OPTION", "WITH", "PIVOT", "UNPIVOT", "AS", "AND", "OR", "NOT", "WHEN", "THEN", "CASE", "IS",
        "IN", "LIKE", "BETWEEN", "NULL", "CREATE", "DROP", "ALTER", "USE", "TRUNCATE", "COMMIT", "ROLLBACK", "PRINT", "VALUES",
        "BACKUP", "RESTORE", "FOR", "ASC", "DESC", "BY", "APPLY", "GO", "OVER", "DISTINCT", "TOP", "ALL"}
    Public Shared ReadOnly StmtStart As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "BEGIN", "END", "WHILE", "EXEC", "EXECUTE",
        "RETURN", "CREATE", "DROP", "ALTER", "USE", "TRUNCATE", "COMMIT", "ROLLBACK", "PRINT", "BACKUP", "RESTORE", "GO"}

    Sub New(tokens As List(Of Tok), text As String, s As Session)
        Toks = tokens : Me.Text = text : Me.S = s
    End Sub

    ' ---- token helpers ----
    Function Cur() As Tok
        Return Toks(P)
    End Function
    Function Peek(k As Integer) As Tok
        Return Toks(Math.Min(P + k, Toks.Count - 1))
    End Function
    Function Kw(w As String, Optional k As Integer = 0) As Boolean
        Return Peek(k).Is(w)
    End Function
    Function Acc(w As String) As Boolean
        If Cur().Is(w) Then P += 1 : Return True
        Return False
    End Function
    Sub Need(w As String)
        If Not Acc(w) Then Throw Syntax()
    End Sub
    Function Syntax() As SqlError
        Dim t = Cur()
        If t.Kind = TK.EOF Then Return New SqlError(102, "Incorrect syntax near the end of the batch.")
        Return New SqlError(102, "Incorrect syntax near '" & t.Text & "'.")
    End Function
    Function AtEnd() As Boolean
        Return Cur().Kind = TK.EOF
    End Function
    Function Name() As String
        Dim t = Cur()
        If Not t.IsName() Then Throw Syntax()
        P += 1 : Return t.Text
    End Function
    ''' <summary>A dotted name: db.schema.table, schema.table, table (".." gives an empty part).</summary>
    Function QName() As List(Of String)
        Dim parts As New List(Of String) From {Name()}
        While Cur().Is(".")
            P += 1
            While Cur().Is(".") : parts.Add("") : P += 1 : End While
            parts.Add(Name())
        End While
        Return parts
    End Function
    Shared Function Q(name As String) As String
        Return "`" & name.Replace("`", "``") & "`"
    End Function
    Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function
    Function StmtEnd() As Boolean
        Dim t = Cur()
        Return t.Kind = TK.EOF OrElse t.Is(";") OrElse t.Is(")") OrElse (t.Kind = TK.Word AndAlso StmtStart.Contains(t.Text))
    End Function

    ' ---- types ----
    Function TypeSpec() As SqlType
        Dim n = Name(), txt = n
        If Acc("(") Then
            Dim a As New List(Of String)
            Do
                a.Add(Cur().Text) : P += 1
            Loop While Acc(",")
            Need(")")
            txt &= "(" & String.Join(",", a) & ")"
        End If
        If n.Equals("double", StringComparison.OrdinalIgnoreCase) AndAlso Acc("precision") Then txt = "float"
        Return SqlType.Parse(txt)
    End Function
    Shared Function IsStr(t As SqlType) As Boolean
        Return t IsNot Nothing AndAlso t.IsString()
    End Function
    Shared Function IsNum(t As SqlType) As Boolean
        Return t IsNot Nothing AndAlso t.IsNumber()
    End Function
    Shared Function IsDt(t As SqlType) As Boolean
        Return t IsNot Nothing AndAlso t.IsDate()
    End Function

    ' ---- scopes ----
    Function PushScope() As List(Of Source)
        Dim l As New List(Of Source) : Scopes.Add(l) : Return l
    End Function
    Sub PopScope()
        Scopes.RemoveAt(Scopes.Count - 1)
    End Sub
    Function FindSource(qual As List(Of String)) As Source
        Dim last = qual(qual.Count - 1), full = String.Join(".", qual)
        For i = Scopes.Count - 1 To 0 Step -1
            For Each src In Scopes(i)
                If String.Equals(src.Alias, last, StringComparison.OrdinalIgnoreCase) OrElse src.Names.Contains(full.ToLowerInvariant()) Then Return src
            Next
        Next
        Return Nothing
    End Function
    Function FindCol(src As Source, col As String) As OutCol
        If src Is Nothing OrElse src.Cols Is Nothing Then Return Nothing
        Return src.Cols.FirstOrDefault(Function(c) String.Equals(c.Name, col, StringComparison.OrdinalIgnoreCase))
    End Function

    ' ---- expressions ----
    Function Expr() As Ex
        Dim l = AndExpr()
        While Acc("OR")
            l = New Ex(l.Sql & " OR " & AndExpr().Sql, New SqlType("bit"))
        End While
        Return l
    End Function
    Function AndExpr() As Ex
        Dim l = NotExpr()
        While Acc("AND")
            l = New Ex(l.Sql & " AND " & NotExpr().Sql, New SqlType("bit"))
        End While
        Return l
    End Function
    Function NotExpr() As Ex
        If Acc("NOT") Then Return New Ex("NOT " & NotExpr().Sql, New SqlType("bit"))
        Return CmpExpr()
    End Function
    Function CmpExpr() As Ex
        Dim l = AddExpr()
        Do
            Dim t = Cur()
            If t.Kind = TK.Op AndAlso {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>"}.Contains(t.Text) Then
                P += 1 : l = Cmp(l, t.Text, AddExpr())
            ElseIf t.Is("IS") Then
                P += 1 : Dim nt = Acc("NOT") : Need("NULL")
                l = New Ex(l.Sql & If(nt, " IS NOT NULL", " IS NULL"), New SqlType("bit"))
            Else
                Dim nt = t.Is("NOT") AndAlso (Kw("LIKE", 1) OrElse Kw("IN", 1) OrElse Kw("BETWEEN", 1))
                If nt Then P += 1
                If Acc("LIKE") Then
                    Dim r = AddExpr(), esc = If(Acc("ESCAPE"), " ESCAPE " & AddExpr().Sql, "")
                    l = New Ex(l.Sql & If(nt, " NOT LIKE ", " LIKE ") & r.Sql & esc, New SqlType("bit"))
                ElseIf Acc("IN") Then
                    Need("(")
                    Dim items As New List(Of String)
                    If Kw("SELECT") OrElse Kw("WITH") Then
                        Dim sub1 = Query()
                        items.Add(sub1.Sql)
                        If IsStr(l.Type) OrElse l.Type Is Nothing Then items(0) = "SELECT * FROM (" & sub1.Sql & ")"
                    Else
                        Do
                            Dim r = Expr()
                            items.Add(Coerce(r, l.Type).Sql)
                        Loop While Acc(",")
                    End If
                    Need(")")
                    Dim lhs = l.Sql & If(IsNum(l.Type) OrElse IsDt(l.Type), "", " COLLATE TSQL")
                    l = New Ex(lhs & If(nt, " NOT IN (", " IN (") & String.Join(", ", items) & ")", New SqlType("bit"))
                ElseIf Acc("BETWEEN") Then
                    Dim a = AddExpr() : Need("AND") : Dim b = AddExpr()
                    l = New Ex(If(nt, "NOT ", "") & "(" & Cmp(l, ">=", a).Sql & " AND " & Cmp(l, "<=", b).Sql & ")", New SqlType("bit"))
                Else
                    Exit Do
                End If
            End If
        Loop
        Return l
    End Function

    ''' <summary>Converts e to type t where SQL Server would convert implicitly (dates from text).</summary>
    Function Coerce(e As Ex, t As SqlType) As Ex
        If IsDt(t) AndAlso Not IsDt(e.Type) AndAlso Not e.IsNull Then Return New Ex("tf('d'," & e.Sql & ")", t)
        Return e
    End Function

    Function Cmp(l As Ex, op As String, r As Ex) As Ex
        op = If(op = "!=", "<>", If(op = "!<", ">=", If(op = "!>", "<=", op)))
        Dim ls = l.Sql, rs = r.Sql
        If IsDt(l.Type) AndAlso Not IsDt(r.Type) AndAlso Not r.IsNull Then
            rs = "tf('d'," & rs & ")"
        ElseIf IsDt(r.Type) AndAlso Not IsDt(l.Type) AndAlso Not l.IsNull Then
            ls = "tf('d'," & ls & ")"
        ElseIf l.Type IsNot Nothing AndAlso l.Type.Name = "bit" AndAlso IsStr(r.Type) Then
            rs = "tf('cv','bit'," & rs & ")"
        ElseIf r.Type IsNot Nothing AndAlso r.Type.Name = "bit" AndAlso IsStr(l.Type) Then
            ls = "tf('cv','bit'," & ls & ")"
        ElseIf IsNum(l.Type) AndAlso IsStr(r.Type) Then
            rs = "CAST(" & rs & " AS NUMERIC)"
        ElseIf IsStr(l.Type) AndAlso IsNum(r.Type) Then
            ls = "CAST(" & ls & " AS NUMERIC)"
        ElseIf Not IsNum(l.Type) AndAlso Not IsNum(r.Type) AndAlso Not IsDt(l.Type) AndAlso Not IsDt(r.Type) Then
            rs &= " COLLATE TSQL"
        End If
        Return New Ex(ls & " " & op & " " & rs, New SqlType("bit"))
    End Function

    Function AddExpr() As Ex
        Dim l = MulExpr()
        Do
            Dim t = Cur()
            If t.Kind <> TK.Op OrElse Not {"+", "-", "&", "|", "^"}.Contains(t.Text) Then Exit Do
            P += 1
            Dim r = MulExpr()
            l = Arith(l, t.Text, r)
        Loop
        Return l
    End Function
    Function MulExpr() As Ex
        Dim l = Unary()
        Do
            Dim t = Cur()
            If t.Kind <> TK.Op OrElse Not {"*", "/", "%"}.Contains(t.Text) Then Exit Do
            P += 1
            l = Arith(l, t.Text, Unary())
        Loop
        Return l
    End Function
    Function Unary() As Ex
        If Acc("-") Then Dim e = Unary() : Return New Ex("(-" & e.Sql & ")", e.Type)
        If Acc("+") Then Return Unary()
        If Acc("~") Then Dim e = Unary() : Return New Ex("(~" & e.Sql & ")", e.Type)
        Return Primary()
    End Function

    Shared Function ArithType(a As SqlType, b As SqlType, op As String) As SqlType
        If a Is Nothing OrElse b Is Nothing Then Return If(a, b)
        If a.IsExact OrElse b.IsExact Then
            If a.Name.EndsWith("money") AndAlso (b.IsInteger OrElse b.Name.EndsWith("money")) Then Return New SqlType("money")
            If b.Name.EndsWith("money") AndAlso a.IsInteger Then Return New SqlType("money")
            If (a.IsExact OrElse a.IsInteger) AndAlso (b.IsExact OrElse b.IsInteger) Then
                Dim p1 = If(a.IsInteger, If(a.Name = "bigint", 19, 10), a.Prec), s1 = If(a.IsInteger, 0, a.Scale)
                Dim p2 = If(b.IsInteger, If(b.Name = "bigint", 19, 10), b.Prec), s2 = If(b.IsInteger, 0, b.Scale)
                Dim p, s As Integer
                Select Case op
                    Case "*" : p = p1 + p2 + 1 : s = s1 + s2
                    Case "/" : s = Math.Max(6, s1 + p2 + 1) : p = p1 - s1 + s2 + s
                    Case Else : s = Math.Max(s1, s2) : p = Math.Max(p1 - s1, p2 - s2) + s + 1
                End Select
                If p > 38 Then s = Math.Max(Math.Min(s, 6), s - (p - 38)) : p = 38
                Return SqlType.Dec(p, s)
            End If
        End If
        If a.IsInteger AndAlso b.IsInteger Then
            Dim t = If(a.Rank() < b.Rank(), a, b)
            Return If(t.Rank() > New SqlType("int").Rank(), New SqlType("int"), t)
        End If
        Return SqlType.Combine(a, b)
    End Function

    Function Arith(l As Ex, op As String, r As Ex) As Ex
        Dim lt = l.Type, rt = r.Type
        If op = "+" OrElse op = "-" Then
            If IsDt(lt) AndAlso (IsNum(rt) OrElse r.IsNull) Then Return New Ex("tf('dateadd','day'," & If(op = "-", "-(" & r.Sql & ")", r.Sql) & "," & l.Sql & ")", lt)
            If op = "+" AndAlso IsDt(rt) AndAlso IsNum(lt) Then Return New Ex("tf('dateadd','day'," & l.Sql & "," & r.Sql & ")", rt)
        End If
        If op = "+" Then
            If (IsStr(lt) AndAlso (IsStr(rt) OrElse r.IsNull)) OrElse (IsStr(rt) AndAlso l.IsNull) Then
                Return New Ex("(" & l.Sql & " || " & r.Sql & ")", New SqlType(If(lt.Name.StartsWith("n") OrElse (rt IsNot Nothing AndAlso rt.Name.StartsWith("n")), "nvarchar", "varchar"), -1))
            End If
            If IsStr(lt) AndAlso IsNum(rt) Then Return New Ex("(CAST(" & l.Sql & " AS NUMERIC) + " & r.Sql & ")", rt)
            If IsStr(rt) AndAlso IsNum(lt) Then Return New Ex("(" & l.Sql & " + CAST(" & r.Sql & " AS NUMERIC))", lt)
            If IsNum(lt) AndAlso IsNum(rt) OrElse l.IsNull OrElse r.IsNull Then Return New Ex("(" & l.Sql & " + " & r.Sql & ")", ArithType(lt, rt, op))
            Return New Ex("tf('add'," & l.Sql & "," & r.Sql & ")", If(IsStr(lt) OrElse IsStr(rt), New SqlType("nvarchar", -1), If(lt, rt)))
        End If
        If op = "-" AndAlso Not (IsNum(lt) AndAlso IsNum(rt)) AndAlso Not l.IsNull AndAlso Not r.IsNull Then
            Return New Ex("tf('sub'," & l.Sql & "," & r.Sql & ")", If(IsDt(lt) AndAlso IsDt(rt), New SqlType("datetime"), ArithType(lt, rt, op)))
        End If
        If op = "/" Then
            If lt IsNot Nothing AndAlso rt IsNot Nothing AndAlso lt.IsInteger AndAlso rt.IsInteger Then Return New Ex("(" & l.Sql & " / " & r.Sql & ")", ArithType(lt, rt, op))
            If IsNum(lt) OrElse IsNum(rt) Then Return New Ex("(" & l.Sql & " * 1.0 / " & r.Sql & ")", ArithType(lt, rt, op))
            Return New Ex("tf('div'," & l.Sql & "," & r.Sql & ")", If(lt, rt))
        End If
        If op = "^" Then Return New Ex("((" & l.Sql & " | " & r.Sql & ") - (" & l.Sql & " & " & r.Sql & "))", lt)
        Return New Ex("(" & l.Sql & " " & op & " " & r.Sql & ")", ArithType(lt, rt, op))
    End Function

    Function Primary() As Ex
        Dim t = Cur()
        Select Case t.Kind
            Case TK.Num
                P += 1
                If t.Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                    Dim h = t.Text.Substring(2)
                    Return New Ex("X'" & If(h.Length Mod 2 = 1, "0" & h, h) & "'", New SqlType("varbinary", Math.Max(1, h.Length \ 2)))
                End If
                If t.Text.Contains("e") OrElse t.Text.Contains("E") Then Return New Ex(t.Text, New SqlType("float"))
                If t.Text.Contains(".") Then
                    Dim dot = t.Text.IndexOf("."c), sc = t.Text.Length - dot - 1
                    Return New Ex(If(dot = 0, "0", "") & t.Text, SqlType.Dec(Math.Max(t.Text.Length - 1, sc), sc))
                End If
                Dim v As Long
                If Not Long.TryParse(t.Text, v) Then Return New Ex(t.Text, SqlType.Dec(t.Text.Length, 0))
                Return New Ex(t.Text, New SqlType(If(v > Integer.MaxValue, "bigint", "int")))
            Case TK.Str
                P += 1
                Return New Ex(Lit(t.Text), New SqlType(If(t.N, "nvarchar", "varchar"), Math.Max(1, t.Text.Length)))
            Case TK.Var
                P += 1
                Return VarRef(t.Text)
            Case TK.Op
                If t.Is("(") Then
                    P += 1
                    If Kw("SELECT") OrElse Kw("WITH") Then
                        Dim sq = Query() : Need(")")
                        Return New Ex("(" & sq.Sql & ")", If(sq.Cols.Count > 0, sq.Cols(0).Type, Nothing))
                    End If
                    Dim e = Expr() : Need(")")
                    Dim r = New Ex("(" & e.Sql & ")", e.Type) : r.IsNull = e.IsNull : r.Col = e.Col
                    Return r
                End If
                If t.Is("*") Then P += 1 : Return New Ex("*", Nothing)
                If t.Is("{") AndAlso Kw("fn", 1) Then
                    ' ODBC escape { fn LENGTH(x) }: LENGTH is LEN.
                    P += 2
                    Dim fn = Name()
                    Dim e = Func(New List(Of String) From {If(fn.Equals("LENGTH", StringComparison.OrdinalIgnoreCase), "len", fn)})
                    Need("}")
                    Return e
                End If
                Throw Syntax()
        End Select
        If t.Is("NULL") Then P += 1 : Return New Ex("NULL", Nothing) With {.IsNull = True}
        If t.Is("CASE") Then Return CaseExpr()
        If t.Is("EXISTS") Then
            P += 1 : Need("(") : Dim sq = Query() : Need(")")
            Return New Ex("EXISTS (" & sq.Sql & ")", New SqlType("bit"))
        End If
        If t.Is("CURRENT_TIMESTAMP") Then P += 1 : Return New Ex("tf('getdate')", New SqlType("datetime"))
        If Not t.IsName() Then Throw Syntax()
        Dim parts = QName()
        If Cur().Is("(") Then Return Func(parts)
        Return ColRef(parts)
    End Function

    Function VarRef(name As String) As Ex
        Select Case name.ToUpperInvariant()
            Case "@@IDENTITY" : Return New Ex("tf('identity')", SqlType.Dec(38, 0))
            Case "@@ROWCOUNT" : Return New Ex("tf('rowcount')", New SqlType("int"))
            Case "@@TRANCOUNT" : Return New Ex("tf('trancount')", New SqlType("int"))
            ' @@ERROR is always 0 in this stub, whereas SQL Server returns the error number raised
            ' by the previous statement, or 0 only when that statement succeeded.
            Case "@@ERROR" : Return New Ex("0", New SqlType("int"))
            ' @@SPID is a fixed 51 for every session here, while SQL Server reports the actual id
            ' of the current session.
            Case "@@SPID" : Return New Ex("51", New SqlType("int"))
            Case "@@VERSION" : Return New Ex(Lit("Microsoft SQL Server 2014 (stand-in over SQLite)"), New SqlType("nvarchar", 300))
            Case "@@SERVERNAME" : Return New Ex(Lit(S.Srv.Name), New SqlType("nvarchar", 128))
        End Select
        Dim vt = S.VarType(name)
        If vt Is Nothing AndAlso Not Skip Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Vars.Add(name)
        If AssignMode Then Return New Ex("tf('get'," & Lit(name) & ")", vt)
        Return New Ex(name, vt)
    End Function

    Function CaseExpr() As Ex
        Need("CASE")
        Dim sb As New StringBuilder("CASE"), inp As Ex = Nothing, typ As SqlType = Nothing
        If Not Kw("WHEN") Then inp = Expr() : sb.Append(" " & inp.Sql)
        Dim results As New List(Of Ex), conds As New List(Of String)
        While Acc("WHEN")
            Dim w = Expr()
            If inp IsNot Nothing AndAlso IsStr(w.Type) AndAlso Not IsNum(inp.Type) Then w.Sql &= " COLLATE TSQL"
            conds.Add(w.Sql)
            Need("THEN")
            Dim r = Expr() : results.Add(r)
            If Not r.IsNull Then typ = SqlType.Combine(typ, r.Type)
        End While
        Dim els As Ex = Nothing
        If Acc("ELSE") Then els = Expr() : If Not els.IsNull Then typ = SqlType.Combine(typ, els.Type)
        Need("END")
        For i = 0 To conds.Count - 1
            sb.Append(" WHEN " & conds(i) & " THEN " & Coerce(results(i), typ).Sql)
        Next
        If els IsNot Nothing Then sb.Append(" ELSE " & Coerce(els, typ).Sql)
        sb.Append(" END")
        Return New Ex(sb.ToString(), typ)
    End Function

    Function ColRef(parts As List(Of String)) As Ex
        Dim col = parts(parts.Count - 1), oc As OutCol = Nothing, sql As String
        If parts.Count = 1 Then
            Dim found As Source = Nothing
            For i = Scopes.Count - 1 To 0 Step -1
                For Each src In Scopes(i)
                    oc = FindCol(src, col)
                    If oc IsNot Nothing Then found = src : Exit For
                Next
                If oc IsNot Nothing Then Exit For
            Next
            ' Qualified, so that an ON clause sees only the tables joined so far (as in T-SQL).
            sql = If(found Is Nothing OrElse found.Alias Is Nothing, Q(col), Q(found.Alias) & "." & Q(col))
        Else
            Dim qual = parts.Take(parts.Count - 1).Where(Function(x) x <> "").ToList()
            Dim src = FindSource(qual)
            oc = FindCol(src, col)
            sql = Q(If(src Is Nothing, qual(qual.Count - 1), src.Alias)) & "." & Q(col)
        End If
        Dim e As New Ex(sql, If(oc Is Nothing, Nothing, oc.Type))
        e.Col = oc : e.Name = col
        Return e
    End Function

    Function Args() As List(Of Ex)
        Need("(")
        Dim l As New List(Of Ex)
        If Not Cur().Is(")") Then
            Do
                l.Add(Expr())
            Loop While Acc(",")
        End If
        Need(")")
        Return l
    End Function

    Function TF(name As String, a As IEnumerable(Of Ex), t As SqlType) As Ex
        Return New Ex("tf('" & name & "'" & String.Concat(a.Select(Function(x) "," & x.Sql)) & ")", t)
    End Function

    ''' <summary>Text of an expression for string functions (numbers and dates as SQL Server shows them).</summary>
    Function AsText(e As Ex) As String
        If e.Type Is Nothing OrElse e.Type.IsString OrElse e.Type.IsInteger Then Return e.Sql
        Return ConvertEx(e, New SqlType("varchar", 30), Nothing).Sql
    End Function

    Function ConvertEx(e As Ex, t As SqlType, style As Ex) As Ex
        Dim et = e.Type
        If style Is Nothing AndAlso et IsNot Nothing Then
            Dim same = (et.IsInteger AndAlso t.IsInteger AndAlso t.Name <> "bit" AndAlso et.Rank() >= t.Rank()) OrElse
                (et.IsString AndAlso t.IsString AndAlso t.Name.Contains("var") AndAlso (t.Length = -1 OrElse (et.Length > 0 AndAlso et.Length <= t.Length))) OrElse
                (et.Name = t.Name AndAlso Not t.IsString AndAlso (t.Name <> "decimal" OrElse et.Scale = t.Scale))
            If same Then Return New Ex(e.Sql, t)
        End If
        If style Is Nothing AndAlso t.Name = "bit" AndAlso (e.Sql = "0" OrElse e.Sql = "1") Then Return New Ex(e.Sql, t)
        Return New Ex("tf('cv'," & Lit(t.ToString()) & "," & e.Sql & "," & If(style Is Nothing, "NULL", style.Sql) & "," & If(et Is Nothing, "NULL", Lit(et.ToString())) & ")", t)
    End Function

    Function Func(parts As List(Of String)) As Ex
        Dim fname = parts(parts.Count - 1).ToLowerInvariant()
        If parts.Count > 1 AndAlso Not {"sys", ""}.Contains(parts(0).ToLowerInvariant()) Then Return Udf(parts)
        Dim a As List(Of Ex)
        Dim vc = New SqlType("varchar", -1), int = New SqlType("int")
        Select Case fname
            Case "count"
                Need("(")
                Dim d = Acc("DISTINCT"), inner = If(Acc("*"), "*", Expr().Sql)
                Need(")")
                Return Over(New Ex("count(" & If(d, "DISTINCT ", "") & inner & ")", int))
            Case "sum", "avg", "min", "max"
                Need("(")
                Dim d = Acc("DISTINCT") : Acc("ALL")
                Dim x = Expr() : Need(")")
                Dim typ = x.Type, fn = fname
                If fname = "sum" Then
                    If typ Is Nothing OrElse typ.IsExact Then fn = "dsum"
                    If typ IsNot Nothing AndAlso typ.Name = "decimal" Then typ = SqlType.Dec(38, typ.Scale)
                    If typ IsNot Nothing AndAlso (typ.Name = "tinyint" OrElse typ.Name = "smallint" OrElse typ.Name = "bit") Then typ = int
                ElseIf fname = "avg" Then
                    If typ IsNot Nothing AndAlso typ.Name = "decimal" Then typ = SqlType.Dec(38, Math.Max(6, typ.Scale))
                    If typ IsNot Nothing AndAlso typ.IsInteger AndAlso typ.Name <> "bigint" Then typ = int
                End If
                Dim e As New Ex(fn & "(" & If(d, "DISTINCT ", "") & x.Sql & ")", typ)
                If Kw("OVER") AndAlso fn = "dsum" Then e.Sql = "sum(" & x.Sql & ")"
                Return Over(e)
            Case "row_number", "rank", "dense_rank"
                ' ROW_NUMBER, RANK and DENSE_RANK are accepted without an OVER clause here,
                ' because Over returns the call unchanged when OVER is absent; SQL Server rejects
                ' these functions without OVER.
                Need("(") : Need(")") : Return Over(New Ex(fname & "()", New SqlType("bigint")))
            Case "cast"
                Need("(") : Dim x = Expr() : Need("AS") : Dim t = TypeSpec() : Need(")")
                Return ConvertEx(x, t, Nothing)
            Case "convert", "try_convert"
                Need("(") : Dim t = TypeSpec() : Need(",") : Dim x = Expr()
                Dim st = If(Acc(","), Expr(), Nothing) : Need(")")
                Return ConvertEx(x, t, st)
            Case "dateadd", "datediff", "datepart", "datename"
                Need("(")
                Dim part = Lit(Fn.Part(Name())), rest As New List(Of Ex)
                While Acc(",") : rest.Add(Expr()) : End While
                Need(")")
                Dim rt As SqlType = If(fname = "datename", New SqlType("nvarchar", 30), int)
                If fname = "dateadd" Then rt = If(IsDt(rest(1).Type), rest(1).Type, New SqlType("datetime"))
                Return New Ex("tf('" & fname & "'," & part & String.Concat(rest.Select(Function(x) "," & x.Sql)) & ")", rt)
        End Select
        a = Args()
        Select Case fname
            Case "coalesce", "isnull"
                Dim typ As SqlType = Nothing
                For Each x In a : If Not x.IsNull Then typ = SqlType.Combine(typ, x.Type)
                Next
                If fname = "isnull" AndAlso a(0).Type IsNot Nothing Then typ = a(0).Type
                Return New Ex(If(a.Count = 1, a(0).Sql, "coalesce(" & String.Join(", ", a.Select(Function(x) Coerce(x, typ).Sql)) & ")"), typ)
            Case "nullif" : Return New Ex("nullif(" & a(0).Sql & ", " & a(1).Sql & ")", a(0).Type)
            Case "iif" : Return New Ex("CASE WHEN " & a(0).Sql & " THEN " & a(1).Sql & " ELSE " & a(2).Sql & " END", SqlType.Combine(a(1).Type, a(2).Type))
            Case "str" : Return TF("str", a, New SqlType("varchar", If(a.Count > 1 AndAlso IsNumeric(a(1).Sql), CInt(Val(a(1).Sql)), 10)))
            Case "ltrim", "rtrim" : Return New Ex(fname & "(" & AsText(a(0)) & ")", If(IsStr(a(0).Type), a(0).Type, vc))
            Case "len" : Return New Ex("length(rtrim(" & AsText(a(0)) & "))", int)
            Case "substring" : Return New Ex("substr(" & AsText(a(0)) & ", " & a(1).Sql & ", " & a(2).Sql & ")", If(IsStr(a(0).Type), a(0).Type, vc))
            Case "upper", "lower" : Return New Ex(fname & "(" & a(0).Sql & ")", If(IsStr(a(0).Type), a(0).Type, vc))
            Case "replace" : Return New Ex("replace(" & AsText(a(0)) & ", " & a(1).Sql & ", " & a(2).Sql & ")", vc)
            Case "left", "right", "space", "replicate", "reverse", "char", "nchar", "stuff"
                If a.Count > 0 Then a(0) = New Ex(AsText(a(0)), a(0).Type)
                Return TF(fname, a, vc)
            Case "charindex", "ascii", "unicode", "datalength", "isnumeric", "isdate", "year", "month", "day", "sign"
                Return TF(fname, a, int)
            Case "abs" : Return New Ex("abs(" & a(0).Sql & ")", a(0).Type)
            Case "round", "floor", "ceiling" : Return TF(fname, a, If(a(0).Type IsNot Nothing AndAlso a(0).Type.Name = "decimal" AndAlso fname <> "round", SqlType.Dec(a(0).Type.Prec, 0), a(0).Type))
            Case "power", "sqrt" : Return TF(fname, a, New SqlType("float"))
            ' GETUTCDATE and SYSDATETIME produce the same value and datetime type as GETDATE here,
            ' whereas SQL Server's GETUTCDATE returns UTC time and SYSDATETIME returns
            ' datetime2(7).
            Case "getdate", "sysdatetime", "getutcdate", "current_timestamp" : Return New Ex("tf('getdate')", New SqlType("datetime"))
            Case "newid" : Return New Ex("tf('newid')", New SqlType("uniqueidentifier"))
            ' IDENT_CURRENT ignores its table-name argument and gives the same value as
            ' SCOPE_IDENTITY here, while SQL Server returns the last identity value generated for
            ' the named table in any session and scope.
            Case "scope_identity", "ident_current" : Return New Ex("tf('identity')", SqlType.Dec(38, 0))
            Case "encryptbypassphrase" : Return TF("encrypt", a, New SqlType("varbinary", 8000))
            Case "decryptbypassphrase"
                a.Add(New Ex(If(a(1).Type Is Nothing, "NULL", Lit(a(1).Type.Name)), Nothing))
                Return TF("decrypt", a, New SqlType("varbinary", 8000))
            Case "serverproperty" : Return TF("serverproperty", a, New SqlType("nvarchar", 128))
            Case "db_name" : Return New Ex(Lit(S.Database), New SqlType("nvarchar", 128))
            ' APP_NAME, USER_NAME, SUSER_NAME and SUSER_SNAME all give the session's user name
            ' here, while SQL Server's APP_NAME returns the client application name and USER_NAME
            ' returns the database user rather than the login.
            Case "host_name", "suser_sname", "user_name", "suser_name", "app_name" : Return New Ex(Lit(If(fname = "host_name", Environment.MachineName, S.User)), New SqlType("nvarchar", 128))
            Case "object_id"
                NeedCatalog = True
                Dim arg0 = Toks(P - 2)
                If arg0.Kind = TK.Str Then
                    Dim nameParts = arg0.Text.Replace("[", "").Replace("]", "").Split("."c)
                    If nameParts.Length >= 3 AndAlso nameParts(nameParts.Length - 3) <> "" AndAlso Not nameParts(nameParts.Length - 3).Equals(S.Database, StringComparison.OrdinalIgnoreCase) Then
                        If S.Srv.DbFile(nameParts(nameParts.Length - 3)) Is Nothing Then Return New Ex("NULL", int)
                        Dim pre = S.DbPrefix(nameParts(nameParts.Length - 3))
                        Return New Ex("(SELECT 1000 + rowid FROM " & pre & "sqlite_master WHERE type IN ('table','view') AND name = " & Lit(nameParts(nameParts.Length - 1)) & " COLLATE NOCASE)", int)
                    End If
                End If
                Return New Ex("(SELECT object_id FROM temp.`sys.objects` WHERE name = tf('objname'," & a(0).Sql & ") COLLATE TSQL)", int)
            Case "object_schema_name"
                NeedCatalog = True
                Return New Ex("(SELECT s.name FROM temp.`sys.objects` o INNER JOIN temp.`sys.schemas` s ON o.schema_id = s.schema_id WHERE o.object_id = " & a(0).Sql & ")", New SqlType("nvarchar", 128))
            Case "object_name"
                NeedCatalog = True
                Return New Ex("(SELECT name FROM temp.`sys.objects` WHERE object_id = " & a(0).Sql & ")", New SqlType("nvarchar", 128))
            Case "objectproperty"
                NeedCatalog = True
                ' Only the object id is used; the property-name argument is ignored, so the result
                ' is 1 for user tables and 0 for other objects whatever property is asked for,
                ' unlike SQL Server, where the result depends on the named property.
                Return New Ex("(SELECT CASE WHEN type = 'U' THEN 1 ELSE 0 END FROM temp.`sys.objects` WHERE object_id = " & a(0).Sql & ")", int)
        End Select
        Return Udf(parts, a)
    End Function

    Function Udf(parts As List(Of String), Optional a As List(Of Ex) = Nothing) As Ex
        If a Is Nothing Then a = Args()
        Dim fname = parts(parts.Count - 1), rt = S.FunctionType(fname)
        If rt Is Nothing AndAlso Not Skip Then Throw New SqlError(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & fname & """, or the name is ambiguous.")
        Return New Ex("tf('udf'," & Lit(fname) & String.Concat(a.Select(Function(x) "," & x.Sql)) & ")", rt)
    End Function

    ''' <summary>OVER (PARTITION BY ... ORDER BY ...) after a window or aggregate function.</summary>
    Function Over(e As Ex) As Ex
        If Not Acc("OVER") Then Return e
        Need("(")
        Dim sb As New StringBuilder(" OVER (")
        If Acc("PARTITION") Then
            Need("BY")
            Dim l As New List(Of String)
            Do : l.Add(Expr().Sql) : Loop While Acc(",")
            sb.Append("PARTITION BY " & String.Join(", ", l))
        End If
        If Acc("ORDER") Then Need("BY") : sb.Append(" ORDER BY " & OrderList())
        ' Only PARTITION BY and ORDER BY are read, so a ROWS or RANGE frame clause hits Need(")")
        ' and raises a syntax error here, although SQL Server accepts window frames.
        Need(")")
        e.Sql &= sb.ToString() & ")"
        Return e
    End Function

    Function OrderList(Optional cols As List(Of OutCol) = Nothing) As String
        Dim l As New List(Of String)
        Do
            Dim item As String, t As SqlType = Nothing
            Dim asAlias = cols IsNot Nothing AndAlso Cur().IsName() AndAlso Not Peek(1).Is(".") AndAlso Not Peek(1).Is("(") AndAlso
                cols.Any(Function(c) String.Equals(c.Name, Cur().Text, StringComparison.OrdinalIgnoreCase))
            If Cur().Kind = TK.Str OrElse asAlias Then
                Dim nm = Cur().Text
                item = Q(nm) : P += 1
                Dim oc = cols?.FirstOrDefault(Function(c) String.Equals(c.Name, nm, StringComparison.OrdinalIgnoreCase))
                If oc IsNot Nothing Then t = oc.Type
            Else
                Dim e = Expr() : item = e.Sql : t = e.Type
                If cols IsNot Nothing AndAlso e.Col Is Nothing AndAlso e.Name IsNot Nothing Then
                    Dim oc = cols.FirstOrDefault(Function(c) String.Equals(c.Name, e.Name, StringComparison.OrdinalIgnoreCase))
                    If oc IsNot Nothing Then t = oc.Type
                End If
            End If
            If (t Is Nothing OrElse t.IsString) AndAlso Not IsNumeric(item) Then item &= " COLLATE TSQL"
            If Acc("DESC") Then item &= " DESC" Else Acc("ASC")
            l.Add(item)
        Loop While Acc(",")
        Return String.Join(", ", l)
    End Function

    ' ---- queries ----
    ''' <summary>WITH cte [(cols)] AS (query), ... : registers the CTEs, returns their SQLite text.</summary>
    Function WithClause() As String
        If Not Acc("WITH") Then Return ""
        Dim l As New List(Of String)
        Do
            Dim cname = Name(), colNames As List(Of String) = Nothing
            If Acc("(") Then
                colNames = New List(Of String)
                Do : colNames.Add(Name()) : Loop While Acc(",")
                Need(")")
            End If
            Need("AS") : Need("(")
            Dim src As New Source With {.Alias = cname, .Sql = Q(cname)}
            Ctes(cname) = src
            Dim saved = PendingCte : PendingCte = src
            Dim body = Query()
            PendingCte = saved
            Need(")")
            src.Cols = body.Cols.Select(Function(c) c.Clone()).ToList()
            If colNames IsNot Nothing Then
                For i = 0 To Math.Min(colNames.Count, src.Cols.Count) - 1 : src.Cols(i).Name = colNames(i) : Next
            End If
            l.Add(Q(cname) & If(colNames Is Nothing, "", "(" & String.Join(", ", colNames.Select(AddressOf Q)) & ")") & " AS (" & body.Sql & ")")
        Loop While Acc(",")
        Return "WITH RECURSIVE " & String.Join(", ", l) & " "
    End Function

    ''' <summary>[WITH ctes] select {UNION|EXCEPT|INTERSECT select} [ORDER BY] [OPTION (...)].</summary>
    Function Query() As Q
        Dim withSql = WithClause()
        Dim scope As List(Of Source) = Nothing
        Dim res = SelectCore(scope)
        Dim sb As New StringBuilder(res.Sql)
        Do
            Dim op As String = Nothing
            If Acc("UNION") Then op = If(Acc("ALL"), "UNION ALL", "UNION")
            If op Is Nothing AndAlso Acc("EXCEPT") Then op = "EXCEPT"
            If op Is Nothing AndAlso Acc("INTERSECT") Then op = "INTERSECT"
            If op Is Nothing Then Exit Do
            Dim nextQ = SelectCore(scope)
            sb.Append(" " & op & " " & nextQ.Sql)
            For i = 0 To Math.Min(res.Cols.Count, nextQ.Cols.Count) - 1
                If res.Cols(i).Type Is Nothing OrElse nextQ.Cols(i).Type Is Nothing OrElse res.Cols(i).Type.Name <> nextQ.Cols(i).Type.Name OrElse res.Cols(i).Type.Scale <> nextQ.Cols(i).Type.Scale Then
                    res.Cols(i) = res.Cols(i).Clone() : res.Cols(i).Type = SqlType.Combine(res.Cols(i).Type, nextQ.Cols(i).Type) : res.Cols(i).BaseTable = Nothing
                End If
            Next
        Loop
        If Kw("ORDER") Then
            P += 1 : Need("BY")
            Scopes.Add(scope)
            ' SELECT @v = @v + x ... ORDER BY: SQLite would assign in scan order; a window over
            ' the same order makes it evaluate the select list row by row in that order.
            If res.Assigns Then sb.Insert(res.ItemsEnd, ", row_number() OVER (ORDER BY " & OrderList(res.Cols) & ")") Else sb.Append(" ORDER BY " & OrderList(res.Cols))
            PopScope()
        End If
        If Acc("OPTION") Then
            Need("(")
            ' Query hints in OPTION (...) are skipped token by token and have no effect here,
            ' while SQL Server applies them to the plan.
            While Not Acc(")") : P += 1 : End While
        End If
        If res.Top IsNot Nothing Then sb.Append(" LIMIT " & res.Top)
        res.Sql = withSql & sb.ToString()
        If Kw("FOR") AndAlso Kw("XML", 1) Then
            ' FOR XML PATH(''): the rows' single column concatenated, XML-escaped.
            P += 2 : Need("PATH")
            If Acc("(") Then SkipParens()
            res.Sql = "WITH `_x`(`v`) AS (" & res.Sql & ") SELECT group_concat(replace(replace(replace(`v`, '&', '&amp;'), '<', '&lt;'), '>', '&gt;'), '') FROM `_x`"
            res.Cols = New List(Of OutCol) From {New OutCol With {.Name = "", .Type = New SqlType("nvarchar", -1)}}
        End If
        Return res
    End Function

    ''' <summary>Finds the FROM of the select list that starts at P (Nothing if none), without moving.</summary>
    Function FindFrom() As Integer
        Dim depth = 0, cases = 0
        For i = P To Toks.Count - 1
            Dim t = Toks(i)
            If t.Kind = TK.EOF Then Return -1
            If t.Is("(") Then depth += 1
            If t.Is(")") Then depth -= 1 : If depth < 0 Then Return -1
            If depth > 0 Then Continue For
            If t.Is("CASE") Then cases += 1
            If t.Is("END") AndAlso cases > 0 Then cases -= 1 : Continue For
            If t.Is("FROM") Then Return i
            If t.Is(";") OrElse (t.Kind = TK.Word AndAlso i > P AndAlso Not t.Is("INTO") AndAlso (StmtStart.Contains(t.Text) OrElse {"WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "OPTION"}.Contains(t.Text.ToUpperInvariant())) AndAlso Not (t.Is("END") AndAlso cases > 0)) Then Return -1
        Next
        Return -1
    End Function

    Function SelectCore(ByRef scope As List(Of Source)) As Q
        If Acc("(") Then
            Dim inner = Query() : Need(")")
            scope = New List(Of Source)
            Return inner
        End If
        Need("SELECT")
        Dim res As New Q, sb As New StringBuilder("SELECT ")
        If Acc("DISTINCT") Then sb.Append("DISTINCT ") Else Acc("ALL")
        If Acc("TOP") Then
            Dim lim As String
            If Acc("(") Then lim = Expr().Sql : Need(")") Else lim = Cur().Text : P += 1
            ' TOP n PERCENT drops the limit entirely, so every row is returned here, whereas SQL
            ' Server returns that percentage of the rows.
            If Acc("PERCENT") Then lim = Nothing
            ' WITH TIES is accepted but not honoured: only a plain LIMIT follows. SQL Server would
            ' also return any rows that tie with the last row on the ORDER BY values.
            If Acc("WITH") Then Need("TIES")
            res.Top = lim
        End If
        scope = PushScope()
        Dim fromPos = FindFrom(), itemsPos = P, fromSql = "", afterFrom = -1
        If fromPos >= 0 Then
            P = fromPos + 1
            fromSql = " FROM " & FromList(scope)
            afterFrom = P
            P = itemsPos
        End If
        ' select list
        Dim items As New List(Of String)
        Do
            If Cur().Is("*") Then
                P += 1 : items.Add("*")
                For Each src In scope
                    If src.Cols IsNot Nothing Then res.Cols.AddRange(src.Cols)
                Next
                Continue Do
            End If
            If Cur().IsName() AndAlso Peek(1).Is(".") AndAlso Peek(2).Is("*") Then
                Dim src = FindSource(New List(Of String) From {Cur().Text})
                P += 3 : items.Add(Q(If(src Is Nothing, Toks(P - 3).Text, src.Alias)) & ".*")
                If src IsNot Nothing AndAlso src.Cols IsNot Nothing Then res.Cols.AddRange(src.Cols)
                Continue Do
            End If
            Dim alias1 As String = Nothing, assignVar As String = Nothing
            If Cur().Kind = TK.Var AndAlso Peek(1).Kind = TK.Op AndAlso {"=", "+="}.Contains(Peek(1).Text) Then
                assignVar = Cur().Text : P += 2 : res.Assigns = True
                If S.VarType(assignVar) Is Nothing AndAlso Not Skip Then Throw New SqlError(137, "Must declare the scalar variable """ & assignVar & """.")
            ElseIf (Cur().IsName() OrElse Cur().Kind = TK.Str) AndAlso Peek(1).Is("=") AndAlso Not Reserved.Contains(Cur().Text) Then
                alias1 = Cur().Text : P += 2
            End If
            Dim e = Expr()
            If assignVar IsNot Nothing Then
                items.Add("tf('set'," & Lit(assignVar) & "," & Coerce(e, S.VarType(assignVar)).Sql & ")")
                Continue Do
            End If
            If Acc("AS") Then
                alias1 = Cur().Text : P += 1
            ElseIf (Cur().Kind = TK.Id OrElse Cur().Kind = TK.Str OrElse (Cur().Kind = TK.Word AndAlso Not Reserved.Contains(Cur().Text))) Then
                alias1 = Cur().Text : P += 1
            End If
            Dim oc = If(e.Col IsNot Nothing, e.Col.Clone(), New OutCol With {.Type = e.Type})
            oc.Type = e.Type
            If e.Col Is Nothing Then oc.BaseTable = Nothing
            oc.Name = If(alias1, If(e.Col IsNot Nothing OrElse e.Name IsNot Nothing, e.Name, ""))
            res.Cols.Add(oc)
            items.Add(e.Sql & If(alias1 IsNot Nothing, " AS " & Q(alias1), ""))
        Loop While Acc(",")
        sb.Append(String.Join(", ", items))
        res.ItemsEnd = sb.Length
        If Acc("INTO") Then res.Into = QName()
        If PendingCte IsNot Nothing AndAlso PendingCte.Cols Is Nothing Then PendingCte.Cols = res.Cols
        If afterFrom >= 0 Then P = afterFrom
        sb.Append(fromSql)
        If Acc("WHERE") Then sb.Append(" WHERE " & Expr().Sql)
        If Kw("GROUP") Then
            P += 1 : Need("BY")
            Dim l As New List(Of String)
            Do : l.Add(Expr().Sql) : Loop While Acc(",")
            sb.Append(" GROUP BY " & String.Join(", ", l))
        End If
        If Acc("HAVING") Then sb.Append(" HAVING " & Expr().Sql)
        PopScope()
        res.Sql = sb.ToString()
        If res.Top IsNot Nothing AndAlso Not Kw("ORDER") AndAlso Not Kw("UNION") Then res.Sql &= " LIMIT " & res.Top : res.Top = Nothing
        Return res
    End Function

    ''' <summary>Comma-separated table sources with their joins; adds them to scope.</summary>
    Function FromList(scope As List(Of Source)) As String
        Dim sb As New StringBuilder
        Do
            If sb.Length > 0 Then sb.Append(", ")
            sb.Append(JoinChain(scope, False))
        Loop While Acc(",")
        Return sb.ToString()
    End Function

    Function JoinKeyword() As String
        If Acc("JOIN") Then Return "JOIN"
        If Kw("INNER") Then P += 1 : Need("JOIN") : Return "JOIN"
        If Kw("LEFT") OrElse Kw("RIGHT") OrElse Kw("FULL") Then
            Dim j = Cur().Text.ToUpperInvariant() & " JOIN" : P += 1 : Acc("OUTER") : Need("JOIN")
            Return j
        End If
        ' CROSS APPLY and OUTER APPLY are not recognised as joins here, so the join chain ends
        ' when it reaches them, although SQL Server accepts both forms.
        If Kw("CROSS") AndAlso Kw("JOIN", 1) Then P += 2 : Return "CROSS JOIN"
        Return Nothing
    End Function

    ''' <summary>A table source and its joins; T-SQL's nested form "A JOIN B JOIN C ON c1 ON c2" joins
    ''' A to (B JOIN C ON c1).</summary>
    Function JoinChain(scope As List(Of Source), nested As Boolean) As String
        Dim s = TableSource(scope), joined = False
        Do
            Dim save = P
            Dim j = JoinKeyword()
            If j Is Nothing Then Exit Do
            Dim r = JoinChain(scope, True)
            If Acc("ON") Then
                s &= " " & j & " " & r & " ON " & Expr().Sql
            ElseIf j = "CROSS JOIN" OrElse Not nested Then
                s &= " " & j & " " & r
            Else
                P = save : Exit Do
            End If
            joined = True
            If nested AndAlso Kw("ON") Then Exit Do
        Loop
        Return If(nested AndAlso joined, "(" & s & ")", s)
    End Function

    Function TableSource(scope As List(Of Source)) As String
        Dim src As Source
        If Cur().Is("(") Then
            P += 1
            If Kw("SELECT") OrElse Kw("WITH") Then
                Dim sq = Query() : Need(")")
                src = New Source With {.Sql = "(" & sq.Sql & ")", .Cols = sq.Cols.Select(Function(c) c.Clone()).ToList()}
            Else
                Dim inner = FromList(scope) : Need(")")
                Return "(" & inner & ")"
            End If
        ElseIf Cur().Kind = TK.Var Then
            Dim v = Cur().Text : P += 1
            src = S.TableRef(New List(Of String) From {v}, Me)
        Else
            Dim parts = QName()
            If parts.Count = 1 AndAlso Ctes.ContainsKey(parts(0)) Then
                src = Ctes(parts(0)).Clone()
            Else
                src = S.TableRef(parts, Me)
            End If
        End If
        src = src.Clone()
        Acc("AS")
        If Cur().Kind = TK.Id OrElse (Cur().Kind = TK.Word AndAlso Not Reserved.Contains(Cur().Text) AndAlso Not {"LEFT", "RIGHT", "FULL", "INNER", "CROSS"}.Contains(Cur().Text.ToUpperInvariant())) Then
            src.Alias = Cur().Text : src.Names = New List(Of String) : P += 1
        End If
        If Acc("WITH") Then
            Need("(")
            ' Table hints in WITH (...) after a table source, such as NOLOCK, are skipped and have
            ' no effect here, unlike SQL Server, which applies them to locking and access.
            While Not Acc(")") : P += 1 : End While
        End If
        If src.Alias Is Nothing Then src.Alias = "t" & P
        scope.Add(src)
        Dim sql = src.Sql & " AS " & Q(src.Alias)
        If Kw("PIVOT") Then sql = Pivot(src, scope)
        Return sql
    End Function

    ''' <summary>src PIVOT (AGG(col) FOR pcol IN ([a],[b])) AS alias, as a grouped derived table.</summary>
    Function Pivot(src As Source, scope As List(Of Source)) As String
        P += 1 : Need("(")
        Dim agg = Name() : Need("(") : Dim valCol = Name() : Need(")")
        Need("FOR") : Dim pcol = Name() : Need("IN") : Need("(")
        Dim vals As New List(Of String)
        Do : vals.Add(Cur().Text) : P += 1 : Loop While Acc(",")
        Need(")") : Need(")")
        Acc("AS") : Dim alias1 = Name()
        Dim keep = src.Cols.Where(Function(c) Not c.Name.Equals(valCol, StringComparison.OrdinalIgnoreCase) AndAlso Not c.Name.Equals(pcol, StringComparison.OrdinalIgnoreCase)).ToList()
        Dim vc = FindCol(src, valCol), pc = FindCol(src, pcol)
        Dim fn = agg.ToLowerInvariant()
        If fn = "sum" AndAlso (vc Is Nothing OrElse vc.Type Is Nothing OrElse vc.Type.IsExact) Then fn = "dsum"
        Dim cols As New List(Of String)
        For Each c In keep : cols.Add(Q(c.Name)) : Next
        Dim outCols = keep.Select(Function(c) c.Clone()).ToList()
        For Each v In vals
            Dim cmpv = If(pc IsNot Nothing AndAlso IsNum(pc.Type) AndAlso IsNumeric(v), v, Lit(v))
            cols.Add(fn & "(CASE WHEN " & Q(pcol) & " = " & cmpv & " THEN " & Q(valCol) & " END) AS " & Q(v))
            outCols.Add(New OutCol With {.Name = v, .Type = If(vc Is Nothing, Nothing, If(fn = "count", New SqlType("int"), vc.Type))})
        Next
        scope.Remove(src)
        scope.Add(New Source With {.Alias = alias1, .Cols = outCols})
        Return "(SELECT " & String.Join(", ", cols) & " FROM " & src.Sql & " AS " & Q(src.Alias) & If(keep.Count > 0, " GROUP BY " & String.Join(", ", keep.Select(Function(c) Q(c.Name))), "") & ") AS " & Q(alias1)
    End Function
End Class
