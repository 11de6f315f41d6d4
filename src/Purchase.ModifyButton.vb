' Edits an existing purchase invoice in two passes of one button handler, using the button caption
' as the mode. The first click checks that the invoice may be changed, copies its lines from
' ComDetails into ComDetailsTemp under this workstation's StationId, and switches the form to edit
' mode. The second click validates the header and lines, then undoes the old invoice's effect on
' stock average costs and quantities. It then rewrites ComTitle and ComDetails from the temp copy,
' re-applies costs, quantities and prices, and clears the temp rows. CountToModify and
' dblComTotalTTC carry state between the two clicks, and all SQL shares the one
' AlvetraClass.objConn, opened and closed here.
Imports System.Data.SqlClient
Imports MultiLibrary
Partial Public Class Purchase

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Nothing else runs when the connection check fails, so no temp rows or UI state are
        ' touched.
        If AlvetraClass.CheckConnection = False Then Exit Sub

        Dim cm As SqlCommand
        Dim ExpCount As Integer
        Dim cm1 As SqlCommand
        Dim dblTravelRate As Double
        Dim i As Integer
        Dim strSelectAvg As String


        ' The caption is the mode flag: it becomes "&Save" once edit mode starts and goes back to
        ' "&Modify" after a save, so any other caption means this click saves.
        If (btnModify.Text = "&Modify") Then

            If AlvetraClass.CheckIfExported("Com", txtComNo.Text, txtComYear.Text) = True Then Exit Sub

            ' A positive result from the network check stops the edit before any temp rows are
            ' written for this station.
            If AlvetraClass.CheckInvoiceNetwork("Purchase", "ComDetailsTemp", "ComNo", txtComNo.Text, "ComYear", txtComYear.Text, "") > 0 Then Exit Sub

            ' Unless CountToModify is 3, a zero result from CheckInvoiceIfPaid makes the click
            ' only increment the counter and stop, so edit mode is not entered. At 3, the paid
            ' path below runs instead.
            If CountToModify <> 3 Then
                If AlvetraClass.CheckInvoiceIfPaid("Modify", "Pay", "Inv", txtComNo.Text, txtComYear.Text, "PR", "") = 0 Then
                    CountToModify += 1
                    Exit Sub
                End If
            Else
                MsgBox("This Invoice is already paid by receipt, the Supplier, Currency and the Total must stay the same!", MsgBoxStyle.Information, "Attention")
                ' Keeps the current TTC total so the save pass can refuse any different total,
                ' while supplier and currency are locked further down.
                dblComTotalTTC = CDec(txtTotalTTC.Text)
            End If

            With PrgsBar
                .Minimum = 0
                .Maximum = 2
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True

            cm = New SqlCommand
            With cm
                .Connection = AlvetraClass.objConn

                ' Temp lines are keyed by the workstation name, so each PC edits its own copy.
                ' Both commands share this parameter set; the delete uses only @StationId.
                .Parameters.AddWithValue("@StationId", AlvetraClass.PcName)
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)

                ' Clears leftovers from an earlier unfinished edit on this station before copying,
                ' so old and new lines never mix.
                .CommandText = "Delete FROM ComDetailsTemp WHERE StationId = @StationId ; "
                ' The connection is opened by hand and closed after the insert. A failing
                ' statement only shows its message, and the next statement still runs.
                AlvetraClass.objConn.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/1 " & ex.Message)
                End Try


                ' Copies every line of this invoice, stamping each row with this station's id
                ' instead of the one stored in ComDetails.
                .CommandText = "INSERT INTO ComDetailsTemp " & _
                                "      (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, " & _
                                "Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, " & _
                                "Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, ProdNote) " & _
                                "SELECT ComNo, ComYear, ProdNumber, Quantity, Offer, " & _
                                "ExpDate, Discount, CDiscount, Cost, " & _
                                "CostCurr, Sale, SaleCurr, Vat, WareNo, Id, @StationId AS StationId, Siz, Col, Initial, VolNo, ProdNote " & _
                                "FROM ComDetails " & _
                                "WHERE ComNo = @ComNo AND ComYear = @ComYear "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/2 " & ex.Message)
                End Try
                AlvetraClass.objConn.Close()
            End With
            cm = Nothing

            FillgrdComDetailsTemp()

            ' Starts edit mode with an empty volume DataSet.
            DSVol = New DataSet

            PrgsBar.Visible = False

            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()

            AddRowTemp = True
            AddGrdDataRowMod()
            ImportedOrderNo = ""

            ' Matches the paid-invoice rule from the first pass: supplier and currency cannot be
            ' changed, and the save pass checks the total.
            If CountToModify = 3 Then
                btnSuppliersList.Enabled = False
                cboComCurrency.Enabled = False
            End If

            CheckIfQtyWillBeLessThanZero(txtComNo.Text, txtComYear.Text)

            ' Makes sure the expense grid has at least one row to type into.
            If Me.grdExpDetails.RowCount = 0 Then AddNewGrdExpRow()

        Else

            ' Compares only the date part, so any date on or before pLockDate is rejected,
            ' including the lock date itself.
            If txtComDate.Value.Date <= AlvetraClass.pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & _
                       "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If CountToModify = 3 Then
                If dblComTotalTTC <> CDec(txtTotalTTC.Text) Then
                    MsgBox("The Total must be equal to: " & CDec(dblComTotalTTC).ToString("n2") & "", MsgBoxStyle.Information, "Attention")
                    Exit Sub
                End If
            End If

            ' A supplier id that is empty or "0" means none was chosen, so the supplier list opens
            ' instead of saving.
            If txtSupNoHiden.TextLength = 0 Or txtSupNoHiden.Text = "0" Then
                MessageBox.Show(" Please Enter Supplier Name ", "Attention")
                btnSuppliersList.PerformClick()
                Exit Sub
            ElseIf txtReference.Text = Nothing Then
                MessageBox.Show(" Please Enter Reference ", "Attention")
                txtReference.Focus()
                Exit Sub
            End If

            ' Counts expense rows that have an account. With at least one such row, the invoice
            ' may be saved even with no item lines, for example an expenses-only purchase.
            ExpCount = 0
            For i = 0 To Me.grdExpDetails.RowCount - 1
                If Me.grdExpDetails.Rows(i).Cells("AccId").Value > 0 Then
                    ExpCount += 1
                End If
            Next
            If ExpCount = 0 AndAlso (CDbl(txtTotQty.Text) = 0 Or CDbl(txtTotItems.Text) = 0) Then
                MessageBox.Show(" You should add items before saving purchase ", "Attention")
                Exit Sub
            End If


            ' ValidateControls returning True means a control failed, so the save stops here.
            If ValidateControls(False) Then Exit Sub

            ' A local purchase has no import expenses, so they are saved as zero. The zero invoice
            ' total also makes the travel rate 0 below.
            If RbtnLocal.Checked = True Then
                txtTotInvoice.Text = 0
                txtShipping.Text = 0
                txtTravel.Text = 0
                txtVAT.Text = 0
            End If

            ' The bar is sized for the save steps below; statements that fail still leave the bar
            ' short of its maximum.
            With PrgsBar
                .Minimum = 0
                .Maximum = 13
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True

            ' Commits a cell that is still being edited, so its value is in place before the save
            ' steps read the lines.
            Me.grdItemDetails.EndEdit()

            If CDbl(txtTotInvoice.Text) <> 0 Then
                ' The travel expense becomes a percentage of the invoice total, e.g. travel 50 on
                ' an invoice of 1000 gives 5, passed as @Travel.
                dblTravelRate = CDbl(txtTravel.Text) * 100 / CDbl(txtTotInvoice.Text)
            Else
                dblTravelRate = 0
            End If

            cm1 = New SqlCommand
            With cm1
                .Connection = AlvetraClass.objConn

                AlvetraClass.objConn.Open()

                ' One parameter set serves every statement in the save; each statement uses only
                ' the names it needs.
                With .Parameters
                    .Clear()

                    .AddWithValue("@SupNo", txtSupNoHiden.Text)
                    .AddWithValue("@ComNo", txtComNo.Text)
                    .AddWithValue("@ComYear", txtComYear.Text)
                    .AddWithValue("@ComRef", txtReference.Text)
                    .AddWithValue("@ComDate", txtComDate.Value)
                    .AddWithValue("@ComCurrency", cboComCurrency.SelectedValue)
                    .AddWithValue("@ComLowRate", CDec(txtRate.Text))
                    .AddWithValue("@ComPay", cboPayType.SelectedValue)
                    .AddWithValue("@ComLimit", cboComLimit.SelectedValue)
                    .AddWithValue("@ComTotal", CDec(txtTotal.Text))
                    .AddWithValue("@ComTotalVat", CDec(txtTotalVAT.Text))
                    .AddWithValue("@ComTotalTtc", CDec(txtTotalTTC.Text))
                    .AddWithValue("@ComTotalWithVat", CDec(txtTotalWithVat.Text))
                    .AddWithValue("@ComGlobalDisc", nupGlobalDisc.Value.ToString)
                    .AddWithValue("@ComExpTotInv", CDec(txtTotInvoice.Text))
                    .AddWithValue("@ComExpShipping", CDec(txtShipping.Text))
                    .AddWithValue("@ComExpTravel", CDec(txtTravel.Text))
                    .AddWithValue("@ComExpVat", CDec(txtVAT.Text))
                    .AddWithValue("@EmpNo", AlvetraClass.pCurrentUser)
                    .AddWithValue("@ComTotalSale", CDec(txtTotalSale.Text))
                    .AddWithValue("@Travel", dblTravelRate)
                    If RbtnLocal.Checked = True Then
                        .AddWithValue("@ComType", 0)
                    Else
                        .AddWithValue("@ComType", 1)
                    End If
                    .AddWithValue("@StationId", AlvetraClass.PcName)
                End With

                Dim strSale As String = ""
                ' When config character 97 is 0 and character 46 is 1, the sale price is reversed
                ' in the same way as the average cost, converted with the sale currency rate and
                ' stored in currency 1.
                If CDbl(AlvetraClass.pCurrentConfig.Substring(97, 1)) = 0 AndAlso CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 1 Then
                    strSale = ", SaleCurr = 1, Sale = ((((((a.Sale * e.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) - b.SumTotSale) / (COALESCE(d.QtyTot, 0)- b.SumQty)) * COALESCE(f.VolValue,1)) "
                End If

                ' Removes this invoice's old contribution from each product's average cost before
                ' ComDetails is replaced, e.g. AvgCost 10 at rate 1, QtyTot 100, SumTotCost 300,
                ' SumQty 20 gives (1000 − 300) / 80 = 8.75, stored in currency 1. Rows whose
                ' remaining quantity is zero are skipped to avoid dividing by zero.
                .CommandText = "UPDATE Stock SET AvgCostCurr = 1, " & _
                                "    AvgCost = ((((((a.AvgCost * c.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) - b.SumTotCost) / (COALESCE(d.QtyTot, 0)- b.SumQty)) * COALESCE(f.VolValue,1))  " & strSale & " " & _
                                "FROM Stock a INNER JOIN ViewAvgCost b ON a.ProdNumber = b.ProdNumber " & _
                                "     LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                                "     INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                                "     INNER JOIN Currencys e ON a.SaleCurr = e.CurrNo " & _
                                "     LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND (COALESCE(d.QtyTot, 0) - b.SumQty) <> 0; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/3 " & ex.Message)
                End Try


                ' Deleting zero-quantity item rows depends on config characters 36 (must be 1) and
                ' 56 (must be 0).
                If CDbl(AlvetraClass.pCurrentConfig.Substring(36, 1)) = 1 And _
                CDbl(AlvetraClass.pCurrentConfig.Substring(56, 1)) = 0 Then
                    DeleteQtyZeroFromItems(txtComNo.Text, txtComYear.Text)
                End If

                ' These quantity calls run after the cost reversal, so the reversal read QtyTot
                ' before the "-" update.
                InsertQtyIntoItems(txtComNo.Text, txtComYear.Text, True)

                UpdateQtyExistInItems(txtComNo.Text, txtComYear.Text, "-")

                ' Writes the edited header fields; the invoice number and year stay the same.
                .CommandText = "UPDATE ComTitle " & _
                                "SET SupNo = @SupNo, ComRef = @ComRef, ComDate = @ComDate, ComCurrency = @ComCurrency, ComLowRate = @ComLowRate, ComPay = @ComPay, ComLimit = @ComLimit, " & _
                                "ComTotal = @ComTotal, ComTotalVat = @ComTotalVat, ComTotalTtc = @ComTotalTtc, ComTotalWithVat = @ComTotalWithVat, " & _
                                "ComGlobalDisc = @ComGlobalDisc, ComExpTotInv = @ComExpTotInv, ComExpShipping = @ComExpShipping, ComExpTravel = @ComExpTravel, ComExpVat = @ComExpVat, " & _
                                "ComType = @ComType, EmpNo = @EmpNo, ComTotalSale = @ComTotalSale " & _
                                "WHERE ComNo = @ComNo AND ComYear = @ComYear "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/5 " & ex.Message)
                End Try

                ' Old lines are deleted and the temp copy is inserted in their place. The insert
                ' selects by StationId, so only this station's edited lines are saved.
                .CommandText = "DELETE FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/6 " & ex.Message)
                End Try

                ' ExpDate is saved as month/01/year, e.g. month 7 gives "7/01/" plus the year. A
                ' null VolNo becomes 0.
                .CommandText = "INSERT INTO ComDetails " & _
                                "      (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, " & _
                                "Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, " & _
                                "Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, ProdNote) " & _
                                "Select ComNo, ComYear, ProdNumber, Quantity, Offer, " & _
                                "LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate, Discount, CDiscount, Cost, " & _
                                "CostCurr, Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, " & _
                                "Initial, COALESCE(VolNo,0) AS VolNo, ProdNote " & _
                                "From   ComDetailsTemp " & _
                                "WHERE StationId = @StationId; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/7 " & ex.Message)
                End Try

                ' With pBelbeNor set, the saved lines sell at cost, in the cost currency.
                If AlvetraClass.pBelbeNor = True Then
                    .CommandText = "UPDATE ComDetails SET Sale = Cost, " & _
                                   "SaleCurr = CostCurr " & _
                                   "WHERE ComNo = @ComNo AND ComYear = @ComYear "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/3.11 " & ex.Message)
                    End Try
                End If

                Dim strSaleStock As String
                strSaleStock = ""
                ' The stock sale price is copied from the lines only when config characters 97 and
                ' 46 are both 0.
                If CDbl(AlvetraClass.pCurrentConfig.Substring(97, 1)) = 0 AndAlso CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 0 Then
                    strSaleStock = " Sale = (b.Sale / COALESCE(c.VolValue,1)), SaleCurr = b.SaleCurr, "
                End If
                ' Line cost is converted from the line's volume unit to the stock unit: a cost of
                ' 120 for VolValue 12 with stock VolValue 1 gives 10. Missing volumes count as 1,
                ' a line VAT of 0 keeps the stock VAT, and offer lines (Offer = 1) are left out.
                .CommandText = "UPDATE Stock SET LastCost = ((b.Cost / COALESCE(c.VolValue,1)) * COALESCE(f.VolValue,1)), " & _
                                "LastCostCurr = b.CostCurr, Discount = b.Discount, CDiscount = b.CDiscount, " & _
                                "    Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & strSaleStock & " WSale = ((b.Sale / COALESCE(c.VolValue,1)) * COALESCE(f.VolValue,1)), WSaleCurr = b.SaleCurr " & _
                                "FROM Stock a INNER JOIN ComDetails b ON a.ProdNumber = b.ProdNumber " & _
                                "     LEFT OUTER JOIN WeightVol c ON COALESCE(b.VolNo,0) = COALESCE(c.VolNo,0) " & _
                                "     LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND b.Offer <> 1; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/8 " & ex.Message)
                End Try


                .CommandText = "UPDATE Stock SET WSale = ((((((b.Cost)/100*(100-b.Discount))+((((b.Cost)/100*(100-b.Discount))*30)/100))+((((b.Cost)/100*(100-b.Discount))+((((b.Cost)/100*(100-b.Discount))*30)/100))* @Travel/100) * 1.1) / COALESCE(c.VolValue,1)) * COALESCE(f.VolValue,1)), " & _
                "    WSaleCurr = b.CostCurr " & _
                "FROM Stock a INNER JOIN ComDetails b ON a.ProdNumber = b.ProdNumber " & _
                "     LEFT OUTER JOIN WeightVol c ON COALESCE(b.VolNo,0) = COALESCE(c.VolNo,0) " & _
                "     LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND b.Offer <> 1; "
                Try
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/9 " & ex.Message)
                End Try

                ' When config character 97 is 0 and character 46 is 1, the sale price is
                ' re-averaged as well and set to the invoice currency.
                If CDbl(AlvetraClass.pCurrentConfig.Substring(97, 1)) = 0 AndAlso CDbl(AlvetraClass.pCurrentConfig.Substring(46, 1)) = 1 Then
                    strSelectAvg = ", SaleCurr = @ComCurrency, Sale = (((((((a.Sale * e.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) + b.SumTotSale) / (COALESCE(d.QtyTot, 0)+ b.SumQty)) / b.ComLowRate) * COALESCE(f.VolValue,1)) "
                Else
                    strSelectAvg = ""
                End If
                ' Adds the edited lines back into the average cost, then divides by the invoice's
                ' ComLowRate, e.g. 8.75 × 80 + 360 over 104 gives 10.1923, and divided by rate 1.5
                ' gives about 6.795 in @ComCurrency. Rows whose total quantity would be zero are
                ' skipped.
                .CommandText = "UPDATE Stock SET AvgCostCurr = @ComCurrency, " & _
                                "    AvgCost = (((((((a.AvgCost * c.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) + b.SumTotCost) / (COALESCE(d.QtyTot, 0)+ b.SumQty)) / b.ComLowRate) * COALESCE(f.VolValue,1))  " & strSelectAvg & " " & _
                                "FROM Stock a INNER JOIN ViewAvgCost b ON a.ProdNumber = b.ProdNumber " & _
                                "     LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                                "     INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                                "     INNER JOIN Currencys e ON a.SaleCurr = e.CurrNo " & _
                                "     LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/10 " & ex.Message)
                End Try

                ' Quantities are added back only after the new average is computed, so that
                ' calculation read QtyTot before the "+" update.
                UpdateQtyExistInItems(txtComNo.Text, txtComYear.Text, "+")
                InsertQtyIntoItems(txtComNo.Text, txtComYear.Text, False)

                ' The temp lines are removed once saved, so the next edit on this station starts
                ' empty.
                .CommandText = "DELETE FROM ComDetailsTemp WHERE StationId = @StationId "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C2/17 " & ex.Message)
                End Try
                AlvetraClass.objConn.Close()
            End With
            cm1 = Nothing

            ' Item price ids are fixed only when config character 36 is 0.
            If CDbl(AlvetraClass.pCurrentConfig.Substring(36, 1)) = 0 Then
                AlvetraClass.FixItemsPriceId()
            End If

            ' Expenses, the journal entry and the log run after the connection is closed. They use
            ' the saved invoice number and year.
            SaveExpenses()

            SaveInvAsJournal(txtComNo.Text, txtComYear.Text, False)

            ' Single quotes are stripped from the supplier name before it goes into the log text.
            AlvetraClass.InsertLog(Me.Name, "Edit Purchase: " & txtComNo.Text & "/" & txtComYear.Text & " Date: " & _
                                    txtComDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboComCurrency.Text, False)

            PrgsBar.Visible = False

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"

            ShowPosition()
            DisableButtons()

            ' Resets the paid-invoice state, so the next Modify click starts the checks again.
            CountToModify = 0
            dblComTotalTTC = 0
        End If
    End Sub

End Class
