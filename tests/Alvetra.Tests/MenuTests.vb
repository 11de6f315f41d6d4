Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The main menu on the fresh database of the shared fixture: its items open their forms, the
''' log-off leaves no permission until the next login, and the working year decides what the
''' delivery notes list shows. Needs a display.
''' </summary>
<Collection("Database")>
Public Class MenuTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Fx.ConfigureStation(New String("0"c, 120))
        Module1.pCurrentSecurity = Forms.Security.strDefaultSecurity
        Module1.pCurrentUser = "1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fx.RemoveStation()
    End Sub

    Private Shared ReadOnly Property Forms As Alvetra.My.MyProject.MyForms
        Get
            Return Alvetra.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function Run(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>A project of today, at the address and of the priority and country given.</summary>
    Private Shared Sub NewProject(no As Integer, name As String, Optional address As String = "", Optional priority As Integer = 0, Optional country As Integer = 0)
        Run("INSERT INTO tbProjects (ProjNo, ProjName, Address, TypeNo, ClassNo, SpaceM2, nbrUnits, nbrFloors, nbrBlocks, nbrBasement, nbrStore, nbrPark, StartDate, FinishDate, DeadLineDate, PriorityNo, CountryNo) " &
            "VALUES (@p0, @p1, @p2, 0, 0, 1, 1, 1, 1, 0, 0, 0, @p3, @p3, @p3, @p4, @p5)", no, name, address, Date.Today, priority, country)
    End Sub

    <Fact>
    Public Sub LogOffLeavesNoPermissionUntilTheNextLogin()
        Dim menu = Forms.MainMenu
        Assert.True(menu.ResetUserSecurity("", "", True))
        Assert.Equal(New String("0"c, Forms.Security.strDefaultSecurity.Length), Module1.pCurrentSecurity)
        Assert.False(Module1.pUserAdmin)
        Assert.False(menu.PreviousBalanceToolStripMenuItem.Enabled)
        Assert.False(menu.AccountingToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub WorkingYearDecidesTheDeliveryNotesListed()
        For Each n In {New Object() {2029, "Nadim", "2029-03-01"}, New Object() {2030, "Rania", "2030-05-01"}}
            Run("INSERT INTO DeliveryNoteTitle (DeliveryNoteNo, DeliveryNoteYear, ClientName, ClientNo, DeliveryNoteCurrency, DeliveryNoteDate, " &
                "DeliveryNoteGlobalDisc, DeliveryNoteLowRate, DeliveryNoteTotalTtc, DeliveryNoteTotalVat, EmpNo) VALUES (1, @p0, @p1, 1, 1, @p2, 0, 1, 10, 0, 1)",
                n(0), n(1), CDate(n(2)))
        Next
        Dim menu = Forms.MainMenu
        Dim year = menu.nupYears.Value
        For Each y In {New Object() {2029, "Nadim"}, New Object() {2030, "Rania"}}
            menu.nupYears.Value = y(0)
            Dim dn = Forms.DeliveryNote
            dn.Show()
            Assert.Equal(y(1), dn.txtClientName.Text)
            Assert.Equal(CStr(y(0)), dn.txtDeliveryNoteYear.Text)
            dn.Close()
        Next
        menu.nupYears.Value = year
    End Sub

    ''' <summary>
    ''' The clinic's (BelbeNor) Follow up screen lays out its remarks grid with the days column
    ''' hidden (its width was set to 0, below the column's minimum, which threw).
    ''' </summary>
    <Fact>
    Public Sub ClinicFollowupLaysOutItsRemarksWithoutTheDays()
        Dim errs As New List(Of String)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errs.Add(e.Exception.ToString())
        AddHandler Application.ThreadException, onError
        Module1.pBelbeNor = True
        Try
            Dim f = Forms.Followup
            f.Show()
            Application.DoEvents()
            f.ResizeForm()
            Assert.False(f.grdRemarks.Columns("Days").Visible)
            f.Close()
        Finally
            Module1.pBelbeNor = False
            RemoveHandler Application.ThreadException, onError
        End Try
        Assert.True(errs.Count = 0, String.Join(vbLf, errs))
    End Sub

    ''' <summary>
    ''' Attendance > Time Report shows the first employee's punches of this month: the day, the
    ''' date, the start and end times, the hidden key, employee and hours, and the note column.
    ''' </summary>
    <Fact>
    Public Sub TimeReportShowsTheMonthsPunches()
        Dim emp = Run("SELECT MIN(EmpNo) FROM Employees").Rows(0)(0)
        If IsDBNull(emp) Then
            emp = 9701
            Run("INSERT INTO Employees (EmpNo, EmpName) VALUES (9701, N'Time Card')")
        End If
        Dim start = Date.Today.AddHours(8)
        Run("INSERT INTO EmpTime (EmpNo, StartTime, EndTime) VALUES (@p0, @p1, @p2)", emp, start, start.AddHours(9))
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.TimeReportToolStripMenuItem.PerformClick()
            Dim grd = Forms.TimeManage.grdEmpTime
            Assert.Equal(8, grd.Columns.Count)
            Assert.Contains(grd.Rows.Cast(Of DataGridViewRow)(), Function(r) CDate(r.Cells("StartTime").Value) = start)
            Assert.False(grd.Columns("EmpNo").Visible)
            Forms.TimeManage.Close()
        Finally
            Run("DELETE FROM EmpTime WHERE EmpNo = @p0 AND StartTime = @p1", emp, start)
        End Try
    End Sub

    ''' <summary>
    ''' Projects from its side button shows the last project with the priority and country it was
    ''' saved with.
    ''' </summary>
    <Fact>
    Public Sub ProjectShowsItsPriorityAndCountry()
        Run("INSERT INTO ProjectPriority (PriorityNo, PriorityName) VALUES (9801, N'Urgent 9801')")
        Run("INSERT INTO Countries (CountNo, CountName, CurrNo) VALUES (9801, N'Country 9801', 1)")
        NewProject(9801, "Tower 9801", "Main St", 9801, 9801)
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.ToolStripBtnProject.PerformClick()
            Dim p = Forms.Projects
            Assert.Equal("Tower 9801", p.txtProjectName.Text)
            Assert.Equal("Urgent 9801", p.cboPriority.Text)
            Assert.Equal("Country 9801", p.cboCountry.Text)
            p.Close()
        Finally
            Run("DELETE FROM tbProjects WHERE ProjNo = 9801; DELETE FROM Countries WHERE CountNo = 9801; DELETE FROM ProjectPriority WHERE PriorityNo = 9801")
        End Try
    End Sub

    ''' <summary>
    ''' Moving between projects shows each one's status without asking to change it, and the Items
    ''' tab's Global view lists an estimation with its items and paints.
    ''' </summary>
    <Fact>
    Public Sub ProjectsMoveWithoutAskingAndShowTheGlobalItems()
        Run("INSERT INTO ProjectStatus (StatusNo, StatusName) VALUES (9811, N'Design'), (9812, N'Building')")
        NewProject(9811, "Cedar 9811") : NewProject(9812, "Olive 9812")
        Run("INSERT INTO ProjectStatusDetails (ProjNo, StatusNo, StatusDate, EmpNo) VALUES (9811, 9811, @p0, 1), (9812, 9812, @p0, 1)", Date.Today)
        Run("INSERT INTO EstProjTitle (InvNo, InvYear, CurrNo, ProjNo, LowRate, Total, TotalVat, InvRef, InvNote) VALUES (9812, 2026, 1, 9812, 1, 500, 55, N'E-1', N'')")
        Run("INSERT INTO EstProjDetails (Cost, InvNo, InvYear, ProdNumber, Quantity, VAT, VolNo, VolValue) VALUES (50, 9812, 2026, 0, 10, 11, 0, 1)")
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.ToolStripBtnProject.PerformClick()
            Dim p = Forms.Projects
            Assert.Empty(OutsideRun.Answering(Sub() p.btnMovePrevious.PerformClick()))
            Assert.Equal({"Cedar 9811", "Design"}, {p.txtProjectName.Text, p.cboProjectStatus.Text})
            Assert.Empty(OutsideRun.Answering(Sub() p.btnMoveNext.PerformClick()))
            Assert.Equal("Building", p.cboProjectStatus.Text)
            p.TabControl1.SelectedTab = p.TabPagePhoto
            p.rBtnGlobal.Checked = True
            p.btnViewDetails.PerformClick()
            Assert.Equal(2, p.grdDetails.RowCount)
            p.grdDetails.DrawToBitmap(New Bitmap(p.grdDetails.Width, p.grdDetails.Height), p.grdDetails.ClientRectangle)
            p.Close()
        Finally
            Run("DELETE FROM EstProjDetails WHERE InvNo = 9812; DELETE FROM EstProjTitle WHERE InvNo = 9812; DELETE FROM ProjectStatusDetails WHERE ProjNo IN (9811, 9812); " &
                "DELETE FROM tbProjects WHERE ProjNo IN (9811, 9812); DELETE FROM ProjectStatus WHERE StatusNo IN (9811, 9812)")
        End Try
    End Sub

    ''' <summary>
    ''' The Dashboard of Projects shows with its rate box emptied, a rate that neither of its queries
    ''' uses.
    ''' </summary>
    <Fact>
    Public Sub ProjectsDashboardShowsWithItsRateBoxEmptied()
        NewProject(9831, "Harbour 9831")
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.ToolStripBtnProject.PerformClick()
            Dim p = Forms.Projects
            p.TabControl1.SelectedTab = p.TabPageAnalysis
            p.txtRateAnalysis.Text = ""
            p.btnViewAnalysis.PerformClick()
            Assert.True(p.grdDashboard.Columns.Contains("Type"))
            p.Close()
        Finally
            Run("DELETE FROM tbProjects WHERE ProjNo = 9831")
        End Try
    End Sub

    ''' <summary>
    ''' On the Items tab, Search after a Filter looks through every line again, not only the filtered ones.
    ''' </summary>
    <Fact>
    Public Sub ProjectItemsSearchAfterAFilterFindsEveryLine()
        Run("INSERT INTO Stock (ProdNumber, ProdName, AvgCost, AvgCostCurr, Sale, SaleCurr) VALUES (9821, N'Saline 9821', 1, 1, 2, 1), (9822, N'Ear Drops 9822', 1, 1, 2, 1)")
        NewProject(9821, "Clinic 9821")
        Run("INSERT INTO EstProjTitle (InvNo, InvYear, CurrNo, ProjNo, LowRate, Total, TotalVat, InvRef, InvNote) VALUES (9821, 2026, 1, 9821, 1, 30, 0, N'E-2', N'')")
        Run("INSERT INTO EstProjDetails (Cost, InvNo, InvYear, ProdNumber, Quantity, VAT, VolNo, VolValue) VALUES (1, 9821, 2026, 9821, 10, 0, 0, 1), (2, 9821, 2026, 9822, 10, 0, 0, 1)")
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.ToolStripBtnProject.PerformClick()
            Dim p = Forms.Projects
            p.TabControl1.SelectedTab = p.TabPagePhoto
            p.RbtnDetails.Checked = True
            p.btnViewDetails.PerformClick()
            p.txtSearch.Text = "sal"
            Assert.Equal(1, p.grdDetails.RowCount)
            p.RbtnSearch.Checked = True
            p.txtSearch.Text = "ear"
            Assert.Equal("Ear Drops 9822", p.grdDetails.CurrentRow.Cells("Description").Value)
            p.Close()
        Finally
            Run("DELETE FROM EstProjDetails WHERE InvNo = 9821; DELETE FROM EstProjTitle WHERE InvNo = 9821; DELETE FROM tbProjects WHERE ProjNo = 9821; DELETE FROM Stock WHERE ProdNumber IN (9821, 9822)")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the first text or list box of the window titled title with value as soon as it shows,
    ''' and accepts it.
    ''' </summary>
    Private Shared Sub Answer(title As String, value As String)
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Text = title AndAlso x.Visible)
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 Dim box = f.Controls.OfType(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox)
                                 If TypeOf box Is ComboBox Then CType(box, ComboBox).SelectedIndex = CType(box, ComboBox).FindStringExact(value) Else box.Text = value
                                 If f.AcceptButton IsNot Nothing Then CType(f.AcceptButton, Button).PerformClick() Else f.Controls.OfType(Of Button)().First().PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Configuration > New Company makes a database with the program's tables and first rows and
    ''' the company's name, and the program works on it (registry "Data" too); File > Change
    ''' Company takes it back to the first database.
    ''' </summary>
    <Fact>
    Public Sub NewCompanyIsMadeAndChangeCompanyGoesBack()
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Velvolix\Alvetra\Key")
        Dim data = key.GetValue("Data")
        Dim menu = Forms.MainMenu
        Try
            OutsideRun.Answering(Sub() menu.Show())
            Answer("New Company", "Cedar 9901")
            Assert.Empty(OutsideRun.Answering(Sub() menu.NewCompanyToolStripMenuItem.PerformClick(), mine:="New Company"))
            Assert.Equal({"Cedar 9901", "Cedar 9901", "Cedar 9901"}, {Module1.pDatabaseName, CStr(key.GetValue("Data")), menu.ToolStripTxtYear.Text})
            Assert.Equal("Lebanese Pound", Run("SELECT CurrName FROM Currencys WHERE CurrNo = 1").Rows(0)(0))
            Assert.Equal(1, Run("SELECT StationId FROM Configure WHERE StationId = @p0", Module1.PcName).Rows.Count)

            ' Only Answer answers this dialog: Answering accepts a plain dialog as it shows (the first
            ' database), and Mono skips a due timer in a pass where a timer before it in its list stops.
            Answer("Change Company", SqlServerFixture.DatabaseName)
            menu.ChangeCompanyToolStripMenuItem.PerformClick()
            Assert.Equal({SqlServerFixture.DatabaseName, SqlServerFixture.DatabaseName}, {Module1.pDatabaseName, CStr(key.GetValue("Data"))})
        Finally
            If data Is Nothing Then key.DeleteValue("Data", False) Else key.SetValue("Data", data)
            Module1.ChangeConnection(Module1.pServerName, SqlServerFixture.DatabaseName, Fx.Login, Fx.Password)
            Fx.ConfigureStation(New String("0"c, 120))
        End Try
    End Sub

    ''' <summary>
    ''' File > Change Company to a database of the server without the program's tables shows the
    ''' failed read of its stations once and inserts no first row.
    ''' </summary>
    <Fact>
    Public Sub ChangeCompanyToADatabaseWithoutTheTablesShowsTheErrorOnce()
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Velvolix\Alvetra\Key")
        Dim data = key.GetValue("Data")
        Dim menu = Forms.MainMenu
        Run("CREATE DATABASE Other9904")
        Try
            OutsideRun.Answering(Sub() menu.Show())
            Answer("Change Company", "Other9904")
            Assert.StartsWith("Invalid object name 'Configure'.", OutsideRun.Answering(Sub() menu.ChangeCompanyToolStripMenuItem.PerformClick(), mine:="Change Company").Single())
        Finally
            If data Is Nothing Then key.DeleteValue("Data", False) Else key.SetValue("Data", data)
            Module1.ChangeConnection(Module1.pServerName, SqlServerFixture.DatabaseName, Fx.Login, Fx.Password)
            Fx.ConfigureStation(New String("0"c, 120))
        End Try
    End Sub

    ''' <summary>
    ''' Help > Publish and Upload puts this program on the update server, where Help > Check for
    ''' update then finds a newer version and installs nothing.
    ''' </summary>
    <Fact>
    Public Sub PublishAndUploadPutsTheProgramWhereTheUpdateCheckFindsIt()
        Dim served = IO.Path.Combine(OutsideRun.ServersDir, "www", "Software_Updates", "Alvetra", IO.Path.GetFileName(Application.ExecutablePath))
        Dim context = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim menu = Forms.MainMenu
        OutsideRun.Answering(Sub() menu.Show())
        Try
            Assert.Equal({"Upload Complete"}, OutsideRun.Answering(Sub() menu.PublishAndUploadToolStripMenuItem.PerformClick()))
            Assert.Equal(IO.File.ReadAllBytes(Application.ExecutablePath), IO.File.ReadAllBytes(served))
            Dim msgs = OutsideRun.Answering(Sub()
                                                menu.CheckForUpdateToolStripMenuItem.PerformClick()
                                                While Not menu.CheckForUpdateToolStripMenuItem.Enabled
                                                    Application.DoEvents()
                                                End While
                                            End Sub)
            Assert.Contains("A new version", String.Join("", msgs))
            Assert.Contains("A new version", menu.Text)
            Assert.False(IO.File.Exists(Application.ExecutablePath & ".old"))
        Finally
            IO.File.Delete(served)
            Threading.SynchronizationContext.SetSynchronizationContext(context)
        End Try
    End Sub

    ''' <summary>
    ''' While the main menu is open, SynchTimer has the worker ask the website (registry "Address")
    ''' to take this database's stock again every few ticks.
    ''' </summary>
    <Fact>
    Public Sub SynchTimerHasTheWebsiteTakeTheStock()
        Dim www = IO.Path.Combine(OutsideRun.ServersDir, "www")
        IO.File.WriteAllText(IO.Path.Combine(www, "UpdateStock"), "")
        Dim log = IO.Path.Combine(OutsideRun.ServersDir, "http.log")
        Dim asked = Function() IO.File.ReadAllLines(log).Count(Function(l) l.Contains("GET /UpdateStock?Database=MyDB "))
        Dim before = asked()
        ' The worker reports back through the context of the thread that starts it, as in the
        ' program (Application.Run gives it the forms' one), not through the test runner's, which
        ' would move the later tests to another thread.
        Dim context = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim menu = Forms.MainMenu
        OutsideRun.Answering(Sub() menu.Show())
        Module1.pUpdateAddress = "www.appserver.example"
        menu.SynchTimer.Stop()
        menu.SynchTimer.Interval = 50
        menu.SynchTimer.Start()
        Try
            Dim t = Now.AddSeconds(10)
            While asked() = before AndAlso Now < t
                Application.DoEvents()
            End While
            Assert.True(asked() > before)
        Finally
            menu.SynchTimer.Stop()
            While menu.BWorkerUpdate.IsBusy
                Application.DoEvents()
            End While
            menu.SynchTimer.Interval = 60000
            menu.SynchTimer.Start()
            Module1.pUpdateAddress = Nothing
            Threading.SynchronizationContext.SetSynchronizationContext(context)
        End Try
    End Sub

    ''' <summary>
    ''' Help > Update Data has the website (registry "Address", here with a trailing slash) take
    ''' this database's suppliers, stock and sales: each answers (stubs/Servers), no failure shows.
    ''' </summary>
    <Fact>
    Public Sub UpdateDataIsAnsweredForSuppliersStockAndSales()
        Dim menu = Forms.MainMenu
        OutsideRun.Answering(Sub() menu.Show())
        Module1.pUpdateAddress = "www.appserver.example/"
        Try
            Assert.Empty(OutsideRun.Answering(Sub() menu.UpdateDataToolStripMenuItem.PerformClick()))
        Finally
            Module1.pUpdateAddress = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The check buttons of Software Maintenance write their query into the T-SQL box and show
    ''' what it finds: a lot below zero, stock that differs from its documents, cost not below
    ''' price (in the sale's currency), the item with most lots, and a table's columns.
    ''' </summary>
    <Fact>
    Public Sub MaintenanceChecksShowTheRowsTheyLookFor()
        Run("INSERT INTO Stock (ProdNumber, ProdName, AvgCost, AvgCostCurr, Sale, SaleCurr) VALUES (9901, N'Aspirin', 3, 1, 5, 1), (9902, N'Bandage', 6, 1, 5, 1)")
        Run("INSERT INTO Items (IteNo, IteExpdate, IteWare, IteSiz, IteCol, IteQty) VALUES (9901, '2027-01-01', 1, 1, 1, 4), (9901, '2028-01-01', 1, 1, 1, -2), " &
            "(9901, '2029-01-01', 1, 1, 1, 1), (9901, '2030-01-01', 1, 1, 1, 1), (9901, '2031-01-01', 1, 1, 1, 1), (9902, NULL, 1, 1, 1, 9)")
        Run("INSERT INTO ComDetails (ComNo, ComYear, ProdNumber, Quantity, WareNo, Siz, Col) VALUES (9901, 2026, 9902, 9, 1, 1, 1)")
        Try
            Using f As New Form1
                f.Show()
                Dim rows = Function(b As Button)
                               f.TabControl1.SelectedTab = f.TabMain
                               b.PerformClick()
                               Return CType(f.grdResult.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToList()
                           End Function
                Assert.Equal({"9901 Aspirin"}, rows(f.btnQtyLessthan0).Where(Function(r) r.StartsWith("990")))
                Assert.Equal({"9901 Aspirin"}, rows(f.btnDiffQty).Where(Function(r) r.StartsWith("990")))
                Assert.Equal({"9902 Bandage"}, rows(f.btnDiffCostSalePrice).Where(Function(r) r.StartsWith("990")))
                Assert.Equal("9901 Aspirin", rows(f.btnSelectMaxRowsItems).First())
                f.grdTables.CurrentCell = f.grdTables.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TableName").Value) = "Items").Cells(0)
                Assert.Contains("7 IteQty", rows(f.btnDescribeTable))
            End Using
        Finally
            Run("DELETE FROM Items WHERE IteNo IN (9901, 9902); DELETE FROM Stock WHERE ProdNumber IN (9901, 9902); DELETE FROM ComDetails WHERE ComNo = 9901")
        End Try
    End Sub

    ''' <summary>
    ''' After a result, the T-SQL box stays above its grid on the Result tab and goes back to its place
    ''' on the main tab, so the next statement can be typed.
    ''' </summary>
    <Fact>
    Public Sub TSqlBoxStaysReachableAfterAResult()
        Using f As New Form1
            f.Show()
            Dim bounds = f.txtSQL.Bounds
            f.txtSQL.Text = "SELECT 1 AS One"
            f.btnExecuteSQL.PerformClick()
            Assert.Equal(New Rectangle(1, 1, bounds.Width, bounds.Height - 70), f.txtSQL.Bounds)
            Assert.Equal(f.txtSQL.Bottom + 2, f.grdResult.Top)
            f.TabControl1.SelectedTab = f.TabMain
            Assert.Equal(bounds, f.txtSQL.Bounds)
        End Using
    End Sub

    ''' <summary>
    ''' The columns follow the table selected in the tables list, and Add Timestamp gives that
    ''' table the columns the synchronisation compares.
    ''' </summary>
    <Fact>
    Public Sub AddTimestampGivesTheSelectedTableTheSyncColumns()
        Run("CREATE TABLE SynchTest9901 (Id int NOT NULL)")
        Using f As New Form1
            f.Show()
            f.grdTables.CurrentCell = f.grdTables.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TableName").Value) = "SynchTest9901").Cells(0)
            f.grdTables.Refresh()
            Application.DoEvents()
            Dim columns = Function() CType(f.grdColumns.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Column Name")))
            Assert.Equal({"Id"}, columns())
            Assert.Equal({"Command completed successfully."}, OutsideRun.Answering(Sub() f.btnAddTimestamp.PerformClick()))
            Assert.Equal({"Id", "TsPrimary", "TsForeign"}, columns())
        End Using
    End Sub

    ''' <summary>
    ''' Synchronise copies a ticked table to another database, 300 rows a run: a second run keeps
    ''' the rows the first one copied and brings the rest.
    ''' </summary>
    <Fact>
    Public Sub SynchroniseKeepsTheCopiedRowsAndBringsTheRest()
        Run("CREATE DATABASE SynchTarget9903")
        Run("CREATE TABLE SynchTest9903 (Id int NOT NULL)")
        Using conn As New SqlConnection(Fx.ConnectionString("SynchTarget9903"))
            conn.Open()
            Call New SqlCommand("CREATE TABLE SynchTest9903 (Id int NOT NULL)", conn).ExecuteNonQuery()
        End Using
        Run(String.Join("; ", Enumerable.Range(1, 350).Select(Function(n) "INSERT INTO SynchTest9903 (Id) VALUES (" & n & ")")))
        Using f As New Form1
            f.Show()
            f.TabControl1.SelectedTab = f.TabPage2
            Dim servers As New DataTable
            servers.Columns.Add("ServerName") : servers.Columns.Add("DataSource")
            servers.Rows.Add("Local9903", "127.0.0.1," & Fx.Port)
            For Each cbo In {f.cboFromServer, f.cboToServer}
                cbo.DataSource = servers.Copy()
                cbo.DisplayMember = "ServerName" : cbo.ValueMember = "DataSource"
            Next
            f.txtUserName.Text = Fx.Login : f.txtPassword.Text = Fx.Password
            f.btnShowFromDatabase.PerformClick()
            f.btnShowToDatabase.PerformClick()
            f.cboFromDatabase.SelectedValue = SqlServerFixture.DatabaseName
            f.cboToDatabase.SelectedValue = "SynchTarget9903"
            f.btnShowTables.PerformClick()
            Dim target = Function() CInt(Run("SELECT COUNT(*) FROM SynchTarget9903.dbo.SynchTest9903").Rows(0)(0))
            f.grdTables2.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TableName").Value) = "SynchTest9903").Cells("Select").Value = True
            Try
                Assert.Empty(OutsideRun.Answering(Sub() f.btnSynch.PerformClick()))
                Assert.Equal(300, target())
                Assert.Empty(OutsideRun.Answering(Sub() f.btnSynch.PerformClick()))
                Assert.Equal(350, target())
            Finally
                Run("DROP TABLE SynchTest9903")
            End Try
        End Using
    End Sub

#Region "SyncAll: stations and head office"

    ''' <summary>
    ''' Station9910: a database of this server with the program's tables, views and first rows (made
    ''' once, as New Company makes a company), kept behind warehouse 9910.
    ''' </summary>
    Private Sub Station()
        If Run("SELECT name FROM sys.databases WHERE name = 'Station9910'").Rows.Count <> 0 Then Exit Sub
        Run("CREATE DATABASE Station9910")
        Dim asm = GetType(SyncAll).Assembly
        For Each script In asm.GetManifestResourceNames().Where(Function(n) n.StartsWith("Alvetra.Database.")).OrderBy(Function(n) n, StringComparer.Ordinal)
            Using sr As New IO.StreamReader(asm.GetManifestResourceStream(script))
                For Each batch In Text.RegularExpressions.Regex.Split(sr.ReadToEnd(), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase).Where(Function(b) b.Trim() <> "")
                    OnStation(batch)
                Next
            End Using
        Next
    End Sub

    Private Sub OnStation(sql As String)
        Using conn As New SqlConnection(Fx.ConnectionString("Station9910"))
            conn.Open()
            Call New SqlCommand(sql, conn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the SyncAll routine named with warehouse 9910 connected (its server this one, as
    ''' sys.servers names it; its database Station9910) and SynchConfig holding only the table given,
    ''' imported and exported. objConn2, with which the routines try the server and which nothing in
    ''' the program connects, is the test server unless reach is False. Gives the form's error log;
    ''' the station prefix the routines leave in pSvrDbo is taken away again.
    ''' </summary>
    Private Function Sync(routine As String, Optional table As String = Nothing, Optional reach As Boolean = True) As String
        Dim config = Run("SELECT TableName, ImportData, ExportData FROM SynchConfig")
        Dim conn2 = Module1.objConn2.ConnectionString, svrDbo = Module1.pSvrDbo
        Run("DELETE FROM SynchConfig; INSERT INTO Warehouse (WareNo, WareName, Connected, ServerName, DatabaseName) VALUES (9910, 'Station 9910', 1, @p0, 'Station9910')",
            Run("SELECT name FROM sys.servers WHERE server_id = 0").Rows(0)(0))
        If table IsNot Nothing Then Run("INSERT INTO SynchConfig (TableName, ImportData, ExportData) VALUES (@p0, 1, 1)", table)
        If reach Then Module1.objConn2.ConnectionString = Fx.ConnectionString()
        Try
            Using f As New SyncAll
                OutsideRun.Answering(Sub() f.Show())
                Assert.Empty(OutsideRun.Answering(Sub() GetType(SyncAll).GetMethod(routine, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)))
                Return f.txtErrors.Text
            End Using
        Finally
            Module1.objConn2.ConnectionString = conn2
            Module1.pSvrDbo = svrDbo
            Run("DELETE FROM Warehouse WHERE WareNo = 9910; DELETE FROM SynchConfig")
            For Each r As DataRow In config.Rows
                Run("INSERT INTO SynchConfig (TableName, ImportData, ExportData) VALUES (@p0, @p1, @p2)", r.ItemArray)
            Next
        End Try
    End Function

    ''' <summary>A station's run brings the rows of the tables its settings export from the server of each connected warehouse.</summary>
    <Fact>
    Public Sub SyncPosBringsTheExportedTablesRows()
        Station()
        Run("CREATE TABLE SyncPos9911 (Id int, Ts rowversion, TsPos bigint)")
        OnStation("CREATE TABLE SyncPos9911 (Id int, Ts rowversion, TsPos bigint); INSERT INTO SyncPos9911 (Id) VALUES (1); INSERT INTO SyncPos9911 (Id) VALUES (2)")
        Try
            Dim rows = Function() Run("SELECT Id, CONVERT(bigint, Ts) FROM SyncPos9911 ORDER BY Id").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)).ToArray()
            Assert.Equal("", Sync("SyncPos", "SyncPos9911"))
            Dim brought = rows()
            Assert.Equal({"1", "2"}, brought.Select(Function(r) r.Split(":"c)(0)))
            ' A second run keeps the rows the first one brought.
            Assert.Equal("", Sync("SyncPos", "SyncPos9911"))
            Assert.Equal(brought, rows())
        Finally
            Run("DROP TABLE SyncPos9911")
            OnStation("DROP TABLE SyncPos9911")
        End Try
    End Sub

    ''' <summary>A server that cannot be opened (objConn2 as the program leaves it) is logged and skipped.</summary>
    <Fact>
    Public Sub SyncPosLogsAServerItCannotOpen()
        Station()
        Assert.StartsWith("No Connection With ", Sync("SyncPos", reach:=False))
    End Sub

    ''' <summary>Head office brings from each connected warehouse's server the rows of that warehouse in the tables its settings import.</summary>
    <Fact>
    Public Sub SyncHQByWareNoBringsEachWarehousesRows()
        Station()
        Run("CREATE TABLE SyncWare9912 (Id int, WareNo int, Ts rowversion, TsPos bigint)")
        OnStation("CREATE TABLE SyncWare9912 (Id int, WareNo int, Ts rowversion, TsPos bigint); " &
                  "INSERT INTO SyncWare9912 (Id, WareNo) VALUES (1, 9910); INSERT INTO SyncWare9912 (Id, WareNo) VALUES (2, 9910); INSERT INTO SyncWare9912 (Id, WareNo) VALUES (3, 5)")
        Try
            Assert.Equal("", Sync("SyncHQByWareNo", "SyncWare9912"))
            Assert.Equal({1, 2}, Run("SELECT Id FROM SyncWare9912 ORDER BY Id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Finally
            Run("DROP TABLE SyncWare9912")
            OnStation("DROP TABLE SyncWare9912")
        End Try
    End Sub

    ''' <summary>Head office brings each connected station's new sale under its own next number of that year.</summary>
    <Fact>
    Public Sub SyncHQWithSaleBringsTheStationsSales()
        Station()
        OnStation("INSERT INTO BillTitle (BillNo, BillYear, BillDate, ClientNo, BillRef, BillTotal) VALUES (5, 1988, '1988-03-01', 1, 'POS9913', 10); " &
                  "INSERT INTO BillDetails (BillNo, BillYear, Id, BillType, ProdNumber, Quantity, Sale, WareNo, StationId) VALUES (5, 1988, 1, 'Sale', 9913, 2, 5, 1, 'POS1'); " &
                  "INSERT INTO BillSettl (BillNo, BillYear, [Type], Amount, CurrNo, Rate) VALUES (5, 1988, 1, 10, 1, 1)")
        Try
            Assert.Equal("", Sync("SyncHQWithSale"))
            Assert.Equal("POS9913", Run("SELECT BillRef FROM BillTitle WHERE BillNo = 1 AND BillYear = 1988").Rows(0)(0))
            Assert.Equal(2D, CDec(Run("SELECT Quantity FROM BillDetails WHERE BillNo = 1 AND BillYear = 1988 AND ProdNumber = 9913").Rows(0)(0)))
        Finally
            Dim sql = "DELETE FROM BillTitle WHERE BillYear = 1988; DELETE FROM BillDetails WHERE BillYear = 1988; DELETE FROM BillSettl WHERE BillYear = 1988"
            OnStation(sql)
            Run(sql & "; DELETE FROM ImportSalesTemp WHERE BillYear = 1988")
        End Try
    End Sub

    ''' <summary>A station brings the transfers another connected server sent to its warehouse, under its own next number of that year.</summary>
    <Fact>
    Public Sub SynchHQPosTransferBringsTheTransfersSentHere()
        Station()
        OnStation("INSERT INTO TrsTitle (TrsNo, TrsYear, TrsDate, WareNo1, WareNo2, Sent, TrsRef) VALUES (5, 1988, '1988-03-01', 9910, 1, 1, 'POS9914'); " &
                  "INSERT INTO TrsDetails (TrsNo, TrsYear, Id, TrsType, ProdNumber, Quantity, WareNo) VALUES (5, 1988, 1, 'Out', 9914, 3, 1)")
        Try
            Assert.Equal("", Sync("SynchHQPosTransfer"))
            Assert.Equal("POS9914", Run("SELECT TrsRef FROM TrsTitle WHERE TrsNo = 1 AND TrsYear = 1988").Rows(0)(0))
            Assert.Equal(3D, CDec(Run("SELECT Quantity FROM TrsDetails WHERE TrsNo = 1 AND TrsYear = 1988 AND ProdNumber = 9914").Rows(0)(0)))
        Finally
            Dim sql = "DELETE FROM TrsTitle WHERE TrsYear = 1988; DELETE FROM TrsDetails WHERE TrsYear = 1988"
            OnStation(sql)
            Run(sql & "; DELETE FROM ImportTrsTemp WHERE TrsYear = 1988")
        End Try
    End Sub

    ''' <summary>
    ''' Runs act with the program on a SQL Server replacement of its own, where the logins the
    ''' synchronisations use (the program's, SyncAll's sync_user and Form1's DbUser) have the password
    ''' the code gives them, head office is database Hq9620, and warehouses 9621 and 9622 (connected)
    ''' are the linked servers and databases Ware9621 and Ware9622 of that same server. Each database
    ''' has Sync9620 (Id, timestamp TsPrimary, TsForeign) and SynchConfig imports the tables given.
    ''' </summary>
    Private Sub OnOwnServer(act As Action, ParamArray tables() As String)
        Dim root = SqlServerFixture.RepoRoot()
        OwnPort = SqlServerFixture.FreePort()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-own-" & Guid.NewGuid().ToString("N"))
        Using srv = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe") & """ --port " & OwnPort &
                                  " --data """ & dir & """ --login alvetra_test=YOUR_PASSWORD --login sync_user=YOUR_PASSWORD --login DbUser=YOUR_PASSWORD --linked Ware9621 --linked Ware9622 --parent " &
                                  Process.GetCurrentProcess().Id) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath})
            Try
                Assert.StartsWith("listening", srv.StandardOutput.ReadLine())
                For Each db In {"Hq9620", "Ware9621", "Ware9622"}
                    OnOwn("master", "CREATE DATABASE " & db)
                    OnOwn(db, "CREATE TABLE Sync9620 (Id int, TsPrimary timestamp NOT NULL, TsForeign varbinary(max) NULL)")
                Next
                OnOwn("Hq9620", "CREATE TABLE Warehouse (WareNo int NOT NULL, WareName nvarchar(250) NULL, Connected bit NULL, DatabaseName nvarchar(250) NULL, ServerName nvarchar(250) NULL); " &
                      "CREATE TABLE SynchConfig (TableName nvarchar(128) NOT NULL, ImportData bit NULL, ExportData bit NULL); CREATE TABLE SynchTsTemp (TsPrimary bigint NOT NULL); " &
                      "INSERT INTO Warehouse VALUES (9621, 'Ware 9621', 1, 'Ware9621', 'Ware9621'); INSERT INTO Warehouse VALUES (9622, 'Ware 9622', 1, 'Ware9622', 'Ware9622'); " &
                      String.Concat(tables.Select(Function(t) "INSERT INTO SynchConfig VALUES ('" & t & "', 1, 0); ")))
                Module1.ChangeConnection("127.0.0.1," & OwnPort, "Hq9620", "alvetra_test", "YOUR_PASSWORD")
                act()
            Finally
                Module1.objConn.Close()
                Module1.ChangeConnection("127.0.0.1," & Fx.Port, SqlServerFixture.DatabaseName, Fx.Login, Fx.Password)
                SqlConnection.ClearAllPools()
                srv.Kill()
                srv.WaitForExit(5000)
                IO.Directory.Delete(dir, True)
            End Try
        End Using
    End Sub

    Private OwnPort As Integer

    Private Function OnOwn(db As String, sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, "Data Source=127.0.0.1," & OwnPort & ";Initial Catalog='" & db & "';User ID=alvetra_test; Password=YOUR_PASSWORD;")
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Head office's Start (SyncAll) or Synch Data (Form1) once: the log's lines, or the messages.
    ''' </summary>
    Private Shared Function SyncDataRun(form As Type) As String
        Using f = CType(Activator.CreateInstance(form), Form)
            If form Is GetType(SyncAll) Then
                OutsideRun.Answering(Sub() f.Show())
                CType(f, SyncAll).btnClose.Tag = 1
                Assert.Empty(OutsideRun.Answering(Sub() form.GetMethod("SynchronizeData", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)))
                Return String.Join(vbLf, CType(f, SyncAll).ListViewDone.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            End If
            Return String.Join(vbLf, OutsideRun.Answering(Sub() form.GetMethod("btnSynchData_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})))
        End Using
    End Function

    ''' <summary>
    ''' A table no warehouse filter limits, brought from two warehouses, keeps the copies of both
    ''' (the second warehouse's pass deleted the first one's) and the row made here; a row gone at
    ''' its warehouse goes on the next run.
    ''' </summary>
    <Theory>
    <InlineData(GetType(SyncAll))>
    <InlineData(GetType(Form1))>
    Public Sub SyncDataKeepsTheOtherWarehousesCopies(form As Type)
        OnOwnServer(Sub()
                        OnOwn("Ware9621", "INSERT INTO Sync9620 (Id) VALUES (1); INSERT INTO Sync9620 (Id) VALUES (2)")
                        ' Past Ware9621's timestamps, as another database's would be.
                        OnOwn("Ware9622", "INSERT INTO Sync9620 (Id) VALUES (3); INSERT INTO Sync9620 (Id) VALUES (4); UPDATE Sync9620 SET Id = Id")
                        OnOwn("Hq9620", "INSERT INTO Sync9620 (Id) VALUES (5)")
                        Dim ids = Function() OnOwn("Hq9620", "SELECT Id FROM Sync9620 ORDER BY Id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
                        Assert.DoesNotContain("Error", SyncDataRun(form))
                        Assert.Equal({1, 2, 3, 4, 5}, ids())
                        OnOwn("Ware9621", "DELETE FROM Sync9620 WHERE Id = 1")
                        Assert.DoesNotContain("Error", SyncDataRun(form))
                        Assert.Equal({2, 3, 4, 5}, ids())
                    End Sub, "Sync9620")
    End Sub

    ''' <summary>
    ''' Start goes on to the next warehouse after every table of one failed here (the table has no
    ''' TsForeign at head office yet): that warehouse's connection was left open, and giving it the
    ''' next warehouse's ended the run.
    ''' </summary>
    <Fact>
    Public Sub SyncDataGoesOnAfterATableFailsHere()
        OnOwnServer(Sub()
                        For Each db In {"Ware9621", "Ware9622"}
                            OnOwn(db, "CREATE TABLE Tail9620 (Id int, TsPrimary timestamp NOT NULL, TsForeign varbinary(max) NULL); INSERT INTO Tail9620 (Id) VALUES (1)")
                        Next
                        OnOwn("Hq9620", "CREATE TABLE Tail9620 (Id int, TsPrimary timestamp NOT NULL)")
                        Assert.Contains("Connecting to: Ware9622 Succeeded", SyncDataRun(GetType(SyncAll)))
                    End Sub, "Tail9620")
    End Sub

    ''' <summary>
    ''' Start runs again after a run stopped as its first warehouse connected: that connection was
    ''' left open, and each later run ended on giving it its first warehouse.
    ''' </summary>
    <Fact>
    Public Sub SyncDataRunsAgainAfterAStopWhileConnecting()
        OnOwnServer(Sub()
                        OnOwn("Ware9621", "INSERT INTO Sync9620 (Id) VALUES (1)")
                        Using f As New SyncAll
                            OutsideRun.Answering(Sub() f.Show())
                            Dim start = Sub()
                                            f.btnClose.Tag = 1
                                            GetType(SyncAll).GetMethod("SynchronizeData", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)
                                            GetType(SyncAll).GetMethod("BackgroundWorker1_RunWorkerCompleted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                                                Invoke(f, {f.BackgroundWorker1, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False)})
                                        End Sub
                            ' Stop, clicked while the first warehouse connects, is handled once it has answered.
                            f.BeginInvoke(Sub() f.btnClose.PerformClick())
                            start()
                            start()
                        End Using
                        Assert.Equal(1, OnOwn("Hq9620", "SELECT COUNT(*) FROM Sync9620").Rows(0)(0))
                    End Sub, "Sync9620")
    End Sub

    ''' <summary>
    ''' Synch Data leaves the program's connection closed when the last warehouse's table cannot be
    ''' read: that failure closed only the warehouse's connection, and the program's next Open threw.
    ''' </summary>
    <Fact>
    Public Sub SynchDataClosesTheConnectionWhenAWarehouseCannotBeRead()
        OnOwnServer(Sub()
                        OnOwn("Ware9622", "DROP TABLE Sync9620")
                        Assert.Contains("Error: 01 Sync9620", SyncDataRun(GetType(Form1)))
                        Assert.Equal(ConnectionState.Closed, Module1.objConn.State)
                    End Sub, "Sync9620")
    End Sub

    ''' <summary>
    ''' Once the pools are cleared no connection of a run is left open: each bulk copy into the key
    ''' list or the table kept its own until garbage collection.
    ''' </summary>
    <Theory>
    <InlineData(GetType(SyncAll))>
    <InlineData(GetType(Form1))>
    Public Sub SyncDataLeavesNoConnectionOpen(form As Type)
        OnOwnServer(Sub()
                        OnOwn("Ware9621", "INSERT INTO Sync9620 (Id) VALUES (1)")
                        SyncDataRun(form)
                        SqlConnection.ClearAllPools()
                        Assert.Equal(0, Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpConnections().
                                     Count(Function(c) c.RemoteEndPoint.Port = OwnPort AndAlso c.State = Net.NetworkInformation.TcpState.Established))
                    End Sub, "Sync9620")
    End Sub

#End Region

    ''' <summary>
    ''' Each run of Send\Receive Data reads the list of tables to sync: a second run in the same
    ''' session lists each table once, as the first did.
    ''' </summary>
    <Fact>
    Public Sub SecondSynchronisationListsEachTableOnce()
        Using f As New SynchData
            f.objConnLocal.ConnectionString = Fx.ConnectionString(SqlServerFixture.DatabaseName)
            For i As Integer = 1 To 2
                GetType(SynchData).GetMethod("FillDtTables", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)
            Next
            Dim names = CType(GetType(SynchData).GetField("dtTables", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("name"))).ToList()
            Assert.Contains("Stock", names)
            Assert.Equal(names.Distinct(), names)
        End Using
    End Sub

    ''' <summary>
    ''' External Ip Address writes what the service of the program's setting answers (here the
    ''' HTTP server of stubs/Servers, from a file).
    ''' </summary>
    <Fact>
    Public Sub ExternalIpAddressIsAskedOfTheServiceTheSettingNames()
        IO.File.WriteAllText(IO.Path.Combine(OutsideRun.ServersDir, "www", "ip"), "127.0.0.1" & vbLf)
        Using f As New Form1
            f.Show()
            f.btnGetExternalIpAddress.PerformClick()
            Assert.Equal("External IP Address: 127.0.0.1" & vbCrLf, f.txtSQL.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Test IP/Host Name/Port without a port pings the host: this machine replies, an address of
    ''' the documentation range that nothing answers does not.
    ''' </summary>
    <Fact>
    Public Sub TestHostWithoutPortTellsWhetherThePingIsAnswered()
        Using f As New Form1
            f.Show()
            f.txtPortNo.Text = ""
            For Each host In {"127.0.0.1", "198.51.100.7"}
                f.txtIpHostName.Text = host
                f.btnTestIPHostNamePort.PerformClick()
            Next
            Assert.Equal("Reply from: 127.0.0.1 No Port found" & vbCrLf & "No reply from: 198.51.100.7 No Port found" & vbCrLf, f.txtSQL.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Ticking ODBC Excel gives a starter query, and the red Execute button runs the T-SQL box on
    ''' that source (the "Excel Files" data source of stubs/Servers) instead of this database.
    ''' </summary>
    <Fact>
    Public Sub ExecuteRunsTheQueryOnTheTickedOdbcSource()
        Using conn As New Odbc.OdbcConnection("Dsn=Excel Files")
            conn.Open()
            For Each statement In {"DROP TABLE IF EXISTS Sheet9901", "CREATE TABLE Sheet9901 (Code int, Name text)", "INSERT INTO Sheet9901 VALUES (1, 'Gauze')"}
                Call New Odbc.OdbcCommand(statement, conn).ExecuteNonQuery()
            Next
        End Using
        Using f As New Form1
            f.Show()
            f.ckBxODBCExcel.Checked = True
            Assert.Equal("SELECT * FROM [Sheet1$]", f.txtSQL.Text)
            f.txtSQL.Text = "SELECT Code, Name FROM [Sheet9901]"
            f.Button2.PerformClick()
            Assert.Equal({1L, "Gauze"}, CType(f.grdResult.DataSource, DataTable).Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is String, v, CObj(CLng(v)))))
        End Using
    End Sub

#Region "Task and Time Report"
    ''' <summary>
    ''' A new task dated last year, its start picked at 05:00 and its due slider pushed to the end
    ''' with the End key, is saved under this year's next number and shown again (the sliders
    ''' threw below 06:00, and 23:53 and later became 00:00).
    ''' </summary>
    <Fact>
    Public Sub NewTaskKeepsItsTimesAndThisYearsNumber()
        Dim errs As New List(Of String)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errs.Add(e.Exception.ToString())
        AddHandler Application.ThreadException, onError
        Run("INSERT INTO Tasks (TaskNo, TaskYear, TaskDate, TaskTitle, StartDate, DueDate, CostPerHour, LowRate, Quantity, VolNo, VolValue, CurrNo, VolumeNo, ToEmpNo, InvNo, InvYear) " &
            "VALUES (9801, @p0, @p1, N'Old 9801', @p1, @p1, 0, 1, 0, 1, 0, 1, 1, 0, 0, 0)", Date.Today.Year - 1, Date.Today.AddYears(-1))
        Dim no = Run("SELECT COALESCE(MAX(TaskNo), 0) + 1 FROM Tasks WHERE TaskYear = @p0", Date.Today.Year).Rows(0)(0)
        Try
            Dim t = Forms.Task
            t.Show()
            t.btnNew.PerformClick()
            t.txtTaskTitle.Text = "Paint 9801"
            t.txtDate.Value = Date.Today.AddYears(-1)
            t.txtDateTimeStart.Value = Date.Today.AddHours(5)
            t.Activate()
            t.TrackBarTimeEnd.Focus()
            OutsideRun.Typing("{End}")
            t.btnNew.PerformClick()
            Dim row = Run("SELECT TaskNo, TaskYear, StartDate, DueDate FROM Tasks WHERE TaskTitle = N'Paint 9801'").Rows(0)
            Assert.Equal({no, Date.Today.Year, Date.Today.AddHours(5), Date.Today.AddMinutes(1425)}, row.ItemArray.Select(Function(v) If(TypeOf v Is Date, v, CObj(CInt(v)))))
            Assert.Equal(360, t.TrackBarTimeStart.Value)
            t.Close()
        Finally
            RemoveHandler Application.ThreadException, onError
            Run("DELETE FROM Tasks WHERE TaskTitle LIKE N'% 9801'")
        End Try
        Assert.True(errs.Count = 0, String.Join(vbLf, errs))
    End Sub

    ''' <summary>
    ''' Time Report on a client that writes dates day first seeds the first employee's week at 08:00
    ''' to 17:00 (the times were sent as text, which the server reads month first).
    ''' </summary>
    <Fact>
    Public Sub TimeReportSeedsTheWeekOnADayFirstClient()
        Dim emp = Run("SELECT MIN(EmpNo) FROM Employees").Rows(0)(0)
        If IsDBNull(emp) Then
            emp = 9701
            Run("INSERT INTO Employees (EmpNo, EmpName) VALUES (9701, N'Time Card')")
        End If
        Run("DELETE FROM WorkTime WHERE EmpNo = @p0", emp)
        ' A Time Report left open by an earlier test would be shown again without loading.
        For Each f In Application.OpenForms.OfType(Of TimeManage)().ToList()
            f.Dispose()
        Next
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Forms.MainMenu.Show()
            OutsideRun.Answering(Sub() Forms.MainMenu.TimeReportToolStripMenuItem.PerformClick())
            Forms.TimeManage.Dispose()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim rows = Run("SELECT FromTime, ToTime FROM WorkTime WHERE EmpNo = @p0", emp).Rows.Cast(Of DataRow)()
        Assert.Equal(7, rows.Count())
        Assert.All(rows, Sub(r) Assert.Equal({Date.Today.AddHours(8), Date.Today.AddHours(17)}, r.ItemArray))
    End Sub
#End Region

End Class
