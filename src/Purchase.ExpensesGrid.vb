' Runs the expense-details grid of the purchase form. A user picks an account through the
' ChartOfAccList dialog, and the row is filled from ChartAcc. The grid controls which cells can be
' edited, the expenses are totalled in the form's rate, and on save the rows are written back to
' ExpDetails. Edit mode is detected by either button reading "&Save". The UpdateGrid flag is
' turned off while code writes cells, so that CellValueChanged does not react to those writes.
' After the dialog closes, pStrCode is read as the chosen account id.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

#Region "Functions and Subs"

    '****************************
    ' SELECT ITEMS FROM ChartAcc
    '****************************
    Private Sub SelectAndInsertValuesFromChartAcc(ByVal pAccId As String, Optional ByVal pRetrieveValues As Boolean = False)

        ' An empty id does no lookup; it only clears the row's Account No text.
        If pAccId <> "" Then

            With DAAcc

                ' A new command is built on each call, so the @AccId parameter never piles up
                ' across lookups.
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT a.AccId, LTRIM(a.AccNo) + ' : ' + LTRIM(a.AccName) AS 'Account No' " & _
                    "FROM ChartAcc a " & _
                    "WHERE a.AccId = @AccId "
                    .Parameters.AddWithValue("@AccId", pAccId)
                End With

                ' The table is cleared so that Rows(0) below is always this lookup's result and
                ' never a leftover one.
                DTAcc.Clear()

                ' On a SQL error the message is shown and DTAcc stays empty, so the row is left as
                ' it was.
                Try
                    .Fill(DTAcc)
                Catch SQLEx As SqlException
                    MsgBox(SQLEx.Message)
                End Try

                With grdExpDetails
                    If DTAcc.Rows.Count <> 0 Then

                        ' Turned off so that the cell writes below return early from
                        ' CellValueChanged instead of reopening the account dialog.
                        UpdateGrid = False

                        .Focus()

                        ' When True, only the display text is refreshed and the row's amount, rate
                        ' and other values are kept. CellValueChanged uses this to restore the
                        ' text from the row's existing AccId.
                        If pRetrieveValues = True Then
                            .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")
                        Else

                            ' A newly chosen account resets the row to defaults: TypeNo 1, Amount
                            ' 0, no description, and currency and rate copied from the header
                            ' fields.
                            .CurrentRow.Cells("AccId").Value = DTAcc.Rows(0).Item("AccId")
                            .CurrentRow.Cells("Account No").Value = DTAcc.Rows(0).Item("Account No")
                            .CurrentRow.Cells("TypeNo").Value = 1
                            .CurrentRow.Cells("Amount").Value = 0
                            .CurrentRow.Cells("Currency").Value = cboComCurrency.Text
                            ' CDec raises an error if the header rate text is not numeric.
                            .CurrentRow.Cells("Rate").Value = CDec(txtRate.Text)
                            .CurrentRow.Cells("Description").Value = ""
                            .CurrentRow.Cells("Id").Value = 1
                            .CurrentRow.Cells("CurrNo").Value = cboComCurrency.SelectedValue
                            .CurrentRow.Cells("SubAccMap").Value = ""

                        End If

                        UpdateGrid = True

                    End If
                End With

            End With

            ' Selection moves to Amount so it is the next cell to fill. This also runs when the
            ' lookup found no row.
            grdExpDetails.CurrentRow.Cells("Amount").Selected = True

        Else

            UpdateGrid = False

            grdExpDetails.CurrentRow.Cells("Account No").Value = ""

            UpdateGrid = True

        End If

    End Sub


    '*************************
    ' CHECK GRID ROW FOR ITEMS
    '*************************
    Private Sub grdExpDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdExpDetails.KeyDown

        ' Keys are only handled in edit mode, which is shown by the New or Modify button reading
        ' "&Save".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

                With grdExpDetails

                    If .RowCount <> 0 Then

                        ' A new row is added only from the last row, and only once it has an
                        ' account, so Enter or Down adds at most one blank trailing row.
                        If .CurrentRow.Index = .RowCount - 1 Then
                            If .CurrentRow.Cells("Account No").Value <> "" Then
                                AddNewGrdExpRow()
                            End If
                        End If

                    End If

                End With

            ElseIf e.KeyCode = Keys.Delete Then

                ' The Delete key only shows this message and returns.
                MsgBox("Are you sure you want to delete this row?")

                Exit Sub

            End If

        End If

    End Sub

    '*******************************************
    ' CLICK CELL VALUE : POP-UP ACC LIST, DELETE
    '*******************************************
    Private Sub grdExpDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            ' Clicks are ignored while code is writing cells.
            If UpdateGrid = False Then Exit Sub

            With grdExpDetails

                If .RowCount <> 0 Then

                    ' The account button opens the chart-of-accounts list as a modal dialog, then
                    ' disposes it. A non-empty pStrCode afterwards is looked up as the account id.
                    If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnAccount" Then

                        With ChartOfAccList
                            .grd.Focus()
                            .ShowDialog(Me)
                            .Dispose()
                        End With

                        If pStrCode <> "" Then
                            SelectAndInsertValuesFromChartAcc(pStrCode)
                        End If

                    ' The delete button removes the row unless it is the grid's new-row
                    ' placeholder. At least one row is then kept, and totals are recalculated.
                    ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Then

                        If Not .CurrentRow.IsNewRow Then
                            RemoveRowInGrd(.CurrentRow)

                        End If


                        If .RowCount = 0 Then AddNewGrdExpRow()

                        ' Accepting changes commits the removal in the bound table, so the deleted
                        ' row is no longer held as pending.
                        DTExpDetails.AcceptChanges()
                        CalculateTotals()

                    End If

                End If

            End With

        End If

    End Sub

    Private Sub grdExpDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellDoubleClick

    End Sub


    '*********************************
    ' UPDATE GRID VALUES : ACC ID, NO
    '*********************************
    Private Sub grdExpDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExpDetails.CellValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            If UpdateGrid = False Then Exit Sub
            ' A blank account text exits early, so clearing the cell does not reopen the dialog.
            If grdExpDetails.CurrentRow.Cells("Account No").Value.ToString = "" Then Exit Sub

            With grdExpDetails

                ' Only edits to Account No start a lookup. The typed text goes to the dialog
                ' through pStrCode; for example, typing 600 sets pStrCode to "600" before the
                ' dialog opens.
                If .Columns(.CurrentCell.ColumnIndex).Name = "Account No" Then

                    With StockList

                        Try
                            pStrCode = grdExpDetails.CurrentRow.Cells("Account No").Value
                        Catch ex As Exception
                            pStrCode = ""
                        End Try

                        With ChartOfAccList
                            .grd.Focus()
                            .ShowDialog(Me)
                            .Dispose()
                        End With

                        ' The edit is committed before the lookup overwrites the row's cells.
                        grdExpDetails.EndEdit()

                        If pStrCode <> "" Then
                            SelectAndInsertValuesFromChartAcc(pStrCode)

                        Else
                            ' If the dialog leaves pStrCode empty, a row with no account (AccId 0)
                            ' has its text cleared. A row that already has an account gets its
                            ' stored account text back.
                            If grdExpDetails.CurrentRow.Cells("AccId").Value = 0 Then

                                UpdateGrid = False

                                grdExpDetails.CurrentRow.Cells("Account No").Value = ""

                                UpdateGrid = True

                            Else
                                SelectAndInsertValuesFromChartAcc(grdExpDetails.CurrentRow.Cells("AccId").Value, True)

                            End If
                        End If

                    End With

                End If

            End With

            ' Totals are recalculated after every handled cell change in edit mode, not only after
            ' account changes.
            CalculateTotals()

        End If

    End Sub

    Private Sub grdExpDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdExpDetails.RowPrePaint

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            With grdExpDetails.Rows(e.RowIndex)

                ' A row without an account is locked except for Account No. Currency is always
                ' read-only because it comes from the header. This is applied again on each paint,
                ' so the locks follow AccId as it changes.
                If .Cells("AccId").Value = 0 Then
                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = True
                    .Cells("Amount").ReadOnly = True
                    .Cells("Currency").ReadOnly = True
                    .Cells("Rate").ReadOnly = True
                    .Cells("Description").ReadOnly = True
                Else

                    .Cells("Account No").ReadOnly = False
                    .Cells("TypeNo").ReadOnly = False
                    .Cells("Amount").ReadOnly = False
                    .Cells("Currency").ReadOnly = True
                    .Cells("Rate").ReadOnly = False
                    .Cells("Description").ReadOnly = False
                End If

            End With

        End If
    End Sub

    Private Sub grdExpDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdExpDetails.DataError

    End Sub

    Private Sub grdExpDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdExpDetails.Leave
        ' Commits any pending cell edit when focus leaves the grid, so totals and save see the
        ' typed value.
        grdExpDetails.EndEdit()

    End Sub


    '*********************
    ' CALCULATE SUB TOTALS
    '*********************
    Private Function TotalGridExpenses() As Double
        Dim TotGridExp As Double = 0
        Dim intI As Integer

        With grdExpDetails

            For intI = 0 To .RowCount - 1
                ' Each row is converted with its own rate and the sum is divided by the header
                ' rate. For example, 100 at rate 2 plus 50 at rate 1 gives 250, and with a header
                ' rate of 2.5 the result is 100.
                TotGridExp += (.Rows(intI).Cells("Amount").Value * .Rows(intI).Cells("Rate").Value)
            Next

        End With

        'RETURN VALUE IN PICKING CURRENCY
        TotGridExp /= CDec(txtRate.Text)

        Return TotGridExp

    End Function

    '*********************
    ' SAVE ITEM INFO HERE
    '*********************
    Private Sub SaveExpenses()

        Dim SQLCmd As New SqlCommand
        Dim SQLEx As SqlException
        Dim strValues As String
        Dim intI As Integer
        Dim SQLExDet As SqlException

        With SQLCmd

            .Connection = objConn
            ' Saving replaces the whole set: this expense's existing rows with InvTypeNo 2 are
            ' deleted, then all current rows are inserted, inside one transaction.
            .CommandText = "DELETE FROM ExpDetails " & _
                            "WHERE ExpNo = @ExpNo AND " & _
                            "ExpYear = @ExpYear AND InvTypeNo = 2; "
            With .Parameters
                .AddWithValue("@ExpNo", txtComNo.Text)
                .AddWithValue("@ExpYear", txtComYear.Text)
            End With

            ' The shared connection is opened here and closed at the end, so it must be closed on
            ' entry.
            objConn.Open()
            Dim SQLTrans As SqlTransaction = objConn.BeginTransaction()
            .Transaction = SQLTrans

            Try
                .ExecuteNonQuery()

            Catch SQLEx
                MsgBox(SQLEx.Message)
                ' If the delete fails, it is rolled back and nothing is inserted.
                SQLTrans.Rollback()
                objConn.Close()
                Exit Sub
            End Try

            strValues = ""

            With grdExpDetails

                For intI = 0 To .RowCount - 1
                    ' Rows without an account are skipped. Parameter names carry the row index so
                    ' that they stay unique in one batch, and the index is also stored as Id. For
                    ' example, rows 0 and 2 give @AccId0 and @AccId2, with Id values 0 and 2.
                    If .Rows(intI).Cells("AccId").Value <> 0 Then

                        strValues &= "INSERT INTO @ExpDetailsTempT VALUES (@ExpNo, @ExpYear, @AccId" & intI & ", " & _
                                    "@TypeNo" & intI & ", @AccDesc" & intI & ", @Amount" & intI & ", " & _
                                    "@CurrNo" & intI & ", @LowRate" & intI & ", " & _
                                    intI & "); "

                        SQLCmd.Parameters.AddWithValue("@AccId" & intI, .Rows(intI).Cells("AccId").Value)
                        SQLCmd.Parameters.AddWithValue("@TypeNo" & intI, .Rows(intI).Cells("TypeNo").Value)
                        SQLCmd.Parameters.AddWithValue("@AccDesc" & intI, .Rows(intI).Cells("Description").Value & "")
                        SQLCmd.Parameters.AddWithValue("@Amount" & intI, .Rows(intI).Cells("Amount").Value)
                        SQLCmd.Parameters.AddWithValue("@CurrNo" & intI, .Rows(intI).Cells("CurrNo").Value)
                        SQLCmd.Parameters.AddWithValue("@LowRate" & intI, .Rows(intI).Cells("Rate").Value)

                    End If
                Next

            End With

            ' The batch fills a table variable and then copies it into ExpDetails with InvTypeNo
            ' 2. Amount and LowRate are numeric(18,2), so they are rounded to two decimals. With
            ' no account rows, only the delete takes effect.
            .CommandText = "DECLARE @ExpDetailsTempT table (ExpNo int, ExpYear int, AccId int, TypeNo int, AccDesc nvarchar(250), Amount numeric(18,2), CurrNo int, LowRate numeric(18,2), Id int) " & strValues & _
                      "INSERT INTO ExpDetails (ExpNo, ExpYear, AccId, TypeNo, AccDesc, Amount, CurrNo, LowRate, Id, InvTypeNo) " & _
                      "SELECT ExpNo, ExpYear, AccId, TypeNo, AccDesc, Amount, CurrNo, LowRate, Id, 2 AS InvTypeNo " & _
                      "FROM @ExpDetailsTempT "

            Try
                .ExecuteNonQuery()
                ' Commit happens only after both the delete and the insert batch succeed;
                ' otherwise the delete is undone too.
                SQLTrans.Commit()

            Catch SQLExDet
                MsgBox(SQLExDet.Message)
                SQLTrans.Rollback()

            End Try

            objConn.Close()

        End With

    End Sub

    '****************************
    ' FIND ACTIVITY FROM formmain
    '****************************
    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick

        With Journal
            .MdiParent = MainMenu
            .Show()
            ' Opens the Journal form as a child of MainMenu and looks it up by number and year.
            ' The reference text is "206", then the third and fourth characters of the year text,
            ' then the number; Substring raises an error if the year text is shorter than four
            ' characters.
            .FindJournal(CInt(txtComNo.Text), CInt(txtComYear.Text), "206" & txtComYear.Text.Substring(2, 2) & txtComNo.Text)
            .Select()
        End With

    End Sub

#End Region

End Class
