' Builds one of three trial-balance SQL queries, runs it, shows the result in the grid and sums
' the converted balances into the total labels. Which query runs depends on the report radio
' buttons. Filter fragments for dates, year, currency, entry type and account range are first
' built as text and spliced into the chosen query; the user's values travel as SQL parameters. The
' method replaces the form's DTAcc and DVAcc, binds the view to grd, and formats the columns by
' name, so every query text must return the same ten column names.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Fill Data Functions"
    ''' <summary>
    ''' ClosingYear only changes the Details query, where it drops accounts whose AccTypeNo is 11,
    ''' 13, 14 or 15. One of the three report buttons (details, summary, number of digits) must be
    ''' checked, because each of them supplies the whole command text.
    ''' </summary>
    Private Sub FillTrialBalanceee(Optional ByVal ClosingYear As Boolean = False)
        Dim SDAMain As New SqlDataAdapter
        DTAcc = New DataTable
        Dim mStrWhere As String = ""
        Dim mStrHaving As String = ""

        ' Converting JnvDate with style 112 and back to DateTime removes the time of day. Both
        ' bounds are inclusive, so an entry stamped late on the day of @Date2 still compares as
        ' that day's midnight and matches. In this fragment, b is the JnvTitle join inside
        ' vTrial1.
        If (rBtnFromDates.Checked) Then
            mStrWhere = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf (rbtnYear.Checked) Then
            ' If neither the date-range button nor the year button is checked, no date filter is
            ' added and every journal line is read.
            mStrWhere = "AND YEAR(b.JnvDate) = @Year "
        End If

        ' The currency filter is added only when the combo has entries. The @CurrencyNo parameter
        ' falls back to 0 for an empty combo, but in that case the fragment is absent and the
        ' parameter is never referenced.
        If (rBtnCurrency.Checked AndAlso cboCurrency.Items.Count > 0) Then
            mStrWhere += "AND a.AmountCurr = @CurrencyNo "
        End If

        ' vTrial1 is a UNION of a TypeNo 1 branch, which fills Debit, and a TypeNo 2 branch, which
        ' fills Credit. Adding TypeNo 1 here makes the credit branch contradictory, so it returns
        ' nothing and every Credit value comes out 0.
        If (rBtnDebit.Checked) Then
            mStrWhere += "AND a.TypeNo = 1 "
        ElseIf (rBtnCredit.Checked) Then
            mStrWhere += "AND a.TypeNo = 2 "
        End If

        Dim RateColNo As Integer = 2

        ' The range takes accounts from FromAccNo up to, but not including, ToAccNo, plus every
        ' account whose number starts with ToAccNo. With From 1 and To 12, accounts 12 and 1205
        ' come in through the LIKE branch even though they are not below the upper bound. In all
        ' three queries, b at the point where this fragment is spliced is the ChartAcc join.
        If (ckAccFromTo.Checked) Then
            mStrHaving &= " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If

        Dim mStrCmd As String

        With SDAMain
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                ' The timeout is given in seconds. These queries aggregate every matching journal
                ' line, so they are allowed far more than the default wait.
                .CommandTimeout = 500
                .Connection = AlvetraClass.objConn

                ' In Details mode, vTrial2 works in one of two ways. Without ckSum, it groups per
                ' account and original currency, keeps the raw sums and also sums
                ' Amount*AmountRate rounded to 2 decimals. With ckSum, it groups per account only,
                ' divides the converted sums by @Rate and labels the rows with @CurrNo.
                If (rbtnDetails.Checked) Then
                    ' The final SELECT splits each net into one side. Debit 500 and Credit 800
                    ' give BalanceDebit 0 and BalanceCredit 300. For the converted columns,
                    ' DebitLL 1000, CreditLL 400 and @Rate 2 give DebitLL (1000-400)/2 = 300 and
                    ' CreditLL 0. The Account label is the tree-map text, then the currency
                    ' number, then ": " and the name. Rows are ordered by that label and then by
                    ' currency.
                    .CommandText = "WITH vTrial1 AS " & _
                                    "( " & _
                                    "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 1 " & mStrWhere & " " & _
                                    "  UNION ALL " & _
                                    "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 2 " & mStrWhere & _
                                    ") " & _
                                    " " & _
                                    IIf(Not ckSum.Checked, _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId, AmountCurr" & _
                                        ") " & _
                                        "  ", _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, (SUM(CONVERT(decimal(18,2),Debit*Rate))/@Rate) AS Debit, (SUM(CONVERT(decimal(18,2),Credit*Rate))/@Rate) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, @CurrNo AS AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId" & _
                                        ") " & _
                                        "  ") & _
                                    " " & _
                                    "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                    "       a.Debit, a.Credit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, c.CurrSymb AS Curr, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS DebitLL, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS CreditLL, " & _
                                    "       @CurrSymb AS Currency " & _
                                    "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "               LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                                    "WHERE a.AccId Is Not NULL " & mStrHaving & " " & _
                                     IIf(ClosingYear, "AND b.AccTypeNo NOT IN (11,13,14,15)", "") & " " & _
                                     "ORDER BY Account, a.AmountCurr "
                ElseIf (rbtnSummary.Checked) Then
                    ' In Summary mode, vTrial3 keeps only accounts of type 2 or 6. When ChartAcc
                    ' gives such an account a SubAccNo, vTrial3 relabels it with the parent's
                    ' AccId, number and name. vTrial4 then joins two parts: all other account
                    ' types, laid out exactly as in Details, and the type 2/6 rows summed per
                    ' parent. For the second part the two sides are netted again, so a child with
                    ' DebitLL 300 and another with CreditLL 100 give the parent DebitLL 200.
                    ' ClosingYear is not applied in this mode.
                    .CommandText = "WITH vTrial1 AS " & _
                                    "( " & _
                                    "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 1 " & mStrWhere & " " & _
                                    "  UNION ALL " & _
                                    "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 2 " & mStrWhere & _
                                    ") " & _
                                    " " & _
                                    IIf(Not ckSum.Checked, _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId, AmountCurr" & _
                                        ") " & _
                                        "  ", _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, (SUM(CONVERT(decimal(18,2),Debit*Rate))/@Rate) AS Debit, (SUM(CONVERT(decimal(18,2),Credit*Rate))/@Rate) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, @CurrNo AS AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId" & _
                                        ") " & _
                                        "  ") & _
                                    " " & _
                                    ",vTrial3 AS ( " & _
                                    "    SELECT COALESCE(e.AccId, b.AccId) AS AccId, " & _
                                    "           (CASE WHEN e.AccId IS NOT NULL THEN e.AccNo+':' ELSE  dbo.fnGetAccNoTreeMap(b.AccId) END)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(COALESCE(e.AccName, b.AccName),'') AS 'Account', " & _
                                    "           a.Debit, a.Credit, " & _
                                    "           (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "           (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, " & _
                                    "		    c.CurrSymb AS Curr, " & _
                                    "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS DebitLL, " & _
                                    "           (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS CreditLL, " & _
                                    "           @CurrSymb AS Currency, b.AccTypeNo, COALESCE(e.AccNo, b.AccNo) AS AccNo, AmountCurr " & _
                                    "    FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "                   LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                                    "                   LEFT OUTER JOIN QuickAccConfig d ON b.AccTypeNo = d.InvTypeNo " & _
                                    "                   LEFT OUTER JOIN ChartAcc e ON b.SubAccNo = e.AccId " & _
                                    "    WHERE a.AccId Is Not NULL AND b.AccTypeNo IN (2,6)) " & _
                                    " " & _
                                    ",vTrial4 AS ( " & _
                                    "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                                    "       a.Debit, a.Credit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, c.CurrSymb AS Curr, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS DebitLL, " & _
                                    "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS CreditLL, " & _
                                    "       @CurrSymb AS Currency " & _
                                    "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "               LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                                    "WHERE a.AccId Is Not NULL AND b.AccTypeNo NOT IN (2,6) " & _
                                    " UNION ALL " & _
                                    "SELECT AccId, Account, SUM(Debit) AS Debit, SUM(Credit) AS Credit, " & _
                                    "       (CASE WHEN (SUM(Debit)-SUM(Credit)) >= 0 THEN (SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (SUM(Debit)-SUM(Credit)) < 0 THEN ABS(SUM(Debit)-SUM(Credit)) ELSE 0.00 END) AS BalanceCredit, " & _
                                    "	   Curr, " & _
                                    "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) >= 0 THEN (SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS DebitLL, " & _
                                    "       (CASE WHEN (SUM(DebitLL)-SUM(CreditLL)) < 0 THEN ABS(SUM(DebitLL)-SUM(CreditLL)) ELSE 0.00 END) AS CreditLL, " & _
                                    "	   Currency " & _
                                    "FROM vTrial3 " & _
                                    "GROUP BY AccId, Account, Curr, Currency, AccTypeNo, AccNo, AmountCurr) " & _
                                    " " & _
                                    "SELECT a.* " & _
                                    "FROM vTrial4 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "WHERE a.AccId Is Not NULL " & mStrHaving & " " & _
                                    "ORDER BY Account "

                ElseIf (rbtnNumberOfDigits.Checked) Then
                    ' In Number of Digits mode, vTrial3 cuts each AccNo to its first @AccDigitNo
                    ' characters; with 2 digits, 4101 becomes 41. It then joins ChartAcc on that
                    ' prefix to take the heading account's name. The account-range fragment is
                    ' applied here, before grouping, so the range works on the real account
                    ' numbers. vTrial4 groups by prefix, name and currency, and sets AccId to 0 so
                    ' those rows pass the final NOT NULL test.
                    .CommandText = "WITH vTrial1 AS " & _
                                    "( " & _
                                    "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 1 " & mStrWhere & " " & _
                                    "  UNION ALL " & _
                                    "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                                    "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "    WHERE a.TypeNo = 2 " & mStrWhere & _
                                    ") " & _
                                    " " & _
                                    IIf(Not ckSum.Checked, _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId, AmountCurr" & _
                                        ") " & _
                                        "  ", _
                                        ",vTrial2 AS " & _
                                        "( " & _
                                        "    SELECT AccId, (SUM(CONVERT(decimal(18,2),Debit*Rate))/@Rate) AS Debit, (SUM(CONVERT(decimal(18,2),Credit*Rate))/@Rate) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, @CurrNo AS AmountCurr " & _
                                        "    FROM vTrial1 " & _
                                        "    GROUP BY AccId" & _
                                        ") " & _
                                        "  ") & _
                                    " " & _
                                    ",vTrial3 AS ( " & _
                                    "					SELECT a.AccId, c.AccName, a.Debit AS BalanceDebit, a.Credit AS BalanceCredit, " & _
                                    "                           a.AmountCurr, SUBSTRING(b.AccNo,1,@AccDigitNo) AS NewAccNo " & _
                                    "					FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                                    "								   LEFT OUTER JOIN ChartAcc c ON COALESCE(SUBSTRING(b.AccNo,1,@AccDigitNo),0) = COALESCE(c.AccNo,0) " & _
                                    "                   WHERE a.AccId IS NOT NULL " & mStrHaving & ") " & _
                                    ",vTrial4 AS ( " & _
                                    "SELECT 0 AS AccId, COALESCE(LTRIM(STR(NewAccNo))+':'+AccName,NewAccNo)+':' AS Account, SUM(BalanceDebit) AS Debit, SUM(BalanceCredit) AS Credit, " & _
                                    "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) >= 0 THEN (SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceDebit, " & _
                                    "       (CASE WHEN (SUM(BalanceDebit)-SUM(BalanceCredit)) < 0 THEN ABS(SUM(BalanceDebit)-SUM(BalanceCredit)) ELSE 0.00 END) AS BalanceCredit, " & _
                                    "       b.CurrSymb2 AS Curr, b.CurrRate2 " & _
                                    "FROM vTrial3 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.AmountCurr = b.CurrNo2 " & _
                                    "GROUP BY AccName, AmountCurr, CurrSymb2, NewAccNo, b.CurrRate2) " & _
                                    " " & _
                                    "SELECT AccId, Account, Debit, Credit, BalanceDebit, BalanceCredit, Curr, " & _
                                    "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceDebit*COALESCE(CurrRate2,1) ELSE (BalanceDebit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS DebitLL, " & _
                                    "       CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN BalanceCredit*COALESCE(CurrRate2,1) ELSE (BalanceCredit/(CASE WHEN COALESCE(CurrRate2,1) = 0 THEN 1 ELSE COALESCE(CurrRate2,1) END)) END)) AS CreditLL, " & _
                                    "       @CurrSymb AS Currency " & _
                                    "FROM vTrial4 " & _
                                    "WHERE AccId IS NOT NULL " & _
                                    "ORDER BY Account "

                End If

                mStrCmd = .CommandText

                With .Parameters
                    ' The parameters of all three query texts are added in every mode, so one list
                    ' serves whichever text was chosen. Any parameter that text does not reference
                    ' is passed but has no effect.
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, cboCurrency.SelectedValue, 0))
                    ' The rate text must parse as a Decimal. Otherwise the conversion error is shown
                    ' and the report stops. A rate of 0 makes the server-side
                    ' division fail, and that failure is reported through the catch below.
                    Dim decRate As Decimal
                    Try
                        decRate = CType(txtRate.Text, Decimal)
                    Catch ex As InvalidCastException
                        MsgBox(ex.Message)
                        Return
                    End Try
                    .AddWithValue("@Rate", decRate)
                    ' @CurrNo and @CurrSymb come from the target-currency combo. Its text is also
                    ' written into every row's Currency column and into the converted column
                    ' headers below.
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@CurrSymb", cboCurr.Text)
                    ' A NumericUpDown value is a Decimal, so it is converted to Int32 here because
                    ' SUBSTRING needs an integer length.
                    .AddWithValue("@AccDigitNo", Convert.ToInt32(nupAccDigitNo.Value))
                    .AddWithValue("@FromAccNo", txtFromAcc.Text)
                    .AddWithValue("@ToAccNo", txtToAcc.Text)
                    .AddWithValue("@Year", nupYear.Value)
                End With

            End With
            ' Fill opens the shared connection when it is closed and returns it to its earlier
            ' state. On a SqlException the message is shown and the method returns before the grid
            ' is rebound, so the grid keeps the view it already had.
            Try
                .Fill(DTAcc)
                DVAcc = New DataView(DTAcc)
            Catch SqlException As SqlClient.SqlException
                MsgBox(SqlException.Message)
                Return

            End Try

        End With

        Dim iWidth As Integer
        With grd
            .DataSource = DVAcc
            ' The Account column takes whatever width is left. It starts from the grid width less
            ' 20, then loses 95 for each of the six amount columns and 40 for each of the two
            ' currency columns, 650 in all. A grid 1000 wide leaves 1000-20-650 = 330 for Account.
            iWidth = .Width - 20
            ' AccId is only needed for row identity and is hidden. In Number of Digits mode it is
            ' the constant 0 for every row.
            .Columns("AccId").Visible = False

            With .Columns.Item("DebitLL")
                ' The converted balance headers carry the target-currency text, so the user can
                ' tell them apart from the Debit/Credit columns. Those columns may be in each
                ' row's own currency.
                .HeaderText = "Balance Debit " & cboCurr.Text
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("CreditLL")
                .HeaderText = "Balance Credit " & cboCurr.Text
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Debit")
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Credit")
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("BalanceDebit")
                .HeaderText = "Balance Debit"
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("BalanceCredit")
                .HeaderText = "Balance Credit"
                .Width = 95 : iWidth = iWidth - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Curr holds each row's own currency symbol, and Currency holds the target symbol
            ' passed as @CurrSymb.
            .Columns.Item("Curr").Width = 40 : iWidth = iWidth - 40
            .Columns.Item("Currency").Width = 40 : iWidth = iWidth - 40
            .Columns.Item("Account").Width = iWidth

        End With
        ' The totals are summed from DebitLL and CreditLL only. Without ckSum, the Debit and
        ' Credit columns can mix several currencies in one sum, but the converted columns are all
        ' in the target currency.
        Dim decDebit As Decimal = 0
        Dim decCredit As Decimal = 0
        ' Each row holds only one non-zero side of DebitLL and CreditLL. Rows with 300/0 and 0/100
        ' give Total Debit 300, Total Credit 100 and Balance 200.
        For i As Integer = 0 To DTAcc.Rows.Count - 1
            decDebit += DTAcc.Rows(i).Item("DebitLL")
            decCredit += DTAcc.Rows(i).Item("CreditLL")
        Next
        lblTotalDebit.Text = "Total Debit: " & decDebit.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & decCredit.ToString("n2")
        lblTotalBalance.Text = "Balance: " & (decDebit - decCredit).ToString("n2")

        ' Print and export act on the grid's rows, so they are enabled only when the last fill
        ' returned at least one row.
        If (grd.RowCount = 0) Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If

    End Sub

#End Region

End Class
