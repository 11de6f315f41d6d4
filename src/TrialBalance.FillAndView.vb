' Builds and shows a trial balance. FillTrialBalance builds one SQL query from the form's filter
' controls and fills DTAcc. It binds the result to grd through DVAcc, sizes the grid columns and
' totals the converted debit and credit columns into the labels. Load sets default dates, year,
' currency and rate, then runs the view once before setting FormFinishLoad. cboCurr changes only
' refresh txtRate after that flag is set. Grid binding, sorting and Load all pass through
' FillColors. A double-click hands the current row's account and date settings to AccStatement.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' EndOfYearType "Closing" keeps only AccTypeNo 11, 13, 14 and 15, "Opening" drops those types,
    ''' and any other value adds no type filter. btnView passes "", so only callers elsewhere can
    ''' narrow by type.
    ''' </summary>
    Private Sub FillTrialBalance(Optional ByVal EndOfYearType As String = "")
        Dim daAcc As New SqlDataAdapter
        Dim strSQL As String, strSqlx As String
        Dim errSql As SqlException
        Dim i As Integer

        ' A fresh table on every call, so rows from an earlier view are never mixed with the new
        ' fill.
        DTAcc = New DataTable
        Dim strSqlDate As String = "", strSqlWhere As String = ""

        ' No date condition is added when rBtnAllDates is checked. The range form converts JnvDate
        ' to a yyyymmdd string and back, dropping the time. An entry late in the day on the end
        ' date therefore still passes "<= @Date2".
        If rBtnFromDates.Checked = True Then
            strSqlDate = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            ' With old balance, every year up to @Year is included, so earlier movements carry
            ' into the totals. Without it, only @Year itself counts.
            If ckBxWithOldBalance.Checked = True Then
                strSqlDate = "AND YEAR(b.JnvDate) <= @Year "
            Else
                strSqlDate = "AND YEAR(b.JnvDate) = @Year "
            End If
        End If
        If rBtnCurrency.Checked = True Then
            ' The currency condition is added only when cboCurrency has items. @CurrencyNo falls
            ' back to 0 only in that same empty case, where the condition is absent anyway.
            If cboCurrency.Items.Count > 0 Then
                strSqlDate += "AND a.AmountCurr = @CurrencyNo "
            End If
        End If

        ' The union below already splits rows into a TypeNo 1 branch and a TypeNo 2 branch. Adding
        ' "a.TypeNo = 1" here empties the credit branch, so the grid shows debit movements only.
        If rBtnDebit.Checked = True Then
            strSqlDate += "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked = True Then
            strSqlDate += "AND a.TypeNo = 2 "
        End If

        Dim iDebit As Decimal, iCredit As Decimal

        Dim AccDigitNo As Integer = 2
        ' AccNo is compared as text. With From "1" and To "12", "11" passes through "< @ToAccNo",
        ' and "12" and "125" pass through the LIKE prefix. To and its sub-accounts are therefore
        ' included.
        If ckAccFromTo.Checked = True Then
            strSqlWhere += " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If
        strSqlx = ""
        ' The end-of-year query ignores strSqlDate entirely, so the currency and debit/credit
        ' filters have no effect in this mode.
        If ckEndOfYear.Checked = False Then
            strSQL = "    SELECT a.AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                     "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                     "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
                     "     WHERE a.TypeNo = 1  " & strSqlDate & _
                     "   UNION ALL " & _
                     "     SELECT a.AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
                     "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                     "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
                     "     WHERE a.TypeNo = 2   " & strSqlDate & _
                     " "
        Else
            ' Prior-year lines for AccTypeNo 1, 3, 4, 5, 7, 8, 9, 10 and 12 are carried line by
            ' line. For types 2 and 6, prior-year lines collapse into one net row per account in
            ' Rate-converted amounts, with Rate 1 and AmountCurr 1. Prior debits of 500 and
            ' credits of 200 at rate 1 give one row with Debit 300 and TypeNo 1. Accounts netting
            ' to zero drop out through HAVING. Lines dated in @Year follow unchanged.
            strSQL = "    SELECT a.AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
               "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
               "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
               "     WHERE a.TypeNo = 1 AND AccTypeNo IN (1,3,4,5,7,8,9,10,12) AND YEAR(b.JnvDate) < @Year  " & _
               " " & _
               "   UNION ALL " & _
               "     SELECT a.AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
               "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
               "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
               "     WHERE a.TypeNo = 2 AND AccTypeNo IN (1,3,4,5,7,8,9,10,12) AND YEAR(b.JnvDate) < @Year  " & _
               "  " & _
               "   UNION ALL " & _
               "     SELECT AccId, (CASE WHEN SUM(Debit*Rate - Credit*Rate) >= 0 THEN SUM(Debit*Rate - Credit*Rate) ELSE 0.00 END) AS Debit, " & _
               "			      (CASE WHEN SUM(Debit*Rate - Credit*Rate) < 0 THEN ABS(SUM(Debit*Rate - Credit*Rate)) ELSE 0.00 END) AS Credit, 1 AS Rate, 1 AS AmountCurr, " & _
               "			      (CASE WHEN SUM(Debit*Rate - Credit*Rate) >= 0 THEN 1 ELSE 2 END) TypeNo " & _
               "     FROM ( " & _
               "     		SELECT a.AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo  " & _
               "  	    	FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef  " & _
               " 	    					  LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId  " & _
               " 	    	WHERE a.TypeNo = 1 AND AccTypeNo IN (2,6) AND YEAR(b.JnvDate) < @Year  " & _
               "  	    	UNION ALL  " & _
               " 		    SELECT a.AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo  " & _
               " 		    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef  " & _
               " 		    					  LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId  " & _
               " 		    WHERE a.TypeNo = 2 AND AccTypeNo IN (2,6) AND YEAR(b.JnvDate) < @Year        " & _
               " 		) a " & _
               "     GROUP BY AccId " & _
               "     HAVING SUM(Debit*Rate - Credit*Rate) <> 0   " & _
               " UNION ALL " & _
               "     SELECT a.AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
               "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
               "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
               "     WHERE a.TypeNo = 1 AND YEAR(b.JnvDate) = @Year " & _
               "   UNION ALL " & _
               "     SELECT a.AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
               "     FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
               "                       LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId " & _
               "     WHERE a.TypeNo = 2 AND YEAR(b.JnvDate) = @Year "
        End If

        With daAcc
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' Timeout in seconds; the query scans every journal line in range.
                .CommandTimeout = 500

                .Connection = objConn

                ' Without ckSum, vTrial2 groups by account and currency. Debit and Credit stay in
                ' each line's own amounts, while DebitLL and CreditLL hold Amount*Rate, rounded to
                ' 2 decimals per line before summing. With ckSum, currencies merge per account:
                ' Debit and Credit become the converted sums divided by @Rate, and AmountCurr
                ' becomes @CurrNo. A 100 debit at rate 1500 with @Rate 1500 shows Debit 100. The
                ' outer select splits Debit-Credit into BalanceDebit and BalanceCredit. It
                ' likewise splits (DebitLL-CreditLL)/@Rate, so DebitLL 150000 and CreditLL 300000
                ' at @Rate 1500 give CreditLL 100. Rows with zero Debit and Credit are dropped,
                ' and sorting by the built Account text groups rows per account.
                .CommandText = "WITH vTrial1 AS ( " & strSQL & ") " & _
                               " " & _
                               IIf(ckSum.Checked = False, _
                                ",vTrial2 AS (     SELECT AccId, SUM(Debit) AS Debit, SUM(Credit) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, AmountCurr     FROM vTrial1     GROUP BY AccId, AmountCurr)   " _
                               , ",vTrial2 AS (     SELECT AccId, (SUM(CONVERT(decimal(18,2),Debit*Rate))/@Rate) AS Debit, (SUM(CONVERT(decimal(18,2),Credit*Rate))/@Rate) AS Credit, SUM(CONVERT(decimal(18,2),Debit*Rate)) AS DebitLL, SUM(CONVERT(decimal(18,2),Credit*Rate)) AS CreditLL, @CurrNo AS AmountCurr     FROM vTrial1     GROUP BY AccId)   ") _
                                   & " " & _
                               "SELECT a.AccId, b.AccNo, b.AccName, b.SubAccMap, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.AmountCurr)),'')+': '+COALESCE(b.AccName,'') AS 'Account', " & _
                               "       a.Debit, a.Credit, " & _
                               "       (CASE WHEN (a.Debit-a.Credit) >= 0 THEN (a.Debit-a.Credit) ELSE 0.00 END) AS BalanceDebit, " & _
                               "       (CASE WHEN (a.Debit-a.Credit) < 0 THEN ABS(a.Debit-a.Credit) ELSE 0.00 END) AS BalanceCredit, c.CurrSymb AS Curr, " & _
                               "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) >= 0 THEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS DebitLL, " & _
                               "       (CASE WHEN CONVERT(decimal(18,2),((a.DebitLL-a.CreditLL)/@Rate)) < 0 THEN CONVERT(decimal(18,2), ABS((a.DebitLL-a.CreditLL)/@Rate)) ELSE 0.00 END) AS CreditLL, " & _
                               "       @CurrSymb AS Currency " & _
                               "FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
                               "               LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
                               "WHERE a.AccId Is Not NULL AND (a.Debit <> 0 OR a.Credit <> 0) " & _
                               strSqlWhere & _
                               " " & _
                               "" & _
                               IIf(EndOfYearType = "Closing", " AND b.AccTypeNo IN (11,13,14,15)", IIf(EndOfYearType = "Opening", " AND b.AccTypeNo NOT IN (11,13,14,15)", "")) & _
                               " " & _
                               "ORDER BY Account, a.AmountCurr "
                strSQL = .CommandText
                ' Every parameter is added whatever text was built; SQL Server ignores the ones
                ' the query does not mention. txtRate must hold text that CDec can convert.
                With .Parameters
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, cboCurrency.SelectedValue, 0))
                    .AddWithValue("@Rate", CDec(Me.txtRate.Text))
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@CurrSymb", cboCurr.Text)
                    .AddWithValue("@AccDigitNo", Convert.ToInt32(nupAccDigitNo.Value))
                    .AddWithValue("@FromAccNo", Me.txtFromAcc.Text)
                    .AddWithValue("@ToAccNo", Me.txtToAcc.Text)
                    .AddWithValue("@Year", Me.nupYear.Value)
                End With
                strSqlx = .CommandText
            End With
            ' On a SqlException only the message is shown. DVAcc and the grid are left bound to
            ' the previous result, so the grid, totals and buttons keep their earlier state.
            Try
                .Fill(DTAcc)
                DVAcc = New DataView(DTAcc)
            Catch myerr As SqlException
                errSql = myerr
                MsgBox(errSql.Message)
                Exit Sub
            End Try
        End With
        With grd
            .DataSource = Nothing
            .DataSource = DVAcc
            ' The width budget starts at the grid width less 20. Each money column takes 95, and
            ' Curr (when shown) and Currency take 40 each. Account gets the rest but never less
            ' than 120. A 1000-wide grid without ckSum leaves 980-6*95-40-40 = 330 for Account.
            Dim GrdWidth As Integer = .Width - 20
            .Columns("AccId").Visible = False
            .Columns("AccNo").Visible = False
            .Columns("AccName").Visible = False
            .Columns("SubAccMap").Visible = False
            ' These columns are optional; the query built here returns neither, so both blocks are
            ' skipped unless the columns already exist on the grid.
            If .Columns.Contains("ODebit") Then
                With .Columns("ODebit")
                    .HeaderText = "Opening Debit "
                    .Width = 95
                    GrdWidth -= 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            If .Columns.Contains("OCredit") Then
                With .Columns("OCredit")
                    .HeaderText = "Opening Credit "
                    .Width = 95
                    GrdWidth -= 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            With .Columns("DebitLL")
                .HeaderText = "Balance Debit " & cboCurr.Text
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("CreditLL")
                .HeaderText = "Balance Credit " & cboCurr.Text
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Debit")
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Credit")
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("BalanceDebit")
                .HeaderText = "Balance Debit"
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("BalanceCredit")
                .HeaderText = "Balance Credit"
                .Width = 95
                GrdWidth -= 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' With ckSum every row's currency is @CurrNo, so the per-row currency symbol adds
            ' nothing and is hidden.
            If Me.ckSum.Checked = True Then
                .Columns("Curr").Visible = False
            Else
                .Columns("Curr").Visible = True
                .Columns("Curr").Width = 40
                GrdWidth -= 40
            End If
            .Columns("Currency").Width = 40
            GrdWidth -= 40
            If GrdWidth < 120 Then GrdWidth = 120
            .Columns("Account").Width = GrdWidth

            ' The totals read DTAcc, not the view, so sorting the grid does not change them. They
            ' sum the columns converted to the cboCurr currency, making the balance comparable
            ' across currencies.
            iDebit = 0 : iCredit = 0
            For i = 0 To DTAcc.Rows.Count - 1
                iDebit += DTAcc.Rows(i)("DebitLL")
                iCredit += DTAcc.Rows(i)("CreditLL")
            Next
            Me.lblTotalDebit.Text = "Total Debit: " & iDebit.ToString("n2")
            Me.lblTotalCredit.Text = "Total Credit: " & iCredit.ToString("n2")
            Me.lblTotalBalance.Text = "Balance: " & (iDebit - iCredit).ToString("n2")
        End With
        ' Print and export are offered only when the grid has rows to output.
        If Me.grd.RowCount = 0 Then
            Me.btnPrint.Enabled = False
            Me.btnExport.Enabled = False
        Else
            Me.btnPrint.Enabled = True
            Me.btnExport.Enabled = True
        End If
    End Sub
#End Region

#Region "Forms"
    Private Sub TrialBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form's entry in the main status strip is added here and removed again in
        ' btnClose_Click.
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MTrialBalance})
        MainMenu.MTrialBalance.ForeColor = Color.Blue
        setMyCursor(Me, True)
        FillCboCurrency(cboCurr, False)
        ' pChangeDate decides whether the pickers default to the current month's first and last
        ' day, the year to the current year and cboCurr to the configured DefaultCurr. When it is
        ' False, values already placed on the form are kept.
        If pChangeDate = True Then
            Me.DateTimePicker1.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & 1)
            Me.DateTimePicker2.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & DateTime.DaysInMonth(Now.Year, Now.Month))
            Me.nupYear.Value = Now.Year
            Me.cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        End If
        ' The rate is shown with at least 2 and at most 6 decimals and digit grouping.
        ' FillTrialBalance converts it back with CDec for @Rate.
        Me.txtRate.Text = SelectLastRate(CInt(Me.cboCurr.SelectedValue)).ToString("#,##0.00####")
        Me.ckDivisionByMonth.Visible = False
        Me.lblTitle.Text = "Trial Balance"
        FillCboCurrency(Me.cboCurrency, False)
        ' PerformClick does nothing before the form is shown, so the handler is called.
        btnView_Click(btnView, EventArgs.Empty)
        Me.grBxAccFromTo.Visible = True
        Me.ckSum.Visible = True
        lblAccountsCount.Text = "Count: " & Me.grd.RowCount.ToString("n0")
        pFormName = ""
        setMyCursor(Me, False)
        FormFinishLoad = True
        FillColors()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The strip entry is removed before closing so the main menu does not keep a link to this
        ' form.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MTrialBalance)
        Me.Close()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        setMyCursor(Me, True)

        ' Double-clicking a column named SubType opens nothing; any other cell opens the statement
        ' for the current row.
        If Me.grd.RowCount <> 0 AndAlso grd.Columns(grd.SelectedCells(0).ColumnIndex).Name <> "SubType" Then
            ' AccStatement is closed first, so each double-click reloads it with the new account
            ' instead of reusing the open one.
            AccStatement.Close()
            pFormName = "AccStatement"
            AccStatement.lblAccountName.Text = "*" & Me.grd.CurrentRow.Cells("AccNo").Value & ": " & Me.grd.CurrentRow.Cells("AccName").Value
            AccStatement.txtAccMap.Text = Me.grd.CurrentRow.Cells("SubAccMap").Value
            AccStatement.txtAccId.Text = Me.grd.CurrentRow.Cells("AccId").Value
            ' Only the FromDates and Year modes copy their dates and currency. pChangeDate is set
            ' to False on AccStatement, the same flag this form's Load uses to decide whether to
            ' reset its date, year and currency defaults. With rBtnAllDates checked, AccStatement
            ' keeps its own settings.
            If Me.rBtnFromDates.Checked = True Then
                AccStatement.cboCurr.SelectedValue = Me.cboCurr.SelectedValue
                AccStatement.rBtnFromDates.Checked = True
                AccStatement.DateTimePicker1.Value = Me.DateTimePicker1.Value
                AccStatement.DateTimePicker2.Value = Me.DateTimePicker2.Value
                AccStatement.pChangeDate = False
            ElseIf Me.rbtnYear.Checked = True Then
                AccStatement.cboCurr.SelectedValue = Me.cboCurr.SelectedValue
                AccStatement.rbtnYear.Checked = True
                AccStatement.nupYear.Value = Me.nupYear.Value
                AccStatement.pChangeDate = False
            End If
            AccStatement.MdiParent = MainMenu
            AccStatement.Show()
        End If
        setMyCursor(Me, False)
    End Sub
#End Region

#Region "Controls"
    Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd.DataBindingComplete
        FillColors()
    End Sub

    ''' <summary>
    ''' Rows are recolored only when lblTitle is none of the three listed titles. Then a row with
    ''' Debit 0 turns red and any other row blue. Load sets the title to "Trial Balance", so for
    ''' this form the loop changes no row.
    ''' </summary>
    Private Sub FillColors()
        For i As Integer = 0 To Me.grd.RowCount - 1
            If Me.lblTitle.Text = "Trial Balance" Then Continue For
            If Me.lblTitle.Text = "Profit and Loss" Then Continue For
            If Me.lblTitle.Text = "Balance Sheet" Then Continue For
            If grd.Rows(i).Cells("Debit").Value = 0 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sorting rebuilds the rows' display order, so colors are applied again after it.
    ''' </summary>
    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        FillColors()
    End Sub

    ''' <summary>
    ''' The row count label is refreshed after every fill.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        setMyCursor(Me, True)
        FillTrialBalance("")
        lblAccountsCount.Text = "Count: " & Me.grd.RowCount.ToString("n0")
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' One handler serves all three date radios. It runs for both the radio losing and the one
    ''' gaining the check, and it reads the current state, so the result is the same each time.
    ''' Leaving year mode clears ckEndOfYear, so the end-of-year query can only run with rbtnYear
    ''' checked.
    ''' </summary>
    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnYear.CheckedChanged, rBtnAllDates.CheckedChanged, rBtnFromDates.CheckedChanged
        If rBtnAllDates.Checked = True Then
            Me.DateTimePicker1.Enabled = False
            Me.DateTimePicker2.Enabled = False
            Me.btnNextMonth.Enabled = False
            Me.btnPreviousMonth.Enabled = False
            Me.ckBxWithOldBalance.Checked = False
            Me.ckBxWithOldBalance.Visible = False
            Me.nupYear.Enabled = False
            Me.ckEndOfYear.Visible = False
            Me.ckEndOfYear.Checked = False
        ElseIf rBtnFromDates.Checked = True Then
            Me.DateTimePicker1.Enabled = True
            Me.DateTimePicker2.Enabled = True
            Me.btnNextMonth.Enabled = True
            Me.btnPreviousMonth.Enabled = True
            Me.ckBxWithOldBalance.Visible = True
            Me.nupYear.Enabled = False
            Me.ckEndOfYear.Visible = False
            Me.ckEndOfYear.Checked = False
        ElseIf rbtnYear.Checked = True Then
            Me.DateTimePicker1.Enabled = False
            Me.DateTimePicker2.Enabled = False
            Me.btnNextMonth.Enabled = False
            Me.btnPreviousMonth.Enabled = False
            Me.ckBxWithOldBalance.Visible = True
            Me.nupYear.Enabled = True
            Me.ckEndOfYear.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' cboCurrency is usable only in currency mode, matching FillTrialBalance, which adds the
    ''' currency filter only when rBtnCurrency is checked.
    ''' </summary>
    Private Sub rBtnCurrency_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnCurrency.CheckedChanged
        If Me.rBtnCurrency.Checked = True Then
            Me.cboCurrency.Enabled = True
        Else
            Me.cboCurrency.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Picking another display currency reloads its rate into txtRate. The grid itself changes only
    ''' on the next view.
    ''' </summary>
    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then Me.txtRate.Text = SelectLastRate(CInt(Me.cboCurr.SelectedValue)).ToString("#,##0.00####")
    End Sub
#End Region

End Class
