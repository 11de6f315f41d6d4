' Builds an account statement for the account in txtAccMap and shows it in grd with debit, credit
' and balance totals. FillAccData assembles one SQL batch from the form's radio buttons and check
' boxes: a table variable of journal type names, an optional opening-balance SELECT joined by
' UNION ALL, the period rows, and a final SELECT that either lists rows or sums them by month.
' Amounts are converted into the currency chosen in cboCurr through ViewCurrToCurrRate.
' FillCompaireAccounts fills the same DTAcc, DVAcc and grd with a monthly comparison of two
' accounts, so each call replaces what the other showed.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class AccStatement
    Inherits System.Windows.Forms.Form

#Region " Global Data "

#End Region

    ''' <summary>
    ''' Leaves with no query when the account map box is empty, so the grid, totals and buttons keep
    ''' their previous state.
    ''' </summary>
    Private Sub FillAccData()

        If txtAccMap.TextLength = 0 Then Exit Sub

        'Filter

        Dim adpt As New SqlDataAdapter
        ' A fresh table on each call, so rows from an earlier fill never carry over.
        DTAcc = New DataTable
        Dim SQLstatOld As String
        Dim stFilter As String = ""

        ' Style 112 formats the date as yyyymmdd before casting back, which drops the time part,
        ' so an entry late on the @Date2 day still falls inside the range. With neither date
        ' choice checked, no date condition is added and every date is listed.
        If rBtnFromDates.Checked = True Then
            stFilter = "AND CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            ' The year choice replaces the date range for the listed rows, and the opening balance
            ' then sums entries before that year.
            stFilter = "AND YEAR(e.JnvDate) = @Year "
        End If

        ' The currency filter is applied only when the combo has items; with an empty combo all
        ' currencies are listed even though the option is checked.
        If rBtnCurrency.Checked = True AndAlso cboCurrency.Items.Count > 0 Then
            stFilter += "AND a.AmountCurr = @CurrNo2 "
        End If

        ' The debit or credit choice, the currency and the sub-account choice all carry into the
        ' opening balance, so the opening row covers the same accounts and currency as the
        ' listed rows.
        Dim stFilterOld As String = IIf(rBtnCurrency.Checked = True AndAlso cboCurrency.Items.Count > 0, "AND a.AmountCurr = @CurrNo2 ", "")
        ' TypeNo 1 is a debit line and 2 a credit line, matching the D/C column built in the
        ' query; with neither option checked both kinds are listed.
        If rBtnDebit.Checked = True Then
            stFilter += "AND a.TypeNo = 1 "
            stFilterOld += "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked = True Then
            stFilter += "AND a.TypeNo = 2 "
            stFilterOld += "AND a.TypeNo = 2 "
        End If

        ' Left empty when the old balance is off, so the CTE holds only the period SELECT.
        SQLstatOld = ""
        If ckBxWithOldBalance.Checked = True Then
            ' One opening row per converted currency, dated at the last entry before the period, so
            ' the date sort puts it ahead of the period rows. X-(X*2) is -X, so a negative net
            ' shows as C with a positive amount: debit 100 and credit 250 give D/C C, Amount 150,
            ' Credit 150. With no earlier entries the grouping returns no row. Its columns must
            ' match the main SELECT one for one because of UNION ALL.
            SQLstatOld = _
