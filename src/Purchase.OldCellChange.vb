' Handles a committed edit in the purchase item grid while a purchase is being entered or
' modified. It writes the new value to the matching ComDetailsTemp row and then recomputes that
' row's derived columns. The edited column's name decides which database field is updated: a TTC
' edit is first converted back into a Sale price, and an Offer edit either zeroes Cost and
' Discount or reloads them from Stock. UpdateDataGridView is set False around each write the code
' makes to a cell, and the handler does nothing while it is False. Totals and profit are
' recalculated at the end of every handled edit.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when New shows "&amp;Save", or Modify shows "&amp;Save" and the grid has rows
    ''' (RowCount &lt;&gt; Nothing compares against 0), and only while UpdateDataGridView is True.
    ''' </summary>
    Private Sub grdComDetails_CellValueChangedOld(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' CellValueChanged Used to check changes after a value has been committed from the cell to the grid (*Odd Behaviour is that these 
        ' issues have become resolved in Windows 7/Vista (Purchase form))
        If ((btnNew.Text = "&Save") Or (btnModify.Text = "&Save" And grdItemDetails.RowCount <> Nothing)) AndAlso UpdateDataGridView Then
            'Clear variables
            Dim ColumnName As String = ""
            ' The column name comes from the first selected cell. If no cell is selected the
            ' lookup throws, and the stock list is opened so an item can be picked and inserted
            ' instead; ColumnName then stays "", so no case below matches and only totals and
            ' profit are recalculated.
            Try
                ColumnName = grdItemDetails.Columns(grdItemDetails.SelectedCells(0).ColumnIndex).Name
            Catch
                StockList.ShowDialog(Me)
                StockList.Dispose()
                InsertToComTempAndGrid()
                grdItemDetails.Focus()
                FillgrdComDetailsTemp()
            End Try

            Dim strSaveField As String = "" 'Stores field name from grid after format
            ''Boolean Variables
            Dim boolUpdate As Boolean = False 'Stores answer to insert statement required (Store Update or not)
            Dim boolTTC As Boolean = False 'True if cell over was TTC
            Dim boolOffer As Boolean = False 'Boolean if profit should be calculated after update
            Dim strSQL As String = "" 'Stores SQL string used to update

            With grdItemDetails
                ' Each editable grid column maps to its ComDetailsTemp field name; any other
                ' column leads to no database update.
                Select Case ColumnName
                    Case "Description" ' Search with description and wares
                        Call SearchForBarcode()

                    Case "Qty"
                        ' A zero or negative quantity is reset to 1 and is not saved in this pass;
                        ' totals are recomputed at once from the corrected value.
                        If .CurrentRow.Cells("Qty").Value <= 0 Then 'Cannot make quantity less than zero
                            MsgBox("Quantity Can Not Be Less Then or Equal To Zero")
                            .CurrentRow.Cells("Qty").Value = 1
                            .CurrentRow.Cells("Qty").Selected = True
                            CalculateTotals()
                        Else
                            strSaveField = "Quantity"
                            boolUpdate = True
                        End If

                    Case "Offer"
                        boolOffer = True

                    Case "Expiry"
                        ' CheckExpiryDate runs before the Expiry cell is read for saving, so the
                        ' value saved is whatever is in the cell after that call.
                        CheckExpiryDate()
                        strSaveField = "Expdate"
                        boolUpdate = True

                    Case "Siz"
                        strSaveField = "Siz"
                        boolUpdate = True

                    Case "Col"
                        strSaveField = "Col"
                        boolUpdate = True

                    Case "Initial"
                        strSaveField = "Initial"
                        boolUpdate = True

                    Case "Cost"
                        strSaveField = "Cost"
                        boolUpdate = True

                    Case "Disc%"
                        strSaveField = "Discount"
                        boolUpdate = True

                    Case "VAT"
                        strSaveField = "VAT"
                        boolUpdate = True

                    Case "Sale"
                        strSaveField = "Sale"
                        boolUpdate = True

                    Case "TTC"
                        boolTTC = True
                        strSaveField = "Sale"
                        ' ColumnName is switched to Sale so that @Value reads the Sale cell
                        ' recalculated below rather than the TTC cell the user typed in.
                        ColumnName = "Sale"
                        boolUpdate = True

                    Case "SaleCurr"
                        strSaveField = "SaleCurr"
                        boolUpdate = True

                    Case "WareNo"
                        strSaveField = "WareNo"
                        boolUpdate = True

                End Select

                If boolTTC Then
                    UpdateDataGridView = False
                    ' Derives Sale from the tax-inclusive price as TTC / (1 + VAT/100); for
                    ' example TTC 118 with VAT 18 gives Sale 100. The guard is cleared so this
                    ' write is not handled as a user edit.
                    .CurrentRow.Cells("Sale").Value = .CurrentRow.Cells("TTC").Value / ((.CurrentRow.Cells("VAT").Value / 100) + 1)
                    UpdateDataGridView = True
                End If

                If boolUpdate Then 'Update Insert

                    ' An empty Expiry cell is stored as NULL. @Value is still added below but is
                    ' unused in that statement.
                    If ColumnName = "Expiry" And .CurrentRow.Cells(ColumnName).Value.ToString = "" Then
                        strSQL = "SET " & strSaveField & " = NULL "

                    Else
                        strSQL = "SET " & strSaveField & " = @Value"

                    End If

                    Dim objCmd As SqlCommand
                    objCmd = New SqlCommand
                    With objCmd
                        .Connection = objConn
                        ' The field name is concatenated from the fixed names chosen above, and
                        ' the value is passed as a parameter. The row is matched by purchase
                        ' number, year, Id, product code and PcName, so each station only updates
                        ' its own temporary rows.
                        .CommandText = "UPDATE ComDetailsTemp " & strSQL & " " & _
                        "WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                        "AND Id = @Id " & _
                        "AND ProdNumber = @ProdNumber " & _
                        "AND StationId = @StationId"
                        .Parameters.AddWithValue("@Value", grdItemDetails.CurrentRow.Cells(ColumnName).Value)
                        .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                        .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                        .Parameters.AddWithValue("@Id", grdItemDetails.CurrentRow.Cells("Id").Value)
                        .Parameters.AddWithValue("@ProdNumber", grdItemDetails.CurrentRow.Cells("Code").Value)
                        .Parameters.AddWithValue("@StationId", PcName)
                        objConn.Open()
                        Try
                            Call .ExecuteNonQuery()
                        Catch Ex As SqlException
                            ' If the update fails, the current row is removed from the grid and an
                            ' Up key is sent to move the selection.
                            RemoveRowInGrd(grdItemDetails.CurrentRow)
                            SendKeys.Send("{UP}")
                        End Try

                        objConn.Close()
                    End With

                    Try
                        UpdateDataGridView = False
                        ' TTC is rebuilt from Sale after every saved edit; for example Sale 100
                        ' with VAT 18 gives 118.
                        .CurrentRow.Cells("TTC").Value = .CurrentRow.Cells("Sale").Value * ((.CurrentRow.Cells("VAT").Value / 100) + 1)
                        'Calculate the Columns Velues automaticaly After Updating the data grid view PER ROW
                        If RbtnLocal.Checked = True Then
                            ' Net Total = Cost × Qty × (100 − Disc%) / 100 for local purchases;
                            ' for example Cost 20, Qty 5, Disc% 10 gives 90. Otherwise the same
                            ' formula uses Initial instead of Cost.
                            .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Cost").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)
                        Else
                            .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Initial").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)

                        End If
                        UpdateDataGridView = True
                    Catch
                        ' Any failure in the arithmetic, such as an empty cell, still restores the
                        ' guard so that later edits are handled.
                        UpdateDataGridView = True
                    End Try

                End If

                If boolOffer Then ' Used to check for updates of profit/Price changes etc (Update Requires)
                    Dim objCmd As SqlCommand
                    objCmd = New SqlCommand
                    With objCmd
                        .Connection = objConn
                        ' Offer = 1 zeroes Cost and Discount in the database and locks both cells;
                        ' Offer = 0 reloads them from Stock and unlocks them.
                        If grdItemDetails.CurrentRow.Cells("Offer").Value = 1 Then
                            .CommandText = _
                            "UPDATE ComDetailsTemp SET Offer = 1, Cost = 0, Discount = 0 " & _
                            "WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            "AND Id = @Id " & _
                            "AND ProdNumber = @ProdNumber " & _
                            "AND StationId = @StationId"
                            .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                            .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                            .Parameters.AddWithValue("@Id", grdItemDetails.CurrentRow.Cells("Id").Value)
                            .Parameters.AddWithValue("@ProdNumber", grdItemDetails.CurrentRow.Cells("Code").Value)
                            .Parameters.AddWithValue("@StationId", PcName)
                            ' Closing first lets Open succeed even if the connection was left open
                            ' earlier.
                            objConn.Close()
                            objConn.Open()
                            Try
                                Call .ExecuteNonQuery()
                            Catch exac As SqlException
                                RemoveRowInGrd(grdItemDetails.CurrentRow)
                                SendKeys.Send("{ESC}")
                            End Try

                            objConn.Close()

                            Try
                                With grdItemDetails
                                    UpdateDataGridView = False
                                    .CurrentRow.Cells("Cost").Value = 0
                                    .CurrentRow.Cells("Disc%").Value = 0
                                    UpdateDataGridView = True
                                    ' The cells are locked after their values are zeroed, so cost
                                    ' and discount cannot be entered for an offer line. Net Total
                                    ' then becomes 0 for local purchases.
                                    .CurrentRow.Cells("Cost").ReadOnly = True
                                    .CurrentRow.Cells("Disc%").ReadOnly = True
                                    If RbtnLocal.Checked = True Then
                                        .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Cost").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)
                                    Else
                                        .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Initial").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)

                                    End If
                                End With
                            Catch

                            End Try

                        ElseIf grdItemDetails.CurrentRow.Cells("Offer").Value = 0 Then
                            'bit slow
                            .CommandText = _
                            "UPDATE ComDetailsTemp " & _
                            "SET Offer = 0, " & _
                            "Cost = (SELECT (Stock.LastCost * Currencys.CurrRate) / @Rate AS LastCost " & _
                            "FROM Stock " & _
                            "LEFT JOIN Currencys ON Stock.LastCostCurr = Currencys.CurrNo " & _
                            "WHERE ProdNumber = @ProdNumber), " & _
                            "     Discount = (SELECT Discount From Stock WHERE ProdNumber = @ProdNumber) " & _
                            "WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            "AND Id = @Id " & _
                            "AND ProdNumber = @ProdNumber " & _
                            "AND StationId = @StationId"
                            ' In the database, Cost is restored as Stock.LastCost × the rate of
                            ' its cost currency ÷ @Rate; for example LastCost 50 at currency rate
                            ' 2 with @Rate 4 gives 25. Discount is copied straight from Stock.
                            .Parameters.AddWithValue("@Rate", CDec(txtRate.Text))
                            .Parameters.AddWithValue("@ProdNumber", grdItemDetails.CurrentRow.Cells("Code").Value)
                            .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                            .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                            .Parameters.AddWithValue("@Id", grdItemDetails.CurrentRow.Cells("Id").Value)
                            .Parameters.AddWithValue("@StationId", PcName)
                            objConn.Open()
                            Try
                                Call .ExecuteNonQuery()
                            Catch exaa As SqlException
                                RemoveRowInGrd(grdItemDetails.CurrentRow)
                                SendKeys.Send("{ESC}")
                            End Try

                            objConn.Close()

                            Try
                                With grdItemDetails
                                    ' pProdNumber is set before SelectValueFromStock is called,
                                    ' and the first row of DT20 then supplies Cost and Discount
                                    ' for the grid. If DT20 has no rows, Rows(0) throws and the
                                    ' catch below restores the guard.
                                    pProdNumber = grdItemDetails.CurrentRow.Cells("Code").Value
                                    SelectValueFromStock()
                                    ' The cells are unlocked before new values are written into
                                    ' them, reversing the lock applied for offer lines.
                                    .CurrentRow.Cells("Cost").ReadOnly = False
                                    .CurrentRow.Cells("Disc%").ReadOnly = False
                                    UpdateDataGridView = False
                                    .CurrentRow.Cells("Cost").Value = DT20.Rows(0)("Cost")
                                    .CurrentRow.Cells("Disc%").Value = DT20.Rows(0)("Discount")
                                    UpdateDataGridView = True
                                    If RbtnLocal.Checked = True Then
                                        .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Cost").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)
                                    Else
                                        .CurrentRow.Cells("Net Total").Value = ((.CurrentRow.Cells("Initial").Value * .CurrentRow.Cells("Qty").Value) / 100) * (100 - .CurrentRow.Cells("Disc%").Value)

                                    End If
                                End With
                            Catch
                                ' This restores the guard if any step above failed after it was
                                ' cleared.
                                UpdateDataGridView = True
                            End Try
                        End If

                    End With

                End If

                ' Totals and profit are recalculated whether or not anything was saved, so the
                ' footer figures match the grid after every handled edit.
                Call CalculateTotals()
                Call CalculateProfit()
            End With
        End If

    End Sub


End Class
