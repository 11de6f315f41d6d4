' Sets up a stock item screen from the location type and from single-character flags read by
' position out of pCurrentConfig, hiding, showing or relabeling controls and removing tab pages to
' match. Later blocks can override earlier ones, so order matters: flag 52's labels give way to
' flag 104's, and the pBelbeNor block runs after both. Only after this setup are the combo boxes
' filled and the first record loaded and shown. StockFinishLoad is set at the very end, and the
' dialog-key override sends Escape to the Close button.
Imports MultiLibrary.AlvetraClass

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Escape closes through the Close button's own handler. W skips base dialog-key handling and
    ''' does nothing. Other keys return the base result. Escape and W return False.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData

            Case Keys.Escape
                btnClose.PerformClick()
            ' keyData carries modifier flags too, so only a bare W matches here; Ctrl+W or Shift+W
            ' differs from Keys.W and goes to Case Else.
            Case Keys.W

            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select
        Return False
    End Function

    Private Sub Stock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' Puts MainMenu's MStock item on the main menu's status strip and colors it blue while
        ' this form loads.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MStock})
        MainMenu.MStock.ForeColor = System.Drawing.Color.Blue

        ' Location types 1 and 2 lose New, Modify and Delete, type 3 loses only Delete, and any
        ' other type keeps all three.
        If pLocType = 1 Or pLocType = 2 Then 'Mag & POS
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        ElseIf pLocType = 3 Then
            btnDelete.Visible = False
        End If
        ' Each flag test compares a one-character string with a number, so VB converts the
        ' character to a number. pCurrentConfig must be at least 106 characters long, because
        ' index 105 is read below and Substring throws past the end.
        If pCurrentConfig.Substring(34, 1) = 0 Then 'not  Barcode
            btnBarcode.Visible = False
            btnBasket.Visible = False
        End If
        If pCurrentConfig.Substring(4, 1) = 0 Then 'check if using VAT
            lblVAT.Visible = False
            txtVAT.Visible = False
            lblSaleTTC.Visible = False
            txtSaleTTC.Visible = False
        End If
        ' Unlike most flags here, this one sets both panels either way, so they show whenever the
        ' flag is 1.
        If pCurrentConfig.Substring(62, 1) = 0 Then 'check if using Recommendation
            PanelRecomm.Visible = False
            PanelInactive.Visible = False
        Else
            PanelRecomm.Visible = True
            PanelInactive.Visible = True
        End If

        ' cboWSaleCurr can also be hidden by flag 66 further down, so either flag being 0 hides
        ' it.
        If pCurrentConfig.Substring(0, 1) = 0 Then 'if not using more than 1 currency
            cboAvgCostCurr.Visible = False
            cboLastCostCurr.Visible = False
            cboSaleCurr.Visible = False
            cboWSaleCurr.Visible = False
        End If
        'Stock movements
        If TabControlMovements.Contains(TabPageDes) = True Then
            ' The Des and Cons movement tabs are removed whatever the config says; the warehouse
            ' and transfer tabs go only when flag 1 is 0.
            TabControlMovements.TabPages.Remove(TabPageDes)
        End If
        If TabControlMovements.Contains(TabPageCons) = True Then
            TabControlMovements.TabPages.Remove(TabPageCons)
        End If
        If pCurrentConfig.Substring(1, 1) = 0 Then 'not  WareHouse
            If TabControlMovements.Contains(TabPageWare) = True Then
                TabControlMovements.TabPages.Remove(TabPageWare)
            End If
            If TabControlMovements.Contains(TabPageTrans) = True Then
                TabControlMovements.TabPages.Remove(TabPageTrans)
            End If
        End If
        'production
        If pCurrentConfig.Substring(44, 1) = 0 Then
            ' Flag 44 also hides the Ingredient button and, with flag 65, sets the Family and
            ' Seasons labels. The raw material group hidden here can be shown again by flag 104.
            grBxRawMat.Visible = False 'not   Production
            If TabControlMovements.Contains(TabPageProduction) = True Then
                TabControlMovements.TabPages.Remove(TabPageProduction)
            End If
        End If
        'Zones and Bins
        lblZones.Visible = False
        ' Zone and bin selectors start hidden in every case, though their combos are still filled
        ' later; only the Zone and Bin button depends on config, shown when flag 25 or flag 26 is
        ' 1.
        cboZones.Visible = False
        lblBins.Visible = False
        cboBins.Visible = False
        If pCurrentConfig.Substring(26, 1) = 1 Or pCurrentConfig.Substring(25, 1) = 1 Then
            btnZoneAndBin.Visible = True
        Else
            btnZoneAndBin.Visible = False
        End If
        'check if using Ingredients
        If pCurrentConfig.Substring(44, 1) = 0 Then
            btnIngredient.Visible = False
        End If
        'Medical Information
        If pCurrentConfig.Substring(65, 1) = 0 Then 'not using Medical Information


            grdGeneric.Visible = False
            grdFamily.Visible = False
            grdAltenative.Visible = False
            If TabControlAll.Contains(TabPageMedicalInfo) Then
                TabControlAll.TabPages.Remove(TabPageMedicalInfo)
            End If

            If TabControlAll.Contains(TabPageDrugAlternative) Then
                TabControlAll.TabPages.Remove(TabPageDrugAlternative)
            End If

            If TabControlAll.Contains(TabPageDrugInteraction) Then
                TabControlAll.TabPages.Remove(TabPageDrugInteraction)
            End If

            If TabControlAll.Contains(TabPageInsurance) Then
                TabControlAll.TabPages.Remove(TabPageInsurance)
            End If

            CkbNSSF.Visible = False
            lblNbOfUnits.Visible = False
            txtProdInside.Visible = False
            lblTherapeuticFamily.Visible = False
            lblGenericName.Visible = False
            lblDrugAltern.Visible = False
            grdInteract.Visible = False

            grBxAltern1.Visible = False
            grBxAltern2.Visible = False
            btnContra.Visible = False
            If pCurrentConfig.Substring(44, 1) = 0 Then
                ' Reached only when flags 65 and 44 are both 0, so these labels change only
                ' without both medical information and production.
                lblDosageForm.Text = "         Family"
                lblWeightVol.Text = "     Seasons"
            End If
        End If
        ' AndAlso skips the Contains check when flag 19 is not 0.
        If pCurrentConfig.Substring(19, 1) = 0 AndAlso TabControlAll.Contains(TabPageOffers) Then
            TabControlAll.TabPages.Remove(TabPageOffers)
        End If
        'hide Wholesale Sale & Discount Sale
        If pCurrentConfig.Substring(66, 1) = 0 Then
            lblWSale.Visible = False
            txtWSale.Visible = False
            cboWSaleCurr.Visible = False
        End If
        If pCurrentConfig.Substring(67, 1) = 0 Then
            lblCDiscount.Visible = False
            txtCDiscount.Visible = False
        End If
        If pCurrentConfig.Substring(68, 1) = 0 Then
            lblPiece.Visible = False
            nupUnits.Visible = False
        End If

        'Barcode
        If pCurrentConfig.Substring(71, 1) = 1 Then
            ' Flags 71 and 72 only ever show these controls, never hide them, so with 0 they keep
            ' their designer visibility.
            lblBarcode1.Visible = True
            txtProdBarcode.Visible = True
        End If
        If pCurrentConfig.Substring(72, 1) = 1 Then 'Company Barcode
            lblBarcode1.Visible = True
            grdBarcode.Visible = True
        End If
        If pCurrentConfig.Substring(52, 1) = 1 Then
            ' Flag 104 runs next and overwrites lblProductType and lblBrand, so these labels
            ' remain only when flag 104 is not 1.
            lblProductType.Text = "         Event"
            lblBrand.Text = "Category"
        End If
        If pCurrentConfig.Substring(104, 1) = 1 Then
            ckAllowDiscount.Visible = False
            ' Fills the parent item combo before it is shown, and before the general fills below.
            FillStockCboParentItem(True, 0)
            cboParentItem.Visible = True
            lblParent.Visible = True


            lblProductType.Text = "Familly"
            lblCountry.Text = "Category"
            lblBrand.Text = "Group"

            lblDosageForm.Text = "Normal Values"
            lblWeightVol.Text = "      Units"

            lblWSale.Text = "NSSF Price"

            'For Raw Material
            grBxRawMat.Visible = True
            rBtnRawMaterial.Text = "Sub Item"
            rBtnFinalProduct.Text = "Main Item"
            txtQtyExist.Visible = False
            lblQtyExist.Text = "                            Values:"


            lblQtyMin.Text = "       Min"
            lblQtyAvg.Text = "       Avg"
            lblQtyMax.Text = "       Max"
        End If


        ' The combos are filled only after visibility and labels are settled, then FillDataNew and
        ' ShowPosition load and display the first record.
        FillStockCboProdType()
        FillStockCboCountry()
        FillStockCboBrand()
        FillStockCboForm()
        FillStockCboWeightVol()
        FillStockCboZones()
        FillStockCboBins()
        FillCboCurrency(cboAvgCostCurr, False)
        FillCboCurrency(cboLastCostCurr, False)
        FillCboCurrency(cboSaleCurr, False)
        FillCboCurrency(cboWSaleCurr, False)
        FillDataNew("ProdName", "", True)
        ShowPosition()

        InsertDeleteButtonToBarcodeGrid()

        If pCurrentConfig.Substring(105, 1) = 1 Then

            ' Flag 105 hides the quantity fields even after flag 104 relabeled them as Min, Avg
            ' and Max.
            TabControlPriceQty.Visible = False

            lblQtyMin.Visible = False
            lblQtyMax.Visible = False

            lblQtyAvg.Visible = False

            txtQtyMin.Visible = False
            txtQtyMax.Visible = False

            txtQtyAvg.Visible = False

            lblWebsite.Visible = True
            lnkWebsiteLink.Visible = True
        End If
        If pBelbeNor = True Then
            lblDiscount.Visible = False
            txtDiscount.Visible = False
            lblProfitPer.Visible = False
            ckAllowDiscount.Visible = False
            lblRealCost.Visible = False
            txtRealCost.Visible = False
            lblSale.Text = "Current Cost"
            btnDifference.Visible = False
            TabPageSales.Text = "Transactions"
            btnQtyHistory.Visible = False
            ' These pages may already have been taken out by flags 65 and 1 earlier in the load.
            TabControlAll.TabPages.Remove(TabPageInsurance)
            TabControlMovements.TabPages.Remove(TabPageWare)
            btnTurnover.Visible = False

            lblBrand.Text = "Manufacture"
            lblBrand.TextAlign = ContentAlignment.MiddleLeft
            PanelRecomm.Visible = False
            btnRemarks.Visible = False
            txtWebsite.Visible = False

            lblDescription.Text = "*" & lblDescription.Text
            lblBarcode1.Text = "*" & lblBarcode1.Text
            lblSupplier.Text = "*" & lblSupplier.Text
            lblNbOfUnits.Text = "*" & lblNbOfUnits.Text
            lblCountry.Text = "*" & lblCountry.Text
            lblBrand.Text = "*" & lblBrand.Text
            lblDosageForm.Text = "*" & lblDosageForm.Text
            lblTherapeuticFamily.Text = "*" & lblTherapeuticFamily.Text
            lblGenericName.Text = "*" & lblGenericName.Text
            btnSupplier.Text = "*" & btnSupplier.Text
            If pBelbeNorDental Then
                ' This assignment replaces the whole text, including the star added just above.
                lblTherapeuticFamily.Text = "Dental Category"
            End If
        End If
        ' Checked after the pBelbeNor block, so an admin gets the quantity history button back even
        ' where that block hid it.
        If pUserAdmin = True Then

            btnQtyHistory.Visible = True
        End If
        ' Set as the last step, after every fill and ShowPosition have finished.
        StockFinishLoad = True
    End Sub

End Class
