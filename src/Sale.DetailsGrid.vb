' Checks and reacts to the rows of the sale details grid: expiry warnings, no-discount
' highlighting, double-clicks, key presses, clicks on the stock, delete and numeric cells, and
' per-row edit locks before painting. Each edit path runs only while btnNew or btnModify shows
' "&Save", which is the form's editing state. Feature switches are single characters read by
' position from pCurrentConfig and pCurrentSecurity, and the value 1 turns a feature on.
' UpdateDataGridView is cleared around message boxes so that RowPrePaint skips its locking logic.
' Touch-mode numbers come back from CardSwipe in pStrLCard and are typed into the grid with
' SendKeys.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region "VARIABLES DECLARATION"

#End Region
#Region "FORM CONTROL Movement"

    ''' <summary>
    ''' Runs only in editing mode for the row at intRowIndex. A missing or non-date Expiry value is
    ''' skipped, and any exception, including a failed query, is swallowed by the empty Catch. When
    ''' config position 40 is on, it first warns if stock with an earlier expiry is still available.
    ''' It then always colours the cell by the months left.
    ''' </summary>
    Private Sub CheckExpiryDate(ByVal intRowIndex As Integer)
        If btnNew.Text = "&Save" Or (btnModify.Text = "&Save" And grdDetails.RowCount <> 0) Then
            Dim intDifference As Long
            Try
                If grdDetails.Rows(intRowIndex).Cells("Expiry").Value IsNot System.DBNull.Value Then
                    Dim strExpiryDate As Date = CDate(grdDetails.Rows(intRowIndex).Cells("Expiry").Value)
                    ' Available Qty (IteQty- SumQty > 0)
                    If pCurrentConfig.Substring(40, 1) = 1 Then
                        ' The query lists expiry dates of Items rows for this code whose quantity,
                        ' minus the quantities summed in ViewSumQtyBillDTemp for the same expiry,
                        ' warehouse, size, colour and price, is still above zero. Fill opens and
                        ' closes objConn itself when it is closed.
                        Dim DaCheck As New SqlDataAdapter
                        Dim DtCheck As New DataTable
                        With DaCheck
                            .SelectCommand = New SqlCommand
                            With .SelectCommand
                                .Connection = objConn
                                .CommandText = "SELECT a.IteExpdate FROM  " & _
                                " Items a LEFT OUTER JOIN ViewSumQtyBillDTemp b " & _
                                "       ON a.IteNo = b.ProdNumber " & _
                                "       AND COALESCE(a.IteExpdate, 0) = COALESCE(b.ExpDate, 0) " & _
                                "       AND a.IteWare = b.WareNo AND a.IteSiz = b.Siz " & _
                                "       AND a.IteCol = b.Col AND a.PriceId = b.PriceId" & _
                                " WHERE  a.IteExpdate IS NOT NULL " & _
                                "       AND a.IteNo = @IteNo " & _
                                "       AND (COALESCE(a.IteQty, 0) - COALESCE(b.SumQty, 0)) > 0 "
                                .Parameters.AddWithValue("@IteNo", grdDetails.Rows(intRowIndex).Cells("Code").Value)
                            End With
                            DtCheck.Clear()
                            .Fill(DtCheck)
                        End With
                        Dim ExistLesserExp As Boolean = False
                        Dim ExpDate As Date
                        ' Stops at the first stock date earlier than the row's expiry. There is no
                        ' ORDER BY, so the date reported may not be the earliest one.
                        For i As Integer = 0 To DtCheck.Rows.Count - 1
                            If DtCheck.Rows(i)("IteExpdate") < strExpiryDate Then
                                ExistLesserExp = True
                                ExpDate = DtCheck.Rows(i)("IteExpdate")
                                Exit For
                            End If
                        Next
                        If ExistLesserExp = True Then
                            ' The flag is cleared while the modal box is open so that RowPrePaint
                            ' does not rework read-only states during that time.
                            UpdateDataGridView = False
                            MsgBox("You still have lesser expiry date " & ExpDate.Month & "/" & ExpDate.Year & " in the stock.", MsgBoxStyle.Information, "Attention!")
                            UpdateDataGridView = True
                        End If
                    End If
                    ' DateDiff by month counts calendar-month boundaries and ignores days. For
                    ' example, 31 January to 1 February gives 1, and an expiry later in the
                    ' current month gives 0, which is reported as expired.
                    intDifference = DateDiff(DateInterval.Month, Now(), strExpiryDate)
                    If intDifference <= 0 Then
                        lblMessage.Text = "Attention this item expired!"
                        Call MessageBeep(1)
                        grdDetails.Rows(intRowIndex).Cells("Expiry").Style.ForeColor = Color.Red
                        grdDetails.Rows(intRowIndex).Cells("Expiry").Style.BackColor = Color.Yellow
                    ElseIf intDifference <= pCurrentConfig.Substring(3, 1) Then
                        ' The threshold is the digit at config position 3. With a digit of 3 and 2
                        ' months left, the message reads "in 2 months" and only the text turns
                        ' red, without the yellow background used for expired items.
                        lblMessage.Text = "Attention this item will expired in " & intDifference & " months!"
                        Call MessageBeep(1)
                        grdDetails.Rows(intRowIndex).Cells("Expiry").Style.ForeColor = Color.Red
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Marks the row's Disc% cell yellow when the product's Stock row does not allow a discount.
    ''' Unlike CheckExpiryDate, this opens objConn explicitly, so objConn must be closed on entry.
    ''' </summary>
    Private Sub CheckDiscount(ByVal intRowIndex As Integer)
        If btnNew.Text = "&Save" Or (btnModify.Text = "&Save" And grdDetails.RowCount <> 0) Then
            ' The outer test lets new-sale mode through even with no rows, so this guard is what
            ' prevents indexing into an empty grid.
            If grdDetails.RowCount = 0 Then
                Exit Sub
            End If
            If grdDetails.Rows(intRowIndex).Cells("Code").Value IsNot System.DBNull.Value Then
                ' Code is converted to Integer here, so a non-numeric code would throw. No handler
                ' in this method catches that.
                Dim intProductNumber As Integer = grdDetails.Rows(intRowIndex).Cells("Code").Value
                Dim blnProdDisc As Boolean = False
                With New SqlCommand
                    .Connection = objConn
                    .CommandText = "SELECT COALESCE(ProdIsDisc, 0) FROM Stock WHERE ProdNumber = @ProdNumber "
                    .Parameters.AddWithValue("@ProdNumber", intProductNumber)
                    objConn.Open()
                    Try
                        ' ExecuteScalar returns Nothing when the product has no Stock row.
                        ' Convert.ToBoolean then gives False, so unknown products, like those
                        ' with a NULL flag, are also marked as allowing no discount.
                        blnProdDisc = Convert.ToBoolean(.ExecuteScalar())
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    Finally
                        ' Closing in Finally keeps the shared connection closed for the next
                        ' caller, even after a SQL error.
                        objConn.Close()
                    End Try
                End With
                ' The yellow background is never reset, so a row changed to a discountable product
                ' keeps the highlight.
                If blnProdDisc = False Then
                    grdDetails.Rows(intRowIndex).Cells("Disc%").Style.BackColor = Color.Yellow
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without the touch panel: nothing happens for an empty grid, a blank description, or the
    ''' Treatment, delete or stock columns. Otherwise the product opens in the Stock form, but only
    ''' when that form is not itself being edited, and a double-click on Qty opens unit selection
    ''' instead. With the touch panel, Qty and Disc% open a keypad.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        If PanelTouch.Visible = False Then
            Try
                With grdDetails
                    If .RowCount = 0 Then
                    ElseIf grdDetails.CurrentRow.Cells("Description").Value = "" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "Treatment" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnDelete" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "grdbtnStock" Then
                    ElseIf Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                        If grdDetails.CurrentRow.Cells("Qty").Selected = True Then
                            SelectUnits()
                            Exit Sub
                        End If
                        Stock.MdiParent = MainMenu
                        Stock.Show()
                        Stock.Select()
                        Try
                            pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                            Stock.FindStockItem(pProdNumber)
                        Catch ex As Exception
                        End Try
                    End If
                End With
            Catch ex As Exception
            End Try
        Else
            With grdDetails
                If .Columns(.SelectedCells(0).ColumnIndex).Name = "Qty" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "Disc%" Then
                    With CardSwipe
                        ' Config position 85 selects the large centred keypad. Otherwise a
                        ' 70-pixel-high strip is shown.
                        If pCurrentConfig.Substring(85, 1) = 1 Then
                            .lblTitle.Text = "Enter Number"
                            .txtCode.UseSystemPasswordChar = False
                            .Size = New System.Drawing.Point(452, 520)
                            .BackColor = System.Drawing.SystemColors.ActiveCaption
                            .StartPosition = FormStartPosition.CenterScreen
                        Else
                            .Size = New Point(452, 70)
                        End If
                        .ShowDialog(Me)
                        ' Disposing after the dialog closes makes the next use of the default
                        ' CardSwipe instance create a new form.
                        .Dispose()
                    End With
                    ' Empty input cancels. Input that is not a decimal becomes 0, so keystrokes
                    ' typed into the cell are always a number.
                    If pStrLCard = "" Then Exit Sub
                    Try
                        Convert.ToDecimal(pStrLCard)
                    Catch ex As Exception
                        pStrLCard = 0
                    End Try
                    ' The value is typed into the active cell and Enter commits it, so the normal
                    ' grid edit and KeyDown path process the entry.
                    SendKeys.Send(pStrLCard)
                    SendKeys.Send("{ENTER}")
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' When config position 68 is on, Enter on a filled Qty cell opens unit selection, and
    ''' e.Handled stops the grid from moving to the next row. AddGrdDataRowMod runs after every
    ''' Enter either way. Down on an empty line (Qty 0) moves focus to the total field instead.
    ''' </summary>
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        If e.KeyCode = Keys.Return Then
            'TURN OFF THE ENTER BEEPS
            If pCurrentConfig.Substring(68, 1) = 1 Then
                If grdDetails.CurrentRow.Cells("Qty").Value <> 0 Then
                    If grdDetails.CurrentRow.Cells("Qty").Selected = True Then
                        SelectUnits()
                        e.Handled = True
                    End If
                End If
            End If
            AddGrdDataRowMod()
        ElseIf e.KeyCode = Keys.Down Then
            If grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                txtTotalTTC.Focus()
                txtTotalTTC.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only in editing mode with at least one row. The action is chosen by the clicked column
    ''' name.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") AndAlso grdDetails.RowCount <> 0 Then
            Dim strColumnName As String = grdDetails.Columns(grdDetails.CurrentCell.ColumnIndex).Name
            If strColumnName = "grdbtnStock" Then
                ' Picking from the stock list is allowed only on an empty line. The list works on
                ' the warehouse from the first config row and returns its choice in pProdNumber.
                If grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                    With StockList
                        pWareNo = pDTConfig.Rows(0)("WareNo")
                        .ShowDialog(Me)
                        .Dispose()
                    End With
                    If pProdNumber = Nothing Then
                    Else
                        If RbtnSale.Checked = True Then
                            ' pQtyOut tells the stock search whether this document takes quantity
                            ' out: a sale does, other types do not.
                            pQtyOut = True
                        Else
                            pQtyOut = False
                        End If
                        'FIND STOCK ITEM AND OUTPUT TO GRID
                        Call pSearchForStockValues(Me, "Sale", grdDetails, CDec(txtRate.Text), pProdNumber, ckBxWSale.Checked, StockList.txtSearch, Me, Items, StockList)
                        FocusCellAfterList(grdDetails.CurrentRow.Cells("Description"))
                        ' The row is inserted directly only when the search found exactly one
                        ' stock match.
                        If pDTStockItems.Rows.Count = 1 Then Call InsertRowToTableAndGrid()
                    End If
                End If
            ElseIf strColumnName = "grdBtnDelete" Then
                ' Clicking delete on a blank line only moves the selection to Description. It does
                ' not delete anything.
                If grdDetails.CurrentRow.Cells("Description").Value.ToString = "" And grdDetails.CurrentRow.Cells("Qty").Value = 0 Then
                    grdDetails.CurrentRow.Cells("Description").Selected = True
                Else
                    'DELETE STOCK DETAILS IF DELETE LINE IS CLICKED
                    DeleteRecordInGrd(grdDetails, "Sale")
                    ' A blank row is re-added after deletion so the grid always has a line to type
                    ' into.
                    If grdDetails.RowCount = 0 Then AddGrdDataRowNew()
                    ' When only a blank line remains in a new sale, Hold is disabled. A held sale
                    ' showing "&Back To Sale" keeps the button enabled so the user can return to
                    ' it.
                    If grdDetails.RowCount = 1 And grdDetails.CurrentRow.Cells("Description").Value.ToString = "" Then
                        'BUTTON HOLD SALE
                        If btnNew.Text = "&Save" And btnHold.Text = "&Hold Sale" Then
                            btnHold.Enabled = False
                        ElseIf btnNew.Text = "&Save" And btnHold.Text = "&Back To Sale" Then
                            btnHold.Enabled = True
                        End If
                    End If
                    CalculateTotals(False)
                End If
            ElseIf strColumnName = "Qty" OrElse strColumnName = "Disc%" Then
                ' Same keypad as the double-click path, but titled with the clicked column's name.
                If Me.PanelTouch.Visible = True Then
                    With CardSwipe
                        If pCurrentConfig.Substring(85, 1) = 1 Then
                            .lblTitle.Text = "Enter " & grdDetails.Columns(grdDetails.SelectedCells(0).ColumnIndex).Name
                            .txtCode.UseSystemPasswordChar = False
                            .Size = New System.Drawing.Point(452, 520)
                            .BackColor = System.Drawing.SystemColors.ActiveCaption
                            .StartPosition = FormStartPosition.CenterScreen
                        Else
                            .Size = New Point(452, 70)
                        End If
                        .ShowDialog(Me)
                        .Dispose()
                    End With
                    If pStrLCard = "" Then Exit Sub 'CardSwipe
                    Try
                        Convert.ToDecimal(pStrLCard)
                    Catch ex As Exception
                        pStrLCard = 0
                    End Try
                    SendKeys.Send(pStrLCard)
                    SendKeys.Send("{ENTER}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Although this fires for each painted row, it sets the locks on CurrentRow only. Code,
    ''' Barcode, Expiry, Size &amp; Color and Net Total are always locked.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") AndAlso UpdateDataGridView = True Then
            With grdDetails.CurrentRow
                .Cells("Code").ReadOnly = True
                .Cells("Barcode").ReadOnly = True
                .Cells("Expiry").ReadOnly = True
                .Cells("Size & Color").ReadOnly = True
                .Cells("Net Total").ReadOnly = True
                ' Qty 0 marks a line with no product yet. Only Description is editable, so a
                ' product can be looked up first.
                If .Cells("Qty").Value = 0 Then
                    .Cells("Description").ReadOnly = False
                    .Cells("Qty").ReadOnly = True
                    .Cells("Sale").ReadOnly = True
                    .Cells("Disc%").ReadOnly = True
                    .Cells("VAT").ReadOnly = True
                    .Cells("Treatment").ReadOnly = True
                Else
                    .Cells("Description").ReadOnly = True
                    If btnModify.Text = "&Save" Then
                        ' When modifying a saved sale, Qty can be edited only if
                        ' CheckQtyTempModifyDelete allows it.
                        If CheckQtyTempModifyDelete(grdDetails, "Sale", False, False) = True Then
                            .Cells("Qty").ReadOnly = False
                        Else
                            .Cells("Qty").ReadOnly = True
                        End If
                    Else
                        .Cells("Qty").ReadOnly = False
                    End If
                    ' Security position 95 unlocks price and VAT, and position 96 unlocks the
                    ' discount.
                    If pCurrentSecurity.Substring(95, 1) = 1 Then
                        .Cells("Sale").ReadOnly = False
                        .Cells("VAT").ReadOnly = False
                    Else
                        .Cells("Sale").ReadOnly = True
                        .Cells("VAT").ReadOnly = True
                    End If
                    If pCurrentSecurity.Substring(96, 1) = 1 Then
                        .Cells("Disc%").ReadOnly = False
                    Else
                        .Cells("Disc%").ReadOnly = True
                    End If
                    .Cells("Treatment").ReadOnly = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Having a handler, even an empty one, stops the grid from showing its default error dialog
    ''' when a cell value fails to convert.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

#End Region

End Class
