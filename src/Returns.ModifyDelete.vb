' Handles modifying, saving, deleting and moving back through supplier returns on the Returns
' form, working directly against SQL Server through the shared objConn connection. Clicking Modify
' puts the form into edit mode, loads the lines into grdDetails from the BillDetailsTemp work
' table and turns the button into Save, so the next click writes the edit. Saving and deleting
' follow the same order: first back out the return's old effect on stock average cost, sale and
' quantities, then rewrite or remove RetTitle and RetDetails, then apply the new effect when
' saving. Each handler reuses one SqlCommand, setting its parameters once and changing only
' CommandText between statements.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports MultiLibrary.AlvetraClass
Imports System.Collections.Generic
Imports System
Imports System.Web
Imports System.Web.Mail
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same button both enters edit mode and saves, and its caption is the only record of which
    ''' mode the form is in.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Nothing is checked or changed unless CheckConnection reports a usable connection.
        If CheckConnection() = False Then Exit Sub

        ' The caption must match "&Modify" exactly, ampersand included. Any other caption,
        ' normally "&Save", sends the click to the save branch, so renaming the caption changes
        ' the behaviour.
        If btnModify.Text = "&Modify" Then
            ' Procedure Modify Return

            ' Check if Invoice have been Exported to another DataBase
            If CheckIfExported("Ret", txtInvNo.Text, txtInvYear.Text) = True Then Exit Sub

            ' Check if Invoice Already Transferred from VBuy Invoice
            If CheckInvoiceNetwork("Return", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, "") > 0 Then Exit Sub

            ' Check if Return is Paid
            If CheckInvoiceIfPaid("Modify", "Pay", "Inv", txtInvNo.Text, txtInvYear.Text, "RT", "") = 0 Then Exit Sub

            ' Launch Modify Mode
            btnModify.Text = "&Save"
            ' The captions and images set here are read back on the next click. btnNew stays
            ' disabled until the save restores browse mode.
            btnModify.Image = My.Resources.Save ' Image Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False

            ' Enable Controls
            EnableButtons()

            ' Disable ComboBox Currency
            cboCurrency.Enabled = False

            ' Fill grdDetails Mode Modify
            ' Increase Qty of items in stock 
            UpdateQtyInModifyMode("Ret", txtInvNo.Text, txtInvYear.Text, "Return", True, True, True, True)
            ' In edit mode the grid is filled from BillDetailsTemp rather than RetDetails, and the
            ' save later copies this station's rows from that table into RetDetails.
            FillgrdDetails("BillDetailsTemp", "Bill")
            AddRowTemp = True

            ' Add New Row in grdDetails
            AddGrdDataRowMod()

            ' Put Focus on grdDetails
            grdDetails.Focus()

            ' Select Cell Description in Last Row
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
            ' The current cell is moved to Description on the last row, the row added just above,
            ' so typing starts a new line.
            grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True

        Else
            ' Procedure Save Modify Change

            ' Check if the selected date is not locked
            If txtDate.Value.Date <= pLockDate Then
                ' The comparison is on or before, so a date equal to pLockDate is refused as well.
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & _
                        "Please select different date.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Attention!")
                ' Leaving here keeps the form in edit mode, so the user can pick another date and
                ' click Save again.
                Exit Sub
            End If

            ' Validate Controls
            If ValidateControls(False) = True Then Exit Sub

            ' Check grdDetails if not Empty
            If txtTotItems.Text = "0" Then
                ' Only the exact text "0" blocks the save. Any other value of txtTotItems lets it
                ' continue.
                MessageBox.Show(" You Have to Add Items Before Saving Return ", "Attention")
                Exit Sub
            End If

            ' Show and Initialize PrgsBar
            With PrgsBar
                ' The maximum is a fixed 12. Only the statements that call PerformStep below move
                ' the bar, one step each.
                .Minimum = 0
                .Maximum = 12
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True

            ' Save Inv Title
            Dim cmd As New SqlClient.SqlCommand()
            ' The current position is kept so the same return can be selected again after
            ' FillReturnTitles reloads the titles.
            Dim pos As Integer = objCurrencyManager.Position

            With cmd

                ' Every parameter is added once on this command and stays in place while
                ' CommandText changes, so each statement below can use any of them.
                .Connection = objConn
                .Parameters.AddWithValue("@RetNo", txtInvNo.Text)
                .Parameters.AddWithValue("@RetYear", txtInvYear.Text)
                .Parameters.AddWithValue("@RetRef", txtReference.Text)
                .Parameters.AddWithValue("@SupNo", txtSupNoHiden.Text)
                .Parameters.AddWithValue("@RetDate", txtDate.Value)
                ' SelectedItem is read late-bound as a row with a CurrNo column, so a currency
                ' must be selected.
                .Parameters.AddWithValue("@RetCurrency", cboCurrency.SelectedItem.item("CurrNo"))
                ' CDec fails on text that is not a number, and it runs before the connection is
                ' opened.
                .Parameters.AddWithValue("@RetTotal", CDec(txtTotal.Text))
                .Parameters.AddWithValue("@RetTotalWithVat", CDec(txtTotalWithVat.Text))
                .Parameters.AddWithValue("@RetTotalVat", CDec(txtTotalVAT.Text))
                .Parameters.AddWithValue("@RetTotalTtc", CDec(txtTotalTTC.Text))
                .Parameters.AddWithValue("@RetGlobalDisc", nupGlobalDisc.Value)
                ' @StationId marks this workstation's rows in BillDetailsTemp. The detail insert
                ' and the final cleanup both select on it.
                .Parameters.AddWithValue("@StationId", PcName & "Return")
                .Parameters.AddWithValue("@EmpNo", pCurrentUser)
                .Parameters.AddWithValue("@Note", txtNote.Text)
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                .Parameters.AddWithValue("@ComRef", txtComRef.Text)

                ' The connection stays open for every statement below and is closed either at the
                ' end or in the error branches that leave the method.
                objConn.Open()

                '. Calcule des nouveaux AvgCost et AvgSale
                ' Calcule du New Avg Cost
                If pCurrentConfig.Substring(110, 1) = 0 Then

                    ' Update Currency for AvgCostCurr in case of 0
                    .CommandText = "UPDATE Stock SET " & _
                                " AvgCostCurr = 1, " & _
                                "AvgCost = (((((a.AvgCost * c.CurrRate) * COALESCE(d.QtyTot, 0)) - " & _
                                "     b.SumTotCost) / (COALESCE(d.QtyTot, 0) - b.SumQty))) " & _
                                "FROM Stock a INNER JOIN " & _
                                "     ViewAvgCostRet b ON a.ProdNumber = b.ProdNumber " & _
                                "     INNER JOIN " & _
                                "     Currencys c ON a.AvgCostCurr = c.CurrNo LEFT OUTER JOIN " & _
                                "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear " & _
                                "AND (COALESCE(d.QtyTot, 0) - b.SumQty) <> 0; "
                    ' This reverses the old return in the average cost while RetDetails still
                    ' holds the old lines. The average is converted with the currency rate, the
                    ' return's quantity and cost are removed, and AvgCostCurr becomes 1. Example:
                    ' AvgCost 12, rate 1, QtyTot 100, SumTotCost 200, SumQty 20 gives (1200 - 200)
                    ' / 80 = 12.5. Rows whose divisor would be zero are left out, so AvgCost is
                    ' kept. A failure only shows a message and the save continues.
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch sqlExc As SqlException
                        MessageBox.Show("Error R20.1 " & sqlExc.Message)
                    End Try

                    ' Calcule du New Avg Sale
                    ' Avg Sale Changed Automatically
                    If pCurrentConfig.Substring(46, 1) = 1 Then '  AvcSaleChanged is True

                        ' The same reversal is applied to the average Sale, using SumTotSale from
                        ' ViewAvgSaleRet, and it runs only when index 46 of the config is 1.
                        .CommandText = "UPDATE Stock SET " & _
                                    "SaleCurr = 1, " & _
                                    "Sale = (((((a.Sale * c.CurrRate) * COALESCE(d.QtyTot, 0)) - " & _
                                    "    b.SumTotSale) / (COALESCE(d.QtyTot, 0) - b.SumQty))) " & _
                                    "FROM Stock a INNER JOIN " & _
                                    "     ViewAvgSaleRet b ON a.ProdNumber = b.ProdNumber " & _
                                    "     INNER JOIN " & _
                                    "     Currencys c ON a.SaleCurr = c.CurrNo LEFT OUTER JOIN " & _
                                    "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                    "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear " & _
                                    "AND (COALESCE(d.QtyTot, 0) - b.SumQty) <> 0; "
                        Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch sqlExc As SqlException
                            MessageBox.Show("Error R20.2 " & sqlExc.Message)
                        End Try

                    End If
                End If

                ' Delete Items if Zero
                If pCurrentConfig.Substring(36, 1) = 1 And pCurrentConfig.Substring(56, 1) = 0 Then
                    ' Runs only when index 36 of pCurrentConfig is 1 and index 56 is 0.
                    DeleteQtyZeroFromItems(txtInvNo.Text, txtInvYear.Text)
                End If

                ' Increase Qty of items in stock
                InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, True)

                ' Update Qty to exist in Items Less Qty in Return
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ b.SumQuantity", "AND b.RetType = 'Out'", "VReturnD", "")
                ' With the call above, this backs out the old lines' quantities: 'Out' lines add
                ' SumQuantity back and 'In' lines subtract its absolute value. The pair near the
                ' end uses the opposite signs for the new lines.
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- ABS(b.SumQuantity)", "AND b.RetType = 'In'", "VReturnD", "")

                ' Update RetTitle
                .CommandText = "UPDATE RetTitle SET " & _
                            "SupNo = @SupNo, " & _
                            "RetRef = @RetRef, " & _
                            "RetDate = @RetDate, " & _
                            "RetCurrency = @RetCurrency, " & _
                            "    RetTotal = @RetTotal, " & _
                            "RetTotalVat = @RetTotalVat, " & _
                            "RetTotalTtc = @RetTotalTtc, " & _
                            "    RetTotalWithVat = @RetTotalWithVat, " & _
                            "RetGlobalDisc = @RetGlobalDisc, " & _
                            "EmpNo = @EmpNo, " & _
                            "    Note = @Note, " & _
                            "ComNo = @ComNo, " & _
                            "ComYear = @ComYear, " & _
                            "ComRef = @ComRef " & _
                            "WHERE RetNo = @RetNo AND RetYear = @RetYear "
                ' RetNo and RetYear are only matched, never set, so the return keeps its key. A
                ' failure closes the connection and leaves without touching the lines.
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch sqlExc As SqlException
                    MessageBox.Show("Error R22 " & sqlExc.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' Update RetDetails
                .CommandText = "DELETE FROM RetDetails WHERE RetNo = @RetNo AND RetYear = @RetYear; "
                ' The lines are replaced as a whole: all old rows are deleted here and the insert
                ' below copies the new set.
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch sqlExc As SqlException
                    MessageBox.Show("Error R23 " & sqlExc.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' The new lines come only from this station's BillDetailsTemp rows, and their
                ' BillNo and BillYear become RetNo and RetYear. ExpDate is cut to the first of its
                ' month as month/01/year text, for example month 7 gives '7/01/' followed by the
                ' year.
                .CommandText = "INSERT INTO RetDetails " & _
                             "   (RetNo, RetYear, RetType, ProdNumber, Quantity, Treatment, ExpDate, " & _
                             "Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId) " & _
                             "Select BillNo, BillYear, BillType, ProdNumber, Quantity, Treatment, " & _
                             "LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate, " & _
                             "Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId " & _
                             "From BillDetailsTemp WHERE StationId = @StationId; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch sqlExc As SqlException
                    MessageBox.Show("Error R24 " & sqlExc.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' Enter Cost as the Sale
                If pBelbeNor = True Then
                    ' When pBelbeNor is True, each line's Sale is overwritten with its Cost. This
                    ' statement does not advance the progress bar.
                    .CommandText = "UPDATE RetDetails SET Sale = Cost WHERE RetNo = @RetNo AND RetYear = @RetYear "
                    Try
                        .ExecuteNonQuery()
                    Catch sqlExc As SqlException
                        MessageBox.Show("Error R13.1 " & sqlExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try
                End If

                If pCurrentConfig.Substring(110, 1) = 0 Then
                    ' Calcule du New Avg Cost
                    ' Verify if SaleAvgChanged is 0 then Add SumQty
                    Dim SaleAvgChanged As String = ""
                    ' With index 46 at 0, Stock.Sale is copied straight from the line. With 1 it
                    ' is left out here and averaged below instead.
                    If pCurrentConfig.Substring(46, 1) = 0 Then
                        SaleAvgChanged = " Sale = b.Sale, "
                    End If

                    ' ADD LastCost and Sale in Case of Line Modification
                    .CommandText = "UPDATE Stock SET " & _
                                "LastCost = b.Cost, " & _
                                "LastCostCurr = c.RetCurrency, " & _
                                "Discount = b.Discount, " & _
                                "    Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & _
                                SaleAvgChanged & _
                                "     WSale = b.Sale, " & _
                                "WSaleCurr = c.RetCurrency " & _
                                "FROM Stock a INNER JOIN RetDetails b ON a.ProdNumber = b.ProdNumber " & _
                                "     INNER JOIN RetTitle c ON b.RetNo = c.RetNo AND b.RetYear = c.RetYear " & _
                                "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear AND b.RetType = 'In' ; "

                    ' Only 'In' lines update LastCost, Discount and WSale, taking their currency
                    ' from RetTitle. A line Vat of 0 keeps the stock Vat.
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch sqlExc As SqlException
                        MessageBox.Show("Error R24.1 " & sqlExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    ' Calcule du New Avg Sale
                    ' Avg Sale Changed Automatically
                    If pCurrentConfig.Substring(46, 1) = 1 Then '  AvcSaleChanged is True

                        ' This applies the new lines to the sale average, the reverse of the
                        ' earlier step: (Sale * rate * QtyTot + SumTotSale) / (QtyTot + SumQty),
                        ' then divided by RetLowRate, with SaleCurr set to the return's currency.
                        ' A zero divisor leaves the row out.
                        .CommandText = "UPDATE Stock SET " & _
                                    "SaleCurr = @RetCurrency, " & _
                                    "Sale = (((((a.Sale * c.CurrRate) * COALESCE(d.QtyTot, 0)) + " & _
                                    "    b.SumTotSale) / (COALESCE(d.QtyTot, 0) + b.SumQty)/b.RetLowRate)) " & _
                                    "FROM Stock a INNER JOIN " & _
                                    "     ViewAvgSaleRet b ON a.ProdNumber = b.ProdNumber " & _
                                    "INNER JOIN " & _
                                    "     Currencys c ON a.SaleCurr = c.CurrNo LEFT OUTER JOIN " & _
                                    "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                    "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear " & _
                                    "AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                        Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch sqlExc As SqlException
                            MessageBox.Show("Error R24.2 " & sqlExc.Message)
                        End Try

                    End If

                    ' This applies the new lines to the average cost. Example: AvgCost 12.5, rate
                    ' 1, QtyTot 80, SumTotCost 300, SumQty 20, RetLowRate 1 gives (1000 + 300) /
                    ' 100 / 1 = 13, with AvgCostCurr set to the return's currency. A failure only
                    ' shows a message and the save goes on.
                    .CommandText = "UPDATE Stock SET " & _
                                "AvgCostCurr = @RetCurrency, " & _
                                "AvgCost = (((((a.AvgCost * c.CurrRate) * COALESCE(d.QtyTot, 0)) + " & _
                                "    b.SumTotCost) / (COALESCE(d.QtyTot, 0) + b.SumQty)/b.RetLowRate)) " & _
                                "FROM Stock a INNER JOIN " & _
                                "     ViewAvgCostRet b ON a.ProdNumber = b.ProdNumber " & _
                                "INNER JOIN " & _
                                "      Currencys c ON a.AvgCostCurr = c.CurrNo LEFT OUTER JOIN " & _
                                "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear " & _
                                "AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch sqlExc As SqlException
                        MessageBox.Show("Error R24.3 " & sqlExc.Message)
                    End Try

                End If

                ' Update Qty to exist in Items Added Return
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- b.SumQuantity", "AND b.RetType = 'Out'", "VReturnD", "")
                ' This applies the quantities of the newly written lines, with signs opposite to
                ' the reversal done before RetDetails was replaced.
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ ABS(b.SumQuantity)", "AND b.RetType = 'In'", "VReturnD", "")

                ' Decrease Qty of items in stock
                InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)

                ' Delete Qty from BillDetailsTemp
                .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId; " & _
                               "DELETE FROM BillDetailsTemp WHERE StationId = @StationIdTemp; "
                ' The parameter is added after CommandText is set, which is fine because
                ' parameters are bound only when the command runs. The batch removes both this
                ' station's "Return" and "ReturnTemp" work rows.
                .Parameters.AddWithValue("@StationIdTemp", PcName & "ReturnTemp")
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch sqlExc As SqlException
                    MessageBox.Show("Error R212 " & sqlExc.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' Reached only if every statement that exits on error succeeded.
                objConn.Close()

            End With

            ' Insert Journal
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)

            ' Logs
            InsertLog(Me.Name, "Edit Return: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & _
                   CStr(txtDate.Value.Date) & " Supplier: " & txtSupName.Text.Replace("'", "") & _
                   " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)
            ' The journal and the log run after the connection is closed, using the values still
            ' on the form.
            PrgsBar.visible = False

            ' Setting the caption back to "&Modify" returns the form to browse mode for the next
            ' click.
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif ' " &Modify"
            btnClose.Text = "&Close"
            DisableButtons()

            ' The titles are reloaded, the position saved before the edit is restored, and the
            ' grid is filled from RetDetails again.
            FillReturnTitles()
            Me.BindingContext(DV).Position = pos
            ShowPosition()
            FillgrdDetails("RetDetails", "Ret")


        End If

    End Sub


    ''' <summary>
    ''' Deleting a return runs the same guards as Modify plus a stock quantity check, then asks for
    ''' confirmation. After that it journals, reverses the average cost and quantities, removes the
    ''' title and lines in one batch, logs and repositions.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Procedure Delete Return
        If CheckConnection() = False Then Exit Sub

        ' Check if Invoice have been Exported to another DataBase
        If CheckIfExported("Ret", txtInvNo.Text, txtInvYear.Text) = True Then Exit Sub

        ' Check if Invoice Already Transferred from VBuy Invoice
        If CheckInvoiceNetwork("Return", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, "") > 0 Then Exit Sub

        ' Check if Return is Paid
        If CheckInvoiceIfPaid("Delete", "Pay", "Inv", txtInvNo.Text, txtInvYear.Text, "RT", "") = 0 Then Exit Sub

        'Check ItNo in Returns Details if exist more than one and does not match to Items List Qty
        If CheckInvoiceForDifferentQtyInStock("return", txtInvNo.Text, txtInvYear.Text, "Delete") = False Then Exit Sub

        ' Nothing is changed unless the user answers Yes, and every guard above has already passed
        ' by then.
        If MessageBox.Show("Are You Sure You Want To Delete This Return?", _
                           "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim cmd As New SqlClient.SqlCommand()
            ' The previous record is the target. Deleting the first record (position 0) gives -1,
            ' which is clamped to 0.
            Dim Pos As Integer = Me.BindingContext.Item(DV).Position - 1
            If Pos < 0 Then Pos = 0

            ' Insert Journal Before
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, True)

            ' Return Items in Stock
            With cmd
                ' Only @RetNo and @RetYear are needed, because deletion reads no values from the
                ' form.
                .Connection = objConn

                .Parameters.AddWithValue("@RetNo", txtInvNo.Text)
                .Parameters.AddWithValue("@RetYear", txtInvYear.Text)

                ' The journal above is written before this point, while the title and lines still
                ' exist.
                objConn.Open()

                ' With index 110 of the config at 0, the average cost is reversed exactly as at
                ' the start of a save. There is no re-apply step, because the lines are removed.
                If pCurrentConfig.Substring(110, 1) = 0 Then

                    ' Update Currency for AvgCostCurr in case of 0
                    .CommandText = "UPDATE Stock SET " & _
                                " AvgCostCurr = 1, " & _
                                "AvgCost = (((((a.AvgCost * c.CurrRate) * COALESCE(d.QtyTot, 0)) - " & _
                                "     b.SumTotCost) / (COALESCE(d.QtyTot, 0) - b.SumQty))) " & _
                                "FROM Stock a INNER JOIN " & _
                                "     ViewAvgCostRet b ON a.ProdNumber = b.ProdNumber " & _
                                "     INNER JOIN " & _
                                "     Currencys c ON a.AvgCostCurr = c.CurrNo LEFT OUTER JOIN " & _
                                "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear " & _
                                "AND (COALESCE(d.QtyTot, 0) - b.SumQty) <> 0; "
                    ' A failure only shows a message, and the quantity reversal and the delete
                    ' still run.
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch sqlExc As SqlException
                        MessageBox.Show("Error R1/4 " & sqlExc.Message)
                    End Try
                End If

                ' Update Qty to exist in Items Less Qty in Return
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ b.SumQuantity", "AND b.RetType = 'Out'", "VReturnD", "")
                ' Takes away the quantity effect of the lines before they are deleted. Only a
                ' failed delete re-adds it.
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- ABS(b.SumQuantity)", "AND b.RetType = 'In'", "VReturnD", "")

                ' Delete Invoice
                .CommandText = "DELETE FROM RetTitle   WHERE RetNo = @RetNo AND RetYear = @RetYear; " & _
                               "DELETE FROM RetDetails WHERE RetNo = @RetNo AND RetYear = @RetYear; "
                ' The title and the lines are deleted in one batch. A failure is reported, the
                ' quantity effect is applied again and the connection is closed.
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch sqlExc As SqlException
                    MessageBox.Show("Error R1/5 " & sqlExc.Message)
                    UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- b.SumQuantity", "AND b.RetType = 'Out'", "VReturnD", "")
                    UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ ABS(b.SumQuantity)", "AND b.RetType = 'In'", "VReturnD", "")
                    objConn.Close()
                    Exit Sub
                End Try
                ' Only reached when the delete batch succeeded.
                objConn.Close()
            End With

            ' Logs
            InsertLog(Me.Name, "Delete Return: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & CStr(txtDate.Value.Date) & _
                  " Supplier: " & txtSupName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)

            '. Put Focus to Previous Row
            Me.BindingContext.Item(DV).Position = Pos
            ' After the titles are reloaded, the currency manager is moved to the last record
            ' before the position is shown.
            FillReturnTitles()
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
            FillgrdDetails("RetDetails", "Ret")
        End If

    End Sub

    ''' <summary>
    ''' CurrencyManager keeps its position inside the list, so on the first record the click stays
    ''' there.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' Move Previous Event
        objCurrencyManager.Position -= 1 ' Move ( -1 ) back with objCurrencyManager
        ' The position display is updated first, then the detail grid is reloaded from RetDetails
        ' for the newly selected return.
        ShowPosition()
        FillgrdDetails("RetDetails", "Ret")
    End Sub

End Class
