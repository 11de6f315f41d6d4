' Runs the inventory count's Modify/Save button, whose caption decides which of two modes a click
' takes. In Modify mode it copies the invoice's saved lines from InvDetails into InvDetailsTemp
' under this workstation's StationId and shows that copy for editing. In Save mode it validates
' the form, backs the old lines out of Stock averages and item quantities, rewrites InvTitle and
' InvDetails from the working copy, applies the new lines and clears the copy. Every statement
' shares AlvetraClass.objConn, which each branch opens and closes itself, and the step order
' matters because several statements read InvDetails or quantity totals that later steps change.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button caption doubles as edit state: "&amp;Modify" means the form is only browsing, and
    ''' any other caption means the grid holds InvDetailsTemp and a click saves it.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        ' The lock is checked in both modes, before any database work, against the invoice row at
        ' the currency manager's current position, which is the invoice on screen.
        If DVTitle.Item(objCurrencyManager.Position).Row("InvLocked") = 1 Then
            MsgBox("This Invoice is Locked", MsgBoxStyle.Information, "Attention") : Exit Sub
        End If

        If AlvetraClass.CheckConnection = False Then Exit Sub

        If btnModify.Text = "&Modify" Then

            ' Any positive result from this check on InvDetailsTemp for this invoice key stops the
            ' edit before the working copy is touched.
            If AlvetraClass.CheckInvoiceNetwork("Inventory", "InvDetailsTemp", "InvNo", CInt(txtInvNo.Text), "InvYear", CInt(txtInvYear.Text), "") > 0 Then Exit Sub

            Dim objCmd As New SqlCommand

            With objCmd
                .Connection = AlvetraClass.objConn

                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                .Parameters.AddWithValue("@StationId", AlvetraClass.PcName)

                ' Working rows belong to a workstation through StationId, so this station's rows
                ' from any earlier edit are removed first; otherwise the copy below would add to
                ' them. A failure here is only reported, and the copy is still attempted.
                .CommandText = "Delete FROM InvDetailsTemp WHERE StationId = @StationId ; "
                AlvetraClass.objConn.Open()

                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/1 " & ex.Message)
                End Try

                ' Every line of the invoice is copied and retagged with this station's id, so
                ' edits go to the copy and InvDetails stays as it was until Save or Cancel.
                .CommandText = "INSERT INTO InvDetailsTemp " & _
                "      (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId) " & _
                "SELECT InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, @StationId AS StationId, Siz, Col, Initial, VolNo, PriceId " & _
                "FROM InvDetails " & _
                "WHERE InvNo = @InvNo AND InvYear = @InvYear "


                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/2 " & ex.Message)
                End Try
                AlvetraClass.objConn.Close()
            End With

            ' From here on the button saves and Close acts as Cancel, with New and the inventory
            ' picker disabled while the edit is open.
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"

            btnNew.Enabled = False
            EnableButtons()

            FillgrdDetails("InvDetailsTemp")

            btnInventoryList.Enabled = False

        ElseIf txtReference.Text = Nothing Then
            ' The checks run in this order and stop at the first failure, and nothing has been
            ' written to the database yet.
            MessageBox.Show("Please enter reference ", "Attention")
            txtReference.Focus()
        ElseIf txtTotQty.Text = 0 Or txtTotItems.Text = 0 Then
            MessageBox.Show("You should add items before save", "Attention")
        ElseIf txtInventoryNo.TextLength = 0 Or txtInventoryName.TextLength = 0 Or txtInventoryNo.Text = "0" Then
            MessageBox.Show("Please select Inventory", "Attention")
            ' The inventory picker is opened directly so the user can fill the missing inventory.
            btnInventoryList.PerformClick()
        Else
            Dim Position As Integer
            ' EndEdit commits a cell still being edited before the save runs, and the position is
            ' kept because FillInvTitle later reloads the title list.
            grdDetails.EndEdit()
            Position = objCurrencyManager.Position

            Dim objCmd As New SqlCommand

            With objCmd
                .Connection = AlvetraClass.objConn

                With .Parameters
                    .Clear()
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@InventoryNo", txtInventoryNo.Text)
                    .AddWithValue("@InvRef", txtReference.Text)
                    .AddWithValue("@InvDate", txtComDate.Value)
                    .AddWithValue("@InvWareNo", cboWarehouse.SelectedValue)
                    .AddWithValue("@InvCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@InvLowRate", CDec(txtRate.Text))
                    .AddWithValue("@EmpNo", AlvetraClass.pCurrentUser)
                    .AddWithValue("@StationId", AlvetraClass.PcName)
                End With
                AlvetraClass.objConn.Open()

                ' Type "1" counts feed Stock averages and item quantities, and the old lines are
                ' backed out here while InvDetails still holds them, before the delete further
                ' down.
                If txtInvTypeNo.Text = "1" Then
                    ' Removes the old lines from the average cost, with the result stored in
                    ' currency 1. For example, with AvgCost 10 at CurrRate 1, QtyTot 100 and old
                    ' lines of 20 units costing 12 with no discount at rate 1: (10*100 - 240)/(100
                    ' - 20) = 9.5. Products whose remaining quantity would be zero are skipped,
                    ' which also avoids dividing by zero.
                    .CommandText = "WITH vAvgCostInv AS ( " & _
                    "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                    "           SUM(((a.Cost*(100-a.Discount)/100)*b.InvLowRate)*a.Quantity) AS SumTotCost " & _
                    "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                    "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate) " & _
                    " UPDATE Stock SET  AvgCostCurr = 1, AvgCost = (((((a.AvgCost*c.CurrRate)*COALESCE(d.QtyTot,0))-b.SumTotCost)/(COALESCE(d.QtyTot,0)-b.SumQty))) " & _
                    "FROM Stock a INNER JOIN vAvgCostInv b ON a.ProdNumber = b.ProdNumber " & _
                    "             INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                    "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                    "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot,0)-b.SumQty) <> 0; "
                    ' A failure closes the connection and stops, so the header and lines stay as
                    ' they were.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R20.1 " & ex.Message)
                        AlvetraClass.objConn.Close() : Exit Sub
                    End Try

                    ' Character 46 of the configuration string switches on average sale price; the
                    ' same flag later decides between averaging Sale and overwriting it.
                    If CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 1 Then
                        ' Same reversal as for cost, applied to Sale with the undiscounted line
                        ' price.
                        .CommandText = "WITH vAvgSaleInv AS ( " & _
                           "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                           "SUM((a.Sale * a.Quantity) * b.InvLowRate) AS SumTotSale " & _
                           "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                           "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate) " & _
                           " UPDATE Stock SET SaleCurr = 1, Sale = (((((a.Sale*c.CurrRate)*COALESCE(d.QtyTot,0))-b.SumTotSale)/(COALESCE(d.QtyTot,0)-b.SumQty))) " & _
                           "FROM Stock a INNER JOIN vAvgSaleInv b ON a.ProdNumber = b.ProdNumber " & _
                           "             INNER JOIN Currencys c ON a.SaleCurr = c.CurrNo " & _
                           "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                           "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot,0)-b.SumQty) <> 0;"
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error R20.2 " & ex.Message)
                        End Try
                    End If

                    ' These quantity helpers run after both reversals, so ViewSumQtyItems still
                    ' gave the averages the totals that include the old lines. The "-" fragment
                    ' here is mirrored by "+" once the new lines are written.
                    InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, True)

                    UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- ABS(b.SumQuantity)", "", "VInventoryD", "AND b.Sale = a.Price")

                ElseIf txtInvTypeNo.Text = "2" Then

                    ' Type "2" counts adjust the per-inventory item quantities instead of Stock
                    ' averages.
                    UpdateQtyExistInInvItems(txtInvNo.Text, txtInvYear.Text, "-", txtInventoryNo.Text, False)

                End If

                ' Only the header fields are rewritten; a failure is reported and the save goes
                ' on.
                .CommandText = "UPDATE InvTitle SET InventoryNo = @InventoryNo, InvRef = @InvRef, InvCurrency = @InvCurrency, InvLowRate = @InvLowRate, " & _
                "    EmpNo = @EmpNo, InvWareNo = @InvWareNo WHERE InvNo = @InvNo AND InvYear = @InvYear "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/5 " & ex.Message)
                End Try

                ' Unlike most steps, a failure here aborts, because the insert below would
                ' otherwise leave old and new lines together in InvDetails.
                .CommandText = "DELETE FROM InvDetails WHERE InvNo = @InvNo AND InvYear = @InvYear; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/6 " & ex.Message)
                    AlvetraClass.objConn.Close() : Exit Sub
                End Try

                If AlvetraClass.pBelbeNor Then
                    ' For pBelbeNor, the working lines get Sale set to Cost before they are copied
                    ' into InvDetails.
                    .CommandText = "UPDATE InvDetailsTemp SET Sale = Cost WHERE StationId = @StationId ; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/2.1 " & ex.Message)
                    End Try
                End If

                ' ExpDate is cut to the first of its month as text built from the month, "/01/"
                ' and the year, so month 3 gives "3/01/" followed by the year. A null ExpDate
                ' stays null, and a null VolNo becomes 0.
                .CommandText = "INSERT INTO InvDetails " & _
                "      (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Initial, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, VolNo, PriceId) " & _
                "SELECT InvNo, InvYear, ProdNumber, Quantity, LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate , Discount, CDiscount, Initial, Cost, Sale, Vat, " & _
                "WareNo, Id, StationId, Siz, Col, COALESCE(VolNo,0) AS VolNo, PriceId " & _
                "FROM InvDetailsTemp WHERE StationId = @StationId;"
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/7 " & ex.Message)
                    AlvetraClass.objConn.Close() : Exit Sub
                End Try

                If txtInvTypeNo.Text = "1" Then
                    Dim sCondition As String = ""
                    ' When average sale pricing is off, Sale is overwritten with the line's Sale;
                    ' when it is on, Sale is left to the averaging statement below.
                    If CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 0 Then
                        sCondition = " Sale = b.Sale, "
                    End If

                    ' Last cost, discount and wholesale price come from the new lines in the
                    ' invoice currency, and a line VAT of 0 keeps the stock item's existing VAT.
                    .CommandText = "UPDATE Stock SET LastCost = b.Cost, LastCostCurr = c.InvCurrency, Discount = b.Discount, " & _
                    "    Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & sCondition & " " & _
                    "    WSale = b.Sale, WSaleCurr = c.InvCurrency " & _
                    "FROM Stock a INNER JOIN InvDetails b ON a.ProdNumber = b.ProdNumber " & _
                    "     INNER JOIN InvTitle c ON b.InvNo = c.InvNo AND b.InvYear = c.InvYear " & _
                    "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R14.1 " & ex.Message)
                        ' The save carries on, as after most other steps: the old lines are already
                        ' taken off the stock and replaced, so the new ones must still be added.
                    End Try

                    If CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 1 Then
                        ' Adds the new lines back into the average sale price and divides by
                        ' InvLowRate, so the result is held in the invoice currency, which
                        ' SaleCurr is then set to.
                        .CommandText = "WITH vAvgSaleInv AS ( " & _
                            "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                            "SUM((a.Sale * a.Quantity) * b.InvLowRate) AS SumTotSale " & _
                            "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                            "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate) " & _
                            " UPDATE Stock SET SaleCurr = @InvCurrency, Sale = (((((a.Sale*c.CurrRate)*COALESCE(d.QtyTot,0))+ " & _
                            "    b.SumTotSale)/(COALESCE(d.QtyTot,0)+b.SumQty)/b.InvLowRate)) " & _
                            "FROM Stock a INNER JOIN vAvgSaleInv b ON a.ProdNumber = b.ProdNumber " & _
                            "             INNER JOIN Currencys c ON a.SaleCurr = c.CurrNo " & _
                            "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                            "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error R14.2 " & ex.Message)
                        End Try
                    End If

                    ' Adds the new lines into the average cost in the invoice currency. Continuing
                    ' the example: AvgCost 9.5 at CurrRate 1 with QtyTot 80, and new lines of 30
                    ' units at cost 10 with no discount at InvLowRate 2, give SumTotCost 600, so
                    ' (9.5*80 + 600)/(80 + 30)/2 ≈ 6.18. QtyTot is read before the "+" quantity
                    ' update below runs.
                    .CommandText = "WITH vAvgCostInv AS ( " & _
                        "    SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                        "           SUM(((a.Cost*(100-a.Discount)/100)*b.InvLowRate)*a.Quantity) AS SumTotCost " & _
                        "    FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                        "    GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate) " & _
                        " UPDATE Stock SET AvgCostCurr = @InvCurrency, AvgCost = (((((a.AvgCost*c.CurrRate)*COALESCE(d.QtyTot,0))+ " & _
                        "    b.SumTotCost)/(COALESCE(d.QtyTot,0)+b.SumQty)/b.InvLowRate)) " & _
                        "FROM Stock a INNER JOIN vAvgCostInv b ON a.ProdNumber = b.ProdNumber " & _
                        "             INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                        "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                        "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R14.3 " & ex.Message)
                    End Try

                    ' Lines still without a PriceId take the one from the Items row that matches
                    ' on product, expiry, warehouse, size, colour and price; COALESCE lets a null
                    ' expiry match a null expiry.
                    .CommandText = "UPDATE InvDetails SET PriceId = a.PriceId FROM Items a INNER JOIN InvDetails b " & _
                     "     ON   a.IteNo = b.ProdNumber " & _
                     "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                     "     AND  b.WareNo = a.IteWare " & _
                     "     AND  b.Siz = a.IteSiz " & _
                     "     AND  b.Col = a.IteCol " & _
                     "     AND  b.Sale = a.Price " & _
                     "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND b.PriceId IS NULL "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R111 " & ex.Message)
                    End Try
                End If

                ' The new quantities are applied only after the averages, the reverse of the order
                ' used to back the old lines out.
                If txtInvTypeNo.Text = "1" Then
                    UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ ABS(b.SumQuantity)", "", "VInventoryD", "AND b.Sale = a.Price")
                    InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)
                ElseIf txtInvTypeNo.Text = "2" Then
                    InsertDataFromItems(txtInvNo.Text, txtInvYear.Text, cboWarehouse.SelectedValue, txtInventoryNo.Text, False)
                    UpdateQtyExistInInvItems(txtInvNo.Text, txtInvYear.Text, "+", txtInventoryNo.Text, False)
                End If

                ' The working copy is removed only after all the writes, and a failure is only
                ' reported.
                .CommandText = "DELETE FROM InvDetailsTemp WHERE StationId = @StationId "

                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/17 " & ex.Message)
                End Try

                AlvetraClass.objConn.Close()
            End With

            ' Apostrophes are stripped from the name and reference before they go into the log
            ' text.
            AlvetraClass.InsertLog(Name, "Edit Inventory Count: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtComDate.Value.Date & " Inventory: " & txtInventoryName.Text.Replace("'", "") & " Ref:: " & txtReference.Text.Replace("'", "") & " Total: " & txtTotCostTTC.Text & "  " & cboCurrency.Text, False)

            btnNew.Enabled = True
            btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"

            ' The reload refreshes the edited title and resets the binding position, so the saved
            ' position is put back before the grid is refilled from InvDetails.
            FillInvTitle()
            BindingContext(DVTitle).Position = Position

            ShowPosition()
            FillgrdDetails("InvDetails")

            DisableButtons()
        End If


    End Sub

End Class
