Imports System.Data.SqlClient

Partial Public Class Proforma
    Inherits System.Windows.Forms.Form

#Region " Numbering "

    ''' <summary>
    ''' The automatic numbering needs the Start and Skip numbers of ProformaConfig.
    ''' </summary>
    Private Function CheckProformaConfig() As Boolean
        ' Reads the txtStart and txtSkip rows into a table. The result is True only when at least
        ' two rows come back and every FieldText is numeric. Fill opens and closes the closed
        ' objConn by itself, so this method does not hold the connection.
        Dim DAConfig As New SqlDataAdapter
        Dim DTConfig As New DataTable
        With DAConfig
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT FieldName, FieldText FROM ProformaConfig WHERE FieldName IN ('txtStart','txtSkip') "
            Try
                ' On a SqlException the message is shown and DTConfig stays empty, so the row
                ' count check below returns False.
                .Fill(DTConfig)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' Two rows are expected, one for each name in the IN list. A missing setting or a failed
        ' Fill gives fewer rows and so False.
        If DTConfig.Rows.Count < 2 Then Return False
        For i As Integer = 0 To DTConfig.Rows.Count - 1
            ' IsNumeric is False for empty text as well as for words, so a blank setting fails the
            ' check too.
            If Not IsNumeric(DTConfig.Rows(i)("FieldText").ToString) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the number held in one ProformaConfig row, or 0 when the query fails. The method
    ''' opens objConn itself, so callers must not have it open already. AddSkipedNumbers therefore
    ''' reads both settings before its own Open.
    ''' </summary>
    Private Function GetProformaConfigNumber(ByVal strFieldName As String) As Integer
        Dim cmd As New SqlCommand
        Dim intValue As Integer = 0
        With cmd
            .Connection = objConn
            .CommandText = "SELECT FieldText FROM ProformaConfig WHERE FieldName = @FieldName "
            .Parameters.AddWithValue("@FieldName", strFieldName)
            objConn.Open()
            Try
                ' Val takes the leading number of the text, and CInt rounds it. For example "20"
                ' gives 20 and "12.5" gives 12, because CInt rounds a half to the even number.
                intValue = CInt(Val(.ExecuteScalar))
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        Return intValue
    End Function

    ''' <summary>
    ''' Keeps a block of free numbers in ProformaSkip for the year: when none is left, Skip new
    ''' numbers are added after the last one given (or from Start). A deleted proforma gives its
    ''' number back to the block.
    ''' </summary>
    Private Sub AddSkipedNumbers()
        Dim intFree As Integer = 0, intLast As Integer = 0
        ' Math.Max sets a floor of 1, so a zero, negative or unreadable Start still makes
        ' numbering begin at 1.
        Dim intStart As Integer = Math.Max(GetProformaConfigNumber("txtStart"), 1)
        ' With the same floor, each refill adds at least one number even when Skip is 0 or
        ' unreadable.
        Dim intSkip As Integer = Math.Max(GetProformaConfigNumber("txtSkip"), 1)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The parameters are set once and shared by every CommandText below. @ProfNo gets its
            ' value only inside the insert loop.
            .Parameters.AddWithValue("@Year", txtProformaDate.Value.Year)
            .Parameters.AddWithValue("@Date", txtProformaDate.Value.Date)
            .Parameters.Add("@ProfNo", SqlDbType.Int)
            objConn.Open()
            Try
                ' A number counts as free when ProfUsed is 0 or NULL. New numbers are added only
                ' when no free number is left, so the block grows Skip numbers at a time.
                .CommandText = "SELECT COUNT(*) FROM ProformaSkip WHERE ProfYear = @Year AND COALESCE(ProfUsed,0) = 0 "
                intFree = CInt(.ExecuteScalar)
                If intFree = 0 Then
                    ' The next block starts after the highest number already known for the year.
                    ' That highest number is the largest of the last ProformaSkip number, the last
                    ' ProformaTitle number and Start - 1.
                    .CommandText = "SELECT COALESCE(MAX(ProfNo),0) FROM ProformaSkip WHERE ProfYear = @Year "
                    intLast = CInt(.ExecuteScalar)
                    .CommandText = "SELECT COALESCE(MAX(ProformaNo),0) FROM ProformaTitle WHERE ProformaYear = @Year "
                    intLast = Math.Max(intLast, CInt(.ExecuteScalar))
                    ' Example: with Start 100, Skip 5 and no rows for the year, intLast is 99 and
                    ' 100 to 104 are inserted. If the titles already reach 120 and ProformaSkip
                    ' reaches 110, then 121 to 125 are inserted.
                    intLast = Math.Max(intLast, intStart - 1)
                    .CommandText = "INSERT INTO ProformaSkip (ProfNo, ProfYear, ProfDate, ProfUsed) VALUES (@ProfNo, @Year, @Date, 0) "
                    ' Each number is inserted as its own statement, with ProfUsed 0 and the form's
                    ' date.
                    For i As Integer = 1 To intSkip
                        .Parameters("@ProfNo").Value = intLast + i
                        .ExecuteNonQuery()
                    Next
                End If
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' The lowest free number of the year in ProformaSkip.
    ''' </summary>
    Private Sub FillAutoNumber()
        ' Puts the lowest free number of the date's year into txtProformaNo and skips any number a
        ' ProformaTitle row of that year already holds. Example: with 101 and 103 free and 101
        ' already in ProformaTitle, it shows 103. When nothing is free the result is 0, and
        ' ValidateSave then refuses to save. The method must run after AddSkipedNumbers so that a
        ' free number can exist.
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "SELECT COALESCE(MIN(ProfNo),0) FROM ProformaSkip WHERE ProfYear = @Year AND COALESCE(ProfUsed,0) = 0 " & _
                           "  AND ProfNo NOT IN (SELECT ProformaNo FROM ProformaTitle WHERE ProformaYear = @Year) "
            .Parameters.AddWithValue("@Year", txtProformaDate.Value.Year)
            objConn.Open()
            Try
                ' If the query fails, the previous number stays in the box.
                txtProformaNo.Text = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        ' The year box follows the date even when the number query failed.
        txtProformaYear.Text = txtProformaDate.Value.Year
    End Sub

#End Region

