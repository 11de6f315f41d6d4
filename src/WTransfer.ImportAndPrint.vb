' Handles a stock transfer form's actions: opening a stock item from the detail grid, confirming a
' transfer, pulling lines from an open order or a purchase into BillDetailsTemp, and printing.
' Both import paths write rows tagged with the station id PcName & "Transfer", then call
' FillDetailsTemp and CalculateTotals to refresh the grid and the totals. Available stock is
' always Items quantity minus the quantity already held in BillDetailsTemp (through
' ViewSumQtyBillDTemp), so rows added earlier in the session reduce what later imports can take.
' The shared connection objConn is opened and closed around each command rather than kept open.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Stock form on the double-clicked row's Code, but only when the Stock form is idle.
    ''' Clicks on the delete or stock button columns are ignored, and every exception is swallowed
    ''' without a message.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        Try
            With grdDetails
                If .RowCount = 0 Then Exit Sub
                ' The column is taken from the first selected cell. Because VB's Or is not
                ' short-circuit, both names are always read.
                If .Columns(.SelectedCells.Item(0).ColumnIndex).Name = "grdBtnDelete" Or .Columns(.SelectedCells.Item(0).ColumnIndex).Name = "grdbtnStock" Then
                    Exit Sub
                End If
                ' The Stock form shows these captions only when it is not in new or modify mode,
                ' so an edit in progress there is never replaced by another item.
                If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                    Stock.MdiParent = MainMenu
                    Stock.Show()
                    Stock.Select()
                    Try
                        ' pProdNumber is shared state and is set before FindStockItem runs. A
                        ' missing Code column or empty row is caught here and silently ignored.
                        pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                        Stock.FindStockItem(pProdNumber)
                    Catch ex As Exception
                    End Try
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Confirms the current transfer after a Yes answer, only for location types 1 and 3; for any
    ''' other pLocType the Yes answer changes nothing.
    ''' </summary>
    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        Dim mResult As DialogResult
        mResult = MessageBox.Show("Are You Sure You Want To Confirm This Transfer?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If mResult = DialogResult.Yes Then
            If pLocType = 1 Or pLocType = 3 Then
                Dim objComm As New SqlCommand
                With objComm
                    .Connection = objConn
                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@TrsNo", txtInvNo.Text)
                        .AddWithValue("@TrsYear", txtInvYear.Text)
                        .AddWithValue("@WareNo1", cboWare1.SelectedValue)
                        .AddWithValue("@WareNo2", cboWare2.SelectedValue)
                    End With
                    ' Extra quantity moves run only when the transfer's source warehouse (read
                    ' from DTTitle at the current binding position) is not the configured
                    ' warehouse and the destination is. The order is fixed: the "-" call runs
                    ' while the detail rows still carry their stored warehouse, the "+" and
                    ' InsertQtyIntoItems calls run after the rows are switched to WareNo2, and the
                    ' rows are then switched back to WareNo1.
                    If DTTitle.Rows(objCurrencyManager.Position).Item("WareNo1") <> pDTConfig.Rows(0).Item("WareNo") And cboWare2.SelectedValue = pDTConfig.Rows(0).Item("WareNo") Then
                        UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "-", True)
                        ' A failure here only shows a message; the quantity calls that follow
                        ' still run.
                        .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo2 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error T1/5 " & ex.Message)
                        End Try
                        UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+", True)
                        InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)
                        .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; "
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error T1/6 " & ex.Message)
                        End Try
                    End If
                    ' One batch flags both the title and all its detail rows. On failure the
                    ' connection is closed and the method exits, so the in-memory row and the
                    ' buttons keep their unconfirmed state.
                    .CommandText = "UPDATE TrsTitle SET TrsConfirm = 1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; UPDATE TrsDetails SET TrsConfirm = 1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error T1/7 " & ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try
                    objConn.Close()
                End With
                ' Only the bound row in memory is updated, so the screen shows the new status
                ' without a reload. Hiding Confirm, Modify and Delete stops a confirmed transfer
                ' from being changed from this form.
                DTTitle.Rows(objCurrencyManager.Position).Item("TrsConfirm") = 1
                DTTitle.Rows(objCurrencyManager.Position).Item("Status") = "Confirmed"
                lblSent.ForeColor = Color.Blue
                btnConfirm.Visible = False
                btnModify.Visible = False
                btnDelete.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists unconfirmed orders aimed at the destination warehouse, and only while a transfer is
    ''' being created or modified (a button reads "&amp;Save") at location type 3. When no order
    ''' matches, the order combo and its two buttons are hidden.
    ''' </summary>
    Private Sub FillCboOrders()
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If pLocType = 3 Then
                Dim objDataAdapter As New SqlDataAdapter
                Dim DTOrdersNo As New DataTable
                With objDataAdapter
                    .SelectCommand = New SqlCommand
                    .SelectCommand.Connection = objConn
                    ' Orders holds one row per product, so DISTINCT keeps each order number once.
                    ' STR pads the number with leading spaces and LTRIM removes them, so order 15
                    ' displays as "15-" followed by the warehouse name.
                    .SelectCommand.CommandText = "SELECT DISTINCT OrderNo, LTRIM(STR(OrderNo)) + '-' + WareName AS WareName From Orders INNER JOIN Warehouse ON TWareNo = WareNo WHERE TWareNo = @WareNo2 AND TrsConfirm = 0 "
                    .SelectCommand.Parameters.AddWithValue("@WareNo2", cboWare2.SelectedValue)
                    Try
                        .Fill(DTOrdersNo)
                        If DTOrdersNo.Rows.Count <> 0 Then
                            cboOrder.Visible = True
                            btnImportOrder.Visible = True
                            btnDelOrder.Visible = True
                            With cboOrder
                                .DataSource = DTOrdersNo
                                .DisplayMember = "WareName"
                                .ValueMember = "OrderNo"
                                ' Preselects the first order so Import acts on a real value.
                                .SelectedIndex = 0
                            End With
                        Else
                            cboOrder.Visible = False
                            btnImportOrder.Visible = False
                            btnDelOrder.Visible = False
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads each product and quantity of the selected order for the destination warehouse and
    ''' allocates each one from existing stock. If the read fails, a message is shown, the table
    ''' stays empty, and the grid and totals are still refreshed.
    ''' </summary>
    Private Sub ImportItemsQtyFromOrders()
        Dim objDataAdapter As New SqlDataAdapter
        Dim DTOrders As New DataTable
        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ProdNumber, Qty FROM Orders WHERE OrderNo = @OrderNo And TWareNo = @WareNo "
                .Parameters.AddWithValue("@OrderNo", cboOrder.SelectedValue)
                .Parameters.AddWithValue("@WareNo", cboWare2.SelectedValue)
            End With
            Try
                .Fill(DTOrders)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
        Dim strCode As String
        Dim lngQty As Integer
        For i As Integer = 0 To DTOrders.Rows.Count - 1
            strCode = DTOrders.Rows(i).Item("ProdNumber")
            ' Qty is stored in an Integer, so a fractional quantity is rounded here.
            lngQty = DTOrders.Rows(i).Item("Qty")
            FindAndInsertExistingQtyIntoTransfer(strCode, lngQty)
        Next
        FillDetailsTemp()
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Inserts one 'Out' line for the current transfer, built from one stock batch row. The Id is
    ''' computed in the same SQL batch as one more than the highest Id in the table, or 1 when the
    ''' table is empty. The cost is taken from LastCost.
    ''' </summary>
    Private Sub InsertNewRowToBillDetailsTemp(ByVal drOff As DataRow, ByVal pQty As Decimal, ByVal pCDiscount As Decimal)
        Dim objComm As New SqlCommand
        With objComm
            .Connection = objConn
            .CommandText = "DECLARE @IntId int " & _
                           "BEGIN " & _
                           "SET @IntId = (SELECT COALESCE(MAX(Id), 0)+1 AS Id From BillDetailsTemp) " & _
                           "INSERT INTO BillDetailsTemp " & _
                           "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId) " & _
                           "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Quantity, @ExpDate, @Discount, @Cost, @Sale, @Vat, @WareNo, @IntId, @StationId, @Siz, @Col, @PriceId) " & _
                           "END "
            With .Parameters
                .Clear()
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@BillType", "Out")
                .AddWithValue("@ProdNumber", drOff("ProdNumber"))
                .AddWithValue("@Quantity", pQty)
                .AddWithValue("@ExpDate", drOff("ExpDate"))
                .AddWithValue("@Discount", pCDiscount)
                .AddWithValue("@Cost", drOff("LastCost"))
                .AddWithValue("@Sale", drOff("Sale"))
                .AddWithValue("@Vat", drOff("Vat"))
                .AddWithValue("@WareNo", drOff("IteWare"))
                .AddWithValue("@Siz", drOff("IteSiz"))
                .AddWithValue("@Col", drOff("IteCol"))
                .AddWithValue("@PriceId", drOff("PriceId"))
                ' The station id marks the row as belonging to this workstation's transfer
                ' session.
                .AddWithValue("@StationId", PcName & "Transfer")
            End With
            Try
                ' Only SqlException is caught and shown. The connection is closed afterwards in
                ' both cases.
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Allocates an ordered quantity across existing batches, earliest expiry first, and inserts
    ''' one temp line per batch used. An empty code does nothing. Lines are inserted only when total
    ''' availability covers the whole quantity; otherwise nothing is inserted and a message is
    ''' shown.
    ''' </summary>
    Private Sub FindAndInsertExistingQtyIntoTransfer(ByVal pstrItemCode As String, ByVal strQtyOrdered As Integer)
        If pstrItemCode <> "" Then
            ' Availability per batch is IteQty minus what BillDetailsTemp already holds for the
            ' same warehouse, expiry, product, size, colour and price id; null expiries match
            ' through COALESCE to 0. Rows with zero availability are dropped. There is no
            ' warehouse filter, so batches in every warehouse are counted. In SQL Server's
            ' ascending order, null expiry dates sort first.
            Dim strSQLExistQty As String = "SELECT Items.IteWare, Items.IteExpdate AS ExpDate, (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) AS Qty, " & _
                       "       Items.IteNo AS ProdNumber, Items.IteSiz, Items.IteCol, Items.PriceId, Stock.ProdName, Stock.Sale, Stock.CDiscount, Stock.LastCost, Stock.Vat FROM  " & _
                       " Items INNER JOIN Stock ON Items.IteNo = Stock.ProdNumber " & _
                       "       LEFT OUTER JOIN ViewSumQtyBillDTemp ON Items.IteWare = ViewSumQtyBillDTemp.WareNo " & _
                       "       AND COALESCE (Items.IteExpdate, 0) = COALESCE (ViewSumQtyBillDTemp.ExpDate, 0) " & _
                       "       AND Items.IteNo  = ViewSumQtyBillDTemp.ProdNumber " & _
                       "       AND Items.IteSiz = ViewSumQtyBillDTemp.Siz " & _
                       "       AND Items.IteCol = ViewSumQtyBillDTemp.Col " & _
                       "       AND Items.PriceId = ViewSumQtyBillDTemp.PriceId WHERE Items.IteNo = @Code AND (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) <> 0 " & _
                           "ORDER BY ExpDate "

            Dim objDataAdapter As New SqlDataAdapter
            Dim DTExistQty As New DataTable
            With objDataAdapter
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = strSQLExistQty
                .SelectCommand.Parameters.AddWithValue("@Code", pstrItemCode)
                ' Fill has no local handler, so a database error here propagates to the caller.
                .Fill(DTExistQty)
            End With

            'Total existing Qty
            Dim TotQty As Decimal = 0
            With DTExistQty
                For i As Integer = 0 To .Rows.Count - 1
                    TotQty += .Rows(i).Item("Qty")
                Next
            End With

            'Import items with remaining qty <= existing qty
            With DTExistQty
                ' Worked example: ordered 10, with batches of 4, 3 and 8 in expiry order, gives
                ' TotQty 15. The first batch takes 4 (6 left), the second takes 3 (3 left), and
                ' the third takes 3 because 3 <= 8, then the loop stops.
                If TotQty >= strQtyOrdered Then
                    For i As Integer = 0 To .Rows.Count - 1
                        If strQtyOrdered <= .Rows(i).Item("Qty") Then
                            InsertNewRowToBillDetailsTemp(DTExistQty.Rows(i), strQtyOrdered, .Rows(i).Item("CDiscount"))
                            Exit For
                        ElseIf strQtyOrdered > .Rows(i).Item("Qty") Then
                            InsertNewRowToBillDetailsTemp(DTExistQty.Rows(i), .Rows(i).Item("Qty"), .Rows(i).Item("CDiscount"))
                            strQtyOrdered = strQtyOrdered - .Rows(i).Item("Qty")
                        End If
                    Next
                Else
                    ' The message names the product when any batch row exists and falls back to
                    ' the code otherwise.
                    Dim objProdName As Object = pstrItemCode
                    If DTExistQty.Rows.Count <> 0 Then objProdName = DTExistQty.Rows(0).Item("ProdName")
                    MsgBox("Product: " & objProdName & " Not Exist in Stock", MsgBoxStyle.Information)
                End If
            End With
        End If
    End Sub

    Private Sub btnImportOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportOrder.Click
        ImportItemsQtyFromOrders()
    End Sub

    Private Sub cboWare2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWare2.SelectedIndexChanged
        ' Re-lists the orders each time the destination changes, so the list always matches the
        ' chosen warehouse.
        FillCboOrders()
    End Sub

    ''' <summary>
    ''' Lets the user pick a purchase through the SaleList dialog, opened with pFormName "Purchase",
    ''' and reads pInvNo and pInvYear once it closes; an empty value in either exits. All matching
    ''' purchase lines are then copied into BillDetailsTemp with a single INSERT ... SELECT.
    ''' </summary>
    Private Sub btnImportPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportPurchase.Click
        pFormName = "Purchase"
        SaleList.ShowDialog(Me)
        SaleList.Dispose()

        If pInvNo = "" Or pInvYear = "" Then Exit Sub

        Dim strSQL As String = ""
        ' When the 37th character of pCurrentConfig is "0", purchase lines are grouped and Sale is
        ' fixed at 0. Because the join below also requires a.Sale = b.Price, only stock whose
        ' Price is 0 matches in that mode; otherwise the view is used as it stands.
        If pCurrentConfig.Substring(36, 1) = 0 Then
            strSQL = "(SELECT ComNo, ComYear, ProdNumber, SUM(SumQuantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, 0 AS Sale " & _
                     " FROM ViewSumQtyComD " & _
                     " GROUP BY ComNo, ComYear, ProdNumber, ExpDate, WareNo, Siz, Col) "
        Else
            strSQL = "ViewSumQtyComD"
        End If

        Dim objComm As New SqlCommand
        With objComm
            .Connection = objConn
            ' VExistingQty applies the same availability rule as
            ' FindAndInsertExistingQtyIntoTransfer. Each line's quantity is capped at what
            ' remains: purchased 12 with 5 left inserts 5. The Ids continue from the current
            ' maximum, so with a maximum of 40 three rows get 41, 42 and 43. Discount is 0, and
            ' the cost comes from AvgCost, not LastCost.
            .CommandText = "WITH VExistingQty AS ( " & _
                           "SELECT a.IteWare, a.IteExpdate, (COALESCE(a.IteQty, 0) - COALESCE(c.SumQty, 0)) AS RestQty, " & _
                           "            a.IteNo, a.IteSiz, a.IteCol, a.PriceId, a.Price, b.AvgCost, b.VAT " & _
                           "FROM   Items a " & _
                           "INNER JOIN Stock b " & _
                           "ON a.IteNo = b.ProdNumber " & _
                           "               LEFT OUTER JOIN ViewSumQtyBillDTemp c " & _
                           "ON a.IteWare = c.WareNo " & _
                           "               AND COALESCE (a.IteExpdate, 0) = COALESCE (c.ExpDate, 0) " & _
                           "               AND a.IteNo  = c.ProdNumber " & _
                           "               AND a.IteSiz = c.Siz " & _
                           "               AND a.IteCol = c.Col " & _
            "			    AND a.IteWare = c.WareNo" & _
            "	               AND a.PriceId = c.PriceId " & _
                           "WHERE (COALESCE(a.IteQty, 0) - COALESCE(c.SumQty, 0)) <> 0)  " & _
                           "INSERT INTO BillDetailsTemp       " & _
                           "(BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId)  " & _
                           "SELECT @BillNo AS BillNo, @BillYear AS BillYear, 'Out' AS BillType, a.ProdNumber, (CASE WHEN b.RestQty < a.SumQuantity THEN b.RestQty ELSE a.SumQuantity END) AS Quantity, " & _
            "a.ExpDate, 0 AS Discount, " & _
            "       b.AvgCost AS Cost, a.Sale, b.VAT, a.WareNo, (SELECT COALESCE(MAX(Id), 0) FROM BillDetailsTemp) + ROW_NUMBER() OVER (ORDER BY a.ProdNumber) AS Id, @StationId AS StationId, a.Siz, a.Col, b.PriceId " & _
                           "FROM " & strSQL & " a " & _
                           "INNER JOIN VExistingQty b " & _
                           "ON a.ProdNumber = b.IteNo " & _
                           "     AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " & _
                           "     AND a.ProdNumber = b.IteNo " & _
                           "     AND a.Siz = b.IteSiz " & _
                           "     AND a.Col = b.IteCol " & _
                           "     AND a.WareNo = b.IteWare " & _
                           "     AND a.Sale = b.Price " & _
                           "WHERE WareNo = @WareNo And ComNo = @ComNo And ComYear = @ComYear "
            With .Parameters
                .Clear()
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@BillType", "Out")
                ' Only purchase lines in the source warehouse are copied.
                .AddWithValue("@WareNo", cboWare1.SelectedValue)
                .AddWithValue("@StationId", PcName & "Transfer")
                .AddWithValue("@ComNo", pInvNo)
                .AddWithValue("@ComYear", pInvYear)
            End With
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        ' After the refresh, a non-empty grid locks the source warehouse so the imported lines
        ' keep matching it. An empty grid gets a blank row, and the source warehouse is re-enabled
        ' only for location type 0.
        FillDetailsTemp()
        If grdDetails.RowCount <> 0 Then
            cboWare1.Enabled = False
        Else
            AddGrdDataRowNew()
            If pLocType = 0 Then
                cboWare1.Enabled = True
            End If
        End If
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Loads one row per detail line, joined with the title, warehouse names, currency and product.
    ''' The LEFT JOINs still return one row for a transfer with no details. CONVERT style 112
    ''' followed by the cast back to DateTime drops the time of day. STR pads the expiry month to
    ''' two characters, so March shows as " 3".
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim objDataAdapter As New SqlDataAdapter
        Dim DTHead As New DataTable
        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT LTRIM(STR(a.TrsNo)) + '/' + LTRIM(STR(a.TrsYear)) AS InvNo, c.WareName AS Ware1, d.WareName AS Ware2, (CAST(CONVERT(char, TrsDate, 112) AS DateTime)) AS Date, " & _
                               "       e.CurrSymb, a.TrsTotal, a.TrsNote, f.ProdNumber, f.ProdName, b.Quantity, STR(MONTH(b.ExpDate), 2) + '/' + STR(YEAR(b.ExpDate), 4) AS Expiry, " & _
            "	    b.Cost, b.Sale, b.VAT, (b.Cost * b.Quantity) AS NetTotal " & _
                               "FROM TrsTitle a LEFT OUTER JOIN TrsDetails b ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear " & _
            "	             LEFT OUTER JOIN Warehouse c ON a.WareNo1 = c.WareNo " & _
            "	             LEFT OUTER JOIN Warehouse d ON a.WareNo2 = d.WareNo " & _
            "	             LEFT OUTER JOIN Currencys e ON a.TrsCurrency = e.CurrNo " & _
            "	             LEFT OUTER JOIN Stock f ON b.ProdNumber = f.ProdNumber " & _
            "	             LEFT OUTER JOIN Form j ON f.DosageNo = j.FormNo" & _
            "                 LEFT OUTER JOIN WeightVol i ON f.WtVolNo = i.VolNo WHERE a.TrsNo = @InvNo AND a.TrsYear = @InvYear ORDER BY f.ProdName"
                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
            End With
            Try
                .Fill(DTHead)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' No matching transfer means no report is built.
        If DTHead.Rows.Count = 0 Then Exit Sub
        pReport = New CrTransfer

        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject

        ' The report objects are looked up by name, so these names must exist in the CrTransfer
        ' layout.
        Dim VatHO As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects.Item("lblVat")
        Dim VAT1HO As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects.Item("VAT1")

        Dim SaleHO As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects.Item("lblSale")
        Dim Sale1HO As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects.Item("Sale1")

        TextObject = pReport.ReportDefinition.ReportObjects.Item("txtRequestedByName")
        TextObject.Text = "Requested By: " & cboEmp.Text

        ' When the fifth character of pCurrentConfig is "0", the VAT label and field are hidden.
        If pCurrentConfig.Substring(4, 1) = 0 Then
            VatHO.ObjectFormat.EnableSuppress = True
            VAT1HO.ObjectFormat.EnableSuppress = True
        End If

        ' With pBelbeNor set, the sale label and the sale field are hidden together.
        If pBelbeNor = True Then
            SaleHO.ObjectFormat.EnableSuppress = True
            Sale1HO.ObjectFormat.EnableSuppress = True
        End If

        ' TrsTotal is a title column and repeats on every row, so the first row is enough.
        FillReportData(pReport, DTHead, pDTConfig.Rows(0).Item("LaserPrinter"), DTHead.Rows(0).Item("TrsTotal"), cboCurrency.SelectedValue, True, True, False, "")
    End Sub

    ''' <summary>
    ''' Opens the journal entry for this transfer, keyed as "212" plus the third and fourth
    ''' characters of the year plus the number. For example, number 57 with year characters "24"
    ''' gives "2122457". A year text shorter than four characters makes Substring throw.
    ''' </summary>
    Private Sub lblTitle_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        With Journal
            .MdiParent = MainMenu
            .Show()
            .FindJournal(txtInvNo.Text, txtInvYear.Text, "212" & txtInvYear.Text.Substring(2, 2) & txtInvNo.Text)
            .Select()
        End With
    End Sub
End Class
