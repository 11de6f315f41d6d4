Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The stock-side forms on the fresh database of the shared fixture, driven through their own
''' buttons as a user would, with the rows checked in the database: an item created, found,
''' modified and deleted in Stock; a purchase raising the stock; a supplier return lowering it; an
''' inventory count and its posting; the label numbers with their check digit. Needs a display.
''' </summary>
<Collection("Database")>
Public Class StockTests
    Implements IDisposable

    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Me.Fixture = fixture
        ' Logged in with every permission, one workstation configured on warehouse 1, and no
        ' configuration switch on.
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pUserAdmin = True
        Module1.pCurrentUser = "1"
        fixture.ConfigureStation(New String("0"c, 120))
        ' The suppliers list reads the Projects form's project number on every search; while that
        ' form's designer is still missing its text box is made here.
        If Forms.Projects.txtProjectNo Is Nothing Then Forms.Projects.txtProjectNo = New TextBox()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fixture.RemoveStation()
    End Sub

    Private Shared ReadOnly Property Forms As Alvetra.My.MyProject.MyForms
        Get
            Return Alvetra.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
        End Using
    End Function

    Private Shared Sub Execute(sql As String, ParamArray values() As Object)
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

    ''' <summary>
    ''' Answers the next message box with Yes as soon as a caller shows it.
    ''' </summary>
    Private Shared Sub AnswerYes()
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name.Contains("MessageBox"))
                                 If f IsNot Nothing Then
                                     tmr.Stop()
                                     tmr.Dispose()
                                     f.DialogResult = DialogResult.Yes
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Runs act, closing every message box it shows (the answer is Yes) and returning their texts.
    ''' </summary>
    Private Shared Function Answering(act As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                         texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                         f.DialogResult = DialogResult.Yes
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

    ''' <summary>Runs act on the first open form of type T as soon as a caller shows it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                 If f IsNot Nothing AndAlso f.Visible Then
                                     tmr.Stop()
                                     tmr.Dispose()
                                     act(f)
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Function Table(sql As String, ParamArray values() As Object) As DataTable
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
    ''' A second database on the fixture's server, made from src/Database as the fixture makes MyDB,
    ''' for the jobs that replace whole tables.
    ''' </summary>
    Private Sub CreateDatabase(name As String)
        Dim root = SqlServerFixture.RepoRoot()
        Dim exe = {"Debug", "Release"}.Select(Function(c) IO.Path.Combine(root, "stubs", "SqlServer", "bin", c, "net48", "SqlServer.exe")) _
            .Where(AddressOf IO.File.Exists).OrderByDescending(Function(f) IO.File.GetLastWriteTimeUtc(f)).First()
        Dim dbDir = IO.Path.Combine(root, "src", "Database")
        Dim scripts = IO.Directory.GetFiles(dbDir, "*.sql", IO.SearchOption.AllDirectories).OrderBy(Function(f) f, StringComparer.Ordinal)
        Dim runner As New ProcessStartInfo("mono", """" & exe & """ --script " & String.Join(" ", scripts.Select(Function(f) """" & f & """")) &
            " --server 127.0.0.1," & Fixture.Port & " --user " & Fixture.Login & " --password " & Fixture.Password & " --database " & name & " --create") With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Using p = Process.Start(runner)
            Dim errors = p.StandardError.ReadToEndAsync()
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0, errors.Result)
        End Using
    End Sub

    <Fact>
    Public Sub ItemCreatedFoundModifiedAndDeleted()
        Dim stk = Forms.Stock
        stk.Show()
        stk.btnNew.PerformClick()
        Assert.Equal("&Save", stk.btnNew.Text)
        Dim code = stk.txtProdNumber.Text
        stk.txtProdName.Text = "Aspirin 100"
        stk.txtSale.Text = "12.50"
        stk.txtVAT.Text = "10.00"
        stk.txtQtyMin.Text = "3"
        stk.btnNew.PerformClick()
        Assert.Equal("&New", stk.btnNew.Text)
        Assert.Equal("Aspirin 100", Scalar("SELECT ProdName FROM Stock WHERE ProdNumber = @p0", CInt(code)))
        Assert.Equal(12.5D, CDec(Scalar("SELECT Sale FROM Stock WHERE ProdNumber = @p0", CInt(code))))
        Assert.Equal(3D, CDec(Scalar("SELECT QtyMin FROM QtyMinMax WHERE ProdNumber = @p0 AND WareNo = 1", CInt(code))))

        ' A second item, then back to the first by its code.
        stk.btnNew.PerformClick()
        stk.txtProdName.Text = "Bandage"
        stk.btnNew.PerformClick()
        Assert.Equal("Bandage", stk.txtProdName.Text)
        stk.FindStockItem(code)
        Assert.Equal("Aspirin 100", stk.txtProdName.Text)
        Assert.Equal("13.75", stk.txtSaleTTC.Text)

        stk.btnModify.PerformClick()
        stk.txtProdName.Text = "Aspirin 500"
        stk.btnModify.PerformClick()
        Assert.Equal("&Modify", stk.btnModify.Text)
        Assert.Equal("Aspirin 500", Scalar("SELECT ProdName FROM Stock WHERE ProdNumber = @p0", CInt(code)))

        AnswerYes()
        stk.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Stock WHERE ProdNumber = @p0", CInt(code))))
        Assert.Equal("Bandage", stk.txtProdName.Text)
        stk.Close()
    End Sub

    ''' <summary>
    ''' Form1 > Import All SFT Stock runs the ImportAllSoftNewData script on the Soft tables that
    ''' ImportSoftData loads from the FoxPro files: products, suppliers, brands, forms, sizes,
    ''' countries, families, generics, quantities by expiry month, barcodes and the opening
    ''' inventory. Run on a database of its own, as it replaces whole tables.
    ''' </summary>
    <Fact>
    Public Sub SoftStagingTablesImportedIntoStock()
        CreateDatabase("SoftDB")
        Module1.ChangeConnection("127.0.0.1," & Fixture.Port, "SoftDB", Fixture.Login, Fixture.Password)
        Try
            Execute("CREATE TABLE SoftMarque (mrq_cod nvarchar(max) NULL, mrq_nam nvarchar(max) NULL, mrq_supp nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftSup (supp_cod nvarchar(max) NULL, supp_adr nvarchar(max) NULL, supp_cont nvarchar(max) NULL, supp_agent bit NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftLabo (lab_cod nvarchar(max) NULL, lab_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftFamily (fam_cod nvarchar(max) NULL, fam_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftCategory (cat_cod nvarchar(max) NULL, cat_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftMadein (mad_cod nvarchar(max) NULL, mad_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftClasse (cla_cod nvarchar(max) NULL, cla_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftActif (act_cod nvarchar(max) NULL, act_nam nvarchar(max) NULL, act_cla nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftItm (itm_cod int NULL, itm_nam nvarchar(max) NULL, itm_para bit NULL, itm_mrq nvarchar(max) NULL, itm_mad nvarchar(max) NULL, " &
                    "  itm_lab nvarchar(max) NULL, itm_fam nvarchar(max) NULL, itm_cat nvarchar(max) NULL, itm_cnss bit NULL, itm_cur int NULL, itm_cstll Decimal(18,4) NULL, " &
                    "  itm_cstus Decimal(18,4) NULL, itm_tvaprc Decimal(18,4) NULL, itm_prcll Decimal(18,4) NULL, itm_prcus Decimal(18,4) NULL, itm_mrg Decimal(18,4) NULL, " &
                    "  itm_min int NULL, itm_max int NULL, itm_bar nvarchar(max) NULL, itm_dte DateTime NULL, itm_disc bit NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftExpiry (exp_cod int NULL, exp_qty int NULL, exp_dte DateTime NULL, NewCode int identity(1,1) NOT NULL); ")
            Execute("INSERT INTO SoftMarque VALUES ('M1', 'PHARMA DEPOT', 'S1'); INSERT INTO SoftMarque VALUES ('M2', 'ALPHA-MEDICAL', 'S2'); " &
                    "INSERT INTO SoftSup VALUES ('S1', 'Beirut', 'Call before noon', 0); INSERT INTO SoftSup VALUES ('S2', 'Tripoli', NULL, 1); " &
                    "INSERT INTO SoftLabo VALUES ('L1', 'SANOFI'); INSERT INTO SoftFamily VALUES ('F1', 'TABLETS'); " &
                    "INSERT INTO SoftCategory VALUES ('C1', '500 MG'); INSERT INTO SoftCategory VALUES ('C1', '500 MG AGAIN'); INSERT INTO SoftCategory VALUES ('C2', '100 ML'); " &
                    "INSERT INTO SoftMadein VALUES ('FR', 'FRANCE'); INSERT INTO SoftClasse VALUES ('K1', 'ANALGESICS'); " &
                    "INSERT INTO SoftActif VALUES ('A1', 'PARACETAMOL', 'K1'); " &
                    "INSERT INTO SoftItm VALUES (1, 'PANADOL EXTRA', 0, 'M1', 'FR', 'L1', 'F1', 'C1', 1, 1, 5500, 0, 0, 8000, 0, 45, 2, 10, '6281000000011', '2015-03-01', 0); " &
                    "INSERT INTO SoftItm VALUES (2, @p0, 1, 'M2', NULL, NULL, NULL, 'C2', 0, 1, 7700, 0, 10, 11000, 0, 30, NULL, NULL, NULL, NULL, 1); " &
                    "INSERT INTO SoftExpiry VALUES (1, 5, '2027-03-15'); INSERT INTO SoftExpiry VALUES (1, 3, '2027-03-28'); INSERT INTO SoftExpiry VALUES (1, 4, '2028-06-02'); " &
                    "INSERT INTO SoftExpiry VALUES (2, 7, '1990-01-01'); INSERT INTO SoftExpiry VALUES (99, 1, '2027-01-01'); ", "JOHN'S BABY OIL")
            ' ImportSoftData adds NewCode after loading a table (ALTER TABLE ... ADD NewCode int
            ' identity); the SQL Server stand-in leaves existing rows NULL there, so here the column
            ' is made with the table and numbers the rows as they come.
            Assert.Equal(2, CInt(Scalar("SELECT MAX(NewCode) FROM SoftItm")))
            Execute("INSERT INTO Stock (ProdNumber, ProdName) VALUES (7, 'Old item'); INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol) VALUES (7, 9, 1, 1, 1)")

            Dim frm = Forms.Form1
            frm.Show()
            Dim msgs = Answering(Sub() frm.btnImportAllSFTStock.PerformClick())
            frm.Close()
            Assert.Equal(2, msgs.Count)
            Assert.True(msgs(1) = "Import Stock Operation Successfully!", msgs(1))

            Dim stock = Table("SELECT ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, NSSF, AvgCost, Sale, Vat, QtyMin, ProdBarcode, ProdIsDisc FROM Stock ORDER BY ProdNumber")
            Assert.Equal(2, stock.Rows.Count)
            Assert.Equal(New Object() {100001, "Panadol Extra", 1, 1, 1, 1, 1, 1}, stock.Rows(0).ItemArray.Take(8).Select(Function(v) If(TypeOf v Is String, v, CObj(CInt(v)))).ToArray())
            Assert.Equal(5500D, CDec(stock.Rows(0)("AvgCost")))
            Assert.Equal(8000D, CDec(stock.Rows(0)("Sale")))
            Assert.Equal("6281000000011", stock.Rows(0)("ProdBarcode"))
            Assert.Equal(New Object() {100002, "John's Baby Oil", 2, 2, 0, 0, 0, 3}, stock.Rows(1).ItemArray.Take(8).Select(Function(v) If(TypeOf v Is String, v, CObj(CInt(v)))).ToArray())
            Assert.Equal(7000D, CDec(stock.Rows(1)("AvgCost")))
            Assert.Equal(10000D, CDec(stock.Rows(1)("Sale")))
            Assert.Equal(1D, CDec(stock.Rows(1)("QtyMin")))

            Dim sups = Table("SELECT SupNo, SupName, Address, Drugstore FROM Suppliers ORDER BY SupNo")
            Assert.Equal({"Pharma Depot", "Alpha-Medical"}, sups.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SupName"))).ToArray())
            Assert.Equal("Beirut", sups.Rows(0)("Address"))
            Assert.True(CBool(sups.Rows(0)("Drugstore")))
            Assert.False(CBool(sups.Rows(1)("Drugstore")))
            Assert.Equal("Sanofi", Scalar("SELECT BrandName FROM Brands WHERE BrandNo = 1"))
            Assert.Equal("Tablets", Scalar("SELECT FormName FROM Form WHERE FormNo = 1"))
            Assert.Equal({"500 Mg", "100 Ml"}, Table("SELECT VolName FROM WeightVol ORDER BY VolNo").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Assert.Equal("France", Scalar("SELECT CountName FROM Countries WHERE CountNo = 1"))
            Assert.Equal("Analgesics", Scalar("SELECT PhfName FROM Family WHERE PhfNo = 1"))
            Assert.Equal(1, CInt(Scalar("SELECT PhfNo FROM Generic WHERE PhgName = 'Paracetamol'")))

            Dim items = Table("SELECT IteNo, IteQty, IteExpdate, IteWare, Price FROM Items ORDER BY IteNo, IteExpdate")
            Assert.Equal(3, items.Rows.Count)
            Assert.Equal(8D, CDec(items.Rows(0)("IteQty")))
            Assert.Equal(New Date(2027, 3, 1), CDate(items.Rows(0)("IteExpdate")))
            Assert.Equal(8000D, CDec(items.Rows(0)("Price")))
            Assert.Equal(4D, CDec(items.Rows(1)("IteQty")))
            Assert.Equal(New Date(2028, 6, 1), CDate(items.Rows(1)("IteExpdate")))
            Assert.Equal(7D, CDec(items.Rows(2)("IteQty")))
            Assert.True(IsDBNull(items.Rows(2)("IteExpdate")))

            Assert.Equal(100001, CInt(Scalar("SELECT ProdNumber FROM Barcode WHERE Barcode = '6281000000011'")))
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Barcode")))
            Assert.Equal(27, CInt(Scalar("SELECT COUNT(*) FROM InvTitle")))
            Assert.Equal("Letter P", Scalar("SELECT InvRef FROM InvTitle WHERE InvNo = 16"))
            Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM InvDetails WHERE InvNo = 16")))
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM InvDetails WHERE InvNo = 10")))
        Finally
            Module1.ChangeConnection("127.0.0.1," & Fixture.Port, SqlServerFixture.DatabaseName, Fixture.Login, Fixture.Password)
        End Try
    End Sub

    ''' <summary>
    ''' ImportSoftData's Import Data writes each FoxPro table, read into its hidden grid, into a
    ''' Soft table by batches of 100 rows. The FoxPro ODBC driver is not here, so the grid is filled
    ''' as SelectDBFData fills it. Prices keep their decimals and dates their day, on a machine
    ''' with a comma decimal separator and day-first dates too, and a table whose last batch was
    ''' already sent with row 101 is loaded without an error.
    ''' </summary>
    <Fact>
    Public Sub SoftTableLoadKeepsPricesAndDatesInAnyCulture()
        Dim dt As New DataTable
        dt.Columns.Add("itm_cod", GetType(Integer))
        dt.Columns.Add("itm_prcll", GetType(Double))
        dt.Columns.Add("itm_dte", GetType(Date))
        For i = 1 To 101
            dt.Rows.Add(i, 12.5 + i, New Date(2015, 3, 14))
        Next
        Dim saved = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim msgs As List(Of String)
        Try
            Using f As New ImportSoftData
                f.Show()
                f.grdResult.DataSource = dt
                msgs = Answering(Sub() GetType(ImportSoftData).GetMethod("ExportToSQL", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                                           .Invoke(f, {f.grdResult, "", "SoftPrices", 100}))
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = saved
        End Try
        Assert.Empty(msgs)
        Assert.Equal(101, CInt(Scalar("SELECT COUNT(*) FROM SoftPrices")))
        Assert.Equal(13.5D, CDec(Scalar("SELECT itm_prcll FROM SoftPrices WHERE itm_cod = 1")))
        Assert.Equal(New Date(2015, 3, 14), CDate(Scalar("SELECT itm_dte FROM SoftPrices WHERE itm_cod = 101")))
        Execute("DROP TABLE SoftPrices")
    End Sub

    ''' <summary>
    ''' ImportSoftData's Migrate Data, on a database of its own as it replaces whole tables: a
    ''' category code listed three times makes one size, so its item is migrated (once); with the
    ''' suppliers' file the only balance file, a supplier in a foreign currency with two brands gets
    ''' one opening balance, from its foreign-currency columns.
    ''' </summary>
    <Fact>
    Public Sub SoftDataMigrationKeepsItemsAndSupplierBalances()
        CreateDatabase("SoftMigrateDB")
        Module1.ChangeConnection("127.0.0.1," & Fixture.Port, "SoftMigrateDB", Fixture.Login, Fixture.Password)
        Try
            Execute("CREATE TABLE SoftMarque (mrq_cod nvarchar(max) NULL, mrq_nam nvarchar(max) NULL, mrq_supp nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftSup (supp_cod nvarchar(max) NULL, supp_adr nvarchar(max) NULL, supp_cont nvarchar(max) NULL, supp_agent bit NULL, supp_last DateTime NULL, " &
                    "  supp_cur int NULL, supp_balll float NULL, supp_prcll float NULL, supp_paill float NULL, supp_balus float NULL, supp_prcus float NULL, supp_paius float NULL, " &
                    "  NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftLabo (lab_cod nvarchar(max) NULL, lab_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftFamily (fam_cod nvarchar(max) NULL, fam_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftCategory (cat_cod nvarchar(max) NULL, cat_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftMadein (mad_cod nvarchar(max) NULL, mad_nam nvarchar(max) NULL, NewCode int identity(1,1) NOT NULL); " &
                    "CREATE TABLE SoftItm (itm_cod int NULL, itm_nam nvarchar(max) NULL, itm_para bit NULL, itm_mrq nvarchar(max) NULL, itm_mad nvarchar(max) NULL, " &
                    "  itm_lab nvarchar(max) NULL, itm_fam nvarchar(max) NULL, itm_cat nvarchar(max) NULL, itm_cnss bit NULL, itm_cur int NULL, itm_cstll float NULL, " &
                    "  itm_cstus float NULL, itm_tvaprc float NULL, itm_prcll float NULL, itm_prcus float NULL, itm_mrg float NULL, " &
                    "  itm_min int NULL, itm_max int NULL, itm_bar nvarchar(max) NULL, itm_dte DateTime NULL, itm_disc bit NULL, NewCode int identity(1,1) NOT NULL); ")
            Execute("INSERT INTO SoftMarque VALUES ('M1', 'PHARMA DEPOT', 'S1'); INSERT INTO SoftMarque VALUES ('M2', 'DEPOT NORTH', 'S1'); " &
                    "INSERT INTO SoftSup VALUES ('S1', 'Beirut', NULL, 0, '2015-03-01', 2, 0, 0, 0, 100, 300, 250); " &
                    "INSERT INTO SoftCategory VALUES ('C1', '500 MG'); INSERT INTO SoftCategory VALUES ('C1', '500 MG'); " &
                    "INSERT INTO SoftCategory VALUES ('C1', '500 MG'); INSERT INTO SoftCategory VALUES ('C2', '100 ML'); " &
                    "INSERT INTO SoftItm VALUES (1, 'PANADOL EXTRA', 0, 'M1', NULL, NULL, NULL, 'C1', 1, 1, 5500, 0, 0, 8000, 0, 45, 2, 10, '6281000000011', '2015-03-01', 0); ")

            Dim msgs As List(Of String)
            Using f As New ImportSoftData
                f.Show()
                msgs = OutsideRun.Answering(Sub() f.btnMigrateData.PerformClick())
            End Using
            Assert.Equal({"Data Migration Complete!"}, msgs)
            Assert.Equal(New Object() {100001, 1}, Table("SELECT ProdNumber, WtVolNo FROM Stock").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CObj(CInt(v))).ToArray())
            Assert.Equal({"500 Mg", "100 Ml"}, Table("SELECT VolName FROM WeightVol ORDER BY VolNo").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Dim bal = Table("SELECT SelectType, SelectNo, Amount, CurrNo FROM PBalance").Rows.Cast(Of DataRow).Single()
            Assert.Equal({3D, 1D, -50D, 2D}, bal.ItemArray.Select(Function(v) CDec(v)).ToArray())
        Finally
            Module1.ChangeConnection("127.0.0.1," & Fixture.Port, SqlServerFixture.DatabaseName, Fixture.Login, Fixture.Password)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the supplier whose number is code in the suppliers list the caller opens, as a user
    ''' would: the row is highlighted (RowPrePaint hands it back) and Ok pressed.
    ''' </summary>
    Private Shared Sub PickSupplierWhenShown(code As Integer)
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of SuppliersList)().FirstOrDefault()
                                 If f Is Nothing OrElse Not f.Visible Then Return
                                 Dim g = f.grdSupList
                                 Dim row = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells("No").Value) = CStr(code))
                                 If row Is Nothing Then Return
                                 tmr.Stop()
                                 tmr.Dispose()
                                 g.CurrentCell = row.Cells("Name")
                                 row.Selected = True
                                 g.Refresh()
                                 Application.DoEvents()
                                 f.btnOk.PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Types text into a cell of a line-entry grid (code or barcode in Description, then the
    ''' quantity) the way the grid commits it: current cell, value, end of edit.
    ''' </summary>
    Private Shared Sub TypeInto(g As DataGridView, rowIndex As Integer, column As String, value As Object)
        g.CurrentCell = g.Rows(rowIndex).Cells(column)
        g.Rows(rowIndex).Cells(column).Value = value
        g.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed on a control, as its KeyDown handlers see it.</summary>
    ''' <summary>
    ''' A new item shown in Stock in Modify, with the switch that shows its page on and no rows of
    ''' its own in the table given.
    ''' </summary>
    Private Shared Function ItemModified(no As Integer, name As String, table As String, switchNo As Integer) As Stock
        Execute("DELETE FROM Stock WHERE ProdNumber = @p0; DELETE FROM " & table & " WHERE ProdNumber = @p0; " &
                "INSERT INTO Stock (ProdNumber, ProdName, LastCost, LastCostCurr, Sale, SaleCurr, WSale, WSaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (@p0, @p1, 1, 1, 10, 1, 10, 1, 0, 0, 0, '')", no, name)
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(switchNo, 1).Insert(switchNo, "1")
        Dim stk = Forms.Stock
        stk.Show()
        stk.FindStockItem(CStr(no))
        stk.btnModify.PerformClick()
        Return stk
    End Function

    Private Shared Sub PressKey(c As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Purchase > New: supplier from the list, reference, two lines entered by code and barcode
    ''' with their quantities, Save. The invoice is written (ComTitle, ComDetails) and the stock
    ''' on hand rises by the quantities bought.
    ''' </summary>
    <Fact>
    Public Sub PurchaseRaisesTheQuantities()
        Execute("DELETE FROM Suppliers WHERE SupNo = 501; INSERT INTO Suppliers (SupNo, SupName, Drugstore, IsInactive) VALUES (501, 'Depot Test', 1, 0)")
        Execute("DELETE FROM Stock WHERE ProdNumber IN (601, 602); DELETE FROM Items WHERE IteNo IN (601, 602); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (601, 'Vitamin C', 1, 4, 1, 4, 6, 1, 0, 0, 0, '5901234123457'); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (602, 'Zinc', 1, 2, 1, 2, 3, 1, 11, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (602, 5, NULL, 1, 1, 1, 3, 0, 3)")
        Dim pur = Forms.Purchase
        pur.Show()
        PickSupplierWhenShown(501)
        Dim msgs = Answering(Sub() pur.btnNew.PerformClick())
        Assert.Equal("&Save", pur.btnNew.Text)
        Assert.Equal("501", pur.txtSupNoHiden.Text)
        Dim comNo = CInt(pur.txtComNo.Text)
        pur.txtReference.Text = "INV-77"

        Dim g = pur.grdItemDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "5901234123457")))
        Assert.Equal("Vitamin C", CStr(g.Rows(0).Cells("Description").Value))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 10)))
        PressKey(g, Keys.Enter)
        msgs.AddRange(Answering(Sub() TypeInto(g, 1, "Description", "602")))
        Assert.Equal("Zinc", CStr(g.Rows(1).Cells("Description").Value))
        msgs.AddRange(Answering(Sub() TypeInto(g, 1, "Qty", 4)))
        Assert.Equal("14", pur.txtTotQty.Text)

        msgs.AddRange(Answering(Sub() pur.btnNew.PerformClick()))
        Assert.True("&New" = pur.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal("INV-77", Scalar("SELECT ComRef FROM ComTitle WHERE ComNo = @p0 AND ComYear = @p1", comNo, Now.Year))
        Assert.Equal(501, CInt(Scalar("SELECT SupNo FROM ComTitle WHERE ComNo = @p0 AND ComYear = @p1", comNo, Now.Year)))
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM ComDetails WHERE ComNo = @p0 AND ComYear = @p1", comNo, Now.Year)))
        Assert.Equal(10D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 601")))
        Assert.Equal(9D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 602")))
        pur.Close()
    End Sub

    ''' <summary>
    ''' Purchase > New with two lines; the first line's Description cleared takes the line out
    ''' (its temp row stayed and Save bought it unseen), so Save buys the second line only.
    ''' </summary>
    <Fact>
    Public Sub PurchaseLineWithItsDescriptionClearedIsNotBought()
        Execute("DELETE FROM Suppliers WHERE SupNo = 506; INSERT INTO Suppliers (SupNo, SupName, Drugstore, IsInactive) VALUES (506, 'Clear Depot', 1, 0)")
        Execute("DELETE FROM Stock WHERE ProdNumber IN (641, 642); DELETE FROM Items WHERE IteNo IN (641, 642); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (641, 'Cotton', 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (642, 'Tape', 1, 1, 1, 1, 2, 1, 0, 0, 0, '')")
        Dim pur = Forms.Purchase
        pur.Show()
        PickSupplierWhenShown(506)
        Dim msgs = Answering(Sub() pur.btnNew.PerformClick())
        Dim comNo = CInt(pur.txtComNo.Text)
        pur.txtReference.Text = "INV-80"
        Dim g = pur.grdItemDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "641")))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 3)))
        PressKey(g, Keys.Enter)
        msgs.AddRange(Answering(Sub() TypeInto(g, 1, "Description", "642")))
        msgs.AddRange(Answering(Sub() TypeInto(g, 1, "Qty", 2)))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "")))
        Assert.Equal("2", pur.txtTotQty.Text)

        msgs.AddRange(Answering(Sub() pur.btnNew.PerformClick()))
        Assert.True("&New" = pur.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal(642, CInt(Scalar("SELECT ProdNumber FROM ComDetails WHERE ComNo = @p0 AND ComYear = @p1", comNo, Now.Year)))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM ComDetails WHERE ComNo = @p0 AND ComYear = @p1", comNo, Now.Year)))
        Assert.Null(Scalar("SELECT IteQty FROM Items WHERE IteNo = 641"))
        pur.Close()
    End Sub

    ''' <summary>
    ''' Returns > New: supplier from the list, a line entered by code with its quantity, Save. The
    ''' return is written (RetTitle, RetDetails) and the stock on hand falls by the quantity sent
    ''' back.
    ''' </summary>
    <Fact>
    Public Sub SupplierReturnLowersTheQuantity()
        Execute("DELETE FROM Suppliers WHERE SupNo = 502; INSERT INTO Suppliers (SupNo, SupName, Drugstore, IsInactive) VALUES (502, 'Return Depot', 1, 0)")
        Execute("DELETE FROM Stock WHERE ProdNumber = 603; DELETE FROM Items WHERE IteNo = 603; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (603, 'Gauze', 1, 1.5, 1, 1.5, 2.5, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (603, 10, NULL, 1, 1, 1, 2.5, 0, 2.5)")
        Dim ret = Forms.Returns
        ret.Show()
        PickSupplierWhenShown(502)
        Dim msgs = Answering(Sub() ret.btnNew.PerformClick())
        Assert.Equal("&Save", ret.btnNew.Text)
        Assert.Equal("502", ret.txtSupNoHiden.Text)
        Dim retNo = CInt(ret.txtInvNo.Text)
        ret.txtReference.Text = "RET-5"

        Dim g = ret.grdDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "603")))
        Assert.True("Gauze" = CStr(g.Rows(0).Cells("Description").Value), String.Join(" | ", msgs))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 4)))
        Assert.Equal(4D, CDec(ret.txtTotQty.Text))

        msgs.AddRange(Answering(Sub() ret.btnNew.PerformClick()))
        Assert.True("&New" = ret.btnNew.Text, String.Join(" | ", msgs))
        Assert.False(ret.grdDetails.Columns("Id").Visible)
        Assert.Equal("RET-5", Scalar("SELECT RetRef FROM RetTitle WHERE RetNo = @p0 AND RetYear = @p1", retNo, Now.Year))
        Assert.Equal(502, CInt(Scalar("SELECT SupNo FROM RetTitle WHERE RetNo = @p0 AND RetYear = @p1", retNo, Now.Year)))
        Assert.Equal(4D, CDec(Scalar("SELECT SUM(Quantity) FROM RetDetails WHERE RetNo = @p0 AND RetYear = @p1 AND ProdNumber = 603", retNo, Now.Year)))
        Assert.Equal(6D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 603")))
        ret.Close()
    End Sub

    ''' <summary>
    ''' Returns > New clicked, then keys only: the supplier from the list, Return on the date and the
    ''' currency to the grid, codes with one Return each, one of them unknown; the same after Modify
    ''' clicked (under Mono the cursor stayed on the first line's Code, the Description of the blank
    ''' line only looked chosen, and the codes typed went nowhere; the Enter the code sends for the
    ''' next line was lost, so every second code went onto the filled line). Return on the blank line
    ''' enters the line above's item again, through the list on its first word (only its first letter
    ''' came, left in the line, and the next code was lost); the last code typed at once after an item
    ''' of two lots picked in the blank line's Stock list and its lot in the lot list (it was lost).
    ''' </summary>
    <Fact>
    Public Sub SupplierReturnOfCodesTypedAfterNewAndModify()
        Execute("DELETE FROM Suppliers WHERE SupNo = 504; INSERT INTO Suppliers (SupNo, SupName, Drugstore, IsInactive) VALUES (504, 'Keyed Depot', 1, 0)")
        For Each no In {611, 612, 613, 614, 615, 616}
            Execute("DELETE FROM Stock WHERE ProdNumber = @p0; DELETE FROM Items WHERE IteNo = @p0; " &
                    "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (@p0, @p1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                    "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (@p0, 10, NULL, 1, 1, 1, 2, 0, 2)", no, "Item " & no)
        Next
        Execute("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (615, 5, '2028-06-30', 1, 1, 1, 2, 0, 2)")
        Dim ret = Forms.Returns
        ret.Show()
        OutsideRun.WhenShown(Of SuppliersList)(Sub(f) OutsideRun.Typing("Keyed", "{Next}", "{Return}"))
        Dim msgs = Answering(Sub()
                                 OutsideRun.ClickOn(ret.btnNew)
                                 Do : Application.DoEvents() : Loop Until ret.btnNew.Text = "&Save"
                                 OutsideRun.PickWhenListed(611)
                                 OutsideRun.Typing("{Return}", "{Return}", "611", "{Return}", "{Return}", "612", "{Return}", "699", "{Return}", "613", "{Return}")
                                 ret.btnNew.PerformClick()
                                 OutsideRun.ClickOn(ret.btnModify)
                                 Do : Application.DoEvents() : Loop Until ret.btnModify.Text = "&Save"
                                 OutsideRun.Typing("614", "{Return}", "699", "{Return}")
                                 OutsideRun.PickLotWhenListed()
                                 OutsideRun.TypeInto(ret.grdDetails.Rows(ret.grdDetails.RowCount - 1).Cells("grdbtnStock"), "Item {space} 615 {Return} 616 {Return}")
                                 ret.btnModify.PerformClick()
                             End Sub)
        Assert.True("&Modify" = ret.btnModify.Text, String.Join(" | ", msgs))
        Assert.Contains("Item Does Not Exist or Qty is Out of Stock", msgs)
        Assert.Equal({"611|2.00", "612|1.00", "613|1.00", "614|1.00", "615|1.00", "616|1.00"}, Table("SELECT ProdNumber, Quantity FROM RetDetails WHERE RetNo = @p0 AND RetYear = @p1 ORDER BY ProdNumber", CInt(ret.txtInvNo.Text), CInt(ret.txtInvYear.Text)).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
        ret.Close()
    End Sub

    ''' <summary>
    ''' Inventory > New on a counting session (Inventory type 2): the session from the list,
    ''' reference, a product counted by code with the quantity found on the shelf, Save. The count
    ''' is written (InvTitle, InvDetails), the session keeps the stock it was compared with
    ''' (InvItems) and the stock on hand is posted to the count.
    ''' </summary>
    <Fact>
    Public Sub InventoryCountPostedToTheStock()
        Execute("DELETE FROM Inventory WHERE InvNo = 701; INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (701, 'Count Session Test', 0, 2); DELETE FROM InvItems WHERE InventoryNo = 701")
        Execute("DELETE FROM Stock WHERE ProdNumber = 604; DELETE FROM Items WHERE IteNo = 604; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (604, 'Bandage Roll', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (604, 10, NULL, 1, 1, 1, 2, 0, 2)")
        Dim inv = Forms.Inventory
        inv.Show()
        PickSupplierWhenShown(701)
        Dim msgs = Answering(Sub() inv.btnNew.PerformClick())
        Assert.Equal("&Save", inv.btnNew.Text)
        Assert.Equal("701", inv.txtInventoryNo.Text)
        Assert.Equal("2", inv.txtInvTypeNo.Text)
        Dim invNo = CInt(inv.txtInvNo.Text)
        inv.txtReference.Text = "Shelf A"

        Dim g = inv.grdDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "604")))
        Assert.True("Bandage Roll" = CStr(g.Rows(0).Cells("Description").Value), String.Join(" | ", msgs))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 7)))
        Assert.Equal(7D, CDec(inv.txtTotQty.Text))

        msgs.AddRange(Answering(Sub() inv.btnNew.PerformClick()))
        Assert.True("&New" = inv.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal("Shelf A", Scalar("SELECT InvRef FROM InvTitle WHERE InvNo = @p0 AND InvYear = @p1", invNo, Now.Year))
        Assert.Equal(701, CInt(Scalar("SELECT InventoryNo FROM InvTitle WHERE InvNo = @p0 AND InvYear = @p1", invNo, Now.Year)))
        Assert.Equal(7D, CDec(Scalar("SELECT SUM(Quantity) FROM InvDetails WHERE InvNo = @p0 AND InvYear = @p1 AND ProdNumber = 604", invNo, Now.Year)))
        Dim kept = Table("SELECT IteQty, IteQtyOld FROM InvItems WHERE InventoryNo = 701 AND IteNo = 604")
        Assert.Equal(1, kept.Rows.Count)
        Assert.Equal(7D, CDec(kept.Rows(0)("IteQty")))
        Assert.Equal(10D, CDec(kept.Rows(0)("IteQtyOld")))
        Assert.Equal(7D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 604")))
        inv.Close()
    End Sub

    ''' <summary>
    ''' Inventory > New, then the Description clicked and codes typed with one Return each, one of
    ''' them unknown: on a counting session (type 2) each code is a line; on a purchase count
    ''' (type 1) the code steps right and the quantity found is typed there (under Mono the key the
    ''' code sends for that was lost, and the next code or quantity with it).
    ''' </summary>
    <Fact>
    Public Sub InventoryCodesTypedOneReturnEach()
        Execute("DELETE FROM Inventory WHERE InvNo IN (702, 703); DELETE FROM InvItems WHERE InventoryNo IN (702, 703); " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (702, 'Count Keyed', 0, 2); " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (703, 'Purchase Keyed', 0, 1)")
        For Each no In {631, 632, 633}
            Execute("DELETE FROM Stock WHERE ProdNumber = @p0; DELETE FROM Items WHERE IteNo = @p0; " &
                    "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (@p0, 'Keyed Item', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                    "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (@p0, 10, NULL, 1, 1, 1, 2, 0, 2)", no)
        Next
        Dim inv = Forms.Inventory
        inv.Show()
        Dim saved As New List(Of String)
        Dim count = Sub(session As Integer, reference As String, keys As String)
                        PickSupplierWhenShown(session)
                        OutsideRun.ClickOn(inv.btnNew)
                        Do : Application.DoEvents() : Loop Until inv.btnNew.Text = "&Save"
                        OutsideRun.Typing(reference)
                        OutsideRun.TypeInto(inv.grdDetails.Rows(0).Cells("Description"), keys)
                        inv.btnNew.PerformClick()
                        saved.Add(inv.txtInvNo.Text)
                    End Sub
        Dim msgs = Answering(Sub()
                                 count(702, "Shelf K", "631 {Return} 699 {Return} 632 {Return} 633 {Return}")
                                 count(703, "Shelf P", "631 {Return} 5 {Return} {Return} 632 {Return}")
                             End Sub)
        Assert.True("&New" = inv.btnNew.Text, String.Join(" | ", msgs))
        Assert.Contains("Item Does Not Exist or Qty is Out of Stock", msgs)
        Dim lines = Function(no As String) Table("SELECT ProdNumber, Quantity FROM InvDetails WHERE InvNo = @p0 AND InvYear = @p1 ORDER BY ProdNumber", CInt(no), Now.Year).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray()
        Assert.Equal({"631|1.00", "632|1.00", "633|1.00"}, lines(saved(0)))
        Assert.Equal({"631|5.00", "632|1.00"}, lines(saved(1)))
        inv.Close()
    End Sub

    ''' <summary>
    ''' Inventory > New on a purchase count (type 1) with a line of -5 adds the 5 to the stock, a
    ''' Modify to -3 leaves 3 added and Delete none (the saves add the quantity without its sign and
    ''' the reversal took it off with its sign, so every Modify and the Delete raised the stock).
    ''' </summary>
    <Fact>
    Public Sub PurchaseCountWithANegativeLineModifiedAndDeleted()
        Execute("DELETE FROM Inventory WHERE InvNo = 8314; DELETE FROM InvItems WHERE InventoryNo = 8314; " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (8314, 'Negative Count', 0, 1)")
        Execute("DELETE FROM Stock WHERE ProdNumber = 8344; DELETE FROM Items WHERE IteNo = 8344; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (8344, 'Returned Splint', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (8344, 10, NULL, 1, 1, 1, 0, 0, 0)")
        Dim stockQty = Function() CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 8344"))
        Dim inv = Forms.Inventory
        inv.Show()
        PickSupplierWhenShown(8314)
        Dim msgs = Answering(Sub() inv.btnNew.PerformClick())
        Assert.Equal("1", inv.txtInvTypeNo.Text)
        inv.txtReference.Text = "Shelf N"
        Dim g = inv.grdDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "8344")))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", -5)))
        msgs.AddRange(Answering(Sub() inv.btnNew.PerformClick()))
        Assert.True("&New" = inv.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal(15D, stockQty())

        msgs.AddRange(Answering(Sub() inv.btnModify.PerformClick()))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", -3)))
        msgs.AddRange(Answering(Sub() inv.btnModify.PerformClick()))
        Assert.True("&Modify" = inv.btnModify.Text, String.Join(" | ", msgs))
        Assert.Equal(13D, stockQty())

        msgs.AddRange(Answering(Sub() inv.btnDelete.PerformClick()))
        inv.Close()
        Assert.Equal(10D, stockQty())
    End Sub

    ''' <summary>
    ''' Inventory > Print of a count with a line of 2 at cost 12 and discount 25: the cost total is
    ''' net of the discount, as the line total and the form's totals are, 18 (the discount was put
    ''' on top of the cost, 32).
    ''' </summary>
    <Fact>
    Public Sub CountPrintedWithItsCostTotalNetOfTheDiscount()
        Dim strDir = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-printed-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", strDir)
        Execute("DELETE FROM Inventory WHERE InvNo = 8315; INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (8315, 'Printed Count', 0, 1); " &
                "DELETE FROM Stock WHERE ProdNumber = 8345; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (8345, 'Printed Bandage', 1, 12, 1, 12, 1, 15, 1, 0, 0, 0, '')")
        Dim invNo = CInt(Scalar("SELECT COALESCE(MAX(InvNo), 0) + 1 FROM InvTitle WHERE InvYear = @p0", Now.Year))
        Execute("INSERT INTO InvTitle (InvNo, InvYear, InvDate, InventoryNo, InvWareNo, InvRef, InvCurrency, InvLowRate, EmpNo) VALUES (@p0, @p1, GETDATE(), 8315, 1, 'Shelf P', 1, 1, 1); " &
                "INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, Siz, Col, Initial, VolNo, PriceId) VALUES (@p0, @p1, 8345, 2, 25, 0, 12, 15, 0, 1, 1, 1, 1, 12, 0, 0)", invNo, Now.Year)
        Dim inv = Forms.Inventory
        inv.Show()
        Assert.Equal(CStr(invNo), inv.txtInvNo.Text)
        Try
            inv.btnPrint.PerformClick()
        Finally
            inv.Close()
            Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", Nothing)
        End Try
        Dim printed = IO.File.ReadAllLines(IO.Directory.GetFiles(strDir).Single())
        IO.Directory.Delete(strDir, True)
        Dim header = Array.FindIndex(printed, Function(l) l.StartsWith("InvNoYear"))
        Dim col = Array.IndexOf(printed(header).Split("|"c).Select(Function(c) c.Trim()).ToArray(), "TotalCostTTC")
        Assert.Equal(18D, Decimal.Parse(printed(header + 1).Split("|"c)(col).Trim(), Globalization.CultureInfo.InvariantCulture))
    End Sub

    ''' <summary>
    ''' Warehouse Transfer > New: the second warehouse picked, a line entered by code with its
    ''' quantity, Save. The transfer is written (TrsTitle, TrsDetails) and the quantity moves from the
    ''' first warehouse to the second.
    ''' </summary>
    <Fact>
    Public Sub TransferMovesTheQuantityBetweenWarehouses()
        Execute("DELETE FROM Warehouse WHERE WareNo = 3; INSERT INTO Warehouse (WareNo, WareName) VALUES (3, 'Branch Test')")
        Execute("DELETE FROM Stock WHERE ProdNumber = 606; DELETE FROM Items WHERE IteNo = 606; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (606, 'Ear Drops', 1, 4, 1, 4, 7, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (606, 8, NULL, 1, 1, 1, 7, 0, 7)")
        Dim trs = Forms.WTransfer
        trs.Show()
        Dim msgs = Answering(Sub() trs.btnNew.PerformClick())
        Assert.Equal("&Save", trs.btnNew.Text)
        Dim trsNo = CInt(trs.txtInvNo.Text)
        trs.cboWare2.SelectedIndex = trs.cboWare2.Items.Cast(Of Object).ToList().FindIndex(Function(o) trs.cboWare2.GetItemText(o) = "Branch Test")
        Dim g = trs.grdDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "606")))
        Assert.True("Ear Drops" = CStr(g.Rows(0).Cells("Description").Value), String.Join(" | ", msgs))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 3)))
        Assert.Equal(3D, CDec(trs.txtTotQty.Text))

        msgs.AddRange(Answering(Sub() trs.btnNew.PerformClick()))
        Assert.True("&New" = trs.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal(3, CInt(Scalar("SELECT WareNo2 FROM TrsTitle WHERE TrsNo = @p0 AND TrsYear = @p1", trsNo, Now.Year)))
        Assert.Equal(3D, CDec(Scalar("SELECT SUM(Quantity) FROM TrsDetails WHERE TrsNo = @p0 AND TrsYear = @p1 AND ProdNumber = 606", trsNo, Now.Year)))
        Assert.Equal(5D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 606 AND IteWare = 1")))
        Assert.Equal(3D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 606 AND IteWare = 3")))
        trs.Close()
    End Sub

    ''' <summary>
    ''' Warehouse Transfer > New clicked, then codes typed with keys only and one Return each, one of
    ''' them unknown: a line saved for each known code (under Mono the Enter the code sends for the
    ''' next line was lost, so every second code went onto the filled line); Return on the blank line
    ''' enters the line above's item again through the list on its first word, as a line of its own;
    ''' one picked in the blank line's Stock list, its lot taken in the lot list, and the last typed
    ''' at once after it (it was lost).
    ''' </summary>
    <Fact>
    Public Sub TransferOfCodesTypedOneReturnEach()
        Execute("DELETE FROM Warehouse WHERE WareNo = 3; INSERT INTO Warehouse (WareNo, WareName) VALUES (3, 'Branch Test')")
        For Each no In {621, 622, 623}
            Execute("DELETE FROM Stock WHERE ProdNumber = @p0; DELETE FROM Items WHERE IteNo = @p0; " &
                    "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (@p0, @p1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                    "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (@p0, 10, NULL, 1, 1, 1, 2, 0, 2)", no, "Item " & no)
        Next
        Execute("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (622, 10, '2028-06-30', 1, 1, 1, 2, 0, 2)")
        Dim trs = Forms.WTransfer
        trs.Show()
        Dim msgs = Answering(Sub()
                                 OutsideRun.ClickOn(trs.btnNew)
                                 Do : Application.DoEvents() : Loop Until trs.btnNew.Text = "&Save"
                                 trs.cboWare2.SelectedIndex = trs.cboWare2.Items.Cast(Of Object).ToList().FindIndex(Function(o) trs.cboWare2.GetItemText(o) = "Branch Test")
                                 OutsideRun.PickWhenListed(621)
                                 OutsideRun.Typing("621", "{Return}", "{Return}", "699", "{Return}")
                                 OutsideRun.PickLotWhenListed()
                                 OutsideRun.TypeInto(trs.grdDetails.Rows(trs.grdDetails.RowCount - 1).Cells("grdbtnStock"), "Item {space} 622 {Return} 623 {Return}")
                                 trs.btnNew.PerformClick()
                             End Sub)
        Assert.True("&New" = trs.btnNew.Text, String.Join(" | ", msgs))
        Assert.Contains("Item Does Not Exist or Qty is Out of Stock", msgs)
        Assert.Equal({"621|1.00", "621|1.00", "622|1.00", "623|1.00"}, Table("SELECT ProdNumber, Quantity FROM TrsDetails WHERE TrsNo = @p0 AND TrsYear = @p1 ORDER BY ProdNumber", CInt(trs.txtInvNo.Text), CInt(trs.txtInvYear.Text)).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
        trs.Close()
    End Sub

    ''' <summary>
    ''' Stock > Change Quantities/Prices: Stock Adjustment with the warehouse filter on warehouse 2
    ''' lists and totals that warehouse's lot only (every warehouse's were); Transfer, Modify, a
    ''' price with a fraction on a ticked line and Save under a comma-decimal culture store the
    ''' price (the statement got "12,5" and failed, so no price was saved).
    ''' </summary>
    <Fact>
    Public Sub ChangeQtyListsTheChosenWarehouseAndSavesAFractionalPrice()
        Execute("DELETE FROM Warehouse WHERE WareNo = 2; INSERT INTO Warehouse (WareNo, WareName) VALUES (2, 'Back Store')")
        Execute("DELETE FROM Stock WHERE ProdNumber = 8351; DELETE FROM Items WHERE IteNo = 8351; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (8351, 'Split Shelf Gauze', 1, 1, 1, 1, 1, 10, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (8351, 4, NULL, 1, 1, 1, 10, 0, 10); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (8351, 9, NULL, 2, 1, 1, 10, 0, 10)")
        ' Switch 1 shows the warehouse filter; the captions come from the Interface table at login.
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(1, 1).Insert(1, "1")
        ModuleConfigure.pInterface = ModuleConfigure.FillInterfaceConfigure()
        Dim chg = Forms.ChangeQty
        chg.Show()
        chg.rbtnStockAdjustment.Checked = True
        PickSupplierWhenShown(2)
        chg.ckBxWarehouse.Checked = True
        Assert.Equal("2", chg.txtWarehouseNo.Text)
        chg.txtSearch.Text = "Split Shelf Gauze"
        chg.btnViewDetails.PerformClick()
        Dim g = chg.grdListStock
        Assert.Equal({"2|9"}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("IteWare").Value & "|" & CInt(r.Cells("IteQty").Value)).ToArray())
        Assert.Equal("Total Qty: " & 9D.ToString("n"), chg.txtTotQty.Text)

        chg.ckBxWarehouse.Checked = False
        chg.rbtnTransfer.Checked = True
        chg.txtSearch.Text = "Split Shelf Gauze"
        chg.btnViewDetails.PerformClick()
        chg.btnModify.PerformClick()
        g.Rows(0).Cells("Select").Value = True
        g.Rows(0).Cells("Sale").Value = 12.5D
        ' The save starts the website's stock update, which reports back through the forms' context.
        Dim context = Threading.SynchronizationContext.Current
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim msgs As New List(Of String)
        Try
            msgs = Answering(Sub()
                                 chg.btnModify.PerformClick()
                                 While Forms.MainMenu.BWorkerUpdate.IsBusy
                                     Application.DoEvents()
                                 End While
                             End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Threading.SynchronizationContext.SetSynchronizationContext(context)
        End Try
        Assert.True("&Modify" = chg.btnModify.Text, String.Join(" | ", msgs))
        Assert.Equal(12.5D, CDec(Scalar("SELECT Sale FROM Stock WHERE ProdNumber = 8351")))
        chg.Close()
    End Sub

    ''' <summary>
    ''' Stock > Barcode on an item with two lots: the label list shows each lot with its number
    ''' (product, month and year of expiry or 0000, the price line), and Print writes one
    ''' label per piece with the number completed by its UPC-A check digit (RepComBarcode).
    ''' </summary>
    <Fact>
    Public Sub LabelNumbersCarryTheirCheckDigit()
        Execute("DELETE FROM Stock WHERE ProdNumber = 123456; DELETE FROM Items WHERE IteNo = 123456; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, Sale, SaleCurr, WSale, WSaleCurr, Vat, Discount, CDiscount, ProdBarcode, PrintBarc, IntroDate) VALUES (123456, 'Label Test', 1, 1, 1, 10, 1, 10, 1, 0, 0, 0, '', 1, '2025-01-01'); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (123456, 2, '2027-03-01', 1, 1, 1, 10, 0, 10); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (123456, 1, NULL, 1, 1, 1, 10, 0, 10)")
        If Module1.pDTCompany.Rows.Count = 0 Then
            Using da As New SqlDataAdapter("SELECT * FROM Company", Module1.objConn)
                da.Fill(Module1.pDTCompany)
            End Using
        End If
        ' Switch 34 is the label printing (the Barcode and Basket buttons).
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(34, 1).Insert(34, "1")
        Dim stk = Forms.Stock
        stk.Show()
        stk.FindStockItem("123456")
        Assert.Equal("Label Test", stk.txtProdName.Text)

        Dim listed As New List(Of String)
        Dim msgs As New List(Of String)
        WhenShown(Of Barcode)(Sub(f)
                                  For Each r As DataGridViewRow In f.grdBarcode.Rows
                                      listed.Add(CStr(r.Cells("ProdNumber").Value) & " x" & CStr(r.Cells("Qty").Value))
                                  Next
                                  msgs.AddRange(Answering(Sub() f.btnPrint.PerformClick()))
                                  f.Close()
                              End Sub)
        Dim errs As New List(Of String)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s2, e2) errs.Add(e2.Exception.ToString())
        AddHandler Application.ThreadException, onError
        msgs.AddRange(Answering(Sub() stk.btnBarcode.PerformClick()))
        RemoveHandler Application.ThreadException, onError
        stk.Close()
        Module1.pCurrentConfig = New String("0"c, 120)
        Assert.True(errs.Count = 0, String.Join(vbLf, errs))
        listed.Sort()
        Assert.True(New List(Of String) From {"12345600000 x1", "12345603270 x2"}.SequenceEqual(listed), String.Join(", ", listed) & " | " & String.Join(" | ", msgs))
        Dim labels = Table("SELECT ProdNumber FROM RepComBarcode WHERE Station = @p0 ORDER BY ProdNumber", Module1.PcName).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Assert.Equal({"123456000001", "123456032705", "123456032705"}, labels)
    End Sub

    ''' <summary>
    ''' Barcodes typed with real keys, each with Return, on the blank barcode line the form adds: a
    ''' too-short one is refused and dropped, the line stays for the next, and three are saved (under
    ''' Mono the next barcode replaced the line before).
    ''' </summary>
    <Fact>
    Public Sub BarcodesTypedOneRefusedThreeSaved()
        ' Switch 72 shows the barcode grid.
        Dim stk = ItemModified(9701, "Barcode Test", "Barcode", 72)
        Dim msgs = Answering(Sub() OutsideRun.TypeInto(stk.grdBarcode.Rows(0).Cells("Barcode"), "6221009701 {Return} 99 {Return} 6221009702 {Return} 6221009703 {Return}"))
        Assert.Equal({"Barcode Can Not Be Less Than 5 Digits"}, msgs.ToArray())
        Assert.Equal({"6221009701", "6221009702", "6221009703", ""}, stk.grdBarcode.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Barcode").Value.ToString()).ToArray())
        stk.btnModify.PerformClick()
        stk.Close()
        Module1.pCurrentConfig = New String("0"c, 120)
        Assert.Equal({"6221009701", "6221009702", "6221009703"}, Table("SELECT Barcode FROM Barcode WHERE ProdNumber = 9701 ORDER BY Barcode").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' Two offers typed with real keys, the x of the first clicked: only the second is saved (the
    ''' deleted one stayed in DTOffers and on screen; the save read the x column for the quantity).
    ''' </summary>
    <Fact>
    Public Sub OfferDeletedWithItsXIsNotSaved()
        ' Switch 19 shows the offers page.
        Dim stk = ItemModified(9702, "Offer Test", "Offers", 19)
        stk.TabControlAll.SelectedTab = stk.TabPageOffers
        With stk.grdOffers
            OutsideRun.TypeInto(.Rows(0).Cells("Qty"), "10 {Tab} 2 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(1).Cells("Qty"), "20 {Tab} 5 {Return}")
            OutsideRun.TypeInto(.Rows(0).Cells("grdBtnOfferDel"), "")
        End With
        Answering(Sub() stk.btnModify.PerformClick())
        stk.Close()
        Module1.pCurrentConfig = New String("0"c, 120)
        Assert.Equal({"20.00|5"}, Table("SELECT Qty, Offer FROM Offers WHERE ProdNumber = 9702").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
    End Sub

    ''' <summary>
    ''' File > Data Collector > Import with a collector file that holds a transfer and a product
    ''' location (no count): the transfer is written (TrsTitle, TrsDetails), the quantity moves
    ''' from the first warehouse to the second, and the location lands in ProdZone.
    ''' </summary>
    <Fact>
    Public Sub DataCollectorTransferAndLocationImported()
        Execute("DELETE FROM Stock WHERE ProdNumber = 605; DELETE FROM Items WHERE IteNo = 605; DELETE FROM ProdZone WHERE ProdNumber = 605; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (605, 'Syringe', 1, 1, 1, 2, 1, 0, 0, 0, '5000605'); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (605, 10, NULL, 1, 1, 1, 2, 0, 2)")
        Environment.CurrentDirectory = Application.StartupPath
        Dim dc = IO.Path.Combine(Application.StartupPath, "Data Collector")
        If IO.Directory.Exists(dc) Then IO.Directory.Delete(dc, True)
        Dim menu = Forms.MainMenu
        Dim msgs = Answering(Sub() menu.ExportToolStripMenuItem.PerformClick())
        Assert.Equal({"Export Data Complete!"}, msgs)

        Dim collector = IO.Path.Combine(dc, "Import", "PDA2", "Inventory.sdf")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(collector))
        IO.File.Copy(IO.Path.Combine(dc, "Export", "Inventory.sdf"), collector)
        Dim sdf As New Data.SqlServerCe.SqlCeConnection("Data Source='" & collector & "';")
        sdf.Open()
        Dim cmd As New Data.SqlServerCe.SqlCeCommand With {.Connection = sdf, .CommandText =
            "INSERT INTO TrsDetails (Code, Description, Quantity, ExpDate, Cost, Sale, Vat, WareNo, WareNo2, StationId) " &
            "VALUES (605, 'Syringe', 3, NULL, 1, 2, 0, 1, 2, 'PDA2')"}
        cmd.ExecuteNonQuery()
        cmd.CommandText = "INSERT INTO TrsWareZone (Code, Description, WareNo, ZoneNo, BinNo, StationId) VALUES (605, 'Syringe', 2, 4, 7, 'PDA2')"
        cmd.ExecuteNonQuery()
        sdf.Close()

        ' The collector list hands its choice back in pstrDataCollectorName (while that form is
        ' still missing from the tree its stand-in gets the grid the menu fills).
        If Forms.SelectDataCollector.grd Is Nothing Then Forms.SelectDataCollector.grd = New DataGridView()
        WhenShown(Of SelectDataCollector)(Sub(f)
                                              menu.pstrDataCollectorName = "PDA2"
                                              f.Close()
                                          End Sub)
        msgs = Answering(Sub() menu.ImportToolStripMenuItem.PerformClick())
        Assert.True(msgs.SequenceEqual({"Import Data Complete!"}), String.Join(" | ", msgs))
        Dim trs = Table("SELECT TOP 1 TrsNo, TrsYear, WareNo1, WareNo2, TrsNote FROM TrsTitle WHERE TrsNote LIKE 'Sent From Data Collector%' ORDER BY TrsYear DESC, TrsNo DESC")
        Assert.Equal(1, trs.Rows.Count)
        Assert.Equal("Sent From Data Collector PDA2", trs.Rows(0)("TrsNote"))
        Assert.Equal(1, CInt(trs.Rows(0)("WareNo1")))
        Assert.Equal(2, CInt(trs.Rows(0)("WareNo2")))
        Assert.Equal(3D, CDec(Scalar("SELECT SUM(Quantity) FROM TrsDetails WHERE TrsNo = @p0 AND TrsYear = @p1 AND ProdNumber = 605", trs.Rows(0)("TrsNo"), trs.Rows(0)("TrsYear"))))
        Assert.Equal(7D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 605 AND IteWare = 1")))
        Assert.Equal(3D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 605 AND IteWare = 2")))
        Dim zone = Table("SELECT ZoneNo, BinNo FROM ProdZone WHERE ProdNumber = 605 AND WareNo = 2")
        Assert.Equal(1, zone.Rows.Count)
        Assert.Equal(4, CInt(zone.Rows(0)("ZoneNo")))
        Assert.Equal(7, CInt(zone.Rows(0)("BinNo")))
        Assert.False(IO.File.Exists(collector))
    End Sub

    ''' <summary>
    ''' Multi-price switch (36) off: a purchase at another price than the lot in stock leaves one
    ''' row for the lot, so a supplier return of 2 then takes 2 off the 9 once (it took 2 off
    ''' each price's row).
    ''' </summary>
    <Fact>
    Public Sub ReturnAfterAPurchaseAtAnotherPriceTakesTheQuantityOnce()
        Execute("DELETE FROM Suppliers WHERE SupNo = 503; INSERT INTO Suppliers (SupNo, SupName, Drugstore, IsInactive) VALUES (503, 'Syrup Depot', 1, 0)")
        Execute("DELETE FROM Stock WHERE ProdNumber = 607; DELETE FROM Items WHERE IteNo = 607; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (607, 'Cough Syrup', 1, 2, 1, 2, 4, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (607, 5, NULL, 1, 1, 1, 4, 0, 4)")
        Dim pur = Forms.Purchase
        pur.Show()
        PickSupplierWhenShown(503)
        Dim msgs = Answering(Sub() pur.btnNew.PerformClick())
        pur.txtReference.Text = "INV-78"
        Dim g = pur.grdItemDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "607")))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Qty", 4)))
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Sale", 5D)))
        msgs.AddRange(Answering(Sub() pur.btnNew.PerformClick()))
        Assert.True("&New" = pur.btnNew.Text, String.Join(" | ", msgs))
        pur.Close()
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Items WHERE IteNo = 607")))

        Dim ret = Forms.Returns
        ret.Show()
        PickSupplierWhenShown(503)
        msgs = Answering(Sub() ret.btnNew.PerformClick())
        ret.txtReference.Text = "RET-6"
        msgs.AddRange(Answering(Sub() TypeInto(ret.grdDetails, 0, "Description", "607")))
        msgs.AddRange(Answering(Sub() TypeInto(ret.grdDetails, 0, "Qty", 2)))
        msgs.AddRange(Answering(Sub() ret.btnNew.PerformClick()))
        Assert.True("&New" = ret.btnNew.Text, String.Join(" | ", msgs))
        ret.Close()
        Assert.Equal(7D, CDec(Scalar("SELECT SUM(IteQty) FROM Items WHERE IteNo = 607")))
    End Sub

    ''' <summary>
    ''' Invoicing > Consignment from the main warehouse to a second one: two lines typed by code with
    ''' their quantities, Save (refused first with the same warehouse on both sides), Modify of a
    ''' quantity and Delete, with the stock moved, moved again and given back.
    ''' </summary>
    <Fact>
    Public Sub ConsignmentSavedModifiedAndDeleted()
        Execute("DELETE FROM Warehouse WHERE WareNo = 4; INSERT INTO Warehouse (WareNo, WareName) VALUES (4, 'Consign Shop')")
        Execute("DELETE FROM Stock WHERE ProdNumber IN (608, 609); DELETE FROM Items WHERE IteNo IN (608, 609); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (608, 'Hand Cream', 1, 3, 1, 3, 1, 6, 1, 0, 0, 0, ''); " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (609, 'Lip Balm', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (608, 10, NULL, 1, 1, 1, 0, 0, 0); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (609, 6, NULL, 1, 1, 1, 0, 0, 0)")
        Dim qty = Function(ware As Integer) Table("SELECT IteQty FROM Items WHERE IteNo IN (608, 609) AND IteWare = @p0 ORDER BY IteNo", ware).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray()
        Dim cons = Forms.Consignment
        cons.Show()
        Dim msgs = Answering(Sub() cons.btnNew.PerformClick())
        cons.cboWare1.SelectedValue = 1
        Dim g = cons.grdConsDetails
        For Each line In {New Object() {"608", 3}, New Object() {"609", 2}}
            ' Mono's grid takes one line from its new row and leaves a blank line above it (its
            ' CurrencyManager commits the added row at once); the next line is typed there.
            Dim blank = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) Not r.IsNewRow AndAlso Convert.ToString(r.Cells("Code").Value) = "")
            Dim at = If(blank Is Nothing, g.NewRowIndex, blank.Index)
            msgs.AddRange(Answering(Sub() TypeInto(g, at, "Description", line(0))))
            ' The cursor has gone on to the next blank line: the Qty is the line's own.
            msgs.AddRange(Answering(Sub() TypeInto(g, at, "Qty", line(1))))
        Next
        Assert.Equal("11.00", cons.txtTotal.Text)
        cons.cboWare2.SelectedValue = 1
        msgs.AddRange(Answering(Sub() cons.btnNew.PerformClick()))
        Assert.Equal(" You Can Not Tarasfer To Same Warehouse", msgs.Last())
        cons.cboWare2.SelectedValue = 4
        msgs.AddRange(Answering(Sub() cons.btnNew.PerformClick()))
        Assert.True("&New" = cons.btnNew.Text, String.Join(" | ", msgs))
        Dim consNo = CInt(cons.txtConsNo.Text)
        Assert.Equal(4, CInt(Scalar("SELECT WareNo2 FROM ConsTitle WHERE ConsNo = @p0 AND ConsYear = @p1", consNo, Now.Year)))
        Assert.Equal(5D, CDec(Scalar("SELECT SUM(Quantity) FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1", consNo, Now.Year)))
        Assert.Equal({7D, 4D}, qty(1))
        Assert.Equal({3D, 2D}, qty(4))

        msgs.AddRange(Answering(Sub() cons.btnModify.PerformClick()))
        Dim row608 = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells("Code").Value) = "608").Index
        msgs.AddRange(Answering(Sub() TypeInto(g, row608, "Qty", 5)))
        msgs.AddRange(Answering(Sub() cons.btnModify.PerformClick()))
        Assert.True("&Modify" = cons.btnModify.Text, String.Join(" | ", msgs))
        Assert.Equal(5D, CDec(Scalar("SELECT Quantity FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1 AND ProdNumber = 608", consNo, Now.Year)))
        Assert.Equal({5D, 4D}, qty(1))
        Assert.Equal({5D, 2D}, qty(4))

        msgs.AddRange(Answering(Sub() cons.btnDelete.PerformClick()))
        cons.Close()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1", consNo, Now.Year)))
        Assert.Equal({10D, 6D}, qty(1))
        Assert.Equal({0D, 0D}, qty(4))
    End Sub

    ''' <summary>
    ''' A stored consignment of a line without size or colour, from the main warehouse to one that
    ''' already holds the item: Modify to another destination takes the quantity back out of the
    ''' stored one, Modify back adds it to the row that is there instead of a second row, and Delete
    ''' gives everything back.
    ''' </summary>
    <Fact>
    Public Sub ConsignmentOfALineWithoutSizeOrColourMovedBetweenDestinations()
        Execute("DELETE FROM Warehouse WHERE WareNo IN (4, 5); INSERT INTO Warehouse (WareNo, WareName) VALUES (4, 'Consign Shop'); INSERT INTO Warehouse (WareNo, WareName) VALUES (5, 'Second Shop')")
        Dim consNo = 9610
        Execute("DELETE FROM Stock WHERE ProdNumber = 610; DELETE FROM Items WHERE IteNo = 610; DELETE FROM ConsTitle WHERE ConsNo = @p0; DELETE FROM ConsDetails WHERE ConsNo = @p0; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (610, 'Face Mask', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (610, 7, NULL, 1, NULL, NULL, 0, 0, 0); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (610, 4, NULL, 4, NULL, NULL, 0, 0, 0); " &
                "INSERT INTO ConsTitle (ConsNo, ConsYear, ConsDate, ConsCurrency, ConsLowRate, ConsTotal, EmpNo, WareNo1, WareNo2) VALUES (@p0, @p1, @p2, 1, 1, 3, 1, 1, 4); " &
                "INSERT INTO ConsDetails (ConsNo, ConsYear, ConsType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) VALUES (@p0, @p1, 'Out', 610, 3, NULL, 0, 1, 1, 0, 1, 1, '', NULL, NULL)",
                consNo, Now.Year, Now.Date)
        ' Quantity and number of rows in each warehouse 1, 4 and 5.
        Dim stock = Function() Table("SELECT IteWare, SUM(IteQty), COUNT(*) FROM Items WHERE IteNo = 610 GROUP BY IteWare ORDER BY IteWare").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & CDec(r(1)).ToString("0") & "x" & r(2)).ToArray()
        Dim cons = Forms.Consignment
        cons.Show()
        cons.FindConsignment(consNo, Now.Year)
        Assert.Equal(consNo.ToString(), cons.txtConsNo.Text)
        Dim msgs As New List(Of String)
        For Each ware In {5, 4}
            msgs.AddRange(Answering(Sub() cons.btnModify.PerformClick()))
            cons.cboWare2.SelectedValue = ware
            msgs.AddRange(Answering(Sub() cons.btnModify.PerformClick()))
            Assert.True("&Modify" = cons.btnModify.Text, String.Join(" | ", msgs))
            Assert.Equal(ware, CInt(Scalar("SELECT WareNo2 FROM ConsTitle WHERE ConsNo = @p0 AND ConsYear = @p1", consNo, Now.Year)))
            If ware = 5 Then Assert.Equal({"1:7x1", "4:1x1", "5:3x1"}, stock())
        Next
        Assert.Equal({"1:7x1", "4:4x1", "5:0x1"}, stock())
        msgs.AddRange(Answering(Sub() cons.btnDelete.PerformClick()))
        cons.Close()
        Assert.Equal({"1:10x1", "4:1x1", "5:0x1"}, stock())
        Assert.Equal({"Are You Sure You Want To Delete This Consignment?"}, msgs.ToArray())
    End Sub

    ''' <summary>
    ''' The bulk change of the selected items (Change Qty > Transfer) with Customer Discount ticked
    ''' and its box left empty asks for the discount and builds no change, instead of failing.
    ''' </summary>
    <Fact>
    Public Sub BulkChangeAsksForAnEmptyCustomerDiscount()
        If ModuleConfigure.pInterface Is Nothing Then ModuleConfigure.pInterface = ModuleConfigure.FillInterfaceConfigure()
        Using f As New GeneralChange
            f.Show()
            f.ckCDiscount.Checked = True
            f.txtCDiscount.Text = ""
            Assert.Equal({"You need To enter a valid Customer Discount before Save!"}, Answering(Sub() f.btnSave.PerformClick()))
            Assert.Equal("", Forms.ChangeQty.strWhereStock)
        End Using
    End Sub

    ''' <summary>
    ''' Inventory Differences, Unprocessed Details of a session in warehouse 1: a lot that two other
    ''' sessions hold is listed once (once per session holding it), a [ typed in Search and a filter
    ''' left when Search is chosen again leave every line (the first threw, the second kept the
    ''' filter), the transfer button shows (it never did), and the transfer records the lot as
    ''' missing in this session (a lot any session held was left out).
    ''' </summary>
    <Fact>
    Public Sub UnprocessedLotListedOnceAndTransferredAsMissing()
        Execute("DELETE FROM Inventory WHERE InvNo IN (8311, 8312, 8313); DELETE FROM InvItems WHERE InventoryNo IN (8311, 8312, 8313); " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (8311, 'Diff Session', 0, 2); " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (8312, 'Diff Other A', 0, 2); " &
                "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (8313, 'Diff Other B', 0, 2)")
        Execute("DELETE FROM Stock WHERE ProdNumber = 8341; DELETE FROM Items WHERE IteNo = 8341; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (8341, 'Diff Gloves', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (8341, 4, NULL, 1, 1, 1, 2, 0, 2); " &
                "INSERT INTO InvItems (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew, IteQtyOld, InventoryNo) VALUES (8341, 4, NULL, 1, 1, 1, 2, 0, 2, 4, 8312); " &
                "INSERT INTO InvItems (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew, IteQtyOld, InventoryNo) VALUES (8341, 4, NULL, 1, 1, 1, 2, 0, 2, 4, 8313)")
        Dim diff = Forms.InventoryDiff
        diff.Show()
        diff.cboInventory.SelectedValue = 8311
        diff.cboWarehouse.SelectedValue = 1
        diff.RBtnUnprocessed.Checked = True
        diff.RbtnDetails.Checked = True
        diff.btnViewDetails.PerformClick()
        Dim g = diff.grdDetails
        Dim lots = Function() g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(r.Cells("Code").Value) = 8341).Select(Function(r) CDec(r.Cells("Qty").Value)).ToArray()
        Assert.Equal({4D}, lots())
        Dim lines = g.RowCount

        diff.RbtnSearch.Checked = True
        diff.txtSearch.Text = "["
        diff.rBtnFilter.Checked = True
        diff.txtSearch.Text = "Diff Glo"
        Assert.Equal(1, g.RowCount)
        diff.RbtnSearch.Checked = True
        Assert.Equal(lines, g.RowCount)

        Assert.True(diff.btnTransferUprocessedInventory.Visible)
        Dim msgs = Answering(Sub() diff.btnTransferUprocessedInventory.PerformClick())
        Assert.True(msgs.Count = 1, String.Join(" | ", msgs))
        Assert.Equal({"0.00|4.00"}, Table("SELECT IteQty, IteQtyOld FROM InvItems WHERE InventoryNo = 8311 AND IteNo = 8341").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
        Assert.Empty(lots())
        diff.Close()
    End Sub

    ''' <summary>
    ''' Change Price on a system that writes dates day first (French): an expiry changed to the 15th
    ''' of March goes into the line Save writes as the 1st of March (it was written back month first
    ''' as "3/01/2030", read as the 3rd of January, and ended as the 1st of January).
    ''' </summary>
    <Fact>
    Public Sub ExpiryChangedWhereDatesAreWrittenDayFirstKeepsItsMonth()
        If CInt(Scalar("SELECT COUNT(*) FROM Stock WHERE ProdNumber = 9651")) = 0 Then
            Execute("INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, AvgCost, AvgCostCurr, Vat, QtyMin) VALUES (9651, N'Eye gel', 5000, 1, 3000, 1, 0, 0)")
            Execute("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId, IteExpdate) VALUES (9651, 5, 1, 1, 1, 0, '2030-06-01')")
        End If
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Module1.pFormName = "ChangeQtysPrices"
        Dim f As New ItemsList
        Try
            f.Show()
            f.OpenList = False
            f.ckBxItem.Checked = True
            f.txtItemNo.Text = "9651" : f.txtItemName.Text = "Eye gel"
            f.btnViewDetails.PerformClick()
            f.btnPrint.PerformClick()
            With f.grdListStock
                .CurrentCell = .Rows(0).Cells("Expiry")
                .CurrentCell.Value = #3/15/2030#
                Assert.Equal(#3/1/2030#, CDate(CType(.Rows(0).DataBoundItem, DataRowView)("Expiry")))
            End With
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stock movements grouped by month with only Transfers ticked, which the grouped view has no
    ''' query for: an empty list, where the column layout met no columns and ended the program.
    ''' </summary>
    <Fact>
    Public Sub MovementsGroupedWithOnlyTransfersShowAnEmptyList()
        Dim f As New Movements
        Try
            f.Show()
            f.RbtnSummary.Checked = True
            f.ckBxGroup.Checked = True
            f.RbtnMonth.Checked = True
            f.ckBxAllMove.Checked = False
            f.ckBxTransfers.Checked = True
            f.btnViewDetails.PerformClick()
            Assert.Equal(0, f.grdListMove.RowCount)
            Assert.False(f.btnExport.Enabled)
        Finally
            f.btnClose.PerformClick()
            f.Dispose()
        End Try
    End Sub

#Region "Movements grouped graph"
    ''' <summary>
    ''' Stock movements grouped by month with Returns and Proformas ticked, then Graph: the returns
    ''' graph holds the returns alone (the proformas' rows went into the returns' table and were
    ''' graphed as returns).
    ''' </summary>
    <Fact>
    Public Sub MovementsGroupedReturnsGraphLeavesTheProformasOut()
        Dim clear = "DELETE FROM RetTitle WHERE RetNo = 8381 AND RetYear = @p0; DELETE FROM ProformaTitle WHERE ProformaNo = 8381 AND ProformaYear = @p0; "
        Execute(clear &
                "INSERT INTO RetTitle (RetNo, RetYear, RetDate, RetCurrency, RetLowRate, RetTotal, RetTotalTtc, RetTotalVat) VALUES (8381, @p0, GETDATE(), 1, 1, 30, 30, 0); " &
                "INSERT INTO ProformaTitle (ProformaNo, ProformaYear, ProformaDate, ProformaCurrency, ProformaLowRate, ProformaTotalTtc, ProformaTotalVat) VALUES (8381, @p0, GETDATE(), 1, 1, 70, 0)", Now.Year)
        Dim f As New Movements
        Try
            f.Show()
            f.RbtnSummary.Checked = True
            f.ckBxGroup.Checked = True
            f.RbtnMonth.Checked = True
            f.ckBxAllMove.Checked = False
            f.ckBxReturns.Checked = True
            f.ckBxProforma.Checked = True
            f.btnGraph.PerformClick()
            Dim shown = Forms.Rep1.CrystalReportViewer1.Controls.OfType(Of TextBox)().Single().Text
            Assert.Contains(vbCrLf & "Return ", shown)
            Assert.DoesNotContain("Proforma", shown)
        Finally
            Forms.Rep1.Close()
            f.btnClose.PerformClick()
            f.Dispose()
            Execute(clear, Now.Year)
        End Try
    End Sub
#End Region

#Region "Warehouse Transfer lines"
    ''' <summary>
    ''' Warehouse Transfer > New: the only line entered, then taken away with its Delete button, and
    ''' Save: the item count is back at 0 and Save refuses the empty transfer (the count kept 1, so
    ''' a transfer without lines was saved).
    ''' </summary>
    <Fact>
    Public Sub TransferWhoseOnlyLineIsDeletedIsNotSaved()
        Execute("DELETE FROM Warehouse WHERE WareNo = 3; INSERT INTO Warehouse (WareNo, WareName) VALUES (3, 'Branch Test')")
        Execute("DELETE FROM Stock WHERE ProdNumber = 607; DELETE FROM Items WHERE IteNo = 607; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (607, 'Nasal Spray', 1, 4, 1, 4, 7, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (607, 8, NULL, 1, 1, 1, 7, 0, 7)")
        Dim trs = Forms.WTransfer
        trs.Show()
        Dim msgs = Answering(Sub() trs.btnNew.PerformClick())
        Dim trsNo = CInt(trs.txtInvNo.Text)
        trs.cboWare2.SelectedIndex = trs.cboWare2.Items.Cast(Of Object).ToList().FindIndex(Function(o) trs.cboWare2.GetItemText(o) = "Branch Test")
        Dim g = trs.grdDetails
        msgs.AddRange(Answering(Sub() TypeInto(g, 0, "Description", "607")))
        Assert.True("1" = trs.txtTotItems.Text, String.Join(" | ", msgs))
        msgs.AddRange(Answering(Sub() OutsideRun.TypeInto(g.Rows(0).Cells("grdBtnDelete"), "")))
        Assert.Equal("0", trs.txtTotItems.Text)
        msgs.AddRange(Answering(Sub() trs.btnNew.PerformClick()))
        Assert.Contains(" You Have to Add Items Before Save ", msgs)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TrsTitle WHERE TrsNo = @p0 AND TrsYear = @p1", trsNo, Now.Year)))
        trs.Close()
    End Sub

    ''' <summary>
    ''' Warehouse Transfer > New, Import Purchase of two purchases holding the same item: each line
    ''' gets an Id of its own (the second import numbered its lines from 1 again, so both lines of
    ''' the item had Id 1, and a change or delete of one line met the other too).
    ''' </summary>
    <Fact>
    Public Sub TransferOfTwoImportedPurchasesKeepsTheirLinesApart()
        Execute("DELETE FROM Warehouse WHERE WareNo = 3; INSERT INTO Warehouse (WareNo, WareName) VALUES (3, 'Branch Test')")
        Execute("DELETE FROM Stock WHERE ProdNumber = 608; DELETE FROM Items WHERE IteNo = 608; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (608, 'Eye Wash', 1, 2, 1, 2, 3, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (608, 20, NULL, 1, 1, 1, 0, 0, 0); " &
                "DELETE FROM ComTitle WHERE ComNo IN (9608, 9609); DELETE FROM ComDetails WHERE ComNo IN (9608, 9609); " &
                "INSERT INTO ComTitle (ComNo, ComYear, ComDate, SupNo, ComCurrency, ComLowRate, ComTotal) VALUES (9608, @p0, GETDATE(), 1, 1, 1, 4), (9609, @p0, GETDATE(), 1, 1, 1, 6); " &
                "INSERT INTO ComDetails (ComNo, ComYear, Id, ProdNumber, Quantity, Cost, Sale, Vat, WareNo, Siz, Col) VALUES (9608, @p0, 1, 608, 2, 2, 3, 0, 1, 1, 1), (9609, @p0, 1, 608, 3, 2, 3, 0, 1, 1, 1)", Now.Year)
        ' Switch 64 shows Import Purchase.
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(64, 1).Insert(64, "1")
        Dim trs = Forms.WTransfer
        trs.Show()
        Dim msgs = Answering(Sub() trs.btnNew.PerformClick())
        For Each no In {9608, 9609}
            OutsideRun.WhenShown(Of SaleList)(Sub(d)
                                                  d.grd.CurrentCell = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("No").Value) = no).Cells("No")
                                                  d.btnOk.PerformClick()
                                              End Sub)
            msgs.AddRange(Answering(Sub() trs.btnImportPurchase.PerformClick()))
        Next
        Dim ids = Table("SELECT Id FROM BillDetailsTemp WHERE StationId = @p0 AND ProdNumber = 608", Module1.PcName & "Transfer").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
        trs.Close()
        ' The bare purchases are taken away again, out of the way of the tests that open Purchase.
        Execute("DELETE FROM ComTitle WHERE ComNo IN (9608, 9609); DELETE FROM ComDetails WHERE ComNo IN (9608, 9609)")
        Assert.True(2 = ids.Length, String.Join(" | ", msgs))
        Assert.NotEqual(ids(0), ids(1))
    End Sub

    ''' <summary>
    ''' Warehouse Transfer > New, an item of cost 4 and price 7 typed twice with real keys, with the
    ''' switch that adds a repeated item to its line (49) on: the line's Net Total is cost times
    ''' quantity, 4 and then 8, as the Total, the saved transfer and an edited line count it (the new
    ''' and the merged line showed price times quantity, 7 and 14).
    ''' </summary>
    <Fact>
    Public Sub TransferLineTotalIsItsCostTimesQuantity()
        Execute("DELETE FROM Warehouse WHERE WareNo = 3; INSERT INTO Warehouse (WareNo, WareName) VALUES (3, 'Branch Test')")
        Execute("DELETE FROM Stock WHERE ProdNumber = 617; DELETE FROM Items WHERE IteNo = 617; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (617, 'Eye Drops', 1, 4, 1, 4, 7, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (617, 8, NULL, 1, 1, 1, 7, 0, 7)")
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(49, 1).Insert(49, "1")
        Dim trs = Forms.WTransfer
        trs.Show()
        Dim totals As New List(Of Decimal)
        Dim msgs = Answering(Sub()
                                 OutsideRun.ClickOn(trs.btnNew)
                                 Do : Application.DoEvents() : Loop Until trs.btnNew.Text = "&Save"
                                 trs.cboWare2.SelectedIndex = trs.cboWare2.Items.Cast(Of Object).ToList().FindIndex(Function(o) trs.cboWare2.GetItemText(o) = "Branch Test")
                                 For Each pass In {1, 2}
                                     OutsideRun.Typing("617", "{Return}")
                                     totals.Add(CDec(trs.grdDetails.Rows(0).Cells("Net Total").Value))
                                 Next
                                 totals.Add(CDec(trs.txtTotal.Text))
                                 trs.btnClose.PerformClick()
                             End Sub)
        trs.Close()
        Assert.True({4D, 8D, 8D}.SequenceEqual(totals), String.Join(", ", totals) & " | " & String.Join(" | ", msgs))
    End Sub
#End Region
    ''' <summary>
    ''' Check Price, scanned with real keys: a barcode whose Barcode row has no product number, then
    ''' one of a product, which shows its name and price with VAT (the first left the shared
    ''' connection open, and every later scan failed to open it).
    ''' </summary>
    <Fact>
    Public Sub CheckPriceScansOnAfterABarcodeWithNoProduct()
        Execute("DELETE FROM Stock WHERE ProdNumber = 8361; DELETE FROM Barcode WHERE Barcode LIKE '836100%'; " &
                "INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, ProdBarcode) VALUES (8361, 'Price Check Tea', 10, 1, 20, '83610002'); " &
                "INSERT INTO Barcode (Barcode, ProdNumber) VALUES ('83610001', NULL)")
        Dim errs As New List(Of String)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s2, e2) errs.Add(e2.Exception.Message)
        Dim f As New CheckPrice
        AddHandler Application.ThreadException, onError
        Try
            f.Show()
            f.Activate()
            Typing("83610001", "{Return}", "{End}", "{shift+Home}", "83610002", "{Return}")
        Finally
            RemoveHandler Application.ThreadException, onError
            f.Dispose()
            ' The data collector's export cannot write a barcode without a product.
            Execute("DELETE FROM Barcode WHERE Barcode = '83610001'")
        End Try
        Assert.True("Price Check Tea" = f.lblProdName.Text, String.Join(" | ", errs))
        Assert.Equal(12D.ToString("n2") & " L.L. TTC", f.lblPriceTTC.Text)
    End Sub

    ''' <summary>
    ''' Change Quantities/Prices, an offer's old prices applied where one product had no discount
    ''' when it joined the offer: the apply names that line and changes no price (that line was
    ''' left out, the other's price restored, and the end message said complete).
    ''' </summary>
    <Fact>
    Public Sub OfferPricesWithALineWithoutDiscountAreNotApplied()
        Execute("DELETE FROM Stock WHERE ProdNumber IN (8371, 8372); DELETE FROM OfferDiscount WHERE OfferDiscountNo = 8371; DELETE FROM OfferDiscountStock WHERE OfferDiscountNo = 8371; " &
                "INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, CDiscount, ProdBarcode) VALUES (8371, 'Offer Brush', 8, 1, 0, 5, ''); " &
                "INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, CDiscount, ProdBarcode) VALUES (8372, 'Offer Soap', 15, 1, 0, 5, ''); " &
                "INSERT INTO OfferDiscount (OfferDiscountNo, OfferDiscountName) VALUES (8371, 'Soap Week'); " &
                "INSERT INTO OfferDiscountStock (OfferDiscountNo, ProdNumber, Sale, SaleCurr, VAT, Discount, OldSale, OldSaleCurr, OldVAT, OldDiscount) VALUES (8371, 8371, 8, 1, 0, 5, 10, 1, 0, 0); " &
                "INSERT INTO OfferDiscountStock (OfferDiscountNo, ProdNumber, Sale, SaleCurr, VAT, Discount, OldSale, OldSaleCurr, OldVAT, OldDiscount) VALUES (8371, 8372, 15, 1, 0, 5, 20, 1, 0, NULL)")
        ModuleConfigure.pInterface = ModuleConfigure.FillInterfaceConfigure()
        Dim chg = Forms.ChangeQty
        chg.Show()
        chg.rbtnOffers.Checked = True
        chg.cboOffersToAdd.SelectedValue = 8371
        chg.rbtnOldPrices.Checked = True
        chg.btnViewOffersList.PerformClick()
        Dim msgs = Answering(Sub() chg.btnChangePrices.PerformClick())
        chg.Close()
        Assert.Equal({"Row 2 has an invalid Code, Sale, Disc% or VAT value." & vbCrLf & "No prices were changed."}, msgs.Skip(1).ToArray())
        Assert.Equal({"8.00|5.00", "15.00|5.00"}, Table("SELECT Sale, CDiscount FROM Stock WHERE ProdNumber IN (8371, 8372) ORDER BY ProdNumber").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
    End Sub

#Region "Items added to an offer"
    ''' <summary>
    ''' Change Quantities/Prices, Offers: an item listed, Modify, its line ticked with another VAT
    ''' and added to the offer: the offer keeps the item's own VAT as its old VAT, beside the new
    ''' one (it kept the new VAT as the old one too).
    ''' </summary>
    <Fact>
    Public Sub ItemAddedToAnOfferWithAnotherVatKeepsItsOldVat()
        Execute("DELETE FROM Stock WHERE ProdNumber = 8381; DELETE FROM OfferDiscount WHERE OfferDiscountNo = 8381; DELETE FROM OfferDiscountStock WHERE OfferDiscountNo = 8381; " &
                "INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, CDiscount, ProdBarcode) VALUES (8381, 'Offer Lotion Vat', 10, 1, 11, 0, ''); " &
                "INSERT INTO OfferDiscount (OfferDiscountNo, OfferDiscountName) VALUES (8381, 'Lotion Week')")
        ModuleConfigure.pInterface = ModuleConfigure.FillInterfaceConfigure()
        Dim chg = Forms.ChangeQty
        chg.Show()
        chg.rbtnOffers.Checked = True
        chg.cboOffersToAdd.SelectedValue = 8381
        chg.txtSearch.Text = "Offer Lotion Vat"
        chg.btnViewDetails.PerformClick()
        chg.btnModify.PerformClick()
        Dim row = chg.grdListStock.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = 8381)
        row.Cells("Select").Value = True
        row.Cells("VAT").Value = 5D
        Dim msgs = Answering(Sub() chg.btnAddToOffer.PerformClick())
        chg.Close()
        Assert.True(1 = msgs.Count, String.Join(" | ", msgs))
        Assert.Equal({"5.00|11.00"}, Table("SELECT VAT, OldVAT FROM OfferDiscountStock WHERE OfferDiscountNo = 8381 AND ProdNumber = 8381").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
    End Sub
#End Region

#Region "Inventory dated last year"
    ''' <summary>
    ''' A count dated last year, saved after one of this year, takes this year's next number (it
    ''' took last year's, which this year's count already had, and its save failed on the key).
    ''' </summary>
    <Fact>
    Public Sub InventoryCountDatedLastYearTakesThisYearsNextNumber()
        Execute("DELETE FROM Inventory WHERE InvNo = 709; INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) VALUES (709, 'Year End Count', 0, 2); DELETE FROM InvItems WHERE InventoryNo = 709")
        Execute("DELETE FROM Stock WHERE ProdNumber = 609; DELETE FROM Items WHERE IteNo = 609; " &
                "INSERT INTO Stock (ProdNumber, ProdName, ProdType, LastCost, LastCostCurr, AvgCost, AvgCostCurr, Sale, SaleCurr, Vat, Discount, CDiscount, ProdBarcode) VALUES (609, 'Gloves Box', 1, 1, 1, 1, 1, 2, 1, 0, 0, 0, ''); " &
                "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (609, 10, NULL, 1, 1, 1, 2, 0, 2)")
        Dim inv = Forms.Inventory
        inv.Show()
        Dim nos As New List(Of Integer)
        For Each d In {Now, Now.AddYears(-1)}
            PickSupplierWhenShown(709)
            Answering(Sub() inv.btnNew.PerformClick())
            inv.txtComDate.Value = d
            inv.txtReference.Text = "Shelf B"
            Answering(Sub() TypeInto(inv.grdDetails, 0, "Description", "609"))
            Answering(Sub() TypeInto(inv.grdDetails, 0, "Qty", 7))
            Dim msgs = Answering(Sub() inv.btnNew.PerformClick())
            Assert.True("&New" = inv.btnNew.Text, String.Join(" | ", msgs))
            nos.Add(CInt(inv.txtInvNo.Text))
        Next
        Assert.Equal(nos(0) + 1, nos(1))
        Assert.Equal(Now.Year - 1, CDate(Scalar("SELECT InvDate FROM InvTitle WHERE InvNo = @p0 AND InvYear = @p1", nos(1), Now.Year)).Year)
        inv.Close()
    End Sub
#End Region

End Class
