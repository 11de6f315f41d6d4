' SQL Server replacement (stand-in): the T-SQL built-in functions that SQLite lacks, registered on
' every SQLite connection through Mono.Data.Sqlite: tf('name', args...) for scalar functions,
' dsum() for exact decimal sums, the TSQL collation (case-insensitive, trailing spaces ignored).
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
Imports Mono.Data.Sqlite

<SqliteFunction(Name:="TSQL", FuncType:=FunctionType.Collation)>
Class TsqlCollation
    Inherits SqliteFunction
    Public Overrides Function Compare(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
    End Function
End Class

''' <summary>SUM over decimal and money values, exact (System.Decimal), as SQL Server sums them.</summary>
<SqliteFunction(Name:="dsum", Arguments:=1, FuncType:=FunctionType.Aggregate)>
Class DecimalSum
    Inherits SqliteFunction
    Public Overrides Sub [Step](args As Object(), n As Integer, ByRef ctx As Object)
        If Conv.IsNull(args(0)) Then Return
        ctx = If(ctx Is Nothing, 0D, CDec(ctx)) + ToDec(args(0))
    End Sub
    Public Overrides Function Final(ctx As Object) As Object
        If ctx Is Nothing Then Return DBNull.Value
        Return ToSqlite(CDec(ctx))
    End Function
End Class

''' <summary>tf('name', args...): one entry for every T-SQL function done here.</summary>
<SqliteFunction(Name:="tf", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Class TsqlFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Try
            Return ToSqlite(Fn.Call(CStr(a(0)), a))
        Catch e As SqlError
            Session.Current.PendingError = e
            Throw
        End Try
    End Function
End Class

Module Fn
    Private ReadOnly Months As String() = CultureInfo.InvariantCulture.DateTimeFormat.MonthNames

    Function Arg(a As Object(), i As Integer) As Object
        If i >= a.Length OrElse TypeOf a(i) Is DBNull Then Return Nothing
        Return a(i)
    End Function

    Function [Call](name As String, a As Object()) As Object
        Dim x = Arg(a, 1), y = Arg(a, 2), z = Arg(a, 3)
        Select Case name
            Case "getdate" : Return Date.Now
            Case "identity" : Return Session.Current.LastIdentity
            Case "setident" : Session.Current.LastIdentity = x : Return x
            Case "rowcount" : Return Session.Current.LastRowCount
            Case "trancount" : Return Session.Current.TranCount
            Case "get" : Return Session.Current.GetVar(CStr(x))
            Case "set" : Session.Current.SetVar(CStr(x), y) : Return y
            Case "newid" : Return Guid.NewGuid()
            Case "ts" : Return Session.Current.NextTimestamp()
            Case "udf" : Return Session.Current.CallFunction(CStr(x), a.Skip(2).Select(Function(v) If(TypeOf v Is DBNull, Nothing, v)).ToArray())
            Case "serverproperty" : Return If(CStr(x).ToLowerInvariant() = "machinename" OrElse CStr(x).ToLowerInvariant() = "servername", Session.Current.Srv.Name, Nothing)
            Case "objname"
                If x Is Nothing Then Return Nothing
                Dim parts = CStr(x).Split("."c)
                Return parts(parts.Length - 1).Trim("["c, "]"c)
        End Select
        If x Is Nothing AndAlso name <> "col" AndAlso name <> "add" Then Return Nothing
        If y Is Nothing AndAlso (name = "datepart" OrElse name = "datename" OrElse name = "encrypt" OrElse name = "decrypt") Then Return Nothing
        Select Case name
            Case "col" : Return If(x Is Nothing, Nothing, ForColumn(x, SqlType.Parse(CStr(y))))
            Case "d" : Return ToDate(x)
            Case "add"
                If x Is Nothing OrElse y Is Nothing Then Return Nothing
                Dim dx As Date
                If TypeOf x Is String AndAlso TypeOf y Is String Then Return CStr(x) & CStr(y)
                If TypeOf x Is String AndAlso CStr(x).Length = 23 AndAlso TryDate(x, dx) Then Return dx.AddDays(ToDbl(y))
                Return Num(ToDblOrLong(x), ToDblOrLong(y), "+")
            Case "sub"
                If y Is Nothing Then Return Nothing
                Dim dx As Date
                If TypeOf x Is String AndAlso CStr(x).Length = 23 AndAlso TryDate(x, dx) Then Return dx.AddDays(-ToDbl(y))
                Return Num(ToDblOrLong(x), ToDblOrLong(y), "-")
            Case "div"
                If y Is Nothing Then Return Nothing
                If ToDbl(y) = 0 Then Throw New SqlError(8134, "Divide by zero error encountered.")
                If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) \ CLng(y)
                Return ToDbl(x) / ToDbl(y)
            Case "cv" : Return ConvertTo(y, SqlType.Parse(CStr(x)), z, SqlType.Parse(CStr(Arg(a, 4))))
            Case "str"
                Dim len = If(y Is Nothing, 10, CInt(ToLng(y))), dec = If(z Is Nothing, 0, CInt(ToLng(z)))
                Dim s = Math.Round(ToDec(x), Math.Min(dec, 16), MidpointRounding.AwayFromZero).ToString("F" & dec, Conv.Inv)
                Return If(s.Length > len, New String("*"c, len), s.PadLeft(len))
            Case "charindex"
                Dim start = If(z Is Nothing, 0, Math.Max(0, CInt(ToLng(z)) - 1)), s = ToStr(y)
                If start > s.Length Then Return 0L
                Return CLng(s.IndexOf(ToStr(x), start, StringComparison.OrdinalIgnoreCase) + 1)
            Case "right"
                Dim s = ToStr(x), n = CInt(ToLng(y))
                ' A negative length gives an empty string here, both in RIGHT and in LEFT below,
                ' where SQL Server raises an invalid length error instead.
                Return If(n >= s.Length, s, s.Substring(s.Length - Math.Max(0, n)))
            Case "left"
                Dim s = ToStr(x), n = CInt(ToLng(y))
                Return If(n >= s.Length, s, s.Substring(0, Math.Max(0, n)))
            ' SPACE and REPLICATE with a negative count give an empty string here, where SQL
            ' Server returns NULL.
            Case "space" : Return New String(" "c, Math.Max(0, CInt(ToLng(x))))
            Case "replicate" : Return String.Concat(Enumerable.Repeat(ToStr(x), Math.Max(0, CInt(ToLng(y)))))
            Case "reverse" : Return New String(ToStr(x).Reverse().ToArray())
            ' ASCII here returns the UTF-16 code of the first character, so for characters outside
            ' ASCII it can differ from SQL Server, which gives the code-page byte.
            Case "ascii", "unicode" : Dim s = ToStr(x) : Return If(s = "", Nothing, CObj(CLng(AscW(s(0)))))
            ' CHAR with a code outside 0 to 255 still returns a character here, where SQL Server
            ' returns NULL.
            Case "char", "nchar" : Return ChrW(CInt(ToLng(x))).ToString()
            Case "stuff"
                Dim s = ToStr(x), st = CInt(ToLng(y)) - 1, n = CInt(ToLng(z))
                ' A start one past the end, as in STUFF('abc', 4, 0, 'x'), appends here and gives
                ' 'abcx', while SQL Server returns NULL once start exceeds the length.
                If st < 0 OrElse st > s.Length Then Return Nothing
                Return s.Substring(0, st) & ToStr(If(Arg(a, 4), "")) & s.Substring(Math.Min(s.Length, st + n))
            ' An nvarchar value counts one per character here, where SQL Server's DATALENGTH
            ' counts two bytes per character.
            Case "datalength" : Return CLng(If(TypeOf x Is Byte(), CType(x, Byte()).Length, ToStr(x).Length))
            Case "round"
                Dim n = CInt(ToLng(If(y, 0L)))
                If z IsNot Nothing AndAlso ToLng(z) <> 0 Then
                    Dim f = CDec(Math.Pow(10, n)) : Return Decimal.Truncate(ToDec(x) * f) / f
                End If
                If n >= 0 Then Return Math.Round(ToDec(x), n, MidpointRounding.AwayFromZero)
                Dim p = CDec(Math.Pow(10, -n)) : Return Math.Round(ToDec(x) / p, MidpointRounding.AwayFromZero) * p
            Case "floor" : Return If(TypeOf x Is Long, x, Math.Floor(ToDec(x)))
            Case "ceiling" : Return If(TypeOf x Is Long, x, Math.Ceiling(ToDec(x)))
            Case "power" : Return Math.Pow(ToDbl(x), ToDbl(y))
            Case "sqrt" : Return Math.Sqrt(ToDbl(x))
            Case "sign" : Return CLng(Math.Sign(ToDbl(x)))
            ' Double.TryParse rejects currency signs, so ISNUMERIC('$5') gives 0 here, where SQL
            ' Server gives 1.
            Case "isnumeric" : Dim d As Double : Return If(Double.TryParse(ToStr(x), NumberStyles.Float Or NumberStyles.AllowThousands, Conv.Inv, d), 1L, 0L)
            Case "isdate" : Dim d As Date : Return If(TypeOf x Is String AndAlso TryDate(x, d) AndAlso CStr(x).Trim() <> "", 1L, 0L)
            Case "year" : Return CLng(ToDate(x).Year)
            Case "month" : Return CLng(ToDate(x).Month)
            Case "day" : Return CLng(ToDate(x).Day)
            Case "datepart" : Return DatePart(CStr(x), ToDate(y))
            Case "datename"
                Dim d = ToDate(y)
                Select Case Part(CStr(x))
                    Case "month" : Return Months(d.Month - 1)
                    Case "weekday" : Return d.DayOfWeek.ToString()
                    Case Else : Return DatePart(CStr(x), d).ToString()
                End Select
            Case "dateadd"
                If y Is Nothing OrElse z Is Nothing Then Return Nothing
                Dim d = ToDate(z), n = ToDbl(y)
                Select Case Part(CStr(x))
                    Case "year" : Return d.AddYears(CInt(Math.Truncate(n)))
                    Case "quarter" : Return d.AddMonths(3 * CInt(Math.Truncate(n)))
                    Case "month" : Return d.AddMonths(CInt(Math.Truncate(n)))
                    Case "week" : Return d.AddDays(7 * Math.Truncate(n))
                    Case "hour" : Return d.AddHours(Math.Truncate(n))
                    Case "minute" : Return d.AddMinutes(Math.Truncate(n))
                    Case "second" : Return d.AddSeconds(Math.Truncate(n))
                    Case "millisecond" : Return d.AddMilliseconds(Math.Truncate(n))
                    Case Else : Return d.AddDays(Math.Truncate(n))
                End Select
            Case "datediff"
                If y Is Nothing OrElse z Is Nothing Then Return Nothing
                Dim d1 = ToDate(y), d2 = ToDate(z)
                Select Case Part(CStr(x))
                    Case "year" : Return CLng(d2.Year - d1.Year)
                    Case "quarter" : Return CLng((d2.Year - d1.Year) * 4 + (d2.Month - 1) \ 3 - (d1.Month - 1) \ 3)
                    Case "month" : Return CLng((d2.Year - d1.Year) * 12 + d2.Month - d1.Month)
                    Case "week" : Return CLng(Math.Floor((d2.Date.AddDays(-d2.DayOfWeek) - d1.Date.AddDays(-d1.DayOfWeek)).TotalDays / 7))
                    Case "hour" : Return CLng(Math.Floor((Trunc(d2, 3600) - Trunc(d1, 3600)).TotalHours))
                    Case "minute" : Return CLng(Math.Floor((Trunc(d2, 60) - Trunc(d1, 60)).TotalMinutes))
                    Case "second" : Return CLng(Math.Floor((Trunc(d2, 1) - Trunc(d1, 1)).TotalSeconds))
                    Case "millisecond" : Return CLng((d2 - d1).TotalMilliseconds)
                    Case Else : Return CLng((d2.Date - d1.Date).TotalDays)
                End Select
            Case "encrypt" : Return Crypt(ToStr(x), y, True)
            Case "decrypt" : Return Crypt(ToStr(x), y, False, CStr(z))
        End Select
        Throw New SqlError(195, "'" & name & "' is not a recognized built-in function name.")
    End Function

    Private Function Trunc(d As Date, secs As Integer) As Date
        Return New Date(d.Ticks - d.Ticks Mod (secs * TimeSpan.TicksPerSecond))
    End Function

    Private Function ToDblOrLong(v As Object) As Object
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return v
        If TypeOf v Is String Then
            Dim l As Long
            If Long.TryParse(CStr(v).Trim(), NumberStyles.AllowLeadingSign, Conv.Inv, l) Then Return l
        End If
        Return ToDbl(v)
    End Function

    Private Function Num(x As Object, y As Object, op As String) As Object
        If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return If(op = "+", CLng(x) + CLng(y), CLng(x) - CLng(y))
        Return If(op = "+", CDbl(x) + CDbl(y), CDbl(x) - CDbl(y))
    End Function

    ''' <summary>The canonical name of a DATEADD/DATEDIFF/DATEPART part.</summary>
    Function Part(p As String) As String
        Select Case p.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y" : Return "dayofyear"
            Case "week", "wk", "ww" : Return "week"
            Case "weekday", "dw", "w" : Return "weekday"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
            Case Else : Return "day"
        End Select
    End Function

    Function DatePart(p As String, d As Date) As Long
        Select Case Part(p)
            Case "year" : Return d.Year
            Case "quarter" : Return (d.Month - 1) \ 3 + 1
            Case "month" : Return d.Month
            Case "dayofyear" : Return d.DayOfYear
            Case "week" : Return (d.DayOfYear + CInt(New Date(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
            Case "weekday" : Return CInt(d.DayOfWeek) + 1
            Case "hour" : Return d.Hour
            Case "minute" : Return d.Minute
            Case "second" : Return d.Second
            Case "millisecond" : Return d.Millisecond
            Case Else : Return d.Day
        End Select
    End Function

    ''' <summary>CONVERT(t, x, style) / CAST(x AS t); src is the static type of x when known.</summary>
    Function ConvertTo(x As Object, t As SqlType, style As Object, src As SqlType) As Object
        If IsNull(x) Then Return Nothing
        Dim d As Date
        If t.IsDate Then
            If TypeOf x Is String AndAlso style IsNot Nothing Then
                Dim s = CStr(x).Trim(), fmt As String = Nothing
                Select Case CInt(ToLng(style))
                    Case 103 : fmt = "d/M/yyyy"
                    Case 101 : fmt = "M/d/yyyy"
                    Case 112 : fmt = "yyyyMMdd"
                    Case 105 : fmt = "d-M-yyyy"
                    Case 104 : fmt = "d.M.yyyy"
                End Select
                If fmt IsNot Nothing AndAlso Date.TryParseExact(s.Split(" "c)(0), fmt, Conv.Inv, DateTimeStyles.None, d) Then Return d
            End If
            d = ToDate(x)
            Return If(t.Name = "date", d.Date, d)
        End If
        Dim srcIsDate = (src IsNot Nothing AndAlso src.IsDate) OrElse (TypeOf x Is String AndAlso CStr(x).Length = 23 AndAlso CStr(x)(4) = "-"c AndAlso CStr(x)(19) = "."c AndAlso TryDate(x, d))
        If t.IsString Then
            Dim s As String
            If srcIsDate Then
                d = ToDate(x)
                Dim st = If(style Is Nothing, 0, CInt(ToLng(style)))
                Select Case st
                    Case 112 : s = d.ToString("yyyyMMdd", Conv.Inv)
                    Case 103 : s = d.ToString("dd/MM/yyyy", Conv.Inv)
                    Case 101 : s = d.ToString("MM/dd/yyyy", Conv.Inv)
                    Case 1 : s = d.ToString("MM/dd/yy", Conv.Inv)
                    Case 3 : s = d.ToString("dd/MM/yy", Conv.Inv)
                    Case 102 : s = d.ToString("yyyy.MM.dd", Conv.Inv)
                    Case 104 : s = d.ToString("dd.MM.yyyy", Conv.Inv)
                    Case 105 : s = d.ToString("dd-MM-yyyy", Conv.Inv)
                    Case 106 : s = d.ToString("dd MMM yyyy", Conv.Inv)
                    Case 108, 8 : s = d.ToString("HH:mm:ss", Conv.Inv)
                    Case 110 : s = d.ToString("MM-dd-yyyy", Conv.Inv)
                    Case 111 : s = d.ToString("yyyy/MM/dd", Conv.Inv)
                    Case 120, 20 : s = d.ToString("yyyy-MM-dd HH:mm:ss", Conv.Inv)
                    Case 121, 21 : s = d.ToString("yyyy-MM-dd HH:mm:ss.fff", Conv.Inv)
                    Case 23 : s = d.ToString("yyyy-MM-dd", Conv.Inv)
                    Case 126 : s = d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Conv.Inv)
                    Case Else : s = d.ToString("MMM", Conv.Inv) & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & d.ToString("h:mmtt", Conv.Inv).PadLeft(7)
                End Select
            ElseIf src IsNot Nothing AndAlso src.IsExact AndAlso Not TypeOf x Is String Then
                Dim m = ToDec(x)
                If src.Name.EndsWith("money") Then
                    s = Math.Round(m, 2, MidpointRounding.AwayFromZero).ToString(If(style IsNot Nothing AndAlso ToLng(style) = 1, "#,##0.00", "0.00"), Conv.Inv)
                Else
                    s = Math.Round(m, src.Scale, MidpointRounding.AwayFromZero).ToString("F" & src.Scale, Conv.Inv)
                End If
            ElseIf src IsNot Nothing AndAlso src.Name = "bit" Then
                s = If(ToDbl(x) <> 0, "1", "0")
            ElseIf TypeOf x Is Byte() AndAlso Not t.Name.StartsWith("n") Then
                s = Encoding.UTF8.GetString(CType(x, Byte()))
            Else
                s = ToStr(x)
            End If
            Dim n = If(t.Length = 0, 30, t.Length)
            If n > 0 AndAlso s.Length > n Then s = s.Substring(0, n)
            If (t.Name = "char" OrElse t.Name = "nchar") AndAlso n > 0 Then s = s.PadRight(n)
            Return s
        End If
        If t.IsInteger Then
            If t.Name = "bit" Then Return ToType(x, t)
            If TypeOf x Is String Then
                Dim s = CStr(x).Trim(), l As Long
                If s = "" Then Return 0L
                If Long.TryParse(s, NumberStyles.AllowLeadingSign, Conv.Inv, l) Then Return InRange(l, t)
                Throw New SqlError(245, "Conversion failed when converting the varchar value '" & CStr(x) & "' to data type " & t.Name & ".")
            End If
            Return InRange(ToLng(x), t)
        End If
        If t.IsExact Then Return Math.Round(ToDec(x), t.Scale, MidpointRounding.AwayFromZero)
        If t.Name = "float" OrElse t.Name = "real" Then Return ToDbl(x)
        If t.Name = "uniqueidentifier" Then Return New Guid(ToStr(x))
        If t.Name.EndsWith("binary") OrElse t.Name = "image" Then
            If TypeOf x Is Byte() Then Return x
            ' Every integer becomes eight big-endian bytes here, so CAST(1 AS varbinary) gives 00
            ' 00 00 00 00 00 00 01, where SQL Server gives four bytes for an int value.
            If TypeOf x Is Long Then Dim b = BitConverter.GetBytes(CLng(x)) : Array.Reverse(b) : Return b
            ' Text is encoded as UTF-8 here even for nvarchar input, which SQL Server converts to
            ' UTF-16LE bytes.
            Return Encoding.UTF8.GetBytes(ToStr(x))
        End If
        Return x
    End Function

    ''' <summary>EncryptByPassPhrase/DecryptByPassPhrase: AES with a key from the passphrase, the
    ''' cipher bytes kept as base64 text bytes so they survive a trip through an nvarchar column; a
    ''' wrong passphrase decrypts to NULL.</summary>
    Function Crypt(pass As String, v As Object, enc As Boolean, Optional src As String = Nothing) As Object
        Using cipher = Aes.Create(), sha = SHA256.Create()
            cipher.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(pass))
            If enc Then
                cipher.GenerateIV()
                Dim data = Encoding.UTF8.GetBytes(ToStr(v))
                Dim body = cipher.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
                ' The result is base64 text bytes, not SQL Server's own cipher format, so a value
                ' written by this stub can't be decrypted by SQL Server, and the reverse also
                ' fails.
                Return Encoding.ASCII.GetBytes(System.Convert.ToBase64String(cipher.IV.Concat(body).ToArray()))
            End If
            Dim b = TryCast(v, Byte())
            If b Is Nothing Then b = If(src IsNot Nothing AndAlso src.StartsWith("n"), Encoding.Unicode, Encoding.GetEncoding(28591)).GetBytes(ToStr(v))
            Try
                b = System.Convert.FromBase64String(Encoding.ASCII.GetString(b))
                If b.Length < 32 Then Return Nothing
                cipher.IV = b.Take(16).ToArray()
                Return cipher.CreateDecryptor().TransformFinalBlock(b, 16, b.Length - 16)
            Catch ex As Exception When TypeOf ex Is CryptographicException OrElse TypeOf ex Is FormatException
                Return Nothing
            End Try
        End Using
    End Function
End Module
