' Loads the ChangeQty form and fills its stock grid. On load, the form adds the MChangePrice item
' to MainMenu's status strip, picks transfer or stock-adjustment mode from two characters of
' pCurrentSecurity, fills the combo boxes, and hides filter controls according to characters of
' pCurrentConfig. FillGrdChangeQty builds SQL filter clauses from the checked filter boxes and
' queries Items rows whose product numbers are found in Stock. It binds the result to
' grdListStock, sizes the columns so Description takes the leftover width, and writes quantity and
' row totals. Each call replaces the shared DSChangeQtysPrices and DAChangeQtysPrices and resets
' blnTransfer.
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    Private Sub ChangeQty_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MChangePrice})
        MainMenu.MChangePrice.ForeColor = Color.Blue

        ' Characters 140 and 141 of pCurrentSecurity act as flags. When exactly one of them is 1,
        ' its mode is checked and the other radio button is disabled. Both 1 or both 0 leaves both
        ' buttons as they are. The string must be at least 142 characters long with numeric
        ' characters at these positions, or Substring or CDbl raises an exception.
        If CDbl(pCurrentSecurity.Substring(140, 1)) = 1 And CDbl(pCurrentSecurity.Substring(141, 1)) = 0 Then
            rbtnTransfer.Checked = True
            rbtnStockAdjustment.Enabled = False
        ElseIf CDbl(pCurrentSecurity.Substring(140, 1)) = 0 And CDbl(pCurrentSecurity.Substring(141, 1)) = 1 Then
            rbtnStockAdjustment.Checked = True
            rbtnTransfer.Enabled = False
        End If

        FillCboWare()
        FillCboOffers()
        FillCboCategory()

        ' Configuration character 2 alone decides whether the expiry-date picker is shown.
        If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
            dtpAddExpiryDate.Visible = True
        Else
            dtpAddExpiryDate.Visible = False
        End If

        ' Configuration character 1 controls cboWarehouse here, and the same flag also hides the
        ' warehouse filter controls further down.
        If CDbl(pCurrentConfig.Substring(1, 1)) = 1 Then
            cboWarehouse.Visible = True
        Else
            cboWarehouse.Visible = False
        End If

        ' Each of these combos must already hold at least one item, or setting SelectedIndex to 0
        ' raises an exception.
        cboAllowDisc.SelectedIndex = 0
        cboProductions.SelectedIndex = 0
        cboQty1.SelectedIndex = 0
        cboQty2.SelectedIndex = 0
        cboPrice1.SelectedIndex = 0
        cboPrice2.SelectedIndex = 0
        cboVat.SelectedIndex = 0

        'Checking the configurations

        If CDbl(pCurrentConfig.Substring(13, 1)) = 0 Then
            'Hide Size
            ckBxSize.Visible = False
            ' Configuration character 13 governs both the size and the colour filters together.
            ' These blocks only hide controls and never show them, so a flag of 1 leaves the
            ' designer's visibility unchanged.
            btnSize.Visible = False
            txtSize.Visible = False
            txtSizeNo.Visible = False
            'Hide Color
            ckBxColor.Visible = False
            btnColor.Visible = False
            txtColor.Visible = False
            txtColorNo.Visible = False
        End If
        If CDbl(pCurrentConfig.Substring(1, 1)) = 0 Then
            'Hide warehouse
            ckBxWarehouse.Visible = False
            btnWarehouse.Visible = False
            txtWarehouse.Visible = False
            txtWarehouseNo.Visible = False
            ckBxAllWarehouses.Visible = False
        End If
        If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
            'Hide Vat
            ckBxVAT.Visible = False
            cboVat.Visible = False
        End If
        ' Character 26 hides the zone filters and character 25 the bin filters.
        If CDbl(pCurrentConfig.Substring(26, 1)) = 0 Then
            'Hide Zone
            ckBxZone.Visible = False
            btnZone.Visible = False
            txtZone.Visible = False
            txtZoneNo.Visible = False
            ckBxAllZones.Visible = False
        End If
        If CDbl(pCurrentConfig.Substring(25, 1)) = 0 Then
            'Hide Bin
            ckBxBin.Visible = False
            btnBin.Visible = False
            txtBin.Visible = False
            txtBinNo.Visible = False
        End If

        'Sync the interface labels
        ckBxTyp.Text = pInterface.ItemType
        ' The filter checkbox captions are taken from pInterface, so each label matches the naming
        ' held there.
        ckBxSup.Text = pInterface.ItemSupplier
        ckBxCount.Text = pInterface.ItemCountry
        ckBxBrand.Text = pInterface.ItemBrand
        ckBxForm.Text = pInterface.ItemForm
        ckBxWtVol.Text = pInterface.ItemWeightVol
        ckBxGeneric.Text = pInterface.ItemGeneric
        ckBxFamily.Text = pInterface.ItemFamily

    End Sub
    ''' <summary>
    ''' Rebuilds the stock grid from the current filter settings and recomputes the totals shown
    ''' under it.
    ''' </summary>
    Private Sub FillGrdChangeQty()

        blnTransfer = False

        ' Starting with "1=1" lets every optional filter be appended the same way, as " AND ...",
        ' whether or not any earlier filter was added.
        Dim strWhere As String = "WHERE 1=1 "

        ' A Stock filter is added only when its checkbox is ticked and its name textbox is
        ' non-empty. The value compared is taken from the matching number textbox, not the name.
        If ckBxTyp.Checked = True Then
            If txtTyp.Text <> "" Then
                If txtTypNo IsNot Nothing Then
                    strWhere = strWhere & " AND ProdType = @ProdType "
                End If
            End If
        End If

        If ckBxSup.Checked = True Then
            If txtSup.Text <> "" Then
                If txtSupNo IsNot Nothing Then
                    strWhere = strWhere & " AND SupNo = @SupNo "
                End If
            End If
        End If

        If ckBxCount.Checked = True Then
            If txtCount.Text <> "" Then
                If txtCountNo IsNot Nothing Then
                    strWhere = strWhere & " AND CountryNo = @CountryNo "
                End If
            End If
        End If

        If ckBxBrand.Checked = True Then
            If txtBrand.Text <> "" Then
                If txtBrandNo IsNot Nothing Then
                    strWhere = strWhere & " AND BrandNo = @BrandNo "
                End If
            End If
        End If

        If ckBxForm.Checked = True Then
            If txtForm.Text <> "" Then
                If txtFormNo IsNot Nothing Then
                    strWhere = strWhere & " AND DosageNo = @DosageNo "
                End If
            End If
        End If

        If ckBxWtVol.Checked = True Then
            If txtWtVol.Text <> "" Then
                If txtWtVolNo.Text IsNot Nothing Then
                    strWhere = strWhere & " AND WtVolNo = @WtVolNo "
                End If
            End If
        End If

        If ckBxItem.Checked = True Then
            If txtItemName.Text <> "" Then
                If txtItemNo.Text IsNot Nothing Then
                    strWhere = strWhere & " AND ProdNumber = @ProdNumber "
                End If
            End If
        End If

        'Number of where for table Item 
        Dim strCon As String = ""

        ' Size, colour and warehouse are tested on their number textboxes and go into strCon,
        ' which filters Items rows rather than the Stock subquery.
        If ckBxSize.Checked = True Then
            If txtSizeNo.Text <> "" Then
                strCon = strCon & " AND IteSiz = @IteSiz "
            End If
        End If

        If ckBxColor.Checked = True Then
            If txtColorNo.Text <> "" Then
                strCon = strCon & " AND IteCol = @IteCol "
            End If
        End If

        If ckBxWarehouse.Checked = True Then
            If txtWarehouseNo.Text <> "" Then
                strCon = strCon & " AND IteWare = @IteWare "
            End If
        End If

        ' A fresh DataSet and adapter are created on each refresh, so no rows from an earlier
        ' query remain.
        DSChangeQtysPrices = New DataSet()
        DAChangeQtysPrices = New SqlDataAdapter

        ' The command builder derives insert, update and delete commands from the SELECT when
        ' Update is later called on DAChangeQtysPrices.
        Dim CBChangeQtyPrice As New SqlCommandBuilder(DAChangeQtysPrices)

        Dim QtyTot As Double

        With DAChangeQtysPrices

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                With .Parameters
                    ' All eleven parameters are added every time, even when their clause was not
                    ' appended; unused parameters do no harm in the query. @ProdName is always
                    ' used. An empty txtSearch gives "%%", which matches every non-null name, and
                    ' "asp" gives "%asp%".
                    .AddWithValue("@ProdNumber", txtItemNo.Text)
                    .AddWithValue("@ProdName", "%" & txtSearch.Text & "%")
                    .AddWithValue("@ProdType", txtTypNo.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@CountryNo", txtCountNo.Text)
                    .AddWithValue("@BrandNo", txtBrandNo.Text)
                    .AddWithValue("@DosageNo", txtFormNo.Text)
                    .AddWithValue("@WtVolNo", txtWtVolNo.Text)
                    .AddWithValue("@IteSiz", txtSizeNo.Text)
                    .AddWithValue("@IteCol", txtColorNo.Text)
                    .AddWithValue("@IteWare", txtWarehouseNo.Text)
                End With

                ' Size, colour and warehouse filters apply to Items rows after the Stock subquery. All other
                ' filters narrow which product numbers qualify through Stock. The ORDER BY can use
                ' the Description alias because SQL Server resolves select-list aliases there.
                .CommandText = "SELECT IteNo, dbo.fnGetStockProdName(IteNo) AS Description, IteQty, IteExpDate, Price, PriceNew, IteWare, IteCol, IteSiz, dbo.fnGetWarehouseName(IteWare) AS Warehouse, PriceId " & _
                   "FROM Items WHERE dbo.fnGetStockProdName(IteNo) LIKE @ProdName AND IteNo IN (SELECT ProdNumber FROM Stock " & strWhere & " ) " & strCon & " ORDER BY Description, IteNo, Warehouse, IteExpDate, PriceId "

            End With

            ' On a SQL error, the message is shown and the method returns before the grid is
            ' touched. The grid keeps its previous binding even though DSChangeQtysPrices is now
            ' empty.
            Try
                .Fill(DSChangeQtysPrices, "ChangeQtysPrices")
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
                Exit Sub
            End Try

        End With

        With grdListStock
            ' Clearing DataSource first makes the grid rebuild its columns from the new table.
            .DataSource = Nothing

            .DataSource = DSChangeQtysPrices.Tables("ChangeQtysPrices")

            .ReadOnly = True

            ' QualWidth starts at the grid width less 20, and each fixed-width visible column
            ' subtracts its width. With a 600-pixel grid: 580 − 40 (Id) − 50 (Code) − 75 (Qty) −
            ' 60 (Expiry) − 120 (Warehouse) leaves 235 for Description.
            Dim QualWidth As Integer = .Width - 20

            With .Columns("PriceId")
                .HeaderText = "Id"
                If .Visible = True Then
                    .Width = 40
                    QualWidth = QualWidth - 40
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("IteNo")
                .HeaderText = "Code"
                .ReadOnly = True
                If .Visible = True Then
                    .Width = 50
                    QualWidth = QualWidth - 50
                End If
            End With


            ' Qty and Expiry subtract their width without checking visibility.
            With .Columns("IteQty")
                .HeaderText = "Qty"
                .Width = 75
                QualWidth = QualWidth - 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("IteExpDate")
                .HeaderText = "Expiry"
                .Width = 60
                QualWidth = QualWidth - 60
                ' Only month and year of the expiry are displayed, e.g. 03/2025.
                .DefaultCellStyle.Format = "MM/yyyy"
            End With

            With .Columns("Price")
                .HeaderText = "Old Price"
                ' Visible is set to False just before the test, so the width branch does not run
                ' and Old Price takes nothing from QualWidth. The same applies to New Price,
                ' colour and size.
                .Visible = False
                If .Visible = True Then
                    .Width = 90
                    QualWidth = QualWidth - 90
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("PriceNew")
                .HeaderText = "New Price"
                .Visible = False
                If .Visible = True Then
                    .Width = 90
                    QualWidth = QualWidth - 90
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            ' The raw warehouse number is hidden; the Warehouse column shows the name returned by
            ' fnGetWarehouseName instead.
            With .Columns("IteWare")
                .HeaderText = "WareNo"
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("Warehouse")
                .ReadOnly = True
                If .Visible = True Then
                    .Width = 120
                    QualWidth = QualWidth - 120
                End If
            End With

            With .Columns("IteCol")
                .Visible = False
                If .Visible = True Then
                    .Width = 50
                    QualWidth = QualWidth - 50
                End If
            End With

            With .Columns("IteSiz")
                .Visible = False
                If .Visible = True Then
                    .Width = 50
                    QualWidth = QualWidth - 50
                End If
            End With

            ' Description is sized last so it receives whatever width the other columns left.
            With .Columns("Description")
                .ReadOnly = True
                .Width = QualWidth
            End With

        End With

        ' The total is summed from the grid cells rather than the DataSet. Value is an Object, so
        ' the addition is late-bound, and a DBNull quantity would raise an exception.
        QtyTot = 0

        Dim c As Integer

        For c = 0 To grdListStock.RowCount - 1
            QtyTot = QtyTot + grdListStock.Item("IteQty", c).Value
        Next

        ' The "n" format uses the current culture's separators with two decimals, so 12 rows show
        ' as "Total Items: 12.00".
        txtTotQty.Text = "Total Qty: " & CDec(QtyTot).ToString("n")
        txtTotItems.Text = "Total Items: " & CDec(grdListStock.RowCount).ToString("n")

    End Sub

End Class
