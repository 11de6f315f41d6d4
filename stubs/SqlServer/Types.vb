' SQL Server replacement (stand-in): SQL Server data types, result sets, and the value conversions
' between SQLite's storage (integers, reals, text 'yyyy-MM-dd HH:mm:ss.fff' for dates, blobs) and
' the .NET types SqlClient hands to the program (Int32, Decimal exact to its scale, Boolean, DateTime).
Imports System.Globalization

''' <summary>A SQL Server type: name, length (-1 = max), precision and scale.</summary>
Class SqlType
    Public Name As String, Length As Integer, Prec As Integer = 18, Scale As Integer
    Public Tds As Byte, Fixed As Integer

    Sub New(name As String, Optional length As Integer = 0)
        Me.Name = name.ToLowerInvariant() : Me.Length = length
        If Me.Name = "numeric" Then Me.Name = "decimal"
        ' smallmoney gets precision 19 here, as money does, where SQL Server gives smallmoney
        ' precision 10 and scale 4.
        If Me.Name = "money" OrElse Me.Name = "smallmoney" Then Prec = 19 : Scale = 4
    End Sub

    ''' <summary>"decimal(18,2)", "nvarchar(max)", "T_int" (as stored in SQLite), "int identity".</summary>
    Shared Function Parse(text As String) As SqlType
        If String.IsNullOrEmpty(text) Then Return Nothing
        Dim s = text.Trim()
        If s.StartsWith("T_", StringComparison.OrdinalIgnoreCase) Then s = s.Substring(2).Replace("_max", "(max)")
        Dim i = s.IndexOf("("c), t As New SqlType(If(i < 0, s, s.Substring(0, i)).Trim().Split(" "c)(0))
        If t.Name = "sysname" Then t.Name = "nvarchar" : t.Length = 128
        If i >= 0 Then
            Dim args = s.Substring(i + 1).TrimEnd(")"c, " "c).Split(","c)
            If t.Name = "decimal" Then
                t.Prec = CInt(args(0)) : t.Scale = If(args.Length > 1, CInt(args(1)), 0)
            ElseIf args(0).Trim().ToLowerInvariant() = "max" Then
                t.Length = -1
            ElseIf Char.IsDigit(args(0).Trim()(0)) Then
                t.Length = CInt(args(0)) : t.Scale = t.Length
            End If
        ElseIf t.IsString OrElse t.Name = "varbinary" OrElse t.Name = "binary" Then
            ' A char, varchar, nchar, nvarchar, binary or varbinary written without a length gets
            ' 30 here everywhere; SQL Server gives 30 only in CAST and CONVERT, and 1 in a column
            ' or variable declaration.
            t.Length = If(t.Name.StartsWith("n") OrElse t.Name.EndsWith("char") OrElse t.Name.EndsWith("binary"), 30, -1)
            If t.Name = "text" OrElse t.Name = "ntext" Then t.Length = -1
        End If
        If t.Name = "datetime2" AndAlso i < 0 Then t.Scale = 7
        Return t
    End Function

    Overrides Function ToString() As String
        If Name = "decimal" Then Return "decimal(" & Prec & "," & Scale & ")"
        If (IsString OrElse Name.EndsWith("binary")) AndAlso Name <> "text" AndAlso Name <> "ntext" Then Return Name & "(" & If(Length <= 0, "max", CStr(Length)) & ")"
        Return Name
    End Function

    Function IsString() As Boolean
        Return Name.EndsWith("char") OrElse Name = "text" OrElse Name = "ntext" OrElse Name = "xml"
    End Function
    Function IsDate() As Boolean
        Return Name.Contains("date") OrElse Name = "time"
    End Function
    Function IsInteger() As Boolean
        Return Name = "int" OrElse Name = "bigint" OrElse Name = "smallint" OrElse Name = "tinyint" OrElse Name = "bit"
    End Function
    Function IsNumber() As Boolean
        Return IsInteger() OrElse Name = "decimal" OrElse Name.EndsWith("money") OrElse Name = "float" OrElse Name = "real"
    End Function
    Function IsExact() As Boolean
        Return Name = "decimal" OrElse Name.EndsWith("money")
    End Function

    Shared ReadOnly Order As String() = {"datetime2", "datetime", "smalldatetime", "date", "time", "float", "real", "decimal", "money", "smallmoney", "bigint", "int", "smallint", "tinyint", "bit", "ntext", "text", "image", "timestamp", "uniqueidentifier", "nvarchar", "nchar", "varchar", "char", "varbinary", "binary"}

    Function Rank() As Integer
        Dim i = Array.IndexOf(Order, Name)
        ' A name missing from Order, such as xml or datetimeoffset, ranks 99 and loses to every
        ' listed type, where SQL Server puts both above every listed type.
        Return If(i < 0, 99, i)
    End Function

    ''' <summary>The type of COALESCE/CASE/UNION over two types: the one of higher precedence.</summary>
    Shared Function Combine(a As SqlType, b As SqlType) As SqlType
        If a Is Nothing Then Return b
        If b Is Nothing Then Return a
        If a.Name = "decimal" AndAlso b.Name = "decimal" Then
            Dim s = Math.Max(a.Scale, b.Scale)
            Return Dec(Math.Max(a.Prec - a.Scale, b.Prec - b.Scale) + s, s)
        End If
        If a.IsString AndAlso b.IsString Then
            Dim t As New SqlType(If(a.Name.StartsWith("n") OrElse b.Name.StartsWith("n"), "nvarchar", "varchar"))
            t.Length = If(a.Length <= 0 OrElse b.Length <= 0, -1, Math.Max(a.Length, b.Length))
            Return t
        End If
        Return If(b.Rank() < a.Rank(), b, a)
    End Function

    Shared Function Dec(p As Integer, s As Integer) As SqlType
        Dim t As New SqlType("decimal")
        ' A precision above 38 is cut to 38 with the scale kept, so decimal(38,0) combined with
        ' decimal(38,10) gives decimal(38,10) here; SQL Server lowers the scale instead, to keep
        ' the integer digits.
        t.Prec = Math.Min(38, Math.Max(1, p)) : t.Scale = Math.Min(s, t.Prec)
        Return t
    End Function

    ''' <summary>The declared type as it is written into SQLite: T_ keeps the SQLite affinity right and
    ''' keeps Mono.Data.Sqlite from converting values by the name.</summary>
    Function Storage() As String
        Return "T_" & ToString().Replace(" ", "").Replace("(max)", "_max")
    End Function
End Class

Class Param
    Public Name As String, Type As SqlType, Value As Object
End Class

''' <summary>A column of a result (or of a table): name, type, and where it comes from.</summary>
Class OutCol
    Public Name As String, Type As SqlType, BaseTable As String, BaseColumn As String
    Public IsIdentity As Boolean, IsKey As Boolean, NotNull As Boolean, Fixed As Boolean  ' Fixed: sent as a NOT NULL fixed-length type
    Function Clone() As OutCol
        Return CType(MemberwiseClone(), OutCol)
    End Function
