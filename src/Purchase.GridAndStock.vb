Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

#Region "Totals"
    ''' <summary>
    ''' Totals of the purchase lines (their Net Total after the global discount) plus the expense
    ''' lines: THT, the part that carries VAT, the VAT, TTC, quantities, items and offers.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0, decTotalWithVat As Decimal = 0, decTotalVat As Decimal = 0
        Dim decQty As Decimal = 0, decOffers As Decimal = 0
        Dim colCodes As New List(Of String)
        ' Global discount factor applied to each line's Net Total: a discount of 10 gives (100 -
        ' 10) / 100 = 0.9. Expense lines added at the end are not multiplied by it.
        Dim decGlbDisc As Decimal = (100 - nupGlobalDisc.Value) / 100

        For Each dr As DataRow In DT1.Rows
            ' Reading a field of a deleted DataRow throws, so deleted lines must be skipped before
            ' any dr(...) access below.
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' A line with an empty Description is a blank entry line, as added by
            ' AddGrdDataRowNew, and counts toward nothing, not even quantity or items.
            If dr("Description").ToString = "" Then Continue For
            ' A DBNull Net Total counts as 0. Example: Net Total 200 with a global discount of 10
            ' gives decLine = 200 * 0.9 = 180.
            Dim decLine As Decimal = CDec(IIf(IsDBNull(dr("Net Total")), 0, dr("Net Total"))) * decGlbDisc
            Dim decVat As Decimal = CDec(IIf(IsDBNull(dr("VAT")), 0, dr("VAT")))
            decTotal += decLine
            ' Only lines with a non-zero VAT rate feed the with-VAT part. THT minus this part is
            ' the amount that carries no VAT.
            If decVat <> 0 Then decTotalWithVat += decLine
            ' VAT is taken on the discounted line value. Example: 180 at 11 % adds 180 * 11 / 100
            ' = 19.80 to the VAT total.
            decTotalVat += decLine * decVat / 100
            decQty += CDec(IIf(IsDBNull(dr("Qty")), 0, dr("Qty")))
            ' The Offer flag is compared as text so that both a numeric 1 and a Boolean True
            ' count. Offer quantities are counted in decQty too, as well as in decOffers.
            If dr("Offer").ToString = "1" Or dr("Offer").ToString = "True" Then decOffers += CDec(dr("Qty"))
            ' Items is the number of distinct codes, so two lines of the same product count once.
            If Not colCodes.Contains(dr("Code").ToString) Then colCodes.Add(dr("Code").ToString)
        Next
        ' Expense lines add to THT only. They do not enter the with-VAT part or the VAT, and no
        ' global discount is applied to them.
        decTotal += TotalGridExpenses()

        txtTotal.Text = decTotal.ToString("n2")
        txtTotalWithVat.Text = decTotalWithVat.ToString("n2")
        txtTotalVAT.Text = decTotalVat.ToString("n2")
        ' TTC is THT plus VAT. With the numbers above, 180 + 19.80 = 199.80.
        txtTotalTTC.Text = (decTotal + decTotalVat).ToString("n2")
        ' These three totals are assigned as numbers and shown without a format string.
        txtTotQty.Text = decQty
        txtTotOffers.Text = decOffers
        txtTotItems.Text = colCodes.Count
        ' Recomputing the totals always leaves btnChangeTotals enabled, whatever state
        ' DisableButtons set.
        btnChangeTotals.Enabled = True
    End Sub

    ''' <summary>
    ''' The lines' sale value in the purchase currency and the profit it gives over THT, in percent.
    ''' </summary>
    Private Sub CalculateProfit()
        Dim decTotalSale As Decimal = 0
        ' Thousand separators are stripped before Val, so "1,500" reads as 1500. Text that Val
        ' cannot read gives 0, and 0 becomes 1 so the division below never divides by zero.
        Dim decRate As Decimal = Val(txtRate.Text.Replace(",", ""))
        If decRate = 0 Then decRate = 1
        For Each dr As DataRow In DT1.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Or evaluates all three tests. A line missing a sale price or a quantity adds nothing
            ' to the sale value.
            If dr("Description").ToString = "" Or IsDBNull(dr("Sale")) Or IsDBNull(dr("Qty")) Then Continue For
            Dim decSale As Decimal = CDec(dr("Sale")) * CDec(dr("Qty"))
            ' A line priced in another currency is converted using that currency's last rate
            ' divided by the purchase rate. Example: Sale 10 × Qty 3 = 30, line rate 1500,
            ' purchase rate 1 gives 45000.
            If Not IsDBNull(dr("SaleCurr")) AndAlso dr("SaleCurr") <> cboComCurrency.SelectedValue Then
                decSale = decSale * SelectLastRate(dr("SaleCurr")) / decRate
            End If
            decTotalSale += decSale
        Next
        txtTotalSale.Text = decTotalSale.ToString("n2")
        ' THT is parsed back from the text CalculateTotals wrote, so CalculateTotals must run
        ' first (InsertToComTempAndGrid calls them in that order).
        Dim decTotal As Decimal = CDec(txtTotal.Text)
        If decTotal = 0 Then
            txtProfit.Text = "0"
        Else
            ' Profit is the sale value over THT, in percent. Example: sale 1200 and THT 1000 give
            ' (1200 - 1000) * 100 / 1000 = 20.00.
            txtProfit.Text = ((decTotalSale - decTotal) * 100 / decTotal).ToString("n2")
        End If
    End Sub
#End Region

