' Fills the Stock form's movement grids for the product whose number is in txtProdNumber:
' consignments, stock in other warehouses of the same region, productions and inventories, plus
' the barcode and offer lists. Each master method runs a parameterized SELECT through a
' SqlDataAdapter into a fresh DataTable, binds it, hides the key columns and sets widths, formats
' and a LightCyan alternating row style. Each matching ...D method must run after its master,
' because it reads the master grid's RowCount and first two selected cells as the key of the
' chosen row. When the master is empty, the ...D method clears its own grid. Detail column
' visibility follows single characters of pCurrentConfig, and in the inventory details also
' pCurrentSecurity and pBelbeNor.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Grids filling"
    ''' <summary>
    ''' Lists every consignment containing the product, newest first. Joining ConsDetails repeats a
    ''' title once per matching line, and DISTINCT folds these back to one row per ConsNo/ConsYear.
    ''' The two warehouse names come from joining Warehouse twice, on WareNo1 and on WareNo2. All
    ''' joins are INNER, so a consignment whose warehouse or currency has no match is left out.
    ''' </summary>
    Private Sub FillGrdConsignment()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' Reference is LTRIM(STR(ConsNo)) + '/' + LTRIM(STR(ConsYear)); STR right-aligns the
            ' number in ten characters and LTRIM removes the padding, so ConsNo 15 and ConsYear 7
            ' give "15/7".
            .SelectCommand.CommandText = "SELECT DISTINCT ConsTitle.ConsNo, ConsTitle.ConsYear, LTRIM(STR(ConsTitle.ConsNo)) + '/' + LTRIM(STR(ConsTitle.ConsYear)) AS Reference, " & _
                       "       Warehouse.WareName AS 'From', Warehouse_2.WareName AS 'To', " & _
                       "       ConsTitle.ConsDate AS Date, ConsTitle.ConsTotal AS Total, Currencys.CurrSymb AS Currency" & _
                       " FROM   ConsTitle INNER JOIN ConsDetails" & _
                       " ON ConsTitle.ConsNo = ConsDetails.ConsNo AND ConsTitle.ConsYear = ConsDetails.ConsYear" & _
                       "                 INNER JOIN Warehouse ON ConsTitle.WareNo1 = Warehouse.WareNo" & _
                       "                 INNER JOIN Warehouse AS Warehouse_2 ON ConsTitle.WareNo2 = Warehouse_2.WareNo" & _
                       "                 INNER JOIN Currencys ON ConsTitle.ConsCurrency = Currencys.CurrNo" & _
                       " WHERE  ConsDetails.ProdNumber = @ProdNumber" & _
                       " ORDER BY ConsTitle.ConsDate DESC "
            .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            .Fill(DT)
        End With

        Dim Stl As New DataGridViewCellStyle
        With grdMovCons
            .DataSource = DT
            ' Columns 0 and 1 hold ConsNo and ConsYear; they stay in the grid, hidden, because
            ' FillGrdConsignmentD reads them from the selected row as its key.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            ' Indexes follow the SELECT order (2 Reference, 3 From, 4 To, 5 Date, 6 Total, 7
            ' Currency), so changing the query's column list shifts every index used here.
            .Columns(2).Width = 75
            .Columns(3).Width = 80
            .Columns(4).Width = 80
            .Columns(5).Width = 75
            .Columns(5).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(6).DefaultCellStyle.Format = "n"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Stl.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Stl
        End With
    End Sub

    ''' <summary>
    ''' Shows this product's lines in the consignment selected in grdMovCons. RowCount serves as the
    ''' condition: any nonzero count converts to True in Visual Basic and zero to False.
    ''' </summary>
    Private Sub FillGrdConsignmentD()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        'Number of rows in grdMovCons if not zero
        If grdMovCons.RowCount Then
            With DA
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Sizes and Colors are LEFT OUTER joins, so lines without a size or colour still
                ' appear; then the concatenated Size\Color value is NULL under SQL Server's
                ' default null concatenation and the cell stays empty.
                .SelectCommand.CommandText = _
                   "SELECT Quantity AS Qty, ExpDate As Expiry, Sizes.SzName+'\'+Colors.ColName AS 'Size\Color', " & _
                   "Cost, ConsDetails.Sale AS Price" & _
                   " FROM   ConsDetails LEFT OUTER JOIN Sizes ON ConsDetails.Siz = Sizes.SzNo" & _
                   " LEFT OUTER JOIN Colors ON ConsDetails.Col = Colors.ColNo" & _
                   " WHERE  ProdNumber = @ProdNumber" & _
                   "  AND  ConsNo = @ConsNo" & _
                   " AND  ConsYear = @ConsYear"
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                ' SelectedCells(0) and (1) are passed as ConsNo and ConsYear, the hidden first two
                ' columns of grdMovCons, so FillGrdConsignment must have bound that grid first.
                .SelectCommand.Parameters.AddWithValue("@ConsNo", grdMovCons.SelectedCells(0).Value)
                .SelectCommand.Parameters.AddWithValue("@ConsYear", grdMovCons.SelectedCells(1).Value)
                .Fill(DT)
            End With

            Dim Stl As New DataGridViewCellStyle
            With grdMovConsD
                .DataSource = DT
                ' Layout is only applied when rows came back; an empty result leaves the grid
                ' bound to the empty table with its default columns.
                If DT.Rows.Count Then
                    .Columns(0).Width = 100
                    ' The character at index 2 of pCurrentConfig switches the Expiry column and
                    ' the one at index 13 the Size\Color column; each is compared with the number
                    ' 1, so the string must be at least 14 characters long.
                    If pCurrentConfig.Substring(2, 1) = 1 Then
                        .Columns(1).Width = 100
                        .Columns(1).DefaultCellStyle.Format = "MM/yyyy"
                        .Columns(1).Visible = True
                    Else
                        .Columns(1).Visible = False
                    End If
                    If pCurrentConfig.Substring(13, 1) = 1 Then
                        .Columns(2).Width = 100
                        .Columns(2).Visible = True
                    Else
                        .Columns(2).Visible = False
                    End If
                    .Columns(3).Width = 80
                    Stl.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = Stl
                End If
            End With
        Else
            'Empty grdMovConsD
            DT.Clear()
            ' Clearing DataSource detaches the detail grid from the table an earlier call bound,
            ' so no lines of a previously selected consignment stay visible.
            grdMovConsD.DataSource = Nothing
            grdMovConsD.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Lists the other warehouses in the local warehouse's region that hold a nonzero quantity of
    ''' the product, for a branch or sub-store location only. The local warehouse number is read
    ''' from the first row of pDTConfig, which therefore needs at least one row. Its Region is
    ''' looked up on objConn, while the stock query runs on objConn2.
    ''' </summary>
    Private Sub FillGrdWare()

        Dim DT As DataTable
        Dim DA As SqlDataAdapter

        Dim RgnNotEmpty As Boolean

        'Get local warehouse region
        DA = New SqlDataAdapter("SELECT WareNo, Region FROM Warehouse WHERE WareNo = @WareNo", objConn)
        DA.SelectCommand.Parameters.AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
        DT = New DataTable
        DA.Fill(DT)

        RgnNotEmpty = True

        ' For any other location type the method ends without touching grdMovWare, which keeps
        ' what it showed before.
        If pLocType = xLocType.xBranch_SubStore Then

            'Keep display only if products of the current warehouse region
            '---------------------------------------------------------------
            If RgnNotEmpty Then
                ' If the local warehouse number has no row in Warehouse, no stock query runs and
                ' the grid is left as it was.
                If DT.Rows.Count Then

                    Dim DAItems As New SqlDataAdapter
                    Dim DTItems As New DataTable
                    Dim Stl As New DataGridViewCellStyle
                    With DAItems
                        .SelectCommand = New SqlCommand
                        .SelectCommand.Connection = objConn2
                        ' Quantities are summed per item and warehouse, with NULL counted as 0 by
                        ' COALESCE. HAVING keeps groups with a nonzero total that belong to the
                        ' product, share the local Region and are not the local warehouse. For
                        ' example, rows of 5 and -5 in one warehouse sum to 0, so that warehouse
                        ' is left out. These filters can sit in HAVING because IteNo, Region and
                        ' WareNo are all GROUP BY columns.
                        .SelectCommand.CommandText = _
                       "SELECT   IteNo, IteWare, SUM(COALESCE(IteQty,0)) AS Qty, WareName AS Warehouse, Address" & _
                       " FROM     Items INNER JOIN Warehouse ON Items.IteWare = Warehouse.WareNo" & _
                       " GROUP BY IteNo, IteWare, WareNo, WareName, Region, Address" & _
                       " HAVING   SUM(COALESCE(IteQty,0)) <> 0 AND" & _
                       "      Items.IteNo = @IteNo " & _
                       "AND      Region = @Region " & _
                       "AND      WareNo <> @WareNo " & _
                       "ORDER BY WareName "
                        .SelectCommand.Parameters.AddWithValue("@IteNo", txtProdNumber.Text)
                        .SelectCommand.Parameters.AddWithValue("@Region", DT.Rows(0).Item("Region"))
                        .SelectCommand.Parameters.AddWithValue("@WareNo", DT.Rows(0).Item("WareNo"))
                        .Fill(DTItems)
                    End With
                    With grdMovWare
                        .DataSource = DTItems
                        ' IteNo and IteWare stay hidden at indexes 0 and 1, where FillGrdWareD
                        ' reads them as its key.
                        .Columns(0).Visible = False
                        .Columns(1).Visible = False
                        .Columns(2).Width = 75
                        .Columns(3).Width = 100
                        .Columns(4).Width = 300
                        Stl.BackColor = Color.LightCyan
                        .AlternatingRowsDefaultCellStyle = Stl
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the individual Items rows behind the warehouse selected in grdMovWare. Unlike the
    ''' summed master, each nonzero row is listed with its own expiry and size/colour, read on
    ''' objConn2 like the master.
    ''' </summary>
    Private Sub FillGrdWareD()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        'Number of rows in grdMovWare is not zero
        If grdMovWare.RowCount Then

            With DA
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn2
                .SelectCommand.CommandText = _
                   "SELECT   Items.IteQty AS Qty, Items.IteExpdate AS Expiry, Sizes.SzName +'\'+ Colors.ColName AS 'Size\Color'" & _
                   " FROM     Items LEFT OUTER JOIN" & _
                   "          Colors ON Items.IteCol = Colors.ColNo LEFT OUTER JOIN" & _
                   "          Sizes  ON Items.IteSiz = Sizes.SzNo" & _
                   " WHERE    Items.IteQty <> 0 AND" & _
                   "      IteNo   = @IteNo " & _
                   "AND      IteWare = @IteWare"
                ' The product number here comes from the selected grdMovWare row rather than from
                ' txtProdNumber, so both agree only while the master was filled for the current
                ' product.
                .SelectCommand.Parameters.AddWithValue("@IteNo", grdMovWare.SelectedCells(0).Value)
                .SelectCommand.Parameters.AddWithValue("@IteWare", grdMovWare.SelectedCells(1).Value)
                .Fill(DT)
            End With

            Dim Stl As New DataGridViewCellStyle
            With grdMovWareD
                .DataSource = DT
                If DT.Rows.Count Then
                    .Columns(0).Width = 100
                    ' Same pCurrentConfig switches as the consignment details: index 2 for Expiry,
                    ' index 13 for Size\Color.
                    If pCurrentConfig.Substring(2, 1) = 1 Then
                        .Columns(1).Width = 100
                        .Columns(1).DefaultCellStyle.Format = "MM/yyyy"
                        .Columns(1).Visible = True
                    Else
                        .Columns(1).Visible = False
                    End If
                    If pCurrentConfig.Substring(13, 1) = 1 Then
                        .Columns(2).Width = 100
                        .Columns(2).Visible = True
                    Else
                        .Columns(2).Visible = False
                    End If
                    Stl.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = Stl
                End If
            End With
        Else
            'Empty grdMovWareD
            DT.Clear()
            grdMovWareD.DataSource = Nothing
            grdMovWareD.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Lists production records whose FormulaNo is this product, ordered by year and then number.
    ''' Stock is an INNER join, so only records whose FormulaNo exists in Stock appear; currency is
    ''' a LEFT join and may be empty. On a SqlException the message is shown and the method returns
    ''' before binding, so grdMovProd keeps its previous contents.
    ''' </summary>
    Private Sub FillGrdProductions()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        'Fill grdMovProd
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT a.InvNo, a.InvYear, LTRIM(STR(a.InvNo)) +'/'+ LTRIM(STR(a.InvYear)) AS 'Number', a.InvDate AS 'Date', b.ProdName AS 'Name', a.Quantity AS Qty, a.Cost, a.Sale, d.CurrSymb AS Currency" & _
                      " FROM ProdTitle a INNER JOIN Stock b" & _
                      " ON a.FormulaNo = b.ProdNumber LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo" & _
                      " LEFT OUTER JOIN Currencys d ON a.CurrNo = d.CurrNo" & _
                      " WHERE b.ProdNumber = @Code ORDER BY  a.InvYear, a.InvNo "
            .SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        Dim Stl As New DataGridViewCellStyle
        With grdMovProd
            .DataSource = DT
            ' Columns are addressed by their SQL aliases, so renaming an alias in the query must
            ' be matched here. InvNo and InvYear stay hidden because FillGrdProductionsD reads
            ' them from the selection.
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            With .Columns("Number")
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Name").Width = 80
            With .Columns("Date")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
            End With
            With .Columns("Qty")
                ' n0 shows quantities as whole numbers with group separators; Cost and Sale use n
                ' with the culture's default decimal places.
                .DefaultCellStyle.Format = "n0"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Cost")
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 60
            End With
            With .Columns("Sale")
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 60
            End With
            Stl.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Stl
        End With
    End Sub

    ''' <summary>
    ''' Lists every detail line of the production selected in grdMovProd, filtered only by InvNo and
    ''' InvYear, so it includes all products of that production, not only the one in txtProdNumber.
    ''' The currency shown is each line's CostCurr.
    ''' </summary>
    Private Sub FillGrdProductionsD()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        'Fill grdMovProdD
        If grdMovProd.RowCount Then
            With DA
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT b.ProdName AS 'Name', a.Quantity AS Qty, c.VolName AS Volume, a.ExpDate AS Expiry, a.Cost, a.Sale, d.CurrSymb AS Curr" & _
                          " FROM   ProdDetails a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber" & _
                          "        LEFT OUTER JOIN WeightVol c ON a.VolNo = c.VolNo" & _
                          "        LEFT OUTER JOIN Currencys d ON a.CostCurr = d.CurrNo" & _
                          " WHERE  a.InvNo = @InvNo AND a.InvYear = @InvYear "
                .SelectCommand.Parameters.AddWithValue("@InvNo", grdMovProd.SelectedCells(0).Value)
                .SelectCommand.Parameters.AddWithValue("@InvYear", grdMovProd.SelectedCells(1).Value)
                Try
                    .Fill(DT)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End With

            Dim Stl As New DataGridViewCellStyle
            With grdMovProdD
                .DataSource = DT
                .Columns("Name").Width = 90
                With .Columns("Expiry")
                    ' Unlike the other detail grids, this layout is applied without checking
                    ' whether any rows came back.
                    If pCurrentConfig.Substring(2, 1) = 1 Then
                        .Width = 60
                        .DefaultCellStyle.Format = "MM/yyyy"
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End With
                With .Columns("Qty")
                    .DefaultCellStyle.Format = "n0"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("Volume").Width = 50
                With .Columns("Cost")
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 70
                End With
                With .Columns("Sale")
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("Curr").Width = 60
                Stl.BackColor = Color.LightCyan
                .AlternatingRowsDefaultCellStyle = Stl
            End With
        Else
            'Empty grdMovProdD
            DT.Clear()
            grdMovProdD.DataSource = Nothing
            grdMovProdD.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Lists the inventory records that include the product, newest first. The CTE VSumDetails
    ''' totals every InvDetails line of each InvNo/InvYear as Sale times (VAT/100 + 1), converted to
    ''' decimal(18,2), so Total covers the whole record, not just this product. The INNER join to
    ''' InvDetails e filters on the product and repeats a title once per matching line, which
    ''' DISTINCT removes.
    ''' </summary>
    Private Sub FillGrdInventory()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "WITH VSumDetails AS " & _
                      " (SELECT InvNo, InvYear, CONVERT(decimal(18,2), SUM(Sale*((VAT)/100+1))) AS Total" & _
                      "   FROM InvDetails" & _
                      "   GROUP BY InvNo, InvYear) " & _
                      " SELECT DISTINCT a.InvNo, a.InvYear, a.InvRef AS 'Inventory Nbr', a.InvDate As Date, c.InvName As Inventory, b.Total, d.CurrSymb AS Curr" & _
                      " FROM InvTitle a LEFT OUTER JOIN VSumDetails b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear" & _
                      "                 LEFT OUTER JOIN Inventory   c ON a.InventoryNo = c.InvNo" & _
                      "                 LEFT OUTER JOIN Currencys   d ON a.InvCurrency = d.CurrNo" & _
                      "                 INNER JOIN InvDetails e ON a.InvNo = e.InvNo AND a.InvYear = e.InvYear" & _
                      " WHERE    e.ProdNumber = @ProdNumber " & _
                      "ORDER BY a.InvDate DESC "
            .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        Dim Stl As New DataGridViewCellStyle
        With grdMovInv
            .DataSource = DT
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Inventory").Width = 100
            .Columns("Inventory Nbr").Width = 100
            With .Columns("Date")
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
            End With
            With .Columns("Total")
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            Stl.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Stl
        End With
    End Sub

    Private Sub FillGrdInventoryD()

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        If grdMovInv.RowCount Then
            ' The selected row's first two cells are converted to Integer, so they must hold the
            ' numeric InvNo and InvYear from grdMovInv's hidden columns.
            Dim InvNo As Integer = grdMovInv.SelectedCells(0).Value
            Dim InvYear As Integer = grdMovInv.SelectedCells(1).Value
            With DA
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Cost is reduced by the line's Discount percentage: Cost 80 with Discount 25
                ' gives 80*(100-25)/100 = 60. The currency comes from the title through an INNER
                ' join, so a line whose title currency has no match is not returned.
                .SelectCommand.CommandText = "SELECT Quantity AS Qty, VolName AS Volume, ExpDate As Expiry, d.SzName+'\'+e.ColName AS 'Size\Color', " & _
                          "       (Cost*(100-a.Discount)/100) AS Cost, a.Sale AS Price, c.CurrSymb AS Curr" & _
                          " FROM   InvDetails a INNER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear" & _
                          "        INNER JOIN Currencys c ON b.InvCurrency = c.CurrNo" & _
                          "        LEFT OUTER JOIN Sizes d  ON a.Siz = d.SzNo" & _
                          "        LEFT OUTER JOIN Colors e ON a.Col = e.ColNo" & _
                          "        LEFT OUTER JOIN WeightVol f ON a.VolNo = f.VolNo" & _
                          " WHERE  a.ProdNumber = @ProdNumber AND a.InvNo = @InvNo AND a.InvYear = @InvYear "
                With .SelectCommand.Parameters
                    .AddWithValue("@ProdNumber", txtProdNumber.Text)
                    .AddWithValue("@InvNo", InvNo)
                    .AddWithValue("@InvYear", InvYear)
                End With

                ' On a SqlException the message is shown and execution goes on with the empty
                ' table, so the row check below skips the layout.
                Try
                    .Fill(DT)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With

            Dim Stl As New DataGridViewCellStyle
            With grdMovInvD
                .DataSource = DT
                If DT.Rows.Count Then
                    .Columns("Qty").Width = 100
                    ' Volume is hidden first and shown only when the character at index 44 of
                    ' pCurrentConfig is 1, which needs that string to be at least 45 characters
                    ' long.
                    .Columns("Volume").Visible = False
                    If pCurrentConfig.Substring(44, 1) = 1 Then
                        .Columns("Volume").Visible = True
                        .Columns("Volume").Width = 60
                    End If
                    If pCurrentConfig.Substring(2, 1) = 1 Then
                        .Columns("Expiry").Width = 100
                        .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
                        .Columns("Expiry").Visible = True
                    Else
                        .Columns("Expiry").Visible = False
                    End If
                    If pCurrentConfig.Substring(13, 1) = 1 Then
                        .Columns("Size\Color").Width = 100
                        .Columns("Size\Color").Visible = True
                    Else
                        .Columns("Size\Color").Visible = False
                    End If
                    With .Columns("Cost")
                        ' Cost is shown only when the character at index 7 of pCurrentSecurity is
                        ' 1; otherwise it stays in the table but hidden.
                        If pCurrentSecurity.Substring(7, 1) = 1 Then
                            .Width = 75
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .DefaultCellStyle.Format = "n2"
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Price")
                        ' Price is hidden whenever pBelbeNor is True; its width and format are set
                        ' either way.
                        If pBelbeNor Then
                            .Visible = False
                        End If
                        .Width = 75
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    Stl.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = Stl
                End If
            End With
        Else
            'Empty grdMovInvD
            DT.Clear()
            grdMovInvD.DataSource = Nothing
            grdMovInvD.Refresh()
        End If
    End Sub

#End Region

#Region "Fill Barcode grid"
    Private Sub FillGrdBarcode()

        DTBarc.Clear()
        With DABarc
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "Select Barcode FROM Barcode WHERE ProdNumber = @ProdNumber "
            .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            Try
                .Fill(DTBarc)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        grdBarcode.DataSource = DTBarc
    End Sub
#End Region

#Region "Fill Offers grid"

    ''' <summary>
    ''' Loads the product's quantity/offer pairs into the form-level DTOffers through DAOffer, using
    ''' the same clearing and new-command pattern as the barcode grid. It then appends a button
    ''' column named grdBtnOfferDel with the text x through AlvetraClass.AddBtnColumns.
    ''' </summary>
    Private Sub FillGrdOffers()

        DTOffers.Clear()
        With DAOffer
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT Qty, Offer FROM   Offers WHERE  ProdNumber = @Code"
            .SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)
            ' A SqlException here is shown as a message, like the other grids, and the layout is
            ' skipped.
            Try
                .Fill(DTOffers)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
            grdOffers.DataSource = DTOffers
        End With

        Dim Stl As New DataGridViewCellStyle
        With grdOffers
            .DataSource = DTOffers

            'If the column already exists, destroy it and create it again at the last position.
            If Not grdOffers.Columns.Contains("grdBtnOfferDel") Then
                AlvetraClass.AddBtnColumns(grdOffers, 2, "grdBtnOfferDel", "", "x", 20)
            Else
                grdOffers.Columns.Remove("grdBtnOfferDel")
                AlvetraClass.AddBtnColumns(grdOffers, 2, "grdBtnOfferDel", "", "x", 20)
            End If

            ' Columns 0 and 1 are Qty and Offer, as in the SELECT; their NullValue is set to
            ' False, which is what a cell displays when its value is null.
            .Columns(0).Width = 60
            .Columns(0).DefaultCellStyle.NullValue = False
            .Columns(1).Width = 60
            .Columns(1).DefaultCellStyle.NullValue = False
            Stl.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Stl
        End With
    End Sub
#End Region


End Class