End Class

Class ResultSet
    Public Cols As New List(Of OutCol), Rows As New List(Of Object()), MetaOnly As Boolean, KeyInfo As Boolean
End Class

Class RowCount
    Public Count As Long, Cmd As Integer
    Sub New(count As Long, cmd As Integer)
        Me.Count = count : Me.Cmd = cmd
    End Sub
End Class

''' <summary>Value conversions between SQLite storage and SQL Server types.</summary>
Module Conv
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFmt = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly DateFormats As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "M/d/yyyy", "M/d/yyyy h:mm:ss tt",
        "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "M-d-yyyy", "M.d.yyyy", "MMM d yyyy", "MMM d yyyy h:mmtt", "d MMM yyyy", "HH:mm:ss", "HH:mm", "HH:mm:ss.fff"}

    Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>A string as SQL Server reads it into datetime (us_english, mdy); Nothing if it is none.</summary>
    Function TryDate(v As Object, ByRef d As Date) As Boolean
        If TypeOf v Is Date Then d = CDate(v) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then
            d = New Date(1900, 1, 1).AddDays(CDbl(v)) : Return True
        End If
        If TypeOf v IsNot String Then Return False
        Dim s = CStr(v).Trim()
        If s = "" Then d = New Date(1900, 1, 1) : Return True
        If Date.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
            If s.Length <= 12 AndAlso s.Contains(":") Then d = New Date(1900, 1, 1).Add(d.TimeOfDay)
            Return True
        End If
        Return Date.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Function ToDate(v As Object) As Date
        Dim d As Date
        If Not TryDate(v, d) Then Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
        Return d
    End Function

    Function FormatDate(d As Date) As String
        Return d.ToString(DateFmt, Inv)
    End Function

    Function ToDec(v As Object) As Decimal
        If TypeOf v Is Decimal Then Return CDec(v)
        If TypeOf v Is Double Then Return CDec(CDbl(v))
        If TypeOf v Is Long OrElse TypeOf v Is Integer Then Return CDec(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1D, 0D)
        Dim d As Decimal
        If Decimal.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
        Dim dbl As Double
        If Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, dbl) Then Return CDec(dbl)
        Throw New SqlError(8114, "Error converting data type varchar to numeric.")
    End Function

    Function ToDbl(v As Object) As Double
        If TypeOf v Is String Then
            Dim d As Double
            If Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            If CStr(v).Trim() = "" Then Return 0
            Throw New SqlError(8114, "Error converting data type varchar to float.")
        End If
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        Return CDbl(v)
    End Function

    Function ToLng(v As Object) As Long
        If TypeOf v Is Long Then Return CLng(v)
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim(), l As Long
            If s = "" Then Return 0
            If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
            Throw New SqlError(245, "Conversion failed when converting the varchar value '" & CStr(v) & "' to data type int.")
        End If
        If TypeOf v Is Double OrElse TypeOf v Is Decimal Then Return CLng(Math.Truncate(ToDec(v)))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is Byte() Then
            Dim b = CType(v, Byte()), r As Long = 0
            For Each x In b : r = (r << 8) Or x : Next
            Return r
        End If
        Return CLng(v)
    End Function

    ''' <summary>An integer for a column or CAST of integer type t; out of t's range is SQL Server's error 8115.</summary>
    Function InRange(l As Long, t As SqlType) As Long
        Dim max = If(t.Name = "tinyint", 255L, If(t.Name = "smallint", 32767L, If(t.Name = "int", CLng(Integer.MaxValue), Long.MaxValue)))
        Dim min = If(t.Name = "tinyint", 0L, If(t.Name = "smallint", -32768L, If(t.Name = "int", CLng(Integer.MinValue), Long.MinValue)))
        If l > max OrElse l < min Then Throw New SqlError(8115, "Arithmetic overflow error converting expression to data type " & t.Name & ".")
        Return l
    End Function

    Function ToStr(v As Object) As String
        If TypeOf v Is String Then Return CStr(v)
        ' Day and hour are not padded: 5 April 2007 gives 'Apr 5 2007 12:00AM', where SQL Server's
        ' default style pads both to two places with a space, giving 'Apr  5 2007 12:00AM'.
        If TypeOf v Is Date Then Return CDate(v).ToString("MMM d yyyy h:mmtt", Inv)
        ' Up to 14 decimals are written, so 1234567.0 gives '1234567'; SQL Server's CAST of a
        ' float to varchar keeps six significant digits and gives '1.23457e+006'.
        If TypeOf v Is Double Then Return CDbl(v).ToString("0.##############", Inv)
        If TypeOf v Is Byte() Then Return Text.Encoding.UTF8.GetString(CType(v, Byte()))
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>The .NET value SqlClient returns for a column of type t (Nothing for NULL).</summary>
    Function ToType(v As Object, t As SqlType) As Object
        If IsNull(v) Then Return Nothing
        Select Case t.Name
            ' All four integer types come back as Long; SqlClient gives Byte for tinyint, Short
            ' for smallint, Integer for int, and Long only for bigint.
            Case "tinyint", "smallint", "int", "bigint" : Return ToLng(v)
            Case "bit"
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim().ToLowerInvariant()
                    Return s = "true" OrElse (s <> "false" AndAlso ToDbl(s) <> 0)
                End If
                Return ToDbl(v) <> 0
            Case "decimal" : Return Math.Round(ToDec(v), t.Scale, MidpointRounding.AwayFromZero)
            Case "money", "smallmoney" : Return Math.Round(ToDec(v), 4, MidpointRounding.AwayFromZero)
            ' real comes back as Double here, where SqlClient gives Single for real.
            Case "float", "real" : Return ToDbl(v)
            Case "datetime", "smalldatetime", "datetime2", "date" : Return If(t.Name = "date", ToDate(v).Date, ToDate(v))
            Case "uniqueidentifier" : Return If(TypeOf v Is Guid, v, New Guid(ToStr(v)))
            Case "varbinary", "binary", "image", "timestamp", "rowversion"
                If TypeOf v Is Byte() Then Return v
                If TypeOf v Is Long Then Dim b = BitConverter.GetBytes(CLng(v)) : Array.Reverse(b) : Return b
                Return Text.Encoding.UTF8.GetBytes(ToStr(v))
            ' time reaches this branch and comes back as a string, where SqlClient gives a
            ' TimeSpan.
            Case Else
                If TypeOf v Is Date Then Return ToStr(v)
                If TypeOf v Is Double AndAlso t.Name <> "nvarchar" Then Return ToStr(v)
                Return ToStr(v)
        End Select
    End Function

    ''' <summary>A .NET value as it is stored in / bound to SQLite.</summary>
    Function ToSqlite(v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Date Then Return FormatDate(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal Then
            Dim d = CDec(v)
            If d = Decimal.Truncate(d) AndAlso Math.Abs(d) < 9.0E+18D Then Return CLng(d)
            Return CDbl(d)
        End If
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Single Then Return CDbl(CSng(v))
        If TypeOf v Is Guid Then Return v.ToString().ToUpperInvariant()
        If TypeOf v Is TimeSpan Then Return FormatDate(New Date(1900, 1, 1).Add(CType(v, TimeSpan)))
        Return v
    End Function

    ''' <summary>A value converted on its way into a column of type t (bit, dates and numbers normalised).</summary>
    Function ForColumn(v As Object, t As SqlType) As Object
        If IsNull(v) OrElse t Is Nothing Then Return ToSqlite(v)
        If t.IsDate Then Return FormatDate(ToDate(v))
        If t.Name = "bit" Then Return If(CBool(ToType(v, t)), 1L, 0L)
        If t.IsInteger Then Return InRange(ToLng(v), t)
        If t.IsExact Then
            Return ToSqlite(Math.Round(ToDec(v), t.Scale, MidpointRounding.AwayFromZero))
        End If
        If t.Name = "float" OrElse t.Name = "real" Then Return ToDbl(v)
        If t.IsString AndAlso TypeOf v Is Byte() Then Return If(t.Name.StartsWith("n"), Text.Encoding.Unicode, Text.Encoding.GetEncoding(28591)).GetString(CType(v, Byte()))
        If t.IsString Then
            Dim s = If(TypeOf v Is Date OrElse TypeOf v Is String, ToStr(v), ToStr(ToSqlite(v)))
            ' A string longer than t.Length is kept whole, where SQL Server refuses it on insert
            ' with a truncation error.
            If (t.Name = "char" OrElse t.Name = "nchar") AndAlso t.Length > 0 Then s = s.PadRight(t.Length)
            Return s
        End If
        Return ToSqlite(v)
    End Function
End Module
