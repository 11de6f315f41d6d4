Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

#Region " Grid's Events "

    ''' <summary>
    ''' Sets which cells can be edited before a row is painted. It works on CurrentRow, not on the
    ''' row being painted. A line with no product code yet locks quantity, expiry, cost, discount,
    ''' VAT and sale. A line that has a product unlocks only Qty and Cost. Any exception, such as
    ''' there being no current row, is swallowed, so painting always goes on.
    ''' </summary>
    Private Sub grdRetDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) _
                Handles grdConsDetails.RowPrePaint
        Try
            Dim objRow As DataGridViewRow = grdConsDetails.CurrentRow
            ' The blank line (no product yet) takes only its Description, as the grid's new row did.
            If objRow.IsNewRow Or objRow.Cells("Code").Value.ToString = "" Then
                objRow.Cells("Qty").ReadOnly = True
                objRow.Cells("Expiry").ReadOnly = True
                objRow.Cells("Cost").ReadOnly = True
                objRow.Cells("Disc%").ReadOnly = True
                objRow.Cells("VAT").ReadOnly = True
                objRow.Cells("Sale").ReadOnly = True
            Else
                objRow.Cells("Qty").ReadOnly = False
                objRow.Cells("Cost").ReadOnly = False
            End If
            objRow = Nothing
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog when a cell value cannot be converted or committed.
    ''' </summary>
    Private Sub grdRetDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdConsDetails.DataError
    End Sub

    ''' <summary>
    ''' Reacts to grid edits only while a new consignment or a modification is being entered, and
    ''' only while UpdateDataGridView is True. Code that writes cells itself clears that flag first,
    ''' so its own writes do not come back through here. A Description edit starts a product lookup.
    ''' Qty and Cost edits are checked, then written to this station's BillDetailsTemp line, and the
    ''' line's Net Total and the totals are recomputed.
    ''' </summary>
    Private Sub grdRetDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdConsDetails.CellValueChanged
        ' Because of the parentheses, the empty-grid check applies only to Modify mode; in New
        ' mode an edit is handled even with no rows.
        If btnNew.Text = "&Save" Or (btnModify.Text = "&Save" And Not grdConsDetails.RowCount = 0) Then
            Dim strCurrCol As String = ""
            If UpdateDataGridView Then
                Try
                    ' With no selected cell, SelectedCells(0) throws. The Catch then opens the
                    ' stock list for cboWare1's warehouse, inserts the pick and reloads the grid
                    ' from BillDetailsTemp. strCurrCol stays "", so no case below matches and only
                    ' the totals are recomputed.
                    strCurrCol = grdConsDetails.Columns(grdConsDetails.SelectedCells(0).ColumnIndex).Name
                Catch
                    pWareNo = cboWare1.SelectedItem("WareNo")
                    StockList.ShowDialog(Me)
                    StockList.Dispose()
                    InsertToConsTempAndGrid()
                    grdConsDetails.Focus()
                    FillDetailsTemp()
                End Try

                Dim CName As String = ""
                Dim Found As Boolean = False
                With grdConsDetails
                    Select Case strCurrCol
                        Case "Description"
                            ' Resolves the typed text as a barcode, a code or a description, and
                            ' may insert the product into the temp table and this row.
                            SearchForBarcode()
                            ' A code not found, or Escape in its lot list, takes the line out: the next is typed on a
                            ' new one, which is the current cell where there was none left (Mono's commit goes on
                            ' with it), and is selected again once a Stock button's click is over (Mono selects the
                            ' button clicked).
                            AddGrdDataRowNew()
                            If .CurrentCell Is Nothing Then
                                .CurrentCell = .Rows(.RowCount - 1).Cells("Description")
                                FocusCellAfterList(.CurrentCell)
                            End If
                        Case "Qty"
                            ' Code is set to this line's product. The checks below then read the
                            ' line's stored quantity, expiry, size, colour and warehouse from the
                            ' first row of DT21 after RetrieveOldValues.
                            Code = .CurrentRow.Cells("Code").Value
                            ' A quantity of zero or less is refused and the cell is set back to
                            ' DT21's Quantity. The flag is not cleared around this write, so it
                            ' raises CellValueChanged again for Qty.
                            If .CurrentRow.Cells("Qty").Value <= 0 Then
                                MsgBox("2")
                                MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                                RetrieveOldValues()
                                .CurrentRow.Cells("Qty").Value = DT21.Rows(0)("Quantity")
                                .CurrentRow.Cells("Qty").Selected = True
                                CalculateTotals()
                            Else
                                RetrieveOldValues()
                                ' StrSql narrows the stock lookup to the line's own expiry, size,
                                ' colour and warehouse, so availability is checked for exactly
                                ' that item.
                                StrSql = "" & _
                                        " AND COALESCE(Items.IteExpdate, '') = '" & DT21.Rows(0)("Expdate") & "' " & _
                                        " AND Items.IteSiz  = " & DT21.Rows(0)("Siz") & _
                                        " AND Items.IteCol  = " & DT21.Rows(0)("Col") & _
                                        " AND Items.IteWare = " & DT21.Rows(0)("WareNo")
                                SelectValueFromStock()
                                If DT20.Rows.Count <> 0 Then
                                    ' The usable stock is what is left plus what this line already
                                    ' holds. With 5 left and 3 on the line, any quantity up to 8
                                    ' is accepted, and 9 is set back to 3.
                                    If (DT20.Rows(0)("Qty") + DT21.Rows(0)("Quantity")) >= .CurrentRow.Cells("Qty").Value Then
                                        CName = "Quantity"
                                        Found = True
                                    Else
                                        MsgBox("Quantity out of Stock")
                                        ' Clearing the flag around the write-back keeps the
                                        ' restored value from being checked again.
                                        UpdateDataGridView = False
                                        .CurrentRow.Cells("Qty").Value = DT21.Rows(0)("Quantity")
                                        UpdateDataGridView = True
                                        CalculateTotals()
                                    End If
                                Else
                                    ' With no matching stock row, the line can keep at most its
                                    ' previous quantity, so any rise above it is refused.
                                    If DT21.Rows(0)("Quantity") >= .CurrentRow.Cells("Qty").Value Then
                                        CName = "Quantity"
                                        Found = True
                                    Else
                                        MsgBox("Quantity out of Stock")
                                        UpdateDataGridView = False
                                        .CurrentRow.Cells("Qty").Value = DT21.Rows(0)("Quantity")
                                        UpdateDataGridView = True
                                        CalculateTotals()
                                    End If
                                End If
                            End If
                        ' Cost edits are not checked here; they go straight to the UPDATE.
                        Case "Cost"
                            CName = "Cost"
                            Found = True
                    End Select
                    ' CName is only ever "Quantity" or "Cost", set by the cases above. The new
                    ' cell value goes in as a parameter.
                    If Found Then
                        Dim SqlCmndTemp As New SqlCommand
                        With SqlCmndTemp
                            .Connection = objConn
                            ' The line is found by consignment number and year, line Id, product
                            ' and this station's id, the same keys FillDetailsTemp reads by.
                            .CommandText = "UPDATE BillDetailsTemp SET " & CName & " = @Value" & _
                                            " WHERE BillNo = @BillNo AND BillYear = @BillYear " & _
                                            "AND Id = @Id " & _
                                            "AND ProdNumber = @ProdNumber " & _
                                            "AND StationId = @StationId"
                            .Parameters.AddWithValue("@Value", grdConsDetails.CurrentRow.Cells(strCurrCol).Value)
                            .Parameters.AddWithValue("@BillNo", txtConsNo.Text)
                            .Parameters.AddWithValue("@BillYear", txtConsYear.Text)
                            .Parameters.AddWithValue("@Id", grdConsDetails.CurrentRow.Cells("Id").Value)
                            .Parameters.AddWithValue("@ProdNumber", grdConsDetails.CurrentRow.Cells("Code").Value)
                            .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                            objConn.Open()
                            Try
                                .ExecuteNonQuery()
                            Catch sqlexec As SqlException
                                ' If the database refuses the change, its message is shown, the
                                ' line is removed from the grid and Escape is sent to cancel the
                                ' cell edit.
                                MessageBox.Show(sqlexec.Message)
                                RemoveRowInGrd(grdConsDetails.CurrentRow)
                                SendKeys.Send("{ESC}")
                            End Try
                            objConn.Close()
                        End With
                        Try
                            UpdateDataGridView = False
                            ' Net Total is Cost times Qty for the selected row; for example 2.5
                            ' and 4 give 10. The flag is cleared so this write does not re-enter
                            ' the handler.
                            grdConsDetails.Item("Net Total", grdConsDetails.SelectedCells(0).RowIndex).Value = grdConsDetails.Item("Cost", grdConsDetails.SelectedCells(0).RowIndex).Value * grdConsDetails.Item("Qty", grdConsDetails.SelectedCells(0).RowIndex).Value
                            UpdateDataGridView = True
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                    ' Totals are recomputed after every handled change, refused ones included.
                    CalculateTotals()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a product line opens the Stock form at that product. Nothing happens if
    ''' Stock is itself in New or Modify mode. pProdNumber carries the code to FindStockItem and
    ''' stays set afterwards.
    ''' </summary>
    Private Sub grdConsDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdConsDetails.CellDoubleClick
        If grdConsDetails.RowCount <> 0 Then
            If Not grdConsDetails.CurrentRow.IsNewRow Then
                If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                    Stock.MdiParent = MainMenu
                    Stock.Show()
                    Stock.Select()
                    pProdNumber = grdConsDetails.CurrentRow.Cells("Code").Value
                    Call Stock.FindStockItem(pProdNumber)
                End If
            End If
        End If
    End Sub

#End Region

End Class
