' Runs the grid of expense lines and the payment list on the Expenses form. A line gets its
' account from the chart-of-accounts list, either by button or by typing, and takes the voucher's
' currency and rate; while editing, a CellValueChanged defers the list through BeginInvoke. The
' mode is read from the button captions: "&Save" on btnNew or btnModify means editing, and most
' handlers do nothing otherwise. UpdateGrid is switched off while code writes cells, so that its
' own writes do not re-enter the cell handlers. On save, the voucher's type-1 lines are deleted
' and the non-empty grid rows are inserted again, in one transaction.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class Expenses
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents txtExpNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtExpYear As System.Windows.Forms.TextBox
    Friend WithEvents grdPayment As System.Windows.Forms.DataGridView
    Friend WithEvents lblLL1 As System.Windows.Forms.Label
    Friend WithEvents txtAmountRate As System.Windows.Forms.TextBox
    Friend WithEvents cboAmountCurr As System.Windows.Forms.ComboBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents grdExpDetails As System.Windows.Forms.DataGridView
    Friend WithEvents lblLL2 As System.Windows.Forms.Label

    ''' <summary>
    ''' DTExpPayment takes its rows from ExpSettlAddRow by column position, so its column order is
    ''' fixed by that method.
    ''' </summary>
    Dim DTExpPayment As New DataTable, DTExpDetails As DataTable
    Dim DTNoYear As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    Dim DAExpDetails As New SqlDataAdapter
    ''' <summary>
    ''' DAAcc and DTAcc are reused by each account lookup. DTAcc is cleared before every fill, so
    ''' Rows(0) is always the account just queried.
    ''' </summary>
    Dim DAAcc As New SqlDataAdapter : Dim DTAcc As New DataTable
    ''' <summary>
    ''' Set False around every programmatic cell write, then True again. While it is False,
    ''' CellClick and CellValueChanged skip their work, which stops a fill from reopening the
    ''' account list or recounting totals halfway through.
    ''' </summary>
    Dim UpdateGrid As Boolean = True

    Private Sub txtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged

        If btnNew.Text = "&Save" Then
            ' Only in new-voucher mode are the number and year recomputed from the date's year, so
            ' the pair stays consistent with the date. In modify mode the saved number is kept.
            txtExpNo.Text = FillInvAutoNbr("ExpTitle", "ExpNo", "ExpYear", txtDate.Value.Year, objConn, "")
            txtExpYear.Text = txtDate.Value.Year
        End If

    End Sub

    Private Sub txtReference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReference.KeyDown

        ' Enter moves focus to the next control like Tab does. The other KeyDown handlers here do
        ' the same.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' The three labels show the voucher currency's text next to the fields that are
            ' expressed in it.
            lblLL1.Text = Me.cboCurrency.Text
            lblLL2.Text = Me.cboCurrency.Text
            lblLL3.Text = Me.cboCurrency.Text
            ' The rate is shown at full precision, because later code reads this text back with
            ' CDec.
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue).ToString("#,##0.00####")
            ' Setting cboAmountCurr's value raises its own SelectedValueChanged when the value
            ' differs, which reloads the payment rate and the remaining amount.
            cboAmountCurr.SelectedValue = cboCurrency.SelectedValue

            CalculateTotals()

        End If

    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub cboAmountCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAmountCurr.SelectedValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' The format keeps two to six decimals, so 1507.5 shows as "1,507.50" and 0.0006667 as
            ' "0.0006667".
            txtAmountRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
            ' Switching the payment currency resets the amount field to what remains to be paid,
            ' with two decimals.
            txtAmount.Text = CDec(RestAmountToPay()).ToString("n2")
        End If

    End Sub

    ''' <summary>
    ''' Appends one settlement line to DTExpPayment, in column order, from values supplied by the
    ''' caller.
    ''' </summary>
    Public Sub ExpSettlAddRow(ByVal sType As String, ByVal sTypeNo As Integer, ByVal sAmount As Decimal, ByVal sCurrSymb As String, _
                        ByVal sCurrNo As Integer, ByVal sRate As Decimal, ByVal sCheckId As Integer, ByVal sCardNo As Integer, _
                        ByVal sFromCash As Integer, ByVal sCheckNo As String, ByVal sCheckDate As Date, _
                        ByVal sToOrder As String, ByVal sBankNo As Integer, ByVal sAccNo As Integer, ByVal sPartNo As Integer)

        ' The column positions 0 to 14 must match the order of DTExpPayment's columns. Amounts are
        ' stored as "n2" text, so 1234.5 becomes "1,234.50" with the current culture's separators.
        ' Rates are stored as they are.
        Dim _Row As DataRow = DTExpPayment.NewRow
        _Row(0) = sType
        _Row(1) = sTypeNo
        _Row(2) = sAmount.ToString("n2")
        _Row(3) = sCurrSymb
        _Row(4) = sCurrNo
        _Row(5) = sRate
        _Row(6) = sCheckId
        _Row(7) = sCardNo
        _Row(8) = sFromCash
        _Row(9) = sCheckNo
        _Row(10) = sCheckDate
        _Row(11) = sToOrder
        _Row(12) = sBankNo
        _Row(13) = sAccNo
        _Row(14) = sPartNo

        DTExpPayment.Rows.Add(_Row)

    End Sub

    Private Sub SelectAndInsertValuesFromChartAcc(ByVal pAccId As String, Optional ByVal pRetrieveValues As Boolean = False)

        ' An empty id means no account was chosen, and the else branch clears the typed Account No
        ' text.
        If pAccId <> "" Then
            With DAAcc
                ' A new command each call keeps @AccId from being added twice to a reused
                ' parameter collection.
                .SelectCommand = New SqlCommand

                With .SelectCommand
                    .Connection = AlvetraClass.objConn
                    ' COALESCE gives a rate of 1 to a currency with no rate. The fill below uses
                    ' only AccId and the display text "No : Name", not this query's currency or
                    ' rate.
                    .CommandText = "SELECT a.AccId, " _
                                 & "LTRIM(a.AccNo) + ' : ' + LTRIM(a.AccName) AS 'Account No', " _
                                 & "c.CurrSymb AS 'Currency', c.CurrNo, " _
                                 & "COALESCE(c.CurrRate, 1) AS Rate " _
                                 & "FROM   ChartAcc a INNER JOIN Currencys c ON a.AccCurrNo = c.CurrNo " _
                                 & "WHERE  a.AccId = @AccId "

                    .Parameters.AddWithValue("@AccId", pAccId)
                End With

                DTAcc.Clear()

                Try
                    ' On a SQL error the message is shown and DTAcc stays empty, so no cell is
                    ' written. The Amount cell is still selected below.
                    .Fill(DTAcc)
                Catch sx As SqlException
                    MsgBox(sx.Message)
                End Try

                With Me.grdExpDetails
                    If DTAcc.Rows.Count <> 0 Then
                        ' Cell writes below would fire CellValueChanged; the flag keeps that
                        ' handler out until the line is complete.
                        Me.UpdateGrid = False

                        .Focus()

                        If pRetrieveValues = True Then   'execute it when click an account number from grid (cell)

                            ' pRetrieveValues only restores the account display text, for instance
                            ' after the user typed over it and then cancelled the list. The rest
                            ' of the line is left as it was.
                            .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")

                        Else
                            .CurrentRow.Cells("AccId").Value = DTAcc.Rows(0).Item("AccId")
                            .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")
                            .CurrentRow.Cells("Description").Value = ""
                            ' Every line takes the voucher's currency and rate, not the account's.
                            ' With a rate text of "1,500.00", Rate becomes 1500.
                            .CurrentRow.Cells("Currency").Value = Me.cboCurrency.Text
                            .CurrentRow.Cells("Rate").Value = CDec(Me.txtRate.Text)
                            .CurrentRow.Cells("Id").Value = 1
                            .CurrentRow.Cells("CurrNo").Value = Me.cboCurrency.SelectedValue
                            .CurrentRow.Cells("TypeNo").Value = 1
                            .CurrentRow.Cells("Amount").Value = 0

                            ' Once a line has an account, the voucher currency is locked so that
                            ' all lines share one rate. It is unlocked in CellClick only when
                            ' deleting empties the grid.
                            Me.cboCurrency.Enabled = False

                        End If

                        Me.UpdateGrid = True

                    End If
                End With
            End With

            ' Moves the selection to Amount so the user can type the figure next.
            Me.grdExpDetails.CurrentRow.Cells("Amount").Selected = True
        Else
            With Me.grdExpDetails
                Me.UpdateGrid = False
                .CurrentRow.Cells("Account No").Value = ""
                Me.UpdateGrid = True
            End With
        End If

    End Sub

    Private Sub grdExpDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdExpDetails.KeyDown

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                With Me.grdExpDetails

                    ' A new line is added only from the last row and only if it already has an
                    ' account text. The RowCount check runs first, so CurrentRow exists when it is
                    ' read.
                    If .RowCount <> 0 AndAlso .CurrentRow.Index = .RowCount - 1 AndAlso .CurrentRow.Cells("Account No").Value <> "" Then
                        Me.AddNewGrdExpRow()
                    End If

                End With
            ElseIf e.KeyCode = Keys.Delete Then
                If MsgBox("Are you sure you want to delete this row?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    ' Handled = True stops the grid from deleting the row when the user answers
                    ' No.
                    e.Handled = True
                End If
            End If

        End If

    End Sub

    Private Sub grdExpDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            If Me.UpdateGrid = True Then
                With Me.grdExpDetails
                    If .RowCount <> 0 AndAlso e.RowIndex >= 0 Then

                        ' The column of the current cell decides the action: grdBtnAccount opens
                        ' the account list, grdBtnDelete removes the line.
                        If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnAccount" Then
                            With ChartOfAccList
                                .grd.Focus()

                                .ShowDialog(Me)
                                .Dispose()
                                ' After the dialog closes, a non-empty pStrCode is used as the
                                ' AccId of the chosen account.
                                If AlvetraClass.pStrCode <> "" Then
                                    Me.SelectAndInsertValuesFromChartAcc(AlvetraClass.pStrCode)
                                End If
                            End With

                        ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Then

                            ' The grid's uncommitted new row cannot be removed, so only committed
                            ' rows are passed on.
                            If Not Me.grdExpDetails.CurrentRow.IsNewRow Then
                                RemoveRowInGrd(Me.grdExpDetails.CurrentRow)
                            End If

                            ' An empty grid gets a fresh blank line, and the currency is unlocked
                            ' because no line is bound to it any more.
                            If .RowCount = 0 Then
                                Me.AddNewGrdExpRow()
                                Me.cboCurrency.Enabled = True
                            End If

                            ' Commits the removal in DTExpDetails, so the table holds no pending
                            ' changes afterwards.
                            Me.DTExpDetails.AcceptChanges()

                            Me.CalculateTotals()

                        End If
                    End If
                End With
            End If
        End If

    End Sub

    Private Sub grdExpDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellDoubleClick

    End Sub

    Private Sub grdExpDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If Me.UpdateGrid = True Then

                ' Rows without account text are ignored, so clearing Account No does not reopen
                ' the list or recount.
                If Me.grdExpDetails.CurrentRow.Cells("Account No").Value.ToString <> "" Then

                    With Me.grdExpDetails
                        ' The column is taken from CurrentCell, not from e.ColumnIndex. Edits to
                        ' Amount or Description only reach CalculateTotals below.
                        If .Columns(.CurrentCell.ColumnIndex).Name = "Account No" Then        'account no

                            ' The account list opens once the cell's commit is over: inside it,
                            ' Mono's EndEdit in PickTypedAccount commits the cell again and
                            ' reopens the list, endlessly.
                            Me.BeginInvoke(New MethodInvoker(AddressOf Me.PickTypedAccount))

                        End If
                    End With

                    Me.CalculateTotals()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The account list for the account number typed on the current line; the line is filled
    ''' from the chosen account.
    ''' </summary>
    Private Sub PickTypedAccount()
        With StockList
            Try
                ' The typed text is passed to the list through pStrCode. A null cell makes the
                ' conversion fail and leaves it empty.
                pStrCode = Me.grdExpDetails.CurrentRow.Cells("Account No").Value
            Catch
                pStrCode = ""
            End Try

            With ChartOfAccList
                .grd.Focus()

                .ShowDialog(Me)
                .Dispose()
                ' Commits the cell edit that was still open when the list was shown, before the
                ' line is refilled.
                Me.grdExpDetails.EndEdit()

                If pStrCode <> "" Then
                    Me.SelectAndInsertValuesFromChartAcc(pStrCode)
                Else

                    ' Cancelled on a line with no account: the typed text is cleared. Cancelled on
                    ' a line that had one: its display text is reloaded from the saved AccId.
                    If Me.grdExpDetails.CurrentRow.Cells("AccId").Value = 0 Then
                        Me.UpdateGrid = False
                        Me.grdExpDetails.CurrentRow.Cells("Account No").Value = ""
                        Me.UpdateGrid = True
                    Else
                        Me.SelectAndInsertValuesFromChartAcc(Me.grdExpDetails.CurrentRow.Cells("AccId").Value, True)
                    End If

                End If

            End With

        End With
        ' Recounted after every path, because the line may have changed account or been cleared.
        Me.CalculateTotals()
    End Sub

    Private Sub grdExpDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdExpDetails.RowPrePaint

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            With Me.grdExpDetails.CurrentRow
                ' This uses CurrentRow rather than the row being painted. A line without an
                ' account only lets Account No be edited. Amount and Description open once an
                ' account is set. TypeNo, Currency and Rate stay read-only. Account No is not
                ' read-only as a column: Mono keeps every cell of a read-only column closed,
                ' whatever the cell says.
                If .Cells("AccId").Value = 0 Then
                    ' Only Account No is editable until an account is set. The other cells,
                    ' including Amount and Description, stay locked.
                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = True
                    .Cells("Amount").ReadOnly = True
                    .Cells("Currency").ReadOnly = True
                    .Cells("Rate").ReadOnly = True
                    .Cells("Description").ReadOnly = True
                Else
                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = True
                    .Cells("Amount").ReadOnly = False
                    .Cells("Currency").ReadOnly = True
                    .Cells("Rate").ReadOnly = True
                    .Cells("Description").ReadOnly = False
                End If
            End With
        End If

    End Sub

    Private Sub grdExpDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdExpDetails.DataError

    End Sub

    Private Sub grdExpDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdExpDetails.Leave
        ' Commits a pending cell edit when focus leaves the grid, so the row's values are in place
        ' before a save reads them.
        Me.grdExpDetails.EndEdit()
    End Sub

    Private Sub grdPayment_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPayment.CellDoubleClick

        ' Guards CurrentRow, which is Nothing on an empty grid.
        If Me.grdPayment.RowCount = 0 Then Exit Sub

        ' Cheque rows open the cheque dialog; any other row type is removed by a double-click in
        ' edit mode.
        If Me.grdPayment.CurrentRow.Cells("Type").Value = 5 Then
            '5 = cheque

            If Me.grdPayment.CurrentRow.Cells("TypeName").Value = "Account" Then

                ' Cheques of type "Account" open with pFormName "ExpAccount" and without cheque
                ' number or payee. A failure while copying the values is ignored silently.
                pFormName = "ExpAccount"

                With Cheque
                    ' In browse mode both captions are back to "&New" and "&Modify", and the
                    ' dialog opens read-only: no save or delete, inputs disabled.
                    If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then

                        .btnSave.Visible = False
                        .btnDelete.Visible = False

                        .cboBank.Enabled = False
                        .cboAccount.Enabled = False
                        .cboAmountCurr.Enabled = False
                        .txtCheckDate.Enabled = False
                        .txtCheckNo.Enabled = False
                        .txtClientName.Enabled = False
                        .txtCheckAmount.Enabled = False
                        .txtCheckAmRate.Enabled = False

                    ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

                        .btnDelete.Visible = True

                    End If

                    Try
                        .pBankNo = Me.grdPayment.CurrentRow.Cells("BankNo").Value
                        .pAccNo = Me.grdPayment.CurrentRow.Cells("AccNo").Value
                        .pCheckId = Me.grdPayment.CurrentRow.Cells("CheckId").Value
                        .pCheckAmount = Me.grdPayment.CurrentRow.Cells("Amount").Value
                        .pCheckCurrNo = Me.grdPayment.CurrentRow.Cells("CurrNo").Value
                        .pCheckRate = Me.grdPayment.CurrentRow.Cells("Rate").Value
                        .txtCheckDate.Value = Me.grdPayment.CurrentRow.Cells("CheckDate").Value

                    Catch chx As Exception
                    End Try

                    .ShowDialog(Me)
                    .Dispose()
                End With

            Else
                ' Other cheques open with pFormName "Expenses" and also carry the cheque number
                ' and the payee. Missing values show a warning, but the dialog still opens.
                pFormName = "Expenses"

                With Cheque
                    If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then

                        .btnSave.Visible = False
                        .btnDelete.Visible = False

                        .cboBank.Enabled = False
                        .cboAccount.Enabled = False
                        .cboAmountCurr.Enabled = False
                        .txtCheckDate.Enabled = False
                        .txtCheckNo.Enabled = False
                        .txtClientName.Enabled = False
                        .txtCheckAmount.Enabled = False
                        .txtCheckAmRate.Enabled = False

                    ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

                        .btnDelete.Visible = True

                    End If

                    Try
                        .pBankNo = Me.grdPayment.CurrentRow.Cells("BankNo").Value
                        .pAccNo = Me.grdPayment.CurrentRow.Cells("AccNo").Value
                        .txtCheckNo.Text = Me.grdPayment.CurrentRow.Cells("CheckNo").Value
                        .pCheckId = Me.grdPayment.CurrentRow.Cells("CheckId").Value
                        .pCheckAmount = Me.grdPayment.CurrentRow.Cells("Amount").Value
                        .pCheckCurrNo = Me.grdPayment.CurrentRow.Cells("CurrNo").Value
                        .pCheckRate = Me.grdPayment.CurrentRow.Cells("Rate").Value
                        .txtCheckDate.Value = Me.grdPayment.CurrentRow.Cells("CheckDate").Value
                        .txtClientName.Text = Me.grdPayment.CurrentRow.Cells("ToOrder").Value

                    Catch chx As Exception
                        MsgBox("Cheque info. not found!", vbCritical, "Attention")
                    End Try

                    .ShowDialog(Me)
                    .Dispose()
                End With
            End If

        Else
            If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                RemoveRowInGrd(Me.grdPayment.CurrentRow)
            End If
        End If

        ' Whatever the double-click did, the remaining amount is shown again in edit mode.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Me.txtAmount.Text = CDec(RestAmountToPay()).ToString("n2")
        End If

    End Sub

#Region " save functions "

    Private Function TotalGridExpenses() As Double
        Dim Total As Double = 0
        With Me.grdExpDetails
            For i As Integer = 0 To .RowCount - 1
                ' Each line is converted by its own rate. For example, 100 at 1500 plus 50 at 1
                ' gives 150050.
                Total += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
            Next
        End With
        ' Divides by the voucher rate: 150050 / 1500 = 100.0333... in voucher currency. A rate
        ' text of "0" makes this division fail.
        Total /= CDec(Me.txtRate.Text)
        Return Total
    End Function 'total grid

    ''' <summary>
    ''' Replaces the saved lines of this voucher (InvTypeNo 1) by deleting them and then inserting
    ''' the grid rows. The delete and the inserts run in one transaction. A failed insert shows
    ''' its message and everything is rolled back, so the lines saved before stay as they were.
    ''' </summary>
    Private Sub SaveExpensesDetails()

        Dim Trans As SqlTransaction

        With New SqlCommand

            .Connection = objConn
            ' Only InvTypeNo 1 lines of this number and year are deleted. Lines of other types for
            ' the same voucher are kept.
            .CommandText = "DELETE FROM ExpDetails WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear AND InvTypeNo = 1; "
            .Parameters.AddWithValue("@ExpNo", Me.txtExpNo.Text)
            .Parameters.AddWithValue("@ExpYear", Me.txtExpYear.Text)

            ' objConn must be closed on entry, because it is opened here and closed on each exit
            ' path.
            objConn.Open()
            Trans = objConn.BeginTransaction()
            .Transaction = Trans
            Try
                .ExecuteNonQuery()
            Catch sx As SqlException
                MsgBox(sx.Message)
                Trans.Rollback()
                objConn.Close()
                Exit Sub
            End Try

        End With

        ' When the grid is hidden, nothing is inserted, and the committed result is the delete
        ' alone.
        If grdExpDetails.Visible Then

            With grdExpDetails
                For i As Integer = 0 To grdExpDetails.RowCount - 1

                    ' Rows without an account, such as the blank last row, are skipped.
                    If grdExpDetails.Rows(i).Cells("AccId").Value <> 0 Then

                        With New SqlCommand

                            .Connection = objConn
                            .Transaction = Trans
                            .CommandText = "INSERT INTO ExpDetails (ExpNo, ExpYear, AccId, TypeNo, AccDesc, Amount, " _
                                         & "CurrNo, LowRate, Id, InvTypeNo)                 " _
                                         & "VALUES (@ExpNo, @ExpYear, @AccId, @TypeNo, @AccDesc, @Amount, @CurrNo, @LowRate, @Id, @InvTypeNo) "

                            With .Parameters
                                .AddWithValue("@ExpNo", Me.txtExpNo.Text)
                                .AddWithValue("@ExpYear", Me.txtExpYear.Text)
                                .AddWithValue("@AccId", grdExpDetails.Rows(i).Cells("AccId").Value)
                                .AddWithValue("@TypeNo", grdExpDetails.Rows(i).Cells("TypeNo").Value)
                                .AddWithValue("@AccDesc", grdExpDetails.Rows(i).Cells("Description").Value)
                                .AddWithValue("@Amount", grdExpDetails.Rows(i).Cells("Amount").Value)
                                .AddWithValue("@CurrNo", grdExpDetails.Rows(i).Cells("CurrNo").Value)
                                .AddWithValue("@LowRate", grdExpDetails.Rows(i).Cells("Rate").Value)
                                ' Id is the grid index, so skipped rows leave gaps. Rows 0 and 2
                                ' with row 1 empty are saved with Id 0 and 2.
                                .AddWithValue("@Id", i)
                                .AddWithValue("@InvTypeNo", 1)
                            End With

                            Try
                                .ExecuteNonQuery()
                            Catch sx As SqlException
                                MsgBox(sx.Message)
                                Trans.Rollback()
                                objConn.Close()
                                Exit Sub
                            End Try

                        End With

                    End If
                Next
            End With

        End If

        ' The commit is reached only when the delete and every insert have succeeded.
        Trans.Commit()
        objConn.Close()

    End Sub

#End Region

End Class