"SELECT Date, 'Old Balance' AS 'Type', 'Old Balance' AS 'Account No', " & _
"       '' AS 'Name', (CASE WHEN (Debit-Credit) < 0 THEN 'C' ELSE 'D' END) AS 'D/C', (CASE WHEN (Debit-Credit) < 0 THEN (Debit-Credit)-((Debit-Credit)*2) ELSE (Debit-Credit) END) AS Amount, CurrSymb AS 'OCurrency', 1.00 AS 'ORate', " & _
"       (CASE WHEN (Debit-Credit) < 0 THEN 0.00 ELSE (Debit-Credit) END) AS Debit, 	" & _
"	(CASE WHEN (Debit-Credit) < 0 THEN (Debit-Credit)-((Debit-Credit)*2) ELSE 0.00 END) AS Credit, " & _
"       0.00 AS Balance, CurrSymb AS 'Currency', 1.00 AS 'Rate', 0 AS JnvNo, 0 AS JnvYear, 0 AS JnvRef FROM " & _
"(SELECT MAX(e.JnvDate) AS Date, g.CurrSymb, " & _
"             SUM((CASE WHEN a.TypeNo = 1 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Debit, " & _
"             SUM((CASE WHEN a.TypeNo = 2 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Credit " & _
"      FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
"                          LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
"                          LEFT OUTER JOIN JnvTitle e ON a.JnvNo = e.JnvNo AND a.JnvYear = e.JnvYear AND a.JnvRef = e.JnvRef " & _
"                          LEFT OUTER JOIN @tblInvType f ON e.JnvType = f.TypeNo " & _
"                          LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
"      WHERE " & IIf(ckWithoutSubAcc.Checked = True, "b.AccId = @AccId", "SUBSTRING(b.SubAccMap,1,LEN(@AccNo)) = @AccNo") & " " & _
" AND " & IIf(rbtnYear.Checked = True, "YEAR(e.JnvDate) < @Year", "CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) < @Date1") & " " & stFilterOld & _
"      GROUP BY g.CurrSymb) a    " & _
" UNION ALL "
        End If

        With adpt
            Dim cmd As New SqlCommand
            .SelectCommand = cmd
            ' Each converted amount is multiplied by CurrRate2 when @CurrNo is 1 and divided by it
            ' otherwise, with a missing or zero rate treated as 1 and the result rounded to
            ' decimal(18,2). For example, Amount 200 at rate 4 gives 800 for currency 1 and 50 for
            ' any other currency.
            With cmd
                ' CommandTimeout is in seconds, so the batch may run for a little over eight
                ' minutes before failing.
                .CommandTimeout = 500
                .Connection = objConn
                ' The table variable gives each JnvType a display name; because it is LEFT JOINed,
                ' an unknown type gives a NULL name, which makes the whole Type text NULL.
                ' Ordering by Date then Debit DESC puts debit lines before credit lines on the
                ' same day. In month mode Date becomes text of year, dash and unpadded month, and
                ' rows are grouped by Account No, Balance, Currency and Rate, so one month splits
                ' into one row per currency and rate.
                .CommandText = _
"DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
" INSERT INTO @tblInvType " & _
"SELECT 1 AS TypeNo, 'General Journal' AS TypeName UNION ALL " & _
"SELECT 2 AS TypeNo, 'Sales Receipts' AS TypeName UNION ALL " & _
"SELECT 3 AS TypeNo, 'Invoice' AS TypeName UNION ALL " & _
"SELECT 4 AS TypeNo, 'Credit Notes' AS TypeName UNION ALL " & _
"SELECT 5 AS TypeNo, 'Receipt' AS TypeName UNION ALL " & _
"SELECT 6 AS TypeNo, 'Bill' AS TypeName UNION ALL " & _
"SELECT 7 AS TypeNo, 'Credit' AS TypeName UNION ALL " & _
"SELECT 8 AS TypeNo, 'Pay Bills' AS TypeName UNION ALL " & _
"SELECT 9 AS TypeNo, 'Expenses' AS TypeName UNION ALL " & _
"SELECT 10 AS TypeNo, 'Bank D\W' AS TypeName UNION ALL " & _
"SELECT 11 AS TypeNo, 'Opening' AS TypeName UNION ALL " & _
"SELECT 12 AS TypeNo, 'Assets' AS TypeName; " & _
"  ;WITH v1 AS ( " & _
"  " & SQLstatOld & " " & _
"SELECT CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) AS Date, f.TypeName+' '+LTRIM(STR(a.JnvNo)) +'/'+LTRIM(STR(a.JnvYear)) +' Ref: '+ e.JnvReference AS 'Type', LTRIM(b.AccNo) + ' : ' + LTRIM(b.AccName) AS 'Account No', " & _
"       a.AccDesc AS 'Name', (CASE WHEN a.TypeNo = 1 THEN 'D' ELSE 'C' END) AS 'D/C', a.Amount, c.CurrSymb AS 'OCurrency', a.AmountRate AS 'ORate', " & _
"      (CASE WHEN a.TypeNo = 1 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END) AS Debit, " & _
"      (CASE WHEN a.TypeNo = 2 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END) AS Credit, " & _
"       0.00 AS Balance, g.CurrSymb AS 'Currency', COALESCE(g.CurrRate2,1) AS 'Rate', a.JnvNo, a.JnvYear, e.JnvRef " & _
"FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
"                    LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
"                    LEFT OUTER JOIN JnvTitle e ON a.JnvNo = e.JnvNo AND a.JnvYear = e.JnvYear AND a.JnvRef = e.JnvRef " & _
"                    LEFT OUTER JOIN @tblInvType f ON e.JnvType = f.TypeNo " & _
"                    LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
"WHERE " & IIf(ckWithoutSubAcc.Checked = True, "b.AccId = @AccId", "SUBSTRING(b.SubAccMap,1,LEN(@AccNo)) = @AccNo") & " " & _
stFilter & " " & _
" ) " & _
" " & _
IIf(ckDivisionByMonth.Checked = False, _
"SELECT Date, Type, [Account No], Name, [D/C], Amount, OCurrency, ORate, Debit, Credit, Balance, Currency, Rate, JnvNo, JnvYear, JnvRef FROM v1 ORDER BY Date, Debit DESC ", _
" SELECT LTRIM(STR(YEAR(Date)))+'-'+LTRIM(STR(MONTH(Date))) AS Date, '' AS Type, [Account No], '' AS Name, '' AS [D/C], 0.00 AS Amount, '' AS OCurrency, 1 AS ORate, " & _
"       SUM(Debit) AS Debit, SUM(Credit) AS Credit, Balance, Currency, Rate, 0 AS JnvNo, 0 AS JnvYear, 0 AS JnvRef FROM v1 GROUP BY YEAR(Date), MONTH(Date), [Account No], Balance, Currency, Rate ORDER BY YEAR(Date), MONTH(Date), Debit DESC ") & _
""

                ' Every parameter is added whichever filters are on, and SQL Server ignores the
                ' ones the text does not reference. @AccId is used only when sub-accounts are
                ' excluded, in the opening balance too; otherwise @AccNo is used.
                .Parameters.AddWithValue("@AccId", txtAccId.Text)
                ' Without the sub-account exclusion the query keeps every account whose SubAccMap
                ' starts with this text: for example, 12 matches 12, 123 and 1205.
                .Parameters.AddWithValue("@AccNo", txtAccMap.Text)
                ' Value.Date drops the picker's time, so the comparison with the truncated entry
                ' dates is by whole day.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                ' With nothing selected this sends NULL, so the rate subquery matches no row: the
                ' rate falls back to 1, @CurrNo = 1 is false, and amounts divided by 1 pass
                ' through unchanged with a NULL Currency column.
                .Parameters.AddWithValue("@CurrNo", If(cboCurr.SelectedValue, DBNull.Value))
                .Parameters.AddWithValue("@CurrNo2", If(cboCurrency.SelectedValue, DBNull.Value))
                .Parameters.AddWithValue("@Year", nupYear.Value)
            End With
            ' Only SqlException is caught. On a failure DTAcc already holds the new empty table,
            ' while DVAcc and the grid still show the previous result.
            Try
                .Fill(DTAcc)
                DVAcc = New DataView(DTAcc)

            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' Runs on DTAcc before the grid is bound, with the other three arguments left as Nothing.
        CalculateBalance(True, DTAcc, Nothing, Nothing, Nothing)
        With grd
            .DataSource = DVAcc
            ' Starts at the grid width less 20, and each visible fixed-width column subtracts its
            ' width. The remainder goes to Account No: a 900-wide grid gives 880 − 715 = 165.
            ' ORate and Rate are hidden and are not subtracted.
            Dim GrdWidth As Integer = .Width - 20
            ' These column names must match the SQL aliases; both the list and the month SELECT
            ' produce the same sixteen names.
            .Columns("JnvNo").Visible = False
            .Columns("JnvYear").Visible = False
            .Columns("JnvRef").Visible = False

            .Columns("Name").Width = 90
            GrdWidth -= 90
            .Columns("Name").HeaderText = "Description"
            With .Columns("Date")
                .Width = 70
                GrdWidth -= 70
                ' In month mode Date holds text, so this date format has no effect there.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Type").Width = 90
            GrdWidth -= 90

            .Columns("D/C").Width = 30
            GrdWidth -= 30

            With .Columns("Amount")
                .Width = 80
                GrdWidth -= 80
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("OCurrency").Width = 35
            GrdWidth -= 35
            .Columns("OCurrency").HeaderText = "Currency."

            With .Columns("ORate")
                .Visible = False
                .HeaderText = "Rate."
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Debit")
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Credit")
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Balance")
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Rate")
                .Visible = False
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 35
            GrdWidth -= 35

            .Columns("Account No").Width = GrdWidth
        End With

        ' The totals include the opening-balance row, so the Balance label equals the opening
        ' amount plus the period net.
        Dim Debit As Decimal = 0
        Dim Credit As Decimal = 0
        Dim i As Integer
        For i = 0 To DTAcc.Rows.Count - 1
            Debit += DTAcc.Rows(i)("Debit")
            Credit += DTAcc.Rows(i)("Credit")

            ' grd.Rows(i) is matched to DTAcc.Rows(i), which relies on DVAcc keeping the table's
            ' order. Rows with no debit are shown in red and all others in blue, so a month row
            ' with any debit is blue.
            If grd.Rows(i).Cells("Debit").Value = 0 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next

        lblTotalDebit.Text = "Total Debit: " & Debit.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & Credit.ToString("n2")
        lblTotalBalance.Text = "Balance: " & (Debit - Credit).ToString("n2")
        ' Print and Export are enabled only when the query returned rows.
        If grd.RowCount = 0 Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Compares two accounts month by month. v1 sums converted debits and credits by year, month,
    ''' account and currency, and v2 regroups them. v3 puts each account's net (debit minus credit)
    ''' in its own column and numbers the rows in year and month order. The final SELECT adds a
    ''' running total per account by summing every v3 row whose id is no greater than the current
    ''' one: nets of 100, −40 and 25 give 100, 60 and 85. The account ids and start date are set
    ''' inside the batch.
    ''' </summary>
    Private Sub FillCompaireAccounts()

        'Filter

        Dim adpt As New SqlDataAdapter
        ' Replaces the table that FillAccData may have filled, since both share DTAcc and DVAcc.
        DTAcc = New DataTable

        With adpt
            Dim cmd As New SqlCommand
            .SelectCommand = cmd
            With cmd
                .CommandTimeout = 500
                .Connection = objConn
                .CommandText = _
