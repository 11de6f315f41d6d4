' Shows one product's stock rows in a grid, one row per warehouse, expiry date, size, color and
' price, and passes the chosen row back through shared p-prefixed values. On load,
' SelectExpDateWarehouse builds and runs the query from pProdNumber, pWareNo, pQtyOut and the
' first row of pDTStockItems. ResizeColumns then shows or hides columns by flags in pCurrentConfig
' and sizes the form to fit. RowPrePaint copies the highlighted row into the shared values, so
' when Enter or a double-click closes the form those values describe that row; the close button
' clears them instead.
Imports MultiLibrary.AlvetraClass

Public Class Items

    Private Sub SelectExpDateWarehouse()

        Dim STRSQL As String = ""

        ' Keeps only rows whose stock, after subtracting the temporary bill quantities, is above
        ' zero.
        If pQtyOut Then
            STRSQL += " AND (COALESCE(a.IteQty, 0) - COALESCE(b.SumQty, 0)) > 0 "
        End If
        If pWareNo <> 0 Then
            STRSQL += " AND a.IteWare = @WareNo "
        End If

        ' The date filter comes from the first row of pDTStockItems, and only when that table
        ' holds more than one row. An empty ExpDate there filters for items with no expiry date
        ' and leaves pExpDate unset, so no @ExpDate parameter is added below.
        If pDTStockItems.Rows.Count > 1 Then
            If pDTStockItems.Rows(0).Item("ExpDate").ToString.Length = 0 Then
                STRSQL += " AND a.IteExpdate IS NULL "
                pExpDate = Nothing
            Else
                STRSQL += " AND a.IteExpdate = @ExpDate "
                pExpDate = CDate(pDTStockItems.Rows(0).Item("ExpDate").ToString)
            End If
        End If

        Dim daStocks As New SqlClient.SqlDataAdapter
        Dim dtStocks As New DataTable


        With daStocks
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The right outer join keeps every matching Items row even when
                ' ViewSumQtyBillDTemp has no entry for it, and the missing sum counts as zero.
                ' COALESCE on both expiry dates lets undated rows pair with undated sums.
                ' STR(...,2) pads size and color codes to two characters and REPLACE turns the
                ' padding into zeros, so 5 becomes 05.
                .CommandText = "SELECT f.ProdName AS Description, a.IteExpdate AS ExpDate, d.SzName+'\'+e.ColName AS 'Size\Color'," & _
                                        " (COALESCE(a.IteQty, 0) - COALESCE(b.SumQty, 0)) AS Qty, " & _
                                        " COALESCE(a.PriceNew, a.Price) AS Price, i.CurrSymb AS Curr, c.WareName AS Warehouse, a.IteNo AS Code, " & _
                                        " REPLACE(STR(a.IteSiz,2), ' ', '0') AS IteSiz, REPLACE(STR(a.IteCol,2), ' ', '0') AS IteCol, a.PriceId, a.IteWare " & _
                         " FROM   ViewSumQtyBillDTemp b " & _
                         "        RIGHT OUTER JOIN Items a " & _
                         "        INNER JOIN Stock f ON a.IteNo = f.ProdNumber INNER JOIN Currencys i ON f.SaleCurr = i.CurrNo " & _
                         "        INNER JOIN Warehouse c ON a.IteWare = c.WareNo " & _
                         "        INNER JOIN Sizes d ON a.IteSiz = d.SzNo " & _
                         "        INNER JOIN Colors e ON a.IteCol = e.ColNo " & _
                         "        ON b.WareNo = a.IteWare  AND " & _
                         "  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0)  AND " & _
                         "  b.ProdNumber = a.IteNo  AND b.Siz = a.IteSiz  AND " & _
                         "  b.Col = a.IteCol  AND b.PriceId = a.PriceId " & _
                         " WHERE  a.IteNo = @ProdNo " & STRSQL & _
                         " ORDER BY a.IteExpdate, Price "
                .Parameters.AddWithValue("@ProdNo", pProdNumber)
                If pWareNo <> 0 Then
                    .Parameters.AddWithValue("@WareNo", pWareNo)
                End If
                ' Parameters are added only for the placeholders that the filter text actually
                ' contains.
                If pExpDate <> Nothing Then
                    .Parameters.AddWithValue("@ExpDate", pExpDate)
                End If
            End With
            Try
                ' On a SQL error the message is shown and the grid gets no data source.
                .Fill(dtStocks)
                grdItemsList.DataSource = dtStocks
            Catch ex As SqlClient.SqlException
                MessageBox.Show(ex.Message)
            End Try
        End With
    End Sub

    Private Sub ResizeColumns()
        ' Width adds up the widths of the visible columns. With every optional column shown it
        ' reaches 120+55+120+90+40+90+90 = 605, and the form becomes 615 wide.
        Dim Width As Integer = 0
        With grdItemsList
            .Columns("Description").Width = 120
            Width += 120
            .Columns("Qty").Width = 55
            Width += 55
            .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Warehouse").Width = 120
            Width += 120
            .Columns("Code").Visible = False
            .Columns("IteSiz").Visible = False
            .Columns("IteCol").Visible = False
            .Columns("IteWare").Visible = False
            .Columns("PriceId").Visible = False
            .Columns("ExpDate").DefaultCellStyle.Format = "MM/yyyy"
            .Columns("ExpDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Single characters of pCurrentConfig switch columns: position 36 controls price and
            ' currency, 2 controls expiry date and 13 controls size and color. Each character is
            ' compared to a number through VB's implicit conversion.
            If pCurrentConfig.Substring(36, 1) = 0 Then
                .Columns("Price").Visible = False
                .Columns("Curr").Visible = False
            Else
                .Columns("Price").Visible = True
                .Columns("Price").Width = 90
                Width += 90
                .Columns("Curr").Visible = True
                .Columns("Curr").Width = 40
                Width += 40
            End If
            .Columns("Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ExpDate").Visible = False
            .Columns("Size\Color").Visible = False
            If pCurrentConfig.Substring(2, 1) = 1 Then
                .Columns("ExpDate").Visible = True
                .Columns("ExpDate").Width = 90
                Width += 90
            End If
            If pCurrentConfig.Substring(13, 1) = 1 Then
                .Columns("Size\Color").Visible = True
                .Columns("Size\Color").Width = 90
                Width += 90
            End If
        End With
        Me.Width = Width + 10
    End Sub

    Private Sub Items_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that a date left over from an earlier opening is not sent as @ExpDate
        ' when no date filter applies.
        pExpDate = Nothing
        SelectExpDateWarehouse()
        Try
            Dim rowCount As Integer = grdItemsList.RowCount
            ResizeColumns()
            ' Allows 23 pixels per row plus 34 for the rest, so 5 rows give 149. If the query
            ' failed, the grid has no named columns, ResizeColumns throws, and the empty catch
            ' leaves the form at its default size.
            Me.Height = (23 * rowCount) + 34
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdItemsList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdItemsList.DoubleClick
        If grdItemsList.RowCount = 0 Then Exit Sub
        ' A quantity of zero still passes; only negative stock is refused.
        If grdItemsList.CurrentRow.Cells("Qty").Value < 0 Then
            MsgBox("Quantity is Out of Stock")
        Else
            ' Setting pFormName to an empty string, while the p-values still hold the highlighted
            ' row, marks this close as a selection; btnClose sets it to Nothing instead.
            pFormName = ""
            Me.Close()
        End If
    End Sub

    Private Sub grdItemsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also moving to the next row on Enter.
            e.Handled = True
            If grdItemsList.RowCount = 0 Then Exit Sub
            If grdItemsList.CurrentRow.Cells("Qty").Value < 0 Then
                MsgBox("Quantity is Out of Stock")
            Else
                pFormName = ""
                Me.Close()
            End If
        End If
    End Sub

    Private Sub grdItemsList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdItemsList.RowPrePaint
        ' Reads CurrentRow rather than the row being painted, so every repaint, including one
        ' after the selection moves, refreshes the shared values from the highlighted row.
        With grdItemsList.CurrentRow
            pProdNumber = .Cells("Code").Value
            pWareNo = .Cells("IteWare").Value
            ' A null expiry date leaves pExpDate unset instead of failing the date conversion.
            If .Cells("ExpDate").Value Is DBNull.Value Then
                pExpDate = Nothing
            Else
                pExpDate = CDate(.Cells("ExpDate").Value.ToString)
            End If
            pIteSize = .Cells("IteSiz").Value
            pIteColor = .Cells("IteCol").Value
            pItePriceId = .Cells("PriceId").Value
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancelling wipes the shared selection values and the stock rows, so the caller sees no
        ' choice.
        pProdNumber = Nothing : pExpDate = Nothing : pWareNo = Nothing : pFormName = Nothing : pItePriceId = Nothing
        pDTStockItems.Clear()
        Me.Close()
    End Sub
End Class
