Imports System.Data.SqlClient
Imports System.Reflection
Imports Alvetra

''' <summary>
''' The sale side on the fresh database of the shared fixture, each form shown and driven through
''' its own buttons and grid as a cashier would, with the rows checked in the database: a cash sale
''' recorded and found again, a sale settled in two currencies, a credit invoice paid by a receipt,
''' a proforma numbered, saved and deleted, a remark written on a purchase order, a lab test
''' recorded with its invoice, and the seats of an event laid out, reserved, confirmed and
''' cancelled. Dialogs the program opens (client list, message boxes, proforma numbering,
''' remarks) are answered by a timer as the user would answer them. Needs a display.
''' </summary>
<Collection("Database")>
Public Class SaleTests
    Implements IDisposable

    ' Local currency 1 (L.L., rate 1) and currency 2 ($) at 1500.
    Private Const DollarRate As Decimal = 1500D

    ' Message boxes seen while a test ran (caption: text) and the answers to give them in turn.
    Private ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Watch As New Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly Shown As New List(Of Form)

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        ' Logged in with every permission, the second-currency settlement fields and the cash
        ' button switched on (configuration flags 0 and 22), everything else off.
        Dim config As Char() = New String("0"c, 200).ToCharArray()
        config(0) = "1"c
        config(22) = "1"c
        Fx.ConfigureStation(New String(config))
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pCurrentUser = "1"
        Module1.pLockDate = #1/1/2000#

        If Scalar("SELECT COUNT(*) FROM Currencys WHERE CurrNo = 2") = 0 Then
            Exec("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive, LowRate, HighRate, CurrRate, UpdateRate) VALUES (2, N'US Dollar', N'$', 1, @p0, @p0, @p0, 0)", DollarRate)
            Exec("INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (2, '2000-01-01', @p0, @p0)", DollarRate)
        End If
        If Scalar("SELECT COUNT(*) FROM Clients WHERE ClientNo = 2") = 0 Then
            Exec("INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (2, N'Rana Haddad', 0, 0, 0, 0, 0, 0)")
        End If

        AddHandler Watch.Tick, AddressOf AnswerMessageBoxes
        Watch.Start()
        ' Mono hands an exception of a Load handler to this event (with none, it ends the
        ' application and disposes every form); the test sees it in Seen.
        AddHandler Application.ThreadException, AddressOf Thrown
    End Sub

    Private Sub Thrown(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Seen.Add("Exception: " & e.Exception.ToString())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Anything left in Save mode asks before it closes; the watch says yes.
        For i As Integer = 1 To 5
            Answers.Enqueue(DialogResult.Yes)
        Next
        For Each f In Shown
            If Not f.IsDisposed Then f.Close()
            If Not f.IsDisposed Then f.Dispose()
        Next
        Watch.Stop()
        Watch.Dispose()
        RemoveHandler Application.ThreadException, AddressOf Thrown
        Fx.RemoveStation()
    End Sub

#Region " Helpers "

    Private Shared Function Command(sql As String, values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, Module1.objConn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    Private Shared Function Table(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(Command(sql, values))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Table(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    Private Shared Sub Exec(sql As String, ParamArray values() As Object)
        Table(sql, values)
    End Sub

    ''' <summary>A product with its price in L.L. and ten in warehouse 1.</summary>
    Private Shared Sub Product(no As Integer, name As String, price As Decimal, cost As Decimal)
        If Scalar("SELECT COUNT(*) FROM Stock WHERE ProdNumber = @p0", no) <> 0 Then Return
        Exec("INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, WSale, WSaleCurr, Vat, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, CDiscount, ProdIsDisc, QtyMin, Production) " &
             "VALUES (@p0, @p1, @p2, 1, @p2, 1, 0, @p3, 1, @p3, 1, 0, 0, 0, 0, 1)", no, name, price, cost)
        Exec("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId) VALUES (@p0, 10, 1, 1, 1, 0)", no)
    End Sub

    Private Function Open(Of T As Form)(f As T) As T
        Shown.Add(f)
        f.StartPosition = FormStartPosition.Manual
        f.Location = New Point(0, 0)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The first proforma asks for the numbering: from 100, five numbers at a time.</summary>
    Private Sub NumberProformasFrom100()
        If Scalar("SELECT COUNT(*) FROM ProformaConfig WHERE FieldName = 'txtStart' AND ISNUMERIC(FieldText) = 1") = 0 Then
            WhenShown(Of ProformaConfig)(Sub(f)
                                             f.txtStart.Text = "100"
                                             f.txtSkip.Text = "5"
                                             f.btnSave.PerformClick()
                                         End Sub)
        End If
    End Sub

    ''' <summary>Types a product number into the blank line of a grid, as the cashier does.</summary>
    Private Shared Sub TypeCode(grd As DataGridView, code As Integer)
        Dim row = grd.Rows(grd.RowCount - 1)
        grd.CurrentCell = row.Cells("Description")
        row.Cells("Description").Value = code.ToString()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Every message box the program opens is recorded and answered with the next queued answer
    ''' (OK/Cancel when none is queued), as the user would click it.
    ''' </summary>
    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Modal AndAlso Not Loading() AndAlso f.DialogResult = DialogResult.None Then
                Dim text = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic) _
                    .Where(Function(fi) fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text")) _
                    .Select(Function(fi) CStr(fi.GetValue(f))).FirstOrDefault()
                Seen.Add(f.Text & ": " & text)
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
            End If
        Next
    End Sub

    ''' <summary>Picks the line numbered no in the client list the caller opens next.</summary>
    Private Shared Sub PickClient(no As Integer)
        WhenShown(Of SuppliersList)(Sub(f)
                                        Dim row = f.grdSupList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("No").Value) = no)
                                        f.grdSupList.CurrentCell = row.Cells("Name")
                                        f.grdSupList.Refresh()
                                        Module1.pStrCode = CStr(row.Cells("No").Value)
                                        Module1.pStrName = CStr(row.Cells("Name").Value)
                                        f.btnOk.PerformClick()
                                    End Sub)
    End Sub

    Private Shared Function Settlement(no As Integer, year As Integer, Optional doc As String = "Bill") As String()
        Return Table("SELECT Type, Amount, CurrNo, Rate FROM " & doc & "Settl WHERE " & doc & "No = @p0 AND " & doc & "Year = @p1 ORDER BY Type, CurrNo", no, year).Rows.Cast(Of DataRow)() _
            .Select(Function(r) String.Format("{0} {1:0.00} {2} {3:0.##}", r("Type"), r("Amount"), r("CurrNo"), r("Rate"))).ToArray()
    End Function

    ''' <summary>What act printed: the one file the Crystal Reports stand-in wrote.</summary>
    Private Shared Function PrintedBy(act As Action) As String
        Dim strDir = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-printed-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", strDir)
        act()
        Dim printed = IO.File.ReadAllText(IO.Directory.GetFiles(strDir).Single())
        IO.Directory.Delete(strDir, True)
        Return printed
    End Function

    ''' <summary>
    ''' A prescription (Interaction and Overdose shown) being entered with three lines: 501 and 503
    ''' of one generic, 502 of a generic that interacts with it at level 3.
    ''' </summary>
    Private Function PrescriptionOfThreeDrugs() As Proforma
        Product(501, "Paracetamol 500mg", 2000D, 1000D)
        Product(502, "Warfarin 5mg", 9000D, 6000D)
        Product(503, "Panadol Extra", 3000D, 1500D)
        If Scalar("SELECT COUNT(*) FROM Generic WHERE PhgNo = 91") = 0 Then
            Exec("INSERT INTO Generic (PhgNo, PhgName) VALUES (91, N'Paracetamol'); INSERT INTO Generic (PhgNo, PhgName) VALUES (92, N'Warfarin')")
            Exec("INSERT INTO ProdGen (GenerNo, ProdNumber) VALUES (91, 501); INSERT INTO ProdGen (GenerNo, ProdNumber) VALUES (92, 502); INSERT INTO ProdGen (GenerNo, ProdNumber) VALUES (91, 503)")
            Exec("INSERT INTO InterGen (GenerNo, InterNo, LevelNo) VALUES (91, 92, 3)")
        End If
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(65, 1).Insert(65, "1")
        NumberProformasFrom100()
        Dim p = Open(New Proforma)
        p.btnNew.PerformClick()
        For Each code In {501, 502, 503}
            If code <> 501 Then p.GetType().GetMethod("grdDetails_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, {p.grdDetails, New KeyEventArgs(Keys.Enter)})
            TypeCode(p.grdDetails, code)
        Next
        Return p
    End Function

#End Region

    <Fact>
    Public Sub CashSaleIsRecordedAndFoundAgain()
        Product(101, "Aspirin 500", 1000D, 600D)
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 101)
        Assert.Equal("1,000.00", s.txtTotalTTC.Text)
        s.btnNew.PerformClick()
        Assert.Equal("&New", s.btnNew.Text)
        Dim no = CInt(s.txtInvNo.Text), year = CInt(s.txtInvYear.Text)

        Dim title = Table("SELECT ClientNo, BillTotalTtc, BillProfit FROM BillTitle WHERE BillNo = @p0 AND BillYear = @p1", no, year).Rows(0)
        Assert.Equal(1, CInt(title("ClientNo")))
        Assert.Equal(1000D, CDec(title("BillTotalTtc")))
        Assert.Equal(400D, CDec(title("BillProfit")))
        Assert.Equal(101, CInt(Scalar("SELECT ProdNumber FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1", no, year)))
        ' The cash client with nothing settled pays the total in cash.
        Assert.Equal({"1 1000.00 1 1", "2 1000.00 1 1"}, Settlement(no, year))
        Assert.Equal(9D, CDec(Scalar("SELECT IteQty FROM Items WHERE IteNo = 101 AND IteWare = 1")))

        ' A second sale, then back to the first by its number.
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 101)
        s.btnNew.PerformClick()
        Assert.NotEqual(no.ToString(), s.txtInvNo.Text)
        s.FindSale(Date.Today, no, year)
        Assert.Equal(no.ToString(), s.txtInvNo.Text)
        Assert.Equal("1,000.00", s.txtTotalTTC.Text)
        Assert.Equal(101, CInt(s.grdDetails.Rows(0).Cells("Code").Value))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' A line's red x takes its row out of the bill's table too (Mono's Rows.Remove on a bound
    ''' grid took out only the grid's row, and the save billed the line again from the grid).
    ''' </summary>
    <Fact>
    Public Sub LineDeletedWithItsRedXIsNotBilled()
        Product(101, "Aspirin 500", 1000D, 600D)
        Product(106, "Zinc 50", 5000D, 3000D)
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 101)
        TypeCode(s.grdDetails, 106)
        s.grdDetails.CurrentCell = s.grdDetails.Rows(0).Cells("grdBtnDelete")
        s.grdDetails.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.grdDetails, {New DataGridViewCellEventArgs(s.grdDetails.CurrentCell.ColumnIndex, 0)})
        Assert.Equal({"Zinc 50", ""}, s.grdDetails.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Description").Value)).ToArray())
        s.btnNew.PerformClick()
        Dim no = CInt(s.txtInvNo.Text), year = CInt(s.txtInvYear.Text)
        Assert.Equal(5000D, CDec(Scalar("SELECT BillTotalTtc FROM BillTitle WHERE BillNo = @p0 AND BillYear = @p1", no, year)))
        Assert.Equal(106, CInt(Table("SELECT ProdNumber FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1", no, year).Rows.Cast(Of DataRow)().Single()(0)))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' A client's special discount comes on top of the item's own once: a line of an item at 5%
    ''' off, the client of 10% picked twice, bills 15% (each pick added the 10% again).
    ''' </summary>
    <Fact>
    Public Sub ClientPickedTwiceDiscountsTheLineOnce()
        Product(161, "Thermometer", 10000D, 6000D)
        Exec("UPDATE Stock SET Discount = 5 WHERE ProdNumber = 161")
        If Scalar("SELECT COUNT(*) FROM Clients WHERE ClientNo = 41") = 0 Then
            Exec("INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (41, N'Karim Saad', 0, 10, 0, 0, 0, 0)")
        End If
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 161)
        For i = 1 To 2
            PickClient(41)
            s.btnClientsList.PerformClick()
        Next
        Assert.Equal("8,500.00", s.txtTotalTTC.Text)
        s.btnNew.PerformClick()
        Assert.Equal(15D, CDec(Scalar("SELECT Discount FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1", CInt(s.txtInvNo.Text), CInt(s.txtInvYear.Text))))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' The taxed part of a bill (BillTotalWithVat, which the journal and the VAT report set against
    ''' BillTotal) is the total of its lines that carry VAT, at any rate: 1,000 at 11% VAT and
    ''' 2,000 without give 1,000 (it was ten times the VAT, 1,100).
    ''' </summary>
    <Fact>
    Public Sub TaxedPartOfABillAtElevenPercentVat()
        Product(162, "Sunscreen", 1000D, 600D)
        Product(163, "Cotton Wool", 2000D, 1500D)
        Exec("UPDATE Stock SET Vat = 11 WHERE ProdNumber = 162")
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 162)
        TypeCode(s.grdDetails, 163)
        Assert.Equal("1,000.00", s.txtTotalWithVat.Text)
        s.btnNew.PerformClick()
        Dim title = Table("SELECT BillTotal, BillTotalWithVat, BillTotalVat, BillTotalTtc FROM BillTitle WHERE BillNo = @p0 AND BillYear = @p1", CInt(s.txtInvNo.Text), CInt(s.txtInvYear.Text)).Rows(0)
        Assert.Equal({3000D, 1000D, 110D, 3110D}, title.ItemArray.Select(Function(v) CDec(v)))
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub SaleSettledInPoundsAndDollars()
        Product(102, "Vitamin C", 3000D, 2000D)
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 102)
        If Not s.PanelSett.Visible Then s.btnSettlement.PerformClick()
        s.cboSettCurr.SelectedValue = 2
        Assert.Equal(DollarRate, CDec(s.txtSettRate.Text))
        s.txtSettLL.Text = "1500"
        s.txtSettUS.Text = "1"
        s.btnCash.PerformClick()
        s.btnNew.PerformClick()
        Assert.Equal("&New", s.btnNew.Text)

        ' 1,500 L.L. and $1 at 1,500 paid, 3,000 L.L. in the drawer.
        Assert.Equal({"1 3000.00 1 1", "2 1500.00 1 1", "2 1.00 2 1500"}, Settlement(CInt(s.txtInvNo.Text), CInt(s.txtInvYear.Text)))
        Assert.Empty(Seen)
    End Sub

