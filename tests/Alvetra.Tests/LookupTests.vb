Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The lookup and settings forms, each doing its job through its own buttons on the database of
''' the shared fixture. Forms need a display (Xvfb). Rows made here use names no other test uses.
''' </summary>
<Collection("Database")>
Public Class LookupTests

    Public Sub New(fixture As SqlServerFixture)
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Module1.objConn.Open()
            Try
                Dim o = cmd.ExecuteScalar()
                Return If(IsDBNull(o), Nothing, o)
            Finally
                Module1.objConn.Close()
            End Try
        End Using
    End Function

    ''' <summary>A brand entered in Warehouse's Brands mode is in the brand list Stock fills.</summary>
    <Fact>
    Public Sub WarehouseBrandReachesTheBrandList()
        Module1.pFormName = "Brands"
        Using f As New Warehouse
            Open(f)
            Hold("Brands", "BrandNo", "BrandName", 9320)
            Click(f.btnNew)
            f.txtName.Text = "Lookup Brand Test"
            Click(f.btnNew)
            Release("Brands", "BrandNo", 9320)
            Assert.Equal("&New", f.btnNew.Text)
            Assert.Equal("9321", f.txtNo.Text)
            Assert.Equal("Lookup Brand Test", f.txtName.Text)
        End Using
        ' The list Stock's brand combo is filled from (LabTest.FillStockCboBrand, the same query).
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("SELECT BrandNo, BrandName FROM Brands ORDER BY BrandName ", Module1.objConn)
            da.Fill(dt)
        End Using
        Assert.Contains(dt.Rows.Cast(Of DataRow), Function(r) r("BrandName").ToString = "Lookup Brand Test")
    End Sub

    ''' <summary>A rate added to a new currency is what SelectLastRate returns for it.</summary>
    <Fact>
    Public Sub CurrencyRateIsTheLastRate()
        Module1.pFormName = "Currency"
        Using f As New Currency
            Open(f)
            Hold("Currencys", "CurrNo", "CurrName", 9300)
            Click(f.btnNew)
            f.txtCurrName.Text = "Lookup Test Currency"
            f.txtCurrSymb.Text = "LT$"
            Click(f.btnNew)
            Release("Currencys", "CurrNo", 9300)
            Dim intCurrNo As Integer = CInt(f.txtCurrNo.Text)
            Assert.Equal("Lookup Test Currency", Scalar("SELECT CurrName FROM Currencys WHERE CurrNo = @p0", intCurrNo))

            f.dtpDateRate.Value = New Date(2020, 1, 1)
            f.txtLowRate.Text = "1400"
            Click(f.btnAddRate)
            f.dtpDateRate.Value = New Date(2021, 6, 1)
            f.txtLowRate.Text = "1507.5"
            Click(f.btnAddRate)
            Assert.Equal(2, f.grdRates.RowCount)
            Assert.Equal(1507.5D, Module1.SelectLastRate(intCurrNo))
        End Using
    End Sub

    ''' <summary>
    ''' In Bank mode the shown bank is the one Accounts opens (which needs an account type, made
    ''' in Warehouse's AccType mode).
    ''' </summary>
    <Fact>
    Public Sub BankOpensItsAccounts()
        Module1.pFormName = "AccType"
        Using w As New Warehouse
            Open(w)
            Hold("AccType", "AccNo", "AccName", 9330)
            Click(w.btnNew)
            w.txtName.Text = "Lookup Current Accounts"
            Click(w.btnNew)
            Release("AccType", "AccNo", 9330)
        End Using
        Module1.pFormName = "Bank"
        Dim f = Global.Alvetra.My.MyProject.Forms.Currency
        Try
            Open(f)
            Hold("Banks", "BankNo", "BankName", 9310)
            Click(f.btnNew)
            f.txtCurrName.Text = "Lookup Test Bank"
            f.txtCurrSymb.Text = "Main Street"
            Click(f.btnNew)
            Release("Banks", "BankNo", 9310)
            Assert.Equal("Main Street", Scalar("SELECT Branch FROM Banks WHERE BankName = 'Lookup Test Bank'"))
            Click(f.btnAccounts)
            Dim a = Global.Alvetra.My.MyProject.Forms.Accounts
            Assert.Equal("Accounts of Bank Lookup Test Bank", a.lblTitle.Text)
            a.Close()
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A colour saved in FormColor is what the main window takes at its next load.</summary>
    <Fact>
    Public Sub FormColorIsAppliedAtTheNextLoad()
        Dim main = Global.Alvetra.My.MyProject.Forms.MainMenu
        main.SetColorAndBackground()
        Using f As New FormColor
            Open(f)
            f.pnlColor.BackColor = Color.FromArgb(10, 120, 230)
            f.ckColorGrid.Checked = True
            Click(f.btnSave)
        End Using
        Module1.mycolor2 = Color.White
        main.SetColorAndBackground()
        Assert.Equal(Color.FromArgb(10, 120, 230).ToArgb, Module1.mycolor2.ToArgb)
        Assert.Equal(Color.FromArgb(10, 120, 230).ToArgb, main.BackColor.ToArgb)
        Assert.True(Module1.colorGrid)
    End Sub

    ''' <summary>
    ''' Backup's online copy and Update Data through SoftwareConfig: a file sent compressed reaches
    ''' the update server's backup folder as name.zip, and downloaded back over HTTP it is expanded
    ''' to the same bytes. The servers are the ones stubs/Servers/start.sh starts.
    ''' </summary>
    <Fact>
    Public Sub SoftwareConfigUploadsAndDownloads()
        Dim folder = Module1.pFtpDefaultAddress & "/Software_Updates/Alvetra/backup/lookuptest"
        Dim served = Path.Combine(OutsideRun.ServersDir, "www", "Software_Updates", "Alvetra", "backup", "lookuptest")
        Dim work = Path.Combine(Path.GetTempPath(), "alvetra-files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(served)
        Directory.CreateDirectory(Path.Combine(work, "down"))
        Try
            Dim source = Path.Combine(work, "lookuptest1.bak")
            Dim bytes = Enumerable.Range(0, 50000).Select(Function(i) CByte(i Mod 251)).ToArray()
            File.WriteAllBytes(source, bytes)

            Dim blnFailed As Boolean = True
            Using s As New SoftwareConfig
                OutsideRun.Answering(Sub() s.UploadFileToServer(folder, Module1.pFtpDefaultLogin, Module1.pFtpDefaultPassword, source, True, False, blnFailed))
                Assert.False(blnFailed)
                Assert.True(File.Exists(Path.Combine(served, "lookuptest1.bak.zip")))

                OutsideRun.Answering(Sub() s.DownloadFileFromServer(True, "http://www." & folder & "/lookuptest1.bak.zip", "lookuptest1.bak.zip", Path.Combine(work, "down")))
            End Using
            Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(work, "down", "lookuptest1.bak")))
        Finally
            Directory.Delete(served, True)
            Directory.Delete(work, True)
        End Try
    End Sub

    ''' <summary>A vault entry keeps its password encrypted and shows it again.</summary>
    <Fact>
    Public Sub PasswordVaultKeepsThePasswordEncrypted()
        Using f As New PVault
            Open(f)
            Hold("PVault", "No", "Name", 9340)
            Click(f.btnNew)
            f.txtName.Text = "Lookup Test Router"
            f.txtUserName.Text = "root"
            f.txtPassword.Text = "S3cret!"
            Click(f.btnNew)
            Release("PVault", "No", 9340)
        End Using
        Dim stored = Scalar("SELECT Password FROM PVault WHERE Name = 'Lookup Test Router'").ToString
        Assert.NotEqual("S3cret!", stored)
        Using f As New PVault
            Open(f)
            Click(f.btnMoveLast)
            Assert.Equal("Lookup Test Router", f.txtName.Text)
            Assert.Equal("S3cret!", f.txtPassword.Text)
        End Using
    End Sub

    ''' <summary>A number the caller-ID box sends is shown with the client whose phone it is.</summary>
    <Fact>
    Public Sub CallerIdFindsTheClient()
        Scalar("INSERT INTO Clients (ClientNo, ClientName, ClientLName, Ph1, Ph2, Ph3, IsInactive) " &
               "VALUES (9301, 'Lookup', 'Caller', '', '70123456', '', 0)")
        Using f As New CallerID
            Open(f)
            f.AddCall("DATE = 0321")
            f.AddCall("NMBR = 70123456")
            f.AddCall("NMBR = 70999999")
            Assert.Equal(2, f.grdCalls.RowCount)
            Assert.Equal("70999999", f.grdCalls.Rows(0).Cells("Phone").Value)
            Assert.Equal("", f.grdCalls.Rows(0).Cells("Client").Value)
            Assert.Equal("Lookup Caller", f.grdCalls.Rows(1).Cells("Client").Value.ToString.Trim)
        End Using
    End Sub

    ''' <summary>
    ''' ImportSettings copies the switches of a station kept behind a linked server (here the test
    ''' server itself, as sys.servers names it) into this station's Configure row.
    ''' </summary>
    <Fact>
    Public Sub ImportSettingsCopiesAStationsSwitches()
        Dim strConfig = "1" & New String("0"c, 60) & "1" & New String("0"c, 58)
        Dim strOwn = Scalar("SELECT Config FROM Configure WHERE StationId = @p0", Module1.PcName)
        Scalar("INSERT INTO Configure (StationId, Config) VALUES ('LookupPOS', @p0)", strConfig)
        If strOwn Is Nothing Then Scalar("INSERT INTO Configure (StationId, Config) VALUES (@p0, @p1)", Module1.PcName, New String("0"c, 120))
        ' Importing reconfigures the main menu, which reads the mail settings of the database again;
        ' they are put back for the tests that send mail with the program's defaults.
        Dim mail = GetType(ModuleEmail).GetFields().Where(Function(x) x.Name.StartsWith("Smtp")).ToDictionary(Function(x) x, Function(x) x.GetValue(Nothing))
        Using f As New ImportSettings
            Open(f)
            Assert.Equal(Module1.pDatabaseName, f.txtDatabase.Text)
            Click(f.btnStations)
            f.grdStations.CurrentCell = f.grdStations.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Station").Value.ToString = "LookupPOS").Cells("Station")
            ' The confirmation is answered Yes, any other message box OK.
            Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible).ToList()
                                         Dim yes = m.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                         If yes IsNot Nothing Then yes.PerformClick() Else m.Close()
                                     Next
                                 End Sub
            tmr.Start()
            f.btnImport.PerformClick()
            tmr.Stop()
            tmr.Dispose()
        End Using
        For Each kv In mail
            kv.Key.SetValue(Nothing, kv.Value)
        Next
        Dim strNow = Scalar("SELECT Config FROM Configure WHERE StationId = @p0", Module1.PcName)
        ' This station's own row is put back as it was for the tests after this one.
        If strOwn Is Nothing Then
            Scalar("DELETE FROM Configure WHERE StationId IN ('LookupPOS', @p0)", Module1.PcName)
        Else
            Scalar("DELETE FROM Configure WHERE StationId = 'LookupPOS'; UPDATE Configure SET Config = @p1 WHERE StationId = @p0", Module1.PcName, strOwn)
        End If
        Assert.Equal(strConfig, strNow)
    End Sub

    ''' <summary>
    ''' A connected warehouse saved without a database (Warehouse form, Database left empty) stops
    ''' ImportSettings' Load on that server; the program's connection is closed again for the next job.
    ''' </summary>
    <Fact>
    Public Sub ImportSettingsOnAWarehouseWithoutDatabaseLeavesTheConnectionClosed()
        Dim server = Scalar("SELECT name FROM sys.servers WHERE server_id = 0")
        Scalar("INSERT INTO Warehouse (WareNo, WareName, ServerName, Connected) VALUES (9390, 'Lookup No Database', @p0, 1)", server)
        Try
            ' The exception goes to the program's error box (Mono, with none, would end the program).
            AddHandler Application.ThreadException, AddressOf Unhandled
            Using f As New ImportSettings
                Open(f)
            End Using
            Assert.Equal(ConnectionState.Closed, Module1.objConn.State)
        Finally
            RemoveHandler Application.ThreadException, AddressOf Unhandled
            Module1.objConn.Close()
            Scalar("DELETE FROM Warehouse WHERE WareNo = 9390")
        End Try
    End Sub

    ''' <summary>The TCP server shows what a peer sends.</summary>
    <Fact>
    Public Sub TcpServerShowsWhatIsSent()
        Using f As New TcpServer
            Open(f)
            Dim port = SqlServerFixture.FreePort()
            f.nupPort.Value = port
            Click(f.btnStart)
            Using c As New TcpClient("127.0.0.1", port)
                Dim data = Text.Encoding.UTF8.GetBytes("hello server" & vbCrLf)
                c.GetStream().Write(data, 0, data.Length)
                Dim until = Now.AddSeconds(10)
                While Not f.txtLog.Text.Contains("hello server") AndAlso Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
            End Using
            Assert.Contains("hello server", f.txtLog.Text)
            Click(f.btnStart)
        End Using
    End Sub

    ''' <summary>The tables ticked in SynchConfig are its rows.</summary>
    <Fact>
    Public Sub SynchConfigKeepsTheTickedTables()
        Using f As New SynchConfig
            Open(f)
            Dim dt = CType(f.grdTables.DataSource, DataTable)
            Dim row = dt.Rows.Cast(Of DataRow).First(Function(r) r("TableName").ToString = "Brands")
            row("ImportData") = True
            Click(f.btnSave)
        End Using
        Assert.Equal(True, CBool(Scalar("SELECT ImportData FROM SynchConfig WHERE TableName = 'Brands'")))
        Assert.Equal(False, CBool(Scalar("SELECT ExportData FROM SynchConfig WHERE TableName = 'Brands'")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM SynchConfig")))
    End Sub

    ''' <summary>Clicks b; a message box it shows is closed (and the test goes on to fail) rather than left waiting.</summary>
    Private Shared Sub Click(b As Button)
        OutsideRun.Answering(Sub() b.PerformClick())
    End Sub

    ''' <summary>
    ''' A placeholder row numbered no, so that the form numbers the record it saves no + 1, in the
    ''' 9xxx range no other test uses; Release takes the placeholder away once it is saved.
    ''' </summary>
    Private Shared Sub Hold(table As String, noColumn As String, nameColumn As String, no As Integer)
        Scalar("INSERT INTO " & table & " (" & noColumn & ", " & nameColumn & ") VALUES (@p0, 'placeholder')", no)
    End Sub

    Private Shared Sub Release(table As String, noColumn As String, no As Integer)
        Scalar("DELETE FROM " & table & " WHERE " & noColumn & " = @p0", no)
    End Sub

    Private Shared Sub Open(f As Form)
        OutsideRun.Answering(Sub() f.Show())
    End Sub

    Private Shared Sub Unhandled(sender As Object, e As Threading.ThreadExceptionEventArgs)
    End Sub
End Class
