' Turns purchase invoices in ComTitle into journal entries, renumbers purchases together with the
' rows that refer to them, checks the item grid, and opens related forms filled from the current
' invoice. Every database routine here uses the shared connection objConn. Each routine opens it
' just before executing and closes it afterwards, so calling one while that connection is already
' open fails. The journal builder reads only ComTitle totals and writes JnvTitle and JnvDetails.
' The save-all handler calls the per-invoice save once for each ComTitle row, in year then number
' order. Other handlers copy the invoice number, year, supplier, currency or date from this form's
' controls into another form before showing it.
Option Strict Off
Option Explicit On

Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    Public Sub SaveInvAsJournalOld(ByVal pParaJnvTypeNo As Integer, ByVal pParaInvNo As Integer, ByVal pParaInvYear As Integer, ByVal pParaDebitAccId As Integer, ByVal pParaCreditAccId As Integer, ByVal pParaTaxAccId As Integer, Optional ByVal pDeleteJnv As Boolean = False)
        'Insert/Update Journal title
        Dim objCom As New SqlCommand
        ' JnvRef is built by joining the text '2', the journal type, the last two digits of
        ' ComYear and ComNo, then converting to bigint. For example, type 6, a year ending in 24
        ' and number 15 give 262415. The same expression is repeated in the title insert and in
        ' each detail branch, so all copies must be changed together.
        With objCom
            ' The detail CTE yields a debit line for ComTotal on @DebitAccId, a tax line for
            ' ComTotalVat on @TaxAccId, and a credit line for their sum on @CreditAccId. A
            ' negative amount swaps TypeNo 1 and 2, and x-(x*2) makes the amount positive:
            ' ComTotal -100 becomes TypeNo 2 with Amount 100. Zero amounts are dropped. Id numbers
            ' the remaining lines with the TypeNo 1 lines first.
            .Connection = objConn
            'INSERT MASTER into JOURNAL
            .CommandText = "DECLARE @JnvRef bigint " & _
                            "DECLARE @JnvType int  SET @JnvType = " & pParaJnvTypeNo & " " & _
                            "  " & _
                            "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " " & _
                            "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                            "BEGIN " & _
                            "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                            "END; " & _
                            " " & _
                            IIf(Not pDeleteJnv, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                            "SELECT ComNo AS JnvNo, ComYear AS JnvYear, MONTH(ComDate) AS JnvMonth, ComDate AS JnvDate, @JnvType AS JnvType, ComRef AS JnvReference, " & _
                            "       NULL AS JnvRemark, ComCurrency AS JnvCurrNo, ComLowRate AS JnvRate, 1 AS Posted, " & _
                            "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "FROM ComTitle " & _
                            "WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " " & _
                            "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                            "BEGIN " & _
                            "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                            "END; " & _
                            " " & _
                            "WITH vDetails AS ( " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @DebitAccId AS AccId, (CASE WHEN ComTotal < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN ComTotal < 0 THEN (ComTotal-(ComTotal*2)) ELSE ComTotal END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " UNION ALL " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @TaxAccId AS AccId, (CASE WHEN ComTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN ComTotalVat < 0 THEN (ComTotalVat-(ComTotalVat*2)) ELSE ComTotalVat END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " UNION ALL " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @CreditAccId AS AccId, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN ((ComTotal+ComTotalVat)-((ComTotal+ComTotalVat)*2)) ELSE (ComTotal+ComTotalVat) END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                            " " & _
                            IIf(Not pDeleteJnv, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef) ", " ") & _
                            "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef FROM vDetails WHERE Amount <> 0 "

            ' Invoice keys and account ids are sent as parameters, while the journal type number
            ' is concatenated into the SQL text as an integer.
            With .Parameters
                .AddWithValue("@ComNo", pParaInvNo)
                .AddWithValue("@ComYear", pParaInvYear)
                .AddWithValue("@DebitAccId", pParaDebitAccId)
                .AddWithValue("@CreditAccId", pParaCreditAccId)
                .AddWithValue("@TaxAccId", pParaTaxAccId)
            End With

            ' The whole batch runs without a transaction. A SqlException is shown in a message
            ' box, and the connection is then closed.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, renumbers every purchase by rewriting its invoice number and year
    ''' in ComTitle and in each table matched to it. Expense rows are matched only when InvTypeNo is
    ''' 2 and payment rows only when InvType is 'PR'. Journal rows are matched only when their
    ''' JnvRef text starts with 206, and their JnvRef is rebuilt from 206, the new year's last two
    ''' digits and the new number.
    ''' </summary>
    Private Sub RenumberingExpNoYear()
        If MessageBox.Show("Are you sure you want to Renumbering Purchases?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim objCom As New SqlCommand
            With objCom
                .Connection = objConn
                ' Each invoice is renumbered 1, 2, 3… within the year of its ComDate, in date
                ' order. Invoices sharing a date keep their old year and number order. Every child
                ' table is joined on the old ComNo/ComYear, so ComTitle must be updated last;
                ' moving it earlier breaks the links.
                .CommandText = "UPDATE ComDetails SET ComNo = b.NewNo, ComYear = b.NewYear " & _
                                "FROM ComDetails a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear; " & _
                                " " & _
                                "UPDATE ExpDetails SET ExpNo = b.NewNo, ExpYear = b.NewYear " & _
                                "FROM ExpDetails a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.ExpNo = b.ComNo AND a.ExpYear = b.ComYear WHERE a.InvTypeNo = 2; " & _
                                " " & _
                                "UPDATE PayDetails SET InvNo = b.NewNo, InvYear = b.NewYear " & _
                                "FROM PayDetails a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.InvNo = b.ComNo AND a.InvYear = b.ComYear WHERE InvType = 'PR'; " & _
                                " " & _
                                "UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '206'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                                "FROM JnvTitle a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.JnvNo = b.ComNo AND a.JnvYear = b.ComYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '206'; " & _
                                " " & _
                                "UPDATE JnvDetails SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '206'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                                "FROM JnvDetails a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.JnvNo = b.ComNo AND a.JnvYear = b.ComYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '206'; " & _
                                " " & _
                                "UPDATE ComTitle SET ComNo = b.NewNo, ComYear = b.NewYear " & _
                                "FROM ComTitle a " & _
                                "INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(ComDate) ORDER BY ComDate, ComYear, ComNo) AS NewNo, YEAR(ComDate) AS NewYear, ComNo, ComYear FROM ComTitle) b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear; "
                ' Example: invoice 7 dated earlier and invoice 3 dated later in the same year
                ' become 1 and 2. An invoice whose ComYear differs from the year of its ComDate
                ' moves into the ComDate year. Every statement computes the same numbering because
                ' ComTitle is unchanged until the last statement.
                objConn.Open()
                ' All six UPDATEs run in one transaction, so either every table is renumbered or,
                ' after a SqlException, none is.
                Dim SQLTrans As SqlTransaction = objConn.BeginTransaction()
                .Transaction = SQLTrans
                Try
                    .ExecuteNonQuery()
                    SQLTrans.Commit()
                    MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
                Catch ex As SqlException
                    ' Rollback is attempted only while the transaction still has a connection;
                    ' once the transaction has been completed, its Connection property is Nothing.
                    If SQLTrans.Connection IsNot Nothing Then SQLTrans.Rollback()
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
                ' The form is closed whether the renumbering committed or was rolled back.
                Me.Close()
            End With
        End If
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingExpNoYear()
    End Sub

    Private Sub btnPayTerms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayTerms.Click
        ' Copies the current invoice's number, year, total, currency and date into PayTerms, with
        ' InvTypeNo set to 1, before showing it modally.
        PayTerms.InvNo = txtComNo.Text
        PayTerms.InvYear = txtComYear.Text
        PayTerms.InvTypeNo = 1
        PayTerms.InvAmount = txtTotalTTC.Text
        PayTerms.InvCurrNo = cboComCurrency.SelectedValue
        PayTerms.InvDate = txtComDate.Value.Date
        PayTerms.ShowDialog(Me)
        PayTerms.Dispose()
    End Sub


    Private Sub txtRoundValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundValue.Leave
        Try
            ' Rewrites the text as a decimal when focus leaves. Empty or unparsable text is
            ' replaced with 0, so the box holds a numeric value afterwards.
            txtRoundValue.Text = CDec(txtRoundValue.Text)
        Catch ex As Exception
            txtRoundValue.Text = 0
        End Try
    End Sub

    Private Sub btnSaveAsJournal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveAsJournal.Click
        ' Saves only the invoice shown on the form, passing False in the same way the save-all
        ' loop does.
        SaveInvAsJournal(txtComNo.Text, txtComYear.Text, False)
    End Sub

    ''' <summary>
    ''' Rebuilds journals for every invoice in ComTitle, one call per row, ordered by year then
    ''' number.
    ''' </summary>
    Private Sub btnSaveAllAsJournal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAllAsJournal.Click
        Dim daCom As New SqlDataAdapter
        Dim dtCom As New DataTable
        Dim i As Integer
        With daCom
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ComNo, ComYear FROM ComTitle ORDER BY ComYear, ComNo"
            End With
            Try
                .Fill(dtCom)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With 'daCom
        ' If the query failed, the table stays empty, the loop does nothing, and "Done" is still
        ' shown.
        For i = 0 To dtCom.Rows.Count - 1
            SaveInvAsJournal(dtCom.Rows(i).Item("ComNo"), dtCom.Rows(i).Item("ComYear"), False)
        Next
        MsgBox("Done")
    End Sub


    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' The Remarks form receives the supplier number and this purchase's number and year,
            ' tagged with the supplier and purchase type constants.
            .intSelectTypeNo = pConstSupplier
            .intSelectNo = txtSupNoHiden.Text
            .intInvTypeNo = pConstPurchase
            .intInvNo = txtComNo.Text
            .intInvYear = txtComYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        With Returns
            ' Proceeds only when the Returns form's New and Modify buttons still carry their
            ' default captions; otherwise the click does nothing.
            If .btnNew.Text = "&New" And .btnModify.Text = "&Modify" Then
                ReturnItems.pIntComNo = txtComNo.Text
                ReturnItems.pIntComYear = txtComYear.Text
                ReturnItems.ShowDialog(Me)
                ReturnItems.Dispose()
                ' The Returns form is opened only when pFormName is "OpenNewReturn" after the item
                ' dialog closes. Its fields are assigned before it is shown and before its New
                ' button is clicked.
                If pFormName = "OpenNewReturn" Then
                    .intSupNo = txtSupNoHiden.Text
                    .strSupName = txtSupName.Text
                    .intComNo = CInt(txtComNo.Text)
                    .intComYear = CInt(txtComYear.Text)
                    .strComRef = txtReference.Text
                    .intCurrNo = cboComCurrency.SelectedValue
                    .MdiParent = MainMenu
                    .Show()
                    .Select()
                    .btnNew.PerformClick()
                End If
            End If
        End With
    End Sub

#Region " Validating "

    ''' <summary>
    ''' Returns True when an error is set on the grid, meaning a row with a Description has an empty
    ''' Note (batch number) or Expiry cell. Empty cells are painted orange and filled ones white.
    ''' When both are missing, the batch message is shown instead of the expiry one. blnRemoveAll
    ''' clears the grid's error text afterwards but does not change the returned value.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim dvCell As DataGridViewCell, dvStockCell As DataGridViewCell
        Dim i As Integer
        Dim g As DataGridView
        Dim blnBatchNoEmpty, blnExpiryEmpty As Boolean

        Dim blnErrProv As Boolean = False

        ' Batch and expiry checks run only when pBelbeNor is set. Otherwise the function returns
        ' False and leaves the error icon unchanged.
        If pBelbeNor Then

            g = grdItemDetails
            g.ClearSelection()

            blnBatchNoEmpty = False
            blnExpiryEmpty = False

            For i = 0 To g.RowCount - 1
                ' Rows with an empty Description are skipped and keep their current cell colours.
                If g.Rows(i).Cells("Description").Value <> "" Then
                    ' Check Batch No.
                    dvCell = g.Rows(i).Cells("Note")

                    If g.Rows(i).Cells("Note").Value.ToString = "" Then
                        blnBatchNoEmpty = True
                        dvCell.Style.BackColor = Color.Orange
                    Else
                        dvCell.Style.BackColor = Color.White
                    End If
                    ' Check Expiry
                    dvStockCell = g.Rows(i).Cells("Expiry")

                    If g.Rows(i).Cells("Expiry").Value.ToString = "" Then
                        blnExpiryEmpty = True
                        dvStockCell.Style.BackColor = Color.Orange
                    Else
                        dvStockCell.Style.BackColor = Color.White
                    End If

                End If
            Next

            If blnBatchNoEmpty Then
                ErrorProvider1.SetIconAlignment(grdItemDetails, ErrorIconAlignment.TopRight)
                ' Negative padding moves the error icon inside the grid's top-right corner.
                ErrorProvider1.SetIconPadding(grdItemDetails, -20)
                ErrorProvider1.SetError(grdItemDetails, "Batch no. is required.")
                blnErrProv = True
            ElseIf blnExpiryEmpty Then
                ErrorProvider1.SetIconAlignment(grdItemDetails, ErrorIconAlignment.TopRight)
                ErrorProvider1.SetIconPadding(grdItemDetails, -20)
                ErrorProvider1.SetError(grdItemDetails, "Expiry is required.")
                blnErrProv = True
            Else
                ErrorProvider1.SetError(grdItemDetails, "")
            End If
        End If

        If blnRemoveAll Then
            ErrorProvider1.SetError(grdItemDetails, "")
        End If

        Return blnErrProv

    End Function

#End Region

    Private Sub grdItemDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdItemDetails.Leave
        ' Commits the cell currently being edited, so its value is already in the grid when code
        ' such as ValidateControls reads the cells.
        grdItemDetails.EndEdit()
    End Sub

    Private Sub btnMissingZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMissingZone.Click
        ' Closing Movements first discards whatever it showed before. It is then reopened as an
        ' MDI child and its filters are set.
        Movements.Close()
        Movements.MdiParent = MainMenu
        Movements.Show()
        Movements.Select()

        With Movements
            .rbtnRequestDate.Checked = True
            ' Both dates are set to the invoice date, so the search covers that single day. The
            ' read-only search text ties it to this purchase's number and year.
            .DateTimePicker1.Value = txtComDate.Value
            .DateTimePicker2.Value = txtComDate.Value
            .txtSearch.Text = "Purchase: " & txtComNo.Text & "/" & txtComYear.Text
            .txtSearch.ReadOnly = True
            .ckBxAllMove.Checked = False
            .ckBxPurchases.Checked = True

            .RBtnMovements.Checked = True
            .RbtnDetails.Checked = True
            .ckBoxWithoutZone.Checked = True

            ' Every filter is set before the click, so the detail view lists this invoice's
            ' purchase movements that have no zone.
            .btnViewDetails.PerformClick()
        End With

    End Sub


End Class
