Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

#Region "Load and browse"
    ''' <summary>
    ''' Startup order matters here. ClearInvDetailsTemp runs first, and FillInvTitle must come
    ''' before ShowPosition because it creates DVTitle and objCurrencyManager. ShowPosition must
    ''' come before FillgrdDetails because it fills txtInvNo and txtInvYear, which that query uses
    ''' as parameters. The column setup below comes last because it refers to columns named by
    ''' FillgrdDetails' query aliases.
    ''' </summary>
    Private Sub Inventory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MInventoryCount})
        MainMenu.MInventoryCount.ForeColor = System.Drawing.Color.Blue

        ' When pLocType is 1 or 2 the New, Modify and Delete buttons are hidden, so the form can
        ' only browse.
        If pLocType = 1 Or pLocType = 2 Then
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If
        ' Character 34 of pCurrentConfig set to 0 hides the barcode and basket buttons.
        If pCurrentConfig.Substring(34, 1) = 0 Then
            btnBarcode.Visible = False
            btnBasket.Visible = False
        End If

        FillCboCurrency(cboCurrency, False)
        ' If this fill fails, the message is shown and the warehouse combo is bound to an empty
        ' table.
        Dim DAWare As New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo", objConn)
        Dim DTWare As New DataTable
        Try
            DAWare.Fill(DTWare)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboWarehouse
            .DataSource = DTWare
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

        ' This station's leftover working lines are removed before anything is shown.
        ClearInvDetailsTemp()
        FillInvTitle()
        ' Rows are ordered by year then number, so the last position is the newest count.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        ' Browsing shows the saved lines from InvDetails, not the working table.
        FillgrdDetails("InvDetails")

        'Grid buttons and layout
        AddBtnColumns(grdDetails, 0, "grdBtnStock", "Stock", "...", 40)
        ' The delete button is inserted at the current ColumnCount, so it lands after every data
        ' column, while the stock button sits at index 0.
        AddBtnColumns(grdDetails, grdDetails.ColumnCount, "grdBtnDelete", "", "x", 20)
        With grdDetails
            ' Description takes whatever width the visible fixed columns leave, with a floor of
            ' 100. For example, a 1000-wide grid starts at 980, and with all twelve listed columns
            ' visible (680 in total) Description gets 300. An 800-wide grid gets exactly 100.
            Dim intWidth As Integer = .Width - 20
            ' These columns are hidden but keep their values, and the editing code reads Id,
            ' WareNo and PriceId from them.
            For Each strCol As String In New String() {"PriceId", "WareNo", "Initial", "VolNo", "Id", "CDisc%"}
                .Columns(strCol).Visible = False
            Next
            ' Each flag is one character of pCurrentConfig compared with 1. Character 13 controls
            ' both Siz and Col.
            .Columns("Code").Visible = (pCurrentConfig.Substring(14, 1) = 1)
            .Columns("Expiry").Visible = (pCurrentConfig.Substring(2, 1) = 1)
            .Columns("Siz").Visible = (pCurrentConfig.Substring(13, 1) = 1)
            .Columns("Col").Visible = (pCurrentConfig.Substring(13, 1) = 1)
            .Columns("VAT").Visible = (pCurrentConfig.Substring(4, 1) = 1)
            .Columns("Sale").Visible = Not pBelbeNor
            ' Expiry shows only month and year, so two dates in the same month look identical in
            ' the grid.
            .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
            For Each strCol As String In New String() {"Qty", "Cost", "Disc%", "VAT", "Sale", "Net Total"}
                ' Qty is formatted as a whole number and the money columns with two decimals.
                ' NullValue 0 makes an empty cell display 0.
                .Columns(strCol).DefaultCellStyle.Format = IIf(strCol = "Qty", "n0", "n2")
                .Columns(strCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strCol).DefaultCellStyle.NullValue = 0
            Next
            Dim intWidths As New Dictionary(Of String, Integer) From {{"grdBtnStock", 40}, {"Code", 60}, {"Qty", 60}, {"Expiry", 60}, {"Cost", 80}, _
                {"Disc%", 50}, {"VAT", 45}, {"Sale", 80}, {"Siz", 50}, {"Col", 50}, {"Net Total", 85}, {"grdBtnDelete", 20}}
            For Each kv As KeyValuePair(Of String, Integer) In intWidths
                ' Only visible columns take their width out of intWidth, so hidden ones leave more
                ' room for Description.
                If .Columns(kv.Key).Visible Then
                    .Columns(kv.Key).Width = kv.Value
                    intWidth -= kv.Value
                End If
            Next
            If intWidth < 100 Then intWidth = 100
            .Columns("Description").Width = intWidth
            .Columns("grdBtnDelete").DefaultCellStyle.ForeColor = Color.Red
            ' No column can be sorted. Rows therefore stay in the Id order from FillgrdDetails,
            ' which the last-row checks in AddGrdDataRowMod and InsertRowToTableAndGrid read as
            ' the entry line.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            Dim style As New DataGridViewCellStyle
            style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = style
        End With

        ' Character 0 of pCurrentConfig set to 0 hides every currency and rate control.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblCurrency.Visible = False
            cboCurrency.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
        End If
        lblAttention.Visible = False
        lblExpdate.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the count titles with their inventory session (name, type, lock) into DVTitle.
    ''' </summary>
    Private Sub FillInvTitle()
        ' The LEFT OUTER JOIN keeps titles that have no matching Inventory session. For those,
        ' InvName is null and InvTypeNo and InvLocked become 0 through COALESCE.
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.InvNo, a.InvYear, a.InvDate, a.InventoryNo, a.InvWareNo, a.InvRef, a.InvCurrency, a.InvLowRate, a.EmpNo, " & _
                               "       b.InvName, COALESCE(b.InvTypeNo,0) AS InvTypeNo, COALESCE(b.InvLocked,0) AS InvLocked " & _
                               "FROM InvTitle a LEFT OUTER JOIN Inventory b ON a.InventoryNo = b.InvNo " & _
                               "ORDER BY a.InvYear, a.InvNo "
            End With
            ' A failed fill leaves DT empty, so the view is empty and Modify and Delete are
            ' disabled below.
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' DVTitle is rebuilt on every call and the currency manager is taken from the binding
        ' context for this new view, so callers must set Position again afterwards.
        DVTitle = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DVTitle), CurrencyManager)

        ' With no titles there is nothing to modify or delete. New stays available.
        If DT.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The title at the current position is copied into the header controls. Type-specific code
    ''' elsewhere reads txtInvTypeNo, and the line queries read txtInvNo and txtInvYear.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DVTitle(objCurrencyManager.Position).Row
                txtInvNo.Text = .Item("InvNo")
                txtInvYear.Text = .Item("InvYear")
                txtComDate.Value = .Item("InvDate")
                txtReference.Text = .Item("InvRef").ToString
                txtInventoryNo.Text = .Item("InventoryNo").ToString
                txtInventoryName.Text = .Item("InvName").ToString
                ' A title without a session gets InvTypeNo 0, which every "1"/"2" branch in the
                ' form treats as neither type.
                txtInvTypeNo.Text = .Item("InvTypeNo")
                cboWarehouse.SelectedValue = .Item("InvWareNo")
                cboCurrency.SelectedValue = .Item("InvCurrency")
                ' A missing rate counts as 1. The rate is shown with two decimals, so 1.5 becomes
                ' "1.50".
                txtRate.Text = CDec(IIf(IsDBNull(.Item("InvLowRate")), 1, .Item("InvLowRate"))).ToString("n2")
                lblEmpName.Text = "User: " & GetEmpName(.Item("EmpNo"))
                ' lblLocked shows only when InvLocked is 1. The query turns a missing value into
                ' 0.
                lblLocked.Visible = (.Item("InvLocked") = 1)
            End With
        Else
            ' With no titles, placeholders are written so the queries keyed on number and year
            ' still get values.
            txtInvNo.Text = "0"
            txtInvYear.Text = "2000"
            lblLocked.Visible = False
        End If
        ' Type 1 is labelled "First Time" and type 2 "Second Time". Any other type clears the
        ' label.
        If txtInvTypeNo.Text = "1" Then
            lblFirstSecondInv.Text = "First Time"
            lblFirstSecondInv.ForeColor = Color.Red
        ElseIf txtInvTypeNo.Text = "2" Then
            lblFirstSecondInv.Text = "Second Time"
            lblFirstSecondInv.ForeColor = Color.Blue
        Else
            lblFirstSecondInv.Text = ""
        End If
        ' Position is zero-based, so the last of 5 rows reads "5 of 5". An empty manager has
        ' position -1 and reads "0 of 0".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text

        ' A count dated on or before the lock date cannot be changed.
        If txtComDate.Value.Date <= pLockDate Then
            ' A locked date disables both buttons even when rows exist.
            btnModify.Enabled = False
            btnDelete.Enabled = False
        ElseIf objCurrencyManager.Count <> 0 Then
            ' When the date is open and rows exist, both buttons are enabled again. An empty list
            ' keeps the state set in FillInvTitle.
            btnModify.Enabled = True
            btnDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Searching is allowed only while not editing, which is recognised by the "&amp;New" and
    ''' "&amp;Modify" captions. A zero number or year is ignored.
    ''' </summary>
    Public Sub FindInventory(ByVal intNo As Integer, ByVal intYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo = 0 Or intYear = 0 Then Exit Sub
            ' The sort keys are year then number, and the Find key array must list its values in
            ' that same order.
            DVTitle.Sort = "InvYear, InvNo"
            objCurrencyManager.Position = DVTitle.Find(New Object() {intYear, intNo})
            ShowPosition()
            FillgrdDetails("InvDetails")
        End If
    End Sub

    ''' <summary>
    ''' The lines of the count from InvDetails, or this station's working lines from
    ''' InvDetailsTemp; Sale is shown with its VAT.
    ''' </summary>
    Private Sub FillgrdDetails(ByVal strTable As String)
        ' Only the working table is filtered by station. The table name is concatenated into the
        ' SQL, so it must be one of the two fixed names the callers pass.
        Dim strStation As String = ""
        If strTable.ToLower = "invdetailstemp" Then strStation = " AND a.StationId = @StationId "
        ' DTDetails is cleared before the fill so rows never accumulate. AddGrdDataRowNew adds its
        ' blank line to this same table.
        DTDetails.Clear()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Sale is stored before VAT and shown with it, so 100 at VAT 15 shows 115. Net
                ' Total uses the same discount formula as the grid. The LEFT JOIN on Stock keeps
                ' lines whose product has no Stock row, with an empty description.
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, a.ExpDate AS Expiry, " & _
                               "       a.Cost, a.Discount AS 'Disc%', a.CDiscount AS 'CDisc%', a.Vat AS VAT, (a.Sale * ((a.Vat) / 100 + 1)) AS Sale, " & _
                               "       a.Siz, a.Col, a.PriceId, a.WareNo, a.Initial, a.VolNo, a.Id, " & _
                               "       ((a.Cost * a.Quantity) / 100 * (100 - a.Discount)) AS 'Net Total' " & _
                               "FROM " & strTable & " a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE a.InvNo = @InvNo AND a.InvYear = @InvYear " & strStation & _
                               "ORDER BY a.Id "
                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                .Parameters.AddWithValue("@StationId", PcName)
            End With
            Try
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdDetails.DataSource = DTDetails
        ' The DBNull check comes first so the less-than test is reached only for real quantities.
        ' Negative quantities are coloured red.
        For i As Integer = 0 To grdDetails.RowCount - 1
            If Not IsDBNull(grdDetails.Rows(i).Cells("Qty").Value) AndAlso grdDetails.Rows(i).Cells("Qty").Value < 0 Then
                grdDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next
        CalculateTotals(strTable)
    End Sub

    ''' <summary>
    ''' Cost and sale totals (net, VAT, with VAT), items and quantity of the lines in strTable.
    ''' </summary>
    Private Sub CalculateTotals(ByVal strTable As String)
        ' All totals are computed by SQL over the same table and station filter as the grid. Cost
        ' totals apply the discount and sale totals do not. For example, qty 2, cost 50, disc 10
        ' and VAT 20 give THT 90, VAT 18 and TTC 108.
        Dim strStation As String = ""
        If strTable.ToLower = "invdetailstemp" Then strStation = " AND StationId = @StationId "
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' An aggregate query without GROUP BY always returns one row, and COALESCE turns
                ' the sums into 0 when nothing matches, so Rows(0) below exists whenever the fill
                ' succeeds.
                .CommandText = "SELECT COALESCE(SUM(Quantity * Cost * (100 - Discount) / 100), 0) AS TotalCostTHT, " & _
                               "       COALESCE(SUM((Quantity * Cost * (100 - Discount) / 100) * (Vat / 100)), 0) AS TotalCostVAT, " & _
                               "       COALESCE(SUM(Quantity * Sale), 0) AS TotalSaleTHT, " & _
                               "       COALESCE(SUM((Quantity * Sale) * (Vat / 100)), 0) AS TotalSaleVAT, " & _
                               "       COALESCE(SUM(Quantity), 0) AS Qty, COUNT(DISTINCT ProdNumber) AS Items " & _
                               "FROM " & strTable & " WHERE InvNo = @InvNo AND InvYear = @InvYear " & strStation
                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                .Parameters.AddWithValue("@StationId", PcName)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' On a failed query the old totals stay on screen.
                Exit Sub
            End Try
        End With
        With DT.Rows(0)
            txtTotCostTHT.Text = CDec(.Item("TotalCostTHT")).ToString("n2")
            txtTotCostVAT.Text = CDec(.Item("TotalCostVAT")).ToString("n2")
            txtTotCostTTC.Text = (CDec(.Item("TotalCostTHT")) + CDec(.Item("TotalCostVAT"))).ToString("n2")
            txtTotSaleTHT.Text = CDec(.Item("TotalSaleTHT")).ToString("n2")
            txtTotSaleVAT.Text = CDec(.Item("TotalSaleVAT")).ToString("n2")
            txtTotSaleTTC.Text = (CDec(.Item("TotalSaleTHT")) + CDec(.Item("TotalSaleVAT"))).ToString("n2")
            txtTotQty.Text = CDec(.Item("Qty")).ToString("n0")
            ' Items counts distinct products, not lines, so two lots of one product count once.
            txtTotItems.Text = .Item("Items")
        End With
    End Sub

    ''' <summary>
    ''' The quantity of the product on hand in the count's warehouse.
    ''' </summary>
    Private Sub CalculateExistingQty(ByVal strProdNumber As String)
        ' The quantity is summed over every lot of the product in the selected warehouse. COALESCE
        ' gives 0 when the product has no lots there.
        Dim cmd As New SqlCommand("SELECT COALESCE(SUM(IteQty),0) FROM Items WHERE IteNo = @Code AND IteWare = @WareNo", objConn)
        cmd.Parameters.AddWithValue("@Code", strProdNumber)
        cmd.Parameters.AddWithValue("@WareNo", cboWarehouse.SelectedValue)
        Try
            objConn.Open()
            txtQtyStock.Text = CDec(cmd.ExecuteScalar).ToString("n0")
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' The connection is closed after both success and a caught SqlException.
        objConn.Close()
    End Sub

    Private Sub ClearInvDetailsTemp()
        ' Only rows with this station's StationId are deleted, so other stations' working lines
        ' stay.
        Dim cmd As New SqlCommand("DELETE FROM InvDetailsTemp WHERE StationId = @StationId", objConn)
        cmd.Parameters.AddWithValue("@StationId", PcName)
        Try
            objConn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub
#End Region

#Region "Edit state and lines"
    ''' <summary>
    ''' Entering edit state makes the grid and header fields editable. It also disables navigation,
    ''' printing and deleting, so the current title cannot change while lines are edited.
    ''' </summary>
    Private Sub EnableButtons()
        grdDetails.ReadOnly = False
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnBarcode.Enabled = False
        btnBasket.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnInventoryList.Enabled = True
        txtComDate.Enabled = True
        txtReference.ReadOnly = False
        cboCurrency.Enabled = True
        cboWarehouse.Enabled = True
    End Sub

    ''' <summary>
    ''' Every control set in EnableButtons is set here to the opposite value. Keep the two lists
    ''' matched when adding a control.
    ''' </summary>
    Private Sub DisableButtons()
        grdDetails.ReadOnly = True
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnBarcode.Enabled = True
        btnBasket.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnInventoryList.Enabled = False
        txtComDate.Enabled = False
        txtReference.ReadOnly = True
        cboCurrency.Enabled = False
        cboWarehouse.Enabled = False
    End Sub

    ''' <summary>
    ''' A blank line (Qty 0) where a product is typed or picked.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        ' The CellValueChanged handler is switched off while the line is built. Strings start
        ' empty, numbers and booleans start at 0, and dates start null. Qty 0 is what RowPrePaint
        ' and CellClick read as a line without a product.
        UpdateDataGridView = False
        Dim dr As DataRow = DTDetails.NewRow
        For i As Integer = 0 To DTDetails.Columns.Count - 1
            Select Case DTDetails.Columns(i).DataType.Name.ToLower
                Case "string"
                    dr(i) = ""
                Case "int32", "int64", "decimal", "double", "boolean"
                    dr(i) = 0
                Case "datetime"
                    dr(i) = DBNull.Value
            End Select
        Next
        ' Adding the row to DTDetails makes the bound grid show it as its last row.
        DTDetails.Rows.Add(dr)
        Try
            ' Any exception from moving the current cell is ignored, and the row stays added.
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
        Catch ex As Exception
        End Try
        UpdateDataGridView = True
    End Sub

    ''' <summary>
    ''' Enter on the last line opens a new one once the line holds a product.
    ''' </summary>
    Private Sub AddGrdDataRowMod()
        ' A new line opens only in edit mode and only from the last row, or when no row is
        ' current. The last line also needs both a description and a quantity, so "Soap" with Qty
        ' 0 opens nothing.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If grdDetails.RowCount = 0 Then
                AddGrdDataRowNew()
            ElseIf grdDetails.CurrentRow Is Nothing OrElse grdDetails.CurrentRow.Index = grdDetails.RowCount - 1 Then
                If grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Value.ToString <> "" And _
                   grdDetails.Rows(grdDetails.RowCount - 1).Cells("Qty").Value.ToString <> "0" Then
                    AddGrdDataRowNew()
                End If
            End If
        End If
        ' AddRowTemp is cleared on every call, whether or not a line was added.
        AddRowTemp = False
    End Sub
