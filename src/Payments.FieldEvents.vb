Imports System.Math
Imports System.Data.SqlServerCe
Imports MultiLibrary.AlvetraClass

Partial Public Class Payments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands SaleList the form name and the current number as "No/Year" through the shared
    ''' pFormName and pProdNumber, and shows it modally. After it closes, the handler loads the
    ''' payment named by pInvNo and pInvYear as they then stand. The default instance is disposed
    ''' first, so the next click gets a fresh dialog.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Payment"
        pProdNumber = txtPayNo.Text & "/" & txtPayYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindPayment(pInvNo, pInvYear)
    End Sub

    ''' <summary>
    ''' Button captions carry the form's mode. btnNew reading "&amp;Save" means a new payment is
    ''' being entered, btnModify reading "&amp;Save" means an existing one is being edited, and
    ''' btnClose reads "&amp;Cancel" during either. Captions are restored and the record redisplayed
    ''' only after a Yes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then

            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' A new entry has no stored record to return to, so the view moves to the last
                ' record of the year-then-number ordering; with Count 5 the position becomes 4.
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()

            End If

        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then

            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' Here the position is kept, so ShowPosition redisplays the record that was being
                ' modified with its stored values.
                ShowPosition()

            End If

        Else

            ' In browse mode the button removes the form's MPay item from the main menu's status
            ' strip and closes the form.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MPay)
            Me.Close()

        End If
        ' Runs after every branch, whatever the answer to the question.
        btnUnpaidINV.Visible = False

    End Sub
    ''' <summary>
    ''' Sets each unpaid row's Paid to the chosen percentage of its Amount. Since 100 - (100 - p)
    ''' equals p, an Amount of 200 at 50% pays 100 and leaves Rest 100.
    ''' </summary>
    Private Sub btnPaidAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaidAll.Click
        Dim i As Integer
        ' UpdateGrd is cleared while cells are written in bulk, so grdPayDetails_CellValueChanged
        ' skips its per-row work and recolouring. The single ChangeRowsColor call at the end
        ' covers all rows.
        UpdateGrd = False
        With grdDetailsUnpaid
            For i = 0 To .RowCount - 1
                .Rows(i).Cells("Paid").Value = (.Rows(i).Cells("Amount").Value * (100 - (100 - nupPayPercent.Value))) / 100
                .Rows(i).Cells("Rest").Value = .Rows(i).Cells("Amount").Value - .Rows(i).Cells("Paid").Value
            Next
        End With
        UpdateGrd = True
        ChangeRowsColor(True, grdDetailsUnpaid)
    End Sub
    ''' <summary>
    ''' Zeroes Paid on every row, which puts Rest back to the full Amount; an Amount of 80 gives
    ''' Rest 80.
    ''' </summary>
    Private Sub btnPaidNothing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaidNothing.Click
        Dim i As Integer
        UpdateGrd = False
        With grdDetailsUnpaid
            For i = 0 To .RowCount - 1
                .Item("Paid", i).Value = 0
                .Rows(i).DefaultCellStyle.ForeColor = Color.Black
                .Item("Rest", i).Value = .Item("Amount", i).Value - .Item("Paid", i).Value
            Next
        End With
        UpdateGrd = True
        ChangeRowsColor(True, grdDetailsUnpaid)
    End Sub
    ''' <summary>
    ''' Acts only while a new payment is entered. Numbers run per year, so changing the date asks
    ''' FillInvAutoNbr for a PayNo within the date's year in PayTitle and updates the year box to
    ''' match.
    ''' </summary>
    Private Sub txtPayDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayDate.ValueChanged
        If btnNew.Text = "&Save" Then
            txtPayNo.Text = FillInvAutoNbr("PayTitle", "PayNo", "PayYear", Me.txtPayDate.Value.Year, objConn, "")
            txtPayYear.Text = txtPayDate.Value.Year
        End If

    End Sub
    Private Sub txtPayDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPayDate.KeyDown
        If e.KeyCode = Keys.Left Then
            btnPayTo.Focus()

        End If
    End Sub
    Private Sub txtPayDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPayDate.KeyPress
        ' Enter is swallowed so the date picker doesn't act on it, and focus jumps to the currency
        ' box.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : cboPayCurrency.Focus()
    End Sub
    Private Sub txtPaidAvg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaidAvg.KeyPress
        ' Enter first clears every Paid cell and then tabs away. The tab raises txtPaidAvg_Leave,
        ' which spreads the entered amount starting from those zeros.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : btnPaidNothing.PerformClick() : SendKeys.Send("{TAB}")
    End Sub
    ''' <summary>
    ''' Spreads a lump sum over the unpaid rows in grid order. Each row is paid in full while the
    ''' remainder exceeds its Amount, and whatever is left goes on the first row it doesn't exceed.
    ''' With amounts 100, 50 and 80 and 120 entered, row 1 gets 100, row 2 gets the remaining 20
    ''' with Rest 30, and row 3 is untouched.
    ''' </summary>
    Private Sub txtPaidAvg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaidAvg.Leave
        Dim x As Integer = 0
        Dim AmPaid As String = 0

        Try
            ' Text that isn't a number becomes 0.00. A zero amount then ends the handler, leaving
            ' the grid as it was.
            txtPaidAvg.Text = CDec(txtPaidAvg.Text).ToString("n2")
            AmPaid = CDec(txtPaidAvg.Text)
        Catch ex As Exception
            txtPaidAvg.Text = "0.00"
            AmPaid = 0
        End Try
        If AmPaid = 0 Then Exit Sub

        For x = 0 To grdDetailsUnpaid.RowCount - 1
            ' A row whose cells can't be compared or written is skipped, and the loop moves on
            ' with the same remainder.
            Try
                If grdDetailsUnpaid.Item("Amount", x).Value < AmPaid Then
                    grdDetailsUnpaid.Item("Paid", x).Value = grdDetailsUnpaid.Item("Amount", x).Value
                    AmPaid = AmPaid - grdDetailsUnpaid.Item("Amount", x).Value
                    grdDetailsUnpaid.Item("Rest", x).Value = grdDetailsUnpaid.Item("Amount", x).Value - grdDetailsUnpaid.Item("Paid", x).Value
                Else
                    grdDetailsUnpaid.Item("Paid", x).Value = AmPaid
                    grdDetailsUnpaid.Item("Rest", x).Value = grdDetailsUnpaid.Item("Amount", x).Value - grdDetailsUnpaid.Item("Paid", x).Value
                    Exit For
                End If
            Catch ex As Exception
            End Try
        Next
        ChangeRowsColor(True, grdDetailsUnpaid)
        ' The box returns to 0.00 after the amount is spread, so leaving it again pays nothing
        ' twice.
        txtPaidAvg.Text = "0.00"
    End Sub
    Private Sub cboPayCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayCurrency.SelectedValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            txtRate.Text = SelectLastRate(cboPayCurrency.SelectedValue).ToString("#,##0.00####")
            lblLL1.Text = cboPayCurrency.Text

            If rBtnInvoices.Checked Then
                ' A false UpdateGrd means a bulk grid update is running, so the reload and the
                ' amount-currency change are held back.
                If UpdateGrd Then
                    ' Setting cboAmountCurr raises its own SelectedValueChanged, which refreshes
                    ' the amount rate and the remaining amount.
                    cboAmountCurr.SelectedValue = cboPayCurrency.SelectedValue
                    FillUnpaidInvoices()
                End If
                ChangeRowsColor(True, grdDetailsUnpaid)
            End If

        End If
    End Sub
    Private Sub cboPayCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPayCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdDetailsUnpaid.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtPayDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub
    Private Sub cboPayCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPayCurrency.KeyPress
        ' Every typed character is swallowed, so the list changes only by arrow keys or mouse;
        ' Enter moves on to the grid.
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then grdDetailsUnpaid.Focus()
    End Sub
    ''' <summary>
    ''' Shared by both detail grids; whichever one is visible is used. Double-clicking a Reference
    ''' cell opens the matching document, found by InvNo and InvYear: PR rows in the Purchase form
    ''' and RT rows in the Returns form. Other row types do nothing.
    ''' </summary>
    Private Sub grdDetailsUnpaid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetailsUnpaid.CellDoubleClick, grdDetailsPaid.CellDoubleClick
        Dim dgrdPayDtObj As New DataGridView
        If grdDetailsPaid.Visible Then
            dgrdPayDtObj = grdDetailsPaid
        ElseIf grdDetailsUnpaid.Visible Then
            dgrdPayDtObj = grdDetailsUnpaid
        End If
        With dgrdPayDtObj
            ' The chosen grid's own row count is checked, so a double-click on an empty grid does
            ' nothing.
            If .Rows.Count = 0 Then Exit Sub
            Try

                If .Columns(.SelectedCells.Item(0).ColumnIndex).Name.ToLower = "reference" Then
                    If .CurrentRow.Cells("InvType").Value = "PR" Then
                        With Purchase
                            .MdiParent = MainMenu
                            .Show()
                            .FindPurchase(dgrdPayDtObj.CurrentRow.Cells("InvNo").Value, dgrdPayDtObj.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With

                    ElseIf .CurrentRow.Cells("InvType").Value = "RT" Then
                        With Returns
                            .MdiParent = MainMenu
                            .Show()
                            .FindReturn(dgrdPayDtObj.CurrentRow.Cells("InvNo").Value, dgrdPayDtObj.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' In new or modify mode a click toggles the current row. An unpaid row gets the chosen
    ''' percentage of its Amount: red when that is the whole Amount, blue when partial (60% of 250
    ''' is 150). A row with any Paid goes back to 0 and black. Rest is recomputed after either case.
    ''' </summary>
    Private Sub grdPayDetails_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdDetailsUnpaid.CellMouseClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            With grdDetailsUnpaid
                If Not .Visible Then Exit Sub
                If .RowCount = 0 Then Exit Sub
                If .CurrentRow.Cells("Paid").Value = 0 Then
                    .CurrentRow.Cells("Paid").Value = (.CurrentRow.Cells("Amount").Value * (100 - (100 - nupPayPercent.Value))) / 100
                    If .CurrentRow.Cells("Paid").Value = .CurrentRow.Cells("Amount").Value Then
                        .CurrentRow.DefaultCellStyle.ForeColor = Color.Red
                    Else
                        .CurrentRow.DefaultCellStyle.ForeColor = Color.Blue
                    End If
                Else
                    .CurrentRow.Cells("Paid").Value = 0
                    .CurrentRow.DefaultCellStyle.ForeColor = Color.Black
                End If
                .CurrentRow.Cells("Rest").Value = .CurrentRow.Cells("Amount").Value - .CurrentRow.Cells("Paid").Value
            End With

        End If

    End Sub
    Private Sub grdPayDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetailsUnpaid.CellValueChanged

        ' Skipped outside edit mode, on an empty grid, or while btnUnpaidINV shows, which is when
        ' an earlier payment's lines are on view.
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And Not grdDetailsUnpaid.RowCount = 0 And Not btnUnpaidINV.Visible Then
            If UpdateGrd Then
                With grdDetailsUnpaid
                    ' Mono raises CellValueChanged again even for an equal value, so Rest is written
                    ' only when it changes (or this handler calls itself without end).
                    If .CurrentRow.Cells("Rest").Value <> .CurrentRow.Cells("Amount").Value - .CurrentRow.Cells("Paid").Value Then .CurrentRow.Cells("Rest").Value = .CurrentRow.Cells("Amount").Value - .CurrentRow.Cells("Paid").Value
                    ' Partly paid rows turn blue and settled rows red. A row with Paid 0 and a
                    ' non-zero Rest keeps its colour here.
                    If .CurrentRow.Cells("Rest").Value <> 0 And .CurrentRow.Cells("Paid").Value <> 0 Then
                        .CurrentRow.DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf .CurrentRow.Cells("Rest").Value = 0 Then
                        .CurrentRow.DefaultCellStyle.ForeColor = Color.Red
                    End If
                End With

                ChangeRowsColor(True, grdDetailsUnpaid)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the DataGridView from showing its default
    ''' error dialog when a cell value can't be converted or shown.
    ''' </summary>
    Private Sub grdPayDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetailsUnpaid.DataError
        'nothing to be inserted
    End Sub
    ''' <summary>
    ''' Enter toggles the current row between fully paid (Paid = Amount, red) and unpaid (0, black),
    ''' ignoring the percentage. Rest is left to grdPayDetails_CellValueChanged, which recomputes it
    ''' in edit mode.
    ''' </summary>
    Private Sub grdPayDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetailsUnpaid.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            With grdDetailsUnpaid
                If .RowCount = 0 Then Exit Sub
                If .CurrentRow.Cells("Paid").Value = 0 Then
                    .CurrentRow.Cells("Paid").Value = .CurrentRow.Cells("Amount").Value
                    .CurrentRow.DefaultCellStyle.ForeColor = Color.Red
                Else
                    .CurrentRow.Cells("Paid").Value = 0
                    .CurrentRow.DefaultCellStyle.ForeColor = Color.Black
                End If
            End With
        End If

    End Sub
    Private Sub grdDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDate.DoubleClick
        ' Works only in browse mode, so an unsaved entry is never replaced by another payment.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If grdDate.RowCount = 0 Then Exit Sub
            FindPayment(grdDate.CurrentRow.Cells("PayNo").Value, grdDate.CurrentRow.Cells("PayYear").Value)
        End If
    End Sub
    ''' <summary>
    ''' In edit mode a click shows the chosen earlier payment's lines in grdDetailsPaid. It locks
    ''' the header, the amount tools and whichever Save button is active, so nothing is saved while
    ''' those lines are on view. btnUnpaidINV_Click undoes each of these steps.
    ''' </summary>
    Private Sub grdDate_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDate.MouseClick
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And Not grdDate.RowCount = 0 Then

            grdDetailsUnpaid.Visible = False
            grdDetailsPaid.Visible = True
            btnUnpaidINV.Visible = True
            btnPaidAll.Enabled = False
            btnPaidNothing.Enabled = False
            txtPaidAvg.Enabled = False
            lblUnpaidInvoices.Text = "Invoices Already Paid"
            lblUnpaidInvoices.ForeColor = Color.Red
            btnPayTo.Enabled = False
            txtPayDate.Enabled = False
            cboPayCurrency.Enabled = False
            PanelPay.Enabled = False
            If btnNew.Text = "&Save" Then
                btnNew.Enabled = False
            ElseIf btnModify.Text = "&Save" Then
                btnModify.Enabled = False
            End If
            FillgrdPayDetails(grdDate.CurrentRow.Cells("PayNo").Value, grdDate.CurrentRow.Cells("PayYear").Value)
            ChangeRowsColor(False, grdDetailsPaid)
            grBxDownPayment.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reverses grdDate_MouseClick: re-enables the header and amount controls, restores whichever
    ''' Save button was active and swaps back to the unpaid grid.
    ''' </summary>
    Private Sub btnUnpaidINV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnpaidINV.Click

        btnUnpaidINV.Visible = False
        btnPaidAll.Enabled = True
        btnPaidNothing.Enabled = True
        txtPaidAvg.Enabled = True
        cboPayCurrency.Enabled = True
        lblUnpaidInvoices.Text = "Unpaid Invoices"
        lblUnpaidInvoices.ForeColor = Color.Black
        btnPayTo.Enabled = True
        txtPayDate.Enabled = True
        cboPayCurrency.Enabled = True
        PanelPay.Enabled = True
        If btnNew.Text = "&Save" Then
            btnNew.Enabled = True
        ElseIf btnModify.Text = "&Save" Then
            btnModify.Enabled = True
        End If
        grdDetailsPaid.Visible = False
        grdDetailsUnpaid.Visible = True
        grBxDownPayment.Visible = True

    End Sub
    ''' <summary>
    ''' Type 5 rows are cheques and open the Cheque form, read-only in browse mode and with Delete
    ''' offered in edit mode. The form is loaded from the row's bank, account, cheque id, amount,
    ''' currency, rate and date. TypeName "Account" sets pFormName to PayAccount; any other name
    ''' sets Payment and also fills the cheque number and payee. Rows of any other type are removed
    ''' on double-click in edit mode.
    ''' </summary>
    Private Sub grdPayment_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPayment.CellDoubleClick

        If grdPayment.RowCount = 0 Then Exit Sub

        If grdPayment.CurrentRow.Cells("Type").Value = 5 Then

            If grdPayment.CurrentRow.Cells("TypeName").Value = "Account" Then
                pFormName = "PayAccount"
                ' Cheque is the form's default instance. Disposing it after ShowDialog means the
                ' next double-click gets a new one with its controls back in their design state.
                Dim fChqPayAcc As Cheque = Cheque
                If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
                    fChqPayAcc.btnSave.Visible = False
                    fChqPayAcc.btnDelete.Visible = False
                    fChqPayAcc.cboBank.Enabled = False
                    fChqPayAcc.cboAccount.Enabled = False
                    fChqPayAcc.cboAmountCurr.Enabled = False
                    fChqPayAcc.txtCheckDate.Enabled = False
                    fChqPayAcc.txtCheckNo.Enabled = False
                    fChqPayAcc.txtClientName.Enabled = False
                    fChqPayAcc.txtCheckAmount.Enabled = False
                    fChqPayAcc.txtCheckAmRate.Enabled = False

                ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                    fChqPayAcc.btnDelete.Visible = True
                End If
                ' A missing cell here silently leaves the dialog with whatever values it already
                ' had; the other branch reports the failure.
                Try
                    fChqPayAcc.pBankNo = grdPayment.CurrentRow.Cells("BankNo").Value
                    fChqPayAcc.pAccNo = grdPayment.CurrentRow.Cells("AccNo").Value
                    fChqPayAcc.pCheckId = grdPayment.CurrentRow.Cells("CheckId").Value
                    fChqPayAcc.pCheckAmount = grdPayment.CurrentRow.Cells("Amount").Value
                    fChqPayAcc.pCheckCurrNo = grdPayment.CurrentRow.Cells("CurrNo").Value
                    fChqPayAcc.pCheckRate = grdPayment.CurrentRow.Cells("Rate").Value
                    fChqPayAcc.txtCheckDate.Value = grdPayment.CurrentRow.Cells("CheckDate").Value
                Catch ex As Exception

                End Try

                fChqPayAcc.ShowDialog(Me)
                fChqPayAcc.Dispose()

            Else
                pFormName = "Payment"
                Dim fChqPayment As Cheque = Cheque
                If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
                    fChqPayment.btnSave.Visible = False
                    fChqPayment.btnDelete.Visible = False
                    fChqPayment.cboBank.Enabled = False
                    fChqPayment.cboAccount.Enabled = False
                    fChqPayment.cboAmountCurr.Enabled = False
                    fChqPayment.txtCheckDate.Enabled = False
                    fChqPayment.txtCheckNo.Enabled = False
                    fChqPayment.txtClientName.Enabled = False
                    fChqPayment.txtCheckAmount.Enabled = False
                    fChqPayment.txtCheckAmRate.Enabled = False

                ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                    fChqPayment.btnDelete.Visible = True
                End If
                Try
                    fChqPayment.pBankNo = grdPayment.CurrentRow.Cells("BankNo").Value
                    fChqPayment.pAccNo = grdPayment.CurrentRow.Cells("AccNo").Value

                    fChqPayment.txtCheckNo.Text = grdPayment.CurrentRow.Cells("CheckNo").Value
                    fChqPayment.pCheckId = grdPayment.CurrentRow.Cells("CheckId").Value
                    fChqPayment.pCheckAmount = grdPayment.CurrentRow.Cells("Amount").Value
                    fChqPayment.pCheckCurrNo = grdPayment.CurrentRow.Cells("CurrNo").Value
                    fChqPayment.pCheckRate = grdPayment.CurrentRow.Cells("Rate").Value
                    fChqPayment.txtCheckDate.Value = grdPayment.CurrentRow.Cells("CheckDate").Value

                    fChqPayment.txtClientName.Text = grdPayment.CurrentRow.Cells("ToOrder").Value
                Catch ex As Exception
                    MsgBox("Cheque info. not found!", MsgBoxStyle.Critical, "Attention")
                End Try
                fChqPayment.ShowDialog(Me)
                fChqPayment.Dispose()

            End If

        Else

            If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                RemoveRowInGrd(grdPayment.CurrentRow)

            End If
        End If

        ' After a cheque dialog or a removed row, the suggested amount is reset to what is still
        ' to pay.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtAmount.Text = CDec(RestAmountToPay()).ToString("n2")
        End If
    End Sub
    ''' <summary>
    ''' The amount rate is refreshed first, because RestAmountToPay divides by it.
    ''' </summary>
    Private Sub cboAmountCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAmountCurr.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtAmountRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
            txtAmount.Text = CDec(RestAmountToPay()).ToString("n2")
        End If
    End Sub
    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cboAmountCurr.Focus()
        End If

    End Sub
    Private Sub txtAmountRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmountRate.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            txtAmount.Focus()
            txtAmount.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Returns what is still owed, in the amount currency. Each payment row is converted with its
    ''' own rate and subtracted from the total converted at the payment rate; the difference is
    ''' divided by the amount rate. A total of 1000 at rate 1.5 with one row of 200 at 1.5 gives
    ''' 1500 - 300 = 1200, which is 800 at an amount rate of 1.5.
    ''' </summary>
    Private Function RestAmountToPay() As Double
        Dim AmountPaid As Double = 0
        With grdPayment
            For i As Integer = 0 To .RowCount - 1
                AmountPaid += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
            Next
        End With

        RestAmountToPay = (CDec(txtTotal.Text) * CDec(txtRate.Text)) - AmountPaid
        RestAmountToPay = RestAmountToPay / CDec(txtAmountRate.Text)

    End Function
End Class
