' Shared fixture of every database test (xunit collection "Database"): starts the SQL Server
' replacement (stubs/SqlServer, built through the ProjectReference of this project) with mono on a
' free port, in the program's folder as stubs/start.sh does, and a temporary data folder with one SQL
' login, creates a fresh database MyDB from every *.sql file under src/Database in name order (an
' empty database while that folder does not exist), and points the program at it through
' Module1.ChangeConnection with SQL login. Stops it on dispose.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

' Forms built on two threads at once end Mono's test host: the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "alvetra-sql-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Login As String = "alvetra_test"
    Public ReadOnly Password As String = "Test#" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Public Const DatabaseName As String = "MyDB"
    Private ReadOnly Server As Process

    Public Sub New()
        Dim root = RepoRoot()
        Dim exe = {"Debug", "Release"}.Select(Function(c) Path.Combine(root, "stubs", "SqlServer", "bin", c, "net48", "SqlServer.exe")) _
            .Where(AddressOf File.Exists).OrderByDescending(Function(f) File.GetLastWriteTimeUtc(f)).FirstOrDefault()
        If exe Is Nothing Then Throw New FileNotFoundException("stubs/SqlServer is not built (SqlServer.exe not found)")
        Directory.CreateDirectory(DataDir)
        Port = FreePort()
        Server = Process.Start(New ProcessStartInfo("mono", Quote(exe) & " --port " & Port & " --data " & Quote(DataDir) & " --login " & Login & "=" & Password & " --parent " & Process.GetCurrentProcess().Id) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = False, .WorkingDirectory = Application.StartupPath})
        Dim ready = Server.StandardOutput.ReadLineAsync()
        If Not ready.Wait(60000) OrElse ready.Result Is Nothing OrElse Not ready.Result.StartsWith("listening") Then
            Dispose()
            Throw New InvalidOperationException("stubs/SqlServer did not start")
        End If

        Dim dbDir = Path.Combine(root, "src", "Database")
        Dim scripts = If(Directory.Exists(dbDir), Directory.GetFiles(dbDir, "*.sql", SearchOption.AllDirectories), New String() {}) _
            .OrderBy(Function(f) f.Substring(dbDir.Length).Replace("\", "/"), StringComparer.Ordinal).ToList()
        Dim runner As New ProcessStartInfo("mono", Quote(exe) & " --script " & String.Join(" ", scripts.Select(AddressOf Quote)) &
            " --server 127.0.0.1," & Port & " --user " & Login & " --password " & Password & " --database " & DatabaseName & " --create") With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Using p = Process.Start(runner)
            Dim errors = p.StandardError.ReadToEndAsync()
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then
                Dispose()
                Throw New InvalidOperationException("Creating " & DatabaseName & " from src/Database failed:" & vbLf & errors.Result)
            End If
        End Using

        Module1.pConnWithPassword = True
        Module1.OriginalServerInstance = ""
        Module1.ChangeConnection("127.0.0.1," & Port, DatabaseName, Login, Password)
    End Sub

    ''' <summary>A connection string to the test server, as Module1.ChangeConnection builds them.</summary>
    Public Function ConnectionString(Optional db As String = DatabaseName) As String
        Return "Data Source=127.0.0.1," & Port & ";Initial Catalog='" & db & "';User ID=" & Login & "; Password=" & Password & ";"
    End Function

    ''' <summary>
    ''' This workstation's Configure row made afresh as Configure makes a station's first row, with
    ''' the given switches and laser printer, and read into pDTConfig as the start reads it;
    ''' pCurrentConfig takes the switches. A test class calls it in its constructor and RemoveStation
    ''' in its Dispose, so that no class meets another's row.
    ''' </summary>
    Public Sub ConfigureStation(config As String, Optional laserPrinter As String = "")
        Module1.pDTConfig = New DataTable
        Using da As New SqlClient.SqlDataAdapter("DELETE FROM Configure WHERE StationId = @p0; " &
                "INSERT INTO Configure (StationId, Config, WareNo, CurrNo, LaserPrinter, BarcodePrinter, ReceiptPrinter, LabelPrinter, DrawerPort, DisplayPort, " &
                "DisplayMsg1, DisplayMsg2, TextOnReceipt, RoundValue, RoundUpPer, RoundDownPer, CurrNoDefault, EventServerName, LocationTypeNo, CurrNoAccount, BarcNo) " &
                "VALUES (@p0, @p1, 1, 1, @p2, '', '', '', '', '', '', '', '', 0, 50, 50, 1, '', 0, 1, 0); " &
                "SELECT a.*, COALESCE(a.CurrNoDefault, 1) AS 'DefaultCurr', b.CurrSymb, b.CurrName, COALESCE(a.LocationTypeNo, 0) AS 'LocType', " &
                "COALESCE(a.CurrNoAccount,1) AS AccountCurrNo, COALESCE(a.BarcNo,0) AS BarNo FROM Configure a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE StationId = @p0", Module1.objConn)
            da.SelectCommand.Parameters.AddWithValue("@p0", Module1.PcName)
            da.SelectCommand.Parameters.AddWithValue("@p1", config)
            da.SelectCommand.Parameters.AddWithValue("@p2", laserPrinter)
            da.Fill(Module1.pDTConfig)
        End Using
        Module1.pCurrentConfig = config
    End Sub

    Public Sub RemoveStation()
        Using da As New SqlClient.SqlDataAdapter("DELETE FROM Configure WHERE StationId = @p0", Module1.objConn)
            da.SelectCommand.Parameters.AddWithValue("@p0", Module1.PcName)
            da.Fill(New DataTable)
        End Using
    End Sub

    Private Shared Function Quote(s As String) As String
        Return """" & s & """"
    End Function

    Friend Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Friend Shared Function RepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(d.FullName, "stubs", "SqlServer"))
            d = d.Parent
        End While
        If d Is Nothing Then Throw New DirectoryNotFoundException("repository root (with stubs/SqlServer) not found")
        Return d.FullName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlClient.SqlConnection.ClearAllPools()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then
            Server.Kill()
            Server.WaitForExit(5000)
        End If
        Try
            Directory.Delete(DataDir, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
