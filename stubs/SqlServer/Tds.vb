' SQL Server replacement (stand-in): the TDS 7.4 side of one client connection, as Mono's
' System.Data.SqlClient speaks it: PRELOGIN (no encryption), LOGIN7 with SQL login, SQL batches,
' RPC sp_executesql, attention, BulkLoad (SqlBulkCopy); answers as tokens (LOGINACK, ENVCHANGE,
' COLMETADATA, TABNAME/COLINFO, ROW, DONE, ERROR). The T-SQL itself is run by Session.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>An error that goes back to the client as an ERROR token (and a SqlException there).</summary>
Class SqlError
    Inherits Exception
    Public Number As Integer, Severity As Byte
    Sub New(number As Integer, message As String, Optional severity As Byte = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub
End Class

''' <summary>Reads the little-endian TDS encodings out of one whole message.</summary>
Class TdsReader
    Public Buf As Byte(), Pos As Integer
    Sub New(b As Byte())
        Buf = b
    End Sub
    Function AtEnd() As Boolean
        Return Pos >= Buf.Length
    End Function
    Function U8() As Byte
        Pos += 1 : Return Buf(Pos - 1)
    End Function
    Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(Buf, Pos - 2)
    End Function
    Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Buf, Pos - 4)
    End Function
    Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(Buf, Pos - 8)
    End Function
    Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Buf, Pos, b, 0, n) : Pos += n : Return b
    End Function
    Function UStr(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(Buf, Pos - chars * 2, chars * 2)
    End Function
    Function BVarChar() As String
        Return UStr(U8())
    End Function

    ''' <summary>TYPE_INFO of a parameter or bulk column.</summary>
    Function TypeInfo() As SqlType
        Dim code = U8(), t As SqlType
        Select Case code
            Case &H26 : t = New SqlType(Choose(Array.IndexOf({1, 2, 4, 8}, CInt(U8())) + 1, "tinyint", "smallint", "int", "bigint"))
            Case &H30 : t = New SqlType("tinyint") : t.Fixed = 1
            Case &H34 : t = New SqlType("smallint") : t.Fixed = 2
            Case &H38 : t = New SqlType("int") : t.Fixed = 4
            Case &H7F : t = New SqlType("bigint") : t.Fixed = 8
            Case &H32 : t = New SqlType("bit") : t.Fixed = 1
            Case &H68 : U8() : t = New SqlType("bit")
            Case &H6D : t = New SqlType(If(U8() = 4, "real", "float"))
            Case &H3B : t = New SqlType("real") : t.Fixed = 4
            Case &H3E : t = New SqlType("float") : t.Fixed = 8
            Case &H6E : t = New SqlType(If(U8() = 4, "smallmoney", "money"))
            Case &H3C : t = New SqlType("money") : t.Fixed = 8
            Case &H7A : t = New SqlType("smallmoney") : t.Fixed = 4
            Case &H6F : t = New SqlType(If(U8() = 4, "smalldatetime", "datetime"))
            Case &H3D : t = New SqlType("datetime") : t.Fixed = 8
            Case &H3A : t = New SqlType("smalldatetime") : t.Fixed = 4
            Case &H6A, &H6C, &H37, &H3F : U8() : t = New SqlType("decimal") : t.Prec = U8() : t.Scale = U8()
            Case &H24 : U8() : t = New SqlType("uniqueidentifier")
            Case &H28 : t = New SqlType("date")
            Case &H29 : t = New SqlType("time") : t.Scale = U8()
            Case &H2A : t = New SqlType("datetime2") : t.Scale = U8()
            Case &H2B : t = New SqlType("datetimeoffset") : t.Scale = U8()
            Case &HE7, &HEF, &HA7, &HAF
                t = New SqlType(If(code = &HE7, "nvarchar", If(code = &HEF, "nchar", If(code = &HA7, "varchar", "char"))))
                t.Length = U16() : If t.Length = &HFFFF Then t.Length = -1
                Bytes(5)
            Case &HA5, &HAD : t = New SqlType(If(code = &HA5, "varbinary", "binary")) : t.Length = U16() : If t.Length = &HFFFF Then t.Length = -1
            Case &H63, &H23, &H22
                t = New SqlType(If(code = &H63, "ntext", If(code = &H23, "text", "image"))) : t.Length = -2 : I32()
                If code <> &H22 Then Bytes(5)
            Case Else : Throw New SqlError(8009, "Unsupported parameter type 0x" & Hex(code))
        End Select
        t.Tds = code
        Return t
    End Function

    ''' <summary>A value of the given TYPE_INFO, as a .NET value (Nothing for NULL).</summary>
    Function Value(t As SqlType, Optional rpc As Boolean = False) As Object
        Dim n As Integer
        If t.Fixed > 0 Then
            n = t.Fixed
        ElseIf t.Length = -1 Then
            Return Plp(t)
        ElseIf t.Length = -2 Then
            If rpc Then
                n = I32() : If n = -1 Then Return Nothing
            Else
                n = U8() : If n = 0 Then Return Nothing
                Bytes(n) : Bytes(8) : n = I32()
            End If
            Dim raw = Bytes(n)
            Return If(t.Name = "image", raw, If(t.Name = "ntext", Encoding.Unicode.GetString(raw), CObj(Encoding.Default.GetString(raw))))
        ElseIf t.Tds >= &HA0 Then
            n = U16() : If n = &HFFFF Then Return Nothing
        Else
            n = U8() : If n = 0 Then Return Nothing
        End If
        Return Decode(t, Bytes(n))
    End Function

    Private Function Plp(t As SqlType) As Object
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(Buf, Pos, n) : Pos += n
        Loop
        Return Decode(t, ms.ToArray())
    End Function

    Shared Function Decode(t As SqlType, b As Byte()) As Object
        Select Case t.Name
            Case "tinyint" : Return CLng(b(0))
            Case "smallint" : Return CLng(BitConverter.ToInt16(b, 0))
            Case "int" : Return CLng(BitConverter.ToInt32(b, 0))
            Case "bigint" : Return BitConverter.ToInt64(b, 0)
            Case "bit" : Return b(0) <> 0
            Case "real" : Return CDbl(BitConverter.ToSingle(b, 0))
            Case "float" : Return BitConverter.ToDouble(b, 0)
            Case "smallmoney" : Return BitConverter.ToInt32(b, 0) / 10000D
            Case "money" : Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case "smalldatetime" : Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
            Case "datetime" : Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
            Case "decimal"
                Dim m(3) As Integer
                For i = 0 To Math.Min(2, (b.Length - 2) \ 4) : m(i) = BitConverter.ToInt32(b, 1 + i * 4) : Next
                Return New Decimal(m(0), m(1), m(2), b(0) = 0, CByte(t.Scale))
            Case "uniqueidentifier" : Return New Guid(b)
            Case "date" : Return New Date(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
            Case "time", "datetime2", "datetimeoffset"
                Dim tl = If(t.Scale <= 2, 3, If(t.Scale <= 4, 4, 5)), ticks As Long = 0
                For i = tl - 1 To 0 Step -1 : ticks = (ticks << 8) Or b(i) : Next
                ticks *= CLng(Math.Pow(10, 7 - t.Scale))
                If t.Name = "time" Then Return New TimeSpan(ticks)
                Return New Date(1, 1, 1).AddDays(b(tl) Or (CInt(b(tl + 1)) << 8) Or (CInt(b(tl + 2)) << 16)).AddTicks(ticks)
            Case "nvarchar", "nchar" : Return Encoding.Unicode.GetString(b)
            Case "varchar", "char" : Return Encoding.Default.GetString(b)
            Case Else : Return b
        End Select
    End Function
End Class

''' <summary>Builds one server message and sends it as packets of the agreed size.</summary>
Class TdsWriter
    Public Ms As New MemoryStream
    Sub U8(v As Integer)
        Ms.WriteByte(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Sub I32(v As Integer)
        Ms.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Sub I64(v As Long)
        Ms.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Sub Raw(b As Byte())
        Ms.Write(b, 0, b.Length)
    End Sub
    Sub UStr(s As String)
        Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub BVarChar(s As String)
        U8(s.Length) : UStr(s)
    End Sub
    Sub UsVarChar(s As String)
        U16(s.Length) : UStr(s)
    End Sub

    Sub Send(st As Stream, type As Byte, packetSize As Integer, Optional last As Boolean = True)
        Dim data = Ms.ToArray(), pos = 0, id = 1
        If Not last Then
            Dim keep = data.Length Mod (packetSize - 8)
            Ms.SetLength(0) : Ms.Write(data, data.Length - keep, keep)
            Array.Resize(data, data.Length - keep)
            If data.Length = 0 Then Return
        End If
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim hdr As Byte() = {type, If(last AndAlso pos + n >= data.Length, CByte(1), CByte(0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, CByte(id And &HFF), 0}
            st.Write(hdr, 0, 8) : st.Write(data, pos, n)
            pos += n : id += 1
        Loop While pos < data.Length
        st.Flush()
        If last Then Ms.SetLength(0)
    End Sub

    ''' <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).</summary>
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub [Error](e As SqlError, server As String)
        Dim body As New TdsWriter
        ' The ERROR token always carries state 1, an empty procedure name and line number 1, so
        ' SqlException.State, Procedure and LineNumber on the client are fixed here, unlike SQL
        ' Server, which reports the real state, procedure and line within the batch.
        body.I32(e.Number) : body.U8(1) : body.U8(e.Severity) : body.UsVarChar(e.Message)
        body.BVarChar(server) : body.BVarChar("") : body.I32(1)
        U8(If(e.Severity > 10, &HAA, &HAB)) : U16(CInt(body.Ms.Length)) : Raw(body.Ms.ToArray())
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        U8(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length)) : U8(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    ''' <summary>COLMETADATA, and TABNAME/COLINFO when the client asked for key information.</summary>
    Sub Metadata(rs As ResultSet, keyInfo As Boolean)
        U8(&H81) : U16(rs.Cols.Count)
        For i = 0 To rs.Cols.Count - 1
            Dim c = rs.Cols(i), t = c.Type, colIdx = i
            Dim fixedCode = Array.IndexOf({"tinyint", "smallint", "int", "bigint", "bit", "real", "float", "smallmoney", "money", "datetime"}, t.Name)
            c.Fixed = fixedCode >= 0 AndAlso c.NotNull AndAlso c.BaseTable IsNot Nothing AndAlso rs.Rows.All(Function(r) r(colIdx) IsNot Nothing)
            I32(0) : U16(If(c.IsIdentity, &H10, 0) Or If(c.BaseTable IsNot Nothing AndAlso Not c.IsIdentity, &H8, 0) Or If(c.Fixed, 0, 1))
            If c.Fixed Then
                U8({&H30, &H34, &H38, &H7F, &H32, &H3B, &H3E, &H7A, &H3C, &H3D}(fixedCode))
            Else
                Select Case t.Name
                    Case "tinyint" : U8(&H26) : U8(1)
                    Case "smallint" : U8(&H26) : U8(2)
                    Case "int" : U8(&H26) : U8(4)
                    Case "bigint" : U8(&H26) : U8(8)
                    Case "bit" : U8(&H68) : U8(1)
                    Case "float" : U8(&H6D) : U8(8)
                    Case "real" : U8(&H6D) : U8(4)
                    Case "money", "smallmoney" : U8(&H6E) : U8(8)
                    ' smalldatetime and datetime2 columns are both described as an 8-byte nullable
                    ' datetime, and their values are written with datetime's 1/300-second ticks.
                    ' The client therefore gets datetime precision for datetime2, unlike SQL
                    ' Server, which sends smalldatetime in 4 bytes and datetime2 as its own type
                    ' with its scale.
                    Case "datetime", "smalldatetime", "datetime2" : U8(&H6F) : U8(8)
                    Case "date" : U8(&H28)
                    Case "decimal", "numeric" : U8(&H6A) : U8(17) : U8(t.Prec) : U8(t.Scale)
                    Case "uniqueidentifier" : U8(&H24) : U8(16)
                    Case "varbinary", "binary", "image", "timestamp", "rowversion"
                        U8(&HA5) : U16(If(t.Length > 0 AndAlso t.Length <= 8000, t.Length, &HFFFF))
                    ' varchar, char, text, time, datetimeoffset and any other name not matched
                    ' above are described as nvarchar with one fixed collation, and their values
                    ' are sent as UTF-16 strings. SQL Server instead sends each with its own type:
                    ' varchar in the column's code page, time and datetimeoffset as their own
                    ' types.
                    Case Else
                        U8(&HE7) : U16(If(t.Length > 0 AndAlso t.Length <= 4000, t.Length * 2, &HFFFF)) : Raw(Collation)
                End Select
            End If
            BVarChar(c.Name)
        Next
        If Not keyInfo Then Return
        Dim tables = rs.Cols.Where(Function(c) c.BaseTable IsNot Nothing).Select(Function(c) c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
        Dim tab As New TdsWriter
        For Each tn In tables
            tab.U8(1) : tab.UsVarChar(tn)
        Next
        U8(&HA4) : U16(CInt(tab.Ms.Length)) : Raw(tab.Ms.ToArray())
        Dim ci As New TdsWriter
        For i = 0 To rs.Cols.Count - 1
            Dim c = rs.Cols(i)
            ci.U8(i + 1)
            If c.BaseTable Is Nothing Then
                ci.U8(0) : ci.U8(4)
            Else
                Dim diff = Not String.Equals(c.BaseColumn, c.Name, StringComparison.OrdinalIgnoreCase)
                ci.U8(tables.FindIndex(Function(x) String.Equals(x, c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1)
                ci.U8(If(c.IsKey, 8, 0) Or If(diff, &H20, 0))
                If diff Then ci.BVarChar(c.BaseColumn)
            End If
        Next
        U8(&HA5) : U16(CInt(ci.Ms.Length)) : Raw(ci.Ms.ToArray())
    End Sub

    Private Sub Len1(fixedLen As Boolean, n As Integer)
        If Not fixedLen Then U8(n)
    End Sub

    ''' <summary>A ROW token: every value already converted to its column's .NET type.</summary>
    Sub Row(rs As ResultSet, vals As Object())
        U8(&HD1)
        For i = 0 To rs.Cols.Count - 1
            Dim t = rs.Cols(i).Type, v = Conv.ToType(vals(i), t), fx = rs.Cols(i).Fixed
            Select Case t.Name
                Case "tinyint", "smallint", "int", "bigint"
                    Dim n = {1, 2, 4, 8}(Array.IndexOf({"tinyint", "smallint", "int", "bigint"}, t.Name))
                    If v Is Nothing Then U8(0) Else Len1(fx, n) : Raw(BitConverter.GetBytes(CLng(v)).Take(n).ToArray())
                Case "bit" : If v Is Nothing Then U8(0) Else Len1(fx, 1) : U8(If(CBool(v), 1, 0))
                Case "float" : If v Is Nothing Then U8(0) Else Len1(fx, 8) : Raw(BitConverter.GetBytes(CDbl(v)))
                Case "real" : If v Is Nothing Then U8(0) Else Len1(fx, 4) : Raw(BitConverter.GetBytes(CSng(v)))
                Case "money", "smallmoney"
                    If v Is Nothing Then
                        U8(0)
                    Else
                        Dim m = CLng(Decimal.Round(CDec(v) * 10000D))
                        If fx AndAlso t.Name = "smallmoney" Then I32(CInt(m)) Else Len1(fx, 8) : I32(CInt(m >> 32)) : I32(CInt(m And &HFFFFFFFFL))
                    End If
                Case "datetime", "smalldatetime", "datetime2"
                    If v Is Nothing Then
                        U8(0)
                    Else
                        Dim d = CDate(v), days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                        Len1(fx, 8) : I32(days) : I32(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                    End If
                Case "date"
                    If v Is Nothing Then U8(0) Else Dim dd = CInt((CDate(v).Date - New Date(1, 1, 1)).TotalDays) : U8(3) : U8(dd) : U8(dd >> 8) : U8(dd >> 16)
                Case "decimal", "numeric"
                    If v Is Nothing Then
                        U8(0)
                    Else
                        Dim d = CDec(v), bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, t.Scale))))
                        U8(17) : U8(If(d < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
                    End If
                Case "uniqueidentifier" : If v Is Nothing Then U8(0) Else U8(16) : Raw(CType(v, Guid).ToByteArray())
                Case Else
                    Dim isBin = {"varbinary", "binary", "image", "timestamp", "rowversion"}.Contains(t.Name)
                    Dim b As Byte() = If(v Is Nothing, Nothing, If(isBin, CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v))))
                    Dim max = If(isBin, 8000, 4000 * 2)
                    If t.Length > 0 AndAlso t.Length * If(isBin, 1, 2) <= max Then
                        If b Is Nothing Then U16(&HFFFF) Else U16(b.Length) : Raw(b)
                    ElseIf b Is Nothing Then
                        I64(-1)
                    Else
                        I64(b.Length) : If b.Length > 0 Then I32(b.Length) : Raw(b)
                        I32(0)
                    End If
            End Select
        Next
    End Sub
End Class

''' <summary>One client connection: reads messages, hands T-SQL to its Session, writes the answers.</summary>
Class TdsConnection
    Private ReadOnly Client As TcpClient, St As Stream, Srv As Server
    Private PacketSize As Integer = 4096, Sess As Session, W As New TdsWriter

    Sub New(c As TcpClient, s As Server)
        Client = c : Srv = s : St = c.GetStream()
    End Sub

    ''' <summary>Reads one message (all packets up to end-of-message); Nothing when the client left.</summary>
    Private Function ReadMessage(ByRef type As Byte, ByRef reset As Boolean) As Byte()
        Dim ms As New MemoryStream, hdr(7) As Byte
        reset = False
        Do
            If Not ReadFull(hdr, 8) Then Return Nothing
            type = hdr(0)
            reset = reset OrElse (hdr(1) And &H18) <> 0
            Dim n = (CInt(hdr(2)) << 8 Or hdr(3)) - 8, body(n - 1) As Byte
            If n > 0 AndAlso Not ReadFull(body, n) Then Return Nothing
            ms.Write(body, 0, n)
            If (hdr(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadFull(b As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = St.Read(b, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    Sub Run()
        Try
            Dim type As Byte, msg As Byte(), reset As Boolean
            Do
                msg = ReadMessage(type, reset)
                If msg Is Nothing Then Exit Do
                If reset AndAlso Sess IsNot Nothing Then Sess.Reset()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(New TdsReader(msg)) Then Exit Do
                    Case &H1 : Batch(New TdsReader(msg))
                    Case &H3 : Rpc(New TdsReader(msg))
                    Case &H7 : BulkLoad(New TdsReader(msg))
                    ' Messages are handled one at a time, so an attention that arrives during a
                    ' long batch is only read after that batch has finished and been answered. SQL
                    ' Server instead stops the running request when the attention arrives.
                    Case &H6 : W.Done(&HFD, &H20, 0, 0) : W.Send(St, 4, PacketSize)
                    Case &HE : TransMgr(New TdsReader(msg))
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection ended: " & ex.ToString())
        Finally
            If Sess IsNot Nothing Then Sess.Close()
            Client.Close()
        End Try
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS
        Dim opts As Byte()() = {New Byte() {14, 0, 12, &H2E, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim off = 5 * opts.Length + 1
        For i = 0 To opts.Length - 1
            W.U8(i) : W.U8(off >> 8) : W.U8(off And &HFF) : W.U8(0) : W.U8(opts(i).Length) : off += opts(i).Length
        Next
        W.U8(&HFF)
        For Each o In opts : W.Raw(o) : Next
        W.Send(St, 4, PacketSize)
    End Sub

    Private Function Login(r As TdsReader) As Boolean
        r.Pos = 8 : Dim size = r.I32()
        Dim field = Function(i As Integer) As String
                        Dim off = BitConverter.ToUInt16(r.Buf, 36 + i * 4), n = BitConverter.ToUInt16(r.Buf, 38 + i * 4)
                        r.Pos = off : Return r.UStr(n)
                    End Function
        Dim user = field(1), db = field(8)
        r.Pos = BitConverter.ToUInt16(r.Buf, 44)
        Dim pw = r.Bytes(BitConverter.ToUInt16(r.Buf, 46) * 2)
        For i = 0 To pw.Length - 1
            Dim b = pw(i) Xor &HA5 : pw(i) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        If size >= 512 AndAlso size <= 32767 Then PacketSize = size
        Dim password As String = Nothing
        If Not Srv.Logins.TryGetValue(user, password) OrElse password <> Encoding.Unicode.GetString(pw) Then
            W.Error(New SqlError(18456, "Login failed for user '" & user & "'.", 14), Srv.Name)
            W.Done(&HFD, 2, 0, 0) : W.Send(St, 4, PacketSize)
            Return False
        End If
        Try
            Sess = New Session(Srv, user, If(db = "", "master", db))
        Catch e As SqlError
            W.Error(New SqlError(4060, "Cannot open database """ & db & """ requested by the login. The login failed.", 11), Srv.Name)
            W.Error(New SqlError(18456, "Login failed for user '" & user & "'.", 14), Srv.Name)
            W.Done(&HFD, 2, 0, 0) : W.Send(St, 4, PacketSize)
            Return False
        End Try
        W.EnvChange(1, Sess.Database, "master")
        W.U8(&HE3) : W.U16(8) : W.U8(7) : W.U8(5) : W.Raw(TdsWriter.Collation) : W.U8(0)
        W.EnvChange(2, "us_english", "")
        W.EnvChange(4, PacketSize.ToString(), "4096")
        Dim ack As New TdsWriter
        ack.U8(1) : ack.Raw({&H74, 0, 0, 4}) : ack.BVarChar("Microsoft SQL Server") : ack.Raw({12, 0, 11, &HB8})
        W.U8(&HAD) : W.U16(CInt(ack.Ms.Length)) : W.Raw(ack.Ms.ToArray())
        W.Done(&HFD, 0, 0, 0) : W.Send(St, 4, PacketSize)
        Return True
    End Function

    ''' <summary>SqlConnection.BeginTransaction and SqlTransaction.Commit/Rollback (5 begin, 7 commit, 8 rollback):
    ''' run as BEGIN/COMMIT/ROLLBACK TRAN, answered with the transaction's ENVCHANGE.</summary>
    Private Sub TransMgr(r As TdsReader)
        SkipHeaders(r)
        ' Only the request type is read. A begin request's isolation level and transaction name
        ' are ignored and plain BEGIN TRAN runs, whereas SQL Server applies them. Any request
        ' other than 5, 7 or 8 runs nothing and gets only the final DONE.
        Dim req = r.U16(), sql = If(req = 5, "BEGIN TRAN", If(req = 7, "COMMIT TRAN", If(req = 8, "ROLLBACK TRAN", Nothing)))
        Try
            If sql IsNot Nothing Then Sess.Run(sql, Nothing, New List(Of Object))
            If req = 5 Then
                ' The transaction descriptor is always 1 for begin, commit and rollback alike,
                ' unlike SQL Server, which gives each new transaction its own descriptor that the
                ' client sends back in later requests.
                W.U8(&HE3) : W.U16(11) : W.U8(8) : W.U8(8) : W.I64(1) : W.U8(0)
            ElseIf sql IsNot Nothing Then
                W.U8(&HE3) : W.U16(11) : W.U8(If(req = 7, 9, 10)) : W.U8(0) : W.U8(8) : W.I64(1)
            End If
        Catch e As SqlError
            W.Error(e, Srv.Name) : W.Done(&HFD, 2, 0, 0)
        End Try
        W.Done(&HFD, 0, 0, 0) : W.Send(St, 4, PacketSize)
    End Sub

    Private Sub SkipHeaders(r As TdsReader)
        Dim total = r.I32() : r.Pos = total
    End Sub

    Private Sub Batch(r As TdsReader)
        SkipHeaders(r)
        Execute(r.UStr((r.Buf.Length - r.Pos) \ 2), Nothing, False)
    End Sub

    Private Sub Rpc(r As TdsReader)
        SkipHeaders(r)
        Do While Not r.AtEnd()
            Dim n = r.U16(), name As String
            If n = &HFFFF Then name = "#" & r.U16() Else name = r.UStr(n)
            r.U16()
            Dim ps As New List(Of Param)
            Do While Not r.AtEnd()
                If r.Buf(r.Pos) = &H80 OrElse r.Buf(r.Pos) = &HFF OrElse r.Buf(r.Pos) = &HFE Then r.Pos += 1 : Exit Do
                Dim p As New Param With {.Name = r.BVarChar()}
                r.U8() : p.Type = r.TypeInfo() : p.Value = r.Value(p.Type, True)
                ps.Add(p)
            Loop
            If name = "#10" OrElse name.ToLowerInvariant().EndsWith("sp_executesql") Then
                Dim sql = CStr(ps(0).Value)
                ps.RemoveRange(0, Math.Min(2, ps.Count))
                Execute(sql, ps, True)
            Else
                Execute("EXEC " & name & " " & String.Join(", ", ps.Select(Function(p) p.Name)), ps, True)
            End If
        Loop
    End Sub

    ''' <summary>Runs T-SQL and writes every result, row count and error; one message per request.</summary>
    Private Sub Execute(sql As String, ps As List(Of Param), isRpc As Boolean)
        Dim results As New List(Of Object), failed As SqlError = Nothing
        If Srv.Trace Then Console.Error.WriteLine("[" & If(isRpc, "rpc", "batch") & "] " & sql & If(ps Is Nothing, "", " {" & String.Join(", ", ps.Select(Function(p) p.Name & "=" & Convert.ToString(p.Value))) & "}"))
        Try
            Sess.Run(sql, ps, results)
        Catch e As SqlError
            failed = e
        Catch e As Exception
            failed = New SqlError(50000, e.Message)
            Console.Error.WriteLine(e.ToString())
        End Try
        If Srv.Trace AndAlso failed IsNot Nothing Then Console.Error.WriteLine("  -> error " & failed.Number & ": " & failed.Message)
        Dim doneTok = If(isRpc, &HFF, &HFD)
        For Each o In results
            If TypeOf o Is ResultSet Then
                Dim rs = CType(o, ResultSet)
                W.Metadata(rs, rs.KeyInfo)
                If Not rs.MetaOnly Then
                    For Each row In rs.Rows : W.Row(rs, row) : Next
                End If
                W.Done(doneTok, &H11, &HC1, rs.Rows.Count)
            ElseIf TypeOf o Is SqlError Then
                W.Error(CType(o, SqlError), Srv.Name) : W.Done(doneTok, 2 Or 1, 0, 0)
            ElseIf TypeOf o Is String Then
                Dim parts = CStr(o).Split("|"c)
                W.EnvChange(CInt(parts(0)), parts(1), parts(2))
            Else
                Dim c = CType(o, RowCount)
                W.Done(doneTok, &H11, c.Cmd, c.Count)
            End If
            If W.Ms.Length > 64000 Then W.Send(St, 4, PacketSize, False)
        Next
        If failed IsNot Nothing Then
            W.Error(failed, Srv.Name) : W.Done(doneTok, 2 Or 1, 0, 0)
        End If
        If isRpc Then
            ' RETURNSTATUS is always 0 and no RETURNVALUE tokens are written. Output parameters
            ' and a procedure's return value never reach the client, unlike SQL Server, which
            ' sends them after the procedure's results.
            W.U8(&H79) : W.I32(0) : W.Done(&HFE, 0, 0, 0)
        Else
            W.Done(&HFD, 0, 0, 0)
        End If
        W.Send(St, 4, PacketSize)
    End Sub

    Private Sub BulkLoad(r As TdsReader)
        Dim types As New List(Of SqlType), names As New List(Of String), rows As New List(Of Object())
        Dim failed As SqlError = Nothing
        Try
            Do While Not r.AtEnd()
                Dim tok = r.U8()
                If tok = &H81 Then
                    Dim n = r.U16()
                    For i = 1 To n
                        r.I32() : r.U16()
                        Dim t = r.TypeInfo()
                        If t.Length = -2 Then r.UStr(r.U16())
                        types.Add(t) : names.Add(r.BVarChar())
                    Next
                ElseIf tok = &HD1 Then
                    rows.Add(types.Select(Function(t) r.Value(t)).ToArray())
                Else
                    Exit Do
                End If
            Loop
            Sess.BulkInsert(names, rows)
        Catch e As SqlError
            failed = e
        Catch e As Exception
            failed = New SqlError(4866, e.Message)
        End Try
        ' On success the DONE count is the number of ROW tokens read, whatever BulkInsert did with
        ' them, whereas SQL Server reports the rows it actually inserted.
        If failed IsNot Nothing Then W.Error(failed, Srv.Name) : W.Done(&HFD, 2, 0, 0) Else W.Done(&HFD, &H10, &HC3, rows.Count)
        W.Send(St, 4, PacketSize)
    End Sub
End Class