#Region " Save, Delete & Find "

    ''' <summary>
    ''' The result is False on every path. With blnRemoveAll True it clears the ErrorProvider marks
    ''' on the grid, the salesman name and the client name. btnClose_Click calls it this way after a
    ''' cancel.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        ValidateControls = False
        If blnRemoveAll = True Then
            ErrorProvider1.SetError(grdDetails, "")
            ErrorProvider1.SetError(txtSalesmanName, "")
            ErrorProvider1.SetError(txtClientName, "")
        End If
    End Function

    ''' <summary>
    ''' The checks run in order and stop at the first failure. Each failure shows one message and
    ''' may open a list or move the focus for the user. The result is True only when every check
    ''' passes.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        ValidateSave = True
        ' OrElse keeps CDbl from running on an empty box. A number of 0 is what FillAutoNumber
        ' gives when no free number exists.
        If txtProformaNo.Text.Length = 0 OrElse CDbl(txtProformaNo.Text) = 0 Then
            MsgBox("Invalid proforma number! choose different date")
            ValidateSave = False
        ElseIf txtClientNo.Text.Length = 0 Then
            MsgBox("Please select client from list")
            btnClientsList.PerformClick()
            ValidateSave = False
        ElseIf txtClientName.Text.Length = 0 Then
            MsgBox("Please enter client name")
            txtClientName.Focus()
            ValidateSave = False
        ElseIf CDbl(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You have to add items before saving!", "Attention")
            ValidateSave = False
        ElseIf pBelbeNor Then
            If txtSalesmanNo.Text = "0" Then
                MsgBox("Please select Doctor from list")
                btnSalesman.PerformClick()
                ValidateSave = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the title (insert, or lines deleted and title updated when modifying) and the grid
    ''' lines; the number is taken out of the free block.
    ''' </summary>
    Private Sub SaveProformas(ByVal blnIsModify As Boolean)
        ' Writes the title first and the lines after it, on objConn opened once here. If the title
        ' fails, the connection is closed and nothing more is written. If a line fails, its
        ' message is shown and the loop moves to the next line. On modify, every stored line is
        ' deleted and all non-blank grid lines are inserted again. After a run with no errors the
        ' stored lines therefore match the grid.
        Dim cmdTitle As New SqlCommand, cmdDetails As SqlCommand

        With cmdTitle
            .Connection = objConn
            objConn.Open()
            If blnIsModify = False Then
                ' The same batch marks the number as used in ProformaSkip. If the number has no
                ' ProformaSkip row for that year, the UPDATE changes no row.
                .CommandText = "INSERT INTO ProformaTitle " & _
                               "       (ProformaNo, ProformaYear, ProformaDate, ClientNo, ClientName, SalesmanNo, EmpNo, ProformaCurrency, " & _
                               "ProformaLowRate, ProformaGlobalDisc, ProformaTotalVat, ProformaTotalTtc, Remarks) " & _
                               "VALUES (@ProformaNo, @ProformaYear, @ProformaDate, @ClientNo, @ClientName, @SalesmanNo, @EmpNo, @ProformaCurrency, " & _
                               "@ProformaLowRate, @ProformaGlobalDisc, @ProformaTotalVat, @ProformaTotalTtc, @Remarks); " & _
                               "UPDATE ProformaSkip SET ProfUsed = 1 WHERE ProfNo = @ProformaNo AND ProfYear = @ProformaYear; "
            Else
                ' Modify leaves ProformaSkip alone, because the number was already marked used
                ' when the proforma was created.
                .CommandText = "DELETE FROM ProformaDetails WHERE ProformaNo = @ProformaNo AND ProformaYear = @ProformaYear; " & _
                               " UPDATE ProformaTitle " & _
                               " SET ProformaDate = @ProformaDate, ClientNo = @ClientNo, ClientName = @ClientName, EmpNo = @EmpNo, SalesmanNo = @SalesmanNo, " & _
                               "     ProformaCurrency = @ProformaCurrency, ProformaLowRate = @ProformaLowRate, ProformaGlobalDisc = @ProformaGlobalDisc, " & _
                               "     ProformaTotalVat = @ProformaTotalVat, ProformaTotalTtc = @ProformaTotalTtc, Remarks = @Remarks " & _
                               " WHERE ProformaNo = @ProformaNo AND ProformaYear = @ProformaYear; "
            End If
            With .Parameters
                ' The number and year go in as text taken from the boxes, and SQL Server converts
                ' them to the column types.
                .AddWithValue("@ProformaNo", txtProformaNo.Text)
                .AddWithValue("@ProformaYear", txtProformaYear.Text)
                .AddWithValue("@ProformaDate", txtProformaDate.Value)
                .AddWithValue("@ClientNo", txtClientNo.Text)
                ' A typed-in client (number 0) keeps his name on the proforma.
                If CDbl(txtClientNo.Text) = 0 Then
                    .AddWithValue("@ClientName", txtClientName.Text)
                Else
                    ' A NULL ClientName makes btnPrint's query take the name from the Clients
                    ' table instead.
                    .AddWithValue("@ClientName", DBNull.Value)
                End If
                .AddWithValue("@SalesmanNo", txtSalesmanNo.Text)
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@ProformaCurrency", cboCurrency.SelectedValue)
                ' The totals boxes hold "n2" text such as "1,234.50". Convert.ToDecimal reads it
                ' back using the current culture.
                .AddWithValue("@ProformaLowRate", Convert.ToDecimal(txtRate.Text))
                .AddWithValue("@ProformaGlobalDisc", nupGlobalDisc.Value)
                .AddWithValue("@ProformaTotalVat", Convert.ToDecimal(txtTotalVAT.Text))
                .AddWithValue("@ProformaTotalTtc", Convert.ToDecimal(txtTotalTTC.Text))
                .AddWithValue("@Remarks", txtNote.Text)
            End With
        End With
        Try
            cmdTitle.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Exit Sub
        End Try

        ' AcceptChanges first removes rows marked Deleted for good. Reading Item on a deleted row
        ' would otherwise throw inside the loop below.
        DTProformaDetails.AcceptChanges()
        ' One command serves every line. Its parameters are cleared and added again for each row.
        cmdDetails = New SqlCommand
        For i As Integer = 0 To DTProformaDetails.Rows.Count - 1
            ' The blank entry line (Qty 0) is not saved.
            If DTProformaDetails.Rows(i).Item("Qty") <> 0 Then
                With cmdDetails
                    .Connection = objConn
                    .CommandText = "INSERT INTO ProformaDetails (ProformaNo, ProformaYear, ProdNumber, Quantity, Discount, Cost, Sale, VAT, Treatment) " & _
                                   "VALUES (@ProformaNo, @ProformaYear, @ProdNumber, @Quantity, @Discount, @Cost, @Sale, @VAT, @Treatment) "
                    With .Parameters
                        .Clear()
                        .AddWithValue("@ProformaNo", txtProformaNo.Text)
                        .AddWithValue("@ProformaYear", txtProformaYear.Text)
                        .AddWithValue("@ProdNumber", DTProformaDetails.Rows(i).Item("Code"))
                        .AddWithValue("@Quantity", DTProformaDetails.Rows(i).Item("Qty"))
                        .AddWithValue("@Discount", DTProformaDetails.Rows(i).Item("Disc%"))
                        .AddWithValue("@Cost", DTProformaDetails.Rows(i).Item("Cost"))
                        ' The grid shows prices with VAT; the table keeps them without.
                        .AddWithValue("@Sale", DTProformaDetails.Rows(i).Item("Sale") / ((DTProformaDetails.Rows(i).Item("VAT") / 100) + 1))
                        .AddWithValue("@VAT", DTProformaDetails.Rows(i).Item("VAT"))
                        .AddWithValue("@Treatment", DTProformaDetails.Rows(i).Item("Treatment"))
                    End With
                End With
                Try
                    ' When one line fails, only its message is shown. The title and the lines
                    ' written before it stay in the tables.
                    cmdDetails.ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End If
        Next
        objConn.Close()
    End Sub

    ''' <summary>
    ''' Removes the title and its lines, then sets ProfUsed back to 0. FillAutoNumber hands out the
    ''' lowest free number first, so the next new proforma of that year reuses it. Example: deleting
    ''' 102 while 105 is next means the next new proforma gets 102.
    ''' </summary>
    Private Sub DeleteProforma()
        Dim cmdInvoice As New SqlCommand
        With cmdInvoice
            .Connection = objConn
            .CommandText = "DELETE FROM ProformaTitle WHERE ProformaNo = @ProformaNo AND ProformaYear = @ProformaYear; " & _
                           "DELETE FROM ProformaDetails WHERE ProformaNo = @ProformaNo AND ProformaYear = @ProformaYear; " & _
                           "UPDATE ProformaSkip SET ProfUsed = 0 WHERE ProfNo = @ProformaNo AND ProfYear = @ProformaYear; "
            .Parameters.AddWithValue("@ProformaNo", txtProformaNo.Text)
            .Parameters.AddWithValue("@ProformaYear", txtProformaYear.Text)
        End With
        objConn.Open()
        Try
            cmdInvoice.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Public Sub FindSaleProforma(ByVal intNo As Integer, ByVal intYear As Integer)
        ' This runs only in browse mode, when both buttons show their normal captions. Moving the
        ' position while editing is skipped.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            ' Or evaluates both sides; a zero number or a zero year means there is nothing to look
            ' up.
            If intNo = 0 Or intYear = 0 Then Exit Sub
            ' DataView.Find matches its key array against the sort columns in order. This sort is
            ' why the keys below are given as year first, then number.
            DVProformaTitle.Sort = "ProformaYear, ProformaNo"
            objCurrencyManager.Position = DVProformaTitle.Find(New Object() {intYear, intNo})
            ShowPosition()
        End If
    End Sub

#End Region

#Region " Grid "

    ''' <summary>
    ''' Sums over every grid row. TotQty adds each Qty, and TotItems counts the lines whose Qty is
    ''' not 0. TotVatCalc is the amount without VAT, and NewTotTtc adds up the Total cells. Example:
    ''' one line with Qty 2, Sale 11, Disc 0, VAT 10 and Total 22 gives a net of 20. A global
    ''' discount of 10 then gives a net of 18, a TTC of 19.80 and VAT of 1.80. When blnOnlyItemsQty
    ''' is True, only the item count and quantity are refreshed.
    ''' </summary>
    Private Sub CalculateTotals(ByVal blnOnlyItemsQty As Boolean)
        Dim TotItems As Double = 0, TotQty As Double = 0, TotVatCalc As Double = 0, NewTotTtc As Double = 0
        ' The two boxes are reset so that an empty grid shows zero. The money boxes keep their old
        ' text when there are no rows.
        txtTotItems.Text = 0
        txtTotQty.Text = 0

        With grdDetails
            If .RowCount <> 0 Then
                For i As Integer = 0 To .RowCount - 1
                    With .Rows.Item(i)
                        TotQty += .Cells("Qty").Value
                        If .Cells("Qty").Value <> 0 Then TotItems += 1
                        ' The amount without VAT: discounted price with VAT over (1 + VAT/100).
                        TotVatCalc += (.Cells("Qty").Value * (((.Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100)) / ((.Cells("VAT").Value / 100) + 1)))
                        ' The Total cells already include each line's own discount, so only the
                        ' global discount is applied below.
                        NewTotTtc += .Cells("Total").Value
                    End With
                Next
                If Not blnOnlyItemsQty Then
                    ' The global discount reduces the net and the gross totals by the same share.
                    ' The VAT shown is their difference.
                    TotVatCalc = TotVatCalc * (100 - nupGlobalDisc.Value) / 100
                    NewTotTtc = NewTotTtc * (100 - nupGlobalDisc.Value) / 100
                    txtTotal.Text = CDec(TotVatCalc).ToString("n2")
                    txtTotalVAT.Text = CDec(NewTotTtc - TotVatCalc).ToString("n2")
                    txtTotalTTC.Text = CDec(NewTotTtc).ToString("n2")
                End If
                txtTotQty.Text = CDec(TotQty).ToString("n2")
                txtTotItems.Text = TotItems
            End If
        End With
        ' The three currency labels follow the combo's text even when there are no rows.
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text
    End Sub

    ''' <summary>
    ''' Appends the blank entry line. Its Qty of 0 is what RowPrePaint, CalculateTotals and
    ''' SaveProformas use to tell it apart from a real line. AcceptChanges runs first so that
    ''' earlier edits are committed before the new row is added.
    ''' </summary>
    Private Sub AddNewGrdRow()
        DTProformaDetails.AcceptChanges()
        Dim drnNewRow As DataRow = DTProformaDetails.NewRow
        drnNewRow("Code") = 0
        drnNewRow("Description") = ""
        drnNewRow("Treatment") = ""
        drnNewRow("Qty") = 0
        drnNewRow("Cost") = 0
        drnNewRow("Sale") = 0
        drnNewRow("Disc%") = 0
        drnNewRow("VAT") = 0
        drnNewRow("Total") = 0
        DTProformaDetails.Rows.Add(drnNewRow)
        ' The new line's Description becomes the current cell, so the next code typed goes there.
        With grdDetails
            .CurrentCell = .Rows(.RowCount - 1).Cells("Description")
        End With
    End Sub

    ''' <summary>
    ''' Binds the grid to DTProformaDetails, then adds the Stock and delete button columns and sizes
    ''' the rest. Description gets whatever width is left. Example: a grid 800 wide with Treatment
    ''' hidden and Disc% and VAT shown leaves 800 - 80 - 60 - 80 - 50 - 45 - 90 = 395.
    ''' </summary>
    Private Sub ArrangeColumns()
        With grdDetails
            .DataSource = DTProformaDetails
            AddBtnColumns(grdDetails, ColBtnStock, "grdBtnStock", "Stock", "...", 40, Nothing)
            AddBtnColumns(grdDetails, ColBtnDelete, "grdBtnDel", "", "x", 20, Nothing)
            ' The width starts reduced by 20, plus 40 and 20 for the two button columns added
            ' above.
            Dim TotWidth As Integer = .Width - 20 - 40 - 20
            .Columns("Code").Visible = False

            With .Columns("Treatment")
                ' The characters at positions 65 and 50 of pCurrentConfig decide this column. VB
                ' converts each one-character string to a number for the comparison. When both are
                ' 0 the column is hidden and takes no width.
                If pCurrentConfig.Substring(65, 1) = 0 And pCurrentConfig.Substring(50, 1) = 0 Then
                    .Visible = False
                Else
                    ' The header changes only when position 50 is 1 and position 65 is 0. In every
                    ' other visible case the column keeps its own name.
                    If pCurrentConfig.Substring(50, 1) = 1 And pCurrentConfig.Substring(65, 1) = 0 Then .HeaderText = "Serial #"
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .Width = 250
                    TotWidth -= 250
                End If
            End With
            With .Columns("Qty")
                .Width = 60
                TotWidth -= 60
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Cost")
                ' Cost stays hidden and cannot be edited, yet SaveProformas still stores it for
                ' each line.
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Sale")
                ' Position 4 of pCurrentConfig sets this header and also hides or shows the VAT
                ' column below.
                If pCurrentConfig.Substring(4, 1) = 0 Then .HeaderText = "Price" Else .HeaderText = "Price TTC"
                .Width = 80
                TotWidth -= 80
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Disc%")
                If pBelbeNor Then
                    .Visible = False
                Else
                    .Width = 50
                    TotWidth -= 50
                End If
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("VAT")
                If pCurrentConfig.Substring(4, 1) = 0 Then
                    .Visible = False
                Else
                    .Width = 45
                    TotWidth -= 45
                End If
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Total")
                .ReadOnly = True
                .Width = 90
                TotWidth -= 90
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            .Columns("Description").Width = TotWidth
            ' With sorting off the rows keep the table's order. grdDetails_KeyDown relies on the
            ' last row being the entry line.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' Lookup of what was typed in Description: the Stock barcode, then the Barcode table, a
    ''' number as a product code, else the stock search.
    ''' </summary>
    Private Sub SearchForBarcodeOrCodeOrDesc()
        ' Counter holds the product number found by barcode. It stays 0 when neither table matches
        ' or when a query fails, because each inner Catch discards the error and lets the next
        ' lookup run. The Finally closes objConn before SelectAndInsertValuesFromStock fills its
        ' adapter.
        Dim Counter As Integer
        Dim cmdFindBarcode As New SqlCommand
        With cmdFindBarcode
            .Connection = objConn
            .Parameters.AddWithValue("@Barcode", grdDetails.CurrentRow.Cells("Description").Value.ToString)
            .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode "
            objConn.Open()
            Try
            Try
                Counter = CInt(.ExecuteScalar)
            Catch ex As SqlException
            End Try
            ' The Barcode table is read only when the Stock barcode gave no product.
            If Counter = 0 Then
                .CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "
                Try
                    Counter = CInt(.ExecuteScalar)
                Catch ex As SqlException
                End Try
            End If
            Finally
                objConn.Close()
            End Try
        End With
        ' Example: typing "123" with no matching barcode uses 123 as the product number, because
        ' it is numeric. Typing a word opens StockList with that word as the search text.
        If Counter <> 0 Then
            pProdNumber = Counter
            SelectAndInsertValuesFromStock()
        Else
            pProdNumber = grdDetails.CurrentRow.Cells("Description").Value.ToString
            If IsNumeric(pProdNumber) Then
                SelectAndInsertValuesFromStock()
            Else
                pWareNo = pDTConfig.Rows(0).Item("WareNo")
                pProdNumber = ""
                StockList.txtSearch.Text = grdDetails.CurrentRow.Cells("Description").Value.ToString
                StockList.ShowDialog(Me)
                StockList.Dispose()
                ' For strings, VB's = Nothing is also True for "". StockList leaving pProdNumber
                ' empty therefore counts as no choice.
                If pProdNumber = Nothing Then
                    ' UpdateGrid False keeps grdDetails_CellValueChanged from starting a new
                    ' search on the emptied Description.
                    UpdateGrid = False
                    grdDetails.CurrentRow.Cells("Description").Value = ""
                    UpdateGrid = True
                Else
                    SelectAndInsertValuesFromStock()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the current row from the product in pProdNumber and then recomputes the totals. An
    ''' empty pProdNumber only clears Description. Cost and Sale are divided by txtRate to put them
    ''' in the proforma's currency. Example: a stock Sale of 100 at currency rate 1 and VAT 10
    ''' becomes 110; with txtRate at 2 the cell shows 55.
    ''' </summary>
    Private Sub SelectAndInsertValuesFromStock()
        If pProdNumber = "" Then
            UpdateGrid = False
            grdDetails.CurrentRow.Cells("Description").Value = ""
            UpdateGrid = True
        Else
            With DAStock
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' The price is brought to the base currency with VAT, then into the proforma's
                ' currency by txtRate.
                .SelectCommand.CommandText = "SELECT a.ProdNumber, a.ProdName, a.AvgCost, ((a.Sale * COALESCE(b.CurrRate, 1)) * ((a.VAT) / 100 + 1)) AS Sale, " & _
                                             "       ((a.WSale * COALESCE(c.CurrRate, 1)) * ((a.VAT) / 100 + 1)) AS WSale, a.CDiscount, a.VAT " & _
                                             "FROM Stock a LEFT OUTER JOIN Currencys b ON a.SaleCurr = b.CurrNo " & _
                                             "             LEFT OUTER JOIN Currencys c ON a.WSaleCurr = c.CurrNo " & _
                                             "WHERE a.ProdNumber = @Code "
                .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
                ' The table is cleared so a row from an earlier product cannot be read as Rows(0).
                DTStock.Clear()
                Try
                    ' A failed query is discarded and leaves the table empty, which leads to the
                    ' "Item Does Not Exist!" message below.
                    .Fill(DTStock)
                Catch ex As SqlException
                End Try
            End With
            With grdDetails
                ' UpdateGrid stays False while the cells are written. Without it
                ' grdDetails_CellValueChanged would react to each assignment, searching again on
                ' Description or recomputing Total.
                UpdateGrid = False
                If DTStock.Rows.Count <> 0 Then
                    .CurrentRow.Cells("Code").Value = DTStock.Rows(0).Item("ProdNumber")
                    .CurrentRow.Cells("Description").Value = DTStock.Rows(0).Item("ProdName")
                    ' Qty 1 turns the entry line into a filled line, so RowPrePaint unlocks Qty,
                    ' Sale, Disc% and VAT.
                    .CurrentRow.Cells("Qty").Value = 1
                    .CurrentRow.Cells("Cost").Value = DTStock.Rows(0).Item("AvgCost") / CDec(txtRate.Text)
                    ' WSale is used only when the checkbox is ticked and the product has a WSale.
                    ' Otherwise the ordinary Sale price is used.
                    If ckBxWSale.Checked AndAlso DTStock.Rows(0).Item("WSale") IsNot DBNull.Value Then
                        .CurrentRow.Cells("Sale").Value = DTStock.Rows(0).Item("WSale") / CDec(txtRate.Text)
                    Else
                        .CurrentRow.Cells("Sale").Value = DTStock.Rows(0).Item("Sale") / CDec(txtRate.Text)
                    End If
                    .CurrentRow.Cells("Disc%").Value = DTStock.Rows(0).Item("CDiscount")
                    .CurrentRow.Cells("VAT").Value = DTStock.Rows(0).Item("VAT")
                    ' Example: Sale 55, Qty 1 and Disc% 10 give 55 × 1 × 90 / 100 = 49.50.
                    .CurrentRow.Cells("Total").Value = .CurrentRow.Cells("Sale").Value * .CurrentRow.Cells("Qty").Value * (100 - .CurrentRow.Cells("Disc%").Value) / 100
                Else
                    MsgBox("Item Does Not Exist!")
                    .CurrentRow.Cells("Description").Value = ""
                End If
                UpdateGrid = True
            End With
            ' Down brings the next blank line through grdDetails_KeyDown, as in DeliveryNote.
            SendKeysAfterCommit(Me, "{DOWN}")
        End If
        ' Totals are refreshed on every path, including the one that only cleared Description.
        CalculateTotals(False)
    End Sub

    ''' <summary>
    ''' In edit mode, Enter or Down on the last row adds a new entry line, but only when that row's
    ''' Description is filled. A blank last row is left as it is, so this handler adds no second
    ''' blank line below it.
    ''' </summary>
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                With grdDetails
                    If .RowCount <> 0 Then
                        If .CurrentRow.Index = .RowCount - 1 Then
                            If .CurrentRow.Cells("Description").Value <> "" Then AddNewGrdRow()
                        End If
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Responds only to the two button columns, and only in edit mode. Stock opens StockList with
    ''' an empty pProdNumber; if no product is chosen, SelectAndInsertValuesFromStock clears
    ''' Description. Delete removes the row, keeps at least one line in the grid and recomputes the
    ''' totals.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' UpdateGrid is False while code is filling the grid, so clicks are ignored during
            ' that time.
            If UpdateGrid = False Then Exit Sub
            With grdDetails
                If .RowCount <> 0 AndAlso e.RowIndex >= 0 Then
                    If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnStock" Then
                        pWareNo = pDTConfig.Rows(0).Item("WareNo")
                        pProdNumber = ""
                        StockList.ShowDialog(Me)
                        StockList.Dispose()
                        FocusCellAfterList(.CurrentRow.Cells("Description"))
                        SelectAndInsertValuesFromStock()
                    ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then
                        If .CurrentRow.IsNewRow = False Then RemoveRowInGrd(.CurrentRow)
                        ' After the last line is removed, a fresh entry line is added so there is
                        ' always a row to type into.
                        If .RowCount = 0 Then AddNewGrdRow()
                        DTProformaDetails.AcceptChanges()
                        CalculateTotals(False)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the Stock form on the clicked line's product, but only while Stock is in browse mode.
    ''' Clicks on the button columns are ignored. Any exception, such as no selected cell, ends the
    ''' handler with nothing shown.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        Try
            With grdDetails
                If .RowCount <> 0 Then
                    If .Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnDel" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnStock" Then Exit Sub
                    If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                        Stock.MdiParent = MainMenu
                        Stock.Show()
                        Stock.Select()
                        pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                        Stock.FindStockItem(pProdNumber)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode, a change to Description starts the product lookup. A change to any other
    ''' column except Treatment recomputes that line's Total. Example: Sale 20, Qty 3, Disc% 5 gives
    ''' 20 × 3 × 95 / 100 = 57. The totals are refreshed after either case.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateGrid = False Then Exit Sub
            With grdDetails
                If .Columns(.CurrentCell.ColumnIndex).Name = "Description" Then
                    SearchForBarcodeOrCodeOrDesc()
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name <> "Treatment" Then
                    UpdateGrid = False
                    ' A Qty of 0 is raised to 1, so an edited line never drops back to entry-line
                    ' status.
                    If .CurrentRow.Cells("Qty").Value = 0 Then .CurrentRow.Cells("Qty").Value = 1
                    .CurrentRow.Cells("Total").Value = (.CurrentRow.Cells("Sale").Value * .CurrentRow.Cells("Qty").Value * (100 - .CurrentRow.Cells("Disc%").Value) / 100)
                    UpdateGrid = True
                End If
            End With
            CalculateTotals(False)
        End If
    End Sub

    ''' <summary>
    ''' The empty handler stops the grid's own error dialog for cell values that cannot be
    ''' converted.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
    End Sub

    ''' <summary>
    ''' On the entry line only Description can be typed; a filled line opens its quantity, price
    ''' and discount.
    ''' </summary>
    Private Sub grdDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdDetails.RowPrePaint
        ' Only the current row is locked or unlocked, and Total is always read-only. The
        ' UpdateGrid check keeps the locks unchanged while code is writing the row.
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") AndAlso UpdateGrid AndAlso grdDetails.CurrentRow IsNot Nothing Then
            With grdDetails.CurrentRow
                .Cells("Total").ReadOnly = True
                If .Cells("Qty").Value = 0 Then
                    .Cells("Description").ReadOnly = False
                    .Cells("Qty").ReadOnly = True
                    .Cells("Sale").ReadOnly = True
                    .Cells("Disc%").ReadOnly = True
                    .Cells("VAT").ReadOnly = True
                Else
                    .Cells("Description").ReadOnly = True
                    .Cells("Qty").ReadOnly = False
                    .Cells("Sale").ReadOnly = False
                    .Cells("Disc%").ReadOnly = False
                    .Cells("VAT").ReadOnly = False
                End If
            End With
        End If
    End Sub

    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        ' The global discount affects only the totals, so a change recomputes them in edit mode.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then CalculateTotals(False)
    End Sub

#End Region

#Region " Buttons & Fields "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Which action runs depends on the captions. Cancel during New or Modify asks for
        ' confirmation and then returns to browse mode. Any other click closes the form.
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Enabled = True
                btnNew.Enabled = True
                DisableControls()
                FillProformaTitle()
                ShowPosition()
                ' After a cancelled new proforma the view goes to the last record, because the
                ' unsaved one no longer exists.
                btnMoveLast.PerformClick()
                ValidateControls(True)
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnModify.Enabled = True
                btnNew.Enabled = True
                DisableControls()
                ' The number and year are taken before the reload, so the same proforma can be
                ' found and shown again afterwards.
                pInvNo = txtProformaNo.Text
                pInvYear = txtProformaYear.Text
                FillProformaTitle()
                ShowPosition()
                FindSaleProforma(pInvNo, pInvYear)
                ValidateControls(True)
            End If
        Else
            ' Position 65 of pCurrentConfig picks which MainMenu status item is removed before
            ' closing.
            If pCurrentConfig.Substring(65, 1) = 1 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MPrescription)
            Else
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MProforma)
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The shared list dialog works through globals. pFormName picks the list and pProdNumber
    ''' passes the current client. The choice comes back in pStrCode and pStrName, and an empty code
    ''' leaves the client fields unchanged.
    ''' </summary>
    Private Sub btnClientsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientsList.Click
        pFormName = "ClientsActive"
        pProdNumber = txtClientNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
            txtClientName.ReadOnly = True
            ' The name from the list is replaced by the first and last name read here, along with
            ' the address, phone, age and financial number.
            GetClientInfo(CInt(txtClientNo.Text))
        End If
        grdDetails.Focus()
        ' Focus goes to the grid with the first line's Description selected, ready for entering
        ' products.
        If grdDetails.RowCount <> 0 Then grdDetails.Rows(0).Cells("Description").Selected = True
    End Sub

    Private Sub btnAddClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClient.Click
        ' Toggles between a client of the list and a typed-in one (number 0).
        If CDbl(txtClientNo.Text) = 0 Then
            ' The list path makes the name read-only again, since it now comes from the chosen
            ' client.
            btnClientsList.PerformClick()
            txtClientName.ReadOnly = True
        Else
            ' Number 0 marks a typed-in client. SaveProformas then stores the typed name in
            ' ClientName.
            txtClientNo.Text = 0
            txtClientName.Text = ""
            txtClientName.Focus()
            txtClientName.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Loads one client into the address, phone, age and financial-number boxes. When no row is
    ''' found the boxes keep their text. Age is the gap in calendar years, minus 1 when this year's
    ''' birthday is still ahead. Example: for someone born in June, on a March date 24 calendar
    ''' years later DATEDIFF gives 24 and the birthday is still ahead, so Age is 23.
    ''' </summary>
    Private Sub GetClientInfo(ByVal intClientNo As Integer)
        Dim dadClient As New SqlDataAdapter, dtbClient As New DataTable
        With dadClient
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.ClientNo, COALESCE(a.ClientName,'')+' '+COALESCE(a.ClientLName,'') AS ClientName, " & _
                               "       a.Address, a.Ph1, DATEDIFF(YEAR,a.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,a.DOB,GETDATE()),a.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, a.FinancialNo " & _
                               "FROM Clients a WHERE a.ClientNo = @ClientNo "
                .Parameters.AddWithValue("@ClientNo", intClientNo)
            End With
            Try
                .Fill(dtbClient)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        If dtbClient.Rows.Count > 0 Then
            txtClientName.Text = dtbClient.Rows(0)("ClientName").ToString
            txtAddress.Text = dtbClient.Rows(0)("Address").ToString
            txtPhoneNo.Text = dtbClient.Rows(0)("Ph1").ToString
            txtAge.Text = dtbClient.Rows(0)("Age").ToString
            txtFinancialNo.Text = dtbClient.Rows(0)("FinancialNo").ToString
        End If
    End Sub

    ''' <summary>
    ''' Uses the same list dialog as btnClientsList_Click, with the salesmen list. The chosen
    ''' salesman's PcUserId then fills txtSalesmanPcId, with '' when it is NULL. A failed query is
    ''' discarded and leaves the box unchanged.
    ''' </summary>
    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        pFormName = "SalesMenActive"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "SELECT COALESCE(PcUserId,'') FROM Salesmen WHERE ManNo = @ManNo "
                .Parameters.AddWithValue("@ManNo", txtSalesmanNo.Text)
                objConn.Open()
                Try
                    txtSalesmanPcId.Text = .ExecuteScalar
                Catch ex As SqlException
                End Try
                objConn.Close()
            End With
        End If
        grdDetails.Focus()
        If grdDetails.RowCount <> 0 Then grdDetails.Rows(0).Cells("Description").Selected = True
    End Sub

    ''' <summary>
    ''' Passes the current "number/year" to SaleList. After the dialog closes it moves to the
    ''' proforma in pInvNo and pInvYear. FindSaleProforma ignores a zero in either one.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Proforma"
        pProdNumber = txtProformaNo.Text & "/" & txtProformaYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindSaleProforma(CInt(pInvNo), CInt(pInvYear))
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' The Remarks form gets the client and this proforma's keys through its fields. The text
        ' boxes are converted to the field types on assignment.
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = txtClientNo.Text
            .intInvTypeNo = pConstProforma
            .intInvNo = txtProformaNo.Text
            .intInvYear = txtProformaYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' The Treatment dialog returns the treatment and quantity of the line (strTreatment,
    ''' SaleNewQty).
    ''' </summary>
    Private Sub btnTreatment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTreatment.Click
        ' Nothing happens when the grid is empty or has no current row.
        If grdDetails.RowCount = 0 OrElse grdDetails.CurrentRow Is Nothing Then Exit Sub
        pFormName = "Proforma"
        Dim intRow As Integer = grdDetails.CurrentRow.Index
        ' When the current row is the blank entry line, the dialog's result goes to the line above
        ' it. Example: on row 2 with Qty 0, row 1 is updated.
        If grdDetails.CurrentRow.Cells("Qty").Value = 0 AndAlso intRow > 0 Then intRow -= 1
        Treatment.ShowDialog(Me)
        Treatment.Dispose()
        ' UpdateGrid is False so these writes do not run grdDetails_CellValueChanged. Total is
        ' recomputed here instead.
        UpdateGrid = False
        If strTreatment <> "" Then grdDetails.Rows(intRow).Cells("Treatment").Value = strTreatment
        If SaleNewQty > 0 Then
            grdDetails.Rows(intRow).Cells("Qty").Value = SaleNewQty
            With grdDetails.Rows(intRow)
                .Cells("Total").Value = .Cells("Sale").Value * .Cells("Qty").Value * (100 - .Cells("Disc%").Value) / 100
            End With
        End If
        UpdateGrid = True
        ' Both shared results are reset, so the next Treatment dialog does not reuse them.
        strTreatment = ""
        SaleNewQty = 0
        CalculateTotals(False)
    End Sub

    ''' <summary>
    ''' Lines whose quantity the stock does not hold are shown in red.
    ''' </summary>
    Private Sub btnAvailable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvailable.Click
        ' For each filled line, compares the quantity with the sum of IteQty in Items for that
        ' product. Short lines turn red and are listed with the stock found; the others turn
        ' black. Example: a line with Qty 5 and 3 in stock is red and listed as "name: 3.00". One
        ' command with a reused parameter runs on objConn, which stays open for the whole loop.
        Dim cmd As New SqlCommand
        Dim decQty As Decimal
        Dim strMissing As String = ""
        cmd.Connection = objConn
        cmd.CommandText = "SELECT COALESCE(SUM(COALESCE(IteQty,0)),0) FROM Items WHERE IteNo = @IteNo "
        cmd.Parameters.Add("@IteNo", SqlDbType.Int)
        objConn.Open()
        For i As Integer = 0 To grdDetails.RowCount - 1
            With grdDetails.Rows(i)
                ' Blank lines are skipped and keep their colour.
                If CDec(.Cells("Qty").Value) = 0 Then Continue For
                cmd.Parameters("@IteNo").Value = .Cells("Code").Value
                Try
                    decQty = CDec(cmd.ExecuteScalar)
                Catch ex As SqlException
                    ' A failed query counts as zero stock, so that line is shown as short.
                    decQty = 0
                End Try
                If decQty < CDec(.Cells("Qty").Value) Then
                    .DefaultCellStyle.ForeColor = Color.Red
                    strMissing &= .Cells("Description").Value & ": " & decQty.ToString("n2") & vbCrLf
                Else
                    .DefaultCellStyle.ForeColor = Color.Black
                End If
            End With
        Next
        objConn.Close()
        If strMissing <> "" Then
            MsgBox("Not available in stock:" & vbCrLf & strMissing, MsgBoxStyle.Information, "Availability")
        Else
            MsgBox("All the items are available.", MsgBoxStyle.Information, "Availability")
        End If
    End Sub

    ''' <summary>
    ''' Prints the proforma shown as DeliveryNote prints its note: one row per line with the
    ''' header fields repeated, the price VAT-inclusive, on the delivery note layout titled as
    ''' this form is.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Prints from the saved ProformaTitle and ProformaDetails rows, not from the grid, so
        ' edits not yet saved do not appear. The TTC total, however, is taken from txtTotalTTC.
        Dim dadSearch As New SqlDataAdapter, dtbSearch As New DataTable
        With dadSearch
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Sale is stored without VAT and multiplied back here. Each line's Total applies
                ' only the line discount. The LEFT JOINs give a proforma with no lines one row
                ' whose line fields are NULL.
                .CommandText = "SELECT LTRIM(STR(a.ProformaNo)) + '/' + LTRIM(STR(a.ProformaYear)) AS InvNo, " & _
                               "       (CASE WHEN a.ClientName IS NULL THEN b.ClientName+' '+COALESCE(b.ClientLName,'') ELSE a.ClientName END) AS ClientName, " & _
                               "       b.Address, COALESCE(b.Ph1,'')+' '+COALESCE(b.Ph2,'')+' '+COALESCE(b.Ph3,'') AS Phone, " & _
                               "       a.ProformaDate AS Date, c.Quantity AS Qty, d.ProdName AS Description, " & _
                               "       (c.Sale * ((c.Vat / 100)+1)) AS Sale, ((((c.Sale * ((c.Vat / 100)+1)) * c.Quantity) * (100-c.Discount)) / 100) AS Total, " & _
                               "       e.ManName, DATEDIFF(YEAR,b.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,b.DOB,GETDATE()),b.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, b.FinancialNo, e.PcUserID, c.Treatment, a.Remarks" & _
                               " FROM  ProformaTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                               "                      LEFT OUTER JOIN ProformaDetails c ON a.ProformaNo = c.ProformaNo AND a.ProformaYear = c.ProformaYear " & _
                               "                      LEFT OUTER JOIN Stock d ON c.ProdNumber = d.ProdNumber " & _
                               "                      LEFT OUTER JOIN Salesmen e ON a.SalesmanNo = e.ManNo" & _
                               " WHERE a.ProformaNo = @InvNo AND a.ProformaYear = @InvYear"
                .Parameters.AddWithValue("@InvNo", txtProformaNo.Text)
                .Parameters.AddWithValue("@InvYear", txtProformaYear.Text)
            End With
            Try
                .Fill(dtbSearch)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' A CrDeliveryNote.rpt in the Rep folder beside the program is used before the built-in
        ' CrDeliveryNote report.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrDeliveryNote.rpt") Then
            pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrDeliveryNote.rpt")
        Else
            pReport = New CrDeliveryNote
        End If
        ' Wrapped in Try so a layout without lblTitle still prints.
        Try
            CType(pReport.ReportDefinition.ReportObjects("lblTitle"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTitle.Text
        Catch ex As Exception
        End Try

        ' Passes the rows, the LaserPrinter setting from the first pDTConfig row, the TTC total
        ' and the currency to FillReportData.
        FillReportData(pReport, dtbSearch, pDTConfig.Rows(0).Item("LaserPrinter"), Convert.ToDecimal(txtTotalTTC.Text), cboCurrency.SelectedValue, False, True, False, "")
    End Sub

    ''' <summary>
    ''' As Sale's Drug Interaction: a line whose generic interacts with a generic of another line
    ''' (InterGen) is coloured by the highest level found and its description shows that level.
    ''' The lines may not be saved yet, so their codes are read from the grid.
    ''' </summary>
    Private Sub btnInteract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInteract.Click
        ' Builds one parameter per grid row, so three rows give the IN list
        ' "@Code0,@Code1,@Code2". Altern collects the generics of all the lines. Each line's
        ' generics are joined through InterGen to those generics, and MAX gives the highest level
        ' for each product. Lines with no interaction return no row and keep their look.
        If grdDetails.RowCount = 0 Then Exit Sub
        Dim DAInter As New SqlDataAdapter, DTInter As New DataTable, strCodes As String = ""
        DAInter.SelectCommand = New SqlCommand
        With DAInter.SelectCommand
            .Connection = objConn
            For i As Integer = 0 To grdDetails.RowCount - 1
                strCodes &= IIf(i = 0, "", ",") & "@Code" & i
                .Parameters.AddWithValue("@Code" & i, grdDetails.Rows(i).Cells("Code").Value)
            Next
            .CommandText = "WITH Altern AS (SELECT a.PhgNo FROM Generic a INNER JOIN ProdGen b ON a.PhgNo = b.GenerNo WHERE b.ProdNumber IN (" & strCodes & ")) " & _
                           "SELECT a.ProdNumber AS Code, a.ProdName + '  (Interaction Level: ' + LTRIM(STR(MAX(c.LevelNo)))+')' AS Description, MAX(c.LevelNo) AS LevelNo " & _
                           "FROM  Stock a INNER JOIN ProdGen b ON a.ProdNumber = b.ProdNumber " & _
                           "      INNER JOIN InterGen c ON c.InterNo = b.GenerNo " & _
                           "      INNER JOIN Altern d ON c.GenerNo = d.PhgNo " & _
                           "WHERE a.ProdNumber IN (" & strCodes & ") GROUP BY a.ProdNumber, a.ProdName "
        End With
        Try
            DAInter.Fill(DTInter)
        Catch SqlExc As SqlException
            MsgBox(SqlExc.Message)
        End Try

        ' UpdateGrid False stops grdDetails_CellValueChanged from treating the new Description
        ' text as a product search.
        UpdateGrid = False
        For Each drInter As DataRow In DTInter.Rows
            For Each grdRow As DataGridViewRow In grdDetails.Rows
                If drInter("Code") = grdRow.Cells("Code").Value Then
                    ' Levels 1 to 4 each get their own colour pair. Any other level changes only
                    ' the Description text.
                    If drInter("LevelNo") = 1 Then
                        grdRow.DefaultCellStyle.ForeColor = Color.Green
                        grdRow.DefaultCellStyle.BackColor = Color.LightBlue
                    ElseIf drInter("LevelNo") = 2 Then
                        grdRow.DefaultCellStyle.ForeColor = Color.Blue
                        grdRow.DefaultCellStyle.BackColor = Color.Pink
                    ElseIf drInter("LevelNo") = 3 Then
                        grdRow.DefaultCellStyle.ForeColor = Color.Red
                        grdRow.DefaultCellStyle.BackColor = Color.Yellow
                    ElseIf drInter("LevelNo") = 4 Then
                        grdRow.DefaultCellStyle.ForeColor = Color.Red
                        grdRow.DefaultCellStyle.BackColor = Color.Pink
                    End If
                    grdRow.Cells("Description").Value = drInter("Description")
                End If
            Next
        Next
        UpdateGrid = True
    End Sub

    ''' <summary>
    ''' As Sale's Alternative button: lines that share a generic with another line are marked,
    ''' the same substance given twice.
    ''' </summary>
    Private Sub btnAlternative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlternative.Click
        ' For each grid row, the query lists the other products that share a generic with it, and
        ' every grid line holding one of them is coloured. Both lines of a pair end up marked,
        ' because each line's query finds the other. A SQL error stops the whole check at that
        ' row.
        Dim DAAltern As New SqlDataAdapter, DTAltern As New DataTable
        DAAltern.SelectCommand = New SqlCommand
        With DAAltern.SelectCommand
            .Connection = objConn
            .CommandText = "WITH Altern AS (SELECT Generic.PhgNo " & _
                           "FROM Generic INNER JOIN ProdGen ON Generic.PhgNo = ProdGen.GenerNo " & _
                           "WHERE ProdGen.ProdNumber = @ProdNumber) " & _
                           "SELECT DISTINCT Stock.ProdNumber, Stock.ProdName " & _
                           "FROM   ProdGen INNER JOIN Stock ON ProdGen.ProdNumber = Stock.ProdNumber INNER JOIN " & _
                           "       Altern ON ProdGen.GenerNo = Altern.PhgNo " & _
                           "WHERE  Stock.ProdNumber <> @ProdNumber "
            ' The typed Int parameter is created once and given each row's Code in the loop below.
            .Parameters.Add("@ProdNumber", SqlDbType.Int)
        End With
        For Each grdRow As DataGridViewRow In grdDetails.Rows
            DAAltern.SelectCommand.Parameters("@ProdNumber").Value = grdRow.Cells("Code").Value
            DTAltern.Clear()
            Try
                DAAltern.Fill(DTAltern)
            Catch SqlExc As SqlException
                MsgBox(SqlExc.Message)
                Exit Sub
            End Try
            For Each drAltern As DataRow In DTAltern.Rows
                For Each grdRow1 As DataGridViewRow In grdDetails.Rows
                    If drAltern("ProdNumber") = grdRow1.Cells("Code").Value Then
                        grdRow1.DefaultCellStyle.ForeColor = Color.Brown
                        grdRow1.DefaultCellStyle.BackColor = Color.Aquamarine
                    End If
                Next
            Next
        Next
    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' In edit mode the rate for the newly selected currency is loaded. The Sale cells keep
            ' their values; only the totals and currency labels are refreshed.
            txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue))
            CalculateTotals(False)
        End If
    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        ' Right and Left move between the date, the currency and the grid. Up and Down stay with
        ' the combo.
        If e.KeyCode = Keys.Right Then
            grdDetails.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtProformaDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Handled True blocks all typed characters in the combo, and Enter moves focus to the
        ' grid.
        e.Handled = True
        If e.KeyChar = Chr(Keys.Enter) Then grdDetails.Focus()
    End Sub

    Private Sub txtProformaDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProformaDate.ValueChanged
        ' Only a new proforma takes a number of the date's year.
        If btnNew.Text = "&Save" Then
            ' AddSkipedNumbers runs first so that FillAutoNumber can find a free number for the
            ' year. Each opens and closes objConn by itself.
            AddSkipedNumbers()
            FillAutoNumber()
        End If
    End Sub

#End Region

End Class
