Imports System.Data.SqlClient
Imports System.Math
Imports MultiLibrary.AlvetraClass

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the journal for one transfer in a single SQL batch. The batch deletes any journal
    ''' header and lines already stored under the transfer's JnvRef. When pDeleteJnv is False it
    ''' writes them again from TrsTitle. When it is True, each INSERT clause becomes a blank, so the
    ''' SELECTs only return result sets that ExecuteNonQuery discards, and the call just removes the
    ''' journal. Callers pass text boxes, so the text is converted to Integer before the body runs,
    ''' and non-numeric text throws there.
    ''' </summary>
    Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)
        ' Journal posting runs only when the character at index 91 of pCurrentConfig is 1, so the
        ' config string must be at least 92 characters long or Substring throws.
        If pCurrentConfig.Substring(91, 1) <> 1 Then Exit Sub
        '***************Trs***********************
        Dim objCmd As New SqlCommand
        ' The batch picks accounts by direction. TransactionType is 1 when WareNo1 is 1 and 2 when
        ' WareNo2 is 1. Both check WareNo1 first, so a transfer with both set to 1 is type 1. Type
        ' 1 reads the AccConfig rows with TrsNo 23, 24, 4 and 5 as stored. Type 2 reads the same
        ' rows with DebitAccId and CreditAccId swapped. Type 0 leaves every account NULL, so no
        ' title is inserted and the AccId filter drops every detail line.
        With objCmd
            ' objConn is shared with the rest of the form and must be closed on entry, because
            ' SqlConnection.Open throws on an already open connection. Callers therefore run this
            ' method only while their own connection is closed.
            .Connection = objConn
            ' JnvRef is built from the digit 2, the journal type 12, the last two digits of
            ' TrsYear and TrsNo. For TrsNo 57 and TrsYear 2024 that gives "2" + "12" + "24" + "57"
            ' = 2122457. The same expression is repeated in every SELECT below and must stay
            ' identical in each, or the deletes and inserts will not match.
            .CommandText = "DECLARE @JnvRef bigint " &
                                "DECLARE @JnvType int " &
                                "DECLARE @DebitTaxAccId int " &
                                "DECLARE @DebitNoTaxAccId int " &
                                "DECLARE @CreditNoTaxAccId int  " &
                                "DECLARE @CreditTaxAccId int   " &
                                "DECLARE @DebitStockAccIdNoTax int  " &
                                "DECLARE @DebitStockAccIdTax int  " &
                                "DECLARE @CreditStockAccIdNoTax int  " &
                                "DECLARE @CreditStockAccIdTax int  " &
                                "DECLARE @TransactionType int   " &
                                "SET @JnvType = 12  " &
                                "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))), @TransactionType = (CASE WHEN WareNo1 = 1 THEN 1 WHEN WareNo2 = 1 THEN 2 ELSE 0 END) FROM TrsTitle WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear   " &
                                "IF @TransactionType = 1 " &
                                "BEGIN " &
                                "SELECT @DebitNoTaxAccId = DebitAccId, @CreditNoTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 23  SELECT @DebitTaxAccId = DebitAccId, @CreditTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 24 " &
                                "SELECT @DebitStockAccIdNoTax = DebitAccId, @CreditStockAccIdNoTax = CreditAccId FROM AccConfig WHERE TrsNo = 4  SELECT @DebitStockAccIdTax = DebitAccId, @CreditStockAccIdTax = CreditAccId FROM AccConfig WHERE TrsNo = 5 " &
                                "END  " &
                                "IF @TransactionType = 2 " &
                                "BEGIN " &
                                "SELECT @DebitNoTaxAccId = CreditAccId, @CreditNoTaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 23  SELECT @DebitTaxAccId = CreditAccId, @CreditTaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 24 " &
                                "SELECT @DebitStockAccIdNoTax = CreditAccId, @CreditStockAccIdNoTax = DebitAccId FROM AccConfig WHERE TrsNo = 4  SELECT @DebitStockAccIdTax = CreditAccId, @CreditStockAccIdTax = DebitAccId FROM AccConfig WHERE TrsNo = 5 " &
                                "END " &
                                "IF @TransactionType = 0 " &
                                "BEGIN " &
                                "SELECT @DebitNoTaxAccId = NULL " &
                                "SELECT @DebitTaxAccId = NULL " &
                                "SELECT @DebitStockAccIdNoTax = NULL " &
                                "SELECT @DebitStockAccIdTax = NULL " &
                                "SELECT @CreditNoTaxAccId = NULL " &
                                "SELECT @CreditTaxAccId = NULL " &
                                "SELECT @CreditStockAccIdNoTax = NULL " &
                                "SELECT @CreditStockAccIdTax = NULL " &
                                "END; " &
                                " " &
                                "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef)  " &
                                "BEGIN  " &
                                "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef  " &
                                "END;   " &
                                " " &
                                "IF @TransactionType = 1 or @TransactionType = 2 " &
                                "" & IIf(pDeleteJnv = False, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") &
                                "SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, MONTH(TrsDate) AS JnvMonth, TrsDate AS JnvDate, @JnvType AS JnvType, TrsRef AS JnvReference,  " &
                                "       NULL AS JnvRemark, TrsCurrency AS JnvCurrNo, TrsLowRate AS JnvRate, 1 AS Posted,  " &
                                "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "FROM TrsTitle  " &
                                "WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                "  " &
                                "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef)  " &
                                "BEGIN  " &
                                "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef  " &
                                "END; " &
                                " " &
                                "WITH vDetails AS (  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @DebitNoTaxAccId AS AccId, (CASE WHEN (TrsTotal-TrsTotalWithVat) < 0 THEN 2 ELSE 1 END) AS TypeNo,  " &
                                "          '' AS AccDesc, (TrsTotal-TrsTotalWithVat) AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @DebitTaxAccId AS AccId, (CASE WHEN TrsTotal < 0 THEN 2 ELSE 1 END) AS TypeNo,  " &
                                "          '' AS AccDesc, TrsTotalWithVat AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear " &
                                "  UNION ALL   " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @CreditNoTaxAccId AS AccId, (CASE WHEN (TrsTotal-TrsTotalWithVat) < 0 THEN 1 ELSE 2 END) AS TypeNo,  " &
                                "          '' AS AccDesc, (TrsTotal-TrsTotalWithVat) AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @CreditTaxAccId AS AccId, (CASE WHEN TrsTotal < 0 THEN 1 ELSE 2 END) AS TypeNo,  " &
                                "          '' AS AccDesc, TrsTotalWithVat AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear    " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @CreditStockAccIdNoTax AS AccId, (CASE WHEN (TrsTotal-TrsTotalWithVat) < 0 THEN 2 ELSE 1 END) AS TypeNo,  " &
                                "          '' AS AccDesc, (TrsTotal-TrsTotalWithVat) AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @CreditStockAccIdTax AS AccId, (CASE WHEN TrsTotal < 0 THEN 2 ELSE 1 END) AS TypeNo,  " &
                                "          '' AS AccDesc, TrsTotalWithVat AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @DebitStockAccIdNoTax AS AccId, (CASE WHEN (TrsTotal-TrsTotalWithVat) < 0 THEN 1 ELSE 2 END) AS TypeNo,  " &
                                "          '' AS AccDesc, (TrsTotal-TrsTotalWithVat) AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear  " &
                                " UNION ALL  " &
                                "   SELECT TrsNo AS JnvNo, TrsYear AS JnvYear, @DebitStockAccIdTax AS AccId, (CASE WHEN TrsTotal < 0 THEN 1 ELSE 2 END) AS TypeNo,  " &
                                "          '' AS AccDesc, TrsTotalWithVat AS Amount,  " &
                                "          TrsCurrency AS AmountCurr, TrsLowRate AS AmountRate,  " &
                                "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) AS JnvRef  " &
                                "   FROM TrsTitle  " &
                                "   WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear)  " &
                                "  " &
                                "" & IIf(pDeleteJnv = False, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") &
                                "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange  " &
                                "FROM vDetails  " &
                                "WHERE Amount <> 0 AND AccId IS NOT NULL "
            ' The detail CTE builds eight candidate lines, two for each account pair.
            ' (TrsTotal-TrsTotalWithVat) is the untaxed part and TrsTotalWithVat is the taxed
            ' part. For TrsTotal 1000 and TrsTotalWithVat 300, the four untaxed lines carry 700
            ' and the four taxed lines carry 300. For positive totals, each amount gets two TypeNo
            ' 1 lines and two TypeNo 2 lines. A negative total flips every TypeNo. Taxed lines
            ' take their sign from TrsTotal, not from their own amount.
            With .Parameters
                ' AddWithValue with an Integer gives an int parameter. It feeds every WHERE clause
                ' in the batch, so header and detail rows always come from the same TrsTitle row.
                .AddWithValue("@TrsNo", strInvNo)
                ' Lines with Amount 0 are left out. With TrsTotalWithVat 0, only the four untaxed
                ' lines remain. ROW_NUMBER ordered by TypeNo numbers all TypeNo 1 lines before
                ' TypeNo 2 lines. The order within one TypeNo is not fixed. Exchange is Amount
                ' times AmountRate, so 700 at rate 1.5 gives 1050.
                .AddWithValue("@TrsYear", strInvYear)
            End With
            ' The connection is opened outside the Try.
            objConn.Open()
            ' The batch runs in one transaction: without the commit, closing the connection
            ' rolls it back.
            .Transaction = objConn.BeginTransaction()
            ' The deletes and inserts of the batch commit or roll back together.
            Try
                ' The batch returns no rows that are used. With pDeleteJnv True, the bare SELECTs
                ' return rows but they are thrown away.
                .ExecuteNonQuery()
                .Transaction.Commit()
            Catch sqlerr As SqlException
                ' Once SQL Server has already ended the transaction, SqlTransaction.Connection is
                ' Nothing and Rollback would throw. The check avoids that second exception.
                If .Transaction.Connection IsNot Nothing Then .Transaction.Rollback()
                ' Only SqlException is handled here. The message names the transfer by number and
                ' year.
                MsgBox("Error in Tansfer " & strInvNo & "/" & strInvYear & ": " & vbCrLf & sqlerr.Message)
            End Try
            ' Runs after either a commit or a handled rollback, so the connection is closed again
            ' for the caller.
            objConn.Close()
        End With
    End Sub
    ''' <summary>
    ''' Remarks are opened for invoice type 11, keyed by the number and year typed on the form.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' Remarks is used through its default instance. Every key field is set before the dialog
        ' opens.
        With Remarks
            ' The two select fields are reset to 0 on each click, so values left over from an
            ' earlier use are cleared.
            .intSelectTypeNo = 0
            .intSelectNo = 0
            .intInvTypeNo = pConstWarehouseTransfer
            ' The number and year come from the text boxes as typed and are assigned without
            ' checks.
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        ' Shown modally, so this handler waits until the dialog closes.
        Remarks.ShowDialog(Me)
        ' Disposing the default instance makes the next click build a new Remarks form with fresh
        ' state.
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' The result is True when at least one item line is missing a batch number, despite the
    ''' variable's name. It is False otherwise, and always False when pBelbeNor is off.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        ' Starts False, so the function returns False unless the batch check below finds a gap.
        Dim blnNoErrors As Boolean = False
        If pBelbeNor = True Then
            With grdDetails
                Dim rowIndex As Integer
                Dim blnError As Boolean
                ' Selected cells are drawn with the selection colour, which would hide the orange
                ' marking. Clearing the selection lets the marks show.
                .ClearSelection()
                'Check Batch No:
                blnError = False
                ' Every row is visited, so a cell that has been filled in since the last check
                ' turns back to white.
                For rowIndex = 0 To .RowCount - 1
                    Dim cell As DataGridViewCell
                    ' A Nothing description compares equal to "" in VB. Blank rows, including the
                    ' grid's new-row placeholder, are therefore skipped.
                    If .Rows(rowIndex).Cells("Description").Value <> "" Then
                        ' Only rows with a description are checked, and their ProdNote cell is the
                        ' one coloured.
                        cell = .Rows(rowIndex).Cells("ProdNote")
                        ' OrElse checks Nothing before calling ToString, so an empty cell cannot
                        ' throw. A value of spaces only counts as filled.
                        If .Rows(rowIndex).Cells("ProdNote").Value Is Nothing OrElse .Rows(rowIndex).Cells("ProdNote").Value.ToString = "" Then
                            ' The loop keeps going after the first gap, so every missing cell is
                            ' marked, not just the first one.
                            blnError = True
                            cell.Style.BackColor = Color.Orange
                        Else
                            cell.Style.BackColor = Color.White
                        End If
                    End If
                Next
                If blnError = True Then
                    ' The icon is placed at the top right of the grid.
                    ErrorProvider1.SetIconAlignment(grdDetails, ErrorIconAlignment.TopRight)
                    ' The negative padding draws the icon inside the grid's top-right corner
                    ' instead of outside the control.
                    ErrorProvider1.SetIconPadding(grdDetails, -20)
                    ' The text becomes the icon's tooltip and stays until an empty error string
                    ' clears it.
                    ErrorProvider1.SetError(grdDetails, "Batch no. is required.")
                    ' Callers read True as "stop": btnModify_Click exits without saving.
                    blnNoErrors = True
                Else
                    ' Clears an icon left by an earlier failed check.
                    ErrorProvider1.SetError(grdDetails, "")
                End If
            End With
        End If
        ' blnRemoveAll only clears the error icon. The cell colours and the return value still
        ' reflect the check above.
        If blnRemoveAll = True Then
            ' btnClose_Click uses this on Cancel. It clears the icon even when the check above has
            ' just set it.
            ErrorProvider1.SetError(grdDetails, "")
        End If
        ' Returns through the function name. Without the batch check this is still False.
        ValidateControls = blnNoErrors

    End Function
    ''' <summary>
    ''' CompareOrder is used through its default instance. Its three fields are set before the
    ''' dialog opens.
    ''' </summary>
    Private Sub btnCompareWithOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompareWithOrder.Click
        ' The order comparison receives the transfer's number, year and order number straight from
        ' the text boxes.
        With CompareOrder
            .pIntTrsNo = txtInvNo.Text
            .pIntTrsYear = txtInvYear.Text
            ' The order number is passed as displayed. txtOrderNo_Leave has already cleared it to
            ' empty if it was not numeric.
            .pIntOrderNo = txtOrderNo.Text
            .ShowDialog(Me)
            ' The dialog is disposed after it closes, so the next click gets a fresh instance.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Runs each time focus leaves the order box. Outside edit mode the text is left as it is.
    ''' </summary>
    Private Sub txtOrderNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNo.Leave
        ' The order number is normalised only while a new or modified record is being entered,
        ' which is when either button shows "&Save".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' CInt throws on empty text, on non-numeric text and on values too big for Integer.
            ' All of these reach the Catch.
            Try
                ' CInt tidies the entry, so " 0042 " becomes "42". It also rounds to the nearest
                ' even number, so "12.5" becomes "12".
                txtOrderNo.Text = CInt(txtOrderNo.Text)
            Catch ex As Exception
                ' An invalid entry is cleared instead of kept, so later code reads either a whole
                ' number or an empty string.
                txtOrderNo.Text = ""
            End Try
        End If
    End Sub
End Class
