' Lets the user add, change, delete, browse and cancel journal vouchers, and saves a voucher's
' header and grid lines to the database in one transaction. Each of btnNew, btnModify and btnClose
' uses its Tag as a mode flag: 0 means browsing and 1 means editing. The first click on New or
' Modify unlocks the header controls and the grid, and the second click validates the voucher,
' calls SaveJournal and relocks them only when JournalSaved comes back True. Grid clicks and key
' presses fill detail lines from the chart of accounts, and UpdateGrid is set to False while the
' code writes cells itself.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports MultiLibrary
Partial Public Class Journal
    Inherits System.Windows.Forms.Form

#Region "Save Vouchers"

    ''' <summary>
    ''' Set to False just before the transaction starts and to True only after Commit, so the New
    ''' and Modify handlers stay in edit mode whenever any statement fails.
    ''' </summary>
    Private JournalSaved As Boolean

    ''' <summary>
    ''' pNewJournal picks INSERT of a new header or UPDATE of an existing one, and both paths then
    ''' insert every grid line again inside the same transaction as the header.
    ''' </summary>
    Private Sub SaveJournal(ByVal pNewJournal As Boolean)

        Dim objRequete As New SqlCommand

        With objRequete
            .Connection = AlvetraClass.objConn

            If pNewJournal = True Then
                .CommandText = "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
                                  "VALUES (@JnvNo, @JnvYear, @JnvMonth, @JnvDate, @JnvType, @JnvReference, @JnvRemark, @JnvCurrNo, @JnvRate, @Posted, @JnvRef)"
            Else
                ' On update, all detail lines of the voucher are deleted in the same batch, so the
                ' grid loop below rebuilds them from scratch. COALESCE makes a NULL JnvRef match a
                ' reference of 0. JnvNo and JnvYear appear only in the WHERE clause, so changing
                ' the date to another year keeps the stored year.
                .CommandText = "UPDATE JnvTitle SET JnvMonth = @JnvMonth, JnvDate = @JnvDate, JnvType = @JnvType, JnvReference = @JnvReference, " & _
                                    "    JnvRemark = @JnvRemark, JnvCurrNo = @JnvCurrNo, JnvRate = @JnvRate, Posted = @Posted, JnvRef = @JnvRef " & _
                                    "WHERE JnvNo = @JnvNo AND JnvYear = @JnvYear AND COALESCE(JnvRef,0) = @JnvRef ; " & _
                                " DELETE FROM JnvDetails " & _
                                    "WHERE JnvNo = @JnvNo AND JnvYear = @JnvYear AND COALESCE(JnvRef,0) = @JnvRef ; "
            End If

            With .Parameters
                .AddWithValue("@JnvNo", txtInvNo.Text)
                .AddWithValue("@JnvYear", txtInvYear.Text)
                .AddWithValue("@JnvMonth", nupPeriod.Value)
                .AddWithValue("@JnvDate", txtDate.Value)
                .AddWithValue("@JnvType", cboVoucherType.SelectedValue)
                .AddWithValue("@JnvReference", txtReference.Text)
                .AddWithValue("@JnvRemark", txtRemark.Text)
                ' When no currency is selected the header is stored with currency number 1.
                .AddWithValue("@JnvCurrNo", IIf(cboCurrency.SelectedValue Is Nothing, 1, cboCurrency.SelectedValue))
                ' The rate label must hold a number; otherwise Convert throws before the
                ' connection is opened, so nothing is written.
                .AddWithValue("@JnvRate", Convert.ToDecimal(lblRate.Text))
                ' CheckState is stored as its enum value: Unchecked is 0, Checked is 1 and
                ' Indeterminate is 2.
                .AddWithValue("@Posted", ckPosted.CheckState)
                .AddWithValue("@JnvRef", txtJnvRef.Text)
            End With

            JournalSaved = False
            ' The shared connection is opened here and closed on every exit path below, so it is
            ' closed again whenever this method returns.
            AlvetraClass.objConn.Open()
            Dim objTrans As SqlTransaction = AlvetraClass.objConn.BeginTransaction()
            .Transaction = objTrans

            ' Insert master details : Title
            Try
                ' If the header statement fails, the rollback also undoes the detail DELETE of an
                ' update, so the old lines survive.
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objTrans.Rollback()
                AlvetraClass.objConn.Close()
                Return
            End Try

            Dim k As Integer

            ' Rows whose AccId is 0, such as the trailing blank line, are skipped.
            For k = 0 To grdDetails.RowCount - 1
                If grdDetails.Rows(k).Cells("AccId").Value <> 0 Then
                    ' Insert details data
                    Dim objRequete2 As New SqlClient.SqlCommand
                    With objRequete2
                        .Connection = AlvetraClass.objConn
                        .CommandText = "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
                                        "                VALUES (@JnvNo, @JnvYear, @AccId, @TypeNo, @AccDesc, @Amount, @AmountCurr, @AmountRate, @Id, @JnvRef, @Exchange) "

                        With .Parameters
                            .AddWithValue("@JnvNo", txtInvNo.Text)
                            .AddWithValue("@JnvYear", txtInvYear.Text)
                            .AddWithValue("@AccId", grdDetails.Rows(k).Cells("AccId").Value)
                            .AddWithValue("@TypeNo", grdDetails.Rows(k).Cells("TypeNo").Value)
                            .AddWithValue("@AccDesc", grdDetails.Rows(k).Cells("Description").Value)
                            .AddWithValue("@Amount", grdDetails.Rows(k).Cells("Amount").Value)
                            .AddWithValue("@AmountCurr", grdDetails.Rows(k).Cells("CurrNo").Value)
                            .AddWithValue("@AmountRate", grdDetails.Rows(k).Cells("Rate").Value)
                            .AddWithValue("@Exchange", grdDetails.Rows(k).Cells("Exchange").Value)
                            ' Id is the grid row index, so skipped rows leave gaps: if rows 0, 1
                            ' and 2 have AccId values 5, 0 and 7, the stored Ids are 0 and 2.
                            .AddWithValue("@Id", k)
                            .AddWithValue("@JnvRef", txtJnvRef.Text)
                        End With
                        .Transaction = objTrans

                        ' A failing line is reported and the whole voucher is rolled back.
                        Try
                            ' Insert details data
                            .ExecuteNonQuery()

                        Catch ex As SqlException
                            MsgBox(ex.Message)
                            objTrans.Rollback()
                            AlvetraClass.objConn.Close()
                            Return
                        End Try

                    End With
                End If
            Next

            ' Commit is reached only after the header and every non-blank line were written.
            objTrans.Commit()
            JournalSaved = True
            AlvetraClass.objConn.Close()
        End With

    End Sub

