' Configures the stock grid on the ChangeQty form and wires up the filter panel that limits which
' stock is listed. AllowEditGrd sets each column's visibility, editability, format and width for
' either the Transfer/UpdateOffers layout or the StockAdjustment layout, reading flags from
' pCurrentConfig and pCurrentSecurity. Each filter check box enables or disables its lookup
' button, clears its code and name boxes when unchecked, and opens its lookup as soon as it is
' checked. The lookup buttons talk to the SuppliersList and StockList dialogs only through shared
' variables: pFormName and pProdNumber are set before the dialog opens, and pStrCode/pStrName or
' pProdNumber/pProdName are read after it closes. btnViewDetails fills the grid for the selected
' mode and then enables the action buttons that fit the result.
Imports System.Data.SqlServerCe

Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the column layout for the view named in strView. The values "Transfer" and
    ''' "UpdateOffers" share one layout, "StockAdjustment" has its own, and any other value leaves
    ''' the grid unchanged. Each column named without a Contains guard must already exist in the
    ''' grid before this is called.
    ''' </summary>
    Private Sub AllowEditGrd(ByVal strView As String)

        ' Or does not short-circuit here, but both sides are plain string comparisons, so
        ' evaluating both has no side effect.
        If strView = "Transfer" Or strView = "UpdateOffers" Then

            With grdListStock
                .ReadOnly = False
                ' grdWidth is a width budget. It starts at the grid width less 20, and each column
                ' given a fixed width subtracts it, so that Description at the end can take what
                ' is left.
                Dim grdWidth As Integer = .Width - 20

                With .Columns("Select")
                    .Width = 50
                    grdWidth -= 50
                    ' Only UpdateOffers lets the user tick the Select column. In Transfer it still
                    ' takes its 50 pixels but cannot be edited.
                    If strView = "UpdateOffers" Then
                        .ReadOnly = False
                    Else
                        .ReadOnly = True
                    End If
                End With


                With .Columns("Code")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("Qty")
                    .ReadOnly = True
                    .Width = 60
                    grdWidth -= 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Sale")
                    .ReadOnly = False


                    ' Each config flag is the single character at that position of pCurrentConfig,
                    ' compared numerically with 1. When this flag is 1, Sale is hidden and its 80
                    ' pixels stay in the budget for Description.
                    If pCurrentConfig.Substring(105, 1) = 1 Then
                        .Visible = False
                    Else
                        .Width = 80
                        grdWidth -= 80
                        .Visible = True
                    End If

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("SaleTTC")
                    .ReadOnly = True

                    ' The same pCurrentConfig position 4 also decides whether VAT is shown below,
                    ' so SaleTTC and VAT appear or disappear together.
                    If pCurrentConfig.Substring(4, 1) = 1 Then
                        .Width = 80
                        grdWidth -= 80
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                    .HeaderText = "Sale TTC"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                ' Columns that may not exist in every data source are guarded: the block runs only
                ' when the column returned by name is found in the collection.
                If .Columns.Contains(.Columns("Disc%")) Then
                    With .Columns("Disc%")
                        .ReadOnly = False
                        ' Disc% stays editable even when this flag hides it. The flag changes only
                        ' its visibility and whether it uses 50 pixels of the budget.
                        If pCurrentConfig.Substring(67, 1) = 1 Then
                            .Visible = True
                            .Width = 50
                            grdWidth -= 50
                        Else
                            .Visible = False
                        End If
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "n2"
                    End With
                End If

                With .Columns("Cost")
                    .ReadOnly = True
                    .Visible = False
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                If .Columns.Contains(.Columns("Profit%")) Then
                    With .Columns("Profit%")
                        .ReadOnly = True
                        .Visible = False
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "n2"
                    End With
                End If

                With .Columns("Currency")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("Currenc")
                    .ReadOnly = True
                    .HeaderText = "Curr"
                    ' The currency column is hidden when position 0 is 0 or when position 105 is
                    ' 1. Position 105 is the same flag that hides Sale, so hiding Sale always
                    ' hides Curr too.
                    If pCurrentConfig.Substring(0, 1) = 0 Or pCurrentConfig.Substring(105, 1) = 1 Then
                        .Visible = False
                    Else
                        .Visible = True
                        .Width = 40
                        grdWidth -= 40
                    End If
                End With

                With .Columns("VAT")
                    .ReadOnly = False
                    If pCurrentConfig.Substring(4, 1) = 1 Then
                        .Visible = True
                        .Width = 40
                        grdWidth -= 40
                    Else
                        .Visible = False
                    End If
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("SRate")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("CRate")
                    .ReadOnly = True
                    .Visible = False
                End With

                ' Expiry, SizCol, the two Location columns, Warehouse and NSSF subtract their
                ' width whenever the column exists. Their Visible setting is not changed here, so
                ' a column that is already hidden still uses up its share of the budget.
                If .Columns.Contains(.Columns("Expiry")) Then
                    With .Columns("Expiry")
                        .ReadOnly = True
                        .Width = 50
                        grdWidth -= 50
                        ' This format shows only month and year, for example 03/2025.
                        .DefaultCellStyle.Format = "MM/yyyy"
                    End With
                End If

                If .Columns.Contains(.Columns("SizCol")) Then
                    With .Columns("SizCol")
                        .ReadOnly = True
                        .Width = 70
                        grdWidth -= 70
                    End With
                End If

                If .Columns.Contains(.Columns("Location Warehouse")) Then
                    With .Columns("Location Warehouse")
                        .ReadOnly = True
                        .Visible = True
                        .Width = 120
                        grdWidth -= 120
                    End With
                End If

                If .Columns.Contains(.Columns("Location Zone")) Then
                    With .Columns("Location Zone")
                        .ReadOnly = True
                        .Visible = True
                        .Width = 120
                        grdWidth -= 120
                    End With
                End If

                If .Columns.Contains(.Columns("Warehouse")) Then
                    With .Columns("Warehouse")
                        .ReadOnly = True
                        .Visible = True
                        .Width = 120
                        grdWidth -= 120
                    End With
                End If

                ' Volume is set up only when pCurrentConfig position 44 is 1. It is then moved to
                ' display position 3, and its 60 pixels are taken from the budget.
                If pCurrentConfig.Substring(44, 1) = 1 Then
                    If .Columns.Contains(.Columns("Volume")) Then
                        With .Columns("Volume")
                            .ReadOnly = True
                            .DisplayIndex = 3
                            .Width = 60
                            grdWidth -= 60
                        End With
                    End If
                End If

                If .Columns.Contains(.Columns("NSSF")) Then
                    With .Columns("NSSF")
                        .ReadOnly = True
                        .Width = 40
                        grdWidth -= 40
                    End With
                End If

                If .Columns.Contains(.Columns("Generic")) Then
                    With .Columns("Generic")
                        .ReadOnly = True
                        ' Generic is shown only when pBelbeNor is True; otherwise it stays in the
                        ' grid hidden and takes no width.
                        If pBelbeNor = True Then
                            .Visible = True
                            .Width = 100
                            grdWidth -= 100
                        Else
                            .Visible = False
                        End If
                    End With
                End If

                ' Description must be set up last so that it receives whatever width the columns
                ' above left over, at least 100.
                If grdWidth < 100 Then grdWidth = 100
                With .Columns("Description")
                    .Width = grdWidth
                    .ReadOnly = True
                End With

                '--- coloring rows in alternating color
                Dim x As New DataGridViewCellStyle()
                x.BackColor = Color.LightCyan
                .AlternatingRowsDefaultCellStyle = x
            End With

        ElseIf strView = "StockAdjustment" Then

            With grdListStock
                ' Editing is turned on for the whole grid, and then every listed column except
                ' possibly IteQty is locked again. Any column not named below stays editable.
                .ReadOnly = False

                With .Columns("IteNo")
                    .ReadOnly = True
                End With

                With .Columns("Description")
                    .ReadOnly = True
                End With

                With .Columns("IteQty")
                    ' IteQty is the only column this layout can leave editable. It is editable
                    ' when pCurrentSecurity position 94 is anything other than 0.
                    If pCurrentSecurity.Substring(94, 1) = 0 Then
                        .ReadOnly = True
                    Else
                        .ReadOnly = False
                    End If
                End With

                With .Columns("IteExpDate")
                    .ReadOnly = True
                End With

                With .Columns("Price")
                    .ReadOnly = True
                End With

                With .Columns("PriceNew")
                    .ReadOnly = True
                End With

                With .Columns("IteWare")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("Warehouse")
                    .ReadOnly = True
                End With

                With .Columns("IteCol")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("IteSiz")
                    .ReadOnly = True
                    .Visible = False
                End With

                With .Columns("PriceId")
                    .ReadOnly = True
                End With

            End With

        End If

    End Sub

    Private Sub ckBxTyp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
        ' Every lookup check box below follows the same pattern. Unchecking disables the lookup
        ' button and clears both the code and the name box, so the filter is dropped. Checking
        ' enables the button and clicks it at once, so the user picks a value straight away.
        If ckBxTyp.Checked = False Then
            btnTyp.Enabled = False
            txtTypNo.Text = ""
            txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            ' PerformClick runs btnTyp_Click, which opens the lookup dialog. If the user closes it
            ' without choosing, the boxes keep their earlier text, which is empty after an
            ' uncheck.
            btnTyp.PerformClick()
        End If
    End Sub

    Private Sub ckBxSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            btnSup.PerformClick()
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

    Private Sub ckBxZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxZone.CheckedChanged
        If ckBxZone.Checked = False Then
            btnZone.Enabled = False
            txtZoneNo.Text = ""
            txtZone.Text = ""
        Else
            btnZone.Enabled = True
            btnZone.PerformClick()
        End If
    End Sub

    Private Sub ckBxBin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxBin.CheckedChanged
        If ckBxBin.Checked = False Then
            btnBin.Enabled = False
            txtBinNo.Text = ""
            txtBin.Text = ""
        Else
            btnBin.Enabled = True
            btnBin.PerformClick()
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

    Private Sub ckBxItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxItem.CheckedChanged
        ' Unlike the other filters, this one uses btnItem, which opens StockList instead of
        ' SuppliersList.
        If ckBxItem.Checked = False Then
            btnItem.Enabled = False
            txtItemNo.Text = ""
            txtItemName.Text = ""
        Else
            btnItem.Enabled = True
            btnItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The two quantity boxes and their comparison combos are enabled or disabled together.
    ''' </summary>
    Private Sub ckBxQty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxQty.CheckedChanged
        If ckBxQty.Checked = False Then
            txtQty1.Enabled = False : txtQty2.Enabled = False
            cboQty1.Enabled = False : cboQty2.Enabled = False
        Else
            txtQty1.Enabled = True : txtQty2.Enabled = True
            cboQty1.Enabled = True : cboQty2.Enabled = True
        End If
        ' The range is reset to 0 on both check and uncheck, so re-enabling the filter never
        ' brings back bounds typed earlier.
        txtQty1.Text = "0"
        txtQty2.Text = "0"
    End Sub

    Private Sub ckBxPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxPrice.CheckedChanged
        If ckBxPrice.Checked = False Then
            txtPrice1.Enabled = False : txtPrice2.Enabled = False
            cboPrice1.Enabled = False : cboPrice2.Enabled = False
        Else
            txtPrice1.Enabled = True : txtPrice2.Enabled = True
            cboPrice1.Enabled = True : cboPrice2.Enabled = True
        End If
        ' As with quantity, both price bounds return to 0 whichever way the box is toggled.
        txtPrice1.Text = "0"
        txtPrice2.Text = "0"
    End Sub

    Private Sub ckBxVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxVAT.CheckedChanged
        ' The VAT and discount filters only enable their combo. They clear nothing, so the chosen
        ' value stays when the filter is turned off and on again.
        If ckBxVAT.Checked = False Then
            cboVat.Enabled = False
        Else
            cboVat.Enabled = True
        End If
    End Sub

    Private Sub ckBxDisc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxDisc.CheckedChanged
        If ckBxDisc.Checked = False Then
            cboAllowDisc.Enabled = False
        Else
            cboAllowDisc.Enabled = True
        End If
    End Sub

    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyp.Click
        ' pFormName tells SuppliersList which list to show, and pProdNumber passes the current
        ' code. Both must be set before ShowDialog because the dialog reads them from shared
        ' state.
        pFormName = "Type" : pProdNumber = txtTypNo.Text
        ' Disposing the default form instance after the modal call makes the next use of
        ' SuppliersList create a new form.
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        ' On one line, the statements after Then all belong to the If. The code and name boxes are
        ' updated only when the dialog left a non-empty pStrCode.
        If pStrCode <> "" Then txtTypNo.Text = pStrCode : txtTyp.Text = pStrName
    End Sub

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers" : pProdNumber = txtSupNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtSupNo.Text = pStrCode : txtSup.Text = pStrName
    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount.Click
        pFormName = "Countries" : pProdNumber = txtCountNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtCountNo.Text = pStrCode : txtCount.Text = pStrName
    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrand.Click
        pFormName = "Brands" : pProdNumber = txtBrandNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtBrandNo.Text = pStrCode : txtBrand.Text = pStrName
    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click
        pFormName = "Form" : pProdNumber = txtFormNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtFormNo.Text = pStrCode : txtForm.Text = pStrName
    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWtVol.Click
        pFormName = "WeightVol" : pProdNumber = txtWtVolNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtWtVolNo.Text = pStrCode : txtWtVol.Text = pStrName
    End Sub

    Private Sub btnGeneric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneric.Click
        ' pCurrentConfig position 65 decides which list this button opens: Generic when the flag
        ' is 1, Sizes otherwise. The result goes into the same Generic boxes either way.
        If pCurrentConfig.Substring(65, 1) = 1 Then pFormName = "Generic" Else pFormName = "Sizes"
        pProdNumber = txtGenericNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtGenericNo.Text = pStrCode : txtGeneric.Text = pStrName
    End Sub

    Private Sub btnFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamily.Click
        ' The same position 65 flag switches this lookup between Family and Colors.
        If pCurrentConfig.Substring(65, 1) = 1 Then pFormName = "Family" Else pFormName = "Colors"
        pProdNumber = txtFamilyNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtFamilyNo.Text = pStrCode : txtFamily.Text = pStrName
    End Sub

    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        pFormName = "Zones" : pProdNumber = txtZoneNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtZoneNo.Text = pStrCode : txtZone.Text = pStrName
    End Sub

    Private Sub btnBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBin.Click
        pFormName = "Bins" : pProdNumber = txtBinNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtBinNo.Text = pStrCode : txtBin.Text = pStrName
    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        pFormName = "Warehouse" : pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If pStrCode <> "" Then txtWarehouseNo.Text = pStrCode : txtWarehouse.Text = pStrName
    End Sub

    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        ' pProdNumber is both the input and the output of StockList. The current item code goes
        ' in, and the chosen code comes back in the same variable, with the name in pProdName.
        pProdNumber = txtItemNo.Text
        ' The warehouse is always taken from the first row of pDTConfig, so pDTConfig must hold at
        ' least one row with a WareNo column.
        pWareNo = pDTConfig.Rows(0)("WareNo")

        With StockList
            .ShowDialog(Me) : .Dispose()
        End With

        ' If StockList leaves pProdNumber empty, both item boxes keep their previous text.
        If pProdNumber <> "" Then txtItemNo.Text = pProdNumber : txtItemName.Text = pProdName

    End Sub

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ' btnViewDetails is disabled and the busy cursor shown while the grid loads, which stops a
        ' second click from starting another fill. Both are restored at the end.
        btnChangePrices.Visible = False
        btnViewDetails.Enabled = False
        setMyCursor(Me, True)

        ' Only the stock adjustment radio uses FillGrdChangeQty. Any other selection, not just
        ' Transfer, uses FillListDetails and records strView as "Transfer".
        If rbtnStockAdjustment.Checked = True Then
            FillGrdChangeQty()
            ' strView is a class-level field here, not AllowEditGrd's parameter. It records which
            ' layout the grid now holds.
            strView = "StockAdjustment"
        Else
            FillListDetails()
            strView = "Transfer"
        End If

        ' This check is separate from the one above. A mode that is neither adjustment nor
        ' transfer gets the Transfer data but no Transfer button.
        If rbtnTransfer.Checked = True Then
            btnTransfer.Enabled = True : btnTransfer.Visible = True
        Else
            btnTransfer.Enabled = False : btnTransfer.Visible = False
        End If

        ' Modify and Export are enabled only when the fill returned rows, so they never act on an
        ' empty grid.
        If grdListStock.Rows.Count = 0 Then
            btnModify.Enabled = False : btnModify.Visible = False
            btnExport.Enabled = False
        Else
            btnModify.Enabled = True : btnModify.Visible = True
            ' The caption and width of btnModify are set back each time data is viewed, so it
            ' always starts from the same label.
            btnModify.Text = "&Modify" : btnModify.Width = 57
            btnExport.Enabled = True
        End If

        btnViewDetails.Enabled = True
        setMyCursor(Me, False)


    End Sub

End Class