#Region "Edit state"
    ''' <summary>
    ''' Edit state: both grids and the header fields become editable, and navigation, printing,
    ''' journal and other record buttons are turned off. GrBxItemExpenses is enabled here;
    ''' DisableButtons does not change it.
    ''' </summary>
    Private Sub EnableButtons()
        grdItemDetails.ReadOnly = False
        grdExpDetails.ReadOnly = False

        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnBarcode.Enabled = False
        btnBasket.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnSaveAsJournal.Enabled = False
        btnSaveAllAsJournal.Enabled = False
        btnRenumbering.Enabled = False
        btnPayTerms.Enabled = False
        btnReturn.Enabled = False
        btnRemarks.Enabled = False
        btnSuppliersList.Enabled = True

        txtComDate.Enabled = True
        txtReference.ReadOnly = False
        cboComCurrency.Enabled = True
        cboPayType.Enabled = True
        cboComLimit.Enabled = True
        nupGlobalDisc.Enabled = True
        nupProfitPer.Enabled = True
        txtRoundValue.ReadOnly = False
        GrpBxType.Enabled = True
        GrBxSupType.Enabled = True
        GrBxItemExpenses.Enabled = True
        txtTotInvoice.ReadOnly = False
        txtShipping.ReadOnly = False
        txtTravel.ReadOnly = False
        txtVAT.ReadOnly = False
        ' The configuration character is compared to the number 0 through VB's string-to-number
        ' conversion. The change-totals button shows only when that character is 0.
        If pCurrentConfig.Substring(105, 1) = 0 Then btnChangeTotals.Visible = True
        lblAttention.Visible = False
    End Sub

    ''' <summary>
    ''' Browse state. Delete is enabled first so the permission check can turn it off again.
    ''' </summary>
    Private Sub DisableButtons()
        grdItemDetails.ReadOnly = True
        grdExpDetails.ReadOnly = True

        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnBarcode.Enabled = True
        btnBasket.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnSaveAsJournal.Enabled = True
        btnSaveAllAsJournal.Enabled = True
        btnRenumbering.Enabled = True
        btnPayTerms.Enabled = True
        btnReturn.Enabled = True
        btnRemarks.Enabled = True
        btnSuppliersList.Enabled = False
        ' A 0 at security position 13 or 14 turns Modify or Delete off. This method never
        ' re-enables btnModify, so that button's enabling is left to other code.
        If pCurrentSecurity.Substring(13, 1) = 0 Then btnModify.Enabled = False
        If pCurrentSecurity.Substring(14, 1) = 0 Then btnDelete.Enabled = False

        txtComDate.Enabled = False
        txtReference.ReadOnly = True
        cboComCurrency.Enabled = False
        cboPayType.Enabled = False
        cboComLimit.Enabled = False
        nupGlobalDisc.Enabled = False
        nupProfitPer.Enabled = False
        txtRoundValue.ReadOnly = True
        GrpBxType.Enabled = False
        GrBxSupType.Enabled = False
        txtTotInvoice.ReadOnly = True
        txtShipping.ReadOnly = True
        txtTravel.ReadOnly = True
        txtVAT.ReadOnly = True
        ' The TTC and VAT totals are made read-only here, but EnableButtons never makes them
        ' writable again.
        txtTotalTTC.ReadOnly = True
        txtTotalVAT.ReadOnly = True
        ' The button is hidden but left enabled, so when EnableButtons shows it again it is usable
        ' at once.
        btnChangeTotals.Visible = False
        btnChangeTotals.Enabled = True
        ' The order picker and its buttons, and the expiry label, exist only while editing and are
        ' hidden on browse.
        cboOrder.Visible = False
        btnOrder.Visible = False
        btnDelOrder.Visible = False
        lblExpdate.Visible = False
    End Sub
#End Region

