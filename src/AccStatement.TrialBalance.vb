' Builds and runs one trial-balance query for the account statement form, then shows the result in
' grd with totals. FillTrialBalance assembles a chain of SQL common table expressions from the
' form's controls. vTrial1 splits journal lines into debit and credit columns. vTrial2 sums them
' per account, and per currency unless ckSum is checked, converting them into the currency chosen
' in cboCurr. One of several final queries, picked by the detail, summary or digit-count radio
' buttons, shapes the rows that fill the form-level DTAcc and DVAcc, after which grid columns are
' sized and the converted balances are totalled into three labels.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class AccStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the trial balance from scratch on every call, reading all filters straight from the
    ''' form's controls. When ClosingYear is True both detail layouts leave out accounts whose
    ''' AccTypeNo is 11, 13, 14 or 15; the summary and digit-count layouts do not use it.
    ''' </summary>
    Private Sub FillTrialBalance(Optional ByVal ClosingYear As Boolean = False)
        Dim DA As New SqlDataAdapter
        ' DTAcc is replaced before the query runs, so a failed fill leaves the form holding this
        ' empty table while DVAcc and the grid still point at the previous data.
        DTAcc = New DataTable

        ' fullString is the shared CTE prefix (vTrial1, the by-date rate CTE and vTrial2) that
        ' every layout starts with; str receives the finished command text.
        Dim str As String, fullString As String

        ' strWhere holds account-range conditions on the ChartAcc alias b and goes wherever a
        ' layout joins ChartAcc as b; strWhereD holds journal-line conditions on JnvDetails a and
        ' JnvTitle b and is spliced into both halves of vTrial1.
        Dim strWhere As String = ""
        Dim strWhereD As String = ""

        If rBtnFromDates.Checked Then
            ' Converting JnvDate through style 112 (yyyymmdd) and back drops the time of day, so a
            ' line posted in the afternoon of the @Date2 day still passes the <= test against the
            ' midnight value sent for @Date2.
            strWhereD = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked Then
            ' The year test uses the journal title date, not JnvYear; because b comes from a left
            ' join, lines without a matching title fail either date filter and drop out.
            strWhereD = "AND YEAR(b.JnvDate) = @Year "
        End If

        ' Skipped when the currency list is empty, even with rBtnCurrency checked, so no line is
        ' filtered by currency in that case.
        If rBtnCurrency.Checked AndAlso cboCurrency.Items.Count > 0 Then
            strWhereD &= "AND a.AmountCurr = @CurrencyNo "
        End If

        ' The type test is added to both halves of vTrial1, which already require TypeNo 1 and 2
        ' respectively, so with rBtnDebit checked the credit half returns no rows and with
        ' rBtnCredit checked the debit half returns none.
        If rBtnDebit.Checked Then
            strWhereD &= "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked Then
            strWhereD &= "AND a.TypeNo = 2 "
        End If

        If ckAccFromTo.Checked Then
            ' Account numbers compare as text. With From '11' and To '13' the range keeps '11',
            ' '125' and '1299', the LIKE keeps '13' and anything under it such as '1305', and '14'
            ' is left out.
            strWhere &= " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If

        ' Per-account, per-currency totals used when ckSum is off: Debit and Credit stay in the
        ' line's own currency while DebitLL and CreditLL go through CurrRate2, multiplied when the
        ' target @CurrNo is 1 and divided otherwise, a missing rate counting as 1. Each line is
        ' rounded to two places before summing, so a 100 debit at rate 1500 adds 150000.00 for
        ' target 1 and 0.07 for any other target. FROM and GROUP BY are appended when fullString
        ' is built.
        Const ACC_SUM2 As String = ",vTrial2 AS ( " & _
                            "    SELECT a.AccId, SUM(a.Debit) AS Debit, SUM(a.Credit) AS Credit, " & _
                            "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END))) AS DebitLL, " & _
                            "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END))) AS CreditLL, " & _
                            "           a.AmountCurr "

        ' Used when ckSum is on: every amount is converted to the target currency and grouping is
        ' by account only, so all of an account's currencies collapse into one row whose
        ' AmountCurr is reported as @CurrNo, and Debit equals DebitLL.
        Const ACC_SUMv2 As String = ",vTrial2 AS ( " & _
                                    "    SELECT a.AccId, " & _
                                    "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END) ) ) AS Debit, " & _
                                    "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END)) ) AS Credit, " & _
                                    "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END) ) ) AS DebitLL, " & _
                                    "           SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END)) ) AS CreditLL, " & _
                                    "           @CurrNo AS AmountCurr "

        Dim ACCSUM As String

        ACCSUM = ""
        ' Rate source joined into vTrial2: the ViewCurrToCurrRate database view by default, or the
        ' ViewCurrToCurrRateByDate CTE below in opening-balance mode.
        Dim strViewLL As String = "ViewCurrToCurrRate"
        ' The opening-balance layout needs every year up to @Year, split by year, so DateYear is
        ' added to vTrial2's select and grouping and the journal filters are cleared. Clearing
        ' strWhereD also drops the currency and debit/credit filters in this mode.
        If ckBxWithOldBalance.Checked And rbtnYear.Checked And rbtnDetails.Checked Then
            ACCSUM = ", a.DateYear "
            strWhereD = ""
            strViewLL = "ViewCurrToCurrRateByDate"
        End If
        ' For each pair of currencies, takes each currency's rate row on its latest day in a year
        ' from 1901 to @Year; both sides carry IdNo 1, so the join pairs every currency with every
        ' other. When the target currency b is 1 the rate is the account currency's own rate;
        ' otherwise it is the target rate over the account-currency rate rounded to two places, so
        ' 1500 over 1 gives 1500.00. The CTE is always emitted, so @Year must be sent even in
        ' date-range mode.
        Dim strViewRate As String = " ,ViewCurrToCurrRateByDate AS ( " & _
                                    "SELECT b.CurrNo, b.CurrSymb, a.CurrNo AS CurrNo2, a.CurrSymb AS CurrSymb2, a.DateRate, " & _
                                    "       (CASE WHEN b.CurrNo = 1 THEN a.LowRate  ELSE CONVERT(decimal(18,2),COALESCE(b.LowRate, 1.00)/COALESCE(a.LowRate, 1.00)) END) AS LowRate2, " & _
                                    "       (CASE WHEN b.CurrNo = 1 THEN a.HighRate ELSE CONVERT(decimal(18,2),COALESCE(b.HighRate,1.00)/COALESCE(a.HighRate,1.00)) END) AS HighRate2, " & _
                                    "       (CASE WHEN b.CurrNo = 1 THEN a.CurrRate ELSE CONVERT(decimal(18,2),COALESCE(b.CurrRate,1.00)/COALESCE(a.CurrRate,1.00)) END) AS CurrRate2 " & _
                                    "FROM (SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " & _
                                    "      FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " & _
                                    "                               FROM Rates " & _
                                    "                               WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year " & _
                                    "                               GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " & _
                                    "                   LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                                    "             GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) a LEFT OUTER JOIN " & _
                                    "     (SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " & _
                                    "      FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " & _
                                    "                               FROM Rates " & _
                                    "                               WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year " & _
                                    "                               GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " & _
                                    "                   LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                                    "      GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) b " & _
                                    "  ON a.IdNo = b.IdNo WHERE a.CurrRate IS NOT NULL) "

        ' vTrial1 puts each journal line's amount in Debit (TypeNo 1) or Credit (TypeNo 2) with
        ' zero in the other column, carrying the line currency and the title year; lines of any
        ' other TypeNo never appear.
        Dim strForRbtn As String = "WITH vTrial1 AS ( " & _
                                    "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, YEAR(b.JnvDate) AS DateYear " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 1 " & strWhereD & " " & _
                                     "  UNION ALL " & _
                                    "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, YEAR(b.JnvDate) AS DateYear " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 2 " & strWhereD & ") " & _
                                    " " & _
                                    " " & strViewRate & " "

        ' Both vTrial2 forms join vTrial1 to the rate source restricted to the target @CurrNo on
        ' the line currency, so a line whose currency has no rate row keeps CurrRate2 null and
        ' converts at 1.
        fullString = strForRbtn & IIf(Not ckSum.Checked, _
                                      ACC_SUM2 & ACCSUM & "     FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & strViewLL & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2     GROUP BY a.AccId, a.AmountCurr" & ACCSUM & ")   ", _
                                      ACC_SUMv2 & ACCSUM & "     FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & strViewLL & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2     GROUP BY a.AccId " & ACCSUM & ")   ") & " "

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' Timeout is in seconds, raised from the SqlCommand default of 30.
                .CommandTimeout = 500
                .Connection = objConn

                ' Every layout returns the same named columns (AccId, Account, Debit, Credit,
                ' BalanceDebit, BalanceCredit, Curr, DebitLL, CreditLL, Currency) that the grid
                ' code below looks up by name.
                If rbtnDetails.Checked Then
                    'New 2012_12_14
                    If ckBxWithOldBalance.Checked And rbtnYear.Checked Then
                        ' Opening-balance layout: v1 nets all years before @Year per account and
                        ' currency into one debit or credit, v2 holds the movements of @Year, and
                        ' v3 full-joins them so accounts with only an opening balance or only
                        ' current activity still show. The final select nets again: opening debit
                        ' 300 with year debits 100 and credits 500 gives 400 against 500, shown as
                        ' BalanceCredit 100. Years after @Year are ignored.
                        .CommandText = fullString & " " & _
                                      ",v1 AS ( " & _
                                      "SELECT a.AccId, a.AmountCurr, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                      "       a.Debit, a.Credit, " & _
                                      "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                      "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " & _
                                      "       d.CurrSymb2 AS Curr, " & _
                                      "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " & _
                                      "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " & _
                                      "       d.CurrSymb AS Currency " & _
                                      "FROM (SELECT AccId, AmountCurr, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(DebitLL) AS DebitLL, SUM(CreditLL) AS CreditLL FROM vTrial2 WHERE DateYear < @Year GROUP BY AccId, AmountCurr) a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                      "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRateByDate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " & _
                                      "WHERE a.AccId Is Not NULL " & strWhere & " " & IIf(ClosingYear, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & ") " & _
                                      " " & _
                                      ",v2 AS ( " & _
                                      "SELECT a.AccId, a.AmountCurr, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                      "       a.Debit, a.Credit, " & _
                                      "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                      "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " & _
                                      "       d.CurrSymb2 AS Curr, " & _
                                      "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " & _
                                      "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " & _
                                      "       d.CurrSymb AS Currency " & _
                                      "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                      "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRateByDate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " & _
                                      "WHERE a.AccId Is Not NULL AND a.DateYear = @Year " & strWhere & " " & IIf(ClosingYear, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & ") " & _
                                      " " & _
                                      " ,v3 AS ( " & _
                                      "SELECT COALESCE(a.AccId, b.AccId) AS AccId, COALESCE(a.Account, b.Account) AS Account, " & _
                                      "       COALESCE(a.BalanceDebit,0.00) AS ODebit, COALESCE(a.BalanceCredit,0.00) AS OCredit, " & _
                                      "       COALESCE(b.Debit,0.00) AS Debit, COALESCE(b.Credit,0.00) AS Credit, " & _
                                      "       COALESCE(a.BalanceDebit,0.00)+COALESCE(b.Debit,0.00) AS BalanceDebit, " & _
                                      "       COALESCE(a.BalanceCredit,0.00)+COALESCE(b.Credit,0.00) AS BalanceCredit, " & _
                                      "       COALESCE(a.Curr,b.Curr) AS Curr, " & _
                                      "       COALESCE(a.DebitLL,0.00)+COALESCE(b.DebitLL,0.00) AS DebitLL, " & _
                                      "       COALESCE(a.CreditLL,0.00)+COALESCE(b.CreditLL,0.00) AS CreditLL, " & _
                                      "       COALESCE(a.Currency,b.Currency) AS Currency " & _
                                      "FROM v1 a FULL OUTER JOIN v2 b ON a.AccId = b.AccId AND a.AmountCurr = b.AmountCurr) " & _
                                      " " & _
                                      "SELECT AccId, Account, ODebit, OCredit, Debit, Credit, " & _
                                      "       (CASE WHEN (BalanceDebit-BalanceCredit) >= 0 THEN (BalanceDebit-BalanceCredit) ELSE 0.00 END) AS BalanceDebit, " & _
                                      "       (CASE WHEN (BalanceDebit-BalanceCredit) < 0 THEN ABS(BalanceDebit-BalanceCredit) ELSE 0.00 END) AS BalanceCredit, " & _
                                      "       Curr " & _
                                      "       ,(CASE WHEN (DebitLL-CreditLL) >= 0 THEN (DebitLL-CreditLL) ELSE 0.00 END) AS DebitLL, " & _
                                      "       (CASE WHEN (DebitLL-CreditLL) < 0 THEN ABS(DebitLL-CreditLL) ELSE 0.00 END) AS CreditLL, " & _
                                      "       Currency " & _
                                      "FROM v3 " & _
                                      "ORDER BY Account "
                        'New 2012_12_14
                    Else
                        ' Plain detail layout: one row per account and currency from vTrial2, each
                        ' pair netted so only one of BalanceDebit/BalanceCredit and one of
                        ' DebitLL/CreditLL is non-zero.
                        .CommandText = fullString & " " & _
                                        "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                        "       a.Debit, a.Credit, " & _
                                        "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                        "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " & _
                                        "       d.CurrSymb2 AS Curr, " & _
                                        "       (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS DebitLL, " & _
                                        "       (CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS CreditLL, " & _
                                        "       d.CurrSymb AS Currency " & _
                                        "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                        "               LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.AmountCurr = d.CurrNo2 " & _
                                        "WHERE a.AccId Is Not NULL " & strWhere & " " & IIf(ClosingYear, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & " " & _
                                        "ORDER BY Account, a.AmountCurr "
                    End If
                ElseIf rbtnSummary.Checked Then
                    ' Summary layout: accounts of AccTypeNo 2 or 6 roll up under the account named
                    ' by their SubAccNo, taking its id, number and name, while other accounts stay
                    ' one row each. A type-2 child with debit 100 and another under the same
                    ' parent with credit 30 become one parent row with BalanceDebit 70. Children
                    ' without a parent row keep their own id, and strWhere is tested against the
                    ' id each row ends up with.
                    .CommandText = fullString & " " & _
                                    ",vTrial3 AS ( " & _
                                    "    SELECT COALESCE(e.AccId, b.AccId) AS AccId, " & _
                                    "           (CASE WHEN e.AccId IS NOT NULL THEN e.AccNo+':' ELSE  dbo.fnGetAccNoTreeMap(b.AccId) END)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(COALESCE(e.AccName, b.AccName),'') AS 'Account', " & _
                                    "           a.Debit, a.Credit, " & _
                                    "           (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "           (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " & _
                                    vbTab & vbTab & "    c.CurrSymb AS Curr, " & _
                                    "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS DebitLL, " & _
                                    "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS CreditLL, " & _
                                    "           @CurrSymb AS Currency, b.AccTypeNo, COALESCE(e.AccNo, b.AccNo) AS AccNo, AmountCurr " & _
                                    "    FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "                   LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                                    "                   LEFT OUTER JOIN QuickAccConfig d ON b.AccTypeNo = d.InvTypeNo " & _
                                    "                   LEFT OUTER JOIN ChartAcc e ON b.SubAccNo = e.AccId " & _
                                    "    WHERE a.AccId Is Not NULL AND b.AccTypeNo IN (2,6))  " & _
                                    ",vTrial4 AS ( " & _
                                    " SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                    "       a.Debit, a.Credit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, c.CurrSymb AS Curr, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS DebitLL, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL))) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL))) ELSE 0.00 END) AS CreditLL, " & _
                                    "       @CurrSymb AS Currency FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "               LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo WHERE a.AccId Is Not NULL AND b.AccTypeNo NOT IN (2,6)  UNION ALL " & _
                                    "SELECT AccId, Account, SUM(Debit) AS Debit, SUM(Credit) AS Credit, " & _
                                    "       (CASE WHEN (SUM(Debit)-SUM(Credit)) >= 0 THEN (SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (SUM(Debit)-SUM(Credit)) < 0 THEN ABS(SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceCredit, " & _
                                    vbTab & "   Curr, " & _
                                    "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) >= 0 THEN (SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS DebitLL, " & _
                                    "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) < 0 THEN ABS(SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS CreditLL, " & _
                                    vbTab & "   Currency FROM vTrial3 GROUP BY AccId, Account, Curr, Currency, AccTypeNo, AccNo, AmountCurr) " & _
                                    " " & _
                                    "SELECT a.* FROM vTrial4 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId WHERE a.AccId Is Not NULL " & strWhere & " ORDER BY Account "
                ElseIf rbtnNumberOfDigits.Checked Then
                    ' Digit-count layout: accounts are grouped under the first @AccDigitNo
                    ' characters of their number and named after the chart account with exactly
                    ' that number, so with 2 digits '1101' and '1102' both land on '11'; with no
                    ' such account the label is just the prefix and a colon. Rows get AccId 0, and
                    ' DebitLL and CreditLL are computed after grouping, a zero rate being replaced
                    ' by 1.
                    .CommandText = fullString & " " & _
                                    ",vTrial3 AS ( " & _
                                    vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT a.AccId, c.AccName, a.Debit AS BalanceDebit, a.Credit AS BalanceCredit, " & _
                                    "                           a.AmountCurr, SUBSTRING(b.AccNo,1,@AccDigitNo) AS NewAccNo " & _
                                    vbTab & vbTab & vbTab & vbTab & vbTab & "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN ChartAcc c ON COALESCE(SUBSTRING(b.AccNo,1,@AccDigitNo),0) = COALESCE(c.AccNo,0) " & _
                                    "                   WHERE a.AccId IS NOT NULL " & strWhere & ") " & _
                                    ",vTrial4 AS ( " & _
                                    "SELECT 0 AS AccId, COALESCE(LTRIM(STR(NewAccNo))+':'+AccName,NewAccNo)+':' AS Account, SUM(BalanceDebit) AS Debit, SUM(BalanceCredit) AS Credit, " & _
                                    "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) >= 0 THEN (SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) < 0 THEN ABS(SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceCredit, " & _
                                    "       b.CurrSymb2 AS Curr, b.CurrRate2 FROM vTrial3 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 GROUP BY AccName, AmountCurr, CurrSymb2, NewAccNo, b.CurrRate2) " & _
                                    " " & _
                                    "SELECT AccId, Account, Debit, Credit, BalanceDebit, BalanceCredit, Curr, " & _
                                    "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceDebit*COALESCE(CurrRate2,1) ELSE (BalanceDebit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS DebitLL, " & _
                                    "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceCredit*COALESCE(CurrRate2,1) ELSE (BalanceCredit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS CreditLL, " & _
                                    "       @CurrSymb AS Currency FROM vTrial4 WHERE AccId IS NOT NULL ORDER BY Account "
                End If

                ' Every parameter is sent whatever the mode, so each control must hold a
                ' convertible value. Non-numeric text in txtRate is sent as 0.
                With .Parameters
                    ' Only the Date parts are sent, matching the day-truncated JnvDate comparison.
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, cboCurrency.SelectedValue, 0))
                    .AddWithValue("@Rate", If(IsNumeric(txtRate.Text), CType(txtRate.Text, Decimal), 0D))
                    ' A target of 1 selects the multiplying branch of every conversion in the
                    ' query.
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@CurrSymb", cboCurr.Text)
                    .AddWithValue("@AccDigitNo", Convert.ToInt32(nupAccDigitNo.Value)) '08/12/2006
                    .AddWithValue("@FromAccNo", txtFromAcc.Text)
                    .AddWithValue("@ToAccNo", txtToAcc.Text)
                    .AddWithValue("@Year", nupYear.Value)
                End With
                str = .CommandText
            End With

            Try
                ' Fill opens objConn if it is closed and returns it to that state. Only
                ' SqlException is caught; after the message the method leaves before the grid,
                ' totals and buttons are touched, so they keep showing the previous result.
                .Fill(DTAcc)
                DVAcc = New DataView(DTAcc)
            Catch Ex As SqlException
                MsgBox(Ex.Message)
                Exit Sub
            End Try
        End With

        Dim w As Integer
        Dim i As Integer

        With grd
            ' Clearing the source before binding the new view drops the previous layout's columns,
            ' since the column set differs by layout.
            .DataSource = Nothing
            .DataSource = DVAcc

            ' w is the width left for Account: 20 is held back, each fixed column subtracts its
            ' width, and Account takes the rest with a floor of 120. In a 1000-wide grid, six
            ' money columns at 95 and two currency columns at 40 leave 980 - 570 - 80 = 330; the
            ' two opening columns cut it to 140.
            w = .Width - 20

            .Columns("AccId").Visible = False

            ' The opening columns exist only in the opening-balance layout, so they are tested
            ' for; the columns below come from every layout and are addressed directly.
            If .Columns.Contains("ODebit") Then
                With .Columns("ODebit")
                    .HeaderText = "Opening Debit "
                    .Width = 95
                    w = w - 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("OCredit") Then
                With .Columns("OCredit")
                    .HeaderText = "Opening Credit "
                    .Width = 95
                    w = w - 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            With .Columns("DebitLL")
                ' The converted columns take the target currency name from cboCurr's display text.
                .HeaderText = "Balance Debit " & cboCurr.Text
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("CreditLL")
                .HeaderText = "Balance Credit " & cboCurr.Text
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Debit")
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Credit")
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("BalanceDebit")
                .HeaderText = "Balance Debit"
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("BalanceCredit")
                .HeaderText = "Balance Credit"
                .Width = 95
                w = w - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' With ckSum on every row is already in the target currency, so the line-currency
            ' column is hidden and its width is not subtracted.
            If ckSum.Checked Then
                .Columns("Curr").Visible = False
            Else
                .Columns("Curr").Visible = True
                .Columns("Curr").Width = 40
                w = w - 40
            End If

            ' Currency holds the target symbol: from the rate source in the detail layouts and
            ' from @CurrSymb in the others.
            .Columns("Currency").Width = 40
            w = w - 40

            If w < 120 Then
                w = 120
            End If

            .Columns("Account").Width = w
        End With

        Dim sumTo2 As Decimal
        Dim sumFrom2 As Decimal
        sumTo2 = 0
        sumFrom2 = 0
        ' Totals come from DTAcc rather than the grid, covering every returned row in the target
        ' currency. Each row has only one of DebitLL or CreditLL non-zero, so totals of 500 and
        ' 320 show a balance of 180.
        For i = 0 To DTAcc.Rows.Count - 1
            sumTo2 = sumTo2 + DTAcc.Rows(i).Item("DebitLL")
            sumFrom2 = sumFrom2 + DTAcc.Rows(i).Item("CreditLL")
        Next

        lblTotalDebit.Text = "Total Debit: " & sumTo2.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & sumFrom2.ToString("n2")
        lblTotalBalance.Text = "Balance: " & (sumTo2 - sumFrom2).ToString("n2")

        ' Print and export are enabled only while the grid shows rows.
        If grd.RowCount = 0 Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If
    End Sub
End Class
