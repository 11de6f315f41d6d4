Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The document, file and report forms on the fresh database of the shared fixture, each shown and
''' driven through its own buttons and grid cells as a user would, with the rows checked in the
''' database: a write-off, a production run, a sale order, an estimate, a request for quotation,
''' a gift card spent in a sale, a price coefficient, the bank statement and the VAT summary, a
''' purchase order printed, picked from the list and sent, an item found by the barcode reader,
''' a label exported and imported as a new one, and a new label saved once with a field's Y typed.
''' Needs a display.
''' </summary>
<Collection("Database")>
Public Class DocumentTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Fx.ConfigureStation(New String("0"c, 120))
        Module1.pCurrentSecurity = New String("1"c, 142)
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

    Private Shared Function Query(sql As String, ParamArray values() As Object) As DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Using
    End Function

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Query(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>A product with one lot of qty in warehouse 1 (size and colour 1, no expiry).</summary>
    Private Shared Sub NewProduct(no As Integer, name As String, cost As Decimal, sale As Decimal, qty As Decimal, Optional vat As Decimal = 0, Optional production As Boolean = False)
        Query("INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, CDiscount, ProdIsDisc, QtyMin, Production) " &
              "VALUES (@p0, @p1, @p2, 1, @p3, @p4, 1, @p4, 1, 0, 0, 0, 0, @p5)", no, name, sale, vat, cost, production)
        If qty <> 0 Then Query("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId) VALUES (@p0, @p1, 1, 1, 1, 0)", no, qty)
    End Sub

    ''' <summary>Formulas shown on the formula of product no, in Modify.</summary>
    Private Shared Function FormulaModified(no As Integer) As Formulas
        Dim frm = Forms.Formulas
        frm.Show()
        frm.cboFormula.SelectedValue = no
        frm.btnModify.PerformClick()
        Return frm
    End Function

    Private Shared Function StockQty(no As Integer) As Decimal
        Return CDec(Scalar("SELECT COALESCE(SUM(IteQty), 0) FROM Items WHERE IteNo = @p0", no))
    End Function

    ''' <summary>
    ''' Types text into a grid cell of the row, as the user does; the keys a form sends itself
    ''' afterwards (Sale's Enter to the next line) are handled before the test goes on.
    ''' </summary>
    Private Shared Sub Enter(grd As DataGridView, row As Integer, column As String, value As Object)
        grd.CurrentCell = grd.Rows(row).Cells(column)
        grd.Rows(row).Cells(column).Value = value
        Application.DoEvents()
    End Sub

    ''' <summary>Answers the next message box with the button of that caption.</summary>
    Private Shared Sub Answer(caption As String)
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm")
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 tmr.Dispose()
                                 f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Three codes typed with real keys, each with Return, then the first line's quantity: each code
    ''' goes on the blank line the form adds (under Mono the next code replaced the line before).
    ''' </summary>
    <Fact>
    Public Sub WriteOffLowersTheQuantity()
        NewProduct(901, "Milk", 2, 3, 10)
        NewProduct(902, "Cream", 1, 2, 10)
        NewProduct(903, "Butter", 3, 4, 10)
        Dim des = Forms.Destruction
        des.Show()
        des.btnNew.PerformClick()
        OutsideRun.TypeInto(des.grdDetails.Rows(0).Cells("Description"), "901 {Return} 902 {Return} 903 {Return}")
        Enter(des.grdDetails, 0, "Qty", 4)
        des.btnNew.PerformClick()
        Assert.Equal("&New", des.btnNew.Text)
        Assert.Equal({6D, 9D, 9D}, {StockQty(901), StockQty(902), StockQty(903)})
        Assert.Equal(12D, CDec(Scalar("SELECT DesTotal FROM DesTitle WHERE DesNo = @p0 AND DesYear = @p1", CInt(des.txtInvNo.Text), Now.Year)))
        des.Close()
    End Sub

    <Fact>
    Public Sub ProductionConsumesItsFormulaAndAddsTheProduct()
        NewProduct(911, "Flour", 1, 2, 50)
        NewProduct(912, "Sugar", 2, 3, 20)
        NewProduct(913, "Cake", 0, 10, 0, production:=True)
        Dim frm = FormulaModified(913)
        Enter(frm.grdDetails, 0, "Description", "911")
        Enter(frm.grdDetails, 0, "Qty", 2)
        Enter(frm.grdDetails, 1, "Description", "912")
        frm.btnModify.PerformClick()
        Assert.Equal("4.00", frm.txtTotal.Text)
        frm.Close()

        Dim prod = Forms.Productions
        prod.Show()
        prod.btnNew.PerformClick()
        prod.cboFormula.SelectedValue = 913
        prod.cboWare.SelectedValue = 1
        prod.txtQty.Text = "5"
        Assert.Equal(2, prod.grdDetails.RowCount)
        prod.btnNew.PerformClick()
        Assert.Equal("&New", prod.btnNew.Text)
        Assert.Equal(40D, StockQty(911))
        Assert.Equal(15D, StockQty(912))
        Assert.Equal(5D, StockQty(913))
        Assert.Equal(4D, CDec(Scalar("SELECT Cost FROM ProdTitle WHERE InvNo = @p0 AND InvYear = @p1", CInt(prod.txtInvNo.Text), Now.Year)))
        prod.Close()
    End Sub

    <Fact>
    Public Sub SaleOrderSavedAndFound()
        NewProduct(921, "Chair", 30, 50, 0, vat:=10)
        Dim ord = Forms.SaleOrders
        ord.Show()
        ord.btnNew.PerformClick()
        ord.cboClient.SelectedValue = 1
        Enter(ord.grdDetails, 0, "Description", "921")
        Enter(ord.grdDetails, 0, "Qty", 4)
        ord.btnNew.PerformClick()
        Dim no = CInt(ord.txtInvNo.Text)
        ord.Close()
        Assert.Equal(220D, CDec(Scalar("SELECT OrdTotalTtc FROM SaOrdersTitle WHERE OrdNo = @p0 AND OrdYear = @p1", no, Now.Year)))

        ord = Forms.SaleOrders
        ord.Show()
        Assert.Equal(no.ToString, ord.txtInvNo.Text)
        Assert.Equal("Cash", ord.cboClient.Text)
        Assert.Equal("Chair", ord.grdDetails.Rows(0).Cells("Description").Value)
        Assert.Equal("200.00", ord.txtTotal.Text)
        ord.Close()
    End Sub

    <Fact>
    Public Sub EstimateSavedAndFound()
        NewProduct(931, "Cable", 5, 8, 0)
        Query("INSERT INTO tbProjects (ProjNo, ProjName) VALUES (1, 'Tower')")
        Dim est = Forms.Estimations
        est.Show()
        est.btnNew.PerformClick()
        est.cboProject.SelectedValue = 1
        est.txtRef.Text = "Phase 1"
        Enter(est.grdDetails, 0, "Description", "931")
        Enter(est.grdDetails, 0, "Qty", 12)
        est.btnNew.PerformClick()
        Dim no = CInt(est.txtInvNo.Text)
        est.btnNew.PerformClick()
        Enter(est.grdDetails, 0, "Description", "931")
        est.btnNew.PerformClick()
        Assert.NotEqual(no.ToString, est.txtInvNo.Text)

        est.FindEstimate(no, Now.Year)
        Assert.Equal("Phase 1", est.txtRef.Text)
        Assert.Equal("60.00", est.txtTotal.Text)
        Assert.Equal(60D, CDec(Scalar("SELECT Total FROM EstProjTitle WHERE ProjNo = 1 AND InvNo = @p0", no)))
        est.Close()
    End Sub

    <Fact>
    Public Sub RequestForQuotationSavedAndFound()
        Dim rfq = Forms.RequestQuotes
        rfq.Show()
        rfq.btnNew.PerformClick()
        rfq.txtName.Text = "Mona"
        rfq.txtCompany.Text = "Cedar Build"
        rfq.txtPhone.Text = "555-0142"
        rfq.txtPrice.Text = "1500"
        rfq.btnNew.PerformClick()
        Dim id = CInt(rfq.txtId.Text)
        rfq.btnNew.PerformClick()
        rfq.txtName.Text = "Other"
        rfq.btnNew.PerformClick()
        rfq.Close()

        rfq = Forms.RequestQuotes
        rfq.Show()
        Assert.Equal("&New", rfq.btnNew.Text)
        rfq.FillDetails(id)
        Assert.Equal("Cedar Build", rfq.txtCompany.Text)
        Assert.Equal("555-0142", rfq.txtPhone.Text)
        Assert.Equal("New", rfq.cboStatus.Text)
        rfq.Close()
    End Sub

    <Fact>
    Public Sub CoefficientChangesThePricesOfOneType()
        Query("INSERT INTO [Type] (TypeNo, TypeName) VALUES (7, 'Paint')")
        NewProduct(941, "White Paint", 20, 40, 0)
        NewProduct(942, "Brush", 2, 5, 0)
        Query("UPDATE Stock SET ProdType = 7 WHERE ProdNumber = 941")
        Dim frm = Forms.Coeff
        frm.Show()
        frm.btnNew.PerformClick()
        frm.txtCoeff.Text = "1.25"
        frm.cboType.SelectedValue = 7
        Answer("Yes")
        frm.btnNew.PerformClick()
        Assert.Equal(50D, CDec(Scalar("SELECT Sale FROM Stock WHERE ProdNumber = 941")))
        Assert.Equal(5D, CDec(Scalar("SELECT Sale FROM Stock WHERE ProdNumber = 942")))
        Assert.Equal("Paint", frm.grdCoeff.Rows(0).Cells("Type").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub BankStatementRunsTheBalance()
        Query("INSERT INTO Banks (BankNo, BankName, Branch) VALUES (5, 'Harbour Bank', 'Port')")
        Query("INSERT INTO BankAcc (AccNo, BankNo, AccCurrency, AccNumber) VALUES (1, 5, 1, '5501')")
        Dim rows = {New Object() {1, "In", 100D, #1/15/2002#}, New Object() {2, "In", 50D, #3/1/2003#}, New Object() {3, "Out", 30D, #3/20/2003#}}
        For Each r In rows
            Query("INSERT INTO Checks (CheckId, InOut, AccNo, BankNo, CheckDateSent, Amount, AmountRate, Currency, CheckReturn, TrsNo, TrsYear, TrsAmount, TrsRate, TrsCurrency) " &
                  "VALUES (0, @p1, 1, 5, @p3, @p2, 1, 1, 0, @p0, 2003, @p2, 1, 1)", r)
        Next
        Dim frm = Forms.BankStat
        frm.Show()
        frm.cboBank.SelectedValue = 5
        frm.cboAccount.SelectedValue = 1
        frm.DateTimePicker1.Value = #1/1/2003#
        frm.DateTimePicker2.Value = #12/31/2003#
        frm.btnView.PerformClick()
        Dim balances = frm.grdStatement.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDec(r.Cells("Balance").Value)).ToArray()
        Assert.Equal({100D, 150D, 120D}, balances)
        Assert.Equal("Withdrawal", frm.grdStatement.Rows(2).Cells("Type").Value)
        Assert.Equal("120.00", frm.txtTotBalance.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub VatSummaryOfAFewSales()
        ' Two sales and a credit note in March 2004, one sale after it; VAT at 10 %.
        Dim sales = {New Object() {1, #3/2/2004#, 100D, 100D, 10D, 0}, New Object() {2, #3/9/2004#, 250D, 200D, 20D, 0},
                     New Object() {1, #3/20/2004#, -50D, -50D, -5D, 1}, New Object() {3, #4/2/2004#, 80D, 80D, 8D, 0}}
        For Each s In sales
            Query("INSERT INTO BillTitle (BillNo, BillYear, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalWithVat, BillTotalVat, BillTotalTtc, IsReturn, ClientNo) " &
                  "VALUES (@p0, 2004, @p1, 1, 1, @p2, @p3, @p4, @p2 + @p4, @p5, 1)", s)
        Next
        Dim frm = Forms.VAT
        frm.Show()
        frm.DateTimePicker1.Value = #3/1/2004#
        frm.DateTimePicker2.Value = #3/31/2004#
        frm.btnView.PerformClick()
        Assert.Equal(3, frm.grdVat.RowCount)
        Assert.Equal("Credit Note", frm.grdVat.Rows(2).Cells("Type").Value)
        Assert.Equal(50D, CDec(frm.grdVat.Rows(1).Cells("Total without Vat").Value))
        Assert.Equal("25.00", frm.txtSalesVat.Text)
        Assert.Equal("25.00", frm.txtVatDue.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GiftCardSpentInASale()
        Dim gc = Forms.GCard
        gc.Show()
        gc.btnNew.PerformClick()
        gc.txtCardNo.Text = "7701"
        gc.txtAmount.Text = "5000"
        gc.btnNew.PerformClick()
        Assert.Equal("5,000.00", gc.txtRest.Text)
        gc.Close()

        ' The gift-card button (configuration flag 21) pays the sale with the card read.
        NewProduct(951, "Perfume", 1500, 3000, 5)
        Dim config = Module1.pCurrentConfig.ToCharArray()
        config(21) = "1"c
        Fx.ConfigureStation(New String(config))
        Dim s = New Sale
        s.Show()
        s.btnNew.PerformClick()
        Enter(s.grdDetails, 0, "Description", "951")
        If Not s.PanelSett.Visible Then s.btnSettlement.PerformClick()
        WhenShown(Of CardSwipe)(Sub(f)
                                    f.txtCode.Text = "7701"
                                    f.btnOk.PerformClick()
                                End Sub)
        s.btnPayGift.PerformClick()
        s.btnNew.PerformClick()
        Assert.Equal("&New", s.btnNew.Text)
        s.Close()
        Assert.Equal(3000D, CDec(Scalar("SELECT PayAmount FROM GCard WHERE CardNo = 7701")))

        gc = Forms.GCard
        gc.Show()
        Assert.Equal("2,000.00", gc.txtRest.Text)
        gc.Close()
    End Sub

    ''' <summary>Answers the next file dialog (Mono's) with the file strPath.</summary>
    Private Shared Sub AnswerFile(strPath As String)
        Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
        Dim seen = 0
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                 If f Is Nothing Then Return
                                 ' Mono lists the folder on a thread of its own; let it finish first.
                                 seen += 1
                                 If seen < 5 Then Return
                                 tmr.Stop()
                                 tmr.Dispose()
                                 f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
                                 CType(f.AcceptButton, Button).PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>A purchase order of today for supplier 971 (Nile Pharma), numbered after all others, and its number.</summary>
    Private Shared Function NewOrder(ParamArray lines()() As Object) As Integer
        If Scalar("SELECT SupNo FROM Suppliers WHERE SupNo = 971") Is Nothing Then Query("INSERT INTO Suppliers (SupNo, SupName, TypeNo) VALUES (971, 'Nile Pharma', 0)")
        Dim no = CInt(Scalar("SELECT COALESCE(MAX(OrderNo), 0) + 1 FROM Orders"))
        For Each line In lines
            Query("INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, EmpNo, IsInternal) VALUES (@p0, @p1, @p2, @p3, @p4, 971, 1, 0, 1, 0)", no, Now, line(0), line(1), line(2))
        Next
        Return no
    End Function

    <Fact>
    Public Sub OrderPrintedOnTheTransferLayout()
        Dim strDir = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-printed-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", strDir)
        NewProduct(961, "Bandage 5cm", 2, 3, 0)
        NewProduct(962, "Iodine 50ml", 3, 4, 0)
        Dim no = NewOrder({961, 12, 2}, {962, 6, 0})
        Dim ord = Forms.Orders
        ord.Show()
        ord.btnPrint.PerformClick()
        ord.Close()
        Query("DELETE FROM Orders WHERE OrderNo = @p0", no)
        Dim printed = IO.File.ReadAllText(IO.Directory.GetFiles(strDir).Single())
        IO.Directory.Delete(strDir, True)
        Assert.Contains("Report: CrTransfer.rpt", printed)
        Assert.Matches(no & " +\| Nile Pharma +\| Main .*\| Bandage 5cm +\| 12\.00 +\| 2\.00", printed)
        Assert.Matches("\| Iodine 50ml +\| 6\.00 ", printed)
    End Sub

    <Fact>
    Public Sub OrderPickedFromTheList()
        NewProduct(963, "Gloves", 1, 2, 0)
        Dim older = NewOrder({963, 40, 0})
        Query("UPDATE Orders SET Date = @p1 WHERE OrderNo = @p0", older, #3/14/2005#)
        Dim no = NewOrder({963, 10, 0})
        Dim ord = Forms.Orders
        ord.Show()
        Assert.Equal(no.ToString, ord.txtNo.Text)
        WhenShown(Of SaleList)(Sub(f)
                                   f.grd.CurrentCell = f.grd.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("No").Value) = older).Cells("No")
                                   f.btnOk.PerformClick()
                               End Sub)
        ord.btnViewList.PerformClick()
        Assert.Equal(older.ToString, ord.txtNo.Text)
        Assert.Equal("3 / 2005", ord.cboMonth.Text)
        Assert.Equal("Tot Qty: 40", ord.lblTotQty.Text)
        ord.Close()
        Query("DELETE FROM Orders WHERE OrderNo IN (@p0, @p1)", older, no)
    End Sub

    <Fact>
    Public Sub OrderSentFromTheServer()
        NewProduct(964, "Syringe 5ml", 1, 2, 0)
        Dim no = NewOrder({964, 100, 0})
        Module1.pLocType = 1
        Try
            Dim ord = Forms.Orders
            ord.Show()
            ord.btnSend.PerformClick()
            Assert.False(ord.btnSend.Enabled)
            ord.Close()
        Finally
            Module1.pLocType = 0
        End Try
        Assert.True(CBool(Scalar("SELECT TrsConfirm FROM Orders WHERE OrderNo = @p0", no)))
        Query("DELETE FROM Orders WHERE OrderNo = @p0", no)
    End Sub

    <Fact>
    Public Sub ReaderShowsTheItemOfABarcode()
        NewProduct(965, "Gauze Roll", 1, 2, 0)
        NewProduct(966, "Saline 1L", 1, 2, 0)
        Query("INSERT INTO Barcode (Barcode, ProdNumber) VALUES ('0845000966', 966)")
        ' Flag 48: the reader drops the leading zero, which the program adds back.
        Dim config = Module1.pCurrentConfig.ToCharArray()
        config(48) = "1"c
        Fx.ConfigureStation(New String(config))
        Dim stk = Forms.Stock
        stk.Show()
        stk.FindStockItem("965")
        WhenShown(Of CardSwipe)(Sub(f)
                                    f.txtCode.Text = "845000966"
                                    f.btnOk.PerformClick()
                                End Sub)
        stk.btnReader.PerformClick()
        Assert.Equal("Saline 1L", stk.txtProdName.Text)
        stk.Close()
    End Sub

    <Fact>
    Public Sub LabelExportedAndImportedAsANewLabel()
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-label-" & Guid.NewGuid().ToString("N") & ".xml")
        Dim lbl = Forms.BarcodeCustom
        lbl.Show()
        Dim no = CInt(lbl.txtBarNo.Text)
        AnswerFile(strFile)
        lbl.btnExport.PerformClick()
        AnswerFile(strFile)
        lbl.btnImport.PerformClick()
        Dim newNo = CInt(lbl.txtBarNo.Text)
        lbl.Close()
        IO.File.Delete(strFile)
        Assert.NotEqual(no, newNo)
        Assert.Equal(CInt(Scalar("SELECT MAX(BarNo) FROM BarcCustom")), newNo)
        Dim fields = "SELECT BarName, FieldName, LocX, LocY, SizeW, FontName, FontSize, Thermal FROM BarcCustom WHERE BarNo = @p0 ORDER BY Id"
        Dim rows = Function(n As Integer) Query(fields, n).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
        Assert.NotEmpty(rows(no))
        Assert.Equal(rows(no), rows(newNo))
    End Sub

    ''' <summary>
    ''' While a label is modified, a field's new X shows when the preview is clicked (a real click),
    ''' and choosing another field fills its boxes without saving the first field's into it; the
    ''' field list shows Curr1 once.
    ''' </summary>
    <Fact>
    Public Sub LabelFieldMovedAndAnotherChosenKeepsItsPlace()
        Dim lbl = Forms.BarcodeCustom
        lbl.Show()
        Dim no = CInt(lbl.txtBarNo.Text)
        Dim place = "SELECT LocX, LocY, SizeW, SizeH FROM BarcCustom WHERE BarNo = @p0 AND FieldName = @p1"
        Dim other = Query(place, no, "SupName1").Rows(0).ItemArray
        Assert.Equal(1, lbl.cboFieldName.Items.Cast(Of DataRowView)().Count(Function(r) CStr(r("FieldName")) = "Curr1"))
        lbl.btnModify.PerformClick()
        Dim box = lbl.grBxLabel.Controls.Cast(Of TextBox)().First(Function(x) CStr(x.Tag) = lbl.cboFieldName.Text)
        lbl.nupFieldLocX.Value = 900
        ClickOn(lbl.CrRepPreview, New Point(100, 200))
        Dim t = Now.AddSeconds(5)
        While box.Left <> 120 AndAlso Now < t
            Application.DoEvents()
        End While
        Assert.Equal(120, box.Left)
        lbl.cboFieldName.SelectedValue = "SupName1"
        lbl.btnModify.PerformClick()
        lbl.Close()
        ' Curr1 is built from SaleTTC1 when the label is read: the Save stores no Curr1 row.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BarcCustom WHERE BarNo = @p0 AND FieldName = 'Curr1'", no)))
        Assert.Equal(other, Query(place, no, "SupName1").Rows(0).ItemArray)
    End Sub

    ''' <summary>
    ''' New, a name and a field's Y typed with real keys, Save clicked: one new label, under the
    ''' number New took (no template label left beside it), with the Y typed and the field's
    ''' template size kept.
    ''' </summary>
    <Fact>
    Public Sub LabelNewSavedOnceWithItsTypedY()
        Dim lbl = Forms.BarcodeCustom
        lbl.Show()
        Dim labels = CInt(Scalar("SELECT COUNT(DISTINCT BarNo) FROM BarcCustom"))
        lbl.btnNew.PerformClick()
        Dim no = CInt(lbl.txtBarNo.Text)
        Dim field = lbl.cboFieldName.Text
        Dim size = Scalar("SELECT SizeW FROM BarcCustom WHERE BarNo = @p0 AND FieldName = @p1", no, field)
        lbl.Activate()
        ClickOn(lbl.txtBarName)
        Typing("{End}", "{shift+Home}", "Shelf 40x25")
        ClickOn(lbl.nupFieldLocY)
        Typing("{End}", "{shift+Home}", "640")
        ' The click on Save is handled in Typing's message loop.
        ClickOn(lbl.btnNew)
        Typing()
        lbl.Close()
        Assert.Equal(labels + 1, CInt(Scalar("SELECT COUNT(DISTINCT BarNo) FROM BarcCustom")))
        Assert.Equal("Shelf 40x25", CStr(Scalar("SELECT MAX(BarName) FROM BarcCustom WHERE BarNo = @p0", no)))
        Assert.Equal(640, CInt(Scalar("SELECT LocY FROM BarcCustom WHERE BarNo = @p0 AND FieldName = @p1", no, field)))
        Assert.Equal(size, Scalar("SELECT SizeW FROM BarcCustom WHERE BarNo = @p0 AND FieldName = @p1", no, field))
    End Sub

    ''' <summary>Lines typed with real keys: code, Return, quantity, Return, Return for the next line.</summary>
    <Fact>
    Public Sub PurchaseOfTypedLinesSaved()
        NewProduct(981, "Rice 1kg", 2, 3, 10)
        NewProduct(982, "Oil 1L", 4, 6, 0)
        If Scalar("SELECT SupNo FROM Suppliers WHERE SupNo = 971") Is Nothing Then Query("INSERT INTO Suppliers (SupNo, SupName, TypeNo) VALUES (971, 'Nile Pharma', 0)")
        If Scalar("SELECT SupNo FROM Suppliers WHERE SupNo = 972") Is Nothing Then Query("INSERT INTO Suppliers (SupNo, SupName, TypeNo) VALUES (972, 'Nile Traders', 0)")
        Dim pur = Forms.Purchase
        pur.Show()
        ' The supplier's name typed in the list's search, PageDown goes to the last one found (Mono's
        ' SendKeys typed the list's {PGDN} into the search as an apostrophe, which found none).
        WhenShown(Of SuppliersList)(Sub(f) Typing("Nile", "{Next}", "{Return}"))
        pur.btnNew.PerformClick()
        pur.txtReference.Text = "INV-77"
        pur.Activate()
        pur.grdItemDetails.Focus()
        ' The code's Return used to move the cell while it was committed, and Mono committed again
        ' without end (a stack overflow).
        Typing("981", "{Return}", "3", "{Return}", "{Return}", "982", "{Return}", "2", "{Return}")
        pur.btnNew.PerformClick()
        Assert.Equal("&New", pur.btnNew.Text)
        Dim lines = Query("SELECT ProdNumber, Quantity FROM ComDetails WHERE ComNo = @p0 AND ComYear = @p1 ORDER BY ProdNumber", CInt(pur.txtComNo.Text), CInt(pur.txtComYear.Text))
        Assert.Equal({"981|3.00", "982|2.00"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "|" & r(1)).ToArray())
        Assert.Equal(972, CInt(Scalar("SELECT SupNo FROM ComTitle WHERE ComNo = @p0 AND ComYear = @p1", CInt(pur.txtComNo.Text), CInt(pur.txtComYear.Text))))
        pur.Close()
    End Sub

    ''' <summary>
    ''' A consignment's line typed with real keys, on the blank line the form adds itself: after a
    ''' code not found (its line is taken out and a blank one added); the blank line's x leaves one;
    ''' a code typed again adds 1 to its line, and the next is typed on the blank line; Return on the
    ''' blank line adds 1 to the line above, through the list on its name (nothing happened).
    ''' </summary>
    <Fact>
    Public Sub ConsignmentOfATypedLineSaved()
        If Scalar("SELECT WareNo FROM Warehouse WHERE WareNo = 2") Is Nothing Then Query("INSERT INTO Warehouse (WareNo, WareName) VALUES (2, N'Branch')")
        NewProduct(983, "Soap", 1, 2, 30)
        NewProduct(984, "Sponge", 1, 3, 30)
        Dim con = Forms.Consignment
        con.Show()
        con.btnNew.PerformClick()
        con.cboWare2.SelectedValue = 2
        con.Activate()
        con.grdConsDetails.Focus()
        con.grdConsDetails.CurrentCell = con.grdConsDetails.Rows(0).Cells("Description")
        ' On the grid's own new row Mono added two rows and lost the line; Save then said so.
        Answering(Sub()
                      Typing("98399", "{Return}", "983", "{Return}")
                      OutsideRun.TypeInto(con.grdConsDetails.Rows(1).Cells("grdBtnDelete"), "")
                      con.grdConsDetails.CurrentCell = con.grdConsDetails.Rows(0).Cells("Qty")
                      Typing("5", "{Return}")
                      ' Typed again, a code adds 1 to its line and the cursor goes down to the blank line
                      ' (Mono typed the form's {PGDN} as an apostrophe into the line, and 984 after it).
                      OutsideRun.TypeInto(con.grdConsDetails.Rows(1).Cells("Description"), "983 {Return}")
                      Assert.Equal(1, con.grdConsDetails.CurrentCell.RowIndex)
                      OutsideRun.PickWhenListed(984)
                      Typing("984", "{Return}", "{Return}")
                      Assert.Equal(3, con.grdConsDetails.RowCount)
                      con.btnNew.PerformClick()
                  End Sub)
        Assert.Equal("&New", con.btnNew.Text)
        Assert.Equal(6D, CDec(Scalar("SELECT Quantity FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1 AND ProdNumber = 983", CInt(con.txtConsNo.Text), CInt(con.txtConsYear.Text))))
        Assert.Equal(2D, CDec(Scalar("SELECT Quantity FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1 AND ProdNumber = 984", CInt(con.txtConsNo.Text), CInt(con.txtConsYear.Text))))
        con.Close()
    End Sub

    ''' <summary>
    ''' New clicked, then keys only with no click in the grid: three codes typed (code, Return), an
    ''' unknown one among them, keep three lines (no cell was current: the first Return threw and Mono
    ''' ended the program; later the next code went on the line just filled and replaced it). A line's
    ''' x, clicked with the cursor on its Qty, deletes it at once. After Modify, a code typed at once
    ''' goes on the blank line (the cursor stayed on the first line's Stock button and the code was lost);
    ''' then an item picked in the blank line's Stock list and a code at once: the picked item was lost.
    ''' Escape in the lot list of an item picked there, then a code: the code went onto the line above.
    ''' </summary>
    <Fact>
    Public Sub ConsignmentOfThreeTypedCodesAndALineDeletedWithItsX()
        If Scalar("SELECT WareNo FROM Warehouse WHERE WareNo = 2") Is Nothing Then Query("INSERT INTO Warehouse (WareNo, WareName) VALUES (2, N'Branch')")
        NewProduct(985, "Towel", 1, 2, 30)
        NewProduct(986, "Comb", 1, 2, 30)
        NewProduct(987, "Brush", 1, 2, 30)
        NewProduct(988, "Hairpin", 1, 2, 30)
        NewProduct(989, "Razor", 1, 2, 30)
        NewProduct(976, "Loofah", 1, 2, 30)
        Query("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId, IteExpdate) VALUES (976, 7, 1, 1, 1, 0, '2028-06-30')")
        NewProduct(977, "Pumice", 1, 2, 30)
        Dim con = Forms.Consignment
        con.Show()
        con.Activate()
        ' The click on New is handled in Typing's message loop.
        OutsideRun.ClickOn(con.btnNew)
        Answering(Sub() Typing("985", "{Return}", "986", "{Return}", "98599", "{Return}", "987", "{Return}"))
        Assert.Equal(4, con.grdConsDetails.RowCount)
        OutsideRun.TypeInto(con.grdConsDetails.Rows(1).Cells("Qty"), "")
        OutsideRun.TypeInto(con.grdConsDetails.Rows(1).Cells("grdBtnDelete"), "")
        con.cboWare2.SelectedValue = 2
        con.btnNew.PerformClick()
        Assert.Equal("&New", con.btnNew.Text)
        Dim lines = Function() Query("SELECT ProdNumber FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1 ORDER BY ProdNumber", CInt(con.txtConsNo.Text), CInt(con.txtConsYear.Text)).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        Assert.Equal({985, 987}, lines())
        OutsideRun.ClickOn(con.btnModify)
        Typing("986", "{Return}")
        Answering(Sub() OutsideRun.TypeInto(con.grdConsDetails.Rows(con.grdConsDetails.RowCount - 1).Cells("grdBtnStock"), "Hairpin {Return} 989 {Return}"))
        OutsideRun.WhenShown(Of Items)(Sub(f) Process.Start("xdotool", "key Escape").WaitForExit())
        Answering(Sub() OutsideRun.TypeInto(con.grdConsDetails.Rows(con.grdConsDetails.RowCount - 1).Cells("grdBtnStock"), "Loofah {Return} 977 {Return}"))
        con.btnModify.PerformClick()
        Assert.Equal({977, 985, 986, 987, 988, 989}, lines())
        con.Close()
    End Sub

    ''' <summary>
    ''' Consignment, New clicked, a code of two lots typed with real keys: the lot list opens
    ''' (first after the start it threw, its stock table not made yet). Escape there takes the only
    ''' line out, and the code is typed again (the move to the new line, made from no cell, threw);
    ''' the second lot is picked with Down and Return and saved. The same Escape after the item is
    ''' picked in the only line's Stock list, then the code: it was left as text, not looked up.
    ''' </summary>
    <Fact>
    Public Sub ConsignmentLotPickedFromTheLotList()
        If Scalar("SELECT WareNo FROM Warehouse WHERE WareNo = 2") Is Nothing Then Query("INSERT INTO Warehouse (WareNo, WareName) VALUES (2, N'Branch')")
        NewProduct(978, "Shampoo", 1, 2, 5)
        Query("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId, IteExpdate) VALUES (978, 7, 1, 1, 1, 0, '2028-06-30')")
        NewProduct(979, "Conditioner", 1, 2, 5)
        Dim con = Forms.Consignment
        con.Show()
        con.Activate()
        OutsideRun.ClickOn(con.btnNew)
        Typing("978", "{Return}", "{Escape}")
        OutsideRun.WhenShown(Of Items)(Sub(f) Process.Start("xdotool", "key Escape").WaitForExit())
        OutsideRun.TypeInto(con.grdConsDetails.Rows(0).Cells("grdBtnStock"), "Shampoo {Return} 978 {Return} {Down} {Return}")
        con.cboWare2.SelectedValue = 2
        Answering(Sub() con.btnNew.PerformClick())
        Assert.Equal(New Date(2028, 6, 30), CDate(Scalar("SELECT ExpDate FROM ConsDetails WHERE ConsNo = @p0 AND ConsYear = @p1 AND ProdNumber = 978", CInt(con.txtConsNo.Text), CInt(con.txtConsYear.Text))))
        con.Close()
    End Sub

    ''' <summary>A material of two lots: its lot is chosen in the lot list (Items), with Return.</summary>
    <Fact>
    Public Sub FormulaMaterialOfTwoLotsTakenFromTheLotList()
        NewProduct(914, "Yeast", 1, 2, 5)
        Query("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId, Price) VALUES (914, 7, 1, 1, 1, 1, 2.5)")
        NewProduct(915, "Bread", 0, 4, 0, production:=True)
        Dim frm = FormulaModified(915)
        OutsideRun.PickLotWhenListed()
        Enter(frm.grdDetails, 0, "Description", "914")
        frm.btnModify.PerformClick()
        Assert.Equal(1D, CDec(Scalar("SELECT Quantity FROM TFormulas WHERE FormulaNo = 915 AND ProdNumber = 914")))
        frm.Close()
    End Sub

    ''' <summary>Three materials typed with keys only (code, Return) are three lines of the formula.</summary>
    <Fact>
    Public Sub FormulaOfThreeTypedMaterialsSaved()
        NewProduct(916, "Malt", 1, 2, 5)
        NewProduct(917, "Hops", 1, 2, 5)
        NewProduct(918, "Water", 1, 2, 5)
        NewProduct(919, "Beer", 0, 4, 0, production:=True)
        Dim frm = FormulaModified(919)
        OutsideRun.TypeInto(frm.grdDetails.Rows(0).Cells("Description"), "916 {Return} 917 {Return} 918 {Return}")
        frm.btnModify.PerformClick()
        Assert.Equal({916, 917, 918}, Query("SELECT ProdNumber FROM TFormulas WHERE FormulaNo = 919 ORDER BY ProdNumber").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
        frm.Close()
    End Sub

End Class
