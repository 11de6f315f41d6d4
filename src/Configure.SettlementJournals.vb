Imports MultiLibrary.AlvetraClass
Imports Alvetra.GlobalClass
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

#Region "Saving Settlements To Journal"

    ''' <summary>
    ''' Saves the settings grids, then runs one SQL batch that rebuilds every generated journal
    ''' voucher. It can first regenerate the sub-accounts in ChartAcc. Nothing happens unless the
    ''' first question is answered Yes.
    ''' </summary>
    Private Sub SaveAllAsJournal()
        ' Every step below, including the grid save, the cursor change and all database work, sits
        ' inside this If. Answering No leaves the grids unsaved and the database untouched, and
        ' the second question is asked only after a Yes here.
        If MessageBox.Show("Are You Sure You Want To Save All Transactions AS Journal Voucher?", "Save All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The flag only decides, through IIf, whether the ChartAcc rebuild text is spliced
            ' into the batch string or an empty string takes its place. The lookups that fill
            ' @SupAccNo, @PartSubAccId and the rest lie outside the IIf, so they run either way.
            ' @PartSubAccId is also used later as the fallback account for partner settlements and
            ' bank lines. IIf evaluates both of its arguments, so the long rebuild text is
            ' concatenated even when it is then discarded.
            Dim bUpPayAccConfig As Boolean = False
            ' A Yes here deletes and recreates the generated sub-accounts with new AccIds before
            ' the vouchers are rebuilt. A No leaves ChartAcc untouched.
            If MessageBox.Show("Would you like the update the Chart of Account too?", "Save All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' With the flag set, @MxAccId is read before the DELETE, so new AccIds continue
                ' above the old maximum. If the largest AccId is 500, the first new row gets 501,
                ' and an empty ChartAcc starts at 1 through COALESCE. AccRef joins a type digit to
                ' the source number: 1 suppliers, 2 clients except client 1, 3 employees, 4 banks,
                ' 5 bank accounts, 6 partners except partner 0. Supplier 12 therefore gets AccRef
                ' 112 and an AccNo made of the parent's AccNo followed by 12. The DELETE removes
                ' the rows whose AccRef starts with 1 to 6.
                bUpPayAccConfig = True
            End If
            ' setMyCursor is called with True here and with False only after the connection is
            ' closed at the end. Any exception that leaves this method between the two calls, such
            ' as one from objConn.Open, skips the second call.
            setMyCursor(Me, True)
            '--- Save page two with out refreshing dataset 
            Try
                ' Both grids are written before the batch because the batch reads AccConfig from
                ' the database, not from the DataSet. A failed save is only reported, and the
                ' rebuild still runs with the settings already stored.
                DASettlAccConfig.Update(DSSettlAccConfig, "QuickSettlAccConfig")
                ' The batch reads AccConfig by TrsNo: 1 for the purchase line and the supplier
                ' parent, 2 for returns, 4 and 6 for the parents and sales lines of client 1 and
                ' of the other clients, 9 for the bank parent, 10 for VAT on both purchases and
                ' sales, 11 for the cost pair, 12 for employees, 13 for the exchange pair, 14 for
                ' partners and 15 for interest. Both Updates share one Try, so if the first
                ' throws, the second is skipped.
                DAAccConfig.Update(DSAccConfig, "AccConfig")
            Catch ex As Exception
                ' The message blocks until it is dismissed. The method then carries on with the
                ' batch, which uses whatever AccConfig rows the database holds at that moment,
                ' including any rows the adapter wrote before the error.
                MsgBox(ex.Message)
                Exit Try
            End Try
            ' One SqlCommand carries the whole batch in a single round trip: the optional ChartAcc
            ' rebuild, then the purchase, return, payment, expense and bank vouchers, then the
            ' sales and receipt vouchers. The code starts no transaction around it, so this method
            ' does not roll back statements that finished before an error. Each WITH is preceded
            ' by a semicolon because T-SQL requires the previous statement to be terminated. The
            ' same separation is what lets the name vDetails be reused in a later statement.
            Dim sqlCmd As New SqlCommand()
            ' In the ChartAcc rebuild, bank accounts are first inserted under the generic bank
            ' parent. An UPDATE then re-points each one's SubAccNo to its own bank's new row, so
            ' account 2 of bank 3, with AccRef 532, is moved under the row with AccRef 43.
            ' SubAccMap is refilled for every ChartAcc row from dbo.fnGetAccIdTreeMap only after
            ' that move, so the maps are built from the final parents.
            With sqlCmd
                ' objConn is also opened and closed by InsertFirstRowConfigure, and here it stays
                ' closed until just before ExecuteNonQuery. The batch deletes only the JnvTitle
                ' and JnvDetails rows with a non-zero JnvRef, so vouchers with a null or zero
                ' JnvRef survive every rebuild. A TrsNo missing from AccConfig leaves its variable
                ' NULL despite the COALESCE, because the SELECT assigns nothing. The final filter
                ' drops lines with a NULL AccId but keeps lines resolved to 0.
                .Connection = objConn
                ' CommandTimeout is in seconds, so 1000 gives the whole batch about 16.7 minutes.
                .CommandTimeout = 1000
                ' Every generated voucher is keyed by JnvRef, built by joining digit strings: "2",
                ' a "0" when the JnvType has one digit, the JnvType, the last two digits of the
                ' four-digit year, then the document number. Purchase 15 in a year ending 07 gives
                ' 2,0,6,07,15, so 2060715. Bank transaction 15 in that year gives 2,10,07,15, so
                ' 2100715. JnvTitle and JnvDetails must build the same expression for each source,
                ' or the lines lose their title.
                .CommandText = "" & _
                               "DECLARE @MxAccId int " & _
                               "DECLARE @SupAccNo varchar(100) " & _
                               "DECLARE @SupSubAccId int " & _
                               "DECLARE @SupAccTypeNo int " & _
                               " " & _
                               "DECLARE @CliAccNo varchar(100) " & _
                               "DECLARE @CliSubAccId int " & _
                               "DECLARE @CliAccTypeNo int " & _
                               "DECLARE @CashAccNo varchar(100) " & _
                               "DECLARE @CashSubAccId int " & _
                               "DECLARE @CashAccTypeNo int " & _
                               " " & _
                               "DECLARE @EmpAccNo varchar(100) " & _
                               "DECLARE @EmpSubAccId int " & _
                               "DECLARE @EmpAccTypeNo int " & _
                               " " & _
                               "DECLARE @BankAccNo varchar(100) " & _
                               "DECLARE @BankSubAccId int " & _
                               "DECLARE @BankAccTypeNo int " & _
                               " " & _
                               "DECLARE @PartAccNo varchar(100) " & _
                               "DECLARE @PartSubAccId int " & _
                               "DECLARE @PartAccTypeNo int " & _
                               " " & _
                               "SELECT @MxAccId = MAX(AccId) FROM ChartAcc " & _
                               "SELECT @SupAccNo = AccNo, @SupSubAccId = AccId, @SupAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT CreditAccId FROM AccConfig WHERE TrsNo = 1);  " & _
                               "SELECT @CliAccNo = AccNo, @CliSubAccId = AccId, @CliAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT DebitAccId FROM AccConfig WHERE TrsNo = 6); " & _
                               "SELECT @CashAccNo = AccNo, @CashSubAccId = AccId, @CashAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT DebitAccId FROM AccConfig WHERE TrsNo = 4); " & _
                               "SELECT @EmpAccNo = AccNo, @EmpSubAccId = AccId, @EmpAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT DebitAccId FROM AccConfig WHERE TrsNo = 12); " & _
                               "SELECT @BankAccNo = AccNo, @BankSubAccId = AccId, @BankAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT DebitAccId FROM AccConfig WHERE TrsNo = 9); " & _
                               "SELECT @PartAccNo = AccNo, @PartSubAccId = AccId, @PartAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = " & _
                                    "(SELECT CreditAccId FROM AccConfig WHERE TrsNo = 14);  " & _
                               " " & _
                               IIf(bUpPayAccConfig, "DELETE FROM ChartAcc WHERE SUBSTRING(LTRIM(STR(AccRef)),1,1) IN (1,2,3,4,5,6); " & _
                               " " & _
                               "WITH vSupCliEmp AS ( " & _
                               "    SELECT 1 AS TypeId, @SupAccTypeNo AS AccTypeNo, @SupAccNo+LTRIM(STR(SupNo)) AS AccNo, " & _
                               "           SupName AS AccName, 1 AS IsSubAcc, @SupSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                               "GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SupNo))) AS AccRef " & _
                               "    FROM Suppliers " & _
                               " UNION ALL " & _
                               "    SELECT 2 AS TypeId, (CASE WHEN ClientNo = 1 THEN @CashAccTypeNo ELSE @CliAccTypeNo END) AS AccTypeNo, (CASE WHEN ClientNo = 1 THEN @CashAccNo ELSE @CliAccNo END)+LTRIM(STR(ClientNo)) AS AccNo, " & _
                               "           ClientName AS AccName, 1 AS IsSubAcc, (CASE WHEN ClientNo = 1 THEN @CashSubAccId ELSE @CliSubAccId END) AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                               "          GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(2))+LTRIM(STR(ClientNo))) AS AccRef " & _
                               "    FROM Clients " & _
                               "    WHERE ClientNo <> 1 " & _
                               " UNION ALL " & _
                               "    SELECT 3 AS TypeId, @EmpAccTypeNo AS AccTypeNo, @EmpAccNo+LTRIM(STR(EmpNo)) AS AccNo, " & _
                               "           EmpName AS AccName, 1 AS IsSubAcc, @EmpSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                               "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(3))+LTRIM(STR(EmpNo))) AS AccRef " & _
                               "    FROM Employees " & _
                               " UNION ALL " & _
                               "    SELECT 4 AS TypeId, @BankAccTypeNo AS AccTypeNo, @BankAccNo+LTRIM(STR(BankNo)) AS AccNo, " & _
                               "           BankName AS AccName, 1 AS IsSubAcc, @BankSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                               "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(BankNo))) AS AccRef " & _
                               "    FROM Banks " & _
                               " UNION ALL " & _
                               "    SELECT 5 AS TypeId, @BankAccTypeNo AS AccTypeNo, @BankAccNo+LTRIM(STR(BankNo))+LTRIM(STR(AccNo)) AS AccNo, " & _
                               "           AccNumber AS AccName, 1 AS IsSubAcc, @BankSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, AccCurrency AS AccCurrNo, " & _
                               "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef " & _
                               "    FROM BankAcc " & _
                               " UNION ALL " & _
                               "    SELECT 6 AS TypeId, @PartAccTypeNo AS AccTypeNo, @PartAccNo+LTRIM(STR(PartNo)) AS AccNo, " & _
                               "           PartName AS AccName, 1 AS IsSubAcc, @PartSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                               "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(6))+LTRIM(STR(PartNo))) AS AccRef " & _
                               "    FROM tbPartners " & _
                               "    WHERE PartNo <> 0) " & _
                               " " & _
                               "INSERT INTO ChartAcc (AccId, AccTypeNo, AccNo, AccName, IsSubAcc, SubAccNo, AccDesc, AccNote, OpenBalance, AccCurrNo, OpenBalDate, AccInactive, SubAccMap, AccRef) " & _
                               "SELECT ROW_NUMBER() OVER (ORDER BY TypeId)+ COALESCE(@MxAccId,0) AS AccId, AccTypeNo, AccNo, AccName, IsSubAcc, SubAccNo, AccDesc, AccNote, OpenBalance, AccCurrNo, OpenBalDate, AccInactive, SubAccMap, AccRef " & _
                               "FROM vSupCliEmp; " & _
                               " " & _
                               "UPDATE ChartAcc " & _
                               "SET SubAccNo = b.SubAccNo " & _
                               "FROM ChartAcc a INNER JOIN " & _
                               "     (SELECT a.AccId, b.AccId AS SubAccNo " & _
                               "      FROM (SELECT a.AccId, a.AccRef, b.BankNo FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef, BankNo FROM BankAcc) b ON a.AccRef = b.AccRef) a " & _
                               "      INNER JOIN " & _
                               "           (SELECT a.AccId, a.AccRef FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(BankNo))) AS AccRef FROM Banks) b ON a.AccRef = b.AccRef) b " & _
                               "      ON CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(a.BankNo))) = b.AccRef) b " & _
                               "ON a.AccId = b.AccId; " & _
                               " " & _
                               "UPDATE ChartAcc " & _
                               "SET SubAccMap = b.SubAccMap " & _
                               "FROM ChartAcc a LEFT OUTER JOIN " & _
                               "(SELECT AccId, dbo.fnGetAccIdTreeMap(AccId) AS SubAccMap " & _
                               "FROM ChartAcc) b " & _
                               "ON a.AccId = b.AccId; ", "") & _
                               " " & _
                               " " & _
                               " " & _
                               " " & _
                               "  " & _
                               "  " & _
                               "DECLARE @DebitAccIdCom int " & _
                               "DECLARE @CreditAccIdCom int " & _
                               "DECLARE @TaxAccIdCom int " & _
                               " " & _
                               "DECLARE @DebitAccIdRet int " & _
                               "DECLARE @CreditAccIdRet int " & _
                               " " & _
                               "DECLARE @ExchDebitAccId int " & _
                               "DECLARE @ExchCreditAccId int " & _
                               "DECLARE @InterestDebitAccId int " & _
                               " " & _
                               "SELECT @DebitAccIdCom = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 1 " & _
                               "SELECT @TaxAccIdCom = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 10 " & _
                               "SELECT @CreditAccIdRet = COALESCE(CreditAccId,0) FROM AccConfig WHERE TrsNo = 2 " & _
                               "SELECT @ExchDebitAccId = DebitAccId, @ExchCreditAccId = CreditAccId FROM AccConfig WHERE TrsNo = 13 " & _
                               "SELECT @InterestDebitAccId = DebitAccId FROM AccConfig WHERE TrsNo = 15 " & _
                               " " & _
                               "DELETE FROM JnvTitle WHERE COALESCE(JnvRef,0) <> 0 " & _
                               "DELETE FROM JnvDetails WHERE COALESCE(JnvRef,0) <> 0 " & _
                               " " & _
                               "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
                               "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, MONTH(ComDate) AS JnvMonth, ComDate AS JnvDate, 6 AS JnvType, ComRef AS JnvReference, " & _
                               "          NULL AS JnvRemark, ComCurrency AS JnvCurrNo, ComLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(6))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                               "   FROM ComTitle " & _
                               " UNION ALL " & _
                               "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, MONTH(RetDate) AS JnvMonth, RetDate AS JnvDate, 7 AS JnvType, RetRef AS JnvReference, " & _
                               "          NULL AS JnvRemark, RetCurrency AS JnvCurrNo, RetLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(7))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef " & _
                               "   FROM RetTitle " & _
                               " UNION ALL " & _
                               "   SELECT PayNo AS JnvNo, PayYear AS JnvYear, MONTH(PayDate) AS JnvMonth, PayDate AS JnvDate, 8 AS JnvType, PayRef AS JnvReference, " & _
                               "          NULL AS JnvRemark, PayCurrency AS JnvCurrNo, PayLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(8))+SUBSTRING(LTRIM(STR(PayYear)),3,2)+LTRIM(STR(PayNo))) AS JnvRef " & _
                               "   FROM PayTitle " & _
                               " UNION ALL " & _
                               "   SELECT ExpNo AS JnvNo, ExpYear AS JnvYear, MONTH(ExpDate) AS JnvMonth, ExpDate AS JnvDate, 9 AS JnvType, ExpRef AS JnvReference, " & _
                               "          NULL AS JnvRemark, ExpCurrency AS JnvCurrNo, ExpLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(9))+SUBSTRING(LTRIM(STR(ExpYear)),3,2)+LTRIM(STR(ExpNo))) AS JnvRef " & _
                               "   FROM ExpTitle " & _
                               " UNION ALL " & _
                               "   SELECT DISTINCT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, MONTH(a.CheckDate) AS JnvMonth, a.CheckDate AS JnvDate, 10 AS JnvType, a.BankName AS JnvReference, " & _
                               "          NULL AS JnvRemark, b.AccCurrency AS JnvCurrNo, a.TrsRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(10))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef " & _
                               "   FROM Checks a INNER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " & _
                               "   WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL " & _
                               " " & _
                               " " & _
                               ";WITH vDetails AS ( " & _
                               "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @DebitAccIdCom AS AccId, (CASE WHEN (ComTotal-COALESCE(Amount,0.00)) < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN (ComTotal-COALESCE(Amount,0.00)) < 0 THEN ((ComTotal-COALESCE(Amount,0.00))-((ComTotal-COALESCE(Amount,0.00))*2)) ELSE (ComTotal-COALESCE(Amount,0.00)) END) AS Amount, " & _
                               "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(6))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                               "   FROM ComTitle LEFT OUTER JOIN " & _
                               "                (SELECT ExpNo, ExpYear, SUM(Amount) AS Amount FROM ExpDetails WHERE InvTypeNo = 2 GROUP BY ExpNo, ExpYear, InvTypeNo) a " & _
                               "                 ON ComNo = ExpNo AND ComYear = ExpYear " & _
                               " UNION ALL " & _
                               "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @TaxAccIdCom AS AccId, (CASE WHEN ComTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN ComTotalVat < 0 THEN (ComTotalVat-(ComTotalVat*2)) ELSE ComTotalVat END) AS Amount, " & _
                               "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(6))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                               "   FROM ComTitle " & _
                               " UNION ALL " & _
                               "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, COALESCE(AccId,0) AS AccId, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN ((ComTotal+ComTotalVat)-((ComTotal+ComTotalVat)*2)) ELSE (ComTotal+ComTotalVat) END) AS Amount, " & _
                               "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(6))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                               "   FROM ComTitle LEFT OUTER JOIN ChartAcc ON AccRef = LTRIM(STR(1))+LTRIM(STR(SupNo)) " & _
                               " UNION ALL " & _
                               "   SELECT ExpNo AS JnvNo, ExpYear AS JnvYear, AccId, (CASE WHEN Amount < 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, " & _
                               "          (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Amount, CurrNo AS AmountCurr, LowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(6))+SUBSTRING(LTRIM(STR(ExpYear)),3,2)+LTRIM(STR(ExpNo))) AS JnvRef " & _
                               "   FROM ExpDetails " & _
                               "   WHERE InvTypeNo = 2 " & _
                               " UNION ALL " & _
                               "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @CreditAccIdRet AS AccId, (CASE WHEN RetTotal < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN RetTotal < 0 THEN (RetTotal-(RetTotal*2)) ELSE RetTotal END) AS Amount, " & _
                               "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(7))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef " & _
                               "   FROM RetTitle " & _
                               " UNION ALL " & _
                               "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @TaxAccIdCom AS AccId, (CASE WHEN RetTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN RetTotalVat < 0 THEN (RetTotalVat-(RetTotalVat*2)) ELSE RetTotalVat END) AS Amount, " & _
                               "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(7))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef " & _
                               "   FROM RetTitle " & _
                               " UNION ALL " & _
                               "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, COALESCE(AccId,0) AS AccId, (CASE WHEN (RetTotal+RetTotalVat) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN (RetTotal+RetTotalVat) < 0 THEN ((RetTotal+RetTotalVat)-((RetTotal+RetTotalVat)*2)) ELSE (RetTotal+RetTotalVat) END) AS Amount, " & _
                               "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(7))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef " & _
                               "   FROM RetTitle LEFT OUTER JOIN ChartAcc ON AccRef = LTRIM(STR(1))+LTRIM(STR(SupNo)) " & _
                               " UNION ALL " & _
                               "   SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, b.AccId, (CASE WHEN a.PayTotal < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN a.PayTotal < 0 THEN (a.PayTotal-(a.PayTotal*2)) ELSE a.PayTotal END) AS Amount, " & _
                               "          a.PayCurrency AS AmountCurr, a.PayLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(8))+SUBSTRING(LTRIM(STR(a.PayYear)),3,2)+LTRIM(STR(a.PayNo))) AS JnvRef " & _
                               "   FROM PayTitle a LEFT OUTER JOIN ChartAcc b ON LTRIM(STR(1))+LTRIM(STR(a.SelectNo)) = AccRef " & _
                               " UNION ALL " & _
                               "   SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, " & _
                               "          (CASE WHEN a.Type = 1 " & _
                               "                THEN (CASE WHEN a.PartNo = 0 " & _
                               "                           THEN COALESCE(c.AccIdPay,0) " & _
                               "   	    	     	    ELSE COALESCE(d.AccId,@PartSubAccId) " & _
                               " 			           END) " & _
                               "                WHEN a.Type = 5 " & _
                               "                THEN COALESCE(f.AccId,0) " & _
                               "                ELSE COALESCE(c.AccIdPay,0) " & _
                               "           END) AS AccId, " & _
                               "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          (CASE WHEN a.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' ELSE c.TypeName END) AS AccDesc, " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(8))+SUBSTRING(LTRIM(STR(a.PayYear)),3,2)+LTRIM(STR(a.PayNo))) AS JnvRef " & _
                               "   FROM   PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                               "                     INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                     LEFT OUTER JOIN ChartAcc d ON LTRIM(STR(6))+LTRIM(STR(a.PartNo)) = d.AccRef " & _
                               "                     LEFT OUTER JOIN Checks e ON a.CheckId = e.CheckId AND e.CheckId <> 0 AND e.TrsNo IS NULL AND e.TrsYear IS NULL " & _
                               "                     LEFT OUTER JOIN ChartAcc f ON LTRIM(STR(5))+LTRIM(STR(e.BankNo))+LTRIM(STR(e.AccNo)) = f.AccRef " & _
                               "   WHERE a.Type NOT IN (2,3) " & _
                               "   GROUP BY d.AccName, a.PayNo, a.PayYear, a.Type, c.AccIdPay, a.CurrNo, a.Rate, c.TypeName, b.SelectNo, b.PayCurrency, d.AccId, f.AccId, a.PartNo, e.CheckId, e.CheckNo " & _
                               " UNION ALL " & _
                               "   SELECT ExpNo AS JnvNo, ExpYear AS JnvYear, AccId, (CASE WHEN Amount < 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, " & _
                               "          (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Amount, CurrNo AS AmountCurr, LowRate AS AmountRate, " & _
                               "          CONVERT(bigint,LTRIM(STR(2))+'0'+LTRIM(STR(9))+SUBSTRING(LTRIM(STR(ExpYear)),3,2)+LTRIM(STR(ExpNo))) AS JnvRef " & _
                               "   FROM ExpDetails " & _
                               "   WHERE InvTypeNo = 1 " & _
                               " UNION ALL " & _
                               "   SELECT ExpNo AS JnvNo, ExpYear AS JnvYear, @TaxAccIdCom AS AccId, (CASE WHEN ExpTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          SelectName AS AccDesc, (CASE WHEN ExpTotalVat < 0 THEN (ExpTotalVat-(ExpTotalVat*2)) ELSE ExpTotalVat END) AS Amount, " & _
                               "          ExpCurrency AS AmountCurr, ExpLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(9))+SUBSTRING(LTRIM(STR(ExpYear)),3,2)+LTRIM(STR(ExpNo))) AS JnvRef " & _
                               "   FROM ExpTitle " & _
                               " UNION ALL " & _
                               "   SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, " & _
                               "          (CASE WHEN a.Type = 1 " & _
                               "                THEN (CASE WHEN a.PartNo = 0 " & _
                               "                           THEN COALESCE(c.AccIdPay,0) " & _
                               "   	    	     	    ELSE COALESCE(d.AccId,@PartSubAccId) " & _
                               " 			           END) " & _
                               "                WHEN a.Type = 5 " & _
                               "                THEN COALESCE(f.AccId,0) " & _
                               "                ELSE COALESCE(c.AccIdPay,0) " & _
                               "           END) AS AccId, " & _
                               "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          (CASE WHEN a.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' ELSE c.TypeName END) AS AccDesc, " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(9))+SUBSTRING(LTRIM(STR(a.ExpYear)),3,2)+LTRIM(STR(a.ExpNo))) AS JnvRef " & _
                               "   FROM   ExpSettl a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                               "                     INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                     LEFT OUTER JOIN ChartAcc d ON LTRIM(STR(6))+LTRIM(STR(a.PartNo)) = d.AccRef " & _
                               "                     LEFT OUTER JOIN Checks e ON a.CheckId = e.CheckId AND e.CheckId <> 0 AND e.TrsNo IS NULL AND e.TrsYear IS NULL " & _
                               "                     LEFT OUTER JOIN ChartAcc f ON LTRIM(STR(5))+LTRIM(STR(e.BankNo))+LTRIM(STR(e.AccNo)) = f.AccRef " & _
                               "   WHERE a.Type NOT IN (2,3) " & _
                               "   GROUP BY d.AccName, a.ExpNo, a.ExpYear, a.Type, c.AccIdPay, a.CurrNo, a.Rate, c.TypeName, b.SelectNo, b.ExpCurrency, d.AccId, f.AccId, a.PartNo, e.CheckId, e.CheckNo) " & _
                               " " & _
                               " ,vBankDetails AS ( " & _
                               "  SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, b.AccId, (CASE WHEN InOut = 'In' THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "         ToOrder AS AccDesc, (CASE WHEN TrsAmount < 0 THEN (TrsAmount-(TrsAmount*2)) ELSE TrsAmount END) AS Amount, " & _
                               "         TrsCurrency AS AmountCurr, TrsRate AS AmountRate, " & _
                               "         CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(10))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef, " & _
                               "         0 AS IsInterest " & _
                               "  FROM Checks a LEFT OUTER JOIN ChartAcc b ON LTRIM(STR(5))+LTRIM(STR(a.BankNo))+LTRIM(STR(a.AccNo)) = b.AccRef " & _
                               "  WHERE(TrsNo Is Not NULL And TrsYear Is Not NULL) " & _
                               " UNION ALL " & _
                               "  SELECT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, " & _
                               "         (CASE WHEN a.PartNo = 0 " & _
                               "               THEN (CASE WHEN a.CheckId = 0 " & _
                               "                          THEN COALESCE((SELECT AccIdPay FROM SettlType WHERE TypeNo = 1),0) " & _
                               "                          ELSE COALESCE((SELECT AccIdPay FROM SettlType WHERE TypeNo = 5),0) " & _
                               "                     END) " & _
                               "               ELSE COALESCE(b.AccId,@PartSubAccId) " & _
                               "          END) AS AccId, " & _
                               "         (CASE WHEN a.InOut = 'In' THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "         a.ToOrder AS AccDesc, (CASE WHEN a.Amount < 0 THEN (a.Amount-(a.Amount*2)) ELSE a.Amount END) AS Amount, " & _
                               "         a.Currency AS AmountCurr, a.AmountRate AS AmountRate, " & _
                               "         CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(10))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef, " & _
                               "         COALESCE(a.IsInterest,0) AS IsInterest " & _
                               "  FROM Checks a LEFT OUTER JOIN ChartAcc b ON LTRIM(STR(6))+LTRIM(STR(a.PartNo)) = b.AccRef " & _
                               "  WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL) " & _
                               "  " & _
                               " ,vDiffAmount AS ( " & _
                               "     SELECT JnvNo, JnvYear, CONVERT(decimal(18,2),SUM(Diff)) AS Amount " & _
                               "     FROM " & _
                               "       (SELECT JnvNo, JnvYear, TypeNo, " & _
                               "               (CASE WHEN TypeNo = 1 THEN CONVERT(decimal(18,2),SUM((Amount*AmountRate))) ELSE 0.00 END) " & _
                               "              -(CASE WHEN TypeNo = 2 THEN CONVERT(decimal(18,2),SUM((Amount*AmountRate))) ELSE 0.00 END) AS Diff " & _
                               "        FROM vBankDetails " & _
                               "        GROUP BY JnvNo, JnvYear, TypeNo) AS vSumDiff " & _
                               "     GROUP BY JnvNo, JnvYear) " & _
                               " " & _
                               " ,vDiffOfExchange AS ( " & _
                               "     SELECT JnvNo, JnvYear, (CASE WHEN Amount < 0 THEN @ExchCreditAccId ELSE @ExchDebitAccId END) AS AccId, " & _
                               "            (CASE WHEN Amount < 0 THEN 1 ELSE 2 END) AS TypeNo, '' AS AccDesc, " & _
                               "            (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Amount, 1 AS AmountCurr, 1.00 As AmountRate, 0 AS Id, " & _
                               "            CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(10))+SUBSTRING(LTRIM(STR(JnvYear)),3,2)+LTRIM(STR(JnvNo))) AS JnvRef " & _
                               "     FROM vDiffAmount " & _
                               "     WHERE Amount <> 0) " & _
                               " " & _
                               " ,vAllDetails AS ( " & _
                               "     SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, JnvRef, 0 AS IsInterest FROM vDetails " & _
                               "   UNION ALL " & _
                               "     SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, JnvRef, IsInterest FROM vBankDetails " & _
                               "   UNION ALL " & _
                               "     SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, JnvRef, 0 AS IsInterest FROM vDiffOfExchange) " & _
                               " " & _
                               " " & _
                               "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
                               "SELECT JnvNo, JnvYear, (CASE WHEN COALESCE(IsInterest,0) = 1 THEN COALESCE(@InterestDebitAccId,0) ELSE AccId END) AS AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (PARTITION BY JnvRef, TypeNo ORDER BY JnvRef, JnvYear, JnvNo, TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vAllDetails WHERE Amount <> 0 AND AccId IS NOT NULL; " & _
                               " " & _
                               " " & _
                               " " & _
                               "DECLARE @JnvType2 int " & _
                               "DECLARE @JnvType3 int " & _
                               "DECLARE @JnvType4 int " & _
                               "DECLARE @DebitAccId4 int " & _
                               "DECLARE @DebitAccId6 int " & _
                               "DECLARE @CreditAccId4 int " & _
                               "DECLARE @CreditAccId6 int " & _
                               "DECLARE @DebitCostAccId int " & _
                               "DECLARE @CreditCostAccId int " & _
                               "DECLARE @TaxAccIdSal int " & _
                               " " & _
                               "SET @JnvType2 =  2 " & _
                               "SET @JnvType3 =  3 " & _
                               "SET @JnvType4 =  4 " & _
                               "SELECT @DebitAccId4 = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 4 " & _
                               "SELECT @DebitAccId6 = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 6 " & _
                               "SELECT @CreditAccId4 = COALESCE(CreditAccId,0) FROM AccConfig WHERE TrsNo = 4 " & _
                               "SELECT @CreditAccId6 = COALESCE(CreditAccId,0) FROM AccConfig WHERE TrsNo = 6 " & _
                               "SELECT @TaxAccIdSal = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 10 " & _
                               "SELECT @DebitCostAccId = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 11 " & _
                               "SELECT @CreditCostAccId = COALESCE(CreditAccId,0) FROM AccConfig WHERE TrsNo = 11 " & _
                               " " & _
                               "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
                               "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, MONTH(BillDate) AS JnvMonth, BillDate AS JnvDate, " & _
                               "          (CASE WHEN BillTotal < 0 THEN (CASE WHEN ClientNo = 1 THEN @JnvType2 ELSE @JnvType4 END) ELSE (CASE WHEN ClientNo = 1 THEN @JnvType2 ELSE @JnvType3 END) END) AS JnvType, " & _
                               "          BillRef AS JnvReference, NULL AS JnvRemark, BillCurrency AS JnvCurrNo, BillLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                               "   FROM BillTitle " & _
                               " UNION ALL " & _
                               "   SELECT RecNo AS JnvNo, RecYear AS JnvYear, MONTH(RecDate) AS JnvMonth, RecDate AS JnvDate, 5 AS JnvType, RecRef AS JnvReference, " & _
                               "          NULL AS JnvRemark, RecCurrency AS JnvCurrNo, RecLowRate AS JnvRate, 1 AS Posted, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(5))+SUBSTRING(LTRIM(STR(RecYear)),3,2)+LTRIM(STR(RecNo))) AS JnvRef " & _
                               "   FROM RecTitle " & _
                               "; " & _
                               " " & _
                               "WITH " & _
                               "vBillCost AS (SELECT BillNo, BillYear, SUM(Quantity*Cost) AS TotalCost FROM BillDetails GROUP BY BillNo, BillYear), " & _
                               " " & _
                               "vBillSettlWithGlobDisc AS ( " & _
                               "   SELECT BillNo, BillYear, Type, Amount, CurrNo, Rate FROM BillSettl " & _
                               "     UNION ALL " & _
                               "   SELECT BillNo, BillYear, 4 AS Type, (BillRealTotal-(BillTotal+BillTotalVat)) AS Amount, Billcurrency AS CurrNo, BillLowRate AS Rate " & _
                               "   FROM BillTitle " & _
                               "   WHERE (BillRealTotal-(BillTotal+BillTotalVat)) <> 0), " & _
                               " " & _
                               "vDetails AS ( " & _
                               "      SELECT BillNo AS JnvNo, BillYear AS JnvYear, " & _
                               "             (CASE WHEN (BillTotal+(BillRealTotal-(BillTotal+BillTotalVat))) < 0 THEN (CASE WHEN ClientNo = 1 THEN @CreditAccId4 ELSE @CreditAccId6 END) ELSE (CASE WHEN ClientNo = 1 THEN @CreditAccId4 ELSE @CreditAccId6 END) END) AS AccId, " & _
                               "             (CASE WHEN (BillTotal+(BillRealTotal-(BillTotal+BillTotalVat))) < 0 THEN 1 ELSE 2 END) AS TypeNo, '' AS AccDesc, " & _
                               "             (CASE WHEN (BillTotal+(BillRealTotal-(BillTotal+BillTotalVat))) < 0 THEN ((BillTotal+(BillRealTotal-(BillTotal+BillTotalVat)))-((BillTotal+(BillRealTotal-(BillTotal+BillTotalVat)))*2)) ELSE (BillTotal+(BillRealTotal-(BillTotal+BillTotalVat))) END) AS Amount, " & _
                               "             BillCurrency AS AmountCurr, BillLowRate AS AmountRate, " & _
                               "             CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                               "      FROM BillTitle " & _
                               " UNION ALL " & _
                               "      SELECT BillNo AS JnvNo, BillYear AS JnvYear, @TaxAccIdSal AS AccId, (CASE WHEN BillTotalVat < 0 THEN 1 ELSE 2 END) AS TypeNo, '' AS AccDesc, " & _
                               "             (CASE WHEN BillTotalVat < 0 THEN (BillTotalVat-(BillTotalVat*2)) ELSE BillTotalVat END) AS Amount, " & _
                               "             BillCurrency AS AmountCurr, BillLowRate AS AmountRate, " & _
                               "             CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                               "      FROM BillTitle " & _
                               " UNION ALL " & _
                               "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, (CASE WHEN b.ClientNo = 1 THEN COALESCE(c.AccId,0) ELSE (CASE WHEN a.Type = 9 THEN COALESCE(d.AccId,0) ELSE COALESCE(c.AccId,0) END) END) AS AccId, " & _
                               "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 2 ELSE 1 END) AS TypeNo, c.TypeName AS AccDesc, " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                               "   FROM   vBillSettlWithGlobDisc a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                               "                                   INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                                   LEFT OUTER JOIN ChartAcc d ON AccRef = LTRIM(STR(2))+LTRIM(STR(b.ClientNo)) " & _
                               "   WHERE a.Type NOT IN (2,3) " & _
                               "   GROUP BY a.BillNo, a.BillYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.ClientNo, b.BillCurrency, d.AccId, b.BillTotalTTC, b.BillTotalVat " & _
                               " UNION ALL " & _
                               "      SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @CreditCostAccId AS AccId, (CASE WHEN (COALESCE(b.TotalCost,0.00)) < 0 THEN 1 ELSE 2 END) AS TypeNo, '' AS AccDesc, " & _
                               "             (CASE WHEN @CreditCostAccId = 0 THEN 0.00 ELSE (CASE WHEN (COALESCE(b.TotalCost,0.00)) < 0 THEN ((COALESCE(b.TotalCost,0.00))-((COALESCE(b.TotalCost,0.00))*2)) ELSE (COALESCE(b.TotalCost,0.00)) END) END) AS Amount, " & _
                               "             a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                               "             CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                               "      FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                               " UNION ALL " & _
                               "      SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @DebitCostAccId AS AccId, (CASE WHEN (COALESCE(b.TotalCost,0.00)) < 0 THEN 2 ELSE 1 END) AS TypeNo, '' AS AccDesc, " & _
                               "             (CASE WHEN @DebitCostAccId = 0 THEN 0.00 ELSE (CASE WHEN (COALESCE(b.TotalCost,0.00)) < 0 THEN ((COALESCE(b.TotalCost,0.00))-((COALESCE(b.TotalCost,0.00))*2)) ELSE (COALESCE(b.TotalCost,0.00)) END) END) AS Amount, " & _
                               "             a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                               "             CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                               "      FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                               " UNION ALL " & _
                               "      SELECT RecNo AS JnvNo, RecYear AS JnvYear, b.AccId, (CASE WHEN RecTotal < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "             '' AS AccDesc, (CASE WHEN RecTotal < 0 THEN (RecTotal-(RecTotal*2)) ELSE RecTotal END) AS Amount, " & _
                               "             RecCurrency AS AmountCurr, RecLowRate AS AmountRate, " & _
                               "             CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(5))+SUBSTRING(LTRIM(STR(RecYear)),3,2)+LTRIM(STR(RecNo))) AS JnvRef " & _
                               "      FROM RecTitle a LEFT OUTER JOIN ChartAcc b ON LTRIM(STR(2))+LTRIM(STR(a.ClientNo)) = AccRef " & _
                               " UNION ALL " & _
                               "     SELECT a.RecNo AS JnvNo, a.RecYear AS JnvYear, COALESCE(c.AccId,0) AS AccId, " & _
                               "            (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 2 ELSE 1 END) AS TypeNo, c.TypeName AS AccDesc, " & _
                               "            CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "            a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(5))+SUBSTRING(LTRIM(STR(a.RecYear)),3,2)+LTRIM(STR(a.RecNo))) AS JnvRef " & _
                               "     FROM   RecSettl a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                               "                       INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "     WHERE a.Type NOT IN (2,3) " & _
                               "     GROUP BY a.RecNo, a.RecYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.ClientNo, b.RecCurrency) " & _
                               " " & _
                               "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
                               "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (PARTITION BY JnvRef, TypeNo ORDER BY JnvRef, JnvYear, JnvNo, TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails WHERE Amount <> 0 AND AccId IS NOT NULL; "

                ' Once the batch runs, each purchase becomes a JnvType 6 voucher. ComTotal less
                ' its linked expenses goes on the TrsNo 1 account and its VAT on the TrsNo 10
                ' account, both as TypeNo 1. ExpDetails lines with InvTypeNo 2 and the same number
                ' and year are added alongside them. Against these, ComTotal plus VAT goes as
                ' TypeNo 2 on the supplier sub-account, or on 0 if there is none. ComTotal 100,
                ' VAT 11 and expenses 20 give 80, 11 and 20 against 111. Returns follow the same
                ' shape, with RetTotal on the TrsNo 2 credit account. A negative amount switches
                ' side and is made positive by x-(x*2).
                objConn.Open()
                ' Payments (JnvType 8) and expense vouchers (JnvType 9) put their totals on TypeNo
                ' 1. The payment total goes on the supplier sub-account found through SelectNo,
                ' expense lines with InvTypeNo 1 go on their own accounts, and expense VAT goes on
                ' the TrsNo 10 account. Settlements are summed per type, rounded to two decimals
                ' and placed on TypeNo 2, with types 2 and 3 left out. Type 1 uses
                ' SettlType.AccIdPay, or the partner's sub-account with @PartSubAccId as fallback.
                ' Type 5 uses the bank-account sub-account of a check not yet tied to a transfer.
                ' Other types use AccIdPay.
                Try
                    ' The success message appears only if no SqlException is raised.
                    .ExecuteNonQuery()
                    ' Each check row with TrsNo and TrsYear yields two lines under JnvType 10,
                    ' whose JnvRef has no extra 0. One is the bank-account sub-account, TypeNo 1
                    ' for 'In' and 2 otherwise. The other is the counterpart on the opposite side:
                    ' the partner's account or, for PartNo 0, the AccIdPay of SettlType 1 or 5.
                    ' vDiffAmount compares the two sides after multiplying by rate. 100 in at 1.5
                    ' against 100 at 1.4 leaves 10, posted as TypeNo 2 on the TrsNo 13 debit
                    ' account in currency 1 at rate 1, so both sides reach 150. Interest lines use
                    ' the TrsNo 15 account.
                    MsgBox("All Transactions Saved as Journal Successfully", MsgBoxStyle.Information, "Finish")
                Catch ex As SqlException
                    ' The batch text holds no line breaks, so LineNumber cannot point at the
                    ' failing statement within it.
                    MsgBox(ex.Message() & vbNewLine & ex.LineNumber)
                End Try
                ' In the sales part, each bill becomes JnvType 2 for client 1, otherwise 3, or 4
                ' when BillTotal is negative, yet its JnvRef always carries 2. The revenue line
                ' goes on the TrsNo 4 credit account for client 1 and on TrsNo 6 otherwise. Its
                ' amount is BillTotal plus (BillRealTotal minus BillTotal and VAT), which reduces
                ' to BillRealTotal less VAT: BillTotal 90, VAT 10 and BillRealTotal 95 give 85.
                ' The -5 difference is also added as a type 4 settlement row. Type 9 settlements
                ' of clients other than client 1 go to the client's sub-account.
                objConn.Close()
            End With
            ' Cost lines sum Quantity times Cost per bill and post the result twice: TypeNo 2 on
            ' the TrsNo 11 credit account and TypeNo 1 on its debit account. An account id of 0
            ' forces that amount to 0, so the Amount <> 0 filter drops the line. Receipts (JnvType
            ' 5) put RecTotal on the client's sub-account and their grouped settlements on
            ' SettlType.AccId. In both detail inserts, Id restarts at 1 for each JnvRef and
            ' TypeNo, and Exchange is Amount times AmountRate. The cursor is restored here after a
            ' success or a SqlException.
            setMyCursor(Me, False)
        End If

    End Sub

#End Region


End Class
