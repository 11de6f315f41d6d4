Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports Alvetra

''' <summary>
''' The jobs that go outside the program, each through the program's own code: the data collector
''' files (SQL Server Compact stand-in), the Export buttons' workbook (Excel stand-in), the label
''' printer and beep calls (dllmap in Alvetra.exe.config), the FTP, HTTP and SMTP servers and the
''' ODBC data sources that stubs/Servers/start.sh starts and sets up, and the forms Mono could not
''' build before. Message boxes are answered with OK and their texts kept. Needs a display.
''' </summary>
Public Module OutsideRun
    Public ReadOnly ServersDir As String = "/tmp/alvetra-servers"

    ''' <summary>
    ''' Runs act, closing every message box it shows with OK (or the answer given), accepting every
    ''' InputBox as filled in (but the one titled mine, which the caller answers) and every file
    ''' dialog with the name the code gave it; returns the message texts.
    ''' </summary>
    Public Function Answering(act As Action, Optional answer As DialogResult = DialogResult.None, Optional mine As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As Integer = 0
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                         texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                         If answer = DialogResult.None Then f.Close() Else f.DialogResult = answer
                                     ElseIf f.GetType() Is GetType(Form) AndAlso f.Modal AndAlso f.Visible AndAlso Not String.Equals(f.Text, mine) Then
                                         CType(f.AcceptButton, Button).PerformClick()
                                     ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                                         ' Mono lists the folder on a thread of its own; let it finish first.
                                         seen += 1
                                         If seen > 10 Then CType(f.AcceptButton, Button).PerformClick()
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' True while a form is being shown: Mono maps the window (and runs these timers) from inside
    ''' Visible = True, before the modal loop starts, and a dialog closed then is disposed under
    ''' its ShowDialog. Only the frames above the innermost modal loop count: a dialog may run
    ''' inside another form's Load.
    ''' </summary>
    Public Function Loading() As Boolean
        For Each fr In New StackTrace().GetFrames()
            Select Case fr.GetMethod().Name
                Case "RunLoop" : Return False
                Case "SetVisibleCore", "OnLoad" : Return True
            End Select
        Next
        Return False
    End Function

    ''' <summary>Runs act on the dialog of type T as soon as a caller's ShowDialog shows it.</summary>
    Public Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                 If f IsNot Nothing AndAlso f.Visible AndAlso f.Modal AndAlso Not Loading() Then
                                     tmr.Stop()
                                     tmr.Dispose()
                                     act(f)
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Picks product no with a real Return in the stock list as soon as a caller shows it.</summary>
    Public Sub PickWhenListed(no As Integer)
        WhenShown(Of StockList)(Sub(f)
                                    f.grdStockList.CurrentCell = f.grdStockList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = no).Cells("Description")
                                    f.grdStockList.Refresh()
                                    Process.Start("xdotool", "key Return").WaitForExit()
                                End Sub)
    End Sub

    ''' <summary>Takes the lot under the cursor with a real Return in the lot list (Items) as soon as a caller shows it.</summary>
    Public Sub PickLotWhenListed()
        WhenShown(Of Items)(Sub(f)
                                f.grdItemsList.Refresh()
                                Process.Start("xdotool", "key Return").WaitForExit()
                            End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the cell with the mouse, then types with real keys as Typing does: the words of keys
    ''' are typed, those in braces pressed ("101 {Return}").
    ''' </summary>
    Public Sub TypeInto(cell As DataGridViewCell, keys As String)
        Dim grd = cell.DataGridView
        Dim r = grd.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        grd.FindForm().Activate()
        Application.DoEvents()
        ClickOn(grd, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        Typing(keys.Split(" "c))
    End Sub

    ''' <summary>Clicks with the mouse (xdotool) on the control, at the point given or in its middle.</summary>
    Public Sub ClickOn(ctl As Control, Optional pt As Point? = Nothing)
        Dim ptScreen = ctl.PointToScreen(If(pt, New Point(ctl.Width \ 2, ctl.Height \ 2)))
        Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", ptScreen.X, ptScreen.Y)).WaitForExit()
    End Sub

    Public Sub Execute(sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Module1.objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                Module1.objConn.Close()
            End Try
        End Using
    End Sub

    Public Function Table(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Types as the user does, with real keys (xdotool on the display) into the active window,
    ''' while a message loop of the program's kind runs: Return and Tab reach a grid's cell only
    ''' through it (Application.DoEvents leaves the dialog keys out). A step is text to type, or an
    ''' xdotool key name in braces ("{Return}"); the loop ends once all were handled.
    ''' </summary>
    Public Sub Typing(ParamArray steps() As String)
        Dim ctx As New ApplicationContext
        Dim tmr As New Windows.Forms.Timer With {.Interval = 500}
        Dim i As Integer = 0
        AddHandler tmr.Tick, Sub()
                                 If i = steps.Length Then
                                     tmr.Stop()
                                     ctx.ExitThread()
                                     Return
                                 End If
                                 Dim strArgs = If(steps(i).StartsWith("{"), "key " & steps(i).Trim("{"c, "}"c), "type """ & steps(i) & """")
                                 Process.Start(New ProcessStartInfo("xdotool", strArgs) With {.UseShellExecute = False}).WaitForExit()
                                 i += 1
                             End Sub
        tmr.Start()
        Application.Run(ctx)
        tmr.Dispose()
    End Sub
End Module

<Collection("Database")>
Public Class OutsideDatabaseTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Fx.ConfigureStation(New String("0"c, 120))
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pUserAdmin = True
        ' The program runs from its own folder, where it keeps "Data Collector" and the files
        ' its relative paths name.
        Environment.CurrentDirectory = Application.StartupPath
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fx.RemoveStation()
    End Sub

    ''' <summary>
    ''' File > Data Collector > Export writes the database's items to Stock.sdf and an empty
    ''' Inventory.sdf; a collector's counted Inventory.sdf put back under Import\PDA1 is read by
    ''' File > Data Collector > Import into an inventory and then deleted.
    ''' </summary>
    <Fact>
    Public Sub DataCollectorExportWritesTheItemsAndImportReadsACountBack()
        Execute("INSERT INTO Stock (ProdNumber, ProdName, ProdBarcode, Sale, SaleCurr, Vat) VALUES (801, @p0, '5000801', 2.5, 1, 11)", "Tea O'Brien")
        Execute("INSERT INTO Items (IteNo, IteExpdate, IteWare, IteQty) VALUES (801, @p0, 1, 7)", New Date(2027, 3, 15))
        Dim dc = Path.Combine(Application.StartupPath, "Data Collector")
        If Directory.Exists(dc) Then Directory.Delete(dc, True)
        Dim menu = Alvetra.My.MyProject.Forms.MainMenu

        Dim msgs = Answering(Sub() menu.ExportToolStripMenuItem.PerformClick())
        Assert.Equal({"Export Data Complete!"}, msgs)
        Dim stock As New DataTable, items As New DataTable, price As New DataTable
        Dim sdf As New SqlCeConnection("Data Source='" & Path.Combine(dc, "Export", "Stock.sdf") & "';")
        Dim da As New SqlCeDataAdapter With {.SelectCommand = New SqlCeCommand With {.Connection = sdf, .CommandText = "SELECT Code, Description, Barcode FROM Stock WHERE Code = 801"}}
        da.Fill(stock)
        da.SelectCommand.CommandText = "SELECT Code, Quantity, WareNo FROM Items WHERE Code = 801"
        da.Fill(items)
        da.SelectCommand.CommandText = "SELECT Price FROM Stock WHERE Code = 801"
        da.Fill(price)
        Assert.Equal({801L, "Tea O'Brien", "5000801"}, stock.Rows(0).ItemArray)
        Assert.Equal(2.5D, CDec(price.Rows(0)("Price")))
        Assert.Equal(7, CInt(items.Rows(0)("Quantity")))

        Dim collector = Path.Combine(dc, "Import", "PDA1", "Inventory.sdf")
        Directory.CreateDirectory(Path.GetDirectoryName(collector))
        File.Copy(Path.Combine(dc, "Export", "Inventory.sdf"), collector)
        Dim inv As New SqlCeConnection("Data Source='" & collector & "';")
        inv.Open()
        Dim cmd As New SqlCeCommand With {.Connection = inv, .CommandText =
            "INSERT INTO InvDetails (Code, Description, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, ZoneNo, InventoryNo, StationId) " &
            "VALUES (801, 'Tea', 5, '2027-03-15', 0, 1.25, 2.5, 11, 1, 0, 1, 'PDA1')"}
        cmd.ExecuteNonQuery()
        inv.Close()

        WhenShown(Of SelectDataCollector)(Sub(f) f.btnOk.PerformClick())
        msgs = Answering(Sub() menu.ImportToolStripMenuItem.PerformClick())
        Assert.Equal({"Import Data Complete!"}, msgs)
        Dim counted = Table("SELECT Quantity, WareNo, ExpDate, Cost, Sale FROM InvDetails WHERE ProdNumber = 801")
        Assert.Equal(5D, CDec(counted.Rows(0)("Quantity")))
        Assert.Equal({1.25D, 2.5D}, {CDec(counted.Rows(0)("Cost")), CDec(counted.Rows(0)("Sale"))})
        Assert.Equal(New Date(2027, 3, 1), CDate(counted.Rows(0)("ExpDate")))
        Assert.False(File.Exists(collector))
    End Sub

    ''' <summary>
    ''' Export to the accounting package writes the period's purchases through the "Excel Files"
    ''' ODBC data source (odbc.ini from stubs/Servers) and reads them back into its grid.
    ''' </summary>
    <Fact>
    Public Sub ExportAccWritesThePurchasesThroughOdbc()
        File.Delete("C:\SoftoACC\Import\expmv001.xls")
        Execute("INSERT INTO Suppliers (SupNo, SupName) VALUES (37, 'Acme')")
        Execute("INSERT INTO ComTitle (ComNo, ComYear, ComDate, SupNo, ComCurrency, ComRef, ComTotal, ComTotalTtc, ComTotalVat, ComTotalWithVat, ComLowRate) " &
                "VALUES (5, 2026, @p0, 37, 1, 'INV-5', 100, 111, 11, 100, 1)", New Date(2026, 5, 4, 15, 30, 0))
        Using f As New ExportAcc
            f.Show()
            f.DateTimePicker1.Value = New Date(2026, 5, 1)
            f.DateTimePicker2.Value = New Date(2026, 5, 31)
            f.ckBxSales.Checked = False
            f.ckBxReceipt.Checked = False
            f.ckBxPayments.Checked = False
            Dim msgs = Answering(Sub() f.btnExport.PerformClick())
            Assert.Equal({"Finish"}, msgs)
            Assert.Equal("1 Was Found and 1 Records Exported", f.lblRecord.Text)
            Dim row = CType(f.DataGridView1.DataSource, DataTable).Rows(0)
            Assert.Equal({"40100037", "Acme", "INV-5", "PU"}, {row("ACCT_NO"), row("ACCT_NAME"), row("INV_NO"), row("TYPE")})
        End Using
        ' Not left as the last purchase, whose empty totals the Purchase form would open on.
        Execute("DELETE FROM ComTitle WHERE ComNo = 5 AND ComYear = 2026")
    End Sub

    ''' <summary>
    ''' Configure, where the display and drawer ports are chosen, saves this station's row with its
    ''' warehouse, currencies, label and production price as it read them, so that the sale form still opens after it.
    ''' </summary>
    <Fact>
    Public Sub ConfigureSaveKeepsTheWarehouseAndCurrencies()
        Dim mail = GetType(ModuleEmail).GetFields().Where(Function(x) x.Name.StartsWith("Smtp")).ToDictionary(Function(x) x, Function(x) x.GetValue(Nothing))
        Dim f As New Configure
        f.Show()
        Answering(Sub() f.btnSave.PerformClick())
        For Each kv In mail
            kv.Key.SetValue(Nothing, kv.Value)
        Next
        Dim row = Table("SELECT WareNo, CurrNo, CurrNoDefault, CurrNoAccount, BarcNo FROM Configure WHERE StationId = @p0", Module1.PcName).Rows(0)
        Assert.Equal({1, 1, 1, 1, 0}, row.ItemArray.Select(Function(v) If(v Is DBNull.Value, -1, CInt(v))))
        Assert.Equal(1, CInt(Table("SELECT SalePrice FROM ProductionConfig").Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' The forms whose fields Mono could not build (Access connections, the Shell object) are
    ''' built and finalized without ending the process, and the main menu's Load runs past the
    ''' disk check to the administrator's menus.
    ''' </summary>
    <Fact>
    Public Sub FormsMonoCouldNotBuildOpen()
        Using s As New Sale, r As New Returns, ie As New ImportExport, f1 As New Form1
        End Using
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Assert.True(ShownMainMenu().PasswordVaultToolStripMenuItem.Available)
    End Sub

    Private Shared Function ShownMainMenu() As MainMenu
        Dim menu = Alvetra.My.MyProject.Forms.MainMenu
        Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>
    ''' Backup (Online) sends this database's copy to the update server; Restore (Online) downloads
    ''' it into C:\LorrofenBackup\Download, expands it and restores it: a supplier added in between
    ''' is gone and the database is online again. An older copy beside it (no backup, from 31 December
    ''' of last year, 11:59 PM, whose listed date sorts above today's as text) is not the one taken.
    ''' </summary>
    <Fact>
    Public Sub RestoreOnlineBringsBackTheOnlineBackup()
        Dim served = Path.Combine(ServersDir, "www", "Software_Updates", "Alvetra", "backup", Module1.pDatabaseName.ToLower())
        If Directory.Exists(served) Then Directory.Delete(served, True)
        Execute("INSERT INTO Suppliers (SupNo, SupName) VALUES (3701, 'Kept')")
        Dim menu = ShownMainMenu()
        menu.BackupToolStripMenuItem.PerformClick()
        Alvetra.My.MyProject.Forms.Backup.rbtnOnline.Checked = True
        Assert.Equal("Backup Operation Complete", Answering(Sub() Alvetra.My.MyProject.Forms.Backup.btnBackup.PerformClick(), DialogResult.Yes).Last())
        Dim older = Path.Combine(served, Module1.pDatabaseName & "Old.bak.zip")
        File.WriteAllText(older, "not a backup")
        File.SetLastWriteTime(older, New Date(Date.Today.Year - 1, 12, 31, 23, 59, 0))
        Execute("INSERT INTO Suppliers (SupNo, SupName) VALUES (3702, 'Dropped')")

        menu.BackupToolStripMenuItem.PerformClick()
        Alvetra.My.MyProject.Forms.Backup.rbtnOnline.Checked = True
        Assert.Equal("Restore Operation Complete", Answering(Sub() Alvetra.My.MyProject.Forms.Backup.btnRestore.PerformClick(), DialogResult.Yes).Last())
        ' The restore ends the program (Application.Exit): the quit it leaves for the next message loop is taken here.
        Application.DoEvents()
        Assert.Equal({3701}, Table("SELECT SupNo FROM Suppliers WHERE SupNo > 3700").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
    End Sub

    ''' <summary>
    ''' Restore (Online) whose download fails restores nothing: the failure is the last message and a
    ''' supplier added since the online backup stays. The copy on the server was put there without
    ''' compressing it (its expanding fails), or the web address of an update server given by its IP
    ''' address (www.127.0.0.1) cannot be reached.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub RestoreOnlineWhoseDownloadFailsRestoresNothing(byIp As Boolean)
        Dim served = Path.Combine(ServersDir, "www", "Software_Updates", "Alvetra", "backup", Module1.pDatabaseName.ToLower())
        If Directory.Exists(served) Then Directory.Delete(served, True)
        Dim menu = ShownMainMenu()
        menu.BackupToolStripMenuItem.PerformClick()
        Alvetra.My.MyProject.Forms.Backup.rbtnOnline.Checked = True
        Assert.Equal("Backup Operation Complete", Answering(Sub() Alvetra.My.MyProject.Forms.Backup.btnBackup.PerformClick(), DialogResult.Yes).Last())
        Dim zip = Directory.GetFiles(served).Single()
        If Not byIp Then File.Copy(Path.Combine("/LorrofenBackup/Online", Path.GetFileNameWithoutExtension(zip)), zip, True)
        Execute("INSERT INTO Suppliers (SupNo, SupName) VALUES (3703, 'Added since')")

        menu.BackupToolStripMenuItem.PerformClick()
        Alvetra.My.MyProject.Forms.Backup.rbtnOnline.Checked = True
        If byIp Then Module1.pFtpDefaultAddress = "127.0.0.1"
        Try
            Assert.StartsWith(If(byIp, "Error while downloading.", "Erro while downloading."), Answering(Sub() Alvetra.My.MyProject.Forms.Backup.btnRestore.PerformClick(), DialogResult.Yes).Last())
            Application.DoEvents()
            Assert.Equal(1, Table("SELECT SupNo FROM Suppliers WHERE SupNo = 3703").Rows.Count)
        Finally
            Module1.pFtpDefaultAddress = Module1.pServerDomainName
            If Alvetra.My.MyProject.Forms.Backup.Visible Then Alvetra.My.MyProject.Forms.Backup.Close()
            Execute("DELETE FROM Suppliers WHERE SupNo = 3703")
        End Try
    End Sub

End Class

Public Class OutsideTests

    ''' <summary>
    ''' What an Export button hands to Module1.ExportDatagridToExcel reaches the file chosen in
    ''' the save dialog: the title, the visible column headers and every row's cells.
    ''' </summary>
    <Fact>
    Public Sub ExportToExcelWritesTheGridToTheChosenFile()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "alvetra-export-" & Guid.NewGuid().ToString("N"))).FullName
        Dim target = Path.Combine(folder, "Items.xlsx")
        Using f As New Form, grd As New DataGridView
            f.Controls.Add(grd)
            grd.AllowUserToAddRows = False
            grd.Columns.Add("Code", "Code")
            grd.Columns.Add("Name", "Name")
            grd.Columns.Add("Hidden", "Hidden")
            grd.Columns("Hidden").Visible = False
            grd.Rows.Add("901", "Tea, green", "x")
            grd.Rows.Add("902", "Coffee", "y")
            f.Show()
            Answering(Sub() Module1.ExportDatagridToExcel(grd, 0, target, "Items"))
        End Using
        Assert.Equal({"Items,", ",", "Code,Name", "901,""Tea, green""", "902,Coffee"}, File.ReadAllLines(target))
        ' The folder stays: Mono's next file dialog opens in it, and hangs where it is gone.
        File.Delete(target)
    End Sub

    ''' <summary>
    ''' The Godex label printer's test buttons and the warning beep reach their libraries through
    ''' the dllmap of Alvetra.exe.config and return.
    ''' </summary>
    <Fact>
    Public Sub LabelPrinterTestAndBeepRun()
        Using f As New GodexConfig
            f.Show()
            Assert.Equal({"Done"}, Answering(Sub() f.Button1.PerformClick()))
            f.Button4.PerformClick()
        End Using
        Module1.callBeepDll()
    End Sub

    ''' <summary>
    ''' The FTP Server form lists the server's folder (stubs/Servers/start.sh) read by its fixed
    ''' columns: folders by name, files with their size, a backup of 2.5 GB too. A file picked at
    ''' the top of the tree is linked by its name, without the size and date shown beside it.
    ''' </summary>
    <Fact>
    Public Sub FtpServerFormListsTheServerFolder()
        Dim folder = Path.Combine(ServersDir, "www", "Software_Updates")
        Directory.CreateDirectory(Path.Combine(folder, "Alvetra"))
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "twelve bytes")
        ' A sparse file: its size is listed, no disk is used.
        Dim big = Path.Combine(folder, "full-backup.zip")
        Using fs As New FileStream(big, FileMode.Create)
            fs.SetLength(2684354560L)
        End Using
        Try
            Using f As New FtpServer
                f.Show()
                f.btnView.PerformClick()
                Dim nodes = f.WebsiteTree.Nodes.Cast(Of TreeNode)().ToDictionary(Function(n) n.Name, Function(n) n.Text)
                Assert.Equal("Alvetra", nodes("Alvetra"))
                Assert.StartsWith("notes.txt          12 Bytes", nodes("notes.txt"))
                Assert.StartsWith("full-backup.zip          " & 2.5D.ToString("n2") & " GB", nodes("full-backup.zip"))
                f.WebsiteTree.SelectedNode = f.WebsiteTree.Nodes("notes.txt")
                Assert.EndsWith("/Software_Updates/notes.txt", f.txtLink.Text)
            End Using
        Finally
            File.Delete(big)
        End Try
    End Sub

    ''' <summary>An announcement sent with the program's mail settings reaches the SMTP server.</summary>
    <Fact>
    Public Sub SendEmailReachesTheMailServer()
        Dim subject = "Announcement " & Guid.NewGuid().ToString("N")
        Dim sent As Boolean, err As String = ""
        ' The program's own mail settings (a main menu's Load blanks them where the database has none).
        ModuleEmail.SmtpServerHost = "mail.mailer.example" : ModuleEmail.SmtpServerPort = "25"
        ModuleEmail.SmtpEmailAddress = "software@mailer.example" : ModuleEmail.SmtpEmailName = "Alvetra"
        ModuleEmail.SendEmail("client@example.com", "", subject, "<b>Open on Sunday</b>", New List(Of String), sent, err, False)
        Assert.True(sent, err)
        Dim mail = Directory.GetFiles(Path.Combine(ServersDir, "mail", "new")).Select(AddressOf File.ReadAllText).Single(Function(m) m.Contains(subject))
        Assert.Contains("<b>Open on Sunday</b>", mail)
    End Sub

    ''' <summary>
    ''' The mail server's side of a POP3 connection, played by the test as nothing serves POP3 here:
    ''' each command written gets the next reply after what is still unread, read a packet at a time.
    ''' </summary>
    Private Class MailServerSide
        Inherits Stream
        Private ReadOnly Replies As Queue(Of String)
        Private Pending As New MemoryStream

        Public Sub New(ParamArray replies() As String)
            Me.Replies = New Queue(Of String)(replies)
        End Sub

        Public Overrides Function Read(buffer() As Byte, offset As Integer, count As Integer) As Integer
            Return Pending.Read(buffer, offset, Math.Min(count, 1024))
        End Function

        Public Overrides Sub Write(buffer() As Byte, offset As Integer, count As Integer)
            If Replies.Count = 0 Then Return
            Dim rest = New Byte(CInt(Pending.Length - Pending.Position) - 1) {}
            Pending.Read(rest, 0, rest.Length)
            Pending = New MemoryStream(rest.Concat(Text.Encoding.ASCII.GetBytes(Replies.Dequeue())).ToArray())
        End Sub

        Public Overrides ReadOnly Property CanRead As Boolean = True
        Public Overrides ReadOnly Property CanWrite As Boolean = True
        Public Overrides ReadOnly Property CanSeek As Boolean = False
        Public Overrides ReadOnly Property Length As Long = 0
        Public Overrides Property Position As Long
        Public Overrides Sub Flush()
        End Sub
        Public Overrides Function Seek(offset As Long, origin As SeekOrigin) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Sub SetLength(value As Long)
        End Sub
    End Class

    ''' <summary>A POP3 reader connected, past the greeting, to the server side given by its replies to the commands.</summary>
    Private Shared Function Pop3Connected(ParamArray replies() As String) As POP3
        Dim p As New POP3, server As New MailServerSide(replies)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(POP3).GetField("POP3Stream", flags).SetValue(p, server)
        GetType(POP3).GetField("inStream", flags).SetValue(p, New StreamReader(server))
        Return p
    End Function

    ''' <summary>
    ''' A message whose connection the server closes before its closing dot: the read of its first
    ''' lines, and of the whole of it, ends with an error instead of reading on without end.
    ''' </summary>
    <Fact>
    Public Sub Pop3MessageCutOffEndsWithAnError()
        For Each whole In {False, True}
            Dim p = Pop3Connected("+OK" & vbCrLf & "Subject: Meeting" & vbCrLf)
            Dim err As String = ""
            Dim read = Threading.Tasks.Task.Run(Function() If(whole, p.GetMailMessage(1, err), p.GetMailTopLinesMessage(1, 2, err)))
            Assert.True(read.Wait(10000), "still reading")
            Assert.Equal("No Email was Retrived", read.Result)
            Assert.NotEqual("", err)
        Next
    End Sub

    ''' <summary>
    ''' A message read as text up to its attachment is still read to its closing dot, so the next
    ''' command, the delete, gets its own reply.
    ''' </summary>
    <Fact>
    Public Sub Pop3MessageReadToItsAttachmentLeavesTheNextReplyWhole()
        Dim attachment = String.Join(vbCrLf, Enumerable.Repeat(New String("A"c, 76), 300))
        Dim p = Pop3Connected("+OK" & vbCrLf & "Subject: Invoice" & vbCrLf & vbCrLf & "See the file." & vbCrLf & "Content-Type: application/pdf" & vbCrLf & attachment & vbCrLf & "." & vbCrLf,
                              "+OK message 1 deleted" & vbCrLf)
        Assert.Equal("Subject: Invoice" & vbCrLf & vbCrLf & "See the file." & vbCrLf, p.GetMailMessageToString(1))
        Dim err As String = ""
        Assert.True(p.MarkForDelete(1, err), err)
    End Sub

    ''' <summary>
    ''' A calendar mail, as the message read returns it, whose sender and recipients are bare
    ''' addresses, with the subject before the recipients, or a recipient on a folded line and a
    ''' copy: every field is read and no error comes back.
    ''' </summary>
    <Fact>
    Public Sub Pop3CalendarMailWithBareAddressesIsReadWhole()
        For Each toHeader In {"To: c@d.e", "To: Ann <c@d.e>," & vbCrLf & vbTab & "f@g.h" & vbCrLf & "CC: <k@l.m>"}
            Dim msg = String.Join(vbCrLf, "From: a@b.c", "Subject: Meeting", toHeader, "Content-Type: text/calendar", "",
                                  "BEGIN:VEVENT", "DTSTART:20240105T100000", "DTEND:20240105T110000", "LOCATION:Room 1", "END:VEVENT") & vbCrLf
            Dim err As String = ""
            Dim cal = POP3.ParseCalendarRecord(msg, err)
            Assert.Equal("", err)
            Assert.Equal("a@b.c", cal.organizerEmail)
            Assert.Equal(If(toHeader.Contains("f@g.h"), "c@d.e,f@g.h,k@l.m", "c@d.e"), cal.attendee)
            Assert.StartsWith("Room 1", cal.location)
            Assert.Equal(#1/5/2024 10:00:00 AM#, cal.StartDatetime)
        Next
    End Sub

End Class
