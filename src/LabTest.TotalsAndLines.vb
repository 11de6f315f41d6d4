Imports System.Data.SqlClient

Partial Public Class LabTest
    Inherits System.Windows.Forms.Form

#Region " Procedures "

    ''' <summary>
    ''' Totals of the test lines (a test line is priced once, whatever its result). With
    ''' blnOnlyItemsQty the stored totals shown stay and only the item count is refreshed.
    ''' </summary>
    Private Sub CalculateTotals(ByVal blnOnlyItemsQty As Boolean)
        ' Reads every grid row, including the blank entry line whose Code is 0: that line adds to
        ' neither total because its Sale and Total are 0, and it is not counted as an item.
        Dim TotItems As Integer = 0
        Dim TotWithoutVat As Double = 0, TotTtc As Double = 0
        With grdDetails
            For i As Integer = 0 To .RowCount - 1
                With .Rows(i)
                    If .Cells("Code").Value <> 0 Then TotItems += 1
                    ' Takes the line's net sale (Sale less Disc%) out of VAT by dividing by 1 +
                    ' VAT/100. For example, Sale 110, Disc% 0 and VAT 10 give 110 / 1.1 = 100. The
                    ' grid's Sale is therefore treated as VAT-inclusive.
                    TotWithoutVat += (.Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100) / ((.Cells("VAT").Value / 100) + 1)
                    ' Total is summed as stored, so the grand total with VAT follows whatever the
                    ' line-pricing methods put in Total.
                    TotTtc += .Cells("Total").Value
                End With
            Next
        End With
        ' The global discount percentage is applied to both sums alike. The VAT shown is their
        ' difference, so it shrinks by the same percentage.
        If Not blnOnlyItemsQty Then
            TotWithoutVat = TotWithoutVat * (100 - nupGlobalDisc.Value) / 100
            TotTtc = TotTtc * (100 - nupGlobalDisc.Value) / 100
            txtTotal.Text = CDec(TotWithoutVat).ToString("n2")
            ' The VAT field is derived rather than summed per line. With 100 without VAT and 110
            ' with VAT it shows 10.00.
            txtTotalVAT.Text = CDec(TotTtc - TotWithoutVat).ToString("n2")
            txtTotalTTC.Text = CDec(TotTtc).ToString("n2")
        End If
        ' The item count is refreshed even when blnOnlyItemsQty keeps the money fields.
        ' ValidateSave reads this field to refuse saving a test with no lines.
        txtTotItems.Text = TotItems
        ' The three currency labels beside the totals repeat the currency combo's text.
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text
    End Sub

    ''' <summary>
    ''' Puts the form into editing. Record navigation, printing, invoicing and delete are turned
    ''' off, while client, doctor, pricing and line-entry controls are turned on. The close button
    ''' becomes Cancel.
    ''' </summary>
    Private Sub EnableControls()
        btnDelete.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnPrint.Enabled = False
        btnInvoice.Enabled = False
        btnRemarks.Enabled = False
        btnClientsList.Enabled = True
        btnAddClient.Enabled = True
        btnSalesman.Enabled = True
        btnClose.Text = "&Cancel"
        cboCurrency.Enabled = True
        nupGlobalDisc.Enabled = True
        grBxRegularNssf.Enabled = True
        cboProdType.Enabled = True
        cboBrand.Enabled = True
        btnAddTest.Enabled = True
        btnAddTestGroup.Enabled = True
        grBxMoveItem.Enabled = True
        grdDetails.ReadOnly = False
        ' Description is editable at column level while Total stays computed.
        ' grdDetails_RowPrePaint then narrows, per row, which cells can be typed into.
        grdDetails.Columns("Description").ReadOnly = False
        grdDetails.Columns("Total").ReadOnly = True
    End Sub

    ''' <summary>
    ''' Reverses EnableControls to return to browsing. It also locks the client name and date, which
    ''' EnableControls does not unlock.
    ''' </summary>
    Private Sub DisableControls()
        btnDelete.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnPrint.Enabled = True
        btnInvoice.Enabled = True
        btnRemarks.Enabled = True
        btnClientsList.Enabled = False
        btnAddClient.Enabled = False
        btnSalesman.Enabled = False
        btnClose.Text = "&Close"
        cboCurrency.Enabled = False
        nupGlobalDisc.Enabled = False
        grBxRegularNssf.Enabled = False
        cboProdType.Enabled = False
        cboBrand.Enabled = False
        btnAddTest.Enabled = False
        btnAddTestGroup.Enabled = False
        grBxMoveItem.Enabled = False
        txtClientName.ReadOnly = True
        txtDate.Enabled = False
        grdDetails.ReadOnly = True
    End Sub

    Public Sub FindTest(ByVal intNo As Integer, ByVal intYear As Integer)
        ' Searching only runs while the buttons show their browsing captions, so a test being
        ' created or modified is never replaced on screen.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo = 0 Or intYear = 0 Then Exit Sub
            ' The sort order must match the key order given to Find, which is year first and
            ' number second.
            DVTestTitle.Sort = "TestYear, TestNo"
            objCurrencyManager.Position = DVTestTitle.Find(New Object() {intYear, intNo})
            ShowPosition()
        End If
    End Sub

    Private Sub AddNewGrdRow()
        ' Accepts pending row changes first, so the earlier lines are Unchanged and only the new
        ' blank line is in the Added state.
        DTTestDetails.AcceptChanges()
        Dim drnNewRow As DataRow = DTTestDetails.NewRow
        ' The blank line has Code 0. Other methods use this to recognise the entry line: it is not
        ' counted, not repriced and kept last.
        drnNewRow("Code") = 0
        drnNewRow("Description") = ""
        drnNewRow("Treatment") = ""
        drnNewRow("QuantityTypeName") = ""
        drnNewRow("TypeNo") = 0
        drnNewRow("Qty") = 0
        drnNewRow("Cost") = 0
        drnNewRow("Sale") = 0
        drnNewRow("Disc%") = 0
        drnNewRow("VAT") = 0
        drnNewRow("Total") = 0
        DTTestDetails.Rows.Add(drnNewRow)
        ' The new line's Description becomes the current cell, so the next code typed goes there.
        With grdDetails
            .CurrentCell = .Rows(.RowCount - 1).Cells("Description")
        End With
    End Sub

    ''' <summary>
    ''' True when the test can be saved: a patient and at least one test, and with BelbeNor a
    ''' doctor.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        ' The checks run in order and stop at the first failure. The patient comes first, then the
        ' item count, then the doctor, which is required only when pBelbeNor is set.
        ValidateSave = True
        If txtClientNo.Text.Length = 0 OrElse txtClientName.Text.Length = 0 Then
            MsgBox("Please select the patient from list")
            ' Opens the patient list at once so the user can pick the missing patient.
            btnClientsList.PerformClick()
            ValidateSave = False
        ElseIf CDbl(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You have to add tests before saving!", "Attention")
            ValidateSave = False
        ElseIf pBelbeNor AndAlso (txtSalesmanNo.Text.Length = 0 OrElse txtSalesmanNo.Text = "0") Then
            MsgBox("Please select Doctor from list")
            btnSalesman.PerformClick()
            ValidateSave = False
        End If
    End Function

    ''' <summary>
    ''' Puts the test in pProdNumber on the current line, at the regular or NSSF price.
    ''' </summary>
    Private Sub SelectAndInsertValuesFromStock()
        ' An empty code clears the typed description. UpdateGrid is lowered around the change so
        ' grid handlers that test it, such as RowPrePaint, skip this change.
        If pProdNumber = "" Then
            UpdateGrid = False
            grdDetails.CurrentRow.Cells("Description").Value = ""
            UpdateGrid = True
        Else
            Dim DAStock As New SqlDataAdapter
            Dim DTStock As New DataTable
            With DAStock
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Products whose Production is 0 get leading spaces in their name, which indents
                ' them in the description. Prices, discount and VAT default to 0 when null.
                .SelectCommand.CommandText = "SELECT a.ProdNumber, (CASE WHEN a.Production = 0 THEN '      ' + a.ProdName ELSE a.ProdName END) AS ProdName, " & _
                                             "       a.AvgCost, COALESCE(a.Sale,0) AS Sale, COALESCE(a.WSale,0) AS WSale, COALESCE(a.CDiscount,0) AS CDiscount, " & _
                                             "       COALESCE(a.VAT,0) AS VAT, c.VolName, b.FormName " & _
                                             "FROM Stock a LEFT OUTER JOIN Form b ON a.DosageNo = b.FormNo " & _
                                             "             LEFT OUTER JOIN WeightVol c ON a.WtVolNo = c.VolNo " & _
                                             "WHERE a.ProdNumber = @Code "
                .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
                Try
                    ' An SQL error leaves DTStock empty, so the code falls through to the "does
                    ' not exist" branch.
                    .Fill(DTStock)
                Catch ex As SqlException
                End Try
            End With

            UpdateGrid = False
            With grdDetails.CurrentRow
                If DTStock.Rows.Count <> 0 Then
                    .Cells("Code").Value = DTStock.Rows(0)("ProdNumber")
                    .Cells("Description").Value = DTStock.Rows(0)("ProdName")
                    .Cells("VolName").Value = DTStock.Rows(0)("VolName")
                    .Cells("FormName").Value = DTStock.Rows(0)("FormName")
                    ' Stock prices are divided by the test's rate to express them in the test
                    ' currency. For example, a cost of 150000 at rate 1500 becomes 100.
                    .Cells("Cost").Value = COALESCE0(DTStock.Rows(0)("AvgCost")) / CDec(txtRate.Text)
                    ' The NSSF price list is kept in the wholesale price, as rbtnNssf switches it.
                    If rbtnNssf.Checked Then
                        .Cells("Sale").Value = DTStock.Rows(0)("WSale") / CDec(txtRate.Text)
                    Else
                        .Cells("Sale").Value = DTStock.Rows(0)("Sale") / CDec(txtRate.Text)
                    End If
                    .Cells("Disc%").Value = DTStock.Rows(0)("CDiscount")
                    .Cells("VAT").Value = DTStock.Rows(0)("VAT")
                    ' The line total is the sale less its discount, without adding VAT. This
                    ' matches CalculateTotals, which treats Sale as already including VAT.
                    .Cells("Total").Value = .Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100
                Else
                    MsgBox("Test Does Not Exist!")
                    .Cells("Description").Value = ""
                End If
            End With
            UpdateGrid = True
            ' Down brings the next blank line through grdDetails_KeyDown, as in DeliveryNote.
            SendKeysAfterCommit(Me, "{DOWN}")
        End If
        ' Totals are recomputed on both branches, including when the code was empty.
        CalculateTotals(False)
    End Sub

    ''' <summary>
    ''' Turns a database null into 0 so price arithmetic on nullable columns does not fail.
    ''' </summary>
    Private Function COALESCE0(ByVal objValue As Object) As Decimal
        If objValue Is DBNull.Value Then Return 0
        Return CDec(objValue)
    End Function

    ''' <summary>
    ''' Prices the lines again in the test's currency, as UpdateCostSale does in the sale.
    ''' </summary>
    Private Sub UpdateCostSale()
        Dim decRate As Decimal = CDec(txtRate.Text)
        Dim cmd As New SqlCommand
        cmd.Connection = objConn
        ' Each price is first converted with the rate of its own currency column (AvgCostCurr,
        ' SaleCurr or WSaleCurr). A missing currency counts as rate 1, and @Nssf picks the WSale
        ' price instead of Sale.
        cmd.CommandText = "SELECT COALESCE(a.AvgCost,0)*COALESCE(c.CurrRate,1) AS Cost, " & _
                          "       (CASE WHEN @Nssf = 1 THEN COALESCE(a.WSale,0)*COALESCE(d.CurrRate,1) ELSE COALESCE(a.Sale,0)*COALESCE(b.CurrRate,1) END) AS Sale " & _
                          "FROM Stock a LEFT OUTER JOIN Currencys b ON a.SaleCurr = b.CurrNo " & _
                          "             LEFT OUTER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                          "             LEFT OUTER JOIN Currencys d ON a.WSaleCurr = d.CurrNo " & _
                          "WHERE a.ProdNumber = @Code "
        ' One command is reused for every line. Only @Code changes per row, and @Nssf is fixed
        ' from the radio button for the whole pass.
        cmd.Parameters.AddWithValue("@Nssf", IIf(rbtnNssf.Checked, 1, 0))
        cmd.Parameters.Add("@Code", SqlDbType.Int)
        Dim DAPrice As New SqlDataAdapter(cmd)
        UpdateGrid = False
        For i As Integer = 0 To grdDetails.RowCount - 1
            With grdDetails.Rows(i)
                ' The blank entry line and any line without a test code keep their values.
                If .Cells("Code").Value = 0 Then Continue For
                ' A fresh table per line stops Fill from appending to the previous line's result,
                ' so row 0 is always this line's price.
                Dim DTPrice As New DataTable
                cmd.Parameters("@Code").Value = .Cells("Code").Value
                Try
                    DAPrice.Fill(DTPrice)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                If DTPrice.Rows.Count <> 0 Then
                    ' The base price is divided by the test's rate. A sale of 10 in a currency
                    ' with rate 1500 and a test rate of 1500 stays 10.
                    .Cells("Cost").Value = DTPrice.Rows(0)("Cost") / decRate
                    .Cells("Sale").Value = DTPrice.Rows(0)("Sale") / decRate
                    ' The line's Disc% is kept and Total is rebuilt from the new Sale. Totals are
                    ' not recalculated here, so the caller must call CalculateTotals if it needs
                    ' them.
                    .Cells("Total").Value = .Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100
                End If
            End With
        Next
        UpdateGrid = True
    End Sub

    ''' <summary>
    ''' Adds the tests ticked in TestList (filtered by family or by group) as lines.
    ''' </summary>
    Private Sub AddTestsFromList(ByVal intTypeNo As Integer, ByVal intBrandNo As Integer)
        ' TestList is told to filter by family (intTypeNo) or by group (intBrandNo), with 0
        ' meaning no filter. It is disposed after the modal dialog closes.
        With TestList
            .intTypeNo = intTypeNo
            .intBrandNo = intBrandNo
            .ShowDialog(Me)
            .Dispose()
        End With
        ' DTLabTestDetails holds the rows offered in TestList. When it is Nothing, the grid is
        ' left as it was.
        If DTLabTestDetails Is Nothing Then Exit Sub

        ' The blank entry line goes and comes back after the new lines.
        For i As Integer = DTTestDetails.Rows.Count - 1 To 0 Step -1
            ' The loop runs backwards so deleting does not shift rows still to be visited. Rows
            ' already deleted are skipped because their fields cannot be read.
            If DTTestDetails.Rows(i).RowState <> DataRowState.Deleted AndAlso DTTestDetails.Rows(i)("Code") = 0 Then DTTestDetails.Rows(i).Delete()
        Next
        ' Accepting changes removes the deleted blank lines for good, so the new lines are
        ' appended after the real ones.
        DTTestDetails.AcceptChanges()

        Dim dr As DataRow
        UpdateGrid = False
        For Each drTest As DataRow In DTLabTestDetails.Rows
            ' Only rows ticked in the dialog's Select column become lines. A null tick counts as
            ' not selected.
            If drTest("Select") IsNot DBNull.Value AndAlso CBool(drTest("Select")) Then
                dr = DTTestDetails.NewRow
                dr("Code") = drTest("Code")
                dr("Description") = drTest("ProdName")
                dr("Treatment") = ""
                dr("QuantityTypeName") = drTest("QuantityTypeName").ToString
                dr("TypeNo") = COALESCE0(drTest("TypeNo"))
                ' The test's result is stored in Qty. It plays no part in the line's price.
                dr("Qty") = COALESCE0(drTest("Result"))
                dr("VolName") = drTest("VolName")
                dr("FormName") = drTest("FormName")
                ' Tests added from the list carry no cost and no discount, so Total equals Sale.
                dr("Cost") = 0
                If rbtnNssf.Checked Then
                    dr("Sale") = COALESCE0(drTest("WSale")) / CDec(txtRate.Text)
                Else
                    dr("Sale") = COALESCE0(drTest("Sale")) / CDec(txtRate.Text)
                End If
                dr("Disc%") = 0
                dr("VAT") = COALESCE0(drTest("VAT"))
                dr("Total") = dr("Sale")
                DTTestDetails.Rows.Add(dr)
            End If
        Next
        UpdateGrid = True
        ' The blank entry line is added back at the end and becomes the current cell.
        AddNewGrdRow()
        CalculateTotals(False)
    End Sub

    ''' <summary>
    ''' Moves the current line to another place; the saved order is the grid order.
    ''' </summary>
    Private Sub MoveCurrentLine(ByVal intNewIndex As Integer)
        With grdDetails
            If .RowCount = 0 OrElse .CurrentRow Is Nothing Then Exit Sub
            Dim intIndex As Integer = .CurrentRow.Index
            ' The blank entry line stays last.
            Dim intLast As Integer = .RowCount - 1
            ' When the last row is the blank entry line, it is excluded from both the source and
            ' the target range. With four rows whose last is blank, intLast is 2.
            If .Rows(intLast).Cells("Code").Value = 0 Then intLast -= 1
            If intIndex > intLast Then Exit Sub
            If intNewIndex < 0 Then intNewIndex = 0
            ' The target is clamped into range. Moving from row 1 to 5 with intLast 2 lands on row
            ' 2, and btnLast relies on this clamp.
            If intNewIndex > intLast Then intNewIndex = intLast
            If intNewIndex = intIndex Then Exit Sub

            ' Accepting changes first lets RemoveAt drop the row outright instead of marking it
            ' deleted, so indices stay aligned with the grid.
            DTTestDetails.AcceptChanges()
            Dim objValues() As Object = DTTestDetails.Rows(intIndex).ItemArray
            UpdateGrid = False
            DTTestDetails.Rows.RemoveAt(intIndex)
            Dim dr As DataRow = DTTestDetails.NewRow
            ' The row's values are copied before removal and put into a new row at the target
            ' index. After the second AcceptChanges every row is Unchanged.
            dr.ItemArray = objValues
            DTTestDetails.Rows.InsertAt(dr, intNewIndex)
            DTTestDetails.AcceptChanges()
            UpdateGrid = True
            ' Focus follows the moved line so repeated up or down clicks keep moving the same
            ' line.
            .CurrentCell = .Rows(intNewIndex).Cells("Description")
        End With
    End Sub

#End Region

#Region " Buttons & Fields "

    Private Sub btnAddTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTest.Click
        AddTestsFromList(CInt(cboProdType.SelectedValue), 0)
    End Sub

    Private Sub btnAddTestGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTestGroup.Click
        AddTestsFromList(0, CInt(cboBrand.SelectedValue))
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If grdDetails.CurrentRow IsNot Nothing Then MoveCurrentLine(grdDetails.CurrentRow.Index - 1)
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If grdDetails.CurrentRow IsNot Nothing Then MoveCurrentLine(grdDetails.CurrentRow.Index + 1)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        MoveCurrentLine(0)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        MoveCurrentLine(grdDetails.RowCount - 1)
    End Sub

    Private Sub btnAddClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClient.Click
        ' Closing first ensures the shared Clients form is not already shown, since ShowDialog
        ' cannot open a form that is visible.
        Clients.Close()
        With Clients
            .OpenNewClient = True
            .ShowDialog(Me)
            .Dispose()
            .OpenNewClient = False
        End With
        ' pStrCode and pStrName are shared values filled by the client dialog. An empty code means
        ' nothing was chosen, and the current patient is kept.
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
            txtClientName.ReadOnly = True
        End If
    End Sub

    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        ' pFormName selects which list SuppliersList shows. pProdNumber passes the current doctor
        ' number to it, so the shared pProdNumber no longer holds a test code after this.
        pFormName = "SalesMenActive"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
        End If
        grdDetails.Focus()
    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdDetails.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            ' Up and Down are left to the combo so the currency can be changed with the arrows.
            e.Handled = False
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' All typed characters are swallowed, so the currency can only be picked from the list.
        ' Enter moves to the grid.
        e.Handled = True
        If e.KeyChar = Chr(Keys.Enter) Then grdDetails.Focus()
    End Sub

    ''' <summary>
    ''' On the entry line only Description can be typed; a test line opens its result.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        ' The rule is applied only while a test is being created or modified, and not while
        ' UpdateGrid is lowered during programmatic changes.
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") AndAlso UpdateGrid AndAlso grdDetails.CurrentRow IsNot Nothing Then
            With grdDetails.CurrentRow
                ' The entry line (Code 0) accepts a description to look up a test. A filled line
                ' locks Description and opens QuantityTypeName and TypeNo instead.
                If .Cells("Code").Value = 0 Then
                    .Cells("Description").ReadOnly = False
                    .Cells("QuantityTypeName").ReadOnly = True
                    .Cells("TypeNo").ReadOnly = True
                Else
                    .Cells("Description").ReadOnly = True
                    .Cells("QuantityTypeName").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = False
                End If
            End With
        End If
    End Sub

    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        ' Changing the global discount recomputes the totals only during editing, so browsing
        ' keeps the stored totals.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then CalculateTotals(False)
    End Sub

    Private Sub txtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged
        ' A new test is numbered in the year of its date.
        If btnNew.Text = "&Save" Then
            ' The number is fetched again on every date change of a new test, so moving the date
            ' into another year renumbers the test, and the test year follows the date.
            txtTestNo.Text = FillInvAutoNbr("TestTitle", "TestNo", "TestYear", txtDate.Value.Year, objConn, "")
            txtTestYear.Text = txtDate.Value.Year
        End If
    End Sub

#End Region

End Class
