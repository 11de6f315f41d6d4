' Drives the purchase-order form: it fills the month, warehouse and type combos, loads the month's
' order headers into DTOrders/DVOrders with a CurrencyManager, and shows one order's product lines
' in grdList. Orders_Load calls the fills in order because FillTitle reads cboMonth and cboWare,
' which must already be bound. The flags FillingCboMonthYear, FillingDateGrid and
' FillingGridDetails are shared state that make FillTitle and FillGrdDetails return early while a
' reload is running. After the lines are shown, the edit buttons are set from the confirmed state,
' the permission string and the lock date.
Option Explicit On

Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Orders
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form once: shows role-specific controls, fills combos and headers, moves to the
    ''' last header, then applies permission digits 38 to 40 of pCurrentSecurity to New, Modify and
    ''' Delete.
    ''' </summary>
    Private Sub Orders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MPurchaseOrder})
        MainMenu.MPurchaseOrder.ForeColor = Color.Blue

        ' Both are hidden first, so any pLocType other than 1 or 3 shows neither control.
        btnSend.Visible = False
        grpBoxSupWare.Visible = False
        If pLocType = 1 Then            'server
            btnSend.Visible = True
        End If
        If pLocType = 3 Then            'client
            grpBoxSupWare.Visible = True
        End If

        ' The month combo must be filled before FillTitle, which takes @MonthYear from
        ' cboMonth.SelectedValue and does nothing while the combo is empty.
        Call FillCboYearMonth()
        Call FillCboWare()
        Call FillCboType()
        Call FillTitle()

        ' Moves to the last header, which has the highest order number under FillTitle's ORDER BY
        ' Number, SupNo.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        Call ShowPosition()
        ChangeGrid = True

        ' The digit is a one-character string compared with 0, so VB converts it to a number; "0"
        ' disables the button and any other digit leaves it enabled.
        If pCurrentSecurity.Substring(38, 1) = 0 Then
            btnNew.Enabled = False
        End If
        If pCurrentSecurity.Substring(39, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(40, 1) = 0 Then
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills three warehouse combos, each with a leading WareNo 0 row named 'All Warehouses'; a
    ''' WareNo of 0 is what FillTitle reads as the all-warehouses choice.
    ''' </summary>
    Private Sub FillCboWare()
        ' Leaves out the local warehouse taken from the first row of pDTConfig, so cboWare and
        ' cboWare2 list only other warehouses.
        Dim DA As New SqlDataAdapter( _
            "SELECT 0 AS WareNo, 'All Warehouses' AS WareName " & _
            "UNION ALL " & _
            "SELECT WareNo, WareName FROM Warehouse WHERE WareNo <> @WareNo " & _
            "ORDER BY WareNo ;", objConn)
        DA.SelectCommand.Parameters.AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))

        ' Unlike the first query this one keeps the local warehouse, so cboCurrentWarehouse can
        ' show any order's target warehouse.
        Dim DA2 As New SqlDataAdapter( _
           "SELECT 0 AS WareNo, 'All Warehouses' AS WareName " & _
           "UNION ALL " & _
           "SELECT WareNo, WareName FROM Warehouse " & _
           "ORDER BY WareNo ;", objConn)

        Dim DT As New DataTable
        Dim DT2 As New DataTable
        Dim DT3 As New DataTable
        Try
            DA.Fill(DT)
            ' A second DataTable from the same query gives cboWare2 its own list, so its selection
            ' is not tied to cboWare's.
            DA.Fill(DT2)
            DA2.Fill(DT3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        With cboWare
            .DataSource = DT
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

        With cboWare2
            .DataSource = DT2
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

        With cboCurrentWarehouse
            .DataSource = DT3
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
    End Sub

#Region "Cmds for cboType and DGVTypeDetails"

    Public Sub FillCboType()
        Dim DA As New SqlDataAdapter("SELECT * FROM Type ORDER BY TypeNo", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        With cboType
            .DataSource = DT
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub

    ''' <summary>
    ''' Lists every year and month that has orders, as display text "M / YYYY" and key YM, and
    ''' selects the latest one.
    ''' </summary>
    Public Sub FillCboYearMonth()
        ' FillTitle returns early while this flag is set, so any call it gets while the combo is
        ' being bound is skipped.
        FillingCboMonthYear = True
        Dim DA As New SqlDataAdapter()
        Dim DT As New DataTable
        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = objConn
            ' STR(MONTH(Date),2) pads to two characters and LTRIM removes the padding, so March
            ' 2024 gives YM "20243" and December 2024 gives "202412". FillTitle compares its rows
            ' against this same expression, so the two formats must stay identical.
            .CommandText = "SELECT STR(YEAR(Date)) AS Year, STR(MONTH(Date),2) AS Month," & _
                "        LTRIM(STR(Year(Date))) + LTRIM(STR(MONTH(Date),2)) AS YM," & _
                "        LTRIM(STR(MONTH(Date),2)) + ' / ' + LTRIM(STR(YEAR(Date))) AS YearMonth" & _
                " FROM Orders" & _
                " GROUP BY STR(YEAR(Date)), STR(MONTH(Date),2)" & _
                " ORDER BY Year, Month "
        End With
        Try
            DA.Fill(DT)
            ' On a SqlException DT stays empty, and the combo is still bound to it with no item
            ' selected.
            DVMonthYear = New DataView(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With cboMonth
            .DataSource = DT
            .DisplayMember = "YearMonth"
            .ValueMember = "YM"
            ' The rows are ordered by the padded strings, and a leading space sorts before digits,
            ' so " 3" comes before "12" and the last index is the latest month.
            If .Items.Count > 0 Then
                .SelectedIndex = DT.Rows.Count - 1  'INDEX e zero based
            End If
        End With
        FillingCboMonthYear = False
    End Sub

    ''' <summary>
    ''' Loads the order headers for the selected month, filtered by warehouse or supplier only when
    ''' pLocType is 3. It returns without doing anything while the month combo is filling; with no
    ''' month at all (no orders yet) it makes only the empty view and its manager, which
    ''' Orders_Load and ShowPosition use.
    ''' </summary>
    Private Sub FillTitle()
        ' With no month, DVOrders is rebuilt over whatever DTOrders currently holds; it is never
        ' replaced with a fresh table here, so Orders_Load still finds a view and a
        ' CurrencyManager to use.
        If FillingCboMonthYear Or cboMonth.Items.Count = 0 Then
            If Not FillingCboMonthYear Then DVOrders = New DataView(DTOrders) : objCurrencyManager = CType(BindingContext(DVOrders), CurrencyManager)
            Exit Sub
        End If
        ' FillGrdDetails returns early while this is True, so it never reads a DTOrders that is
        ' still being replaced.
        FillingDateGrid = True

        Dim SQLFilter As String = ""
        ' With the supplier option checked, only orders to the local warehouse (@WareNo2) are
        ' shown. Otherwise a cboWare value of 0 means every warehouse except the local one, and
        ' any other value means that warehouse only.
        If pLocType = 3 Then
            If rBtnSuppliers.Checked Then               'Filters all Suppliers orders
                SQLFilter = " AND a.TWareNo = @WareNo2 "
            Else
                If cboWare.Items.Count <> 0 Then        'Filters for warehouse
                    If cboWare.SelectedValue = 0 Then
                        SQLFilter = " AND a.TWareNo <> @WareNo2 "
                    Else
                        SQLFilter = " AND a.TWareNo = @WareNo "
                    End If
                End If
            End If
        End If

        DTOrders = New DataTable
        Dim DA As New SqlDataAdapter
        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = objConn
            ' The table variable maps TrsConfirm 0 to 3 to status names, and an unmatched value
            ' gives a NULL Status. Converting with style 112 to yyyymmdd and casting back drops
            ' the time, so GROUP BY gives one row per order and supplier per day. Internal orders
            ' get SupNo 0 and the label "Internal: " plus the warehouse name. Id is the zero-based
            ' row number in the sort order.
            .CommandText = "DECLARE @Status table (TypeNo int, TypeName varchar(50))" & _
                " INSERT INTO @Status VALUES (0, 'Waiting');" & _
                " INSERT INTO @Status VALUES (1, 'Sent');" & _
                " INSERT INTO @Status VALUES (2, 'Prepared');" & _
                " INSERT INTO @Status VALUES (3, 'Delivered'); " & _
                " SELECT (ROW_NUMBER() OVER (ORDER BY Number, Date, Supplier))-1 AS Id, a.* FROM ( " & _
                "   SELECT a.OrderNo AS Number, CAST(CONVERT(char(8), a.Date, 112) AS DateTime) AS Date, " & _
                "          COALESCE(c.SupName,'All') AS Supplier, a.SupNo, " & _
                "        COALESCE(b.WareName,'All') AS Warehouse, a.TWareNo, a.TrsConfirm, d.TypeName AS Status, a.IsInternal, a.EmpNo " & _
                "   FROM Orders a LEFT OUTER JOIN Warehouse b ON a.TWareNo = b.WareNo " & _
                "                 LEFT OUTER JOIN Suppliers c ON a.SupNo = c.SupNo " & _
                "                 LEFT OUTER JOIN @Status d ON a.TrsConfirm = d.TypeNo " & _
                "   WHERE COALESCE(a.IsInternal,0) = 0 AND LTRIM(STR(Year(a.Date))) + LTRIM(STR(MONTH(a.Date),2)) = @MonthYear " & SQLFilter & _
                "    GROUP BY a.OrderNo, CAST(CONVERT(char(8), a.Date, 112) AS DateTime), " & _
                "            COALESCE(c.SupName,'All'), a.SupNo, COALESCE(b.WareName,'All'), " & _
                "            a.TWareNo, a.TrsConfirm, d.TypeName, a.IsInternal, a.EmpNo " & _
                "       UNION ALL " & _
                "   SELECT a.OrderNo AS Number, CAST(CONVERT(char(8), a.Date, 112) AS DateTime) AS Date, " & _
                "        'Internal: '+ COALESCE(b.WareName,'All') AS Supplier, 0 AS SupNo, " & _
                "        COALESCE(b.WareName,'All') AS Warehouse, a.TWareNo, a.TrsConfirm, d.TypeName AS Status, a.IsInternal, a.EmpNo " & _
                "   FROM Orders a LEFT OUTER JOIN Warehouse b ON a.TWareNo = b.WareNo " & _
                "                 LEFT OUTER JOIN @Status d ON a.TrsConfirm = d.TypeNo " & _
                "   WHERE COALESCE(a.IsInternal,0) = 1 AND LTRIM(STR(Year(a.Date))) + LTRIM(STR(MONTH(a.Date),2)) = @MonthYear " & SQLFilter & _
                "    GROUP BY a.OrderNo, CAST(CONVERT(char(8), a.Date, 112) AS DateTime), " & _
                "          COALESCE(b.WareName,'All'), COALESCE(b.WareName,'All'), " & _
                "          a.TWareNo, a.TrsConfirm, d.TypeName, a.IsInternal, a.EmpNo " & _
                " ) a ORDER BY a.Number, a.SupNo "

            ' @WareNo2 is always added, even when SQLFilter does not use it; @WareNo is added only
            ' when cboWare has items, which is also the only case where SQLFilter refers to it.
            .Parameters.AddWithValue("@WareNo2", pDTConfig.Rows(0).Item("WareNo"))
            .Parameters.AddWithValue("@MonthYear", cboMonth.SelectedValue)

            If cboWare.Items.Count <> 0 Then
                .Parameters.AddWithValue("@WareNo", cboWare.SelectedValue)
            End If
        End With
        Try
            DTOrders.Clear()
            DA.Fill(DTOrders)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' If the fill failed, the view wraps an empty table, so the CurrencyManager below still
        ' exists.
        DVOrders = New DataView(DTOrders)

        ' Each new DataView gets its own CurrencyManager from the form's BindingContext, so the
        ' field must be read again after every reload.
        objCurrencyManager = CType(BindingContext(DVOrders), CurrencyManager)
        FillingDateGrid = False
    End Sub

#End Region

    ''' <summary>
    ''' Shows the product lines of one order header in grdList, with sizes, totals and button
    ''' states. intWareNo is the order's target warehouse, and intSupNo is used only for
    ''' non-internal orders.
    ''' </summary>
    Private Sub FillGrdDetails(ByVal intOrderNo As Integer, ByVal intSupNo As Integer, ByVal intWareNo As Integer, ByVal blnIsInternal As Boolean)
        If FillingDateGrid Then
            Exit Sub
        End If
        FillingGridDetails = True
        Dim SqlString As String = ""
        ' Adds two computed columns. For example Qty 10, Offer 2 and 7 units held in warehouses
        ' other than @WareNo gives Missing = 12 − 7 = 5.
        If ckBxResult.Checked Then
            SqlString = ", (Orders.Qty+Orders.Offer) - COALESCE(ViewItemsWare.SumQty, 0) AS Missing " & _
                " , dbo.fnGetQtyExpdateWare(Stock.ProdNumber, Orders.Qty, @WareNo, @WareNo2) AS Availability "
        End If
        DT3 = Nothing
        DT3 = New DataTable
        ' The lines are loaded only when the month has headers; otherwise the Else branch clears
        ' the grid.
        If DTOrders.Rows.Count <> 0 Then
            With DA3
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' ViewItems sums stock over all warehouses, and ViewItemsWare sums it outside
                    ' @WareNo. Sold is always 0. Stock.ProdNumber IS NOT NULL drops lines whose
                    ' product is missing from Stock. Internal orders skip the SupNo filter because
                    ' their headers carry SupNo 0.
                    .CommandText = "WITH ViewItems AS  " & _
                        "(SELECT IteNo, SUM(COALESCE (IteQty, 0)) AS SumQty  " & _
                        " FROM   Items  " & _
                        " GROUP BY IteNo) " & _
                        ",ViewItemsWare AS  " & _
                        "(SELECT IteNo, SUM(COALESCE (IteQty, 0)) AS SumQty  " & _
                        " FROM   Items  " & _
                        " WHERE IteWare <> @WareNo  " & _
                        " GROUP BY IteNo) " & _
                        "SELECT Stock.ProdName AS Description, 0 AS Sold, COALESCE(ViewItems.SumQty, 0) AS Stock, " & _
                        "       Stock.QtyMin AS Min, Stock.QtyAvg AS Avg, Stock.QtyMax AS Max, " & _
                        "       Suppliers.SupName AS Supplier, Orders.Qty AS 'Order', Orders.Offer AS 'Offer', " & _
                        "       Orders.Qty+Orders.Offer AS TotalQty, Stock.ProdNumber, " & _
                        "       Orders.SupNo, Orders.TWareNo, Orders.IsInternal " & SqlString & _
                        "FROM   Orders LEFT OUTER JOIN Stock ON Orders.ProdNumber = Stock.ProdNumber " & _
                        "              LEFT OUTER JOIN Suppliers ON Stock.SupNo = Suppliers.SupNo " & _
                        "              LEFT OUTER JOIN ViewItems ON Orders.ProdNumber = ViewItems.IteNo " & _
                        "              LEFT OUTER JOIN ViewItemsWare ON Orders.ProdNumber = ViewItemsWare.IteNo " & _
                        "WHERE Stock.ProdNumber IS NOT NULL AND Orders.OrderNo = @OrderNo " & _
                        IIf(blnIsInternal, "", "AND Orders.SupNo = @SupNo ") & _
                        " AND Orders.TWareNo = @WareNo /*ORDER BY Description*/ "
                    Try
                        .Parameters.AddWithValue("@OrderNo", intOrderNo)
                        .Parameters.AddWithValue("@SupNo", intSupNo)
                        .Parameters.AddWithValue("@WareNo", intWareNo)
                        .Parameters.AddWithValue("@WareNo2", cboWare2.SelectedValue)
                    Catch ex As Exception
                        .Parameters.AddWithValue("@No", 0)
                        .Parameters.AddWithValue("@WareNo", 0)
                    End Try
                End With

                Try
                    .Fill(DT3)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                DV = Nothing
                DV = New DataView(DT3)
            End With

            'Cor` das colunas prontos para ser mostrados
            If DT3.Columns.Count <> 0 Then

                ' Keeps cboCurrentWarehouse in step with the shown order's target warehouse, taken
                ' from its first line.
                If DT3.Rows.Count <> 0 Then cboCurrentWarehouse.SelectedValue = DT3.Rows(0).Item("TWareNo")
                With grdList
                    ' Clearing DataSource first makes the grid regenerate its columns from DV, so
                    ' the named columns below match the current query, including Missing and
                    ' Availability only when ckBxResult was checked.
                    .DataSource = Nothing
                    .DataSource = DV
                    .Columns("Description").Width = 230
                    .Columns("Description").ReadOnly = True
                    With .Columns("Order")
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With
                    With .Columns("Offer")
                        .Width = 40
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        If rbtnInternal.Checked Then
                            .Visible = False
                        Else
                            .Visible = True
                        End If
                    End With
                    With .Columns("Stock")
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With
                    With .Columns("Sold")
                        .Width = 50
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With
                    With .Columns("Min")
                        .Width = 35
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With
                    With .Columns("Avg")
                        .Width = 40
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .Visible = False
                    End With
                    With .Columns("Max")
                        .Visible = False
                        .Width = 40
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With

                    With .Columns("TotalQty")
                        .Visible = False
                        .HeaderText = "Total"
                        .Width = 40
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                    End With
                    .Columns("SupNo").Visible = False
                    .Columns("IsInternal").Visible = False

                    .Columns("Supplier").Width = 100
                    .Columns("Supplier").ReadOnly = True
                    .Columns("ProdNumber").Visible = False
                    .Columns("TWareNo").Visible = False

                    ' Missing and Availability are sized only when the query produced them, which
                    ' is when ckBxResult was checked.
                    If .Columns.Contains(.Columns("Availability")) Then
                        .Columns("Missing").Width = 50
                        .Columns("Availability").Width = 400
                    End If

                    Dim StyleGRDHDR As New DataGridViewCellStyle
                    StyleGRDHDR.BackColor = Color.LightCyan
                    grdList.AlternatingRowsDefaultCellStyle = StyleGRDHDR

                End With
            Else
                grdList.DataSource = Nothing
            End If

            ' Sums only the Order column, without Offer; the item count is the grid's row count.
            Dim TotQty As Double
            Dim i As Integer
            TotQty = 0
            For i = 0 To DT3.Rows.Count - 1
                TotQty += DT3.Rows(i).Item("Order")
            Next

            lblTotQty.Text = "Tot Qty: " & CDec(TotQty).ToString("n0")
            lblTotItems.Text = "Items: " & CDec(grdList.RowCount).ToString("n0")
            ' The buttons are set from the confirmed state first (an order not yet sent can be sent,
            ' as after a save), then from the permission digits, and finally by the lock date check.
            If Not ckConfirmed.Checked Then
                btnSend.Enabled = True
                btnModify.Enabled = True
                btnDelete.Enabled = True
            Else
                btnSend.Enabled = False
                btnModify.Enabled = False
                btnDelete.Enabled = False
            End If

            If pCurrentSecurity.Substring(38, 1) = 0 Then
                btnNew.Enabled = False
            End If
            If pCurrentSecurity.Substring(39, 1) = 0 Then
                btnModify.Enabled = False
            End If
            If pCurrentSecurity.Substring(40, 1) = 0 Then
                btnDelete.Enabled = False
            End If

            ' On a date after pLockDate, New, Modify and Delete are turned back on wherever their
            ' permission digit is 1, even after the confirmed-state check above has disabled them.
            If txtDate.Value.Date <= pLockDate Then
                btnNew.Enabled = False
                btnModify.Enabled = False
                btnDelete.Enabled = False
            Else
                If pCurrentSecurity.Substring(38, 1) = 1 Then
                    btnNew.Enabled = True
                End If
                If pCurrentSecurity.Substring(39, 1) = 1 Then
                    btnModify.Enabled = True
                End If
                If pCurrentSecurity.Substring(40, 1) = 1 Then
                    btnDelete.Enabled = True
                End If
            End If
        Else        'Se não tivem cliente selec. no mês anterior ( a data grid estaria vazio e este programa tentaria mostrar os detalhes do primeiro cliente)
            ' With no headers for the month, the grid is emptied and Send, Modify and Delete are
            ' disabled; New is left as it was.
            grdList.DataSource = Nothing
            btnSend.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        End If
        FillingGridDetails = False
    End Sub


End Class
