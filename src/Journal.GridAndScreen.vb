' Handles the journal screen's details grid and the screen's other controls. In new or modify mode
' (btnNew or btnModify Tag is 1), editing a line keeps Amount, Rate and Exchange in step, rounds
' them to two decimals and opens the chart-of-accounts list for a typed account number. Row
' painting keeps a line's cells locked until it has an account. UpdateGrid is a shared flag: code
' that writes to cells clears it so CellValueChanged ignores those writes, then sets it again.
' CalculateTotals follows every change. FindJournal moves the form's currency manager to a journal
' by year, number and ref, and the list button relies on it; other handlers open the reference's
' source document, print, export, unlock editing and show remarks.
Imports MultiLibrary.AlvetraClass

Partial Public Class Journal
    Inherits System.Windows.Forms.Form

#Region "Datagrid controls"

    ''' <summary>
    ''' Reacts only in edit mode and only to user edits. A line whose Account No is empty is skipped
    ''' entirely, so nothing is recomputed for it.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged

        If btnNew.Tag = 1 Or btnModify.Tag = 1 Then
            If UpdateGrid = False Then Exit Sub
            If grdDetails.CurrentRow.Cells("Account No").Value.ToString() = "" Then Exit Sub

            With grdDetails
                If .Columns(.CurrentCell.ColumnIndex).Name = "Account No" Then
                    ' The account list opens once the cell's commit is over: inside it, Mono's
                    ' EndEdit in PickTypedAccount commits the cell again and reopens the list,
                    ' endlessly.
                    BeginInvoke(New MethodInvoker(AddressOf PickTypedAccount))
                ' A currency change loads that currency's last rate. Exchange is not recomputed
                ' here; it changes on the next Amount or Rate edit.
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "CurrNo" Then
                    UpdateGrid = False
                    .CurrentRow.Cells("Rate").Value = SelectLastRate(.CurrentRow.Cells("CurrNo").Value)
                    UpdateGrid = True
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Amount" Then
                    UpdateGrid = False
                    Try
                        ' Rounding goes through the "n2" text and back through CDec, for example
                        ' 12.3456 becomes "12.35" and then 12.35. Exchange is then Amount times
                        ' Rate, for example 100 × 1.5 = 150.00. Finally restores UpdateGrid even
                        ' when the cell text is not a number.
                        .CurrentRow.Cells("Amount").Value = CDec(CDec(.CurrentRow.Cells("Amount").Value).ToString("n2"))
                        .CurrentRow.Cells("Exchange").Value = CDec(CDec(.CurrentRow.Cells("Amount").Value * .CurrentRow.Cells("Rate").Value).ToString("n2"))
                    Finally
                        UpdateGrid = True
                    End Try
                ' Editing Exchange derives Rate instead, for example 150 / 100 = 1.50. A zero
                ' Amount cannot be divided, so Rate becomes 1.00.
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Exchange" Then
                    UpdateGrid = False
                    .CurrentRow.Cells("Exchange").Value = CDec(CDec(.CurrentRow.Cells("Exchange").Value).ToString("n2"))
                    If .CurrentRow.Cells("Amount").Value = 0 Then
                        .CurrentRow.Cells("Rate").Value = "1.00"
                    Else
                        .CurrentRow.Cells("Rate").Value = CDec(CDec(.CurrentRow.Cells("Exchange").Value / .CurrentRow.Cells("Amount").Value).ToString("n2"))
                    End If
                    UpdateGrid = True
                ' A zero Rate is replaced by 1, so Exchange then equals Amount, for example Amount
                ' 80 gives Exchange 80.00.
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Rate" Then
                    UpdateGrid = False
                    .CurrentRow.Cells("Rate").Value = CDec(CDec(.CurrentRow.Cells("Rate").Value).ToString("n2"))
                    If .CurrentRow.Cells("Rate").Value = 0 Then .CurrentRow.Cells("Rate").Value = 1
                    .CurrentRow.Cells("Exchange").Value = CDec(CDec(.CurrentRow.Cells("Amount").Value * .CurrentRow.Cells("Rate").Value).ToString("n2"))
                    UpdateGrid = True
                End If
            End With
            ' Runs after an edit to any column in edit mode, including columns with no branch
            ' above.
            CalculateTotals()
        End If
    End Sub

    ''' <summary>
    ''' The account list for the account number typed on the current line; the line is filled
    ''' from the chosen account.
    ''' </summary>
    Private Sub PickTypedAccount()
        With StockList
            Try
                ' pStrCode carries the typed number into the list. After the dialog a non-empty
                ' pStrCode is taken as the account to insert. A failed read starts it empty.
                pStrCode = grdDetails.CurrentRow.Cells("Account No").Value
            Catch
                pStrCode = ""
            End Try
            With ChartOfAccList
                .grd.Focus()
                .ShowDialog(Me)
                .Dispose()
            End With
            grdDetails.EndEdit()
            ' The second argument is False when an account number is passed and True when the
            ' row's AccId is passed.
            If pStrCode <> "" Then
                SelectAndInsertValuesFromChartAcc(pStrCode, False)
            Else
                ' Nothing chosen on a line without an account: the typed text is cleared with
                ' UpdateGrid off, so CellValueChanged does not open the list again. A line that
                ' already had an account is refilled from its AccId.
                If grdDetails.CurrentRow.Cells("AccId").Value = 0 Then
                    UpdateGrid = False
                    grdDetails.CurrentRow.Cells("Account No").Value = ""
                    UpdateGrid = True
                Else
                    SelectAndInsertValuesFromChartAcc(grdDetails.CurrentRow.Cells("AccId").Value, True)
                End If
            End If
        End With
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Sets the current row's cell states each time any row is painted. Outside edit mode nothing
    ''' is changed.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint

        If btnNew.Tag = 1 Or btnModify.Tag = 1 Then
            With grdDetails.CurrentRow
                ' Until an account is picked (AccId 0), only the account cell can be edited.
                ' Account No and Amount are not read-only as columns: Mono keeps every cell of a
                ' read-only column closed, whatever the cell says.
                If .Cells("AccId").Value = 0 Then
                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = True
                    .Cells("Amount").ReadOnly = True
                    .Cells("CurrNo").ReadOnly = True
                    .Cells("Rate").ReadOnly = True
                    .Cells("Exchange").ReadOnly = True
                    .Cells("Description").ReadOnly = True
                Else
                    ' Once the line has an account, all seven cells are editable.
                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = False
                    .Cells("Amount").ReadOnly = False
                    .Cells("CurrNo").ReadOnly = False
                    .Cells("Rate").ReadOnly = False
                    .Cells("Exchange").ReadOnly = False
                    .Cells("Description").ReadOnly = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handling this event stops the DataGridView from showing its default error dialog when a cell
    ''' value cannot be converted.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
        'Do not remove this line of code
    End Sub

    ''' <summary>
    ''' Commits any open cell edit when focus leaves the grid, so a typed value goes through
    ''' CellValueChanged before another control acts on the grid.
    ''' </summary>
    Private Sub grdDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDetails.Leave
        grdDetails.EndEdit()
    End Sub

#End Region

#Region "Screen control"


    ''' <summary>
    ''' Opens the document behind this journal's reference, chosen by voucher type. Voucher types
    ''' not listed below do nothing.
    ''' </summary>
    Private Sub txtReference_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtReference.MouseDoubleClick
        If pCurrentConfig.Substring(93, 1) = 1 Then Exit Sub

        ' Types 2 and 3 open Sale by date, number and year. With configuration character 96 set to
        ' 1, a Sale form in credit-note mode is closed first, so the default instance that shows
        ' is a new one.
        If cboVoucherType.SelectedValue = 2 Or cboVoucherType.SelectedValue = 3 Then
            If pCurrentConfig.Substring(96, 1) = 1 Then
                If Sale.blnIsCreditNote Then
                    Sale.Close()
                End If
            End If
            With Sale
                .MdiParent = MainMenu
                .Show()
                .FindSale(txtDate.Value, txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 4 Then
            ' Type 4 with that character set makes sure Sale is in credit-note mode, closing a
            ' non-credit-note instance first. Without it, Sale opens as it stands.
            If pCurrentConfig.Substring(96, 1) = 1 Then
                If Not Sale.blnIsCreditNote Then
                    Sale.Close()
                End If
                With Sale
                    .blnIsCreditNote = True
                    .MdiParent = MainMenu
                    .Show()
                    .FindSale(txtDate.Value, txtInvNo.Text, txtInvYear.Text)
                    .Select()
                End With
            Else
                With Sale
                    .MdiParent = MainMenu
                    .Show()
                    .FindSale(txtDate.Value, txtInvNo.Text, txtInvYear.Text)
                    .Select()
                End With
            End If
        ElseIf cboVoucherType.SelectedValue = 5 Then
            ' Types 5 to 10 and 12 each open their own form and search by number and year only.
            With Receipts
                .MdiParent = MainMenu
                .Show()
                .FindReceipt(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 6 Then
            With Purchase
                .MdiParent = MainMenu
                .Show()
                .FindPurchase(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 7 Then
            With Returns
                .MdiParent = MainMenu
                .Show()
                .FindReturn(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 8 Then
            With Payments
                .MdiParent = MainMenu
                .Show()
                .FindPayment(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 9 Then
            With Expenses
                .MdiParent = MainMenu
                .Show()
                .FindExpenses(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 10 Then
            With BankInOut
                .MdiParent = MainMenu
                .Show()
                .FindBankTransaction(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        ElseIf cboVoucherType.SelectedValue = 12 Then
            With WTransfer
                .MdiParent = MainMenu
                .Show()
                .FindTransfer(txtInvNo.Text, txtInvYear.Text)
                .Select()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Acts only while no New or Modify is in progress (captions still "&amp;New" and
    ''' "&amp;Modify"). A zero number or year is ignored.
    ''' </summary>
    Public Sub FindJournal(ByVal pJnvNo As Integer, ByVal pJnvYear As Integer, Optional ByVal pJnvRef As String = "0")

        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pJnvNo = 0 Or pJnvYear = 0 Then Exit Sub
            Dim SearchCommand As New SqlClient.SqlCommand
            Dim CountNbr As Integer = 0
            With SearchCommand
                .Connection = objConn
                ' The row count is compared with the cached table, and FillNoYear reloads it only
                ' when the two differ. On a SQL error the count stays 0.
                .CommandText = "SELECT COUNT(*) AS CountNbr FROM JnvTitle "
                objConn.Open()
                Try
                    CountNbr = .ExecuteScalar
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With
            If CountNbr <> DTNoYear.Rows.Count Then
                FillNoYear()
            End If
            ' DataView.Find needs this sort. The key array must follow its order: year, number,
            ' ref.
            DVNoYear.Sort = "JnvYear, JnvNo, JnvRef"
            Dim obj(2) As Object
            obj(0) = pJnvYear
            obj(1) = pJnvNo
            obj(2) = pJnvRef
            objCurrencyManager.Position = DVNoYear.Find(obj)
            ShowPosition()
        End If
    End Sub

    Private Sub btnViewList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        ' pFormName and pProdNumber tell SaleList what to list. After the dialog, pInvNo, pInvYear
        ' and JournalRef are read as the chosen journal, and JournalRef is then reset to 0.
        pFormName = "Journal"
        pProdNumber = txtInvNo.Text
        SaleList.ShowDialog(Me)  'allow access to the parent forms
        SaleList.Dispose()
        FindJournal(pInvNo, pInvYear, JournalRef)
        JournalRef = 0
    End Sub

    Private Sub btnRecalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecalculate.Click
        RecalculateAmount()
    End Sub

    ''' <summary>
    ''' Changes the current line's Amount by the LL difference converted at the line's Rate. Credit
    ''' lines (TypeNo 2) are first made negative, and the result is made positive. Example: a credit
    ''' line of 100 with a difference of 20 at rate 1 gives -100 + 20 = -80, which is stored as 80.
    ''' </summary>
    Private Sub RecalculateAmount()
        UpdateGrid = False
        With grdDetails
            If .CurrentRow.Cells("AccId").Value <> 0 Then
                Dim pTotValue As Decimal = 0
                Dim pValue As Decimal = 0
                Try
                    ' Text that cannot be parsed makes both values 0, and the zero difference then
                    ' skips the update.
                    pTotValue = Convert.ToDecimal(txtDifferenceLL.Text)
                    pValue = .CurrentRow.Cells("Amount").Value
                Catch ex As Exception
                    pTotValue = 0
                    pValue = 0
                End Try
                If pTotValue Then
                    If .CurrentRow.Cells("TypeNo").Value = 2 Then
                        pValue = pValue - (pValue * 2)
                    End If
                    Dim NewValue As Decimal = 0
                    NewValue = (pTotValue / .CurrentRow.Cells("Rate").Value) + pValue
                    If NewValue < 0 Then
                        NewValue = NewValue - (NewValue * 2)
                    End If
                    .CurrentRow.Cells("Amount").Value = NewValue
                    ' Exchange here is not rounded through "n2", unlike the values written by
                    ' CellValueChanged. UpdateGrid is off, so that handler does not run on these
                    ' writes.
                    .CurrentRow.Cells("Exchange").Value = NewValue * .CurrentRow.Cells("Rate").Value
                End If
            End If
        End With
        UpdateGrid = True
        CalculateTotals()
    End Sub

    Private Sub txtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged
        ' Applies only while a new journal is being entered. The number is the next free one for
        ' the date's year among journals whose JnvRef is 0 or null, and the period is the month,
        ' for example month 3 gives period 3.
        If btnNew.Text <> "&Save" Then Exit Sub
        txtInvNo.Text = FillInvAutoNbr("JnvTitle", "JnvNo", "JnvYear", txtDate.Value.Year, objConn, " AND COALESCE(JnvRef,0) = 0 ")
        txtInvYear.Text = txtDate.Value.Year
        nupPeriod.Value = CDec(txtDate.Value.Month)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim dadPrint As New SqlClient.SqlDataAdapter
        Dim dtPrint As New DataTable
        With dadPrint
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Voucher type and currency names go in as parameters and come back as columns.
                ' TypeNo 1 prints as Debit and any other value as Credit. Lines are ordered by
                ' account number.
                .CommandText = "SELECT LTRIM(STR(a.JnvNo))+'/'+LTRIM(STR(a.JnvYear)) AS JnvNoYear, a.JnvDate, @JnvType AS JnvType, a.JnvReference, " & _
                        "       a.JnvRemark, @JnvCurr AS JnvCurr, c.AccNo+' '+c.AccName AS AccName, " & _
                        "       (CASE WHEN b.TypeNo = 1 THEN 'Debit' ELSE 'Credit' END) AS TypeNo, b.AccDesc, b.Amount, " & _
                        "       d.CurrSymb, b.Exchange " & _
                        "FROM   JnvTitle a LEFT OUTER JOIN JnvDetails b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                        "                  LEFT OUTER JOIN ChartAcc c ON b.AccId = c.AccId " & _
                        "                  LEFT OUTER JOIN Currencys d ON b.AmountCurr = d.CurrNo" & _
                        " WHERE a.JnvNo = @JnvNo AND a.JnvYear = @JnvYear AND COALESCE(a.JnvRef,0) = @JnvRef " & _
                        "ORDER BY c.AccNo "
                .Parameters.AddWithValue("@JnvType", cboVoucherType.Text)
                .Parameters.AddWithValue("@JnvCurr", cboCurrency.Text)
                .Parameters.AddWithValue("@JnvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@JnvYear", txtInvYear.Text)
                ' JnvRef comes from the row the form's binding is on, not from a text box.
                .Parameters.AddWithValue("@JnvRef", DVNoYear.Item(BindingContext(DVNoYear).Position).Row("JnvRef"))
            End With
            Try
                ' On a SQL error the message is shown and nothing is printed.
                .Fill(dtPrint)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        pReport = New CrJournal
        With pReport.ReportDefinition
            ' Totals, differences and currency labels are copied from the screen's text, so the
            ' report shows them as currently displayed.
            Dim txtTotDebit1 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtTotDebit1")
            txtTotDebit1.Text = txtTotDebitLL.Text
            Dim txtTotDebit2 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtTotDebit2")
            txtTotDebit2.Text = txtTotDebitUS.Text
            Dim txtTotCredit1 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtTotCredit1")
            txtTotCredit1.Text = txtTotCreditLL.Text
            Dim txtTotCredit2 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtTotCredit2")
            txtTotCredit2.Text = txtTotCreditUS.Text
            Dim txtDiff1 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtDiff1")
            txtDiff1.Text = txtDifferenceLL.Text
            Dim txtDiff2 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtDiff2")
            txtDiff2.Text = txtDifferenceUS.Text
            Dim txtCurr1 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtCurr1")
            txtCurr1.Text = lblCurr1.Text
            Dim txtCurr2 As CrystalDecisions.CrystalReports.Engine.TextObject = .ReportObjects.Item("txtCurr2")
            txtCurr2.Text = lblCurr2.Text
        End With
        ' The printer setting is read from the first configuration row.
        FillReportData(pReport, dtPrint, pDTConfig.Rows(0)("LaserPrinter"), 0, "1", True, True, False, "")
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grdDetails)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Admins unlock without a prompt. Other users must type the expected code. A wrong or
        ' cancelled entry (InputBox returns an empty string) leaves Modify and Delete as they
        ' were.
        Dim InputResponse As String = ""
        If pUserAdmin = True Then
            InputResponse = "1357924680"
        Else
            InputResponse = InputBox("Please enter security code to start the restore operation.", "Security Code")
        End If
        If InputResponse = "1357924680" Then
            btnModify.Enabled = True
            btnDelete.Enabled = True
        End If
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' Selection fields are zeroed. The remarks are tied to this journal by type, number
            ' and year, and the dialog is disposed after it closes.
            .intSelectTypeNo = 0
            .intSelectNo = 0
            .intInvTypeNo = pConstJournal
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

#End Region

End Class
