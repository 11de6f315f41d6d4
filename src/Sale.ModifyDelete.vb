' Edits, deletes and browses saved sale invoices and credit notes on the Sale form. The Modify
' button works as a two-step switch: the first click runs the lock checks and loads the bill's
' lines into BillDetailsTemp for editing, and the second click saves. Saving first returns the old
' quantities to stock, rewrites the bill and its lines inside one transaction, and then rebuilds
' settlements, journal and log. Delete removes the whole bill in a single batch. Both share
' objConn, the IsReturn flag from blnIsCreditNote, and the DV/objCurrencyManager position, which
' they restore after reloading titles.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Resources
Imports MultiLibrary.AlvetraClass
Imports MultiLibrary.DataGridLookupColumn

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    Private Sub btnModify_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnModify.Click
        ' Every action here needs the database, so a failed connection check ends the click before
        ' any state changes.
        If CheckConnection() = False Then
            Exit Sub
        End If

        ' The button caption is the mode flag: "&Modify" means enter edit mode, and any other
        ' caption (set to "&Save" below) means commit the edit.
        If btnModify.Text = "&Modify" Then
            ' An exported bill can still be edited, but only by an admin; for other users the
            ' click ends here.
            If CheckIfExported("Bill", txtInvNo.Text, txtInvYear.Text) = True Then
                If pUserAdmin = False Then
                    Exit Sub
                End If
            End If
            ' The three lock checks below run for invoices only; credit notes go straight to edit
            ' mode.
            If blnIsCreditNote = False Then
                ' A positive count from CheckInvoiceNetwork blocks non-admin users, and so does a
                ' zero result from the paid and cheque checks that follow.
                If CheckInvoiceNetwork("Sale", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, IIf(blnIsCreditNote = False, " AND IsReturn = 0 ", " AND IsReturn = 1 ")) > 0 Then
                    If pUserAdmin = False Then
                        Exit Sub
                    End If
                End If
                If CheckInvoiceIfPaid("Modify", "Rec", "Bill", txtInvNo.Text, txtInvYear.Text, "", IIf(blnIsCreditNote = True, " ", " ")) = 0 Then
                    If pUserAdmin = False Then
                        Exit Sub
                    End If
                End If
                If CheckIfChequeDeposited("BillSettl", "BillNo", "BillYear", txtInvNo.Text, txtInvYear.Text) = 0 Then
                    If pUserAdmin = False Then
                        Exit Sub
                    End If
                End If
            End If

            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()

            ' Client balance lookup is skipped for client number 1. For other clients it runs only
            ' when the first row of DTClientInfo has a nonzero OrgNo, so FillDTClientEmp must
            ' leave at least one row there.
            If txtClientNo.Text <> 1 Then
                FillDTClientEmp("Client")
                If DTClientInfo.Rows(0)("OrgNo") <> 0 Then
                    If txtOrgNo.Text <> 0 Then
                    End If
                    GetClientBalance(txtClientNo.Text, txtOrgNo.Text, True)
                End If
            End If

            ' Reads a single character of the configuration string at index 85; when it is 1, the
            ' touch panel is shown if hidden.
            If pCurrentConfig.Substring(85, 1) = 1 Then
                If PanelTouch.Visible = False Then
                    ShowPanelTouch()
                End If
            End If

            ' Prepares item quantities for modify mode before the grid is filled from
            ' BillDetailsTemp on the next line.
            UpdateQtyInModifyMode("Bill", txtInvNo.Text, txtInvYear.Text, "Sale", True, True, True, True)

            FillgrdDetails("BillDetailsTemp", blnIsCreditNote)

            ' ClearGrdSett is False only for the duration of this totals calculation and is
            ' restored right after it.
            ClearGrdSett = False
            CalculateTotals(True)
            ClearGrdSett = True

            AddRowTemp = True
            ' AddRowTemp is raised before a new blank row is appended, so the edit starts on that
            ' last row's Description cell.
            AddGrdDataRowMod()
            grdDetails.Focus()
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
            grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True

        Else
            ' Dates on or before pLockDate are refused. For example, with the lock date on the
            ' 31st, a bill dated the 31st is rejected and a bill dated the 1st of the next month
            ' passes.
            If txtDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            ' ValidateControls returning True means a control failed validation, and the save
            ' stops.
            If ValidateControls(False) = True Then Exit Sub

            CalculateReturnCashDiscProfit(False)

            ' Or evaluates both lengths; either one empty opens the client list and aborts the
            ' save.
            If txtClientNo.TextLength = 0 Or txtClientName.TextLength = 0 Then
                MessageBox.Show(" Please Enter Client Name ", "Attention")
                btnClientsList.PerformClick()
                Exit Sub
            End If

            ' The item count text is compared with 0, so a bill with no items cannot be saved.
            If txtTotItems.Text = 0 Then
                MessageBox.Show(" You Have to Add Items Before Saving Sale ", "Attention")
                Exit Sub
            End If

            '---------------------------- Insert Into Sale  & Update items.Qty -----------------------
            SaveSaleNewModify()

            ' SaveSaleNewModify reports through the SaveSale flag; when it is False, nothing below
            ' is written to the database.
            If SaveSale = False Then
                Exit Sub
            End If

            '---------------------------------Update Temp Table -----------------------------
            Dim cmd As New SqlCommand
            Dim CurrentPosition As Integer
            ' The record position is kept so that the same bill can be reselected after
            ' FillSaleTitles reloads the list at the end.
            CurrentPosition = objCurrencyManager.Position

            ' One command object and one parameter set serve every statement in this transaction;
            ' each statement uses only the parameters it names.
            With cmd
                .Connection = objConn
                objConn.Open()
                ' Every statement below runs in this transaction and is committed once, after the
                ' last delete.
                .Transaction = objConn.BeginTransaction()
                With .Parameters
                    .AddWithValue("@ClientNo", txtClientNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@BillNo", txtInvNo.Text)
                    .AddWithValue("@BillYear", txtInvYear.Text)
                    .AddWithValue("@BillDate", txtDate.Value)
                    .AddWithValue("@BillCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@BillLowRate", txtRate.Text)
                    .AddWithValue("@BillTotal", Convert.ToDecimal(txtTotal.Text))
                    .AddWithValue("@BillTotalWithVat", Convert.ToDecimal(txtTotalWithVat.Text))
                    .AddWithValue("@BillTotalVat", CDec(txtTotalVAT.Text))
                    .AddWithValue("@BillTotalTtc", CDec(txtTotalTTC.Text))
                    .AddWithValue("@BillGlobalDisc", nupGlobalDisc.Value.ToString)
                    If lblProfit.Text = "Profit:" Then
                        .AddWithValue("@BillProfit", CDec(txtProfit.Text))
                    Else
                        ' Subtracting twice the value gives its negative, so when the label is not
                        ' "Profit:" the profit is stored as negative. For example, 25 becomes 25 -
                        ' 50 = -25.
                        .AddWithValue("@BillProfit", CDec(txtProfit.Text - (txtProfit.Text * 2)))
                    End If

                    .AddWithValue("@BillRealTotal", CDec(txtRealTot.Text))
                    ' TextLength is used as a Boolean, so any nonzero length stores the second
                    ' client name and an empty box stores NULL.
                    If txtClientName2.TextLength Then
                        .AddWithValue("@ClientName", txtClientName2.Text)
                    Else
                        .AddWithValue("@ClientName", DBNull.Value)
                    End If
                    .AddWithValue("@Credit", FCashAmount("InvCredit"))
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@BillRef", pDTConfig.Rows(0)("WareNo") & "-" & txtInvNo.Text & "-" & txtInvYear.Text)
                    .AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                    ' Temp lines are keyed by machine name plus a suffix; "Sale" marks the lines
                    ' edited on this form, and "SaleTemp" marks a second set that is also cleared
                    ' later.
                    .AddWithValue("@StationId", PcName & "Sale")
                    .AddWithValue("@StationIdTemp", PcName & "SaleTemp")
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                    .AddWithValue("@BillProd", txtBillProduct.Text)
                    .AddWithValue("@Remarks", txtRemarks.Text)
                    ' IsReturn is part of every key below, so an invoice and a credit note with
                    ' the same number and year are kept apart.
                    .AddWithValue("@IsReturn", blnIsCreditNote)
                End With

                ' Adds the bill's summed quantities back to stock before the lines are replaced.
                ' The same view is read again after the replacement, when it subtracts. COALESCE
                ' lets rows with no expiry date match each other, because NULL never equals NULL
                ' in SQL. For example, stock 10 with 3 sold gives 13 here, and 4 on the new lines
                ' gives 9 later.
                .CommandText = "UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                    "FROM Items a LEFT OUTER JOIN ViewSumQtyBillD b " & _
                                    "     ON  a.IteNo = b.ProdNumber " & _
                                    "     AND COALESCE(a.IteExpDate, 0) = COALESCE(b.ExpDate,0) " & _
                                    "     AND a.IteWare = b.WareNo " & _
                                    "     AND a.IteSiz = b.Siz " & _
                                    "     AND a.IteCol = b.Col " & _
                                    "     AND a.PriceId = b.PriceId" & _
                                    " WHERE b.BillNo IS NOT NULL" & _
                                    " AND b.BillNo = @BillNo" & _
                                    " AND b.BillYear = @BillYear" & _
                                    " AND b.IsReturn = @IsReturn " & _
                                    "; "
                ' Each statement runs inside one transaction. An SQL error shows a message, and
                ' the remaining statements still run, except a failed insert of the new lines,
                ' which rolls the batch back.
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Overwrites the header fields from the form. The header is matched on number,
                ' year and IsReturn; TWareNo takes @WareNo, which has the same value as @TWareNo.
                .CommandText = "UPDATE BillTitle " & _
                                            "SET ClientNo = @ClientNo, " & _
                                            "OrgNo = @OrgNo, " & _
                                            "ClientName = @ClientName, " & _
                                            "EmpNo = @EmpNo, " & _
                                            "BillDate = @BillDate, " & _
                                            "BillCurrency = @BillCurrency, " & _
                                            "BillLowRate = @BillLowRate, " & _
                                            "    BillTotal = @BillTotal, " & _
                                            "BillTotalVat = @BillTotalVat, " & _
                                            "BillTotalTtc = @BillTotalTtc, " & _
                                            "    BillTotalWithVat = @BillTotalWithVat, " & _
                                            "BillGlobalDisc = @BillGlobalDisc, " & _
                                            "BillProfit = @BillProfit, " & _
                                            "BillRealTotal = @BillRealTotal, " & _
                                            "Credit = @Credit, " & _
                                            "    TWareNo = @WareNo, " & _
                                            "ManNo = @ManNo, " & _
                                            "BillProd = @BillProd, " & _
                                            "Remarks = @Remarks " & _
                                            "WHERE BillNo = @BillNo " & _
                                            "AND BillYear = @BillYear " & _
                                            "AND IsReturn = @IsReturn " & _
                                            "; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Adds loyalty points for this bill's type 7 settlement amounts divided by LCard's
                ' PointValue. A NULL PointValue is treated as 1, and no type 7 rows gives +0. For
                ' example, 50 paid with PointValue 10 adds 5. The LCard subquery is used as a
                ' scalar, so it must return at most one row.
                .CommandText = "WITH ViewPCard AS " & _
                       "    (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                       "     FROM BillSettl " & _
                       "     GROUP BY BillNo, BillYear, Type, CardNo " & _
                       "     HAVING (Type = 7) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                       "UPDATE Clients " & _
                       "SET Points = COALESCE(Points,0) + COALESCE(((SELECT SUM(Amount) From ViewPCard) / (SELECT COALESCE(PointValue,1) AS PointValue FROM LCard)),0) " & _
                       "WHERE ClientNo = @ClientNo" & _
                       "; "

                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try
                ' Adds the amount of each of this bill's type 8 settlement rows to the PayAmount
                ' of the card with the same CardNo. Because this reads BillSettl, it must run
                ' before BillSettl is cleared below.
                .CommandText = "WITH ViewGCard AS " & _
                   "    (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                   "     FROM BillSettl " & _
                   "     GROUP BY BillNo, BillYear, Type, CardNo " & _
                   "     HAVING (Type = 8) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                   "UPDATE GCard " & _
                   "SET GCard.PayAmount = GCard.PayAmount + ViewGCard.Amount " & _
                   "FROM GCard INNER JOIN ViewGCard ON GCard.CardNo = ViewGCard.CardNo" & _
                   "; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Old lines are removed so that the temp lines inserted next become the complete
                ' set for this bill.
                .CommandText = "DELETE FROM BillDetails " & _
                                    "WHERE BillNo = @BillNo " & _
                                    "AND BillYear = @BillYear " & _
                                    "AND IsReturn = @IsReturn" & _
                                    "; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Copies this station's temp lines into BillDetails. TWareNo comes from
                ' configuration, and TInvNo/TInvYear repeat the line's own bill number and year.
                .CommandText = "INSERT INTO BillDetails (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TWareNo, TInvNo, TInvYear, IsReturn) " & _
                       "Select BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, @TWareNo AS TWareNo, BillNo AS TInvNo, BillYear AS TInvYear, IsReturn AS IsReturn From BillDetailsTemp " & _
                       "WHERE StationId = @StationId" & _
                       "; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                    ' Rolling back here also undoes the stock add-back, the header update and the
                    ' line delete above, so the bill is not left without lines.
                    If .Transaction IsNot Nothing Then .Transaction.Rollback()
                    objConn.Close()
                    Exit Sub
                End Try

                ' Deducts stock for the newly inserted lines and completes the add-back and
                ' subtraction pair around the line replacement.
                .CommandText = "UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                                    "FROM Items a LEFT OUTER JOIN ViewSumQtyBillD b " & _
                                    "     ON  a.IteNo = b.ProdNumber " & _
                                    "     AND COALESCE(a.IteExpDate, 0) = COALESCE(b.ExpDate,0) " & _
                                    "     AND a.IteWare = b.WareNo " & _
                                    "     AND a.IteSiz = b.Siz " & _
                                    "     AND a.IteCol = b.Col " & _
                                    "     AND a.PriceId = b.PriceId" & _
                                    " WHERE b.BillNo IS NOT NULL" & _
                                    " AND b.BillNo = @BillNo" & _
                                    " AND b.BillYear = @BillYear" & _
                                    " AND b.IsReturn = @IsReturn; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try


                ' Clears both temp line sets for this machine, limited to rows with the current
                ' IsReturn, now that they are copied into BillDetails.
                .CommandText = "DELETE FROM BillDetailsTemp " & _
                                        "WHERE StationId = @StationId" & _
                                       " AND IsReturn = @IsReturn " & _
                                        "; DELETE FROM BillDetailsTemp WHERE StationId = @StationIdTemp AND IsReturn = @IsReturn; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Deletes cheques tied to this bill through type 5 settlement rows, but only those
                ' with no TrsNo and TrsYear. This must run before BillSettl is emptied, because
                ' the join goes through it.
                .CommandText = "DELETE FROM Checks " & _
                       "FROM BillSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                       "WHERE a.CheckId <> 0 AND b.TrsNo IS NULL AND b.TrsYear IS NULL " & _
                       "  AND a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.Type = 5 " & _
                       "  AND a.IsReturn = @IsReturn; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                ' Old settlement rows are removed; InsertDataToSettl rebuilds them after the
                ' commit.
                .CommandText = "DELETE FROM BillSettl " & _
                               "WHERE BillNo = @BillNo " & _
                               "AND BillYear = @BillYear " & _
                               "AND IsReturn = @IsReturn; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)

                End Try

                If .Transaction IsNot Nothing Then .Transaction.Commit()
            End With
            ' Everything from here on runs after the commit, outside the transaction.
            objConn.Close()

            '----------------------------------- Insert Into Settlements -----------------------------------------
            InsertDataToSettl()

            ' AddPoint and GiftCard run after the settlements are rewritten.
            AddPoint()

            GiftCard()

            ' The journal is rebuilt for the edited bill; the False argument distinguishes this
            ' from the delete path, which passes True.
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)

            ' Apostrophes are stripped from the client name before it is written to the log text.
            InsertLog(Me.Name, "Edit Sales Invoice: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & _
                      " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)

            If OpenDrawer Then pOpenCashDrawer()

            ' Restores view mode: the button caption goes back to "&Modify" so that the next click
            ' starts a new edit.
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Resources.Modif
            btnClose.Text = "&Close"
            DisableButtons()
            FillSaleTitles(blnIsCreditNote)
            ' After the titles reload, the saved position reselects the edited bill, and
            ' ShowPosition refreshes the display.
            Me.BindingContext(DV).Position = CurrentPosition
            ShowPosition()

        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckConnection() = False Then
            Exit Sub
        End If


        ' Unlike Modify, every check here ends the click for all users; there is no admin
        ' override.
        If CheckIfExported("Bill", txtInvNo.Text, txtInvYear.Text) = True Then
            Exit Sub
        End If
        If CheckInvoiceNetwork("Sale", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, IIf(blnIsCreditNote = False, " AND IsReturn = 0 ", " AND IsReturn = 1 ")) > 0 Then

            Exit Sub
        End If

        If CheckInvoiceIfPaid("Delete", "Rec", "Bill", txtInvNo.Text, txtInvYear.Text, "", "") = 0 Then
            Exit Sub
        End If
        If CheckIfChequeDeposited("BillSettl", "BillNo", "BillYear", txtInvNo.Text, txtInvYear.Text) = 0 Then
            Exit Sub
        End If
        ' Delete also requires CheckInvoiceForDifferentQtyInStock to pass before the confirmation
        ' is shown.
        If CheckInvoiceForDifferentQtyInStock("sale", txtInvNo.Text, txtInvYear.Text, "Delete") = False Then
            Exit Sub
        End If

        If MessageBox.Show("Are You Sure You Want To Delete This Sale?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' Targets the record before the one being deleted, clamped to 0 so that deleting the
            ' first record stays on the first record.
            Dim CurrentPosition As Integer = Me.BindingContext(DV).Position - 1

            If CurrentPosition < 0 Then
                CurrentPosition = 0
            End If

            ' The journal is handled with True before the bill rows disappear, while the invoice
            ' data is still present.
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, True)


            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                ' One batch in one transaction returns stock, adds points and gift card amounts,
                ' and then deletes header, lines, unbanked type 5 cheques, settlements and payment
                ' terms. The point and card updates and the cheque delete read BillSettl, so they
                ' come before BillSettl is deleted. PayTerms rows are matched with InvTypeNo 2.
                .CommandText = "UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                    "FROM Items a INNER JOIN ViewSumQtyBillD b " & _
                                    "     ON  a.IteNo = b.ProdNumber " & _
                                    "     AND COALESCE(a.IteExpDate, 0) = COALESCE(b.ExpDate,0) " & _
                                    "     AND a.IteWare = b.WareNo " & _
                                    "     AND a.IteSiz = b.Siz " & _
                                    "     AND a.IteCol = b.Col " & _
                                    "     AND a.PriceId = b.PriceId" & _
                                    " WHERE b.BillNo = @BillNo" & _
                                    " AND b.BillYear = @BillYear" & _
                                    " AND b.IsReturn = @IsReturn " & _
                                    "; WITH ViewPCard AS " & _
                                        "   (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                        "    FROM BillSettl " & _
                                        "    GROUP BY BillNo, BillYear, Type, CardNo " & _
                                        "    HAVING (Type = 7) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                                        "UPDATE Clients " & _
                                        "SET Points = COALESCE(Points,0) + COALESCE(((SELECT SUM(Amount) From ViewPCard) / (SELECT COALESCE(PointValue,1) AS PointValue FROM LCard)),0) " & _
                                        "WHERE ClientNo = @ClientNo; " & _
                                        "WITH ViewGCard AS " & _
                                           "   (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                           "    FROM BillSettl " & _
                                           "    GROUP BY BillNo, BillYear, Type, CardNo " & _
                                           "    HAVING (Type = 8) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                                           "UPDATE GCard " & _
                                           "SET GCard.PayAmount = GCard.PayAmount + ViewGCard.Amount " & _
                                           "FROM GCard INNER JOIN ViewGCard ON GCard.CardNo = ViewGCard.CardNo; " & _
                                        " DELETE FROM BillTitle  " & _
                                    " WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn; " & _
                                    " DELETE FROM BillDetails WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn; " & _
                                    " DELETE FROM Checks " & _
                                        "FROM BillSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                                        "       WHERE a.CheckId <> 0 AND b.TrsNo IS NULL AND b.TrsYear IS NULL " & _
                                        "         AND a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.Type = 5 " & _
                                        "         AND a.IsReturn = @IsReturn; " & _
                                        " DELETE FROM BillSettl WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn ; " & _
                                        " DELETE FROM PayTerms WHERE InvNo = @BillNo AND InvYear = @BillYear AND InvTypeNo = " & 2 & " ; "
                .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
                .Parameters.AddWithValue("@BillYear", txtInvYear.Text)
                .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
                objConn.Open()
                .Transaction = objConn.BeginTransaction()
                ' Any SQL error rolls back the whole batch, so the bill is either deleted
                ' completely or left as it was.
                Try
                    .ExecuteNonQuery()
                    .Transaction.Commit()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message)
                    If .Transaction IsNot Nothing Then .Transaction.Rollback()
                    objConn.Close()
                    Exit Sub
                End Try

                objConn.Close()
            End With
            InsertLog(Me.Name, "Delete Sales Invoice: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & _
                      " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)

            Me.BindingContext(DV).Position = CurrentPosition

            FillSaleTitles(blnIsCreditNote)
            ' Both the binding context and the currency manager are set to the earlier position
            ' after the reload.
            objCurrencyManager.Position = CurrentPosition
            ShowPosition()
            ' When the reload leaves no records, the form closes instead of showing an empty bill.
            If DT.Rows.Count = 0 Then
                Me.Close()
            End If

        End If
    End Sub


    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' At the first record of a month, Previous moves to the previous month, unless this is
        ' already the first month, in which case nothing happens.
        If objCurrencyManager.Position = 0 Then
            If objCurrencyMonth.Position <> 0 Then
                btnPreviousMonth.PerformClick()
            End If
        Else
            objCurrencyManager.Position -= 1
            ShowPosition()
        End If
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' At the last record, Next moves to the next month and then to its first record; in the
        ' last month it does nothing.
        If objCurrencyManager.Position = objCurrencyManager.Count - 1 Then
            If objCurrencyMonth.Position <> objCurrencyMonth.Count - 1 Then
                btnNextMonth.PerformClick()
                btnMoveFirst.PerformClick()
            End If
        Else
            objCurrencyManager.Position += 1
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the first record of the current month's list.
    ''' </summary>
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Jumps to the last record; with an empty list, Count - 1 is -1.
    ''' </summary>
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' There is no bound check here; btnMovePrevious calls this only when the month position is
        ' above 0.
        objCurrencyMonth.Position -= 1
        ' SelectMonth is False while the combo index is set to match the month position, then set
        ' back; the titles are loaded here directly.
        SelectMonth = False
        cboMonth.SelectedIndex = objCurrencyMonth.Position
        SelectMonth = True
        FillSaleTitles(blnIsCreditNote)
        ' Lands on the last record of the previous month, so that stepping backward continues in
        ' order.
        objCurrencyManager.Position = objCurrencyManager.Count - 1

        ShowPosition()
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnNextMonth.Click
        ' There is no bound check here; btnMoveNext calls this only when the month is not the last
        ' one.
        objCurrencyMonth.Position += 1
        SelectMonth = False
        cboMonth.SelectedIndex = objCurrencyMonth.Position
        SelectMonth = True
        FillSaleTitles(blnIsCreditNote)
        ' This also lands on the last record, but btnMoveNext follows it with btnMoveFirst to go
        ' to the first record of the new month.
        objCurrencyManager.Position = objCurrencyManager.Count - 1

        ShowPosition()
    End Sub

End Class