#Region "Grid"
    ''' <summary>
    ''' The stock and delete buttons and the lists of the line grid, at the column positions the
    ''' constants name, then the layout of both grids.
    ''' </summary>
    Private Sub DrawGrid()
        ' Five lookup lists are filled in one Try. On an SQL error the message is shown, the
        ' tables not yet filled stay empty, and the columns are still added with whatever was
        ' loaded.
        Dim DTVol As New DataTable, DTCurr As New DataTable, DTSizes As New DataTable, DTCol As New DataTable, DTWare As New DataTable
        Try
            ' The extra 0 / blank entry gives lines without a volume a value the combo can show.
            Dim DA As New SqlDataAdapter("SELECT 0 AS VolNo, ' ' AS VolName UNION ALL SELECT VolNo, VolName FROM WeightVol ORDER BY VolName", objConn)
            DA.Fill(DTVol)
            DA = New SqlDataAdapter("SELECT CurrNo, CurrSymb FROM Currencys ORDER BY CurrNo", objConn)
            DA.Fill(DTCurr)
            DA = New SqlDataAdapter("SELECT SzNo, SzName FROM Sizes ORDER BY SzName", objConn)
            DA.Fill(DTSizes)
            DA = New SqlDataAdapter("SELECT ColNo, ColName FROM Colors ORDER BY ColName", objConn)
            DA.Fill(DTCol)
            DA = New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo", objConn)
            DA.Fill(DTWare)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' The names given here ("grdBtnStock", "VolNo", "SaleCurr", "Siz", "Col", "WareNo",
        ' "grdBtnDelete") are the ones ResizeGrdComColumns, CellClick and RowPrePaint look up, so
        ' renaming one means changing them all.
        AddBtnColumns(grdItemDetails, ColBtnStock, "grdBtnStock", "Stock", "...", 40)
        AddComboBoxColumns(grdItemDetails, ColCboVol, "VolNo", "Volume", DTVol, "VolNo", "VolName", 60)
        AddComboBoxColumns(grdItemDetails, ColCboSaleCurr, "SaleCurr", "Curr", DTCurr, "CurrNo", "CurrSymb", 45)
        AddComboBoxColumns(grdItemDetails, ColCboSize, "Siz", "Size", DTSizes, "SzNo", "SzName", 50)
        AddComboBoxColumns(grdItemDetails, ColCboColor, "Col", "Color", DTCol, "ColNo", "ColName", 50)
        AddComboBoxColumns(grdItemDetails, ColCboWarehouse, "WareNo", "Warehouse", DTWare, "WareNo", "WareName", 80)
        AddBtnColumns(grdItemDetails, ColBtnDelete, "grdBtnDelete", "", "x", 20)

        ' The layout runs only after the delete button column exists, which is the column
        ' ResizeGrdComColumns waits for.
        ResizeGrdComColumns()
        ResizeGrdExpColumns()
    End Sub

    ''' <summary>
    ''' Column widths and the columns the configuration shows; Description takes the width left.
    ''' </summary>
    Private Sub ResizeGrdComColumns()
        ' grdBtnDelete is the last column DrawGrid adds. Until it is present the column lookups
        ' below would fail, so the method does nothing.
        If Not grdItemDetails.Columns.Contains("grdBtnDelete") Then Exit Sub
        With grdItemDetails
            ' intWidth starts as the grid width less a 20-pixel reserve. Each visible fixed-width
            ' column is then taken from it.
            Dim intWidth As Integer = .Width - 20

            ' Charge and CDisc% are hidden first and come back only when configuration character
            ' 67 is 1. Id is never shown.
            For Each strCol As String In New String() {"Id", "Charge", "CDisc%"}
                .Columns(strCol).Visible = False
            Next
            ' Each visibility flag is a single character of pCurrentConfig, and "1" shows the
            ' column. Size and colour share character 13, and VAT and TTC share character 4.
            .Columns("Code").Visible = (pCurrentConfig.Substring(14, 1) = 1)
            ' Note is also shown whenever pBelbeNor is set, even if its configuration character is
            ' off; in that case it is relabelled just below.
            .Columns("Note").Visible = (pCurrentConfig.Substring(50, 1) = 1 Or pBelbeNor)
            If pBelbeNor Then .Columns("Note").HeaderText = "Batch No."
            .Columns("VolNo").Visible = (pCurrentConfig.Substring(44, 1) = 1)
            .Columns("Offer").Visible = (pCurrentConfig.Substring(16, 1) = 1)
            .Columns("Expiry").Visible = (pCurrentConfig.Substring(2, 1) = 1)
            ' The Initial cost column follows the foreign-supplier option rather than the
            ' configuration.
            .Columns("Initial").Visible = RbtnForeign.Checked
            .Columns("VAT").Visible = (pCurrentConfig.Substring(4, 1) = 1)
            .Columns("TTC").Visible = (pCurrentConfig.Substring(4, 1) = 1)
            .Columns("SaleCurr").Visible = (pCurrentConfig.Substring(0, 1) = 1)
            .Columns("Siz").Visible = (pCurrentConfig.Substring(13, 1) = 1)
            .Columns("Col").Visible = (pCurrentConfig.Substring(13, 1) = 1)
            .Columns("WareNo").Visible = (pCurrentConfig.Substring(1, 1) = 1)
            If pCurrentConfig.Substring(67, 1) = 1 Then
                .Columns("CDisc%").Visible = True
                .Columns("Charge").Visible = True
            End If
            ' These two lines must stay after the configuration lines: pBelbeNor hides Sale
            ' outright and hides TTC even when character 4 would show it.
            .Columns("Sale").Visible = Not pBelbeNor
            .Columns("TTC").Visible = .Columns("TTC").Visible And Not pBelbeNor

            ' Numeric columns are right-aligned and show 0 for nulls. Qty has no decimals and the
            ' others have two.
            For Each strCol As String In New String() {"Qty", "Initial", "Cost", "Disc%", "CDisc%", "Charge", "VAT", "Sale", "TTC", "Net Total"}
                With .Columns(strCol)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.NullValue = 0
                    .DefaultCellStyle.Format = IIf(strCol = "Qty", "n0", "n2")
                End With
            Next
            ' Expiry shows month and year only, so the day of the stored date is not visible.
            .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
            ' Net Total is computed and Code comes from the stock lookup, so neither can be typed.
            .Columns("Net Total").ReadOnly = True
            .Columns("Code").ReadOnly = True

            ' Description takes what is left of the width, with a floor of 100. Example: grid
            ' width 1000 leaves 980; visible columns totalling 700 give Description 280, while
            ' columns totalling 950 leave 30, which is raised to 100.
            Dim intWidths As New Dictionary(Of String, Integer) From {{"grdBtnStock", 40}, {"Code", 60}, {"Note", 100}, {"Qty", 50}, {"VolNo", 60}, {"Offer", 40}, {"Expiry", 60}, _
                {"Initial", 70}, {"Cost", 70}, {"Disc%", 45}, {"CDisc%", 45}, {"Charge", 45}, {"VAT", 40}, {"Sale", 70}, {"TTC", 70}, _
                {"SaleCurr", 45}, {"Siz", 50}, {"Col", 50}, {"WareNo", 80}, {"Net Total", 80}, {"grdBtnDelete", 20}}
            For Each kv As KeyValuePair(Of String, Integer) In intWidths
                If .Columns(kv.Key).Visible Then
                    .Columns(kv.Key).Width = kv.Value
                    intWidth -= kv.Value
                End If
            Next
            If intWidth < 100 Then intWidth = 100
            .Columns("Description").Width = intWidth

            ' With sorting off, grid order stays the DT1 order, which AddGrdDataRowMod relies on
            ' when it treats RowCount - 1 as the last line.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .Columns("grdBtnDelete").DefaultCellStyle.ForeColor = Color.Red

            Dim style As New DataGridViewCellStyle
            style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = style
        End With
    End Sub

    ''' <summary>
    ''' A blank entry line; text columns get "", numbers 0 and dates DBNull.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        ' The flag is held False while code changes the grid and restored afterwards; every
        ' programmatic grid edit in this file is wrapped the same way.
        UpdateDataGridView = False
        Dim dr As DataRow = DT1.NewRow
        For i As Integer = 0 To DT1.Columns.Count - 1
            ' Column types are matched by name. Booleans get 0 (False), dates get DBNull, and any
            ' type not listed keeps the column's default value.
            Select Case DT1.Columns(i).DataType.Name.ToLower
                Case "string"
                    dr(i) = ""
                Case "int32", "int64", "decimal", "double", "boolean"
                    dr(i) = 0
                Case "datetime"
                    dr(i) = DBNull.Value
            End Select
        Next
        DT1.Rows.Add(dr)
        Try
            ' The new last line's Description becomes the current cell, ready for a barcode or
            ' name. Any failure to move is ignored and the line stays added.
            grdItemDetails.CurrentCell = grdItemDetails.Rows(grdItemDetails.RowCount - 1).Cells("Description")
        Catch ex As Exception
        End Try
        UpdateDataGridView = True
    End Sub

    ''' <summary>
    ''' In modify mode a blank line is added only from a filled last line, or when the grid is
    ''' empty.
    ''' </summary>
    Private Sub AddGrdDataRowMod()
        ' This runs only in edit state, when either New or Modify shows "&Save".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If grdItemDetails.RowCount = 0 Then
                AddGrdDataRowNew()
            ElseIf AddRowTemp Or grdItemDetails.CurrentRow Is Nothing OrElse grdItemDetails.CurrentRow.Index = grdItemDetails.RowCount - 1 Then
                ' Only a filled last line gets a new line after it. A blank last line is reused
                ' rather than stacked.
                If grdItemDetails.Rows(grdItemDetails.RowCount - 1).Cells("Description").Value.ToString <> "" Then
                    AddGrdDataRowNew()
                End If
            End If
        End If
        ' The Enter flag is cleared on every call, so one key press adds at most one line.
        AddRowTemp = False
    End Sub

    ''' <summary>
    ''' The typed Description is a barcode, a product code or the start of a name; the product found
    ''' goes into the current line, or the stock list opens to choose one.
    ''' </summary>
    Private Sub SearchForBarcode()
        ' The current row's Description holds the user's text, and a current row is expected to
        ' exist.
        Dim strSearch As String = grdItemDetails.CurrentRow.Cells("Description").Value.ToString.Trim
        If strSearch = "" Then Exit Sub
        ' pProdNumber is cleared so a value left from an earlier search is not reused. After the
        ' StockList dialog it is read as the chosen product.
        pProdNumber = ""

        ' UNION removes duplicates, so a product matched both through Barcode and through its own
        ' stock barcode appears once. If several products share a barcode, the first row is taken.
        Dim DA As New SqlDataAdapter("SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode " & _
                                     "UNION SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode", objConn)
        DA.SelectCommand.Parameters.AddWithValue("@Barcode", strSearch)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        If DT.Rows.Count <> 0 Then
            pProdNumber = DT.Rows(0).Item("ProdNumber")
        ElseIf IsNumeric(strSearch) Then
            pProdNumber = strSearch
        Else
            ' Any other text prefills the stock list's search box.
            StockList.txtSearch.Text = strSearch
            StockList.ShowDialog(Me)
            StockList.Dispose()
        End If

        ' When nothing is found or chosen, the Description is blanked so the line goes back to
        ' being an empty entry line.
        If pProdNumber = "" Then
            UpdateDataGridView = False
            grdItemDetails.CurrentRow.Cells("Description").Value = ""
            UpdateDataGridView = True
            Exit Sub
        End If
        InsertToComTempAndGrid()
    End Sub

    ''' <summary>
    ''' Adds product pProdNumber to this station's ComDetailsTemp with quantity 1 and the stock's
    ''' last cost (in the purchase currency), sale price and VAT, and shows it in the current line.
    ''' </summary>
    Private Sub InsertToComTempAndGrid()
        SelectValueFromStock()
        ' DT20 is read as the stock row for pProdNumber, and an empty result means the product
        ' number is unknown.
        If DT20.Rows.Count = 0 Then
            MsgBox("Item Does Not Exist", MsgBoxStyle.Information, "Attention")
            UpdateDataGridView = False
            grdItemDetails.CurrentRow.Cells("Description").Value = ""
            UpdateDataGridView = True
            Exit Sub
        End If

        Dim drStock As DataRow = DT20.Rows(0)
        Dim decCost As Decimal = CDec(IIf(IsDBNull(drStock("Cost")), 0, drStock("Cost")))
        Dim decDisc As Decimal = CDec(IIf(IsDBNull(drStock("Discount")), 0, drStock("Discount")))
        Dim decCDisc As Decimal = CDec(IIf(IsDBNull(drStock("CDiscount")), 0, drStock("CDiscount")))
        Dim decSale As Decimal = CDec(IIf(IsDBNull(drStock("Sale")), 0, drStock("Sale")))
        Dim decVat As Decimal = CDec(IIf(IsDBNull(drStock("Vat")), 0, drStock("Vat")))
        ' A product without its own sale currency is priced in the purchase currency.
        Dim objSaleCurr As Object = IIf(IsDBNull(drStock("SaleCurr")), cboComCurrency.SelectedValue, drStock("SaleCurr"))
        ' New lines go to the warehouse in the first configuration row.
        Dim intWareNo As Integer = pDTConfig.Rows(0)("WareNo")
        Dim intId As Integer = 0

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The line Id is this station's highest Id plus one, so existing Ids 1, 2 and 5 give
            ' 6, and an empty table gives 1.
            .CommandText = "SELECT COALESCE(MAX(Id),0)+1 FROM ComDetailsTemp WHERE StationId = @StationId"
            .Parameters.AddWithValue("@StationId", PcName)
            Try
                ' objConn is opened here and closed on both paths, so it must be closed when this
                ' method is called.
                objConn.Open()
                intId = .ExecuteScalar
                ' The new temp line always has quantity 1, no offer, no expiry, size and colour 1,
                ' and an empty note. Initial takes the same @Cost value as Cost.
                .CommandText = "INSERT INTO ComDetailsTemp (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, Discount, CDiscount, Cost, CostCurr, " & _
                               "Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, ProdNote) " & _
                               "VALUES (@ComNo, @ComYear, @ProdNumber, 1, 0, NULL, @Discount, @CDiscount, @Cost, @CostCurr, " & _
                               "@Sale, @SaleCurr, @Vat, @WareNo, @Id, @StationId, 1, 1, @Cost, @VolNo, '')"
                ' These parameters are added after the scalar query ran; @StationId is reused by
                ' the INSERT.
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                .Parameters.AddWithValue("@ProdNumber", drStock("ProdNumber"))
                .Parameters.AddWithValue("@Discount", decDisc)
                .Parameters.AddWithValue("@CDiscount", decCDisc)
                .Parameters.AddWithValue("@Cost", decCost)
                .Parameters.AddWithValue("@CostCurr", cboComCurrency.SelectedValue)
                .Parameters.AddWithValue("@Sale", decSale)
                .Parameters.AddWithValue("@SaleCurr", objSaleCurr)
                .Parameters.AddWithValue("@Vat", decVat)
                .Parameters.AddWithValue("@WareNo", intWareNo)
                .Parameters.AddWithValue("@Id", intId)
                .Parameters.AddWithValue("@VolNo", drStock("WtVolNo"))
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' On an SQL error the grid line is left as it was and the method stops before any
                ' totals are changed.
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        UpdateDataGridView = False
        ' The grid line mirrors what was inserted. Charge is Disc% less CDisc%, so 15 and 5 give
        ' 10.
        With grdItemDetails.CurrentRow
            .Cells("Code").Value = drStock("ProdNumber")
            .Cells("Description").Value = drStock("ProdName")
            .Cells("Note").Value = ""
            .Cells("Qty").Value = 1
            .Cells("VolNo").Value = drStock("WtVolNo")
            .Cells("Offer").Value = 0
            .Cells("Expiry").Value = DBNull.Value
            .Cells("Initial").Value = decCost
            .Cells("Cost").Value = decCost
            .Cells("Disc%").Value = decDisc
            .Cells("CDisc%").Value = decCDisc
            .Cells("Charge").Value = decDisc - decCDisc
            .Cells("VAT").Value = decVat
            .Cells("Sale").Value = decSale
            ' TTC is the sale price with VAT: 100 at 11 % gives 100 * 1.11 = 111.
            .Cells("TTC").Value = decSale * (decVat / 100 + 1)
            .Cells("SaleCurr").Value = objSaleCurr
            .Cells("Siz").Value = 1
            .Cells("Col").Value = 1
            .Cells("WareNo").Value = intWareNo
            ' Net Total is the cost less its discount at quantity 1: 50 at 10 % gives 45.
            .Cells("Net Total").Value = decCost * (100 - decDisc) / 100
            .Cells("Id").Value = intId
        End With
        UpdateDataGridView = True

        ' The total quantity on hand of the stock row is shown for the product just added.
        txtQtyStock.Text = CDec(drStock("QtyTot")).ToString("n0")
        ' Once a product is on a line, the type choice is locked.
        GrpBxType.Enabled = False
        ' CalculateProfit parses txtTotal, so CalculateTotals must run before it.
        CalculateTotals()
        CalculateProfit()
        ' The cell moves once the Description's commit is over: moved inside it, Mono commits the
        ' cell again, endlessly.
        Dim intRow As Integer = grdItemDetails.CurrentRow.Index
        BeginInvoke(New MethodInvoker(Sub()
                                          Try
                                              ' If the row no longer exists when the deferred call
                                              ' runs, the failed move is ignored.
                                              grdItemDetails.CurrentCell = grdItemDetails.Rows(intRow).Cells("Qty")
                                          Catch ex As Exception
                                          End Try
                                      End Sub))
    End Sub

    Private Sub grdItemDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdItemDetails.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' Header cells have index -1 and are ignored, as are all clicks outside edit state.
            If grdItemDetails.RowCount = 0 Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            Select Case grdItemDetails.Columns(e.ColumnIndex).Name
                Case "grdBtnStock"
                    ' The stock list fills an empty line only.
                    If grdItemDetails.CurrentRow.Cells("Description").Value.ToString = "" Then
                        ' This uses the same pProdNumber exchange with StockList as
                        ' SearchForBarcode.
                        pProdNumber = ""
                        StockList.ShowDialog(Me)
                        StockList.Dispose()
                        If pProdNumber <> "" Then InsertToComTempAndGrid()
                    End If
                Case "grdBtnDelete"
                    ' The delete button column removes the line through DeleteRecord.
                    DeleteRecord()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the line's product in Stock while the purchase is only browsed.
    ''' </summary>
    Private Sub grdItemDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdItemDetails.CellDoubleClick
        ' Only in browse state, and only while the Stock form is not being edited itself, so its
        ' edits are never replaced.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" And grdItemDetails.RowCount <> 0 Then
            If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                Stock.MdiParent = MainMenu
                Stock.Show()
                Stock.Select()
                ' pProdNumber is set to the line's code before FindStockItem runs.
                pProdNumber = grdItemDetails.CurrentRow.Cells("Code").Value.ToString
                Stock.FindStockItem(pProdNumber)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty handler keeps the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub grdItemDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdItemDetails.DataError

    End Sub

    Private Sub grdItemDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdItemDetails.KeyDown
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyCode = Keys.Enter Then
                ' Enter on the last line opens the next one.
                AddRowTemp = True
                AddGrdDataRowMod()
            ElseIf e.KeyCode = Keys.Delete Then
                ' Handled stops the grid's own Delete key behaviour, so only DeleteRecord acts.
                e.Handled = True
                DeleteRecord()
            End If
        End If
    End Sub

    Private Sub grdItemDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdItemDetails.KeyPress
        ' Enter is taken by KeyDown; this keeps the grid from also moving down a line.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' A line without a product takes only its Description; offer lines keep cost and discount at
    ''' zero.
    ''' </summary>
    Private Sub grdItemDetails_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdItemDetails.RowPrePaint
        ' Read-only states are reset each time a row is painted, so they follow the row's current
        ' content without separate update calls. Description and Code are not touched here.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                With grdItemDetails.Rows(e.RowIndex)
                    ' A line counts as empty when it has no Description, or a Code that is blank
                    ' or "0".
                    Dim blnEmpty As Boolean = (.Cells("Description").Value.ToString = "" Or .Cells("Code").Value.ToString = "" Or .Cells("Code").Value.ToString = "0")
                    For Each strCol As String In New String() {"Qty", "Expiry", "Initial", "VAT", "Sale", "TTC", "Offer", "Note"}
                        .Cells(strCol).ReadOnly = blnEmpty
                    Next
                    ' The Offer flag is read as in CalculateTotals. An offer line keeps Cost and
                    ' Disc% locked.
                    Dim blnOffer As Boolean = (.Cells("Offer").Value.ToString = "1" Or .Cells("Offer").Value.ToString = "True")
                    .Cells("Cost").ReadOnly = blnEmpty Or blnOffer
                    .Cells("Disc%").ReadOnly = blnEmpty Or blnOffer
                End With
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region

