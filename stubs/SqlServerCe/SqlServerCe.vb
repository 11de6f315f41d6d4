' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which does not exist outside Windows.
' It holds only the members the data collector export and import use (MainMenu.Collector*.vb) and hands
' each .sdf file on to SQLite through Mono.Data.Sqlite: one .sdf is one SQLite database file.
' The statements those jobs send are read as SQL Server Compact reads them: IDENTITY(1,1) keys,
' + joining strings, and the functions STR, DATEPART and CONVERT.
Imports System.IO
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits Common.DbException
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeEngine
        Implements IDisposable
        Private strPath As String

        Public Sub New(ByVal connectionString As String)
            strPath = SqlCeConnection.FilePath(connectionString)
        End Sub

        ' Like SQL Server Compact, an existing file is not overwritten.
        Public Sub CreateDatabase()
            If File.Exists(strPath) Then Throw New SqlCeException("The database file already exists. Database : " & strPath, Nothing)
            SqliteConnection.CreateFile(strPath)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeConnection
        Friend Cnn As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(StrFunction))
            SqliteFunction.RegisterFunction(GetType(DatePartFunction))
            SqliteFunction.RegisterFunction(GetType(ConvertFunction))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Cnn = New SqliteConnection("Data Source=" & FilePath(connectionString) & ";FailIfMissing=True")
        End Sub

        ' "Data Source='Data Collector\Export\Stock.sdf';" gives the file path in this system's form.
        Friend Shared Function FilePath(ByVal connectionString As String) As String
            Dim m As Match = Regex.Match(connectionString, "Data Source\s*=\s*'?([^';]*)'?", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value.Trim().Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Public Sub Open()
            Try
                Cnn.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            Cnn.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Public Property Connection As SqlCeConnection
        Public Property CommandText As String

        Public Function ExecuteNonQuery() As Integer
            Try
                Using cmd As New SqliteCommand(ToSqlite(CommandText), Connection.Cnn)
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        ' SQL Server Compact text to SQLite text. Outside string literals, + joins strings (SQLite's
        ' ||) and a + that only opens an operand is dropped; the first argument of DATEPART and
        ' CONVERT is a keyword, passed on as text to the functions below.
        Friend Shared Function ToSqlite(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\bint(\s+NOT\s+NULL\s+PRIMARY\s+KEY)\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER$1 AUTOINCREMENT", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\b(DATEPART|CONVERT)\s*\(\s*(\w+)\s*,", "$1('$2',", RegexOptions.IgnoreCase)
            Dim sb As New StringBuilder
            Dim blnQuote As Boolean = False
            For Each c As Char In sql
                If c = "'"c Then blnQuote = Not blnQuote
                If c = "+"c And Not blnQuote Then
                    Dim strBefore As String = sb.ToString().TrimEnd()
                    If strBefore <> "" AndAlso "(,|".IndexOf(strBefore(strBefore.Length - 1)) < 0 Then sb.Append("||")
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Public Property SelectCommand As SqlCeCommand

        ' Like a DbDataAdapter, a closed connection is opened for the fill and closed again.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cnn As SqliteConnection = SelectCommand.Connection.Cnn
            Dim blnOpened As Boolean = (cnn.State = ConnectionState.Closed)
            Try
                If blnOpened Then SelectCommand.Connection.Open()
                Using da As New SqliteDataAdapter(New SqliteCommand(SqlCeCommand.ToSqlite(SelectCommand.CommandText), cnn))
                    Return da.Fill(dataTable)
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            Finally
                If blnOpened Then cnn.Close()
            End Try
        End Function
    End Class

    ' STR(number [, length [, decimals]]): right-aligned in length characters (10), rounded to
    ' decimals (0); a number that does not fit comes out as asterisks.
    <SqliteFunction(Name:="STR", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class StrFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse args(0) Is DBNull.Value Then Return DBNull.Value
            Dim intLength As Integer = If(args.Length > 1, CInt(args(1)), 10)
            Dim intDecimals As Integer = If(args.Length > 2, CInt(args(2)), 0)
            Dim dblValue As Double = Convert.ToDouble(args(0), CultureInfo.InvariantCulture)
            Dim strValue As String = Math.Round(dblValue, intDecimals, MidpointRounding.AwayFromZero).ToString("F" & intDecimals, CultureInfo.InvariantCulture)
            If strValue.Length > intLength Then Return New String("*"c, intLength)
            Return strValue.PadLeft(intLength)
        End Function
    End Class

    <SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class DatePartFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(1) Is Nothing OrElse args(1) Is DBNull.Value Then Return DBNull.Value
            Dim d As Date = Date.Parse(Convert.ToString(args(1), CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
            Select Case args(0).ToString().ToLower()
                Case "yy", "yyyy", "year" : Return d.Year
                Case "mm", "m", "month" : Return d.Month
                Case "dd", "d", "day" : Return d.Day
            End Select
            Throw New ArgumentException("DATEPART " & args(0).ToString())
        End Function
    End Class

    ' CONVERT(type, value [, style]): SQLite keeps any value in any column, so the value is kept.
    <SqliteFunction(Name:="CONVERT", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class ConvertFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return args(1)
        End Function
    End Class

End Namespace
