' Keeps the sale form's details grid and the BillDetailsTemp table in step while a bill is being
' created or modified. An edit to a recognised column is written to the matching temp column, and
' the row's Net Total and the form totals are then recalculated. Editing Description runs a stock
' search and may insert a row instead. The shared UpdateDataGridView flag gates the handler, and
' objConn is opened and closed around each command. Temp rows are matched on bill number, year,
' Id, product code and a station id built from PcName plus "Sale".
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region "Show Custom DataGridCtrl Row In gridParent"

    ''' <summary>
    ''' Runs only in edit mode, when either New or Modify shows "&amp;Save", and only while
    ''' UpdateDataGridView is True.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateDataGridView = True Then
                Dim strSelect As String = ""
                Dim strSign As String = ""

                Dim ColumnChanged As Boolean = False
                Dim CalculateVAT As Boolean = False
                Dim ProdNumber As Integer = 0
                ' A new or blank row may have no numeric Code, so a failed conversion is swallowed
                ' and ProdNumber stays 0.
                Try
                    ProdNumber = CType(grdDetails.CurrentRow.Cells("Code").Value, Integer)
                Catch ex As Exception
                End Try

                ' The edited column's name picks both the branch and the temp-table column that
                ' gets updated.
                Dim str As String = grdDetails.Columns(grdDetails.CurrentCell.ColumnIndex).Name

                Select Case str
                    Case "Description"
                        ' The warehouse comes from the first config row, and pQtyOut follows the
                        ' Sale radio button. ColumnChanged stays False here, so no temp update is
                        ' issued for Description.
                        pWareNo = CType(pDTConfig.Rows(0).Item("WareNo"), String)
                        If RbtnSale.Checked Then
                            pQtyOut = True
                        Else : pQtyOut = False
                        End If
                        pSearchForStockValues(Me, "Sale", grdDetails, CType(txtRate.Text, Decimal), grdDetails.CurrentRow.Cells("Description").Value.ToString, ckBxWSale.Checked, StockList.txtSearch, Me, Items, StockList)
                        If pDTStockItems.Rows.Count <> 0 Then
                            InsertRowToTableAndGrid()
                        End If
                    Case "Treatment"
                        strSelect = "Treatment"
                        ColumnChanged = True
                    Case "Qty"
                        Dim DRow As DataGridViewRow = grdDetails.CurrentRow
                        If SaleWithUnits Then
                            If CheckQtyTempModifyDelete(grdDetails, "Sale", False, True) = True Then
                                strSelect = "Quantity"
                                ColumnChanged = True
                            End If
                        Else
                            ' Sale rows must have a positive quantity and Return rows a negative
                            ' one. A Sale with Qty 0 is rejected, and a Return with Qty -2 passes
                            ' to the stock check.
                            If DRow.Cells("Type").Value = "Sale" And DRow.Cells("Qty").Value <= 0 Then
                                MsgBox("Quantity Can Not Be Less Than or Equal To Zero", MsgBoxStyle.Information, "Attention")
                                UpdateDataGridView = False
                                ' The rejected value is replaced by the one pRetrieveOldValues
                                ' gives for Quantity, with the handler gated off during the write.
                                DRow.Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Sale", "Quantity")
                                UpdateDataGridView = True
                                DRow.Cells("Qty").Selected = True
                                grdDetails.Focus()
                                CalculateTotals(False)
                            ElseIf DRow.Cells("Type").Value = "Return" And DRow.Cells("Qty").Value >= 0 Then
                                MsgBox("Quantity Can Not Be More Than or Equal To Zero", MsgBoxStyle.Information, "Attention")
                                UpdateDataGridView = False
                                DRow.Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Sale", "Quantity")
                                UpdateDataGridView = True
                                DRow.Cells("Qty").Selected = True
                                grdDetails.Focus()
                                CalculateTotals(False)
                            Else
                                If CheckQtyTempModifyDelete(grdDetails, "Sale", False, True) = True Then
                                    strSelect = "Quantity"
                                    ColumnChanged = True
                                End If
                            End If
                        End If
                        ' The product's stock total is recalculated whether or not the quantity
                        ' was accepted.
                        CalculateTotQtyStock(ProdNumber)
                        DRow = Nothing
                    Case "Units"
                        strSelect = "Units"
                        ColumnChanged = True
                    Case "Cost"
                        strSelect = "Cost"
                        ColumnChanged = True
                    Case "Sale"
                        strSelect = "Sale"
                        ' The divisor turns the grid's VAT-inclusive price into a net price in the
                        ' table. Entering 115 with VAT 15 stores 115 / (15/100 + 1) = 100.
                        strSign = " / ((VAT) / 100 + 1) "
                        ColumnChanged = True
                    Case "Disc%"
                        strSelect = "Discount"
                        ColumnChanged = True
                    Case "VAT"
                        strSelect = "VAT"
                        ColumnChanged = True
                        CalculateVAT = True
                End Select

                If ColumnChanged Then

                    Dim singleCommand As New SqlCommand()
                    With singleCommand
                        .Connection = objConn
                        ' strSelect is only ever one of the fixed names set above, so each column
                        ' name in the statement comes from that list.
                        .CommandText = "UPDATE BillDetailsTemp SET " & strSelect & " = @Header " & strSign & " WHERE " _
                                            & "BillNo = @BillNo AND BillYear = @BillYear  " _
                                            & " AND Id = @Id AND ProdNumber = @ProdNumber  " _
                                            & " AND StationId = @StationId "

                        With .Parameters
                            ' The value written is whatever the current cell now holds, matching
                            ' the column chosen by strSelect.
                            .AddWithValue("@Header", grdDetails.CurrentRow.Cells(grdDetails.Columns(grdDetails.CurrentCell.ColumnIndex).Name).Value)
                            .AddWithValue("@BillNo", txtInvNo.Text)
                            .AddWithValue("@BillYear", txtInvYear.Text)
                            .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                            .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                            .AddWithValue("@StationId", PcName & "Sale")
                        End With

                        objConn.Open()

                        Try
                            .ExecuteNonQuery()
                        Catch sqlErr As SqlException
                            MessageBox.Show(sqlErr.Message)
                            ' A failed update closes the connection and leaves the handler, so Net
                            ' Total and the form totals are not recalculated.
                            objConn.Close()
                            Exit Sub
                        End Try
                        objConn.Close()
                    End With

                    If CalculateVAT = True Then
                        UpdateDataGridView = False
                        ' The VAT update above must already have run, because the next command
                        ' divides by the table's VAT value. The grid price is rebuilt from the
                        ' value pRetrieveOldValues gives for Sale times the new VAT factor; 100
                        ' with VAT 20 gives 120.
                        grdDetails.CurrentRow.Cells("Sale").Value = pRetrieveOldValues(grdDetails, "Sale", "Sale") * ((grdDetails.CurrentRow.Cells("VAT").Value / 100) + 1)
                        UpdateDataGridView = True
                        Dim vatCommand As New SqlCommand()
                        With vatCommand
                            .Connection = objConn
                            ' The gross price is written back divided by the new VAT rate, so the
                            ' stored price stays net.
                            .CommandText = "UPDATE BillDetailsTemp SET Sale = @Sale / ((VAT) / 100 + 1) WHERE " _
                                                & "BillNo = @BillNo AND BillYear = @BillYear      " _
                                                & " AND Id = @Id AND ProdNumber = @ProdNumber" _
                                                & " AND StationId = @StationId "

                            With .Parameters
                                .AddWithValue("@Sale", grdDetails.CurrentRow.Cells("Sale").Value)
                                .AddWithValue("@BillNo", txtInvNo.Text)
                                .AddWithValue("@BillYear", txtInvYear.Text)
                                .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                .AddWithValue("@StationId", PcName & "Sale")
                            End With

                            objConn.Open()

                            Try
                                .ExecuteNonQuery()
                            Catch sqlErr As SqlException
                                MessageBox.Show(sqlErr.Message)
                            End Try
                            ' Unlike the first command, an error here does not exit, so totals are
                            ' still recalculated.
                            objConn.Close()
                        End With
                    End If

                    ' Cleared while Net Total is written, so the write does not run this handler
                    ' again for the current column.
                    UpdateDataGridView = False
                    With grdDetails.CurrentRow
                        ' Net Total is Sale times Qty less the discount percentage. Sale 10, Qty 3
                        ' and Disc% 10 give 30 / 100 × 90 = 27.
                        .Cells("Net Total").Value = ((.Cells("Sale").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value)
                        If SaleWithUnits Then
                            If grdDetails.Columns.Contains(grdDetails.Columns("Units")) Then
                                ' When selling with units and the Units column exists, UnitPrice
                                ' times Units is added before the discount. For example, (10×3 +
                                ' 2×5) / 100 × 90 = 36.
                                .Cells("Net Total").Value = (((.Cells("Sale").Value * .Cells("Qty").Value) + (.Cells("UnitPrice").Value * .Cells("Units").Value)) / 100) * (100 - .Cells("Disc%").Value)
                            End If
                        End If
                    End With
                    UpdateDataGridView = True

                End If
                ' Runs even when no column was written, for example after a Description search or
                ' a rejected quantity.
                CalculateTotals(False)
            End If
        End If
    End Sub

#End Region

End Class