#Region "Stock quantities"
    ''' <summary>
    ''' The purchase's lines grouped per stock lot (and per sale price when config 36 keeps one lot
    ''' per price, else with Sale 0).
    ''' </summary>
    Private Function VComDetails() As String
        ' The returned text is only a CTE head, so callers append a statement or further CTEs with
        ' ", ". It groups all purchases and leaves filtering to the caller's WHERE. Example: lines
        ' of one product and lot with quantities 3 and 4 become one row with SumQuantity 7. With
        ' character 36 off, Sale is 0 on every lot.
        Dim blnSale As Boolean = (pCurrentConfig.Substring(36, 1) = 1)
        Return "WITH VComD AS ( " & _
               "    SELECT ComNo, ComYear, ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, " & IIf(blnSale, "Sale", "0 AS Sale") & _
               "    FROM ComDetails " & _
               "    GROUP BY ComNo, ComYear, ProdNumber, ExpDate, WareNo, Siz, Col" & IIf(blnSale, ", Sale", "") & ") "
    End Function

    ''' <summary>
    ''' Adds ("+") or takes back ("-") the purchase's quantities on the Items rows of the same
    ''' product, expiry, warehouse, size, colour and price. objConn must be open.
    ''' </summary>
    Private Sub UpdateQtyExistInItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pPlusMinus As String)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' pPlusMinus is placed into the SQL text. Expiry is compared through COALESCE(..., 0)
            ' so lots without a date match each other. Example: IteQty 10 with SumQuantity 7 and
            ' "-" gives 3. Lots with no Items row are not touched.
            .CommandText = VComDetails() & _
                           "UPDATE Items " & _
                           "SET IteQty = a.IteQty " & pPlusMinus & " b.SumQuantity " & _
                           "FROM Items a INNER JOIN VComD b " & _
                           "     ON   a.IteNo = b.ProdNumber " & _
                           "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                           "     AND  b.WareNo = a.IteWare " & _
                           "     AND  b.Siz = a.IteSiz " & _
                           "     AND  b.Col = a.IteCol " & _
                           "     AND  b.Sale = a.Price " & _
                           "WHERE b.ComNo = @InvNo AND b.ComYear = @InvYear "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' The error is only shown; the caller continues with its next step.
                MsgBox("Error C1/7 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Creates the Items rows of the purchase's lots that have none yet, with the purchased
    ''' quantity, or with 0 when pInsertQtyZero (so a following "-" has a row to act on). objConn
    ''' must be open.
    ''' </summary>
    Private Sub InsertQtyIntoItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pInsertQtyZero As Boolean)
        Dim strSumQty As String = " SumQuantity "
        ' With pInsertQtyZero the new rows start at 0; the alias does not matter to INSERT ...
        ' SELECT.
        If pInsertQtyZero = True Then strSumQty = " 0 AS Qty "

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' VNewItems holds the purchase's lots with no Items row on all six keys. The first
            ' branch then reuses the PriceId of a row with the same product, expiry, size, colour
            ' and price in any warehouse, since warehouse is not part of that join. The second
            ' branch passes fnGetMissingPriceId a running number 1, 2, … within each product,
            ' expiry, size and colour. PriceNew starts equal to Price.
            .CommandText = VComDetails() & ", " & _
                           "VNewItems AS ( " & _
                           "     SELECT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale " & _
                           "     FROM  VComD a LEFT OUTER JOIN Items b " & _
                           "           ON a.ProdNumber = b.IteNo " & _
                           "           AND COALESCE(a.ExpDate,0) = COALESCE(b.IteExpdate,0) " & _
                           "           AND a.Siz = b.IteSiz " & _
                           "           AND a.Col = b.IteCol " & _
                           "           AND a.WareNo = b.IteWare " & _
                           "           AND a.Sale = b.Price " & _
                           "     WHERE a.ComNo = @InvNo AND a.ComYear = @InvYear AND b.IteNo IS NULL ), " & _
                           "VItemsPriceIdToInsert AS ( " & _
                           "     SELECT DISTINCT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, " & _
                           "            COALESCE(b.PriceId, " & _
                           "            dbo.fnGetMissingPriceId(ProdNumber, ExpDate, WareNo, Siz, Col, " & _
                           "            ROW_NUMBER() OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.Siz, a.Col " & _
                           "                                   ORDER BY a.ProdNumber, a.ExpDate, a.Siz, a.Col))) AS PriceId " & _
                           "     FROM VNewItems a LEFT OUTER JOIN Items b " & _
                           "          ON a.ProdNumber = b.IteNo " & _
                           "          AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                           "          AND a.Siz = b.IteSiz " & _
                           "          AND a.Col = b.IteCol " & _
                           "          AND a.Sale = b.Price " & _
                           "     WHERE b.IteNo IS NOT NULL " & _
                           "     UNION ALL " & _
                           "     SELECT DISTINCT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, " & _
                           "            dbo.fnGetMissingPriceId(ProdNumber, ExpDate, WareNo, Siz, Col, " & _
                           "            ROW_NUMBER() OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.Siz, a.Col " & _
                           "                                   ORDER BY a.ProdNumber, a.ExpDate, a.Siz, a.Col)) AS PriceId " & _
                           "     FROM  VNewItems a LEFT OUTER JOIN Items b " & _
                           "           ON a.ProdNumber = b.IteNo " & _
                           "           AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                           "           AND a.Siz = b.IteSiz " & _
                           "           AND a.Col = b.IteCol " & _
                           "           AND a.Sale = b.Price " & _
                           "     WHERE b.IteNo IS NULL) " & _
                           "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                           "SELECT ProdNumber, " & strSumQty & ", ExpDate, WareNo, Siz, Col, Sale, PriceId, Sale " & _
                           "FROM VItemsPriceIdToInsert "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/8 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Where the purchase's new lots would give a product more than 10 price rows for one
    ''' expiry, warehouse, size and colour, zero-quantity rows are deleted first, lowest PriceId
    ''' first. objConn must be open.
    ''' </summary>
    Private Sub DeleteQtyZeroFromItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' VIte counts Items rows per product, expiry, warehouse, size and colour (ICount), and
            ' VSumD holds the purchase's lots not yet in Items. VCom keeps keys whose new-lot
            ' count CCount exceeds 10 - ICount; with no existing rows, ICount is NULL and the key
            ' drops out. VLast then picks up to CCount zero-quantity rows. Example: 9 rows and 3
            ' new lots give 3 > 1, so up to 3 zero rows go.
            .CommandText = VComDetails() & ", " & _
                           " VIte AS (SELECT IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, " & _
                           "                 COUNT(IteNo) OVER (PARTITION BY IteNo, IteExpdate, IteWare, IteSiz, IteCol) AS ICount " & _
                           "          FROM Items),  " & _
                           " VIGroup AS (SELECT IteNo, IteExpdate, IteWare, IteSiz, IteCol, ICount " & _
                           "             FROM VIte " & _
                           "             GROUP BY IteNo, IteExpdate, IteWare, IteSiz, IteCol, ICount),  " & _
                           " VSumD AS (SELECT a.* " & _
                           "           FROM  VComD a LEFT OUTER JOIN Items b " & _
                           "                 ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "                 AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "                 AND a.Sale = b.Price " & _
                           "            WHERE a.ComNo = @InvNo AND a.ComYear = @InvYear AND b.IteNo IS NULL), " & _
                           " VCom AS (SELECT DISTINCT * " & _
                           "        FROM (SELECT a.ProdNumber, a.ExpDate, a.WareNo, a.Siz, a.Col, " & _
                           "                     COUNT(a.ProdNumber) OVER (PARTITION BY a.ProdNumber, a.ExpDate, a.WareNo, a.Siz, a.Col) AS CCount, " & _
                           "                     (10-ICount) AS RestId " & _
                           "              FROM   VSumD a LEFT OUTER JOIN VIGroup b " & _
                           "                     ON a.ProdNumber = b.IteNo AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                           "                     AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol) VCom " & _
                           "        WHERE CCount > RestId), " & _
                           " VLast AS (SELECT * " & _
                           "         FROM (SELECT *, ROW_NUMBER() OVER(PARTITION BY IteNo, IteExpdate, IteWare, IteSiz, IteCol ORDER BY IteNo, PriceId, IteExpdate) AS R " & _
                           "               FROM VCom a INNER JOIN Items b " & _
                           "                    ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "                    AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "               WHERE IteQty = 0) VItemsDel " & _
                           "         WHERE R <= CCount) " & _
                           " DELETE FROM Items FROM VLast a INNER JOIN Items b " & _
                           "     ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "     AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "     AND a.Price = b.Price AND a.PriceId = b.PriceId" & _
                           " WHERE b.IteQty = 0 "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/8 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' True, after a warning, when taking the purchase's quantities back out of stock would leave
    ''' some lot below zero (goods already sold or moved).
    ''' </summary>
    Private Function CheckIfQtyWillBeLessThanZero(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer) As Boolean
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Per lot, the summed Items quantity less the purchase quantity is tested.
                ' Example: 4 on hand and 7 purchased gives -3, listed as "name: 4 / 7". Lots
                ' without an Items row do not appear.
                .CommandText = VComDetails() & _
                               "SELECT b.ProdNumber, dbo.fnGetStockProdName(b.ProdNumber) AS ProdName, SUM(a.IteQty) AS IteQty, b.SumQuantity " & _
                               "FROM Items a INNER JOIN VComD b " & _
                               "     ON   a.IteNo = b.ProdNumber " & _
                               "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                               "     AND  b.WareNo = a.IteWare " & _
                               "     AND  b.Siz = a.IteSiz " & _
                               "     AND  b.Col = a.IteCol " & _
                               "     AND  b.Sale = a.Price " & _
                               "WHERE b.ComNo = @InvNo AND b.ComYear = @InvYear " & _
                               "GROUP BY b.ProdNumber, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.SumQuantity " & _
                               "HAVING SUM(a.IteQty) - b.SumQuantity < 0 "
                .Parameters.AddWithValue("@InvNo", pParamInvNo)
                .Parameters.AddWithValue("@InvYear", pParamInvYear)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                ' After an SQL error DT stays empty and the function returns False.
                MsgBox(ex.Message)
            End Try
        End With
        If DT.Rows.Count = 0 Then Return False

        Dim strItems As String = ""
        For Each dr As DataRow In DT.Rows
            strItems &= dr("ProdName") & ": " & CDec(dr("IteQty")).ToString("n0") & " / " & CDec(dr("SumQuantity")).ToString("n0") & vbCrLf
        Next
        ' The label stays visible until EnableButtons hides it.
        lblAttention.Text = "Attention: Qty in stock will be less than zero"
        lblAttention.Visible = True
        MsgBox("These items have less quantity in stock than in this purchase:" & vbCrLf & strItems, MsgBoxStyle.Exclamation, "Attention")
        Return True
    End Function
