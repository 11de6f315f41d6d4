' Builds a trial balance query from the form's radio buttons and check boxes, runs it, and shows
' the result in the grid with totals. Each control adds a SQL fragment: date, currency, side and
' account-range filters. The query is a chain of common table expressions. vTrial1 splits journal
' lines into debit and credit columns, a rate table turns amounts into the chosen report currency,
' vTrial2 sums per account, and a mode-specific tail shapes the rows. The rows fill the shared
' DTAcc table and the DVAcc view over it, which the grid binds to. Column layout, total labels and
' the print and export buttons are then set from that result.
Imports MultiLibrary.AlvetraClass

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    'Fill Trial Balance
    Private Sub FillTrialBalance(Optional ByVal ClosingYear As Boolean = False)
        ' ClosingYear only adds an account-type exclusion to the detail queries; the summary and
        ' digit-grouping queries ignore it.
        Dim DaAcc As New SqlClient.SqlDataAdapter()

        ' DTAcc is replaced on every call, so rows never pile up across runs; DVAcc is rebuilt
        ' over it only after a successful fill.
        DTAcc = New DataTable()

        Dim strSql2, strSql1, sWhereDate, sWhereAcc As String

        ' sWhereDate is appended to both halves of vTrial1, so every filter it gathers applies to
        ' debit and credit lines alike; sWhereAcc is applied later, where the ChartAcc alias b
        ' exists.
        sWhereDate = ""
        sWhereAcc = ""
        If rBtnFromDates.Checked = True Then
            ' Style 112 drops the time of day, so both ends include whole days: a range from 1
            ' March to 31 March keeps a 31 March 17:40 entry, because it compares as 31 March
            ' 00:00.
            sWhereDate = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            sWhereDate = "AND YEAR(b.JnvDate) = @Year "
        End If
        ' The currency filter is added only when the combo has items; otherwise @CurrencyNo is
        ' sent as 0 and is simply not referenced.
        If rBtnCurrency.Checked = True AndAlso cboCurrency.Items.Count > 0 Then
            sWhereDate &= "AND a.AmountCurr = @CurrencyNo "
        End If

        ' vTrial1 already fixes TypeNo per half, so these add a contradiction to the other half:
        ' with Debit chosen, the credit half gets TypeNo = 2 AND TypeNo = 1 and yields nothing,
        ' leaving Credit at 0.00 everywhere.
        If rBtnDebit.Checked = True Then
            sWhereDate &= "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked = True Then
            sWhereDate &= "AND a.TypeNo = 2 "
        End If

        Dim AccDigitNo = 2
        ' The range keeps numbers from @FromAccNo up to but excluding @ToAccNo, plus any number
        ' that starts with @ToAccNo. With text numbers, From "1" and To "3" keep "2105" and "3101"
        ' but not "4001".
        If ckAccFromTo.Checked = True Then
            sWhereAcc &= " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If

        Dim strDateYear As String
        strDateYear = ""
        Dim sViewCurrToCurrRate As String
        sViewCurrToCurrRate = "ViewCurrToCurrRate"
        ' Opening-balance mode needs every year, so the date filter is dropped and the year
        ' travels in DateYear through vTrial2. The split into earlier years and @Year happens in
        ' v1 and v2. Rates then come from the latest rates up to @Year rather than the current
        ' view.
        If ckBxWithOldBalance.Checked = True And rbtnYear.Checked Then
            strDateYear = ", a.DateYear "
            sWhereDate = ""
            sViewCurrToCurrRate = "ViewCurrToCurrRateByDate"
        End If

        ' For each currency, the rate CTE takes its rate row on the latest rate day in a year from
        ' 1901 up to @Year. Both sides carry the constant IdNo 1, so the join pairs every currency
        ' with every currency. For base currency 1, the other currency's own rate is used.
        ' Otherwise the result is the ratio of the two rates, rounded to two places, with a
        ' missing rate counted as 1.00. For example, 1500 over 3 gives 500.00. Pairs whose
        ' right-hand currency has no rate are dropped.
        strSql1 = " ,ViewCurrToCurrRateByDate AS ( SELECT b.CurrNo, b.CurrSymb, a.CurrNo AS CurrNo2, a.CurrSymb AS CurrSymb2, " &
                  "a.DateRate, " &
                  "       (CASE WHEN b.CurrNo = 1 THEN a.LowRate " &
                  " ELSE CONVERT(decimal(18,2),COALESCE(b.LowRate, 1.00)/COALESCE(a.LowRate, 1.00)) END) AS LowRate2, " &
                  "       (CASE WHEN b.CurrNo = 1 THEN a.HighRate " &
                  "ELSE CONVERT(decimal(18,2),COALESCE(b.HighRate,1.00)/COALESCE(a.HighRate,1.00)) END) AS HighRate2, " &
                  "       (CASE WHEN b.CurrNo = 1 THEN a.CurrRate " &
                  "ELSE CONVERT(decimal(18,2),COALESCE(b.CurrRate,1.00)/COALESCE(a.CurrRate,1.00)) END) AS CurrRate2 " &
          "FROM (SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " &
                "      FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " &
                "                               FROM Rates " &
                "                               WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year " &
                "                               GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " &
                "                   LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " &
                "             GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) a LEFT OUTER JOIN " &
                "     (SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " &
                "      FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " &
                "                               FROM Rates " &
                "                               WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year " &
                "                               GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " &
                "                   LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " &
                "      GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) b " &
                "  ON a.IdNo = b.IdNo WHERE a.CurrRate IS NOT NULL) "

        ' vTrial1 gives each journal line one row with its amount in Debit or Credit and 0.00 on
        ' the other side. Lines whose TypeNo is neither 1 nor 2 never enter the report. Once a
        ' date filter is present, lines without a matching JnvTitle row fall out, since the filter
        ' reads b.JnvDate.
        strSql2 = "WITH vTrial1 AS ( " &
                  "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, YEAR(b.JnvDate) AS DateYear " &
                  "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " &
                  "    WHERE a.TypeNo = 1 " &
                  sWhereDate & " " &
                  "  UNION ALL " &
                  "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, YEAR(b.JnvDate) AS DateYear " &
                  "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " &
                  "    WHERE a.TypeNo = 2 " &
                  sWhereDate &
                  ") " & " " & " " & strSql1 & " "

        ' Per account and currency, Debit and Credit stay in the line's own currency, while
        ' DebitLL and CreditLL hold the report-currency sums. A line is multiplied by the pair
        ' rate when @CurrNo is 1 and divided by it otherwise. Each line is rounded to two places
        ' before summing: a debit of 200 with rate 1500 and @CurrNo 1 adds 300000.00.
        Dim strSql2Curr As String = ",vTrial2 AS ( " &
           "    SELECT a.AccId, SUM(a.Debit) AS Debit, SUM(a.Credit) AS Credit, " &
           "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) " &
           "ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END))) AS DebitLL, " &
           "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) " &
           "ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END))) AS CreditLL, " &
           "           a.AmountCurr " & strDateYear &
           "     FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & sViewCurrToCurrRate & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " &
           "    GROUP BY a.AccId, a.AmountCurr" & strDateYear & ")   "

        ' With currencies merged, each account gets one row. Debit and Credit already hold the
        ' converted sums, the same as DebitLL and CreditLL. AmountCurr is forced to @CurrNo so the
        ' later joins label every row with the report currency.
        Dim strSql2NoCurr As String = ",vTrial2 AS ( " &
                                      "    SELECT a.AccId, " &
                                      "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) " &
                                      "ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END) ) ) AS Debit, " &
                                      "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) " &
                                      "ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END)) ) AS Credit, " &
                                      "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) " &
                                      "ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END) ) ) AS DebitLL, " &
                                      "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) " &
                                      "ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END)) ) AS CreditLL, " &
                                      "           @CurrNo AS AmountCurr " & strDateYear &
                                      "     FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & sViewCurrToCurrRate & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " &
                                      "    GROUP BY a.AccId " & strDateYear & ")   "

        ' The grouping CTE is always named vTrial2, so every tail query below works with either
        ' choice.
        strSql2 &= IIf(ckSum.Checked = False, strSql2Curr, strSql2NoCurr) & " "

        DaAcc.SelectCommand = New SqlClient.SqlCommand()
        ' The timeout is in seconds; the opening-balance and summary queries scan all journal
        ' lines and rates, so the default would be short.
        DaAcc.SelectCommand.CommandTimeout = 500
        ' objConn is a shared form connection; Fill opens it if closed and closes it again
        ' afterwards.
        DaAcc.SelectCommand.Connection = objConn

        ' Detail mode lists leaf accounts per currency. The other two modes roll accounts up,
        ' either by parent account or by account-number prefix.
        If rbtnDetails.Checked Then

            If ckBxWithOldBalance.Checked = True And rbtnYear.Checked Then
                ' v1 nets all years before @Year into one opening side per account and currency,
                ' and v2 holds the movements of @Year. v3 joins them on AccId and currency, so an
                ' account with only one of the two still appears. The opening side is added to the
                ' matching movement and the final select nets again: an opening credit of 40 with
                ' debit 100 and credit 30 gives 100 against 70, shown as a balance debit of 30.
                DaAcc.SelectCommand.CommandText = strSql2 & " " &
                   ",v1 AS ( " &
                                "SELECT a.AccId, a.AmountCurr, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " &
                                "       a.Debit, a.Credit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " &
                                "       d.CurrSymb2 AS Curr, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " &
                                "       d.CurrSymb AS Currency " &
                                "FROM (SELECT AccId, AmountCurr, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(DebitLL) AS DebitLL, SUM(CreditLL) AS CreditLL FROM vTrial2 WHERE DateYear < @Year GROUP BY AccId, AmountCurr) a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRateByDate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " &
                                "WHERE a.AccId Is Not NULL " & sWhereAcc & " " & IIf(ClosingYear = True, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & ") " & " " &
                                ",v2 AS ( " &
                                "SELECT a.AccId, a.AmountCurr, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " &
                                "       a.Debit, a.Credit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " &
                                "       d.CurrSymb2 AS Curr, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " &
                                "       d.CurrSymb AS Currency " &
                                "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRateByDate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " &
                                "WHERE a.AccId Is Not NULL AND a.DateYear = @Year " & sWhereAcc & " " & IIf(ClosingYear = True, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & ") " & " " &
                                " ,v3 AS ( " &
                                "SELECT COALESCE(a.AccId, b.AccId) AS AccId, COALESCE(a.Account, b.Account) AS Account, " &
                                "       COALESCE(a.BalanceDebit,0.00) AS ODebit, COALESCE(a.BalanceCredit,0.00) AS OCredit, " &
                                "       COALESCE(b.Debit,0.00) AS Debit, COALESCE(b.Credit,0.00) AS Credit, " &
                                "       COALESCE(a.BalanceDebit,0.00)+COALESCE(b.Debit,0.00) AS BalanceDebit, " &
                                "       COALESCE(a.BalanceCredit,0.00)+COALESCE(b.Credit,0.00) AS BalanceCredit, " &
                                "       COALESCE(a.Curr,b.Curr) AS Curr, " &
                                "       COALESCE(a.DebitLL,0.00)+COALESCE(b.DebitLL,0.00) AS DebitLL, " &
                                "       COALESCE(a.CreditLL,0.00)+COALESCE(b.CreditLL,0.00) AS CreditLL, " &
                                "       COALESCE(a.Currency,b.Currency) AS Currency " &
                                "FROM v1 a FULL OUTER JOIN v2 b ON a.AccId = b.AccId AND a.AmountCurr = b.AmountCurr) " & " " &
                                "SELECT AccId, Account, ODebit, OCredit, Debit, Credit, " &
                                "       (CASE WHEN (BalanceDebit-BalanceCredit) >= 0 THEN (BalanceDebit-BalanceCredit) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (BalanceDebit-BalanceCredit) < 0 THEN ABS(BalanceDebit-BalanceCredit) ELSE 0.00 END) AS BalanceCredit, " &
                                "       Curr " &
                                "       ,(CASE WHEN (DebitLL-CreditLL) >= 0 THEN (DebitLL-CreditLL) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN (DebitLL-CreditLL) < 0 THEN ABS(DebitLL-CreditLL) ELSE 0.00 END) AS CreditLL, " &
                                "       Currency " &
                                "FROM v3 " &
                                "ORDER BY Account "
            Else
                ' Without opening balances, each vTrial2 row becomes one line, labelled as tree
                ' number, currency number and name. Its net is shown on one side only: debit 100
                ' and credit 130 give BalanceDebit 0.00 and BalanceCredit 30.00. The converted
                ' pair is split the same way.
                DaAcc.SelectCommand.CommandText = strSql2 & " " &
                                "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " &
                                "       a.Debit, a.Credit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " &
                                "       d.CurrSymb2 AS Curr, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " &
                                "       d.CurrSymb AS Currency " &
                                "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " &
                                "WHERE a.AccId Is Not NULL " & sWhereAcc & " " & IIf(ClosingYear = True, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & " " &
                                "ORDER BY Account, a.AmountCurr "

            End If

        ElseIf rbtnSummary.Checked = True Then
            ' vTrial3 takes accounts of type 2 and 6 and relabels each one by its SubAccNo parent
            ' when that parent exists. vTrial4 regroups them, so each parent shows one netted row
            ' per currency, and unions them with every other account unchanged. The final join to
            ' ChartAcc is there because the account-range fragment refers to alias b.
            DaAcc.SelectCommand.CommandText = strSql2 & " ," & "vTrial3 AS ( " &
                                "    SELECT COALESCE(e.AccId, b.AccId) AS AccId, " &
                                "           (CASE WHEN e.AccId IS NOT NULL THEN e.AccNo+':' ELSE " &
                                " dbo.fnGetAccNoTreeMap(b.AccId) END)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(COALESCE(e.AccName, b.AccName),'') AS 'Account', " &
                                "           a.Debit, a.Credit, " &
                                "           (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " &
                                "           (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " &
                                "		    c.CurrSymb AS Curr, " &
                                "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS DebitLL, " &
                                "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS CreditLL, " &
                                "           @CurrSymb AS Currency, b.AccTypeNo, COALESCE(e.AccNo, b.AccNo) AS AccNo, AmountCurr " &
                                "    FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "                   LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " &
                                "                   LEFT OUTER JOIN QuickAccConfig d ON b.AccTypeNo = d.InvTypeNo " &
                                "                   LEFT OUTER JOIN ChartAcc e ON b.SubAccNo = e.AccId " &
                                "    WHERE a.AccId Is Not NULL AND b.AccTypeNo IN (2,6))  " &
                                ",vTrial4 AS ( SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " &
                                "       a.Debit, a.Credit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, c.CurrSymb AS Curr, " &
                                "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS CreditLL, " &
                                "       @CurrSymb AS Currency " &
                                "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "               LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " &
                                "WHERE a.AccId Is Not NULL AND b.AccTypeNo NOT IN (2,6) " &
                                " UNION ALL " &
                                "SELECT AccId, Account, SUM(Debit) AS Debit, SUM(Credit) AS Credit, " &
                                "       (CASE WHEN (SUM(Debit)-SUM(Credit)) >= 0 THEN (SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceDebit, " &
                                "       (CASE WHEN (SUM(Debit)-SUM(Credit)) < 0 THEN ABS(SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceCredit, " &
                                "	   Curr, " &
                                "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) >= 0 THEN (SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS DebitLL, " &
                                "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) < 0 THEN ABS(SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS CreditLL, " &
                                "	   Currency " &
                                "FROM vTrial3 " &
                                "GROUP BY AccId, Account, Curr, Currency, AccTypeNo, AccNo, AmountCurr) " &
                                " " &
                                "SELECT a.* " &
                                "FROM vTrial4 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                "WHERE a.AccId Is Not NULL " & sWhereAcc & " ORDER BY Account "
        ElseIf rbtnNumberOfDigits.Checked = True Then
            ' Digit mode cuts each account number to its first @AccDigitNo characters and looks up
            ' the chart account with exactly that number for the name. It then sums per prefix and
            ' currency. With 2 digits, "410213" and "415002" both land under "41". AccId is 0 on
            ' every row, and conversion happens after grouping.
            DaAcc.SelectCommand.CommandText = strSql2 & " " &
                                     ",vTrial3 AS ( " &
                                     "					SELECT a.AccId, c.AccName, a.Debit AS BalanceDebit, a.Credit AS BalanceCredit, " &
                                     "                           a.AmountCurr, SUBSTRING(b.AccNo,1,@AccDigitNo) AS NewAccNo " &
                                     "					FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " &
                                     "								   LEFT OUTER JOIN ChartAcc c ON COALESCE(SUBSTRING(b.AccNo,1,@AccDigitNo),0) = COALESCE(c.AccNo,0) " &
                                     "                   WHERE a.AccId IS NOT NULL " & sWhereAcc & ") " &
                                     ",vTrial4 AS ( SELECT 0 AS AccId, COALESCE(LTRIM(STR(NewAccNo))+':'+AccName,NewAccNo)+':' AS Account, SUM(BalanceDebit) AS Debit, SUM(BalanceCredit) AS Credit, " &
                                     "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) >= 0 THEN (SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceDebit, " &
                                     "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) < 0 THEN ABS(SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceCredit, " &
                                     "       b.CurrSymb2 AS Curr, b.CurrRate2 " &
                                     "FROM vTrial3 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " &
                                     "GROUP BY AccName, AmountCurr, CurrSymb2, NewAccNo, b.CurrRate2) " & " " &
                                     "SELECT AccId, Account, Debit, Credit, BalanceDebit, BalanceCredit, Curr, " &
                                     "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceDebit*COALESCE(CurrRate2,1) " &
                                     "ELSE (BalanceDebit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS DebitLL, " &
                                     "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceCredit*COALESCE(CurrRate2,1) " &
                                     "ELSE (BalanceCredit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS CreditLL, " &
                                     "       @CurrSymb AS Currency " &
                                     "FROM vTrial4 " &
                                     "WHERE AccId IS NOT NULL " &
                                     "ORDER BY Account "
        End If

        ' Every parameter is supplied whatever the mode, because the query text varies while the
        ' parameter list does not. This way no fragment can reference an unset name.
        With DaAcc.SelectCommand.Parameters
            .AddWithValue("@Date1", DateTimePicker1.Value.Date)
            .AddWithValue("@Date2", DateTimePicker2.Value.Date)
            .AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, cboCurrency.SelectedValue, 0))
            ' CDec raises an exception on text that is not a number. That happens here, before the
            ' Try below, so it reaches the caller rather than the message box.
            .AddWithValue("@Rate", CDec(txtRate.Text))
            .AddWithValue("@CurrNo", cboCurr.SelectedValue)
            .AddWithValue("@CurrSymb", cboCurr.Text)
            .AddWithValue("@AccDigitNo", Convert.ToInt32(nupAccDigitNo.Value))
            .AddWithValue("@FromAccNo", txtFromAcc.Text)
            .AddWithValue("@ToAccNo", txtToAcc.Text)
            ' @Year is also read by the rate CTE in every mode, so the year control affects which
            ' rates apply even in date-range mode.
            .AddWithValue("@Year", nupYear.Value)
        End With

        With DaAcc.SelectCommand
            Try
                ' On a SQL error, the message is shown and the method returns. The grid keeps its
                ' previous view, and the labels and buttons keep their previous state.
                DaAcc.Fill(DTAcc)
                DVAcc = New DataView(DTAcc)

            Catch Ex As SqlClient.SqlException
                MsgBox(Ex.Message)
                Exit Sub
            End Try
        End With


        With grd
            ' Clearing the source first makes the grid rebuild its columns, which differ between
            ' modes; ODebit and OCredit exist only with opening balances.
            .DataSource = Nothing
            .DataSource = DVAcc
            ' The remaining width goes to Account. Start at grid width minus 20, then subtract
            ' each fixed column: a 1000-wide grid in detail mode with currencies shown leaves 1000
            ' - 20 - 6×95 - 2×40 = 330. The width never drops below 120.
            Dim newWidth As Integer = .Width - 20
            .Columns("AccId").Visible = False

            ' These columns come only from the opening-balance query, so they are checked before
            ' use; the columns below exist in every mode.
            If .Columns.Contains("ODebit") Then
                With .Columns("ODebit")
                    .HeaderText = "Opening Debit "
                    .Width = 95
                    newWidth -= 95
                    .DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            If .Columns.Contains("OCredit") Then
                With .Columns("OCredit")
                    .HeaderText = "Opening Credit "
                    .Width = 95
                    newWidth -= 95
                    .DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            With .Columns("DebitLL")
                ' The header names the report currency from cboCurr, the same value sent as
                ' @CurrNo, so the heading matches the conversion.
                .HeaderText = "Balance Debit " & cboCurr.Text
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("CreditLL")
                .HeaderText = "Balance Credit " & cboCurr.Text
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Debit")
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Credit")
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("BalanceDebit")
                .HeaderText = "Balance Debit"
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("BalanceCredit")
                .HeaderText = "Balance Credit"
                .Width = 95
                newWidth -= 95
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' With currencies merged, every row carries the report currency, so the per-line
            ' currency column would repeat itself and is hidden.
            If ckSum.Checked = True Then
                .Columns("Curr").Visible = False
            Else
                .Columns("Curr").Visible = True
                .Columns("Curr").Width = 40
                newWidth -= 40
            End If
            ' Currency is always reserved 40 pixels, even when it repeats the report currency.
            .Columns("Currency").Width = 40
            newWidth -= 40
            If newWidth < 120 Then newWidth = 120
            .Columns("Account").Width = newWidth
        End With

        Dim DebitLL As Decimal = 0
        Dim CreditLL As Decimal = 0

        ' Totals use only the converted columns, since raw Debit and Credit may mix currencies.
        ' For example, rows with DebitLL 500 and 0 and CreditLL 0 and 200 give Balance 300.00.
        For i As Integer = 0 To DTAcc.Rows.Count - 1
            DebitLL += DTAcc.Rows(i)("DebitLL")
            CreditLL += DTAcc.Rows(i)("CreditLL")
        Next
        lblTotalDebit.Text = "Total Debit: " & DebitLL.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & CreditLL.ToString("n2")
        lblTotalBalance.Text = "Balance: " & (DebitLL - CreditLL).ToString("n2")

        ' Print and export are turned off when the query returned no rows, so they never act on an
        ' empty report.
        If grd.RowCount = 0 Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If
    End Sub


End Class
