' Builds and runs a trial-balance query against the journal tables, binds the result to the grid,
' and shows debit, credit and balance totals. A single method turns the form's option controls
' into SQL fragments and splices them into a chain of common table expressions. The chain splits
' journal lines into debit and credit, converts them to the currency picked in cboCurr using the
' latest rates, and sums them per account. The query then returns one of several result shapes:
' plain, summed into one currency, opening balance plus current year, or exchange differences. The
' result lands in the shared DTAcc and DVAcc fields, and the grid layout and totals are built from
' whichever columns came back.
Imports System.Data
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

#Region " Fill TrialBalance Debit N Credit for new years..."

    ''' <summary>
    ''' ClosingYear only adds an account-type filter that drops accounts whose AccTypeNo is 11, 13,
    ''' 14 or 15; the other options are read straight from the form controls.
    ''' </summary>
    Private Sub FillTrialBalanceNEWWWWW(Optional ByVal ClosingYear As Boolean = False)
        Dim DAAcc As New Data.SqlClient.SqlDataAdapter
        ' DTAcc is replaced before the query runs, so it is empty until Fill succeeds.
        DTAcc = New DataTable

        ' sDates holds filters on vTrial1 rows and sAccTree holds filters on ChartAcc rows; both
        ' start empty so an unchecked option adds nothing.
        Dim sDates As String = ""
        Dim sAccTree As String = ""
        Dim sOldBalance1, sOldBalance2, sOldBalance3, sField1 As String
        If rBtnFromDates.Checked = True Then
            ' Style 112 renders the date as yyyymmdd, and casting back to DateTime drops the time
            ' of day. An entry on @Date2 at 15:30 therefore still passes the <= @Date2 test.
            sDates = " AND CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) >= @Date1 " & _
                     " AND CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            sDates = " AND a.DateYear = @Year "
        End If

        ' The currency filter is added only when cboCurrency has items, matching the 0 fallback
        ' given to @CurrencyNo below.
        If rBtnCurrency.Checked = True AndAlso cboCurrency.Items.Count > 0 Then
            sDates &= "AND a.AmountCurr = @CurrencyNo "
        End If

        If rBtnDebit.Checked = True Then
            sDates &= "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked = True Then
            sDates &= "AND a.TypeNo = 2 "
        End If

        Dim DebitTotal As Decimal
        Dim CreditTotal As Decimal
        Dim AccCharsNo As Integer = 2
        If ckAccFromTo.Checked = True Then
            ' String comparison on AccNo: with From "1" and To "13", "12" passes the range, "1305"
            ' passes through the LIKE prefix, and "14" is excluded.
            sAccTree &= " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If

        If ClosingYear = True Then
            sAccTree &= " AND b.AccTypeNo NOT IN (11,13,14,15) "
        End If

        If nupAccDigitNo.Enabled = True Then
            ' Keeps only accounts whose number is no longer than @AccDigitNo characters. With 3
            ' digits, "120" stays, while "1201" is cut to "120", no longer equals itself, and is
            ' dropped.
            sAccTree &= " AND COALESCE(SUBSTRING(b.AccNo,1,@AccDigitNo),0) = COALESCE(b.AccNo,0) "
        End If

        sOldBalance1 = ""
        sField1 = "ViewCurrToCurrRate"
        ' sField1 names the CTE the later joins read rates from, so it must match a CTE defined in
        ' sView.
        sField1 = "ViewCurrToCurrRateByDate"
        sOldBalance2 = ""
        sOldBalance3 = ""

        ' Opening-balance mode needs every year, so the date filter is cleared. DateYear is added
        ' to the select and group lists so that vTrial3 keeps one row per year, which v1 and v2
        ' later split.
        If ckBxWithOldBalance.Checked = True And rbtnYear.Checked = True Then
            sOldBalance1 = ", a.DateYear "
            sDates = ""
        End If

        ' With ckSum, every transaction currency collapses into the selected @CurrNo, so there is
        ' no per-currency grouping. Otherwise rows are grouped and labelled by each line's own
        ' AmountCurr.
        If ckSum.Checked = True Then
            sOldBalance2 = " ,@CurrNo AS CurrNo2, @CurrSymb AS CurrSymb2 "
            sOldBalance3 = " "
        Else
            sOldBalance2 = " ,a.AmountCurr AS CurrNo2, b.CurrSymb2 "
            sOldBalance3 = " ,a.AmountCurr, b.CurrSymb2 "
        End If

        '****************************************************************************************************
        Dim sView As String
        ' For each currency the rate row at its latest day up to the end of @Year is taken. The
        ' constant IdNo of 1 pairs every currency (a) with every currency (b). When b is currency
        ' 1, a's own rate is used. Otherwise b's rate is divided by a's and rounded to two
        ' decimals, with missing rates taken as 1.
        sView = " ,ViewCurrToCurrRateByDate AS ( " _
                & "SELECT b.CurrNo, b.CurrSymb, a.CurrNo AS CurrNo2, a.CurrSymb AS CurrSymb2, a.DateRate, " & _
                        "(CASE WHEN b.CurrNo = 1 THEN a.LowRate  ELSE CONVERT(decimal(18,2),COALESCE(b.LowRate, 1.00)/COALESCE(a.LowRate, 1.00)) END) AS LowRate2, " & _
                        "(CASE WHEN b.CurrNo = 1 THEN a.HighRate ELSE CONVERT(decimal(18,2),COALESCE(b.HighRate,1.00)/COALESCE(a.HighRate,1.00)) END) AS HighRate2, " & _
                        "(CASE WHEN b.CurrNo = 1 THEN a.CurrRate ELSE CONVERT(decimal(18,2),COALESCE(b.CurrRate,1.00)/COALESCE(a.CurrRate,1.00)) END) AS CurrRate2 " & _
                "FROM (SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " & _
                       "FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " & _
                                               "FROM Rates " & _
                                               "WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year" & _
                                               " GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " & _
                                   "LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                             "GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) a LEFT OUTER JOIN  " & _
                             "(SELECT 1 AS IdNo, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate, MAX(a.DateRate) AS DateRate " & _
                       "FROM Rates a INNER JOIN (SELECT CurrNo, MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate " & _
                                               "FROM Rates " & _
                                               "WHERE YEAR(DateRate) > 1900 AND YEAR(DateRate) <= @Year" & _
                                               " GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate " & _
                                   "LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                             "GROUP BY a.Id, a.CurrNo, c.CurrSymb, a.LowRate, a.HighRate, a.CurrRate) b " & _
                            "ON a.IdNo = b.IdNo " & _
                "WHERE a.CurrRate IS NOT NULL) "
        'End of ViewCurrToCurrRateByDate ****************************************************************************

        Dim sSql As String
        ' vTrial1 turns each journal line into a Debit or a Credit column by TypeNo, so that later
        ' sums can add both columns without testing the type again.
        sSql = "WITH vTrial1 AS ( " & _
                 "SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
                 "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                 "WHERE a.TypeNo = 1 " & _
               "UNION ALL " & _
                 "SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
                 "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                 "WHERE a.TypeNo = 2 " & _
               ") " & _
              "  " & _
              sView & _
              "  ,vTrial2 AS ( " & _
                  "SELECT a.AccId, SUM(a.Debit) AS Debit, SUM(a.Credit) AS Credit, " & _
                         "SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1)) ELSE (a.Debit/COALESCE(b.CurrRate2,1)) END))) AS DebitLL, " & _
                         "SUM(CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1)) ELSE (a.Credit/COALESCE(b.CurrRate2,1)) END))) AS CreditLL, " & _
                         "b.CurrNo, b.CurrSymb " & sOldBalance2 & _
                        " " & sOldBalance1 & _
                  "    FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & sField1 & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " & _
                  "    WHERE a.AccId IS NOT NULL " & sDates & _
                    "GROUP BY a.AccId, b.CurrNo, b.CurrSymb " & sOldBalance3 & _
                        " " & sOldBalance1 & _
                  ") " & _
                   "  ,vTrial3 AS ( " & _
                  "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.CurrNo2)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                         "a.Debit, a.Credit, " & _
                         "(CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BDebit, " & _
                         "(CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BCredit, " & _
                         "a.CurrSymb2 AS Curr, " & _
                         "a.DebitLL, a.CreditLL, " & _
                         "(CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS BDebitLL, " & _
                         "(CASE WHEN (a.DebitLL-a.CreditLL) < 0 THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS BCreditLL, " & _
                         "a.CurrSymb AS Currency, a.CurrNo, a.CurrNo2, b.AccNo, b.AccName, b.SubAccMap " & sOldBalance1 & _
                  " FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId WHERE a.AccId Is Not NULL " & sAccTree & _
                   ") "

        DAAcc.SelectCommand = New SqlCommand
        With DAAcc.SelectCommand()
            .CommandTimeout = 500
            .Connection = AlvetraClass.objConn

            ' Opening-balance mode: v1 holds years before @Year as the opening figures, v2 holds
            ' @Year itself, and v3 full-joins them so an account that appears in only one of the
            ' two still shows.
            If ckBxWithOldBalance.Checked = True And rbtnYear.Checked = True Then
                If ckSum.Checked = True Then
                    ' Summed mode adds prior-year BDebitLL and BCreditLL separately, then adds the
                    ' current year's movements and nets the result once. Prior 200/50 with current
                    ' 100/400 gives 300/450 and a final BCreditLL of 150.
                    .CommandText = sSql & ",v1 AS ( " & _
                     "SELECT AccId, Account, SUM(BDebitLL) BDebitLL, SUM(BCreditLL) AS BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3 " & _
                         "WHERE DateYear < @Year GROUP BY AccId, Account, Currency, AccNo, AccName, SubAccMap " & _
                        ") " & _
                  " ,v2 AS ( " & _
                      "SELECT AccId, Account, DebitLL, CreditLL, Curr, BDebitLL, BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3  " & _
                         "WHERE DateYear = @Year" & _
                                   ") " & _
                  " ,v3 AS ( " & _
                               "SELECT COALESCE(a.AccId, b.AccId) AS AccId, COALESCE(a.Account, b.Account) AS Account, " & _
                                       "COALESCE(a.BDebitLL,0.00) AS ODebit, COALESCE(a.BCreditLL,0.00) AS OCredit, " & _
                                       "COALESCE(b.DebitLL,0.00) AS Debit, COALESCE(b.CreditLL,0.00) AS Credit, " & _
                                       "COALESCE(a.BDebitLL,0.00)+COALESCE(b.DebitLL,0.00) AS DebitLL, " & _
                                       "COALESCE(a.BCreditLL,0.00)+COALESCE(b.CreditLL,0.00) AS CreditLL, " & _
                                       "COALESCE(a.Currency,b.Currency) AS Currency, " & _
                                       "COALESCE(a.AccNo,b.AccNo) AS AccNo, " & _
                                       "COALESCE(a.AccName,b.AccName) AS AccName, " & _
                                     "COALESCE(a.SubAccMap,b.SubAccMap) AS SubAccMap " & _
                               "FROM v1 a FULL OUTER JOIN v2 b " & _
                                 "ON a.AccId = b.AccId" & _
                   ") " & _
                 " SELECT AccId, Account, ODebit, OCredit, Debit, Credit, " & _
                       "(CASE WHEN (DebitLL-CreditLL) >= 0 THEN (DebitLL-CreditLL) ELSE 0.00 END) AS BDebitLL, " & _
                       "(CASE WHEN (DebitLL-CreditLL) < 0 THEN ABS(DebitLL-CreditLL) ELSE 0.00 END) AS BCreditLL, " & _
                       "Currency, AccNo, AccName, SubAccMap FROM v3 " & _
                "ORDER BY Account "
                Else
                    ' Per-currency mode nets prior years in the row's own currency before the
                    ' current year is added. The join uses Account as well as AccId because
                    ' Account carries the currency number, so each currency keeps its own row.
                    .CommandText = sSql & ",v1 AS ( " & _
                     "SELECT AccId, Account, " & _
                         "(CASE WHEN (SUM(BDebit)-SUM(BCredit)) >= 0 THEN (SUM(BDebit)-SUM(BCredit)) ELSE 0.00 END) AS BDebit, " & _
                         "(CASE WHEN (SUM(BDebit)-SUM(BCredit)) < 0 THEN ABS(SUM(BDebit)-SUM(BCredit)) ELSE 0.00 END) AS BCredit," & _
                            "Curr, " & _
                        "SUM(BDebitLL) AS BDebitLL, SUM(BCreditLL) AS BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3 " & _
                         "WHERE DateYear < @Year GROUP BY AccId, Account, Curr, Currency, AccNo, AccName, SubAccMap " & _
                        ") " & _
                  " ,v2 AS ( " & _
                      "SELECT AccId, Account, Debit, Credit, Curr, BDebit, BCredit, BDebitLL, BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3 " & _
                         "WHERE DateYear = @Year" & _
                                   ") " & _
                  " ,v3 AS ( " & _
                               "SELECT COALESCE(a.AccId, b.AccId) AS AccId, COALESCE(a.Account, b.Account) AS Account, " & _
                                       "COALESCE(a.BDebit,0.00) AS ODebit, COALESCE(a.BCredit,0.00) AS OCredit, " & _
                                       "COALESCE(b.Debit,0.00) AS Debit, COALESCE(b.Credit,0.00) AS Credit, " & _
                                       "COALESCE(a.BDebit,0.00)+COALESCE(b.Debit,0.00) AS BDebit, " & _
                                       "COALESCE(a.BCredit,0.00)+COALESCE(b.Credit,0.00) AS BCredit, " & _
                                       "COALESCE(a.Curr, b.Curr) AS Curr, " & _
                                       "COALESCE(a.BDebitLL,0.00)+COALESCE(b.BDebitLL,0.00) AS DebitLL, " & _
                                       "COALESCE(a.BCreditLL,0.00)+COALESCE(b.BCreditLL,0.00) AS CreditLL, " & _
                                       "COALESCE(a.Currency,b.Currency) AS Currency, " & _
                                       "COALESCE(a.AccNo,b.AccNo) AS AccNo, " & _
                                       "COALESCE(a.AccName,b.AccName) AS AccName, " & _
                                     "COALESCE(a.SubAccMap,b.SubAccMap) AS SubAccMap " & _
                               "FROM v1 a FULL OUTER JOIN v2 b " & _
                                 "ON a.AccId = b.AccId AND a.Account = b.Account" & _
                   ") " & _
                   " SELECT AccId, Account, ODebit, OCredit, Debit, Credit, " & _
                       "(CASE WHEN (BDebit-BCredit) >= 0 THEN (BDebit-BCredit) ELSE 0.00 END) AS BDebit, " & _
                       "(CASE WHEN (BDebit-BCredit) < 0 THEN ABS(BDebit-BCredit) ELSE 0.00 END) AS BCredit, " & _
                       "Curr, " & _
                       "(CASE WHEN (DebitLL-CreditLL) >= 0 THEN (DebitLL-CreditLL) ELSE 0.00 END) AS BDebitLL, " & _
                       "(CASE WHEN (DebitLL-CreditLL) < 0 THEN ABS(DebitLL-CreditLL) ELSE 0.00 END) AS BCreditLL, " & _
                       "Currency, AccNo, AccName, SubAccMap FROM v3 " & _
                "ORDER BY Account "
                End If
            Else
                ' Without opening balances, vTrial3 is read directly. Summed mode renames the
                ' converted columns to Debit and Credit, so the grid code below finds the same
                ' names in every shape.
                If ckSum.Checked = True Then
                    .CommandText = sSql & "SELECT AccId, Account, DebitLL AS Debit, CreditLL AS Credit, BDebitLL, BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3 " & _
                                        "ORDER BY Account "
                Else
                    .CommandText = sSql & "SELECT AccId, Account, Debit, Credit, BDebit, BCredit, Curr, BDebitLL, BCreditLL, Currency, AccNo, AccName, SubAccMap FROM vTrial3 " & _
                                        "ORDER BY Account, CurrNo2 "
                End If

                ' This replaces whatever CommandText was chosen above, ckSum included, but it
                ' reuses the same sView, sField1 and sDates fragments.
                If ckDifferenceOfExchange.Checked = True Then
                    ' For each line, the difference is the stored Exchange value for its side
                    ' minus the amount times CurrRate2. Lines with no matching rate give NULL,
                    ' which SUM skips. Only accounts with a non-zero net difference are returned;
                    ' a negative net goes to BDebitLL and a positive one to BCreditLL.
                    .CommandText = "WITH vTrial1 AS ( " & _
                     "SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
                     "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                     "WHERE a.TypeNo = 1 " & _
                   "UNION ALL " & _
                     "SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
                     "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                     "WHERE a.TypeNo = 2 " & _
                   ") " & _
                  "  " & _
                  sView & _
                  "  ,vDiff1 AS ( " & _
                     "SELECT a.AccId, a.Debit, a.Credit, a.Rate, a.AmountCurr, a.TypeNo, a.JnvDate, a.DateYear, " & _
                            "b.CurrRate2, (a.Debit*b.CurrRate2) AS DebitLL, " & _
                            "(a.Credit*b.CurrRate2) AS CreditLL, " & _
                            "(CASE WHEN a.TypeNo = 1 THEN a.Exchange ELSE 0.00 END)-(a.Debit*b.CurrRate2) AS DebitDiff, " & _
                            "(CASE WHEN a.TypeNo = 2 THEN a.Exchange ELSE 0.00 END)-(a.Credit*b.CurrRate2) AS CreditDiff " & _
                     "FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & sField1 & " WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " & _
                     "WHERE a.AccId IS NOT NULL " & sDates & _
                     ") " & _
                    "            ,vDiff2 AS ( " & _
                    "SELECT a.AccId, SUM(DebitDiff) AS DebitDiff, SUM(CreditDiff) AS CreditDiff, " & _
                    "      (SUM(DebitDiff)-SUM(CreditDiff)) AS TotDiff " & _
                    "  FROM vDiff1 a GROUP BY a.AccId) " & _
                    " SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(@CurrNo)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                "DebitDiff AS Debit, CreditDiff AS Credit, " & _
                                "(CASE WHEN (DebitDiff-CreditDiff) < 0  THEN ABS(DebitDiff-CreditDiff) ELSE 0.00 END) AS BDebitLL, " & _
                                "(CASE WHEN (DebitDiff-CreditDiff) >= 0 THEN    (DebitDiff-CreditDiff) ELSE 0.00 END) AS BCreditLL, " & _
                                "@CurrSymb AS Currency, b.AccNo, b.AccName, SubAccMap " & _
                        "FROM vDiff2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                        " WHERE (DebitDiff-CreditDiff) <> 0 " & _
                        "ORDER BY Account "
                End If
            End If

            ' Every parameter is added whatever the chosen mode, so the query text can reference
            ' any of them. If txtRate does not hold a number, @Rate is passed as NULL.
            With .Parameters
                .AddWithValue("@Date1", Me.DateTimePicker1.Value.Date)
                .AddWithValue("@Date2", Me.DateTimePicker2.Value.Date)
                ' IIf evaluates both branches, but reading SelectedValue on an empty combo does
                ' not throw, so the 0 fallback is reached safely.
                .AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, Me.cboCurrency.SelectedValue, 0))
                .AddWithValue("@Rate", If(IsNumeric(Me.txtRate.Text), CObj(CDec(Me.txtRate.Text)), DBNull.Value))
                .AddWithValue("@CurrNo", Me.cboCurr.SelectedValue)
                .AddWithValue("@CurrSymb", Me.cboCurr.Text)
                .AddWithValue("@AccDigitNo", Convert.ToInt32(Me.nupAccDigitNo.Value))
                .AddWithValue("@FromAccNo", Me.txtFromAcc.Text)
                .AddWithValue("@ToAccNo", Me.txtToAcc.Text)
                ' @Year also bounds the rate lookup in sView, so it applies even in date-range
                ' mode.
                .AddWithValue("@Year", Me.nupYear.Value)
            End With

            sSql = .CommandText
        End With

        ' Only a SqlException is caught. It shows the message and leaves the grid on its previous
        ' DVAcc, even though DTAcc has already been replaced. Other exceptions propagate to the
        ' caller.
        Try
            DAAcc.Fill(DTAcc)
            DVAcc = New DataView(DTAcc)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        DAAcc = Nothing

        '*******************************************************************************************************************************
        Dim GTW As Integer
        With Me.grd
            ' Clearing DataSource first makes the grid regenerate its columns, which matters
            ' because the column set differs from one mode to another.
            .DataSource = Nothing
            .DataSource = DVAcc
            ' GTW starts as the grid width minus 20, and each fixed column subtracts its width.
            ' Whatever remains goes to Account, with a minimum of 120. A 1000 grid with six 95
            ' columns and two 40 columns leaves 330.
            GTW = .Width - 20

            .Columns.Item("AccId").Visible = False

            With .Columns
                ' ODebit, OCredit, BDebit, BCredit and Curr exist only in some shapes, so they are
                ' checked first. BDebitLL, BCreditLL, Debit, Credit and Currency are returned by
                ' every query above, so they are read directly.
                If .Contains("ODebit") = True Then
                    With .Item("ODebit")
                        .HeaderText = "Opening Debit "
                        .Width = 95
                        GTW -= 95
                        .DefaultCellStyle.ForeColor = Color.Blue
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                End If

                If .Contains("OCredit") = True Then
                    With .Item("OCredit")
                        .HeaderText = "Opening Credit "
                        .Width = 95
                        GTW -= 95
                        .DefaultCellStyle.ForeColor = Color.Red
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                End If

                With .Item("BDebitLL")
                    .HeaderText = "Balance Debit " & cboCurr.Text
                    .Width = 95
                    GTW -= 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Item("BCreditLL")
                    .HeaderText = "Balance Credit " & cboCurr.Text
                    .Width = 95
                    GTW -= 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Item("Debit")
                    .Width = 95
                    GTW -= 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Item("Credit")
                    .Width = 95
                    GTW -= 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                If .Contains("BDebit") = True Then
                    With .Item("BDebit")
                        .HeaderText = "Balance Debit"
                        .Width = 95
                        GTW -= 95
                        .DefaultCellStyle.ForeColor = Color.Blue
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                End If

                If .Contains("BCredit") = True Then
                    With .Item("BCredit")
                        .HeaderText = "Balance Credit"
                        .Width = 95
                        GTW -= 95
                        .DefaultCellStyle.ForeColor = Color.Red
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                End If

                If .Contains("Curr") = True Then
                    .Item("Curr").Width = 40
                    GTW -= 40
                End If
                .Item("Currency").Width = 40
                GTW -= 40
            End With

            ' The minimum keeps Account readable when many fixed columns already fill a narrow
            ' grid.
            If GTW < 120 Then GTW = 120
            .Columns.Item("Account").Width = GTW
            ' These columns stay in DTAcc for other code and are only hidden from view.
            .Columns.Item("AccNo").Visible = False
            .Columns.Item("AccName").Visible = False
            .Columns.Item("SubAccMap").Visible = False
        End With

        '*******************************************************************************************************************************
        DebitTotal = 0.00
        CreditTotal = 0.00
        ' Totals always use the converted BDebitLL and BCreditLL columns, which every query shape
        ' returns. Each row feeds only one side, so Balance is simply their difference.
        For Idx As Integer = 0 To DTAcc.Rows.Count - 1
            DebitTotal += DTAcc.Rows(Idx).Item("BDebitLL")
            CreditTotal += DTAcc.Rows(Idx).Item("BCreditLL")
        Next

        Me.lblTotalDebit.Text = "Total Debit: " & DebitTotal.ToString("n2")
        Me.lblTotalCredit.Text = "Total Credit: " & CreditTotal.ToString("n2")
        Me.lblTotalBalance.Text = "Balance: " & (DebitTotal - CreditTotal).ToString("n2")

        ' Print and export are enabled only when the query returned at least one row.
        If grd.RowCount = 0 Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If
    End Sub
#End Region

End Class
