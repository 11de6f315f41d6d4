' Loads a project cost analysis from SQL Server into a dashboard grid and four total labels, and
' can also load it into a Crystal Reports chart. FillGrdAnalysis reads the form's radio buttons
' and check boxes to build one of two CTE queries. The first is a summary of estimated, committed,
' cost-to-date and revenue amounts, grouped per whole project, per product type or per item. The
' second is a per-day list of purchases, returns and payments. Both convert amounts into the
' currency chosen in cboCurrAnalysis and return Id, Type, Description, Amount and Currency, which
' the grid layout and the totals loop rely on. When grdOnly is False, the same table feeds a
' report in which every chart is hidden except the one for the chosen view.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bound to the DataTable of the last successful query; its columns are rebuilt and resized on
    ''' every refresh.
    ''' </summary>
    Friend WithEvents grdDashboard As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Totals labels filled from the grid rows after each refresh: revenue comes from Id 5, cost to
    ''' date from Id 4, committed from Id 2 and estimate from Id 1.
    ''' </summary>
    Friend WithEvents lblRevenueTot As System.Windows.Forms.Label
    Friend WithEvents lblCostToDateTot As System.Windows.Forms.Label
    Friend WithEvents lblCommittedTot As System.Windows.Forms.Label
    Friend WithEvents lblEstimateTot As System.Windows.Forms.Label

    ''' <summary>
    ''' grdOnly True refreshes only the grid and the totals; False also rebuilds the chart report
    ''' from the same data.
    ''' </summary>
    Private Sub FillGrdAnalysis(ByVal grdOnly As Boolean)

        ' strCode names the CTE that the final SELECT reads. strWhere narrows that result by Id.
        ' strJoinWheres is spliced into v3 only.
        Dim strCode As String = "", strWhere As String = "", strJoinWheres As String = ""
        Dim strWhereDates As String = ""

        ' v5 groups only by Id, Type and Description, v4 adds the product type, and v3 goes down
        ' to each product code.
        If rbtnAllProj.Checked Then
            strCode = "v5"
        ElseIf rbtnType.Checked Then
            strCode = "v4"
            ' Id 1 keeps only Estimated rows and Id 2 only Committed rows; with neither button
            ' checked both stay.
            strWhere = If(rbtnEstimate.Checked, "AND Id = 1",
                        If(rbtnCommitted.Checked, "AND Id = 2", ""))

        ElseIf rbtnItems.Checked Then
            strCode = "v3"
            strWhere = If(rbtnEstimate.Checked, "AND Id = 1",
                        If(rbtnCommitted.Checked, "AND Id = 2", ""))
            ' The type filter sits inside v3, so it has effect only in the items view and only
            ' when a type number was typed.
            strJoinWheres = If(ckBxType2.Checked And txtTypNo2.Text <> "", " AND b.ProdType = @TypNo2 ", "")
        End If

        ' These date conditions are appended only to the daily query; the summary query never
        ' reads strWhereDates.
        If ckBxAllDate.Checked = False Then
            If ckBxReqDate.Checked = True Then
                strWhereDates &= " AND (Date >= @Date1) AND (Date <= @Date2) "
            Else
                ' Both bounds are the same day because the query's Date column is truncated to
                ' midnight, so only rows of DateTimePicker0's day match.
                strWhereDates &= " AND (Date >= @Date0) AND (Date <= @Date0) "
            End If
        End If

        Dim sqldap As New SqlDataAdapter
        Dim dTable As New DataTable
        Dim SqlErr As SqlException

        With sqldap
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If rbtnCommCostToDate.Checked = False Then
                    ' Id 1 sums estimate lines for @ProjNo. Id 2 sums purchases, returns and
                    ' expenses. Id 4 sums payment and expense settlements whose Type is not 2, 3
                    ' or 4. Id 5 sums bills. A purchase line adds VAT, then takes off the line and
                    ' global discount percentages, then multiplies by quantity. For example, cost
                    ' 10, VAT 20, discount 10, global 5 and quantity 3 gives 12, then 10.8, then
                    ' 10.26, then 30.78. Quantity-(Quantity*2) equals -Quantity, so returns lower
                    ' the committed total. v3, v4 and v5 all stay at the Id level.
                    .CommandText = "WITH v1 AS " &
                        "(SELECT 1 AS Id, 'Estimated' AS Type, 'Estimated' AS Description, a.ProdNumber AS Code, SUM(a.Quantity*a.VolValue) AS Qty, " &
                        "SUM(a.Quantity*a.Cost) AS Amount, b.CurrNo " &
                        "    FROM EstProjDetails a INNER JOIN EstProjTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " &
                        "    WHERE b.ProjNo = @ProjNo " &
                        "    GROUP BY a.ProdNumber, b.CurrNo " &
                        "  UNION ALL " &
                        "    SELECT 2 AS Id, 'Committed' AS Type, 'Purchases' AS Description, a.ProdNumber AS Code, SUM(a.Quantity*c.VolValue) AS Qty,  " &
                        "           CONVERT(decimal(18,2), SUM(((((((a.Cost+((Cost*Vat)/100))*(100-a.Discount)/100)*(100-b.ComGlobalDisc))/100)*a.Quantity)))) AS Amount, b.ComCurrency AS CurrNo " &
                        "    FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " &
                        "                      INNER JOIN WeightVol c ON a.VolNo = c.VolNo " &
                        "    GROUP BY a.ProdNumber, b.ComCurrency " &
                        "  UNION ALL " &
                        "    SELECT 2 AS Id, 'Committed' AS Type, 'Returns' AS Description, a.ProdNumber AS Code, SUM(a.Quantity-(a.Quantity*2)) AS Qty,  " &
                        "           CONVERT(decimal(18,2), SUM(((((((a.Cost+((Cost*Vat)/100))*(100-a.Discount)/100)*(100-b.RetGlobalDisc))/100)*(a.Quantity-(a.Quantity*2)))))) AS Amount, b.RetCurrency AS CurrNo " &
                        "    FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " &
                        "    GROUP BY a.ProdNumber, b.RetCurrency " &
                        "  UNION ALL " &
                        "	    SELECT 2 AS Id, 'Committed' AS Type, 'Expenses' AS Description, 0 AS Code, 1.00 AS Qty, SUM(ExpTotal+ExpTotalVat) AS Amount, ExpCurrency AS CurrNo " &
                        "    FROM ExpTitle " &
                        "    GROUP BY ExpCurrency " &
                        "  UNION ALL " &
                        "	    SELECT 4 AS Id, 'Cost To Date' AS Type, 'Payments' AS Description, 0 AS Code, 1.00 AS Qty, COALESCE(SUM(b.Amount),0.00) AS Amount, b.CurrNo " &
                        "    FROM PayTitle a LEFT OUTER JOIN PaySettl b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " &
                        "	    WHERE b.Type NOT IN (2,3,4)" &
                        "    GROUP BY b.CurrNo " &
                        "  UNION ALL " &
                        "	    SELECT 4 AS Id, 'Cost To Date' AS Type, 'Expenses' AS Description, 0 AS Code, 0.00 AS Qty, COALESCE(SUM(b.Amount),0.00) AS Amount, b.CurrNo " &
                        "    FROM ExpTitle a LEFT OUTER JOIN ExpSettl b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " &
                        "    WHERE b.Type NOT IN (2,3,4)" &
                        "    GROUP BY b.CurrNo " &
                        "  UNION ALL " &
                        "    SELECT 5 AS Id, 'Revenue' AS Type, 'Sales' AS Description, 0 AS Code, 1.00 AS Qty, SUM(BillTotalTTC) AS Amount, BillCurrency AS CurrNo " &
                        "    FROM BillTitle " &
                        "    GROUP BY BillCurrency), " &
                        " v2 AS " &
                        "(SELECT a.Id, Type, b.ProdType AS TypeNo, a.Code, a.Qty, a.Amount, a.CurrNo, a.Description " &
                        "    FROM v1 a LEFT OUTER JOIN Stock b ON a.Code = b.ProdNumber), " &
                        " v3 AS " &
                        "(SELECT a.Id, a.Type, a.Code, b.ProdName AS Description, COALESCE(c.TypeNo,0) AS TypeNo, COALESCE(c.TypeName,'Expenses') AS TypeName, SUM(a.Qty) AS Qty, " &
                        "              SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(d.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END)) AS Amount, " &
                        "              @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "    FROM v2 a LEFT OUTER JOIN Stock b ON a.Code = b.ProdNumber LEFT OUTER JOIN Type c ON b.ProdType = c.TypeNo " &
                        "                 LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CurrNo = d.CurrNo2 " &
                        "    WHERE a.Id IN (1, 2) " & strJoinWheres &
                        "    GROUP BY a.Id, a.Type, a.Code, b.ProdName, c.TypeNo, c.TypeName), " &
                        " v4 AS " &
                        "(SELECT a.Id, Type, 0 AS Code, Description, COALESCE(a.TypeNo,0) AS TypeNo, COALESCE(b.TypeName,'Expenses') AS TypeName, SUM(a.Qty) AS Qty, " &
                        "		  	   SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(c.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(c.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(c.CurrRate2,1) END)) END)) AS Amount, " &
                        "              @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "    FROM v2 a LEFT OUTER JOIN Type b ON a.TypeNo = b.TypeNo " &
                        "                 LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) c ON a.CurrNo = c.CurrNo2 " &
                        "    WHERE a.Id IN (1, 2) " &
                        "    GROUP BY Id, Type, a.TypeNo, b.TypeName, Description), " &
                        " v5 AS " &
                        "(SELECT a.Id, a.Type, 0 AS Code, Description, 0 AS TypeNo, a.Type AS TypeName, SUM(a.Qty) AS Qty, " &
                        "              SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(b.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount, " &
                        "              @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "    FROM v2 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " &
                        "    GROUP BY a.Id, a.Type, Description) " &
                        " SELECT * FROM " & strCode & " WHERE Id <> 0 " & strWhere & " ORDER BY Id, TypeNo, Description "
                Else
                    ' CONVERT(char, date, 112) gives yyyymmdd text, and casting it back drops the
                    ' time, so each source gives one row per calendar day. This result has no Qty,
                    ' Code, TypeNo or TypeName columns, which is why the grid code checks Contains
                    ' before touching them. It also has no Id 1 or 5 rows.
                    .CommandText = "WITH v1 AS" &
                        "(  SELECT 2 AS Id, 'Committed' AS Type, 'Purchases' AS Description, CAST(CONVERT(char, ComDate, 112) AS DateTime) AS Date, " &
                        "        SUM((CASE WHEN @CurrNo = 1 THEN a.ComTotalTTC*COALESCE(b.CurrRate2,1) ELSE (a.ComTotalTTC/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount, " & _
                        "        @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "  FROM ComTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.ComCurrency = b.CurrNo2 " &
                        "  GROUP BY CAST(CONVERT(char, ComDate, 112) AS DateTime)  " &
                        "  UNION ALL  " &
                        "  SELECT 2 AS Id, 'Committed' AS Type, 'Returns' AS Description, CAST(CONVERT(char, RetDate, 112) AS DateTime) AS Date, " &
                        "        SUM((CASE WHEN @CurrNo = 1 THEN a.RetTotalTTC*COALESCE(b.CurrRate2,1) ELSE (a.RetTotalTTC/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount, " & _
                        "        @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "  FROM RetTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.RetCurrency = b.CurrNo2 " &
                        "  GROUP BY CAST(CONVERT(char, RetDate, 112) AS DateTime)  " &
                        "  UNION ALL  " &
                        "  SELECT 4 AS Id, 'Cost To Date' AS Type, 'Payments' AS Description, CAST(CONVERT(char, PayDate, 112) AS DateTime) AS Date, " &
                        "        SUM((CASE WHEN @CurrNo = 1 THEN a.PayTotal*COALESCE(b.CurrRate2,1) ELSE (a.PayTotal/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount, " & _
                        "        @CurrSymb AS Currency, @ProjName AS ProjName " &
                        "  FROM PayTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.PayCurrency = b.CurrNo2 " &
                        "  GROUP BY CAST(CONVERT(char, PayDate, 112) AS DateTime))" &
                        "  SELECT * FROM v1 WHERE Id <> 0 " & strWhereDates & " ORDER BY Date, Id "
                End If
                ' Every parameter is added whichever query was built, so either command text can
                ' use any subset of them.
                With .Parameters
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@ProjName", "Project: " & MainMenu.ToolStripTxtYear.Text)
                    .AddWithValue("@ProjNo", txtNo.Text)
                    ' For each row, the rate is looked up from ViewCurrToCurrRate using the chosen
                    ' currency as CurrNo and the row's currency as CurrNo2. When @CurrNo is 1 the
                    ' amount is multiplied by CurrRate2; otherwise it is divided by it. A missing
                    ' rate, or a zero rate when dividing, counts as 1. For example, 100 at rate
                    ' 1.5 becomes 150 for currency 1, or 66.67 for any other currency.
                    .AddWithValue("@CurrNo", cboCurrAnalysis.SelectedValue)
                    .AddWithValue("@CurrSymb", cboCurrAnalysis.Text)
                    ' Val reads text that is not a number as 0, so the refresh still goes on.
                    .AddWithValue("@LowRate", Val(txtRateAnalysis.Text))
                    .AddWithValue("@TypNo2", txtTypNo2.Text)
                End With
            End With

            ' Only SqlException is caught. After it the method returns before the grid, the labels
            ' or the report change, so the previous analysis stays on screen.
            Try
                .Fill(dTable)
            Catch SqlErr

                MsgBox(SqlErr.Message)
                Exit Sub

            End Try

            With grdDashboard
                Dim WctxtSide As Integer
                ' Setting the source to Nothing first makes the grid rebuild its columns from the
                ' new table, whose columns differ between the two queries.
                .DataSource = Nothing
                .DataSource = dTable
                ' The 20-pixel margin and each fixed width are taken off, and whatever is left
                ' goes to Description. For example, an 800-pixel grid in summary view leaves
                ' 780−100−100−80−100−60 = 340. In the daily view it leaves 780−100−100−60−130 =
                ' 390.
                WctxtSide = .Width - 20
                .Columns("Type").Width = 100
                WctxtSide = WctxtSide - 100
                If .Columns.Contains("TypeName") Then
                    With .Columns("TypeName")
                        .Width = 100
                        WctxtSide = WctxtSide - 100
                        .HeaderText = "Name"
                        ' TypeName is moved to display position 3, whatever its place in the
                        ' query's column order.
                        .DisplayIndex = 3
                    End With
                End If
                If .Columns.Contains("Qty") Then
                    With .Columns("Qty")
                        .Width = 80
                        WctxtSide = WctxtSide - 80
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "n2"
                    End With
                End If
                With .Columns("Amount")
                    .Width = 100
                    WctxtSide = WctxtSide - 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
                .Columns("Currency").Width = 60
                WctxtSide = WctxtSide - 60
                If .Columns.Contains("Date") Then
                    With .Columns("Date")
                        .Width = 130
                        WctxtSide = WctxtSide - 130
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' The day-truncated Date is shown without its time part.
                        .DefaultCellStyle.Format = "dd/MM/yyyy"
                    End With
                End If
                If .Columns.Contains("Description") Then
                    .Columns("Description").Width = WctxtSide
                End If

                ' Id stays in the grid, hidden, because the totals loop below reads it from each
                ' row.
                .Columns("Id").Visible = False
                If .Columns.Contains("Code") Then
                    .Columns("Code").Visible = False
                End If
                If .Columns.Contains("TypeNo") Then
                    .Columns("TypeNo").Visible = False
                End If
                If .Columns.Contains("ProjName") Then
                    .Columns("ProjName").Visible = False
                End If
            End With

            Dim AmtT1 As Double = 0.0#
            Dim AmtT2 As Double = 0.0#
            Dim AmtT4 As Double = 0.0#
            Dim AmtT5 As Double = 0.0#
            ' Each row's Amount goes into the bucket matching its Id, and other Ids are ignored.
            ' In the daily view there are no Id 1 or 5 rows, so the estimate and revenue labels
            ' show 0.00.
            For i As Integer = 0 To grdDashboard.RowCount - 1

                ' Cell values are Objects, so the Id comparison and the Amount addition rely on
                ' late-bound conversion.
                If grdDashboard.Rows(i).Cells("Id").Value = 1 Then
                    AmtT1 += grdDashboard.Rows(i).Cells("Amount").Value
                ElseIf grdDashboard.Rows(i).Cells("Id").Value = 2 Then
                    AmtT2 += grdDashboard.Rows(i).Cells("Amount").Value
                ElseIf grdDashboard.Rows(i).Cells("Id").Value = 4 Then
                    AmtT4 += grdDashboard.Rows(i).Cells("Amount").Value
                ElseIf grdDashboard.Rows(i).Cells("Id").Value = 5 Then
                    AmtT5 += grdDashboard.Rows(i).Cells("Amount").Value
                End If

            Next
            ' "n2" formats with group separators and two decimals, for example 12345.6 becomes
            ' 12,345.60 under a comma-and-point culture.
            lblEstimateTot.Text = CDec(AmtT1).ToString("n2")
            lblCommittedTot.Text = CDec(AmtT2).ToString("n2")
            lblCostToDateTot.Text = CDec(AmtT4).ToString("n2")
            lblRevenueTot.Text = CDec(AmtT5).ToString("n2")

        End With

        If grdOnly = False Then

            ' A fresh report instance is created on every call, so chart suppression from the
            ' previous view does not carry over.
            pReport = New CrTestGraph

            Dim xr1 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph1"), ChartObject)
            Dim xr2 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph2"), ChartObject)
            Dim xr3 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph3"), ChartObject)
            Dim xr4 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph4"), ChartObject)
            Dim xr22 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph22"), ChartObject)
            Dim xr33 As ChartObject = DirectCast(pReport.ReportDefinition.ReportObjects("Graph33"), ChartObject)

            ' All six charts are suppressed first so that the branches below turn exactly one back
            ' on.
            xr1.ObjectFormat.EnableSuppress = True
            xr2.ObjectFormat.EnableSuppress = True
            xr3.ObjectFormat.EnableSuppress = True
            xr4.ObjectFormat.EnableSuppress = True
            xr22.ObjectFormat.EnableSuppress = True
            xr33.ObjectFormat.EnableSuppress = True
            If rbtnCommCostToDate.Checked = False Then
                If rbtnAllProj.Checked Then
                    xr1.ObjectFormat.EnableSuppress = False
                ElseIf rbtnType.Checked Then
                    ' rbtnAll means no Id filter was applied, so the chart for the full data is
                    ' shown. When Estimated or Committed was chosen, Graph22 or Graph33 is used
                    ' instead.
                    If rbtnAll.Checked Then
                        xr2.ObjectFormat.EnableSuppress = False
                    Else
                        xr22.ObjectFormat.EnableSuppress = False
                    End If
                ElseIf rbtnItems.Checked Then
                    If rbtnAll.Checked Then
                        xr3.ObjectFormat.EnableSuppress = False
                    Else
                        xr33.ObjectFormat.EnableSuppress = False
                    End If
                End If
            Else
                ' The daily query always uses Graph4, whatever grouping buttons are checked.
                xr4.ObjectFormat.EnableSuppress = False
            End If

            ' The report is given the same dTable that is bound to the grid, along with the
            ' LaserPrinter setting from the first configuration row.
            FillReportData(pReport, dTable, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
            ' Logo is hidden on the grid after the report is filled, because the grid shows the
            ' same table the report was given.
            grdDashboard.Columns("Logo").Visible = False
        End If

    End Sub

End Class
