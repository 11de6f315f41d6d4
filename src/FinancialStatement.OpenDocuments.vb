' Opens the source document behind a statement row: double-clicking a detail row picks a
' data-entry form from the row's CategoryId and, for most categories, the prefix of its Type text,
' then shows that form inside MainMenu and asks it to load the row's invoice number and year.
' Before dispatching, the year spinner on MainMenu is moved to the row's year, and a target form
' whose year box differs from that spinner is closed first. Sorting either grid re-runs
' CalculateTotals for that grid. A master check box pushes its state to the check boxes in the
' statement panel.
Partial Public Class FinancialStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing opens unless the grid has rows and a "TrsNo" column. Rows whose CategoryId is not 1
    ''' to 10, or whose Type matches none of the prefixes tested for their category, are ignored.
    ''' </summary>
    Private Sub grdDetails_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDetails.DoubleClick
        With grdDetails
            If .Rows.Count = 0 Then Exit Sub
            ' The year sync below must run before the comparisons that follow, because every
            ' branch compares a form's year text with nupYears. When the spinner is disabled it
            ' keeps its old value, and forms are judged against that value.
            If Not .Columns.Contains("TrsNo") Then Exit Sub

            ' update MainMenu.nupYears if it has been enabled
            If MainMenu.nupYears.Enabled Then MainMenu.nupYears.Value = CDate(.CurrentRow.Cells("Date").Value).Year

            ' Category 1 always goes to Sale. Sale is closed when its year differs or when
            ' blnIsCreditNote is set. The next reference to the default form instance then gets a
            ' fresh form, so it opens in ordinary sale mode for the right year.
            If .CurrentRow.Cells("CategoryId").Value = 1 Then
                If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close()
                If Sale.blnIsCreditNote Then Sale.Close()
                With Sale
                    ' MdiParent is assigned before Show so the form opens as a child window of
                    ' MainMenu. Select then brings it to the front after the record is loaded.
                    .MdiParent = MainMenu
                    .Show()
                    ' FindSale is the only lookup that also receives the row's Date. The other
                    ' Find methods take just InvNo and InvYear.
                    .FindSale(grdDetails.CurrentRow.Cells("Date").Value, grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ' Category 2 splits on the Type prefix. For example, "Expense..." opens Expenses and
            ' "Payment..." opens Payments. StartsWith is case-sensitive, so "expense" matches
            ' neither branch.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 2 Then
                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                    If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close()
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                    If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close()
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If

            ' Category 3 opens Expenses whatever the Type says.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 3 Then
                If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close()
                With Expenses
                    .MdiParent = MainMenu
                    .Show()
                    .FindExpenses(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ' Category 4 can lead to three forms, tested in order: Sale, Rec (Receipts) and Dest
            ' (Destruction). The Sale branch repeats the credit-note close from category 1.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 4 Then
                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Sale") Then
                    If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close()
                    If Sale.blnIsCreditNote Then Sale.Close()
                    With Sale
                        .MdiParent = MainMenu
                        .Show()
                        .FindSale(grdDetails.CurrentRow.Cells("Date").Value, grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Rec") Then
                    If Receipts.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Receipts.Close()
                    With Receipts
                        .MdiParent = MainMenu
                        .Show()
                        .FindReceipt(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Dest") Then
                    If Destruction.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Destruction.Close()
                    With Destruction
                        .MdiParent = MainMenu
                        .Show()
                        .FindDestruction(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If

            ' Category 5 tests "Purchase" before "Return". A Type such as "Purchase Return"
            ' therefore opens Purchase, not Returns.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 5 Then
                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Purchase") Then
                    If Purchase.txtComYear.Text <> MainMenu.nupYears.Value.ToString Then Purchase.Close()
                    With Purchase
                        .MdiParent = MainMenu
                        .Show()
                        .FindPurchase(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Return") Then
                    If Returns.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Returns.Close()
                    With Returns
                        .MdiParent = MainMenu
                        .Show()
                        .FindReturn(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If

            ' Category 6 opens Purchase regardless of Type. Purchase's year is read from
            ' txtComYear rather than an invoice-year box.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 6 Then
                If Purchase.txtComYear.Text <> MainMenu.nupYears.Value.ToString Then Purchase.Close()
                With Purchase
                    .MdiParent = MainMenu
                    .Show()
                    .FindPurchase(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With

            ' Category 7 tries Sale, then Rec, then Pay, and the first matching prefix wins.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 7 Then

                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Sale") Then
                    If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close()
                    If Sale.blnIsCreditNote Then Sale.Close()
                    With Sale
                        .MdiParent = MainMenu
                        .Show()
                        .FindSale(grdDetails.CurrentRow.Cells("Date").Value, grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Rec") Then
                    If Receipts.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Receipts.Close()
                    With Receipts
                        .MdiParent = MainMenu
                        .Show()
                        .FindReceipt(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                    If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close()
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If

            ' Category 8 handles only Exp and Pay, the same pair as category 2.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 8 Then
                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                    If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close()
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                    If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close()
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If

            ' Categories 9 and 10 share one branch with the same Exp/Pay split as category 8. Or
            ' evaluates both comparisons, which is harmless here.
            ElseIf .CurrentRow.Cells("CategoryId").Value = 9 Or .CurrentRow.Cells("CategoryId").Value = 10 Then
                If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                    If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close()
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                    If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close()
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each completed sort of grdDetails re-runs CalculateTotals on that same grid.
    ''' </summary>
    Private Sub grdDetails_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDetails.Sorted
        CalculateTotals(grdDetails)
    End Sub

    ''' <summary>
    ''' Same as above for grd, so each grid's totals follow its own sort.
    ''' </summary>
    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        CalculateTotals(grd)
    End Sub

    ''' <summary>
    ''' Only check boxes that are direct children of PanelFinancialStatment are set. Ones inside
    ''' nested containers in that panel are not reached. A child's CheckedChanged fires only when
    ''' its value actually flips. If ckCheckAll sits in that panel, it is given its own value, which
    ''' changes nothing and does not re-enter this handler.
    ''' </summary>
    Private Sub ckCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCheckAll.CheckedChanged
        For Each chk As CheckBox In PanelFinancialStatment.Controls.OfType(Of CheckBox)
            chk.Checked = ckCheckAll.Checked
        Next
    End Sub

End Class
