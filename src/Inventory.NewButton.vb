' This event handler runs an inventory count's create-then-save cycle, using btnNew's caption as
' the mode flag. In New mode it resets the form and assigns a provisional number, default currency
' and last rate. It clears this workstation's temporary detail rows and switches the buttons to
' Save and Cancel. In Save mode it validates the selection, reference and totals, then runs a
' chain of SQL statements on one open connection. The chain writes the title, copies the temp rows
' scoped by PcName into InvDetails, updates stock prices and item quantities by inventory type,
' and deletes the temp rows. It then logs the count and restores New mode.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        Dim sqlCmdIns As SqlCommand
        ' The caption decides the branch: "&New" starts a count and any other text saves one, so
        ' the captions set at 32 and 200 must stay exactly as written.
        If btnNew.Text = "&New" Then
            txtComDate.Value = Now
            txtInvYear.Text = Now.Year
            ' The number is only provisional here; it is computed again at 50 just before the
            ' insert, so the value shown now can change on save.
            txtInvNo.Text = FillInvAutoNbr("InvTitle", "InvNo", "InvYear", txtComDate.Value.Year, objConn, "")
            cboCurrency.SelectedValue = pdtConfig.Rows(0)("DefaultCurr")
            ' The format keeps two to six decimals with thousands separators, so a rate of 1234.5
            ' shows as "1,234.50".
            txtRate.Text = CDec(SelectLastRate(cboCurrency.SelectedValue)).ToString("#,##0.00####")
            ' Empties the temp table that the grid is bound to at 35, so a new count starts with
            ' no detail rows.
            ClearInvDetailsTemp()
            txtReference.Text = ""
            txtInventoryName.Text = ""
            txtInventoryNo.Text = ""
            txtInvTypeNo.Text = ""
            lblEmpName.Text = ""
            txtTotCostTHT.Text = "0.00"
            txtTotCostVAT.Text = "0.00"
            txtTotSaleTTC.Text = "0.00"
            txtTotCostTTC.Text = "0.00"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            txtQtyStock.Text = "0"
            lblLocked.Text = ""
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            FillgrdDetails("InvDetailsTemp")
            EnableButtons()
            AddGrdDataRowNew()
            ' Clicking the list button right away makes choosing an inventory the first step, and
            ' the same click is repeated when validation finds none selected.
            btnInventoryList.PerformClick()
            'Save Data.
        ElseIf txtInventoryNo.TextLength = 0 Or txtInventoryName.TextLength = 0 Or txtInventoryNo.Text = "0" Then
            ' Reached when the inventory number or name is empty or the number is "0".
            MessageBox.Show("Please select Inventory", "Attention")
            btnInventoryList.PerformClick()
        ElseIf txtReference.Text = Nothing Then
            MessageBox.Show("Please enter reference", "Attention")
            txtReference.Focus()
        ElseIf txtTotQty.Text = 0 Or txtTotItems.Text = 0 Then
            ' Either total being zero blocks the save; both are compared after implicit conversion
            ' of their text to a number.
            MessageBox.Show("You should add items before save", "Attention")
        Else
            ' Commits any cell still in edit mode before the save reads the details.
            grdDetails.EndEdit()
            ' The number is recomputed from the year box rather than the date picker, so the saved
            ' title and the stamped detail rows share this final value.
            txtInvNo.Text = FillInvAutoNbr("InvTitle", "InvNo", "InvYear", CInt(txtInvYear.Text), objConn, "")
            'Insert into InvTitle table.
            sqlCmdIns = New SqlCommand
            With sqlCmdIns
                .Connection = objConn
                ' Five hundred seconds per statement, which matters for the stock-wide average
                ' updates below.
                .CommandTimeout = 500
                ' One open connection and one shared parameter set serve every statement below,
                ' and there is no transaction. A failing step shows its error and the next steps
                ' still run. C1/1, the first write, instead closes and leaves the routine.
                With .Parameters
                    ' This set is added once and reused by every statement; @StationId (the PC
                    ' name) is what confines each temp-table statement to this workstation's rows.
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@InvDate", txtComDate.Value)
                    .AddWithValue("@InventoryNo", txtInventoryNo.Text)
                    .AddWithValue("@InvWareNo", cboWarehouse.SelectedValue)
                    .AddWithValue("@InvRef", txtReference.Text)
                    ' The rate is read back from its formatted text, so "1,234.50" becomes 1234.5
                    ' under the current culture.
                    .AddWithValue("@InvLowRate", CDec(txtRate.Text))
                    .AddWithValue("@InvCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@StationId", PcName)
                End With
                ' Opened once here and closed at 78 or 192.
                objConn.Open()
                .CommandText = "INSERT INTO InvTitle " & _
                "       (InvNo, InvYear, InvDate, InventoryNo, InvWareNo, InvRef, InvCurrency, InvLowRate, EmpNo) " & _
                "VALUES (@InvNo, @InvYear, @InvDate, @InventoryNo, @InvWareNo, @InvRef, @InvCurrency, @InvLowRate, @EmpNo); "
                Try : .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/1 " & ex.Message)
                    ' Exiting here also skips the log and the button reset, so the form stays in
                    ' Save mode for a retry.
                    objConn.Close() : Exit Sub
                End Try
                ' The copy at 93 takes InvNo and InvYear from the temp rows, so they must be
                ' stamped with the final number first.
                .CommandText = "UPDATE InvDetailsTemp SET InvNo = @InvNo, InvYear = @InvYear WHERE StationId = @StationId ; "
                Try : .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/2 " & ex.Message)
                End Try
                'Update Sale = Cost in case of switch BelbeNor enabled.
                If pBelbeNor = True Then
                    ' With pBelbeNor set, every line's sale price is overwritten with its cost
                    ' before the copy.
                    .CommandText = "UPDATE InvDetailsTemp SET Sale = Cost WHERE StationId = @StationId ; "
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/2.1 " & ex.Message)
                    End Try
                End If
                .CommandText = "INSERT INTO InvDetails " & _
                "      (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Initial, Cost, Sale, Vat, WareNo, " & _
                "Id, StationId, Siz, Col, VolNo, PriceId) " & _
                "SELECT InvNo, InvYear, ProdNumber, Quantity, LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) " & _
                "AS ExpDate , Discount, CDiscount, Initial, Cost, Sale, Vat, WareNo, " & _
                "Id, StationId, Siz, Col, COALESCE(VolNo,0) AS VolNo, PriceId " & _
                "FROM InvDetailsTemp WHERE StationId = @StationId;"
                Try : .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/3 " & ex.Message)
                End Try

                ' Only type "1" counts change stock prices.
                If txtInvTypeNo.Text = "1" Then
                    Dim strSale As String = ""
                    'Update stock details (CostCurr, Cost, Sale, Vat).
                    If pCurrentConfig.Substring(46, 1) = 0 Then
                        strSale = " Sale = b.Sale, "
                    End If
                    ' A detail VAT of 0 keeps the stock's existing VAT; WSale and its currency are
                    ' always taken from the count.
                    .CommandText = "UPDATE Stock SET LastCost = b.Cost, LastCostCurr = c.InvCurrency, " & _
                    "Discount = b.Discount,     Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & strSale & _
                    "     WSale = b.Sale, WSaleCurr = c.InvCurrency " & _
                    "FROM Stock a INNER JOIN InvDetails b ON a.ProdNumber = b.ProdNumber " & _
                    "     INNER JOIN InvTitle c ON b.InvNo = c.InvNo AND b.InvYear = c.InvYear " & _
                    "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear; "
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R14.1 " & ex.Message)
                    End Try
                    'Update average Sale.
                    If pCurrentConfig.Substring(46, 1) = 1 Then
                        ' Weighted average in the count's currency: (old sale × its currency rate
                        ' × QtyTot + Σ line sale × qty × InvLowRate) ÷ (QtyTot + Σ qty) ÷
                        ' InvLowRate. Example: old sale 10 at rate 2 with QtyTot 5 gives 100, and
                        ' 5 units at 30 with rate 1 give 150, so 250 ÷ 10 ÷ 1 = 25.
                        .CommandText = "WITH vAvgSaleInv AS " & _
                        "( " & _
                        "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                        "SUM((a.Sale * a.Quantity) * b.InvLowRate) AS SumTotSale " & _
                        "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                        "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate" & _
                        ")  " & _
                        "UPDATE Stock SET SaleCurr = @InvCurrency, Sale = " & _
                        "(((((a.Sale*c.CurrRate)*COALESCE(d.QtyTot,0))+ " & _
                        "    b.SumTotSale)/(COALESCE(d.QtyTot,0)+b.SumQty)/b.InvLowRate)) " & _
                        "FROM Stock a INNER JOIN vAvgSaleInv b ON a.ProdNumber = b.ProdNumber " & _
                        "             INNER JOIN Currencys c ON a.SaleCurr = c.CurrNo " & _
                        "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                        "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                        ' Products whose combined quantity is zero are excluded by the WHERE
                        ' clause, which keeps the division from running on zero.
                        Try : .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error R14.2 " & ex.Message)
                        End Try
                    End If
                    'Update average Cost.
                    .CommandText = "WITH vAvgCostInv AS " & _
                    "( " & _
                    "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                    "           SUM(((a.Cost*(100-a.Discount)/100)*b.InvLowRate)*a.Quantity) AS SumTotCost " & _
                    "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                    "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate" & _
                    ")  " & _
                    "UPDATE Stock SET AvgCostCurr = @InvCurrency, AvgCost = " & _
                    "(((((a.AvgCost*c.CurrRate)*COALESCE(d.QtyTot,0))+ " & _
                    "    b.SumTotCost)/(COALESCE(d.QtyTot,0)+b.SumQty)/b.InvLowRate)) " & _
                    "FROM Stock a INNER JOIN vAvgCostInv b ON a.ProdNumber = b.ProdNumber " & _
                    "             INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                    "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                    "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                    ' The cost average uses the same formula, but each line cost is discounted
                    ' first: cost 20 with discount 10 counts as 18 per unit before the rate and
                    ' quantity.
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R14.3 " & ex.Message)
                    End Try


                    'Update Inventory Details Missing PriceId.
                    .CommandText = "UPDATE InvDetails SET PriceId = a.PriceId " & _
                    "FROM Items a INNER JOIN InvDetails b " & _
                    "     ON   a.IteNo = b.ProdNumber " & _
                    "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                    "     AND  b.WareNo = a.IteWare " & _
                    "     AND  b.Siz = a.IteSiz " & _
                    "     AND  b.Col = a.IteCol " & _
                    "     AND  b.Sale = a.Price " & _
                    "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND b.PriceId IS NULL "
                    ' Fills PriceId only where it is still null, matching an item on product,
                    ' expiry, warehouse, size, colour and sale price all at once; a line with no
                    ' exact match keeps null.
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R111 " & ex.Message)
                    End Try

                End If
                If txtInvTypeNo.Text = "1" Then
                    ' These quantity calls run after the price updates above; the fragment passed
                    ' in adds each line's absolute summed quantity to matching item rows.
                    UpdateQtyExistInItems(CInt(txtInvNo.Text), CInt(txtInvYear.Text), "+ ABS(b.SumQuantity)", _
                    "", "VInventoryD", "AND b.Sale = a.Price")
                    InsertQtyIntoItems(CInt(txtInvNo.Text), CInt(txtInvYear.Text), False)
                ElseIf txtInvTypeNo.Text = "2" Then
                    ' Type "2" counts take their rows from the items of the chosen warehouse and
                    ' inventory instead.
                    InsertDataFromItems(CInt(txtInvNo.Text), CInt(txtInvYear.Text), CInt(cboWarehouse.SelectedValue), CInt(txtInventoryNo.Text), False)
                    UpdateQtyExistInInvItems(CInt(txtInvNo.Text), CInt(txtInvYear.Text), "+", txtInventoryNo.Text, False)
                End If
                ' Runs even when earlier steps failed, so this station's temp rows are gone after
                ' any save that got past C1/1.
                .CommandText = "Delete FROM InvDetailsTemp WHERE StationId = @StationId; "
                Try : .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/12 " & ex.Message)
                End Try
                objConn.Close()
            End With
            'Insert into Log.
            InsertLog(Me.Name, "New Inventory Count: " & txtInvNo.Text & "/" & txtInvYear.Text & _
            " Date: " & txtComDate.Value.Date & " Inventory: " & _
            txtInventoryName.Text.Replace("'", "") & " Ref:: " & txtReference.Text.Replace("'", "") & " Total: " & _
            txtTotCostTTC.Text & "  " & cboCurrency.Text, False)
            ' Restores the idle captions and image; the log written just above strips apostrophes
            ' from the name and reference.
            btnNew.Image = My.Resources.NewFile
            btnNew.Text = "&New"
            btnClose.Text = "&Close"
            btnModify.Enabled = True
            FillInvTitle()
            ' After the titles are refilled, the last row is selected and shown, and the grid is
            ' rebound to the saved details.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
            FillgrdDetails("InvDetails")
            DisableButtons()
        End If
    End Sub


End Class
