' Sets up and drives a sales listing form: the load handler reads single characters of
' pCurrentConfig and the pBelbeNor and pHideDiscount flags to hide or relabel filter and total
' controls, and binds the station and currency lists. Each filter checkbox enables its picker
' button. The picker shows SuppliersList modally and returns the chosen code and name through
' pStrCode and pStrName. btnViewDetails resets the search and top-N controls, then fills the main
' grid in summary or detail layout, fills the settlement grid, and enables printing and graphing
' based on the result. Typing in the grid is forwarded to txtSearch, whose TextChanged either
' moves the cursor to the first matching row or filters DV and recomputes totals.
Imports MultiLibrary.AlvetraClass

Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

    Private Sub ListofSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens at the top-left corner and adds its status item to the main menu's status
        ' strip; btnClose removes the item again.
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MSaleL})
        MainMenu.MSaleL.ForeColor = Color.Blue
        ' Totals start blank until a listing is produced.
        lblTotSalesTTC.Text = "" : lblTotSalesTHT.Text = "" : lblTotVAT.Text = "" : lblTotCollections.Text = "" : lblTotCost.Text = "" : lblTotProfit.Text = ""
        txtTopItems.Text = 0

        'Fill cboStations
        DT7.Clear()
        ' A failed station query is swallowed, so the combo is bound to whatever DT7 holds,
        ' possibly no rows.
        Try : DA7.Fill(DT7) : Catch ex As SqlClient.SqlException : End Try
        With Me.cboStation
            .DataSource = DT7
            .DisplayMember = "StationName"
            .ValueMember = "StationId"
        End With

        grdListSale.Location = New Point(1, 28)
        grdListSale.Size = New Point(685, 394)
        PanelForDetails.Visible = False

        ' Each check reads one character of pCurrentConfig and compares it as a number, so "0"
        ' hides the related filter group and any other digit leaves it as designed.
        If pCurrentConfig.Substring(83, 1) = 0 Then
            ckBxSalesman.Visible = False : btnSalesman.Visible = False : txtSalesman.Visible = False : txtSalesmanNo.Visible = False
        End If
        If pCurrentConfig.Substring(82, 1) = 0 Then
            ' Hiding the client filter also hides the creditors checkbox, whatever the character
            ' at index 51 says.
            ckBxCli.Visible = False : btnCli.Visible = False : txtCli.Visible = False : txtCliNo.Visible = False : ckBxCreditors.Visible = False
        End If
        If pCurrentConfig.Substring(51, 1) = 0 Then
            ckBxCreditors.Visible = False
        End If
        If pCurrentConfig.Substring(1, 1) = 0 Then
            ckBxWarehouse.Visible = False : btnWarehouse.Visible = False : txtWarehouse.Visible = False : txtWarehouseNo.Visible = False
        End If
        ' The currency combo and rate box are shown or hidden together, because the rate always
        ' belongs to the selected currency.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            cboCurr.Visible = False : txtRate.Visible = False
        Else
            cboCurr.Visible = True : txtRate.Visible = True
        End If

        ' Under this setting the same filter controls are relabelled rather than replaced, so the
        ' code behind them still uses the original names.
        If pCurrentConfig.Substring(104, 1) = 1 Then 'Medical
            ckBxSalesman.Text = "Doctor"
            ckBxTyp.Text = "Family"
            ckBxCount.Text = "Category"
            ckBxBrand.Text = "Group"
            ckItemsNotSold.Visible = False
            ckInvoicesCostsSales.Visible = False : nupCostSalePercent.Visible = False : GroupBoxSaleReturn.Visible = False
        End If

        FillCboCurrency(cboCurr, False)
        ' The default currency comes from the first row of pDTConfig; the rate line below then
        ' reads the last rate for that currency.
        cboCurr.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        ' The rate is shown with two to six decimals and group separators, so 1500.5 shows as
        ' "1,500.50" in an English culture and 0.0025 stays 0.0025.
        txtRate.Text = CDec(SelectLastRate(CInt(cboCurr.SelectedValue))).ToString("#,##0.00####")

        'Getting if we don't want the discount added in NewSale
        If pHideDiscount Then
            ' The settlement grid, its label and its print option are always shown or hidden as
            ' one unit.
            grdSettl.Visible = False : lblSettlement.Visible = False : ckBxPrintSettl.Visible = False
        Else
            grdSettl.Visible = True : lblSettlement.Visible = True : ckBxPrintSettl.Visible = True
        End If

        If pCurrentConfig.Substring(106, 1) = 1 Then
            lblTitle.Text = "Reports"
        End If
        ' Runs after the pHideDiscount block, so when this character is 1 it can hide the
        ' settlement controls even if pHideDiscount left them visible.
        If pCurrentConfig.Substring(105, 1) = 1 Then 'Getting if we want remove Graph object
            grdSettl.Visible = False : lblSettlement.Visible = False : ckBxPrintSettl.Visible = False
            GroupBoxSaleReturn.Visible = False : ckItemsNotSold.Visible = False
            lblTotSalesTTC.Visible = False : lblTotVAT.Visible = False : lblTotSalesTHT.Visible = False
            lblTotCollections.Visible = False : lblTotCost.Visible = False : lblTotProfit.Visible = False
            ckInvoicesCostsSales.Visible = False : nupCostSalePercent.Visible = False : ckBxCreditors.Visible = False
            btnGraph.Visible = False
            btnPrint.Visible = False
        End If

        ' Runs last, so its captions override the medical relabelling above, for example
        ' ckBxSalesman ends as "Doctor" either way.
        If pBelbeNor Then
            lblTitle.Text = "List of Transactions"
            lblSettlement.Visible = False : grdSettl.Visible = False : ckBxPrintSettl.Visible = False
            ckInvoicesCostsSales.Visible = False
            ckCost.Visible = False : ckProfit.Visible = False : ckSalesPer.Text = "Cost%"
            cboCurr.Visible = False : txtRate.Visible = False
            ckBxSalesman.Text = "Doctor"
            ckBxCli.Text = "Patient"
            rBtnSaleReturn.Text = "In/Out"
            rBtnSales.Text = "Out"
            rBtnReturns.Text = "In"
            ckItemsNotSold.Text = "Items Not Out"
            ckBxBrand.Text = "Manufacture"
        End If
        ' Set only after every step above has run.
        FormFinishLoad = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MSaleL)
        Me.Close()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Return Then
            grdListSale.Focus()
        End If
    End Sub

    Private Sub txtSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Leave
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' With no data loaded there is nothing to search or filter.
        If DT.Rows.Count = 0 Then Exit Sub

        ' Search mode only moves the cursor, while filter mode narrows the view and changes the
        ' totals.
        If RbtnSearch.Checked Then
            Dim Row As Integer = 0
            Try
                For i As Integer = 0 To grdListSale.RowCount - 1
                    ' Lowercasing both sides and appending "*" makes this a case-insensitive
                    ' prefix match, so typing "asp" stops on "Aspirin".
                    If grdListSale.Rows(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower + "*" Then
                        Row = i
                        Exit For
                    End If
                Next
            Catch ex As ArgumentException
            End Try

            grdListSale.Focus()
            ' If no description matches, Row is still 0 and the cursor goes to the first row.
            grdListSale.CurrentCell = grdListSale.Rows(Row).Cells("Description")
        ElseIf rBtnFilter.Checked Then
            ' Single quotes are doubled so the text stays inside the filter literal; typing O'B
            ' gives Description LIKE 'O''B%'. Any error from the expression is swallowed.
            Try : DV.RowFilter = "Description LIKE '" & txtSearch.Text.Replace("'", "''") & "%' " : Catch ex As Exception : End Try
            ' Totals are recalculated on every keystroke so they match the rows that are still
            ' visible.
            CalculateTotals(False, False, False, False)
        End If
    End Sub

    Private Sub grdListSale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdListSale.KeyPress
        ' Keys typed while the grid has focus are redirected into txtSearch, whose TextChanged
        ' then searches or filters.
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength

        If e.KeyChar = ChrW(Keys.Back) Then
            ' Backspace cannot be appended as text, so it is sent as a key to txtSearch, which now
            ' has focus, with the caret placed at the end.
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text += e.KeyChar
        End If

        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    Private Sub ckBxEmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxEmp.CheckedChanged
        ' Unchecking a filter clears its code and name; checking it opens the picker at once, so
        ' the filter gets a value straight away.
        If Not ckBxEmp.Checked Then
            btnEmp.Enabled = False : txtEmpNo.Text = "" : txtEmp.Text = ""
        Else
            btnEmp.Enabled = True
            btnEmp.PerformClick()
        End If
    End Sub
    Private Sub ckBxSalesman_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSalesman.CheckedChanged
        If Not ckBxSalesman.Checked Then
            btnSalesman.Enabled = False : txtSalesmanNo.Text = "" : txtSalesman.Text = ""
        Else
            btnSalesman.Enabled = True
            btnSalesman.PerformClick()
        End If
    End Sub

    Private Sub ckBxCli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxCli.CheckedChanged
        If Not ckBxCli.Checked Then
            btnCli.Enabled = False : txtCliNo.Text = "" : txtCli.Text = ""
        Else
            btnCli.Enabled = True
            btnCli.PerformClick()
        End If
    End Sub

    Private Sub ckBxTyp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
        If Not ckBxTyp.Checked Then
            btnTyp.Enabled = False : txtTypNo.Text = "" : txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            btnTyp.PerformClick()
        End If
    End Sub
    Private Sub ckBxSup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If Not ckBxSup.Checked Then
            btnSup.Enabled = False : txtSupNo.Text = "" : txtSup.Text = ""
        Else
            btnSup.Enabled = True
            btnSup.PerformClick()
        End If
    End Sub
    Private Sub ckBxCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxCount.CheckedChanged
        If Not ckBxCount.Checked Then
            btnCount.Enabled = False : txtCountNo.Text = "" : txtCount.Text = ""
        Else
            btnCount.Enabled = True
            btnCount.PerformClick()
        End If
    End Sub
    Private Sub ckBxBrand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxBrand.CheckedChanged
        If Not ckBxBrand.Checked Then
            btnBrand.Enabled = False : txtBrandNo.Text = "" : txtBrand.Text = ""
        Else
            btnBrand.Enabled = True
            btnBrand.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The station filter uses the bound combo directly, so no picker is opened.
    ''' </summary>
    Private Sub ckBxStation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxStation.CheckedChanged
        If Not ckBxStation.Checked Then
            cboStation.Enabled = False
        Else
            cboStation.Enabled = True
        End If
    End Sub

    Private Sub btnCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCli.Click
        ' pFormName tells SuppliersList which list to show. After the modal dialog, pStrCode and
        ' pStrName carry the choice, and an empty pStrCode keeps the previous selection.
        pFormName = "Clients"
        SuppliersList.ShowDialog(Me)
        ' Disposing the default instance means the next picker opens as a fresh form with its own
        ' pFormName.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCliNo.Text = pStrCode : txtCli.Text = pStrName
        End If
    End Sub

    Private Sub btnTyp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTyp.Click
        pFormName = "Type"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtTypNo.Text = pStrCode : txtTyp.Text = pStrName
        End If
    End Sub
    Private Sub btnSup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode : txtSup.Text = pStrName
        End If
    End Sub
    Private Sub btnCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCount.Click
        pFormName = "Countries"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCountNo.Text = pStrCode : txtCount.Text = pStrName
        End If
    End Sub
    Private Sub btnBrand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrand.Click
        pFormName = "Brands"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtBrandNo.Text = pStrCode : txtBrand.Text = pStrName
        End If
    End Sub

    Private Sub btnEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        pFormName = "Employees"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode : txtEmp.Text = pStrName
        End If
    End Sub

    Private Sub btnSalesman_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        pFormName = "SalesMen"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode : txtSalesman.Text = pStrName
        End If
    End Sub

    Private Sub RbtnSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnSummary.CheckedChanged
        ' Leaving summary mode re-enables every filter; with division checked it resets grouping
        ' to type over all items.
        If Not RbtnSummary.Checked Then
            ckBxBrand.Enabled = True : ckBxCli.Enabled = True : ckBxCount.Enabled = True : ckBxEmp.Enabled = True : ckBxStation.Enabled = True : ckBxSup.Enabled = True : ckBxTyp.Enabled = True
            If ckBxDivisionBy.Checked Then
                RBtnType.Checked = True : GroupBox2.Enabled = True : RbtnAll.Enabled = True : RbtnAll.Checked = True
            End If
        Else
            ckBxCli.Enabled = True : ckBxEmp.Enabled = True : ckBxStation.Enabled = True
            ' Summary mode disables and unchecks the brand, country, supplier and type filters,
            ' and unchecking runs their handlers, which clear the chosen codes.
            ckBxBrand.Enabled = False : ckBxBrand.Checked = False
            ckBxCount.Enabled = False : ckBxCount.Checked = False
            ckBxSup.Enabled = False : ckBxSup.Checked = False
            ckBxTyp.Enabled = False : ckBxTyp.Checked = False
            If ckBxDivisionBy.Checked Then
                RBtnType.Checked = True : GroupBox2.Enabled = False
            End If
            ckItemsNotSold.Checked = False
        End If
    End Sub

    Private Sub grdListSale_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListSale.CellDoubleClick
        ' Guards against double-clicks on an empty or unbuilt grid.
        If grdListSale.Rows.Count = 0 Then Exit Sub
        If grdListSale.Columns.Count = 0 Then Exit Sub

        ' The name of the first column shows which listing is loaded. Sale rows reopen the sale by
        ' date, bill number and year, while item rows open the stock card.
        If grdListSale.Columns(0).Name = "Sale Number" Then
            ' A Sale form that is showing a credit note is closed before FindSale is called.
            If Sale.blnIsCreditNote Then Sale.Close()
            With Sale
                .MdiParent = MainMenu : .Show()
                .FindSale(CDate(grdListSale.CurrentRow.Cells("Date and Time").Value), CInt(grdListSale.CurrentRow.Cells("BillNo").Value), CInt(grdListSale.CurrentRow.Cells("BillYear").Value))
                .Select()
            End With

        ElseIf grdListSale.Columns(0).Name = "Code" Then
            ' The stock card is opened only when its buttons show the captions &New and &Modify;
            ' otherwise the double-click does nothing.
            If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                Stock.MdiParent = MainMenu : Stock.Show() : Stock.Select()
                pProdNumber = grdListSale.CurrentRow.Cells("Code").Value
                Stock.FindStockItem(pProdNumber)
            End If
        End If
    End Sub

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ' Clearing the search and setting the top-N and percentage controls back to their full
        ' values means the new listing starts unfiltered.
        txtSearch.Text = ""
        txtTopItems.Text = "0" : nupTopPercent.Value = 100
        nupCumulativePer.Value = 100

        If RbtnSummary.Checked Then
            ' Summary and divided details use the full-height grid, 28 + 394 = 422; undivided
            ' details shift it to 81 with height 345 to make room for PanelForDetails.
            grdListSale.Location = New Point(1, 28)
            grdListSale.Size = New Point(685, 394)
            PanelForDetails.Visible = False
            FillListTitle()
        ElseIf RbtnDetails.Checked Then
            FillListDetails()
            If ckBxDivisionBy.Checked Then
                grdListSale.Location = New Point(1, 28)
                grdListSale.Size = New Point(685, 394)
                PanelForDetails.Visible = False
            Else
                grdListSale.Location = New Point(1, 81)
                grdListSale.Size = New Point(685, 345)
                PanelForDetails.Visible = True
            End If
            ' These detail options only appear after a details fill, so they are hidden here
            ' rather than at load.
            If pCurrentConfig.Substring(105, 1) = 1 Then 'Getting if we want remove Graph object
                ckQtyMin.Visible = False
                ckCost.Visible = False : ckProfit.Visible = False : ckSalesPer.Visible = False
                ckCumulativePer.Visible = False : nupCumulativePer.Visible = False
            End If
        End If

        'FillListSettl
        FillListSettl()

        ' Printing needs rows in either grid. The graph needs details mode divided by type, so for
        ' example a summary listing never enables it.
        If grdListSale.RowCount <> 0 Or grdSettl.RowCount <> 0 Then
            btnPrint.Enabled = True
            If ckBxDivisionBy.Checked And RBtnType.Checked Then
                If RbtnDetails.Checked Then btnGraph.Enabled = True Else btnGraph.Enabled = False
            Else
                btnGraph.Enabled = False
            End If
        Else
            btnPrint.Enabled = False : btnGraph.Enabled = False
        End If

        ' Repeats the load-time hiding, so a refill cannot bring these controls back when
        ' pBelbeNor is set.
        If pBelbeNor Then
            lblSettlement.Visible = False : grdSettl.Visible = False : ckBxPrintSettl.Visible = False
            ckInvoicesCostsSales.Visible = False
            ckCost.Visible = False : ckProfit.Visible = False : ckSalesPer.Text = "Cost%"
            cboCurr.Visible = False : txtRate.Visible = False
        End If
    End Sub

    Private Sub ckBxReqTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxReqTime.CheckedChanged
        ' The time range panel is editable only while the checkbox is ticked.
        If ckBxReqTime.Checked Then PanelTime.Enabled = True Else PanelTime.Enabled = False
    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        ' The current warehouse number is passed in pProdNumber before the picker opens.
        pFormName = "Warehouse" : pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWarehouseNo.Text = pStrCode : txtWarehouse.Text = pStrName
        End If
    End Sub

    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged
        If Not ckBxWarehouse.Checked Then
            btnWarehouse.Enabled = False : txtWarehouseNo.Text = "" : txtWarehouse.Text = ""
        Else
            btnWarehouse.Enabled = True
            btnWarehouse.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' GroupBox2 is enabled only when details are selected, matching the rule in
    ''' RbtnSummary_CheckedChanged.
    ''' </summary>
    Private Sub ckBxGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxDivisionBy.CheckedChanged
        If Not ckBxDivisionBy.Checked Then
            PanelGroup.Enabled = False
        Else
            PanelGroup.Enabled = True
            If RbtnDetails.Checked Then
                GroupBox2.Enabled = True
            Else
                GroupBox2.Enabled = False
            End If
        End If
    End Sub

End Class
