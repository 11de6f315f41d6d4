' Handles the receipt form's toolbar: creating, editing, deleting, browsing and printing customer
' receipts stored in RecTitle, RecDetails and RecSettl. The New and Modify buttons each act as a
' two-step switch, and their captions are the mode flag that other handlers read. The first click
' opens the form for input. The second click validates the input, writes the title row, rewrites
' the detail and settlement rows, and reapplies points, gift cards and the journal entry.
' Afterwards the form reloads the list and rebinds to it. Dialogs return their choices through
' shared globals such as pFormName, pStrCode and pStrName, so each global is set before ShowDialog
' and read right after it.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Receipts
    Inherits System.Windows.Forms.Form

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The caption is the state. "&New" means the form is browsing and this click starts a
        ' blank receipt; "&Save" means a receipt is being entered and this click stores it.
        ' btnSettlement_Click reads the same caption to decide where focus goes.
        If btnNew.Text = "&New" Then
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            EnableButtons()
            btnUnpaidINV.Visible = False
            txtRecDate.Value = Now
            txtInvYear.Text = Now.Year
            ' The default currency comes from the first config row, and its most recent rate is
            ' loaded with it, so a new receipt starts in that currency.
            cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            ' This number is only a preview. FillInvAutoNbr is called again just before the
            ' INSERT, so the number written is the one current at save time rather than when New
            ' was clicked.
            txtInvNo.Text = FillInvAutoNbr("RecTitle", "RecNo", "RecYear", txtRecDate.Value.Year, objConn, "")
            txtTotal.Text = "0.00"
            txtAmountCloseto.Text = "0.00"
            nupGlobalDisc.Value = "0.00"
            txtTotItems.Text = "0"
            txtSalesmanNo.Text = "0"
            txtSalesmanName.Text = ""
            txtClientName.Text = ""
            txtClientName2.Text = ""
            txtReference.Text = ""
            txtNote.Text = ""
            txtSettLL.Text = "0.00"
            txtRetLL.Text = "0.00"
            ' Both tables are emptied so that no settlement or detail rows from the previously
            ' shown receipt carry over into the new one.
            DTRecSettl.Clear()
            DTDetails.Clear()
            ' The client picker opens at once, because no save can pass without a client number.
            btnClientsList.PerformClick()
            grdRecDetails.Focus()
        Else
            'check if date is locked
            If txtRecDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            ' An empty client number stops the save and reopens the picker instead of writing an
            ' orphan receipt.
            If txtClientNo.TextLength = 0 Then MessageBox.Show(" Please Enter Client Name ", "Attention") : btnClientsList.PerformClick() : Exit Sub
            ' When btnUnpaidINV is showing, its click handler runs before the total check below,
            ' so that check sees whatever that handler leaves in txtTotal.
            If btnUnpaidINV.Visible = True Then btnUnpaidINV.PerformClick()
            Dim resultsave As Boolean = False
            ' CType to Double throws on non-numeric text. A zero total means no invoice was chosen
            ' for payment, so nothing is written.
            If CType(txtTotal.Text, Double) = 0 Then
                MessageBox.Show(" You Should Select Invoice to Pay Before Save ", "Attention")
            Else
                SaveReceiptNewModify()
                resultsave = True
            End If
            If resultsave = True Then
                ' The number is fetched again here, after validation and immediately before the
                ' INSERT that uses it.
                txtInvNo.Text = FillInvAutoNbr("RecTitle", "RecNo", "RecYear", txtRecDate.Value.Year, objConn, "")
                Dim objCommand As New SqlCommand
                With objCommand
                    .Connection = objConn
                    .CommandText = "INSERT INTO RecTitle " & _
                    "(RecNo, RecYear, ClientNo, OrgNo, EmpNo, RecDate, RecCurrency, RecLowRate, " & _
                    "RecTotal, RecGlobalDisc, RecReference, RecRef, TWareNo, ManNo, Remarks, ClientName)               " & _
                    "VALUES (@RecNo, @RecYear, @ClientNo, @OrgNo, @EmpNo, @RecDate, @RecCurrency, @RecLowRate, " & _
                    "@RecTotal, @RecGlobalDisc, @RecReference, @RecRef, @WareNo, @ManNo, @Remarks, @ClientName); "

                    .Parameters.AddWithValue("@RecNo", txtInvNo.Text)
                    .Parameters.AddWithValue("@RecYear", txtInvYear.Text)
                    .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
                    .Parameters.AddWithValue("@OrgNo", txtOrgNo.Text)
                    .Parameters.AddWithValue("@EmpNo", pCurrentUser)
                    .Parameters.AddWithValue("@RecDate", txtRecDate.Value)
                    .Parameters.AddWithValue("@RecCurrency", cboCurrency.SelectedValue)
                    .Parameters.AddWithValue("@RecLowRate", txtRate.Text)
                    .Parameters.AddWithValue("@RecTotal", CType(txtTotal.Text, Decimal))
                    .Parameters.AddWithValue("@RecGlobalDisc", nupGlobalDisc.Value)
                    .Parameters.AddWithValue("@RecReference", txtReference.Text)
                    ' RecRef joins the warehouse number, receipt number and year. Warehouse 2,
                    ' receipt 15, year 2024 gives "2-15/2024".
                    .Parameters.AddWithValue("@RecRef", pDTConfig.Rows(0)("WareNo") & "-" & txtInvNo.Text & "/" & txtInvYear.Text)
                    .Parameters.AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                    .Parameters.AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .Parameters.AddWithValue("@Remarks", txtNote.Text)
                    ' An empty second client name is stored as a database NULL rather than an
                    ' empty string.
                    .Parameters.AddWithValue("@ClientName", IIf(txtClientName2.TextLength = 0, DBNull.Value, txtClientName2.Text))
                End With
                ' The shared connection is opened only around each command and closed after it. On
                ' an SQL error the form stays in Save mode, so the user can retry or cancel.
                objConn.Open()
                Try
                    objCommand.ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message & "Error 1")
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()

                Try
                    ' Details and settlements are written only after the title row exists, and
                    ' both depend on the number in txtInvNo that was just inserted.
                    InsertDataToDetails()
                    InsertDataToSettl()
                Catch ex As SqlException
                    ' The error was shown where it happened; the save stops there.
                    Exit Sub
                End Try
                ' Points, gift-card balances and the journal entry are applied only after all
                ' three tables hold the new receipt.
                AddPoint()
                GiftCard()
                ' The delete path calls SaveInvAsJournal with True before deleting, and again with
                ' False if the delete fails; a save passes False.
                SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)

                ' Apostrophes are stripped from the client name before it goes into the log text.
                InsertLog(Me.Name, "New Receipt: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtRecDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotal.Text & "  " & cboCurrency.Text, False)
                'OPEN CASH DRAWER
                pOpenCashDrawer()
                ' Browse mode is restored here: captions, images and button states are returned to
                ' how btnNew starts them.
                rBtnInvoices.Checked = True
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnClose.Text = "&Close"
                btnModify.Enabled = True
                DisableButtons()
                FillReceiptTitles()
                BindFields()
                ' After the reload, the form moves to the last row of the list and refreshes both
                ' grids for that receipt.
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()
                FillgrdRecDetails()
                FillgrdDate()
            End If
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Editing is refused outright when CheckConnection reports no connection.
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            'if cheques already deposited then return
            If CheckIfChequeDeposited("RecSettl", "RecNo", "RecYear", txtInvNo.Text, txtInvYear.Text) = 0 Then
                Exit Sub
            End If
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()

            ' The unpaid-invoice grid is refilled, then each row is coloured by how much of it is
            ' still open.
            FillgrdUnpaidNew()
            Dim I As Integer

            With grdRecDetails
                For I = 0 To .RowCount - 1
                    ' Rest 0 is red (fully paid). For Amount 100, Rest 40 is blue (part paid).
                    ' Rest equal to Amount with Paid 0 is black. A row matching none of these
                    ' keeps its current colour.
                    If .Rows(I).Cells("Rest").Value = 0 Then
                        .Rows(I).DefaultCellStyle.ForeColor = Color.Red
                    ElseIf .Rows(I).Cells("Rest").Value <> .Rows(I).Cells("Amount").Value Then
                        .Rows(I).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf .Rows(I).Cells("Paid").Value = 0 Then
                        .Rows(I).DefaultCellStyle.ForeColor = Color.Black
                    End If
                Next
            End With
            grdRecDetails.Focus()
        Else 'modify
            'check if date is locked
            If txtRecDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            Dim resultsave As Boolean = False
            ' Unlike a new receipt, saving an edit also requires at least one row in
            ' grdRecDetails.
            If grdRecDetails.Rows.Count = 0 Then
                MessageBox.Show(" You Have to Add Items Before Saving ", "Attention")
            ElseIf CType(txtTotal.Text, Double) = 0 Then
                MessageBox.Show(" You Should Select Invoice to Pay Before Save ", "Attention")
            Else
                SaveReceiptNewModify()
                resultsave = True
            End If
            If resultsave = True Then
                Dim objCommand As New SqlCommand
                ' The current list position is kept so that the same receipt is shown again after
                ' the list is reloaded.
                Dim curpos As Integer = objCurrencyManager.Position
                With objCommand
                    .Connection = objConn
                    .CommandText = "UPDATE RecTitle " & _
                    "SET ClientNo = @ClientNo, OrgNo = @OrgNo, EmpNo = @EmpNo, RecDate = @RecDate, RecCurrency = @RecCurrency, RecLowRate = @RecLowRate, " & _
                    "    RecTotal = @RecTotal, RecGlobalDisc = @RecGlobalDisc, RecReference = @RecReference, TWareNo = @WareNo, ManNo = @ManNo, Remarks = @Remarks, ClientName = @ClientName " & _
                    "WHERE RecNo = @RecNo AND RecYear = @RecYear"

                    .Parameters.AddWithValue("@RecNo", txtInvNo.Text)
                    .Parameters.AddWithValue("@RecYear", txtInvYear.Text)
                    .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
                    .Parameters.AddWithValue("@OrgNo", txtOrgNo.Text)
                    .Parameters.AddWithValue("@EmpNo", pCurrentUser)
                    .Parameters.AddWithValue("@RecDate", txtRecDate.Value)
                    ' The currency number is read from the selected item's CurrNo column, whereas
                    ' the INSERT path uses SelectedValue.
                    .Parameters.AddWithValue("@RecCurrency", cboCurrency.SelectedItem.item("CurrNo"))
                    .Parameters.AddWithValue("@RecLowRate", txtRate.Text)
                    .Parameters.AddWithValue("@RecTotal", Convert.ToDecimal(txtTotal.Text))
                    .Parameters.AddWithValue("@RecGlobalDisc", nupGlobalDisc.Value.ToString)
                    .Parameters.AddWithValue("@RecReference", txtReference.Text)
                    .Parameters.AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                    .Parameters.AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .Parameters.AddWithValue("@Remarks", txtNote.Text)
                    .Parameters.AddWithValue("@ClientName", IIf(txtClientName2.TextLength = 0, DBNull.Value, txtClientName2.Text))
                End With
                ' The client stored before this edit is read first, because the UPDATE replaces
                ' ClientNo. The reversal batch below needs the old client to return points to.
                Dim objOldClient As New SqlCommand("SELECT ClientNo FROM RecTitle WHERE RecNo = @RecNo AND RecYear = @RecYear", objConn)
                objOldClient.Parameters.AddWithValue("@RecNo", txtInvNo.Text)
                objOldClient.Parameters.AddWithValue("@RecYear", txtInvYear.Text)
                objConn.Open()
                Try
                    ' ExecuteScalar must run before ExecuteNonQuery on the same open connection.
                    ' Its result becomes @OldClientNo, and if no row matches, that parameter holds
                    ' Nothing.
                    objCommand.Parameters.AddWithValue("@OldClientNo", objOldClient.ExecuteScalar())
                    objCommand.ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()

                ' if using GCards then update debit to real value
                objCommand.CommandText = "WITH ViewPCard AS " & _
                                         "    (SELECT RecNo, RecYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                         "     FROM RecSettl " & _
                                         "     GROUP BY RecNo, RecYear, Type, CardNo " & _
                                         "     HAVING (Type = 7) AND (RecNo = @RecNo) AND (RecYear = @RecYear)) " & _
                                         "UPDATE Clients SET Points = COALESCE(Points,0) + COALESCE(((SELECT SUM(Amount) From ViewPCard) / (SELECT COALESCE(PointValue,1) AS PointValue FROM LCard)),0) WHERE ClientNo = @OldClientNo; " & _
                                         "WITH ViewGCard AS " & _
                                         "    (SELECT RecNo, RecYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                         "     FROM RecSettl " & _
                                         "     GROUP BY RecNo, RecYear, Type, CardNo " & _
                                         "     HAVING (Type = 8) AND (RecNo = @RecNo) AND (RecYear = @RecYear)) " & _
                                         "UPDATE GCard SET GCard.PayAmount = GCard.PayAmount + ViewGCard.Amount " & _
                                         "FROM GCard INNER JOIN ViewGCard ON GCard.CardNo = ViewGCard.CardNo; " & _
                                         "DELETE FROM RecDetails WHERE RecNo = @RecNo AND RecYear = @RecYear; " & _
                                         "DELETE FROM Checks FROM RecSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId        WHERE a.CheckId <> 0 AND b.TrsNo IS NULL AND b.TrsYear IS NULL AND a.RecNo = @RecNo AND a.RecYear = @RecYear AND a.Type = 5; " & _
                                         "DELETE FROM RecSettl WHERE RecNo = @RecNo AND RecYear = @RecYear; "
                ' This batch reuses the parameters added for the UPDATE; points go back to
                ' @OldClientNo, the client saved before the edit. It reverses the old settlement before deleting it. Type 7
                ' rows add Amount / PointValue back to Clients.Points: 50 paid at a PointValue of
                ' 0.5 restores 100 points, and a null PointValue divides by 1. Type 8 rows add
                ' their sum back to GCard.PayAmount per CardNo. Both steps read RecSettl, so they
                ' must run before its DELETE. Only Type 5 cheques with no TrsNo and no TrsYear are
                ' removed.
                objConn.Open()
                Try
                    objCommand.ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()

                ' The old detail and settlement rows were deleted by the batch above, so these
                ' calls rebuild them from the grids as if the receipt were new.
                Try
                    InsertDataToDetails()
                    InsertDataToSettl()
                Catch ex As SqlException
                    ' The error was shown where it happened; the save stops there.
                    Exit Sub
                End Try
                ' Points and gift cards are applied again from the rewritten settlement rows,
                ' after the old effect was undone in the batch.
                AddPoint()
                GiftCard()
                SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)

                InsertLog(Me.Name, "Edit Receipt: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtRecDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotal.Text & "  " & cboCurrency.Text, False)
                'OPEN CASH DRAWER
                pOpenCashDrawer()
                rBtnInvoices.Checked = True
                btnNew.Enabled = True
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                DisableButtons()
                FillReceiptTitles()
                BindFields()
                ' The saved position is restored on the DVTitle binding after FillReceiptTitles
                ' and BindFields have rebuilt the list.
                Me.BindingContext(DVTitle).Position = curpos
                ShowPosition()
                FillgrdRecDetails()
                FillgrdDate()
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Deletion is refused on the same cheque check that guards Modify.
        If CheckIfChequeDeposited("RecSettl", "RecNo", "RecYear", txtInvNo.Text, txtInvYear.Text) = 0 Then
            Exit Sub
        End If
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, True)
            Dim objCommand As New SqlCommand
            ' After the delete, the form shows the previous record, clamped at 0: deleting at
            ' position 5 lands on 4, and deleting at position 0 stays at 0.
            Dim CurrentRec As Integer = Me.BindingContext(DVTitle).Position - 1
            If CurrentRec < 0 Then
                CurrentRec = 0
            End If
            With objCommand
                .Connection = objConn
                ' Points and gift-card amounts are reversed first, then the title and detail rows
                ' are deleted. Cheques are deleted while RecSettl still links them, and RecSettl
                ' is deleted last. Here points go back to the client currently shown, and every
                ' linked cheque is removed, not only undeposited ones.
                .CommandText = "WITH ViewPCard AS " & _
                                         "    (SELECT RecNo, RecYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                         "     FROM RecSettl " & _
                                         "     GROUP BY RecNo, RecYear, Type, CardNo " & _
                                         "     HAVING (Type = 7) AND (RecNo = @RecNo) AND (RecYear = @RecYear)) " & _
                                         "UPDATE Clients SET Points = COALESCE(Points,0) + COALESCE(((SELECT SUM(Amount) From ViewPCard) / (SELECT COALESCE(PointValue,1) AS PointValue FROM LCard)),0) WHERE ClientNo = @ClientNo; " & _
                                         "WITH ViewGCard AS " & _
                                         "    (SELECT RecNo, RecYear, Type, SUM(Amount) AS Amount, CardNo " & _
                                         "     FROM RecSettl " & _
                                         "     GROUP BY RecNo, RecYear, Type, CardNo " & _
                                         "     HAVING (Type = 8) AND (RecNo = @RecNo) AND (RecYear = @RecYear)) " & _
                                         "UPDATE GCard SET GCard.PayAmount = GCard.PayAmount + ViewGCard.Amount " & _
                                         "FROM GCard INNER JOIN ViewGCard ON GCard.CardNo = ViewGCard.CardNo; " & _
                                         "DELETE FROM RecTitle WHERE RecNo = @RecNo AND RecYear = @RecYear; " & _
                                         "DELETE FROM RecDetails WHERE RecNo = @RecNo AND RecYear = @RecYear; " & _
                                         "DELETE FROM Checks FROM RecSettl INNER JOIN Checks ON RecSettl.CheckId = Checks.CheckId        WHERE RecNo = @RecNo AND RecYear = @RecYear AND Checks.CheckId <> 0; " & _
                                         "DELETE FROM RecSettl WHERE RecNo = @RecNo AND RecYear = @RecYear; "

                .Parameters.AddWithValue("@RecNo", txtInvNo.Text)
                .Parameters.AddWithValue("@RecYear", txtInvYear.Text)
                .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
            End With
            objConn.Open()
            Try
                objCommand.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
                objConn.Close()
                ' When the delete fails, the journal entry is written back with False.
                SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
                Exit Sub
            End Try
            objConn.Close()
            InsertLog(Me.Name, "Delete Receipt: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtRecDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotal.Text & "  " & cboCurrency.Text, False)
            ' The position is set both before and after the reload, because FillReceiptTitles and
            ' BindFields rebuild what it points into.
            Me.BindingContext(DVTitle).Position = CurrentRec
            FillReceiptTitles()
            BindFields()
            Me.BindingContext(DVTitle).Position = CurrentRec
            ShowPosition()
            FillgrdRecDetails()
            FillgrdDate()
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within 0 to Count minus 1, so stepping past either end
        ' stays on the edge record. Each move then refreshes the position display and both grids.
        objCurrencyManager.Position -= 1
        ShowPosition()
        FillgrdRecDetails()
        FillgrdDate()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
        FillgrdRecDetails()
        FillgrdDate()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
        FillgrdRecDetails()
        FillgrdDate()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' Count minus 1 is the last row; on an empty list this is -1.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillgrdRecDetails()
        FillgrdDate()
    End Sub

    Private Sub btnClientsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientsList.Click
        ' The characters at indexes 98 and 33 of pCurrentConfig are switches. Only when both are 1
        ' does PayType ask first, and its choice comes back in pFormName. Otherwise the client
        ' list is used.
        If pCurrentConfig.Substring(98, 1) = 1 Then
            If pCurrentConfig.Substring(33, 1) = 1 Then
                pFormName = "Receipts"
                PayType.ShowDialog(Me)
                PayType.Dispose()
            Else : pFormName = "Clients"
            End If
        Else : pFormName = "Clients"
        End If
        If pFormName = "Clients" Then
            ' Except for down payments, the picker is opened in "ClientsCredit" mode instead of
            ' "Clients".
            If rBtnDowPayment.Checked = False Then
                pFormName = "ClientsCredit"
            End If
            ' pProdNumber passes the current code into SuppliersList. The choice comes back in
            ' pStrCode and pStrName, and an empty pStrCode means nothing was chosen, so the form
            ' is left unchanged.
            pProdNumber = txtClientNo.Text
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()
            If Not pStrCode = "" Then
                txtClientNo.Text = pStrCode
                txtClientName.Text = pStrName
                ' With config switch 98 on, the organisation number is forced to 0. Otherwise it
                ' is looked up from the chosen client.
                If pCurrentConfig.Substring(98, 1) = 1 Then
                    txtOrgNo.Text = 0
                Else : txtOrgNo.Text = GetOrgNo(txtClientNo.Text)
                End If
                ' Changing the payer reloads the unpaid invoices, zeroes the total and discount,
                ' relabels the currency captions and recalculates, so amounts from the previous
                ' payer do not remain.
                FillgrdUnpaidNew()
                FillgrdDate()
                txtTotal.Text = 0
                nupGlobalDisc.Value = "0.00"
                lblLL1.Text = cboCurrency.Text
                lblLL2.Text = cboCurrency.Text
                lblLL0.Text = cboCurrency.Text
                CalculateTotals()
                FillRestAmount()
            End If
        ElseIf pFormName = "OrganizationsActive" Then
            pProdNumber = txtOrgNo.Text
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()
            If Not pStrCode = "" Then
                txtOrgNo.Text = pStrCode
                txtClientName.Text = pStrName
                ' When an organisation is chosen, the client number is set to 0 and the
                ' organisation number carries the payer.
                txtClientNo.Text = 0
                FillgrdUnpaidNew()
                FillgrdDate()
                txtTotal.Text = 0
                nupGlobalDisc.Value = "0.00"
                lblLL1.Text = cboCurrency.Text
                lblLL2.Text = cboCurrency.Text
                lblLL0.Text = cboCurrency.Text
                CalculateTotals()
                FillRestAmount()
            End If
        End If
    End Sub

    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Receipt"
        ' The current receipt is passed as "No/Year". The chosen one comes back in pInvNo and
        ' pInvYear, and FindReceipt then moves the form to it.
        pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindReceipt(CType(pInvNo, Integer), CType(pInvYear, Integer))
    End Sub

    ''' <summary>
    ''' Prints the receipt shown on the List of Collections layout, as that list prints it for
    ''' this receipt alone: its payment lines, and their sums by type in the receipt's currency.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim DAPrint As New SqlDataAdapter, DTPrint As New DataTable, DTPrintSett As New DataTable
        With DAPrint
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' One row per settlement line is produced, with Types 2 and 3 left out. Because
                ' the WHERE clause tests d.Type, a receipt with no remaining settlement line
                ' returns no rows despite the LEFT JOIN.
                .CommandText = "SELECT 'Rec' AS InvType, LTRIM(STR(a.RecNo)) +'/'+LTRIM(STR(a.RecYear)) AS 'InvNo', '' AS Category, " & _
                               "COALESCE(b.ClientName,c.OrgName) AS Name, a.RecDate AS 'Date', " & _
                               "       TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.RecNo, a.RecYear " & _
                               "FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                               "                LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
                               "                LEFT OUTER JOIN RecSettl d ON a.RecNo = d.RecNo AND a.RecYear = d.RecYear " & _
                               "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                               "                LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                               " WHERE d.Type NOT IN (2,3) AND a.RecNo = @RecNo AND a.RecYear = @RecYear"
                .Parameters.AddWithValue("@RecNo", txtInvNo.Text)
                .Parameters.AddWithValue("@RecYear", txtInvYear.Text)
                ' @CurrNo is unused by this first query. It is added now because the second query
                ' below reuses the same command and its parameters.
                .Parameters.AddWithValue("@CurrNo", cboCurrency.SelectedValue)
            End With
            Try
                .Fill(DTPrint)
                ' Each amount is converted to the receipt currency through CurrRate2. When @CurrNo
                ' is 1, amount 100 at rate 4 gives 400; for any other currency it gives 25. A
                ' missing or zero rate counts as 1.
                .SelectCommand.CommandText = "SELECT f.TypeNo, f.TypeName AS 'Type', COALESCE(SUM(d.Amount),0.00) AS Total, e.CurrSymb AS Currency, " & _
                    "       SUM((CASE WHEN @CurrNo = 1 THEN d.Amount*COALESCE(j.CurrRate2,1) ELSE (d.Amount/(CASE WHEN COALESCE(j.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(j.CurrRate2,1) END)) END)) AS Amount" & _
                    " FROM RecSettl d LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                    "                 LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
                    "                 LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) j ON d.CurrNo = j.CurrNo2 " & _
                    " WHERE d.Type NOT IN (2,3) AND d.RecNo = @RecNo AND d.RecYear = @RecYear " & _
                    " GROUP BY f.TypeNo, f.TypeName, e.CurrSymb, d.CurrNo ORDER BY f.TypeNo, f.TypeName, d.CurrNo"
                .Fill(DTPrintSett)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' A report file in the Rep folder beside the program is used when present. Otherwise the
        ' layout built into the program is loaded.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt") Then
            pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt")
        Else
            pReport = New CrListCollPay
        End If
        With pReport.ReportDefinition
            CType(.ReportObjects("txtTitle"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTitle.Text & " " & txtInvNo.Text & "/" & txtInvYear.Text
            ' The date is written as day/month/year with no zero padding.
            CType(.ReportObjects("DateFromTo"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "Date: " & txtRecDate.Value.Day & "/" & txtRecDate.Value.Month & "/" & txtRecDate.Value.Year
            ' The discount shown is total minus net total. For a total of 120.00 and a net of
            ' 100.00 it prints 20.00, formatted with the n2 format.
            CType(.ReportObjects("txtTotDisc"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = (CDec(txtTotal.Text) - CDec(txtTotalNet.Text)).ToString("n2")
            CType(.ReportObjects("txtTotal"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = txtTotalNet.Text
            CType(.ReportObjects("txtCurrSymb1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboCurrency.Text
            CType(.ReportObjects("txtCurrSymb2"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboCurrency.Text
        End With
        ' The report's first data-source connection is pointed at the current server and database
        ' with integrated security.
        pReport.DataSourceConnections.Item(0).SetConnection(pServerName, pDatabaseName, True)
        ' The per-type sums feed the settlement subreport, while the payment lines go to the main
        ' report through FillReportData.
        pReport.Subreports.Item("CrListCollPaySettl.rpt").SetDataSource(DTPrintSett)
        FillReportData(pReport, DTPrint, CStr(pDTConfig.Rows(0).Item("LaserPrinter")), 0, cboCurrency.SelectedValue, True, True, False, "")
    End Sub

    Private Sub btnSettlement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettlement.Click
        pFormName = "Receipt"
        ' The Settlment dialog is opened in receipt mode with a zero discount passed through the
        ' shared globals.
        pDiscount = 0
        Settlment.ShowDialog(Me)
        Settlment.Dispose()
        Me.Select()
        ' Focus returns to whichever button will save, chosen by btnNew's caption: "&Save" means a
        ' new receipt is being entered, and anything else means an edit.
        If btnNew.Text = "&Save" Then btnNew.Focus() Else btnModify.Focus()
    End Sub

End Class