" DECLARE @AccId1 int DECLARE @AccId2 int DECLARE @SQLStat varchar(max) " & _
" DECLARE @Date1 datetime DECLARE @Date2 datetime " & _
" SET @Date1 = '2011-08-01'  " & _
" SET @AccId1 = 142 /*137*/ SET @AccId2 = 143 /*138*/ " & _
" ;WITH v1 AS ( SELECT YEAR(e.JnvDate) AS Year, MONTH(e.JnvDate) AS Month, b.AccId, LTRIM(STR(b.AccNo))+': '+ b.AccName AS 'Account', " & _
"        SUM((CASE WHEN a.TypeNo = 1 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Debit, " & _
"        SUM((CASE WHEN a.TypeNo = 2 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Credit, " & _
"        g.CurrSymb AS [Currency]" & _
" FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
"                     LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
"                     LEFT OUTER JOIN JnvTitle e ON a.JnvNo = e.JnvNo AND a.JnvYear = e.JnvYear AND a.JnvRef = e.JnvRef" & _
"                     LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
" WHERE e.JnvDate > @Date1 AND b.AccId IN (@AccId1,@AccId2)" & _
" GROUP BY YEAR(e.JnvDate), MONTH(e.JnvDate), b.AccId, b.AccNo, b.AccName, g.CurrSymb) " & _
" " & _
" ,v2 AS ( SELECT a.Month, a.Year, a.AccId, a.Account, SUM(a.Debit) AS Debit, SUM(a.Credit) AS Credit, a.Currency" & _
" FROM v1 a GROUP BY a.Month, a.Year, a.AccId, a.Account, a.Currency) " & _
" " & _
" ,v3 AS ( SELECT ROW_NUMBER() OVER (ORDER BY a.Year, a.Month) AS Id, a.Month, a.Year, " & _
"         SUM(CASE WHEN a.AccId = @AccId1 THEN a.Debit-a.Credit ELSE 0.00 END) AS [John Carter], " & _
"       SUM(CASE WHEN a.AccId = @AccId2 THEN a.Debit-a.Credit ELSE 0.00 END) AS [Paul Baker], a.Currency" & _
" FROM v2 a GROUP BY a.Year, a.Month, a.Currency) " & _
" " & _
" SELECT a.Month, a.Year, [John Carter], (SELECT SUM([John Carter]) FROM v3 b WHERE b.id <= a.id) AS MBalance, " & _
"                      [Paul Baker], (SELECT SUM([Paul Baker]) FROM v3 b WHERE b.id <= a.id) AS WBalance, a.Currency FROM v3 a  "

                ' @CurrNo is the only value taken from the form; a missing selection converts
                ' amounts at rate 1, as in FillAccData.
                .Parameters.AddWithValue("@CurrNo", If(cboCurr.SelectedValue, DBNull.Value))
            End With
            ' On an SqlException the message is shown and the grid keeps its previous view.
            Try
                .Fill(DTAcc)
                DVAcc = New DataView(DTAcc)

            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' The columns are bound as returned, with no widths, formats or CalculateBalance call.
        With grd
            .DataSource = DVAcc
        End With
        ' Only Export is toggled here; Print keeps whatever state the last statement left.
        If grd.RowCount = 0 Then

            btnExport.Enabled = False
        Else

            btnExport.Enabled = True
        End If
    End Sub


End Class
