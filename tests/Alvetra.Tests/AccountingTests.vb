Imports System.Data.SqlClient
Imports System.Reflection
Imports Alvetra

''' <summary>
''' The accounting jobs the main menu opens, on the fresh database of the shared fixture, each
''' driven through its own form as a user would: a journal voucher saved and listed in the general
''' ledger, the trial balance and profit and loss of a few vouchers, the statement of an account
''' opened from the trial balance, and an expense paid by cheque with its journal. The vouchers of
''' the reports are dated in 2031 and 2032 so that the other tests' rows stay out. Needs a display.
''' </summary>
<Collection("Database")>
Public Class AccountingTests
    Implements IDisposable

    Private Const Cash As Integer = 1101, Bank As Integer = 1201, Revenue As Integer = 4101, Rent As Integer = 6101, Staff As Integer = 6201
    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        ' Cheques (79) and posting every document to the journal (91) on.
        Dim cfg = New String("0"c, 120).ToCharArray()
        cfg(79) = "1"c : cfg(91) = "1"c
        Fx = fixture
        Fx.ConfigureStation(New String(cfg))
        Module1.pCurrentSecurity = Forms.Security.strDefaultSecurity
        Module1.pCurrentUser = "1"
        Module1.pLockDate = Date.MinValue

        If Run("SELECT AccId FROM ChartAcc WHERE AccId = @p0", Cash).Rows.Count = 0 Then
            For Each t In {New Object() {1, "Assets"}, New Object() {11, "Revenues"}, New Object() {13, "Expenses"}}
                Run("INSERT INTO QuickAccConfig (InvTypeNo, InvTypeName) VALUES (@p0, @p1)", t(0), t(1))
            Next
            For Each a In {New Object() {Cash, "Cash", 1, DBNull.Value}, New Object() {Bank, "Bank Account", 1, 511},
                           New Object() {Revenue, "Sales Revenue", 11, DBNull.Value}, New Object() {Rent, "Rent", 13, DBNull.Value},
                           New Object() {Staff, "Walid", 13, 39}}
                Run("INSERT INTO ChartAcc (AccId, AccNo, AccName, AccTypeNo, AccCurrNo, IsSubAcc, AccRef) VALUES (@p0, @p1, @p2, @p3, 1, 0, @p4)",
                    a(0), CStr(a(0)), a(1), a(2), a(3))
            Next
            Run("UPDATE ChartAcc SET SubAccMap = dbo.fnGetAccIdTreeMap(AccId)")
            Run("INSERT INTO Employees (EmpNo, EmpName) VALUES (9, 'Walid')")
            Run("INSERT INTO Banks (BankNo, BankName, Branch) VALUES (1, 'City Bank', 'Main')")
            Run("INSERT INTO BankAcc (BankNo, AccNo, AccNumber, AccCurrency, AccDate) VALUES (1, 1, '100-200', 1, '2030-01-02')")
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fx.RemoveStation()
    End Sub

#Region "Helpers"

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

    ''' <summary>
    ''' Runs act on the dialog of type T as soon as a caller's ShowDialog shows it.
    ''' </summary>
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

    ''' <summary>
    ''' Logs Walid in on the main menu with every permission, as the login does, so that its menu
    ''' items are enabled whatever an earlier login left them.
    ''' </summary>
    Private Shared Function LogIn() As MainMenu
        Run("DELETE FROM Security WHERE EmpNo = 9; INSERT INTO Security (EmpNo, UserName, Password, Security, Discount, Limit) VALUES (9, 'walid', @p0, @p1, 0, 0)",
            Module1.ConvertStringToMD5("pw9"), Forms.Security.strDefaultSecurity)
        Dim menu = Forms.MainMenu
        menu.Show()
        Assert.True(menu.ResetUserSecurity("walid", "pw9", False))
        Return menu
    End Function

    ''' <summary>
    ''' Runs act, answering Yes to every message box it shows; returns their texts.
    ''' </summary>
    Private Shared Function Answering(act As Action) As List(Of String)
        Return OutsideRun.Answering(act, DialogResult.Yes)
    End Function

    ''' <summary>
    ''' Raises a control's protected On... event method, as the user's key or click would.
    ''' </summary>
    Private Shared Sub Raise(ctl As Control, method As String, args As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType()}, Nothing).Invoke(ctl, {args})
    End Sub

    ''' <summary>
    ''' Types the account number on the last line of the voucher; the account list that opens on
    ''' it is confirmed.
    ''' </summary>
    Private Shared Sub PickAccount(jnv As Journal, accId As Integer)
        With jnv.grdDetails
            .CurrentCell = .Rows(.RowCount - 1).Cells("Account No")
            WhenShown(Of ChartOfAccList)(Sub(f)
                                             f.grd.Refresh()
                                             f.btnOk.PerformClick()
                                         End Sub)
            .CurrentCell.Value = CStr(accId)
            ' The list opens once the cell's commit is over.
            Application.DoEvents()
        End With
    End Sub

    ''' <summary>
    ''' A voucher debiting one account and crediting another, entered and saved in Journal.
    ''' </summary>
    Private Shared Sub PostVoucher(dt As Date, ref As String, debitAcc As Integer, creditAcc As Integer, amount As Decimal)
        Dim jnv = Forms.Journal
        jnv.Show()
        jnv.btnNew.PerformClick()
        jnv.txtDate.Value = dt
        jnv.txtReference.Text = ref
        PickAccount(jnv, debitAcc)
        With jnv.grdDetails
            .CurrentCell = .CurrentRow.Cells("Amount")
            .CurrentCell.Value = amount
            Raise(jnv.grdDetails, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        End With
        ' The second line takes the difference, on the credit side.
        PickAccount(jnv, creditAcc)
        jnv.btnNew.PerformClick()
        jnv.Close()
    End Sub

#End Region

    <Fact>
    Public Sub JournalVoucherIsSavedAndListed()
        PostVoucher(Now.Date, "JV-LIST", Cash, Revenue, 250D)
        Dim lines = Run("SELECT a.AccId, a.TypeNo, a.Amount FROM JnvDetails a INNER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear " &
                        "AND a.JnvRef = b.JnvRef WHERE b.JnvReference = 'JV-LIST' ORDER BY a.TypeNo")
        Assert.Equal(2, lines.Rows.Count)
        Assert.Equal(Cash, CInt(lines.Rows(0)("AccId")))
        Assert.Equal(250D, CDec(lines.Rows(0)("Amount")))
        Assert.Equal(Revenue, CInt(lines.Rows(1)("AccId")))
        Assert.Equal(2, CInt(lines.Rows(1)("TypeNo")))

        Dim gl = Forms.GeneralLedger
        gl.Show()
        gl.rBtnJournals.Checked = True
        gl.ckBxReqDate.Checked = False
        gl.DateTimePicker0.Value = Now.Date
        gl.btnViewDetails.PerformClick()
        Dim accounts = gl.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Account").Value.ToString).ToList()
        Assert.Contains(accounts, Function(a) a.Contains("Sales Revenue"))
        Assert.Contains(accounts, Function(a) a.Contains("Cash"))
        gl.Close()
    End Sub

    ''' <summary>
    ''' A voucher typed with real keys: the account and Return open the account list (Return picks
    ''' it), then the amount; Return adds the next line, which takes the difference. Unbalanced, it
    ''' is refused; balanced, saved. The next voucher is typed in the grid the save bound again.
    ''' </summary>
    <Fact>
    Public Sub JournalVoucherTypedWithRealKeys()
        Dim jnv = Forms.Journal
        jnv.Show()
        jnv.btnNew.PerformClick()
        jnv.txtReference.Text = "JV-KEYS"
        With jnv.grdDetails
            OutsideRun.TypeInto(.Rows(0).Cells("Account No"), "1101 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(0).Cells("Amount"), "250 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(1).Cells("Account No"), "4101 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(1).Cells("Amount"), "200 {Return}")
            Assert.Contains("Voucher with difference balance cannot be saved ", Answering(Sub() jnv.btnNew.PerformClick()))
            OutsideRun.TypeInto(.Rows(1).Cells("Amount"), "250 {Return}")
        End With
        jnv.btnNew.PerformClick()
        ' The amount is two cells right of the account, in the grid bound again by the save too.
        jnv.btnNew.PerformClick()
        jnv.txtReference.Text = "JV-KEYS2"
        OutsideRun.TypeInto(jnv.grdDetails.Rows(0).Cells("Account No"), "6101 {Return} {Return} {Right} {Right} 80 {Return} {Return} 1101 {Return} {Return}")
        jnv.btnNew.PerformClick()
        jnv.Close()
        Dim lines = Run("SELECT a.AccId, a.TypeNo, a.Amount FROM JnvDetails a INNER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear " &
                        "AND a.JnvRef = b.JnvRef WHERE b.JnvReference LIKE 'JV-KEYS%' ORDER BY b.JnvReference, a.TypeNo")
        Assert.Equal({"1101 1 250.00", "4101 2 250.00", "6101 1 80.00", "1101 2 80.00"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) String.Format("{0} {1} {2:0.00}", r(0), r(1), r(2))))
    End Sub

    ''' <summary>
    ''' The account list's search box takes any text, an opening bracket too.
    ''' </summary>
    <Fact>
    Public Sub AccountListSearchTakesABracket()
        Module1.pStrCode = ""
        Using f As New ChartOfAccList
            f.Show()
            f.RBtnNo.Checked = True
            f.txtSearch.Text = "["
            f.txtSearch.Text = "11"
            Assert.StartsWith("11", CStr(f.grd.CurrentRow.Cells("Account No").Value))
        End Using
    End Sub

    ''' <summary>
    ''' Financial Statement's quarters start on 1 April, 1 July and 1 October on a machine that
    ''' writes the day first, as the form shows its dates.
    ''' </summary>
    <Fact>
    Public Sub FinancialStatementQuartersOnADayFirstMachine()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Dim fs = Forms.FinancialStatement
            fs.Show()
            fs.rbtnSelectedYear.Checked = True
            fs.nupYear.Value = 2034
            Dim starts As New List(Of Date)
            For q As Integer = 0 To 3
                fs.cboQuarter.SelectedIndex = q
                starts.Add(fs.DateTimePicker1.Value.Date)
            Next
            fs.Close()
            Assert.Equal({#1/1/2034#, #4/1/2034#, #7/1/2034#, #10/1/2034#}, starts)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' A voucher of another year copied (Copy, New, Save) is saved in the year of its date, under
    ''' that year's next number, with its lines.
    ''' </summary>
    <Fact>
    Public Sub JournalVoucherCopiedIntoTheYearOfItsDate()
        PostVoucher(New Date(2033, 4, 2), "CP-SRC", Cash, Revenue, 70D)
        Dim src = Run("SELECT JnvNo, JnvYear FROM JnvTitle WHERE JnvReference = 'CP-SRC'").Rows(0)
        Dim jnv = Forms.Journal
        jnv.Show()
        jnv.FindJournal(CInt(src("JnvNo")), CInt(src("JnvYear")))
        jnv.ckCopyJournal.Checked = True
        jnv.btnNew.PerformClick()
        jnv.txtReference.Text = "CP-COPY"
        Dim msgs = Answering(Sub() jnv.btnNew.PerformClick())
        jnv.Close()
        Dim copy = Run("SELECT JnvNo, JnvYear, (SELECT COUNT(*) FROM JnvDetails b WHERE b.JnvNo = a.JnvNo AND b.JnvYear = a.JnvYear AND b.JnvRef = 0) AS Lines " &
                       "FROM JnvTitle a WHERE JnvReference = 'CP-COPY'")
        Assert.True(copy.Rows.Count = 1, String.Join(" | ", msgs))
        Assert.Equal({CInt(src("JnvNo")) + 1, 2033, 2}, {CInt(copy.Rows(0)("JnvNo")), CInt(copy.Rows(0)("JnvYear")), CInt(copy.Rows(0)("Lines"))})
    End Sub

    ''' <summary>
    ''' A voucher at a rate below 0.005 (stored to six places) shows its totals in the voucher's
    ''' currency divided by that rate, and keeps the rate when it is modified and saved.
    ''' </summary>
    <Fact>
    Public Sub JournalVoucherAtASmallRateShowsAndKeepsIt()
        Run("INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef, JnvDate, JnvMonth, JnvReference, JnvRemark, JnvRate, JnvCurrNo, JnvType, Posted) " &
            "VALUES (9702, 2034, 0, '2034-02-01', 2, 'RATE', '', 0.004, 1, 1, 0); " &
            "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " &
            "VALUES (9702, 2034, @p0, 1, '', 100, 1, 1, 0, 0, 100), (9702, 2034, @p1, 2, '', 100, 1, 1, 1, 0, 100)", Cash, Revenue)
        Dim jnv = Forms.Journal
        jnv.Show()
        jnv.FindJournal(9702, 2034)
        Assert.Equal({25000D.ToString("n2"), 25000D.ToString("n2")}, {jnv.txtTotDebitUS.Text, jnv.txtTotCreditUS.Text})
        jnv.btnModify.PerformClick()
        Dim msgs = Answering(Sub() jnv.btnModify.PerformClick())
        jnv.Close()
        Dim rate = Run("SELECT JnvRate FROM JnvTitle WHERE JnvNo = 9702 AND JnvYear = 2034").Rows(0)(0)
        Run("DELETE FROM JnvDetails WHERE JnvNo = 9702 AND JnvYear = 2034; DELETE FROM JnvTitle WHERE JnvNo = 9702 AND JnvYear = 2034")
        Assert.True(0.004D = CDec(rate), String.Join(" | ", msgs))
    End Sub

    <Fact>
    Public Sub TrialBalanceAndProfitAndLossOfAFewVouchers()
        PostVoucher(New Date(2031, 3, 5), "TB-1", Cash, Revenue, 1000D)
        PostVoucher(New Date(2031, 3, 9), "TB-2", Rent, Cash, 300D)

        Dim tb = Forms.TrialBalance
        tb.Show()
        tb.rbtnYear.Checked = True
        tb.nupYear.Value = 2031
        tb.btnView.PerformClick()
        ' The totals are of the balances: cash 700 and rent 300 on the debit side, the revenue 1000.
        Assert.Equal("Total Debit: " & 1000D.ToString("n2"), tb.lblTotalDebit.Text)
        Assert.Equal("Total Credit: " & 1000D.ToString("n2"), tb.lblTotalCredit.Text)
        Assert.Equal("Balance: " & 0D.ToString("n2"), tb.lblTotalBalance.Text)
        tb.Close()

        Dim pl = Forms.ProfitLoss
        pl.Show()
        pl.rbtnYear.Checked = True
        pl.nupYear.Value = 2031
        pl.btnView.PerformClick()
        Assert.Equal("Total Profit: " & 700D.ToString("n2"), pl.lblTotalDebit.Text)
        Assert.Equal("Total Loss: " & 0D.ToString("n2"), pl.lblTotalCredit.Text)
        ' By month, the columns are the months of that year, whatever range the pickers hold.
        pl.DateTimePicker1.Value = #1/1/2030#
        pl.DateTimePicker2.Value = #1/31/2030#
        pl.ckDivisionByMonth.Checked = True
        pl.btnView.PerformClick()
        Assert.Equal(700D, CDec(pl.grd.Rows(pl.grd.RowCount - 1).Cells("March 31").Value))
        pl.Close()
    End Sub

    <Fact>
    Public Sub StatementOfAnAccountFromTheTrialBalance()
        PostVoucher(New Date(2032, 6, 1), "ST-1", Bank, Revenue, 800D)
        PostVoucher(New Date(2032, 6, 2), "ST-2", Rent, Bank, 120D)

        ' The statement opens inside the main window, as the trial balance puts it.
        Forms.MainMenu.Show()
        Dim tb = Forms.TrialBalance
        tb.Show()
        tb.rbtnYear.Checked = True
        tb.nupYear.Value = 2032
        tb.btnView.PerformClick()
        Dim row = tb.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("AccId").Value) = Bank)
        tb.grd.CurrentCell = row.Cells("Account")
        Raise(tb.grd, "OnCellDoubleClick", New DataGridViewCellEventArgs(row.Cells("Account").ColumnIndex, row.Index))

        Dim st = Forms.AccStatement
        Assert.True(st.Visible)
        Assert.Equal(2, st.grd.RowCount)
        Assert.Equal("Total Debit: " & 800D.ToString("n2"), st.lblTotalDebit.Text)
        Assert.Equal("Total Credit: " & 120D.ToString("n2"), st.lblTotalCredit.Text)
        Assert.Equal("Balance: " & 680D.ToString("n2"), st.lblTotalBalance.Text)
        st.btnClose.PerformClick()
        tb.Close()
    End Sub

    ''' <summary>
    ''' The statement of a safe (1310) with a drawer under it (1311), in 2034: the opening row
    ''' covers the same accounts and currency as the listed rows, and the months are listed in
    ''' their order, September before October, with the running balance in that order.
    ''' </summary>
    <Fact>
    Public Sub StatementOpeningAndMonthsFollowTheChoices()
        If Run("SELECT CurrNo FROM Currencys WHERE CurrNo = 2").Rows.Count = 0 Then
            ' As SaleTests makes it: the dollar at 1500.
            Run("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive, LowRate, HighRate, CurrRate, UpdateRate) VALUES (2, N'US Dollar', N'$', 1, 1500, 1500, 1500, 0); " &
                "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (2, '2000-01-01', 1500, 1500)")
        End If
        If Run("SELECT AccId FROM ChartAcc WHERE AccId = 1310").Rows.Count = 0 Then
            Run("INSERT INTO ChartAcc (AccId, AccNo, AccName, AccTypeNo, AccCurrNo, IsSubAcc, SubAccNo) VALUES (1310, '1310', 'Safe', 1, 1, 0, NULL); " &
                "INSERT INTO ChartAcc (AccId, AccNo, AccName, AccTypeNo, AccCurrNo, IsSubAcc, SubAccNo) VALUES (1311, '1311', 'Safe Drawer', 1, 1, 1, 1310); " &
                "UPDATE ChartAcc SET SubAccMap = dbo.fnGetAccIdTreeMap(AccId) WHERE AccId IN (1310, 1311)")
            ' Safe: 100 L.L. and 2 $ (3000 L.L.) in January, 30 in February, 70 in September,
            ' 20 out in October; the drawer: 40 in January.
            For Each l In {New Object() {1, "2034-01-10", 1310, 1, 100D, 1}, New Object() {2, "2034-01-11", 1311, 1, 40D, 1},
                           New Object() {3, "2034-01-12", 1310, 1, 2D, 2}, New Object() {4, "2034-02-10", 1310, 1, 30D, 1},
                           New Object() {5, "2034-09-05", 1310, 1, 70D, 1}, New Object() {6, "2034-10-05", 1310, 2, 20D, 1}}
                ' As Journal saves a voucher.
                Run("INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) VALUES (@p0, 2034, MONTH(@p1), @p1, 1, 'ST-2034', '', 1, 1, 0, 0); " &
                    "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) VALUES (@p0, 2034, @p2, @p3, '', @p4, @p5, 1, 0, 0, 0); " &
                    "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) VALUES (@p0, 2034, @p6, 3 - @p3, '', @p4, @p5, 1, 1, 0, 0)",
                    l(0), CDate(l(1)), l(2), l(3), l(4), l(5), Revenue)
            Next
        End If

        Dim st = Forms.AccStatement
        st.Show()
        st.txtAccId.Text = "1310"
        st.txtAccMap.Text = CStr(Run("SELECT SubAccMap FROM ChartAcc WHERE AccId = 1310").Rows(0)(0))
        st.cboCurr.SelectedValue = 1
        st.rBtnFromDates.Checked = True
        st.DateTimePicker1.Value = #2/1/2034#
        st.DateTimePicker2.Value = #2/28/2034#
        st.ckBxWithOldBalance.Checked = True
        ' Without the drawer: the safe's 100 and 3000 before February, and its 30.
        st.ckWithoutSubAcc.Checked = True
        st.btnView.PerformClick()
        Assert.Equal("Total Debit: " & 3130D.ToString("n2"), st.lblTotalDebit.Text)
        ' In L.L. only, with the drawer: 100 and 40 before February, and 30.
        st.ckWithoutSubAcc.Checked = False
        st.rBtnCurrency.Checked = True
        st.cboCurrency.SelectedValue = 1
        st.btnView.PerformClick()
        Assert.Equal("Total Debit: " & 170D.ToString("n2"), st.lblTotalDebit.Text)

        st.rBtnAllCurr.Checked = True
        st.ckBxWithOldBalance.Checked = False
        st.ckDivisionByMonth.Checked = True
        st.DateTimePicker1.Value = #9/1/2034#
        st.DateTimePicker2.Value = #10/31/2034#
        st.btnView.PerformClick()
        Assert.Equal({"2034-9 70.00", "2034-10 50.00"}, st.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1:0.00}", r.Cells("Date").Value, r.Cells("Balance").Value)))
        st.btnClose.PerformClick()
    End Sub

    <Fact>
    Public Sub ExpensePaidByChequeAndPostedToTheJournal()
        Dim exp = Forms.Expenses
        exp.Show()
        exp.btnNew.PerformClick()
        exp.cboType.SelectedValue = 5
        ' The employee as the Pay To list hands him back.
        exp.txtCompNo.Text = "9"
        exp.txtCompName.Text = "Walid"
        exp.txtReference.Text = "Advance"
        exp.txtTotal.Text = "500"
        Raise(exp.txtTotal, "OnLeave", EventArgs.Empty)
        WhenShown(Of Cheque)(Sub(f)
                                 f.txtCheckNo.Text = "7788"
                                 f.btnSave.PerformClick()
                             End Sub)
        exp.btnCheck.PerformClick()
        Assert.Equal(1, exp.grdPayment.RowCount)
        exp.btnNew.PerformClick()
        Dim no = CInt(exp.txtExpNo.Text), yr = CInt(exp.txtExpYear.Text)
        exp.btnClose.PerformClick()

        Assert.Equal("Walid", Run("SELECT SelectName FROM ExpTitle WHERE ExpNo = @p0 AND ExpYear = @p1", no, yr).Rows(0)(0))
        Dim settl = Run("SELECT a.Type, a.Amount, b.CheckNo, b.InOut, b.BankNo, b.AccNo FROM ExpSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId WHERE a.ExpNo = @p0 AND a.ExpYear = @p1", no, yr)
        Assert.Equal(1, settl.Rows.Count)
        Assert.Equal(5, CInt(settl.Rows(0)("Type")))
        Assert.Equal(500D, CDec(settl.Rows(0)("Amount")))
        Assert.Equal(7788, CInt(settl.Rows(0)("CheckNo")))
        Assert.Equal("Out", settl.Rows(0)("InOut"))

        ' The employee's account is debited, the bank account of the cheque credited.
        Dim jnvRef = CLng("209" & CStr(yr).Substring(2, 2) & no)
        Dim lines = Run("SELECT AccId, TypeNo, Amount FROM JnvDetails WHERE JnvRef = @p0 ORDER BY TypeNo", jnvRef)
        Assert.Equal(2, lines.Rows.Count)
        Assert.Equal(Staff, CInt(lines.Rows(0)("AccId")))
        Assert.Equal(1, CInt(lines.Rows(0)("TypeNo")))
        Assert.Equal(500D, CDec(lines.Rows(0)("Amount")))
        Assert.Equal(Bank, CInt(lines.Rows(1)("AccId")))
        Assert.Equal(2, CInt(lines.Rows(1)("TypeNo")))
        Assert.Equal(1, Run("SELECT JnvType FROM JnvTitle WHERE JnvRef = @p0", jnvRef).Rows.Count)
    End Sub

    ''' <summary>
    ''' A cash sale paid half in cash and half by a cheque in dollars, posted to the journal with
    ''' Save As Journal: each line is written once (each was written once per currency paid in).
    ''' </summary>
    <Fact>
    Public Sub SalePaidInTwoCurrenciesPostsEachJournalLineOnce()
        Run("UPDATE AccConfig SET CreditAccId = @p0 WHERE TrsNo = 9; UPDATE SettlType SET AccId = @p1 WHERE TypeNo = 1; UPDATE SettlType SET AccId = @p2 WHERE TypeNo = 5", Revenue, Cash, Bank)
        Run("INSERT INTO BillTitle (BillNo, BillYear, IsReturn, ClientNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalWithVat, BillTotalTtc, BillRealTotal, BillRef, TWareNo) " &
            "VALUES (9711, 2035, 0, 1, '2035-03-01', 1, 1, 3000, 0, 0, 3000, 3000, '1-9711-2035', 1); " &
            "INSERT INTO BillSettl (BillNo, BillYear, IsReturn, Type, Amount, CurrNo, Rate, CheckId, CardNo) VALUES (9711, 2035, 0, 1, 1500, 1, 1, 0, 0), (9711, 2035, 0, 5, 1, 2, 1500, 0, 0)")
        Try
            Dim s As New Sale
            s.Show()
            s.FindSale(#3/1/2035#, 9711, 2035)
            Assert.Equal("9711", s.txtInvNo.Text)
            s.GetType().GetMethod("btnSaveAsJournal_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s, {s.btnSaveAsJournal, EventArgs.Empty})
            s.Close()
            Dim lines = Run("SELECT AccId, TypeNo, Amount FROM JnvDetails WHERE JnvNo = 9711 AND JnvYear = 2035 ORDER BY AccId")
            Assert.Equal({"1101 1 1500.00", "1201 1 1.00", "4101 2 3000.00"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) String.Format("{0} {1} {2:0.00}", r(0), r(1), r(2))))
        Finally
            Run("UPDATE AccConfig SET CreditAccId = NULL WHERE TrsNo = 9; UPDATE SettlType SET AccId = NULL WHERE TypeNo IN (1, 5); " &
                "DELETE FROM JnvDetails WHERE JnvNo = 9711 AND JnvYear = 2035; DELETE FROM JnvTitle WHERE JnvNo = 9711 AND JnvYear = 2035; " &
                "DELETE FROM BillSettl WHERE BillNo = 9711 AND BillYear = 2035; DELETE FROM BillTitle WHERE BillNo = 9711 AND BillYear = 2035")
        End Try
    End Sub

    ''' <summary>
    ''' An expense in a currency whose rate is below 0.005 (rates are stored to six places), paid
    ''' in cash in that currency: the amount left to pay is counted, and the expense and its
    ''' payment are saved, at that rate.
    ''' </summary>
    <Fact>
    Public Sub ExpenseInACurrencyAtASmallRate()
        Run("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive, LowRate, HighRate, CurrRate, UpdateRate) VALUES (9703, 'Mil', 'ml', 1, 0.004, 0.004, 0.004, 0); " &
            "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (9703, '2020-01-01', 0.004, 0.004)")
        Dim exp = Forms.Expenses
        exp.Show()
        exp.btnNew.PerformClick()
        exp.cboType.SelectedValue = 5
        exp.txtCompNo.Text = "9"
        exp.txtCompName.Text = "Walid"
        exp.txtReference.Text = "Small rate"
        exp.cboCurrency.SelectedValue = 9703
        exp.txtTotal.Text = "10"
        Raise(exp.txtTotal, "OnLeave", EventArgs.Empty)
        Assert.Equal(10D.ToString("n2"), exp.txtAmount.Text)
        Answering(Sub() exp.btnCash.PerformClick())
        Assert.Equal(0D.ToString("n2"), exp.txtAmount.Text)
        Dim msgs = Answering(Sub() exp.btnNew.PerformClick())
        Dim no = CInt(exp.txtExpNo.Text), yr = CInt(exp.txtExpYear.Text)
        exp.btnClose.PerformClick()
        Dim saved = Run("SELECT a.ExpLowRate, b.Rate, b.Amount FROM ExpTitle a INNER JOIN ExpSettl b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE a.ExpNo = @p0 AND a.ExpYear = @p1", no, yr)
        Run("DELETE FROM ExpSettl WHERE ExpNo = @p0 AND ExpYear = @p1; DELETE FROM ExpTitle WHERE ExpNo = @p0 AND ExpYear = @p1; " &
            "DELETE FROM JnvDetails WHERE JnvRef = @p2; DELETE FROM JnvTitle WHERE JnvRef = @p2; DELETE FROM Rates WHERE CurrNo = 9703; DELETE FROM Currencys WHERE CurrNo = 9703",
            no, yr, CLng("209" & CStr(yr).Substring(2, 2) & no))

        Assert.Equal({"0.004000 0.004000 10.00"}, saved.Rows.Cast(Of DataRow)().Select(Function(r) String.Format("{0:0.000000} {1:0.000000} {2:0.00}", r(0), r(1), r(2))))
    End Sub

    ''' <summary>
    ''' Expenses > New of type Other, paid on lines by account, typed with real keys: the account
    ''' and Return open the account list (Return picks it), then the amount; Return adds the next
    ''' line. The amounts make the total, the rest goes on account. Saved with its lines
    ''' (ExpDetails) and its journal (the two accounts debited).
    ''' </summary>
    <Fact>
    Public Sub ExpenseOfTypeOtherOnLinesByAccount()
        Dim exp = Forms.Expenses
        exp.Show()
        exp.btnNew.PerformClick()
        exp.cboType.SelectedValue = 1
        exp.txtCompName.Text = "Landlord"
        exp.txtReference.Text = "Rent June"
        With exp.grdExpDetails
            OutsideRun.TypeInto(.Rows(0).Cells("Account No"), "6101 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(0).Cells("Amount"), "450 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(1).Cells("Account No"), "6201 {Return} {Return}")
            OutsideRun.TypeInto(.Rows(1).Cells("Amount"), "120 {Return}")
        End With
        Assert.Equal(570D.ToString("n2"), exp.txtTotal.Text)
        Dim msgs = Answering(Sub() exp.btnNew.PerformClick())
        Assert.True("&New" = exp.btnNew.Text, String.Join(" | ", msgs))
        Assert.False(exp.grdExpDetails.Columns("AccId").Visible)
        Dim no = CInt(exp.txtExpNo.Text), yr = CInt(exp.txtExpYear.Text)
        exp.btnClose.PerformClick()

        Dim lines = Run("SELECT AccId, Amount FROM ExpDetails WHERE ExpNo = @p0 AND ExpYear = @p1 ORDER BY AccId", no, yr)
        Assert.Equal({"6101 450.00", "6201 120.00"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) String.Format("{0} {1:0.00}", r(0), r(1))))
        Dim debit = Run("SELECT AccId, Amount FROM JnvDetails WHERE JnvRef = @p0 AND TypeNo = 1 ORDER BY AccId", CLng("209" & CStr(yr).Substring(2, 2) & no))
        Assert.Equal({"6101 450.00", "6201 120.00"}, debit.Rows.Cast(Of DataRow)().Select(Function(r) String.Format("{0} {1:0.00}", r(0), r(1))))
    End Sub

    ''' <summary>
    ''' Bank > Bank\Accounts File > Accounts > New: the bank's new account is saved (BankAcc) with
    ''' its ledger account under the banks' account (AccRef 5, bank, account), and the form shows it.
    ''' </summary>
    <Fact>
    Public Sub BankAccountSavedWithItsLedgerAccount()
        Run("UPDATE AccConfig SET DebitAccId = @p0 WHERE TrsNo = 18; DELETE FROM AccType", Bank)
        Dim menu = LogIn()
        menu.FileToolStripMenuItem.PerformClick()
        ' With no account type yet, Accounts sends the user to the types and closes.
        Dim msgs = Answering(Sub()
                                 Forms.Currency.btnAccounts.PerformClick()
                                 Application.DoEvents()
                             End Sub)
        Assert.Equal({"You Have To Create Account Type First"}, msgs)
        Assert.True(Application.OpenForms.OfType(Of Accounts)().All(Function(f) f.IsDisposed))
        Dim types = Forms.Warehouse
        Assert.Equal("Accounts Type", types.lblTitle.Text)
        types.btnNew.PerformClick()
        types.txtName.Text = "Current"
        types.btnNew.PerformClick()
        types.Close()

        msgs = Answering(Sub() Forms.Currency.btnAccounts.PerformClick())
        Dim acc = Forms.Accounts
        Assert.True(acc.Visible, String.Join(" | ", msgs))
        acc.btnNew.PerformClick()
        Dim accNo = CInt(acc.txtAccNo.Text)
        acc.txtAccNumber.Text = "300-400"
        msgs = Answering(Sub() acc.btnNew.PerformClick())
        Assert.True("&New" = acc.btnNew.Text, String.Join(" | ", msgs))
        Assert.Equal("300-400", acc.txtAccNumber.Text)
        acc.Close()
        Forms.Currency.Close()

        Assert.Equal(1, Run("SELECT AccNo FROM BankAcc WHERE BankNo = 1 AND AccNumber = '300-400'").Rows.Count)
        Dim ledger = Run("SELECT AccName, SubAccNo FROM ChartAcc WHERE AccRef = @p0", CLng("51" & accNo))
        Assert.Equal(1, ledger.Rows.Count)
        Assert.Equal("300-400", ledger.Rows(0)("AccName"))
        Assert.Equal(Bank, CInt(ledger.Rows(0)("SubAccNo")))
    End Sub

    ''' <summary>
    ''' Cash Movements > Close Cash: the notes counted in the note grid (Money's rows) are saved,
    ''' once a user confirms, with their difference from the day's cash that Cash computes, and
    ''' Cash's total no longer counts them.
    ''' </summary>
    <Fact>
    Public Sub CloseCashCountsTheNotesAgainstTheDaysCash()
        Run("INSERT INTO CashMov (Type, Date, Amount, CurrNo, WareNo, Description) VALUES ('Cash Deposit', @p0, 150000, 1, 1, 'float')", Now)
        LogIn().CashMovementsToolStripMenuItem.PerformClick()
        Dim cash = Forms.Cash
        Dim expected = cash.grdTotal.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(r.Cells("CurrNo").Value) = 1).Sum(Function(r) CDec(r.Cells("Amount").Value))
        Dim msgs As New List(Of String)
        WhenShown(Of CloseCashShift)(Sub(d)
                                         ' Saved before anything is counted first.
                                         msgs.AddRange(Answering(Sub() d.btnSave.PerformClick()))
                                         d.grdMoney.Rows.Cast(Of DataGridViewRow)().First(Function(r) CDec(r.Cells(0).Value) = 50000D).Cells(1).Value = 3
                                         WhenShown(Of UserPassword)(Sub(u)
                                                                        u.txtUserName.Text = "walid"
                                                                        u.txtPassword.Text = "pw9"
                                                                        u.btnOK.PerformClick()
                                                                    End Sub)
                                         d.btnSave.PerformClick()
                                     End Sub)
        msgs.AddRange(Answering(Sub() cash.btnCloseCash.PerformClick()))
        Dim left = cash.grdTotal.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(r.Cells("CurrNo").Value) = 1).Sum(Function(r) CDec(r.Cells("Amount").Value))
        cash.btnClose.PerformClick()

        Assert.Equal({"You Have To Add Amount First"}, msgs)
        Dim mov = Run("SELECT Amount, Differences, EmpNo2 FROM CashMov WHERE Type = 'Close Cash'")
        Assert.Equal(1, mov.Rows.Count)
        Assert.Equal(150000D, CDec(mov.Rows(0)("Amount")))
        Assert.Equal(150000D - expected, CDec(mov.Rows(0)("Differences")))
        Assert.Equal(9, CInt(mov.Rows(0)("EmpNo2")))
        ' The closing (in L.L.) takes the count and its difference out of the day's cash.
        Assert.Equal(expected - 150000D - (150000D - expected), left)
    End Sub

    ''' <summary>
    ''' Cash Movements with past days to carry forward: each day's cash, all of its start rows
    ''' (two warehouses) and movements, starts the next day in one row, and the form opens on
    ''' today's totals, as they show when the day is picked again.
    ''' </summary>
    <Fact>
    Public Sub CashOpensOnTodaysTotalsAfterCarryingPastDaysForward()
        Dim today = Now.Date
        Run("DELETE FROM CashStartEnd; INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) VALUES (@p0, 1, 1000, 1, 1), (@p0, 1, 500, 1, 2); " &
            "INSERT INTO CashMov (Type, Date, EmpNo1, EmpNo2, Amount, CurrNo, Differences, Description, WareNo) VALUES ('Cash Deposit', @p1, 9, 9, 200, 1, 0, 'carried', 1)",
            today.AddDays(-2), today.AddDays(-1).AddHours(10))
        Dim totals = Function(c As Cash) String.Join(" | ", c.grdTotal.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1:0.00} {2}", r.Cells("Type").Value, r.Cells("Amount").Value, r.Cells("CurrNo").Value)))
        Dim cash = Forms.Cash
        cash.Show()
        Dim shown = totals(cash)
        cash.btnMoveNext.PerformClick()
        cash.btnMovePrevious.PerformClick()
        Dim again = totals(cash)
        Dim rowsLL = cash.grdTotal.Rows.Cast(Of DataGridViewRow)().Count(Function(r) CInt(r.Cells("CurrNo").Value) = 1)
        cash.btnClose.PerformClick()
        Dim startToday = Run("SELECT SUM(Amount) FROM CashStartEnd WHERE Date = @p0 AND Type = 1 AND CurrNo = 1", today).Rows(0)(0)
        Run("DELETE FROM CashStartEnd; DELETE FROM CashMov WHERE Description = 'carried'")

        Assert.Equal(1700D, CDec(startToday))
        Assert.Equal(1, rowsLL)
        Assert.Equal(again, shown)
    End Sub

    ''' <summary>
    ''' Cash Movements: of two deposits of one amount and description made the same day, the one
    ''' double-clicked (and confirmed) is deleted, the other stays.
    ''' </summary>
    <Fact>
    Public Sub CashMovementDeletedWithoutItsTwin()
        Dim first = Now.Date.AddHours(9)
        Run("INSERT INTO CashMov (Type, Date, EmpNo1, EmpNo2, Amount, CurrNo, Differences, Description, WareNo) " &
            "VALUES ('Cash Deposit', @p0, 9, 9, 75, 1, 0, 'twin', 1), ('Cash Deposit', @p1, 9, 9, 75, 1, 0, 'twin', 1)", first, first.AddMinutes(5))
        Dim cash = Forms.Cash
        cash.Show()
        Dim row = cash.grdShift.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Description").Value) = "twin")
        cash.grdShift.CurrentCell = row.Cells("Amount")
        Answering(Sub() Raise(cash.grdShift, "OnCellDoubleClick", New DataGridViewCellEventArgs(row.Cells("Amount").ColumnIndex, row.Index)))
        cash.btnClose.PerformClick()
        Dim left = Run("SELECT Date FROM CashMov WHERE Description = 'twin'").Rows.Cast(Of DataRow)().Select(Function(r) CDate(r(0))).ToArray()
        Run("DELETE FROM CashMov WHERE Description = 'twin'")

        Assert.Equal({first.AddMinutes(5)}, left)
    End Sub

    ''' <summary>
    ''' Payments > New: a supplier's purchase paid in part, the amount typed with the keys on its
    ''' line. Under Mono the line's Rest set in CellValueChanged raised it again without end; the
    ''' amount paid is saved in PayDetails as the amount it is.
    ''' </summary>
    <Fact>
    Public Sub SupplierPurchasePaidInPartByATypedAmount()
        Run("IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 631) INSERT INTO Suppliers (SupNo, SupName) VALUES (631, 'Cedar Pharma')")
        Run("INSERT INTO ComTitle (ComNo, ComYear, ComCurrency, ComDate, ComLowRate, ComRef, ComTotalTtc, SupNo) VALUES (9631, 2030, 1, '2030-03-01', 1, '1-9631/2030', 8000, 631)")
        Dim pay = Forms.Payments
        pay.Show()
        WhenShown(Of SuppliersList)(Sub(f)
                                        Module1.pStrCode = "631" : Module1.pStrName = "Cedar Pharma"
                                        f.btnOk.PerformClick()
                                    End Sub)
        pay.btnNew.PerformClick()
        With pay.grdDetailsUnpaid
            Dim line = .Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("InvNo").Value) = 9631)
            OutsideRun.TypeInto(line.Cells("Paid"), "2500.50 {Return}")
            Assert.Equal(5499.5D, CDec(line.Cells("Rest").Value))
        End With
        Dim msgs = Answering(Sub() pay.btnNew.PerformClick())
        Assert.True("&New" = pay.btnNew.Text, String.Join(" | ", msgs))
        pay.Close()
        Assert.Equal(2500.5D, CDec(Run("SELECT InvPaid FROM PayDetails WHERE InvNo = 9631 AND InvYear = 2030 AND InvType = 'PR'").Rows(0)(0)))
        Run("DELETE FROM ComTitle WHERE ComNo = 9631 AND ComYear = 2030")
    End Sub


    ''' <summary>
    ''' Export to QuickBooks, on a machine with a comma decimal separator and day-first dates: a
    ''' day of cash sales, ticked on both its rows (two clients), one bill of it exported before,
    ''' and a credit invoice. With the import folder missing nothing is marked exported; once it is
    ''' there, a second Export writes the day once, its sales (of the bills not yet exported)
    ''' balancing its payments, in the importer's number and date formats, and the invoice's fields
    ''' under their own headers; then every bill is marked exported.
    ''' </summary>
    <Fact>
    Public Sub QuickBooksExportWritesEachDayOnceAndBalanced()
        Run("INSERT INTO [Type] (TypeNo, TypeName, SaleAccNo, CostAccNo, CostGoodsSoldNo) VALUES (33, 'Drugs', '4101', '1301', '5101'); " &
            "INSERT INTO Stock (ProdNumber, ProdName, ProdType) VALUES (3301, 'Syrup', 33); " &
            "INSERT INTO Clients (ClientNo, ClientName) VALUES (3301, 'Rami'); INSERT INTO Clients (ClientNo, ClientName) VALUES (3302, 'Nour')")
        ' Bill, client, quantity, credit, exported: each line sells 100 plus 10% VAT, paid in full.
        For Each b In {({3301, 3301, 1, 0, 1}), ({3302, 3301, 2, 0, 0}), ({3303, 3302, 3, 0, 0}), ({3304, 3302, 1, 1, 0})}
            Run("INSERT INTO BillTitle (BillNo, BillYear, BillDate, ClientNo, Credit, ExprtAcc, BillCurrency, BillLowRate, BillGlobalDisc, BillTotalTtc) " &
                "VALUES (@p0, 2033, '2033-04-10 09:30', @p1, @p2, @p3, 1, 1, 0, @p4); " &
                "INSERT INTO BillDetails (BillNo, BillYear, ProdNumber, Quantity, Sale, Vat, Cost, Discount) VALUES (@p0, 2033, 3301, @p5, 100, 10, 40, 0); " &
                "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo) VALUES (@p0, 2033, @p6, @p4, 1)",
                b(0), b(1), b(3), b(4), 110 * b(2), b(2), If(b(3) = 1, 9, 1))
        Next
        ' The program's C:\QuickBooks\Import is the folder C:/QuickBooks/Import of the working folder under Mono.
        If IO.Directory.Exists("C:/QuickBooks") Then IO.Directory.Delete("C:/QuickBooks", True)
        Dim saved = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Dim qb = Forms.ExportQuickBook
        Try
            qb.Show()
            Application.DoEvents()
            For Each r In qb.grdSalesCash.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CDate(x.Cells("Date").Value) = New Date(2033, 4, 10))
                r.Cells("Export").Value = True
            Next
            qb.grdSalesCredit.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CInt(x.Cells("InvNo").Value) = 3304).Cells("Export").Value = True
            Dim msgs = Answering(Sub() qb.btnExport.PerformClick())
            Assert.Contains("Folder C:\QuickBooks\Import Does not Exist, you have to created first", msgs)
            Assert.Equal(0, CInt(Run("SELECT COUNT(*) FROM BillTitle WHERE BillYear = 2033 AND BillNo > 3301 AND ExprtAcc = 1").Rows(0)(0)))
            IO.Directory.CreateDirectory("C:/QuickBooks/Import")
            msgs = Answering(Sub() qb.btnExport.PerformClick())
            Assert.Equal("All Selected Invoices has been Exported Successfully", msgs.Last())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = saved
            If Not qb.IsDisposed Then qb.Close()
        End Try

        Dim lines = IO.File.ReadAllLines("C:/QuickBooks/Import/Import.iif")
        Dim day = lines.Where(Function(l) l.StartsWith("TRNS,3303/2033,CASH SALE,")).Select(Function(l) l.Split(","c)).ToList()
        Assert.Single(day)
        Assert.Equal({"04/10/2033", "550.00"}, {day(0)(3), day(0)(7)})
        Dim sales = lines.Where(Function(l) l.StartsWith("SPL,3303/2033,CASH SALE,04/10/2033,4101,")).Select(Function(l) l.Split(","c)(7))
        Assert.Equal({"-550.00"}, sales)
        Dim at = Array.FindIndex(lines, Function(l) l.StartsWith("TRNS,3304/2033,INVOICE,"))
        Dim head = lines.Take(at).Last(Function(l) l.StartsWith("!TRNS,")).Split(","c).ToList()
        Dim inv = lines(at).Split(","c)
        Assert.Equal({"Nour", "04/10/2033"}, {inv(head.IndexOf("ADDR1")), inv(head.IndexOf("DUEDATE"))})
        Assert.Equal(4, CInt(Run("SELECT COUNT(*) FROM BillTitle WHERE BillYear = 2033 AND BillNo BETWEEN 3301 AND 3304 AND ExprtAcc = 1").Rows(0)(0)))
        IO.Directory.Delete("C:/QuickBooks", True)
    End Sub

    ''' <summary>
    ''' Check Statement while no bank has accounts yet, so its bank list stays empty: View lists
    ''' the checks, and with Requested Bank lists none, instead of failing; a wildcard typed inside
    ''' the name searched for is taken as a letter.
    ''' </summary>
    <Fact>
    Public Sub CheckStatementWithoutBankAccountsAndAWildcardSearch()
        Run("INSERT INTO Checks (CheckId, CheckNo, ToOrder, InOut, Amount, Currency, CheckDate) VALUES (3401, '3401', 'Zaher Stores', 'In', 75, 1, '2033-05-02')")
        ' The accounts of the banks are set aside meanwhile: the form lists only banks with accounts.
        Run("UPDATE BankAcc SET BankNo = BankNo + 1000")
        Dim cs = Forms.CheckStat
        Try
            cs.Show()
            cs.btnView.PerformClick()
            Assert.Contains(cs.grdStatement.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("Name").Value) = "Zaher Stores")
            cs.RBtnBank.Checked = True
            cs.btnView.PerformClick()
            Assert.Equal(0, cs.grdStatement.RowCount)
            cs.RadioButton1.Checked = True
            cs.btnView.PerformClick()
            cs.RBtnName.Checked = True
            cs.txtSearch.Text = "Zah*r"
            Assert.Equal(0, cs.grdStatement.RowCount)
            cs.txtSearch.Text = "Zaher"
            Assert.Equal(1, cs.grdStatement.RowCount)
        Finally
            Run("UPDATE BankAcc SET BankNo = BankNo - 1000")
            cs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The graph of a year with an expense of category 3 and a Pay To expense in April: the expenses
    ''' column counts every category, the partners' payouts the Pay To rows, at the chosen currency's
    ''' rate, here L.L. at 1 (it took category 1 only, category 2 as payouts, and divided everything
    ''' by 1,500).
    ''' </summary>
    <Fact>
    Public Sub GraphOfTheYearCountsEveryExpenseAtTheChosenRate()
        Dim day = #4/5/2007#
        If Run("SELECT ExpNo FROM ExpTitle WHERE ExpNo = 9711 AND ExpYear = 2007").Rows.Count = 0 Then
            For Each x In {New Object() {9711, 3, 500, "Stationery"}, New Object() {9712, 0, 200, "Walid"}}
                Run("INSERT INTO ExpTitle (ExpNo, ExpYear, CategNo, SelectNo, SelectName, ExpDate, ExpReference, ExpCurrency, ExpLowRate, ExpTotal, ExpTotalVat, EmpNo, ExpNote, ExpRef, TWareNo, ExpTypeNo) " &
                    "VALUES (@p0, 2007, 1, 0, @p3, @p4, 'R-' + LTRIM(STR(@p0)), 1, 1, @p2, 0, 9, '', '', 1, @p1)", x(0), x(1), x(2), x(3), day)
                Run("INSERT INTO ExpSettl (Amount, CardNo, CheckId, CurrNo, ExpNo, ExpYear, FromCash, PartNo, Rate, Type) VALUES (@p0, 0, 0, 1, @p1, 2007, 1, 0, 1, 1)", x(2), x(0))
            Next
        End If
        Dim l As New ListofCollect
        Dim strDir = IO.Path.Combine(IO.Path.GetTempPath(), "alvetra-printed-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", strDir)
        Try
            l.Show()
            l.DateTimePicker0.Value = day
            l.cboCurr.SelectedValue = 1
            Assert.Empty(Answering(Sub() l.btnGraph.PerformClick()))
            Dim printed = IO.File.ReadAllText(IO.Directory.GetFiles(strDir).Single())
            Assert.Matches("(?m)^2007-04 +[|][^|]+[|][^|]+[|] 500(\.0*)? +[|] 200(\.0*)?$", printed)
        Finally
            l.Close()
            l.Dispose()
            If IO.Directory.Exists(strDir) Then IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    ''' <summary>
    ''' Previous Balance: a client picked, then Suppliers chosen and Add clicked. The name picked for
    ''' the clients does not go with the supplier type: Add asks for a name again and no supplier
    ''' balance is written with the client's number.
    ''' </summary>
    <Fact>
    Public Sub PreviousBalanceAsksForTheNameAgainAfterTheTypeChanges()
        If Run("SELECT ClientNo FROM Clients WHERE ClientNo = 731").Rows.Count = 0 Then
            Run("INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive) VALUES (731, 'Maya Khoury', 0, 0, 0, 0, 0, 0)")
        End If
        ' The list of the Name button: the client is highlighted (painting hands him back) and Ok
        ' pressed; a list without him is closed.
        Dim pick As Action(Of SuppliersList) = Sub(f)
                                                   Dim row = f.grdSupList.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells("No").Value) = "731")
                                                   If row Is Nothing Then f.Close() : Return
                                                   f.grdSupList.CurrentCell = row.Cells("Name")
                                                   row.Selected = True
                                                   f.grdSupList.Refresh()
                                                   f.btnOk.PerformClick()
                                               End Sub
        Dim p As New PBalance
        Try
            p.Show()
            p.rBtnClients.Checked = True
            WhenShown(pick)
            p.btnName.PerformClick()
            Assert.Equal("731", p.txtSelectNo.Text)
            p.rBtnSupp.Checked = True
            p.txtAmount.Text = "100.00"
            WhenShown(pick)
            Assert.Contains("Select name first", Answering(Sub() p.btnAdd.PerformClick()))
            Assert.Equal(0, Run("SELECT Id FROM PBalance WHERE SelectType = 3 AND SelectNo = 731").Rows.Count)
        Finally
            p.btnClose.PerformClick()
            p.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The trial balance in a currency whose rate is below 0.005: the rate is taken as stored, not
    ''' rounded to 0.00, and the balances are the local amounts divided by it.
    ''' </summary>
    <Fact>
    Public Sub TrialBalanceInACurrencyAtASmallRate()
        Run("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive, LowRate, HighRate, CurrRate, UpdateRate) VALUES (9704, 'Mil', 'ml', 1, 0.004, 0.004, 0.004, 0); " &
            "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (9704, '2020-01-01', 0.004, 0.004); " &
            "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef, JnvDate, JnvMonth, JnvReference, JnvRemark, JnvRate, JnvCurrNo, JnvType, Posted) " &
            "VALUES (9704, 2036, 0, '2036-02-01', 2, 'TB-RATE', '', 1, 1, 1, 1); " &
            "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " &
            "VALUES (9704, 2036, @p0, 1, '', 100, 1, 1, 0, 0, 100), (9704, 2036, @p1, 2, '', 100, 1, 1, 1, 0, 100)", Cash, Revenue)
        Dim tb = Forms.TrialBalance
        tb.Show()
        tb.rbtnYear.Checked = True
        tb.nupYear.Value = 2036
        tb.cboCurr.SelectedValue = 9704
        Dim msgs = Answering(Sub() tb.btnView.PerformClick())
        Dim totals = {tb.lblTotalDebit.Text, tb.lblTotalCredit.Text}
        tb.Close()
        Run("DELETE FROM JnvDetails WHERE JnvNo = 9704 AND JnvYear = 2036; DELETE FROM JnvTitle WHERE JnvNo = 9704 AND JnvYear = 2036; " &
            "DELETE FROM Rates WHERE CurrNo = 9704; DELETE FROM Currencys WHERE CurrNo = 9704")
        Assert.Empty(msgs)
        Assert.Equal({"Total Debit: " & 25000D.ToString("n2"), "Total Credit: " & 25000D.ToString("n2")}, totals)
    End Sub

End Class
