' Builds and shows a ledger for one account, or for that account and every account under its map,
' in a currency the user picks. The method first assembles SQL text from the form's radio buttons
' and check boxes. It then adds the parameters and fills the form-level DTAcc, wrapping it in
' DVAcc. Next it passes the table to CalculateBalance, binds the view to grd and sets the column
' widths, row colours and totals. It depends on objConn being an open connection, and DTAcc and
' DVAcc are replaced on each run.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

#Region "Fill Acc Data"

    Private Sub FillAccData()

        ' With no account map there is nothing to match, so the grid keeps whatever it showed
        ' before.
        If txtAccMap.TextLength = 0 Then Exit Sub

        Dim SDA As New SqlDataAdapter
        DTAcc = New DataTable

        Dim strOldBalance As String
        Dim strWhereClause As String = ""

        'If other where clause.
        If rBtnFromDates.Checked Then
            ' Style 112 cuts JnvDate to its day, so a line stamped late on @Date2 is still kept
            ' and the date range includes both ends.
            strWhereClause = "AND CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked Then
            strWhereClause = "AND YEAR(e.JnvDate) = @Year "
        End If

        'Currency
        If rBtnCurrency.Checked AndAlso cboCurrency.Items.Count > 0 Then
            ' This filter on the original currency is added only to the main query, never to the
            ' opening-balance subquery.
            strWhereClause &= "AND a.AmountCurr = @CurrNo2 "
        End If

        ' strChoice carries just the debit/credit filter into the opening balance, because that
        ' subquery needs a "before the period" date test instead of strWhereClause's range.
        Dim strChoice As String = ""
        If rBtnDebit.Checked Then
            strWhereClause &= "AND a.TypeNo = 1 "
            strChoice = "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked Then
            strWhereClause &= "AND a.TypeNo = 2 "
            strChoice = "AND a.TypeNo = 2 "
        End If

        'If Old Balance.
        strOldBalance = ""
        ' With "all dates" selected there is no earlier period, so no opening row is built even if
        ' the box is ticked.
        If ckBxWithOldBalance.Checked AndAlso (rBtnFromDates.Checked OrElse rbtnYear.Checked) Then
            ' The opening row nets every matching line dated before @Date1, or before @Year in year
            ' mode, and is left out when all dates are shown.
            ' A positive net goes to Debit and a negative net to Credit as its absolute
            ' value, since x-(x*2) = -x. For example, debit 100 and credit 250 give D/C 'C',
            ' Amount 150 and Credit 150. The rows are grouped by g.CurrSymb, so lines with no rate
            ' match form their own NULL-symbol row. Its columns must match the main SELECT in
            ' number and order, or the UNION ALL fails.
            strOldBalance = "SELECT Date, " & _
                            "'Old Balance' AS 'Type', " & _
                            "'Old Balance' AS 'Account No', " & _
                            "       '' AS 'Name', " & _
                            "(CASE WHEN (Debit-Credit) < 0 THEN 'C' ELSE 'D' END) AS 'D/C', " & _
                            "(CASE WHEN (Debit-Credit) < 0 THEN (Debit-Credit)-((Debit-Credit)*2) ELSE (Debit-Credit) END) AS Amount, " & _
                            "CurrSymb AS 'OCurrency', " & _
                            "1.00 AS 'ORate', " & _
                            "       (CASE WHEN (Debit-Credit) < 0 THEN 0.00 ELSE (Debit-Credit) END) AS Debit, " & _
                            "		(CASE WHEN (Debit-Credit) < 0 THEN (Debit-Credit)-((Debit-Credit)*2) ELSE 0.00 END) AS Credit, " & _
                            "       0.00 AS Balance, " & _
                            "CurrSymb AS 'Currency', " & _
                            "1.00 AS 'Rate', " & _
                            "0 AS JnvNo, " & _
                            "0 AS JnvYear, " & _
                            "0 AS JnvRef " & _
                            "FROM (SELECT MAX(e.JnvDate) AS Date, g.CurrSymb, " & _
                            "             SUM((CASE WHEN a.TypeNo = 1 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Debit, " & _
                            "             SUM((CASE WHEN a.TypeNo = 2 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END)) AS Credit " & _
                            "      FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                            "                          LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                            "                          LEFT OUTER JOIN JnvTitle e ON a.JnvNo = e.JnvNo AND a.JnvYear = e.JnvYear AND a.JnvRef = e.JnvRef " & _
                            "                          LEFT OUTER JOIN @tblInvType f ON e.JnvType = f.TypeNo " & _
                            "                          LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                            "      WHERE " & IIf(ckWithoutSubAcc.Checked, "b.AccId = @AccId", "SUBSTRING(b.SubAccMap,1,LEN(@AccNo)) = @AccNo") & "  AND " & IIf(rbtnYear.Checked, "YEAR(e.JnvDate) < @Year", "CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) < @Date1") & " " & strChoice & _
                            "      GROUP BY g.CurrSymb) a" & _
                            "     UNION ALL "
        End If

        SDA.SelectCommand = New SqlCommand
        With SDA.SelectCommand
            ' Timeout is in seconds. The prefix-match WHERE and the union can scan many journal
            ' lines.
            .CommandTimeout = 500
            .Connection = objConn

            ' The table variable gives each JnvType a name for the "Type" column. A type with no
            ' name yields a NULL label under SQL Server's default NULL concatenation. Each amount
            ' is multiplied by CurrRate2 when @CurrNo is 1 and divided by it otherwise, and a
            ' missing or zero rate acts as 1. For example, Amount 200 at rate 4 gives 800 or 50,
            ' rounded to two decimals. Without ckWithoutSubAcc, @AccNo '12' matches any SubAccMap
            ' starting with '12'. ORDER BY covers the whole union and puts debits before credits
            ' on the same day. The opening row sorts first because its date is earlier than the
            ' period.
            .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                            " INSERT INTO @tblInvType SELECT 1 AS TypeNo, 'General Journal' AS TypeName UNION ALL SELECT 2 AS TypeNo, 'Sales Receipts' AS TypeName UNION ALL SELECT 3 AS TypeNo, 'Invoice' AS TypeName UNION ALL SELECT 4 AS TypeNo, 'Credit Notes' AS TypeName UNION ALL SELECT 5 AS TypeNo, 'Receipt' AS TypeName UNION ALL SELECT 6 AS TypeNo, 'Bill' AS TypeName UNION ALL SELECT 7 AS TypeNo, 'Credit' AS TypeName UNION ALL SELECT 8 AS TypeNo, 'Pay Bills' AS TypeName UNION ALL SELECT 9 AS TypeNo, 'Expenses' AS TypeName UNION ALL SELECT 10 AS TypeNo, 'Bank D\W' AS TypeName UNION ALL SELECT 11 AS TypeNo, 'Opening' AS TypeName;   " & _
                            strOldBalance & " " & _
                            "SELECT CAST(CONVERT(char, e.JnvDate, 112) AS DateTime) AS Date, f.TypeName+' '+LTRIM(STR(a.JnvNo)) +'/'+LTRIM(STR(a.JnvYear)) +' Ref: '+ e.JnvReference AS 'Type', LTRIM(b.AccNo) + ' : ' + LTRIM(b.AccName) AS 'Account No', " & _
                            "       a.AccDesc AS 'Name', " & _
                            "(CASE WHEN a.TypeNo = 1 THEN 'D' ELSE 'C' END) AS 'D/C', " & _
                            "a.Amount, " & _
                            "c.CurrSymb AS 'OCurrency', " & _
                            "a.AmountRate AS 'ORate', " & _
                            "      (CASE WHEN a.TypeNo = 1 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END) AS Debit, " & _
                            "      (CASE WHEN a.TypeNo = 2 THEN CONVERT(decimal(18,2), (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) ELSE 0.00 END) AS Credit, " & _
                            "       0.00 AS Balance, g.CurrSymb AS 'Currency', COALESCE(g.CurrRate2,1) AS 'Rate', a.JnvNo, a.JnvYear, e.JnvRef " & _
                            "FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                            "                    LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                            "                    LEFT OUTER JOIN JnvTitle e ON a.JnvNo = e.JnvNo AND a.JnvYear = e.JnvYear AND a.JnvRef = e.JnvRef " & _
                            "                    LEFT OUTER JOIN @tblInvType f ON e.JnvType = f.TypeNo " & _
                            "                    LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                            "WHERE " & IIf(ckWithoutSubAcc.Checked, "b.AccId = @AccId", "SUBSTRING(b.SubAccMap,1,LEN(@AccNo)) = @AccNo") & " " & strWhereClause & " " & "ORDER BY Date, Debit DESC"

            ' All seven parameters are always added, even ones the built text doesn't reference.
            ' AddWithValue takes their types from the values, so AccId and AccNo go as strings and
            ' Year as a Decimal.
            .Parameters.AddWithValue("@AccId", txtAccId.Text)
            .Parameters.AddWithValue("@AccNo", txtAccMap.Text)
            .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date())
            .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date())
            ' An unselected combo sends NULL. Then "@CurrNo = 1" is false and the g join matches
            ' nothing, so amounts are divided by 1 and stay as entered.
            .Parameters.AddWithValue("@CurrNo", If(cboCurr.SelectedValue, DBNull.Value))
            .Parameters.AddWithValue("@CurrNo2", If(cboCurrency.SelectedValue, DBNull.Value))
            .Parameters.AddWithValue("@Year", nupYear.Value)
        End With

        ' DTAcc is already a new empty table at this point. On a SQL error the message is shown
        ' and the method returns before the grid, totals or buttons are touched.
        Try
            SDA.Fill(DTAcc)

            DVAcc = New DataView(DTAcc)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        SDA = Nothing

        ' Runs after the fill and before binding, so the table it receives already holds the
        ' opening rows and the 0.00 Balance column from the query.
        Call CalculateBalance(True, DTAcc, Nothing, Nothing, Nothing)

        ' w starts at the grid width less 20, and each visible fixed-width column subtracts its
        ' width. Whatever is left goes to "Account No". For a 900-wide grid: 880 - 715 = 165.
        Dim w As Integer
        With grd
            .DataSource = DVAcc
            w = .Width - 20

            ' The journal keys stay in the table so other code can reach them from a row, but they
            ' are not shown.
            .Columns("JnvNo").Visible = False
            .Columns("JnvYear").Visible = False
            .Columns("JnvRef").Visible = False

            .Columns("Name").Width = 90
            w -= 90
            .Columns("Name").HeaderText = "Description"

            With .Columns("Date")
                .Width = 70
                w -= 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Type").Width = 90
            w -= 90

            .Columns("D/C").Width = 30
            w -= 30

            With .Columns("Amount")
                .Width = 80
                w -= 80
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("OCurrency").Width = 35
            w -= 35
            .Columns("OCurrency").HeaderText = "Currency."

            ' ORate and Rate are formatted even though hidden, so they read correctly if made
            ' visible. Their widths are not subtracted from w.
            With .Columns("ORate")
                .Visible = False
                .HeaderText = "Rate."
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Debit")
                .Width = 95
                w -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Credit")
                .Width = 95
                w -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Balance")
                .Width = 95
                w -= 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Rate")
                .Visible = False
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 35
            w -= 35

            .Columns("Account No").Width = w

        End With

        Dim SumDeb As Decimal = 0
        Dim SumCred As Decimal = 0

        ' Totals are summed from DTAcc, so opening rows count too. For example, an opening credit
        ' of 150 plus a debit of 400 gives a balance of 250. Rows with zero debit (credit lines)
        ' are coloured red and the rest blue, using the grid row at the same index as the table
        ' row.
        For i As Integer = 0 To DTAcc.Rows.Count - 1
            SumDeb += DTAcc.Rows(i).Item("Debit")
            SumCred += DTAcc.Rows(i).Item("Credit")
            If grd.Rows(i).Cells("Debit").Value = 0 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next

        lblTotalDebit.Text = "Total Debit: " & SumDeb.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & SumCred.ToString("n2")
        ' Balance is debits minus credits, so a negative figure means the account is in credit
        ' overall.
        lblTotalBalance.Text = "Balance: " & (SumDeb - SumCred).ToString("n2")

        ' Printing and exporting are enabled only when the query returned at least one row.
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
