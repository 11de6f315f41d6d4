' Sets up the movements form when it loads, and fills its total boxes for each transaction type
' from the rows of grdListMove. Movements_Load clears every total box and fills the station,
' currency and warehouse combos. It then picks the default currency and its latest rate, shows,
' hides or relabels controls by single characters of pCurrentConfig and by pBelbeNor, and finally
' sets FormFinishLoad. CalculateItemQty relies on that state: it reads the selected currency,
' txtRate, the mode radio buttons and the check box labels and states that the load step prepared.
Imports MultiLibrary.AlvetraClass

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the form at the top-left corner and registers MainMenu.MMov in the main menu's status
    ''' strip, coloured blue.
    ''' </summary>
    Private Sub Movements_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MMov})
        MainMenu.MMov.ForeColor = Color.Blue
        '''grid
        txtTotItems.Text = ""
        ' Every total box starts empty, so a box that CalculateItemQty never writes for the
        ' current mode stays blank instead of showing stale text.
        lblQty.Text = ""
        lblCost.Text = ""
        lblSales.Text = ""
        txtTotDestructionsCost.Text = ""
        txtTotDestructionsQty.Text = ""
        txtTotDestructionsSale.Text = ""
        txtTotProformasCost.Text = ""
        txtTotProformasQty.Text = ""
        txtTotProformasSale.Text = ""
        txtTotPurchasesCost.Text = ""
        txtTotPurchasesQty.Text = ""
        txtTotPurchasesSale.Text = ""
        txtTotReturnsCost.Text = ""
        txtTotReturnsQty.Text = ""
        txtTotReturnsSale.Text = ""
        txtTotSalesCost.Text = ""
        txtTotSalesQty.Text = ""
        txtTotSalesSale.Text = ""
        txtTotTransfersQty.Text = ""
        txtTotTransfersCost.Text = ""
        txtTotTransfersSale.Text = ""
        ' The combos must be filled before a value is selected in them; the default currency below
        ' can only match an item that FillCboCurrency has already loaded.
        FillCboStation()
        FillCboCurrency(cboCurr, False)
        FillCboWare()

        ' Takes the default currency from the first row of pDTConfig, so that table must have at
        ' least one row when the form loads.
        cboCurr.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")

        ' The rate is kept at full precision, and the details totals divide by this text.
        ' It is filled even when the rate box is hidden
        ' below, and it is still used then.
        txtRate.Text = CDec(SelectLastRate(cboCurr.SelectedValue)).ToString("#,##0.00####")
        ' pCurrentConfig is compared one character at a time; VB converts each one-character
        ' string to a number for the comparison with 0 or 1. The string must be at least 66
        ' characters long, or the Substring(65, 1) call below throws.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblTotalsIn.Visible = False
            cboCurr.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
        Else
            lblTotalsIn.Visible = True
            cboCurr.Visible = True
            ' Only reached when currency controls are shown: either the rate box or cboVat is
            ' visible, never both, and cboVat starts on its first entry.
            If pCurrentConfig.Substring(4, 1) = 0 Then
                lblRate.Visible = True
                txtRate.Visible = True
                cboVat.Visible = False
            Else
                lblRate.Visible = False
                txtRate.Visible = False
                cboVat.Visible = True
                cboVat.SelectedIndex = 0
            End If
        End If
        ' RBtnOffers is only ever hidden here, never shown again, so its designer visibility holds
        ' whenever the character is not 0.
        If pCurrentConfig.Substring(16, 1) = 0 Then
            RBtnOffers.Visible = False
        End If
        ' When this character is 0, the Generic and Family groups are relabelled Size and Color
        ' and hidden, then shown again only if character 13 is 1.
        If pCurrentConfig.Substring(65, 1) = 0 Then
            If pCurrentConfig.Substring(44, 1) = 0 Then
                ckBxForm.Text = "Family"
                ckBxWtVol.Text = "Season"
            End If
            ckBxGeneric.Text = "Size"
            ckBxFamily.Text = "Color"
            ckBxGeneric.Visible = False
            btnGeneric.Visible = False
            txtGeneric.Visible = False
            txtGenericNo.Visible = False
            ckBxFamily.Visible = False
            btnFamily.Visible = False
            txtFamily.Visible = False
            txtFamilyNo.Visible = False
            ' All eight controls of the Size and Color groups move together, so each check box
            ' always matches its button and text boxes.
            If pCurrentConfig.Substring(13, 1) = 1 Then
                ckBxGeneric.Visible = True
                btnGeneric.Visible = True
                txtGeneric.Visible = True
                txtGenericNo.Visible = True
                ckBxFamily.Visible = True
                btnFamily.Visible = True
                txtFamily.Visible = True
                txtFamilyNo.Visible = True
            End If
        Else
            ' This label is reused by CalculateItemQty as the prefix of the proforma quantity
            ' total, so that total then reads "Prescriptions: n".
            ckBxProforma.Text = "Prescriptions"
        End If
        'Station-Warehouse
        If pCurrentConfig.Substring(26, 1) = 0 Then
            ' The station controls and the warehouse controls are mutually exclusive: exactly one
            ' of the two groups is visible.
            ckBxStation.Visible = True
            cboStation.Visible = True
            ckBoxWithoutZone.Visible = False
            cboWarehouse.Visible = False
        Else
            ckBxStation.Visible = False
            cboStation.Visible = False
            ckBoxWithoutZone.Visible = True
            cboWarehouse.Visible = True
        End If
        ' Under pBelbeNor the sales and salesman check boxes get other captions; CalculateItemQty
        ' also switches the sales quantity label to "Transactions".
        If pBelbeNor = True Then
            ckBxSales.Text = "Transactions"
            ckSalesman.Text = "Doctor"
        End If

        ' Set only after every control above has been filled and configured.
        FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' Walks every grid row once, adding its figures to one of six transaction buckets, then writes
    ''' the formatted totals into the text boxes. Which columns are read depends on RbtnSummary or
    ''' RbtnDetails; if neither is checked, nothing is summed and only the record count is written.
    ''' </summary>
    Private Sub CalculateItemQty()
        Dim Curr As String = " "
        ' The symbol is appended after a leading space, e.g. 1500 becomes "1,500.00 " followed by
        ' the symbol; it is read from the selected DataRowView, so cboCurr must have an item
        ' selected.
        Curr = Curr & cboCurr.SelectedItem.Item("CurrSymb")
        ' When the currency boxes are hidden, totals are written with no symbol at all.
        If pCurrentConfig.Substring(0, 1) = 0 Then Curr = "" 'No boxes Currencies
        Dim TotSalesQty As Double = 0
        Dim TotPurchasesQty As Double = 0
        Dim TotReturnsQty As Double = 0
        Dim TotDestroQty As Double = 0
        Dim TotProformaQty As Double = 0
        Dim TotTransfQty As Double = 0
        Dim TotSalesCost As Double = 0
        Dim TotSalesSale As Double = 0
        Dim TotPurchasesCost As Double = 0
        Dim TotPurchasesSale As Double = 0
        Dim TotReturnsCost As Double = 0
        Dim TotReturnsSale As Double = 0
        Dim TotDestroCost As Double = 0
        Dim TotDestroSale As Double = 0
        Dim TotProformaCost As Double = 0
        Dim TotProformaSale As Double = 0
        Dim TotTransfCost As Double = 0
        Dim TotTransfSale As Double = 0
        ' Rows whose Transaction text matches none of the six names are skipped, but they still
        ' count toward the Records total below.
        For i As Integer = 0 To grdListMove.RowCount - 1
            ' Summary mode sums only the Amount column into the cost total; details mode sums Qty,
            ' Total Cost and Total Sale.
            If grdListMove.Item("Transaction", i).Value = "Sale" Then
                If RbtnSummary.Checked Then
                    TotSalesCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotSalesQty += grdListMove.Item("Qty", i).Value
                        TotSalesCost += grdListMove.Item("Total Cost", i).Value
                        TotSalesSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            ElseIf grdListMove.Item("Transaction", i).Value = "Purchase" Or grdListMove.Item("Transaction", i).Value = "Inventory" Then
                ' Purchase and Inventory rows share one bucket, so in Inventory mode the purchase
                ' boxes carry the inventory totals.
                If RbtnSummary.Checked Then
                    TotPurchasesCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotPurchasesQty += grdListMove.Item("Qty", i).Value
                        TotPurchasesCost += grdListMove.Item("Total Cost", i).Value
                        TotPurchasesSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            ElseIf grdListMove.Item("Transaction", i).Value = "Return" Then
                If RbtnSummary.Checked Then
                    TotReturnsCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotReturnsQty += grdListMove.Item("Qty", i).Value
                        TotReturnsCost += grdListMove.Item("Total Cost", i).Value
                        TotReturnsSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            ElseIf grdListMove.Item("Transaction", i).Value = "Destruction" Then
                If RbtnSummary.Checked Then
                    TotDestroCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotDestroQty += grdListMove.Item("Qty", i).Value
                        TotDestroCost += grdListMove.Item("Total Cost", i).Value
                        TotDestroSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            ElseIf grdListMove.Item("Transaction", i).Value = "Proforma" Or grdListMove.Item("Transaction", i).Value = "Prescription" Then
                If RbtnSummary.Checked Then
                    TotProformaCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotProformaQty += grdListMove.Item("Qty", i).Value
                        TotProformaCost += grdListMove.Item("Total Cost", i).Value
                        TotProformaSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            ElseIf grdListMove.Item("Transaction", i).Value = "Transfer" Then
                If RbtnSummary.Checked Then
                    TotTransfCost += grdListMove.Item("Amount", i).Value
                Else
                    If RbtnDetails.Checked Then
                        TotTransfQty += grdListMove.Item("Qty", i).Value
                        TotTransfCost += grdListMove.Item("Total Cost", i).Value
                        TotTransfSale += grdListMove.Item("Total Sale", i).Value
                    End If
                End If
            End If
        Next
        ' Quantity boxes are written only in details mode; in summary mode they keep whatever text
        ' they already had.
        If RbtnDetails.Checked Then
            ' In Inventory mode only the purchase quantity is written, under the label
            ' "Inventory".
            If RBtnInventory.Checked Then
                txtTotPurchasesQty.Text = "Inventory: " & String.Format("{0:n0}", TotPurchasesQty)
            Else
                If pBelbeNor Then
                    txtTotSalesQty.Text = "Transactions: " & String.Format("{0:n0}", TotSalesQty)
                Else
                    txtTotSalesQty.Text = "Sale: " & String.Format("{0:n0}", TotSalesQty)
                End If
                txtTotPurchasesQty.Text = "Purchase: " & String.Format("{0:n0}", TotPurchasesQty)
                txtTotReturnsQty.Text = "Returns: " & String.Format("{0:n0}", TotReturnsQty)
                txtTotDestructionsQty.Text = "Destructions: " & String.Format("{0:n0}", TotDestroQty)
                txtTotProformasQty.Text = ckBxProforma.Text & ": " & String.Format("{0:n0}", TotProformaQty)
                txtTotTransfersQty.Text = "Transfers: " & String.Format("{0:n0}", TotTransfQty)
            End If
        End If
        ' Counts all grid rows, including any row skipped by the transaction match above.
        txtTotItems.Text = "Records: " & String.Format("{0:n0}", grdListMove.RowCount)
        ' Summary amounts are shown as summed, without dividing by the rate, and every Sale box is
        ' cleared.
        If RbtnSummary.Checked Then
            If pBelbeNor Then
                txtTotSalesCost.Text = CDec(TotSalesCost).ToString("n2") & Curr
            Else
                txtTotSalesCost.Text = CDec(TotSalesCost).ToString("n2") & Curr
            End If
            txtTotSalesSale.Text = ""
            txtTotPurchasesCost.Text = CDec(TotPurchasesCost).ToString("n2") & Curr
            txtTotPurchasesSale.Text = ""
            txtTotReturnsCost.Text = CDec(TotReturnsCost).ToString("n2") & Curr
            txtTotReturnsSale.Text = ""
            txtTotDestructionsCost.Text = CDec(TotDestroCost).ToString("n2") & Curr
            txtTotDestructionsSale.Text = ""
            txtTotProformasCost.Text = CDec(TotProformaCost).ToString("n2") & Curr
            txtTotProformasSale.Text = ""
            txtTotTransfersCost.Text = CDec(TotTransfCost).ToString("n2") & Curr
            txtTotTransfersSale.Text = ""
        ElseIf RbtnDetails.Checked Then
            ' Details money totals are divided by txtRate.Text, which VB converts to a number: a
            ' cost total of 1500 with rate text "1.50" shows as "1,000.00" plus the symbol.
            If RBtnInventory.Checked Then
                txtTotPurchasesCost.Text = String.Format("{0:n2}", TotPurchasesCost / txtRate.Text) & Curr
                txtTotPurchasesSale.Text = String.Format("{0:n2}", TotPurchasesSale / txtRate.Text) & Curr
                ' Under pBelbeNor the cost box shows the sale total instead and the sale box is
                ' hidden; nothing in this method makes it visible again.
                If pBelbeNor Then txtTotPurchasesCost.Text = String.Format("{0:n2}", TotPurchasesSale / txtRate.Text) & Curr
                If pBelbeNor Then txtTotPurchasesSale.Visible = False
            Else
                ' The non-inventory details path writes cost and sale totals for all six
                ' transaction types.
                txtTotSalesCost.Text = String.Format("{0:n2}", TotSalesCost / txtRate.Text) & Curr
                txtTotSalesSale.Text = String.Format("{0:n2}", TotSalesSale / txtRate.Text) & Curr
                txtTotPurchasesCost.Text = String.Format("{0:n2}", TotPurchasesCost / txtRate.Text) & Curr
                txtTotPurchasesSale.Text = String.Format("{0:n2}", TotPurchasesSale / txtRate.Text) & Curr
                txtTotReturnsCost.Text = String.Format("{0:n2}", TotReturnsCost / txtRate.Text) & Curr
                txtTotReturnsSale.Text = String.Format("{0:n2}", TotReturnsSale / txtRate.Text) & Curr
                txtTotDestructionsCost.Text = String.Format("{0:n2}", TotDestroCost / txtRate.Text) & Curr
                txtTotDestructionsSale.Text = String.Format("{0:n2}", TotDestroSale / txtRate.Text) & Curr
                txtTotProformasCost.Text = String.Format("{0:n2}", TotProformaCost / txtRate.Text) & Curr
                txtTotProformasSale.Text = String.Format("{0:n2}", TotProformaSale / txtRate.Text) & Curr
                txtTotTransfersCost.Text = String.Format("{0:n2}", TotTransfCost / txtRate.Text) & Curr
                txtTotTransfersSale.Text = String.Format("{0:n2}", TotTransfSale / txtRate.Text) & Curr
                ' Same pBelbeNor rule for all six types: each cost box is overwritten with the
                ' sale total, and each sale box is hidden.
                If pBelbeNor Then
                    txtTotSalesCost.Text = String.Format("{0:n2}", TotSalesSale / txtRate.Text) & Curr
                    txtTotPurchasesCost.Text = String.Format("{0:n2}", TotPurchasesSale / txtRate.Text) & Curr
                    txtTotReturnsCost.Text = String.Format("{0:n2}", TotReturnsSale / txtRate.Text) & Curr
                    txtTotDestructionsCost.Text = String.Format("{0:n2}", TotDestroSale / txtRate.Text) & Curr
                    txtTotProformasCost.Text = String.Format("{0:n2}", TotProformaSale / txtRate.Text) & Curr
                    txtTotTransfersCost.Text = String.Format("{0:n2}", TotTransfSale / txtRate.Text) & Curr
                    txtTotSalesSale.Visible = False
                    txtTotPurchasesSale.Visible = False
                    txtTotReturnsSale.Visible = False
                    txtTotDestructionsSale.Visible = False
                    txtTotProformasSale.Visible = False
                    txtTotTransfersSale.Visible = False
                End If
            End If
        End If
        ' In a single-line If every statement joined by colons is conditional, so an unchecked
        ' transaction type has all three of its boxes cleared, whatever the mode wrote above.
        If Not ckBxSales.Checked Then txtTotSalesQty.Text = "" : txtTotSalesCost.Text = "" : txtTotSalesSale.Text = ""
        If Not ckBxPurchases.Checked Then txtTotPurchasesQty.Text = "" : txtTotPurchasesCost.Text = "" : txtTotPurchasesSale.Text = ""
        If Not ckBxReturns.Checked Then txtTotReturnsQty.Text = "" : txtTotReturnsCost.Text = "" : txtTotReturnsSale.Text = ""
        If Not ckBxDestructions.Checked Then txtTotDestructionsQty.Text = "" : txtTotDestructionsCost.Text = "" : txtTotDestructionsSale.Text = ""
        If Not ckBxProforma.Checked Then txtTotProformasQty.Text = "" : txtTotProformasCost.Text = "" : txtTotProformasSale.Text = ""
        If Not ckBxTransfers.Checked Then txtTotTransfersQty.Text = "" : txtTotTransfersCost.Text = "" : txtTotTransfersSale.Text = ""
    End Sub

End Class
