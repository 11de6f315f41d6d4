' Records a new supplier purchase from a two-state New/Save button. In New mode it clears this
' workstation's staging rows in ComDetailsTemp, resets the form and reserves the next purchase
' number. In Save mode it validates the form, then runs a chain of SQL statements on one open
' connection. The header goes into ComTitle, staged lines are copied to ComDetails, and price
' history, stock costs and prices and item quantities are updated from the new lines. Expenses,
' the journal entry and the log are written after the connection is closed.
Imports System.Data.SqlClient, System.IO, System.Data.OleDb
Imports MultiLibrary.AlvetraClass

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        ' The button's caption selects the mode: "&New" prepares a blank purchase and switches the
        ' caption to "&Save", so the next click runs the save branch.
        If btnNew.Text = "&New" Then
            txtComDate.Value = Now
            txtComYear.Text = Now.Year
            ' A provisional number from ComTitle for the current year; it is taken again at save
            ' time.
            txtComNo.Text = FillInvAutoNbr("ComTitle", "ComNo", "ComYear", Now.Year, objConn, "")
            Dim objCommand As New SqlCommand
            With objCommand
                .Connection = objConn
                ' ComDetailsTemp holds staged lines per workstation, keyed by PcName, so only this
                ' station's leftovers are cleared and other stations' drafts are untouched.
                .CommandText = "Delete FROM ComDetailsTemp WHERE StationId = @StationId; "
                .Parameters.AddWithValue("@StationId", PcName)
                ' The shared connection is opened only around this one statement and closed right
                ' after, since the save branch opens it again itself.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
                objConn.Close()
            End With

            txtReference.Text = ""
            txtSupName.Text = ""
            txtSupNoHiden.Text = ""
            nupGlobalDisc.Value = "0.00"
            txtTotal.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalWithVat.Text = "0"
            txtTotalTTC.Text = "0.00"
            txtTotalSale.Text = "0.00"
            txtTotOffers.Text = "0"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            txtQtyStock.Text = "0"
            txtShipping.Text = "0.00"
            txtTotInvoice.Text = "0.00"
            txtTravel.Text = "0.00"
            txtVAT.Text = "0.00"
            RbtnLocal.Checked = True
            rbtnSuppliers.Checked = True
            rBtnItems.Checked = True
            ImportedOrderNo = ""
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            DT1.Clear()
            DSVol = New DataSet
            ' The default currency comes from the first config row, and the rate field is filled
            ' with the last known rate for that currency.
            cboComCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            txtRate.Text = SelectLastRate(cboComCurrency.SelectedValue).ToString()
            cboPayType.SelectedIndex = 1
            cboComLimit.SelectedIndex = 0
            ' Reloads the now empty staging grid and adds one blank item row and one blank expense
            ' row. It then opens the supplier picker so the user starts by choosing a supplier.
            FillgrdComDetailsTemp()
            EnableButtons()
            AddGrdDataRowNew()
            DTExpDetails.Clear()
            AddNewGrdExpRow()
            btnSuppliersList.PerformClick()
        Else
            ' Dates on or before the lock date are rejected, so a purchase cannot be posted into a
            ' closed period.
            If txtComDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            ' The supplier id lives in a hidden field filled by the picker; empty or "0" means no
            ' supplier was chosen.
            If txtSupNoHiden.TextLength = 0 Or txtSupNoHiden.Text = "0" Then
                MessageBox.Show(" Please Enter Supplier Name ", "Attention")
                btnSuppliersList.PerformClick()
                Exit Sub
            End If
            If txtReference.Text = vbNullString Then
                MessageBox.Show(" Please Enter Reference ", "Attention")
                txtReference.Focus()
                Exit Sub
            End If
            Dim ExpNb As Integer = 0
            ' Counts expense rows with an account chosen. A purchase made only of expenses may be
            ' saved without items; otherwise at least one item and a non-zero quantity are
            ' required.
            For i = 0 To grdExpDetails.RowCount - 1
                If grdExpDetails.Rows(i).Cells("AccId").Value > 0 Then ExpNb += 1
            Next
            If ExpNb = 0 Then
                If (txtTotQty.Text = 0 Or txtTotItems.Text = 0) Then
                    MessageBox.Show(" You should add items before saving purchase ", "Attention")
                    Exit Sub
                End If
            End If
            ' ValidateControls returning True aborts the save.
            If ValidateControls(False) = True Then
                Exit Sub
            End If

            If CheckForItemsNotPurchased() = False Then Exit Sub

            ' A local purchase carries no import costs, so the invoice, shipping, travel and VAT
            ' expense fields are forced to 0 before they are saved.
            If RbtnLocal.Checked = True Then
                txtTotInvoice.Text = 0
                txtShipping.Text = 0
                txtTravel.Text = 0
                txtVAT.Text = 0
            End If


            ' Commits any cell still being edited so its value is not lost before saving.
            grdItemDetails.EndEdit()

            Dim Travel As Double

            ' Eight steps for the progress bar, advanced once per successful statement; the
            ' optional steps can leave it short of full before it is hidden.
            PrgsBar.Minimum = 1
            PrgsBar.Maximum = 8
            PrgsBar.Value = 1
            PrgsBar.Step = 1
            PrgsBar.Visible = True

            ' Travel is the travel cost as a percentage of the invoice total; e.g. travel 50 on an
            ' invoice of 1000 gives 5. A zero invoice gives 0 instead of dividing by zero.
            If txtTotInvoice.Text <> 0 Then
                Travel = ((txtTravel.Text * 100) / txtTotInvoice.Text)
            Else
                Travel = 0
            End If

            ' Renumbers from the chosen purchase date's year, so the number reflects ComTitle as
            ' it is at save time rather than when New was pressed.
            txtComNo.Text = FillInvAutoNbr("ComTitle", "ComNo", "ComYear", txtComDate.Value.Year, objConn, "")

            Dim objCom As New SqlCommand

            With objCom
                .Connection = objConn
                ' 600 seconds, because the stock update statements below join whole tables.
                .CommandTimeout = 600

                objConn.Open()

                ' This single parameter set stays on objCom and is shared by every statement
                ' below; each CommandText simply uses the names it needs.
                With .Parameters
                    .AddWithValue("@ComNo", txtComNo.Text)
                    .AddWithValue("@ComYear", txtComYear.Text)
                    .AddWithValue("@ComDate", txtComDate.Value)
                    .AddWithValue("@SupNo", txtSupNoHiden.Text)
                    .AddWithValue("@ComRef", txtReference.Text)
                    .AddWithValue("@ComLowRate", CDec(txtRate.Text))
                    .AddWithValue("@ComCurrency", cboComCurrency.SelectedItem("CurrNo"))
                    .AddWithValue("@ComPay", cboPayType.SelectedItem("PayNo"))
                    .AddWithValue("@ComLimit", cboComLimit.SelectedItem("LimitNo"))
                    .AddWithValue("@ComTotal", CDec(txtTotal.Text))
                    .AddWithValue("@ComTotalVat", CDec(txtTotalVAT.Text))
                    .AddWithValue("@ComTotalTtc", CDec(txtTotalTTC.Text))
                    .AddWithValue("@ComTotalWithVat", CDec(txtTotalWithVat.Text))
                    .AddWithValue("@ComGlobalDisc", nupGlobalDisc.Value.ToString)
                    .AddWithValue("@ComExpTotInv", CDec(txtTotInvoice.Text))
                    .AddWithValue("@ComExpShipping", CDec(txtShipping.Text))
                    .AddWithValue("@ComExpTravel", CDec(txtTravel.Text))
                    .AddWithValue("@ComExpVat", CDec(txtVAT.Text))
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@ComTotalSale", CDec(txtTotalSale.Text))
                    .AddWithValue("@Travel", Travel)
                    ' ComType is 0 for a local purchase and 1 otherwise.
                    If RbtnLocal.Checked = True Then
                        .AddWithValue("@ComType", 0)
                    Else
                        .AddWithValue("@ComType", 1)
                    End If
                    .AddWithValue("@StationId", PcName)
                    .AddWithValue("@Year", Now.Year)
                End With


                .CommandText = "INSERT INTO ComTitle " & _
                "(ComNo, ComYear, ComDate, SupNo, ComRef, ComCurrency, ComLowRate, ComPay, ComLimit, ComTotal, ComTotalVat, " & _
                "        ComTotalTtc, ComTotalWithVat, ComGlobalDisc, ComType, ComExpTotInv, ComExpShipping, ComExpTravel, ComExpVat, EmpNo, ComTotalSale) VALUES " & _
                "(@ComNo, @ComYear, @ComDate, @SupNo, @ComRef, @ComCurrency, @ComLowRate, @ComPay, @ComLimit, @ComTotal, @ComTotalVat,   " & _
                "@ComTotalTtc, @ComTotalWithVat, @ComGlobalDisc, @ComType, @ComExpTotInv, @ComExpShipping, @ComExpTravel, @ComExpVat, @EmpNo, @ComTotalSale); "
                ' A failing step shows its error code, and the remaining steps still run, but for
                ' the title: without it nothing else runs.
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    ' On a header failure the form stays in Save mode, so the user can correct the
                    ' problem and click again.
                    MessageBox.Show("Error C1/1 " & ex.Message)
                    objConn.Close()
                    PrgsBar.Visible = False
                    Exit Sub
                End Try


                ' Stamps the staged lines with the final number and year so the copy below carries
                ' them into ComDetails.
                .CommandText = "UPDATE ComDetailsTemp " & _
                "SET ComNo = @ComNo, ComYear = @ComYear WHERE StationId = @StationId ; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/2 " & ex.Message)
                End Try

                ' ExpDate is rebuilt as month/01/year text, so every expiry is stored as the first
                ' day of its month; e.g. an expiry on the 17th becomes the 1st. A missing VolNo
                ' becomes 0.
                .CommandText = "INSERT INTO ComDetails " & _
                "      (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, ProdNote) " & _
                "SELECT ComNo, ComYear, ProdNumber, Quantity, Offer, LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate , Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, COALESCE(VolNo,0) AS VolNo, ProdNote FROM ComDetailsTemp WHERE StationId = @StationId;"
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/3 " & ex.Message)
                End Try

                ' With this setting the sale price of each new line is made equal to its cost.
                If pBelbeNor = True Then
                    .CommandText = "UPDATE ComDetails SET Sale = Cost, SaleCurr = CostCurr WHERE ComNo = @ComNo AND ComYear = @ComYear "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/3.11 " & ex.Message)
                    End Try
                End If

                ' Writes price history of type 1 from the saved lines, skipping free-offer lines
                ' (Offer = 1); DISTINCT collapses identical lines of the same product.
                .CommandText = "INSERT INTO PriceHistory " & _
                "      (ProdNumber, Type, InvNo, InvYear, Date, Cost, CostCurr, Price, PriceCurr, Vat) " & _
                "SELECT DISTINCT ProdNumber, 1 AS Type, ComNo, ComYear, @ComDate AS 'Date', Cost, CostCurr, Sale, SaleCurr, Vat " & _
                "FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear AND Offer <> 1 "

                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/3.1 " & ex.Message)
                End Try


                'update items last cost and last cost curr

                Dim CConfig As String = ""
                ' Sale is copied to stock only when config positions 97 and 46 are both 0; when
                ' position 46 is 1 the averaged sale below is used instead.
                If pCurrentConfig.Substring(97, 1) = 0 AndAlso pCurrentConfig.Substring(46, 1) = 0 Then
                    CConfig = " Sale = ((b.Sale / COALESCE(c.VolValue,1))*COALESCE(d.VolValue,1)), SaleCurr = b.SaleCurr, "
                End If

                ' Costs are rescaled from the purchased unit's volume to the stock unit's volume,
                ' with a missing volume counting as 1; e.g. cost 12 for a unit of volume 6 stored
                ' as volume 1 gives 2. A line VAT of 0 keeps the stock's current VAT.
                .CommandText = "UPDATE Stock SET LastCost = ((b.Cost / COALESCE(c.VolValue,1)) * COALESCE(d.VolValue,1)), LastCostCurr = b.CostCurr, Discount = b.Discount, CDiscount = b.CDiscount,     " & _
                "Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & CConfig & " WSale = ((b.Sale / COALESCE(c.VolValue,1)) * COALESCE(d.VolValue,1)), WSaleCurr = b.SaleCurr " & _
                "FROM Stock a INNER JOIN ComDetails b ON a.ProdNumber = b.ProdNumber      LEFT OUTER JOIN WeightVol c ON COALESCE(b.VolNo,0) = COALESCE(c.VolNo,0)      LEFT OUTER JOIN WeightVol d ON COALESCE(a.WtVolNo,0) = COALESCE(d.VolNo,0) " & _
                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND b.Offer <> 1; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/4 " & ex.Message)
                End Try

                .CommandText = "UPDATE Stock SET WSale = ((((((b.Cost)/100*(100-b.Discount))+((((b.Cost)/100*(100-b.Discount))*30)/100))+((((b.Cost)/100*(100-b.Discount))+((((b.Cost)/100*(100-b.Discount))*30)/100))* @Travel/100) * 1.1) / COALESCE(c.VolValue,1)) * COALESCE(f.VolValue,1)), " & _
                "    WSaleCurr = b.CostCurr FROM Stock a INNER JOIN ComDetails b ON a.ProdNumber = b.ProdNumber      LEFT OUTER JOIN WeightVol c ON COALESCE(b.VolNo,0) = COALESCE(c.VolNo,0)      LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND b.Offer <> 1; "
                Try
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/5.2 " & ex.Message)
                End Try

                Dim CurrencyCode As String = ""
                If pCurrentConfig.Substring(97, 1) = 0 AndAlso pCurrentConfig.Substring(46, 1) = 1 Then
                    CurrencyCode = ", SaleCurr = @ComCurrency, Sale = (((((((a.Sale * e.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) + b.SumTotSale) / (COALESCE(d.QtyTot, 0)+ b.SumQty)) / b.ComLowRate) * COALESCE(f.VolValue,1)) "
                End If

                ' A weighted average in the purchase currency: old average cost times its currency
                ' rate times existing quantity, plus the purchase's total cost, divided by the
                ' combined quantity and by the purchase rate. E.g. old average 10 at rate 1 on 20
                ' units, plus 300 for 10 units, at rate 1, gives 500 / 30 = 16.67. Rows whose
                ' combined quantity is 0 are skipped to avoid dividing by zero.
                .CommandText = "UPDATE Stock SET AvgCostCurr = @ComCurrency,     AvgCost = (((((((a.AvgCost * c.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) + b.SumTotCost) / (COALESCE(d.QtyTot, 0)+ b.SumQty)) / b.ComLowRate) * COALESCE(f.VolValue,1))  " & CurrencyCode & " " & _
                "FROM Stock a INNER JOIN ViewAvgCost b ON a.ProdNumber = b.ProdNumber      LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0)      INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo      INNER JOIN Currencys e ON a.SaleCurr = e.CurrNo      LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "

                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/6 " & ex.Message)
                End Try

                '..:: Update Qty Exist in Items Table
                UpdateQtyExistInItems(txtComNo.Text, txtComYear.Text, "+")

                ' Delete Qty zero from Items after receiving order
                If pCurrentConfig.Substring(36, 1) = 1 And pCurrentConfig.Substring(56, 1) = 0 Then
                    ' Runs only when config position 36 is 1 and position 56 is 0.
                    DeleteQtyZeroFromItems(txtComNo.Text, txtComYear.Text)
                End If

                '..:: Insert ProdNumber & Flag name in Items if Doesn't exist
                InsertQtyIntoItems(txtComNo.Text, txtComYear.Text, False)

                ' The staged lines are cleared only after they have been copied, so the temp table
                ' is empty for this station's next purchase.
                .CommandText = "Delete FROM ComDetailsTemp WHERE StationId = @StationId; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/12 " & ex.Message)
                End Try
                ' PriceNew can only rise here: a row is written only when its rounded Sale exceeds
                ' the current PriceNew, with a missing value counting as 0.
                If pCurrentConfig.Substring(47, 1) = 1 Then
                    Dim Linking As String = ""
                    If pCurrentConfig.Substring(36, 1) = 0 Then
                        ' When position 36 is 0 the source is grouped to one row per purchase,
                        ' product, expiry, warehouse, size and colour, with quantities summed and
                        ' Sale set to 0.
                        Linking = "(SELECT ComNo, ComYear, ProdNumber, SUM(SumQuantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, 0 AS Sale " & _
                            " FROM ViewSumQtyComD  GROUP BY ComNo, ComYear, ProdNumber, ExpDate, WareNo, Siz, Col) "
                    Else
                        Linking = "ViewSumQtyComD"
                    End If
                    .CommandText = "UPDATE Items SET PriceNew = CONVERT(numeric(18,2), a.Sale) " & _
                    "FROM " & Linking & " a RIGHT OUTER JOIN Items b ON ProdNumber = IteNo " & _
                    "WHERE Convert(numeric(18, 2), a.Sale) > COALESCE(b.PriceNew, 0) AND ComNo = @ComNo AND ComYear = @ComYear "

                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/14 " & ex.Message)
                    End Try
                End If
                PrgsBar.Visible = False
                objConn.Close()
            End With
            ' These follow-up writes run after the connection is closed; they take the purchase
            ' number and year that were just saved.
            If pCurrentConfig.Substring(36, 1) = 0 Then FixItemsPriceId()
            SaveExpenses()
            SaveInvAsJournal(txtComNo.Text, txtComYear.Text, False)
            ' Single quotes are stripped from the supplier name before it goes into the log text.
            InsertLog(Me.Name, "New Purchase: " & txtComNo.Text & "/" & txtComYear.Text & " Date: " & txtComDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboComCurrency.Text, False)
            btnNew.Image = My.Resources.NewFile
            btnNew.Text = "&New"
            btnClose.Text = "&Close"
            btnModify.Enabled = True
            ' Appends the new number and year to the navigation table and moves to the last row,
            ' so the form shows the purchase just saved.
            Dim row As DataRow = DTNoYear.NewRow
            row(0) = txtComNo.Text
            row(1) = txtComYear.Text
            DTNoYear.Rows.Add(row)
            objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
            ShowPosition()
            DisableButtons()
        End If
    End Sub

End Class
