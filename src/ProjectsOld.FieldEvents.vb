' Event handlers for a project form. Lookup buttons set the shared PFormName and PProdNumber, open
' the modal SuppliersList dialog, and copy the returned pStrCode and pStrName into a number/name
' textbox pair. Quantity, price and currency controls copy values into their second fields and
' refresh exchange rates, and CalculateTotals sums the rows visible through DV. The search box
' either moves the grid cursor to the first matching description or filters DV. Grid double-clicks
' open the matching estimate, stock item or partner transaction. Other handlers toggle filter
' panels, run the analysis and partner queries, and fill the partner report.
Imports System.Data.SqlClient
Imports System.Object
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataGridViewCellStyle
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the shared PFormName and PProdNumber before the modal SuppliersList opens. Afterwards
    ''' the pair is overwritten only when pStrCode is non-empty, so an empty pStrCode keeps the
    ''' current type.
    ''' </summary>
    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PFormName = "Type"
        PProdNumber = txtTypNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtTypNo.Text = pStrCode
            txtTyp.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Same lookup pattern, with "SuppliersActive" as the PFormName value and the supplier textbox
    ''' pair as the target.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        PFormName = "SuppliersActive"
        PProdNumber = txtSupNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If
    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PFormName = "Brands"
        PProdNumber = txtBrandNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtBrandNo.Text = pStrCode
            txtBrand.Text = pStrName
        End If
    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PFormName = "Form"
        PProdNumber = txtFormNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtFormNo.Text = pStrCode
            txtForm.Text = pStrName
        End If
    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PFormName = "WeightVol"
        PProdNumber = txtWtVolNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWtVolNo.Text = pStrCode
            txtWtVol.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Same lookup pattern for the employee pair. Only a non-empty pStrCode replaces txtEmpNo and
    ''' txtEmp.
    ''' </summary>
    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PFormName = "EmployeesActive"
        PProdNumber = txtEmpNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmp.Text = pStrName
        End If
    End Sub
    ''' <summary>
    ''' An empty box becomes "0" through implicit string conversion. The result is then copied into
    ''' txtQty2, overwriting any value typed there.
    ''' </summary>
    Private Sub txtQty1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty1.Leave
        If txtQty1.TextLength = 0 Then txtQty1.Text = 0
        txtQty2.Text = txtQty1.Text
    End Sub

    ''' <summary>
    ''' Only defaults an empty second quantity to "0". Nothing is copied back into txtQty1, so the
    ''' two can differ.
    ''' </summary>
    Private Sub txtQty2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty2.Leave
        If txtQty2.TextLength = 0 Then txtQty2.Text = 0
    End Sub

    Private Sub txtPrice1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice1.Leave
        If txtPrice1.TextLength = 0 Then txtPrice1.Text = 0
        txtPrice2.Text = txtPrice1.Text
    End Sub

    Private Sub txtPrice2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice2.Leave
        If txtPrice2.TextLength = 0 Then txtPrice2.Text = 0
    End Sub

    ''' <summary>
    ''' The copy goes one way only: changing cboQty2 afterwards does not affect cboQty1.
    ''' </summary>
    Private Sub cboQty1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQty1.SelectedValueChanged
        cboQty2.SelectedItem = cboQty1.SelectedItem
    End Sub

    Private Sub cboPrice1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrice1.SelectedValueChanged
        cboPrice2.SelectedItem = cboPrice1.SelectedItem
    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged
        ' Returns early while the bank list is empty. This keeps FillCboBankAcc from running
        ' before any bank exists to select.
        If cboBank.Items.Count = 0 Then Exit Sub
        FillCboBankAcc()
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs only once FormFinishLoad is set, so selection changes before that leave txtRate
        ' untouched. The rate is shown rounded to two decimals, and CalculateTotals divides by
        ' that rounded text, so the totals are refreshed right after it changes.
        If FormFinishLoad Then
            txtRate.Text = CDec(SelectLastRate(cboCurr.SelectedValue)).ToString("n2")
            CalculateTotals()
        End If
    End Sub

    Private Sub cboCurrAnalysis_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrAnalysis.SelectedValueChanged
        If FormFinishLoad Then
            txtRateAnalysis.Text = CDec(SelectLastRate(cboCurrAnalysis.SelectedValue)).ToString("n2")
        End If
    End Sub

    Private Sub cboCurrPartners_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrPartners.SelectedValueChanged
        If FormFinishLoad Then
            txtRatePartners.Text = CDec(SelectLastRate(cboCurrPartners.SelectedValue)).ToString("n2")
        End If
    End Sub

    ''' <summary>
    ''' Walks the rows DV currently exposes and styles grdDetails.Rows(i) by the same index i. This
    ''' relies on the grid showing DV's rows in the same order, including after a RowFilter. Rows
    ''' whose Id is 0 are painted blue on light gray and left out of every total. Each other row
    ''' adds 1 item, its Qty, and Total*LowRate to the cost. Example: Total 100 at LowRate 1.5 plus
    ''' Total 50 at LowRate 2 gives a cost of 250; with txtRate 1.25, txtTotal shows 200.00.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim TotalCost, TotalItems, TotalQty As Double
        TotalCost = 0 : TotalItems = 0 : TotalQty = 0

        Dim i As Integer
        With DV
            If .Count = 0 Then
            Else
                For i = 0 To .Count - 1
                    If .Item(i).Row("Id") = 0 Then
                        grdDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                        grdDetails.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    Else
                        TotalItems += 1
                        TotalQty += .Item(i).Row("Qty")
                        TotalCost += (.Item(i).Row("Total") * .Item(i).Row("LowRate"))
                    End If
                Next
            End If
        End With

        txtTotItems.Text = TotalItems
        txtTotQty.Text = TotalQty

        ' The cost is divided by the displayed rate. A zero or non-numeric rate makes the
        ' conversion throw.
        txtTotal.Text = CDec(TotalCost / CDec(txtRate.Text)).ToString("n2")
    End Sub
    ''' <summary>
    ''' Behaviour depends on the selected radio button. In search mode the grid cursor moves to the
    ''' first row whose Description starts with the typed text, ignoring case, so "ab" finds "Abc".
    ''' With no match, RecordFound stays 0 and the first row is selected. Characters such as ?, #
    ''' and [ in the text act as Like wildcards. In filter mode DV is narrowed and the totals are
    ''' recomputed over the remaining rows. Any exception is swallowed, leaving the grid as it was
    ''' when the failure happened.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim i, RecordFound As Integer
        Try
            With DTGrdDetails
                If .Rows.Count = 0 Then
                Else
                    If RbtnSearch.Checked Then
                        RecordFound = 0
                        For i = 0 To grdDetails.RowCount - 1
                            If grdDetails.Rows.Item(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower + "*" Then
                                RecordFound = i
                                Exit For
                            End If
                        Next
                        grdDetails.Focus()
                        grdDetails.CurrentCell = grdDetails.Rows.Item(RecordFound).Cells("Description")
                    ElseIf rBtnFilter.Checked Then
                        ' Single quotes are doubled so the typed text stays inside the RowFilter
                        ' string literal. An empty search becomes LIKE '%'.
                        DV.RowFilter = "Description LIKE '" + txtSearch.Text.Replace("'", "''") + "%'"
                        CalculateTotals()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Arrow and page keys in the search box are marked handled, moved to the grid, and replayed
    ''' with SendKeys. This lets the user browse results without leaving the keyboard.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grdDetails.Focus()
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            grdDetails.Focus()
            SendKeys.Send("{PGDN}")
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            grdDetails.Focus()
            SendKeys.Send("{UP}")
        ElseIf e.KeyCode = Keys.PageUp Then
            e.Handled = True
            grdDetails.Focus()
            SendKeys.Send("{PGUP}")
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so switching mode either way clears the
    ''' search. Clearing it triggers TextChanged, which refilters or repositions under the new mode.
    ''' </summary>
    Private Sub rBtnFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        txtSearch.Text = ""
        txtSearch.Focus()
    End Sub
    ''' <summary>
    ''' Typing while the grid has focus is redirected into the search box. Appending the character
    ''' raises TextChanged, which runs the search or filter. Backspace cannot be appended as text,
    ''' so it is replayed with SendKeys once the search box has focus. The caret is moved to the end
    ''' before and after, so the replayed backspace and later keys act on the end of the text.
    ''' </summary>
    Private Sub grdDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdDetails.KeyPress
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength

        If e.KeyChar = vbBack Then 'for backspace
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text += e.KeyChar
        End If

        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    ''' <summary>
    ''' Shared by three radio buttons. grBxSumNormal is usable only while RbtnDetails is checked.
    ''' </summary>
    Private Sub rBtnGlobal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnGlobal.CheckedChanged, RbtnSummary.CheckedChanged, RbtnDetails.CheckedChanged
        If RbtnDetails.Checked Then
            grBxSumNormal.Enabled = True
        Else
            grBxSumNormal.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Rows with Id 3, or a double-click in the Ref column, open Estimations at the row's InvNo and
    ''' InvYear. The Ref check uses the first selected cell's column. Any other row with a non-zero
    ''' Code opens that stock item. This happens only while Stock's New and Modify buttons carry
    ''' their default captions, and PProdNumber is set before FindStockItem runs.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        With grdDetails
            If .RowCount <> 0 Then
                If grdDetails.CurrentRow.Cells("Id").Value = 3 Then
                    With Estimations
                        .MdiParent = MainMenu
                        .Show()
                        .FindEstimate(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf .Columns(.SelectedCells(0).ColumnIndex).Name = "Ref" Then
                    With Estimations
                        .MdiParent = MainMenu
                        .Show()
                        .FindEstimate(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf .CurrentRow.Cells("Code").Value <> 0 Then
                    If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                        Stock.MdiParent = MainMenu
                        Stock.Show()
                        Stock.Select()
                        PProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                        Stock.FindStockItem(PProdNumber)
                    End If
                End If
            End If
        End With
    End Sub
    Private Sub btnGraphDashboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrdAnalysis(False)
    End Sub

    ''' <summary>
    ''' Unchecking clears the second type pair and disables its button. Checking enables the button
    ''' and, when OpenList is set, opens the lookup immediately through PerformClick.
    ''' </summary>
    Private Sub ckBxType2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxType2.CheckedChanged
        If Not ckBxType2.Checked Then
            btnType2.Enabled = False
            txtTypNo2.Text = ""
            txtType2.Text = ""
        Else
            btnType2.Enabled = True
            If OpenList Then
                btnType2.PerformClick()
            End If
        End If
    End Sub
    Private Sub btnType2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType2.Click
        PFormName = "Type"
        PProdNumber = txtTypNo2.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtTypNo2.Text = pStrCode
            txtType2.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Shared by four radio buttons. The second type filter is allowed only with rbtnItems.
    ''' Otherwise it is unchecked, which through its own handler also clears txtTypNo2 and txtType2.
    ''' PanelAllDate is enabled only with rbtnCommCostToDate.
    ''' </summary>
    Private Sub rbtnAllProj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnItems.CheckedChanged, rbtnCommCostToDate.CheckedChanged, rbtnAllProj.CheckedChanged, rbtnType.CheckedChanged
        If rbtnItems.Checked Then
            ckBxType2.Enabled = True
        Else
            ckBxType2.Checked = False
            ckBxType2.Enabled = False
        End If

        If rbtnCommCostToDate.Checked Then
            PanelAllDate.Enabled = True
        Else
            PanelAllDate.Enabled = False
        End If
    End Sub
    Private Sub btnViewAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAnalysis.Click
        FillGrdAnalysis(True)
    End Sub

    ''' <summary>
    ''' A checked box switches from the single DateTimePicker0 to the date range in PanelDate. An
    ''' unchecked box switches back.
    ''' </summary>
    Private Sub ckBxReqDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxReqDate.CheckedChanged
        If ckBxReqDate.Checked Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = True
        Else
            PanelDate.Enabled = False
            DateTimePicker0.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both branches uncheck ckBxReqDate. When it was checked, this fires its handler, which
    ''' disables PanelDate and sets DateTimePicker0's Enabled state again.
    ''' </summary>
    Private Sub ckBxAllDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxAllDate.CheckedChanged
        If ckBxAllDate.Checked Then
            DateTimePicker0.Enabled = False
            ckBxReqDate.Checked = False
        Else
            ckBxReqDate.Checked = False
            DateTimePicker0.Enabled = True
        End If
    End Sub

    Private Sub btnViewPartners_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPartners.Click
        ' The busy cursor is shown only around the partner grid refresh.
        setMyCursor(Me, True)
        FillGrdPartners()
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' Same pattern as the second type filter. Unchecking clears the partner pair, and checking
    ''' with OpenList set opens the partner lookup at once.
    ''' </summary>
    Private Sub ckBxPartner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxPartner.CheckedChanged
        If Not ckBxPartner.Checked Then
            btnPartnerList.Enabled = False
            txtPartnerNo.Text = ""
            txtPartnerName.Text = ""
        Else
            btnPartnerList.Enabled = True
            If OpenList Then
                btnPartnerList.PerformClick()
            End If
        End If
    End Sub

    Private Sub btnPartnerList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerList.Click
        PFormName = "tbPartners"
        PProdNumber = txtPartnerNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtPartnerNo.Text = pStrCode
            txtPartnerName.Text = pStrName
        End If
    End Sub

    Private Sub grdProjPartners_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdProjPartners.CellDoubleClick
        ' Opens the source document of a partner row only when btnNew or btnModify still shows its
        ' default caption. InvType "1" opens a bank transaction, "2" a payment and "3" an expense,
        ' each at the row's InvNo and InvYear. Any other InvType does nothing.
        If btnNew.Text = "&New" Or btnModify.Text = "&Modify" Then
            setMyCursor(Me, True)
            If grdProjPartners.RowCount <> 0 Then
                If grdProjPartners.CurrentRow.Cells("InvType").Value = "1" Then
                    With BankInOut
                        .MdiParent = MainMenu
                        .Show()
                        .FindBankTransaction(grdProjPartners.CurrentRow.Cells("InvNo").Value, grdProjPartners.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf grdProjPartners.CurrentRow.Cells("InvType").Value = "2" Then
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdProjPartners.CurrentRow.Cells("InvNo").Value, grdProjPartners.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf grdProjPartners.CurrentRow.Cells("InvType").Value = "3" Then
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grdProjPartners.CurrentRow.Cells("InvNo").Value, grdProjPartners.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If
            End If
            setMyCursor(Me, False)
        End If
    End Sub

    Private Sub ckBxBankAcc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxBankAcc.CheckedChanged
        If Not ckBxBankAcc.Checked Then
            PanelBankAcc.Enabled = False
        Else
            PanelBankAcc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a new CrPartExp report and fills its header and total text objects from the current
    ''' controls. The bank line reads cboBank and cboAccount, so both need a selected item when
    ''' ckBxBankAcc is checked. Data comes from DTPartner, and the printer comes from LaserPrinter
    ''' in the first row of pDTConfig.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        pReport = New CrPartExp
        Dim oText As TextObject

        oText = pReport.ReportDefinition.ReportObjects("BankName")
        If ckBxBankAcc.Checked Then
            oText.Text = "Bank: " & cboBank.SelectedItem("Bank") & " - " & cboAccount.SelectedItem("AccNumber")
        Else
            oText.Text = "All Accounts"
        End If

        oText = pReport.ReportDefinition.ReportObjects("CurrencyStat")
        oText.Text = "Currency: " & cboCurrPartners.SelectedItem("CurrSymb") & "    Rate: " & txtRatePartners.Text

        oText = pReport.ReportDefinition.ReportObjects("TotDebit")
        oText.Text = txtTotDebit.Text

        oText = pReport.ReportDefinition.ReportObjects("TotCredit")
        oText.Text = txtTotCredit.Text

        oText = pReport.ReportDefinition.ReportObjects("TotBalance")
        oText.Text = txtTotBalance.Text
        FillReportData(pReport, DTPartner, pDTConfig.Rows.Item(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click

    End Sub

    ''' <summary>
    ''' Opens the Remarks dialog with select type 13 and the project number from txtNo. The invoice
    ''' type, number and year are all zero.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Remarks
            .intSelectTypeNo = 13
            .intSelectNo = txtNo.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()

    End Sub

End Class
