' Sets up the transfer details grid, shows totals for this station's temporary transfer lines,
' switches the form's controls between editing and browsing, and moves stock in Items when a
' transfer is confirmed. Most behaviour is driven by single-digit flags read by position from
' pCurrentConfig. All SQL goes through the shared objConn: EmptyTrsDetailTemp and ExportData open
' and close it around each statement, and UpdateQtyExistInItems and InsertQtyIntoItems never open
' it, so their caller must. The temp rows of this form are keyed in BillDetailsTemp by PcName
' followed by "Transfer". ExportData's stock statements must run in order: subtract from the
' source, add to the destination, insert missing destination rows, then mark the transfer
' confirmed.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows, hides and sizes each grid column from pCurrentConfig flags and pBelbeNor, and sets
    ''' its number format. Description gets the leftover width.
    ''' </summary>
    Private Sub ResizeColumns()
        With grdDetails
            Dim lWidth As Integer, lCount As Integer
            ' lWidth starts at the grid width less 20, and every column given a width subtracts
            ' it. Description takes whatever is left. Example: an 800-wide grid with all optional
            ' columns hidden and pBelbeNor off gives 780 - 45 - 75 - 75 - 85 - 20 - 40 = 440.
            lWidth = .Width - 20

            With .Columns.Item("Code")
                .ReadOnly = True
                .Visible = False
                ' Substring returns a one-character string, and VB converts it to a number to
                ' compare it with 1, so this position must hold a digit.
                If pCurrentConfig.Substring(14, 1) = 1 Then
                    .Width = 50
                    lWidth -= 50
                    .Visible = True
                End If
            End With

            With .Columns.Item("ProdNote")
                .HeaderText = "Note"
                ' Positions 50 and 65 select one of four cases. Both 0 hides the note. Both 1
                ' shows a wrapped 150-wide column, titled Batch No. under pBelbeNor. Only 65 set
                ' also hides it. Only 50 set shows it as Serial #. A hidden note takes no width
                ' from lWidth.
                If pCurrentConfig.Substring(65, 1) = 0 And pCurrentConfig.Substring(50, 1) = 0 Then
                    .Visible = False
                ElseIf pCurrentConfig.Substring(50, 1) = 1 And pCurrentConfig.Substring(65, 1) = 1 Then
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    If pBelbeNor Then
                        .HeaderText = "Batch No."
                    End If
                    .Width = 150 * 1
                    lWidth -= 150 * 1
                ElseIf pCurrentConfig.Substring(50, 1) = 0 And pCurrentConfig.Substring(65, 1) = 1 Then
                    .Visible = False
                ElseIf pCurrentConfig.Substring(50, 1) = 1 And pCurrentConfig.Substring(65, 1) = 0 Then
                    .HeaderText = "Serial #"
                    .Width = 150 * 1
                    lWidth -= 150 * 1
                End If
            End With

            With .Columns.Item("Qty")
                .Width = 45
                lWidth -= 45
                ' Empty quantity cells show as 0, and "n0" shows whole numbers with group
                ' separators and no decimals.
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns.Item("Expiry")
                .Visible = False
                ' Expiry shows only month and year. The column is hidden and takes no width unless
                ' position 2 is 1.
                .DefaultCellStyle.Format = "MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                If pCurrentConfig.Substring(2, 1) = 1 Then
                    .Width = 50
                    lWidth -= 50
                    .Visible = True
                End If
            End With

            With .Columns.Item("Size & Color")
                .Visible = False
                If pCurrentConfig.Substring(13, 1) = 1 Then
                    .Width = 80
                    lWidth -= 80
                    .Visible = True
                End If
            End With

            With .Columns.Item("Cost")
                .Width = 75
                lWidth -= 75
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns.Item("Sale")
                ' Under pBelbeNor the sale price is hidden and its 75 pixels go to Description
                ' instead.
                If pBelbeNor Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 75
                    lWidth -= 75
                End If
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns.Item("VAT")
                .Visible = False
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                If pCurrentConfig.Substring(4, 1) = 1 Then
                    .Width = 45
                    lWidth -= 45
                    .Visible = True
                End If
            End With

            With .Columns.Item("Net Total")
                .Width = 85
                lWidth -= 85
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns.Item("grdBtnDelete")
                .Width = 20
                lWidth -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With

            With .Columns.Item("grdbtnStock")
                .Width = 40
                lWidth -= 40
            End With

            ' These columns are hidden without subtracting anything from lWidth, so they never
            ' narrow Description.
            .Columns.Item("Type").Visible = False
            .Columns.Item("Id").Visible = False
            .Columns.Item("Siz").Visible = False
            .Columns.Item("Col").Visible = False
            .Columns.Item("WareNo").Visible = False
            .Columns.Item("PriceId").Visible = False

            .Columns.Item("Description").Width = lWidth
            If pBelbeNor Then
                .Columns.Item("Description").HeaderText = "Medicine"
            End If

            Dim newDataGridViewCellStyle12 As New DataGridViewCellStyle
            newDataGridViewCellStyle12.BackColor = Color.LightCyan
            grdDetails.AlternatingRowsDefaultCellStyle = newDataGridViewCellStyle12

            ' Every column is made NotSortable, so clicking a header never reorders the rows.
            For lCount = 0 To .Columns.Count - 1
                .Columns.Item(lCount).SortMode = DataGridViewColumnSortMode.NotSortable
            Next lCount
        End With
    End Sub

    ''' <summary>
    ''' Sums this station's temp lines and fills six total boxes. Example: Cost 10, Quantity 3, Vat
    ''' 11 gives Total 30.00, TotalWithVAT 30.00, TotalVAT 3.30 and TotalTTC (10 + 1.1) * 3 = 33.30.
    ''' A line with Vat 0 adds to Total and TotalTTC but not to TotalWithVAT.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim lDtaAdapter As New SqlDataAdapter
        Dim lDtaTable As New DataTable
        With lDtaAdapter
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' The query groups by bill number, year and station, so it returns one row per bill
            ' under this station. Only the first row is read below. RCount counts lines, because
            ' every row passing the WHERE clause has a non-null StationId.
            .SelectCommand.CommandText = "SELECT " & _
                                    "COALESCE(SUM(Cost * Quantity), 0) AS Total, " & _
                                    "COALESCE(SUM(((Cost * Quantity) * (CASE WHEN Vat <> 0 THEN 1 ELSE 0 END))), 0) AS TotalWithVAT, " & _
                                    "COALESCE(SUM(((Cost * Quantity) * Vat / 100)), 0) AS TotalVAT, " & _
                                    "COALESCE(SUM((((Cost + (Cost / 100 * Vat)) * Quantity))), 0) AS TotalTTC, " & _
                                    "COALESCE(SUM(Quantity), 0) AS Qty, COUNT(StationId) AS RCount " & _
                                    "FROM BillDetailsTemp WHERE StationId = @StationId " & _
                                    "GROUP BY BillNo, BillYear, StationId "
            ' This is the same station key that EmptyTrsDetailTemp deletes under.
            .SelectCommand.Parameters.AddWithValue("@StationId", PcName & "Transfer")
            Try
                ' Fill opens and closes objConn itself when it is closed. On a SQL error the table
                ' stays empty, so the Else branch below shows zeros.
                .Fill(lDtaTable)
            Catch SqlErr As SqlException
                MsgBox(SqlErr.Message)
            End Try
        End With
        If lDtaTable.Rows.Count <> 0 Then
            txtTotal.Text = CType(lDtaTable.Rows(0)("Total"), Decimal).ToString("n2")
            txtTotalWithVat.Text = CType(lDtaTable.Rows(0)("TotalWithVAT"), Decimal).ToString("n2")
            txtTotalVat.Text = CType(lDtaTable.Rows(0)("TotalVAT"), Decimal).ToString("n2")
            txtTotalTtc.Text = CType(lDtaTable.Rows(0)("TotalTTC"), Decimal).ToString("n2")
            ' Qty and RCount are assigned unformatted through implicit conversion to text.
            txtTotQty.Text = lDtaTable.Rows(0)("Qty")
            txtTotItems.Text = lDtaTable.Rows(0)("RCount")
        Else
            ' Qty and item count are reset to zero as well.
            txtTotal.Text = "0.00"
            txtTotalWithVat.Text = "0.00"
            txtTotalVat.Text = "0.00"
            txtTotalTtc.Text = "0.00"
            txtTotQty.Text = "0"
            txtTotItems.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into edit mode: the grid and header fields become editable, while delete,
    ''' print, list and record navigation are disabled. The import button is only ever shown here,
    ''' when position 64 is 1, and is otherwise left as it was.
    ''' </summary>
    Private Sub EnableButtons()
        grdDetails.ReadOnly = False
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnConfirm.Visible = False
        txtTrsDate.Enabled = True
        cboCurrency.Enabled = True
        cboEmp.Enabled = True
        cboWare1.Enabled = True
        cboWare2.Enabled = True
        txtNote.ReadOnly = False
        cboOrderNo.Enabled = True
        txtOrderNo.ReadOnly = False
        If pCurrentConfig.Substring(64, 1) = 1 Then
            btnImportPurchase.Visible = True
        End If
        btnRemarks.Visible = False
        btnCompareWithOrder.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the form into browse mode, the mirror of EnableButtons. btnConfirm, which EnableButtons
    ''' hides, is not changed here.
    ''' </summary>
    Private Sub DisableButtons()
        grdDetails.ReadOnly = True
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        txtTrsDate.Enabled = False
        cboCurrency.Enabled = False
        cboEmp.Enabled = False
        cboWare1.Enabled = False
        cboWare2.Enabled = False
        txtNote.ReadOnly = True
        txtOrderNo.ReadOnly = True
        btnImportPurchase.Visible = False
        btnRemarks.Visible = True
        cboOrderNo.Enabled = False
        btnCompareWithOrder.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears both of this station's temp keys, the "Transfer" rows that CalculateTotals reads and
    ''' the "TransferTemp" rows. It opens objConn itself, so the connection must be closed when it
    ''' is called.
    ''' </summary>
    Private Sub EmptyTrsDetailTemp()
        Dim lCmdEmptyTemp As New SqlCommand
        With lCmdEmptyTemp
            .Connection = objConn
            .CommandText = "Delete FROM BillDetailsTemp WHERE StationId = @StationId1 OR StationId = @StationId2 "
            .Parameters.AddWithValue("@StationId1", PcName & "Transfer")
            .Parameters.AddWithValue("@StationId2", PcName & "TransferTemp")
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch SqlErr As SqlException
                MessageBox.Show(SqlErr.Message)
            End Try
            ' Close runs after the Catch, so the connection is released even when the delete fails
            ' with a SqlException.
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Applies a confirmed transfer to Items stock, but only for location types 1 and 3. The
    ''' progress bar advances once per completed step.
    ''' </summary>
    Private Sub ExportData()
        If (pLocType = 1 Or pLocType = 3) Then
            With PrgsBar
                .Minimum = 0
                .Maximum = 3
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True

            Dim lCmdIteSumQtyTrsD As New SqlCommand
            With lCmdIteSumQtyTrsD
                .Connection = objConn
                ' One command object is reused for every step with new CommandText, so these
                ' parameters serve all four statements. Only the second statement uses @WareNo2.
                .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
                .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)
                .Parameters.AddWithValue("@WareNo2", cboWare2.SelectedItem.item("WareNo"))

                ' Subtracts each line's summed quantity from the matching Items row. Both sides
                ' are matched on a text key built from product number, expiry month and year,
                ' warehouse, size and colour. The line's own WareNo is used here, so stock falls
                ' in the source warehouse. Example: product 123 in warehouse 2 with no expiry,
                ' size 5 and no colour keys as 123, 0, 2, 5, 00 joined together.
                .CommandText = "UPDATE Items " & _
                                "SET Items.IteQty = COALESCE(Items.IteQty,0) - COALESCE(ViewSumQtyTrsD.SumQuantity,0) " & _
                                "FROM Items INNER JOIN ViewSumQtyTrsD " & _
                                "ON Items.IteNo = ViewSumQtyTrsD.ProdNumber " & _
                                "WHERE ViewSumQtyTrsD.TrsNo = @TrsNo " & _
                                "AND ViewSumQtyTrsD.TrsYear = @TrsYear " & _
                                "AND LTRIM(STR(ProdNumber, 15))+" & _
                                "LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+" & _
                                "LTRIM(STR(WareNo)) +" & _
                                "LTRIM(COALESCE(STR(Siz),'00'))+" & _
                                "LTRIM(COALESCE(STR(Col),'00')) =   " & _
                                "LTRIM(STR(IteNo,      15))+" & _
                                "LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+" & _
                                "LTRIM(STR(IteWare))+" & _
                                "LTRIM(COALESCE(STR(IteSiz),'00'))+" & _
                                "LTRIM(COALESCE(STR(IteCol),'00')); "
                objConn.Open()
                Try
                    ' Under location type 1 the subtraction is skipped but the bar still steps, so
                    ' only type 3 lowers source stock.
                    If pLocType = 3 Then .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch SqlErr As SqlException
                    MessageBox.Show("Error T1/5 " & SqlErr.Message)
                    objConn.Close()
                    PrgsBar.Visible = False
                    Exit Sub
                End Try
                objConn.Close()
                ' Adds the same sums in the destination warehouse. The key uses @WareNo2 in place
                ' of the line's warehouse, so only Items rows already held in the destination
                ' match. The TrsTitle join also requires a saved header for this transfer.
                .CommandText = "UPDATE Items " & _
                               "SET  Items.IteQty = COALESCE(Items.IteQty,0) + COALESCE(ViewSumQtyTrsD.SumQuantity,0) " & _
                               "FROM Items INNER JOIN ViewSumQtyTrsD " & _
                               "ON Items.IteNo = ViewSumQtyTrsD.ProdNumber " & _
                               "AND  LTRIM(STR(ProdNumber, 15))+" & _
                               "LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+" & _
                               "LTRIM(STR(@WareNo2)) +" & _
                               "LTRIM(COALESCE(STR(Siz),'00'))+" & _
                               "LTRIM(COALESCE(STR(Col),'00'))  " & _
                               "  = LTRIM(STR(IteNo,      15))+" & _
                               "LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+" & _
                               "LTRIM(STR(IteWare))+" & _
                               "LTRIM(COALESCE(STR(IteSiz),'00'))+" & _
                               "LTRIM(COALESCE(STR(IteCol),'00'))" & _
                               " INNER JOIN TrsTitle ON " & _
                               "ViewSumQtyTrsD.TrsNo = TrsTitle.TrsNo AND ViewSumQtyTrsD.TrsYear = TrsTitle.TrsYear " & _
                               "WHERE ViewSumQtyTrsD.TrsNo = @TrsNo AND ViewSumQtyTrsD.TrsYear = @TrsYear "
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch SqlErr As SqlException
                    MessageBox.Show("Error TX/3 " & SqlErr.Message)
                    objConn.Close()
                    PrgsBar.Visible = False
                    Exit Sub
                End Try
                objConn.Close()
                ' Inserts destination Items rows for lines that found no match in the previous
                ' step. The null-safe joins make lines already increased there match an existing
                ' row, so they are not inserted again. This is why the add must run before the
                ' insert. The warehouse here comes from TrsTitle.WareNo2, while the add used the
                ' combo's selection, so both must name the same warehouse.
                .CommandText = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol) " & _
                                "SELECT ViewSumQtyTrsD.ProdNumber, ViewSumQtyTrsD.SumQuantity, ViewSumQtyTrsD.ExpDate," & _
                                "        TrsTitle.WareNo2, ViewSumQtyTrsD.Siz, ViewSumQtyTrsD.Col " & _
                                "FROM   ViewSumQtyTrsD " & _
                                "INNER JOIN TrsTitle " & _
                                " ON    ViewSumQtyTrsD.TrsNo      = TrsTitle.TrsNo " & _
                                " AND   ViewSumQtyTrsD.TrsYear    = TrsTitle.TrsYear " & _
                                "LEFT OUTER JOIN Items " & _
                                " ON    TrsTitle.WareNo2 = Items.IteWare " & _
                                " AND   ViewSumQtyTrsD.ProdNumber = Items.IteNo " & _
                                " AND   COALESCE (ViewSumQtyTrsD.ExpDate, 0) = COALESCE (Items.IteExpdate, 0) " & _
                                " AND   (ViewSumQtyTrsD.Siz      = Items.IteSiz OR (ViewSumQtyTrsD.Siz IS NULL AND Items.IteSiz IS NULL)) " & _
                                " AND   (ViewSumQtyTrsD.Col      = Items.IteCol OR (ViewSumQtyTrsD.Col IS NULL AND Items.IteCol IS NULL)) " & _
                                "WHERE  (ViewSumQtyTrsD.TrsNo   = @TrsNo) " & _
                                " AND   (ViewSumQtyTrsD.TrsYear = @TrsYear) " & _
                                " AND   (Items.IteNo IS NULL) "
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch SqlErr As SqlException
                    MessageBox.Show("Error TX/4 " & SqlErr.Message)
                    objConn.Close()
                    PrgsBar.Visible = False
                    Exit Sub
                End Try
                objConn.Close()
                objConn.Open()
                ' Each step has its own open, execute and close, with no transaction around them.
                ' A failed step shows its message and stops the export, so TrsConfirm is set to 1
                ' only when the earlier steps succeeded.
                .CommandText = "UPDATE TrsTitle SET TrsConfirm = 1 " & _
                               "WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch SqlErr As SqlException
                    MessageBox.Show("Error TX/5 " & SqlErr.Message)
                End Try
                objConn.Close()
                PrgsBar.Visible = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds or subtracts each transfer line's summed quantity on its matching Items row. pPlusMinus
    ''' is placed into the SQL text as the operator: with "-", an Items quantity of 10 and a sum of
    ''' 4 give 6. When pByPriceId is True, rows must also match on PriceId. It never opens objConn,
    ''' and a SQL error shows its message instead of propagating.
    ''' </summary>
    Private Sub UpdateQtyExistInItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pPlusMinus As String, ByVal pByPriceId As Boolean)
        Dim lSqlByPriceId As String = ""
        If pByPriceId = True Then
            lSqlByPriceId &= " AND b.PriceId = a.PriceId "
        End If
        Dim lCmdUpdateQtyExistInItems As New SqlCommand
        With lCmdUpdateQtyExistInItems
            .Connection = objConn
            .CommandText = "UPDATE Items SET IteQty = a.IteQty " & pPlusMinus & " b.SumQuantity " & _
                           "FROM Items a INNER JOIN ViewSumQtyTrsD b " & _
                           "     ON   a.IteNo = b.ProdNumber " & _
                           "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                           "     AND  b.WareNo = a.IteWare " & _
                           "     AND  b.Siz = a.IteSiz " & _
                           "     AND  b.Col = a.IteCol " & lSqlByPriceId & _
                           " WHERE b.TrsNo = @InvNo AND b.TrsYear = @InvYear "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch SqlErr As SqlException
                MsgBox("Error C1/7 " & SqlErr.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Inserts Items rows for transfer lines that have no matching stock row yet. When
    ''' pInsertQtyZero is True each new row starts at quantity 0 instead of the summed quantity.
    ''' Price and PriceNew both take the line's Sale value. Like UpdateQtyExistInItems, it expects
    ''' objConn to be open already.
    ''' </summary>
    Private Sub InsertQtyIntoItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pInsertQtyZero As Boolean)
        Dim lSqlQtyIte As String = " a.SumQuantity "
        If pInsertQtyZero = True Then
            lSqlQtyIte = " 0 AS Qty "
        End If
        Dim lSqlViewSumQty As String = ""
        ' When position 36 is 0, lines are summed across prices into one row per product, expiry,
        ' warehouse, size and colour, with Sale and PriceId forced to 0. The PriceId join then
        ' matches only Items rows whose PriceId is 0. Otherwise the view is used as is, with each
        ' line's own price.
        If pCurrentConfig.Substring(36, 1) = 0 Then
            lSqlViewSumQty = "(SELECT TrsNo, TrsYear, ProdNumber, SUM(SumQuantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, 0 AS Sale, 0 AS PriceId  FROM ViewSumQtyTrsD " & _
                             " GROUP BY TrsNo, TrsYear, ProdNumber, ExpDate, WareNo, Siz, Col) "
        Else
            lSqlViewSumQty = "ViewSumQtyTrsD"
        End If
        Dim lCmdInsertQtyExistInItems As New SqlCommand
        With lCmdInsertQtyExistInItems
            .Connection = objConn
            .CommandText = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                          "  SELECT a.ProdNumber, " & lSqlQtyIte & ", a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, a.PriceId, a.Sale " & _
                          "FROM  " & lSqlViewSumQty & " a LEFT OUTER JOIN Items b " & _
                          "      ON a.ProdNumber = b.IteNo AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                          "      AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol AND a.PriceId = b.PriceId " & _
                          "WHERE a.TrsNo = @InvNo AND a.TrsYear = @InvYear AND b.IteNo IS NULL "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch SqlErr As SqlException
                MsgBox("Error C1/8 " & SqlErr.Message)
            End Try
        End With
    End Sub
End Class
