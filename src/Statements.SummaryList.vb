' Builds one SQL Server query from the form's radio buttons and check boxes, runs it into a new
' DataTable and lays the result out in a grid. The account kind (clients, organizations or
' suppliers) and the view pick the query text. The view is either a dated statement for the
' account in txtNo, or a debtors or creditors list with one row per account. The date pickers, the
' debit/credit choice, the days and limit boxes and a flag character in pCurrentConfig add filter
' fragments to that text. The steps run in a fixed order: filter strings, command text and
' parameters, FillBalance for statements, Fill, grid binding, CalculateBalance, column layout,
' FillColors and the row count. DT, DA and objConn are form-level state used here, and btnBack.Tag
' is set to name the list kind shown.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Imports MultiLibrary.AlvetraClass

Partial Public Class Statements
    Inherits System.Windows.Forms.Form

#Region "Public functions definitions"
    ''' <summary>
    ''' Results go to DT, the chosen grid, the three total text boxes, lblTotRows and the Enabled
    ''' state of btnPrint and btnExport; nothing is returned. When Statement is chosen with an empty
    ''' txtNo, this method runs no query and changes none of these itself.
    ''' </summary>
    Private Sub FillListTitle()
        ' Every DateCond fragment begins with AND so it can follow any WHERE test. Statement
        ' queries append it to the final select over vAll, but list queries append it inside vAll
        ' before grouping, so there it limits which rows are summed, not which accounts appear.
        Dim DateCond As String = ""
        ' DateBalCond fragments also begin with AND but use the aliases c (the account table) and
        ' d (vUnpaid) of the list queries' final select, so only the Debtors and Creditors texts
        ' append it.
        Dim DateBalCond As String = ""

        ' A statement needs one account number for @SelectNo, so an empty txtNo with Statement
        ' selected hands control to btnName instead; the list query texts never reference
        ' @SelectNo and go straight on.
        If txtNo.TextLength = 0 And rBtnStatment.Checked Then
            btnName.PerformClick()
        Else
            ' With All Dates chosen no range is added and every dated row is used.
            If Not RbtnAllDate.Checked Then
                ' Style 112 turns a datetime into yyyymmdd text and the cast back gives midnight
                ' of that day, so times are dropped and both ends are inclusive by whole day: a
                ' row at 14:30 on the @Date2 day passes, since its midnight equals @Date2.
                DateCond = "AND (CAST(CONVERT(char(8), Date , 112) AS DateTime) >= @Date1 " & _
                           " AND  CAST(CONVERT(char(8), Date , 112) AS DateTime) <= @Date2) "
            End If

            ' Every row source sets one of Debit or Credit to a literal 0.00, so this side filter
            ' keeps one kind of row. For clients, Debit <> 0 keeps previous balances, sales and
            ' positive pay-to rows, and in a list the Credit sum then comes out as 0 because no
            ' credit rows reach vAll.
            If rBtnDebit.Checked Then
                DateCond &= " AND Debit <> 0  "
            ElseIf rBtnCredit.Checked Then
                DateCond &= " AND Credit <> 0 "
            End If

            ' ckBxDays keeps accounts whose d.Days is at least @Days; a NULL d.Days, from an
            ' account with no vUnpaid row, fails the comparison and the account is left out.
            If ckBxDays.Checked Then
                ' d.Days counts days from the last receipt (or supplier payment) to today, falls
                ' back to the last bill (or purchase), then to 0: a receipt 10 days ago gives 10,
                ' and no receipt with a bill 40 days ago gives 40.
                DateBalCond &= " AND d.Days >= @Days "
            End If

            ' The account's own Days setting must be non-zero and reached by d.Days: with Days 30,
            ' an account unpaid for 45 days is shown and one unpaid for 20 is not. With ckBxDays
            ' also ticked, both tests must hold.
            If ckBxExceedDays.Checked Then
                DateBalCond &= " AND COALESCE(c.Days,0) <> 0 AND d.Days >= COALESCE(c.Days,0) "
            End If


            If ckBxExceedLimit.Checked Then
                ' Accounts without a limit are skipped. Otherwise the balance for the range
                ' (Credit - Debit for creditors, else Debit - Credit) must reach the limit:
                ' 1,200 against a limit of 1,000 is shown.
                DateBalCond &= " AND COALESCE(c.MaxLimit,0) <> 0 AND " & IIf(rBtnCreditors.Checked, "(Credit - Debit)", "(Debit - Credit)") & " >= COALESCE(c.MaxLimit,0) "
            End If

            ' Both strings stay empty unless the character at index 98 of pCurrentConfig converts
            ' to 1. CDbl throws for a non-numeric character, and Substring throws if the string
            ' has fewer than 99 characters.
            Dim sCond As String = ""
            Dim sCond1 As String = ""

            'Klientet pa Organizata

            If CDbl(pCurrentConfig.Substring(98, 1)) = 1 Then
                ' With the flag at 1, the client queries keep only documents whose OrgNo is 0, so
                ' documents carrying a non-zero OrgNo drop out of client figures; sCond1 is used
                ' only by the organization statement's receipts.
                sCond = " AND OrgNo = 0 "
                sCond1 = " AND ClientNo = 0 "
            End If

            ' A new table on each run keeps rows of the previous query out of the result; the old
            ' table is simply released from DT.
            DT = New DataTable
            With DA
                ' A new SqlCommand each run starts with an empty Parameters collection; reusing
                ' the old one would add a second copy of every name added with AddWithValue below.
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    ' CommandTimeout is in seconds, so 10000 lets a query run for close to three
                    ' hours before SqlClient stops waiting.
                    .CommandTimeout = 10000
                    .Connection = objConn
                    ' Six query texts are defined: Statement or Debtors for clients and
                    ' organizations, and Statement or Creditors for suppliers.
                    If rBtnClients.Checked Then
                        If rBtnStatment.Checked Then
                            ' Client statement: each CTE maps one document kind to Ref, Date,
                            ' Debit, Credit, CurrNo, number, year and a sort code. Settlements
                            ' convert into the bill's currency as Amount * Rate / BillLowRate with
                            ' missing rates taken as 1, so 100 at rate 1.5 against BillLowRate 1
                            ' gives Credit 150; settlement types 2, 3 and 9 are left out. Category
                            ' 4 expenses split by sign, so a total of -50 becomes Credit 50. vSARC
                            ' has no currency test itself; the outer WHERE on @CurrNo applies it.
                            ' The INNER JOIN to Currencys drops rows whose currency has no
                            ' Currencys row.
                            .CommandText = "WITH vPB AS ( " & _
                                           "Select  'Previous Balance' AS Ref, Date, Amount AS Debit, 0.00 AS Credit, CurrNo, 0 AS InvNo, 0 AS InvYear, 'A PB' AS Type " & _
                                           "FROM    PBalance " & _
                                           "WHERE   SelectType = 1 AND SelectNo = @SelectNo AND CurrNo = @CurrNo " & _
                                           "), " & _
                                           "vSA AS ( " & _
                                           "SELECT (CASE WHEN IsReturn = 0 THEN 'Sale No  ' ELSE 'Credit Note  ' END) + LTRIM(STR(BillNo)) + '/' + LTRIM(STR(BillYear)) AS Ref, BillDate AS 'Date', BillTotalTtc AS Debit, 0.00 AS Credit, BillCurrency AS CurrNo, BillNo, BillYear, 'B SA' AS Type " & _
                                           "FROM   BillTitle  " & _
                                           "WHERE  ClientNo = @SelectNo " & sCond & " AND BillCurrency = @CurrNo " & _
                                           "), " & _
                                           "vSARC AS ( " & _
                                           "SELECT 'Receipt No  ' + LTRIM(STR(b.BillNo)) + '/' + LTRIM(STR(b.BillYear)) + ' ' + c.TypeName AS Ref, b.BillDate AS 'Date', " & _
                                           "       0.00 AS Debit, a.Amount * COALESCE(a.Rate, 1) / COALESCE(b.BillLowRate, 1) AS Credit, " & _
                                           "       b.BillCurrency AS CurrNo, b.BillNo, b.BillYear, 'C SAR' AS Type " & _
                                           "FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                           "       BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "WHERE  a.Type NOT IN (2, 3, 9) AND b.ClientNo = @SelectNo " & sCond & _
                                           "), " & _
                                           "vRC AS ( " & _
                                           "SELECT 'Receipt No  ' + LTRIM(STR(RecNo)) + '/' + LTRIM(STR(RecYear)) AS Ref, RecNo, RecYear, " & _
                                           "       RecDate AS 'Date', 0.00 AS Debit, RecTotal AS Credit, RecCurrency AS CurrNo, 'D RC' AS 'Type' " & _
                                           "FROM   RecTitle " & _
                                           "WHERE  ClientNo = @SelectNo " & sCond & " AND RecCurrency = @CurrNo " & _
                                           "), " & _
                                           " vPayTo AS ( " & _
                                           "SELECT 'Pay To No  ' + LTRIM(STR(ExpNo)) + '/' + LTRIM(STR(ExpYear)) AS Ref, ExpNo, ExpYear, " & _
                                           "       ExpDate AS 'Date', (CASE WHEN (ExpTotal+ExpTotalVat) < 0 THEN 0.00 ELSE (ExpTotal+ExpTotalVat) END) AS Debit, (CASE WHEN (ExpTotal+ExpTotalVat) < 0 THEN ABS(ExpTotal+ExpTotalVat) ELSE 0.00 END) AS Credit, ExpCurrency AS CurrNo, 'D Ex' AS 'Type' " & _
                                           "FROM ExpTitle " & _
                                           "WHERE  CategNo = 4 AND SelectNo = @SelectNo AND ExpCurrency = @CurrNo" & _
                                           "), " & _
                                           " vAll AS (" & _
                                           "SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, InvNo, InvYear, Type AS InvType FROM vPB " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, BillNo AS InvlNo, BillYear AS InvYear, Type AS InvType FROM vSA " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, BillNo AS InvlNo, BillYear AS InvYear, Type AS InvType FROM vSARC " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, RecNo AS InvlNo, RecYear AS InvYear, Type AS InvType FROM vRC " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, ExpNo AS InvlNo, ExpYear AS InvYear, Type AS InvType FROM vPayTo) " & _
                                           "   SELECT Type, Date, Debit, Credit, 0.00 AS Balance, vAll.CurrNo, InvNo, InvYear, InvType, CurrSymb AS Currency " & _
                                           "FROM  vAll INNER JOIN Currencys ON vAll.CurrNo = Currencys.CurrNo" & _
                                           " WHERE vAll.CurrNo = @CurrNo " & DateCond & _
                                           " ORDER BY Date, InvYear, InvNo, InvType "


                        ElseIf rBtnDebtors.Checked Then
                            ' Client debtors list: each source is grouped per client, currency and
                            ' day (time stripped by style 112), then vAll sums those daily rows
                            ' per client inside DateCond, giving one row per client. Client 1 is
                            ' excluded in every source, in vUnpaid and in the final WHERE.
                            ' Category 4 expenses are summed into Debit with their sign, so a -50
                            ' total lowers the balance by 50 exactly as its Credit 50 does in the
                            ' statement. Balance is Debit - Credit: Debit 1,000 and Credit 400
                            ' give 600, and zero balances are hidden unless ckBxBalancedAcc is
                            ' ticked.
                            .CommandText = "WITH vDebitPb AS (SELECT SelectNo AS ClientNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, SUM(COALESCE(Amount, 0.00)) AS Debit, 0.00 AS Credit, CurrNo " & _
                                           "              FROM PBalance " & _
                                           "              WHERE SelectType = 1 AND CurrNo = @CurrNo AND SelectNo <> 1 " & _
                                           "             GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime)), " & _
                                           "vDebitSa AS (SELECT ClientNo, CAST(CONVERT(char(8), BillDate , 112) AS DateTime) AS Date, SUM(BillTotalTtc) AS Debit, 0.00 AS Credit, BillCurrency AS CurrNo " & _
                                           "              FROM BillTitle " & _
                                           "              WHERE  BillCurrency = @CurrNo AND ClientNo <> 1 " & sCond & " " & _
                                           "             GROUP BY ClientNo, BillCurrency, CAST(CONVERT(char(8), BillDate , 112) AS DateTime)), " & _
                                           "vCreditSa AS (SELECT ClientNo, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(a.Amount * COALESCE(a.Rate, 1) / COALESCE(b.BillLowRate, 1)) AS Credit, BillCurrency AS CurrNo  " & _
                                           "              FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                           "                     BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "              WHERE  a.Type NOT IN (2, 3, 9) AND b.BillCurrency = @CurrNo AND ClientNo <> 1 " & sCond & " " & _
                                           "              GROUP BY ClientNo, BillCurrency, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime)), " & _
                                           "vCreditRc AS (SELECT ClientNo, CAST(CONVERT(char(8), RecDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(RecTotal) AS Credit, RecCurrency AS CurrNo  " & _
                                           "              FROM RecTitle  " & _
                                           "              WHERE  RecCurrency = @CurrNo AND ClientNo <> 1 " & sCond & " " & _
                                           "              GROUP BY ClientNo, RecCurrency, CAST(CONVERT(char(8), RecDate , 112) AS DateTime)),  " & _
                                           "vCreditPay AS (SELECT SelectNo AS ClientNo, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) AS Date, SUM(ExpTotal+ExpTotalVat) AS Debit, 0.00 AS Credit, ExpCurrency AS CurrNo  " & _
                                           "               FROM ExpTitle  " & _
                                           "               WHERE CategNo = 4 AND ExpCurrency = @CurrNo AND SelectNo <> 1 " & _
                                           "               GROUP BY SelectNo, ExpCurrency, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime)),  " & _
                                           "vSumAll AS (SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                                           "            UNION ALL " & _
                                           "            SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vDebitSa " & _
                                           "            UNION ALL " & _
                                           "            SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditSa " & _
                                           "            UNION ALL " & _
                                           "            SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditRc " & _
                                           "            UNION ALL " & _
                                           "            SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditPay), " & _
                                           " " & _
                                           "   vAll AS (SELECT ClientNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo  " & _
                                           "            FROM vSumAll  " & _
                                           "            WHERE ClientNo <> 0 " & DateCond & " " & _
                                           "            GROUP BY ClientNo, CurrNo), " & _
                                           " " & _
                                           "vUnpaid AS (SELECT a.ClientNo, " & _
                                           "                   CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime) AS LastDate, " & _
                                           "                   COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.BillDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                                           "            FROM Clients a LEFT OUTER JOIN RecTitle b ON a.ClientNo = b.ClientNo " & _
                                           "                           LEFT OUTER JOIN BillTitle c ON a.ClientNo = c.ClientNo " & _
                                           "            WHERE a.ClientNo <> 1 " & _
                                           "            GROUP BY a.ClientNo) " & _
                                           " " & _
                                           "SELECT a.ClientNo AS SelectNo, c.ClientName AS Type, NULL AS 'Date', d.Days AS Unpaid, COALESCE(c.Days,0) AS 'Days', COALESCE(c.MaxLimit,0) AS 'Limit', " & _
                                           "       Debit, Credit, (Debit - Credit) AS Balance, a.CurrNo, CurrSymb AS Currency " & _
                                           "FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo  " & _
                                           "            LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo  " & _
                                           "            LEFT OUTER JOIN vUnpaid d ON a.ClientNo = d.ClientNo  " & _
                                           "WHERE " & IIf(ckBxBalancedAcc.Checked, "", "(Debit - Credit) <> 0 AND ") & _
                                           " a.ClientNo <> 1 " & _
                                           DateBalCond & _
                                           "ORDER BY c.ClientName "
                        End If

                    ElseIf rBtnOrganizations.Checked Then
                        ' Organization views read documents in one of two ways set by the
                        ' pCurrentConfig character. At 1 they match documents by their own OrgNo
                        ' column. Otherwise they take documents of clients whose Clients.OrgNo is
                        ' the organization, and the previous balance adds those clients' PBalance
                        ' rows (SelectType 1) to the organization's own (SelectType 2).
                        If rBtnStatment.Checked Then
                            ' Organization statement: it has no pay-to rows and labels every bill
                            ' Sale No, and its LEFT OUTER JOIN to Currencys leaves a NULL Currency
                            ' instead of dropping a row. ORDER BY Date, InvYear, InvNo, InvType
                            ' lists a bill before its settlements, since settlements carry the
                            ' bill's date, number and year and 'B SA' sorts before 'C SAR'; the
                            ' client and supplier statements sort the same way.
                            .CommandText = "WITH vPB AS ( " & _
                                           "Select  'Previous Balance' AS Ref, Date, Amount AS Debit, 0.00 AS Credit, CurrNo, 0 AS InvNo, 0 AS InvYear, 'A PB' AS Type " & _
                                           "FROM    PBalance " & _
                                           "WHERE   SelectType = 2 AND SelectNo = @SelectNo AND CurrNo = @CurrNo " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "", "UNION ALL " & _
                                           "Select  'Previous Balance' AS Ref, Date, Amount AS Debit, 0.00 AS Credit, CurrNo, 0 AS InvNo, 0 AS InvYear, 'A PB' AS Type " & _
                                           " FROM    PBalance " & _
                                           " WHERE   SelectType = 1 AND SelectNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) " & _
                                           " AND CurrNo = @CurrNo ") & _
                                           " ), " & _
                                           "vSA AS ( " & _
                                           "SELECT 'Sale No  ' + LTRIM(STR(BillNo)) + '/' + LTRIM(STR(BillYear)) AS Ref, BillDate AS 'Date', BillTotalTtc AS Debit, 0.00 AS Credit, BillCurrency AS CurrNo, BillNo, BillYear, 'B SA' AS Type " & _
                                           "FROM   BillTitle  " & _
                                           "WHERE BillCurrency = @CurrNo AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo = @SelectNo ", "ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                           " ), " & _
                                           "vSARC AS ( " & _
                                           "SELECT 'Receipt No  ' + LTRIM(STR(b.BillNo)) + '/' + LTRIM(STR(b.BillYear)) + ' ' + c.TypeName AS Ref, b.BillDate AS 'Date', " & _
                                           "       0.00 AS Debit, a.Amount * COALESCE(a.Rate, 1) / COALESCE(b.BillLowRate, 1) AS Credit, " & _
                                           "       b.BillCurrency AS CurrNo, b.BillNo, b.BillYear, 'C SAR' AS Type " & _
                                           "FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                           "       BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "WHERE  a.Type NOT IN (2, 3, 9) AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "b.OrgNo = @SelectNo ", "b.ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                           " ), " & _
                                           "vRC AS ( " & _
                                           "SELECT 'Receipt No  ' + LTRIM(STR(RecNo)) + '/' + LTRIM(STR(RecYear)) AS Ref, RecNo, RecYear, " & _
                                           "       RecDate AS 'Date', 0.00 AS Debit, RecTotal AS Credit, RecCurrency AS CurrNo, 'D RC' AS 'Type' " & _
                                           "FROM   RecTitle " & _
                                           "WHERE  RecCurrency = @CurrNo AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo = @SelectNo " & sCond1 & " ", "ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                           " ), " & _
                                           " " & _
                                           "vAll AS (SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, InvNo, InvYear, Type AS InvType FROM vPB " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, BillNo AS InvlNo, BillYear AS InvYear, Type AS InvType FROM vSA " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, BillNo AS InvlNo, BillYear AS InvYear, Type AS InvType FROM vSARC " & _
                                           "     UNION ALL " & _
                                           "     SELECT Ref AS Type, Date, Debit, Credit, 0.00 AS Balance, CurrNo, RecNo AS InvlNo, RecYear AS InvYear, Type AS InvType FROM vRC) " & _
                                           " " & _
                                           " " & _
                                           "SELECT Type, Date, Debit, Credit, 0.00 AS Balance, a.CurrNo, InvNo, InvYear, InvType, CurrSymb AS Currency " & _
                                           "FROM  vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                                           "WHERE a.CurrNo = @CurrNo " & DateCond & " " & _
                                           "ORDER BY Date, InvYear, InvNo, InvType "

                        ElseIf rBtnDebtors.Checked Then
                            ' Organization debtors list, summed per OrgNo and currency like the
                            ' client list. When the flag is not 1, the WHERE of vAll and of the
                            ' final select become 1=1, which only gives the appended AND fragments
                            ' a clause to follow; at 1 they exclude OrgNo 0 instead. vUnpaid joins
                            ' Organizations to RecTitle and BillTitle on OrgNo, so the day count
                            ' follows the organization's own last receipt, then its last bill.
                            .CommandText = "WITH vDebitPb AS (SELECT SelectNo AS OrgNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, SUM(COALESCE(Amount, 0.00)) AS Debit, 0.00 AS Credit, CurrNo " & _
                                           "              FROM PBalance " & _
                                           "              WHERE SelectType = 2 AND CurrNo = @CurrNo " & _
                                           "             GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime) " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "", "" & _
                                           "              UNION ALL " & _
                                           "             SELECT cl.OrgNo AS OrgNo, CAST(CONVERT(char(8), p.Date , 112) AS DateTime) AS Date, SUM(COALESCE(p.Amount, 0.00)) AS Debit, 0.00 AS Credit, p.CurrNo " & _
                                           "              FROM PBalance p INNER JOIN Clients cl ON p.SelectNo = cl.ClientNo " & _
                                           "              WHERE p.SelectType = 1 AND p.CurrNo = @CurrNo AND cl.OrgNo <> 0 " & _
                                           "             GROUP BY cl.OrgNo, p.CurrNo, p.SelectType, CAST(CONVERT(char(8), p.Date , 112) AS DateTime) ") & _
                                           " ), " & _
                                           "vDebitSa AS (SELECT OrgNo, CAST(CONVERT(char(8), BillDate , 112) AS DateTime) AS Date, SUM(BillTotalTtc) AS Debit, 0.00 AS Credit, BillCurrency AS CurrNo  " & _
                                           "             FROM BillTitle " & _
                                           "             WHERE  BillCurrency = @CurrNo AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo <> 0 ", "ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo <> 0) ") & _
                                           "             GROUP BY OrgNo, BillCurrency, CAST(CONVERT(char(8), BillDate , 112) AS DateTime)), " & _
                                           "vCreditSa AS (SELECT OrgNo, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(a.Amount * COALESCE(a.Rate, 1) / COALESCE(b.BillLowRate, 1)) AS Credit, BillCurrency AS CurrNo  " & _
                                           "              FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                           "                     BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "              WHERE  a.Type NOT IN (2, 3, 9) AND b.BillCurrency = @CurrNo AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo <> 0 ", "ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo <> 0) ") & _
                                           "              GROUP BY OrgNo, BillCurrency, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime)), " & _
                                           "vCreditRc AS (SELECT OrgNo, CAST(CONVERT(char(8), RecDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(RecTotal) AS Credit, RecCurrency AS CurrNo  " & _
                                           "              FROM RecTitle  " & _
                                           "              WHERE  RecCurrency = @CurrNo AND " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo <> 0 ", "ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo <> 0) ") & _
                                           "              GROUP BY OrgNo, RecCurrency, CAST(CONVERT(char(8), RecDate , 112) AS DateTime)),  " & _
                                           " " & _
                                           "vSumAll AS (SELECT OrgNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                                           "            UNION ALL " & _
                                           "            SELECT OrgNo, Date, Debit, Credit, CurrNo FROM vDebitSa " & _
                                           "            UNION ALL " & _
                                           "            SELECT OrgNo, Date, Debit, Credit, CurrNo FROM vCreditSa " & _
                                           "            UNION ALL " & _
                                           "            SELECT OrgNo, Date, Debit, Credit, CurrNo FROM vCreditRc), " & _
                                           "  " & _
                                           "     vAll AS (SELECT OrgNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo  " & _
                                           "              FROM vSumAll  " & _
                                           "              WHERE " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "OrgNo <> 0", " 1=1 ") & " " & DateCond & " " & _
                                           "              GROUP BY OrgNo, CurrNo), " & _
                                           " " & _
                                           "vUnpaid AS (SELECT a.OrgNo, " & _
                                           "                   CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime) AS LastDate, " & _
                                           "                   COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.BillDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                                           "            FROM Organizations a LEFT OUTER JOIN RecTitle b ON a.OrgNo = b.OrgNo " & _
                                           "                                 LEFT OUTER JOIN BillTitle c ON a.OrgNo = c.OrgNo " & _
                                           "            GROUP BY a.OrgNo) " & _
                                           "                                         " & _
                                           "SELECT a.OrgNo AS SelectNo, c.OrgName AS Type, NULL AS 'Date', d.Days AS Unpaid, COALESCE(c.Days,0) AS 'Days', COALESCE(c.MaxLimit,0) AS 'Limit', " & _
                                           "       Debit, Credit, (Debit - Credit) AS Balance, a.CurrNo, CurrSymb AS Currency " & _
                                           "FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo  " & _
                                           "            LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo  " & _
                                           "            LEFT OUTER JOIN vUnpaid d ON a.OrgNo = d.OrgNo  " & _
                                           "WHERE " & IIf(ckBxBalancedAcc.Checked, "", "(Debit - Credit) <> 0 AND ") & _
                                           " " & IIf(CDbl(pCurrentConfig.Substring(98, 1)) = 1, "a.OrgNo <> 0", " 1=1 ") & " " & _
                                           DateBalCond & _
                                           "ORDER BY c.OrgName "
                        End If

                    ElseIf rBtnSuppliers.Checked Then
                        ' For suppliers, previous balances are SelectType 3, purchases and returns
                        ' match on SupNo, and payments and category 3 expenses match on SelectNo.
                        ' Because payments are the only Debit rows, the debit-side filter keeps
                        ' payments only and the credit-side filter keeps all other rows.
                        If rBtnStatment.Checked Then
                            ' Supplier statement: previous balance, purchases, returns and
                            ' expenses go to Credit, while payments go to Debit. Payments and
                            ' expenses are inner-joined to Suppliers, so they need an existing
                            ' supplier row. vAll has no Balance column, which is added as 0.00 in
                            ' the final select.
                            .CommandText = "WITH vPB AS ( " & _
                               "Select  'Previous Balance' AS Ref, Date, 0.00 AS Debit, Amount AS Credit, CurrNo, 0 AS InvNo, 0 AS InvYear, 'A PB' AS Type " & _
                               "FROM    PBalance " & _
                               "WHERE   SelectType = 3 AND SelectNo = @SelectNo AND CurrNo = @CurrNo " & _
                               "), " & _
                               "vPU AS ( " & _
                               "SELECT 'Purchase No  ' + ComRef AS Ref, ComDate AS 'Date', 0.00 AS Debit, ComTotalTtc AS Credit, ComCurrency AS CurrNo, ComNo, ComYear, 'B PU' AS Type " & _
                               "FROM   ComTitle  " & _
                               "WHERE  SupNo = @SelectNo AND ComCurrency = @CurrNo " & _
                               "), " & _
                               "vRT AS ( " & _
                               "SELECT 'Return No  ' +  RetRef AS Ref, RetDate AS 'Date', 0.00 AS Debit, RetTotalTtc AS Credit, RetCurrency AS CurrNo,  RetNo, RetYear, 'C RT' AS Type " & _
                               "FROM   RetTitle " & _
                               "WHERE  SupNo = @SelectNo AND RetCurrency = @CurrNo " & _
                               "), " & _
                               "vPA AS ( " & _
                               "SELECT 'Payment No  ' + LTRIM(STR(PayNo)) + '/' + LTRIM(STR(PayYear)) AS Ref, PayNo, PayYear, " & _
                               "       PayDate AS 'Date', PayTotal AS Debit, 0.00 AS Credit, PayCurrency AS CurrNo, 'D PA' AS 'Type' " & _
                               "FROM   PayTitle INNER JOIN Suppliers ON SelectNo = Suppliers.SupNo " & _
                               "WHERE  SelectNo = @SelectNo AND SelectType = 3 AND PayCurrency = @CurrNo " & _
                               "), " & _
                               "vPayTo AS ( " & _
                               "SELECT 'Pay No  ' + LTRIM(STR(ExpNo)) + '/' + LTRIM(STR(ExpYear)) AS Ref, ExpNo, ExpYear, " & _
                               "       ExpDate AS 'Date', 0.00 AS Debit, (ExpTotal+ExpTotalVat) AS Credit, ExpCurrency AS CurrNo, 'D Ex' AS 'Type' " & _
                               "FROM   ExpTitle INNER JOIN Suppliers ON SelectNo = Suppliers.SupNo " & _
                               "WHERE  CategNo = 3 AND SelectNo = @SelectNo AND ExpCurrency = @CurrNo " & _
                               " " & _
                               "), " & _
                               "vAll AS ( " & _
                               "SELECT Ref AS 'Type', Date, Debit, Credit, CurrNo, InvNo, InvYear, Type AS InvType FROM vPB " & _
                               " UNION ALL " & _
                               "SELECT Ref AS 'Type', Date, Debit, Credit, CurrNo, ComNo, ComYear, Type AS InvType FROM vPU " & _
                               " UNION ALL " & _
                               "SELECT Ref AS 'Type', Date, Debit, Credit, CurrNo, RetNo, RetYear, Type AS InvType FROM vRT " & _
                               " UNION ALL " & _
                               "SELECT Ref AS 'Type', Date, Debit, Credit, CurrNo, PayNo, PayYear, Type AS InvType FROM vPA " & _
                               " UNION ALL " & _
                               "SELECT Ref AS 'Type', Date, Debit, Credit, CurrNo, ExpNo, ExpYear, Type AS InvType FROM vPayTo" & _
                               ")  " & _
                               " SELECT Type, Date, Debit, Credit, 0.00 AS Balance, vAll.CurrNo, InvNo, InvYear, InvType, CurrSymb AS Currency " & _
                               "FROM  vAll INNER JOIN Currencys ON vAll.CurrNo = Currencys.CurrNo" & _
                               " WHERE vAll.CurrNo = @CurrNo " & DateCond & _
                               " ORDER BY Date, InvYear, InvNo, InvType "


                        ElseIf rBtnCreditors.Checked Then
                            ' Creditors list: the signs are reversed from debtors. Previous
                            ' balance, purchases, returns and expenses are summed into Credit, and
                            ' payments into Debit. Balance is Credit - Debit, so Credit 500
                            ' and Debit 200 show 300. "COALESCE(c.TypeNo,0) IS NOT NULL" is always
                            ' true and only gives the AND clauses after it something to attach to.
                            ' vUnpaid counts days from the last payment, else from the last
                            ' purchase, else 0.
                            .CommandText = "WITH vDebitPb AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(COALESCE(Amount, 0.00)) AS Credit, CurrNo " & _
                                           "                  FROM PBalance " & _
                                           "                  WHERE SelectType = 3 AND CurrNo = @CurrNo " & _
                                           "                  GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime)),  " & _
                                           "    vDebitPu AS (SELECT SupNo, CAST(CONVERT(char(8), ComDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ComTotalTtc) AS Credit, ComCurrency AS CurrNo " & _
                                           "                  FROM ComTitle 	" & _
                                           "               WHERE  ComCurrency = @CurrNo  " & _
                                           "                  GROUP BY SupNo, ComCurrency, CAST(CONVERT(char(8), ComDate , 112) AS DateTime)), " & _
                                           "    vDebitRt AS (SELECT SupNo, CAST(CONVERT(char(8), RetDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(RetTotalTtc) AS Credit, RetCurrency AS CurrNo " & _
                                           "                  FROM RetTitle 	" & _
                                           "               WHERE  RetCurrency = @CurrNo " & _
                                           "                  GROUP BY SupNo, RetCurrency, CAST(CONVERT(char(8), RetDate , 112) AS DateTime)),  " & _
                                           "    vCredit AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), PayDate , 112) AS DateTime) AS Date, SUM(PayTotal) AS Debit, 0.00 AS Credit, PayCurrency AS CurrNo " & _
                                           "                  FROM PayTitle 	" & _
                                           "               WHERE  SelectType = 3 AND PayCurrency = @CurrNo " & _
                                           "                  GROUP BY SelectNo, SelectType, PayCurrency, CAST(CONVERT(char(8), PayDate , 112) AS DateTime)), " & _
                                           "   vCreditPay AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ExpTotal+ExpTotalVat) AS Credit, ExpCurrency AS CurrNo " & _
                                           "                  FROM ExpTitle 	" & _
                                           "               WHERE CategNo = 3 AND ExpCurrency = @CurrNo " & _
                                           "                  GROUP BY SelectNo, ExpCurrency, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime)), " & _
                                           "  " & _
                                           "    vSumAll AS (SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                                           "                  UNION ALL " & _
                                           "                  SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitPu " & _
                                           "                  UNION ALL " & _
                                           "                  SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitRt " & _
                                           "                  UNION ALL " & _
                                           "                  SELECT SupNo, Date, Debit, Credit, CurrNo FROM vCredit " & _
                                           "                  UNION ALL " & _
                                           "                  SELECT SupNo, Date, Debit, Credit, CurrNo FROM vCreditPay), " & _
                                           "  " & _
                                           "    vAll AS (SELECT SupNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo " & _
                                           "             FROM vSumAll " & _
                                           "             WHERE SupNo <> 0 " & DateCond & " " & _
                                           "              GROUP BY SupNo, CurrNo), " & _
                                           "                              " & _
                                           "  vUnpaid AS (SELECT a.SupNo, " & _
                                           "                     CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime) AS LastDate, " & _
                                           "                     COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.ComDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                                           "              FROM Suppliers a LEFT OUTER JOIN PayTitle b ON a.SupNo = b.SelectNo AND SelectType = 3 " & _
                                           "                               LEFT OUTER JOIN ComTitle c ON a.SupNo = c.SupNo  " & _
                                           "              GROUP BY a.SupNo, b.SelectNo) " & _
                                           "                              " & _
                                           "  SELECT a.SupNo AS SelectNo, c.SupName AS Type, NULL AS 'Date', d.Days AS Unpaid, COALESCE(c.Days,0) AS 'Days', COALESCE(c.MaxLimit,0) AS 'Limit', " & _
                                           "         Debit, Credit, (Credit - Debit) AS Balance, a.CurrNo, CurrSymb AS Currency " & _
                                           "  FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                                           "              LEFT OUTER JOIN Suppliers c ON a.SupNo = c.SupNo " & _
                                           "              LEFT OUTER JOIN vUnpaid d ON a.SupNo = d.SupNo " & _
                                           "  WHERE COALESCE(c.TypeNo,0) IS NOT NULL " & _
                                           IIf(ckBxBalancedAcc.Checked, "", " AND (Debit - Credit) <> 0 ") & _
                                           " " & _
                                           DateBalCond & _
                                           "  ORDER BY c.SupName "
                        End If
                    End If

                    'This is only for developing
                    Dim cSql As String = .CommandText

                    ' The same set of parameters is added whichever text was built, so any query
                    ' text may reference any of them.
                    With .Parameters

                        ' @SelectNo is passed as the raw txtNo text, and only the statement texts
                        ' reference it.
                        .AddWithValue("@SelectNo", txtNo.Text)
                        ' Every query filters on @CurrNo, so each run covers a single currency.
                        .AddWithValue("@CurrNo", cboCurrency.SelectedValue)

                        ' Date removes the pickers' time of day so both bounds match the midnight
                        ' values produced by the style 112 casts in DateCond.
                        .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .AddWithValue("@Date2", DateTimePicker2.Value.Date)

                        .AddWithValue("@TypeNo", 0)

                        ' NupDays.Value is a Decimal and is compared with the whole-day count in
                        ' d.Days only when ckBxDays has added its fragment.
                        .AddWithValue("@Days", NupDays.Value)

                    End With

                End With

                ' For statements FillBalance gets DT while it is still new and empty, before Fill
                ' adds the query rows; list views skip it.
                If rBtnStatment.Checked Then FillBalance(DT)

                ' Only a SqlException is caught: its message is shown and the method leaves before
                ' any grid is touched, so the grids stay bound to the previous table while DT
                ' already refers to the new one.
                Try
                    .Fill(DT)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Exit Sub
                End Try


            End With

            ' Both list views share grdDebtorsCreditors and statements use grd; the other grid is
            ' hidden so only one is visible after each run.
            Dim grdUsed As New DataGridView

            If rBtnDebtors.Checked Then
                grdUsed = grdDebtorsCreditors
                grdDebtorsCreditors.Visible = True
                grd.Visible = False

                ' Debtors lists record whether organizations or clients are shown; the creditors
                ' tag below has no kind because only suppliers have that view.
                If rBtnOrganizations.Checked Then
                    btnBack.Tag = "Debtors - Org"
                Else
                    btnBack.Tag = "Debtors"
                End If

            ElseIf rBtnCreditors.Checked Then
                grdUsed = grdDebtorsCreditors
                grdDebtorsCreditors.Visible = True
                grd.Visible = False
                btnBack.Tag = "Creditors"
            Else
                grdUsed = grd
                grd.Visible = True
                grdDebtorsCreditors.Visible = False
            End If

            With grdUsed

                ' Clearing DataSource first makes the grid drop the previous table's columns.
                ' Statement and list tables have different columns, and the layout below looks
                ' columns up by name.
                .DataSource = Nothing
                .DataSource = DT

                ' CalculateBalance is told whether DT holds a statement and gets the three total
                ' text boxes; it runs after binding and before the column layout.
                If rBtnStatment.Checked Then
                    CalculateBalance(True, DT, txtTotDebit, txtTotCredit, txtTotBalance)
                Else
                    CalculateBalance(False, DT, txtTotDebit, txtTotCredit, txtTotBalance)
                End If

                ' Printing and exporting are offered only when the query returned rows, so an
                ' empty result disables both buttons again.
                If DT.Rows.Count <> 0 Then
                    btnPrint.Enabled = True
                    btnExport.Enabled = True
                Else
                    btnPrint.Enabled = False
                    btnExport.Enabled = False
                End If

                Dim iWdt As Integer
                Dim oCol As DataGridViewColumn

                ' iWdt is the width left for the Type column: the grid width less 20, less each
                ' fixed width below. For an 800-pixel statement grid that is 780 - 120 - 100 - 100
                ' - 100 - 45 = 315.
                iWdt = .Width - 20

                If rBtnStatment.Checked Then

                    oCol = .Columns("Date")
                    With oCol
                        .Width = 120
                        iWdt = iWdt - 120
                        ' hh with tt gives a 12-hour clock, so a time of 14:30 shows as 02:30 PM
                        ' after the day, month and year.
                        .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                Else

                    ' List queries select NULL as Date, so the column is hidden and takes nothing
                    ' from iWdt.
                    .Columns("Date").Visible = False

                    ' Unpaid, Days and Limit come only from the list queries, hence the Contains
                    ' checks; each width taken here reduces the Type column's share.
                    If .Columns.Contains("Unpaid") Then
                        .Columns("Unpaid").Width = 50
                        iWdt = iWdt - 50
                        .Columns("Unpaid").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                    If .Columns.Contains("Days") Then
                        .Columns("Days").Width = 50
                        iWdt = iWdt - 50
                        .Columns("Days").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                    If .Columns.Contains("Limit") Then
                        .Columns("Limit").Width = 80
                        iWdt = iWdt - 80
                        .Columns("Limit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                End If

                ' Date, Debit, Credit, Currency and Type are looked up without Contains, so every
                ' query must keep those column names; a missing one makes the indexer return
                ' Nothing and the With block throw NullReferenceException. Format n adds group
                ' separators and two decimals, so 1234.5 shows as 1,234.50 in a culture using
                ' commas and points.
                oCol = .Columns("Debit")
                With oCol
                    .Width = 100
                    iWdt = iWdt - 100
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                oCol = .Columns("Credit")
                With oCol
                    .Width = 100
                    iWdt = iWdt - 100
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                ' Every query selects Balance, as 0.00 in statements and as the computed
                ' difference in lists, so this check passes for all six texts.
                If .Columns.Contains("Balance") Then
                    oCol = .Columns("Balance")
                    With oCol
                        .Width = 100
                        iWdt = iWdt - 100
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                End If

                ' Currency is the last fixed width taken from iWdt; for an 800-pixel list grid the
                ' Type column is left 780 - 50 - 50 - 80 - 300 - 45 = 255.
                oCol = .Columns("Currency")
                With oCol
                    .HeaderText = "Curr"
                    .Width = 45
                    iWdt = iWdt - 45
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                ' The key columns stay in DT and in the bound rows but are hidden; Contains is
                ' needed because statements lack SelectNo and lists lack InvNo, InvYear and
                ' InvType.
                If .Columns.Contains("SelectNo") Then
                    .Columns("SelectNo").Visible = False
                End If

                If .Columns.Contains("CurrNo") Then
                    .Columns("CurrNo").Visible = False
                End If

                If .Columns.Contains("InvNo") Then
                    .Columns("InvNo").Visible = False
                End If

                If .Columns.Contains("InvYear") Then
                    .Columns("InvYear").Visible = False
                End If

                If .Columns.Contains("InvType") Then
                    .Columns("InvType").Visible = False
                End If

                ' Type receives whatever width remains, making it the only column that follows the
                ' grid's size; it is set last because every other width must already be
                ' subtracted.
                .Columns("Type").Width = iWdt

                'Set Back Color
                Dim defaultCellStyle1 As New System.Windows.Forms.DataGridViewCellStyle
                ' The alternating style gives every second row a LightCyan background and replaces
                ' any alternating style the grid had before.
                defaultCellStyle1.BackColor = System.Drawing.Color.LightCyan
                .AlternatingRowsDefaultCellStyle = defaultCellStyle1

                ' FillColors is called only after the data source, widths and styles are in place,
                ' so it works on this run's final columns and rows.
                FillColors(grdUsed)

                ' The count comes from the grid, not DT; n0 adds group separators and no decimals,
                ' so 1234 rows show as 1,234 where the culture groups with commas.
                lblTotRows.Text = "Total Records: " & CDec(.RowCount).ToString("n0")

            End With

        End If

    End Sub

#End Region


End Class