#End Region

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim vNoVoucher As String
        Dim vYear As String
        Dim vRef As String

        ' Tag 0 means the first click, which prepares a blank or copied voucher; Tag 1 means the
        ' second click, which saves it.
        If btnNew.Tag = 0 Then

            btnNew.Tag = 1
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnViewList.Enabled = False
            btnPrint.Enabled = False
            btnExport.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnRecalculate.Visible = True

            btnClose.Text = "&Cancel"
            btnClose.Tag = 1

            nupPeriod.Enabled = True
            cboVoucherType.Enabled = True
            cboCurrency.Enabled = True
            txtReference.ReadOnly = False
            txtDate.Enabled = True
            txtRemark.ReadOnly = False
            ckPosted.Enabled = True

            ' With ckCopyJournal checked, the current voucher's date, header fields and grid lines
            ' are kept as the starting point of the new one.
            If ckCopyJournal.Checked = False Then
                txtDate.Value = Now.Date
            End If

            ' The number shown here is only a preview for the date's year. Only vouchers whose
            ' reference is 0 or NULL count toward the sequence.
            txtInvNo.Text = AlvetraClass.FillInvAutoNbr("JnvTitle", "JnvNo", "JnvYear", txtDate.Value.Year, AlvetraClass.objConn, " AND COALESCE(JnvRef,0) = 0 ")
            txtInvYear.Text = txtDate.Value.Year

            If ckCopyJournal.Checked = False Then
                nupPeriod.Value = Now.Month
                txtReference.Text = ""
                txtRemark.Text = ""
                cboVoucherType.SelectedValue = 1
                cboCurrency.SelectedValue = AlvetraClass.pDTConfig.Rows(0).Item("AccountCurrNo")
                lblRate.Text = AlvetraClass.SelectLastRate(cboCurrency.SelectedValue)

                txtTotCreditLL.Text = "0.00"
                txtTotDebitLL.Text = "0.00"
                txtDifferenceLL.Text = "0.00"

                txtTotCreditUS.Text = "0.00"
                txtTotDebitUS.Text = "0.00"
                txtDifferenceUS.Text = "0.00"

                txtJnvRef.Text = "0"
                txtDiffOfExchDebit.Text = "0.00"
                txtDiffOfExchCredit.Text = "0.00"
                txtDiffOfExchTotal.Text = "0.00"

                ' Clearing the detail table and adding one empty row gives the user a single line
                ' to start typing in.
                DTJnvDetails.Clear()

                AddNewGrdRow()

            End If

            btnRemarks.Visible = False

            grdDetails.ReadOnly = False

            grdDetails.Focus()

        ElseIf btnNew.Tag = 1 Then

            ' A date on or before the lock date is rejected, and the form stays in edit mode.
            If txtDate.Value.Date <= AlvetraClass.pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If ValidateBeforeSave() = False Then
                Exit Sub
            End If

            ' The number is taken again at save time, using the date's year as it is now, so a
            ' changed date or a voucher saved meanwhile by someone else is reflected.
            txtInvNo.Text = AlvetraClass.FillInvAutoNbr("JnvTitle", "JnvNo", "JnvYear", txtDate.Value.Year, AlvetraClass.objConn, " AND COALESCE(JnvRef,0) = 0 ")
            txtInvYear.Text = txtDate.Value.Year
            SaveJournal(True)
            ' If the save failed, the form stays in edit mode so the user can correct the voucher
            ' and click Save again.
            If Not JournalSaved Then Exit Sub

            grdDetails.ReadOnly = True

            btnNew.Tag = 0
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnDelete.Enabled = True
            btnViewList.Enabled = True
            btnPrint.Enabled = True
            btnExport.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
            btnRecalculate.Visible = False
            btnClose.Text = "&Close"
            btnClose.Tag = 0

            nupPeriod.Enabled = False
            cboVoucherType.Enabled = False
            cboCurrency.Enabled = False
            txtReference.ReadOnly = True
            txtDate.Enabled = False
            txtRemark.ReadOnly = True
            ckPosted.Enabled = False

            ' The keys of the saved voucher are read before FillNoYear and ShowPosition run, then
            ' handed to FindJournal.
            vYear = txtInvYear.Text
            vNoVoucher = txtInvNo.Text
            vRef = txtJnvRef.Text

            btnRemarks.Visible = True

            FillNoYear()

            ShowPosition()

            FindJournal(vNoVoucher, vYear, vRef)

        End If

    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Same two-click pattern as btnNew, but it edits the displayed voucher in place and its
        ' number is not regenerated.
        If btnModify.Tag = 0 Then
            btnModify.Tag = 1
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            btnDelete.Enabled = False
            btnViewList.Enabled = False
            btnPrint.Enabled = False
            btnExport.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnRecalculate.Visible = True

            btnClose.Text = "&Cancel"
            btnClose.Tag = 1

            nupPeriod.Enabled = True
            cboVoucherType.Enabled = True
            cboCurrency.Enabled = True
            txtReference.ReadOnly = False
            txtDate.Enabled = True
            txtRemark.ReadOnly = False
            ckPosted.Enabled = True

            btnRemarks.Visible = False

            ' An empty grid gets one blank line so that lines can be entered.
            If grdDetails.RowCount = 0 Then
                AddNewGrdRow()
            End If

            grdDetails.ReadOnly = False

            grdDetails.Focus()

        ElseIf btnModify.Tag = 1 Then

            If txtDate.Value.Date <= AlvetraClass.pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If ValidateBeforeSave() = False Then Exit Sub

            ' An update replaces every detail line of this voucher with the current grid rows.
            SaveJournal(False)
            If Not JournalSaved Then Exit Sub

            grdDetails.ReadOnly = True

            btnModify.Tag = 0
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnNew.Enabled = True
            btnDelete.Enabled = True
            btnViewList.Enabled = True
            btnPrint.Enabled = True
            btnExport.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
            btnRecalculate.Visible = False

            btnClose.Text = "&Close"
            btnClose.Tag = 0

            nupPeriod.Enabled = False
            cboVoucherType.Enabled = False
            cboCurrency.Enabled = False
            txtReference.ReadOnly = True
            txtDate.Enabled = False
            txtRemark.ReadOnly = True
            ckPosted.Enabled = False

            btnRemarks.Visible = True

            ' FillNoYear is not called here because the voucher's number and year are unchanged.
            ShowPosition()

        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you want to delete this Journal Voucher?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' After deletion the form moves to the previous record. Deleting position 3 lands on
            ' 2, and deleting position 0 stays at 0, which then shows the next record.
            Dim vId As Integer = Me.BindingContext(DVNoYear).Position - 1
            If vId < 0 Then vId = 0

            Dim myrequete As New SqlClient.SqlCommand

            With myrequete
                .Connection = AlvetraClass.objConn
                ' Header and lines are deleted in one batch without a transaction, and rows are
                ' matched the same way as in SaveJournal.
                .CommandText = "DELETE FROM JnvTitle WHERE JnvNo = @JnvNo AND JnvYear = @JnvYear AND COALESCE(JnvRef,0) = @JnvRef; " & _
                               "DELETE FROM JnvDetails WHERE JnvNo = @JnvNo AND JnvYear = @JnvYear AND COALESCE(JnvRef,0) = @JnvRef; "
                .Parameters.AddWithValue("@JnvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@JnvYear", txtInvYear.Text)
                .Parameters.AddWithValue("@JnvRef", txtJnvRef.Text)

                Try
                    AlvetraClass.objConn.Open()
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    AlvetraClass.objConn.Close()
                    Exit Sub
                End Try

                AlvetraClass.objConn.Close()
            End With

            If DVNoYear.Count <> 0 Then
                ' The list row at the current position is removed and AcceptChanges commits the
                ' removal in memory, so the navigation list drops it at once.
                DTNoYear.Rows(Me.BindingContext(DVNoYear).Position).Delete()
                DTNoYear.AcceptChanges()
            End If

            ' With no vouchers left, the form closes rather than showing an empty record.
            If DVNoYear.Count = 0 Then
                Me.Close()
                Exit Sub
            Else
                objCurrencyManager.Position = vId
                ShowPosition()
            End If

        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' The four move buttons change the shared currency manager's position, and ShowPosition
        ' then shows the voucher at that position.
        objCurrencyManager.Position -= 1

        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1

        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0

        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' On an empty list this sets the position to -1.
        objCurrencyManager.Position = objCurrencyManager.Count - 1

        ShowPosition()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Tag 1 means New or Modify is in progress, so Close acts as Cancel and restores the
        ' browsing state of both edit buttons.
        If btnClose.Tag = 1 Then  'if we are in save mode

            If MessageBox.Show("Are you sure you want to cancel all changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' If vouchers exist, the form returns to browse mode and ShowPosition redisplays
                ' the current record. If none exist, there is nothing to go back to, so the form
                ' closes.
                If DTNoYear.Rows.Count <> 0 Then
                    btnClose.Tag = 0
                    btnClose.Text = "&Close"
                    btnDelete.Enabled = True
                    btnViewList.Enabled = True
                    btnPrint.Enabled = True
                    btnMoveFirst.Enabled = True
                    btnMoveLast.Enabled = True
                    btnMoveNext.Enabled = True
                    btnMovePrevious.Enabled = True
                    btnRecalculate.Visible = False
                    btnExport.Enabled = True
                    nupPeriod.Enabled = False
                    cboVoucherType.Enabled = False
                    cboCurrency.Enabled = False
                    txtReference.ReadOnly = True
                    txtDate.Enabled = False
                    txtRemark.ReadOnly = True
                    ckPosted.Enabled = False
                    btnRemarks.Visible = True

                    With btnNew
                        .Enabled = True
                        .Image = My.Resources.NewFile
                        .Text = "&New"
                        .Tag = 0
                    End With

                    With btnModify
                        .Enabled = True
                        .Image = My.Resources.Modif
                        .Text = "&Modify"
                        .Tag = 0
                    End With

                    ShowPosition()

                Else
                    ' The form's item in the main menu's status strip is removed before closing.
                    MainMenu.StatusStrip1.Items.Remove(MainMenu.MVoucher)
                    Me.Close()
                End If

            End If

        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MVoucher)
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        ' In browse mode the rate shown stays as it was; only during editing does a currency
        ' change fetch the latest rate and recompute totals.
        If (btnNew.Tag = 1) Or (btnModify.Tag = 1) Then
            lblRate.Text = AlvetraClass.SelectLastRate(cboCurrency.SelectedValue)
            lblCurr2.Text = cboCurrency.Text
            CalculateTotals()
        End If
    End Sub

