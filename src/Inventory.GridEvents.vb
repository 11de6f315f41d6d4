' Handles cell clicks and row painting on the Inventory form's detail grid, but only while the
' form is in edit mode, which is recognized by the New or Modify button showing "&Save". A
' stock-button click opens the StockList picker, which reports the chosen product through
' pProdNumber. The code then looks up stock values as a return or a sale, depending on the
' inventory type in txtInvTypeNo. A delete click removes the row and recalculates totals. Row
' painting sets which cells of the current row can be edited.
Imports System.Data.SqlServerCe
Imports MultiLibrary

Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    Private Sub grdDetails_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then             'We are in EDIT Mode
            ' Header clicks report a row or column index of -1, so this guard keeps
            ' Columns(e.ColumnIndex) from failing.
            If Not grdDetails.RowCount = 0 AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                Select Case grdDetails.Columns(e.ColumnIndex).Name

                    Case "grdBtnStock"
                        ' Only a row whose Qty is 0 can be filled from the stock list.
                        If grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                            With StockList
                                ' The warehouse is stored in pWareNo before the modal picker
                                ' opens, so the picker can read it.
                                pWareNo = cboWarehouse.SelectedValue
                                .ShowDialog(Me)
                                .Dispose()
                            End With
                            ' An empty pProdNumber after the dialog closes means nothing was
                            ' chosen, so the row is left as it was.
                            If pProdNumber = Nothing Then
                                Exit Sub
                            Else
                                grdDetails.CurrentRow.Cells("Description").Selected = True
                                pQtyOut = False

                                ' Type "1" searches as a "Return" and type "2" as a "Sale". Any
                                ' other value clears pProdNumber so that a later click does not
                                ' reuse the choice.
                                If txtInvTypeNo.Text = "1" Then
                                    pSearchForStockValues(Me, "Return", grdDetails, txtRate.Text, pProdNumber, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                                ElseIf txtInvTypeNo.Text = "2" Then
                                    pSearchForStockValues(Me, "Sale", grdDetails, txtRate.Text, pProdNumber, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                                Else
                                    MsgBox("You should select Inventory first")
                                    pProdNumber = ""
                                    Exit Sub
                                End If

                                ' A row is added only when the lookup returned exactly one stock
                                ' item. Zero or several matches leave the grid unchanged here.
                                If pDTStockItems.Rows.Count = 1 Then
                                    InsertRowToTableAndGrid()
                                End If
                            End If
                        End If

                    Case "grdBtnDelete"
                        DeleteInvRecordInGrd()

                        'The user has just deleted the row so check 
                        'to see if there are any rows left. If not,then create a new row.
                        If grdDetails.RowCount = 0 Then
                            AddGrdDataRowNew()
                        End If

                        'Display totals on all records EXCEPT the deleted row
                        CalculateTotals("InvDetailsTemp")

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Read-only flags are set on the current row, only in edit mode and only while
    ''' UpdateDataGridView is True.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then         '  We are in EDIT Mode
            If UpdateDataGridView Then

                Dim r As DataGridViewRow = grdDetails.CurrentRow

                ' Code and Net Total stay locked for every row in edit mode.
                r.Cells("Code").ReadOnly = True
                r.Cells("Net Total").ReadOnly = True

                ' A Qty of 0 marks a report line, so only its Description can be typed in.
                If r.Cells("Qty").Value = 0 Then                                     'This is a report
                    r.Cells("Description").ReadOnly = False
                    r.Cells("Qty").ReadOnly = True
                    r.Cells("Expiry").ReadOnly = True
                    r.Cells("Cost").ReadOnly = True
                    r.Cells("Disc%").ReadOnly = True
                    r.Cells("VAT").ReadOnly = True
                    r.Cells("Sale").ReadOnly = True

                Else                                                                'This is an item
                    r.Cells("Description").ReadOnly = True
                    r.Cells("Qty").ReadOnly = False

                    ' Type "1" unlocks the price fields and type "2" locks them. Any other type
                    ' leaves these flags as they were.
                    If txtInvTypeNo.Text = "1" Then
                        r.Cells("Expiry").ReadOnly = False
                        r.Cells("Cost").ReadOnly = False
                        r.Cells("Disc%").ReadOnly = False
                        r.Cells("VAT").ReadOnly = False
                        r.Cells("Sale").ReadOnly = False
                    ElseIf txtInvTypeNo.Text = "2" Then
                        r.Cells("Expiry").ReadOnly = True
                        r.Cells("Cost").ReadOnly = True
                        r.Cells("Disc%").ReadOnly = True
                        r.Cells("VAT").ReadOnly = True
                        r.Cells("Sale").ReadOnly = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid does not show its default error dialog, and with the
    ''' empty body data errors pass silently.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

End Class