#End Region

#Region "Journal"
    ''' <summary>
    ''' Posts the purchase strInvNo/strInvYear as journal voucher 206yyNo (JnvType 6): the goods
    ''' without and with VAT and the VAT on the debit side, the supplier on the credit side, and the
    ''' stock transfer pair of each part. With pDeleteJnv only the existing voucher is removed. It
    ''' runs only when config 91 (accounting) is on.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)
        ' Any character other than "1" at position 91 skips posting and deleting alike.
        If pCurrentConfig.Substring(91, 1) <> 1 Then Exit Sub

        ' The reference is the digits 2, 0 and the journal type, followed by the third and fourth
        ' digits of the year and then the purchase number. For type 6 and number 15 that gives
        ' 206yy15.
        Dim strRef As String = "CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo)))"
        ' Appended to each detail SELECT: currency, rate and reference come from the purchase
        ' header.
        Dim strLine As String = "ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & strRef & " AS JnvRef FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear "
        Dim objCmd As New SqlCommand
        With objCmd
            .Connection = objConn
            ' Accounts come from AccConfig rows TrsNo 1 to 5. With AccDetails set, the credit
            ' account becomes the supplier's chart account whose AccRef is 1 followed by SupNo
            ' (supplier 37 gives 137); if none is found, the SELECT leaves the configured account.
            ' The old title and details are always deleted first, so pDeleteJnv just leaves the
            ' inserts out. Negative totals swap sides and use ABS. Example: THT 1000 with 600
            ' carrying VAT and VAT 66 debits 400, 600 and 66 and credits the supplier 1066. Lines
            ' with amount 0 or no account are dropped, and Id is numbered by TypeNo.
            .CommandText = "DECLARE @JnvRef bigint " & _
                " DECLARE @JnvType int " & _
                " DECLARE @CreditAccId int " & _
                " DECLARE @DebitNoTaxAccId int " & _
                " DECLARE @DebitTaxAccId int " & _
                " DECLARE @TaxAccId int " & _
                " DECLARE @DebitStockAccIdNoTax int " & _
                " DECLARE @DebitStockAccIdTax int " & _
                " DECLARE @CreditStockAccIdNoTax int " & _
                " DECLARE @CreditStockAccIdTax int " & _
                " DECLARE @AccDetails bit " & _
                " SET @JnvType = 6 " & _
                " SELECT @JnvRef = " & strRef & " FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                " SELECT @DebitNoTaxAccId = DebitAccId, @CreditAccId = CreditAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 1 " & _
                " SELECT @DebitTaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 2 " & _
                " SELECT @TaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 3 " & _
                " SELECT @DebitStockAccIdNoTax = DebitAccId, @CreditStockAccIdNoTax = CreditAccId FROM AccConfig WHERE TrsNo = 4 " & _
                " SELECT @DebitStockAccIdTax = DebitAccId, @CreditStockAccIdTax = CreditAccId FROM AccConfig WHERE TrsNo = 5 " & _
                " IF @AccDetails = 'TRUE' " & _
                " SELECT @CreditAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SupNo))) AS AccRef FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                " IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                " BEGIN " & _
                " DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                " END; " & _
                IIf(pDeleteJnv = False, _
                " INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
                " SELECT ComNo AS JnvNo, ComYear AS JnvYear, MONTH(ComDate) AS JnvMonth, ComDate AS JnvDate, @JnvType AS JnvType, ComRef AS JnvReference, " & _
                "        NULL AS JnvRemark, ComCurrency AS JnvCurrNo, ComLowRate AS JnvRate, 1 AS Posted, " & strRef & " AS JnvRef " & _
                " FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear ", "") & _
                " IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                " BEGIN " & _
                " DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                " END; " & _
                IIf(pDeleteJnv = False, _
                " WITH vDetails AS ( " & _
                "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @DebitNoTaxAccId AS AccId, (CASE WHEN (ComTotal-ComTotalWithVat) < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                "          '' AS AccDesc, ABS(ComTotal-ComTotalWithVat) AS Amount, " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @DebitTaxAccId, (CASE WHEN ComTotalWithVat < 0 THEN 2 ELSE 1 END), '', ABS(ComTotalWithVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @TaxAccId, (CASE WHEN ComTotalVat < 0 THEN 2 ELSE 1 END), '', ABS(ComTotalVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @CreditAccId, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN 1 ELSE 2 END), '', ABS(ComTotal+ComTotalVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @DebitStockAccIdNoTax, (CASE WHEN (ComTotal-ComTotalWithVat) < 0 THEN 2 ELSE 1 END), '', ABS(ComTotal-ComTotalWithVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @CreditStockAccIdNoTax, (CASE WHEN (ComTotal-ComTotalWithVat) < 0 THEN 1 ELSE 2 END), '', ABS(ComTotal-ComTotalWithVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @DebitStockAccIdTax, (CASE WHEN ComTotalWithVat < 0 THEN 2 ELSE 1 END), '', ABS(ComTotalWithVat), " & strLine & _
                " UNION ALL " & _
                "   SELECT ComNo, ComYear, @CreditStockAccIdTax, (CASE WHEN ComTotalWithVat < 0 THEN 1 ELSE 2 END), '', ABS(ComTotalWithVat), " & strLine & ") " & _
                " INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
                " SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                " FROM vDetails WHERE Amount <> 0 AND AccId IS NOT NULL ", "")
            .Parameters.AddWithValue("@ComNo", strInvNo)
            .Parameters.AddWithValue("@ComYear", strInvYear)
            ' objConn is opened here and closed at the end, so it must be closed when this method
            ' is called.
            objConn.Open()
            ' The batch runs in one transaction: without the commit, closing the connection
            ' rolls it back.
            .Transaction = objConn.BeginTransaction()
            Try
                .ExecuteNonQuery()
                .Transaction.Commit()
            Catch ex As SqlException
                MsgBox("Error in Purchase " & strInvNo & "/" & strInvYear & ": " & vbCrLf & ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub
#End Region

End Class
