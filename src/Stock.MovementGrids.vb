' Loads the movement history of one product, identified by the text in txtProdNumber, into pairs
' of grids on the Stock form. For each document kind (purchase, return, destruction, transfer), a
' header grid lists every document that has a line for the product, and a detail grid shows that
' product's lines in the document selected in the header grid. Each method builds a parameterised
' query on the shared objConn connection, fills a new DataTable through a SqlDataAdapter, binds
' it, and then sets widths, formats and visibility. A header grid must be filled before its detail
' grid, because the detail query reads the document number and year from the header grid's first
' two selected cells; the sales detail reads grdMovSales the same way. Column visibility follows
' single-digit flags in pCurrentConfig and pCurrentSecurity and the pBelbeNor switch.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the product's lines on the bill selected in grdMovSales. A new adapter and table are
    ''' made on each call, so the detail grid is rebound rather than added to.
    ''' </summary>
    Private Sub FillGrdSalesD()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        ' With no rows in the sales grid there is no selection to read, and SelectedCells.Item(0)
        ' would throw. The else branch unbinds the detail grid instead, so lines from the previous
        ' product do not remain.
        If grdMovSales.RowCount <> 0 Then
            With dADP
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Size and color names come through LEFT OUTER JOINs, so a line keeps its row even
                ' without them. Joined with a backslash, size M and color Red give M\Red, but a
                ' missing name makes the whole value NULL under SQL Server's default concatenation
                ' rule. The alias contains a backslash, and the code below looks it up by that
                ' exact text.
                .SelectCommand.CommandText = "SELECT Quantity AS Qty, ExpDate As Expiry, " & _
                "Sizes.SzName+'\'+Colors.ColName AS 'Size\Color', " & _
                "Treatment, Sale AS Price FROM   BillDetails LEFT OUTER JOIN " & _
                "Sizes ON BillDetails.Siz = Sizes.SzNo        LEFT OUTER JOIN " & _
                "Colors ON BillDetails.Col = Colors.ColNo WHERE  ProdNumber = " & _
                "@ProdNumber  AND  BillNo = @BillNo AND  BillYear = @BillYear"
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                ' The first two selected cells are taken as bill number and year, which relies on
                ' the selection holding them in that order. SqlClient treats a parameter whose
                ' value is Nothing as not supplied, so If() sends DBNull.Value instead. A NULL
                ' compared with = matches no row, so the result is an empty table.
                .SelectCommand.Parameters.AddWithValue("@BillNo", If(grdMovSales.SelectedCells.Item(0).Value, DBNull.Value))
                .SelectCommand.Parameters.AddWithValue("@BillYear", If(grdMovSales.SelectedCells.Item(1).Value, DBNull.Value))
                ' Fill opens objConn if it is closed and closes it again afterwards; an already
                ' open connection is left open.
                .Fill(dt)
            End With

            'Sales datagrid formatting
            Dim gridStyle1 As New DataGridViewCellStyle
            With grdMovSaleD
                .DataSource = dt
                ' Columns are laid out only when rows came back. An empty result stays bound with
                ' its schema-generated columns at default sizes.
                If dt.Rows.Count <> 0 Then
                    .Columns("Qty").Width = 60
                    With .Columns("Expiry")
                        ' pCurrentConfig holds one digit per option, and the character at index 2
                        ' switches the expiry column. The string must have a digit at that
                        ' position, or Substring or CDbl throws. The MM/yyyy format shows only the
                        ' month and year of the expiry.
                        If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                            .Width = 100
                            .DefaultCellStyle.Format = "MM/yyyy"
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Size\Color")
                        ' Index 13 of pCurrentConfig governs the combined size and color column in
                        ' every detail grid here that has one.
                        If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                            .Width = 100
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Treatment")
                        ' When pBelbeNor is set, Treatment is hidden and Price is labelled Cost.
                        ' Otherwise Treatment is shown as Note.
                        If pBelbeNor Then
                            .Visible = False
                        Else
                            .HeaderText = "Note"
                        End If
                        .Width = 100
                    End With
                    With .Columns("Price")
                        If pBelbeNor Then .HeaderText = "Cost"
                        .Width = 75
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    gridStyle1.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = gridStyle1
                End If
            End With

        Else
            dt.Clear()
            With grdMovSaleD
                .DataSource = Nothing
                .Refresh()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lists each purchase document containing the product, newest first. The join to ComDetails
    ''' yields one row per matching line, so DISTINCT is needed; without it, a document with three
    ''' lines for the product would appear three times. The INNER JOINs drop documents whose
    ''' supplier or currency has no matching row.
    ''' </summary>
    Private Sub FillGrdPurchase()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        With dADP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT  DISTINCT ComTitle.ComNo, ComTitle.ComYear, " & _
                "Suppliers.SupName AS Supplier, ComTitle.ComRef AS Reference, " & _
                "ComTitle.ComDate AS Date, ComTitle.ComTotalTtc AS Total, " & _
                "Currencys.CurrSymb AS Currency FROM    ComTitle INNER JOIN " & _
                "ComDetails ON ComTitle.ComNo = ComDetails.ComNo AND " & _
                "ComTitle.ComYear = ComDetails.ComYear                  INNER JOIN " & _
                "Suppliers ON ComTitle.supNo = Suppliers.supNo                  INNER JOIN " & _
                "Currencys ON ComTitle.ComCurrency = Currencys.CurrNo WHERE    " & _
                "ComDetails.ProdNumber = @ProdNumber ORDER BY ComTitle.ComDate " & _
                "DESC "
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            End With
            Try
                ' On a SQL error the message is shown and the grid's layout is skipped, since the
                ' table has none of its columns.
                .Fill(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        'Purchase datagrid formatting
        Dim gridStyle1 As New DataGridViewCellStyle
        With grdMovPurchase
            .DataSource = Nothing
            .DataSource = dt
            ' ComNo and ComYear stay in the grid as hidden columns 0 and 1 because
            ' FillGrdPurchaseD reads them from the first two selected cells.
            .Columns("ComNo").Visible = False
            .Columns("ComYear").Visible = False
            .Columns("Supplier").Width = 100
            .Columns("Reference").Width = 100
            .Columns("Date").Width = 80
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
            ' Total uses the culture's standard number format with its default number of decimal
            ' places.
            .Columns("Total").DefaultCellStyle.Format = "n"
            .Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            gridStyle1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = gridStyle1
        End With

    End Sub

    ''' <summary>
    ''' Shows the product's lines on the purchase document selected in grdMovPurchase.
    ''' </summary>
    Private Sub FillGrdPurchaseD()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        ' A selection exists to read only when the purchase list has rows; otherwise the detail
        ' grid is unbound.
        If grdMovPurchase.RowCount <> 0 Then
            ' The number and year are converted to Integer on assignment. A Nothing value becomes
            ' 0 under VB conversion rules, while a non-numeric value throws here before any query
            ' runs.
            Dim id1 As Integer = grdMovPurchase.SelectedCells.Item(0).Value
            Dim id2 As Integer = grdMovPurchase.SelectedCells.Item(1).Value
            With dADP
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Cost is net of the line's discount percentage: a cost of 50 with a discount
                    ' of 10 gives 50*(100-10)/100 = 45. Currencys is joined twice, under aliases b
                    ' and c, so cost and sale each show their own currency symbol.
                    .CommandText = "SELECT a.Quantity AS Qty, f.VolName AS Volume, a.ExpDate As Expiry, " & _
                    "d.SzName+'\'+e.ColName AS 'Size\Color', a.ProdNote, " & _
                    "       (a.Cost*(100-a.Discount)/100) AS Cost, b.CurrSymb AS 'Curr.', " & _
                    "a.Sale AS Price, c.CurrSymb AS Curr FROM   ComDetails a LEFT OUTER JOIN " & _
                    "Currencys b ON a.CostCurr = b.CurrNo                     LEFT OUTER JOIN " & _
                    "Currencys c ON a.SaleCurr = c.CurrNo                     LEFT OUTER JOIN " & _
                    "Sizes d ON a.Siz = d.SzNo                     LEFT OUTER JOIN " & _
                    "Colors e ON a.Col = e.ColNo                     LEFT OUTER JOIN " & _
                    "WeightVol f ON a.VolNo = f.VolNo WHERE  ProdNumber = @ProdNumber AND " & _
                    "ComNo = @ComNo AND ComYear = @ComYear "
                    .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                    .Parameters.AddWithValue("@ComNo", id1)
                    .Parameters.AddWithValue("@ComYear", id2)
                End With
                ' Unlike FillGrdPurchase, this method does not exit on a SQL error. The table then
                ' has no columns and no rows, so the grid shows empty and the row check below
                ' skips the layout.
                Try
                    .Fill(dt)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With

            'Purchase datagrid formatting
            Dim gridStyle1 As DataGridViewCellStyle
            With grdMovPurchaseD
                .DataSource = dt
                ' As in the sales detail, layout is applied only when the selected document has
                ' lines for this product.
                If dt.Rows.Count <> 0 Then
                    .Columns("Qty").Width = 60
                    .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    With .Columns("Volume")
                        .Visible = False
                        ' Volume is hidden first and shown only when index 44 of pCurrentConfig is
                        ' 1, so the string must reach that position here.
                        If CDbl(pCurrentConfig.Substring(44, 1)) = 1 Then
                            .Visible = True
                            .Width = 60
                        End If
                    End With
                    With .Columns("Expiry")
                        If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                            .Width = 100
                            .DefaultCellStyle.Format = "MM/yyyy"
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Size\Color")
                        If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                            .Width = 100
                            .Visible = True
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("ProdNote")
                        ' With pBelbeNor set, ProdNote is headed Batch No. Otherwise it is headed
                        ' Note.
                        If pBelbeNor Then
                            .HeaderText = "Batch No"
                        Else
                            .HeaderText = "Note"
                        End If
                        .Width = 100
                    End With
                    With .Columns("Cost")
                        ' Index 7 of pCurrentSecurity controls whether the net cost is shown. With
                        ' any other digit the column is hidden, but its values stay in the bound
                        ' table.
                        If CDbl(pCurrentSecurity.Substring(7, 1)) = 1 Then
                            .Width = 75
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .DefaultCellStyle.Format = "n2"
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Price")
                        .Width = 75
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    ' The two currency columns differ only by a trailing dot: Curr. belongs to
                    ' Cost and Curr belongs to Price.
                    .Columns("Curr.").Width = 50
                    .Columns("Curr").Width = 50
                    ' pBelbeNor hides the sale price and its currency, leaving only the cost
                    ' columns.
                    If pBelbeNor Then
                        .Columns("Price").Visible = False
                        .Columns("Curr").Visible = False
                    End If
                    gridStyle1 = New DataGridViewCellStyle
                    gridStyle1.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = gridStyle1
                End If
            End With

        Else
            dt.Clear()
            With grdMovPurchaseD
                .DataSource = Nothing
                .Refresh()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lists each return document containing the product, newest first, and DISTINCT collapses
    ''' several matching lines of one return into a single row. A SqlException from Fill is not
    ''' caught here and passes to the caller.
    ''' </summary>
    Private Sub FillGrdReturn()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        With dADP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT  DISTINCT RetTitle.RetNo, RetTitle.RetYear, " & _
                "Suppliers.SupName AS Supplier, RetTitle.RetRef AS Reference, " & _
                "RetTitle.RetDate AS Date, RetTitle.RetTotalTtc AS Total, " & _
                "Currencys.CurrSymb AS Currency FROM    RetTitle INNER JOIN " & _
                "RetDetails ON RetTitle.RetNo = RetDetails.RetNo AND " & _
                "RetTitle.RetYear = RetDetails.RetYear                  INNER JOIN " & _
                "Suppliers ON RetTitle.supNo = Suppliers.supNo                  INNER JOIN " & _
                "Currencys ON RetTitle.RetCurrency = Currencys.CurrNo WHERE    " & _
                "RetDetails.ProdNumber = @ProdNumber ORDER BY RetTitle.RetDate " & _
                "DESC "
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            End With
            .Fill(dt)
        End With

        'Return datagrid formatting
        Dim gridStyle1 As New DataGridViewCellStyle
        With grdMovReturn
            .DataSource = dt
            ' Columns are addressed by position, so they follow the SELECT order: 0 RetNo, 1
            ' RetYear, 2 Supplier, 3 Reference, 4 Date, 5 Total, 6 Currency. Reordering the query
            ' would move these settings onto other columns. RetNo and RetYear stay hidden for
            ' FillGrdReturnD to read.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 80
            .Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(5).DefaultCellStyle.Format = "n"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            gridStyle1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = gridStyle1
        End With

    End Sub

    ''' <summary>
    ''' Shows the product's lines on the return selected in grdMovReturn, in the same way as the
    ''' sales detail, with a Cost column added.
    ''' </summary>
    Private Sub FillGrdReturnD()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        ' With no returns listed there is no selection, so the detail grid is unbound instead.
        If grdMovReturn.RowCount <> 0 Then
            With dADP
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT Quantity AS Qty, ExpDate As Expiry, " & _
                "Sizes.SzName+'\'+Colors.ColName AS 'Size\Color', " & _
                "Treatment, Cost, RetDetails.Sale AS Price FROM   RetDetails LEFT OUTER JOIN " & _
                "Sizes ON RetDetails.Siz = Sizes.SzNo LEFT OUTER JOIN " & _
                "Colors ON RetDetails.Col = Colors.ColNo WHERE  ProdNumber = " & _
                "@ProdNumber  AND  RetNo = @RetNo AND  RetYear = @RetYear"
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                ' The first two selected cells give the return number and year, and DBNull is sent
                ' when a value is Nothing.
                .SelectCommand.Parameters.AddWithValue("@RetNo", If(grdMovReturn.SelectedCells.Item(0).Value, DBNull.Value))
                .SelectCommand.Parameters.AddWithValue("@RetYear", If(grdMovReturn.SelectedCells.Item(1).Value, DBNull.Value))
                .Fill(dt)
            End With

            'Return datagrid formatting
            Dim gridStyle1 As DataGridViewCellStyle
            With grdMovReturnD
                .DataSource = dt
                If dt.Rows.Count <> 0 Then
                    .Columns("Qty").Width = 100
                    If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                        .Columns("Expiry").Width = 100
                        .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
                        .Columns("Expiry").Visible = True
                    Else
                        .Columns("Expiry").Visible = False
                    End If
                    If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                        .Columns("Size\Color").Width = 100
                        .Columns("Size\Color").Visible = True
                    Else
                        .Columns("Size\Color").Visible = False
                    End If
                    ' Here pBelbeNor heads Treatment as Batch No instead of hiding it, as the
                    ' sales detail does.
                    With .Columns("Treatment")
                        If pBelbeNor Then
                            .HeaderText = "Batch No"
                        Else
                            .HeaderText = "Note"
                        End If
                        .Width = 100
                    End With
                    ' Cost visibility uses the same index 7 flag of pCurrentSecurity as the
                    ' purchase detail.
                    With .Columns("Cost")
                        If CDbl(pCurrentSecurity.Substring(7, 1)) = 1 Then
                            .Width = 75
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .DefaultCellStyle.Format = "n2"
                        Else
                            .Visible = False
                        End If
                    End With
                    With .Columns("Price")
                        .Width = 75
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    ' Price is hidden only after its width and format are set, so turning
                    ' pBelbeNor off shows it already laid out.
                    If pBelbeNor Then .Columns("Price").Visible = False
                    gridStyle1 = New DataGridViewCellStyle
                    gridStyle1.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = gridStyle1
                End If
            End With

        Else
            dt.Clear()
            With grdMovReturnD
                .DataSource = Nothing
                .Refresh()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lists each destruction document containing the product, newest first. Reference is built
    ''' from the number and year: STR right-aligns the number 12 in a ten-character field, LTRIM
    ''' strips the padding, and the result is 12 followed by a slash and the year.
    ''' </summary>
    Private Sub FillGrdDestruction()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        With dADP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DISTINCT DesTitle.DesNo, DesTitle.DesYear, LTRIM(STR(DesTitle.DesNo)) + '/' + LTRIM(STR(DesTitle.DesYear)) " & _
                "AS Reference, DesTitle.DesDate AS Date, " & _
                "       DesTitle.DesTotal AS Total, Currencys.CurrSymb AS Currency " & _
                "FROM   DesTitle INNER JOIN " & _
                "DesDetails ON DesTitle.DesNo = DesDetails.DesNo AND " & _
                "DesTitle.DesYear = DesDetails.DesYear                 INNER JOIN " & _
                "Currencys ON DesTitle.DesCurrency = Currencys.CurrNo " & _
                "WHERE  DesDetails.ProdNumber = @ProdNumber" & _
                " ORDER BY DesTitle.DesDate DESC "
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            End With
            .Fill(dt)
        End With

        'Destruction datagrid formatting
        Dim gridStyle1 As New DataGridViewCellStyle
        With grdMovDes
            .DataSource = Nothing
            .DataSource = dt
            ' By position the columns are 0 DesNo, 1 DesYear, 2 Reference, 3 Date, 4 Total, 5
            ' Currency. The 180 width and number format therefore fall on Total, and the date
            ' format falls on Date.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(4).Width = 180
            .Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(4).DefaultCellStyle.Format = "n"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            gridStyle1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = gridStyle1
        End With

    End Sub

    ''' <summary>
    ''' Shows the product's lines on the destruction selected in grdMovDes. Only quantity, expiry,
    ''' size and color, and cost are read, and neither pBelbeNor nor pCurrentSecurity is consulted.
    ''' </summary>
    Private Sub FillGrdDestructionD()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        ' An empty destruction list leaves nothing to select, so the detail grid is unbound.
        If grdMovDes.RowCount <> 0 Then
            With dADP
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT Quantity AS Qty, ExpDate As Expiry, " & _
                "Sizes.SzName+'\'+Colors.ColName AS 'Size\Color', " & _
                "Cost FROM   DesDetails LEFT OUTER JOIN " & _
                "Sizes ON DesDetails.Siz = Sizes.SzNo LEFT OUTER JOIN " & _
                "Colors ON DesDetails.Col = Colors.ColNo WHERE  ProdNumber = " & _
                "@ProdNumber  AND  DesNo = @DesNo AND  DesYear = @DesYear"
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                ' The destruction number and year come from the first two selected cells, with
                ' DBNull sent for a Nothing value.
                .SelectCommand.Parameters.AddWithValue("@DesNo", If(grdMovDes.SelectedCells.Item(0).Value, DBNull.Value))
                .SelectCommand.Parameters.AddWithValue("@DesYear", If(grdMovDes.SelectedCells.Item(1).Value, DBNull.Value))
                .Fill(dt)
            End With

            'Destruction datagrid formatting
            Dim gridStyle1 As New DataGridViewCellStyle
            With grdMovDesD
                .DataSource = dt
                If dt.Rows.Count <> 0 Then
                    ' Positions follow the SELECT: 0 Qty, 1 Expiry, 2 Size\Color, 3 Cost.
                    .Columns(0).Width = 100
                    If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                        .Columns(1).Width = 100
                        .Columns(1).DefaultCellStyle.Format = "MM/yyyy"
                        .Columns(1).Visible = True
                    Else
                        .Columns(1).Visible = False
                    End If
                    If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                        .Columns(2).Width = 100
                        .Columns(2).Visible = True
                    Else
                        .Columns(2).Visible = False
                    End If
                    .Columns(3).Width = 80
                    gridStyle1.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = gridStyle1
                End If
            End With

        Else
            dt.Clear()
            With grdMovDesD
                .DataSource = Nothing
                .Refresh()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lists each transfer containing the product, newest first. Warehouse is joined twice, the
    ''' second time under the alias Warehouse_2, so the source and destination names land in the
    ''' From and To columns.
    ''' </summary>
    Private Sub FillGrdTransfer()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        With dADP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DISTINCT TrsTitle.TrsNo, TrsTitle.TrsYear, LTRIM(STR(TrsTitle.TrsNo)) + '/' + LTRIM(STR(TrsTitle.TrsYear)) " & _
                "AS Reference, " & _
                "       Warehouse.WareName AS 'From', Warehouse_2.WareName AS 'To', " & _
                "       TrsTitle.TrsDate AS Date, TrsTitle.TrsTotal AS Total, Currencys.CurrSymb AS Currency " & _
                "FROM   TrsTitle INNER JOIN " & _
                "TrsDetails ON TrsTitle.TrsNo = TrsDetails.TrsNo AND " & _
                "TrsTitle.TrsYear = TrsDetails.TrsYear                 INNER JOIN " & _
                "Warehouse ON TrsTitle.WareNo1 = Warehouse.WareNo                 INNER JOIN " & _
                "Warehouse AS Warehouse_2 ON TrsTitle.WareNo2 = Warehouse_2.WareNo                 INNER JOIN " & _
                "Currencys ON TrsTitle.TrsCurrency = Currencys.CurrNo " & _
                "WHERE  TrsDetails.ProdNumber = @ProdNumber" & _
                " ORDER BY TrsTitle.TrsDate DESC "
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            End With
            .Fill(dt)
        End With

        'Transfer datagrid formatting
        Dim gridStyle1 As New DataGridViewCellStyle
        With grdMovTransfer
            .DataSource = dt
            ' By position the columns are 0 TrsNo, 1 TrsYear, 2 Reference, 3 From, 4 To, 5 Date, 6
            ' Total, 7 Currency. The first two stay hidden for FillGrdTransferD to read.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 75
            .Columns(3).Width = 80
            .Columns(4).Width = 80
            .Columns(5).Width = 75
            .Columns(5).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(6).DefaultCellStyle.Format = "n"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            gridStyle1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = gridStyle1
        End With

    End Sub

    ''' <summary>
    ''' Shows the product's lines on the transfer selected in grdMovTransfer.
    ''' </summary>
    Private Sub FillGrdTransferD()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        If grdMovTransfer.RowCount <> 0 Then
            dt.Clear()
            With dADP
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT Quantity AS Qty, ExpDate As Expiry, " & _
                "Sizes.SzName+'\'+Colors.ColName AS 'Size\Color', " & _
                "ProdNote, Cost, TrsDetails.Sale AS Price FROM   TrsDetails LEFT OUTER JOIN " & _
                "Sizes ON TrsDetails.Siz = Sizes.SzNo LEFT OUTER JOIN " & _
                "Colors ON TrsDetails.Col = Colors.ColNo WHERE  ProdNumber = " & _
                "@ProdNumber  AND  TrsNo = @TrsNo AND  TrsYear = @TrsYear"
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                ' The transfer number and year come from the first two selected cells, with DBNull
                ' sent for a Nothing value, as in the other detail grids.
                .SelectCommand.Parameters.AddWithValue("@TrsNo", If(grdMovTransfer.SelectedCells.Item(0).Value, DBNull.Value))
                .SelectCommand.Parameters.AddWithValue("@TrsYear", If(grdMovTransfer.SelectedCells.Item(1).Value, DBNull.Value))
                .Fill(dt)
            End With

            'Transfer datagrid formatting
            Dim gridStyle1 As New DataGridViewCellStyle
            With grdMovTransferD
                .DataSource = dt
                If dt.Rows.Count <> 0 Then
                    .Columns("Qty").Width = 100
                    If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                        .Columns("Expiry").Width = 100
                        .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
                        .Columns("Expiry").Visible = True
                    Else
                        .Columns("Expiry").Visible = False
                    End If
                    If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                        .Columns("Size\Color").Width = 100
                        .Columns("Size\Color").Visible = True
                    Else
                        .Columns("Size\Color").Visible = False
                    End If
                    ' With pBelbeNor, ProdNote is headed Batch No; otherwise it is headed Note,
                    ' matching the purchase detail.
                    With .Columns("ProdNote")
                        If pBelbeNor Then
                            .HeaderText = "Batch No"
                        Else
                            .HeaderText = "Note"
                        End If
                        .Width = 100
                    End With
                    ' Cost gets only a width here; it is not checked against pCurrentSecurity and
                    ' gets no n2 format.
                    .Columns("Cost").Width = 80
                    ' pBelbeNor hides the sale price on transfer lines.
                    If pBelbeNor Then .Columns("Price").Visible = False
                    gridStyle1.BackColor = Color.LightCyan
                    .AlternatingRowsDefaultCellStyle = gridStyle1
                End If
            End With

        Else
            ' When no transfers are listed, the detail grid is unbound so it shows nothing instead
            ' of the previous product's lines.
            dt.Clear()
            With grdMovTransferD
                .DataSource = Nothing
                .Refresh()
            End With
        End If

    End Sub

End Class
