' Prints account statements, switches the form between statement, debtors, creditors and
' payment-terms modes, and opens source documents from statement rows. Printing picks a Crystal
' report class into the shared AlvetraClass.pReport, writes its header text objects, then passes
' it with the matching DataTable to AlvetraClass.FillReportData. Double-clicking a
' debtors/creditors row loads that account's statement into grd. That drill-down saves btnBack.Tag
' in strPreviousParameter, so btnBack can restore the earlier mode and account type. Both grids
' recolor their rows through FillColors after every sort.
Imports MultiLibrary

Partial Public Class Statements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints the report chosen by the Summary/Details radios; if neither is checked,
    ''' pReport keeps whatever it held from before.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rBtnSummary.Checked Then
            AlvetraClass.pReport = New CrStat
        ElseIf rBtnDetails.Checked Then
            If AlvetraClass.pBelbeNor Then
                AlvetraClass.pReport = New CrStatDBelbeNor
            Else
                AlvetraClass.pReport = New CrStatD
            End If

        End If
        ' Text objects are looked up by name in the report definition, so each report class picked
        ' above must define "DateFromTo" and "CliName".
        With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("DateFromTo"), CrystalDecisions.CrystalReports.Engine.TextObject)

            If RbtnAllDate.Checked Then
                .Text = "All Dates"
            Else
                ' Date parts are joined without zero padding: a day of 5 and a month of 3 give
                ' "5/3/" followed by the four-digit year.
                .Text = "Statement From " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year & " To " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
            End If
        End With


        With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("CliName"), CrystalDecisions.CrystalReports.Engine.TextObject)
            .Text = txtName.Text
        End With

        If rBtnSummary.Checked Then

            ' Summary fills only the balance total; currency symbol and debit/credit totals are
            ' set only on the detail reports.
            With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("TotBalance"), CrystalDecisions.CrystalReports.Engine.TextObject)
                .Text = txtTotBalance.Text
            End With

            ' The printer name comes from the LaserPrinter column of the first pDTConfig row, and
            ' the balance is converted from the textbox text, so an empty or non-numeric total
            ' raises an InvalidCastException before anything prints.
            AlvetraClass.FillReportData(AlvetraClass.pReport, DT, CType(AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), String), CType(txtTotBalance.Text, Decimal), CType(cboCurrency.SelectedValue, String), True, True, False, "")


        ElseIf rBtnDetails.Checked Then

            ' CurrSymb is read late-bound by field name from the selected currency item, so the
            ' combo's items must expose that field.
            With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("CurrSymb"), CrystalDecisions.CrystalReports.Engine.TextObject)
                .Text = cboCurrency.SelectedItem("CurrSymb")
            End With

            With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("TotDebit"), CrystalDecisions.CrystalReports.Engine.TextObject)
                .Text = txtTotDebit.Text
            End With

            With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("TotCredit"), CrystalDecisions.CrystalReports.Engine.TextObject)
                .Text = txtTotCredit.Text
            End With

            With CType(AlvetraClass.pReport.ReportDefinition.ReportObjects("TotBalance"), CrystalDecisions.CrystalReports.Engine.TextObject)
                .Text = txtTotBalance.Text
            End With

            ' The detail data must match the report picked above: DTBelbeNor for CrStatDBelbeNor,
            ' otherwise DT2.
            If AlvetraClass.pBelbeNor = True Then
                AlvetraClass.FillReportData(AlvetraClass.pReport, DTBelbeNor, CType(AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), String), CType(txtTotBalance.Text, Decimal), CType(cboCurrency.SelectedValue, String), True, True, False, "")
            Else
                AlvetraClass.FillReportData(AlvetraClass.pReport, DT2, CType(AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), String), CType(txtTotBalance.Text, Decimal), CType(cboCurrency.SelectedValue, String), True, True, False, "")
            End If

        End If

        ' Runs after either print path; the Contains check is needed because indexing a missing
        ' column name returns Nothing.
        If grd.Columns.Contains("Logo") Then
            grd.Columns("Logo").Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the date range controls usable only when a specific range is wanted, matching the "All
    ''' Dates" choice in the print header.
    ''' </summary>
    Private Sub RbtnAllDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAllDate.CheckedChanged
        If RbtnAllDate.Checked = False Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            lblDateFrom.Enabled = True
            lblDateTo.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            lblDateFrom.Enabled = False
            lblDateTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the form that matches the row's InvType code and looks up the entry there; an empty
    ''' grid, a grid without InvType, or an unmatched code does nothing.
    ''' </summary>
    Private Sub grdStatement_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        With grd
            If .Rows.Count = 0 Then Exit Sub
            If .Columns.Contains("InvType") = False Then Exit Sub
            If .CurrentRow.Cells("InvType").Value = "B SA" Or grd.CurrentRow.Cells("InvType").Value = "C SAR" Then

                ' Closing the default Sale instance makes the next reference create a new form, so
                ' a form open in credit-note state is not reused for this lookup.
                If Sale.blnIsCreditNote Then Sale.Close()
                With Sale
                    ' Each target form becomes an MDI child of MainMenu, is shown, searched, then
                    ' selected; Sale's search also takes the row's Date, while the others use only
                    ' InvNo and InvYear.
                    .MdiParent = MainMenu
                    .Show()
                    .FindSale(CType(grd.CurrentRow.Cells("Date").Value, Date), CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("InvType").Value = "D RC" Then
                With Receipts
                    .MdiParent = MainMenu
                    .Show()
                    .FindReceipt(CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("InvType").Value = "B PU" Then
                With Purchase
                    .MdiParent = MainMenu
                    .Show()
                    .FindPurchase(CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("InvType").Value = "C RT" Then
                With Returns
                    .MdiParent = MainMenu
                    .Show()
                    .FindReturn(CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("InvType").Value = "D PA" Then
                With Payments
                    .MdiParent = MainMenu
                    .Show()
                    .FindPayment(CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("InvType").Value = "D Ex" Then
                With Expenses
                    .MdiParent = MainMenu
                    .Show()
                    .FindExpenses(CType(grd.CurrentRow.Cells("InvNo").Value, Integer), CType(grd.CurrentRow.Cells("InvYear").Value, Integer))
                    .Select()
                End With
            End If
        End With
    End Sub

    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        ' Sorting reorders rows, so row colors are reapplied for the new order.
        FillColors(grd)
    End Sub

    Private Sub grdDebtorsCreditors_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDebtorsCreditors.Sorted
        FillColors(grdDebtorsCreditors)
    End Sub


    ''' <summary>
    ''' Shared by all four mode radios, so it fires for both the button losing and the one gaining
    ''' the check; each branch keys on which one is now checked. The caption is reset first so only
    ''' payment-terms mode shows "Next Coming:".
    ''' </summary>
    Private Sub rBtnStatment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnStatment.CheckedChanged, rBtnDebtors.CheckedChanged, rBtnCreditors.CheckedChanged, rbtnPayTerms.CheckedChanged
        ckBxDays.Text = "Unpaid Since:"
        ' Statement mode: one named account of any type, Summary by default, age and limit filters
        ' off.
        If rBtnStatment.Checked = True Then
            rBtnClients.Checked = True
            rBtnClients.Enabled = True
            rBtnOrganizations.Enabled = True
            rBtnSuppliers.Enabled = True
            GrbxSumDetails.Enabled = True
            rBtnSummary.Checked = True
            ckBxBalancedAcc.Enabled = False
            ckBxPBalance.Enabled = True
            GrbxAllDebitCredit.Enabled = True
            btnName.Enabled = True
            txtName.Enabled = True
            ckBxDays.Enabled = False
            ckBxDays.Checked = False
            ckBxExceedDays.Enabled = False
            ckBxExceedLimit.Enabled = False
        ElseIf rBtnDebtors.Checked = True Then
            rBtnClients.Checked = True
            rBtnClients.Enabled = True
            rBtnOrganizations.Enabled = True
            rBtnSuppliers.Enabled = False
            GrbxSumDetails.Enabled = False
            rBtnSummary.Checked = True
            ckBxBalancedAcc.Enabled = True
            ckBxPBalance.Enabled = False
            GrbxAllDebitCredit.Enabled = False
            btnName.Enabled = False
            txtName.Enabled = False
            txtName.Text = ""
            txtNo.Text = ""
            ckBxDays.Enabled = True
            ckBxExceedDays.Enabled = True
            ckBxExceedLimit.Enabled = True
        ElseIf rBtnCreditors.Checked = True Then
            rBtnClients.Enabled = False
            rBtnOrganizations.Enabled = False
            rBtnSuppliers.Enabled = True
            rBtnSuppliers.Checked = True
            GrbxSumDetails.Enabled = False
            rBtnSummary.Checked = True
            ckBxBalancedAcc.Enabled = True
            ckBxPBalance.Enabled = False
            GrbxAllDebitCredit.Enabled = False
            btnName.Enabled = False
            txtName.Enabled = False
            txtName.Text = ""
            txtNo.Text = ""
            ckBxDays.Enabled = True
            ckBxExceedDays.Enabled = True
            ckBxExceedLimit.Enabled = True

        ElseIf rbtnPayTerms.Checked Then
            ' Payment terms apply to clients only, so the other account types are disabled and
            ' Clients is selected.
            rBtnClients.Checked = True
            rBtnClients.Enabled = True
            rBtnOrganizations.Enabled = False
            rBtnSuppliers.Enabled = False
            GrbxAllDebitCredit.Enabled = False
            ckBxBalancedAcc.Enabled = True
            GrbxSumDetails.Enabled = True
            ckBxExceedDays.Enabled = False
            ckBxExceedLimit.Enabled = False
            ckBxBalancedAcc.Enabled = True
            ckBxPBalance.Enabled = False
            ckBxDays.Enabled = True
            ckBxDays.Text = "Next Coming:"
            btnName.Enabled = False
            txtName.Enabled = False
            txtName.Text = ""
            txtNo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The day count and its label are usable only while the days filter is ticked.
    ''' </summary>
    Private Sub ckBxDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxDays.CheckedChanged
        If ckBxDays.Checked = True Then
            NupDays.Enabled = True
            lblDays.Enabled = True
        Else
            NupDays.Enabled = False
            lblDays.Enabled = False
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' grd is checked first; if neither grid is visible nothing is exported.
        If grd.Visible = True Then

            AlvetraClass.ExportDatagridToExcel(grd)
        ElseIf grdDebtorsCreditors.Visible = True Then

            AlvetraClass.ExportDatagridToExcel(grdDebtorsCreditors)
        End If
    End Sub

    ''' <summary>
    ''' Drills from the debtors/creditors list into one account's statement. Statement mode is set
    ''' first because its handler checks Clients; the account type from btnBack.Tag is set after so
    ''' it is not overwritten.
    ''' </summary>
    Private Sub grdDebtorsCreditors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDebtorsCreditors.DoubleClick
        If grdDebtorsCreditors.RowCount = 0 Then Exit Sub
        rBtnStatment.Checked = True
        ' Only the three known tags update strPreviousParameter; any other tag leaves the previous
        ' value, and the Clients choice from statement mode stands.
        If btnBack.Tag = "Debtors" Then
            rBtnClients.Checked = True
            strPreviousParameter = CType(btnBack.Tag, String)
        ElseIf btnBack.Tag = "Debtors - Org" Then
            rBtnOrganizations.Checked = True
            strPreviousParameter = CType(btnBack.Tag, String)
        ElseIf btnBack.Tag = "Creditors" Then
            rBtnSuppliers.Checked = True
            strPreviousParameter = CType(btnBack.Tag, String)
        End If

        ' The account name and number come from the current row's Type and SelectNo cells and feed
        ' the btnView search.
        txtName.Text = CType(grdDebtorsCreditors.CurrentRow.Cells("Type").Value, String)
        txtNo.Text = CType(grdDebtorsCreditors.CurrentRow.Cells("SelectNo").Value, String)
        ' PerformClick runs btnView's Click handler at once, so the statement is loaded before the
        ' grids swap.
        btnView.PerformClick()
        btnBack.Visible = True
        grdDebtorsCreditors.Visible = False
        grd.Visible = True
    End Sub

    ''' <summary>
    ''' Returns from a drilled-in statement to the list, restoring the saved mode. The mode radio is
    ''' set before the account type because the Debtors and Creditors branches pick Clients and
    ''' Suppliers themselves; for "Debtors - Org", Debtors first checks Clients, and Organizations
    ''' then overrides it.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        grd.Visible = False
        grdDebtorsCreditors.Visible = True
        btnBack.Visible = False

        If strPreviousParameter = "Debtors" Then
            rBtnDebtors.Checked = True
            rBtnClients.Checked = True
        ElseIf strPreviousParameter = "Debtors - Org" Then
            rBtnDebtors.Checked = True
            rBtnOrganizations.Checked = True
        ElseIf strPreviousParameter = "Creditors" Then
            rBtnCreditors.Checked = True
            rBtnSuppliers.Checked = True
        End If

        txtName.Text = ""
        txtNo.Text = ""
    End Sub

    ''' <summary>
    ''' Handles a mouse double-click despite its name, and opens the client form only in statement
    ''' mode with Clients selected; FindClient gets txtNo's text even when it is empty.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtName.MouseDoubleClick
        If rBtnStatment.Checked And rBtnClients.Checked Then
            Clients.MdiParent = MainMenu
            Clients.Show()
            Clients.Select()
            Clients.FindClient(txtNo.Text)
        End If
    End Sub

End Class
