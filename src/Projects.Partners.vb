Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Projects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid that shows the filtered movement list. FillGrdPartners binds it to DTPartner and
    ''' then looks up its columns by name, so those names must match the column aliases produced by
    ''' v2.
    ''' </summary>
    Friend WithEvents grdProjPartners As System.Windows.Forms.DataGridView

#Region " FILL GRDPARTNERS "
    ''' <summary>
    ''' Loads two grids from one shared CTE text. The movement grid takes all filters; the
    ''' per-partner share grid takes only the date range and the rate.
    ''' </summary>
    Private Sub FillGrdPartners()

        ' v1 gathers every movement source into one shape. InvType marks the source (1 bank check,
        ' 2 sale, 3 receipt, 4 payment, 5 expense), and every branch sets it to a value from 1 to
        ' 5.
        Dim strTrans As String = "WITH v1 AS " & _
                                "( " & _
                                "SELECT DISTINCT a.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, a.CheckDateSent, 112) AS DateTime) AS Date, " & _
                                "a.TrsAmount AS 'Amount', " & _
                                "a.TrsAmount AS 'Debit', " & _
                                "0.00 AS 'Credit', " & _
                                "'Deposit' AS 'Type', " & _
                                "a.ToOrder AS 'Description', " & _
                                "c.AccCurrency AS CurrNo, " & _
                                "a.BankNo, a.AccNo, " & _
                                "a.TrsNo AS InvNo, a.TrsYear AS InvYear, " & _
                                "a.Id, 1 AS InvType " & _
                                "FROM Checks a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "              INNER JOIN BankAcc c ON a.BankNo = c.BankNo AND a.AccNo = c.AccNo " & _
                                "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.InOut = 'In' AND a.CheckId = 0 AND COALESCE(a.IsInterest,0) <> 1 " & _
                                "   UNION ALL " & _
                                "SELECT DISTINCT a.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, a.CheckDateSent, 112) AS DateTime) AS Date, " & _
                                "a.TrsAmount AS 'Amount', " & _
                                "0.00 AS 'Debit', " & _
                                "a.TrsAmount AS 'Credit', " & _
                                "'Withdrawal' AS 'Type', " & _
                                "a.ToOrder AS 'Description', " & _
                                "c.AccCurrency AS CurrNo, " & _
                                "a.BankNo, a.AccNo, " & _
                                "a.TrsNo AS InvNo, a.TrsYear AS InvYear, " & _
                                "a.Id, 1 AS InvType " & _
                                "FROM Checks a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "              INNER JOIN BankAcc c ON a.BankNo = c.BankNo AND a.AccNo = c.AccNo " & _
                                "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.InOut = 'Out' AND a.CheckId = 0 AND COALESCE(a.IsInterest,0) <> 1 " & _
                                "   UNION ALL " & _
                                "SELECT b.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, c.BillDate, 112) AS DateTime) AS Date, " & _
                                "a.Amount AS 'Amount', " & _
                                "0.00 AS 'Debit', " & _
                                "a.Amount AS 'Credit', " & _
                                "'Sale' AS Type, " & _
                                "d.ClientName AS 'Description', a.CurrNo, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.BillNo AS InvNo, a.BillYear AS InvYear, " & _
                                "0 AS Id, 2 AS InvType " & _
                                "FROM BillSettl a INNER JOIN tbPartners b ON 0 = b.PartNo " & _
                                "                 INNER JOIN BillTitle c ON a.BillNo = c.BillNo AND a.BillYear = c.BillYear " & _
                                "                 LEFT OUTER JOIN Clients d ON c.ClientNo = d.ClientNo " & _
                                "WHERE a.Type = 1 " & _
                                "  UNION ALL " & _
                                "SELECT b.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, c.RecDate, 112) AS DateTime) AS Date, " & _
                                "a.Amount AS 'Amount', " & _
                                "0.00 AS 'Debit', " & _
                                "a.Amount AS 'Credit', " & _
                                "'Receipt' AS Type, " & _
                                "d.ClientName AS 'Description', a.CurrNo, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.RecNo AS InvNo, a.RecYear AS InvYear, " & _
                                "0 AS Id, 3 AS InvType " & _
                                "FROM RecSettl a INNER JOIN tbPartners b ON 0 = b.PartNo " & _
                                "                INNER JOIN RecTitle c ON a.RecNo = c.RecNo AND a.RecYear = c.RecYear " & _
                                "                LEFT OUTER JOIN Clients d ON c.ClientNo = d.ClientNo " & _
                                "WHERE a.Type = 1 " & _
                                "  UNION ALL " & _
                                "SELECT a.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, c.PayDate, 112) AS DateTime) AS Date, " & _
                                "a.Amount AS 'Amount', " & _
                                "a.Amount AS 'Debit', " & _
                                "0.00 AS 'Credit', " & _
                                "'Payment' AS Type, " & _
                                "c.PayTo AS 'Description', a.CurrNo, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.PayNo AS InvNo, a.PayYear AS InvYear, " & _
                                "0 AS Id, 4 AS InvType " & _
                                "FROM PaySettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "                INNER JOIN PayTitle c ON a.PayNo = c.PayNo AND a.PayYear = c.PayYear " & _
                                "WHERE a.Type = 1 " & _
                                "  UNION ALL " & _
                                "SELECT a.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, c.ExpDate, 112) AS DateTime) AS Date, " & _
                                "a.Amount AS 'Amount', " & _
                                "a.Amount AS 'Debit', " & _
                                "0.00 AS 'Credit', " & _
                                "'Expense' AS Type, " & _
                                "c.SelectName AS 'Description', a.CurrNo, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.ExpNo AS InvNo, a.ExpYear AS InvYear, " & _
                                "0 AS Id, 5 AS InvType " & _
                                "FROM ExpSettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "                INNER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                                "WHERE a.Type = 1 AND c.ExpTypeNo = 1 " & _
                                "  UNION ALL " & _
                                "SELECT a.PartNo, b.PartName AS Partner, " & _
                                "CAST(CONVERT(char, c.ExpDate, 112) AS DateTime) AS Date, " & _
                                "a.Amount AS 'Amount', " & _
                                "(CASE WHEN a.Amount < 0 THEN 0.00 ELSE a.Amount END) AS 'Debit', " & _
                                "(CASE WHEN a.Amount < 0 THEN ABS(a.Amount) ELSE 0.00 END) AS 'Credit', " & _
                                "'Pay To' AS Type, " & _
                                "c.SelectName AS 'Description', a.CurrNo, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.ExpNo AS InvNo, a.ExpYear AS InvYear, " & _
                                "0 AS Id, 5 AS InvType " & _
                                "FROM ExpSettl a INNER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "                INNER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                                "WHERE a.Type = 1 AND c.ExpTypeNo = 2  " & _
                                "  UNION ALL " & _
                                "SELECT DISTINCT a.SelectNo, b.PartName AS 'Partner', " & _
                                "CAST(CONVERT(char, a.ExpDate, 112) AS DateTime) AS Date, " & _
                                "       (a.ExpTotal+a.ExpTotalVat) AS 'Amount', " & _
                                "(CASE WHEN (a.ExpTotal+a.ExpTotalVat) < 0 THEN ABS(a.ExpTotal+a.ExpTotalVat) ELSE 0.00 END) AS 'Debit', " & _
                                "(CASE WHEN (a.ExpTotal+a.ExpTotalVat) < 0 THEN 0.00 ELSE ABS(a.ExpTotal+a.ExpTotalVat) END) AS 'Credit', " & _
                                "(CASE WHEN a.ExpTypeNo = 1 THEN 'Expense' ELSE 'Pay To' END) AS Type, " & _
                                "       a.ExpNote AS 'Description', a.ExpCurrency, " & _
                                "0 AS BankNo, 0 AS AccNo, " & _
                                "a.ExpNo AS InvNo, a.ExpYear AS InvYear, " & _
                                "0 AS Id, 5 AS InvType " & _
                                "FROM ExpTitle a LEFT OUTER JOIN tbPartners b ON a.SelectNo = b.PartNo " & _
                                "                LEFT OUTER JOIN ExpSettl c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                                "WHERE a.CategNo = 6), " & _
                                " " & _
                                "v2 AS " & _
                                "( " & _
                                "SELECT a.PartNo, a.Partner, " & _
                                "a.Date, " & _
                                "a.Amount, b.CurrSymb AS Currency, " & _
                                "CONVERT(decimal(18,2),((a.Debit*COALESCE(b.CurrRate,1))/@Rate)) AS Debit, " & _
                                "CONVERT(decimal(18,2),((a.Credit*COALESCE(b.CurrRate,1))/@Rate)) AS Credit, " & _
                                "0.00 AS Balance, " & _
                                "a.Type, a.Description, a.CurrNo, COALESCE(b.CurrRate,0) AS LowRate, " & _
                                "a.BankNo, a.AccNo, " & _
                                "a.InvNo, a.InvYear, a.InvType " & _
                                "FROM v1 a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo  " & _
                                IIf(rBtnFromDates.Checked = True, "WHERE CAST(CONVERT(char,a.Date,112) AS DateTime) >= @Date1 AND CAST(CONVERT(char,a.Date,112) AS DateTime) <= @Date2 ", "") & "), " & _
                                " " & _
                                "v3 AS ( " & _
                                "SELECT COALESCE(b.PartNo,a.PartNo) AS PartNo, COALESCE(b.PartName, a.Partner) AS Partner, " & _
                                "COALESCE(b.PartShare,0.00) AS PartShare, COALESCE(SUM(a.Debit),0) AS 'Paid', COALESCE(SUM(a.Credit),0) AS 'Received', " & _
                                "COALESCE(SUM(a.Debit),0)-COALESCE(SUM(a.Credit),0) AS 'Balance' " & _
                                "FROM v2 a LEFT OUTER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                                "GROUP BY COALESCE(b.PartNo,a.PartNo), COALESCE(b.PartName, a.Partner), COALESCE(b.PartShare,0.00)), " & _
                                " " & _
                                "v4 AS ( " & _
                                "SELECT PartNo, Partner, PartShare AS 'Share%', Paid, Received, Balance, (SELECT SUM(Balance) FROM v3) AS 'Capital', " & _
                                "       CONVERT(decimal(18,2),PartShare-(((((SELECT SUM(Balance) FROM v3)*PartShare)/100)-Balance)/((CASE WHEN (SELECT SUM(Balance) FROM v3) = 0 THEN 1 ELSE (SELECT SUM(Balance) FROM v3) END)/100))) AS 'Invest%', " & _
                                "       CONVERT(decimal(18,2),(((SELECT SUM(Balance) FROM v3)*PartShare)/100)) AS 'Investment', " & _
                                "       ((((SELECT SUM(Balance) FROM v3)*PartShare)/100)-Balance) AS 'Difference' " & _
                                "FROM v3) "

        ' Each clause starts with AND and is appended after "WHERE InvType <> 0". Every clause
        ' here needs a matching parameter added below under the same condition, or the query fails
        ' on an undeclared variable.
        Dim strMod As String = ""

        ' Partner filtering needs both the check box and a non-empty partner number.
        If ckBxPartner.Checked = True And txtPartnerNo.Text <> "" Then
            ' The value is compared with v2's PartNo column. Sale and receipt rows get their
            ' PartNo from an inner join on tbPartners with PartNo 0. They therefore exist only if
            ' a partner 0 row exists, and they carry 0. Filtering on any other partner number
            ' leaves them out.
            strMod = strMod & " AND PartNo = @PartNo"
        End If

        ' Index 0 means all types. Any other entry's text must equal one of the Type literals from
        ' v1, such as 'Deposit' or 'Pay To', to match rows.
        If cboTrsType.SelectedIndex <> 0 Then
            ' This filter goes into the outer SELECT on v2 only. It narrows the movement grid but
            ' never reaches v3 or v4, so the share grid ignores it.
            strMod = strMod & " AND Type = @Type"
        End If

        ' Only check rows carry real bank and account numbers. All other sources carry 0, so they
        ' match only if the selected value is 0.
        If ckBxBankAcc.Checked = True Then
            ' The Items.Count tests keep a filter out when its list is empty. An empty bank list
            ' drops the bank clause rather than comparing with a selection that cannot exist. The
            ' bank and account clauses are decided separately.
            If cboBank.Items.Count <> 0 Then
                strMod = strMod & " AND BankNo = @BankNo"
            End If

            If cboAccount.Items.Count <> 0 Then
                strMod = strMod & " AND AccNo = @AccNo"
            End If
        End If

        ' Fill opens objConn when it is closed and closes it again afterwards, so this method
        ' never opens the shared connection itself, unlike GetAutoNumber.
        Dim DA_Partner As New SqlDataAdapter
        With DA_Partner
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' Every adapter and command on the form uses the same objConn. It has to be closed
                ' when Fill runs, or Fill leaves it open for the next caller.
                .Connection = objConn
                ' InvType is always 1 to 5, so this condition keeps every row and only gives the
                ' optional AND clauses something to attach to.
                .CommandText = strTrans & "SELECT * FROM v2 WHERE InvType <> 0 " & strMod & " ORDER BY Date"
                ' Both dates are always passed, even when the SQL omits the date filter. .Date
                ' drops the time, and because rows are dated at midnight, @Date2 includes its
                ' whole day.
                .Parameters.AddWithValue("@Date1", DateTimePicker3.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker4.Value.Date)
                ' The rate box must hold a decimal, because CDec throws on other text and that
                ' exception falls outside the SqlException handler. A rate of 0 makes the division
                ' in v2 fail in SQL, and the handler shows that error.
                .Parameters.AddWithValue("@Rate", CDec(txtRatePartners.Text))
                If ckBxPartner.Checked = True And txtPartnerNo.Text <> "" Then
                    ' The partner number goes in as text. SQL Server converts it for comparison
                    ' with the numeric PartNo, so non-numeric text raises a conversion error, and
                    ' the SqlException handler below shows it.
                    .Parameters.AddWithValue("@PartNo", txtPartnerNo.Text)
                End If
                If cboTrsType.SelectedIndex <> 0 Then
                    ' The displayed text is sent, not SelectedValue, because the SQL compares it
                    ' with the Type literals built in v1.
                    .Parameters.AddWithValue("@Type", cboTrsType.Text)
                End If
                If ckBxBankAcc.Checked = True Then
                    If cboBank.Items.Count <> 0 Then
                        ' SelectedValue is the list's value member, which is compared with BankNo.
                        ' Rows from sales, receipts, payments and expenses carry 0 here.
                        .Parameters.AddWithValue("@BankNo", cboBank.SelectedValue)
                    End If
                    If cboAccount.Items.Count <> 0 Then
                        .Parameters.AddWithValue("@AccNo", cboAccount.SelectedValue)
                    End If
                End If
            End With
        End With

        ' Only the fill is guarded. The parameter values above, including CDec on the rate box,
        ' are evaluated before this Try.
        Try
            ' Fill appends, so the previous result is cleared first. On a SQL error the message is
            ' shown and the method stops: a failed first fill leaves the table without columns.
            DTPartner.Clear()
            DA_Partner.Fill(DTPartner)
        Catch ex As SqlException
            MsgBox(ex.Message)
            ' Print is disabled on failure so that the button never stays enabled for a table that
            ' this run did not refresh.
            btnPrint.Enabled = False
            Exit Sub
        End Try

        ' Printing is only offered when the filtered list has rows.
        If DTPartner.Rows.Count <> 0 Then
            ' Both branches set Enabled explicitly, so the button always reflects the latest
            ' result, whatever the previous state was.
            btnPrint.Enabled = True
        Else
            btnPrint.Enabled = False
        End If

        With grdProjPartners
            ' Clearing DataSource first makes the grid rebind even though the same table object is
            ' reassigned.
            .DataSource = Nothing
            ' Rebinding regenerates the grid columns from DTPartner. Each name lookup below
            ' therefore depends on a v2 alias: if an alias is renamed, Columns returns Nothing and
            ' the property set throws.
            .DataSource = DTPartner

            ' v2 sends Balance as 0.00 on every row, so the SQL computes no running balance. The
            ' bound table and the three total boxes are passed to CalculateBalance after binding.
            ' This is why the call comes after DataSource is set and before the columns are
            ' styled.
            Call CalculateBalance(True, DTPartner, txtTotDebit, txtTotCredit, txtTotBalance)

            ' Hidden columns stay in both the grid and the bound table, so their values can still
            ' be read from each row by name.
            .Columns("PartNo").Visible = False
            .Columns("Partner").Width = 80
            With .Columns("Date")
                .Width = 70
                ' The time part is always midnight, because v1 casts each date through CONVERT
                ' style 112 (yyyymmdd). A date-only format therefore loses nothing.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Amount is the raw figure in the movement's own currency, shown next to its Currency
            ' symbol. Debit and Credit are converted.
            With .Columns("Amount")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Currency is the CurrSymb joined from Currencys on CurrNo. The inner join drops any
            ' movement whose currency number is not in that table.
            .Columns("Currency").Width = 50
            ' Debit and Credit are converted as value × CurrRate ÷ @Rate and rounded to 2
            ' decimals, with a missing CurrRate counted as 1. For example, 100 at CurrRate 1.5
            ' with a rate box of 3 shows 50.00.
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
            ' The SQL fills this with 0.00. The figures come from CalculateBalance.
            With .Columns("Balance")
                .Width = 90
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Type").Width = 70
            .Columns("Description").Width = 120
            .Columns("CurrNo").Visible = False
            ' LowRate falls back to 0 when CurrRate is null, whereas the Debit/Credit conversion
            ' falls back to 1. The two can disagree for the same row.
            .Columns("LowRate").Visible = False
            .Columns("BankNo").Visible = False
            .Columns("AccNo").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            ' InvType (1 to 5) tells which source a row came from. Together with InvNo and InvYear
            ' it identifies the originating document, and all three stay hidden in the bound data.
            .Columns("InvType").Visible = False
        End With


        '********** GRDPARTNERSSHARE ***********************
        Dim DA_PartnerShare As New SqlDataAdapter
        ' This adapter has its own command and parameter set. Only the three parameters that v1 to
        ' v4 reference are added, because no strMod clause is appended to this query.
        With DA_PartnerShare
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The share grid uses the same CTE text but none of the strMod filters, so only
                ' the date range and the rate change its figures.
                .CommandText = strTrans & "SELECT * FROM v4 ORDER BY PartNo "
                ' The dates are passed even when All Dates is chosen. The v2 text then contains no
                ' date filter, and the values are unused.
                .Parameters.AddWithValue("@Date1", DateTimePicker3.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker4.Value.Date)
                ' The rate box is parsed again here with CDec. Since the first command already
                ' parsed it, the same text yields the same rate for both grids.
                .Parameters.AddWithValue("@Rate", CDec(txtRatePartners.Text))
            End With
        End With

        ' Unlike the first fill, this handler has no Exit Sub. After an error the message is shown
        ' and the method carries on binding and styling the share grid.
        Try
            DTPartnerShare.Clear()
            DA_PartnerShare.Fill(DTPartnerShare)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With grdProjPartnersShare
            .DataSource = Nothing
            ' The table holds one row per partner from v4, ordered by PartNo. Movements whose
            ' partner is missing from tbPartners keep their own PartNo and name, through COALESCE
            ' in v3.
            .DataSource = DTPartnerShare
            ' The figures in this grid are computed, so it is read-only.
            .ReadOnly = True

            .Columns("PartNo").Visible = False
            .Columns("Partner").Width = 80
            ' Share% is the partner's stored PartShare, or 0.00 when the partner has no tbPartners
            ' row.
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
            ' Balance here is the partner's Paid minus Received from v3, summed over the date
            ' range. It is not the 0.00 column of the movement grid.
            With .Columns("Balance")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Capital is the same on every row: the sum of all partners' balances in v3.
            With .Columns("Capital")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Invest% works out as Share − (Investment − Balance) ÷ (Capital ÷ 100), which equals
            ' Balance as a percentage of Capital. With Capital 10000, Share 40 and Balance 3000,
            ' Investment is 4000, Difference 1000, and Invest% is 40 − 10 = 30. When Capital is 0,
            ' the divisor is replaced by 1 ÷ 100 to avoid a division by zero.
            With .Columns("Invest%")
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Investment is the partner's expected stake, Capital × Share ÷ 100, rounded to 2
            ' decimals. For example, 10000 × 40 ÷ 100 = 4000.00.
            With .Columns("Investment")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Difference is Investment minus Balance and is not rounded in SQL. Only the n2
            ' display format rounds it. A positive value means the balance is below the expected
            ' stake.
            With .Columns("Difference")
                .Width = 95
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Handles both radio buttons. The pickers are enabled only for the date-range option, which is
    ''' also the only case where the SQL filters by date.
    ''' </summary>
    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFromDates.CheckedChanged, rBtnAllDates.CheckedChanged
        ' Switching options raises CheckedChanged on both buttons, so this runs twice. Each run
        ' reads the current states, so both runs end the same way. The grids are not refreshed
        ' here; FillGrdPartners reads rBtnFromDates.Checked the next time it runs.
        If rBtnAllDates.Checked = True Then
            DateTimePicker4.Enabled = False
            DateTimePicker3.Enabled = False
        ElseIf rBtnFromDates.Checked = True Then
            DateTimePicker4.Enabled = True
            DateTimePicker3.Enabled = True
        End If
    End Sub

End Class
