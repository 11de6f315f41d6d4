' Keeps a stock transfer's detail grid and its rows in the BillDetailsTemp table in step while the
' form is in edit mode, which the code detects by a Save caption on the New or Modify button.
' Every temp row is keyed by bill number, bill year and a station id made from PcName plus
' "Transfer". Items found by a description search or picked from the stock list arrive in
' pDTStockItems. InsertRowToTableAndGrid consumes that table: it inserts or increments a temp row,
' fills the grid, then clears the table. Code that writes cells first turns the shared
' UpdateDataGridView flag off, so grdDetails_CellValueChanged does not save those values back.
Imports MultiLibrary.AlvetraClass

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

#Region "Header Section"

    ''' <summary>
    ''' The second warehouse list is refilled from the first only in edit mode; outside editing, a
    ''' change of source warehouse does nothing here.
    ''' </summary>
    Private Sub cboWare1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWare1.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            FillandCboWare2(True)
        End If
    End Sub

#End Region

#Region "Details Section"

    ''' <summary>
    ''' Reads the first row of pDTStockItems, which pSearchForStockValues fills beforehand. It
    ''' either inserts a new BillDetailsTemp row or adds one unit to a matching row, then shows the
    ''' same change in the grid. It exits at once when the table is empty. mRowId holds the Id of a
    ''' matching line, and zero means a new line is inserted.
    ''' </summary>
    Private Sub InsertRowToTableAndGrid()
        If pDTStockItems.Rows.Count = 0 Then Exit Sub
        Dim mAutoId As Integer
        Dim mInsertNewRow As Boolean = True
        Dim mRowIndex As Integer
        ' The Id is taken before the insert and is also written to the grid's Id cell. Later edits
        ' and merges find the row by that Id.
        mAutoId = FillBillTmpAutoId()
        Dim mRowId As Integer
        mRowId = 0
        ' Lines for the same item are merged only when config character 49 is "1". Otherwise
        ' mRowId stays 0, and each pick becomes its own line even for an identical item.
        If pCurrentConfig.Substring(49, 1) = 1 Then
            mRowId = CheckExistItemInGrd("Transfer", "Out", "In", txtInvNo.Text, txtInvYear.Text)
        End If
        Dim objCommand As New SqlClient.SqlCommand
        With objCommand
            'insert new row
            .Connection = objConn
            If mRowId = 0 Then
                mInsertNewRow = True
                .CommandText = "INSERT INTO BillDetailsTemp " & _
                               "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId) " & _
                               "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Qty, @ExpDate, @Discount, @Cost, @Sale, @VAT, @WareNo, @Id, @StationId, @Siz, @Col, @PriceId) "
            Else 'if exist then update it
                mInsertNewRow = False
                ' The update matches on every column that tells lines apart. COALESCE(...,0) lets
                ' a NULL expiry, size or colour match another NULL, because NULL = NULL is not
                ' true in SQL.
                .CommandText = "UPDATE BillDetailsTemp " & _
                               "SET    Quantity = Quantity + @Qty " & _
                               "WHERE BillNo = @BillNo   AND BillYear = @BillYear " & _
                               "  AND ProdNumber = @ProdNumber   AND BillType = @BillType " & _
                               "  AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0)   AND VAT = @VAT " & _
                               "  AND WareNo = @WareNo   AND StationId = @StationId " & _
                               "  AND COALESCE(Siz, 0) = COALESCE(@Siz, 0)   AND COALESCE(Col, 0) = COALESCE(@Col, 0)   AND PriceId = @PriceId "
            End If
            With .Parameters
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@ProdNumber", pDTStockItems.Rows(0).Item("ProdNumber"))
                ' Config character 36 chooses the price source: "0" uses Sale, anything else uses
                ' Price. The grid display below makes the same choice, so both places must change
                ' together.
                If pCurrentConfig.Substring(36, 1) = 0 Then
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Sale"))
                Else
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Price"))
                End If
                .AddWithValue("@Cost", pDTStockItems.Rows(0).Item("AvgCost"))
                .AddWithValue("@Discount", 0)
                .AddWithValue("@VAT", pDTStockItems.Rows(0).Item("VAT"))
                .AddWithValue("@WareNo", pDTStockItems.Rows(0).Item("IteWare"))
                ' This station id scopes temp rows to this machine and to transfers, and every
                ' query in this file filters on it.
                .AddWithValue("@StationId", PcName & "Transfer")
                .AddWithValue("@ExpDate", pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@Siz", pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", pDTStockItems.Rows(0).Item("IteCol"))
                .AddWithValue("@PriceId", pDTStockItems.Rows(0).Item("PriceId"))
                .AddWithValue("@Id", mAutoId)
                ' Out lines start at +1 and In lines at -1; on the merge path the same amount is
                ' added to Quantity. Both callers in this file set pQtyOut to True first.
                If pQtyOut = True Then
                    .AddWithValue("@BillType", "Out")
                    .AddWithValue("@Qty", "1")
                Else
                    .AddWithValue("@BillType", "In")
                    .AddWithValue("@Qty", "-1")
                End If
            End With
            ' The connection is opened and closed around the one command. An SqlException is shown
            ' in a message box, and the grid update below still runs after it.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch myerror As SqlClient.SqlException
                MsgBox(myerror.Message)
            End Try
            objConn.Close()
        End With

        ' The flag is off so the cell writes below do not re-enter CellValueChanged and issue
        ' their own updates.
        UpdateDataGridView = False
        With grdDetails.CurrentRow
            If mInsertNewRow = True Then
                .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                .Cells("Expiry").Value = pDTStockItems.Rows(0).Item("ExpDate")
                .Cells("Size & Color").Value = pDTStockItems.Rows(0).Item("SizCol")
                .Cells("Cost").Value = pDTStockItems.Rows(0).Item("AvgCost")
                .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                If pCurrentConfig.Substring(36, 1) = 0 Then
                    ' The grid shows the sale price with VAT included. For example, Sale 100 with
                    ' VAT 15 shows 100 * (15 / 100 + 1) = 115. The Sale edit path divides by the
                    ' same factor before storing.
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Sale") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                Else
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Price") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                End If
                .Cells("Siz").Value = pDTStockItems.Rows(0).Item("IteSiz")
                .Cells("Col").Value = pDTStockItems.Rows(0).Item("IteCol")
                .Cells("PriceId").Value = pDTStockItems.Rows(0).Item("PriceId")
                .Cells("WareNo").Value = pDTStockItems.Rows(0).Item("IteWare")
                .Cells("Id").Value = mAutoId
                ' Type and Qty are read back through pRetrieveOldValues rather than set from
                ' pQtyOut. The sign check in CellValueChanged later compares against this Type.
                .Cells("Type").Value = pRetrieveOldValues(grdDetails, "Transfer", "BillType")
                .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Transfer", "Quantity")
                ' Net total is cost times quantity, with no VAT or discount: cost 8 and quantity 3
                ' give 24. A negative quantity on an In line gives a negative total and red text.
                .Cells("Net Total").Value = .Cells("Cost").Value * .Cells("Qty").Value
                If .Cells("Qty").Value < 0 Then .DefaultCellStyle.ForeColor = Color.Red
                ' Once a line exists the source warehouse is locked. It is re-enabled only when
                ' deleting empties the grid and pLocType is 0.
                cboWare1.Enabled = False
            Else
                ' Merge path: find the grid row whose Id equals mRowId and apply the same plus or
                ' minus one as the SQL did. Its net total is then recomputed, so quantity 2
                ' becoming 3 at cost 5 gives 15.
                With grdDetails
                    For mRowIndex = 0 To .RowCount - 1 Step 1
                        If .Rows(mRowIndex).Cells("Id").Value = mRowId Then
                            If pQtyOut = True Then
                                .Rows(mRowIndex).Cells("Qty").Value += 1
                            Else
                                .Rows(mRowIndex).Cells("Qty").Value -= 1
                            End If
                            .Rows(mRowIndex).Cells("Net Total").Value = _
                                .Rows(mRowIndex).Cells("Cost").Value * .Rows(mRowIndex).Cells("Qty").Value
                            Exit For
                        End If
                    Next
                End With
                ' The current row only held the search text, and the item went to the existing
                ' line. Blanking it leaves the row ready for the next entry.
                .Cells("Description").Value = ""
            End If

        End With
        UpdateDataGridView = True
        CalculateTotals()
        ' When the last row holds a nonzero quantity, an Enter keystroke is queued after the edit
        ' commits. grdDetails_KeyDown turns that keystroke into a call to AddGrdDataRowMod.
        If grdDetails.Rows(grdDetails.RowCount - 1).Cells("Qty").Value <> 0 Then
            SendKeysAfterCommit(Me, "{ENTER}")
        End If

        ' Clearing marks the pick as used up, so a later call with nothing new exits at the
        ' row-count check.
        pDTStockItems.Clear()
        pDTStockItems.Dispose()
    End Sub

    Private Sub UpdateCostSale()
        ' This name is concatenated into the SQL to choose both the Stock price column and its
        ' currency column (SaleCurr). Here it is fixed to "Sale".
        Dim mAvgCostCurrency As String = "Sale"
        Dim objCommand As New SqlClient.SqlCommand
        With objCommand
            .Connection = objConn
            .CommandText = "UPDATE BillDetailsTemp " & _
                           "SET    Cost = (b.AvgCost * c.CurrRate) / @Rate, " & _
                           "       Sale = (b." & mAvgCostCurrency & " * d.CurrRate) / @Rate " & _
                           "FROM   BillDetailsTemp a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                           "       INNER JOIN Currencys c ON b.AvgCostCurr = c.CurrNo " & _
                           "       INNER JOIN Currencys d ON b." & mAvgCostCurrency & "Curr = d.CurrNo " & _
                           "WHERE  a.BillNo = @BillNo And a.BillYear = @BillYear AND a.StationId = @StationId "
            With .Parameters
                .AddWithValue("@Rate", txtRate.Text)
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@StationId", PcName & "Transfer")
            End With
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch myerror As SqlClient.SqlException
                MsgBox(myerror.Message)
            End Try
            objConn.Close()
        End With
        ' The grid is rebuilt from the temp table because the update can change many lines at
        ' once.
        FillDetailsTemp()
        AddGrdDataRowNew()
    End Sub

    ''' <summary>
    ''' Saves a single cell edit to the temp row found by bill number, year, Id, product code and
    ''' station. It runs only in edit mode with UpdateDataGridView on. Description starts a stock
    ''' search, and the other handled columns set mFieldName for the shared UPDATE below.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateDataGridView = True Then
                Dim mFieldName As String = ""
                Dim mOtherHeader As String = ""
                Dim mUpdateHeader As Boolean = False
                Dim mVatChanged As Boolean = False

                With grdDetails
                    Select Case .Columns(.CurrentCell.ColumnIndex).Name
                        Case "Description"
                            ' The typed description is used as a search key in the first
                            ' warehouse. Any result is passed to InsertRowToTableAndGrid.
                            pQtyOut = True
                            pWareNo = cboWare1.SelectedValue
                            pSearchForStockValues(Me, "Transfer", grdDetails, txtRate.Text, _
                                                  .CurrentRow.Cells("Description").Value.ToString, Sale.ckBxWSale.Checked, _
                                                  StockList.txtSearch, Sale, Items, StockList)
                            If pDTStockItems.Rows.Count <> 0 Then InsertRowToTableAndGrid()
                        Case "ProdNote"
                            ' The ProdNote column is stored in the Treatment field.
                            mFieldName = "Treatment"
                            mUpdateHeader = True
                        Case "Qty"
                            With .CurrentRow
                                ' Sign rule: Out lines need a quantity above zero and In lines
                                ' need one below zero. A breaking value is restored from the
                                ' stored quantity with the flag off, so the restore is not saved,
                                ' and the cell is reselected. For example, typing 0 on an Out line
                                ' brings back the previous amount.
                                If .Cells("Type").Value = "Out" And .Cells("Qty").Value <= 0 Then
                                    MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                                    UpdateDataGridView = False
                                    .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Transfer", "Quantity")
                                    UpdateDataGridView = True
                                    .Cells("Qty").Selected = True
                                    CalculateTotals()
                                ElseIf .Cells("Type").Value = "In" And .Cells("Qty").Value >= 0 Then
                                    MsgBox("Quantity Can Not Be More Than or Equal To Zero")
                                    UpdateDataGridView = False
                                    .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Transfer", "Quantity")
                                    UpdateDataGridView = True
                                    .Cells("Qty").Selected = True
                                    CalculateTotals()
                                Else
                                    ' A quantity with a valid sign is saved only when
                                    ' CheckQtyTempModifyDelete returns True. Otherwise nothing is
                                    ' written and the net total is left alone.
                                    If CheckQtyTempModifyDelete(grdDetails, "Transfer", False, True) = True Then
                                        mFieldName = "Quantity"
                                        mUpdateHeader = True
                                    End If
                                End If
                            End With
                        Case "Cost"
                            mFieldName = "Cost"
                            mUpdateHeader = True
                        Case "Sale"
                            mFieldName = "Sale"
                            ' A sale typed in the grid includes VAT, and this suffix divides it
                            ' back out before storing. For example, typing 115 with VAT 15 stores
                            ' 115 / (15 / 100 + 1) = 100.
                            mOtherHeader = " / ((VAT) / 100 + 1) "
                            mUpdateHeader = True
                        Case "Disc%"
                            mFieldName = "Discount"
                            mUpdateHeader = True

                        ' A VAT change also needs the shown sale price recalculated, which happens
                        ' after the update below.
                        Case "VAT"
                            mFieldName = "VAT"
                            mUpdateHeader = True
                            mVatChanged = True
                    End Select

                    If mUpdateHeader = True Then
                        Dim objCommand As New SqlClient.SqlCommand
                        With objCommand
                            .Connection = objConn
                            ' The column name comes only from the Select cases above. The new
                            ' value, taken from the current column's cell, goes in as a parameter.
                            .CommandText = "UPDATE BillDetailsTemp SET " & mFieldName & " = @Header " & mOtherHeader & _
                                           " WHERE BillNo = @BillNo AND BillYear = @BillYear   " & _
                                           "AND Id = @Id AND ProdNumber = @ProdNumber   AND StationId = @StationId "

                            With .Parameters
                                .AddWithValue("@Header", grdDetails.CurrentRow.Cells(grdDetails.Columns(grdDetails.CurrentCell.ColumnIndex).Name).Value)
                                .AddWithValue("@BillNo", txtInvNo.Text)
                                .AddWithValue("@BillYear", txtInvYear.Text)
                                .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                .AddWithValue("@StationId", PcName & "Transfer")
                            End With
                            objConn.Open()
                            Try
                                .ExecuteNonQuery()
                            Catch sqlerror As SqlClient.SqlException
                                MessageBox.Show(sqlerror.Message)
                            End Try
                            objConn.Close()
                        End With

                        ' After the new VAT is saved, the shown sale is rebuilt from the stored
                        ' net sale times the new factor: net 100 with VAT now 10 shows 110. That
                        ' figure is then written back divided by the stored VAT, which now holds
                        ' the new rate, so the net sale is kept.
                        If mVatChanged = True Then
                            UpdateDataGridView = False
                            .CurrentRow.Cells("Sale").Value = pRetrieveOldValues(grdDetails, "Transfer", "Sale") * _
                                ((grdDetails.CurrentRow.Cells("VAT").Value / 100) + 1)
                            UpdateDataGridView = True

                            Dim objSaleCommand As New SqlClient.SqlCommand
                            With objSaleCommand
                                .Connection = objConn
                                .CommandText = "UPDATE BillDetailsTemp SET Sale = @Sale / ((VAT) / 100 + 1) " & _
                                               "WHERE BillNo = @BillNo AND BillYear = @BillYear " & _
                                               "      AND Id = @Id AND ProdNumber = @ProdNumber AND StationId = @StationId "

                                With .Parameters
                                    .AddWithValue("@Sale", grdDetails.CurrentRow.Cells("Sale").Value)
                                    .AddWithValue("@BillNo", txtInvNo.Text)
                                    .AddWithValue("@BillYear", txtInvYear.Text)
                                    .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                    .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                    .AddWithValue("@StationId", PcName & "Transfer")
                                End With
                                objConn.Open()
                                Try
                                    .ExecuteNonQuery()
                                Catch sqlerror As SqlClient.SqlException
                                    MessageBox.Show(sqlerror.Message)
                                End Try
                                objConn.Close()
                            End With
                        End If

                        'total=cost*qty
                        With .CurrentRow
                            ' Writing the cell raises this handler again (Mono raises it even for
                            ' an unchanged value); the flag keeps that from repeating the update.
                            UpdateDataGridView = False
                            .Cells("Net Total").Value = .Cells("Cost").Value * .Cells("Qty").Value
                            UpdateDataGridView = True
                        End With
                    End If
                End With
                ' Totals are refreshed after every handled edit in edit mode, including edits that
                ' were rejected or not saved.
                CalculateTotals()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter calls AddGrdDataRowMod. This is also the path taken by the keystroke queued in
    ''' InsertRowToTableAndGrid.
    ''' </summary>
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        If e.KeyCode = Keys.Enter Then
            AddGrdDataRowMod()
        ElseIf e.KeyCode = Keys.Down Then

        End If
    End Sub

    ''' <summary>
    ''' Handles the button columns in edit mode. Clicks on headers, where the row index is negative,
    ''' or on an empty grid are ignored.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If grdDetails.RowCount = 0 Or e.RowIndex < 0 Then Exit Sub
            With grdDetails
                Select Case .Columns(.CurrentCell.ColumnIndex).Name
                    Case "grdbtnStock"
                        ' The stock list opens only from a row whose quantity is 0, meaning a row
                        ' with no item yet. If pProdNumber is Nothing after the dialog, nothing
                        ' was chosen. Here exactly one match is required to insert, while the
                        ' Description search accepts any nonzero count.
                        If grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                            With StockList
                                pWareNo = cboWare1.SelectedValue
                                .ShowDialog(Me)
                                .Dispose()
                                If pProdNumber = Nothing Then Exit Sub
                                pQtyOut = True
                                pWareNo = cboWare1.SelectedValue
                                pSearchForStockValues(Me, "Transfer", grdDetails, txtRate.Text, _
                                                      pProdNumber, Sale.ckBxWSale.Checked, _
                                                      StockList.txtSearch, Sale, Items, StockList)
                                FocusCellAfterList(grdDetails.CurrentRow.Cells("Description"))
                                If pDTStockItems.Rows.Count = 1 Then InsertRowToTableAndGrid()
                            End With
                        End If
                    Case "grdBtnDelete"
                        ' If deleting leaves the grid empty, a new entry row is added and the
                        ' warehouse may be chosen again when pLocType is 0.
                        DeleteRecordInGrd(grdDetails, "Transfer")
                        If grdDetails.RowCount = 0 Then
                            AddGrdDataRowNew()
                            If pLocType = 0 Then cboWare1.Enabled = True
                        End If
                        CalculateTotals()
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets which cells of the current row can be edited before it is painted. A row with quantity
    ''' 0 allows only Description for searching, while a row holding an item allows Qty, Cost, Sale
    ''' and VAT. Any exception, such as there being no current row, is caught so painting continues.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                With grdDetails.CurrentRow
                    If .Cells("Qty").Value = 0 Then
                        .Cells("Description").ReadOnly = False
                        .Cells("Qty").ReadOnly = True
                        .Cells("Expiry").ReadOnly = True
                        .Cells("Size & Color").ReadOnly = True
                        .Cells("Cost").ReadOnly = True
                        .Cells("Sale").ReadOnly = True
                        .Cells("VAT").ReadOnly = True
                        .Cells("Net Total").ReadOnly = True
                    Else
                        .Cells("Description").ReadOnly = True
                        .Cells("Qty").ReadOnly = False
                        .Cells("Expiry").ReadOnly = True
                        .Cells("Size & Color").ReadOnly = True
                        .Cells("Cost").ReadOnly = False
                        .Cells("Sale").ReadOnly = False
                        .Cells("VAT").ReadOnly = False
                        .Cells("Net Total").ReadOnly = True

                    End If
                End With
            Catch myerror As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handling this event, even with an empty body, stops the DataGridView from showing its
    ''' default error dialog when a cell value cannot be converted.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

#End Region

End Class
