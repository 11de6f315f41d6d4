' Works out the running totals of the sale being entered at this workstation and switches the sale
' form between editing and browsing. CalculateTotals sums the lines stored in BillDetailsTemp
' under the station id (PcName followed by "Sale") and writes the results into the totals boxes.
' It then hands the cost and the line-discounted total to CalculateReturnCashDiscProfit.
' EnableButtons and DisableButtons flip the same controls in opposite directions, and AutoSale
' calls EnableButtons before it resets a new bill. HoldSale parks the station's lines by renaming
' their StationId, restores them later, and recalculates the totals in both directions.
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region " Procedures "
    ''' <summary>
    ''' With onlyPofitAndDisc True, only TotalCost and InvTotalTTCWithoutGlobalDisc are refreshed
    ''' before the profit recalculation, so the totals boxes keep their current text. False
    ''' refreshes every box and resets the settlement and return amounts.
    ''' </summary>
    Public Sub CalculateTotals(ByVal onlyPofitAndDisc As Boolean)
        ' Each line's gross value is spliced into every SUM below as SQL text. With units,
        ' Quantity 2 at Sale 10 plus Units 3 at UnitPrice 1.5 gives 20 + 4.5 = 24.5, and a
        ' Quantity of 0 contributes nothing even when Sale is set.
        Dim strItemNoBon As String = "(b.Sale*Quantity)"
        If SaleWithUnits Then
            strItemNoBon = "((CASE WHEN Quantity=0 THEN 0.00 ELSE b.Sale*Quantity END)+(CASE WHEN COALESCE(b.Units,0)=0 THEN 0.00 ELSE COALESCE(b.UnitPrice,0)*COALESCE(b.Units,0) END))"
        End If

        ' Fill appends rows, so the old result is cleared first. A failed or empty query then
        ' leaves zero rows and drops into the all-zero branch below.
        DTTotals.Clear()
        With DA10
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Line discount and global discount are applied as percentages. For example, a
                ' line worth 200 with Discount 10 and @glbDisc 5 gives 200/100*90/100*95 = 171.
                ' Products whose ProdIsDisc is 0 or NULL get the factor 100, so the global
                ' discount leaves them unchanged. RealTotal adds VAT but ignores both discounts.
                ' TotalTTCNoGlblDisc applies the line discount only, so the same line at VAT 10
                ' gives 220/100*90 = 198. TotalWithVAT is the Total of the lines that carry VAT,
                ' whatever the rate: the journal and the VAT report take it as the taxed part of
                ' Total.
                .CommandText = "SELECT COALESCE(SUM(((" & strItemNoBon & "/100)*(100-b.Discount)/100)* " _
                            & "(CASE WHEN COALESCE(ProdIsDisc,0) = 0 THEN 100 ELSE (100-@glbDisc) END)   ),0) AS Total, " _
                            & " 	   COALESCE(SUM(((" & strItemNoBon & "/100)*(100-b.Discount)*(CASE WHEN b.Vat <> 0 THEN 1 ELSE 0 END)/100)*(CASE WHEN COALESCE(ProdIsDisc,0) = 0 THEN 100 ELSE (100-@glbDisc) END)),0) AS TotalWithVAT, " _
                            & " 	   COALESCE(SUM(((" & strItemNoBon & "/100)*(100-b.Discount)*b.Vat/100/100)*(CASE WHEN COALESCE(ProdIsDisc,0) = 0 THEN 100 ELSE (100-@glbDisc) END)),0) AS TotalVAT, " _
                            & " 	   COALESCE(SUM((((" & strItemNoBon & "+(" & strItemNoBon & "/100*b.Vat))/100)*(100-b.Discount)/100)*(CASE WHEN COALESCE(ProdIsDisc,0) = 0 THEN 100 ELSE (100-@glbDisc) END)),0) AS TotalTTC, " _
                            & " 	   COALESCE(SUM(b.Cost*Quantity),0) AS TotalCost, " _
                            & " 	   COALESCE(SUM(" & strItemNoBon & "),0)+COALESCE(SUM(((" & strItemNoBon & ")*b.Vat/100)),0) AS RealTotal, " _
                            & " 	   COALESCE(SUM((((" & strItemNoBon & "+(" & strItemNoBon & "/100*b.Vat))/100)*(100-b.Discount))),0) AS TotalTTCNoGlblDisc, " _
                            & " 	   COALESCE(SUM(Quantity),0) AS Qty, " _
                            & " 	   COUNT(StationId) AS RCount " _
                            & " FROM BillDetailsTemp b LEFT OUTER JOIN Stock a ON b.ProdNumber = a.ProdNumber " _
                            & " WHERE StationId = @StationId " _
                            & " GROUP BY BillNo, BillYear, StationId "

                .Parameters.AddWithValue("@glbDisc", nupGlobalDisc.Value)
                ' Only the rows whose StationId is this machine's sale id are summed. Rows renamed
                ' by HoldSale end in "Hold" and drop out of the totals.
                .Parameters.AddWithValue("@StationId", PcName & "Sale")
            End With

            Try
                ' An SqlException is shown but not rethrown, so DTTotals stays empty and the form
                ' shows zeros.
                .Fill(DTTotals)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' ClearGrdSett is read as it stands when this runs; the settlement table is cleared only
        ' when it is set.
        If ClearGrdSett Then
            DTSaleSettl.Clear()
        End If

        ' GROUP BY returns no row at all when the station has no lines, so COALESCE cannot supply
        ' zeros here; this test does. If the lines carry more than one BillNo/BillYear, only the
        ' first group is read.
        If DTTotals.Rows.Count <> 0 Then
            If onlyPofitAndDisc Then
                TotalCost = CType(DTTotals.Rows(0)("TotalCost"), Decimal)
                ' Formatting with "n2" before converting to Double rounds the value to two
                ' decimals, matching what the boxes show.
                InvTotalTTCWithoutGlobalDisc = CType(CType(DTTotals.Rows(0)("TotalTTCNoGlblDisc"), Decimal).ToString("n2"), Double)
                CalculateReturnCashDiscProfit(False)
            Else
                txtTotal.Text = CType(DTTotals.Rows(0)("Total"), Decimal).ToString("n2")
                txtTotalWithVat.Text = CType(DTTotals.Rows(0)("TotalWithVAT"), Decimal).ToString("n2")
                txtTotalVAT.Text = CType(DTTotals.Rows(0)("TotalVAT"), Decimal).ToString("n2")
                txtTotalTTC.Text = CType(DTTotals.Rows(0)("TotalTTC"), Decimal).ToString("n2")
                InvTotalTTCWithoutGlobalDisc = CType(CType(DTTotals.Rows(0)("TotalTTCNoGlblDisc"), Decimal).ToString("n2"), Double)
                ' Qty and RCount are shown as returned, without two-decimal formatting.
                txtTotQty.Text = CType(DTTotals.Rows(0)("Qty"), String)
                txtTotItems.Text = CType(DTTotals.Rows(0)("RCount"), String)
                txtRealTot.Text = CType(DTTotals.Rows(0)("RealTotal"), Decimal).ToString("n2")

                Try
                    ' When currency 1 is selected, TotalTTC is divided by the last rate for
                    ' currency 2 and labelled with item 1's symbol. Otherwise it is multiplied by
                    ' txtRate; for example, 3000 at rate 1500 gives 2.00 in one direction, and 2 ×
                    ' 1500 gives 3000 in the other.
                    If cboCurrency.SelectedValue = 1 Then
                        lblTotalTTCusd.Text = CType(DTTotals.Rows(0)("TotalTTC") / SelectLastRate(2), Decimal).ToString("n2") & " " & cboCurrency.Items(1).Item("CurrSymb")
                    Else
                        lblTotalTTCusd.Text = CType(DTTotals.Rows(0)("TotalTTC") * CType(txtRate.Text, Decimal), Decimal).ToString("n2") & " " & cboCurrency.Items(0).Item("CurrSymb")
                    End If
                Catch ex As Exception
                    ' Any failure, such as rate text that does not parse, blanks the converted
                    ' total instead of stopping the recalculation.
                    lblTotalTTCusd.Text = ""
                End Try

                ' The totals just changed, so settlement and return amounts entered against the
                ' old totals are reset.
                txtSettLL.Text = "0.00"
                txtSettUS.Text = "0.00"
                txtRetLL.Text = "0.00"
                txtRetUS.Text = "0.00"

                ' CalculateReturnCashDiscProfit runs after TotalCost is stored, so the profit it
                ' works out uses the cost just read.
                TotalCost = CType(DTTotals.Rows(0)("TotalCost"), Decimal)
                CalculateReturnCashDiscProfit(False)
            End If

            Try
                ' The global discount amount is recovered from the discounted TotalTTC. At TTC 190
                ' and 5 percent, 190/0.95 − 190 = 10.00. At 100 percent the divisor is zero and
                ' the catch shows 0.00. In the onlyPofitAndDisc case this reads txtTotalTTC as it
                ' stood before this call.
                txtGlobalDisc.Text = (CType(txtTotalTTC.Text, Decimal) / ((100 - nupGlobalDisc.Value) / 100) - CType(txtTotalTTC.Text, Decimal)).ToString("n2")
            Catch ex As Exception
                txtGlobalDisc.Text = "0.00"
            End Try
        Else
            txtTotal.Text = "0.00"
            txtTotalWithVat.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalTTC.Text = "0.00"
            txtTotQty.Text = "0.00"
            txtTotItems.Text = "0.00"
            txtProfit.Text = "0.00"
            lblProfitPer.Text = "0.00"
            txtRealTot.Text = "0.00"
            txtDisc.Text = "0.00"
            lblDiscPer.Text = "0.00%"
            ' TotalCost is zeroed along with the boxes, so later profit figures do not use the
            ' previous bill's cost.
            TotalCost = 0
            txtSettLL.Text = "0.00"
            txtSettUS.Text = "0.00"
            txtRetLL.Text = "0.00"
            txtRetUS.Text = "0.00"
            lblTotalTTCusd.Text = ""
            txtGlobalDisc.Text = "0.00"
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into entry mode for a new or modified bill. Navigation, print and delete are
    ''' switched off, and the line, client and payment inputs are opened.
    ''' </summary>
    Private Sub EnableButtons()
        grdDetails.ReadOnly = False
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnNextMonth.Enabled = False
        btnPreviousMonth.Enabled = False
        btnTreatment.Enabled = True
        btnOffers.Enabled = True
        cboMonth.Enabled = False
        btnSearchSN.Enabled = False
        btnPayTerms.Enabled = False
        btnClientsList.Enabled = True
        btnAddClient.Enabled = True
        btnSettlement.Enabled = True
        txtClientName2.ReadOnly = False
        txtRemarks.ReadOnly = False
        txtBillProduct.ReadOnly = False
        ' Substring needs pCurrentSecurity to be at least 96 characters long. When the flag is not
        ' 1, the date and employee controls keep whatever state they had, which DisableButtons
        ' leaves off.
        If pCurrentSecurity.Substring(95, 1) = 1 Then
            txtDate.Enabled = True
            btnEmpList.Enabled = True
        End If
        btnTest.Enabled = False
        btnSalesman.Enabled = True
        cboCurrency.Enabled = True
        GroupBoxSaleReturn.Enabled = True
        nupGlobalDisc.Enabled = True
        ckBxWSale.Enabled = True
        lblMessage.Text = ""
        txtRetUS.ReadOnly = False
        txtRetLL.ReadOnly = False
        txtSettRate.ReadOnly = False
        txtRetRate.ReadOnly = False
        txtSettLL.ReadOnly = False
        txtSettUS.ReadOnly = False
        txtRetUS.Text = "0.00"
        txtRetLL.Text = "0.00"
        txtSettRate.Text = "1.00"
        txtRetRate.Text = "1.00"
        txtSettLL.Text = "0.00"
        txtSettUS.Text = "0.00"

        ' For a credit note both buttons are hidden. Otherwise they are shown only when config
        ' character 105 is 0, and any other value leaves their visibility unchanged.
        If blnIsCreditNote Then
            btnSettlement.Visible = False
            btnDiscExclude.Visible = False
        Else
            If pCurrentConfig.Substring(105, 1) = 0 Then
                btnSettlement.Visible = True
                btnDiscExclude.Visible = True
            End If
        End If

        PanelTouch.Enabled = True
        txtGlobalDisc.ReadOnly = False
        txtTotalTTC.ReadOnly = False

        ' Both flags must be 1 for the discount and profit panels to appear; nothing here hides
        ' them again.
        If pCurrentConfig.Substring(9, 1) = 1 AndAlso pCurrentSecurity.Substring(7, 1) = 1 Then
            PanelSaleDisc.Visible = True
            PanelSaleProfit.Visible = True
        End If

        Try
            ' The settlement and return currencies default to the other currency: CurrNo 1 selects
            ' 2, and any other value selects 1. The empty catch keeps the defaults when there is
            ' no config row or no such value.
            If pDTConfig.Rows(0).Item("CurrNo") = 1 Then
                cboSettCurr.SelectedValue = 2
                cboRetCurr.SelectedValue = 2
            Else
                cboSettCurr.SelectedValue = 1
                cboRetCurr.SelectedValue = 1
            End If
        Catch ex As Exception

        End Try

        ' Each payment button is hidden when its config character is 0. None is made visible here,
        ' so a hidden button stays hidden until other code shows it.
        If pCurrentConfig.Substring(20, 1) = 0 Then
            btnPayPoints.Visible = False
        End If
        If pCurrentConfig.Substring(21, 1) = 0 Then
            btnPayGift.Visible = False
        End If
        If pCurrentConfig.Substring(22, 1) = 0 Then
            btnCash.Visible = False
        End If
        If pCurrentConfig.Substring(23, 1) = 0 Then
            btnCheck.Visible = False
        End If
        If pCurrentConfig.Substring(24, 1) = 0 Then
            btnCCD.Visible = False
        End If
        If pCurrentConfig.Substring(32, 1) = 0 Then
            btnDiscount.Visible = False
        End If

        Dim msgSettlement As Boolean = True

        ' Only config character 0 decides whether the second-currency settlement and return fields
        ' below are hidden.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            msgSettlement = False
        End If

        If Not msgSettlement Then
            lblSettLL.Visible = False
            lblRetLL.Visible = False
            lblSettAnd1.Visible = False
            lblSettAnd2.Visible = False
            lblSettRate1.Visible = False
            lblSettRate2.Visible = False
            txtSettUS.Visible = False
            txtRetUS.Visible = False
            txtSettRate.Visible = False
            txtRetRate.Visible = False
            cboSettCurr.Visible = False
            cboRetCurr.Visible = False

        End If

        ' Unsettlement and remarks belong to saved bills, so they are off in entry mode and turned
        ' back on by DisableButtons.
        btnUnsettlement.Enabled = False
        btnRemarks.Visible = False

        ' This runs last, so pBelbeNor overrides the visibility set above. Keep it after the
        ' credit-note block.
        If pBelbeNor Then
            btnSettlement.Visible = False
            btnDiscExclude.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to browse mode, broadly the reverse of EnableButtons. The grid becomes
    ''' read-only and navigation comes back.
    ''' </summary>
    Private Sub DisableButtons()
        grdDetails.ReadOnly = True
        ' Delete is enabled here and may be switched off again by the security check below, so the
        ' check must stay after this line.
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnNextMonth.Enabled = True
        btnPreviousMonth.Enabled = True
        btnTreatment.Enabled = False
        btnOffers.Enabled = False
        btnClose.Enabled = True
        ' Modify is only ever disabled here, never enabled; when the security flag is 1 it keeps
        ' its previous state.
        If pCurrentSecurity.Substring(10, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(11, 1) = 0 Then
            btnDelete.Enabled = False
        End If
        cboMonth.Enabled = True
        btnSearchSN.Enabled = True
        btnPayTerms.Enabled = True
        btnTest.Enabled = True
        btnClientsList.Enabled = False
        btnEmpList.Enabled = False
        btnSalesman.Enabled = False
        btnAddClient.Enabled = False
        btnSettlement.Enabled = False
        txtClientName2.ReadOnly = True
        txtRemarks.ReadOnly = True
        txtBillProduct.ReadOnly = True
        txtDate.Enabled = False
        cboCurrency.Enabled = False
        GroupBoxSaleReturn.Enabled = False
        nupGlobalDisc.Enabled = False
        lblMessage.Text = ""
        ' The settlement amounts and rates are reset to 0.00 and 1.00, matching the values
        ' EnableButtons sets, so the two modes start from the same figures.
        lblTotalRest.Text = ""
        txtDisc.Text = "0"
        txtCoverage.Text = ""

        cboImportReturn.Visible = False
        btnImport.Visible = False
        btnDelReturn.Visible = False

        ckBxWSale.Enabled = False
        txtRetUS.ReadOnly = True
        txtRetLL.ReadOnly = True
        txtSettRate.ReadOnly = True
        txtRetRate.ReadOnly = True
        txtSettLL.ReadOnly = True
        txtSettUS.ReadOnly = True
        txtRetUS.Text = "0.00"
        txtRetLL.Text = "0.00"
        txtSettRate.Text = "1.00"
        txtRetRate.Text = "1.00"
        txtSettLL.Text = "0.00"
        txtSettUS.Text = "0.00"
        PanelSett.Visible = False
        btnSettlement.Visible = False
        btnDiscExclude.Visible = False

        PanelTouch.Enabled = False
        txtGlobalDisc.ReadOnly = True
        txtTotalTTC.ReadOnly = True

        ShowHideCostColumn(True)
        lblTotalTTCusd.Text = ""
        btnUnsettlement.Enabled = True
        btnRemarks.Visible = True

    End Sub

    ''' <summary>
    ''' Starts a new bill. The New and Close buttons become Save and Cancel, the station's temporary
    ''' lines are emptied, the default client "1" is loaded, and the header, totals and grid are
    ''' reset.
    ''' </summary>
    Private Sub AutoSale()
        btnNew.Image = My.Resources.Save
        btnNew.Text = "&Save"
        btnClose.Text = "&Cancel"
        btnModify.Enabled = False

        EnableButtons()

        ' The station's temporary lines are emptied before the grid is cleared, so a new bill does
        ' not inherit lines left from an earlier sale.
        EmptyBillDetailTemp("Sale", blnIsCreditNote)

        txtClientNo.Text = "1"

        GetClientOrgInfo()

        If pCurrentConfig.Substring(61, 1) = 0 Then
            FillDTClientEmp("Emp")
        End If

        ' The date is set before FillInvAutoNbr reads its year, and the currency before
        ' SelectLastRate reads its value, so these lines must stay in this order.
        txtDate.Value = Now()
        txtInvYear.Text = Now.Year
        cboCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)

        ' Sales and credit notes are numbered separately. The extra filter counts only rows with
        ' IsReturn 0 or NULL for a sale, and IsReturn = 1 for a credit note.
        txtInvNo.Text = FillInvAutoNbr("BillTitle", "BillNo", "BillYear", txtDate.Value.Year, objConn, IIf(Not blnIsCreditNote, " AND COALESCE(IsReturn,0) = 0 ", " AND IsReturn = 1 "))
        txtClientName2.Text = ""
        txtRemarks.Text = ""
        txtBillProduct.Text = ""
        txtTotal.Text = "0.00"
        txtTotalWithVat.Text = "0.00"
        txtTotalVAT.Text = "0.00"
        txtTotalTTC.Text = "0.00"
        txtDisc.Text = "0"
        txtProfit.Text = "0"
        txtRealTot.Text = "0"
        txtTotItems.Text = "0"
        txtTotQty.Text = "0"

        nupGlobalDisc.Value = 0
        txtGlobalDisc.Text = "0.00"

        pDiscount = 0
        If blnIsCreditNote Then
            RbtnReturn.Checked = True
        Else
            RbtnSale.Checked = True

        End If
        txtSalesmanNo.Text = "0"
        txtSalesmanName.Text = ""
        txtFinancialNo.Text = ""
        txtAge.Text = ""
        txtAddress.Text = ""
        txtBillProduct.Text = ""
        txtPhoneNo.Text = ""
        DT1.Clear()
        DTSaleSettl.Clear()
        ' AddGrdDataRowNew must run before row 0 is selected, because the grid was just emptied
        ' and the selection needs at least one row.
        AddGrdDataRowNew()
        grdDetails.Focus()
        grdDetails.Rows(0).Cells("Description").Selected = True

    End Sub

    ''' <summary>
    ''' The button text is the only record of whether a sale is held. Changing the "&amp;Hold Sale"
    ''' caption without changing this test would break the toggle.
    ''' </summary>
    Private Sub HoldSale()

        If btnHold.Text = "&Hold Sale" Then

            btnHold.Text = "&Back To Sale"
            btnHold.Image = My.Resources.Back

            Dim DA291 As New SqlClient.SqlDataAdapter

            ' dtHold keeps a snapshot of the held lines, which CheckSaleHoldTempData receives when
            ' the sale is brought back.
            dtHold = New DataTable

            With DA291
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT BillNo, BillYear, BillType AS Type, ProdNumber AS Code, Quantity AS Qty, ExpDate AS Expiry, Discount AS 'Disc%', " _
                                & "       Cost, Sale, VAT, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, IsReturn" _
                                & " FROM BillDetailsTemp WHERE StationId = @StationId "

                    .Parameters.AddWithValue("@StationId", PcName & "Sale")
                End With
                Try
                    .Fill(dtHold)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            End With

            Dim cmd As New SqlClient.SqlCommand

            With cmd
                .Connection = objConn
                ' Appending 'Hold' turns the station id into PcName followed by "SaleHold", the
                ' exact value the restore branch looks for. The station's sale id is then free for
                ' a new bill.
                .CommandText = "UPDATE BillDetailsTemp SET StationId = StationId + 'Hold' WHERE StationId = @StationId "
                .Parameters.AddWithValue("@StationId", PcName & "Sale")
                objConn.Open()

                Try
                    .ExecuteNonQuery()
                Catch myerror As System.Data.SqlClient.SqlException
                    MessageBox.Show(myerror.Message)
                End Try
                objConn.Close()
            End With

            ' The global discount is kept in decGlobDisc and zeroed, so the interim sale starts
            ' without it; the restore branch puts it back.
            decGlobDisc = nupGlobalDisc.Value
            nupGlobalDisc.Value = 0
            txtSettLL.Text = "0.00"
            txtSettUS.Text = "0.00"
            txtRetLL.Text = "0.00"
            txtRetUS.Text = "0.00"

            FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
            AddGrdDataRowNew()
            grdDetails.Focus()
            grdDetails.Rows(0).Cells("Description").Selected = True

        Else

            btnHold.Text = "&Hold Sale"
            btnHold.Image = My.Resources.Hold

            Dim cmd As New SqlClient.SqlCommand

            With cmd
                .Connection = objConn
                ' The restore moves the held lines back under the sale id and stamps them with the
                ' current invoice number. Lines entered during the hold keep the same station id,
                ' so both sets appear in the grid afterwards.
                .CommandText = "UPDATE BillDetailsTemp SET StationId = @StationId, BillNo = @BillNo WHERE StationId = @StationIdHold"
                .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
                .Parameters.AddWithValue("@StationId", PcName & "Sale")
                .Parameters.AddWithValue("@StationIdHold", PcName & "SaleHold")
                objConn.Open()

                Try
                    .ExecuteNonQuery()
                Catch myerror As System.Data.SqlClient.SqlException
                    MessageBox.Show(myerror.Message)
                End Try
                objConn.Close()
            End With

            nupGlobalDisc.Value = decGlobDisc
            txtSettLL.Text = "0.00"
            txtSettUS.Text = "0.00"
            txtRetLL.Text = "0.00"
            txtRetUS.Text = "0.00"

            FillgrdDetails("BillDetailsTemp", blnIsCreditNote)

            ' When CheckSaleHoldTempData returns True, the grid is loaded a second time so it
            ' shows whatever that call changed.
            If CheckSaleHoldTempData(dtHold) Then
                FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
            End If

            AddGrdDataRowNew()
            grdDetails.Focus()
            ' The current cell is moved to the last row, the empty entry row added just above, so
            ' typing continues after the restored lines.
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
            grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
        End If

        ' Recalculates in both directions, because the lines counted under the station's sale id
        ' have just changed.
        CalculateTotals(False)

    End Sub

    ''' <summary>
    ''' Marks grid rows whose products are linked to another grid row's product through the InterGen
    ''' table. Matching rows are painted blue on pink, and existing colours are never reset here.
    ''' </summary>
    Private Sub InteractionOld()

        If grdDetails.RowCount = 0 Then Exit Sub

        DT23.Clear()

        With DA23
            .SelectCommand = New SqlClient.SqlCommand
            .SelectCommand.Connection = objConn

            Dim I, J, K As Integer

            For I = 0 To grdDetails.RowCount - 1
                If Not grdDetails.Rows(I).IsNewRow Then
                    ' The CTE collects the Generic groups of the row's product through ProdGen.
                    ' The main query then lists the Stock products whose ProdGen groups appear in
                    ' InterGen as InterNo against one of those groups.
                    .SelectCommand.CommandText = "WITH Altern AS (Select Generic.PhgNo FROM Generic INNER JOIN ProdGen ON Generic.PhgNo = ProdGen.GenerNo " _
                                                & " WHERE ProdGen.ProdNumber = @ProdNumber) " _
                                                & "SELECT DISTINCT Stock.ProdNumber, Stock.ProdName " _
                                                & "FROM   InterGen INNER JOIN " _
                                                & "Stock  INNER JOIN ProdGen " _
                                                & " ON    Stock.ProdNumber    = ProdGen.ProdNumber " _
                                                & " ON    InterGen.InterNo = ProdGen.GenerNo " _
                                                & "INNER  JOIN Altern ON InterGen.GenerNo = Altern.PhgNo " _
                                                & "ORDER BY Stock.ProdName "
                    ' The same command is reused for every row, so the parameter is cleared first;
                    ' otherwise a second @ProdNumber would be added.
                    .SelectCommand.Parameters.Clear()
                    ' An empty Code cell is sent as DBNull, which matches no ProdGen row and
                    ' returns an empty list.
                    .SelectCommand.Parameters.AddWithValue("@ProdNumber", If(grdDetails.Rows(I).Cells("Code").Value, DBNull.Value))

                    ' Fill appends, so the previous row's matches are cleared before each query.
                    DT23.Clear()
                    .Fill(DT23)

                    ' Every match is compared with every grid row, including the row being
                    ' checked, so a product listed against its own groups colours its own row.
                    For J = 0 To DT23.Rows.Count - 1
                        For K = 0 To grdDetails.RowCount - 1
                            If DT23.Rows(J).Item("ProdNumber") = grdDetails.Rows(K).Cells("Code").Value Then
                                grdDetails.Rows(K).DefaultCellStyle.ForeColor = Color.Blue
                                grdDetails.Rows(K).DefaultCellStyle.BackColor = Color.Pink
                            End If
                        Next
                    Next

                End If
            Next
        End With

    End Sub

#End Region

End Class
