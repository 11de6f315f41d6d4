' Builds the project analysis dashboard from the form's radio buttons and check boxes. One of two
' SQL Server queries is assembled, run through a SqlDataAdapter on objConn, and its DataTable is
' bound to grdDashboard. The grid columns are then sized and formatted for whichever column set
' came back, and Amount is summed per row Id into the four total labels. Unless only the grid is
' wanted, the same DataTable goes to FillReportData with a CrTestGraph report on which all charts
' but one are suppressed. Every choice is read from control state at call time, so the controls
' must be set before the call.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Convert
Imports Alvetra.My
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Projects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' grdOnly = True refreshes only the grid and the totals, while False also rebuilds pReport;
    ''' when the query raises a SqlException the method returns before touching the grid, so the
    ''' previous rows and totals stay on screen.
    ''' </summary>
    Private Sub FillGrdAnalysis(ByVal grdOnly As Boolean)
        ' Each fragment starts empty so an unselected option adds nothing to the concatenated SQL;
        ' strSelect, strSelect2 and strSelect3 are read only by the first query, while the
        ' cost-to-date query uses strWhere alone.
        Dim strSelect As String = ""
        Dim strSelect2 As String = ""
        Dim strSelect3 As String = ""
        Dim strWhere As String = ""
        ' strSelect names the CTE the final SELECT reads. v5 groups every category by description.
        ' v4 groups by product type and v3 by item, and both keep only Id 1 and Id 2 rows.
        If rbtnAllProj.Checked Then
            strSelect = "v5"
        ElseIf rbtnType.Checked Then
            strSelect = "v4"
            ' Estimate keeps Id 1 rows and Committed keeps Id 2 rows; with neither checked
            ' strSelect2 stays empty and both Ids remain.
            If rbtnEstimate.Checked Then
                strSelect2 = "AND Id = 1"
            ElseIf rbtnCommitted.Checked Then
                strSelect2 = "AND Id = 2"
            End If
        ElseIf rbtnItems.Checked Then
            strSelect = "v3"
            If rbtnEstimate.Checked Then
                strSelect2 = "AND Id = 1"
            ElseIf rbtnCommitted.Checked Then
                strSelect2 = "AND Id = 2"
            End If
            ' The product type filter is spliced into v3's WHERE clause only, needs both the box
            ' ticked and non-empty text, and takes its value from the @TypNo2 parameter rather
            ' than from the SQL text.
            If ckBxType2.Checked And txtTypNo2.Text <> "" Then
                strSelect3 = " AND b.ProdType = @TypNo2 "
            End If
        End If
        ' strWhere compares the Date column, which only the cost-to-date query returns. With
        ' ckBxReqDate the range is @Date1 to @Date2 inclusive; otherwise both bounds are @Date0,
        ' so one calendar day matches, which works because the query strips the time from Date and
        ' the pickers are passed as .Date.
        If Not ckBxAllDate.Checked Then
            If ckBxReqDate.Checked Then
                strWhere &= " AND (Date >= @Date1) AND (Date <= @Date2) "
            Else
                strWhere &= " AND (Date >= @Date0) AND (Date <= @Date0) "
            End If
        End If
        Dim SDAGrd As New SqlDataAdapter
        Dim DtaGrd As New DataTable
        With SDAGrd
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn

                ' v1 stacks every source as Id-tagged rows: 1 for estimate lines of project
                ' @ProjNo, 2 for purchases, returns and expenses, 4 for payment and expense
                ' settlements, and 5 for sales, with no Id 3 rows. Each row keeps its own currency
                ' number, and v3 to v5 convert per group: a matching rate row is looked up and,
                ' when @CurrNo is 1, Amount is multiplied by CurrRate2, otherwise divided by it,
                ' where a missing or zero rate counts as 1. For example, 200 at rate 4 gives 800
                ' for @CurrNo 1 and 50 otherwise.
                If Not rbtnCommCostToDate.Checked Then
                    ' A purchase Amount adds Vat percent to Cost, then applies the line discount,
                    ' then the global discount, and multiplies by Quantity, rounded to two places.
                    ' For example, Cost 100, Vat 20, Discount 10, global 5 and Quantity 2 give
                    ' 120, then 108, then 102.6, then 205.2. Returns use Quantity-(Quantity*2),
                    ' which is the negated quantity, so 3 returned units lower the committed
                    ' quantity and amount. In v2, rows whose Code finds no Stock product get
                    ' TypeNo 0 and TypeName 'Expenses' through COALESCE.
                    .CommandText = "WITH v1 AS (SELECT 1 AS Id, 'Estimated' AS Type, 'Estimated' AS Description, a.ProdNumber AS Code, SUM(a.Quantity*a.VolValue) AS Qty, SUM(a.Quantity*a.Cost) AS Amount, b.CurrNo " & _
                  "       FROM EstProjDetails a INNER JOIN EstProjTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                  "       WHERE b.ProjNo = @ProjNo " & _
                  "       GROUP BY a.ProdNumber, b.CurrNo " & _
                  "     UNION ALL " & _
                  "       SELECT 2 AS Id, 'Committed' AS Type, 'Purchases' AS Description, a.ProdNumber AS Code, SUM(a.Quantity*c.VolValue) AS Qty, " & _
                  "              CONVERT(decimal(18,2), SUM(((((((a.Cost+((Cost*Vat)/100))*(100-a.Discount)/100)*(100-b.ComGlobalDisc))/100)*a.Quantity)))) AS Amount, b.ComCurrency AS CurrNo " & _
                  "       FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                  "                         INNER JOIN WeightVol c ON a.VolNo = c.VolNo " & _
                  "       GROUP BY a.ProdNumber, b.ComCurrency " & _
                  "     UNION ALL " & _
                  "       SELECT 2 AS Id, 'Committed' AS Type, 'Returns' AS Description, a.ProdNumber AS Code, SUM(a.Quantity-(a.Quantity*2)) AS Qty, " & _
                  "              CONVERT(decimal(18,2), SUM(((((((a.Cost+((Cost*Vat)/100))*(100-a.Discount)/100)*(100-b.RetGlobalDisc))/100)*(a.Quantity-(a.Quantity*2)))))) AS Amount, b.RetCurrency AS CurrNo " & _
                  "       FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                  "       GROUP BY a.ProdNumber, b.RetCurrency " & _
                  "     UNION ALL " & _
                  "	    SELECT 2 AS Id, 'Committed' AS Type, 'Expenses' AS Description, 0 AS Code, 1.00 AS Qty, SUM(ExpTotal+ExpTotalVat) AS Amount, ExpCurrency AS CurrNo " & _
                  "       FROM ExpTitle " & _
                  "       GROUP BY ExpCurrency " & _
                  "     UNION ALL " & _
                  "	    SELECT 4 AS Id, 'Cost To Date' AS Type, 'Payments' AS Description, 0 AS Code, 1.00 AS Qty, COALESCE(SUM(b.Amount),0.00) AS Amount, b.CurrNo " & _
                  "       FROM PayTitle a LEFT OUTER JOIN PaySettl b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                  "	    WHERE b.Type NOT IN (2,3,4) " & _
                  "       GROUP BY b.CurrNo " & _
                  "     UNION ALL " & _
                  "	    SELECT 4 AS Id, 'Cost To Date' AS Type, 'Expenses' AS Description, 0 AS Code, 0.00 AS Qty, COALESCE(SUM(b.Amount),0.00) AS Amount, b.CurrNo " & _
                  "       FROM ExpTitle a LEFT OUTER JOIN ExpSettl b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                  "       WHERE b.Type NOT IN (2,3,4) " & _
                  "       GROUP BY b.CurrNo " & _
                  "     UNION ALL " & _
                  "       SELECT 5 AS Id, 'Revenue' AS Type, 'Sales' AS Description, 0 AS Code, 1.00 AS Qty, SUM(BillTotalTTC) AS Amount, BillCurrency AS CurrNo " & _
                  "       FROM BillTitle " & _
                  "       GROUP BY BillCurrency), " & _
                  " v2 AS (SELECT a.Id, Type, b.ProdType AS TypeNo, a.Code, a.Qty, a.Amount, a.CurrNo, a.Description " & _
                  "       FROM v1 a LEFT OUTER JOIN Stock b ON a.Code = b.ProdNumber), " & _
                  " v3 AS (SELECT a.Id, a.Type, a.Code, b.ProdName AS Description, COALESCE(c.TypeNo,0) AS TypeNo, COALESCE(c.TypeName,'Expenses') AS TypeName, SUM(a.Qty) AS Qty, " & _
                  "              SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(d.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END)) AS Amount, " & _
                  "              @CurrSymb AS Currency, @ProjName AS ProjName " & _
                  "       FROM v2 a LEFT OUTER JOIN Stock b ON a.Code = b.ProdNumber LEFT OUTER JOIN Type c ON b.ProdType = c.TypeNo " & _
                  "                 LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CurrNo = d.CurrNo2 " & _
                  "       WHERE a.Id IN (1,2) " & strSelect3 & "        GROUP BY a.Id, a.Type, a.Code, b.ProdName, c.TypeNo, c.TypeName), " & _
                  " v4 AS (SELECT a.Id, Type, 0 AS Code, Description, COALESCE(a.TypeNo,0) AS TypeNo, COALESCE(b.TypeName,'Expenses') AS TypeName, SUM(a.Qty) AS Qty, " & _
                  "		  	   SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(c.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(c.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(c.CurrRate2,1) END)) END)) AS Amount, " & _
                  "              @CurrSymb AS Currency, @ProjName AS ProjName " & _
                  "       FROM v2 a LEFT OUTER JOIN Type b ON a.TypeNo = b.TypeNo " & _
                  "                 LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) c ON a.CurrNo = c.CurrNo2 " & _
                  "       WHERE a.Id IN (1,2) " & _
                  "       GROUP BY Id, Type, a.TypeNo, b.TypeName, Description), " & _
                  " v5 AS (SELECT a.Id, a.Type, 0 AS Code, Description, 0 AS TypeNo, a.Type AS TypeName, SUM(a.Qty) AS Qty, " & _
                  "              SUM((CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(b.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount, " & _
                  "              @CurrSymb AS Currency, @ProjName AS ProjName " & _
                  "       FROM v2 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                  "       GROUP BY a.Id, a.Type, Description) " & _
                  " SELECT * FROM " & strSelect & " WHERE Id <> 0 " & strSelect2 & " ORDER BY Id, TypeNo, Description "
                Else
                    ' This query groups Id 2 purchase and return totals and Id 4 payment totals
                    ' per calendar day, converting each amount inside SUM as in the other query.
                    ' CONVERT style 112 renders yyyymmdd, so casting it back to DateTime drops the
                    ' time part. The result has a Date column but no Qty, Code, TypeNo or
                    ' TypeName.
                    .CommandText = "WITH v1 AS(" & _
                "  SELECT 2 AS Id, 'Committed' AS Type, 'Purchases' AS Description, CAST(CONVERT(char, ComDate, 112) AS DateTime) AS Date," & _
                "         SUM((CASE WHEN @CurrNo = 1 THEN a.ComTotalTTC*COALESCE(b.CurrRate2,1) ELSE (a.ComTotalTTC/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount," & _
                "         @CurrSymb AS Currency, @ProjName AS ProjName" & _
                "  FROM ComTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.ComCurrency = b.CurrNo2" & _
                "  GROUP BY CAST(CONVERT(char, ComDate, 112) AS DateTime)" & _
                "  " & _
                "  UNION ALL" & _
                "" & _
                "  SELECT 2 AS Id, 'Committed' AS Type, 'Returns' AS Description, CAST(CONVERT(char, RetDate, 112) AS DateTime) AS Date," & _
                "         SUM((CASE WHEN @CurrNo = 1 THEN a.RetTotalTTC*COALESCE(b.CurrRate2,1) ELSE (a.RetTotalTTC/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount," & _
                "         @CurrSymb AS Currency, @ProjName AS ProjName" & _
                "  FROM RetTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.RetCurrency = b.CurrNo2" & _
                "  GROUP BY CAST(CONVERT(char, RetDate, 112) AS DateTime)" & _
                "  " & _
                "  UNION ALL" & _
                "" & _
                "  SELECT 4 AS Id, 'Cost To Date' AS Type, 'Payments' AS Description, CAST(CONVERT(char, PayDate, 112) AS DateTime) AS Date," & _
                "         SUM((CASE WHEN @CurrNo = 1 THEN a.PayTotal*COALESCE(b.CurrRate2,1) ELSE (a.PayTotal/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END)) AS Amount," & _
                "         @CurrSymb AS Currency, @ProjName AS ProjName" & _
                "  FROM PayTitle a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.PayCurrency = b.CurrNo2" & _
                "  GROUP BY CAST(CONVERT(char, PayDate, 112) AS DateTime))" & _
                "  SELECT * FROM v1 WHERE Id <> 0 " & strWhere & " ORDER BY Date, Id "
                End If
                ' Every parameter is added whichever SQL text was built. @CurrNo is the combo's
                ' SelectedValue, and @CurrSymb is its display text, which is copied into each
                ' row's Currency column.
                With .Parameters
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' @ProjName comes back as a constant column for the report and is hidden in
                    ' the grid; it is built from MainMenu's year box text.
                    .AddWithValue("@ProjName", "Project: " & MainMenu.ToolStripTxtYear.Text)
                    ' @ProjNo is passed as text and appears only in the estimate part of v1.
                    .AddWithValue("@ProjNo", txtProjectNo.Text)
                    .AddWithValue("@CurrNo", cboCurrAnalysis.SelectedValue)
                    .AddWithValue("@CurrSymb", cboCurrAnalysis.Text)
                    ' Rate text that is empty or not a number is sent as 0.
                    .AddWithValue("@LowRate", If(IsNumeric(txtRateAnalysis.Text), CDec(txtRateAnalysis.Text), 0D))
                    .AddWithValue("@TypNo2", txtTypNo2.Text)
                End With

            End With
            ' Only SQL errors are caught; the message is shown and the method returns without
            ' binding the grid.
            Try
                ' Fill opens objConn if it is closed and returns it to its prior state afterwards.
                .Fill(DtaGrd)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        With grdDashboard
            .DataSource = Nothing
            .DataSource = DtaGrd

            ' nWth is the width budget left for Description after the fixed columns, less 20. For
            ' example, an 800-wide grid leaves 780-100-100-80-100-60 = 340 with the first query
            ' and 780-100-100-60-130 = 390 with the cost-to-date query.
            Dim nWth As Integer = .Width - 20

            ' Type, Amount, Currency and Id come back from both queries, so they are used without
            ' a Contains check. TypeName, Qty, Code and TypeNo come only from the first query, and
            ' Date only from the cost-to-date query.
            .Columns("Type").Width = 100
            nWth = nWth - 100
            If .Columns.Contains("TypeName") Then
                With .Columns("TypeName")
                    .Width = 100
                    nWth = nWth - 100
                    .HeaderText = "Name"
                    .DisplayIndex = 3
                End With
            End If
            If .Columns.Contains("Qty") Then
                With .Columns("Qty")
                    .Width = 80
                    nWth = nWth - 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            With .Columns("Amount")
                .Width = 100
                nWth = nWth - 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            .Columns("Currency").Width = 60
            nWth = nWth - 60

            If .Columns.Contains("Date") Then
                With .Columns("Date")
                    .Width = 130
                    nWth = nWth - 130
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                End With
            End If

            ' Description takes whatever width the fixed columns left.
            If .Columns.Contains("Description") Then .Columns("Description").Width = nWth

            .Columns("Id").Visible = False
            If .Columns.Contains("Code") Then .Columns("Code").Visible = False
            If .Columns.Contains("TypeNo") Then .Columns("TypeNo").Visible = False
            If .Columns.Contains("ProjName") Then .Columns("ProjName").Visible = False
            ' Totals are read back from the bound grid rows and bucketed by Id, and Ids other than
            ' 1, 2, 4 and 5 are skipped. With the cost-to-date query only Ids 2 and 4 exist, so
            ' the estimate and revenue labels show 0.00. The sums run as Double and are converted
            ' to Decimal only for n2 formatting.
            Dim EstTot As Double = 0
            Dim CommTot As Double = 0
            Dim CostTot As Double = 0
            Dim RevuTot As Double = 0

            For nRow As Integer = 0 To .RowCount - 1

                If .Rows(nRow).Cells("Id").Value = 1 Then
                    EstTot += .Rows(nRow).Cells("Amount").Value
                ElseIf .Rows(nRow).Cells("Id").Value = 2 Then
                    CommTot += .Rows(nRow).Cells("Amount").Value
                ElseIf .Rows(nRow).Cells("Id").Value = 4 Then
                    CostTot += .Rows(nRow).Cells("Amount").Value
                ElseIf .Rows(nRow).Cells("Id").Value = 5 Then
                    RevuTot += .Rows(nRow).Cells("Amount").Value
                End If
            Next
            lblEstimateTot.Text = CType(EstTot, Decimal).ToString("n2")
            lblCommittedTot.Text = CType(CommTot, Decimal).ToString("n2")
            lblCostToDateTot.Text = CType(CostTot, Decimal).ToString("n2")
            lblRevenueTot.Text = CType(RevuTot, Decimal).ToString("n2")
        End With
        If Not grdOnly Then
            ' Each call replaces pReport with a fresh CrTestGraph, so chart suppression from an
            ' earlier call does not carry over.
            pReport = New CrTestGraph

            Dim ObjGraph1 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph1")
            Dim ObjGraph2 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph2")
            Dim ObjGraph3 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph3")
            Dim ObjGraph4 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph4")
            Dim ObjGraph22 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph22")
            Dim ObjGraph33 As ChartObject = pReport.ReportDefinition.ReportObjects("Graph33")

            ' All six charts are suppressed first, then at most one is re-enabled from the same
            ' radio buttons that chose the SQL. Graph4 is used for cost to date, Graph1 for all
            ' categories, and Graph2 or Graph3 when rbtnAll is checked, otherwise Graph22 or
            ' Graph33 for the Estimate or Committed view.
            ObjGraph1.ObjectFormat.EnableSuppress = True
            ObjGraph2.ObjectFormat.EnableSuppress = True
            ObjGraph3.ObjectFormat.EnableSuppress = True
            ObjGraph4.ObjectFormat.EnableSuppress = True
            ObjGraph22.ObjectFormat.EnableSuppress = True
            ObjGraph33.ObjectFormat.EnableSuppress = True

            If Not rbtnCommCostToDate.Checked Then
                If rbtnAllProj.Checked Then
                    ObjGraph1.ObjectFormat.EnableSuppress = False
                ElseIf rbtnType.Checked Then
                    If rbtnAll.Checked Then
                        ObjGraph2.ObjectFormat.EnableSuppress = False
                    Else
                        ObjGraph22.ObjectFormat.EnableSuppress = False
                    End If
                ElseIf rbtnItems.Checked Then
                    If rbtnAll.Checked Then
                        ObjGraph3.ObjectFormat.EnableSuppress = False
                    Else
                        ObjGraph33.ObjectFormat.EnableSuppress = False
                    End If
                End If
            Else
                ObjGraph4.ObjectFormat.EnableSuppress = False
            End If
            ' The report receives the same DtaGrd instance the grid is bound to, so its rows are
            ' the ones just totalled.
            FillReportData(pReport, DtaGrd, pDTConfig.Rows(0)("LaserPrinter"), 0.0, 0, True, True, False, "")
            ' The grid shares DtaGrd with FillReportData, so a Logo column is expected on the grid
            ' after that call; it is hidden here so only the analysis columns stay visible.
            grdDashboard.Columns("Logo").Visible = False
        End If

    End Sub
End Class
