' Runs the returns form's New/Save button, which switches between starting a supplier return and
' saving it, using the button's own text as the mode flag. In New mode it clears the header, shows
' the next return number, binds the grid to this station's temp lines with one blank line, and
' then either loads values passed in through pFormName "OpenNewReturn" or opens the supplier list.
' In Save mode it validates the input and gets the number again. One transaction then writes the
' header, copies the temp lines into RetDetails, deletes them and may update stock prices. After
' the commit it adjusts item quantities, posts a journal entry, writes a log line and reloads the
' list.
Imports System.Windows.Forms.DataGridView

Imports System.Drawing.Printing

Imports CrystalDecisions.CrystalReports.Engine

Imports CrystalDecisions.Shared

Imports System.Data.SqlClient

Imports MultiLibrary.AlvetraClass


Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------
    'New
    '-------------------------------------------------------------------------------------
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' If the connection check fails, nothing changes and the button stays in its current mode.
        If CheckConnection() = False Then
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------
        'New / Save
        '-------------------------------------------------------------------------------------
        If btnNew.Text = "&New" Then
            'Empty Grd and Fill INV No , Date , Year
            txtDate.Value = Now
            txtInvYear.Text = Now.Year
            cboCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            ' This number is only a preview taken from the year just set on txtDate; the Save
            ' branch asks FillInvAutoNbr for it again right before inserting.
            txtInvNo.Text = FillInvAutoNbr("RetTitle", "RetNo", "RetYear", txtDate.Value.Year, objConn, "")
            txtReference.Text = ""
            txtTotal.Text = "0"
            txtTotalWithVat.Text = "0"
            txtTotalVAT.Text = "0"
            txtTotalTTC.Text = "0"
            nupGlobalDisc.Value = "0"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            txtComNo.Text = ""
            txtComYear.Text = ""
            txtComRef.Text = ""
            txtNote.Text = ""
            ' When the form is opened as "OpenNewReturn", the station's temp lines are kept
            ' because they are shown and totalled further down; in every other case they are
            ' emptied.
            If pFormName <> "OpenNewReturn" Then
                EmptyBillDetailTemp("Return", False)
            End If
            ' The texts set here must match the "&New" test above exactly, since the button text
            ' is the only thing that tells the two branches apart.
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"

            btnModify.Enabled = False
            EnableButtons()
            ' The table is emptied and then one blank row is added, so Rows(0) exists when the
            ' Description cell is selected.
            ' With no return saved yet the form opened with its grid unbound; it is bound to the
            ' (empty) temp lines first, so the blank line below shows in it.
            If grdDetails.DataSource Is Nothing Then FillgrdDetails("BillDetailsTemp", "Bill")
            DT1.Clear()
            ' The rate is fetched for the default currency set above and is fetched again below if
            ' the passed-in currency replaces it.
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            AddGrdDataRowNew()
            grdDetails.Focus()
            grdDetails.Rows(0).Cells("Description").Selected = True
            RbtnOut.Checked = True

            If pFormName = "OpenNewReturn" Then
                ' pFormName is reset so the next New click takes the normal path and empties the
                ' temp lines.
                pFormName = ""
                txtComNo.Text = intComNo
                txtComYear.Text = intComYear
                txtComRef.Text = strComRef

                cboCurrency.SelectedValue = intCurrNo
                txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)

                txtSupNoHiden.Text = intSupNo
                txtSupName.Text = strSupName

                ' Currency and supplier come from the passed-in values, so the user cannot change
                ' them for this return.
                cboCurrency.Enabled = False
                btnSupplierList.Enabled = False

                ' The grid is bound again after the header is filled so it shows the kept temp
                ' lines, and the totals are then computed from them.
                FillgrdDetails("BillDetailsTemp", "Bill")
                CalculateTotals()
            Else
                ' A normal new return starts by choosing a supplier from the list.
                btnSupplierList.PerformClick()
            End If


            '--------------------------------------------------------------------------------------------
            'Save -------------------------------------------------------------------------------------
            '--------------------------------------------------------------------------------------------
        Else

            'Validate Date 
            If txtDate.Value.Date <= pLockDate Then
                ' The lock date itself counts as locked, so a return dated on pLockDate is refused
                ' just like an earlier one.
                MsgBox("The selected date is locked, you can not use it! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            ' ValidateControls returns True when a check fails, so True stops the save.
            If ValidateControls(False) = True Then
                Exit Sub
            End If

            ' The supplier number lives in a hidden text box; an empty one means no supplier was
            ' picked, so the list opens and the user must press Save again.
            If txtSupNoHiden.Text.Length = 0 Then
                MessageBox.Show(" Please Enter Supplier Name ", "Attention")
                btnSupplierList.PerformClick()
                Exit Sub
            End If
            If CDbl(txtTotItems.Text) = 0 Then
                MessageBox.Show(" You Have to Add Items Before Saving Return ", "Attention")
                Exit Sub
            End If

            ' The number is taken again from the date's year just before inserting, so the saved
            ' number can differ from the one shown in New mode.
            txtInvNo.Text = FillInvAutoNbr("RetTitle", "RetNo", "RetYear", txtDate.Value.Year, objConn, "")

            ''Initiate Progress Bar
            With PrgsBar
                .Minimum = 0
                ' The bar advances one step for each statement below that finishes and calls
                ' PerformStep.
                .Maximum = 9
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True


            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                With .Parameters
                    ' These parameters are shared by every statement run on this command; each
                    ' statement uses only the ones it names.
                    .AddWithValue("@RetNo", txtInvNo.Text)
                    .AddWithValue("@RetYear", txtInvYear.Text)
                    .AddWithValue("@RetRef", txtReference.Text)
                    .AddWithValue("@RetDate", txtDate.Value)
                    .AddWithValue("@SupNo", txtSupNoHiden.Text)
                    .AddWithValue("@RetLowRate", CDec(txtRate.Text))
                    .AddWithValue("@RetCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@RetTotal", CDec(txtTotal.Text))
                    .AddWithValue("@RetTotalWithVat", CDec(txtTotalWithVat.Text))
                    .AddWithValue("@RetTotalVat", CDec(txtTotalVAT.Text))
                    .AddWithValue("@RetTotalTtc", CDec(txtTotalTTC.Text))
                    .AddWithValue("@RetGlobalDisc", nupGlobalDisc.Value.ToString)
                    ' PcName plus "Return" is the key for this station's temp lines; the same key
                    ' limits the stamp, copy and delete below.
                    .AddWithValue("@StationId", PcName & "Return")
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@Note", txtNote.Text)
                    .AddWithValue("@ComNo", txtComNo.Text)
                    .AddWithValue("@ComYear", txtComYear.Text)
                    .AddWithValue("@ComRef", txtComRef.Text)
                End With
                ' The statements below run in one transaction on one open connection, so if one
                ' fails and exits, closing the connection rolls back the ones before it.
                objConn.Open()
                ' Every later statement on cmd runs inside this transaction until the Commit.
                .Transaction = objConn.BeginTransaction()
                .CommandText = "INSERT INTO RetTitle " & _
                " (RetNo, RetYear, RetRef, SupNo, RetDate, RetCurrency, RetLowRate, RetTotalTtc," & _
                " RetTotalVat, RetTotal, RetTotalWithVat, RetGlobalDisc, EmpNo, Note," & _
                " ComNo, ComYear, ComRef) " & _
                "VALUES (@RetNo, @RetYear, @RetRef, @SupNo, @RetDate, @RetCurrency, @RetLowRate, @RetTotalTtc," & _
                " @RetTotalVat, @RetTotal, @RetTotalWithVat, @RetGlobalDisc, @EmpNo, @Note, @ComNo, @ComYear, @ComRef); "
                Try
                    ' On a SqlException, the message code names the failed step and the method
                    ' exits with the button still on Save, so the user can try again.
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As System.Data.SqlClient.SqlException
                    MessageBox.Show("Error R11 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' The temp lines are stamped with the return number first so the copy below can
                ' read BillNo/BillYear as RetNo/RetYear.
                .CommandText = "UPDATE BillDetailsTemp SET BillNo = @RetNo, BillYear = @RetYear WHERE StationId = @StationId ; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As System.Data.SqlClient.SqlException
                    MessageBox.Show("Error R1/2 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                ' ExpDate is cut to the first of its month in month/01/year text, e.g. month 3 of
                ' year Y becomes '3/01/Y'.
                .CommandText = "INSERT INTO RetDetails  " & _
                "  (RetNo, RetYear, RetType, ProdNumber, Quantity, Treatment, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId)" & _
                "  SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, Treatment, LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId " & _
                " FROM BillDetailsTemp WHERE StationId = @StationId; "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As System.Data.SqlClient.SqlException
                    MessageBox.Show("Error R13 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                ' When pBelbeNor is set, every line of this return gets Sale set equal to Cost.
                If pBelbeNor = True Then
                    .CommandText = "UPDATE RetDetails SET Sale = Cost WHERE RetNo = @RetNo AND RetYear = @RetYear "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As System.Data.SqlClient.SqlException
                        MessageBox.Show("Error R13.1 " & ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try
                End If

                ' The temp lines are deleted only after the copy, inside the same transaction, so
                ' they disappear only if the return is committed.
                .CommandText = "Delete FROM BillDetailsTemp WHERE StationId = @StationId "
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As System.Data.SqlClient.SqlException
                    MessageBox.Show("Error R14 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try


                '-----------------------------------------------------------------------
                'Update Cost/Discount/Sale/Wsale AvgCost/Avgsale Items
                If CDbl(pCurrentConfig.Substring(110, 1)) = 0 Then

                    ' pCurrentConfig is read as single flag characters: a 0 at index 110 turns on
                    ' the stock price updates, and the character at index 46 picks how Sale is
                    ' handled (0 copies it directly, 1 averages it below).
                    Dim strSale As String = ""
                    'Update Cost/Discount/Sale/Wsale
                    If CDbl(pCurrentConfig.Substring(46, 1)) = 0 Then
                        strSale = " Sale = b.Sale, "
                    End If
                    ' Only 'In' lines change Stock. Vat keeps the stock value when the line's Vat
                    ' is 0, and WSale always takes the line's Sale.
                    .CommandText = "UPDATE Stock SET LastCost = b.Cost, LastCostCurr = c.RetCurrency, Discount = b.Discount, " & _
                    "    Vat = (CASE WHEN b.Vat = 0 THEN a.Vat ELSE b.Vat END), " & strSale & _
                    "     WSale = b.Sale, WSaleCurr = c.RetCurrency" & _
                    " FROM Stock a INNER JOIN RetDetails b ON a.ProdNumber = b.ProdNumber  " & _
                    "    INNER JOIN RetTitle c ON b.RetNo = c.RetNo AND b.RetYear = c.RetYear" & _
                    " WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear AND b.RetType = 'In' ; "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch ex As System.Data.SqlClient.SqlException
                        MessageBox.Show("Error R14.1 " & ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    'Update SaleCurr
                    If CDbl(pCurrentConfig.Substring(46, 1)) = 1 Then
                        ' Sale becomes a quantity-weighted average in the return currency. For
                        ' example, stock Sale 10 at rate 1 with 4 on hand, plus lines totalling 30
                        ' for 2 units at return rate 1, gives (40+30)/(4+2) ≈ 11.67. Rows whose
                        ' total quantity is 0 are skipped so the division never meets zero.
                        .CommandText = "UPDATE Stock SET SaleCurr = @RetCurrency, " & _
                        "Sale = (((((a.Sale * c.CurrRate) * COALESCE(d.QtyTot, 0)) + " & _
                        "    b.SumTotSale) / (COALESCE(d.QtyTot, 0) + b.SumQty)/b.RetLowRate)) " & _
                        "FROM Stock a INNER JOIN " & _
                        "     ViewAvgSaleRet b ON a.ProdNumber = b.ProdNumber INNER JOIN " & _
                        "     Currencys c ON a.SaleCurr = c.CurrNo LEFT OUTER JOIN " & _
                        "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                        "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                        Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex As System.Data.SqlClient.SqlException
                            ' Here the error is shown but the method goes on and the transaction
                            ' is still committed.
                            MessageBox.Show("Error R14.2 " & ex.Message)
                        End Try
                    End If

                    'Update AvgCostCurr
                    .CommandText = "UPDATE Stock SET AvgCostCurr = @RetCurrency, " & _
                    "AvgCost = (((((a.AvgCost * c.CurrRate) * COALESCE(d.QtyTot, 0)) + " & _
                    "    b.SumTotCost) / (COALESCE(d.QtyTot, 0) + b.SumQty)/b.RetLowRate)) " & _
                    "FROM Stock a INNER JOIN " & _
                    "     ViewAvgCostRet b ON a.ProdNumber = b.ProdNumber INNER JOIN " & _
                    "      Currencys c ON a.AvgCostCurr = c.CurrNo LEFT OUTER JOIN " & _
                    "     ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                    "WHERE b.RetNo = @RetNo AND b.RetYear = @RetYear AND (COALESCE(d.QtyTot, 0) + b.SumQty) <> 0; "
                    ' AvgCost uses the same weighted formula on ViewAvgCostRet in AvgCostCurr;
                    ' like R14.2, a failure is reported and the save continues.
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch ex As System.Data.SqlClient.SqlException
                        MessageBox.Show("Error R14.3 " & ex.Message)
                    End Try
                End If

                ' Everything after the commit runs on the still-open connection but outside the
                ' transaction.
                .Transaction.Commit()

                ' The third and fourth arguments are SQL fragments: 'Out' lines subtract their
                ' summed quantity and 'In' lines add its absolute value, both read through
                ' VReturnD.
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- b.SumQuantity", "AND b.RetType = 'Out'", "VReturnD", "")
                UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+ ABS(b.SumQuantity)", "AND b.RetType = 'In'", "VReturnD", "")

                ' Zero-quantity rows are removed only when flag 36 is 1 and flag 56 is 0; VB's And
                ' evaluates both substrings either way.
                If CDbl(pCurrentConfig.Substring(36, 1)) = 1 And CDbl(pCurrentConfig.Substring(56, 1)) = 0 Then
                    DeleteQtyZeroFromItems(txtInvNo.Text, txtInvYear.Text)
                End If

                InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)
                objConn.Close()
                PrgsBar.Visible = False

            End With 'Cmd


            'Save Journal Entry
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
            ' End of Journal Entry
            InsertLog(Me.Name, "New Return: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)
            ' The button goes back to New mode only after the journal entry and log line are
            ' written.
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnClose.Text = "&Close"
            btnModify.Enabled = True
            DisableButtons()
            FillReturnTitles()
            ' After the titles are reloaded, the binding moves to the last record and the screen
            ' shows it.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
            ' The grid is then bound to the saved RetDetails instead of the temp table.
            FillgrdDetails("RetDetails", "Ret")
        End If

    End Sub

End Class
