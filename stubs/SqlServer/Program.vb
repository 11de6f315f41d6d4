' SQL Server replacement for Alvetra (stand-in; no SQL Server can be had here).
' A TDS 7.4 server on 127.0.0.1 that Mono's System.Data.SqlClient talks to, running the T-SQL the
' program sends by translating it for SQLite (Mono.Data.Sqlite on Debian's libsqlite3), one SQLite
' file per database (<data>/<name>.mdf). It does what Alvetra sends, not SQL Server as a whole.
'
' Command line:
'   mono SqlServer.exe [--port 1433] [--data DIR] [--login NAME=PASSWORD]... [--linked NAME]...
'       Serves until killed. --port: TCP port on 127.0.0.1 (1433 when not given). --data: folder of the
'       database files (./data when not given; master is created there). --login: a SQL login (any
'       number; sa=sa when none is given). --linked: a name listed in sys.servers as a linked server.
'       Prints "listening on 127.0.0.1,PORT" when ready. SQLSERVER_TRACE=1 logs each request to stderr.
'       --parent PID: stops when that process has ended (the test fixture passes its own).
'   mono SqlServer.exe --script FILE [FILE...] --server 127.0.0.1,PORT --user NAME --password X
'                      [--database DB] [--create]
'       Runs each FILE as sqlcmd -i would: batches split on lines that hold only GO, sent over TDS.
'       --create: creates the database first (CREATE DATABASE, through master) when it does not exist.
'       Prints each error with its batch; exits 1 when any batch failed.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Mono.Data.Sqlite

Class Server
    Public Name As String = Environment.MachineName, Port As Integer = 1433, DataDir As String
    Public Logins As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Linked As New List(Of String), Offline As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public SchemaVersion As Integer, Trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"
    Private ReadOnly Gens As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

    Function DbFile(name As String) As String
        If String.IsNullOrEmpty(name) Then Return Nothing
        Return Directory.GetFiles(DataDir, "*.mdf").FirstOrDefault(Function(x) String.Equals(Path.GetFileNameWithoutExtension(x), name, StringComparison.OrdinalIgnoreCase))
    End Function

    Function DatabaseNames() As List(Of String)
        Return Directory.GetFiles(DataDir, "*.mdf").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) If(n.Equals("master", StringComparison.OrdinalIgnoreCase), "", n)).ToList()
    End Function

    Sub CreateDatabase(name As String)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(DataDir, name & ".mdf") & ";Version=3;")
            c.Open()
            Session.CreateMeta(c)
        End Using
        Bump(name)
    End Sub

    Sub DropDatabase(name As String)
        Dim f = DbFile(name)
        SqliteConnection.ClearAllPools()
        For Each x In {f, f & "-wal", f & "-shm"}
            If File.Exists(x) Then File.Delete(x)
        Next
        Bump(name)
    End Sub

    Function Generation(name As String) As Integer
        SyncLock Gens
            Dim g As Integer
            Gens.TryGetValue(name, g)
            Return g
        End SyncLock
    End Function

    Sub Bump(name As String)
        SyncLock Gens
            Dim g As Integer
            Gens.TryGetValue(name, g)
            Gens(name) = g + 1
            SchemaVersion += 1
        End SyncLock
    End Sub

    Sub Listen()
        Dim l As New TcpListener(IPAddress.Loopback, Port)
        l.Start()
        Console.WriteLine("listening on 127.0.0.1," & Port)
        Console.Out.Flush()
        Do
            Dim c = l.AcceptTcpClient()
            c.NoDelay = True
            Dim conn As New TdsConnection(c, Me)
            Dim t As New Thread(AddressOf conn.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Class

Module Program
    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase), key = "--script"
        For Each a In args
            If a.StartsWith("--") Then key = a : If Not opt.ContainsKey(key) Then opt(key) = New List(Of String)
            If Not a.StartsWith("--") Then opt(key).Add(a)
        Next
        Dim one = Function(k As String, dflt As String) If(opt.ContainsKey(k) AndAlso opt(k).Count > 0, opt(k)(0), dflt)
        If opt.ContainsKey("--script") Then Return RunScripts(opt("--script"), one("--server", "127.0.0.1,1433"), one("--user", "sa"), one("--password", "sa"), one("--database", "master"), opt.ContainsKey("--create"))

        SqliteFunction.RegisterFunction(GetType(TsqlFunction))
        SqliteFunction.RegisterFunction(GetType(DecimalSum))
        SqliteFunction.RegisterFunction(GetType(TsqlCollation))
        Dim srv As New Server With {.Port = CInt(one("--port", "1433")), .DataDir = Path.GetFullPath(one("--data", "data"))}
        Directory.CreateDirectory(srv.DataDir)
        If opt.ContainsKey("--login") Then
            For Each l In opt("--login")
                Dim i = l.IndexOf("="c)
                srv.Logins(l.Substring(0, i)) = l.Substring(i + 1)
            Next
        Else
            srv.Logins("sa") = "sa"
        End If
        If opt.ContainsKey("--linked") Then srv.Linked.AddRange(opt("--linked"))
        If srv.DbFile("master") Is Nothing Then srv.CreateDatabase("master")
        If opt.ContainsKey("--parent") Then
            Dim parent = "/proc/" & CInt(opt("--parent")(0))
            Dim watch As New Thread(Sub()
                                        While Directory.Exists(parent) : Thread.Sleep(1000) : End While
                                        Environment.Exit(0)
                                    End Sub) With {.IsBackground = True}
            watch.Start()
        End If
        srv.Listen()
        Return 0
    End Function

    ''' <summary>sqlcmd -i: each file's GO-separated batches, over TDS with SqlClient.</summary>
    Function RunScripts(files As List(Of String), server As String, user As String, password As String, db As String, create As Boolean) As Integer
        Dim cs = "Data Source=" & server & ";User ID=" & user & ";Password=" & password & ";Pooling=false;Initial Catalog="
        If create Then
            Using c As New SqlClient.SqlConnection(cs & "master")
                c.Open()
                Using cmd As New SqlClient.SqlCommand("IF NOT EXISTS (SELECT name FROM sys.databases WHERE name = @db) EXEC('CREATE DATABASE [' + @db + ']')", c)
                    cmd.Parameters.AddWithValue("@db", db)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End If
        Dim failed = 0
        Using c As New SqlClient.SqlConnection(cs & db)
            c.Open()
            For Each f In files
                Dim batch As New Text.StringBuilder, lineNo = 0, startLine = 1
                Dim flush = Sub()
                                If batch.ToString().Trim() <> "" Then
                                    Try
                                        Using cmd As New SqlClient.SqlCommand(batch.ToString(), c) With {.CommandTimeout = 0}
                                            cmd.ExecuteNonQuery()
                                        End Using
                                    Catch e As SqlClient.SqlException
                                        failed += 1
                                        Console.Error.WriteLine(f & ":" & startLine & ": Msg " & e.Number & ": " & e.Message)
                                    End Try
                                End If
                                batch.Clear() : startLine = lineNo + 1
                            End Sub
                For Each line In File.ReadAllLines(f)
                    lineNo += 1
                    If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then flush() Else batch.AppendLine(line)
                Next
                flush()
            Next
        End Using
        Return If(failed > 0, 1, 0)
    End Function
End Module
