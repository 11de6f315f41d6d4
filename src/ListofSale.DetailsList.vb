' Builds and runs one of five SQL report queries over sale bills, then binds the result to
' grdListSale and shapes its columns. FillListDetails first turns the filter checkboxes into three
' SQL fragments: bill and line conditions, Stock item conditions on alias s, and a sign test on
' the grouped quantity. The ckItemsNotSold, ckBxDivisionBy and grouping radio buttons then choose
' the query text, every parameter is attached, and DA fills a new table; DT and DV are replaced
' only when that succeeds. Grid layout follows the same branch choice, option checkboxes follow
' the columns present, and CalculateTotals runs last. The wait cursor set at the start is reset
' before each Exit Sub and at the end.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class ListofSale
    Inherits Form

    ''' <summary>
    ''' Reads control state and AlvetraClass settings at call time; the only results kept between
    ''' calls are DT, DV and the command left on DA.
    ''' </summary>
    Private Sub FillListDetails()
        AlvetraClass.setMyCursor(Me, True)
        ' strConditionMain tests BillTitle (b) and BillDetails (a) columns and goes inside the
        ' first CTE of each query. strConditionSecond tests Stock columns through alias s.
        ' strConditionStatus tests the grouped Qty. Each fragment starts with AND so it can follow
        ' a fixed first condition such as b.BillYear <> 0.
        Dim strConditionMain As String = ""
        Dim strConditionSecond As String = ""
        Dim strConditionStatus As String = ""

        ' Style 112 drops the time part, so the range compares whole days and includes both ends:
        ' a bill late in the afternoon on the @Date2 day still matches. Without the checkbox only
        ' the single @Date0 day is kept, so a day filter is always present.
        If ckBxReqDate.Checked Then
            strConditionMain &= " AND (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) <= @Date2) "
        Else
            strConditionMain &= " AND (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) = @Date0) "
        End If
        ' With both boxes checked, the full BillDate, time included, is compared with start and
        ' end bounds built from the date and time parameters. This is added on top of the day
        ' filter above.
        If ckBxReqDateTime.Checked And ckBxReqTime.Checked Then
            strConditionMain &= " AND (b.BillDate >= @Date1 + ' ' + @Time1) " & _
            " AND (b.BillDate <= @Date2 + ' ' + @Time2) "
        ElseIf ckBxReqTime.Checked Then
            ' With only the time box checked, style 108 keeps just hh:mi:ss, so the same window
            ' applies to every day of the date filter, e.g. 09:00 to 17:30 on each day.
            strConditionMain &= " AND (CAST(CONVERT(char, b.BillDate, 108) AS DateTime) >= @Time1) " & _
                                " AND (CAST(CONVERT(char, b.BillDate, 108) AS DateTime) <= @Time2) "
        End If

        ' The station test is added only when DT7 has rows. The @Station parameter below uses the
        ' same guard, so the SQL never refers to a parameter that was not supplied.
        If DT7.Rows.Count <> 0 Then
            If ckBxStation.Checked And cboStation.Enabled = True Then
                strConditionMain &= " AND a.StationId = @Station "
            End If
        End If
        ' Each lookup filter needs its checkbox on and a non-empty name box. The value compared is
        ' the number box's text, which is sent as a parameter below.
        If ckBxEmp.Checked And Not txtEmp.Text = "" And Not txtEmpNo Is Nothing Then
            strConditionMain &= " AND b.EmpNo = @EmpNo "
        End If
        If ckBxSalesman.Checked And Not txtSalesman.Text = "" And Not txtSalesmanNo Is Nothing Then
            strConditionMain &= " AND b.ManNo = @ManNo "
        End If
        If ckBxCli.Checked And Not txtCli.Text = "" And Not txtCliNo Is Nothing Then
            strConditionMain &= " AND b.ClientNo = @ClientNo "
        End If
        If ckBxWarehouse.Checked And Not txtWarehouse.Text = "" And Not txtWarehouseNo Is Nothing Then
            strConditionMain &= " AND a.WareNo = @WareNo "
        End If
        ' Credit = 1 is a literal, so this filter needs no parameter.
        If ckBxCreditors.Checked Then
            strConditionMain &= " AND b.Credit = 1 "
        End If
        ' These Stock tests use alias s. That alias exists in the outer query of the undivided and
        ' not-sold lists and inside VDetails of the divided lists, which is why these tests are
        ' kept apart from strConditionMain.
        If ckBxBrand.Checked And Not txtBrand.Text = "" And Not txtBrandNo Is Nothing Then
            strConditionSecond &= " AND s.BrandNo = @BrandNo "
        End If
        If ckBxCount.Checked And Not txtCount.Text = "" And Not txtCountNo Is Nothing Then
            strConditionSecond &= " AND s.CountryNo = @CountryNo "
        End If
        If ckBxSup.Checked And Not txtSup.Text = "" And Not txtSupNo Is Nothing Then
            strConditionSecond &= " AND s.SupNo = @SupNo "
        End If
        If ckBxTyp.Checked And Not txtTyp.Text = "" And Not txtTypNo Is Nothing Then
            strConditionSecond &= " AND s.ProdType = @ProdType "
        End If

        ' The sign test runs on the summed quantity of a group, not on single lines. A product
        ' sold 4 and returned 4 has Qty 0 and is dropped by both choices; with neither radio
        ' button checked, no sign filter applies. The not-sold query does not use it.
        If rBtnSales.Checked Then
            strConditionStatus &= " AND Qty > 0 "
        ElseIf rBtnReturns.Checked Then
            strConditionStatus &= " AND Qty < 0 "
        End If

        ' DT and DV are replaced only after a successful Fill, so Print reads the rows shown.
        Dim DTNew As New DataTable
        With DA
            ' A new command each call starts with an empty parameter list, so the AddWithValue
            ' calls below do not pile up across refreshes.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' Timeout in seconds.
                .CommandTimeout = 600
                If Not ckItemsNotSold.Checked Then
                    If Not ckBxDivisionBy.Checked Then
                        ' This method sets the label only in the undivided list branch; the other
                        ' branches leave it as it was.
                        lblPercentOfReport.Text = "% of Report Sorted By: Description (A to Z)"

                        ' BillType is used only in this branch. The pBelbeNor setting relabels
                        ' 'Sale' as 'Out' and anything else as 'In'.
                        Dim strHeaderBillType As String = " BillType, "
                        ' strColumnBillType is the GROUP BY part. It is emptied together with the
                        ' header change so that the CASE over SUM(Quantity) is valid once BillType
                        ' is no longer grouped.
                        Dim strColumnBillType As String = " BillType, "
                        ' With the summed option, sales and returns of one product merge into one
                        ' row labelled by the sign of the net quantity: 5 sold and 2 returned give
                        ' Qty 3 and 'Sale', 2 sold and 5 returned give -3 and 'Return', and a net
                        ' 0 is labelled 'Return'.
                        If rBtnSumSalesReturns.Checked Then
                            strHeaderBillType = " (CASE WHEN SUM(Quantity) > 0 THEN 'Sale' ELSE 'Return' END) AS 'BillType', "
                            strColumnBillType = ""
                        End If
                        ' VDetails prices each bill line: cost is
                        ' Cost×BillLowRate×Quantity/@CurrRate, and sale applies the line discount,
                        ' then the bill discount. With Sale 100, BillLowRate 1, Discount 10,
                        ' BillGlobaldisc 5, Quantity 2 and @CurrRate 1, TotSale = 2×90×0.95 = 171.
                        ' VSumQtySale sums per product, and per BillType unless summed.
                        ' vSumQtyItem adds the Items stock of sold products. The outer query joins
                        ' Stock for name and QtyMin, and guards the averages and Profit% against a
                        ' zero divisor.
                        .CommandText = "WITH VDetails    AS (SELECT  a.BillType, a.ProdNumber, a.Quantity, (((a.Cost*b.BillLowRate)*a.Quantity)/@CurrRate) AS TotCost, " & _
                             "                (a.Quantity*(((a.Sale*b.BillLowRate)*(100-a.Discount)/100)*(100-b.BillGlobaldisc)/100)/@CurrRate) AS TotSale                 " & _
                             "                FROM    BillDetails a INNER JOIN BillTitle b " & _
                             "                        ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                             "                        LEFT OUTER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                             "                WHERE   b.BillYear <> 0 " & strConditionMain & " ), " & _
                             "VSumQtySale AS (SELECT " & strHeaderBillType & " ProdNumber, SUM(Quantity) AS Qty, SUM(TotCost) AS TotCost, SUM(TotSale) AS TotSale " & _
                             "                FROM VDetails " & _
                             "                GROUP BY " & strColumnBillType & " ProdNumber), " & _
                             "vSumQtyItem AS (SELECT IteNo, SUM(IteQty) AS IteQty " & _
                             "                FROM Items INNER JOIN VSumQtySale ON Items.IteNo = VSumQtySale.ProdNumber " & _
                             "                GROUP BY BillType, IteNo, ProdNumber) " & _
                             " " & _
                             "SELECT DISTINCT " & _
                             "       a.ProdNumber AS Code, " & _
                             IIf(AlvetraClass.pBelbeNor, "(CASE WHEN BillType = 'Sale' THEN 'Out' ELSE 'In' END)", "BillType") & " AS Type, ProdName AS 'Description', Qty AS 'Sold Qty', 0.0 AS 'Avg/Month', COALESCE(IteQty,0.00) AS 'Stock', QtyMin AS 'Qty Min', " & _
                             "       (CASE WHEN Qty = 0 THEN 0 ELSE (a.TotCost/Qty) END) AS 'Avg Cost', a.TotCost AS 'Total Cost', " & _
                             "       (CASE WHEN Qty = 0 THEN 0 ELSE (a.TotSale/Qty) END) AS 'Avg Sale', a.TotSale AS 'Total Sale', " & _
                             "       (CASE WHEN TotSale = 0 THEN 0.00 ELSE (((TotSale-TotCost)*100)/TotSale) END) AS 'Profit%', " & _
                             "       0.00 AS 'Sales%', 0.00 AS 'Cumulative%' " & _
                             "FROM   VSumQtySale a INNER JOIN Stock s ON a.ProdNumber = s.ProdNumber " & _
                             "       LEFT OUTER JOIN vSumQtyItem c ON a.ProdNumber = c.IteNo " & _
                             "WHERE ProdName LIKE @Search " & strConditionStatus & " " & strConditionSecond & " " & _
                             "ORDER BY ProdName "
                    Else
                        ' strColumnDate goes into the SELECT of VDetails. strHeaderDate goes into
                        ' the SELECT and GROUP BY of VSumQtySale and into the outer SELECT.
                        ' strOrderBy leads the ORDER BY. If no period radio button is checked, all
                        ' three stay empty and rows are grouped by the name key alone.
                        Dim strColumnDate As String = ""
                        Dim strHeaderDate As String = ""
                        Dim strOrderBy As String = ""
                        If RbtnDate.Checked Then
                            ' Every period choice yields an M column, a constant 0 for days and
                            ' years, so the grid code can hide M whichever period is shown.
                            strColumnDate = " 0 AS M, CAST(CONVERT(char, b.BillDate, 112) AS DateTime) AS 'Date', "
                            strHeaderDate = " M, Date, "
                            strOrderBy = " Date, "
                        ElseIf RbtnMonth.Checked Then
                            ' Ordering uses the numeric Y and M, not the Month text, so months run
                            ' in calendar order rather than alphabetically. The label is the month
                            ' name followed by the year.
                            strColumnDate = " MONTH(BillDate) AS M, YEAR(BillDate) AS Y, LTRIM(DATENAME(MONTH,(BillDate))) + ' ' + LTRIM(STR(YEAR(BillDate))) AS 'Month', "
                            strHeaderDate = " M, Month, Y, "
                            strOrderBy = " Y, M, "
                        ElseIf RbtnYear.Checked Then
                            strColumnDate = " 0 AS M, YEAR(BillDate) AS 'Year', "
                            strHeaderDate = "M, Year, "
                            strOrderBy = " Year, M, "
                        End If

                        ' The three groupings share one pattern and differ in the key: type,
                        ' supplier, or supplier plus item. Here strConditionSecond sits inside
                        ' VDetails, where Stock is joined as s. Supplier and item lists order by
                        ' SupName before the period, so each supplier's rows stay together; type
                        ' rows order by period first, then TypeNo.
                        If RBtnType.Checked Then
                            ' Total Profit is TotSale minus TotCost, and Profit% divides it by
                            ' TotSale. TotSale 171 with TotCost 120 gives 51 and about 29.82%. A
                            ' zero TotSale yields 0.00 instead of a division error.
                            .CommandText = "WITH VDetails    AS (SELECT " & strColumnDate & " s.ProdType, a.BillType, a.ProdNumber, a.Quantity, " & _
                                "                (((a.Cost*b.BillLowRate)*a.Quantity)/@CurrRate) AS TotCost, " & _
                                "                ((((((a.Sale*b.BillLowRate)*(100-a.Discount)/100)*a.Quantity)/100)*(100-b.BillGlobalDisc))/@CurrRate) AS TotSale " & _
                                "                FROM    BillDetails a INNER JOIN BillTitle b " & _
                                "                        ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                "                        INNER JOIN Stock s ON a.ProdNumber = s.ProdNumber " & _
                                "                WHERE   b.BillYear <> 0 " & strConditionMain & " " & strConditionSecond & " ), " & _
                                "VSumQtySale AS (SELECT " & strHeaderDate & " TypeNo, TypeName, SUM(Quantity) AS Qty, SUM(TotCost) AS TotCost , SUM(TotSale) AS TotSale, " & _
                                "                (SUM(TotSale) - SUM(TotCost)) AS TotProfit " & _
                                "                FROM VDetails LEFT OUTER JOIN Type ON VDetails.ProdType = Type.TypeNo " & _
                                "                GROUP BY " & strHeaderDate & " TypeName, TypeNo ) " & _
                                "SELECT " & strHeaderDate & " TypeName AS 'Name', Qty AS 'Sold Qty', TotCost AS 'Total Cost', TotSale AS 'Total Sale', 0.00 AS 'Sales%', TotProfit AS 'Total Profit', " & _
                                "       (CASE WHEN TotSale = 0 THEN 0.00 ELSE ((TotProfit * 100) / TotSale) END) AS 'Profit%' " & _
                                "FROM   VSumQtySale WHERE TypeName LIKE @Search " & strConditionStatus & " ORDER BY " & strOrderBy & " TypeNo "
                        ElseIf RBtnSup.Checked Then
                            ' Like the type grouping, this TotSale applies BillGlobalDisc.
                            ' Supplier totals therefore match type totals for the same bills.
                            .CommandText = "WITH VDetails    AS (SELECT " & strColumnDate & " s.SupNo, a.BillType, a.ProdNumber, a.Quantity, " & _
                                "                (((a.Cost*b.BillLowRate)*a.Quantity)/@CurrRate) AS TotCost, " & _
                                "                ((((((a.Sale*b.BillLowRate)*(100-a.Discount)/100)*a.Quantity)/100)*(100-b.BillGlobalDisc))/@CurrRate) AS TotSale " & _
                                "                FROM    BillDetails a INNER JOIN BillTitle b " & _
                                "                        ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                "                        INNER JOIN Stock s ON a.ProdNumber = s.ProdNumber " & _
                                "                WHERE   b.BillYear <> 0 " & strConditionMain & " " & strConditionSecond & " ), " & _
                                "VSumQtySale AS (SELECT " & strHeaderDate & " Suppliers.SupNo, SupName, SUM(Quantity) AS Qty, SUM(TotCost) AS TotCost , SUM(TotSale) AS TotSale, " & _
                                "                (SUM(TotSale) - SUM(TotCost)) AS TotProfit " & _
                                "                FROM VDetails LEFT OUTER JOIN Suppliers ON VDetails.SupNo = Suppliers.SupNo " & _
                                "                GROUP BY " & strHeaderDate & " SupName, Suppliers.SupNo ) " & _
                                "SELECT " & strHeaderDate & " SupName AS 'Name', Qty AS 'Sold Qty', TotCost AS 'Total Cost', TotSale AS 'Total Sale', 0.00 AS 'Sales%', TotProfit AS 'Total Profit', " & _
                                "       (CASE WHEN TotSale = 0 THEN 0.00 ELSE ((TotProfit * 100) / TotSale) END) AS 'Profit%' " & _
                                "FROM   VSumQtySale WHERE SupName LIKE @Search " & strConditionStatus & " ORDER BY SupName, " & strOrderBy & " SupNo "
                        ElseIf RBtnStock.Checked Then
                            ' TotSale here also applies BillGlobalDisc, as the other groupings
                            ' and the undivided list apply the bill-wide discount.
                            .CommandText = "WITH VDetails    AS (SELECT " & strColumnDate & " s.SupNo, s.ProdName, a.BillType, a.ProdNumber, a.Quantity, " & _
                                "                (((a.Cost*b.BillLowRate)*a.Quantity)/@CurrRate) AS TotCost, " & _
                                "                ((((((a.Sale*b.BillLowRate)*(100-a.Discount)/100)*a.Quantity)/100)*(100-b.BillGlobalDisc))/@CurrRate) AS TotSale " & _
                                "                FROM    BillDetails a INNER JOIN BillTitle b " & _
                                "                        ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                "                        INNER JOIN Stock s ON a.ProdNumber = s.ProdNumber " & _
                                "                WHERE   b.BillYear <> 0 " & strConditionMain & " " & strConditionSecond & " ), " & _
                                "VSumQtySale AS (SELECT " & strHeaderDate & " Suppliers.SupNo, SupName, ProdNumber, ProdName, SUM(Quantity) AS Qty, SUM(TotCost) AS TotCost , SUM(TotSale) AS TotSale, " & _
                                "                (SUM(TotSale) - SUM(TotCost)) AS TotProfit " & _
                                "                FROM VDetails LEFT OUTER JOIN Suppliers ON VDetails.SupNo = Suppliers.SupNo " & _
                                "                GROUP BY " & strHeaderDate & " SupName, Suppliers.SupNo, ProdNumber, ProdName ) " & _
                                "SELECT ProdNumber AS Code, " & strHeaderDate & " SupName AS 'Name', ProdName AS Item, Qty AS 'Sold Qty', TotCost AS 'Total Cost', TotSale AS 'Total Sale', 0.00 AS 'Sales%', TotProfit AS 'Total Profit', " & _
                                "       (CASE WHEN TotSale = 0 THEN 0.00 ELSE ((TotProfit*100)/TotSale) END) AS 'Profit%' " & _
                                "FROM   VSumQtySale WHERE ProdName LIKE @Search " & strConditionStatus & " ORDER BY SupName, ProdName, " & strOrderBy & " ProdNumber "
                        End If
                    End If
                Else
                    ' VExistQty sums Items stock per item, and VQtySale sums sold quantity per
                    ' product in the filtered bills. The LEFT JOIN with b.ProdNumber IS NULL keeps
                    ' items with non-zero stock and no line in those bills. Here 'Sold Qty' is the
                    ' stock quantity, and the totals multiply it by Stock.AvgCost and Stock.Sale:
                    ' 12 in stock at AvgCost 5 gives Total Cost 60.
                    .CommandText = "WITH   VQtySale AS ( " & _
                        "         SELECT a.ProdNumber, SUM(a.Quantity) AS SumQty FROM BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "         WHERE b.BillYear <> 0 " & strConditionMain & " " & _
                        "         GROUP BY a.ProdNumber), " & _
                        " VExistQty AS (SELECT IteNo, SUM(IteQty) AS SumQty FROM Items GROUP BY IteNo)  " & _
                        "         " & _
                        " SELECT a.IteNo AS Code, s.ProdName AS Description, a.SumQty AS 'Sold Qty', " & _
                        vbTab & "    s.AvgCost AS 'Avg Cost', (a.SumQty * s.AvgCost) AS 'Total Cost', s.Sale AS 'Avg Sale', (a.SumQty * s.Sale) AS 'Total Sale', " & _
                        "(SELECT CASE WHEN s.Sale = 0 THEN 0.00 ELSE (((s.Sale - s.AvgCost) * 100) / s.Sale) END) AS 'Profit%' " & _
                        "FROM VExistQty a LEFT OUTER JOIN VQtySale b ON a.IteNo = b.ProdNumber " & _
                        vbTab & vbTab & vbTab & "      INNER JOIN Stock s ON a.IteNo = s.ProdNumber " & _
                        "WHERE s.ProdName LIKE @Search AND a.SumQty <> 0 AND b.ProdNumber IS NULL " & strConditionSecond & _
                        " ORDER BY Description "
                End If

                With .Parameters
                    ' The trailing % makes the search a prefix match; an empty box gives '%',
                    ' which matches any non-null name.
                    .AddWithValue("@Search", txtSearch.Text & "%")
                    ' Parameters are added whether or not the chosen SQL refers to them, so the
                    ' text fragments above decide which ones take effect.
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)

                    ' Same DT7 guard as the station filter, so @Station exists whenever the SQL
                    ' uses it.
                    If DT7.Rows.Count <> 0 Then
                        .AddWithValue("@Station", cboStation.SelectedValue)
                    End If
                    .AddWithValue("@WareNo", txtWarehouseNo.Text)
                    .AddWithValue("@BrandNo", txtBrandNo.Text)
                    .AddWithValue("@CountryNo", txtCountNo.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@ProdType", txtTypNo.Text)
                    ' .Date strips the time so the values line up with the day-truncated BillDate
                    ' comparisons.
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' Hours and minutes are not zero-padded, so 9:05 is sent as '9:5:00'. The end
                    ' bound ends in :59 so the whole closing minute is included, e.g. 17:30
                    ' becomes '17:30:59'.
                    .AddWithValue("@Time1", Time1.Value.Hour & ":" & Time1.Value.Minute & ":00")
                    .AddWithValue("@Time2", Time2.Value.Hour & ":" & Time2.Value.Minute & ":59")
                    ' CDec throws on non-numeric text. The message is shown and the cursor reset
                    ' before returning. A rate of 0 makes the SQL division fail, which surfaces
                    ' as the SqlException handled below.
                    Dim decRate As Decimal
                    Try
                        decRate = CDec(txtRate.Text)
                    Catch ex As InvalidCastException
                        MsgBox(ex.Message)
                        AlvetraClass.setMyCursor(Me, False)
                        Exit Sub
                    End Try
                    ' @CurrRate divides every cost and sale amount, so a rate of 2 halves all
                    ' totals.
                    .AddWithValue("@CurrRate", decRate)
                End With
            End With

            Try
                .Fill(DTNew)
                DT = DTNew
                DV = New DataView(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                AlvetraClass.setMyCursor(Me, False)
                ' Leaving here skips the rebinding below, so the grid keeps showing the previous
                ' result.
                Exit Sub
            End Try
        End With
        With grdListSale
            ' Clearing the source before assigning DV makes the grid rebuild its columns for this
            ' result, whose column names differ between the branches.
            .DataSource = Nothing
            .DataSource = DV
            ' Column setup follows the same branch tests as the query, so each Columns lookup
            ' names a column that branch's SELECT produces.
            If Not ckItemsNotSold.Checked Then
                If Not ckBxDivisionBy.Checked Then
                    ' Code stays in DV but is hidden from view.
                    .Columns("Code").Visible = False
                    .Columns("Type").Width = 40
                    .Columns("Description").Width = 130
                    .Columns("Sold Qty").Width = 75
                    .Columns("Sold Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' Avg/Month comes back from the query as 0.0. Its visibility follows
                    ' ckAvgMonth, and the one-decimal format is set either way.
                    With .Columns("Avg/Month")
                        If ckAvgMonth.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 70
                        .DefaultCellStyle.Format = "n1"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    .Columns("Stock").Width = 70
                    .Columns("Stock").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    With .Columns("Qty Min")
                        If ckQtyMin.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 70
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    ' Avg Cost and Total Cost both follow ckCost, so they show or hide together.
                    With .Columns("Avg Cost")
                        If ckCost.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 80
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Total Cost")
                        If ckCost.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 90
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    With .Columns("Avg Sale")
                        .Width = 80
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Total Sale")
                        .Width = 90
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    With .Columns("Profit%")
                        If ckProfit.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 50
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    ' Sales% and Cumulative% use four decimals; the query returns them as 0.00.
                    With .Columns("Sales%")
                        If ckSalesPer.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 50
                        .DefaultCellStyle.Format = "n4"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Cumulative%")
                        If ckCumulativePer.Checked Then
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                        .Width = 70
                        .DefaultCellStyle.Format = "n4"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    ' One character of pCurrentConfig, at index 105, is converted with CDbl. When
                    ' it is 1, sale, cost and minimum-quantity columns are hidden and Sold Qty is
                    ' retitled. This runs after the checkbox-driven visibility above, so it
                    ' overrides those choices.
                    If CDbl(AlvetraClass.pCurrentConfig.Substring(105, 1)) = 1 Then
                        .Columns("Sold Qty").HeaderText = "Qty Out"
                        .Columns("Total Sale").Visible = False
                        .Columns("Total Sale").Visible = False
                        .Columns("Avg Sale").Visible = False
                        .Columns("Total Cost").Visible = False
                        .Columns("Qty Min").Visible = False
                    End If

                    ' With pBelbeNor set, the sale columns are relabelled as cost columns. The
                    ' values shown are still the computed sale figures.
                    If AlvetraClass.pBelbeNor = True Then
                        .Columns("Sold Qty").HeaderText = "Qty"
                        .Columns("Total Sale").HeaderText = "Total Cost"
                        .Columns("Avg Sale").HeaderText = "Avg Cost"
                        .Columns("Sales%").HeaderText = "Cost%"
                    End If
                Else
                    ' Name gets what is left of 205 pixels after the optional Item and period
                    ' columns. The item grouping by month gives 205 − 100 − 90 = 15; the supplier
                    ' grouping by year gives 165.
                    Dim intStartWidth As Integer = 205
                    If .Columns.Contains("Item") Then
                        .Columns("Item").Width = 100
                        intStartWidth -= 100
                    End If
                    If .Columns.Contains("Code") Then
                        .Columns("Code").Visible = False
                    End If
                    If .Columns.Contains("Date") Then
                        ' M, and Y for months, exist only for grouping and sorting, so they are
                        ' hidden.
                        .Columns("M").Visible = False
                        .Columns("Date").Width = 75
                        .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
                        intStartWidth -= 75
                    ElseIf .Columns.Contains("Month") Then
                        .Columns("M").Visible = False
                        .Columns("Y").Visible = False
                        .Columns("Month").Width = 90
                        intStartWidth -= 90
                    ElseIf .Columns.Contains("Year") Then
                        .Columns("M").Visible = False
                        .Columns("Year").Width = 40
                        intStartWidth -= 40
                    End If
                    ' All three divided queries produce a Name column.
                    .Columns("Name").Width = intStartWidth

                    With .Columns("Sold Qty")
                        .Width = 80
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    With .Columns("Total Cost")
                        .Width = 90
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Total Sale")
                        .Width = 90
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Total Profit")
                        .Width = 90
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Profit%")
                        .Width = 50
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    With .Columns("Sales%")
                        .Width = 50
                        .DefaultCellStyle.Format = "n"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    ' Same config character test as in the undivided layout; here it also hides
                    ' the profit and percentage columns.
                    If CDbl(AlvetraClass.pCurrentConfig.Substring(105, 1)) = 1 Then
                        .Columns("Sales%").Visible = False
                        .Columns("Profit%").Visible = False
                        .Columns("Total Profit").Visible = False
                        .Columns("Total Sale").Visible = False
                        .Columns("Total Cost").Visible = False
                        .Columns("Sold Qty").HeaderText = "Qty Out"
                    End If
                    ' In the divided layouts, pBelbeNor hides profit and the real cost total, and
                    ' keeps the sale figures under cost headers.
                    If AlvetraClass.pBelbeNor = True Then
                        .Columns("Profit%").Visible = False
                        .Columns("Total Profit").Visible = False
                        .Columns("Total Cost").Visible = False
                        .Columns("Sold Qty").HeaderText = "Qty"
                        .Columns("Total Sale").HeaderText = "Total Cost"
                        .Columns("Sales%").HeaderText = "Cost%"
                    End If
                End If
            Else
                ' In the not-sold layout, Avg Sale and Total Sale stay visible, and only the cost
                ' and profit columns follow their checkboxes.
                .Columns("Code").Visible = False
                .Columns("Description").Width = 150
                With .Columns("Sold Qty")
                    .HeaderText = "Qty"
                    .Width = 75
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Columns("Avg Cost")
                    If ckCost.Checked Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                    .Width = 80
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                With .Columns("Total Cost")
                    If ckCost.Checked Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                    .Width = 90
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Columns("Avg Sale")
                    ' Only the headers change under pBelbeNor; the values are still Stock.Sale
                    ' based.
                    If AlvetraClass.pBelbeNor Then .HeaderText = "Avg Cost"
                    .Width = 80
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                With .Columns("Total Sale")
                    If AlvetraClass.pBelbeNor Then .HeaderText = "Total Cost"
                    .Width = 90
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Columns("Profit%")
                    If ckProfit.Checked Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                    .Width = 50
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            ' A new style object is assigned on each refresh, giving alternating LightCyan rows.
            Dim style As New DataGridViewCellStyle()
            style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = style
        End With
        With grdListSale
            ' Each option checkbox is visible only when its column exists in the result just
            ' bound, so options that do not apply to the current layout are hidden.
            If .Columns.Contains("Qty Min") Then
                ckQtyMin.Visible = True
            Else
                ckQtyMin.Visible = False And Not ckQtyMin.Checked
            End If
            If .Columns.Contains("Stock") Then
                cKQtyStock.Visible = True
            Else
                cKQtyStock.Visible = False And Not cKQtyStock.Checked
            End If
            If .Columns.Contains("Total Cost") Then
                ckCost.Visible = True
            Else
                ckCost.Visible = False And Not ckCost.Checked
            End If
            If .Columns.Contains("Sales%") Then
                ckSalesPer.Visible = True
            Else
                ckSalesPer.Visible = False And Not ckSalesPer.Checked
            End If
            If .Columns.Contains("Profit%") Then
                ckProfit.Visible = True
            Else
                ckProfit.Visible = False And Not ckProfit.Checked
            End If
            If .Columns.Contains("Avg/Month") Then
                ckAvgMonth.Visible = True
            Else
                ckAvgMonth.Visible = False And Not ckAvgMonth.Checked
            End If
            ' When Cumulative% is absent, its numeric control is also hidden and the checkbox is
            ' cleared.
            If .Columns.Contains("Cumulative%") Then
                ckCumulativePer.Visible = True
                nupCumulativePer.Visible = True
            Else
                ckCumulativePer.Visible = False
                ckCumulativePer.Checked = False
                nupCumulativePer.Visible = False
            End If
        End With

        ' Runs after DV is bound and the columns and option checkboxes are set up.
        CalculateTotals(True, True, True, True)
        ' Pairs with the wait cursor set at the start.
        AlvetraClass.setMyCursor(Me, False)
    End Sub

End Class
