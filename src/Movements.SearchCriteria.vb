' Sets up and drives the search side of the stock-movements form. Two loaders fill the station and
' warehouse combo boxes from SQL Server through the shared connection objConn. A set of criteria
' check boxes each enable a picker button. Each picker opens a shared list dialog, exchanging
' codes and names through global variables (pFormName and pProdNumber in, pStrCode and pStrName or
' pProdName out). The view button validates the transaction-type choices and fills the grid in
' summary or detail layout. In detail layout, the search box filters the shared DataView DV and
' recolours rows, and a double-click opens the matching document form.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

    Private Sub FillCboStation()

        ' Builds one station list from four detail tables. For RetDetails, DesDetails and
        ' BillDetails, the last 6, 11 and 4 characters of StationId are cut off before merging.
        ' For example, a 10-character RetDetails id yields its first 4 characters. The final
        ' DISTINCT merges ids that appear in several tables. Each id in those three tables must be
        ' at least as long as the amount cut, since SUBSTRING rejects a negative length.
        Dim stationsQuery As String = "WITH ViewStations AS ( " & _
            "SELECT DISTINCT StationId FROM ComDetails " & _
            "UNION ALL " & _
            "SELECT DISTINCT SUBSTRING(StationId, 1, LEN(StationId)-6) AS StationId FROM RetDetails " & _
            "UNION ALL " & _
            "SELECT DISTINCT SUBSTRING(StationId, 1, LEN(StationId)-11) AS StationId FROM DesDetails " & _
            "UNION ALL " & _
            "SELECT DISTINCT SUBSTRING(StationId, 1, LEN(StationId)-4) AS StationId FROM BillDetails) " & _
            "SELECT DISTINCT StationId AS StationName, StationId FROM ViewStations "

        ' Unlike FillCboWare, this Fill has no Try, so a query error propagates to the caller.
        Dim CboStationsSDA As New SqlDataAdapter(stationsQuery, objConn)
        Dim stationsDB As New DataTable

        CboStationsSDA.Fill(stationsDB)

        With cboStation
            ' Display text and value are the same column, so the selected value is the station id
            ' itself.
            .DataSource = stationsDB
            .DisplayMember = "StationName"
            .ValueMember = "StationId"
        End With

    End Sub

    Private Sub FillCboWare()

        ' A fixed row with WareNo 0 is added as the "All Warehouses" choice. ORDER BY sorts the
        ' whole union, so that row comes first only while no warehouse number is below 0.
        Dim CboWareSDA As New SqlDataAdapter("SELECT 0 AS WareNo, 'All Warehouses' AS WareName UNION ALL SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo", objConn)
        Dim CboWareDB As New DataTable

        Try
            ' On failure the error is shown and the combo is still bound, to an empty table with
            ' no choices.
            CboWareSDA.Fill(CboWareDB)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        With cboWarehouse
            .DataSource = CboWareDB
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ' At least one transaction-type box must be ticked; otherwise the fill is refused with a
        ' message.
        Dim blnStatus As Boolean
        blnStatus = False
        'check stock status
        If ckBxPurchases.Checked = True Then
            blnStatus = True
        End If
        If ckBxReturns.Checked = True Then
            blnStatus = True
        End If
        If ckBxSales.Checked = True Then
            blnStatus = True
        End If
        If ckBxDestructions.Checked = True Then
            blnStatus = True
        End If
        If ckBxProforma.Checked = True Then
            blnStatus = True
        End If
        If ckBxTransfers.Checked = True Then
            blnStatus = True
        End If

        If blnStatus = False Then
            MsgBox("You should select at least one of the options!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
            Exit Sub
        End If
        ' setMyCursor is called with True before the fill and False after it, so the grid loads
        ' between the two calls.
        setMyCursor(Me, True)

        If RbtnSummary.Checked = True Then

            ' The text search filters the detail grid only, so its controls are hidden in summary
            ' mode and shown after a detail fill.
            txtSearch.Visible = False
            lblSearch.Visible = False
            btnViewAll.Visible = False
            ' In summary mode the grouping box picks between two list builders.
            If ckBxGroup.Checked = True Then
                FillListGroupByTitle()
            Else
                FillListTitle()
            End If

        ElseIf RbtnDetails.Checked = True Then

            FillListDetails()
            txtSearch.Visible = True
            lblSearch.Visible = True
            btnViewAll.Visible = True

        End If

        setMyCursor(Me, False)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Removes this form's entry (MainMenu.MMov) from the main menu status strip before
        ' closing.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MMov)
        Me.Close()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        'if form is loading then exit
        If FormFinishLoad = False Then
            ' Setting txtSearch during form load would otherwise filter and recolour a grid that
            ' is not ready.
            Exit Sub
        End If
        ' Forcing detail mode also fires RbtnSummary_CheckedChanged, which re-enables the detail
        ' criteria boxes.
        RbtnDetails.Checked = True
        Try
            ' Matches descriptions that start with the typed text. Single quotes are doubled so
            ' they stay inside the literal: typing O'Neil gives Description LIKE 'O''Neil*'. If
            ' DataView rejects the expression, the handler returns and the previous filter and
            ' colours remain.
            DV.RowFilter = "Description LIKE '" & txtSearch.Text.Replace("'", "''") & "*'"
        Catch ex As Exception
            Exit Sub
        End Try
        ' Quantities are recalculated for the rows the new filter leaves visible.
        CalculateItemQty()
        'color rows by transaction type
        If RBtnInventory.Checked = False Then

            ' Colours are set on the grid's current rows, so they are applied again after every
            ' filter change. Rows whose Transaction matches none of the listed values keep their
            ' existing colour.
            With grdListMove

                For I As Integer = 0 To .RowCount - 1
                    ' Equality with "Offer" here is exact, whereas the double-click handler
                    ' accepts any value starting with "Offer".
                    If .Item("Transaction", I).Value = "Sale" Or .Item("Transaction", I).Value = "Transaction" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Red
                    ElseIf .Item("Transaction", I).Value = "Purchase" Or .Item("Transaction", I).Value = "Offer" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf .Item("Transaction", I).Value = "Return" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.DarkGreen
                    ElseIf .Item("Transaction", I).Value = "Proforma" Or .Item("Transaction", I).Value = "Prescription" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Brown
                    ElseIf .Item("Transaction", I).Value = "Destruction" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Violet
                    ElseIf .Item("Transaction", I).Value = "Transfer" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.OrangeRed
                    End If

                Next
            End With

        End If

    End Sub

    Private Sub btnViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAll.Click

        ' Clearing the box fires txtSearch_TextChanged, which sets the filter to Description LIKE
        ' '*' and recolours the rows.
        txtSearch.Text = ""
        ' Recalculates the item quantities once more after the filter has been reset.
        CalculateItemQty()

    End Sub

#Region " select searching Criteria "

    ''' <summary>
    ''' Every criteria box below follows one pattern. Unchecking disables its picker and clears both
    ''' the code and name boxes, so an unticked criterion leaves no stale code behind. Checking
    ''' enables the picker and opens it at once.
    ''' </summary>
    Private Sub ckBxEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxEmp.CheckedChanged

        If ckBxEmp.Checked = False Then
            btnEmp.Enabled = False
            txtEmpNo.Text = ""
            txtEmp.Text = ""
        Else
            ' The button is enabled before PerformClick, because PerformClick raises Click only on
            ' a button that can be selected.
            btnEmp.Enabled = True
            btnEmp.PerformClick()
        End If

    End Sub

    Private Sub ckBxTyp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged

        If ckBxTyp.Checked = False Then
            btnTyp.Enabled = False
            txtTypNo.Text = ""
            txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            btnTyp.PerformClick()
        End If

    End Sub

    Private Sub ckBxSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged

        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            ' The supplier box also controls the dependent ckBxSupplierPurchase, which is unticked
            ' when the supplier criterion goes away.
            ckBxSupplierPurchase.Enabled = False
            ckBxSupplierPurchase.Checked = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            ckBxSupplierPurchase.Enabled = True
            btnSup.PerformClick()
        End If

    End Sub

    Private Sub ckSalesman_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSalesman.CheckedChanged

        If ckSalesman.Checked = False Then
            btnSalesman.Enabled = False
            txtSalesmanNo.Text = ""
            txtSalesmanName.Text = ""
        Else
            btnSalesman.Enabled = True
            btnSalesman.PerformClick()
        End If

    End Sub

    Private Sub ckBxItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxItem.CheckedChanged

        If ckBxItem.Checked = False Then
            btnItem.Enabled = False
            txtItemNo.Text = ""
            txtItem.Text = ""
        Else
            btnItem.Enabled = True
            btnItem.PerformClick()
        End If

    End Sub

    Private Sub ckBxForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxForm.CheckedChanged

        If ckBxForm.Checked = False Then
            btnForm.Enabled = False
            txtFormNo.Text = ""
            txtForm.Text = ""
        Else
            btnForm.Enabled = True
            btnForm.PerformClick()
        End If

    End Sub

    Private Sub ckBxWtVol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWtVol.CheckedChanged

        If ckBxWtVol.Checked = False Then
            btnWtVol.Enabled = False
            txtWtVolNo.Text = ""
            txtWtVol.Text = ""
        Else
            btnWtVol.Enabled = True
            btnWtVol.PerformClick()
        End If

    End Sub

    Private Sub ckBxGeneric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxGeneric.CheckedChanged

        If ckBxGeneric.Checked = False Then
            btnGeneric.Enabled = False
            txtGenericNo.Text = ""
            txtGeneric.Text = ""
        Else
            btnGeneric.Enabled = True
            btnGeneric.PerformClick()
        End If

    End Sub

    Private Sub ckBxFamily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxFamily.CheckedChanged

        If ckBxFamily.Checked = False Then
            btnFamily.Enabled = False
            txtFamilyNo.Text = ""
            txtFamily.Text = ""
        Else
            btnFamily.Enabled = True
            btnFamily.PerformClick()
        End If

    End Sub

    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged

        If ckBxWarehouse.Checked = False Then
            btnWarehouse.Enabled = False
            txtWarehouseNo.Text = ""
            txtWarehouse.Text = ""
        Else
            btnWarehouse.Enabled = True
            btnWarehouse.PerformClick()
        End If

    End Sub

    Private Sub ckBxCount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxCount.CheckedChanged

        If ckBxCount.Checked = False Then
            btnCount.Enabled = False
            txtCountNo.Text = ""
            txtCount.Text = ""
        Else
            btnCount.Enabled = True
            btnCount.PerformClick()
        End If

    End Sub

    Private Sub ckBxBrand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxBrand.CheckedChanged

        If ckBxBrand.Checked = False Then
            btnBrand.Enabled = False
            txtBrandNo.Text = ""
            txtBrand.Text = ""
        Else
            btnBrand.Enabled = True
            btnBrand.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' The station criterion uses the combo box directly; unchecking disables it but keeps its
    ''' selection.
    ''' </summary>
    Private Sub ckBxStation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxStation.CheckedChanged

        If ckBxStation.Checked = False Then
            cboStation.Enabled = False
        Else
            cboStation.Enabled = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Every picker uses the same protocol. pFormName selects the list, and pProdNumber passes the
    ''' current code. After the modal dialog closes, pStrCode and pStrName carry the choice.
    ''' Disposing the default instance makes the next access create a fresh dialog.
    ''' </summary>
    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyp.Click

        pFormName = "Type"
        pProdNumber = txtTypNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' An empty pStrCode leaves both text boxes as they were, so an earlier choice is kept.
        If pStrCode <> "" Then
            txtTypNo.Text = pStrCode
            txtTyp.Text = pStrName
        End If

    End Sub

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click

        pFormName = "Suppliers"
        pProdNumber = txtSupNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If

    End Sub

    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click

        pFormName = "SalesMen"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
        End If

    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount.Click

        pFormName = "Countries"
        pProdNumber = txtCountNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtCountNo.Text = pStrCode
            txtCount.Text = pStrName
        End If
    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrand.Click

        pFormName = "Brands"
        pProdNumber = txtBrandNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtBrandNo.Text = pStrCode
            txtBrand.Text = pStrName
        End If

    End Sub

    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click

        pFormName = "Employees"
        pProdNumber = txtEmpNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmp.Text = pStrName
        End If

    End Sub

    ''' <summary>
    ''' The item picker uses StockList. pProdNumber carries the code both in and out, and the name
    ''' comes back in pProdName.
    ''' </summary>
    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click

        pProdNumber = txtItemNo.Text
        StockList.ShowDialog(Me)
        StockList.Dispose()

        ' Because pProdNumber is preloaded with the current code, it stays non-empty whenever that
        ' code was non-empty and the dialog leaves it unchanged.
        If pProdNumber <> "" Then
            txtItem.Text = pProdName
            txtItemNo.Text = pProdNumber
        End If

    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click

        pFormName = "Form"
        pProdNumber = txtFormNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtFormNo.Text = pStrCode
            txtForm.Text = pStrName
        End If

    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWtVol.Click

        pFormName = "WeightVol"
        pProdNumber = txtWtVolNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtWtVolNo.Text = pStrCode
            txtWtVol.Text = pStrName
        End If

    End Sub

    Private Sub btnGeneric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneric.Click

        ' The character at index 65 of pCurrentConfig decides which list these controls select
        ' from. A value of 1 gives Generic; anything else gives Sizes.
        If pCurrentConfig.Substring(65, 1) = 1 Then
            pFormName = "Generic"
        Else
            pFormName = "Sizes"
        End If
        pProdNumber = txtGenericNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtGenericNo.Text = pStrCode
            txtGeneric.Text = pStrName
        End If

    End Sub

    Private Sub btnFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamily.Click

        ' The same configuration character as in btnGeneric_Click chooses between Family and
        ' Colors.
        If pCurrentConfig.Substring(65, 1) = 1 Then
            pFormName = "Family"
        Else
            pFormName = "Colors"
        End If
        pProdNumber = txtFamilyNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtFamilyNo.Text = pStrCode
            txtFamily.Text = pStrName
        End If

    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click

        pFormName = "Warehouse"
        pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtWarehouseNo.Text = pStrCode
            txtWarehouse.Text = pStrName
        End If

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so one switch runs it twice, once for the button losing its
    ''' check and once for the one gaining it. Both runs read only RbtnSummary, so they apply the
    ''' same settings.
    ''' </summary>
    Private Sub RbtnSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDetails.CheckedChanged, RbtnSummary.CheckedChanged

        If RbtnSummary.Checked = False Then
            ckBxItem.Enabled = True
            ckBxTyp.Enabled = True
            ckBxCount.Enabled = True
            ckBxBrand.Enabled = True
            ckBxForm.Enabled = True
            ckBxWtVol.Enabled = True
            ckBxGeneric.Enabled = True
            ckBxFamily.Enabled = True
            ckBxWarehouse.Enabled = True
            ' The station criterion is re-enabled in detail mode only when RBtnOffers is not
            ' selected.
            If RBtnOffers.Checked = False Then
                ckBxStation.Enabled = True
            End If

            ' Grouping applies to the summary only, so it is cleared in detail mode, and the
            ' salesman criterion is cleared and disabled.
            ckBxGroup.Checked = False
            ckBoxWithoutZone.Enabled = True
            cboVat.Enabled = True
            ckSalesman.Checked = False
            ckSalesman.Enabled = False
        Else
            ' Grouped summaries cannot take the supplier, employee, salesman, station or zone
            ' criteria, or a warehouse choice. Ungrouped summaries re-enable the first three.
            If ckBxGroup.Checked = True Then
                'disable supplier, employee, station and salesperson
                ckBxEmp.Enabled = False
                ckBxSup.Enabled = False
                ckSalesman.Checked = False
                ckSalesman.Enabled = False
                ckBxStation.Enabled = False
                ckBoxWithoutZone.Enabled = False
                cboWarehouse.Enabled = False
            Else
                ckBxEmp.Enabled = True
                ckBxSup.Enabled = True
                ckSalesman.Enabled = True
            End If

            ' Unchecking each item-attribute box fires its own CheckedChanged handler, which
            ' disables its picker and clears its code and name. Summary mode therefore never
            ' carries leftover item filters.
            ckBxItem.Enabled = False
            ckBxItem.Checked = False
            ckBxTyp.Enabled = False
            ckBxTyp.Checked = False
            ckBxCount.Enabled = False
            ckBxCount.Checked = False
            ckBxBrand.Enabled = False
            ckBxBrand.Checked = False
            ckBxForm.Enabled = False
            ckBxForm.Checked = False
            ckBxWtVol.Enabled = False
            ckBxWtVol.Checked = False
            ckBxGeneric.Enabled = False
            ckBxGeneric.Checked = False
            ckBxFamily.Enabled = False
            ckBxFamily.Checked = False
            ckBxWarehouse.Enabled = False
            ckBxWarehouse.Checked = False
            ckBxStation.Checked = False
            ckBxStation.Enabled = False
            ckBoxWithoutZone.Checked = False
            ckBoxWithoutZone.Enabled = False
            cboWarehouse.Enabled = False
            cboVat.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The column layout shows which kind of list is displayed. Number in column 1 or Date in
    ''' column 0 marks transaction rows, which open the source document. Description in column 2
    ''' marks item rows, which open the stock card.
    ''' </summary>
    Private Sub grdListSale_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListMove.CellDoubleClick

        If grdListMove.Rows.Count <> 0 And (grdListMove.Columns(1).Name = "Number" Or grdListMove.Columns(0).Name = "Date") Then

            If grdListMove.CurrentRow.Cells("Transaction").Value = "Sale" Or grdListMove.CurrentRow.Cells("Transaction").Value = "Transaction" Then

                ' A Sale form currently in credit-note mode is closed first, so Show brings up a
                ' sale form instead.
                If Sale.blnIsCreditNote = True Then Sale.Close()
                With Sale
                    .MdiParent = MainMenu
                    .Show()
                    ' Sales are located by date, invoice number and invoice year; the other
                    ' document forms below use invoice number and year only.
                    .FindSale(grdListMove.CurrentRow.Cells("Date").Value, grdListMove.CurrentRow.Cells("InvNo").Value, grdListMove.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ElseIf grdListMove.CurrentRow.Cells("Transaction").Value = "Purchase" Or grdListMove.CurrentRow.Cells("Transaction").Value.ToString.StartsWith("Offer") Then
                With Purchase
                    .MdiParent = MainMenu
                    .Show()
                    .FindPurchase(grdListMove.CurrentRow.Cells("InvNo").Value, grdListMove.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ElseIf grdListMove.CurrentRow.Cells("Transaction").Value = "Return" Then
                With Returns
                    .MdiParent = MainMenu
                    .Show()
                    .FindReturn(grdListMove.CurrentRow.Cells("InvNo").Value, grdListMove.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ElseIf grdListMove.CurrentRow.Cells("Transaction").Value = "Destruction" Then
                With Destruction
                    .MdiParent = MainMenu
                    .Show()
                    .FindDestruction(grdListMove.CurrentRow.Cells("InvNo").Value, grdListMove.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ElseIf grdListMove.CurrentRow.Cells("Transaction").Value = "Proforma" Or grdListMove.CurrentRow.Cells("Transaction").Value = "Prescription" Then
                With Proforma
                    .MdiParent = MainMenu
                    .Show()
                    .FindSaleProforma(grdListMove.CurrentRow.Cells("InvNo").Value, grdListMove.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            End If

        ElseIf grdListMove.Rows.Count <> 0 And grdListMove.Columns(2).Name = "Description" Then

            With Stock
                ' The stock form is opened only while its buttons carry the &New and &Modify
                ' captions. With any other captions the double-click does nothing.
                If .btnNew.Text = "&New" And .btnModify.Text = "&Modify" Then
                    .MdiParent = MainMenu
                    .Show()
                    .Select()
                    ' pProdNumber is the shared global code that FindStockItem is given here.
                    pProdNumber = grdListMove.CurrentRow.Cells("Code").Value
                    .FindStockItem(pProdNumber)
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Handling DataError at all stops DataGridView from showing its default error dialog when a
    ''' cell value cannot be displayed.
    ''' </summary>
    Private Sub grdListMove_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdListMove.DataError

        'do nothing

    End Sub

End Class
