Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DTPartner holds the per-transaction rows from v2, and DTPartnerShare holds the per-partner
    ''' summary from v4. Both are reused across refreshes.
    ''' </summary>
    Private DTPartner As DataTable
    Private DTPartnerShare As DataTable

    ''' <summary>
    ''' Runs the same CTE chain twice on objConn. The first run is a filtered SELECT from v2 into
    ''' DTPartner for grdProjPartners. The second is an unfiltered SELECT from v4 into
    ''' DTPartnerShare for grdProjPartnersShare. v1 collects partner movements as Debit or Credit,
    ''' each tagged with an InvType code. Code 1 covers Checks deposits (In is Debit) and
    ''' withdrawals (Out is Credit). Codes 2 and 3 cover sales and receipts, both assigned to
    ''' partner 0 through the ON 0 = b.PartNo join. Code 4 covers payments and code 5 covers
    ''' expenses.
    ''' </summary>
    Private Sub FillGrdPartners()
        ' v2 converts Debit and Credit to the rate in txtRatePartners, while Amount stays in its
        ' original currency. With CurrRate 1500 and @Rate 1500, a 100 debit stays 100.00; with
        ' @Rate 1 it becomes 150000.00. Rows whose CurrNo has no Currencys row drop out through
        ' the inner join. v3 groups rows by partner, with Balance = Paid - Received. v4 sets
        ' Capital to the sum of all balances and Investment to Capital × Share% / 100, and
        ' Difference is Investment - Balance. Example: shares of 50/50 with balances 600 and 400
        ' give Capital 1000, Investment 500 each, and Difference -100 and 100.
        Dim trans As String = "WITH v1 AS ( " _
                            & "SELECT DISTINCT a.PartNo, b.PartName AS Partner, CAST(CONVERT(char, a.CheckDateSent, 112) AS DateTime) AS Date, " _
                            & "a.TrsAmount AS 'Amount', a.TrsAmount AS 'Debit', 0.00 AS 'Credit', 'Deposit' AS 'Type', a.ToOrder AS 'Description', " _
                            & "c.AccCurrency AS CurrNo, a.BankNo, a.AccNo, a.TrsNo AS InvNo, a.TrsYear AS InvYear, a.Id, 1 AS InvType " _
                            & "FROM Checks a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "              INNER JOIN BankAcc c ON a.BankNo = c.BankNo AND a.AccNo = c.AccNo " _
                            & "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.InOut = 'In' AND a.CheckId = 0 " _
                            & "AND COALESCE(a.IsInterest,0) <> 1 " _
                            & "   UNION ALL " _
                            & "SELECT DISTINCT a.PartNo, b.PartName AS Partner, CAST(CONVERT(char, a.CheckDateSent, 112) AS DateTime) AS Date, " _
                            & "a.TrsAmount AS 'Amount', 0.00 AS 'Debit', a.TrsAmount AS 'Credit', 'Withdrawal' AS 'Type', a.ToOrder AS 'Description', " _
                            & "c.AccCurrency AS CurrNo, a.BankNo, a.AccNo, a.TrsNo AS InvNo, a.TrsYear AS InvYear, a.Id, 1 AS InvType " _
                            & "FROM Checks a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "              INNER JOIN BankAcc c ON a.BankNo = c.BankNo AND a.AccNo = c.AccNo " _
                            & "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.InOut = 'Out' AND a.CheckId = 0 " _
                            & "AND COALESCE(a.IsInterest,0) <> 1 " _
                            & "   UNION ALL " _
                            & "SELECT b.PartNo, b.PartName AS Partner, CAST(CONVERT(char, c.BillDate, 112) AS DateTime) AS Date, " _
                            & "a.Amount AS 'Amount', 0.00 AS 'Debit', a.Amount AS 'Credit', 'Sale' AS Type, d.ClientName AS 'Description', " _
                            & "a.CurrNo, 0 AS BankNo, 0 AS AccNo, a.BillNo AS InvNo, a.BillYear AS InvYear, 0 AS Id, 2 AS InvType " _
                            & "FROM BillSettl a INNER JOIN tbPartners b ON 0 = b.PartNo " _
                            & "                 INNER JOIN BillTitle c ON a.BillNo = c.BillNo AND a.BillYear = c.BillYear " _
                            & "                 LEFT OUTER JOIN Clients d ON c.ClientNo = d.ClientNo " _
                            & "WHERE a.Type = 1 " _
                            & "  UNION ALL " _
                            & "SELECT b.PartNo, b.PartName AS Partner, CAST(CONVERT(char, c.RecDate, 112) AS DateTime) AS Date, " _
                            & "a.Amount AS 'Amount', 0.00 AS 'Debit', a.Amount AS 'Credit', 'Receipt' AS Type, d.ClientName AS 'Description', " _
                            & "a.CurrNo, 0 AS BankNo, 0 AS AccNo, a.RecNo AS InvNo, a.RecYear AS InvYear, 0 AS Id, 3 AS InvType " _
                            & "FROM RecSettl a INNER JOIN tbPartners b ON 0 = b.PartNo " _
                            & "                INNER JOIN RecTitle c ON a.RecNo = c.RecNo AND a.RecYear = c.RecYear " _
                            & "                LEFT OUTER JOIN Clients d ON c.ClientNo = d.ClientNo " _
                            & "WHERE a.Type = 1 " _
                            & "  UNION ALL " _
                            & "SELECT a.PartNo, b.PartName AS Partner, CAST(CONVERT(char, c.PayDate, 112) AS DateTime) AS Date, " _
                            & "a.Amount AS 'Amount', a.Amount AS 'Debit', 0.00 AS 'Credit', 'Payment' AS Type, c.PayTo AS 'Description', " _
                            & "a.CurrNo, 0 AS BankNo, 0 AS AccNo, a.PayNo AS InvNo, a.PayYear AS InvYear, 0 AS Id, 4 AS InvType " _
                            & "FROM PaySettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "                INNER JOIN PayTitle c ON a.PayNo = c.PayNo AND a.PayYear = c.PayYear " _
                            & "WHERE a.Type = 1 " _
                            & "  UNION ALL " _
                            & "SELECT a.PartNo, b.PartName AS Partner, CAST(CONVERT(char, c.ExpDate, 112) AS DateTime) AS Date, " _
                            & "a.Amount AS 'Amount', a.Amount AS 'Debit', 0.00 AS 'Credit', 'Expense' AS Type, c.SelectName AS 'Description', " _
                            & "a.CurrNo, 0 AS BankNo, 0 AS AccNo, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 0 AS Id, 5 AS InvType " _
                            & "FROM ExpSettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "                INNER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " _
                            & "WHERE a.Type = 1 AND c.ExpTypeNo = 1 " _
                            & "  UNION ALL " _
                            & "SELECT a.PartNo, b.PartName AS Partner, CAST(CONVERT(char, c.ExpDate, 112) AS DateTime) AS Date, " _
                            & "a.Amount AS 'Amount', (CASE WHEN a.Amount < 0 THEN 0.00 ELSE a.Amount END) AS 'Debit', (CASE WHEN a.Amount < 0 THEN ABS(a.Amount) ELSE 0.00 END) AS 'Credit', 'Pay To' AS Type, c.SelectName AS 'Description', " _
                            & "a.CurrNo, 0 AS BankNo, 0 AS AccNo, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 0 AS Id, 5 AS InvType " _
                            & "FROM ExpSettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "                INNER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " _
                            & "WHERE a.Type = 1 AND c.ExpTypeNo = 2 " _
                            & "   UNION ALL " _
                            & "SELECT DISTINCT a.SelectNo, b.PartName AS 'Partner', CAST(CONVERT(char, a.ExpDate, 112) AS DateTime) AS Date," _
                            & "        (a.ExpTotal+a.ExpTotalVat) AS 'Amount', (CASE WHEN (a.ExpTotal+a.ExpTotalVat) < 0 THEN ABS(a.ExpTotal+a.ExpTotalVat) ELSE 0.00 END) AS 'Debit', (CASE WHEN (a.ExpTotal+a.ExpTotalVat) < 0 THEN 0.00 ELSE ABS(a.ExpTotal+a.ExpTotalVat) END) AS 'Credit', (CASE WHEN a.ExpTypeNo = 1 THEN 'Expense' ELSE 'Pay To' END) AS Type," _
                            & "        a.ExpNote AS 'Description', a.ExpCurrency, 0 AS BankNo, 0 AS AccNo, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 0 AS Id, 5 AS InvType " _
                            & "FROM ExpTitle a LEFT OUTER JOIN tbPartners b ON a.SelectNo = b.PartNo " _
                            & "                LEFT OUTER JOIN ExpSettl c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " _
                            & "WHERE a.CategNo = 6)" _
                            & ",  v2 AS ( " _
                            & "SELECT a.PartNo, a.Partner, a.Date, a.Amount, " _
                            & "b.CurrSymb AS Currency, CONVERT(decimal(18,2),((a.Debit*COALESCE(b.CurrRate,1))/@Rate)) AS Debit, CONVERT(decimal(18,2),((a.Credit*COALESCE(b.CurrRate,1))/@Rate)) AS Credit, " _
                            & "0.00 AS Balance, a.Type, a.Description, a.CurrNo, COALESCE(b.CurrRate,0) AS LowRate, " _
                            & "a.BankNo, a.AccNo, a.InvNo, a.InvYear, a.InvType " _
                            & "FROM v1 a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " _
                            & " " & IIf(rBtnFromDates.Checked, "WHERE CAST(CONVERT(char,a.Date,112) AS DateTime) >= @Date1 AND CAST(CONVERT(char,a.Date,112) AS DateTime) <= @Date2 ", "") & "), " _
                            & " " _
                            & "v3 AS ( " _
                            & "SELECT COALESCE(b.PartNo,a.PartNo) AS PartNo, COALESCE(b.PartName, a.Partner) AS Partner, COALESCE(b.PartShare,0.00) AS PartShare, " _
                            & "COALESCE(SUM(a.Debit),0) AS 'Paid', COALESCE(SUM(a.Credit),0) AS 'Received', COALESCE(SUM(a.Debit),0)-COALESCE(SUM(a.Credit),0) AS 'Balance' " _
                            & "FROM v2 a LEFT OUTER JOIN tbPartners b ON a.PartNo = b.PartNo " _
                            & "GROUP BY COALESCE(b.PartNo,a.PartNo), COALESCE(b.PartName, a.Partner), COALESCE(b.PartShare,0.00)), " _
                            & " " _
                            & "v4 AS ( " _
                            & "SELECT PartNo, Partner, PartShare AS 'Share%', Paid, Received, Balance, (SELECT SUM(Balance) FROM v3) AS 'Capital', " _
                            & "       CONVERT(decimal(18,2),PartShare-(((((SELECT SUM(Balance) FROM v3)*PartShare)/100)-Balance)/((CASE WHEN (SELECT SUM(Balance) FROM v3) = 0 THEN 1 ELSE (SELECT SUM(Balance) FROM v3) END)/100))) AS 'Invest%', " _
                            & "       CONVERT(decimal(18,2),(((SELECT SUM(Balance) FROM v3)*PartShare)/100)) AS 'Investment', " _
                            & "       ((((SELECT SUM(Balance) FROM v3)*PartShare)/100)-Balance) AS 'Difference' " _
                            & "FROM v3) "
        ' Every condition starts with AND because it is appended after the fixed "WHERE InvType <>
        ' 0" clause.
        Dim where As String = ""
        Dim whereParams As New List(Of SqlParameter)
        ' The filter applies only when the box is checked and a number has been typed. A checked
        ' box with an empty number leaves all partners in the grid.
        If ckBxPartner.Checked And txtPartnerNo.Text <> "" Then
            where += " AND PartNo = @PartNo"
            whereParams.Add(New SqlParameter("@PartNo", txtPartnerNo.Text))
        End If
        ' Index 0 means no type filter. Any other item's text is compared to the Type strings
        ' built in v1, so the combo entries must match them exactly.
        If cboTrsType.SelectedIndex <> 0 Then
            where += " AND Type = @Type"
            ' Expense and Pay To rows come from both the ExpSettl and the ExpTitle branches of v1,
            ' so one choice matches both. ExpSettl Pay To rows are Debit when positive and Credit
            ' when negative, and ExpTitle category 6 rows use the opposite sign rule.
            whereParams.Add(New SqlParameter("@Type", cboTrsType.Text))
        End If
        ' Rows not drawn from Checks carry BankNo 0 and AccNo 0. A bank or account filter
        ' therefore keeps only deposits and withdrawals.
        If ckBxBankAcc.Checked Then
            ' Each filter is added only when its combo has items. An empty bank or account list
            ' leaves that column unfiltered even while the box is checked.
            If cboBank.Items.Count <> 0 Then
                where += " AND BankNo = @BankNo"
                whereParams.Add(New SqlParameter("@BankNo", cboBank.SelectedValue))
            End If
            If cboAccount.Items.Count <> 0 Then
                where += " AND AccNo = @AccNo"
                whereParams.Add(New SqlParameter("@AccNo", cboAccount.SelectedValue))
            End If
        End If
        Dim da As New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The date range, when used, sits inside v2, so v3 and v4 see the same range.
                ' Dates are cut to midnight with style 112 before comparing. A check sent on 5
                ' March at 14:30 becomes 5 March 00:00, so @Date2 = 5 March still includes it.
                ' Rows come back ordered by that day only.
                .CommandText = trans & "SELECT * FROM v2 WHERE InvType <> 0 " & where & " ORDER BY Date"
                ' Both date parameters are always supplied, but the query text refers to them only
                ' when rBtnFromDates is checked.
                .Parameters.AddWithValue("@Date1", DateTimePicker3.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker4.Value.Date)
                ' The rate box must hold a number: CDec raises an exception on empty or
                ' non-numeric text. A zero rate makes the SQL division by @Rate fail, which
                ' surfaces as a SqlException.
                .Parameters.AddWithValue("@Rate", CDec(txtRatePartners.Text))
                ' The filter parameters go only on this command, matching the filter text added
                ' only to this query.
                .Parameters.AddRange(whereParams.ToArray())
            End With
        End With
        Try
            ' Clearing first keeps a refresh from appending duplicate rows. DTPartner must already
            ' exist before this call, because Clear on Nothing throws.
            DTPartner.Clear()
            ' On the first fill the adapter also creates DTPartner's columns from the result.
            ' Later fills reuse those columns, because Clear removes rows only.
            da.Fill(DTPartner)
        Catch myerror As SqlException
            MsgBox(myerror.Message)
            ' Exit Sub skips the grid binding and the share query, so both grids keep whatever
            ' they showed before the failed refresh.
            btnPrint.Enabled = False
            Exit Sub
        End Try
        ' After a failed fill the table stays empty, so printing is disabled as well.
        If DTPartner.Rows.Count <> 0 Then
            btnPrint.Enabled = True
        Else
            btnPrint.Enabled = False
        End If

        With grdProjPartners
            ' Binding through Nothing makes the grid rebind even though the same table instance is
            ' assigned again.
            .DataSource = Nothing
            .DataSource = DTPartner
            ' v2 returns Balance as 0.00 on every row. This call receives the filled table
            ' together with the debit, credit and balance total boxes, after the grid is bound.
            AlvetraClass.CalculateBalance(True, DTPartner, txtTotDebit, txtTotCredit, txtTotBalance)
            ' Column lookups use the SQL aliases from v2 and v4. Renaming an alias, or a fill that
            ' returned no schema, makes these lookups return Nothing and throw.
            .Columns("PartNo").Visible = False
            .Columns("Partner").Width = 80
            With .Columns("Date")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Amount")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Currency").Width = 50
            With .Columns("Debit")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Credit")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Balance")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Type").Width = 70
            .Columns("Description").Width = 120
            ' These identifying columns are only hidden, not removed, so they remain in every
            ' DTPartner row.
            .Columns("CurrNo").Visible = False
            .Columns("LowRate").Visible = False
            .Columns("BankNo").Visible = False
            .Columns("AccNo").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("InvType").Visible = False
        End With

        'Fill the Share Table
        Dim da_share As New SqlDataAdapter
        With da_share
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The share query reuses the CTE text but none of the partner, type or bank
                ' filters. Only the date range and rate apply, so capital and shares always cover
                ' all partners.
                .CommandText = trans & "SELECT * FROM v4 ORDER BY PartNo "
                .Parameters.AddWithValue("@Date1", DateTimePicker3.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker4.Value.Date)
                .Parameters.AddWithValue("@Rate", CDec(txtRatePartners.Text))
            End With
        End With
        Try
            ' DTPartnerShare must also exist before this call. It is cleared for the same reason
            ' as DTPartner.
            DTPartnerShare.Clear()
            da_share.Fill(DTPartnerShare)
        Catch myerror As SqlException
            MsgBox(myerror.Message)
        End Try

        With grdProjPartnersShare
            .DataSource = Nothing
            .DataSource = DTPartnerShare
            ' Only the summary grid is made read-only here.
            .ReadOnly = True
            .Columns("PartNo").Visible = False
            .Columns("Partner").Width = 80
            ' Names with % come from the quoted SQL aliases in v4, so they must be written exactly
            ' as they appear there.
            With .Columns("Share%")
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Paid")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Received")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Balance")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Capital")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Invest% reduces to Balance × 100 / Capital when Capital is not 0. In the 50/50
            ' example, balances 600 and 400 give 60 and 40. When Capital is 0 the divisor becomes
            ' 1/100, which gives Share% + 100 × Balance.
            With .Columns("Invest%")
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Investment")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Difference is left unrounded by the query, while Investment and Invest% are
            ' converted to decimal(18,2). The n2 format only rounds what is shown.
            With .Columns("Difference")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
        End With
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both radio buttons of the pair, so one handler serves both. The
    ''' pickers only show whether the range applies. The query itself checks rBtnFromDates.Checked.
    ''' </summary>
    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnAllDates.CheckedChanged, rBtnFromDates.CheckedChanged
        ' Disabled pickers keep their values, and those values are still sent as parameters.
        If rBtnAllDates.Checked Then
            DateTimePicker4.Enabled = False
            DateTimePicker3.Enabled = False
        ElseIf rBtnFromDates.Checked Then
            ' Switching the radio buttons does not refill the grids. The new range takes effect
            ' the next time FillGrdPartners runs.
            DateTimePicker4.Enabled = True
            DateTimePicker3.Enabled = True
        End If
    End Sub
End Class
