' Supports the Returns form's edit cycle: grid setup, extending the detail grid while editing,
' switching controls between edit and browse states, and totals and stock changes for a return.
' CalculateTotals reads the lines that BillDetailsTemp holds for this station, through the shared
' DA10 adapter and DT10 table, and shows them negated. The three Items methods each run a single
' SQL statement over the shared objConn for one return number and year. Those statements adjust
' quantities, insert missing stock rows, or remove surplus zero-quantity rows. SQL errors are
' shown in a message box rather than passed to the caller.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

#Region " ClsInventRet "

    ''' <summary>
    ''' Runs only while New or Modify shows "&amp;Save". When the cursor is on the grid's last row
    ''' and that row holds a description and a nonzero quantity, it appends a row through
    ''' AddGrdDataRowNew. On an incomplete last row whose Description cell is selected, it instead
    ''' pre-fills that cell from the row above.
    ''' </summary>
    Private Sub AddGrdDataRowMod()
        Dim Str As String

        'Add Row if Exists Again
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' If the grid has no current row, CurrentRow is Nothing and the Index read throws. The
            ' Catch then appends a row instead of testing for the last row.
            Try
                If grdDetails.CurrentRow.Index = grdDetails.RowCount - 1 Then AddRowTemp = True
            Catch ex As Exception
                AddGrdDataRowNew()
            End Try
            ' AddRowTemp is the shared flag set just above. It is cleared again at the end of this
            ' method, so each call decides afresh.
            If AddRowTemp Then
                If grdDetails.CurrentRow.Cells("Description").Value IsNot DBNull.Value Then
                    ' Both conditions are evaluated because And does not short-circuit. Qty is
                    ' compared as text against "0", so a quantity of 0 blocks the new row.
                    If grdDetails.CurrentRow.Cells("Description").Value <> "" And grdDetails.CurrentRow.Cells("Qty").Value <> "0" Then
                        AddGrdDataRowNew()
                    Else
                        If grdDetails.CurrentRow.Cells("Description").Selected = True Then
                            If grdDetails.CurrentRow.Index > 0 Then
                                ' Repeats the previous row's description into the selected cell.
                                ' Only its first word is entered: "Blue Shirt" enters "Blue".
                                Str = grdDetails.Rows(grdDetails.CurrentRow.Index - 1).Cells("Description").Value
                                If Str.IndexOf(" ") <> -1 Then
                                    EnterTextAfterKey(grdDetails.CurrentRow.Cells("Description"), Str.Substring(0, Str.IndexOf(" ")))
                                Else
                                    EnterTextAfterKey(grdDetails.CurrentRow.Cells("Description"), Str)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The flag is cleared on every path, including when not in edit mode, so a stale True
        ' cannot trigger a row add on a later call.
        AddRowTemp = False
    End Sub

    ''' <summary>
    ''' Adds the stock and delete button columns at the ColBtnStock and ColBtnDelete positions. It
    ''' then adds size and color combo columns filled from the Sizes and Colors tables, ordered by
    ''' name. Column widths are set last.
    ''' </summary>
    Private Sub DrawGrid()
        Dim btnColumn As DataGridViewButtonColumn
        Dim btnColumn2 As New DataGridViewButtonColumn
        With btnColumn2
            .Name = "grdbtnStock"
            .DataPropertyName = "grdbtnStock"
            .HeaderText = "Stock"
            .Text = "..."
            ' With UseColumnTextForButtonValue, every cell of the column shows "..." rather than a
            ' bound value.
            .UseColumnTextForButtonValue = True
        End With
        ' The stock column goes in first. If ColBtnDelete is not greater than ColBtnStock, the
        ' later delete insert shifts the stock column one place right.
        grdDetails.Columns.Insert(ColBtnStock, btnColumn2)

        btnColumn = New DataGridViewButtonColumn
        With btnColumn
            .Name = "grdBtnDelete"
            .DataPropertyName = "grdBtnDelete"
            .HeaderText = ""
            .Text = "x"
            .UseColumnTextForButtonValue = True
        End With
        ' Only the delete column insert is guarded. A failure here is reported and the sizes and
        ' colors are still loaded.
        Try
            grdDetails.Columns.Insert(ColBtnDelete, btnColumn)
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.OkOnly)
        End Try


        'Combobox Sizes
        Dim dAdaptSizes As New SqlDataAdapter("SELECT * FROM Sizes ORDER BY SzName", objConn)
        Dim dAdaptCol As New SqlDataAdapter("SELECT * FROM Colors ORDER BY ColName", objConn)
        Dim DTSizes As New DataTable
        Dim DTCol As New DataTable

        ' SqlDataAdapter.Fill opens objConn itself when it is closed and returns it to its prior
        ' state afterwards.
        dAdaptSizes.Fill(DTSizes)
        dAdaptCol.Fill(DTCol)

        ' Passes each lookup table with its number column and its name column, plus a width of 50.
        AddComboBoxColumns(grdDetails, ColCboSize, "Siz", "Sizes", DTSizes, "SzNo", "SzName", 50)
        AddComboBoxColumns(grdDetails, ColCboColor, "Col", "Colors", DTCol, "ColNo", "ColName", 50)

        ' Runs after all inserts so that the added button and combo columns are included in the
        ' sizing.
        ResizeColumns()
    End Sub

    ''' <summary>
    ''' Sums the return's working lines in BillDetailsTemp for this station, applying line and
    ''' global discounts. It writes the totals to the text boxes as negative amounts and re-enables
    ''' btnChangeTotals.
    ''' </summary>
    Private Sub CalculateTotals()
        ' DataAdapter.Fill appends rows, so DT10 is emptied first. Otherwise Rows(0) would keep
        ' showing a previous calculation.
        DT10.Clear()

        With DA10
            ' A fresh command on every call keeps the two parameters from being added again to a
            ' command that already has them.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn

                ' Per line, Total = Cost*Qty*(100-Discount)/100*(100-glbDisc)/100. The leading
                ' /100 takes the place of the missing final /100. Example: Cost 10, Qty 3,
                ' Discount 10, glbDisc 5 gives 0.3*90/100*95 = 25.65, which is 30 * 0.90 * 0.95.
                ' TotalVAT applies Vat% on top of that: with Vat 11 it is 2.8215. TotalWithVAT is
                ' the Total of the lines that carry VAT, whatever the rate: the journal and the VAT
                ' report take it as the taxed part of Total. COALESCE turns an empty sum into 0.
                .CommandText = "SELECT " & _
                               "  COALESCE(SUM(((Cost * Quantity / 100) * (100 - Discount) / 100) * (100 - @glbDisc)), 0) AS Total, " & _
                               "  COALESCE(SUM(((Cost * Quantity / 100) * (100 - Discount) * (CASE WHEN Vat <> 0 THEN 1 ELSE 0 END) / 100) * (100 - @glbDisc)), 0) AS TotalWithVAT, " & _
                               "  COALESCE(SUM(((Cost * Quantity / 100) * (100 - Discount) * Vat / 100 / 100) * (100 - @glbDisc)), 0) AS TotalVAT, " & _
                               "  COALESCE(SUM((((Cost + (Cost / 100 * Vat)) * Quantity / 100) * (100 - Discount) / 100) * (100 - @glbDisc)), 0) AS TotalTTC, " & _
                               "  COALESCE(SUM((Cost * Quantity / 100) * (100 - Discount)), 0) AS TotalProfit, " & _
                               "  COALESCE(SUM(Cost * Quantity), 0) + COALESCE(SUM(((Cost * Quantity) * Vat / 100)), 0) AS RealTotal, " & _
                               "  COALESCE(SUM(Quantity), 0) AS Qty, COUNT(StationId) AS RCount " & _
                               "FROM BillDetailsTemp " & _
                               "GROUP BY BillNo, BillYear, StationId " & _
                               "HAVING StationId = @StationId"


                .Parameters.AddWithValue("@glbDisc", nupGlobalDisc.Value)
                ' Lines are keyed by the machine name with "Return" appended, which keeps this
                ' form's working lines apart from other stations' lines in the shared temp table.
                .Parameters.AddWithValue("@StationId", PcName & "Return")
            End With

            .Fill(DT10)
        End With

        ' GROUP BY yields one row per BillNo/BillYear for this station, and only the first is
        ' read. If the station has no lines there are no groups and no rows, which is why the Else
        ' branch shows zeros.
        If DT10.Rows.Count <> 0 Then
            ' x - 2x gives -x, so a return is shown as a negative amount. For example, a Total of
            ' 25.65 displays as "-25.65" with the n2 format.
            txtTotal.Text = CDec(DT10.Rows(0).Item("Total") - (DT10.Rows(0).Item("Total") * 2)).ToString("n2")
            txtTotalWithVat.Text = CDec(DT10.Rows(0).Item("TotalWithVAT") - (DT10.Rows(0).Item("TotalWithVAT") * 2)).ToString("n2")
            txtTotalVAT.Text = CDec(DT10.Rows(0).Item("TotalVAT") - (DT10.Rows(0).Item("TotalVAT") * 2)).ToString("n2")
            txtTotalTTC.Text = CDec(DT10.Rows(0).Item("TotalTTC") - (DT10.Rows(0).Item("TotalTTC") * 2)).ToString("n2")
            ' Quantity and line count are shown as summed, without negation. RCount is the number
            ' of lines for the station.
            txtTotQty.Text = DT10.Rows(0).Item("Qty")
            txtTotItems.Text = DT10.Rows(0).Item("RCount")
        Else
            txtTotal.Text = "0.00"
            txtTotalWithVat.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalTTC.Text = "0.00"
            txtTotQty.Text = 0
            txtTotItems.Text = 0
        End If
        btnChangeTotals.Enabled = True

    End Sub

    ''' <summary>
    ''' Puts the form in edit state. The grid, header fields and global discount become editable,
    ''' and navigation, printing, deletion and export are disabled.
    ''' </summary>
    Private Sub EnableButtons()
        grdDetails.ReadOnly = False

        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnBarcode.Enabled = False
        btnBasket.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnSupplierList.Enabled = True
        btnExportSale.Enabled = False

        txtDate.Enabled = True
        txtReference.ReadOnly = False
        cboCurrency.Enabled = True
        GroupBox1.Enabled = True

        nupGlobalDisc.Enabled = True
        lblMessage.Text = ""
        btnChangeTotals.Visible = True
        txtNote.ReadOnly = False
        btnRemarks.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the form to browse state, the reverse of EnableButtons. The grid and header are
    ''' read-only, and navigation and output buttons are enabled.
    ''' </summary>
    Private Sub DisableButtons()
        grdDetails.ReadOnly = True

        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnBarcode.Enabled = True
        btnBasket.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnSupplierList.Enabled = False
        btnExportSale.Enabled = True

        ' Characters 16 and 17 of the security string are permission flags. A "0" turns off Modify
        ' or Delete. These lines only disable buttons, so Modify keeps whatever state it had
        ' before.
        If pCurrentSecurity.Substring(16, 1) = 0 Then btnModify.Enabled = False
        If pCurrentSecurity.Substring(17, 1) = 0 Then btnDelete.Enabled = False

        txtDate.Enabled = False
        txtReference.ReadOnly = True
        cboCurrency.Enabled = False
        GroupBox1.Enabled = False

        nupGlobalDisc.Enabled = False
        lblMessage.Text = ""
        txtTotal.ReadOnly = True
        txtTotalVAT.ReadOnly = True
        txtTotalTTC.ReadOnly = True

        btnChangeTotals.Visible = False
        txtNote.ReadOnly = True
        btnRemarks.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Changes IteQty on Items rows that match the return's grouped detail lines. The caller
    ''' supplies the arithmetic tail of the SET expression (pPlusMinus), the row source to join
    ''' (pViewName), an extra join condition (pPriceId) and an extra WHERE condition (pRetType).
    ''' These pieces are concatenated into the SQL as written.
    ''' </summary>
    Private Sub UpdateQtyExistInItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pPlusMinus As String, ByVal pRetType As String, ByVal pViewName As String, ByVal pPriceId As String)
        Dim bolSale As Boolean = False

        ' With configuration character 36 set to 1, the sale price becomes part of each group.
        ' Otherwise every group carries Sale = 0.
        If pCurrentConfig.Substring(36, 1) = 1 Then bolSale = True

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' VReturnD sums Quantity per return, product, expiry, warehouse, size, color, sale and
            ' RetType. The pViewName source must expose RetNo, RetYear and the join columns.
            ' COALESCE(..., 0) on both expiry dates lets two null dates match, since NULL = NULL
            ' is not true in SQL.
            .CommandText = "WITH VReturnD AS ( " & _
                              "    SELECT RetNo, RetYear, ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, " & IIf(bolSale = True, "Sale,", " 0 AS Sale,") & " RetType " & _
                              "     FROM RetDetails " & _
                              "     GROUP BY RetNo, RetYear, ProdNumber, ExpDate, WareNo, Siz, Col, " & IIf(bolSale = True, "Sale,", "") & " RetType) " & _
                              "               " & _
                              "UPDATE Items " & _
                              "SET IteQty = a.IteQty " & pPlusMinus & " " & _
                              "FROM Items a INNER JOIN " & pViewName & " b " & _
                              "     ON   a.IteNo = b.ProdNumber " & _
                              "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                              "     AND  b.WareNo = a.IteWare " & _
                              "     AND  b.Siz = a.IteSiz " & _
                              "     AND  b.Col = a.IteCol " & _
                              "     " & pPriceId & _
                              "     " & _
                              "WHERE b.RetNo = @InvNo AND  b.RetYear = @InvYear " & pRetType & " "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            ' Only SqlException is caught. ExecuteNonQuery on a closed objConn throws
            ' InvalidOperationException, which reaches the caller.
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/7 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Creates Items rows for the return's 'In' lines that no Items row matches on product, expiry,
    ''' size, color, warehouse and price. When pInsertQtyZero is True the rows start at quantity 0;
    ''' otherwise they start at the absolute summed quantity.
    ''' </summary>
    Private Sub InsertQtyIntoItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pInsertQtyZero As Boolean)
        Dim strSumQty As String = " ABS(SumQuantity) AS SumQuantity "
        If pInsertQtyZero = True Then strSumQty = " 0 AS Qty "

        Dim bolSale As Boolean = False
        If pCurrentConfig.Substring(36, 1) = 1 Then bolSale = True

        ' The same sale flag as in UpdateQtyExistInItems decides whether the price match uses the
        ' line's Sale or 0.
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' Each new row gets a PriceId in one of two ways. If a row with the same product,
            ' expiry, size, color and price exists in another warehouse, its PriceId is reused.
            ' Otherwise dbo.fnGetMissingPriceId is called, with a ROW_NUMBER ordinal per product,
            ' expiry, size and color, so that two new lines differing only by warehouse pass
            ' ordinals 1 and 2. DISTINCT merges the duplicates that arise when several warehouses
            ' match.
            .CommandText = "WITH VReturnD AS ( " & _
                              "    SELECT RetNo, RetYear, ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, " & IIf(bolSale = True, "Sale,", " 0 AS Sale,") & " RetType " & _
                              "     FROM RetDetails " & _
                              "     GROUP BY RetNo, RetYear, ProdNumber, ExpDate, WareNo, Siz, Col, " & IIf(bolSale = True, "Sale,", "") & " RetType), " & _
                              "               " & _
                              "VNewItems AS ( " & _
                              "     SELECT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale " & _
                              "	  FROM  VReturnD a LEFT OUTER JOIN Items b " & _
                              "	        ON a.ProdNumber = b.IteNo " & _
                              "	        AND COALESCE(a.ExpDate,0) = COALESCE(b.IteExpdate,0) " & _
                              "	        AND a.Siz = b.IteSiz " & _
                              "	        AND a.Col = b.IteCol " & _
                              "	        AND a.WareNo = b.IteWare " & _
                              "	        AND a.Sale = b.Price " & _
                              "     WHERE a.RetNo = @InvNo AND a.RetYear = @InvYear AND b.IteNo IS NULL AND a.RetType = 'In' ), " & _
                              "                             " & _
                              "VItemsPriceIdToInsert AS ( " & _
                              "     SELECT DISTINCT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, " & _
                              "            COALESCE(b.PriceId, " & _
                              "            dbo.fnGetMissingPriceId(ProdNumber, ExpDate, WareNo, Siz, Col, " & _
                              "            ROW_NUMBER() OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.Siz, a.Col " & _
                              "                                   ORDER BY a.ProdNumber, a.ExpDate, a.Siz, a.Col))) AS PriceId " & _
                              "     FROM VNewItems a LEFT OUTER JOIN Items b " & _
                              "          ON a.ProdNumber = b.IteNo " & _
                              "          AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                              "          AND a.Siz = b.IteSiz " & _
                              "          AND a.Col = b.IteCol " & _
                              "          AND a.Sale = b.Price " & _
                              "     WHERE(b.IteNo Is Not NULL) " & _
                              "     UNION ALL " & _
                              "     SELECT DISTINCT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, " & _
                              "            dbo.fnGetMissingPriceId(ProdNumber, ExpDate, WareNo, Siz, Col, " & _
                              "            ROW_NUMBER() OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.Siz, a.Col " & _
                              "                                   ORDER BY a.ProdNumber, a.ExpDate, a.Siz, a.Col)) AS PriceId " & _
                              "     FROM  VNewItems a LEFT OUTER JOIN Items b " & _
                              "           ON a.ProdNumber = b.IteNo " & _
                              "           AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                              "           AND a.Siz = b.IteSiz " & _
                              "           AND a.Col = b.IteCol " & _
                              "           AND a.Sale = b.Price " & _
                              "     WHERE b.IteNo IS NULL) " & _
                              " " & _
                              "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                              " " & _
                              "SELECT ProdNumber, " & strSumQty & ", ExpDate, WareNo, Siz, Col, Sale, PriceId, Sale " & _
                              "FROM VItemsPriceIdToInsert "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/8 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' For the return's 'In' lines that have no Items row with their exact PriceId, this deletes
    ''' zero-quantity Items rows of the same product, expiry, warehouse, size and color. It removes
    ''' up to one row for each unmatched line, lowest PriceId first, and only where those lines
    ''' exceed 10 minus the existing row count.
    ''' </summary>
    Private Sub DeleteQtyZeroFromItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' ICount is the number of Items rows per key. RestId = 10 - ICount. For example, with
            ' ICount 9 RestId is 1, so two unmatched lines (CCount 2) qualify, and VLast picks the
            ' two zero-quantity rows numbered 1 and 2 by PriceId. A key with no Items rows gives a
            ' null RestId, so the comparison is unknown and the key is skipped.
            .CommandText = "WITH VIte AS (SELECT IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, " & _
                           "                     COUNT(IteNo) OVER (PARTITION BY IteNo, IteExpdate, IteWare, IteSiz, IteCol) AS ICount " & _
                           "              FROM Items),  " & _
                           " VIGroup AS (SELECT IteNo, IteExpdate, IteWare, IteSiz, IteCol, ICount " & _
                           "             FROM VIte " & _
                           "             GROUP BY IteNo, IteExpdate, IteWare, IteSiz, IteCol, ICount),  " & _
                           " VSumD AS (SELECT a.* " & _
                           "           FROM  ViewSumQtyRetD a LEFT OUTER JOIN Items b " & _
                           "                 ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "                 AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "                 AND a.PriceId = b.PriceId " & _
                           "            WHERE a.RetNo = @InvNo AND a.RetYear = @InvYear AND a.RetType = 'In' AND b.IteNo IS NULL), " & _
                           " VCom AS (SELECT DISTINCT * " & _
                           "        FROM (SELECT a.ProdNumber, a.ExpDate, a.WareNo, a.Siz, a.Col, " & _
                           "                     COUNT(a.ProdNumber) OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.WareNo, a.Siz, a.Col) AS CCount, " & _
                           "                     (10-ICount) AS RestId " & _
                           "              FROM   VSumD a LEFT OUTER JOIN VIGroup b " & _
                           "                     ON a.ProdNumber = b.IteNo AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                           "                     AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol) VCom " & _
                           "        WHERE CCount > RestId), " & _
                           " VLast AS (SELECT * " & _
                           "         FROM (SELECT *, ROW_NUMBER() OVER(PARTITION BY IteNo, IteExpdate, IteWare, IteSiz, IteCol ORDER BY IteNo, PriceId, IteExpdate) AS R " & _
                           "               FROM VCom a INNER JOIN Items b " & _
                           "                    ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "                    AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "               WHERE IteQty = 0) VItemsDel " & _
                           "         WHERE R <= CCount) " & _
                           " DELETE FROM Items FROM VLast a INNER JOIN Items b " & _
                           "     ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "     AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "     AND a.Price = b.Price AND a.PriceId = b.PriceId" & _
                           " WHERE b.IteQty = 0 "

            ' Both parameters limit only the VSumD step. The final DELETE acts on Items rows
            ' chosen through VLast, and each removed row must still have IteQty = 0.
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/8 " & ex.Message)
            End Try
        End With
    End Sub

End Class
