' Handles the stock list grid on this form: incremental search over descriptions, moving between
' the search box and the grid with the keyboard, deleting rows while editing, and switching filter
' controls on and off by mode. It also picks size and colour codes through the shared
' SuppliersList dialog and builds offer lists stored in OfferDiscountStock. The dialogs pass
' values through the shared variables pFormName, pProdNumber, pStrCode and pStrName. The caption
' of btnModify acts as the mode flag: "&Save" means editing, "&Modify" means idle and "&Modify
' Offer" means an offer list is shown. btnViewOffersList_Click loads an offer into the grid and
' sets blnTransfer and strView, and btnAddToOffer_Click writes the selected rows and then reloads
' through that same button.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management
Imports System.Data.SqlServerCe
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Globalization

Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

#Region "  Public SUbs & Functions  "
    ''' <summary>
    ''' Deleting is allowed only while btnModify reads "&amp;Save". With an empty grid, or when the
    ''' user answers No, nothing changes. Removing the row is left to RemoveRowInGrd, which gets the
    ''' current row object.
    ''' </summary>
    Private Sub btnDelItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelItem.Click

        If btnModify.Text = "&Save" Then
            If (grdListStock.RowCount <> 0) Then
                ' The prompt reads the current row's cells by column name, so the bound view must
                ' have both a Description and an IteNo column.
                If MessageBox.Show("Are You Sure You Want to Delete this Item: " & grdListStock.CurrentRow.Cells("Description").Value _
                                   & vbNewLine & "Code: " & grdListStock.CurrentRow.Cells("IteNo").Value & "?", "Attention", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then

                    RemoveRowInGrd(grdListStock.CurrentRow)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every mode radio button and every filter check box and text box. Because
    ''' text boxes are included, each keystroke in a filter box also clears txtSearch and hides
    ''' btnTransfer.
    ''' </summary>
    Private Sub rbtnTransfer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnStockAdjustment.CheckedChanged, rbtnTransfer.CheckedChanged, _
            cboAllowDisc.SelectedValueChanged, cboProductions.SelectedValueChanged, cboVat.SelectedValueChanged, _
            ckBxVAT.CheckedChanged, txtPrice2.TextChanged, cboPrice2.SelectedValueChanged, cboQty1.SelectedValueChanged, cboPrice1.SelectedValueChanged, txtQty1.TextChanged, ckBxPrice.CheckedChanged, cboQty2.SelectedValueChanged, txtQty2.TextChanged, _
            ckBxQty.CheckedChanged, ckBxDisc.CheckedChanged, txtItemNo.TextChanged, ckBxItem.CheckedChanged, ckBxTyp.CheckedChanged, txtCountNo.TextChanged, txtBrandNo.TextChanged, txtSupNo.TextChanged, ckBxCount.CheckedChanged, ckBxBrand.CheckedChanged, ckBxSup.CheckedChanged, rbtnOffers.CheckedChanged, txtTypNo.TextChanged, txtFormNo.TextChanged, txtWtVolNo.TextChanged, txtGenericNo.TextChanged, ckBxWtVol.CheckedChanged, ckBxForm.CheckedChanged, ckBxGeneric.CheckedChanged, txtFamilyNo.TextChanged, txtWarehouseNo.TextChanged, txtZoneNo.TextChanged, txtBinNo.TextChanged, ckBxBin.CheckedChanged, ckBxFamily.CheckedChanged, ckBxWarehouse.CheckedChanged, ckBxZone.CheckedChanged

        ' Everything offer-related is hidden first, so leaving Offers mode leaves none of it
        ' visible; the Offers branch below turns it back on.
        cboOffersToAdd.Visible = False
        cboOffersToAdd.Enabled = False
        btnAddOffer.Visible = False
        GroupBoxOffers.Visible = False
        btnChangePrices.Visible = False

        ' The detail filters are only available in Transfer and Offers modes; any other mode
        ' disables them.
        If rbtnTransfer.Checked = True Or rbtnOffers.Checked = True Then
            GroupBoxDetails.Enabled = True
            ckBxGeneric.Enabled = True
            ckBxFamily.Enabled = True
            ckBxZone.Enabled = True
            ckBxBin.Enabled = True

            If rbtnOffers.Checked = True Then
                cboOffersToAdd.Visible = True
                cboOffersToAdd.Enabled = True
                btnAddOffer.Visible = True
                GroupBoxOffers.Visible = True
            End If

        Else
            GroupBoxDetails.Enabled = False

            ' These four criteria are unchecked as well as disabled, so they come back switched
            ' off rather than frozen in their last state when Transfer or Offers is chosen again.
            ckBxGeneric.Checked = False
            ckBxGeneric.Enabled = False
            ckBxFamily.Checked = False
            ckBxFamily.Enabled = False
            ckBxZone.Checked = False
            ckBxZone.Enabled = False
            ckBxBin.Checked = False
            ckBxBin.Enabled = False

        End If
        ' Clearing the text raises txtSearch_TextChanged, which runs SearchForItem if
        ' btnViewDetails is enabled.
        txtSearch.Text = ""

        btnTransfer.Visible = False
        ' btnModify is hidden only in the idle state. While it reads "&Save" or "&Modify Offer" it
        ' stays visible.
        If btnModify.Text = "&Modify" Then
            btnModify.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The Stock form is opened only when both its New and Modify buttons show their idle captions,
    ''' so a record being created or edited there is never replaced.
    ''' </summary>
    Private Sub grdListStock_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListStock.CellDoubleClick
        If grdListStock.RowCount <> 0 Then
            If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then

                Stock.MdiParent = MainMenu
                Stock.Show()
                Stock.Select()


                ' blnTransfer picks the key column. btnViewOffersList_Click sets it True when its
                ' result has rows, and that result keys products by Code; otherwise the IteNo
                ' column is read.
                If blnTransfer = True Then
                    pProdNumber = grdListStock.CurrentRow.Cells("Code").Value
                Else
                    pProdNumber = grdListStock.CurrentRow.Cells("IteNo").Value
                End If

                ' The product number reaches the Stock form through the shared pProdNumber.
                Stock.FindStockItem(pProdNumber)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops the grid from showing its default error dialog
    ''' for cell values it cannot display.
    ''' </summary>
    Private Sub grdListStock_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdListStock.DataError


    End Sub

    ''' <summary>
    ''' The search runs on every change of the text, but only while btnViewDetails is enabled.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        If btnViewDetails.Enabled Then
            SearchForItem()
        End If

    End Sub

    ''' <summary>
    ''' While the Description column is current, typed keys are redirected into txtSearch, so the
    ''' user can keep typing a search from inside the grid. Appending the text raises TextChanged,
    ''' which moves the current cell to the next match. For example, typing "b" then "r" with
    ''' Starting selected lands on the first description that begins with "br".
    ''' </summary>
    Private Sub grdListStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdListStock.KeyPress

        If grdListStock.Columns.Count > 0 AndAlso grdListStock.CurrentCell IsNot Nothing Then
            If grdListStock.Columns(grdListStock.CurrentCell.ColumnIndex).Name = "Description" Then
                txtSearch.Focus()
                txtSearch.SelectionStart = txtSearch.TextLength
                ' Backspace has character code 8, the same value as Keys.Back. It is replayed
                ' through SendKeys after the focus moves, because appending it would add a control
                ' character instead of deleting one.
                If Asc(e.KeyChar) = Keys.Back Then
                    SendKeys.Send("{BACKSPACE}") 'Send Backspace
                Else
                    txtSearch.Text = txtSearch.Text & e.KeyChar
                End If
                txtSearch.SelectionStart = txtSearch.TextLength


            End If
        End If

    End Sub
    ''' <summary>
    ''' Arrow and page keys in the search box move the focus to the grid and replay the key there.
    ''' Setting e.Handled keeps the text box from acting on the key itself.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grdListStock.Focus()

            ' SendKeys delivers the key after the focus change, so the grid, not the text box,
            ' receives it.
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            grdListStock.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe and {PGUP} as a 1.
            SendKeys.Send("{DOWN " & grdListStock.DisplayedRowCount(False) & "}")
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            grdListStock.Focus()
            SendKeys.Send("{UP}")
        ElseIf e.KeyCode = Keys.PageUp Then
            e.Handled = True
            grdListStock.Focus()

            SendKeys.Send("{UP " & grdListStock.DisplayedRowCount(False) & "}")
        End If

    End Sub

    ''' <summary>
    ''' Linear scan that stops at the first row whose Description matches txtSearch in the mode
    ''' chosen by the three radio buttons. Both sides are lowercased, so matching ignores case.
    ''' Starting uses the pattern "text*", Including uses "*text*" and Ending uses "*text". For
    ''' example, "cola" matches "Coca Cola 1L" under Including but not under Starting. An empty
    ''' search matches every row, so the first row is chosen. If no radio button is checked, nothing
    ''' matches.
    ''' </summary>
    Private Sub SearchForItem()

        Dim blnResult As Boolean = True

        With grdListStock
            If (.RowCount <> 0) Then
                Dim intRow As Integer = 0
                Dim blnFound As Boolean = False
                Try
                    For i As Integer = 0 To (.RowCount - 1)
                        If RBtnStarting.Checked Then
                            ' The typed text is used as a Like pattern, so characters such as ?, #
                            ' and * act as wildcards rather than literals.
                            If .Rows(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                                intRow = i
                                blnFound = True
                                Exit For

                            End If
                        ElseIf RBtnIncluding.Checked Then
                            If .Rows(i).Cells("Description").Value.ToString.ToLower Like "*" & txtSearch.Text.ToLower & "*" Then
                                intRow = i
                                blnFound = True
                                Exit For

                            End If
                        ElseIf RBtnEnding.Checked Then
                            If .Rows(i).Cells("Description").Value.ToString.ToLower Like "*" & txtSearch.Text.ToLower Then
                                intRow = i
                                blnFound = True
                                Exit For

                            End If
                        End If
                    Next
                Catch ex As ArgumentException
                End Try

                If blnFound Then
                    ' Setting CurrentCell scrolls the row into view and keeps Description as the
                    ' current column, so the grid's KeyPress handler goes on forwarding typed
                    ' keys.
                    .CurrentCell = .Rows(intRow).Cells("Description")

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Checking the box opens the size picker at once. Unchecking it clears both the code and the
    ''' name, so no size stays filled in.
    ''' </summary>
    Private Sub ckBxSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSize.CheckedChanged
        If ckBxSize.Checked = False Then
            btnSize.Enabled = False
            txtSizeNo.Text = ""
            txtSize.Text = ""
        Else
            btnSize.Enabled = True
            btnSize.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the size box: checking opens the colour picker and unchecking clears the
    ''' code and the name.
    ''' </summary>
    Private Sub ckBxColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxColor.CheckedChanged
        If ckBxColor.Checked = False Then
            btnColor.Enabled = False
            txtColorNo.Text = ""
            txtColor.Text = ""
        Else
            btnColor.Enabled = True
            btnColor.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' SuppliersList is a general picker whose content is chosen by pFormName, and pProdNumber
    ''' carries the current code in. The form is disposed after each use, so the next ShowDialog
    ''' gets a fresh default instance. An empty pStrCode on return means nothing was chosen, and the
    ''' fields keep their values.
    ''' </summary>
    Private Sub btnSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSize.Click

        pFormName = "Sizes"
        pProdNumber = txtSizeNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtSizeNo.Text = pStrCode
            txtSize.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the category combo; its selected value is kept when the box is
    ''' unchecked.
    ''' </summary>
    Private Sub ckBxCateg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxCateg.CheckedChanged
        If ckBxCateg.Checked = False Then
            cboCategory.Enabled = False
        Else
            cboCategory.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnSize_Click, with pFormName set to "Colors".
    ''' </summary>
    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click

        pFormName = "Colors"
        pProdNumber = txtColorNo.Text
        SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtColorNo.Text = pStrCode
            txtColor.Text = pStrName
        End If
    End Sub

    Private Sub btnAddToOffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToOffer.Click
        Dim i, intCount As Integer
        intCount = 0
        For i = 0 To grdListStock.Rows.Count - 1
            If grdListStock.Rows(i).Cells("Select").Value = True Then
                intCount += 1
            End If
        Next
        ' Needs an offer selected in cboOffersToAdd; its SelectedItem is read late-bound for an
        ' OfferDiscountName field.
        If MessageBox.Show("Are You Sure You Want To Add the " & intCount.ToString("n0") & " Selected Items to " & cboOffersToAdd.SelectedItem.item("OfferDiscountName") & " List?", "Attention", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ''''''''''''''''''''''''''''''''''''Update OfferDiscountStock''''''''''''''''''''''''''''''''''

            Dim strSQLUpdate As String = "DECLARE @tbStock AS table (ProdNumber int NOT NULL, Sale decimal(18,2) NOT NULL, SaleCurr int NOT NULL, Discount Decimal(18,2) NOT NULL, VAT Decimal(18,2) NOT NULL); "
            Dim intCounted As Integer = 0
            For i = 0 To grdListStock.Rows.Count - 1
                If grdListStock.Rows(i).Cells("Select").Value = True Then
                    ' If any ticked row fails to convert, for example an empty Sale cell, the
                    ' message is shown and the whole operation stops before anything reaches the
                    ' database, leaving the form in its editing state.
                    Try
                        Dim intCode As Integer = CInt(grdListStock.Rows(i).Cells("Code").Value)
                        Dim dblSale As Double = CDbl(grdListStock.Rows(i).Cells("Sale").Value)
                        Dim intSaleCurr As Integer = CInt(grdListStock.Rows(i).Cells("SaleCurr").Value)
                        Dim dblDiscount As Double = CDbl(grdListStock.Rows(i).Cells("Disc%").Value)
                        Dim dblVAT As Double = CDbl(grdListStock.Rows(i).Cells("VAT").Value)

                        ' Decimals are written with the invariant culture, so a sale typed as 12,5
                        ' under a comma-decimal locale goes into the SQL as 12.5.
                        strSQLUpdate &= "INSERT INTO @tbStock VALUES(" & intCode & ", " & dblSale.ToString(CultureInfo.InvariantCulture) & ", " & intSaleCurr & ", " & dblDiscount.ToString(CultureInfo.InvariantCulture) & ", " & dblVAT.ToString(CultureInfo.InvariantCulture) & "); "
                        intCounted += 1
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return
                    End Try
                End If
            Next
            ' With no ticked rows nothing is executed, but the form still leaves editing and
            ' reloads below.
            If intCounted > 0 Then
                ' The Old columns copy the product's current values from Stock at the moment it is
                ' added, with OldDiscount taken from CDiscount. The INNER JOIN means that codes
                ' with no Stock row are deleted but not inserted again.
                strSQLUpdate &= "DELETE FROM OfferDiscountStock WHERE OfferDiscountNo = @OfferDiscountNo AND ProdNumber IN (SELECT ProdNumber FROM @tbStock); " & _
                             " INSERT INTO OfferDiscountStock (OfferDiscountNo, ProdNumber, Sale, SaleCurr, VAT, Discount, OldSale, OldSaleCurr, OldVAT, OldDiscount) " & vbNewLine & _
                             "                             SELECT @OfferDiscountNo AS OfferDiscountNo, a.ProdNumber, b.Sale, b.SaleCurr, b.VAT, b.Discount," & vbNewLine & _
                             "                                    a.Sale AS OldSale, a.SaleCurr AS OldSaleCurr, a.Vat AS OldVAT, a.CDiscount AS OldDiscount" & vbNewLine & _
                             "                             FROM Stock a INNER JOIN @tbStock b ON a.ProdNumber = b.ProdNumber "
                Dim myCmd As New SqlCommand
                With myCmd
                    .Connection = objConn
                    .CommandText = strSQLUpdate
                    ' The offer number is the only parameter, and both the DELETE and the INSERT
                    ' use it.
                    .Parameters.AddWithValue("@OfferDiscountNo", cboOffersToAdd.SelectedValue)
                    ' The connection is opened just for this batch and closed on both success and
                    ' SqlException.
                    objConn.Open()
                    Try
                        Dim intRows As Integer = .ExecuteNonQuery()
                    Catch ex As SqlException
                        objConn.Close()
                        MsgBox(ex.Message)
                        Return
                    End Try
                    objConn.Close()
                End With
            End If

            ''''''''''''''''''''''''''''''''''''Update OfferDiscountStock''''''''''''''''''''''''''''''''''

            btnClose.Text = "&Close"
            ' Returns the form to browsing: the grid becomes read-only, the search panels are
            ' usable again, and the offer list is reloaded so the grid shows what was stored.
            grdListStock.ReadOnly = True
            PanelModify.Enabled = False
            GroupBoxMain.Enabled = True
            PanelAdSearch.Enabled = True
            btnViewDetails.Enabled = True
            btnAddToOffer.Visible = False
            btnViewOffersList.PerformClick()
        End If
    End Sub

    Private Sub btnAddOffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOffer.Click


        pFormName = "OfferDiscount"

        ' ShowDialog cannot be used on a form that is already visible, so any open Warehouse
        ' window is closed first. pFormName tells it to work on offers.
        Warehouse.Close()
        Warehouse.ShowDialog()
        ' The offer combo is refilled so offers created in the dialog can be chosen.
        FillCboOffers()
    End Sub

    Private Sub btnViewOffersList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOffersList.Click

        If cboOffersToAdd.Items.Count = 0 Then
            MsgBox("You need to create Offer First!", MsgBoxStyle.Information, "Create Offer")
            Return
        End If
        ' The column prefix chooses which prices are shown. An empty prefix reads Sale, SaleCurr,
        ' Discount and VAT; "Old" reads the Stock values captured when the item was added to the
        ' offer.
        Dim strOldNew As String = ""
        If rbtnOldPrices.Checked = True Then
            strOldNew = "Old"
        End If


        ' DT, DA and DV are form-level objects replaced on each load; the grid is bound to DV.
        DT = New DataTable

        ' Qty is the sum of nonzero Items.IteQty for each product, divided by the product's
        ' WeightVol VolValue, or by 1 when it has none. Only products that have a row in the
        ' chosen offer are returned, sorted by description, and Select starts as 1 (ticked) on
        ' every row.
        DA.SelectCommand = New SqlCommand
        ' SaleTTC is Sale*(100-Disc)/100*(VAT/100+1); for example, 100 with 10% off and 11 VAT
        ' gives 90*1.11 = 99.90. Profit% is (Sale*SRate - Cost*CRate)*100 divided by Cost*CRate,
        ' or by 1 when that is zero; sale 12 against cost 10, both at rate 1, gives 20.
        With DA.SelectCommand
            .Connection = objConn
            .CommandTimeout = 100000 'In Seconds
            '''''''''''''''''''''''Using Receipts(Like in Invoice Inventory)
            .CommandText = "WITH VItems AS  " & _
                           "  (SELECT IteNo, SUM(COALESCE(Items.IteQty, 0)) AS Qty " & _
                           "    FROM Items " & _
                           "    WHERE Items.IteQty <> 0 " & _
                           "    GROUP BY IteNo)  " & _
                           "SELECT CONVERT(bit,1) AS 'Select', a.ProdNumber AS Code, a.ProdName AS Description, (COALESCE(b.Qty, 0) / COALESCE(e.VolValue,1)) AS Qty, " & _
                           "       COALESCE(a.AvgCost,0) AS Cost, c.CurrSymb AS Currency, COALESCE(c.CurrRate,1) AS CRate, " & _
                           "       (COALESCE(f." & strOldNew & "Sale,0)) AS Sale, f." & strOldNew & "SaleCurr AS SaleCurr, d.CurrSymb AS Currenc, COALESCE(d.CurrRate,1) AS SRate, f." & strOldNew & "Discount AS 'Disc%', COALESCE(f." & strOldNew & "VAT,0) AS VAT, COALESCE(f." & strOldNew & "Sale*(100-f." & strOldNew & "Discount)/100,0)*((f." & strOldNew & "VAT)/100+1) AS SaleTTC,  " & _
                           "        ((((COALESCE(f." & strOldNew & "Sale,0))*COALESCE(d.CurrRate,1)) - (COALESCE(a.AvgCost,0)*COALESCE(c.CurrRate,1))) * 100 / COALESCE(NULLIF((COALESCE(a.AvgCost,0)*COALESCE(c.CurrRate,1)),0),1) ) AS 'Profit%' " & _
                           "FROM Stock a LEFT OUTER JOIN VItems b ON a.ProdNumber = b.IteNo " & _
                           "           LEFT OUTER JOIN Currencys c ON AvgCostCurr = c.CurrNo " & _
                           "           LEFT OUTER JOIN WeightVol e ON COALESCE(a.WtVolNo,0) = COALESCE(e.VolNo,0) " & _
                           "           LEFT OUTER JOIN OfferDiscountStock f ON a.ProdNumber = f.ProdNumber " & _
                           "           LEFT OUTER JOIN Currencys d ON f." & strOldNew & "SaleCurr = d.CurrNo" & _
                           " WHERE a.ProdNumber IS NOT NULL AND f.ProdNumber IS NOT NULL" & _
                           " AND f.OfferDiscountNo = @OfferDiscountNo" & _
                           " ORDER BY Description "
            '''''''''''''''''''''''''''''''''''Using Receipts(Like in Invoice Inventory)
            .Parameters.AddWithValue("@OfferDiscountNo", cboOffersToAdd.SelectedValue)
        End With

        Try
            DA.Fill(DT) : DV = New DataView(DT)
        Catch ex As SqlException
            MsgBox(ex.Message) : Exit Sub

        End Try


        ' Clearing DataSource first makes the grid rebuild its columns from the new view, so the
        ' layout code below works on fresh columns.
        grdListStock.DataSource = Nothing
        grdListStock.DataSource = DV

        With grdListStock
            .ReadOnly = False
            ' Grid width less 20 is shared out. Each column sized below subtracts from it, and
            ' Description takes what remains at the end. For example, with a width of 800 the
            ' budget starts at 780, and Select and Qty take 110 of it.
            Dim intRemainingColSize As Integer = .Width - 20

            With .Columns("Select")
                .Width = 50
                intRemainingColSize -= 50
                ' Select is the only column left editable, so the user can only tick or untick
                ' items.
                .ReadOnly = False
            End With
            With .Columns("Code")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("Qty")
                .ReadOnly = True
                .Width = 60 : intRemainingColSize -= 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Sale")
                .ReadOnly = True
                ' pCurrentConfig is read as a string of one-character flags. Each column's
                ' visibility depends on the digit at a fixed position being 1.
                If CDbl(pCurrentConfig.Substring(105, 1)) = 1 Then 'Separate Invoice Screens
                    .Visible = False
                Else
                    .Width = 80
                    intRemainingColSize -= 80
                    .Visible = True
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            .Columns("SaleCurr").Visible = False

            With .Columns("SaleTTC")
                .ReadOnly = True
                If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                    .Width = 80 : intRemainingColSize -= 80
                    .Visible = True
                Else
                    .Visible = False
                End If
                .HeaderText = "Sale TTC"

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            ' These blocks set a layout only when the view has the column. This query supplies
            ' Disc%, Cost, Profit% and both currency columns, but not Expiry, SizCol, the location
            ' columns, Warehouse, Volume or NSSF.
            If .Columns.Contains(.Columns("Disc%")) Then
                With .Columns("Disc%")
                    .ReadOnly = True
                    If CDbl(pCurrentConfig.Substring(67, 1)) = 1 Then
                        .Visible = True
                        .Width = 50
                        intRemainingColSize -= 50
                    Else
                        .Visible = False
                    End If
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            If .Columns.Contains(.Columns("Cost")) Then
                With .Columns("Cost")
                    .ReadOnly = True
                    .Visible = False
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            If .Columns.Contains(.Columns("Profit%")) Then
                With .Columns("Profit%")
                    .ReadOnly = True
                    .Visible = False
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            If .Columns.Contains(.Columns("Currency")) Then
                With .Columns("Currency")
                    .ReadOnly = True
                    .Visible = False
                End With
            End If

            If .Columns.Contains(.Columns("Currenc")) Then
                With .Columns("Currenc")
                    .ReadOnly = True
                    .HeaderText = "Curr"
                    ' The sale currency is shown only when flag 0 is not 0 and flag 105 is not 1.
                    If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Or CDbl(pCurrentConfig.Substring(105, 1)) = 1 Then 'Mono
                        .Visible = False
                    Else
                        .Visible = True
                        .Width = 40 : intRemainingColSize -= 40
                    End If

                End With
            End If

            With .Columns("VAT")
                .ReadOnly = True
                If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                    .Visible = True
                    .Width = 40 : intRemainingColSize -= 40
                Else
                    .Visible = False
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("SRate")
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("CRate")
                .ReadOnly = True
                .Visible = False
            End With


            If .Columns.Contains(.Columns("Expiry")) Then
                With .Columns("Expiry")
                    .ReadOnly = True
                    .Width = 50 : intRemainingColSize -= 50
                    .DefaultCellStyle.Format = "MM/yyyy"
                End With
            End If

            If .Columns.Contains(.Columns("SizCol")) Then
                With .Columns("SizCol")
                    .ReadOnly = True
                    .Width = 70 : intRemainingColSize -= 70
                End With
            End If

            If .Columns.Contains(.Columns("Location Warehouse")) Then
                With .Columns("Location Warehouse")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intRemainingColSize -= 20
                End With
            End If

            If .Columns.Contains(.Columns("Location Zone")) Then
                With .Columns("Location Zone")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intRemainingColSize -= 20
                End With
            End If

            If .Columns.Contains(.Columns("Warehouse")) Then
                With .Columns("Warehouse")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intRemainingColSize -= 20
                End With
            End If

            If CDbl(pCurrentConfig.Substring(44, 1)) = 1 Then
                If .Columns.Contains(.Columns("Volume")) Then
                    With .Columns("Volume")
                        .ReadOnly = True
                        .DisplayIndex = 3 'New display index of the column
                        .Width = 60 : intRemainingColSize -= 60
                    End With
                End If
            End If

            If .Columns.Contains(.Columns("NSSF")) Then
                With .Columns("NSSF")
                    .ReadOnly = True
                    .Width = 40 : intRemainingColSize -= 40
                End With
            End If

            ' Description is set last so it fills whatever width the other visible columns left.
            With .Columns("Description")
                .Width = intRemainingColSize
                .ReadOnly = True
            End With

            Dim DataGridCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle
            DataGridCellStyle1.BackColor = Color.LightCyan

            .AlternatingRowsDefaultCellStyle = DataGridCellStyle1
        End With

        ' Totals are computed after binding, from the grid rows: the summed Qty and the row count.
        Dim dblTotQty As Double = 0

        For intI As Integer = 0 To grdListStock.RowCount - 1

            dblTotQty += grdListStock("Qty", intI).Value

        Next
        ' Both totals use the "n" format of the current culture, which gives two decimals.
        txtTotQty.Text = "Total Qty: " & CDec(dblTotQty).ToString("n")
        txtTotItems.Text = "Total Items: " & CDec(grdListStock.RowCount).ToString("n")

        ' With rows, the caption becomes "&Modify Offer", which differs from "&Modify", so the
        ' mode handler leaves the button visible. blnTransfer is also set True so a double-click
        ' reads the Code column. An empty result hides the offer buttons and clears both values.
        If grdListStock.Rows.Count > 0 Then
            btnModify.Visible = True
            btnModify.Enabled = True
            btnModify.Text = "&Modify Offer"
            btnModify.Width = 75
            strView = "UpdateOffers"
            btnChangePrices.Visible = True

            btnExport.Enabled = True
            blnTransfer = True
        Else
            btnModify.Visible = False
            btnModify.Enabled = False
            strView = ""
            btnChangePrices.Visible = False

            btnExport.Enabled = False
            blnTransfer = False
        End If
    End Sub

    ''' <summary>
    ''' Writes nupDiscount into Disc% on every row and ticks Select, so a later save of the ticked
    ''' rows includes them all. ReadOnly only blocks editing by the user, so setting the value in
    ''' code still works.
    ''' </summary>
    Private Sub btnChangeDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDiscount.Click
        Dim i As Integer
        For i = 0 To grdListStock.Rows.Count - 1
            grdListStock.Rows(i).Cells("Select").Value = 1
            grdListStock.Rows(i).Cells("Disc%").Value = nupDiscount.Value
        Next
    End Sub

    ''' <summary>
    ''' Same as the discount button, but writes nupVAT into the VAT column of every row.
    ''' </summary>
    Private Sub btnChangeVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeVAT.Click
        Dim i As Integer
        For i = 0 To grdListStock.Rows.Count - 1
            grdListStock.Rows(i).Cells("Select").Value = 1
            grdListStock.Rows(i).Cells("VAT").Value = nupVAT.Value
        Next
    End Sub

#End Region


End Class
