' Builds and runs one of three statement queries for the entered number and currency, depending on
' whether clients, organizations or suppliers is selected, and shows the result in grd.
' FillListDetails first builds strSelect from the date and debit/credit options, then splices it
' into the WHERE clause of the chosen query. The query is run through DA2 into a new DT2. The grid
' is then bound to DT2, totals are written to the three total boxes, and the columns are sized.
' FillBalance, CalculateBalance and FillColors are called at fixed points in that sequence, and
' the statement option decides whether FillBalance runs and which flag CalculateBalance receives.
Imports MultiLibrary.AlvetraClass

Partial Public Class Statements
    Inherits System.Windows.Forms.Form

    Private Sub FillListDetails()

        ' Holds extra WHERE conditions. Each one starts with " AND " because it is appended after
        ' the fixed "WHERE Code IS NOT NULL" at the end of every query.
        Dim strSelect As String = ""

        ' With no number entered in statement mode, btnName is clicked instead and nothing is
        ' queried. The single-line If applies both the click and Exit Sub only when both
        ' conditions hold.
        If txtNo.TextLength = 0 And rBtnStatment.Checked Then btnName.PerformClick() : Exit Sub

        ' Style 112 gives a yyyymmdd string, so the time of day is dropped before comparing. A row
        ' stamped 17:30 on the last chosen day becomes midnight of that day, equals @Date2, and is
        ' kept. The range is inclusive at both ends.
        If RbtnAllDate.Checked = False Then strSelect &= " AND (CAST(CONVERT(char(8), Date , 112) AS DateTime) >= @Date1   AND  CAST(CONVERT(char(8), Date , 112) AS DateTime) <= @Date2) "

        With DA2
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .CommandTimeout = 10000
                .Connection = objConn

                If rBtnClients.Checked Then

                    ' Debit keeps the previous-balance and sale rows, and Credit keeps settlement,
                    ' receipt and pay-to rows. With neither option checked, no type filter is
                    ' added.
                    If rBtnDebit.Checked Then
                        strSelect &= " AND InvType IN ('A PB', 'B SA') "
                    ElseIf rBtnCredit.Checked Then
                        strSelect &= " AND InvType IN ('C SAR', 'D RC', 'D Ex') "
                    End If

                    ' Five CTEs with the same twelve columns, in the same order, are stacked by
                    ' UNION ALL in vAll, so every branch must keep that column list aligned. OrdNo
                    ' puts previous balance first on a given day, then sales, bill settlements,
                    ' receipts and pay-to entries. The final ORDER BY also uses OrdNo after the
                    ' day.
                    .CommandText = "WITH  vPBalance AS " & _
                                   "( " & _
                                   "Select 1 AS OrdNo, 'Previous Balance' AS Invoice, Date, 0 AS Code, '' AS ProdName, " & _
                                   "0.00 AS Quantity, 0.00 AS Sale, Amount AS Debit, 0.00 AS Credit, 0 AS InvNo, 0 AS InvYear, 'A PB' AS InvType " & _
                                   "FROM   PBalance " & _
                                   "WHERE  SelectType = 1 AND SelectNo = @SelectNo AND CurrNo = @CurrNo " & _
                                   "), " & _
                                   "      vCreditSa AS " & _
                                   "( " & _
                                   "SELECT 2 AS OrdNo, (CASE WHEN a.IsReturn = 0 THEN 'Sale No ' ELSE 'Credit Note ' END) +LTRIM(STR(a.BillNo))+'/'+ LTRIM(STR(a.BillYear)) AS Invoice, a.BillDate AS 'Date', b.ProdNumber AS Code, c.ProdName +' ('+ COALESCE(b.Treatment,'')+')' AS ProdName, b.Quantity, ((b.Sale*(100-b.Discount)/100)*((b.VAT)/100+1)) AS Sale, " & _
                                   "       ((b.Quantity*((b.Sale*(100-b.Discount)/100))*((b.VAT)/100+1))*(100-a.BillGlobalDisc)/100) AS Debit, 0.00 AS Credit, a.BillNo AS InvNo, a.BillYear AS InvYear, 'B SA' AS InvType " & _
                                   "FROM   BillTitle a INNER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                                   "                   LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                                   "WHERE  a.ClientNo = @SelectNo AND a.BillCurrency = @CurrNo), " & _
                                   "        vDebitSa AS " & _
                                   "( " & _
                                   "SELECT 3 AS OrdNo, 'Receipt '+ LTRIM(STR(b.BillNo))+'/'+ LTRIM(STR(b.BillYear)) AS Invoice, b.BillDate AS 'Date', 0 AS Code, 'Sale '+c.TypeName AS ProdName, " & _
                                   "       0.00 AS Quantity, 0.00 AS Sale, 0.00 AS Debit, SUM(a.Amount*COALESCE(a.Rate,1)/COALESCE(b.BillLowRate,1)) AS Credit, b.BillNo AS InvNo, b.BillYear AS InvYear, 'C SAR' AS InvType " & _
                                   "FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                   "       BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                                   "WHERE  a.Type NOT IN (2, 3, 9) AND b.BillCurrency = @CurrNo AND ClientNo = @SelectNo " & _
                                   "GROUP BY ClientNo, BillCurrency, b.BillDate, b.BillNo, b.BillYear, c.TypeName), " & _
                                   "        vDebitRc AS " & _
                                   "( " & _
                                   "SELECT 4 AS OrdNo, 'Receipt '+ LTRIM(STR(a.RecNo))+'/'+ LTRIM(STR(a.RecYear)) AS Invoice, a.RecDate AS 'Date', 0 AS Code, a.RecReference+' '+COALESCE(a.Remarks,'') AS ProdName, " & _
                                   "       0.00 AS Quantity, 0.00 AS Sale, 0.00 AS Debit, a.RecTotal AS Credit, a.RecNo AS InvNo, a.RecYear AS InvYear, 'D RC' AS InvType " & _
                                   "FROM   RecTitle a INNER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                                   "WHERE  a.ClientNo = @SelectNo AND a.RecCurrency = @CurrNo), " & _
                                   "        vDebitPayTo AS " & _
                                   "( " & _
                                   "SELECT 5 AS OrdNo, 'Pay To '+ LTRIM(STR(a.ExpNo))+'/'+ LTRIM(STR(a.ExpYear)) AS Invoice, a.ExpDate AS 'Date', 0 AS Code, a.ExpReference+' '+COALESCE(a.ExpNote,'') AS ProdName, " & _
                                   "       0.00 AS Quantity, 0.00 AS Sale, 0.00 AS Debit, (a.ExpTotal+a.ExpTotalVat) AS Credit, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 'D Ex' AS InvType " & _
                                   "FROM   ExpTitle a INNER JOIN Clients b ON a.SelectNo = b.ClientNo " & _
                                   "WHERE  a.CategNo = 4 AND a.SelectNo = @SelectNo AND a.ExpCurrency = @CurrNo), " & _
                                   "  vAll AS " & _
                                   "( " & _
                                   "SELECT * FROM vPBalance " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vCreditSa " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vDebitSa " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vDebitRc " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vDebitPayTo) " & _
                                   " " & _
                                   "SELECT Invoice, Date, Code, ProdName AS Description, Quantity AS Qty, Sale AS Price, Debit, Credit , " & _
                                   "0.00 AS Balance, InvNo, InvYear, InvType " & _
                                   "FROM vAll " & _
                                   "WHERE Code IS NOT NULL " & strSelect & " " & _
                                   "ORDER BY CAST(CONVERT(char(8), Date , 112) AS DateTime), OrdNo, InvType, Credit, ProdName, Quantity DESC"

                ElseIf rBtnOrganizations.Checked Then

                    ' The same type filters as the client branch apply here. This query has no
                    ' pay-to CTE, so the 'D Ex' part of the Credit filter matches no rows.
                    If rBtnDebit.Checked Then
                        strSelect &= " AND InvType IN ('A PB', 'B SA') "
                    ElseIf rBtnCredit.Checked Then
                        strSelect &= " AND InvType IN ('C SAR', 'D RC', 'D Ex') "
                    End If

                    ' Character index 98 of pCurrentConfig (the 99th character) chooses between
                    ' two ways of matching rows. When it equals 1, rows are matched on the
                    ' organization's own OrgNo. Otherwise they are matched on ClientNo for clients
                    ' whose OrgNo is @SelectNo, and previous balances of those clients are added
                    ' to the organization's own. The string must be at least 99 characters long,
                    ' or Substring throws ArgumentOutOfRangeException. The IIf calls only pick
                    ' between two SQL fragments, so evaluating both sides is harmless.
                    .CommandText = "WITH  vPBalance AS " & _
                                   "( " & _
                                   "Select 1 AS OrdNo, 'Previous Balance' AS Invoice, Date, 0 AS Code, '' AS ProdName, " & _
                                   "0.00 AS Quantity, 0.00 AS Sale, Amount AS Debit, 0.00 AS Credit, 0 AS InvNo, 0 AS InvYear, 'A PB' AS InvType " & _
                                   "FROM   PBalance " & _
                                   "WHERE  SelectType = 2 AND SelectNo = @SelectNo AND CurrNo = @CurrNo " & _
                                   IIf(pCurrentConfig.Substring(98, 1) = 1, "", "UNION ALL " & _
                                   "Select 1 AS OrdNo, 'Previous Balance' AS Invoice, Date, 0 AS Code, '' AS ProdName, " & _
                                   "0.00 AS Quantity, 0.00 AS Sale, Amount AS Debit, 0.00 AS Credit, 0 AS InvNo, 0 AS InvYear, 'A PB' AS InvType " & _
                                   "FROM   PBalance " & _
                                   "WHERE  SelectType = 1 AND CurrNo = @CurrNo AND SelectNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                   "), " & _
                                   "      vCreditSa AS ( " & _
                                   "SELECT 2 AS OrdNo, 'Sale '+LTRIM(STR(a.BillNo))+'/'+ LTRIM(STR(a.BillYear)) AS Invoice, a.BillDate AS 'Date', b.ProdNumber AS Code, d.ClientName+'- '+c.ProdName +' ('+ COALESCE(b.Treatment,'')+')' AS ProdName, b.Quantity, ((b.Sale*(100-b.Discount)/100)*((b.VAT)/100+1)) AS Sale, " & _
                                   "       ((b.Quantity*((b.Sale*(100-b.Discount)/100))*((b.VAT)/100+1))*(100-a.BillGlobalDisc)/100) AS Debit, 0.00 AS Credit, a.BillNo AS InvNo, a.BillYear AS InvYear, 'B SA' AS InvType " & _
                                   "FROM   BillTitle a INNER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                                   "                   LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                                   "                   LEFT OUTER JOIN Clients d ON a.ClientNo = d.ClientNo " & _
                                   "WHERE  a.BillCurrency = @CurrNo AND " & IIf(pCurrentConfig.Substring(98, 1) = 1, " a.OrgNo = @SelectNo ", "a.ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                   " ), " & _
                                   "        vDebitSa AS ( " & _
                                   "SELECT 3 AS OrdNo, 'Receipt '+ LTRIM(STR(b.BillNo))+'/'+ LTRIM(STR(b.BillYear)) AS Invoice, b.BillDate AS 'Date', 0 AS Code, 'Sale '+c.TypeName AS ProdName, " & _
                                   "       0.00 AS Quantity, 0.00 AS Sale, 0.00 AS Debit, SUM(a.Amount*COALESCE(a.Rate,1)/COALESCE(b.BillLowRate,1)) AS Credit, b.BillNo AS InvNo, b.BillYear AS InvYear, 'C SAR' AS InvType " & _
                                   "FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                                   "                   LEFT OUTER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                                   "                   LEFT OUTER JOIN Clients d ON b.ClientNo = d.ClientNo " & _
                                   "WHERE  a.Type NOT IN (2, 3, 9) AND b.BillCurrency = @CurrNo AND " & IIf(pCurrentConfig.Substring(98, 1) = 1, " b.OrgNo = @SelectNo ", "b.ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                   "GROUP BY b.OrgNo, b.BillCurrency, b.BillDate, b.BillNo, b.BillYear, c.TypeName), " & _
                                   "        vDebitRc AS ( " & _
                                   "SELECT 4 AS OrdNo, 'Receipt '+ LTRIM(STR(a.RecNo))+'/'+ LTRIM(STR(a.RecYear)) AS Invoice, a.RecDate AS 'Date', 0 AS Code, c.ClientName+'- '+a.RecReference+' '+COALESCE(a.Remarks,'') AS ProdName, " & _
                                   "       0.00 AS Quantity, 0.00 AS Sale, 0.00 AS Debit, a.RecTotal AS Credit, a.RecNo AS InvNo, a.RecYear AS InvYear, 'D RC' AS InvType " & _
                                   "FROM   RecTitle a LEFT OUTER JOIN Organizations b ON a.OrgNo = b.OrgNo " & _
                                   "                  LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                                   "WHERE  a.RecCurrency = @CurrNo AND " & IIf(pCurrentConfig.Substring(98, 1) = 1, " a.OrgNo = @SelectNo ", "a.ClientNo IN (SELECT ClientNo FROM Clients WHERE OrgNo = @SelectNo) ") & _
                                   "), " & _
                                   " " & _
                                   " vAll AS ( " & _
                                   "SELECT * FROM vPBalance " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vCreditSa " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vDebitSa " & _
                                   "UNION ALL " & _
                                   "SELECT * FROM vDebitRc) " & _
                                   " " & _
                                   "SELECT Invoice, Date, Code, ProdName AS Description, Quantity AS Qty, Sale AS Price, Debit, Credit , 0.00 AS Balance, InvNo, InvYear, InvType " & _
                                   "FROM vAll " & _
                                   "WHERE Code IS NOT NULL " & strSelect & " " & _
                                   "ORDER BY CAST(CONVERT(char(8), Date , 112) AS DateTime), OrdNo, InvType, Credit, ProdName, Quantity DESC"

                ElseIf rBtnSuppliers.Checked Then

                    ' Supplier rows carry no OrdNo column. Their final ORDER BY uses the full
                    ' Date, then InvType, whose leading letters B, C and D put purchases before
                    ' returns, and returns before payments and pay-to entries on the same
                    ' timestamp.
                    If rBtnDebit.Checked Then
                        strSelect &= " AND InvType IN ('D PA', 'D Ex') "
                    ElseIf rBtnCredit.Checked Then
                        strSelect &= " AND InvType IN ('B PU', 'C RT') "
                    End If

                    ' A UNION ALL takes its column names from its first SELECT. So vDebitPa and
                    ' vDebitPayTo may call their columns Qty and Price while the outer query still
                    ' reads Quantity and Sale from vCreditPu.
                    .CommandText = "   WITH vCreditPu AS " & _
                                    "( " & _
                                    "SELECT 'Purchase '+ LTRIM(STR(a.ComNo))+'/'+ LTRIM(STR(a.ComYear)) AS Invoice, a.ComDate AS 'Date', b.ProdNumber AS Code, " & _
                                    "c.ProdName, b.Quantity, ((b.Cost * (100-b.Discount) /100) * ((b.VAT) / 100 + 1)) AS Sale,  " & _
                                    "      0.00 AS Debit, ((b.Quantity*((b.Cost*(100-b.Discount)/100))*((b.VAT)/100+1))*(100 - a.ComGlobalDisc)/100) AS Credit, a.ComNo AS InvNo, a.ComYear AS InvYear, 'B PU' AS InvType " & _
                                    "FROM   ComTitle a INNER JOIN ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                                    "       LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                                    "WHERE  a.SupNo = @SelectNo AND a.ComCurrency = @CurrNo), " & _
                                    "        vCreditRt AS " & _
                                    "( " & _
                                    "SELECT 'Return '+ LTRIM(STR(a.RetNo))+'/'+ LTRIM(STR(a.RetYear)) AS Invoice, a.RetDate AS 'Date', b.ProdNumber AS Code, c.ProdName, (b.Quantity - (b.Quantity * 2)) AS Quantity, (b.Cost * (100-b.Discount) /100) AS Sale, " & _
                                    "       0.00 AS Debit, (((b.Quantity-(b.Quantity*2))*(b.Cost*(100-b.Discount)/100))*(100-a.RetGlobalDisc)/100) AS Credit, a.RetNo AS InvNo, a.RetYear AS InvYear, 'C RT' AS InvType " & _
                                    "FROM   RetTitle a INNER JOIN RetDetails b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                                    "       LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                                    "WHERE  a.SupNo = @SelectNo AND a.RetCurrency = @CurrNo), " & _
                                    " " & _
                                    "        vDebitPa AS " & _
                                    "( " & _
                                    "SELECT 'Payment '+ LTRIM(STR(PayNo))+'/'+ LTRIM(STR(PayYear)) AS Invoice, PayDate AS 'Date', 0 AS Code, 'Payment' AS ProdName, " & _
                                    "       0.00 AS Qty, 0.00 AS Price, PayTotal AS Debit, 0.00 AS Credit, PayNo AS InvNo, PayYear AS InvYear, 'D PA' AS InvType " & _
                                    "FROM   PayTitle WHERE  SelectType = 3 AND SelectNo = @SelectNo AND PayCurrency = @CurrNo), " & _
                                    "        vDebitPayTo AS " & _
                                    "( " & _
                                    "SELECT 'Pay To '+ LTRIM(STR(a.ExpNo))+'/'+ LTRIM(STR(a.ExpYear)) AS Invoice, a.ExpDate AS 'Date', 0 AS Code, a.ExpReference+' '+COALESCE(a.ExpNote,'') AS ProdName, " & _
                                    "       0.00 AS Qty, 0.00 AS Price, 0.00 AS Debit, (a.ExpTotal+a.ExpTotalVat) AS Credit, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 'D Ex' AS InvType " & _
                                    "FROM   ExpTitle a INNER JOIN Suppliers b ON a.SelectNo = b.SupNo " & _
                                    "WHERE  a.CategNo = 3 AND a.SelectNo = @SelectNo AND a.ExpCurrency = @CurrNo)," & _
                                    "              vAll AS " & _
                                    "( " & _
                                    "SELECT * FROM vCreditPu " & _
                                    "UNION ALL " & _
                                    "SELECT * FROM vCreditRt " & _
                                    "UNION ALL " & _
                                    "SELECT * FROM vDebitPa " & _
                                    "UNION ALL " & _
                                    "SELECT * FROM vDebitPayTo) " & _
                                    " " & _
                                    "SELECT Invoice, Date, Code, ProdName AS Description, Quantity AS Qty, Sale AS Price, Debit, Credit , " & _
                                    "0.00 AS Balance, InvNo, InvYear, InvType " & _
                                    "FROM vAll " & _
                                    "WHERE Code IS NOT NULL " & strSelect & " " & _
                                    "ORDER BY Date, InvType, Credit, ProdName, Quantity DESC"

                End If

                ' All four parameters are always added. @Date1 and @Date2 are unused when all
                ' dates are selected, which SQL Server accepts. @SelectNo is passed as the text
                ' from txtNo, and @CurrNo as the combo box's selected value.
                With .Parameters
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@SelectNo", txtNo.Text)
                    .AddWithValue("@CurrNo", cboCurrency.SelectedValue)
                End With

                Dim ResultSQL As String = .CommandText

            End With

            ' A fresh table is created on each call, so rows from an earlier query never carry
            ' over into this one.
            DT2 = New DataTable

            ' In statement mode, FillBalance receives the new table before any query rows are
            ' loaded into it.
            If rBtnStatment.Checked = True Then Call FillBalance(DT2)

            ' A SQL error is only reported. Execution then continues and binds whatever DT2 holds,
            ' so the grid can show an empty or partial result.
            Try
                .Fill(DT2)
            Catch x As Data.SqlClient.SqlException
                MsgBox(x.Message)
            End Try
        End With

        With grd
            ' Clearing the data source first makes the grid drop its current binding before
            ' binding to the new table.
            .DataSource = Nothing
            .DataSource = DT2

            ' Statement mode passes True to CalculateBalance, and every other mode passes False.
            ' The same table and the same three total boxes are passed in both cases.
            If rBtnStatment.Checked = True Then
                CalculateBalance(True, DT2, txtTotDebit, txtTotCredit, txtTotBalance)
            Else
                CalculateBalance(False, DT2, txtTotDebit, txtTotCredit, txtTotBalance)
            End If

            ' Debit and Credit are summed over the grid's rows, not over DT2. Each cell value is
            ' an Object that is converted on addition.
            Dim d As Double = 0, c As Double = 0

            For i As Integer = 0 To .RowCount - 1
                d += .Rows(i).Cells("Debit").Value
                c += .Rows(i).Cells("Credit").Value

                If .Rows(i).Cells("InvType").Value = "B SA" Or .Rows(i).Cells("InvType").Value = "D PA" Then Continue For

                If .Rows(i).Cells("InvType").Value = "C SAR" Or .Rows(i).Cells("InvType").Value = "D RC" Or .Rows(i).Cells("InvType").Value = "B PU" Or .Rows(i).Cells("InvType").Value = "C RT" Then Continue For

            Next

            ' These assignments replace whatever the three total boxes held before, including
            ' anything set during the CalculateBalance call. The balance is Debit minus Credit.
            ' For example, 189.81 minus 100 shows as 89.81, and "n2" adds the current culture's
            ' group separators, so 1234.5 shows as 1,234.50 under en-US.
            txtTotDebit.Text = CDec(d).ToString("n2")
            txtTotCredit.Text = CDec(c).ToString("n2")
            txtTotBalance.Text = CDec(d - c).ToString("n2")

            ' Column layout is applied only when rows came back. With an empty result, the
            ' previous widths and formats stay untouched.
            If DT2.Rows.Count <> 0 Then
                ' The grid width minus 20 is the budget for the fixed-width columns. Invoice,
                ' Date, Qty, Price, Debit, Credit and Balance take 430 in total, and Description
                ' gets the rest. A grid 1000 wide leaves 980 minus 430, which is 550, for
                ' Description.
                Dim W As Integer = grd.Width - 20

                .Columns("Invoice").Width = 110 : W -= 110
                ' The day-month-year format affects display only. The DateTime value stays in the
                ' table, including its time.
                With .Columns("Date") : .Width = 70 : W -= 70 : .DefaultCellStyle.Format = "dd/MM/yyyy" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
                .Columns("Qty").Width = 40 : W -= 40 : .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                With .Columns("Price") : .HeaderText = "U. Price" : .Width = 70 : W -= 70 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
                With .Columns("Debit") : .Width = 70 : W -= 70 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
                With .Columns("Credit") : .Width = 70 : W -= 70 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
                With .Columns("Balance") : .Width = 70 : W -= 70 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

                ' These columns stay in DT2 and in the grid so their values can still be read, as
                ' the InvType checks in the loop above do. They are only hidden from view.
                .Columns("Code").Visible = False : .Columns("InvNo").Visible = False : .Columns("InvYear").Visible = False : .Columns("InvType").Visible = False

                ' Code is hidden, so its width is not taken from the budget. If the fixed columns
                ' exceed the grid width, W becomes small or negative here.
                .Columns("Description").Width = W
            End If

        End With

        ' On a single-line If, each side of Else runs all of its colon-separated statements. So
        ' both buttons are enabled together when there are rows, and disabled together when there
        ' are none.
        If DT2.Rows.Count <> 0 Then btnPrint.Enabled = True : btnExport.Enabled = True Else btnPrint.Enabled = False : btnExport.Enabled = False

        ' Coloring runs after binding and layout, so it is applied to the rows the grid shows now.
        FillColors(grd)
        ' RowCount is taken from the grid rather than DT2. "n0" shows it as a whole number with
        ' group separators, such as 1,250.
        lblTotRows.Text = "Total Records: " & CDec(grd.RowCount).ToString("n0")

    End Sub

End Class