#Region "Grid Methods"
    ''' <summary>
    ''' Looks up one account and its currency. With pRetrieveValues True it only refreshes the
    ''' account text of the current row; otherwise it fills a new line that balances the voucher. An
    ''' empty pAccId clears the row's account text.
    ''' </summary>
    Private Sub SelectAndInsertValuesFromChartAcc(ByVal pAccId As String, Optional ByVal pRetrieveValues As Boolean = False)
        If pAccId <> "" Then
            With DAAcc
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = AlvetraClass.objConn
                    ' An account whose currency has no rate gets a rate of 1.
                    .CommandText = "SELECT a.AccId, LTRIM(a.AccNo) + ' : ' + LTRIM(a.AccName) AS 'Account No', c.CurrSymb AS 'Currency', c.CurrNo, COALESCE(c.CurrRate, 1) AS Rate " & _
                                   "FROM   ChartAcc a INNER JOIN Currencys c ON a.AccCurrNo = c.CurrNo " & _
                                   "WHERE  a.AccId = @AccId "
                    .Parameters.AddWithValue("@AccId", pAccId)
                End With
                ' DTAcc is emptied first, so a failed query leaves it with no rows and the current
                ' row is left unchanged.
                DTAcc.Clear()
                Try
                    .Fill(DTAcc)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With

            With grdDetails
                If DTAcc.Rows.Count <> 0 Then
                    ' UpdateGrid is False while cells are written by code, so grdDetails_CellClick
                    ' ignores clicks until it is reset.
                    UpdateGrid = False
                    .Focus()

                    If pRetrieveValues = True Then
                        .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")

                    Else
                        .CurrentRow.Cells("AccId").Value = DTAcc.Rows(0).Item("AccId")
                        .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")
                        .CurrentRow.Cells("Description").Value = ""
                        ' The line takes the header's rate and currency, not the rate returned by
                        ' the account query.
                        .CurrentRow.Cells("Rate").Value = Convert.ToDecimal(lblRate.Text)
                        .CurrentRow.Cells("Id").Value = 1
                        .CurrentRow.Cells("CurrNo").Value = cboCurrency.SelectedValue

                        Dim vDiff As Decimal = 0

                        ' Text in the difference box that is not a number is treated as 0.
                        Try
                            vDiff = Convert.ToDecimal(txtDifferenceLL.Text)
                        Catch ex As Exception
                            vDiff = 0
                        End Try

                        ' A negative difference becomes a credit line for its absolute value: -250
                        ' - (-250 * 2) = 250, with TypeNo 2. A zero or positive difference becomes
                        ' a debit line.
                        If vDiff < 0 Then
                            vDiff = vDiff - (vDiff * 2) 'Make Positive
                            .CurrentRow.Cells("TypeNo").Value = 2 'Credit
                        Else
                            .CurrentRow.Cells("TypeNo").Value = 1 'Debit
                        End If

                        ' For currency 1 the difference goes into Amount and Exchange is Amount /
                        ' Rate. For example, 1500 at rate 1500 gives Exchange 1. For any other
                        ' currency the difference goes into Exchange and Amount is Exchange /
                        ' Rate.
                        If .CurrentRow.Cells("CurrNo").Value = 1 Then ' Lebanese Currency
                            .CurrentRow.Cells("Amount").Value = vDiff
                            .CurrentRow.Cells("Exchange").Value = .CurrentRow.Cells("Amount").Value / .CurrentRow.Cells("Rate").Value
                        Else
                            .CurrentRow.Cells("Exchange").Value = vDiff
                            .CurrentRow.Cells("Amount").Value = .CurrentRow.Cells("Exchange").Value / .CurrentRow.Cells("Rate").Value
                        End If

                    End If

                    UpdateGrid = True

                End If
            End With

            grdDetails.CurrentRow.Cells("Amount").Selected = True

        Else
            UpdateGrid = False
            grdDetails.CurrentRow.Cells("Account No").Value = ""
            UpdateGrid = True

        End If

        ' Totals are recomputed on every path, including a failed lookup and a cleared account.
        CalculateTotals()
    End Sub

    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown

        ' Keys are handled only while New or Modify is in progress.
        If btnNew.Tag = 1 Or btnModify.Tag = 1 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                With grdDetails
                    If .RowCount = 0 Then Exit Sub
                    If .CurrentRow.Index = .RowCount - 1 Then
                        ' A new line is added only from the last row, and only when that row has
                        ' an account. A Nothing cell value compares equal to "" here, so blank
                        ' lines never pile up.
                        If Not .CurrentRow.Cells("Account No").Value = "" Then
                            AddNewGrdRow()
                        End If
                    End If
                End With

            ElseIf e.KeyCode = Keys.Delete Then
                If MessageBox.Show("Are you sure you want to delete this row?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    ' Answering No marks the key as handled, which stops the grid from deleting
                    ' the row.
                    e.Handled = True
                End If

            End If

        End If

    End Sub

    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                                                                          Handles grdDetails.CellClick
        If btnNew.Tag = 1 Or btnModify.Tag = 1 Then
            ' Clicks are ignored while SelectAndInsertValuesFromChartAcc is writing cells.
            If UpdateGrid = False Then Exit Sub
            With grdDetails
                If .RowCount = 0 Or e.RowIndex < 0 Then Exit Sub

                If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnAccount" Then 'We clicked the button to search for account
                    ' The account list is modal and is disposed after it closes. The chosen
                    ' account comes back through AlvetraClass.pStrCode, and an empty value means
                    ' nothing was chosen.
                    With ChartOfAccList
                        .grd.Focus()
                        .ShowDialog(Me)
                        .Dispose()
                    End With

                    If AlvetraClass.pStrCode <> "" Then
                        SelectAndInsertValuesFromChartAcc(AlvetraClass.pStrCode)
                    End If

                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Then  'We clicked the button to delete this line
                    ' The grid's uncommitted new row cannot be removed; after any removal, an
                    ' empty grid gets a fresh blank line so one editable row remains.
                    If Not .CurrentRow.IsNewRow Then
                        RemoveRowInGrd(.CurrentRow)
                    End If
                    If .RowCount = 0 Then
                        AddNewGrdRow()
                    End If

                    ' AcceptChanges commits the removal in the detail table before the totals are
                    ' recomputed.
                    DTJnvDetails.AcceptChanges()
                    CalculateTotals()
                End If

            End With
        End If

    End Sub

    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                                                                  Handles grdDetails.CellDoubleClick
        ' The wait cursor covers the whole handler and is reset at the end whether or not a
        ' statement opens.
        AlvetraClass.setMyCursor(Me, True)

        ' A statement opens only in browse mode, so double-clicks during editing do nothing.
        If (btnNew.Tag = 0) And (btnModify.Tag = 0) Then
            With grdDetails
                If .RowCount <> 0 AndAlso .CurrentRow.Cells("Account No").Value.ToString <> "" Then

                    ' Any open statement form is closed first, so the new account's details
                    ' replace it. The label gets the account text with a "*" prefix, and the map
                    ' box gets the row's SubAccMap value.
                    AccStatement.Close()
                    AlvetraClass.pFormName = "AccStatement"
                    AccStatement.lblAccountName.Text = "*" & grdDetails.CurrentRow.Cells("Account No").Value
                    AccStatement.txtAccMap.Text = grdDetails.CurrentRow.Cells("SubAccMap").Value

                    AccStatement.MdiParent = MainMenu
                    AccStatement.Show()

                End If
            End With
        End If

        AlvetraClass.setMyCursor(Me, False)

    End Sub

#End Region

End Class
