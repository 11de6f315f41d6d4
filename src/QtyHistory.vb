' Shows a quantity ledger for the product in pProdNumber, built from inventory, purchase, return,
' sale and production documents, filtered by checkboxes, coloured and totalled per movement type,
' and printable through a Crystal report. A second mode lists every Stock product whose net
' movement differs from its summed Items quantity, and lets admins rebuild that product's Items
' rows from its movements. DA and DT are shared by both modes: each fill replaces DT, which the
' grid, FillColors and btnPrint then read. FormFinishLoad keeps checkbox events from querying
' before Load has run, FillQtyDiff marks that the difference list has been loaded, and FixFailed
' carries a failure out of FixQuantity so btnFixAll_Click can stop its loop.
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class QtyHistory
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    ''' <summary>
    ''' Set to True only at the end of QtyHistory_Load, so checkbox changes made before then do not
    ''' trigger a query.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False
    ''' <summary>
    ''' Becomes True after the first successful difference query and is not reset in this class;
    ''' grd_DoubleClick acts only while it is True.
    ''' </summary>
    Dim FillQtyDiff As Boolean = False
    ''' <summary>
    ''' Set by FixQuantity when its batch fails; btnFixAll_Click clears it before its loop and reads
    ''' it after each product.
    ''' </summary>
    Dim FixFailed As Boolean = False

    ''' <summary>
    ''' Escape is never passed to the base handler: it clicks btnClose only when that button's
    ''' caption is "&amp;Close", and otherwise does nothing. Every other key goes to the base
    ''' handler.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            If btnClose.Text = "&Close" Then btnClose.PerformClick()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the ledger for pProdNumber. The checked boxes become the TypeNo list for the
    ''' query's IN clause. For example, Purchases and Sales give ",2,4", and dropping the leading
    ''' comma gives "2,4". Production adds both 5 and 6. With no box checked the list is "0", which
    ''' matches no TypeNo, so the grid comes back empty.
    ''' </summary>
    Private Sub FillGrd()
        lblDescription.Text = pProdName
        Dim str As String = ""
        If ckInventory.Checked = True Then
            str = str & "," & 1
        End If
        If ckPurchases.Checked = True Then
            str = str & "," & 2
        End If
        If ckReturns.Checked = True Then
            str = str & "," & 3
        End If
        If ckSales.Checked = True Then
            str = str & "," & 4
        End If
        If ckProduction.Checked = True Then
            str = str & "," & 5 & "," & 6
        End If
        If str = "" Then
            str = "0"
        Else
            str = str.Substring(1, str.Length - 1)
        End If

        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' Each source is summed per document and per day; CONVERT style 112 gives yyyymmdd,
            ' and casting that back to DateTime drops the time. Outgoing kinds are negated with
            ' Quantity-(Quantity*2), so 5 becomes -5. Type 5 is ProdTitle output and type 6 is
            ' ProdDetails consumption. vQtyInOut moves a positive Qty to Debit and a negated
            ' negative one to Credit, and drops a Qty of exactly zero. Balance is a 0.00
            ' placeholder. The IN list holds only the digits built above, while the product code
            ' goes through @Code.
            .SelectCommand.CommandText = "WITH vAll AS ( SELECT a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime) AS Date, 'Inventory' AS Type, 1 AS TypeNo, LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS InvRef, " & _
            "SUM(a.Quantity) AS Qty FROM InvDetails a INNER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
            "                  INNER JOIN Inventory c ON b.InventoryNo = c.InvNo WHERE c.InvTypeNo = 1 AND a.Prodnumber = @Code GROUP BY a.ProdNumber, a.InvNo, a.InvYear, CAST(CONVERT(char, b.InvDate, 112) AS DateTime) " & _
            " " & _
            " UNION ALL SELECT a.ProdNumber, CAST(CONVERT(char, b.ComDate, 112) AS DateTime) AS Date, 'Purchase' AS Type, 2 AS TypeNo, LTRIM(STR(a.ComNo))+'/'+ LTRIM(STR(a.ComYear)) AS InvRef, " & _
            "SUM(a.Quantity) AS Qty FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear WHERE a.Prodnumber = @Code GROUP BY a.ProdNumber, a.ComNo, a.ComYear, CAST(CONVERT(char, b.ComDate, 112) AS DateTime) " & _
            " " & _
            " UNION ALL SELECT a.ProdNumber, CAST(CONVERT(char, b.RetDate, 112) AS DateTime) AS Date, 'Return' AS Type, 3 AS TypeNo, LTRIM(STR(a.RetNo))+'/'+ LTRIM(STR(a.RetYear)) AS InvRef, " & _
            "SUM(a.Quantity-(a.Quantity*2)) AS Qty FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear WHERE a.Prodnumber = @Code GROUP BY a.ProdNumber, a.RetNo, a.RetYear, CAST(CONVERT(char, b.RetDate, 112) AS DateTime) " & _
            " " & _
            " UNION ALL SELECT a.ProdNumber, CAST(CONVERT(char, b.BillDate, 112) AS DateTime) AS Date, 'Sale' AS Type, 4 AS TypeNo, LTRIM(STR(a.BillNo))+'/'+ LTRIM(STR(a.BillYear)) AS InvRef, " & _
            "SUM(a.Quantity-(a.Quantity*2)) AS Qty FROM BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE a.Prodnumber = @Code GROUP BY a.ProdNumber, a.BillNo, a.BillYear, CAST(CONVERT(char, b.BillDate, 112) AS DateTime) " & _
            " " & _
            " UNION ALL " & _
            " SELECT a.FormulaNo AS ProdNumber, CAST(CONVERT(char, a.InvDate, 112) AS DateTime) AS Date, 'Production' AS Type, 5 AS TypeNo, LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS InvRef, " & _
            "SUM(a.Quantity) AS Qty  FROM ProdTitle a WHERE a.FormulaNo = @Code  GROUP BY a.FormulaNo, a.InvNo, a.InvYear, CAST(CONVERT(char, a.InvDate, 112) AS DateTime) " & _
            "             " & _
            " UNION ALL  " & _
            " SELECT a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime) AS Date, 'Production' AS Type, 6 AS TypeNo, LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS InvRef, " & _
            "SUM(a.Quantity-(a.Quantity*2)) AS Qty  FROM ProdDetails a INNER JOIN ProdTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
            " WHERE a.ProdNumber = @Code  GROUP BY a.ProdNumber, a.InvNo, a.InvYear, CAST(CONVERT(char, b.InvDate, 112) AS DateTime))  " & _
            ",vQtyInOut AS ( " & _
            "  SELECT ProdNumber, Date, TypeNo, Type, InvRef AS Reference, Qty AS Debit, 0.00 AS Credit, 0.00 AS Balance  " & _
            "  FROM vAll   " & _
            " WHERE Qty > 0   " & _
            " UNION ALL  " & _
            "  SELECT ProdNumber, Date, TypeNo, Type, InvRef AS Reference, 0.00 AS Debit, (Qty-(Qty*2)) AS Credit, 0.00 AS Balance   " & _
            " FROM vAll   " & _
            " WHERE Qty < 0)  " & _
            " SELECT * FROM vQtyInOut WHERE TypeNo IN (" & str & ") ORDER BY Date, TypeNo "
            ' A new SqlCommand is created on every call, so @Code is added once to an empty
            ' parameter list.
            .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
            Try
                ' DT is replaced by a new table, which keeps the previous product's or filter's
                ' rows and columns out of the new result.
                Dim NewDT As New DataTable
                .Fill(NewDT)
                DT = NewDT
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' Whatever CalculateBalance writes into the three boxes it is given, the difference below
        ' is computed from their text. That text is converted implicitly to numbers: In 100, Out
        ' 40 and Balance 60 give 0.00.
        CalculateBalance(True, DT, txtQtyTotIn, txtQtyTotOut, txtQtyBalance)
        txtQtyDifference.Text = CDec(txtQtyTotIn.Text - txtQtyTotOut.Text - txtQtyBalance.Text).ToString("n2")

        With grd
            .DataSource = DT
            ' TypeNo stays in the grid while hidden, because FillColors reads it to sort rows into
            ' totals.
            .Columns("ProdNumber").Visible = False
            .Columns("TypeNo").Visible = False
            With .Columns("Date")
                .Width = 100
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Type").Width = 150
            With .Columns("Reference")
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Debit")
                .HeaderText = "Qty In"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 90
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Credit")
                .HeaderText = "Qty Out"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 90
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Balance")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 100
                .DefaultCellStyle.Format = "n2"
            End With
        End With

        ' Runs after binding because FillColors reads the grid's cells, not DT.
        Call FillColors()
        ' Print is enabled only when the current filter returned rows.
        If DT.Rows.Count <> 0 Then
            btnPrint.Enabled = True
        Else
            btnPrint.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colours each row by direction: rows with no Debit are outgoing, with Credit and Type in red,
    ''' and the others show Debit and Type in blue. Balance is red when negative. It also adds up
    ''' per-type totals. Returns and sales keep their in and out totals apart, while production
    ''' shows one net figure. For example, type 5 Debit 50 plus type 6 Credit 20 gives
    ''' txtTotProduction 30.00.
    ''' </summary>
    Private Sub FillColors()
        Dim i As Integer
        Dim TotalInv As Decimal = 0.00
        Dim TotalPur As Decimal = 0.00
        Dim TotalRetOut As Decimal = 0.00
        Dim TotalRetIn As Decimal = 0.00
        Dim TotSalOut As Decimal = 0.00
        Dim TotSalIn As Decimal = 0.00
        Dim TotRecIn As Decimal = 0.00
        Dim TotRecOut As Decimal = 0.00

        With grd
            ' Walks the grid rather than DT, so it follows the grid's current row order.
            ' grd_Sorted calls it again after a sort.
            For i = 0 To .RowCount - 1
                If .Rows(i).Cells("Debit").Value = 0 Then
                    .Rows(i).Cells("Credit").Style.ForeColor = Color.Red
                    .Rows(i).Cells("Type").Style.ForeColor = Color.Red
                Else
                    .Rows(i).Cells("Debit").Style.ForeColor = Color.Blue
                    .Rows(i).Cells("Type").Style.ForeColor = Color.Blue
                End If
                If .Rows(i).Cells("Balance").Value < 0 Then
                    .Rows(i).Cells("Balance").Style.ForeColor = Color.Red
                Else
                    .Rows(i).Cells("Balance").Style.ForeColor = Color.Blue
                End If

                'Count Totals
                If .Rows(i).Cells("TypeNo").Value = 1 Then
                    TotalInv = TotalInv + .Rows(i).Cells("Debit").Value
                ElseIf .Rows(i).Cells("TypeNo").Value = 2 Then
                    TotalPur = TotalPur + .Rows(i).Cells("Debit").Value
                ElseIf .Rows(i).Cells("TypeNo").Value = 3 Then
                    TotalRetIn = TotalRetIn + .Rows(i).Cells("Debit").Value
                    TotalRetOut = TotalRetOut + .Rows(i).Cells("Credit").Value
                ElseIf .Rows(i).Cells("TypeNo").Value = 4 Then
                    TotSalIn = TotSalIn + .Rows(i).Cells("Debit").Value
                    TotSalOut = TotSalOut + .Rows(i).Cells("Credit").Value
                ElseIf .Rows(i).Cells("TypeNo").Value = 5 Or .Rows(i).Cells("TypeNo").Value = 6 Then
                    TotRecIn = TotRecIn + .Rows(i).Cells("Debit").Value
                    TotRecOut = TotRecOut + .Rows(i).Cells("Credit").Value
                End If

            Next

        End With
        ' The totals are stored as formatted text, and btnPrint_Click copies that text into the
        ' report unchanged.
        txtTotInv.Text = TotalInv.ToString("n2")
        txtTotPur.Text = TotalPur.ToString("n2")
        txtTotRetOut.Text = TotalRetOut.ToString("n2")
        txtTotRetIn.Text = TotalRetIn.ToString("n2")
        txtTotSalOut.Text = TotSalOut.ToString("n2")
        txtTotSalIn.Text = TotSalIn.ToString("n2")
        txtTotProduction.Text = (TotRecIn - TotRecOut).ToString("n2")
    End Sub

    ''' <summary>
    ''' Runs the first query before setting FormFinishLoad, so the checkbox handler cannot trigger a
    ''' second query while the form is loading.
    ''' </summary>
    Private Sub QtyHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDescription.Text = pProdName
        Call FillGrd()
        FormFinishLoad = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all five checkboxes, and each toggle reruns the whole ledger query.
    ''' </summary>
    Private Sub ckInventory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSales.CheckedChanged, ckReturns.CheckedChanged, ckPurchases.CheckedChanged, ckInventory.CheckedChanged, ckProduction.CheckedChanged
        If FormFinishLoad Then
            Call FillGrd()
        End If
    End Sub

    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        ' In difference mode the grid has no Debit, Type or Balance columns, so FillColors throws.
        ' The empty Catch ignores that and leaves the cells uncoloured.
        Try
            Call FillColors()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A .rpt file in the Rep folder next to the executable takes precedence; only when it is
        ' absent is the CrQtyHistory report class used.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrQtyHistory.rpt") Then
            pReport = New ReportDocument
            pReport.Load((My.Application.Info.DirectoryPath & "\Rep\CrQtyHistory.rpt"))
        Else
            pReport = New CrQtyHistory
        End If

        ' Each name looked up here must exist as a text object in whichever report was loaded. The
        ' values are the texts last written by FillColors and the totals boxes, not figures
        ' recomputed from DT.
        Dim ReportProdName As TextObject = pReport.ReportDefinition.ReportObjects("ProdName")
        ReportProdName.Text = lblDescription.Text

        Dim ReportInvTotal As TextObject = pReport.ReportDefinition.ReportObjects("txtInventory")
        ReportInvTotal.Text = txtTotInv.Text

        Dim ReportPurchases As TextObject = pReport.ReportDefinition.ReportObjects("txtPurchases")
        ReportPurchases.Text = txtTotPur.Text

        Dim ReportRetIn As TextObject = pReport.ReportDefinition.ReportObjects("txtReturnsIn")
        ReportRetIn.Text = txtTotRetIn.Text

        Dim ReportRetOut As TextObject = pReport.ReportDefinition.ReportObjects("txtReturnsOut")
        ReportRetOut.Text = txtTotRetOut.Text

        Dim ReportSalIn As TextObject = pReport.ReportDefinition.ReportObjects("txtSalesIn")
        ReportSalIn.Text = txtTotSalIn.Text

        Dim ReportSalOut As TextObject = pReport.ReportDefinition.ReportObjects("txtSalesOut")
        ReportSalOut.Text = txtTotSalOut.Text

        Dim ReportTotalIn As TextObject = pReport.ReportDefinition.ReportObjects("txtTotalIn")
        ReportTotalIn.Text = txtQtyTotIn.Text

        Dim ReportTotalOut As TextObject = pReport.ReportDefinition.ReportObjects("txtTotalOut")
        ReportTotalOut.Text = txtQtyTotOut.Text

        Dim ReportTotalBalance As TextObject = pReport.ReportDefinition.ReportObjects("txtTotalBalance")
        ReportTotalBalance.Text = txtQtyBalance.Text

        ' The report gets DT as it stands, together with the LaserPrinter setting from the first
        ' row of pDTConfig.
        Call FillReportData(pReport, DT, pDTConfig.Rows(0)("LaserPrinter"), 0.00, 0, True, True, False, "")

    End Sub

    ''' <summary>
    ''' Lists every Stock product whose net movement differs from its Items total. Movements are
    ''' summed per product over all dates; COALESCE turns a null quantity into 0. Only inventory
    ''' documents are joined to their titles, to keep InvTypeNo 1. vDiff gives Rest as QtyIn minus
    ''' QtyOut, and the LEFT JOINs from Stock default missing sums to 0. For example, In 120, Out 30
    ''' and Items 85 give QtyRest 90 and QtyDiff 5, so the product is listed; a product with no
    ''' movements and no Items gets 0 and is left out. Transfers are not counted here. In
    ''' FixQuantity they add and subtract the same quantity per product, so the two totals still
    ''' agree.
    ''' </summary>
    Private Sub FillGrdDiffQty()
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = _
            "WITH vAll AS ( " & _
            "   SELECT a.ProdNumber, SUM(COALESCE(a.Quantity,0.00)) AS Qty " & _
            "   FROM InvDetails a INNER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
            "                     INNER JOIN Inventory c ON b.InventoryNo = c.InvNo " & _
            "   WHERE c.InvTypeNo = 1 " & _
            "   GROUP BY a.ProdNumber  " & _
            "      " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, SUM(COALESCE(a.Quantity,0.00)) AS Qty " & _
            "   FROM ComDetails a" & _
            "   GROUP BY a.ProdNumber  " & _
            "    " & _
            "   UNION ALL " & _
            "   SELECT a.FormulaNo AS ProdNumber, SUM(COALESCE(a.Quantity,0.00)) AS Qty " & _
            "   FROM ProdTitle a " & _
            "   GROUP BY a.FormulaNo  " & _
            "  " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, SUM(COALESCE(a.Quantity,0.00)-(COALESCE(a.Quantity,0.00)*2)) AS Qty " & _
            "   FROM RetDetails a" & _
            "   GROUP BY a.ProdNumber  " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, SUM(COALESCE(a.Quantity,0.00)-(COALESCE(a.Quantity,0.00)*2)) AS Qty " & _
            "   FROM BillDetails a " & _
            "   GROUP BY a.ProdNumber  " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, SUM(COALESCE(a.Quantity,0.00)-(COALESCE(a.Quantity,0.00)*2)) AS Qty " & _
            "   FROM ProdDetails a  " & _
            "   GROUP BY a.ProdNumber) " & _
            " , vQtyInOut AS ( " & _
            "   SELECT ProdNumber, COALESCE(Qty,0.00) AS Debit, 0.00 AS Credit, 0.00 AS Balance  " & _
            "   FROM vAll  " & _
            "   WHERE COALESCE(Qty,0.00) > 0  " & _
            "   UNION ALL " & _
            "   SELECT ProdNumber, 0.00 AS Debit, (COALESCE(Qty,0.00)-(COALESCE(Qty,0.00)*2)) AS Credit, 0.00 AS Balance   " & _
            "   FROM vAll  " & _
            "   WHERE COALESCE(Qty,0.00) < 0) " & _
            "  " & _
            ", vDiff AS ( " & _
            "   SELECT ProdNumber, SUM(Debit) AS QtyIn, SUM(Credit) AS QtyOut, (SUM(Debit)-SUM(Credit)) AS Rest " & _
            "   FROM vQtyInOut " & _
            "   GROUP BY ProdNumber) " & _
            ", vItemsQty AS ( " & _
            "   SELECT IteNo, SUM(IteQty) AS SumQty " & _
            "   FROM Items " & _
            "   GROUP BY IteNo) " & _
            ", vLastQuery AS ( " & _
            "  SELECT a.ProdNumber, a.ProdName, COALESCE(b.QtyIn,0.00) AS QtyIn, COALESCE(b.QtyOut,0.00) AS QtyOut, COALESCE(b.Rest,0.00) AS QtyRest, COALESCE(c.SumQty,0.00) AS QtyExist, (COALESCE(b.Rest,0.00)-COALESCE(c.SumQty,0.00)) AS QtyDiff  " & _
            " FROM Stock a LEFT OUTER JOIN vDiff b ON a.ProdNumber = b.ProdNumber  " & _
            "               LEFT OUTER JOIN vItemsQty c ON a.ProdNumber = c.IteNo) " & _
            "SELECT * FROM vLastQuery WHERE QtyDiff <> 0 "
            ' This command has no parameters because the query covers all products.
            Try
                Dim NewDT As New DataTable
                .Fill(NewDT)
                DT = NewDT
                ' Set only after a successful fill, so a failed query leaves double-click
                ' navigation as it was.
                FillQtyDiff = True
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With grd
            ' Unbinding first clears the ledger binding before the table with different columns is
            ' bound.
            .DataSource = Nothing
            .DataSource = DT
            With .Columns("ProdNumber")
                .HeaderText = "Code"
                .Width = 60
            End With
            With .Columns("ProdName")
                .HeaderText = "Description"
                .Width = 230
            End With
            With .Columns("QtyIn")
                .HeaderText = "Qty In"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 70
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("QtyOut")
                .HeaderText = "Qty Out"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 70
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("QtyRest")
                .HeaderText = "Qty Rest"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 75
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("QtyExist")
                .HeaderText = "Qty Exist"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 75
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("QtyDiff")
                .HeaderText = "Qty Diff"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 70
                .DefaultCellStyle.Format = "n2"
            End With

        End With
        ' lblDescription is reused for the row count, replacing the product name.
        lblDescription.Text = "Total rows: " & CDec(grd.RowCount).ToString("n0")
        ' Only admins see btnFixAll, which drives FixQuantity.
        If pUserAdmin Then
            btnFixAll.Visible = True
        Else
            btnFixAll.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes every Items row for strCode and reinserts one row per expiry date and warehouse,
    ''' holding the signed sum of all movements, with size and colour 1 and zero prices. Transfers
    ''' count against WareNo and for WareNo2. For example, a purchase of 100 in warehouse 1, a sale
    ''' of 30 and a transfer of 20 to warehouse 2 leave rows of 50 and 20.
    ''' </summary>
    Private Sub FixQuantity(ByVal strCode As String)
        Dim cm As New SqlCommand
        With cm
            .Connection = objConn
            ' DELETE and INSERT run as one batch. The ";" before WITH is required, because a CTE
            ' must begin a new statement after the DELETE.
            .CommandText = _
            "DELETE FROM Items WHERE IteNo = @Code  " & _
            " ;WITH vAll AS ( " & _
            "   SELECT a.ProdNumber, 'Inventory' AS Type, 1 AS TypeNo, SUM(a.Quantity) AS Qty, a.ExpDate, a.WareNo " & _
            "   FROM InvDetails a INNER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
            "                     INNER JOIN Inventory c ON b.InventoryNo = c.InvNo " & _
            "   WHERE c.InvTypeNo = 1 AND a.Prodnumber = @Code " & _
            "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
            "   " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, 'Purchase' AS Type, 2 AS TypeNo, SUM(a.Quantity) AS Qty, a.ExpDate, a.WareNo " & _
            "   FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
            "   WHERE a.Prodnumber = @Code " & _
            "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
            "    " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, 'Return' AS Type, 3 AS TypeNo, SUM(a.Quantity-(a.Quantity*2)) AS Qty, a.ExpDate, a.WareNo " & _
            "   FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
            "   WHERE a.Prodnumber = @Code " & _
            "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
            "  " & _
            "   UNION ALL " & _
            "   SELECT a.ProdNumber, 'Sale' AS Type, 4 AS TypeNo, SUM(a.Quantity-(a.Quantity*2)) AS Qty, a.ExpDate, a.WareNo " & _
            "   FROM BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
            "   WHERE a.Prodnumber = @Code " & _
            "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
            "   " & _
            "   UNION ALL  " & _
            "   SELECT a.FormulaNo AS ProdNumber, 'Production' AS Type, 5 AS TypeNo, SUM(a.Quantity) AS Qty, a.ExpDate, a.WareNo  " & _
            "   FROM ProdTitle a " & _
            "   WHERE a.FormulaNo = @Code  " & _
            "   GROUP BY a.FormulaNo, a.ExpDate, a.WareNo  " & _
            "   UNION ALL     " & _
            "   SELECT a.ProdNumber, 'Production' AS Type, 6 AS TypeNo, SUM(a.Quantity-(a.Quantity*2)) AS Qty, a.ExpDate, a.WareNo  " & _
            "   FROM ProdDetails a INNER JOIN ProdTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear  " & _
            "   WHERE a.ProdNumber = @Code  " & _
           "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
           "   UNION ALL " & _
           " SELECT a.ProdNumber, 'Transfer' AS Type, 6 AS TypeNo, SUM(a.Quantity-(a.Quantity*2)) AS Qty, a.ExpDate, a.WareNo  " & _
           "   FROM TrsDetails a INNER JOIN TrsTitle b ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear  " & _
           "   WHERE a.ProdNumber = @Code  " & _
          "   GROUP BY a.ProdNumber, a.ExpDate, a.WareNo  " & _
          "   UNION ALL " & _
          " SELECT a.ProdNumber, 'Transfer' AS Type, 6 AS TypeNo, SUM(a.Quantity) AS Qty, a.ExpDate, a.WareNo2 AS WareNo  " & _
          "      FROM TrsDetails a INNER JOIN TrsTitle b ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear  " & _
          "      WHERE a.ProdNumber = @Code  " & _
          "      GROUP BY a.ProdNumber, a.ExpDate, a.WareNo2 " & _
          "   ) " & _
            "                  " & _
            " INSERT INTO Items (IteNo, IteQty, IteExpDate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
            "   SELECT ProdNumber, SUM(Qty) AS Qty, ExpDate, WareNo, 1 AS IteSiz, 1 AS IteCol, 0.00 AS Price, 0 AS PriceId, 0.00 AS PriceNew " & _
            "   FROM vAll  " & _
            "   GROUP BY ProdNumber, ExpDate, WareNo "
            .Parameters.AddWithValue("@Code", strCode)
            ' The connection is opened and closed here, so objConn must be closed when this method
            ' is called.
            Dim tr As SqlTransaction = Nothing
            Try
                objConn.Open()
                tr = objConn.BeginTransaction()
                .Transaction = tr
                .ExecuteNonQuery()
                tr.Commit()
            Catch ex As SqlException
                ' The rollback undoes the DELETE as well, so a failed rebuild does not leave the
                ' product with no Items rows. It is skipped when no transaction was started or the
                ' transaction no longer has a connection.
                If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
                ' This method does not clear FixFailed; the caller resets it before its loop.
                FixFailed = True
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    Private Sub btnViewQtyDifference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewQtyDifference.Click
        Call FillGrdDiffQty()
    End Sub

    ''' <summary>
    ''' Opens the Stock form on the clicked product, but only for admins and only after the
    ''' difference list has been loaded. It also requires the Stock form's New and Modify buttons to
    ''' show their default captions. It overwrites the shared pProdNumber, so a later checkbox
    ''' toggle queries the ledger for that product. Errors are swallowed.
    ''' </summary>
    Private Sub grd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        If Not pUserAdmin Then Exit Sub
        If Not FillQtyDiff Then Exit Sub
        Try
            With grd
                If .RowCount <> 0 AndAlso (Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify") Then
                    Stock.MdiParent = MainMenu
                    Stock.Show()
                    Stock.Select()
                    Try
                        pProdNumber = grd.CurrentRow.Cells("ProdNumber").Value
                        Stock.FindStockItem(pProdNumber)
                    Catch ex As Exception

                    End Try
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click
        If MessageBox.Show("Are you sure you want to fix all the quantities difference?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer
            ' Every listed product is rebuilt in turn, whatever the grid's sort order, until one
            ' fails. The list is then re-queried, so products that now match drop out.
            ' FixItemsPriceId runs after all rebuilds, which left PriceId at 0.
            FixFailed = False
            ' The grid is not rebound until FillGrdDiffQty runs after the loop, so the row indexes
            ' stay valid while each product is rebuilt.
            For i = 0 To grd.RowCount - 1
                FixQuantity(grd.Rows(i).Cells("ProdNumber").Value)
                If FixFailed Then Exit For
            Next
            Call FillGrdDiffQty()
            FixItemsPriceId()
            ' "Done" appears only when every rebuild succeeded; a failure has already shown its
            ' SQL message.
            If Not FixFailed Then MsgBox("Done")
        End If
    End Sub
End Class
