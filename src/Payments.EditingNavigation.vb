' Manages supplier payments on this form: creating, modifying and deleting them, and moving
' between saved ones. New and Modify each act as two-click toggles, with the button caption
' holding the state. The first click switches to Save and opens the form for editing. The second
' click validates, writes PayTitle and PayDetails through the shared objConn, then calls
' SavePayPayment, SaveInvAsJournal and InsertLog in that order. A record is identified by the pair
' PayNo and PayYear, which DTNoYear holds and objCurrencyManager browses, and each move ends with
' ShowPosition to refresh the display.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Payments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both stages of a new payment. The caption "&amp;New" means the first stage: reset
    ''' the form and pick a supplier. Any other caption means the second stage: validate, then
    ''' insert the header, the invoice lines and the settlement.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        ' A failed connection check stops both stages before anything on the form or in the
        ' database changes.
        If CheckConnection() = False Then Exit Sub

        If btnNew.Text = "&New" Then

            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            ' Modify is disabled while a new payment is open, just as Modify disables New, so only
            ' one edit mode can run at a time.
            btnModify.Enabled = False
            EnableButtons()

            ' The year is taken from the current date here. A later pay date sets txtPayYear and the
            ' number again (txtPayDate_ValueChanged).
            txtPayDate.Value = Now
            txtPayYear.Text = Now.Year

            ' Both currency boxes start at the configured default currency from the first
            ' pDTConfig row. The rate format keeps two to six decimals, so 1500 shows as 1,500.00
            ' and 0.1234567 shows as 0.123457.
            cboPayCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            cboAmountCurr.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            txtRate.Text = SelectLastRate(cboPayCurrency.SelectedValue).ToString("#,##0.00####")

            ' Proposes the next number for the year of the pay date, which has just been set to
            ' the current date.
            txtPayNo.Text = FillInvAutoNbr("PayTitle", "PayNo", "PayYear", txtPayDate.Value.Year, objConn, "")

            txtCompNo.Text = "" : txtCompName.Text = ""
            txtReference.Text = "" : txtPayNote.Text = ""
            txtTotalRest.Text = "0.00" : txtTotal.Text = "0.00"
            txtVat.Text = "0.00" : txtPaidAvg.Text = "0.00"
            txtTotItems.Text = "0" : rBtnInvoices.Checked = True

            ' Clears the settlement lines and the unpaid grid left from the previous payment, then
            ' opens supplier selection at once. The unpaid grid is only filled if a supplier is
            ' picked there.
            DTPayPayment.Clear()
            grdDetailsUnpaid.DataSource = Nothing
            btnPayTo.PerformClick()
            grdDetailsUnpaid.Focus()
            Exit Sub
        End If

        ' Only the date part is compared, so a pay date equal to pLockDate is refused as well as
        ' any earlier one.
        If txtPayDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If

        ' In Visual Basic an empty string compares equal to Nothing, so a blank supplier code
        ' reopens supplier selection.
        If txtCompNo.Text = Nothing Then MessageBox.Show("Please Select Name To Pay ", "Attention") : btnPayTo.PerformClick() : Exit Sub
        ' The text is compared as a number, so "0.00" counts as zero. The message depends on
        ' whether invoices or a free amount are being paid.
        If txtTotal.Text = 0 Then
            If rBtnInvoices.Checked = True Then
                MessageBox.Show("You should select invoice before saving Payment! ", "Attention")
                grdDetailsUnpaid.Focus() : Exit Sub
            Else
                MessageBox.Show("You should add total to pay first! ", "Attention")
                txtTotal.Focus() : txtTotal.SelectAll() : Exit Sub
            End If
        End If

        ' The amount currency is set to value 1 before RestAmountToPay is shown to two decimals in
        ' txtAmount.
        cboAmountCurr.SelectedValue = 1
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
        ' ========================================================
        If txtAmount.Text = 0 Then GoTo complete
        If grdPayment.RowCount = 0 Then
            btnCash.PerformClick() : If grdPayment.RowCount = 0 Then Exit Sub
        ElseIf MessageBox.Show("There is difference of " & txtAmount.Text & " " & cboAmountCurr.Text & " would you like to consider it as Discount?", _
                            "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            btndiscount.PerformClick()
        Else
            Exit Sub
        End If
        ' ============================================================
complete:
        ' Commits any cell still being edited, so the last Paid value typed is read by the detail
        ' loop below.
        grdDetailsUnpaid.EndEdit()
        ' The number is fetched again just before the insert, so the number shown since New may
        ' change. It is counted within the pay date's year, which txtPayYear also holds.
        txtPayNo.Text = FillInvAutoNbr("PayTitle", "PayNo", "PayYear", txtPayDate.Value.Year, objConn, "")

        ' One command is reused for the header and for every detail insert. The detail loop clears
        ' the parameters for each row.
        Dim sqlComm As New SqlCommand
        With sqlComm
            .Connection = objConn
            .CommandText = "INSERT INTO PayTitle " & _
                " (PayNo, PayYear, SelectType, SelectNo, CatPayNo, EmpNo, PayTo, PayDate, PayCurrency, PayLowRate, PayTotal, " & _
                "PayVat, PayReference, PayNote, PayRef, TWareNo) VALUES " & _
                "(@PayNo, @PayYear, @SelectType, @SelectNo, @CatPayNo, @EmpNo, @PayTo, @PayDate, @PayCurrency, @PayLowRate, @PayTotal, " & _
                "@PayVat, @PayReference, @PayNote, @PayRef, @WareNo); "
            With .Parameters
                .AddWithValue("@PayNo", txtPayNo.Text)
                .AddWithValue("@PayYear", txtPayYear.Text)
                .AddWithValue("@SelectType", "3")
                .AddWithValue("@SelectNo", txtCompNo.Text)
                .AddWithValue("@CatPayNo", "1")
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@PayTo", txtCompName.Text)
                .AddWithValue("@PayDate", txtPayDate.Value)
                .AddWithValue("@PayCurrency", cboPayCurrency.SelectedItem.Item("CurrNo"))
                .AddWithValue("@PayLowRate", Convert.ToDecimal(txtRate.Text))
                .AddWithValue("@PayTotal", Convert.ToDecimal(txtTotal.Text))
                .AddWithValue("@PayVat", Convert.ToDecimal(txtVat.Text))
                .AddWithValue("@PayReference", txtReference.Text)
                .AddWithValue("@PayNote", txtPayNote.Text)
                ' PayRef joins the warehouse, number and year, so WareNo 2 and PayNo 15 give 2-15/
                ' followed by PayYear.
                .AddWithValue("@PayRef", pDTConfig.Rows(0).Item("WareNo") & "-" & txtPayNo.Text & "/" & txtPayYear.Text)
                .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))

            End With
            objConn.Open()
            ' If the header insert fails, the connection is closed and the handler returns before
            ' the captions are reset, so the form stays in Save mode.
            Try
                .ExecuteNonQuery()

            Catch sqlExc As SqlException
                MessageBox.Show(sqlExc.Message & "Error 1")
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            ' ===================================================
            If rBtnInvoices.Checked = True Then
                objConn.Open()
                For intCount = 0 To grdDetailsUnpaid.RowCount - 1
                    If grdDetailsUnpaid.Item("Paid", intCount).Value = 0 Then Continue For
                    .CommandText = "INSERT INTO PayDetails" & _
                         " (PayNo, PayYear, InvNo, InvYear, InvRef, InvType, InvDate, InvTotal, InvPaid, InvCurrency, LowRate)" & _
                         " VALUES(@PayNo, @PayYear, @InvNo, @InvYear, @InvRef, @InvType, @InvDate, @InvTotal, @InvPaid, @InvCurrency, @LowRate)"
                    With .Parameters
                        .Clear()
                        .AddWithValue("@PayNo", txtPayNo.Text)
                        .AddWithValue("@PayYear", txtPayYear.Text)
                        .AddWithValue("@InvNo", grdDetailsUnpaid.Item("InvNo", intCount).Value)
                        .AddWithValue("@InvYear", grdDetailsUnpaid.Item("InvYear", intCount).Value)
                        .AddWithValue("@InvRef", grdDetailsUnpaid.Item("Reference", intCount).Value)
                        .AddWithValue("@InvType", grdDetailsUnpaid.Item("InvType", intCount).Value)
                        .AddWithValue("@InvDate", grdDetailsUnpaid.Item("Date", intCount).Value)
                        .AddWithValue("@InvTotal", grdDetailsUnpaid.Item("Amount", intCount).Value)
                        .AddWithValue("@InvPaid", grdDetailsUnpaid.Item("Paid", intCount).Value)
                        .AddWithValue("@InvCurrency", grdDetailsUnpaid.Item("CurrNo", intCount).Value)
                        .AddWithValue("@LowRate", grdDetailsUnpaid.Item("LowRate", intCount).Value)
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch sqlExc As SqlException
                        MessageBox.Show(sqlExc.Message & "Error 2 ")
                    End Try
                Next
                objConn.Close()
            End If
            ' ..............................................................
        End With
        ' These calls run only after the header insert succeeded. The journal call passes False
        ' here, while delete passes True. Apostrophes are removed from the supplier name in the
        ' log text.
        SavePayPayment()
        SaveInvAsJournal(txtPayNo.Text, txtPayYear.Text, False)
        InsertLog(Me.Name, "New Payment: " & txtPayNo.Text & "/" & txtPayYear.Text & " Date: " & _
                txtPayDate.Value.Date & " Supplier: " & txtCompName.Text.Replace("'", "") & _
                " Total: " & txtTotal.Text & "  " & cboPayCurrency.Text, False)

        ' Restores browse mode: captions, images and buttons go back to their New and Close state.
        btnNew.Text = "&New"
        btnNew.Image = My.Resources.NewFile
        btnClose.Text = "&Close"
        btnModify.Enabled = True
        DisableButtons()

        Dim drw As DataRow

        ' Appends the saved key to DTNoYear and moves to the last position, so the form shows the
        ' payment just written.
        drw = DTNoYear.NewRow
        drw(0) = txtPayNo.Text
        drw(1) = txtPayYear.Text
        DTNoYear.Rows.Add(drw)
        Me.objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()

    End Sub
    ''' <summary>
    ''' Same two-stage toggle as New, keyed on the caption "&amp;Modify". CheckInvoiceIfPaid runs
    ''' before either stage, and a result of 0 blocks both entering edit mode and saving.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        If CheckConnection() = False Then Exit Sub
        If CheckInvoiceIfPaid("Modify", "Pay", "Inv", txtPayNo.Text, txtPayYear.Text, "DP", "") = 0 Then Exit Sub

        If btnModify.Text = "&Modify" Then

            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel" : btnNew.Enabled = False
            EnableButtons()
            ' The grid is unbound before FillUnpaidInvoices refills it. The amount currency is
            ' first aligned with the payment currency.
            grdDetailsUnpaid.DataSource = Nothing ' to remove unwanted selection
            cboAmountCurr.SelectedValue = cboPayCurrency.SelectedValue
            FillUnpaidInvoices()
            grdDetailsUnpaid.Focus()
            Exit Sub
        End If

        If txtPayDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If

        ' As in New, "0.00" counts as zero here and stops the save.
        If txtTotal.Text = 0 Then MessageBox.Show("You should add account before saving Payment! ", "Attention") : Exit Sub

        cboAmountCurr.SelectedValue = 1
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
        ' ========================================================

        If txtAmount.Text = 0 Then GoTo complete
        If grdPayment.RowCount = 0 Then
            btnCash.PerformClick() : If grdPayment.RowCount = 0 Then Exit Sub
        ElseIf MessageBox.Show("There is difference of " & txtAmount.Text & " " & cboAmountCurr.Text & " would you like to consider it as Discount?", _
                            "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            btndiscount.PerformClick()
        Else
            Exit Sub
        End If
        ' ============================================================
complete:

        ' Commits any pending cell edit before the Paid values are read.
        grdDetailsUnpaid.EndEdit()
        Dim sqlComm As New SqlCommand
        With sqlComm
            .Connection = objConn
            ' The WHERE clause uses the same PayNo and PayYear that are SET, so the key stays
            ' unchanged. PayRef is not in the SET list and keeps the value written at insert.
            .CommandText = "UPDATE PayTitle SET " & _
                "   PayNo = @PayNo, PayYear = @PayYear, SelectType = @SelectType, SelectNo = @SelectNo, CatPayNo = @CatPayNo, " & _
                "       EmpNo = @EmpNo, PayTo = @PayTo, PayDate = @PayDate, PayCurrency = @PayCurrency, PayLowRate = @PayLowRate, " & _
                "       PayTotal = @PayTotal, PayVat = @PayVat, PayReference = @PayReference, PayNote = @PayNote, TWareNo = @WareNo" & _
                " WHERE  PayNo = @PayNo AND PayYear = @PayYear"
            With .Parameters
                .AddWithValue("@PayNo", txtPayNo.Text)
                .AddWithValue("@PayYear", txtPayYear.Text)
                .AddWithValue("@SelectType", "3")
                .AddWithValue("@SelectNo", txtCompNo.Text)
                .AddWithValue("@CatPayNo", "1")
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@PayTo", txtCompName.Text)
                .AddWithValue("@PayDate", txtPayDate.Value)
                .AddWithValue("@PayCurrency", cboPayCurrency.SelectedItem.Item("CurrNo"))
                .AddWithValue("@PayLowRate", Convert.ToDecimal(txtRate.Text))
                .AddWithValue("@PayTotal", Convert.ToDecimal(txtTotal.Text))
                .AddWithValue("@PayVat", Convert.ToDecimal(txtVat.Text))
                .AddWithValue("@PayReference", txtReference.Text)
                .AddWithValue("@PayNote", txtPayNote.Text)
                .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
            End With
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlExc As SqlException
                MessageBox.Show(sqlExc.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()

            ' The existing lines are removed before the grid rewrites them. The Checks delete
            ' joins PaySettl, so it must run before the PaySettl delete in the same batch. Only
            ' checks with a nonzero CheckId, no TrsNo or TrsYear, and a settlement Type of 5 are
            ' removed.
            .CommandText = "DELETE FROM PayDetails WHERE PayNo = @PayNo AND PayYear = @PayYear; " & _
                    "DELETE FROM Checks FROM PaySettl INNER JOIN " & _
                    "       Checks ON PaySettl.CheckId = Checks.CheckId " & _
                    "       WHERE Checks.CheckId <> 0 " & _
                    "       AND   Checks.TrsNo IS NULL AND Checks.TrsYear IS NULL AND PaySettl.Type = 5 " & _
                    "       AND   PayNo = @PayNo AND PayYear = @PayYear; " & _
                    "DELETE FROM PaySettl   WHERE PayNo = @PayNo AND PayYear = @PayYear; "
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlExc As SqlException
                MessageBox.Show(sqlExc.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()

            ' Same insert loop as in New: only rows with a nonzero Paid are written, and a failing
            ' row does not stop the rest.
            If rBtnInvoices.Checked = True Then
                objConn.Open()
                For intCount = 0 To grdDetailsUnpaid.RowCount - 1
                    If grdDetailsUnpaid.Item("Paid", intCount).Value = 0 Then Continue For
                    .CommandText = "INSERT INTO PayDetails" & _
                         " (PayNo, PayYear, InvNo, InvYear, InvRef, InvType, InvDate, InvTotal, InvPaid, InvCurrency, LowRate)" & _
                         " VALUES(@PayNo, @PayYear, @InvNo, @InvYear, @InvRef, @InvType, @InvDate, @InvTotal, @InvPaid, @InvCurrency, @LowRate)"
                    With .Parameters
                        .Clear()
                        .AddWithValue("@PayNo", txtPayNo.Text)
                        .AddWithValue("@PayYear", txtPayYear.Text)
                        .AddWithValue("@InvNo", grdDetailsUnpaid.Item("InvNo", intCount).Value)
                        .AddWithValue("@InvYear", grdDetailsUnpaid.Item("InvYear", intCount).Value)
                        .AddWithValue("@InvRef", grdDetailsUnpaid.Item("Reference", intCount).Value)
                        .AddWithValue("@InvType", grdDetailsUnpaid.Item("InvType", intCount).Value)
                        .AddWithValue("@InvDate", grdDetailsUnpaid.Item("Date", intCount).Value)
                        .AddWithValue("@InvTotal", grdDetailsUnpaid.Item("Amount", intCount).Value)
                        .AddWithValue("@InvPaid", grdDetailsUnpaid.Item("Paid", intCount).Value)
                        .AddWithValue("@InvCurrency", grdDetailsUnpaid.Item("CurrNo", intCount).Value)
                        .AddWithValue("@LowRate", grdDetailsUnpaid.Item("LowRate", intCount).Value)
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch sqlExc As SqlException
                        MessageBox.Show(sqlExc.Message & "Error 2 ")
                    End Try
                Next
                objConn.Close()
            End If
            ' ..............................................................
        End With
        ' Runs after the PaySettl rows for this key were deleted above.
        SavePayPayment()

        SaveInvAsJournal(txtPayNo.Text, txtPayYear.Text, False)
        InsertLog(Me.Name, "Edit Payment: " & txtPayNo.Text & "/" & txtPayYear.Text & " Date: " & _
                        txtPayDate.Value.Date & " Supplier: " & txtCompName.Text.Replace("'", "") & _
                        " Total: " & txtTotal.Text & "  " & cboPayCurrency.Text, False)

        ' Back in browse mode, ShowPosition redisplays the saved record.
        btnNew.Enabled = True
        btnModify.Text = "&Modify"
        btnModify.Image = My.Resources.Modif
        btnClose.Text = "&Close"
        DisableButtons() : ShowPosition()

    End Sub
    ''' <summary>
    ''' Deletes the current payment after the CheckInvoiceIfPaid result and a user confirmation,
    ''' then moves to the previous record. If none remain, the form closes.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If CheckConnection() = False Then Exit Sub
        If CheckInvoiceIfPaid("Delete", "Pay", "Inv", txtPayNo.Text, txtPayYear.Text, "DP", "") = 0 Then Exit Sub

        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The journal call with True runs before the SQL. If the delete fails, the catch calls
            ' it again with False before leaving.
            SaveInvAsJournal(txtPayNo.Text, txtPayYear.Text, True)
            ' Targets the record before the current one, held at zero. Deleting at position 0
            ' therefore lands on the record that followed it.
            Dim intNewPosition As Integer = Me.BindingContext(DV).Position - 1
            If intNewPosition < 0 Then intNewPosition = 0
            Dim sqlComm As New SqlCommand
            With sqlComm
                .Connection = objConn
                ' Checks rows are deleted before PaySettl because their delete finds them through
                ' a join on PaySettl.
                .CommandText = "DELETE FROM PayTitle " & _
                    "  WHERE PayNo = @PayNo AND PayYear = @PayYear; " & _
                    "DELETE FROM PayDetails " & _
                    "WHERE PayNo = @PayNo AND PayYear = @PayYear; " & _
                    "DELETE FROM Checks FROM PaySettl INNER JOIN " & _
                    "Checks ON PaySettl.CheckId = Checks.CheckId " & _
                    "WHERE Checks.CheckId <> 0 " & _
                    "AND Checks.TrsNo IS NULL AND Checks.TrsYear IS NULL " & _
                    "AND PayNo = @PayNo AND PayYear = @PayYear AND PaySettl.Type = 5; " & _
                    "DELETE FROM PaySettl  " & _
                    " WHERE PayNo = @PayNo AND PayYear = @PayYear; "
                .Parameters.AddWithValue("@PayNo", txtPayNo.Text)
                .Parameters.AddWithValue("@PayYear", txtPayYear.Text)
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch sqlExc As SqlException
                    MessageBox.Show(sqlExc.Message)
                    objConn.Close()
                    SaveInvAsJournal(txtPayNo.Text, txtPayYear.Text, False)
                    Exit Sub
                End Try
                objConn.Close()
            End With
            InsertLog(Me.Name, "Delete Payment: " & txtPayNo.Text & "/" & txtPayYear.Text & " Date: " & _
                        txtPayDate.Value.Date & " Supplier: " & txtCompName.Text.Replace("'", "") & _
                        " Total: " & txtTotal.Text & "  " & cboPayCurrency.Text, False)
            ' .......................................................................................................
            With DTNoYear
                ' Removes the key row at the current DV position, and AcceptChanges drops it at
                ' once so DV.Count reflects the deletion.
                .Rows(Me.BindingContext(DV).Position).Delete()
                .AcceptChanges()
            End With
            ' When the last payment is gone, the MPay item is removed from the main status strip
            ' and the form closes.
            If DV.Count = 0 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MPay)
                Me.Close() : Exit Sub
            End If
            Me.objCurrencyManager.Position = intNewPosition
            ShowPosition()
        End If
    End Sub
    ''' <summary>
    ''' CurrencyManager holds Position within 0 to Count - 1, so stepping past either end stays on
    ''' the first or last record.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub
    ''' <summary>
    ''' Jumps to the first record and refreshes the display.
    ''' </summary>
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub
    ''' <summary>
    ''' Jumps to the last record and refreshes the display.
    ''' </summary>
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub
    ''' <summary>
    ''' Opens SuppliersList as a modal dialog. The inputs go through pFormName and pProdNumber, and
    ''' the choice comes back in pStrCode and pStrName.
    ''' </summary>
    Private Sub btnPayTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTo.Click

        ' The name box is made read-only, so the name comes only from the list.
        txtCompName.ReadOnly = True

        pFormName = "SuppliersActive"
        pProdNumber = txtCompNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' An empty pStrCode means nothing was chosen, and the form is left as it was.
        If pStrCode <> "" Then
            ' On a selection, the all-invoices option is set and the percentage is reset to 100.
            ' The grid date, invoice currencies and unpaid invoices are then filled in that order
            ' for the new supplier.
            rBtnAllInv.Checked = True
            nupPayPercent.Value = 100
            txtCompNo.Text = pStrCode
            txtCompName.Text = pStrName
            FillGrdDate()

            FillCboInvCurrency()
            FillUnpaidInvoices()
        End If
    End Sub

End Class
