' Compares an inventory's counted quantities with the quantities held before the count, or lists
' stock that no detail of the inventory mentions, in a grid with totals. On load the inventory,
' warehouse, currency and difference-type combos are filled, and picking a warehouse refills the
' zones. The view button builds one of four queries into the form-level table and view. The grid,
' totals, search, print and export all read that table and view. For one warehouse in Unprocessed
' plus Details mode the form can write the listed products into the inventory as fully missing,
' then reload.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Public Class InventoryDiff
  ''' <summary>
  ''' Shared adapter used only by FillListDetails. Each run gives it a fresh SelectCommand, so the
  ''' parameters of earlier runs never pile up on it.
  ''' </summary>
  Dim DA As New SqlDataAdapter
  ''' <summary>
  ''' Result of the last FillListDetails run, replaced on each run. txtSearch checks it for Nothing
  ''' before the first load, and btnPrint sends it to the report.
  ''' </summary>
  Dim DT As DataTable
  ''' <summary>
  ''' View over DT that the grid is bound to. Filter mode sets its RowFilter, which changes which
  ''' rows CalculateTotals sees.
  ''' </summary>
  Dim DV As DataView

  Private Sub FillCboInventory()
    ' The local DA and DT shadow the form fields, so filling this combo leaves the result grid
    ' alone. COALESCE counts a NULL InvLocked as unlocked. Any nonzero value adds " Locked" to the
    ' shown name, so an inventory named "Spring" with InvLocked 1 appears as "Spring Locked".
    Dim DA As New SqlDataAdapter("SELECT InvNo, InvName + " & _
      "(CASE WHEN COALESCE(InvLocked,0) = 0 THEN '' ELSE ' Locked' END) AS InvName FROM Inventory ORDER BY InvNo; ", objConn)
    Dim DT As New DataTable
    Try
      DA.Fill(DT)
    Catch ex As SqlException
      ' On a query error the message is shown and the combo keeps whatever binding it had.
      MsgBox(ex.Message)
      Exit Sub
    End Try
    With cboInventory
      .DataSource = DT
      .DisplayMember = "InvName"
      .ValueMember = "InvNo"
    End With
  End Sub

  Private Sub FillCboWare()
    Dim DA As New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo; ", objConn)
    Dim DT As New DataTable
    Try
      DA.Fill(DT)
    Catch ex As SqlException
      MsgBox(ex.Message)
      Exit Sub
    End Try

    Dim DtRow As DataRow
    ' Adds a row with WareNo 0 after the ordered fill, so "All Warehouses" comes last.
    ' FillListDetails treats a selected value of 0 as "no warehouse condition".
    DtRow = DT.NewRow
    DtRow.Item(0) = "0"
    DtRow.Item(1) = "All Warehouses"
    DT.Rows.Add(DtRow)

    ' Changing this binding can raise cboWarehouse_SelectedValueChanged, which reloads the zone
    ' list.
    With cboWarehouse
      .DataSource = DT
      .DisplayMember = "WareName"
      .ValueMember = "WareNo"
    End With

  End Sub

  Private Sub FillCboZone(ByVal intWareNo As Integer)
    ' Loads only the zones whose WareNo equals the argument. When "All Warehouses" (0) is chosen,
    ' only zones stored with WareNo 0 come back, besides the added "All Zones" row.
    Dim DA As New SqlDataAdapter("SELECT ZoneNo, ZoneName FROM Zones WHERE WareNo = " & intWareNo & " ORDER BY ZoneName; ", objConn)
    Dim DT As New DataTable

    Try
      DA.Fill(DT)
    Catch ex As SqlException
      MsgBox(ex.Message)
      Exit Sub
    End Try

    Dim DtRow As DataRow
    DtRow = DT.NewRow
    DtRow.Item(0) = "0"
    DtRow.Item(1) = "All Zones"
    DT.Rows.Add(DtRow)

    With cboZone
      .DataSource = DT
      .DisplayMember = "ZoneName"
      .ValueMember = "ZoneNo"
      ' Selects the added "All Zones" row, so every warehouse change resets the zone condition to
      ' none.
      .SelectedValue = 0
    End With
  End Sub

  Private Sub FillCboDiffQtyType()
    ' Builds a fixed list whose values 0 to 4 are matched in FillListDetails. "No" is added
    ' without a type and so holds strings, which the later comparisons with integers convert.
    Dim DT As New DataTable
    With DT
      If .Columns.Count = 0 Then
        .Columns.Add("No")
        .Columns.Add("Name", System.Type.GetType("System.String"))

        Dim dtrow As DataRow
        dtrow = DT.NewRow
        dtrow.Item(0) = "0"
        dtrow.Item(1) = "All Quantities"
        DT.Rows.Add(dtrow)

        dtrow = .NewRow
        dtrow.Item(0) = "1"
        dtrow.Item(1) = "Missing Quantities"
        .Rows.Add(dtrow)

        dtrow = .NewRow
        dtrow.Item(0) = "2"
        dtrow.Item(1) = "Extra Quantities"
        .Rows.Add(dtrow)

        dtrow = .NewRow
        dtrow.Item(0) = "3"
        dtrow.Item(1) = "Equal Quantities"
        .Rows.Add(dtrow)

        dtrow = .NewRow
        dtrow.Item(0) = "4"
        dtrow.Item(1) = "Missing and Extra Quantities"
        .Rows.Add(dtrow)

        With cboDiffQty
          .DataSource = DT
          .DisplayMember = "Name"
          .ValueMember = "No"
        End With
      End If
    End With
  End Sub

  Private Sub InventoryDiff_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

  End Sub

  Private Sub InventoryDiff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Shows this form's entry on the main menu status strip. btnClose_Click removes it again.
    MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MInventoryDiff})
    MainMenu.MInventoryDiff.ForeColor = Color.Blue

    FillCboInventory()
    FillCboWare()
    FillCboCurrency(cboCurr, False)
    FillCboDiffQtyType()

    ' pBelbeNor also hides the Price column in FillListDetails and suppresses the sale fields in
    ' btnPrint_Click. Here it hides the sale total boxes.
    If pBelbeNor = True Then
      lblTotalSales.Visible = False
      lblTotalOldSale.Visible = False
      txtTotSale.Visible = False
      txtTotOldSale.Visible = False
    End If

  End Sub

  ''' <summary>
  ''' Builds and runs the query for the chosen mode, binds the result to the grid, and sizes and
  ''' formats the columns. It then recomputes the totals and sets which buttons can be used. Run it
  ''' only after the combos are filled, because every step reads their SelectedValue.
  ''' </summary>
  Private Sub FillListDetails()
    ' With no inventory in the combo there is no value for @InvNo, so it stops here.
    If cboInventory.Items.Count = 0 Then
      MsgBox("No Inventory Found!", MsgBoxStyle.Critical, "Attention")
      Exit Sub
    End If

    Dim strExpDate As String
    Dim strOrderBy As String
    Dim strSearchCriteria As String = ""
    strExpDate = ""
    strOrderBy = ""

    ' Turns the difference type into a condition on counted minus old quantity. For 1, a count of
    ' 3 against an old 5 gives -2 and is kept as missing. 2 keeps positive, 3 zero and 4 any
    ' nonzero difference, while 0 adds nothing. Only the two Processed queries use this text.
    If cboDiffQty.SelectedValue = 1 Then
      strSearchCriteria &= " AND (IteQty - IteQtyOld) < 0 "
    ElseIf cboDiffQty.SelectedValue = 2 Then
      strSearchCriteria &= " AND (IteQty - IteQtyOld) > 0 "
    ElseIf cboDiffQty.SelectedValue = 3 Then
      strSearchCriteria &= " AND (IteQty - IteQtyOld) = 0 "
    ElseIf cboDiffQty.SelectedValue = 4 Then
      strSearchCriteria &= " AND (IteQty - IteQtyOld) <> 0 "
    End If

    ' A new table each run, so columns of an earlier mode such as Expiry or Old Qty do not linger
    ' in the grid.
    DT = New DataTable

    With DA
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        ' Allows up to 600 seconds, because these queries aggregate and join whole stock tables.
        .CommandTimeout = 600

        'Select All Quantities Processed Inventory
        '------------------------------------------
        If RBtnProcessed.Checked = True Then
          If RbtnSummary.Checked = True Then
            ' In the Processed Summary query, V1 adds up counted and old quantities per product,
            ' inventory and warehouse, so expiry, size, colour and price lines merge into one row.
            ' Cost and price are scaled by VAT/100+1, and each total multiplies them by Qty or Old
            ' Qty. The warehouse and zone conditions appear only when their combo is not 0. The
            ' zone test uses COALESCE so that a product with no zone row holds 0 and never matches
            ' a chosen zone. A product linked to several zones in one warehouse yields one row per
            ' zone.
            .CommandText = "WITH V1 AS ( SELECT IteNo, SUM(IteQty) AS IteQty, SUM(IteQtyOld) AS IteQtyOld, InventoryNo, IteWare FROM InvItems GROUP BY IteNo, InventoryNo, IteWare) " & _
                          " SELECT IteNo AS 'Code', dbo.fnGetStockProdName(IteNo) AS 'Description', IteQty AS 'Qty', IteQtyOld 'Old Qty', " & _
                          "       (IteQty - IteQtyOld) 'Diff. Qty', (AvgCost*((VAT)/100+1)) AS Cost, (Sale*((VAT)/100+1)) AS Price, " & _
                          "       ((AvgCost*((VAT)/100+1))*IteQty) AS TotCost, ((Sale*((VAT)/100+1))*IteQty) AS TotSale, " & _
                          "       ((AvgCost*((VAT)/100+1))*IteQtyOld) AS TotOldCost, ((Sale*((VAT)/100+1))*IteQtyOld) AS TotOldSale, " & _
                          "WareName AS 'Warehouse', Zones.ZoneName AS Zone " & _
                          "FROM V1 INNER JOIN Warehouse ON IteWare = WareNo " & _
                          "        INNER JOIN Stock ON IteNo = ProdNumber " & _
                          "        LEFT OUTER JOIN ProdZone ON IteNo = ProdZone.ProdNumber AND Warehouse.WareNo = ProdZone.WareNo " & _
                          "        LEFT OUTER JOIN Zones ON ProdZone.ZoneNo = Zones.ZoneNo" & _
                          " WHERE InventoryNo = @InvNo  " & _
                           IIf(cboWarehouse.SelectedValue = 0, "", " AND IteWare = @WareNo ") & " " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", " AND COALESCE(ProdZone.ZoneNo,0) = @ZoneNo ") & " " & _
                           " " & strSearchCriteria & " " & _
                          "ORDER BY 'Description', Price;"
          ElseIf RbtnDetails.Checked = True Then
            ' The Processed Details query returns one row per InvItems line, with its expiry. Its
            ' price takes PriceNew when present and Price otherwise, then applies VAT. It uses the
            ' same optional warehouse, zone and difference conditions as the summary.
            .CommandText = "SELECT IteNo AS 'Code', dbo.fnGetStockProdName(IteNo) AS 'Description', IteQty AS 'Qty', IteQtyOld 'Old Qty', " & _
                           "       (IteQty - IteQtyOld) 'Diff. Qty', IteExpDate 'Expiry', (AvgCost*((VAT)/100+1)) AS Cost, COALESCE((PriceNew*((VAT)/100+1)), (Price*((VAT)/100+1))) AS 'Price', " & _
                           "       ((AvgCost*((VAT)/100+1))*IteQty) AS TotCost, (COALESCE((PriceNew*((VAT)/100+1)), (Price*((VAT)/100+1)))*IteQty) AS TotSale, " & _
                           "       ((AvgCost*((VAT)/100+1))*IteQtyOld) AS TotOldCost, (COALESCE((PriceNew*((VAT)/100+1)), (Price*((VAT)/100+1)))*IteQtyOld) AS TotOldSale, " & _
                           "       WareName AS 'Warehouse', Zones.ZoneName AS Zone " & _
                           "FROM   InvItems INNER JOIN Warehouse ON IteWare = WareNo " & _
                           "       INNER JOIN Stock ON IteNo = ProdNumber " & _
                           "       LEFT OUTER JOIN ProdZone ON IteNo = ProdZone.ProdNumber AND Warehouse.WareNo = ProdZone.WareNo " & _
                           "       LEFT OUTER JOIN Zones ON ProdZone.ZoneNo = Zones.ZoneNo" & _
                           " WHERE InventoryNo = @InvNo  " & _
                           IIf(cboWarehouse.SelectedValue = 0, "", " AND IteWare = @WareNo ") & " " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", " AND COALESCE(ProdZone.ZoneNo,0) = @ZoneNo ") & " " & _
                           " " & strSearchCriteria & " " & _
                           "ORDER BY 'Description', 'Expiry', 'Price', 'Warehouse';"
          End If

          'Select All Quantities Unprocessed Inventory
          '-------------------------------------------
        ElseIf RBtnUnprocessed.Checked = True Then
          If RbtnSummary.Checked = True Then
            ' The Unprocessed Summary query: v1 adds up system stock in Items per product and
            ' warehouse and keeps nonzero sums. v2 lists the products found in any detail of any
            ' title that belongs to this inventory. The WHERE keeps stock products absent from v2,
            ' so Qty is the system quantity. The counted totals are 0.00, and the old totals are
            ' that quantity times cost or price. No Old Qty or Diff. Qty column is returned. The
            ' zone joins are added only when a zone is chosen, otherwise Zone is an empty string.
            .CommandText = "WITH v1 AS ( " & _
                           " SELECT IteNo, SUM(IteQty) AS IteQty, IteWare AS WareNo FROM Items GROUP BY IteNo, IteWare HAVING SUM(IteQty) <> 0) " & _
                           " ,v2 AS ( SELECT a.InventoryNo, b.ProdNumber, SUM(b.Quantity) AS Qty  " & _
                           " FROM InvTitle a LEFT OUTER JOIN InvDetails b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear WHERE a.InventoryNo = @InvNo GROUP BY a.InventoryNo, b.ProdNumber) " & _
                           " SELECT a.ProdNumber  AS 'Code', a.ProdName AS 'Description', b.IteQty AS 'Qty', " & _
                           "       (a.AvgCost*((a.VAT)/100+1)) AS Cost, (a.Sale*((a.VAT)/100+1)) AS Price, " & _
                           "       0.00 AS TotCost, 0.00 AS TotSale, ((a.AvgCost*((a.VAT)/100+1))*b.IteQty) AS TotOldCost,  " & _
                           "       ((a.Sale*((a.VAT)/100+1))*b.IteQty) AS TotOldSale, c.WareName AS 'Warehouse', " & _
                           "       " & IIf(cboZone.SelectedValue = 0, " '' AS Zone ", " f.ZoneName AS Zone ") & " " & _
                           "FROM Stock a LEFT OUTER JOIN v1 b ON a.ProdNumber = b.IteNo " & _
                           "             LEFT OUTER JOIN Warehouse c ON b.WareNo = c.WareNo " & _
                           "             LEFT OUTER JOIN V2 d ON a.ProdNumber = d.ProdNumber   " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", "             LEFT OUTER JOIN ProdZone e ON a.ProdNumber = e.ProdNumber " & _
                             "             LEFT OUTER JOIN Zones f ON e.ZoneNo = f.ZoneNo  ") & "" & _
                           " " & "WHERE COALESCE(b.IteQty,0) <> 0 AND d.ProdNumber IS NULL " & _
                           " " & IIf(cboWarehouse.SelectedValue = 0, "", " AND b.WareNo = @WareNo ") & " " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", " AND e.ZoneNo = @ZoneNo ") & " " & _
                           "ORDER BY 'Description';"
          ElseIf RbtnDetails.Checked = True Then
            ' The Unprocessed Details query: v1 keeps each nonzero system stock line by product,
            ' expiry, size, colour, effective price, price id and warehouse. Each such line
            ' becomes a row with its expiry. A product is still dropped as a whole once any detail
            ' of this inventory names it, since the exclusion uses v2 by product only.
            .CommandText = "WITH v1 AS ( " & _
                           " SELECT IteNo, SUM(IteQty) AS IteQty, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare AS WareNo FROM Items" & _
                           " GROUP BY IteNo, IteWare, IteExpDate, IteSiz, IteCol, PriceNew, Price, PriceId HAVING SUM(IteQty) <> 0) " & _
                           " ,v2 AS ( SELECT a.InventoryNo, b.ProdNumber, SUM(b.Quantity) AS Qty  " & _
                           " FROM InvTitle a LEFT OUTER JOIN InvDetails b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear WHERE a.InventoryNo = @InvNo GROUP BY a.InventoryNo, b.ProdNumber) " & _
                           " ,V3 AS ( SELECT DISTINCT IteNo, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare FROM InvItems) " & _
                           " SELECT a.ProdNumber  AS 'Code', a.ProdName AS 'Description', b.IteQty AS 'Qty', b.IteExpDate AS 'Expiry', " & _
                           "       (a.AvgCost*((a.VAT)/100+1)) AS Cost, (a.Sale*((a.VAT)/100+1)) AS Price, " & _
                           "       0.00 AS TotCost, 0.00 AS TotSale, ((a.AvgCost*((a.VAT)/100+1))*b.IteQty) AS TotOldCost,  " & _
                           "       ((a.Sale*((a.VAT)/100+1))*b.IteQty) AS TotOldSale, c.WareName AS 'Warehouse', " & _
                           "       " & IIf(cboZone.SelectedValue = 0, " '' AS Zone ", " f.ZoneName AS Zone ") & " " & _
                           "FROM Stock a LEFT OUTER JOIN v1 b ON a.ProdNumber = b.IteNo " & _
                           "             LEFT OUTER JOIN v3 z ON b.IteNo = z.IteNo " & _
                           "                         AND COALESCE(b.IteExpDate,0) = COALESCE(z.IteExpDate,0)   " & _
                           "                         AND b.IteSiz = z.IteSiz   " & _
                           "                         AND b.IteCol = z.IteCol   " & _
                           "                         AND b.Price = z.Price   " & _
                           "                         AND b.PriceId = z.PriceId   " & _
                           "                         AND b.WareNo = z.IteWare  " & _
                           "             LEFT OUTER JOIN Warehouse c ON b.WareNo = c.WareNo " & _
                           "             LEFT OUTER JOIN V2 d ON a.ProdNumber = d.ProdNumber   " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", "             LEFT OUTER JOIN ProdZone e ON a.ProdNumber = e.ProdNumber " & _
                             "             LEFT OUTER JOIN Zones f ON e.ZoneNo = f.ZoneNo  ") & "" & _
                           " " & "WHERE COALESCE(b.IteQty,0) <> 0 AND d.ProdNumber IS NULL " & _
                           " " & IIf(cboWarehouse.SelectedValue = 0, "", " AND b.WareNo = @WareNo ") & " " & _
                           " " & IIf(cboZone.SelectedValue = 0, "", " AND e.ZoneNo = @ZoneNo ") & " " & _
                           "ORDER BY 'Description', 'Expiry', 'Price', 'Warehouse'; "
          End If
        End If
        ' All three parameters are added whether or not the chosen text refers to @WareNo or
        ' @ZoneNo.
        .Parameters.AddWithValue("@InvNo", cboInventory.SelectedValue)
        .Parameters.AddWithValue("@WareNo", cboWarehouse.SelectedValue)
        .Parameters.AddWithValue("@ZoneNo", cboZone.SelectedValue)
      End With

      Try
        ' Fill opens and closes the connection itself. DV is rebuilt only when the fill succeeds.
        .Fill(DT)
        DV = New DataView(DT)

      Catch ex As SqlException
        MsgBox(ex.Message)
        objConn.Close()
        Exit Sub
      End Try
    End With

    ' In Unprocessed plus Details mode a locked inventory shows an empty grid, and so the transfer
    ' button stays hidden below. VB's And does not short-circuit, so CheckInventoryLocked queries
    ' the database on every load, whatever the mode.
    If RBtnUnprocessed.Checked = True And RbtnDetails.Checked = True And CheckInventoryLocked() = True Then
      DT.Clear()
    End If

    ' Every path hides the transfer button except a non-empty, single-warehouse, Unprocessed plus
    ' Details result, which shows it.
    If DT.Rows.Count = 0 Then
      btnTransferUprocessedInventory.Visible = False
    Else
      If cboWarehouse.SelectedValue = 0 Then
        btnTransferUprocessedInventory.Visible = False
      Else
        If RBtnUnprocessed.Checked = True And RbtnDetails.Checked = True Then
          btnTransferUprocessedInventory.Visible = True
        Else
          btnTransferUprocessedInventory.Visible = False
        End If
      End If
    End If

    With grdDetails
      ' Unbinding first makes the grid rebuild its columns from the new table's schema.
      .DataSource = Nothing
      .DataSource = DV
      ' Starts from the grid width less 20, takes off each fixed column that is shown, and gives
      ' the rest to Description. For example, a 900 wide grid in Processed Summary with Code shown
      ' gives 880 - 50 - 65*3 - 80 - 80 - 90 - 80 = 305.
      Dim intWidth As Integer = .Width - 20

      'Grid Column width
      '----------------
      With .Columns("Code")
        .ReadOnly = True
        ' Character 14 of pCurrentConfig decides whether Code is shown. When hidden it takes no
        ' width, but it stays in the grid for the double-click lookup.
        If pCurrentConfig.Substring(14, 1) = 0 Then
          .Visible = False
        Else
          .Visible = True
          .Width = 50
          intWidth -= 50
        End If
      End With

      With .Columns("Qty")
        .Width = 65
        intWidth -= 65
        ' NULL quantities display as 0. "n2" shows two decimals.
        .DefaultCellStyle.NullValue = 0
        .DefaultCellStyle.Format = "n2"
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      End With
      ' Old Qty and Diff. Qty exist only in the Processed queries, hence the Contains checks.
      If .Columns.Contains("Old Qty") Then
        With .Columns("Old Qty")
          .Width = 65
          intWidth -= 65
          .DefaultCellStyle.NullValue = 0
          .DefaultCellStyle.Format = "n2"
          .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
      End If
      If .Columns.Contains("Diff. Qty") Then
        With .Columns("Diff. Qty")
          .Width = 65
          intWidth -= 65
          .DefaultCellStyle.NullValue = 0
          .DefaultCellStyle.Format = "n2"
          .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
      End If

      With .Columns("Cost")
        .Width = 80
        intWidth -= 80
        .DefaultCellStyle.NullValue = 0
        .DefaultCellStyle.Format = "n2"
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      End With

      If .Columns.Contains("Price") Then
        With .Columns("Price")
          ' Under pBelbeNor, Price is hidden and takes no width, but it keeps its format.
          If pBelbeNor = True Then
            .Visible = False
          Else
            .Visible = True
            .Width = 80
            intWidth -= 80
          End If
          .DefaultCellStyle.NullValue = 0
          .DefaultCellStyle.Format = "n2"
          .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
      End If
      ' Expiry exists only in the Details queries. "MM/yyyy" shows just month and year.
      If .Columns.Contains("Expiry") Then
        With .Columns("Expiry")
          .Width = 60
          intWidth -= 60
          .DefaultCellStyle.Format = "MM/yyyy"
          .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
      End If

      ' Warehouse, Zone and the four total columns come back in every query, so these lines need
      ' no Contains check.
      .Columns("Warehouse").Width = 90
      intWidth -= 90

      .Columns("Zone").Width = 80
      intWidth -= 80

      .Columns("Description").Width = intWidth
      ' The total columns are hidden but stay in the grid, because CalculateTotals reads its sums
      ' from them.
      .Columns("TotOldSale").Visible = False
      .Columns("TotSale").Visible = False
      .Columns("TotOldCost").Visible = False
      .Columns("TotCost").Visible = False

      Dim dgvCellStyle As New DataGridViewCellStyle
      dgvCellStyle.BackColor = Color.LightCyan
      .AlternatingRowsDefaultCellStyle = dgvCellStyle
    End With

    ' Runs after binding, because the totals are read from the grid rows.
    CalculateTotals()

    ' Print and export are enabled only when the query returned rows.
    If DT.Rows.Count <> 0 Then
      btnPrint.Enabled = True
      btnExport.Enabled = True
    Else
      btnPrint.Enabled = False
      btnExport.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Reads InvLocked for the selected inventory, with NULL turned into 0 in SQL. Any nonzero value
  ''' counts as locked. When no row matches, ExecuteScalar returns Nothing, which converts to 0.
  ''' After a SqlException intNbr also stays 0, so the inventory is reported unlocked. The
  ''' connection is opened here and closed whether the query succeeds or fails.
  ''' </summary>
  Private Function CheckInventoryLocked() As Boolean
    Dim boolLocked As Boolean = False

    Dim objCmd As New SqlCommand
    Dim intNbr As Integer = 0
    With objCmd
      .Connection = objConn
      .CommandText = "SELECT COALESCE(InvLocked,0) AS InvLocked FROM Inventory WHERE InvNo = @InvNo"
      .Parameters.AddWithValue("@InvNo", cboInventory.SelectedValue)

      Try
        objConn.Open()
        intNbr = .ExecuteScalar
      Catch ex As SqlException
        MsgBox(ex.Message)
      End Try
      objConn.Close()

    End With

    If intNbr = 0 Then
      boolLocked = False
    Else
      boolLocked = True
    End If

    Return boolLocked
  End Function

  Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
    ' The rate is refreshed only once the grid holds rows. It is shown with two decimals.
    If grdDetails.RowCount <> 0 Then
      txtRate.Text = New Decimal(SelectLastRate(cboCurr.SelectedValue)).ToString("n2")
    End If
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    ' Removes the status strip entry that InventoryDiff_Load added, before closing.
    MainMenu.StatusStrip1.Items.Remove(MainMenu.MInventoryDiff)

    Me.Close()
  End Sub

  Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
    ' Shows the busy cursor for the whole load and restores it afterwards.
    setMyCursor(Me, True)
    FillListDetails()
    setMyCursor(Me, False)
  End Sub

  ''' <summary>
  ''' Walks the grid rows rather than DT, so only rows that pass the current RowFilter are summed
  ''' and coloured. A negative difference turns the row red, zero green and positive blue. Missing
  ''' keeps the negative sum, so differences -2, 3 and -1 give Missing -3 and Extra 3. Quantities
  ''' are shown rounded to whole numbers, amounts to two decimals.
  ''' </summary>
  Private Sub CalculateTotals()
    Dim dQty As Double = 0, dTotSale As Double = 0
    Dim dTotCost As Double = 0, dTotOldSale As Double = 0, dTotOldCost As Double = 0
    Dim dTotQtyMissing As Double = 0, dTotQtyExtra As Double = 0
    Dim i As Integer

    With grdDetails
      For i = 0 To .RowCount - 1
        ' Unprocessed results have no Diff. Qty column, so their rows keep the default colour and
        ' both Missing and Extra stay 0.
        If .Columns.Contains("Diff. Qty") Then
          If .Rows.Item(i).Cells("Diff. Qty").Value < 0 Then
            .Rows.Item(i).DefaultCellStyle.ForeColor = Color.Red
            dTotQtyMissing += .Rows.Item(i).Cells("Diff. Qty").Value
          ElseIf .Rows.Item(i).Cells("Diff. Qty").Value = 0 Then
            .Rows.Item(i).DefaultCellStyle.ForeColor = Color.Green
          ElseIf .Rows.Item(i).Cells("Diff. Qty").Value > 0 Then
            .Rows.Item(i).DefaultCellStyle.ForeColor = Color.Blue
            dTotQtyExtra += .Rows.Item(i).Cells("Diff. Qty").Value
          End If
        End If
        dTotCost += .Rows.Item(i).Cells("TotCost").Value
        dTotOldCost += .Rows.Item(i).Cells("TotOldCost").Value
        dTotSale += .Rows.Item(i).Cells("TotSale").Value
        dTotOldSale += .Rows.Item(i).Cells("TotOldSale").Value
        dQty += .Rows.Item(i).Cells("Qty").Value
      Next
    End With

    txtTotItems.Text = New Decimal(grdDetails.RowCount).ToString("n0")
    txtTotQty.Text = New Decimal(dQty).ToString("n0")
    txtQtyMissing.Text = New Decimal(dTotQtyMissing).ToString("n0")
    txtQtyExtra.Text = New Decimal(dTotQtyExtra).ToString("n0")
    txtTotOldSale.Text = New Decimal(dTotOldSale).ToString("n2")
    txtTotSale.Text = New Decimal(dTotSale).ToString("n2")
    txtTotOldCost.Text = New Decimal(dTotOldCost).ToString("n2")
    txtTotCost.Text = New Decimal(dTotCost).ToString("n2")
  End Sub

  Private Sub grdDetails_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDetails.Sorted
    ' After a sort the totals and row colours are recomputed for the rows in their new order.
    CalculateTotals()
  End Sub

  Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
    ' Opens the Stock form on the product of the current row, using its Code. It runs only while
    ' Stock's buttons read "&New" and "&Modify", otherwise the double-click does nothing.
    ' pProdNumber is set before FindStockItem is called.
    If grdDetails.RowCount = 0 Then Exit Sub

    If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
      Stock.MdiParent = MainMenu
      Stock.Show()
      Stock.Select()
      pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
      Stock.FindStockItem(pProdNumber)
    End If
  End Sub

  Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

  End Sub

  Private Sub RBtnUnprocessed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtnUnprocessed.CheckedChanged
    ' Disables the difference filter in Unprocessed mode, because those queries never use
    ' strSearchCriteria.
    If RBtnUnprocessed.Checked = True Then
      cboDiffQty.Enabled = False
    Else
      cboDiffQty.Enabled = True
    End If
  End Sub

  Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
    ' Enter moves focus from the search box to the grid.
    If e.KeyCode = Keys.Enter Then
      grdDetails.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Search mode moves the current cell to the first row whose Description starts with the text,
  ''' ignoring case. With no match it goes to row 0. Filter mode narrows the view instead and
  ''' recomputes the totals.
  ''' </summary>
  Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    If DT Is Nothing OrElse DT.Rows.Count = 0 Then Exit Sub
    If RbtnSearch.Checked = True Then
      Dim rowPos, iRow As Integer
      rowPos = 0
      For iRow = 0 To grdDetails.RowCount - 1
        Try
          ' Like with "*" appended is a prefix match. Text such as "[" makes an invalid pattern,
          ' which raises ArgumentException and stops the scan.
          If grdDetails.Rows(iRow).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
            rowPos = iRow
            Exit For
          End If
        Catch ex As ArgumentException
          Exit For
        End Try
      Next
      grdDetails.Focus()
      grdDetails.CurrentCell = grdDetails.Rows(rowPos).Cells("Description")

    ElseIf rBtnFilter.Checked = True Then
      Try
        ' Single quotes are doubled so that they stay inside the string literal. Any other
        ' exception from RowFilter is swallowed, and the previous filter stays in place.
        DV.RowFilter = "Description LIKE '" & txtSearch.Text.Replace("'", "''") & "%' "
      Catch ex As Exception

      End Try
      CalculateTotals()

    End If
  End Sub

  Private Sub grdDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdDetails.KeyPress
    ' Passes a key typed in the grid to the search box, with the caret moved to the end first.
    txtSearch.Focus()
    txtSearch.SelectionStart = txtSearch.TextLength
    ' Backspace is sent as a key to the now-focused search box. Appending it would put a
    ' control character into the text.
    If e.KeyChar = ControlChars.Back Then
      System.Windows.Forms.SendKeys.Send("{BACKSPACE}")
    Else
      ' Setting Text raises txtSearch_TextChanged, so each key typed in the grid searches or
      ' filters at once.
      txtSearch.Text = txtSearch.Text & e.KeyChar
    End If
    ' Assigning Text moves the caret back to the start, so it is put at the end again.
    txtSearch.SelectionStart = txtSearch.TextLength
  End Sub

  Private Sub rBtnFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
    ' CheckedChanged fires on both check and uncheck, so switching between search and filter drops
    ' any filter and restores the totals. Clearing the text then re-runs TextChanged for the new
    ' mode.
    If DV IsNot Nothing AndAlso DV.RowFilter <> "" Then
      DV.RowFilter = ""
      CalculateTotals()
    End If
    txtSearch.Text = ""
    txtSearch.Focus()
  End Sub

  Private Sub btnTransferUprocessedInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferUprocessedInventory.Click
    ' The quantity in the prompt is txtTotQty as last computed, which covers only the rows visible
    ' at that time.
    Dim TransferMsg As String = "Are you sure you want to transfer all unprocessed products and consider " & txtTotQty.Text & " Quantity in Warehouse "

    If MessageBox.Show(TransferMsg & cboWarehouse.SelectedItem("WareName") & " as Missing?", "Transfer", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
      ' The three statements below share these parameters. Each shows its own error. A failed
      ' title ends the transfer, otherwise the next still runs. The result is a title, its detail lines with Quantity 0, and InvItems rows
      ' with IteQty 0 and IteQtyOld set to the system quantity, so every such product counts as
      ' fully missing.
      Dim intInvNo As Integer = FillInvAutoNbr("InvTitle", "InvNo", "InvYear", Now.Year, objConn, "")
      Dim objCmd As New SqlCommand
      With objCmd
        .Connection = objConn
        With .Parameters
          .AddWithValue("@InvNo", intInvNo)
          .AddWithValue("@InvYear", Now.Year)
          .AddWithValue("@InventoryNo", cboInventory.SelectedValue)
          .AddWithValue("@InvWareNo", cboWarehouse.SelectedValue)
          .AddWithValue("@EmpNo", pCurrentUser)
          .AddWithValue("@StationId", PcName)
        End With

        ' Opened once for all three statements. It closes early only when the title insert fails.
        objConn.Open()
        'Insert Data Into Inventory Number
        '---------------------------------
        .CommandText = "INSERT INTO InvTitle (InvNo, InvYear, InventoryNo, InvWareNo, InvRef, InvDate, InvCurrency, InvLowRate, EmpNo)" & _
                       "    VALUES(@InvNo, @InvYear, @InventoryNo, @InvWareNo, 'Missing Qty ' + LTRIM(STR(@InvNo))+'/'+LTRIM(STR(@InvYear)), GETDATE(), 1, 1, @EmpNo) "
        ' The reference is built in SQL as "Missing Qty " followed by InvNo, "/" and InvYear. STR
        ' and LTRIM turn the numbers into trimmed text, so InvNo 12 gives "Missing Qty 12/" and
        ' then the year. The currency and both rate columns are set to 1.
        Try
          .ExecuteNonQuery()
        Catch ex As SqlException
          MsgBox(ex.Message)
          objConn.Close()
          Exit Sub
        End Try

        'Insert Missing Products details 
        '-------------------------------
        .CommandText = "WITH V1 AS ( SELECT IteNo, IteQty, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare FROM Items) " & _
                       ",  V2 AS ( SELECT IteNo, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare FROM InvItems WHERE InventoryNo = @InventoryNo) " & _
                       " INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId) " & _
                       " SELECT @InvNo AS InvNo, @InvYear AS InvYear, a.IteNo AS ProdNumber, 0 AS Quantity, a.IteExpDate AS ExpDate, 0 AS Discount, 0 AS CDiscount, " & _
                       "       d.AvgCost AS Cost, a.Price AS Sale, d.Vat AS VAT, a.IteWare AS WareNo, ROW_NUMBER() OVER (ORDER BY a.IteNo) AS Id, @StationId AS StationId, " & _
                       "       a.IteSiz AS Siz, a.IteCol AS Col, d.AvgCost AS Initial, COALESCE(d.WtVolNo,0) AS VolNo, a.PriceId" & _
                       " FROM V1 a LEFT OUTER JOIN V2 b" & _
                       "  ON a.IteNo = b.IteNo " & _
                       " AND COALESCE(a.IteExpDate,0) = COALESCE(b.IteExpDate,0) " & _
                       " AND a.IteSiz = b.IteSiz " & _
                       " AND a.IteCol = b.IteCol " & _
                       " AND a.Price = b.Price " & _
                       " AND a.PriceId = b.PriceId " & _
                       " AND a.IteWare = b.IteWare " & _
                       " INNER JOIN Warehouse c ON a.IteWare = c.WareNo " & _
                       " INNER JOIN Stock d ON a.IteNo = d.ProdNumber" & _
                       " WHERE b.IteNo IS NULL AND a.IteQty <> 0 AND a.IteWare = @InvWareNo ORDER BY d.ProdName, ExpDate, Sale; "
        ' Picks each single Items line in the chosen warehouse with a nonzero quantity that has no
        ' exactly matching InvItems line for this inventory. A match needs the same product,
        ' expiry (NULL read as 0), size, colour, effective price, price id and warehouse. Id is
        ' numbered from 1 in product number order, and Cost and Initial both take AvgCost. This
        ' has to run before the InvItems insert, which adds exactly the lines this anti-join looks
        ' for.
        Try
          .ExecuteNonQuery()
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try

        'Insert Missing Products Inventory
        '---------------------------------
        .CommandText = "WITH V1 AS ( SELECT IteNo, IteQty, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare FROM Items) " & _
                       ",  V2 AS ( SELECT IteNo, IteExpDate, IteSiz, IteCol, COALESCE(PriceNew, Price) AS Price, PriceId, IteWare FROM InvItems WHERE InventoryNo = @InventoryNo) " & _
                       " INSERT INTO InvItems (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew, IteQtyOld, InventoryNo) " & _
                       "SELECT a.IteNo, 0 As IteQty, a.IteExpDate, a.IteWare, a.IteSiz, a.IteCol, a.Price, a.PriceId, " & _
                       "a.Price AS PriceNew, a.IteQty AS IteQtyOld, @InventoryNo AS InventoryNo" & _
                       " FROM V1 a LEFT OUTER JOIN V2 b" & _
                       "  ON a.IteNo = b.IteNo " & _
                       " AND COALESCE(a.IteExpDate,0) = COALESCE(b.IteExpDate,0) " & _
                       " AND a.IteSiz = b.IteSiz " & _
                       " AND a.IteCol = b.IteCol " & _
                       " AND a.Price = b.Price " & _
                       " AND a.PriceId = b.PriceId " & _
                       " AND a.IteWare = b.IteWare " & _
                       " INNER JOIN Warehouse ON a.IteWare = WareNo" & _
                       " WHERE b.IteNo IS NULL AND a.IteQty <> 0 AND a.IteWare = @InvWareNo; "
        ' Uses the same anti-join, so the products get the lines written above. PriceNew and Price
        ' both take the effective price, and IteQtyOld takes the line's system quantity.
        Try
          .ExecuteNonQuery()
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try

      End With
      objConn.Close()

      ' Reloads the grid. Products now named in InvDetails drop out of the Unprocessed view.
      btnViewDetails.PerformClick()
    End If
  End Sub

  Private Sub cboInventory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInventory.SelectedValueChanged
    ' Any change of inventory hides the transfer button until the next load, so it never applies
    ' to a result from another selection.
    btnTransferUprocessedInventory.Visible = False
  End Sub

  Private Sub cboWarehouse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWarehouse.SelectedValueChanged
    btnTransferUprocessedInventory.Visible = False
    ' Any exception from the zone load is ignored, and the zone list stays as it was. This
    ' includes a SelectedValue that does not convert to Integer.
    Try
      FillCboZone(cboWarehouse.SelectedValue)
    Catch ex As Exception

    End Try
  End Sub

  Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
    ' Builds a new report and looks up six of its objects by name. Under pBelbeNor it suppresses
    ' the sale label, the price and both sale totals. It passes DT, so rows hidden by a filter are
    ' still printed.
    pReport = New CrInvDiff
    Dim TextObj As TextObject = pReport.ReportDefinition.ReportObjects("RlblSale")
    Dim PriceObj As ReportObject = pReport.ReportDefinition.ReportObjects("Price2")
    Dim TotalSale As TextObject = pReport.ReportDefinition.ReportObjects("RlblTotalSale")
    Dim TotSaleObj As ReportObject = pReport.ReportDefinition.ReportObjects("RTotalSale1")
    Dim TotOLdSale As TextObject = pReport.ReportDefinition.ReportObjects("RlblTotalOldSale")
    Dim TotOldSaleObj As ReportObject = pReport.ReportDefinition.ReportObjects("RTotalOldSale1")
    If pBelbeNor = True Then
      TextObj.ObjectFormat.EnableSuppress = True
      PriceObj.ObjectFormat.EnableSuppress = True
      TotalSale.ObjectFormat.EnableSuppress = True
      TotSaleObj.ObjectFormat.EnableSuppress = True
      TotOLdSale.ObjectFormat.EnableSuppress = True
      TotOldSaleObj.ObjectFormat.EnableSuppress = True
    End If
    FillReportData(pReport, DT, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")

  End Sub

  Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
    ' Passes the grid itself, whereas printing passes DT.
    ExportDatagridToExcel(grdDetails)
  End Sub
End Class
