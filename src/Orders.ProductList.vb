' Runs the product list side of the purchase order form: paging through stored orders, loading a
' product list with stock and sales figures plus up to ten supplier quantity columns, and showing
' the purchase history of the selected product. btnView and btnSupp build the shared filter strAll
' and call FillListDetails. FillListDetails queries the database, binds grdList through the
' DataView DV and sets up the columns. Entering a grid row then calls FillGrdPurchaseD.
' FillingGridDetails is raised during the refill so the RowEnter and CellValueChanged handlers
' stay idle while rows and columns are replaced. Keys typed in the grid go to txtSearch, whose
' change moves the grid to the first matching description.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Orders
    Inherits System.Windows.Forms.Form

#Region "Data Navigation Methods"
    ''' <summary>
    ''' Copies the order at the currency manager's position into the header fields, then reloads the
    ''' details grid from those fields, so the grid always follows what the header shows.
    ''' </summary>
    Private Sub ShowPosition()
        ' With no records the fields keep their old values. The details grid is still refilled
        ' from them (before any order the supplier and warehouse are still empty: Val reads 0),
        ' and the counter shows "0 of 0" because Position is -1.
        If objCurrencyManager.Count = 0 Then
        Else
            lblEmpName.Text = "User: " & GetEmpName(DTOrders.Rows(objCurrencyManager.Position).Item("EmpNo"))
            txtNo.Text = DTOrders.Rows(objCurrencyManager.Position).Item("Number").ToString
            txtSupNo.Text = DTOrders.Rows(objCurrencyManager.Position).Item("SupNo").ToString
            txtSupName.Text = DTOrders.Rows(objCurrencyManager.Position).Item("Supplier").ToString
            txtDate.Value = DTOrders.Rows(objCurrencyManager.Position).Item("Date").ToString
            txtTWareNo.Text = DTOrders.Rows(objCurrencyManager.Position).Item("TWareNo").ToString
            ckConfirmed.Checked = DTOrders.Rows(objCurrencyManager.Position).Item("TrsConfirm").ToString
            ' IsInternal is compared as text, so a false or DBNull value ("False" or "") selects
            ' external.
            If DTOrders.Rows(objCurrencyManager.Position).Item("IsInternal").ToString = "True" Then
                rbtnInternal.Checked = True
            Else
                rbtnExternal.Checked = True
            End If

        End If
        ' Val turns empty or non-numeric text into 0, so the details query still runs for an order
        ' with no supplier or warehouse.
        FillGrdDetails(txtNo.Text, Val(txtSupNo.Text), Val(txtTWareNo.Text), rbtnInternal.Checked)
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' At the first order the month combo steps back one entry instead of the position, and at
        ' the first month nothing happens.
        If objCurrencyManager.Position = 0 Then
            If cboMonth.SelectedIndex > 0 Then
                cboMonth.SelectedIndex -= 1
            End If
        Else
            objCurrencyManager.Position -= 1
            ShowPosition()
        End If
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' With no orders, Position is -1 and Count - 1 is also -1, so this branch runs and
        ' advances the month.
        If objCurrencyManager.Position = objCurrencyManager.Count - 1 Then
            If cboMonth.SelectedIndex < cboMonth.Items.Count - 1 Then
                cboMonth.SelectedIndex += 1
                ' After the month changes, jumps to the first record of whatever list the currency
                ' manager then holds.
                objCurrencyManager.Position = 0
                ShowPosition()
            End If
        Else
            objCurrencyManager.Position += 1
            ShowPosition()
        End If
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub
#End Region
    ''' <summary>
    ''' Returns at most ten active suppliers whose IsOrder is non-zero, ordered by that value. Each
    ''' row carries a ready-made select fragment that FillListDetails turns into one zero-valued
    ''' column per supplier.
    ''' </summary>
    Private Function GetSupplierOrder() As DataTable
        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter
        Dim ex As SqlException

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' STR pads the number to ten characters and LTRIM strips the padding, so SupNo 12
                ' gives the fragment "0 AS [12]" and a result column named "12".
                .CommandText = "SELECT TOP 10 SupNo, SupName, '0 AS '+'['+LTRIM(STR(SupNo))+']' AS ColumnName " & _
                                "FROM Suppliers WHERE  COALESCE(IsOrder,0) <> 0 AND COALESCE(IsInactive,0) = 0 " & _
                                "ORDER BY COALESCE(IsOrder,0) "
            End With
            Try
                ' On a database error the message is shown and an empty table is returned, which
                ' simply yields no supplier columns.
                .Fill(DT)
            Catch ex
                MsgBox(ex.Message)
            End Try
        End With

        Return DT
    End Function

    ''' <summary>
    ''' Rebuilds grdList from a query chosen by RbtnSales and the filter already in strAll, then
    ''' sets up the columns and the totals labels.
    ''' </summary>
    Private Sub FillListDetails()
        ' A different flag, FillingDateGrid, is checked here, and the fill is skipped while it is
        ' set.
        If FillingDateGrid Then Exit Sub

        ' Raised for the whole refill and lowered on both exits, so RowEnter, CellValueChanged and
        ' FillGrdPurchaseD ignore the events the rebinding raises.
        FillingGridDetails = True
        dtSuppliersOrder = New DataTable
        dtSuppliersOrder = GetSupplierOrder()

        Dim TotalQty As Double
        Dim strColumnSum As String = ""
        ' Suppliers 12 and 15 give "0 AS [12], 0 AS [15], ". The trailing comma fits before "0 AS
        ' TotalQty", and no suppliers gives an empty string and no extra columns.
        For i = 0 To dtSuppliersOrder.Rows.Count - 1
            strColumnSum = strColumnSum & dtSuppliersOrder.Rows(i).Item("ColumnName") & ", "
        Next

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' strAll is reset by btnView and btnSupp before each call, so these date
                ' conditions are added once per click.
                If RbtnSales.Checked Then
                    If Not ckBxReqTime.Checked Then
                        ' CONVERT style 112 gives yyyymmdd, and casting it back drops the time, so
                        ' both dates are whole days and the range includes the last day.
                        strAll = strAll & _
                                 " AND CAST(CONVERT(char(8), a.BillDate, 112) AS DateTime) >= @Date1 " & _
                                 " AND CAST(CONVERT(char(8), a.BillDate, 112) AS DateTime) <= @Date2 "
                    Else
                        ' The time parameters are built as H:M:00 and H:M:59, so 14:30 as the end
                        ' time includes the whole of that minute.
                        strAll = strAll & _
                                " AND a.BillDate >= @Date1 + ' ' + @Time1 " & _
                                " AND a.BillDate <= @Date2 + ' ' + @Time2 "
                    End If
                    ' Lists only products that have bill lines in the period. Sold is their summed
                    ' quantity, and Stock is the product's item quantity where that total is
                    ' positive, else 0. The IS NOT NULL tests keep only bill lines that match a
                    ' stock product.
                    .CommandText = "WITH ViewItems AS " & _
                                    " (SELECT IteNo, SUM(COALESCE(IteQty, 0)) AS SumQty  " & _
                                        " FROM   Items GROUP BY IteNo  " & _
                                        " HAVING SUM(COALESCE(IteQty, 0)) > 0), " & _
                                   " ViewSale AS " & _
                                    " (SELECT b.ProdNumber, c.ProdName AS Description, SUM(b.Quantity) AS Sold, " & _
                                        "         c.QtyMin AS Min, c.QtyAvg AS Avg, c.QtyMax AS Max, c.SupNo, d.SupName  " & _
                                        " FROM   BillTitle a LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo " & _
                                                            "AND a.BillYear = b.BillYear " & _
                                                            "                     LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                                                            "                     LEFT OUTER JOIN Suppliers d ON c.SupNo = d.SupNo  " & _
                                        " WHERE b.BillNo IS NOT NULL AND c.ProdNumber IS NOT NULL " & strAll & " " & _
                                  "  GROUP BY b.ProdNumber, c.ProdName, c.QtyMin, c.QtyAvg, c.QtyMax, c.SupNo, d.SupName) " & _
                                  " SELECT ViewSale.Description, ViewSale.Sold, COALESCE (ViewItems.SumQty, 0) AS Stock, ViewSale.Min, ViewSale.Avg, ViewSale.Max, " & _
                                        "       ViewSale.SupName AS Supplier, 0 AS 'Order', 0 AS 'Offer', " & strColumnSum & " 0 AS TotalQty, " & _
                                   "       ViewSale.ProdNumber, ViewSale.SupNo " & _
                                   "FROM   ViewSale AS ViewSale LEFT OUTER JOIN ViewItems AS ViewItems " & _
                                                                "ON ViewSale.ProdNumber = ViewItems.IteNo" & _
                                                                " ORDER BY Description "
                Else
                    ' Lists every product with a non-zero number, with Sold as 0. Here c is
                    ' Suppliers, so a c.ProdType condition in strAll is renamed to Stock.ProdType,
                    ' while c.SupNo still matches through the supplier join.
                    .CommandText = "WITH ViewItems AS " & _
                                    " (SELECT IteNo, SUM(COALESCE (IteQty, 0)) AS SumQty  " & _
                                        " FROM   Items GROUP BY IteNo) " & _
                                   "SELECT Stock.ProdName AS Description, 0 AS Sold, COALESCE(ViewItems.SumQty, 0) AS Stock, " & _
                                        "       Stock.QtyMin AS Min, Stock.QtyAvg AS Avg, Stock.QtyMax AS Max, c.SupName AS Supplier, " & _
                                        "       0 AS 'Order', 0 AS 'Offer', " & strColumnSum & " 0 AS TotalQty, Stock.ProdNumber, Stock.SupNo " & _
                                   "FROM   Stock LEFT OUTER JOIN ViewItems ON Stock.ProdNumber = ViewItems.IteNo " & _
                                             "             LEFT OUTER JOIN Suppliers c ON Stock.SupNo = c.SupNo" & _
                                   " WHERE  Stock.ProdNumber <> 0 " & strAll.Replace("c.ProdType", "Stock.ProdType") & _
                                   " ORDER BY Description "
                End If

                ' All four parameters are added whichever query is built. Only the sales query
                ' with the time option refers to all of them.
                With .Parameters
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@Time1", Time1.Value.Hour & ":" & Time1.Value.Minute & ":00")
                    .AddWithValue("@Time2", Time2.Value.Hour & ":" & Time2.Value.Minute & ":59")
                End With
            End With

            ' On failure the message is shown and the previous grid contents and DV are kept.
            DT = New DataTable
            Try
                .Fill(DT)
            Catch ex As Exception
                MsgBox(ex.Message)
                FillingGridDetails = False
                Exit Sub
            End Try

            ' DV is the view that btnQtyAll and btnQtyMin filter, so the grid and the Items count
            ' follow its RowFilter.
            DV = New DataView(DT)
        End With

        With grdList
            ' Clearing the source first makes the grid generate its columns again, matching the
            ' current supplier set.
            .DataSource = Nothing
            .DataSource = DV

            With .Columns("Description")
                .Width = 190
                .ReadOnly = True
            End With

            With .Columns("Order")
                .Width = 50
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Offer")
                .Width = 40
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The Offer column is shown only for external orders.
                If rbtnInternal.Checked Then
                    .Visible = False
                Else
                    .Visible = True
                End If
            End With

            With .Columns("Stock")
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("Sold")
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("Min")   '(QtyMin)
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("Avg")  '(QtyAvg)
                .Visible = False
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("Max")  '(QtyMax)
                .Visible = False
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("TotalQty")
                .Visible = False
                .HeaderText = "Total"
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            ' Supplier columns are named by supplier number (from the [SupNo] alias), so each one
            ' is matched back to dtSuppliersOrder to give it the supplier's name as its header.
            For intColumns = 0 To .ColumnCount - 1
                Dim strColName As String = .Columns(intColumns).Name
                For i = 0 To dtSuppliersOrder.Rows.Count - 1
                    If dtSuppliersOrder.Rows(i).Item("SupNo").ToString = strColName Then
                        With .Columns(strColName)
                            .HeaderText = dtSuppliersOrder.Rows(i).Item("SupName").ToString
                            .Width = 50
                            .DefaultCellStyle.NullValue = 0
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End With
                        Exit For
                    End If
                Next
            Next

            .Columns("SupNo").Visible = False
            With .Columns("Supplier")
                .Width = 90
                .ReadOnly = True
            End With
            .Columns("ProdNumber").Visible = False

            Dim StyleList As New DataGridViewCellStyle
            With StyleList
                .BackColor = Color.LightCyan
            End With
            .AlternatingRowsDefaultCellStyle = StyleList
        End With

        ' The query returns 0 as TotalQty for every row, so the label shows 0 right after a fill
        ' until CellValueChanged updates the totals.
        TotalQty = 0
        For intRows = 0 To DT.Rows.Count - 1
            TotalQty = TotalQty + DT.Rows(intRows).Item("TotalQty")
        Next
        lblTotQty.Text = "Tot Qty: " & CDec(TotalQty).ToString("n0")
        lblTotItems.Text = "Items: " & CDec(grdList.RowCount).ToString("n0")
        grdList.Focus()

        FillingGridDetails = False
    End Sub

    ''' <summary>
    ''' Fills grdMovPurchaseD with every purchase of the product, one row per purchase number and
    ''' year, ordered by free-goods share and then by newest date.
    ''' </summary>
    Private Sub FillGrdPurchaseD(ByVal intProdNumber As Integer)
        If FillingGridDetails Then Exit Sub

        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        Dim ex As SqlException

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Qty sums lines with Offer = 0, Offer sums lines with Offer = 1, and Cost
                ' averages the discounted cost of the paid lines. For example, Qty 10, Offer 2 and
                ' Cost 6 give AvgCost 60 / 12 = 5 and BestOffer 2 * 100 / 10 = 20.
                .CommandText = "WITH vComDetails AS " & _
                   "( SELECT ComNo, ComYear, ProdNumber, Qty, Offer, Cost, " & _
                                 "(Cost*Qty)/(Qty+Offer) AS AvgCost, " & _
                                 "(Offer*100/Qty) AS BestOffer " & _
                                 "FROM 	(SELECT a.ComNo, a.ComYear, a.ProdNumber,  " & _
                                 "		    SUM(CASE WHEN a.Offer = 0 THEN a.Quantity ELSE 0.00 END) AS Qty,  " & _
                                 "	        SUM(CASE WHEN a.Offer = 1 THEN a.Quantity ELSE 0.00 END) AS Offer, b.Cost " & _
                                 "	FROM ComDetails a INNER JOIN " & _
                                 "		  			(SELECT ComNo, ComYear, ProdNumber, AVG(Cost*(100-Discount)/100) AS Cost  " & _
                                 "					FROM ComDetails  " & _
                                 "					WHERE Offer = 0   " & _
                                 "					GROUP BY ComNo, ComYear, ProdNumber) b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear AND a.ProdNumber = b.ProdNumber " & _
                                 "	GROUP BY a.ComNo, a.ComYear, a.ProdNumber, b.Cost) a )" & _
                   "  SELECT a.ComDate AS Date, c.SupName AS Supplier, b.Qty, b.Offer, b.Cost, " & _
                        "         b.AvgCost, d.CurrSymb AS Currency, b.BestOffer, " & _
                        "       a.ComRef AS Reference, a.ComNo, a.ComYear  " & _
                  " FROM ComTitle a INNER JOIN vComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                                  "                  INNER JOIN Suppliers c ON a.supNo = c.supNo " & _
                                  "                  INNER JOIN Currencys d ON a.ComCurrency = d.CurrNo " & _
                                  "                  INNER JOIN Stock e ON b.ProdNumber = e.ProdNumber " & _
                                  "                  WHERE b.ProdNumber = @ProdNumber  " & _
                  " ORDER BY b.BestOffer DESC, a.ComDate DESC "
                With .Parameters
                    .AddWithValue("@ProdNumber", intProdNumber)
                End With
            End With
            Try
                .Fill(DT)
            Catch ex
                MsgBox(ex.Message)
            End Try
        End With

        With grdMovPurchaseD
            .DataSource = Nothing
            ' With no purchases the grid stays empty and no columns are styled.
            If DT.Rows.Count = 0 Then Exit Sub
            .DataSource = DT

            .Columns("Date").Width = 80
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns("Supplier").Width = 130

            With .Columns("Qty")
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n0"
            End With

            With .Columns("Offer")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n0"
            End With

            With .Columns("Cost")
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("AvgCost")
                .HeaderText = "Avg Cost"
                .Width = 75
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 50

            With .Columns("BestOffer")
                .HeaderText = "Offer%"
                .Width = 60
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Reference").Visible = False
            .Columns("ComNo").Visible = False
            .Columns("ComYear").Visible = False

            Dim StyleList As New DataGridViewCellStyle
            With StyleList
                .BackColor = Color.LightCyan
            End With
            .AlternatingRowsDefaultCellStyle = StyleList
        End With
    End Sub

    ''' <summary>
    ''' Loads the purchase history for the row being entered, but only clears it while
    ''' FillListDetails is rebinding the list.
    ''' </summary>
    Private Sub grdList_RowEnter(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.DataGridViewCellEventArgs) Handles grdList.RowEnter
        If FillingGridDetails Then
            grdMovPurchaseD.DataSource = Nothing
            Exit Sub
        End If
        If grdList.RowCount > 0 Then
            Try
                ' Any failure reading the product number or loading the history is ignored, and
                ' the purchase grid keeps its contents.
                Dim intProdNumber As Integer = _
                    grdList.Rows(e.RowIndex).Cells("ProdNumber").Value
                FillGrdPurchaseD(intProdNumber)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lets the user type a search while the list has focus by forwarding each key to txtSearch.
    ''' </summary>
    Private Sub grdList_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdList.KeyPress

        ' Enter is left to the grid.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then Exit Sub
        ' Mono raises KeyPress on the grid for the key that begins a cell's edit too: that key
        ' is the cell's (a quantity typed), not the search's.
        If grdList.IsCurrentCellInEditMode Then Exit Sub

        ' The caret is moved to the end so that an appended character or a backspace acts on the
        ' last character.
        txtSearch.Focus()

        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = ChrW(Keys.Back) Then
            ' SendKeys is processed after this handler, by which time txtSearch has focus, so the
            ' backspace deletes there.
            SendKeys.Send("{BACKSPACE}")
        Else
            ' Changing the text raises txtSearch_TextChanged, which moves to the match and focuses
            ' the grid again, so the next key comes back here.
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If

        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    ''' <summary>
    ''' While a new order or a change is being entered, keeps the row's TotalQty equal to its order
    ''' quantities and refreshes the overall total.
    ''' </summary>
    Private Sub grdList_CellValueChanged(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles grdList.CellValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If FillingGridDetails Then Exit Sub
            Try
                Dim intOrder As Integer = 0
                ' Order and Offer always count toward TotalQty.
                intOrder = intOrder + grdList.CurrentRow.Cells("Order").Value
                intOrder = intOrder + grdList.CurrentRow.Cells("Offer").Value
                ' The supplier columns count only for a new order.
                If btnNew.Text = "&Save" Then
                    For intC = 0 To grdList.ColumnCount - 1
                        Dim strName As String = grdList.Columns(intC).Name

                        For i = 0 To dtSuppliersOrder.Rows.Count - 1

                            If dtSuppliersOrder.Rows(i).Item("SupNo").ToString = strName Then
                                intOrder = intOrder + grdList.CurrentRow.Cells(strName).Value
                                Exit For
                            End If
                        Next
                    Next
                End If
                ' Mono raises CellValueChanged again even for an equal value, so the total is
                ' written only when it changes (or this handler calls itself without end).
                If grdList.CurrentRow.Cells("TotalQty").Value <> intOrder Then grdList.CurrentRow.Cells("TotalQty").Value = intOrder

                ' Recomputed over every grid row, not only the filtered-out ones, so the label
                ' matches the current view.
                Dim TotalQty As Double = 0
                For i = 0 To grdList.Rows.Count - 1
                    TotalQty = TotalQty + grdList.Rows(i).Cells("TotalQty").Value
                Next
                lblTotQty.Text = "Tot Qty: " & CDec(TotalQty).ToString("n0")
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Having a handler suppresses the grid's default error dialog, so invalid input in a quantity
    ''' cell is dropped without a message.
    ''' </summary>
    Private Sub grdList_DataError(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
    Handles grdList.DataError
    End Sub

    ''' <summary>
    ''' Commits a cell still being edited when focus leaves the list, so its value reaches DV and
    ''' CellValueChanged before another control acts on it.
    ''' </summary>
    Private Sub grdList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdList.Leave
        Try
            grdList.EndEdit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Stock form on the double-clicked product.
    ''' </summary>
    Private Sub grdListSale_CellDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdList.CellDoubleClick
        If grdList.Rows.Count = 0 Then Exit Sub
        If grdList.Columns.Count = 0 Then Exit Sub
        ' Only when Stock shows its idle captions, so a product being added or changed there is
        ' not replaced.
        If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
            Stock.MdiParent = MainMenu
            Stock.Show()
            Stock.Select()

            ' pProdNumber is shared with other forms and is set before FindStockItem is called.
            pProdNumber = grdList.CurrentRow.Cells("ProdNumber").Value
            Stock.FindStockItem(pProdNumber)
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid to the first row whose description starts with the search text.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        If grdList.RowCount = 0 Then Exit Sub

        ' Stays 0 when nothing matches, so a failed search jumps to the first row.
        Dim intGridRow As Integer = 0
        For intRow = 0 To grdList.RowCount - 1

            ' Like with a trailing "*" makes this a case-insensitive prefix match. Characters such
            ' as "?" and "#" in the search text act as Like wildcards, while "[" is matched literally.
            If grdList.Rows(intRow).Cells("Description").Value.ToString.ToLower Like _
                txtSearch.Text.ToLower.Replace("[", "[[]") + "*" Then
                intGridRow = intRow
                Exit For
            End If
        Next

        grdList.Focus()
        ' Setting CurrentCell raises RowEnter, which loads that product's purchase history.
        grdList.CurrentCell = grdList.Rows(intGridRow).Cells("Description")
    End Sub

    ''' <summary>
    ''' The empty text matches every description, so TextChanged returns the grid to the first row.
    ''' The DV filter is not changed.
    ''' </summary>
    Private Sub btnViewAll_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnViewAll.Click
        txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Panel2 is enabled only while RbtnAll is unchecked.
    ''' </summary>
    Private Sub RbtnAll_CheckedChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles RbtnAll.CheckedChanged
        If RbtnAll.Checked Then
            Panel2.Enabled = False
        Else
            Panel2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the list with no supplier filter and, if ckBxType is checked, only the chosen
    ''' product type.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnView.Click
        setMyCursor(Me, True)

        strAll = ""

        If ckBxType.Checked Then
            ' The type filter is written with alias c, which the non-sales query renames to Stock.
            strAll = " AND c.ProdType = " & cboType.SelectedValue & " "
        End If

        ' Clears the supplier that was chosen through btnSupp.
        strSupNo = 0
        FillListDetails()
        If RbtnAll.Checked Then
            btnNewProd.Enabled = False
        Else
            btnNewProd.Enabled = True
        End If

        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' Lets the user pick a supplier and then reloads the list for that supplier only, keeping the
    ''' type filter.
    ''' </summary>
    Private Sub btnSupp_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnSupp.Click
        pFormName = "SuppliersActive"
        SuppliersList.ShowDialog(Me)
        ' Disposing the default instance makes the next ShowDialog create a fresh list.
        SuppliersList.Dispose()

        ' An empty pStrCode leaves the current list as it is.
        If pStrCode <> "" Then
            strSupNo = pStrCode

            strAll = " AND c.SupNo = " & strSupNo & " "

            If ckBxType.Checked Then
                strAll = strAll & " AND c.ProdType = " & cboType.SelectedValue & " "
            End If

            FillListDetails()
        End If
        If RbtnAll.Checked Then
            btnNewProd.Enabled = False
        Else
            btnNewProd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces any earlier DV filter with this comparison. Errors, such as DV being Nothing before
    ''' the first fill, are ignored.
    ''' </summary>
    Private Sub btnQtyAll_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnQtyAll.Click
        Try
            DV.RowFilter = "Min <> 9999999999 "
        Catch ex As Exception
        End Try
        lblTotItems.Text = "Items: " & CDec(grdList.RowCount).ToString("n0")
    End Sub

    Private Sub btnQtyMin_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnQtyMin.Click
        Try
            ' Shows only products whose stock is at or below the minimum. For example, Min 10 and
            ' Stock 8 is shown, while Stock 12 is hidden.
            DV.RowFilter = "Min >= Stock "
        Catch ex As Exception
        End Try
        lblTotItems.Text = "Items: " & CDec(grdList.RowCount).ToString("n0")
    End Sub

End Class
