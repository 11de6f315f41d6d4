' Builds the settlement rows of a payment on the Payments form and writes the saved payment to the
' journal tables. The settlement buttons read the amount, currency and rate boxes and add one row
' to DTPayPayment through PaySettlAddRow, then refill the amount box from RestAmountToPay. Check
' and account settlements go through the Cheque dialog instead. SaveInvAsJournal rebuilds one
' journal entry from PayTitle and PaySettl under a key of "208" plus the two-digit year plus
' PayNo. lblTitle_MouseDoubleClick uses the same key to find that entry, and RenumberingExpNoYear
' rewrites it. Every database call opens AlvetraClass.objConn around one command and closes it
' afterwards.
Imports MultiLibrary

Partial Public Class Payments
    Inherits System.Windows.Forms.Form

#Region " Cash To Pay Procedures "

    ''' <summary>
    ''' Columns are set by position 0 to 14, so this order must match DTPayPayment. Amount is stored
    ''' as "n2" text, e.g. 1234.5 becomes "1,234.50" under a culture with comma grouping; the rate
    ''' keeps its decimals (up to six).
    ''' </summary>
    Public Sub PaySettlAddRow(ByVal sType As String, ByVal sTypeNo As Integer, ByVal sAmount As Decimal, _
                              ByVal sCurrSymb As String, ByVal sCurrNo As Integer, ByVal sRate As Decimal, _
                              ByVal sCheckId As Integer, ByVal sCardNo As Integer, ByVal sFromCash As Integer, _
                              ByVal sCheckNo As String, ByVal sCheckDate As Date, ByVal sToOrder As String, _
                              ByVal sBankNo As Integer, ByVal sAccNo As Integer, ByVal sPartNo As Integer)

        Dim trow As DataRow = DTPayPayment.NewRow
        trow.Item(0) = sType
        trow.Item(1) = sTypeNo
        trow.Item(2) = sAmount.ToString("n2")           '  number format "n" with 2 digits after the decimal point
        trow.Item(3) = sCurrSymb
        trow.Item(4) = sCurrNo
        trow.Item(5) = sRate.ToString("#,##0.00####")
        trow.Item(6) = sCheckId
        trow.Item(7) = sCardNo
        trow.Item(8) = sFromCash
        trow.Item(9) = sCheckNo
        ' Callers pass Nothing here, which Visual Basic turns into the default Date (midnight,
        ' 1/1/0001), so the column holds that value rather than DBNull.
        trow.Item(10) = sCheckDate
        trow.Item(11) = sToOrder
        trow.Item(12) = sBankNo
        trow.Item(13) = sAccNo
        trow.Item(14) = sPartNo

        DTPayPayment.Rows.Add(trow)

    End Sub

    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click

        ' The text is converted to a number for this comparison, so "0.00" from txtAmount_Leave's
        ' fallback also stops the handler before any row is added.
        If txtAmount.Text = 0 Then Exit Sub
        ' PartNo 1 with the name "Owner" is the default. SaveInvAsJournal later looks for the
        ' ChartAcc row whose AccRef is "6" plus PartNo, which is "61" in this case.
        PartNo = 1
        PartName = "Owner"
        Dim intIsPetty As Integer = 0
        ' The character at offset 88 of pCurrentConfig picks the branch. "1" asks the user for a
        ' partner from SuppliersList. Anything else only offers the petty cash option.
        If AlvetraClass.pCurrentConfig.Substring(88, 1) = 1 Then
            AlvetraClass.pFormName = "tbPartners"
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()
            ' SuppliersList hands its selection back through AlvetraClass.pStrCode and pStrName.
            ' An empty code means nothing was picked, and the handler exits without adding a row.
            If Not AlvetraClass.pStrCode = "" Then
                PartNo = AlvetraClass.pStrCode
                PartName = AlvetraClass.pStrName
            Else
                Exit Sub
            End If
        Else
            ' Answering No keeps the Owner defaults and intIsPetty 0. Answering Yes stores
            ' FromCash 1 and PartNo 0, and SaveInvAsJournal then maps the row to the SettlType
            ' account (AccIdPay) instead of a partner account.
            If MsgBox("Would you like to pay directly from petty cash?", MsgBoxStyle.YesNo, "Payment") = MsgBoxResult.Yes Then
                intIsPetty = 1
                PartNo = 0
                PartName = "Petty Cash"
            End If

        End If
        ' The text boxes and the "0" strings reach the Decimal and Integer parameters through
        ' implicit conversion. Type number 1 is what SaveInvAsJournal tests to choose a partner or
        ' petty-cash account.
        PaySettlAddRow("Cash from " & PartName, 1, txtAmount.Text, cboAmountCurr.Text, cboAmountCurr.SelectedValue, _
              txtAmountRate.Text, "0", "0", intIsPetty, Nothing, Nothing, Nothing, 0, 0, PartNo)
        ' This is read only after the row has been added, so the box is refilled from
        ' RestAmountToPay once DTPayPayment holds the new settlement.
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
    End Sub
    Private Sub btnDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndiscount.Click
        If txtAmount.Text = 0 Then Exit Sub
        ' Type 4 carries no partner (PartNo 0). In SaveInvAsJournal it falls into the ELSE branch,
        ' which uses the SettlType account.
        PaySettlAddRow("Discount", 4, txtAmount.Text, cboAmountCurr.Text, cboAmountCurr.SelectedValue, _
            txtAmountRate.Text, "0", "0", "0", Nothing, Nothing, Nothing, 0, 0, 0)
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
    End Sub

    Private Sub btnUnpaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnpaid.Click
        If txtAmount.Text = 0 Then Exit Sub
        ' Type 11 follows the same path as a discount: no partner, and the journal line takes the
        ' SettlType account.
        PaySettlAddRow("Unpaid", 11, txtAmount.Text, cboAmountCurr.Text, cboAmountCurr.SelectedValue, _
            txtAmountRate.Text, "0", "0", "0", Nothing, Nothing, Nothing, 0, 0, 0)
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
    End Sub
    Private Sub btnAccnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccnt.Click
        If txtAmount.Text = 0 Then Exit Sub
        ' This handler differs from btnCheck_Click only in the pFormName value set before Cheque
        ' opens. Cheque gets pCheckId 0 together with the current amount, currency and rate.
        AlvetraClass.pFormName = "PayAccount"
        With Cheque
            .pCheckId = 0
            .pCheckAmount = txtAmount.Text
            .pCheckCurrNo = cboAmountCurr.SelectedValue
            .pCheckRate = txtAmountRate.Text
            .ShowDialog(Me)
            .Dispose()
            ' The amount box is refilled after the modal dialog closes, so it reflects whatever
            ' the dialog did.
            txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
        End With
    End Sub
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If txtAmount.Text = 0 Then Exit Sub
        ' "Payment" is the pFormName value for a check. For an account transfer btnAccnt_Click
        ' sets "PayAccount" instead.
        AlvetraClass.pFormName = "Payment"
        With Cheque
            .pCheckId = 0
            .pCheckAmount = txtAmount.Text
            .pCheckCurrNo = cboAmountCurr.SelectedValue
            .pCheckRate = txtAmountRate.Text
            .ShowDialog(Me)
            .Dispose()
            txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
        End With
    End Sub

    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try
            ' Invalid text becomes "0.00", which turns every settlement button into a no-op until
            ' a number is entered.
            txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
        Catch ex As Exception
            txtAmount.Text = "0.00"
        End Try
    End Sub
    Private Sub txtAmountRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountRate.Leave
        Try
            ' The format keeps two to six decimals: 3.5 shows as "3.50" and 3.1234567 rounds to
            ' "3.123457". Text that is not a number falls back to a rate of "1.00".
            txtAmountRate.Text = CDec(txtAmountRate.Text).ToString("#,##0.00####")
        Catch ex As Exception
            txtAmountRate.Text = "1.00"
        End Try
        ' A rate change can change RestAmountToPay, so the amount box is refilled even when the
        ' rate text did not parse.
        txtAmount.Text = CDec(RestAmountToPay).ToString("n2")
    End Sub

#End Region

    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        With Journal
            .MdiParent = MainMenu
            .Show()
            ' The third argument rebuilds the journal key the way SaveInvAsJournal does. Year 2024
            ' and payment 15 give "208" & "24" & "15" = "2082415". The year text needs at least
            ' four characters for Substring(2, 2).
            .FindJournal(txtPayNo.Text, txtPayYear.Text, "208" & txtPayYear.Text.Substring(2, 2) & txtPayNo.Text)
            .Select()
        End With

    End Sub

    Private Sub txtCompName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompName.TextChanged
    End Sub
    Private Sub txtCompNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompNo.TextChanged
    End Sub

    Private Sub rBtnAllInv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnAllInv.CheckedChanged
        ' Invoices are reloaded only while New or Modify shows "&Save", which is how the form
        ' marks edit mode.
        If (Me.btnNew.Text = "&Save") Or (Me.btnModify.Text = "&Save") Then FillUnpaidInvoices()
    End Sub

    ''' <summary>
    ''' With pDeleteJnv True, both INSERT clauses become a single space. The existing JnvTitle and
    ''' JnvDetails rows for the key are still deleted, and the two SELECTs only return rows, so the
    ''' entry is removed and not rebuilt.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, _
                                Optional ByVal pDeleteJnv As Boolean = False)
        ' Nothing is written unless the character at offset 88+3 (offset 91) of pCurrentConfig is
        ' "1".
        If AlvetraClass.pCurrentConfig.Substring(91, 1) = 1 Then
            Dim SqlCmd As New SqlClient.SqlCommand
            With SqlCmd
                .Connection = AlvetraClass.objConn
                ' The batch reads the accounts of AccConfig TrsNo 8 and the fallback partner
                ' account of TrsNo 21. With AccDetails set, the debit account becomes the ChartAcc
                ' row whose AccRef is "1" plus SelectNo. The header line turns a negative PayTotal
                ' positive (PayTotal-(PayTotal*2), so -150 becomes 150) and gives it TypeNo 2.
                ' Each grouped PaySettl sum takes the opposite side: TypeNo 1 when negative, 2
                ' otherwise. Types 2 and 3 are left out, and lines with Amount 0 are dropped. Id
                ' numbers the lines by TypeNo, and Exchange is Amount times AmountRate.
                .CommandText = "DECLARE @JnvRef bigint " & _
                               "DECLARE @JnvType int " & _
                               "DECLARE @DebitAccId int " & _
                               "DECLARE @CreditAccId int " & _
                               "DECLARE @AccDetails bit " & _
                               "DECLARE @PartCreditAccId int  " & _
                               "SET @JnvType = 8   " & _
                               "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(PayYear)),3,2)+LTRIM(STR(PayNo))) FROM PayTitle WHERE PayNo = @PayNo AND PayYear = @PayYear " & _
                               "SELECT @DebitAccId = DebitAccId, @CreditAccId = CreditAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 8 " & _
                               "SELECT @PartCreditAccId = CreditAccId FROM AccConfig WHERE TrsNo = 21 " & _
                               "IF @AccDetails = 'TRUE' SELECT @DebitAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SelectNo))) AS AccRef FROM PayTitle WHERE PayNo = @PayNo AND PayYear = @PayYear)  " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               IIf(Not pDeleteJnv, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                               "SELECT PayNo AS JnvNo, PayYear AS JnvYear, MONTH(PayDate) AS JnvMonth, PayDate AS JnvDate, @JnvType AS JnvType, PayRef AS JnvReference, " & _
                               "       NULL AS JnvRemark, PayCurrency AS JnvCurrNo, PayLowRate AS JnvRate, 1 AS Posted, " & _
                               "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(PayYear)),3,2)+LTRIM(STR(PayNo))) AS JnvRef " & _
                               "FROM PayTitle " & _
                               "WHERE PayNo = @PayNo AND PayYear = @PayYear " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               "WITH vDetails AS ( " & _
                               "   SELECT PayNo AS JnvNo, PayYear AS JnvYear, @DebitAccId AS AccId, (CASE WHEN PayTotal < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN PayTotal < 0 THEN (PayTotal-(PayTotal*2)) ELSE PayTotal END) AS Amount, " & _
                               "          PayCurrency AS AmountCurr, PayLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(PayYear)),3,2)+LTRIM(STR(PayNo))) AS JnvRef " & _
                               "   FROM PayTitle " & _
                               "   WHERE PayNo = @PayNo AND PayYear = @PayYear " & _
                               " UNION ALL " & _
                               "   SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, " & _
                               "          (CASE WHEN a.Type = 1 " & _
                               "                THEN (CASE WHEN a.PartNo = 0 " & _
                               "                           THEN COALESCE(c.AccIdPay,0) " & _
                               "			    		    ELSE COALESCE(d.AccId,@PartCreditAccId) " & _
                               "	 			       END) " & _
                               "                WHEN a.Type = 5 " & _
                               "                THEN COALESCE(f.AccId,0) " & _
                               "                ELSE COALESCE(c.AccIdPay,0) " & _
                               "           END) AS AccId, " & _
                               "         (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "		  (CASE WHEN a.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' ELSE c.TypeName END) AS AccDesc, " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.PayYear)),3,2)+LTRIM(STR(a.PayNo))) AS JnvRef " & _
                               "FROM   PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                               "                  INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                  LEFT OUTER JOIN ChartAcc d ON LTRIM(STR(6))+LTRIM(STR(a.PartNo)) = d.AccRef " & _
                               "                  LEFT OUTER JOIN Checks e ON a.CheckId = e.CheckId AND e.CheckId <> 0 AND e.TrsNo IS NULL AND e.TrsYear IS NULL " & _
                               "                  LEFT OUTER JOIN ChartAcc f ON LTRIM(STR(5))+LTRIM(STR(e.BankNo))+LTRIM(STR(e.AccNo)) = f.AccRef " & _
                               "WHERE a.Type NOT IN (2,3) AND a.PayNo = @PayNo AND a.PayYear = @PayYear " & _
                               "GROUP BY d.AccName, a.PayNo, a.PayYear, a.Type, c.AccIdPay, a.CurrNo, a.Rate, c.TypeName, b.SelectNo, b.PayCurrency, d.AccId, f.AccId, a.PartNo, e.CheckId, e.CheckNo) " & _
                               " " & _
                               IIf(Not pDeleteJnv, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") & _
                               "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails " & _
                               "WHERE Amount <> 0 AND AccId IS NOT NULL "
                With .Parameters
                    .AddWithValue("@PayNo", strInvNo)
                    .AddWithValue("@PayYear", strInvYear)
                End With
                ' The connection is opened only for this one command and closed again below,
                ' because AlvetraClass.objConn is shared by the other database calls.
                AlvetraClass.objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch Excpt As SqlClient.SqlException
                    ' A SqlException is shown with the payment number and year and is not
                    ' rethrown. The caller continues as if the journal had been written.
                    MsgBox("Error in Payment " & strInvNo & "/" & strInvYear & ": " & vbCrLf & Excpt.Message)
                End Try
                AlvetraClass.objConn.Close()
            End With
        End If
    End Sub

    Private Sub RenumberingExpNoYear()
        If MessageBox.Show("Are you sure you want to Renumbering Payments?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim SqlCmd As New SqlClient.SqlCommand
            With SqlCmd
                .Connection = AlvetraClass.objConn
                ' XACT_ABORT makes any error roll back the whole transaction. New numbers restart
                ' at 1 for each year of PayDate, ordered by PayDate, then the old PayYear and
                ' PayNo. Payments dated Jan 5, Jan 5 and Feb 2 become 1, 2 and 3, and PayYear
                ' becomes YEAR(PayDate). PayTitle is updated last because every earlier update
                ' maps old keys to new ones through it. Journal rows are touched only when their
                ' JnvRef starts with "208", and their key is rebuilt from the new year and number.
                .CommandText = "SET XACT_ABORT ON; BEGIN TRANSACTION; " & _
                               "UPDATE PayDetails SET PayNo = b.NewNo, PayYear = b.NewYear " & _
                               "FROM PayDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(PayDate) ORDER BY PayDate, PayYear, PayNo) AS NewNo, YEAR(PayDate) AS NewYear, PayNo, PayYear FROM PayTitle) b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear; " & _
                               " " & _
                               "UPDATE PaySettl SET PayNo = b.NewNo, PayYear = b.NewYear " & _
                               "FROM PaySettl a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(PayDate) ORDER BY PayDate, PayYear, PayNo) AS NewNo, YEAR(PayDate) AS NewYear, PayNo, PayYear FROM PayTitle) b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear; " & _
                               " " & _
                               "UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '208'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))), JnvReference = b.PayRef " & _
                               "FROM JnvTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(PayDate) ORDER BY PayDate, PayYear, PayNo) AS NewNo, YEAR(PayDate) AS NewYear, PayNo, PayYear, PayRef FROM PayTitle) b ON a.JnvNo = b.PayNo AND a.JnvYear = b.PayYear " & _
                               "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '208'; " & _
                               " " & _
                               "UPDATE JnvDetails SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '208'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                               "FROM JnvDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(PayDate) ORDER BY PayDate, PayYear, PayNo) AS NewNo, YEAR(PayDate) AS NewYear, PayNo, PayYear FROM PayTitle) b ON a.JnvNo = b.PayNo AND a.JnvYear = b.PayYear " & _
                               "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '208'; " & _
                               " " & _
                               "UPDATE PayTitle SET PayNo = b.NewNo, PayYear = b.NewYear " & _
                               "FROM PayTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(PayDate) ORDER BY PayDate, PayYear, PayNo) AS NewNo, YEAR(PayDate) AS NewYear, PayNo, PayYear FROM PayTitle) b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear; " & _
                               "COMMIT TRANSACTION; "
                AlvetraClass.objConn.Open()
                Try
                    .ExecuteNonQuery()
                    MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
                Catch ErrExcp As SqlClient.SqlException
                    MsgBox(ErrExcp.Message)
                End Try
                AlvetraClass.objConn.Close()
                ' The form closes after success and after a reported SqlException alike, so it
                ' never keeps showing numbers from before the renumbering.
                Me.Close()
            End With
        End If
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingExpNoYear()
    End Sub

    Private Sub rBtnInvoices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnInvoices.CheckedChanged
        ' This only has an effect while grBxDownPayment is visible. Choosing invoices shows the
        ' invoice grids and payment controls and restores the currency and total saved when
        ' invoices were deselected.
        If grBxDownPayment.Visible Then
            If rBtnInvoices.Checked = True Then
                grdDetailsPaid.Visible = False
                grdDetailsUnpaid.Visible = True
                grdDate.Visible = True
                lblPaidInvoices.Visible = True
                lblUnpaidInvoices.Visible = True
                GrBoxUnpaidInv.Visible = True
                nupPayPercent.Visible = True
                lblPercent.Visible = True
                btnPaidAll.Visible = True
                btnPaidNothing.Visible = True
                lblPaidAvg.Visible = True
                txtPaidAvg.Visible = True
                lblPaidAvgLL.Visible = True
                cboPayCurrency.SelectedValue = intDefaultCurrNo

                txtTotal.ReadOnly = True
                ' The total becomes read-only again and goes back to the value kept in
                ' dDefaultTotal.
                txtTotal.Text = CDec(dDefaultTotal).ToString("n2")
            Else
                ' Before the invoice controls are hidden, the current currency and total are kept
                ' in intDefaultCurrNo and dDefaultTotal. The total is then cleared to "0.00" and
                ' made editable for manual entry.
                intDefaultCurrNo = cboPayCurrency.SelectedValue
                grdDetailsPaid.Visible = False
                grdDetailsUnpaid.Visible = False
                grdDate.Visible = False
                lblPaidInvoices.Visible = False
                lblUnpaidInvoices.Visible = False
                GrBoxUnpaidInv.Visible = False
                nupPayPercent.Visible = False
                lblPercent.Visible = False
                btnPaidAll.Visible = False
                btnPaidNothing.Visible = False
                lblPaidAvg.Visible = False
                txtPaidAvg.Visible = False
                lblPaidAvgLL.Visible = False

                txtTotal.ReadOnly = False
                dDefaultTotal = CDec(txtTotal.Text)
                txtTotal.Text = "0.00"


            End If
        End If
    End Sub

    Private Sub txtTotal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.Leave
        ' The total is reformatted only in edit mode and only for a down payment. Text that is not
        ' a number becomes "0.00".
        If (Me.btnNew.Text = "&Save") Or (Me.btnModify.Text = "&Save") Then
            If rBtnDowPayment.Checked Then
                Try
                    txtTotal.Text = CDec(txtTotal.Text).ToString("n2")
                Catch ex As Exception
                    txtTotal.Text = "0.00"
                End Try
            End If
        End If
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' Remarks receives the supplier number and the payment number and year, together with
            ' the type constants pConstSupplier and pConstPayment that identify the record.
            .intSelectTypeNo = pConstSupplier
            .intSelectNo = txtCompNo.Text
            .intInvTypeNo = pConstPayment
            .intInvNo = txtPayNo.Text
            .intInvYear = txtPayYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub
End Class
