' Handles the bill-details grid of the Returns form while it is in editing mode, which every
' handler detects by a "&Save" caption on the New or Modify button. A click on a button column
' either opens the stock list to fill a blank row or deletes a row. The pre-paint handler decides
' which cells of the current row may be edited, based on the row's Type and quantity. A value
' change is written back to the matching BillDetailsTemp row, and then the row's Net Total and the
' form totals are recomputed. The shared UpdateDataGridView flag is switched off whenever code
' writes a cell itself, so the change handler does not run its update again.
Imports System
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

#Region " Properties "
#End Region

#Region "GRD BillDetails"
    ''' <summary>
    ''' Acts only in editing mode and for data rows, since a RowIndex of -1 is the header. It
    ''' branches on the name of the current cell's column, not on e.ColumnIndex.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        'CurrentCell.ColumnIndex & .Name;       ====>           Code && RowIndex for Current Row
        'RowIndex           =>                                  Current Row Index 
        'SelectedRows.Item(0)Cells("Code").Value        =>      Item This Is The "SelectedRow Index" Always 0 For  "Selected Cell" 

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If grdDetails.RowCount <> 0 AndAlso e.RowIndex >= 0 Then
                Select Case grdDetails.Columns.Item(grdDetails.CurrentCell.ColumnIndex).Name
                    Case "grdbtnStock"
                        ' With BelbeNor and a company reference set, stock picking is blocked.
                        If pBelbeNor = True Then
                            If txtComRef.Text <> "" Then
                                Exit Sub
                            End If
                        End If
                        ' Stock picking is allowed only on a row whose Qty is still 0, that is, a
                        ' blank row not yet filled from stock.
                        If grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                            With StockList
                                ' pWareNo is taken from the first pDTConfig row before the modal
                                ' dialog opens. The dialog is disposed once it closes, and the
                                ' chosen product is then read from pProdNumber.
                                pWareNo = pDTConfig.Rows(0).Item("WareNo")
                                .ShowDialog(Me)
                                .Dispose()
                            End With
                            ' If pProdNumber is Nothing, no product was chosen and the row is left
                            ' as it is.
                            If pProdNumber = Nothing Then
                            Else
                                ' pQtyOut follows the Out radio button, so the stock search knows
                                ' the direction of the return.
                                If RbtnOut.Checked = True Then
                                    pQtyOut = True
                                Else
                                    pQtyOut = False
                                End If
                                pSearchForStockValues(Me, "Return", grdDetails, txtRate.Text, pProdNumber, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                                FocusCellAfterList(grdDetails.CurrentRow.Cells("Description")) 'Setting Focus

                                ' The item is inserted only when the search found exactly one
                                ' stock row; with zero or several matches nothing is added here.
                                If pDTStockItems.Rows.Count = 1 Then InsertRowToTableAndGrid()
                            End If

                        End If
                    ' If the delete empties the grid, currency selection is re-enabled and a new
                    ' blank row is added so entry can continue. Totals are recalculated after
                    ' every delete.
                    Case "grdBtnDelete" : DeleteRecordInGrd(grdDetails, "Return")
                        If grdDetails.RowCount = 0 Then
                            cboCurrency.Enabled = True
                            AddGrdDataRowNew()
                        End If
                        CalculateTotals()
                End Select
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs before each row is painted, and always sets read-only state on the grid's current row.
    ''' Code and Net Total are never editable.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            With grdDetails.CurrentRow
                .Cells("Code").ReadOnly = True
                .Cells("Net Total").ReadOnly = True

                ' A Qty of 0 marks an unfilled row. Only Description can be typed there, and
                ' typing it starts the stock lookup in the value-changed handler.
                If .Cells("Qty").Value = 0 Then
                    .Cells("Description").ReadOnly = False
                    .Cells("Treatment").ReadOnly = True
                    .Cells("Qty").ReadOnly = True

                    .Cells("Expiry").ReadOnly = True
                    .Cells("Siz").ReadOnly = True
                    .Cells("Col").ReadOnly = True

                    .Cells("Sale").ReadOnly = True
                    .Cells("Disc%").ReadOnly = True
                    .Cells("VAT").ReadOnly = True
                    .Cells("Cost").ReadOnly = True
                Else    'Checking For Type
                    ' On Out rows, Description is fixed and the price fields are editable. Qty can
                    ' be edited only when CheckQtyTempModifyDelete returns True for this row.
                    If .Cells("Type").Value = "Out" Then
                        .Cells("Description").ReadOnly = True
                        .Cells("Treatment").ReadOnly = False
                        If CheckQtyTempModifyDelete(grdDetails, "Return", False, False) = True Then
                            .Cells("Qty").ReadOnly = False
                        Else
                            .Cells("Qty").ReadOnly = True
                        End If
                        .Cells("Expiry").ReadOnly = True
                        .Cells("Siz").ReadOnly = True
                        .Cells("Col").ReadOnly = True
                        .Cells("Sale").ReadOnly = False
                        .Cells("Disc%").ReadOnly = False
                        .Cells("VAT").ReadOnly = False
                        .Cells("Cost").ReadOnly = False

                    ' On In rows, Qty, Treatment, Disc% and Cost can always be edited. Expiry,
                    ' Siz, Col, Sale and VAT open only when the check passes. A Type other than
                    ' Out or In leaves the cells as they were.
                    ElseIf .Cells("Type").Value = "In" Then
                        .Cells("Description").ReadOnly = True
                        .Cells("Treatment").ReadOnly = False
                        .Cells("Qty").ReadOnly = False
                        If CheckQtyTempModifyDelete(grdDetails, "Return", False, False) = True Then
                            .Cells("Expiry").ReadOnly = False
                            .Cells("Siz").ReadOnly = False
                            .Cells("Col").ReadOnly = False
                            .Cells("Sale").ReadOnly = False
                            .Cells("VAT").ReadOnly = False
                        Else
                            .Cells("Expiry").ReadOnly = True
                            .Cells("Siz").ReadOnly = True
                            .Cells("Col").ReadOnly = True
                            .Cells("Sale").ReadOnly = True
                            .Cells("VAT").ReadOnly = True
                        End If
                        .Cells("Disc%").ReadOnly = False
                        .Cells("Cost").ReadOnly = False
                    End If
                End If

                'Disable Desc For BelbeNor Type
                If pBelbeNor = True Then
                    ' This runs last, so it overrides the Description setting made above for every
                    ' kind of row.
                    If txtComRef.Text <> "" Then
                        .Cells("Description").ReadOnly = True
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops the DataGridView from showing its default error
    ''' dialog for values it cannot format or parse.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

#Region "GridCellValueChanged"
    ''' <summary>
    ''' Works only while UpdateDataGridView is True. Each editable column maps to a BillDetailsTemp
    ''' field name. UpdateCalculation holds SQL appended after the new value, and UpdateVAT asks for
    ''' a second update of Sale.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        '2] Still Catchs For Value Changed While LostFocus While MsgBox
        'CurrentCell.ColumnIndex & .Name;       ====>           Code && RowIndex for Current Row
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateDataGridView = True Then
                Dim UpdateField As String = ""
                Dim UpdateCalculation As String = ""
                Dim UpdateCondition As Boolean = False
                Dim UpdateVAT As Boolean = False
                With grdDetails
                    Select Case .Columns.Item(.CurrentCell.ColumnIndex).Name
                        Case "Description"
                            pWareNo = pDTConfig.Rows(0).Item("WareNo")
                            If RbtnOut.Checked = True Then
                                pQtyOut = True
                            Else
                                pQtyOut = False
                            End If
                            ' The typed description is the search key for the same stock search
                            ' the button uses. Unlike the click path, any non-zero number of
                            ' matches inserts a row.
                            pSearchForStockValues(Me, "Return", grdDetails, txtRate.Text, .CurrentRow.Cells("Description").Value.ToString, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                            If pDTStockItems.Rows.Count = 0 Then
                            Else
                                InsertRowToTableAndGrid()
                            End If
                        Case "Treatment"
                            UpdateField = "Treatment" : UpdateCondition = True
                        Case "Qty"
                            With .CurrentRow
                                ' Out quantities must be above zero and In quantities below zero.
                                ' For example, an In row given Qty 5 is rejected. The value
                                ' returned by pRetrieveOldValues is then written back with the
                                ' flag off, so that write does not re-enter this handler.
                                If .Cells("Type").Value = "Out" And .Cells("Qty").Value <= 0 Then
                                    MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                                    UpdateDataGridView = False
                                    .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Return", "Quantity")
                                    UpdateDataGridView = True
                                    .Cells("Qty").Selected = True
                                    CalculateTotals()
                                ElseIf .Cells("Type").Value = "In" And .Cells("Qty").Value >= 0 Then
                                    MsgBox("Quantity Can Not Be More Than or Equal To Zero")
                                    UpdateDataGridView = False
                                    .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Return", "Quantity")
                                    UpdateDataGridView = True
                                    .Cells("Qty").Selected = True
                                    CalculateTotals()
                                Else
                                    ' A valid quantity is saved only when CheckQtyTempModifyDelete
                                    ' passes. Otherwise nothing is written and Net Total is not
                                    ' recomputed.
                                    If CheckQtyTempModifyDelete(grdDetails, "Return", False, True) = True Then
                                        UpdateField = "Quantity" : UpdateCondition = True
                                    End If
                                End If
                            End With
                        Case "Expiry"
                            With .CurrentRow
                                ' Dates on or before 1753-01-01, the lowest value SQL Server's
                                ' datetime accepts, or on or after 9999-12-31 are cleared to
                                ' DBNull. The field is then saved in either case.
                                If .Cells("Expiry").Value IsNot DBNull.Value Then
                                    Dim ExpDat As Date = .Cells("Expiry").Value
                                    If ExpDat.Date <= "1753-01-01" Or ExpDat.Date >= "9999-12-31" Then
                                        .Cells("Expiry").Value = DBNull.Value
                                    End If
                                End If
                                UpdateField = "ExpDate" : UpdateCondition = True
                            End With

                        ' The grid shows Sale with VAT included, and the stored value divides it
                        ' by the VAT already stored in that row. For example, Sale 120 with VAT 20
                        ' is stored as 120 / 1.2 = 100.
                        Case "Sale"
                            'Saving Sale Without VAT
                            UpdateField = "Sale" : UpdateCalculation = " / ((VAT) / 100 + 1) " : UpdateCondition = True
                        Case "Cost"
                            UpdateField = "Cost" : UpdateCondition = True
                        Case "Disc%"
                            UpdateField = "Discount" : UpdateCondition = True
                        Case "VAT"
                            ' A VAT change also re-derives the displayed Sale and stores it again,
                            ' further below.
                            UpdateField = "VAT" : UpdateCondition = True : UpdateVAT = True
                        Case "Siz"
                            UpdateField = "Siz" : UpdateCondition = True
                        Case "Col"
                            UpdateField = "Col" : UpdateCondition = True
                    End Select


                    ' The field name always comes from the fixed set above, while the value goes
                    ' in as a parameter. The row is identified by bill number, year, Id, product
                    ' code and a station id made of PcName plus "Return".
                    If UpdateCondition = True Then
                        Dim sqlComm As New SqlCommand
                        With sqlComm
                            .Connection = objConn
                            .CommandText = "UPDATE BillDetailsTemp SET " & UpdateField & " = @Header " & UpdateCalculation & " WHERE BillNo = @BillNo AND BillYear = @BillYear  " & _
                                " AND Id = @Id AND ProdNumber = @ProdNumber  " & _
                                " AND StationId = @StationId "
                            With .Parameters
                                ' The new value is read from the current row by the current
                                ' column's name, which is the cell that changed.
                                .AddWithValue("@Header", grdDetails.CurrentRow.Cells(grdDetails.Columns.Item(grdDetails.CurrentCell.ColumnIndex).Name).Value)
                                .AddWithValue("@BillNo", txtInvNo.Text)
                                .AddWithValue("@BillYear", txtInvYear.Text)
                                .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                .AddWithValue("@StationId", PcName & "Return")
                            End With
                            ' A SQL error is shown in a message box and the handler carries on, so
                            ' Net Total and totals are still recomputed.
                            objConn.Open()
                            Try
                                .ExecuteNonQuery()
                            Catch ex As System.Data.SqlClient.SqlException
                                MessageBox.Show(ex.Message)
                            End Try
                            objConn.Close()
                        End With

                        If UpdateVAT = True Then
                            UpdateDataGridView = False
                            ' Sale is rebuilt as the value pRetrieveOldValues returns for Sale,
                            ' times (new VAT / 100 + 1). With a stored 100 and VAT now 10, the
                            ' grid shows 110. The following update divides by the VAT already
                            ' saved and stores 100 again.
                            grdDetails.CurrentRow.Cells("Sale").Value = pRetrieveOldValues(grdDetails, "Return", "Sale") * ((grdDetails.CurrentRow.Cells("VAT").Value / 100) + 1)
                            UpdateDataGridView = True
                            Dim sqlCommSale As New SqlCommand
                            With sqlCommSale
                                .Connection = objConn
                                .CommandText = "UPDATE BillDetailsTemp SET Sale = @Sale" & " / ((VAT) / 100 + 1)" & " WHERE BillNo = @BillNo AND BillYear = @BillYear" & _
                                "       AND Id = @Id AND ProdNumber = @ProdNumber" & _
                                " AND StationId = @StationId "
                                With .Parameters
                                    .AddWithValue("@Sale", grdDetails.CurrentRow.Cells("Sale").Value)
                                    .AddWithValue("@BillNo", txtInvNo.Text)
                                    .AddWithValue("@BillYear", txtInvYear.Text)
                                    .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                    .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                    .AddWithValue("@StationId", PcName & "Return")
                                End With
                                objConn.Open()
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As System.Data.SqlClient.SqlException
                                    MessageBox.Show(ex.Message)
                                End Try
                                objConn.Close()
                            End With
                        End If

                        With grdDetails.CurrentRow
                            ' Net Total uses Cost, not Sale. Cost 10, Qty 3 and Disc% 10 give 30 /
                            ' 100 * 90 = 27. A negative In quantity gives a negative total.
                            ' Writing the cell raises this handler again; the flag keeps that
                            ' from repeating the update (Mono raises it even for an unchanged value).
                            UpdateDataGridView = False
                            .Cells("Net Total").Value = ((.Cells("Cost").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value)
                            UpdateDataGridView = True
                        End With
                    End If
                End With
                ' Runs after every handled change in editing mode, including Description lookups,
                ' rejected quantities and changes that wrote nothing.
                CalculateTotals()

            End If
        End If
    End Sub
#End Region
End Class
