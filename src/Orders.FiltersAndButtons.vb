Imports System.Data.SqlClient

''' <summary>
''' The order form's lists and switches: month and warehouse filters, availability of the order's
''' items in another warehouse, the type and time filters of the product list, internal orders,
''' adding a product to the list, and opening a purchase from the item's purchase history.
''' </summary>
Partial Public Class Orders
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Another month: its orders are loaded and the last one is shown, as after a save.
    ''' </summary>
    Private Sub cboMonth_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedValueChanged
        If FillingCboMonthYear Or objCurrencyManager Is Nothing Then Exit Sub
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then Exit Sub
        FillTitle()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Branch station (pLocType 3): the orders of the chosen warehouse, or those to the suppliers.
    ''' </summary>
    Private Sub cboWare_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWare.SelectedValueChanged
        If objCurrencyManager Is Nothing OrElse cboWare.DisplayMember = "" Then Exit Sub
        If Not rBtnWarehouses.Checked Then Exit Sub
        FillTitle()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    Private Sub rBtnWarehouses_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnWarehouses.CheckedChanged
        cboWare.Enabled = rBtnWarehouses.Checked
        If objCurrencyManager Is Nothing Then Exit Sub
        FillTitle()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' "Availability in:" adds to the order's lines what is missing and what the chosen warehouse
    ''' (cboWare2) can give (FillGrdDetails).
    ''' </summary>
    Private Sub ckBxResult_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxResult.CheckedChanged
        cboWare2.Enabled = ckBxResult.Checked
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then Exit Sub
        If objCurrencyManager Is Nothing OrElse objCurrencyManager.Count = 0 Then Exit Sub
        FillGrdDetails(txtNo.Text, txtSupNo.Text, txtTWareNo.Text, rbtnInternal.Checked)
    End Sub

    Private Sub cboWare2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWare2.SelectedValueChanged
        If Not ckBxResult.Checked OrElse cboWare2.DisplayMember = "" Then Exit Sub
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then Exit Sub
        If objCurrencyManager Is Nothing OrElse objCurrencyManager.Count = 0 Then Exit Sub
        FillGrdDetails(txtNo.Text, txtSupNo.Text, txtTWareNo.Text, rbtnInternal.Checked)
    End Sub

    ''' <summary>
    ''' The type filter of View and Supplier (strAll) is chosen in cboType when ticked.
    ''' </summary>
    Private Sub ckBxType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxType.CheckedChanged
        cboType.Enabled = ckBxType.Checked
    End Sub

    ''' <summary>
    ''' With "Time" ticked the sales are counted between the two times of the dates (FillListDetails).
    ''' </summary>
    Private Sub ckBxReqTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxReqTime.CheckedChanged
        PanelTime.Enabled = ckBxReqTime.Checked
    End Sub

    ''' <summary>
    ''' An internal order (to a warehouse) has no supplier offer: its column goes while one is
    ''' entered, as FillGrdDetails hides it for a saved one.
    ''' </summary>
    Private Sub rbtnInternal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnInternal.CheckedChanged
        If grdList.Columns.Contains("Offer") Then grdList.Columns("Offer").Visible = Not rbtnInternal.Checked
        If btnNew.Text = "&Save" Then
            btnSupp.Enabled = Not rbtnInternal.Checked
            If rbtnInternal.Checked AndAlso DT IsNot Nothing AndAlso DT.Columns.Contains("Offer") Then
                For Each dr As DataRow In DT.Rows
                    dr("Offer") = 0
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' "Add Item": a product that the list of sales does not hold is picked in the stock list and
    ''' added to it (or found, if it is there), ready for its quantity.
    ''' </summary>
    Private Sub btnNewProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewProd.Click
        If DT Is Nothing OrElse DV Is Nothing Then Exit Sub
        pProdNumber = ""
        pWareNo = pDTConfig.Rows(0).Item("WareNo")
        StockList.ShowDialog(Me)
        StockList.Dispose()
        If pProdNumber = "" OrElse Not IsNumeric(pProdNumber) Then Exit Sub

        Dim intProdNumber As Integer = CInt(pProdNumber)
        Dim drFound() As DataRow = DT.Select("ProdNumber = " & intProdNumber)
        If drFound.Length = 0 Then
            Dim DAProd As New SqlDataAdapter
            Dim DTProd As New DataTable
            With DAProd
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT a.ProdNumber, a.ProdName, a.QtyMin, a.QtyAvg, a.QtyMax, a.SupNo, b.SupName, " & _
                                             "       (SELECT COALESCE(SUM(IteQty),0) FROM Items WHERE IteNo = a.ProdNumber) AS SumQty " & _
                                             "FROM Stock a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo WHERE a.ProdNumber = @ProdNumber "
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", intProdNumber)
                Try
                    .Fill(DTProd)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End With
            If DTProd.Rows.Count = 0 Then Exit Sub

            FillingGridDetails = True
            Dim dr As DataRow = DT.NewRow
            ' The supplier columns (GetSupplierOrder) and the quantities start at 0.
            For Each col As DataColumn In DT.Columns
                If col.DataType Is GetType(String) Then dr(col) = "" Else dr(col) = 0
            Next
            With DTProd.Rows(0)
                dr("Description") = .Item("ProdName")
                dr("Stock") = .Item("SumQty")
                dr("Min") = .Item("QtyMin")
                dr("Avg") = .Item("QtyAvg")
                dr("Max") = .Item("QtyMax")
                dr("Supplier") = .Item("SupName")
                dr("ProdNumber") = .Item("ProdNumber")
                dr("SupNo") = .Item("SupNo")
            End With
            DT.Rows.Add(dr)
            FillingGridDetails = False
            lblTotItems.Text = "Items: " & CDec(grdList.RowCount).ToString("n0")
        End If

        ' The product's line becomes current, on its Order cell.
        For i As Integer = 0 To grdList.RowCount - 1
            If CInt(grdList.Rows(i).Cells("ProdNumber").Value) = intProdNumber Then
                grdList.CurrentCell = grdList.Rows(i).Cells("Order")
                Exit For
            End If
        Next
        grdList.Focus()
    End Sub

    ''' <summary>
    ''' A purchase of the item's history opens in Purchase, as a sale line opens Stock.
    ''' </summary>
    Private Sub grdMovPurchaseD_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMovPurchaseD.CellDoubleClick
        If grdMovPurchaseD.RowCount = 0 OrElse grdMovPurchaseD.CurrentRow Is Nothing Then Exit Sub
        If Purchase.btnNew.Text = "&New" And Purchase.btnModify.Text = "&Modify" Then
            Purchase.MdiParent = MainMenu
            Purchase.Show()
            Purchase.Select()
            Purchase.FindPurchase(CInt(grdMovPurchaseD.CurrentRow.Cells("ComNo").Value), CInt(grdMovPurchaseD.CurrentRow.Cells("ComYear").Value))
        End If
    End Sub

    ''' <summary>
    ''' The order's remarks: the order has no year column, so its year is that of its date. An internal
    ''' order has supplier 0, which Remarks takes as no filter.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = pConstSupplier
            .intSelectNo = Val(txtSupNo.Text)
            .intInvTypeNo = pConstOrder
            .intInvNo = txtNo.Text
            .intInvYear = txtDate.Value.Year
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' The order shown is printed on the transfer's layout (CrTransfer), as WTransfer prints a
    ''' transfer: the order's supplier in the place of the source, its warehouse as the destination,
    ''' each item with its quantity and offer, and the user who made it as "Requested By".
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim DAPrint As New SqlDataAdapter("SELECT LTRIM(STR(a.OrderNo)) AS InvNo, @Supplier AS Ware1, c.WareName AS Ware2, CAST(CONVERT(char(8), a.Date, 112) AS DateTime) AS Date, " & _
                                          "       b.ProdNumber, b.ProdName, a.Qty AS Quantity, a.Offer " & _
                                          "FROM Orders a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                                          "              LEFT OUTER JOIN Warehouse c ON a.TWareNo = c.WareNo " & _
                                          "WHERE a.OrderNo = @OrderNo " & IIf(rbtnInternal.Checked, "", "AND a.SupNo = @SupNo ") & "AND a.TWareNo = @WareNo ORDER BY b.ProdName ", objConn)
        With DAPrint.SelectCommand.Parameters
            .AddWithValue("@Supplier", txtSupName.Text)
            .AddWithValue("@OrderNo", Val(txtNo.Text))
            .AddWithValue("@SupNo", Val(txtSupNo.Text))
            .AddWithValue("@WareNo", Val(txtTWareNo.Text))
        End With
        Dim DTPrint As New DataTable
        Try
            DAPrint.Fill(DTPrint)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        pReport = New CrTransfer
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject = pReport.ReportDefinition.ReportObjects.Item("txtRequestedByName")
        TextObject.Text = "Requested By: " & lblEmpName.Text.Replace("User: ", "")
        FillReportData(pReport, DTPrint, pDTConfig.Rows(0).Item("LaserPrinter"), 0, "", True, True, False, "")
    End Sub

    ''' <summary>
    ''' An order picked in the list (SaleList) is shown: its month is chosen, then the order in
    ''' that month's orders.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Orders"
        pProdNumber = txtNo.Text & "/" & txtDate.Value.Year
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        If CInt(pInvNo) = 0 Then Exit Sub

        Dim cmd As New SqlCommand("SELECT MAX(Date) FROM Orders WHERE OrderNo = @OrderNo ", objConn)
        cmd.Parameters.AddWithValue("@OrderNo", CInt(pInvNo))
        Dim objDate As Object = Nothing
        objConn.Open()
        Try
            objDate = cmd.ExecuteScalar()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        If objDate Is Nothing OrElse IsDBNull(objDate) Then Exit Sub

        ' The month's value is the year and the unpadded month, as FillCboYearMonth builds it.
        cboMonth.SelectedValue = CDate(objDate).Year & CDate(objDate).Month
        For i As Integer = 0 To DTOrders.Rows.Count - 1
            If DTOrders.Rows(i).Item("Number") = CInt(pInvNo) Then
                objCurrencyManager.Position = i
                Exit For
            End If
        Next
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Send (on the server) marks the order shown as Sent (TrsConfirm 1), the status in which the
    ''' synchronisation takes orders: all its lines for an internal order, else this supplier's.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim cmd As New SqlCommand("UPDATE Orders SET TrsConfirm = 1 WHERE OrderNo = @No " & IIf(rbtnInternal.Checked, "", "AND SupNo = @SupNo "), objConn)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        cmd.Parameters.AddWithValue("@SupNo", txtSupNo.Text)
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Send Order: " & txtNo.Text & " Date: " & txtDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", ""), False)

        Dim intPosition As Integer = objCurrencyManager.Position
        FillTitle()
        objCurrencyManager.Position = intPosition
        ShowPosition()
    End Sub

    ''' <summary>
    ''' The orders keep no settings table of their own; the one setting they read is which suppliers
    ''' get a quantity column of their own in a new order (Suppliers.IsOrder, "Show in Orders",
    ''' GetSupplierOrder). Settings opens the suppliers' file for it, as the main menu opens it.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        pFormName = "Suppliers"
        MainMenu.MSup.Text = pFormName
        Suppliers.Close()
        Suppliers.MdiParent = MainMenu
        Suppliers.Show()
        Suppliers.Select()
    End Sub

End Class
