' Builds one parameterised SQL query from the form's filter controls, fills DTAcc with it, binds a
' DataView of the result to the grid, then styles the columns and totals the balances. The query
' is a chain of CTEs. vTrial1 splits journal lines into debit and credit columns.
' ViewCurrToCurrRateYear pairs currencies for @Year. vTrial2 sums each account at the line rate
' (LL) and at the chosen currency's cross rate (Ex). vTrial3 turns those sums into one-sided
' balances. The final SELECT names the accounts and applies strFilter. Grid styling and totals
' depend on the column names the query returns.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Data.SqlClient

Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ClosingYear only adds an account-type exclusion to the final filter; every other choice is
    ''' read from the form's controls when the call is made.
    ''' </summary>
    Private Sub FillTrialBalanceForRenvazoLatest(Optional ByVal ClosingYear As Boolean = False)
        Dim sqlDaAcc As New SqlClient.SqlDataAdapter
        ' DTAcc is replaced before the query runs, so after a failed fill it no longer holds the
        ' previous result.
        DTAcc = New DataTable

        'Fill Trial Balance View
        Dim sqlSelect As String
        Dim FillGroupBy As String
        Dim NoOfCurrRates As String
        Dim CurrRateField As String
        Dim sqlCommandText As String

        Dim strFilter As String = ""
        ' strDetailFilter goes inside vTrial2, where alias a is vTrial1 and has JnvDate and
        ' TypeNo. strFilter goes on the final SELECT, where a is vTrial3 and b is ChartAcc.
        Dim strDetailFilter As String = ""

        If rBtnFromDates.Checked = True Then
            ' Converting through style 112 drops the time of day, so an entry at 15:30 on the end
            ' day compares as midnight and still passes <= @Date2.
            strDetailFilter = " AND CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) >= @Date1  AND CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            ' a.DateYear only exists in vTrial3 when yrrate adds it, which happens under this same
            ' radio button further down.
            strFilter = " AND a.DateYear = @Year "
        End If
        If rBtnCurrency.Checked = True Then
            If cboCurrency.Items.Count > 0 Then
                strFilter = strFilter & "AND a.AmountCurr = @CurrencyNo "
            End If
        End If
        ' Type numbers follow vTrial1: TypeNo 1 lines fill Debit and TypeNo 2 lines fill Credit.
        If rBtnDebit.Checked = True Then
            strDetailFilter = strDetailFilter & "AND a.TypeNo = 1 "
        ElseIf rBtnCredit.Checked = True Then
            strDetailFilter = strDetailFilter & "AND a.TypeNo = 2 "
        End If

        Dim DebitLL, CreditLL As Decimal
        Dim LevelNo As Integer = 2

        If ckAccFromTo.Checked = True Then
            ' This is a string comparison on account numbers. With from "12" and to "15", accounts
            ' "12" and "1499" pass the range test, "15" and "1501" pass the LIKE prefix test, and
            ' "16" is excluded.
            strFilter = strFilter & " AND ((b.AccNo >= @FromAccNo AND b.AccNo < @ToAccNo) OR b.AccNo LIKE @ToAccNo+'%') "
        End If

        If ClosingYear Then
            ' For year closing, the listed account types are left out of the result.
            strFilter = strFilter & " AND b.AccTypeNo NOT IN (11,13,14,15) "
        End If

        If nupAccDigitNo.Enabled Then
            ' This keeps accounts whose number is no longer than @AccDigitNo characters. With 3
            ' digits, "121" equals its own first three characters and stays, while "1211" does
            ' not. A NULL AccNo gives 0 on both sides and stays.
            strFilter = strFilter & " AND COALESCE(SUBSTRING(b.AccNo,1,@AccDigitNo),0) = COALESCE(b.AccNo,0) "
        End If


        Dim yrrate, ViewCurrRate As String

        yrrate = ""
        ' Outside year mode, vTrial2 joins to ViewCurrToCurrRate as named here. Only the year
        ' variant is defined by CurrRateField.
        ViewCurrRate = "ViewCurrToCurrRate"
        NoOfCurrRates = "" : FillGroupBy = ""

        If rbtnYear.Checked = True Then
            ' yrrate is put into the SELECT and GROUP BY lists of vTrial2 and vTrial3 and into the
            ' final SELECT, so in year mode each account gets one row per journal year.
            yrrate = ", a.DateYear "
            ViewCurrRate = "ViewCurrToCurrRateYear"
        End If

        If ckSum.Checked = True Then
            NoOfCurrRates = " ,@CurrNo AS CurrNo2, @CurrSymb AS CurrSymb2 "
            FillGroupBy = " "
        Else
            NoOfCurrRates = " ,a.AmountCurr AS CurrNo2, b.CurrSymb2 "
            FillGroupBy = " ,a.AmountCurr, b.CurrSymb2 "
        End If

        ' For each currency, the rate row used for @Year is the Rates row with the highest Id in
        ' that year. Currencies with no such row keep the rate stored in Currencys. The cross join
        ' pairs each base currency b with each currency a. For base CurrNo 1 the rate of a is
        ' taken as is; otherwise the pair rate is b's rate divided by a's rate, rounded to 2
        ' places. For example, 1500 / 3 gives CurrRate2 500.00. Pairs where a has no rate at all
        ' are dropped.
        CurrRateField = " ,ViewCurrToCurrRateYear AS " & _
            "( " & _
            "SELECT b.CurrNo, b.CurrSymb, a.CurrNo AS CurrNo2, a.CurrSymb AS CurrSymb2, " & _
            "	  (CASE WHEN b.CurrNo = 1 THEN a.LowRate  " & _
            "ELSE CONVERT(decimal(18,2),COALESCE(b.LowRate, 1.00)/COALESCE(a.LowRate, 1.00)) END) AS LowRate2, " & _
            "	  (CASE WHEN b.CurrNo = 1 THEN a.HighRate " & _
            "ELSE CONVERT(decimal(18,2),COALESCE(b.HighRate,1.00)/COALESCE(a.HighRate,1.00)) END) AS HighRate2, " & _
            "	  (CASE WHEN b.CurrNo = 1 THEN a.CurrRate " & _
            "ELSE CONVERT(decimal(18,2),COALESCE(b.CurrRate,1.00)/ " & _
            "	  COALESCE(a.CurrRate,1.00)) END) AS CurrRate2, b.DateYear " & _
            "FROM (" & _
              "SELECT CurrNo, CurrSymb, LowRate, HighRate, CurrRate, DateYear " & _
              "      FROM (" & _
                  "SELECT a.CurrNo, a.CurrName, a.CurrSymb, COALESCE(c.LowRate,a.LowRate) AS LowRate, " & _
                  "	  	    COALESCE(c.HighRate,a.HighRate) AS HighRate, COALESCE(c.CurrRate,a.CurrRate) AS CurrRate, " & _
                  "	  	    a.CurrActive, a.UpdateRate, YEAR(c.DateRate) AS DateYear " & _
                  "	  FROM Currencys a LEFT OUTER JOIN " & _
                  "		   (SELECT a.* " & _
                  "				   FROM Rates a " & _
                  "				       INNER JOIN  " & _
                  "					  	(SELECT CurrNo, " & _
                  "                              MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate, " & _
                  "                              YEAR(DateRate) AS DateYear, MAX(Id) AS MaxId " & _
                  "                         FROM Rates " & _
                  "                         GROUP BY CurrNo, YEAR(DateRate)  " & _
                  "                       ) b ON Id = MaxId   " & _
                  "                 WHERE b.DateYear = @Year " & _
                  "	       ) c ON a.CurrNo = c.CurrNo" & _
                  ") a " & _
            ") a " & _
        "CROSS JOIN " & _
              "(SELECT CurrNo, CurrSymb, LowRate, CurrRate, HighRate, DateYear " & _
              "      FROM (" & _
                  "SELECT a.CurrNo, a.CurrName, a.CurrSymb, COALESCE(c.LowRate,a.LowRate) AS LowRate, " & _
                  "	  	    COALESCE(c.HighRate,a.HighRate) AS HighRate, COALESCE(c.CurrRate,a.CurrRate) AS CurrRate, " & _
                  "	  	    a.CurrActive, a.UpdateRate, YEAR(c.DateRate) AS DateYear " & _
                  "	  FROM currencys a LEFT OUTER JOIN " & _
                  "		   (SELECT a.* " & _
                  "				   FROM Rates a " & _
                  "				       INNER JOIN " & _
                  "					  	(SELECT CurrNo, " & _
                  "                              MAX(CAST(CONVERT(char, DateRate, 112) AS DateTime)) AS DateRate, " & _
                  "                              YEAR(DateRate) AS DateYear, MAX(Id) AS MaxId  " & _
                  "                         FROM Rates  " & _
                  "                         GROUP BY CurrNo, YEAR(DateRate)  " & _
                  "                       ) b ON Id = MaxId   " & _
                  "                 WHERE b.DateYear = @Year " & _
                  "	     ) c ON a.CurrNo = c.CurrNo" & _
                  ") a " & _
          ") b " & _
          "WHERE a.CurrRate IS NOT NULL) "

        ' vTrial2 joins each line only to rate rows whose base is @CurrNo. For ledger currency 1
        ' the Ex amount multiplies by CurrRate2; otherwise it divides. For example, a 100 debit at
        ' CurrRate2 500 gives DebitEx 0.20. A missing rate counts as 1.00. Each line is rounded to
        ' 2 places before summing.
        sqlSelect = "" & _
           "WITH vTrial1 AS ( " & _
           "    SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr AS CurrNo, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
           "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
           "    WHERE a.TypeNo = 1 " & _
           "  UNION ALL " & _
           "    SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.Exchange, a.AmountRate AS Rate, a.AmountCurr AS CurrNo, a.TypeNo, b.JnvDate, YEAR(b.JnvDate) AS DateYear " & _
           "    FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
           "    WHERE a.TypeNo = 2 " & _
           ") " & _
           "  " & _
           CurrRateField & _
           "  " & _
           ",vTrial2 AS ( " & _
           "    SELECT a.AccId, " & _
           "           SUM(a.Debit) AS Debit, " & _
           "           SUM(a.Credit) AS Credit, " & _
           "           SUM(CONVERT(decimal(18,2),a.Debit*a.Rate)) AS DebitLL, " & _
           "           SUM(CONVERT(decimal(18,2),a.Credit*a.Rate)) AS CreditLL, " & _
           "           SUM(CONVERT(decimal(18,2),(CASE WHEN @CurrNo = 1 THEN (a.Debit*COALESCE(b.CurrRate2,1.00)) ELSE (a.Debit/COALESCE(b.CurrRate2,1.00)) END))) AS DebitEx, " & _
           "           SUM(CONVERT(decimal(18,2),(CASE WHEN @CurrNo = 1 THEN (a.Credit*COALESCE(b.CurrRate2,1.00)) ELSE (a.Credit/COALESCE(b.CurrRate2,1.00)) END))) AS CreditEx, " & _
           "           b.CurrNo AS CurrNo2 " & _
           " " & yrrate & _
           "     FROM vTrial1 a LEFT OUTER JOIN (SELECT * FROM " & ViewCurrRate & " WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
           "    WHERE a.AccId IS NOT NULL " & strDetailFilter & _
           "    GROUP BY a.AccId, b.CurrNo " & yrrate & _
           ") " & _
           "   ,vTrial3 AS ( " & _
           "      SELECT a.AccId, a.Debit, a.Credit, a.DebitLL, a.CreditLL, a.DebitEx, a.CreditEx, " & _
           "           COALESCE(a.CurrNo2,@CurrNo) AS CurrNo2, " & _
           "           (CASE WHEN (a.DebitLL-a.CreditLL) >= 0 THEN (a.DebitLL-a.CreditLL) ELSE 0.00 END) AS BDebitLL, " & _
           "           (CASE WHEN (a.DebitLL-a.CreditLL) < 0  THEN ABS(a.DebitLL-a.CreditLL) ELSE 0.00 END) AS BCreditLL, " & _
           "           (CASE WHEN (a.DebitEx-a.CreditEx) >= 0 THEN (a.DebitEx-a.CreditEx) ELSE 0.00 END) AS BDebitEx, " & _
           "           (CASE WHEN (a.DebitEx-a.CreditEx) < 0  THEN ABS(a.DebitEx-a.CreditEx) ELSE 0.00 END) AS BCreditEx, " & _
           "           (CASE WHEN ((a.DebitLL-a.DebitEx)-(a.CreditLL-a.CreditEx)) >= 0 THEN ((a.DebitLL-a.DebitEx)-(a.CreditLL-a.CreditEx)) ELSE 0.00 END) AS DifOfExDebit, " & _
           "           (CASE WHEN ((a.DebitLL-a.DebitEx)-(a.CreditLL-a.CreditEx)) < 0  THEN ABS((a.DebitLL-a.DebitEx)-(a.CreditLL-a.CreditEx)) ELSE 0.00 END) AS DifOfExCredit " & _
           " " & yrrate & _
           "    FROM vTrial2 a" & _
           ") " & _
           " "

        sqlDaAcc.SelectCommand = New SqlClient.SqlCommand
        With sqlDaAcc.SelectCommand
            .CommandTimeout = 500
            ' AlvetraClass.objConn is used as is; the adapter opens and closes it around Fill if
            ' it is not already open.
            .Connection = AlvetraClass.objConn
            ' The Account label is the tree-map function result, then the currency number, ': ',
            ' the name and the note. COALESCE keeps the label non-null when ChartAcc has no match.
            ' ORDER BY sorts on this label.
            .CommandText = sqlSelect & _
              "SELECT a.AccId, dbo.fnGetAccNoTreeMap(b.AccId)+COALESCE(LTRIM(STR(a.CurrNo2)),'')+': '+COALESCE(b.AccName,'') +' '+COALESCE(b.AccNote,'') AS 'Account', " & _
              "       a.Debit, a.Credit, c.CurrSymb AS Currency, a.DebitLL, a.CreditLL, a.BDebitLL, a.BCreditLL, a.DifOfExDebit, a.DifOfExCredit, " & _
              "                         a.CurrNo2, b.AccNo, b.AccName, b.SubAccMap " & yrrate & " " & _
              "FROM vTrial3 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
              "               LEFT OUTER JOIN Currencys c ON a.CurrNo2 = c.CurrNo " & _
              "WHERE a.AccId Is Not NULL " & strFilter & " ORDER BY Account "
            ' Every parameter is added whatever filters were chosen, so the SQL text may reference
            ' any of them.
            .Parameters.AddWithValue("@Date1", Me.DateTimePicker1.Value.Date)
            .Parameters.AddWithValue("@Date2", Me.DateTimePicker2.Value.Date)
            ' @CurrencyNo falls back to 0 when the combo is empty, which is the same case where
            ' the currency clause is not appended.
            .Parameters.AddWithValue("@CurrencyNo", IIf(cboCurrency.Items.Count > 0, cboCurrency.SelectedValue, 0))
            ' txtRate must hold a number; CDec raises here, before the Try, if it does not.
            .Parameters.AddWithValue("@Rate", CDec(Me.txtRate.Text))
            ' @CurrNo is the target currency for the Ex columns, and vTrial3 uses it as CurrNo2
            ' when no rate row matched.
            .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
            .Parameters.AddWithValue("@CurrSymb", cboCurr.Text)
            .Parameters.AddWithValue("@AccDigitNo", Convert.ToInt32(nupAccDigitNo.Value))
            .Parameters.AddWithValue("@FromAccNo", Me.txtFromAcc.Text)
            .Parameters.AddWithValue("@ToAccNo", Me.txtToAcc.Text)
            .Parameters.AddWithValue("@Year", Me.nupYear.Value)

            sqlCommandText = .CommandText

            Try
                ' Only SqlException is caught. The method then returns before rebinding, so the
                ' grid keeps showing the previous DVAcc.
                sqlDaAcc.Fill(DTAcc)
                DVAcc = New DataView(DTAcc)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        'bind data to the grid
        Dim TotalWidth As Integer
        With Me.grd
            ' Clearing the data source first makes the grid regenerate its columns from the new
            ' view.
            .DataSource = Nothing
            .DataSource = DVAcc

            ' TotalWidth starts 20 pixels under the grid width. Each fixed column subtracts its
            ' width, and whatever remains goes to Account.
            TotalWidth = .Width - 20

            .Columns("AccId").Visible = False

            ' This query returns no ODebit, OCredit or Curr column, so these guarded blocks are
            ' skipped for it.
            If .Columns.Contains("ODebit") Then
                With .Columns("ODebit")
                    .HeaderText = "Opening Debit "
                    .Width = 95
                    TotalWidth = TotalWidth - 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("OCredit") Then
                With .Columns("OCredit")
                    .HeaderText = "Opening Credit "
                    .Width = 95
                    TotalWidth = TotalWidth - 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            With .Columns("Debit")
                ' The raw Debit and Credit sums mix line currencies, so they are hidden; only the
                ' LL columns are shown.
                .Visible = False
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Credit")
                .Visible = False
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("DebitLL")
                .HeaderText = "Mov. Debit " & cboCurr.Text
                .Width = 95
                TotalWidth = TotalWidth - 95
                .DefaultCellStyle.ForeColor = Color.Blue
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("CreditLL")
                .HeaderText = "Mov. Credit " & cboCurr.Text
                .Width = 95
                TotalWidth = TotalWidth - 95
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            If .Columns.Contains("BDebitLL") Then
                With .Columns("BDebitLL")
                    .HeaderText = "Balance Debit"
                    .Width = 95
                    TotalWidth = TotalWidth - 95
                    .DefaultCellStyle.ForeColor = Color.Blue
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("BCreditLL") Then
                With .Columns("BCreditLL")
                    .HeaderText = "Balance Credit"
                    .Width = 95
                    TotalWidth = TotalWidth - 95
                    .DefaultCellStyle.ForeColor = Color.Red
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("DifOfExDebit") Then
                With .Columns("DifOfExDebit")
                    .HeaderText = "Diff Exchange Debit"
                    ' The exchange-difference columns are not subtracted from TotalWidth, so
                    ' showing them does not narrow Account.
                    If ckDifferenceOfExchange.Checked Then
                        .Visible = True
                    Else
                        .Visible = False
                        .Width = 95
                    End If
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("DifOfExCredit") Then
                With .Columns("DifOfExCredit")
                    .HeaderText = "Diff Exchange Credit"
                    If ckDifferenceOfExchange.Checked Then
                        .Visible = True
                    Else
                        .Visible = False
                        .Width = 95
                    End If
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains("Curr") Then
                .Columns("Curr").Width = 40
                TotalWidth = TotalWidth - 40
            End If

            ' Currency is hidden, but its 40 pixels are still taken from TotalWidth.
            .Columns("Currency").Width = 40
            TotalWidth = TotalWidth - 40
            .Columns("Currency").Visible = False

            ' With a grid 800 wide: 780 - 4×95 - 40 gives 360 for Account. Narrower grids are held
            ' at 120.
            If TotalWidth < 120 Then
                TotalWidth = 120
            End If

            .Columns("Account").Width = TotalWidth
            .Columns("AccNo").Visible = False
            .Columns("AccName").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("CurrNo2").Visible = False
        End With

        'Display Totals
        DebitLL = 0
        ' Totals read DTAcc rows directly, not the view, so any sort or filter on DVAcc does not
        ' change them.
        CreditLL = 0
        For i As Integer = 0 To DTAcc.Rows.Count - 1
            ' vTrial3 always yields one of BDebitLL or BCreditLL as 0.00 per row. With DebitLL 700
            ' and CreditLL 1000, BDebitLL is 0 and BCreditLL is 300.
            DebitLL = DebitLL + DTAcc.Rows(i)("BDebitLL")
            CreditLL = CreditLL + DTAcc.Rows(i)("BCreditLL")
        Next

        lblTotalDebit.Text = "Total Debit: " & DebitLL.ToString("n2")
        lblTotalCredit.Text = "Total Credit: " & CreditLL.ToString("n2")
        ' The balance is total debit balances minus total credit balances; a negative value means
        ' credit exceeds debit.
        lblTotalBalance.Text = "Balance: " & (DebitLL - CreditLL).ToString("n2")

        ' Print and export are enabled only when the grid has at least one row.
        If grd.RowCount = 0 Then
            btnPrint.Enabled = False
            btnExport.Enabled = False
        Else
            btnPrint.Enabled = True
            btnExport.Enabled = True
        End If

    End Sub

End Class