#Region " Change box left with a key "

    ''' <summary>
    ''' The change box cleared and left with Return at a till without the cash button, before its
    ''' Leave sets it to 0.00: the cursor stays and nothing is thrown (the key's handler read the
    ''' empty box as a number; with the cash button there, its focus runs the Leave first).
    ''' </summary>
    <Fact>
    Public Sub ChangeBoxClearedAndLeftWithReturnWithoutCashButton()
        Product(102, "Vitamin C", 3000D, 2000D)
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(22, 1).Insert(22, "0")
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        TypeCode(s.grdDetails, 102)
        If Not s.PanelSett.Visible Then s.btnSettlement.PerformClick()
        OutsideRun.ClickOn(s.txtRetLL)
        OutsideRun.Typing()
        s.txtRetLL.Text = ""
        OutsideRun.Typing("{Return}")
        Assert.True(s.txtRetLL.Focused)
        Assert.Empty(Seen)
    End Sub

#End Region

    <Fact>
    Public Sub ReceiptPaysACreditInvoice()
        Product(103, "Insulin pen", 2000D, 1500D)
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        PickClient(2)
        s.btnClientsList.PerformClick()
        Assert.Equal("2", s.txtClientNo.Text)
        TypeCode(s.grdDetails, 103)
        s.btnNew.PerformClick()
        Dim billNo = CInt(s.txtInvNo.Text), billYear = CInt(s.txtInvYear.Text)
        ' A client's unsettled sale is on credit.
        Assert.Equal({"9 2000.00 1 1"}, Settlement(billNo, billYear))
        s.Close()

        Dim r = Open(New Receipts)
        PickClient(2)
        r.btnNew.PerformClick()
        Assert.Equal("2", r.txtClientNo.Text)
        Dim line = r.grdRecDetails.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CInt(x.Cells("BillNo").Value) = billNo)
        r.btnPaidAll.PerformClick()
        Assert.Equal(2000D, CDec(r.txtTotal.Text))
        r.btnNew.PerformClick()
        Assert.Equal("&New", r.btnNew.Text)

        Dim recNo = CInt(r.txtInvNo.Text), recYear = CInt(r.txtInvYear.Text)
        Assert.Equal(2000D, CDec(Scalar("SELECT RecTotal FROM RecTitle WHERE RecNo = @p0 AND RecYear = @p1 AND ClientNo = 2", recNo, recYear)))
        Assert.Equal(2000D, CDec(Scalar("SELECT BillPaid FROM RecDetails WHERE RecNo = @p0 AND RecYear = @p1 AND BillNo = @p2 AND BillYear = @p3", recNo, recYear, billNo, billYear)))
        Assert.Contains(2000D, Table("SELECT Amount FROM RecSettl WHERE RecNo = @p0 AND RecYear = @p1 AND Type = 1", recNo, recYear).Rows.Cast(Of DataRow)().Select(Function(x) CDec(x(0))))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' A client's bill paid without a loyalty card, with no card set up, modified and then
    ''' deleted: the client's points stay (giving back the card's points, none here, made them
    ''' NULL).
    ''' </summary>
    <Fact>
    Public Sub BillWithoutLoyaltyCardModifiedAndDeletedKeepsThePoints()
        Product(103, "Insulin pen", 2000D, 1500D)
        Exec("UPDATE Clients SET Points = 5 WHERE ClientNo = 2")
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        PickClient(2)
        s.btnClientsList.PerformClick()
        TypeCode(s.grdDetails, 103)
        s.btnNew.PerformClick()
        Dim no = CInt(s.txtInvNo.Text), year = CInt(s.txtInvYear.Text)
        s.btnModify.PerformClick()
        s.btnModify.PerformClick()
        Assert.Equal("&Modify", s.btnModify.Text)
        Assert.Equal("5", Convert.ToString(Scalar("SELECT Points FROM Clients WHERE ClientNo = 2")))
        Answers.Enqueue(DialogResult.Yes)
        s.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BillTitle WHERE BillNo = @p0 AND BillYear = @p1 AND IsReturn = 0", no, year)))
        Assert.Equal("5", Convert.ToString(Scalar("SELECT Points FROM Clients WHERE ClientNo = 2")))
        Assert.Equal({"Attention: Are You Sure You Want To Delete This Sale?"}, Seen)
    End Sub

    ''' <summary>A bill of product code for client no, saved: on credit, since nothing is paid.</summary>
    Private Sub CreditBill(client As Integer, code As Integer)
        Dim s = Open(New Sale)
        s.btnNew.PerformClick()
        PickClient(client)
        s.btnClientsList.PerformClick()
        TypeCode(s.grdDetails, code)
        s.btnNew.PerformClick()
        s.Close()
    End Sub

    ''' <summary>
    ''' A credit bill of 5,000 paid through the receipt's Settlement dialog, notes counted with a
    ''' click and Return (5,000 and 1,000 paid, 1,000 back), the dialog saved, then the receipt:
    ''' the dialog rebuilt the receipt's bound grid, and the receipt's Save threw. A second by a
    ''' cheque in $: its 5,000 L.L. went in as 5,000 $ (a discount of -7,495,000), not 3.33 $.
    ''' </summary>
    <Fact>
    Public Sub ReceiptSettledThroughTheSettlementDialog()
        Product(131, "Nebulizer", 5000D, 3000D)
        If Scalar("SELECT COUNT(*) FROM Clients WHERE ClientNo = 3") = 0 Then
            Exec("INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (3, N'Nadia Khoury', 0, 0, 0, 0, 0, 0)")
        End If
        CreditBill(3, 131)
        Alvetra.My.MyProject.Forms.MainMenu.Show()
        Alvetra.My.MyProject.Forms.Receipts.MdiParent = Alvetra.My.MyProject.Forms.MainMenu
        Dim r = Open(Alvetra.My.MyProject.Forms.Receipts)
        PickClient(3)
        r.btnNew.PerformClick()
        r.btnPaidAll.PerformClick()
        WhenShown(Of Settlment)(Sub(f)
                                    OutsideRun.TypeInto(f.grdSett(0, 4), "{Return}")
                                    OutsideRun.TypeInto(f.grdSett(0, 5), "{Return}")
                                    OutsideRun.TypeInto(f.grdSett(2, 5), "{Return}")
                                    OutsideRun.ClickOn(f.btnSave)
                                End Sub)
        r.btnSettlement.PerformClick()
        r.btnNew.PerformClick()
        Assert.Equal({"1 5000.00 1 1", "2 6000.00 1 1", "3 1000.00 1 1"}, Settlement(CInt(r.txtInvNo.Text), CInt(r.txtInvYear.Text), "Rec"))
        CreditBill(3, 131)
        PickClient(3)
        r.btnNew.PerformClick()
        r.btnPaidAll.PerformClick()
        WhenShown(Of Settlment)(Sub(f)
                                    f.RbtnCheck.Checked = True
                                    f.txtChkNo.Text = "3801"
                                    f.cboChkCurrency.SelectedValue = 2
                                    f.btnSave.PerformClick()
                                End Sub)
        r.btnSettlement.PerformClick()
        r.btnNew.PerformClick()
        Assert.Equal({"4 5.00 1 1", "5 3.33 2 1500"}, Settlement(CInt(r.txtInvNo.Text), CInt(r.txtInvYear.Text), "Rec"))
        Assert.Equal("3.33 2", Table("SELECT Amount, Currency FROM Checks WHERE CheckNo = '3801'").Rows.Cast(Of DataRow)().Select(Function(x) String.Format("{0:0.00} {1}", x(0), x(1))).Single())
        ' Nothing is left to pay: a new receipt of the client lists no invoice.
        PickClient(3)
        r.btnNew.PerformClick()
        Assert.Equal(0, r.grdRecDetails.RowCount)
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' Codes typed with keys only after New, Hold and Back To Sale, and after Modify (real clicks),
    ''' one Return each, one of them unknown: Back To Sale and Modify left the cursor on the first
    ''' line's Stock button, where the codes were lost, and the Enter that opens the next blank line
    ''' was lost in the commit, so the next code went on the filled line. Return on the blank line
    ''' enters the line above's item again, through the list on its first word (only its first
    ''' letter came, left in the line, and the next code was lost). A code typed at once after an
    ''' item picked in the blank line's Stock list was lost (the cursor stayed on the button), and
    ''' so was it after an item of two lots picked there and its lot taken in the lot list.
    ''' </summary>
    <Fact>
    Public Sub SaleLinesTypedWithKeysOnlyAfterNewAndModify()
        For code = 121 To 126
            Product(code, "Syrup " & code, 1000D, 500D)
        Next
        Exec("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId, IteExpdate) VALUES (125, 7, 1, 1, 1, 0, '2028-06-30')")
        Dim s = Open(New Sale)
        OutsideRun.ClickOn(s.btnNew)
        OutsideRun.Typing("121 {Return} 999 {Return} 122 {Return}".Split(" "c))
        OutsideRun.ClickOn(s.btnHold)
        OutsideRun.Typing()
        OutsideRun.ClickOn(s.btnHold)
        OutsideRun.Typing("123", "{Return}")
        s.btnNew.PerformClick()
        Dim no = CInt(s.txtInvNo.Text), year = CInt(s.txtInvYear.Text)
        Assert.Equal({121, 122, 123}, Table("SELECT ProdNumber FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1 ORDER BY ProdNumber", no, year).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        OutsideRun.ClickOn(s.btnModify)
        OutsideRun.PickWhenListed(124)
        OutsideRun.Typing("124 {Return} {Return} 999 {Return}".Split(" "c))
        OutsideRun.PickLotWhenListed()
        OutsideRun.TypeInto(s.grdDetails.Rows(s.grdDetails.RowCount - 1).Cells("grdbtnStock"), "Syrup {space} 125 {Return} 126 {Return}")
        s.btnModify.PerformClick()
        Assert.Equal("&Modify", s.btnModify.Text)
        Assert.Equal({121, 122, 123, 124, 125, 126}, Table("SELECT ProdNumber FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1 ORDER BY ProdNumber", no, year).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Assert.Equal(2D, CDec(Scalar("SELECT Quantity FROM BillDetails WHERE BillNo = @p0 AND BillYear = @p1 AND ProdNumber = 124", no, year)))
        Assert.Equal({"Attention: Item Does Not Exist or Qty is Out of Stock", "Attention: Item Does Not Exist or Qty is Out of Stock"}, Seen)
    End Sub

    ''' <summary>
    ''' A receipt's settlement counted with keys: Down from the change box goes to the first return
    ''' note, Up from the paid box to the last paid note, and Return counts that note alone (the
    ''' first paid note stayed current under Mono and was counted instead or as well); a second
    ''' Return counts the same note again, and the note's text is painted in its cell.
    ''' </summary>
    <Fact>
    Public Sub SettlementNoteCountedWithKeys()
        Product(103, "Insulin pen", 2000D, 1500D)
        CreditBill(2, 103)
        Dim r = Open(Alvetra.My.MyProject.Forms.Receipts)
        PickClient(2)
        r.btnNew.PerformClick()
        r.btnPaidAll.PerformClick()
        Dim counts As Object() = Nothing, inked As Boolean
        WhenShown(Of Settlment)(Sub(f)
                                    OutsideRun.ClickOn(f.txtTotRet)
                                    OutsideRun.Typing("{Down}", "{Return}", "{Return}")
                                    OutsideRun.ClickOn(f.txtTotSett)
                                    OutsideRun.Typing()
                                    OutsideRun.Typing("{Up}", "{Return}")
                                    Dim bmp As New Bitmap(f.grdSett.Width, f.grdSett.Height)
                                    f.grdSett.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                                    Dim rc = f.grdSett.GetCellDisplayRectangle(2, 0, False)
                                    inked = Enumerable.Range(rc.Left, rc.Width).Any(Function(x) Enumerable.Range(rc.Top, rc.Height).Any(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.3))
                                    counts = {f.grdSett(5, 0).Value, f.grdSett(9, 0).Value, f.grdSett(5, f.grdSett.RowCount - 1).Value}
                                    f.Close()
                                End Sub)
        r.btnSettlement.PerformClick()
        Assert.Equal({0, 2, 1}, counts.Select(Function(c) CInt(c)))
        Assert.True(inked)
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub ProformaNumberedSavedAndDeleted()
        Product(104, "Bandage", 500D, 200D)
        NumberProformasFrom100()
        Dim p = Open(New Proforma)
        p.btnNew.PerformClick()
        Assert.Equal("100", p.txtProformaNo.Text)
        Assert.Equal(5, CInt(Scalar("SELECT COUNT(*) FROM ProformaSkip WHERE ProfYear = @p0 AND COALESCE(ProfUsed,0) = 0", Date.Today.Year)))
        p.txtClientName.Text = "Walk-in patient"
        TypeCode(p.grdDetails, 104)
        Answers.Enqueue(DialogResult.No) ' print it?
        p.btnNew.PerformClick()
        Assert.Equal("&New", p.btnNew.Text)
        Assert.Equal(500D, CDec(Scalar("SELECT ProformaTotalTtc FROM ProformaTitle WHERE ProformaNo = 100 AND ProformaYear = @p0", Date.Today.Year)))
        Assert.Equal(104, CInt(Scalar("SELECT ProdNumber FROM ProformaDetails WHERE ProformaNo = 100 AND ProformaYear = @p0", Date.Today.Year)))
        Assert.True(CBool(Scalar("SELECT ProfUsed FROM ProformaSkip WHERE ProfNo = 100 AND ProfYear = @p0", Date.Today.Year)))

        ' Deleted, its number is the next one offered.
        Answers.Enqueue(DialogResult.Yes)
        p.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM ProformaTitle WHERE ProformaNo = 100 AND ProformaYear = @p0", Date.Today.Year)))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM ProformaDetails WHERE ProformaNo = 100 AND ProformaYear = @p0", Date.Today.Year)))
        p.btnNew.PerformClick()
        Assert.Equal("100", p.txtProformaNo.Text)
        Assert.Equal(2, Seen.Count)
    End Sub

    Private Const ThreeCodesTyped As String = "101 {Return} 999 {Return} 102 {Return} 103 {Return}"

    ''' <summary>
    ''' Three proforma lines typed with real keys, New clicked and Tab round to the grid, with no
    ''' click in it: a code and one Return fill the line and add the next blank line with the cursor
    ''' on its Description; an unknown code is refused; a code typed at once after an item picked in
    ''' the blank line's Stock list gets its own line (it was lost).
    ''' </summary>
    <Fact>
    Public Sub ProformaLinesTypedWithRealKeys()
        Product(101, "Aspirin 500", 1000D, 600D)
        Product(102, "Vitamin C", 3000D, 2000D)
        Product(103, "Insulin pen", 2000D, 1500D)
        NumberProformasFrom100()
        Dim p = Open(New Proforma)
        OutsideRun.ClickOn(p.btnNew)
        OutsideRun.Typing()
        OutsideRun.Typing("{Tab} {Tab} {Tab} {Tab} 101 {Return} 999 {Return}".Split(" "c))
        OutsideRun.TypeInto(p.grdDetails.Rows(p.grdDetails.RowCount - 1).Cells("grdBtnStock"), "Insulin {Return} 102 {Return}")
        Assert.Equal({101, 103, 102, 0}, p.grdDetails.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("Code").Value)))
        Assert.Equal(6000D, CDec(p.txtTotalTTC.Text))
        Assert.Equal({"Alvetra: Item Does Not Exist!"}, Seen)
    End Sub

    ''' <summary>
    ''' Proforma's Treatment button: the dialog's quantity and treatment reach the current line.
    ''' </summary>
    <Fact>
    Public Sub TreatmentAddedToAProformaLine()
        Product(104, "Bandage", 500D, 200D)
        NumberProformasFrom100()
        Dim p = Open(Alvetra.My.MyProject.Forms.Proforma)
        p.btnNew.PerformClick()
        TypeCode(p.grdDetails, 104)
        p.grdDetails.CurrentCell = p.grdDetails.Rows(0).Cells("Qty")
        WhenShown(Of Treatment)(Sub(f)
                                    f.nupQty.Value = 4
                                    f.txtTreatment.Text = "1 tablet twice a day"
                                    f.btnSave.PerformClick()
                                End Sub)
        p.GetType().GetMethod("btnTreatment_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p, {p, EventArgs.Empty})
        Assert.Equal("1 tablet twice a day", p.grdDetails.Rows(0).Cells("Treatment").Value)
        Assert.Equal(4D, CDec(p.grdDetails.Rows(0).Cells("Qty").Value))
        Assert.Equal(2000D, CDec(p.grdDetails.Rows(0).Cells("Total").Value))
        p.btnClose.PerformClick()
    End Sub

    <Fact>
    Public Sub OrderRemarkWrittenForTheOrder()
        ' A saved order to supplier 601, today: the form opens on it as the month's last one.
        Exec("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 601) INSERT INTO Suppliers (SupNo, SupName) VALUES (601, 'Order Depot')")
        Dim no = CInt(Scalar("SELECT COALESCE(MAX(OrderNo),0) + 1 FROM Orders"))
        Exec("INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, EmpNo, IsInternal) VALUES (@p0, @p1, 104, 4, 0, 601, 1, 0, 1, 0)", no, Date.Today)
        Dim o = Open(New Orders)
        Assert.Equal(no.ToString(), o.txtNo.Text)
        Assert.True(o.btnRemarks.Visible)
        WhenShown(Of Remarks)(Sub(f)
                                  f.btnNew.PerformClick()
                                  f.txtRemark.Text = "Deliver before Friday"
                                  f.btnNew.PerformClick()
                                  f.btnClose.PerformClick()
                              End Sub)
        o.btnRemarks.PerformClick()
        Dim r = Table("SELECT InvTypeNo, InvYear, SelectTypeNo, SelectNo, Details FROM Remarks WHERE InvNo = @p0 AND InvTypeNo = 25", no)
        Assert.Equal(1, r.Rows.Count)
        Assert.Equal(Date.Today.Year, CInt(r.Rows(0)("InvYear")))
        Assert.Equal(7, CInt(r.Rows(0)("SelectTypeNo")))
        Assert.Equal(601, CInt(r.Rows(0)("SelectNo")))
        Assert.Equal("Deliver before Friday", CStr(r.Rows(0)("Details")))
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub OrdersOpenOnAnEmptyTableAndSaveTheFirstOrder()
        Exec("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 601) INSERT INTO Suppliers (SupNo, SupName) VALUES (601, 'Order Depot')")
        Product(105, "Gauze", 800D, 300D)
        Exec("UPDATE Stock SET SupNo = 601 WHERE ProdNumber = 105")
        Exec("DELETE FROM Orders")
        Dim o = Open(New Orders)
        Assert.Empty(Seen)
        Assert.Equal("0 of 0", o.txtRecordPosition.Text)

        ' New, Add Item 105 from the stock list, five of it ordered, Save.
        o.btnNew.PerformClick()
        WhenShown(Of StockList)(Sub(f)
                                    f.grdStockList.CurrentCell = f.grdStockList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = 105).Cells("Description")
                                    Module1.pProdNumber = "105"
                                    f.btnOk.PerformClick()
                                End Sub)
        o.btnNewProd.PerformClick()
        Dim row = o.grdList.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("ProdNumber").Value) = 105)
        o.grdList.CurrentCell = row.Cells("Order")
        row.Cells("Order").Value = 5
        o.btnNew.PerformClick()
        Assert.Equal("&New", o.btnNew.Text)
        Assert.Equal("1 of 1", o.txtRecordPosition.Text)
        Assert.Equal("Order Depot", o.txtSupName.Text)
        Assert.Equal(5D, CDec(Scalar("SELECT Qty FROM Orders WHERE OrderNo = 1 AND ProdNumber = 105 AND SupNo = 601")))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' An order whose only item has left the stock list shows no lines: moving to it from an order
    ''' with lines leaves none of those on screen, and Modify then Save keeps them out of it.
    ''' </summary>
    <Fact>
    Public Sub OrderWithoutListedItemsShowsNoLinesOfThePreviousOrder()
        Exec("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 601) INSERT INTO Suppliers (SupNo, SupName) VALUES (601, 'Order Depot')")
        Product(104, "Bandage", 500D, 200D)
        Dim no = CInt(Scalar("SELECT COALESCE(MAX(OrderNo),0) + 1 FROM Orders"))
        Exec("INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, EmpNo, IsInternal) VALUES (@p0, @p1, 104, 4, 0, 601, 1, 0, 1, 0), (@p0 + 1, @p1, 9104, 3, 0, 601, 1, 0, 1, 0)", no, Date.Today)
        Dim o = Open(New Orders)
        o.btnMovePrevious.PerformClick()
        Assert.Equal(no.ToString(), o.txtNo.Text)
        Assert.Equal(1, o.grdList.RowCount)
        o.btnMoveNext.PerformClick()
        Assert.Equal((no + 1).ToString(), o.txtNo.Text)
        Assert.Equal(0, o.grdList.RowCount)
        Assert.Equal("Items: 0", o.lblTotItems.Text)
        o.btnModify.PerformClick()
        o.btnModify.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Orders WHERE OrderNo = @p0 AND ProdNumber = 104", no + 1)))
        Assert.Equal({"Alvetra: You Should Add Order First"}, Seen)
    End Sub

    ''' <summary>
    ''' Quantities typed with the keys into a line's Order column and a supplier's column: under
    ''' Mono the key that begins the edit reached the grid's search too, which took the focus.
    ''' </summary>
    <Fact>
    Public Sub OrderQuantitiesTypedInTheSuppliersColumns()
        Exec("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 602) INSERT INTO Suppliers (SupNo, SupName, IsOrder, IsInactive) VALUES (602, 'North Drugs', 1, 0)")
        Product(106, "Swabs", 400D, 200D)
        Dim o = Open(New Orders)
        o.btnNew.PerformClick()
        WhenShown(Of StockList)(Sub(f)
                                    Module1.pProdNumber = "106"
                                    f.btnOk.PerformClick()
                                End Sub)
        o.btnNewProd.PerformClick()
        Dim row = o.grdList.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("ProdNumber").Value) = 106)
        OutsideRun.TypeInto(row.Cells("Order"), "5 {Return}")
        OutsideRun.TypeInto(row.Cells("602"), "12 {Return}")
        o.btnNew.PerformClick()
        Dim no = CInt(o.txtNo.Text)
        Assert.Equal(5D, CDec(Scalar("SELECT Qty FROM Orders WHERE OrderNo = @p0 AND ProdNumber = 106 AND SupNo IS NULL", no)))
        Assert.Equal(12D, CDec(Scalar("SELECT Qty FROM Orders WHERE OrderNo = @p0 AND ProdNumber = 106 AND SupNo = 602", no)))
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub SeatsLaidOutReservedConfirmedAndCancelled()
        ' An event next week with one row of three seats in category 1, no sectors.
        If Scalar("SELECT COUNT(*) FROM EventsSetup WHERE EventId = 1") = 0 Then
            Exec("INSERT INTO [Type] (TypeNo, TypeName) VALUES (50, N'Concert')")
            Exec("INSERT INTO EventsSetup (EventId, EventDateTime, EventNo) VALUES (1, @p0, 50)", Date.Today.AddDays(7).AddHours(20))
            Exec("INSERT INTO Brands (BrandNo, BrandName) VALUES (1, N'Regular')")
            Exec("INSERT INTO Seats (CategNo, EventId, [Row], SeatCount, SectorNo, WareNo) VALUES (1, 1, N'A', 3, 0, 1)")
        End If
        ' The seat map is read where MainMenu points it: here, this database.
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()

        Dim r = Open(New Reservations)
        Assert.Empty(Seen)
        Assert.Equal(1, CInt(r.cboEvents.SelectedValue))
        Assert.Equal(1, CInt(r.cboCategory.SelectedValue))
        r.btnView.PerformClick()
        Assert.Empty(Seats(r))

        ' Laid out from the event's rows, then saved: every seat gets its place.
        r.btnModify.PerformClick()
        Answers.Enqueue(DialogResult.Yes) ' draw the seats again?
        r.btnCreateSeats.PerformClick()
        Assert.Equal({"A1", "A2", "A3"}, Seats(r).Keys.OrderBy(Function(k) k))
        r.btnModify.PerformClick()
        Assert.Equal("&Modify", r.btnModify.Text)
        Assert.Equal(4, CInt(Scalar("SELECT COUNT(*) FROM SeatLocation WHERE EventId = 1 AND CategNo = 1"))) ' the stage too

        r.btnView.PerformClick()
        Seats(r)("A1").PerformClick()
        r.btnReserve.PerformClick()
        Seats(r)("A2").PerformClick()
        Seats(r)("A2").PerformClick()
        r.btnConfirm.PerformClick()
        Assert.Equal(2, CInt(Scalar("SELECT Status FROM Reserved WHERE Seat = 'A1' AND EventId = 1 AND CategNo = 1")))
        Assert.Equal(1, CInt(Scalar("SELECT Status FROM Reserved WHERE Seat = 'A2' AND EventId = 1 AND CategNo = 1")))
        Assert.Equal(Color.Blue, Seats(r)("A1").BackColor)
        Assert.Equal(Color.Red, Seats(r)("A2").BackColor)
        Assert.Equal("1 Reserved", r.lblReserverdAll.Text)
        Assert.Equal("1 Available", r.lblAvailableAll.Text)

        ' The reservation of A1 cancelled: reserved, marked "confirm", then "cancel".
        Seats(r)("A1").PerformClick()
        Seats(r)("A1").PerformClick()
        r.btnCancel.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT Status FROM Reserved WHERE Seat = 'A1' AND EventId = 1 AND CategNo = 1")))
        Assert.Equal("2 Available", r.lblAvailableAll.Text)
        Assert.Equal(1, Seen.Count)
    End Sub

    Private Shared Function Seats(r As Reservations) As Dictionary(Of String, Button)
        Return r.PanelAllMap.Controls.OfType(Of Button)().Where(Function(b) b.Name <> "STAGE").ToDictionary(Function(b) b.Text)
    End Function

    <Fact>
    Public Sub LabTestRecordedWithItsInvoice()
        Product(201, "Blood count", 25000D, 0D)
        Dim t = Open(New LabTest)
        t.btnNew.PerformClick()
        PickClient(2)
        t.btnClientsList.PerformClick()
        TypeCode(t.grdDetails, 201)
        Assert.Equal(25000D, CDec(t.txtTotalTTC.Text))
        t.btnNew.PerformClick()
        Assert.Equal("&New", t.btnNew.Text)

        Dim testNo = CInt(t.txtTestNo.Text), testYear = CInt(t.txtTestYear.Text)
        Assert.Equal(2, CInt(Scalar("SELECT ClientNo FROM TestTitle WHERE TestNo = @p0 AND TestYear = @p1", testNo, testYear)))
        Assert.Equal(201, CInt(Scalar("SELECT ProdNumber FROM TestDetails WHERE TestNo = @p0 AND TestYear = @p1", testNo, testYear)))
        Dim invRef = CStr(Scalar("SELECT InvRef FROM TestTitle WHERE TestNo = @p0 AND TestYear = @p1", testNo, testYear))
        Dim bill = Table("SELECT BillNo, BillYear, BillTotalTtc FROM BillTitle WHERE LTRIM(STR(BillYear)) + LTRIM(STR(BillNo)) = @p0", invRef).Rows(0)
        Assert.Equal(25000D, CDec(bill("BillTotalTtc")))
        Assert.Equal({"1 25000.00 1 1"}, Settlement(CInt(bill("BillNo")), CInt(bill("BillYear"))))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' Three lab test lines typed with real keys, as the proforma's are: New clicked, then the client
    ''' picked in the list, which gives the grid the focus; no click in the grid.
    ''' </summary>
    <Fact>
    Public Sub LabTestLinesTypedWithRealKeys()
        Product(101, "Aspirin 500", 1000D, 600D)
        Product(102, "Vitamin C", 3000D, 2000D)
        Product(103, "Insulin pen", 2000D, 1500D)
        Dim t = Open(New LabTest)
        OutsideRun.ClickOn(t.btnNew)
        OutsideRun.Typing()
        PickClient(2)
        OutsideRun.ClickOn(t.btnClientsList)
        OutsideRun.Typing(ThreeCodesTyped.Split(" "c))
        Assert.Equal({101, 102, 103, 0}, t.grdDetails.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("Code").Value)))
        Assert.Equal(6000D, CDec(t.txtTotalTTC.Text))
        Assert.Equal({"Alvetra: Test Does Not Exist!"}, Seen)
    End Sub

    ''' <summary>Saved, the proforma is printed when asked, on the delivery note layout.</summary>
    <Fact>
    Public Sub ProformaPrintedAfterItsSave()
        Product(104, "Bandage", 500D, 200D)
        NumberProformasFrom100()
        Dim p = Open(New Proforma)
        p.btnNew.PerformClick()
        p.txtClientName.Text = "Walk-in patient"
        TypeCode(p.grdDetails, 104)
        Answers.Enqueue(DialogResult.Yes) ' print it?
        Dim printed = PrintedBy(Sub() p.btnNew.PerformClick())
        Assert.Contains("Report: CrDeliveryNote.rpt", printed)
        Assert.Contains("lblTitle: Proforma", printed)
        Assert.Matches(p.txtProformaNo.Text & "/" & p.txtProformaYear.Text & " +[|] Walk-in patient .*[|] Bandage ", printed)
        Assert.Contains("txtSumOf: " & Module1.NToEnglish(500D, 1), printed)
        ' Deleted, its number goes back to the numbering.
        Answers.Enqueue(DialogResult.Yes)
        p.btnDelete.PerformClick()
    End Sub

    <Fact>
    Public Sub ProformaLinesThatInteractAreMarked()
        Dim p = PrescriptionOfThreeDrugs()
        p.btnInteract.PerformClick()
        Assert.Equal("Warfarin 5mg  (Interaction Level: 3)", p.grdDetails.Rows(1).Cells("Description").Value)
        Assert.Equal(Color.Yellow, p.grdDetails.Rows(1).DefaultCellStyle.BackColor)
        Assert.Equal("Paracetamol 500mg", p.grdDetails.Rows(0).Cells("Description").Value)
        Assert.Empty(Seen)
    End Sub

    ''' <summary>Overdose: the two lines of one generic are marked, the third is not.</summary>
    <Fact>
    Public Sub ProformaLinesOfOneGenericAreMarkedAsOverdose()
        Dim p = PrescriptionOfThreeDrugs()
        p.btnAlternative.PerformClick()
        Assert.Equal({Color.Aquamarine, Color.Empty, Color.Aquamarine}, p.grdDetails.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.DefaultCellStyle.BackColor))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' A receipt paid in cash, the middle one of three, deleted: the client keeps his points (the
    ''' reversal of points paid, none here, set them to NULL) and the receipt before it is shown
    ''' (the form jumped to the last one).
    ''' </summary>
    <Fact>
    Public Sub ReceiptDeletedKeepsTheClientsPoints()
        Exec("DELETE FROM Clients WHERE ClientNo = 6; INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (6, N'Samir Aoun', 0, 0, 0, 0, 40, 0)")
        Dim year = Date.Today.Year, no = CInt(Scalar("SELECT COALESCE(MAX(RecNo),0) + 1 FROM RecTitle WHERE RecYear = @p0", year))
        For n = no To no + 2
            Exec("INSERT INTO RecTitle (RecNo, RecYear, RecDate, RecCurrency, RecLowRate, ClientNo, OrgNo, RecTotal, RecGlobalDisc, EmpNo, TWareNo) VALUES (@p0, @p1, @p2, 1, 1, 6, 0, 700, 0, 1, 1); " &
                 "INSERT INTO RecSettl (Amount, CardNo, CheckId, CurrNo, Rate, RecNo, RecYear, Type) VALUES (700, 0, 0, 1, 1, @p0, @p1, 1)", n, year, Now)
        Next
        Dim r = Open(New Receipts)
        r.FindReceipt(no + 1, year)
        Answers.Enqueue(DialogResult.Yes)
        r.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM RecTitle WHERE RecNo = @p0 AND RecYear = @p1", no + 1, year)))
        Assert.Equal(40D, CDec(Scalar("SELECT COALESCE(Points, -1) FROM Clients WHERE ClientNo = 6")))
        Assert.Equal(CStr(no), r.txtInvNo.Text)
        Assert.Equal({"Delete: Are You Sure You Want To Delete This Record?"}, Seen)
    End Sub

    <Fact>
    Public Sub ReceiptPrintedWithItsPayment()
        If Scalar("SELECT COUNT(*) FROM Clients WHERE ClientNo = 5") = 0 Then
            Exec("INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (5, N'Karim Nassar', 0, 0, 0, 0, 0, 0)")
        End If
        Dim year = Date.Today.Year, no = CInt(Scalar("SELECT COALESCE(MAX(RecNo),0) + 1 FROM RecTitle WHERE RecYear = @p0", Date.Today.Year))
        Exec("INSERT INTO RecTitle (RecNo, RecYear, RecDate, RecCurrency, RecLowRate, ClientNo, OrgNo, RecTotal, RecGlobalDisc, EmpNo, TWareNo) VALUES (@p0, @p1, @p2, 1, 1, 5, 0, 1500, 0, 1, 1)", no, year, Now)
        Exec("INSERT INTO RecSettl (Amount, CardNo, CheckId, CurrNo, Rate, RecNo, RecYear, Type) VALUES (1500, 0, 0, 1, 1, @p0, @p1, 1)", no, year)
        Dim r = Open(New Receipts)
        r.FindReceipt(no, year)
        Dim printed = PrintedBy(Sub() r.btnPrint.PerformClick())
        Assert.Contains("Report: CrListCollPay.rpt", printed)
        Assert.Contains("txtTitle: Receipt " & no & "/" & year, printed)
        Assert.Matches("Rec +[|] " & no & "/" & year & " +[|] +[|] Karim Nassar +[|] .* [|] Cash +[|] 1500.00 ", printed)
        Assert.Contains("Report: CrListCollPaySettl.rpt", printed)
        Assert.Empty(Seen)
    End Sub

    ''' <summary>A lab test's Print prints its invoice through Sale, as Sale prints it.</summary>
    <Fact>
    Public Sub LabTestPrintsItsInvoice()
        Product(201, "Blood count", 25000D, 0D)
        ' Sale opens as a window of the main menu.
        Alvetra.My.MyProject.Forms.MainMenu.Show()
        Dim t = Open(New LabTest)
        t.btnNew.PerformClick()
        PickClient(2)
        t.btnClientsList.PerformClick()
        TypeCode(t.grdDetails, 201)
        t.btnNew.PerformClick()
        Shown.Add(Alvetra.My.MyProject.Forms.Sale)
        Dim printed = PrintedBy(Sub() t.btnPrint.PerformClick())
        Assert.Contains("Report: CrSaleMini.rpt", printed)
        Assert.Matches(t.txtInvNo.Text & "/" & t.txtInvYear.Text & " +[|] Rana Haddad .*[|] Blood count ", printed)
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub DeliveryNewTakesTheUserAsEmployee()
        If Scalar("SELECT COUNT(*) FROM Employees WHERE EmpNo = 1") = 0 Then Exec("INSERT INTO Employees (EmpNo, EmpName) VALUES (1, N'Admin Clerk')")
        Dim d = Open(New Delivery)
        d.btnNew.PerformClick()
        ' The user's number is text; the employee list holds numbers.
        Assert.Equal(1, CInt(d.cboEmp.SelectedValue))
    End Sub

    ''' <summary>
    ''' A delivery note typed with real keys, with no click in its grid: New (a click; the client
    ''' picked in the list it opens), Tab round to the grid, then three codes and Return with an
    ''' unknown one among them: three lines saved (New ended the program before).
    ''' </summary>
    <Fact>
    Public Sub DeliveryNoteLinesTypedWithoutAClickInTheGrid()
        Product(101, "Aspirin 500", 1000D, 600D)
        Product(102, "Vitamin C", 3000D, 2000D)
        Product(103, "Insulin pen", 2000D, 1500D)
        Dim d = Open(New DeliveryNote)
        d.Activate()
        PickClient(2)
        OutsideRun.ClickOn(d.btnNew)
        OutsideRun.Typing()
        OutsideRun.Typing("{Tab}", "{Tab}", "{Tab}", "{Tab}", "101", "{Return}", "999", "{Return}", "102", "{Return}", "103", "{Return}")
        d.btnNew.PerformClick()
        Assert.Equal({101, 102, 103}, Table("SELECT ProdNumber FROM DeliveryNoteDetails WHERE DeliveryNoteNo = @p0 AND DeliveryNoteYear = @p1 ORDER BY ProdNumber", CInt(d.txtDeliveryNoteNo.Text), CInt(d.txtDeliveryNoteYear.Text)).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Assert.Equal({"Alvetra: Item Does Not Exist!"}, Seen)
    End Sub

    ''' <summary>
    ''' A sale made without a salesman imported into a new delivery note: the client and the line
    ''' come over, the salesman stays 0 and the note is saved with the line (the import ended in an
    ''' exception before).
    ''' </summary>
    <Fact>
    Public Sub DeliveryNoteImportsASaleWithoutASalesman()
        Product(104, "Bandage", 500D, 200D)
        Dim year = Date.Today.Year
        Exec("DELETE FROM BillTitle WHERE BillNo = 9631 AND BillYear = @p0; DELETE FROM BillDetails WHERE BillNo = 9631 AND BillYear = @p0", year)
        Exec("INSERT INTO BillTitle (BillNo, BillYear, ClientNo, BillDate, BillCurrency, BillLowRate, ManNo) VALUES (9631, @p0, 2, @p1, 1, 1, NULL); " &
             "INSERT INTO BillDetails (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id) VALUES (9631, @p0, 'Sale', 104, 2, 0, 200, 500, 0, 1, 1)", year, Now)
        Try
            Dim d = Open(New DeliveryNote)
            PickClient(2)
            d.btnNew.PerformClick()
            d.txtSaleNo.Text = "9631"
            d.txtSaleYear.Text = year.ToString()
            Answers.Enqueue(DialogResult.Yes)
            d.btnImportSale.PerformClick()
            Assert.Equal("Rana Haddad", d.txtClientName.Text.Trim())
            Assert.Equal("0", d.txtSalesmanNo.Text)
            d.btnNew.PerformClick()
            Assert.Equal("&New", d.btnNew.Text)
            Assert.Equal({"104 2.00"}, Table("SELECT ProdNumber, Quantity FROM DeliveryNoteDetails WHERE DeliveryNoteNo = @p0 AND DeliveryNoteYear = @p1", CInt(d.txtDeliveryNoteNo.Text), CInt(d.txtDeliveryNoteYear.Text)).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & " " & CDec(r(1)).ToString("0.00")))
            Assert.Equal({"Import: Are You Sure You Want To Import Sale No: 9631/" & year & "?"}, Seen)
        Finally
            ' The bare sale is taken away again, out of the way of the tests that open Sale.
            Exec("DELETE FROM BillTitle WHERE BillNo = 9631 AND BillYear = @p0; DELETE FROM BillDetails WHERE BillNo = 9631 AND BillYear = @p0", year)
        End Try
    End Sub

    ''' <summary>
    ''' A delivery paid in cash, posted to the journal (switch 91) and deleted: its journal goes
    ''' with it, lines and all (the lines were written again, with no journal above them).
    ''' </summary>
    <Fact>
    Public Sub DeliveryDeletedTakesItsJournalLines()
        If Scalar("SELECT COUNT(*) FROM Employees WHERE EmpNo = 1") = 0 Then Exec("INSERT INTO Employees (EmpNo, EmpName) VALUES (1, N'Admin Clerk')")
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(91, 1).Insert(91, "1")
        Exec("UPDATE AccConfig SET CreditAccId = 4101 WHERE TrsNo = 4")
        Try
            Dim d = Open(New Delivery)
            d.btnNew.PerformClick()
            d.txtClientName1.Text = "Sender"
            d.txtClientName2.Text = "Recipient"
            d.rbtnSender.Checked = True
            d.rbtnValue.Checked = True
            d.rbtnCash.Checked = True
            d.txtPrice.Text = "100.00"
            d.txtVat.Text = "0.00"
            d.txtTTC.Text = "100.00"
            d.btnNew.PerformClick()
            Assert.Equal("&New", d.btnNew.Text)
            Dim delNo = CInt(d.txtNo.Text), delYear = CInt(d.txtYear.Text)
            Dim jnvRef = CLng("202" & (delYear Mod 100).ToString("00") & delNo)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM JnvDetails WHERE JnvRef = @p0", jnvRef)))
            Answers.Enqueue(DialogResult.Yes)
            d.btnDelete.PerformClick()
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM DelTitle WHERE DelNo = @p0 AND DelYear = @p1", delNo, delYear)))
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JnvTitle WHERE JnvRef = @p0", jnvRef)))
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JnvDetails WHERE JnvRef = @p0", jnvRef)))
            Assert.Equal({"Delete: Are You Sure You Want To Delete This Record?"}, Seen)
        Finally
            Exec("UPDATE AccConfig SET CreditAccId = NULL WHERE TrsNo = 4")
        End Try
    End Sub

    ''' <summary>
    ''' The older journal of a bill (SaveInvAsJournal_Old, switch 91) run for return 9341 and for
    ''' sale 9341 of one year: each posts its own document, chosen by blnIsCreditNote as
    ''' SaveInvAsJournal chooses it (the header was read by number and year alone, so both runs
    ''' posted whichever came first and the other was never posted).
    ''' </summary>
    <Fact>
    Public Sub OldJournalPostsTheSaleAndTheReturnOfOneNumber()
        Module1.pCurrentConfig = Module1.pCurrentConfig.Remove(91, 1).Insert(91, "1")
        Dim clear = "DELETE FROM BillTitle WHERE BillNo = 9341 AND BillYear = 2094; DELETE FROM JnvTitle WHERE JnvRef IN (202949341, 204949341); DELETE FROM JnvDetails WHERE JnvRef IN (202949341, 204949341)"
        Exec(clear)
        Exec("INSERT INTO BillTitle (BillNo, BillYear, IsReturn, BillCurrency, BillDate, BillLowRate, BillRealTotal, BillTotal, BillTotalVat, BillTotalWithVat, ClientNo) VALUES " &
             "(9341, 2094, 0, 1, '2094-03-01', 1, 50, 50, 0, 0, 1), (9341, 2094, 1, 1, '2094-03-02', 1, -20, -20, 0, 0, 1)")
        Dim s As New Sale
        Dim posted As String()
        Try
            For Each isReturn In {True, False}
                s.blnIsCreditNote = isReturn
                s.SaveInvAsJournal_Old(9341, 2094)
            Next
            posted = Table("SELECT JnvRef, JnvDate FROM JnvTitle WHERE JnvRef IN (202949341, 204949341) ORDER BY JnvRef").Rows.Cast(Of DataRow)() _
                .Select(Function(r) CStr(r(0)) & " " & CDate(r(1)).ToString("yyyy-MM-dd")).ToArray()
        Finally
            s.Dispose()
            Exec(clear)
        End Try
        Assert.True({"202949341 2094-03-01", "204949341 2094-03-02"}.SequenceEqual(posted), String.Join(", ", posted) & " | " & String.Join(" | ", Seen))
    End Sub

    ''' <summary>
    ''' The sales list of a day with one bill of two lines rung up at two tills and 10% off the whole
    ''' bill: the bill is listed and its cash counted once (each till made a row of its own), the
    ''' list divided by supplier takes the bill's discount off as the one divided by type does, and
    ''' a negative number of top items leaves the list whole (it emptied the list and threw).
    ''' </summary>
    <Fact>
    Public Sub SalesListOfABillRungUpAtTwoTills()
        If Scalar("SELECT COUNT(*) FROM BillTitle WHERE BillNo = 9001 AND BillYear = 2006") = 0 Then
            Exec("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 641) INSERT INTO Suppliers (SupNo, SupName) VALUES (641, N'Levant Labs')")
            For Each p In {New Object() {141, "Eye drops", 600D, 300D, "TILL1Sale"}, New Object() {142, "Ear drops", 400D, 200D, "TILL2Sale"}}
                Product(CInt(p(0)), CStr(p(1)), CDec(p(2)), CDec(p(3)))
                Exec("UPDATE Stock SET SupNo = 641 WHERE ProdNumber = @p0", p(0))
                Exec("INSERT INTO BillDetails (BillNo, BillYear, Id, BillType, ProdNumber, Quantity, Sale, Cost, Discount, Vat, WareNo, StationId) VALUES (9001, 2006, @p0, 'Sale', @p0, 1, @p1, @p2, 0, 0, 1, @p3)", p(0), p(2), p(3), p(4))
            Next
            Exec("INSERT INTO BillTitle (BillNo, BillYear, BillDate, BillCurrency, BillLowRate, BillGlobalDisc, BillRealTotal, BillTotal, BillTotalWithVat, BillTotalVat, BillTotalTtc, BillProfit, ClientNo, OrgNo, Credit, EmpNo, ManNo, TWareNo) " &
                 "VALUES (9001, 2006, '2006-03-10 10:00', 1, 1, 10, 1000, 900, 900, 0, 900, 400, 1, 0, 0, 1, 0, 1)")
            Exec("INSERT INTO BillSettl (Amount, BillNo, BillYear, CurrNo, Rate, Type) VALUES (900, 9001, 2006, 1, 1, 1)")
        End If
        Dim l = Open(New ListofSale)
        l.DateTimePicker0.Value = #3/10/2006#
        l.btnViewDetails.PerformClick()
        Assert.Equal({"9001/2006"}, l.grdListSale.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Sale Number").Value)))
        Assert.Equal({"Sale Cash 900.00"}, l.grdSettl.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1:0.00}", r.Cells("Type").Value, r.Cells("Total").Value)))

        l.RbtnDetails.Checked = True
        l.ckBxDivisionBy.Checked = True
        l.RBtnSup.Checked = True
        l.btnViewDetails.PerformClick()
        Assert.Equal({"Levant Labs 900.00"}, l.grdListSale.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1:0.00}", r.Cells("Name").Value, r.Cells("Total Sale").Value)))

        l.ckBxDivisionBy.Checked = False
        l.btnViewDetails.PerformClick()
        l.txtTopItems.Text = "-1"
        l.GetType().GetMethod("txtTopItems_Leave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {l.txtTopItems, EventArgs.Empty})
        Assert.Equal(2, l.grdListSale.RowCount)
        Assert.Empty(Seen)
    End Sub

End Class