#End Region

#Region "Stock quantities"
    ''' <summary>
    ''' The count's lines summed per stock lot as VInventoryD: per sale price when config 36 keeps
    ''' one lot per price (else Sale 0), and per PriceId when blnPriceId.
    ''' </summary>
    Private Function VInventoryD(ByVal blnPriceId As Boolean) As String
        ' When character 36 of pCurrentConfig is 1, lines are grouped per sale price as well.
        ' Otherwise every Sale becomes 0. For example, two lines of one lot with quantities 3 and
        ' 2 give one row with SumQuantity 5, or two rows if their prices differ under setting 1.
        Dim strSale As String = IIf(pCurrentConfig.Substring(36, 1) = 1, "Sale", "0 AS Sale")
        Dim strGroupSale As String = IIf(pCurrentConfig.Substring(36, 1) = 1, ", Sale", "")
        ' With blnPriceId a null PriceId is grouped and returned as 0.
        Dim strPriceId As String = IIf(blnPriceId, ", COALESCE(PriceId,0) AS PriceId", "")
        Dim strGroupPriceId As String = IIf(blnPriceId, ", COALESCE(PriceId,0)", "")
        ' The CTE reads saved lines from InvDetails of every count, so callers must filter by
        ' InvNo and InvYear.
        Return "WITH VInventoryD AS ( " & _
               "    SELECT InvNo, InvYear, ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, " & strSale & strPriceId & _
               "    FROM InvDetails " & _
               "    GROUP BY InvNo, InvYear, ProdNumber, ExpDate, WareNo, Siz, Col" & strGroupSale & strGroupPriceId & ") "
    End Function

    ''' <summary>
    ''' pPlusMinus completes the IteQty expression; pType and pPriceId are empty or begin with AND;
    ''' pViewName names the view joined as b (VInventoryD). objConn must be open.
    ''' </summary>
    Private Sub UpdateQtyExistInItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pPlusMinus As String, ByVal pType As String, ByVal pViewName As String, ByVal pPriceId As String)
        ' The view has no PriceId column when built with False, so pPriceId cannot refer to
        ' b.PriceId. Expiry nulls match through COALESCE, while Siz and Col are compared with =,
        ' so a null in either never matches.
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = VInventoryD(False) & _
                           "UPDATE Items " & _
                           "SET IteQty = a.IteQty " & pPlusMinus & " " & _
                           "FROM Items a INNER JOIN " & pViewName & " b " & _
                           "     ON   a.IteNo = b.ProdNumber " & _
                           "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                           "     AND  b.WareNo = a.IteWare " & _
                           "     AND  b.Siz = a.IteSiz " & _
                           "     AND  b.Col = a.IteCol " & _
                           "     " & pPriceId & _
                           " WHERE b.InvNo = @InvNo AND  b.InvYear = @InvYear " & pType & " "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' A failure only shows a message and the caller goes on with its next step.
                MsgBox("Error C1/7 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Creates the Items rows of counted lots that stock does not hold yet, with the counted
    ''' quantity or with 0 when pInsertQtyZero. objConn must be open.
    ''' </summary>
    Public Sub InsertQtyIntoItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pInsertQtyZero As Boolean)
        ' New lots receive the absolute counted quantity, so SumQuantity -4 inserts 4.
        ' pInsertQtyZero inserts 0 instead.
        Dim strSumQty As String = " ABS(SumQuantity) AS SumQuantity "
        If pInsertQtyZero = True Then strSumQty = " 0 AS Qty "

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' VNewItems holds counted lots with no Items row of the same product, expiry, size,
            ' colour, warehouse and price. A new lot whose key and price already exist in another
            ' warehouse reuses that row's PriceId when it is not null. All others get
            ' dbo.fnGetMissingPriceId, with ROW_NUMBER numbering lots that share product, expiry,
            ' size and colour as 1, 2 and so on. Price and PriceNew both take Sale.
            .CommandText = VInventoryD(False) & ", " & _
                           "VNewItems AS ( " & _
                           "     SELECT a.ProdNumber, a.SumQuantity, a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale " & _
                           "     FROM  VInventoryD a LEFT OUTER JOIN Items b " & _
                           "           ON a.ProdNumber = b.IteNo " & _
                           "           AND COALESCE(a.ExpDate,0) = COALESCE(b.IteExpdate,0) " & _
                           "           AND a.Siz = b.IteSiz " & _
                           "           AND a.Col = b.IteCol " & _
                           "           AND a.WareNo = b.IteWare " & _
                           "           AND a.Sale = b.Price " & _
                           "     WHERE a.InvNo = @InvNo AND a.InvYear = @InvYear AND b.IteNo IS NULL ), " & _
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
    ''' Before a count of session intInventoryNo is applied, the stock it is compared with is kept
    ''' in InvItems (IteQtyOld, with IteQty 0 until counted), once per lot and session. A full count
    ''' keeps every lot of the counted products in the warehouse, so lots nobody counted end at 0; a
    ''' partial count (blnPartial) keeps only the lots counted. objConn must be open.
    ''' </summary>
    Public Sub InsertDataFromItems(ByVal intNo As Integer, ByVal intYear As Integer, ByVal intWareNo As Integer, ByVal intInventoryNo As Integer, ByVal blnPartial As Boolean)
        ' A partial count snapshots only the exact lots counted, including PriceId. A full count
        ' snapshots every lot of each counted product. Both are limited to @WareNo.
        Dim strLots As String
        If blnPartial Then
            strLots = " INNER JOIN VInventoryD c ON a.IteNo = c.ProdNumber AND COALESCE(a.IteExpdate,0) = COALESCE(c.ExpDate,0) " & _
                      "      AND a.IteWare = c.WareNo AND a.IteSiz = c.Siz AND a.IteCol = c.Col AND a.PriceId = c.PriceId " & _
                      "      AND c.InvNo = @InvNo AND c.InvYear = @InvYear "
        Else
            strLots = " INNER JOIN (SELECT DISTINCT ProdNumber FROM VInventoryD WHERE InvNo = @InvNo AND InvYear = @InvYear) c ON a.IteNo = c.ProdNumber "
        End If
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            ' The LEFT JOIN with b.IteNo IS NULL skips lots already held for this session, so
            ' IteQtyOld keeps the first snapshot. For example, a lot with stock 10 is stored with
            ' IteQty 0 and IteQtyOld 10.
            .CommandText = VInventoryD(True) & _
                           "INSERT INTO InvItems (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew, IteQtyOld, InventoryNo) " & _
                           "SELECT a.IteNo, 0 AS IteQty, a.IteExpdate, a.IteWare, a.IteSiz, a.IteCol, a.Price, a.PriceId, a.PriceNew, a.IteQty AS IteQtyOld, @InventoryNo " & _
                           "FROM Items a " & strLots & _
                           "     LEFT OUTER JOIN InvItems b ON a.IteNo = b.IteNo AND COALESCE(a.IteExpdate,0) = COALESCE(b.IteExpDate,0) " & _
                           "          AND a.IteWare = b.IteWare AND a.IteSiz = b.IteSiz AND a.IteCol = b.IteCol AND a.PriceId = b.PriceId " & _
                           "          AND b.InventoryNo = @InventoryNo " & _
                           "WHERE b.IteNo IS NULL AND a.IteWare = @WareNo "
            .Parameters.AddWithValue("@InvNo", intNo)
            .Parameters.AddWithValue("@InvYear", intYear)
            .Parameters.AddWithValue("@WareNo", intWareNo)
            .Parameters.AddWithValue("@InventoryNo", intInventoryNo)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/9 " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds ("+") or takes back ("-") the count's quantities on its session's InvItems lots
    ''' (counted lots the session does not hold yet are added with the stock they had), then sets
    ''' the stock of the counted products to what the session counted. objConn must be open.
    ''' </summary>
    Public Sub UpdateQtyExistInInvItems(ByVal intNo As Integer, ByVal intYear As Integer, ByVal strSign As String, ByVal intInventoryNo As Integer, ByVal blnPartial As Boolean)
        ' strLot matches a session lot to a counted lot on all six key fields. strSession limits
        ' the session rows to products that appear in this count.
        Dim strLot As String = " a.IteNo = b.ProdNumber AND COALESCE(a.IteExpDate,0) = COALESCE(b.ExpDate,0) AND a.IteWare = b.WareNo " & _
                               " AND a.IteSiz = b.Siz AND a.IteCol = b.Col AND a.PriceId = b.PriceId "
        Dim strSession As String = "(SELECT * FROM InvItems WHERE InventoryNo = @InventoryNo AND IteNo IN (SELECT ProdNumber FROM InvDetails WHERE InvNo = @InvNo AND InvYear = @InvYear))"
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .Parameters.AddWithValue("@InvNo", intNo)
            .Parameters.AddWithValue("@InvYear", intYear)
            .Parameters.AddWithValue("@InventoryNo", intInventoryNo)
            ' Any strSign other than "-" adds. For example, a session lot at 5 with SumQuantity 3
            ' becomes 8 under "+" and 2 under "-".
            .CommandText = VInventoryD(True) & _
                           "UPDATE InvItems SET IteQty = a.IteQty " & IIf(strSign = "-", "-", "+") & " b.SumQuantity " & _
                           "FROM InvItems a INNER JOIN VInventoryD b ON " & strLot & _
                           "WHERE a.InventoryNo = @InventoryNo AND b.InvNo = @InvNo AND b.InvYear = @InvYear; "
            ' Only adding creates missing session lots. Their IteQtyOld is taken from Items, or 0
            ' when the lot is not in stock. Each statement ends in ";" because a WITH must follow
            ' a terminated statement.
            If strSign <> "-" Then
                .CommandText &= VInventoryD(True) & _
                           "INSERT INTO InvItems (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew, IteQtyOld, InventoryNo) " & _
                           "SELECT b.ProdNumber, b.SumQuantity, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.PriceId, b.Sale, COALESCE(c.IteQty,0), @InventoryNo " & _
                           "FROM VInventoryD b LEFT OUTER JOIN InvItems a ON a.InventoryNo = @InventoryNo AND " & strLot & _
                           "     LEFT OUTER JOIN Items c ON c.IteNo = b.ProdNumber AND COALESCE(c.IteExpdate,0) = COALESCE(b.ExpDate,0) AND c.IteWare = b.WareNo " & _
                           "          AND c.IteSiz = b.Siz AND c.IteCol = b.Col AND c.PriceId = b.PriceId " & _
                           "WHERE a.IteNo IS NULL AND b.InvNo = @InvNo AND b.InvYear = @InvYear; "
            End If
            ' Items takes the session's total for each matching lot, not the change. A session lot
            ' summed to 8 sets stock to 8, and under a full count an uncounted lot left at 0 sets
            ' stock to 0. The final insert creates stock rows only for session lots with a
            ' non-zero quantity.
            .CommandText &= "UPDATE Items SET IteQty = b.IteQty " & _
                           "FROM Items a INNER JOIN " & strSession & " b ON a.IteNo = b.IteNo AND COALESCE(a.IteExpdate,0) = COALESCE(b.IteExpDate,0) " & _
                           "     AND a.IteWare = b.IteWare AND a.IteSiz = b.IteSiz AND a.IteCol = b.IteCol AND a.PriceId = b.PriceId; " & _
                           "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                           "SELECT b.IteNo, b.IteQty, b.IteExpDate, b.IteWare, b.IteSiz, b.IteCol, b.Price, b.PriceId, b.PriceNew " & _
                           "FROM " & strSession & " b LEFT OUTER JOIN Items a ON a.IteNo = b.IteNo AND COALESCE(a.IteExpdate,0) = COALESCE(b.IteExpDate,0) " & _
                           "     AND a.IteWare = b.IteWare AND a.IteSiz = b.IteSiz AND a.IteCol = b.IteCol AND a.PriceId = b.PriceId " & _
                           "WHERE a.IteNo IS NULL AND b.IteQty <> 0; "
            Try
                ' The whole batch runs in one call. A failure shows one message and nothing is
                ' rethrown.
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox("Error C1/10 " & ex.Message)
            End Try
        End With
    End Sub
#End Region

End Class
