' Builds a filtered stock list for the ChangeQty form and shows it in grdListStock.
' FillListDetails reads each filter check box and its text box or combo, and appends SQL fragments
' to separate strings for extra VItems columns, grouping, joins and conditions. It then joins
' those strings into one CTE query, runs it on objConn through the shared adapter DA, and stores
' the result in the class fields DT and DV. Next it binds DV to the grid and sets column
' visibility and widths from characters of pCurrentConfig and from pBelbeNor. Last, it writes the
' row count and the summed Qty to two text boxes.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    Private Sub FillListDetails()
        blnTransfer = True
        Dim strHavingTypes As String = ""
        Dim strSelectTypes As String = ""
        Dim strLeftJoinTypes As String = ""
        Dim strWhere As String = ""
        Dim strGroup As String = ""
        Dim strOrderBy As String = ""
        Dim strGroup2 As String = ""
        Dim strLeftJoin2 = ""


        ' A filter applies only when its box is checked and its text box is not empty; the text
        ' itself reaches the query as a parameter.
        If ckBxTyp.Checked And txtTypNo.Text <> "" Then
            strWhere = strWhere & " AND ProdType = @ProdType "
        End If
        If ckBxSup.Checked And txtSupNo.Text <> "" Then
            strWhere = strWhere & " AND Stock.SupNo = @SupNo "
        End If
        If ckBxCount.Checked And txtCountNo.Text <> "" Then
            strWhere = strWhere & " AND CountryNo = @CountryNo "
        End If
        If ckBxBrand.Checked And txtBrandNo.Text <> "" Then
            strWhere = strWhere & " AND BrandNo = @BrandNo "
        End If
        If ckBxForm.Checked And txtFormNo.Text <> "" Then
            strWhere = strWhere & " AND DosageNo = @DosageNo "
        End If
        If ckBxWtVol.Checked And txtWtVolNo.Text <> "" Then
            strWhere = strWhere & " AND WtVolNo = @WtVolNo "
        End If
        If ckBxZone.Checked And txtZoneNo.Text <> "" Then
            strLeftJoinTypes += " LEFT OUTER JOIN ProdZone ON Stock.ProdNumber = ProdZone.ProdNumber "
            strWhere = strWhere & " AND ProdZone.ZoneNo = @ZoneNo "
        End If
        If ckBxBin.Checked And txtBinNo.Text <> "" Then
            ' When the zone filter is on, it has already added the ProdZone join. Joining ProdZone
            ' a second time under the same name would make the query fail.
            If ckBxZone.Checked And txtZoneNo.Text <> "" Then
                'already joined above
            Else
                strLeftJoinTypes += " LEFT OUTER JOIN ProdZone ON Stock.ProdNumber = ProdZone.ProdNumber "
            End If

            strWhere = strWhere & " AND ProdZone.BinNo = @BinNo "
        End If
        If ckBxItem.Checked And txtItemNo.Text <> "" Then
            strWhere = strWhere & " AND Stock.ProdNumber = @ProdNumber "
        End If
        ' Index 0 adds no condition, 1 keeps production items and 2 keeps the rest. A null
        ' Production counts as 0.
        If cboProductions.SelectedIndex = 1 Then
            strWhere += " AND COALESCE(Production,0) = 1 "
        ElseIf cboProductions.SelectedIndex = 2 Then
            strWhere += " AND COALESCE(Production,0) = 0 "
        End If
        If ckBxGeneric.Checked And txtGenericNo.Text <> "" Then
            ' This is an inner join, so products with no ProdGen row drop out of the result.
            strLeftJoinTypes += " INNER JOIN ProdGen ON Stock.ProdNumber = ProdGen.ProdNumber "
            strWhere = strWhere & " AND GenerNo = @GenerNo "
        End If
        If ckBxFamily.Checked And txtFamilyNo.Text <> "" Then
            strLeftJoinTypes += " INNER JOIN ProdFam ON Stock.ProdNumber = ProdFam.ProdNumber "
            strWhere = strWhere & " AND FamNo = @FamNo "
        End If
        ' Size and colour are added to the VItems select and GROUP BY, so quantities are summed
        ' per size or colour and can then be filtered on those values.
        If ckBxSize.Checked And txtSizeNo.Text <> "" Then
            strSelectTypes = strSelectTypes & ", IteSiz AS IteSize "
            strGroup = strGroup & ", IteSiz "
            strHavingTypes = strHavingTypes & " AND IteSize = @Size "
        End If
        If ckBxColor.Checked And txtColorNo.Text <> "" Then
            strSelectTypes = strSelectTypes & ", IteCol AS IteColor "
            strGroup = strGroup & ", IteCol "
            strHavingTypes = strHavingTypes & " AND IteColor = @IteCol "
        End If
        If ckBxVAT.Checked Then
            ' Index 0 adds no VAT condition.
            If cboVat.SelectedIndex = 0 Then
            ElseIf cboVat.SelectedIndex = 1 Then
                strWhere = strWhere & " AND VAT <> 0 "
            ElseIf cboVat.SelectedIndex = 2 Then
                strWhere = strWhere & " AND VAT = 0 "
            End If
        End If
        If ckBxQty.Checked Then
            ' The comparison operators come from the combo items and the bounds from @Qty1 and
            ' @Qty2, and both bounds apply together. For example, ">=" 5 with "<=" 20 keeps
            ' converted quantities from 5 to 20.
            strHavingTypes = strHavingTypes & " AND " +
                             "(COALESCE(b.Qty,0)/COALESCE(VolValue,1)) " & cboQty1.SelectedItem & " @Qty1" &
                             " AND " +
                             "(COALESCE(b.Qty, 0)/COALESCE(VolValue,1)) " & cboQty2.SelectedItem & " @Qty2"
        End If
        If ckBxPrice.Checked Then
            strWhere = strWhere & " AND " +
                             "(COALESCE(Sale,0)) " & cboPrice1.SelectedItem & " @Price1" &
                             " AND " +
                             "(COALESCE(Sale,0)) " & cboPrice2.SelectedItem & " @Price2"
        End If
        If ckBxCateg.Checked Then
            ' The selected category value is written into the query text itself rather than passed
            ' as a parameter.
            strWhere = strWhere & " AND CategoryNo = " & cboCategory.SelectedValue
        End If
        ' This adds the ProdGen join only when the generic box is unchecked. The block at the
        ' generic check box adds it only when that box is checked, so the join is never added
        ' twice.
        If ckBxCateg.Checked And txtGenericNo.Text <> "" And Not ckBxGeneric.Checked Then
            strLeftJoinTypes += " INNER JOIN ProdGen ON Stock.ProdNumber = ProdGen.ProdNumber "
            strWhere = strWhere & " AND GenerNo = @GenerNo "
        End If
        ' Grouping VItems by IteWare splits each item's quantity per warehouse, so a product can
        ' show as several rows, one per warehouse, each with the warehouse name.
        If ckBxAllWarehouses.Checked Then
            strSelectTypes = strSelectTypes & ", IteWare "
            strGroup = strGroup & ", IteWare "
            strOrderBy = strOrderBy & ", Warehouse.WareName AS Warehouse "
            strLeftJoin2 = strLeftJoin2 + " LEFT OUTER JOIN Warehouse ON IteWare = Warehouse.WareNo "
            If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then
                strWhere += " AND IteWare = @IteWare "
            End If
        Else
            ' Without all warehouses, a warehouse filter still groups by IteWare, so Qty becomes
            ' the quantity held in that warehouse only.
            If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then
                strSelectTypes = strSelectTypes & ", IteWare "
                strGroup = strGroup & ", IteWare "
                strHavingTypes = strHavingTypes & " AND IteWare = @IteWare "
            End If

        End If
        If ckBxAllZones.Checked Then
            ' IteWare is added only if neither warehouse box is checked. This keeps the column
            ' from being selected and grouped twice.
            If ckBxAllWarehouses.Checked Or ckBxWarehouse.Checked Then

            Else
                strSelectTypes = strSelectTypes & ", IteWare "
                strGroup = strGroup & ", IteWare "
            End If
            ' strOrderBy carries extra output columns that are placed in the select list just
            ' before FROM.
            strOrderBy = strOrderBy & ", Warehouse2.WareName AS 'Location Warehouse' , Zones2.ZoneName AS 'Location Zone' "
            ' The aliases ProdZone2, Warehouse2 and Zones2 keep these location joins apart from
            ' the ProdZone join used by the zone and bin filters. A product in several zones gives
            ' several rows.
            strLeftJoin2 = strLeftJoin2 &
                           " LEFT OUTER JOIN ProdZone ProdZone2 ON Stock.ProdNumber = ProdZone2.ProdNumber " &
                           " LEFT OUTER JOIN Warehouse Warehouse2 ON ProdZone2.WareNo = Warehouse2.WareNo " &
                           " LEFT OUTER JOIN Zones Zones2 ON ProdZone2.ZoneNo = Zones2.ZoneNo "
            If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then
                strWhere += " AND ProdZone2.WareNo = @IteWare "
            End If
        End If
        ' The Generic column is always selected, empty when pBelbeNor is off, because the grid code
        ' below always looks up Columns("Generic").
        Dim strGeneric As String = " '' AS Generic, "

        If pBelbeNor Then
            strGeneric = " v2.GenericName AS Generic, "
            strLeftJoin2 = strLeftJoin2 +
                           " LEFT OUTER JOIN v2 ON Stock.ProdNumber = v2.ProdNumber "
        End If
        ' The Volume column comes from the WeightVol join. The grid code checks the same character
        ' before it formats Volume, so that column exists whenever it is looked up.
        If pCurrentConfig.Substring(44, 1) = 1 Then
            strOrderBy = strOrderBy & ", VolName AS Volume "
        End If
        If ckBxDisc.Checked Then
            ' Indexes 0 and 1 filter on ProdIsDisc. Indexes 2, 3 and 4 keep items whose CDiscount
            ' is zero, positive or negative.
            If cboAllowDisc.SelectedIndex = 0 Then
                strWhere = strWhere & " AND ProdIsDisc = 1 "
            ElseIf cboAllowDisc.SelectedIndex = 1 Then
                strWhere = strWhere & " AND ProdIsDisc = 0 "
            ElseIf cboAllowDisc.SelectedIndex = 2 Then
                strWhere = strWhere & " AND CDiscount = 0 "
            ElseIf cboAllowDisc.SelectedIndex = 3 Then
                strWhere = strWhere & " AND CDiscount > 0 "
            ElseIf cboAllowDisc.SelectedIndex = 4 Then
                strWhere = strWhere & " AND CDiscount < 0 "
            End If
        End If
        ' DT is replaced on every call. DV is reassigned only after a successful fill.
        DT = New DataTable
        Dim dblTotQty As Double

        With DA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn

                .CommandTimeout = 100000

                ' VItems sums non-zero IteQty per item plus any extra grouping columns. v1 lists
                ' distinct product and generic-name pairs, and v2 joins each product's names in
                ' alphabetical order with ", " and strips the leading separator with STUFF: ", A,
                ' B" becomes "A, B". Profit% is (Sale×SRate − AvgCost×CRate)×100 divided by the
                ' converted cost, or by 1 when that cost is zero: sale 15, cost 10, both at rate
                ' 1, gives 50. SaleTTC applies the discount and then VAT: 100 with 10% off and 11%
                ' VAT gives 99.9.
                .CommandText = _
                    "WITH VItems AS " & _
                    "   (SELECT IteNo, SUM(COALESCE(Items.IteQty, 0)) AS Qty " & strSelectTypes & _
                    "     FROM ITEMS " & _
                    "    WHERE Items.IteQty <> 0 " & _
                    "    GROUP BY IteNo " & strGroup & ")  " & _
                    ",v1 AS (" & _
                    "    SELECT a.ProdNumber, b.PhgName AS GenericName" & _
                    "    FROM ProdGen a LEFT OUTER JOIN Generic b ON a.GenerNo = b.PhgNo" & _
                    "    WHERE b.PhgNo IS NOT NULL" & _
                    "    GROUP BY a.ProdNumber, b.PhgName)  " & _
                    ",v2 AS (" & _
                    "    SELECT a.ProdNumber, " & _
                    "          GenericName = STUFF(( SELECT N', ' + b.GenericName +'' " & _
                    "                               FROM v1 b  " & _
                    "                               WHERE b.ProdNumber = a.ProdNumber " & _
                    "                               ORDER BY b.GenericName  " & _
                    "                               FOR XML PATH(N'')), 1, 2, N'')" & _
                    "    FROM v1 a" & _
                    "    GROUP BY a.ProdNumber) " & _
                    " SELECT CONVERT(bit,1) AS 'Select', Stock.ProdNumber AS Code, Stock.ProdName AS Description, " & strGeneric & " " & _
                    "(COALESCE(b.Qty, 0) / COALESCE(VolValue,1)) AS Qty, " & _
                    "       COALESCE(AvgCost,0) AS Cost, c.CurrSymb AS Currency, COALESCE(c.CurrRate,1) AS CRate, " & _
                    "       (COALESCE(Sale,0)) AS Sale, SaleCurr, d.CurrSymb AS Currenc, COALESCE(d.CurrRate,1) AS SRate, cDiscount AS 'Disc%', COALESCE(VAT,0) AS VAT, COALESCE(Sale*(100-cDiscount)/100,0)*((VAT)/100+1) AS SaleTTC, " & _
                    "        ((((COALESCE(Sale,0))*COALESCE(d.CurrRate,1)) - (COALESCE(AvgCost,0)*COALESCE(c.CurrRate,1))) * 100 / COALESCE(NULLIF((COALESCE(AvgCost,0)*COALESCE(c.CurrRate,1)),0),1) ) AS 'Profit%'  " & _
                    " " & strOrderBy & _
                    " FROM Stock LEFT OUTER JOIN VItems b ON Stock.ProdNumber = b.IteNo " & _
                    "           LEFT OUTER JOIN Currencys c ON AvgCostCurr = c.CurrNo " & _
                    "           LEFT OUTER JOIN Currencys d ON SaleCurr = d.CurrNo " & _
                    "           LEFT OUTER JOIN WeightVol ON COALESCE(WtVolNo,0) = COALESCE(WeightVol.VolNo,0) " & strLeftJoinTypes & strLeftJoin2 & _
                    " WHERE Stock.ProdName LIKE @ProdName " & _
                    "AND Stock.ProdNumber IS NOT NULL " & strWhere & strHavingTypes & _
                    " ORDER BY Description "

                ' Every parameter is added whether or not its clause was appended, and all values
                ' are passed as the text box strings. An empty search box gives "%%", which
                ' matches every non-null ProdName.
                With .Parameters
                    .AddWithValue("@ProdNumber", txtItemNo.Text)
                    .AddWithValue("@ProdName", "%" & txtSearch.Text & "%")
                    .AddWithValue("@ProdType", txtTypNo.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@CountryNo", txtCountNo.Text)
                    .AddWithValue("@BrandNo", txtBrandNo.Text)
                    .AddWithValue("@DosageNo", txtFormNo.Text)
                    .AddWithValue("@WtVolNo", txtWtVolNo.Text)
                    .AddWithValue("@Size", txtSizeNo.Text)
                    .AddWithValue("@GenerNo", txtGenericNo.Text)
                    .AddWithValue("@FamNo", txtFamilyNo.Text)
                    .AddWithValue("@ZoneNo", txtZoneNo.Text)
                    .AddWithValue("@BinNo", txtBinNo.Text)
                    .AddWithValue("@IteCol", txtColorNo.Text)
                    .AddWithValue("@IteWare", txtWarehouseNo.Text)
                    .AddWithValue("@Qty1", txtQty1.Text)
                    .AddWithValue("@Qty2", txtQty2.Text)
                    .AddWithValue("@Price1", txtPrice1.Text)
                    .AddWithValue("@Price2", txtPrice2.Text)
                End With
            End With
            Try
                .Fill(DT)
                DV = New DataView(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' Clearing DataSource first drops the previous binding before the new view is attached.
        grdListStock.DataSource = Nothing
        grdListStock.DataSource = DV
        With grdListStock
            .ReadOnly = False

            ' intWdth starts as the grid width minus 20. Each visible fixed-width column is
            ' subtracted, and what remains, at least 100, goes to Description.
            Dim intWdth As Integer = .Width - 20

            ' Select comes from CONVERT(bit,1), so every row starts ticked. It is the only column
            ' left editable.
            With .Columns("Select")
                .Width = 50
                intWdth -= 50
                .ReadOnly = False
            End With
            With .Columns("Code")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("Qty")
                .ReadOnly = True
                .Width = 60
                intWdth -= 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Sale")
                .ReadOnly = True
                ' When character 105 is 1, Sale is hidden and its width is not taken from intWdth.
                ' The Currenc check below also hides the sale currency in that case.
                If pCurrentConfig.Substring(105, 1) = 1 Then
                    .Visible = False
                Else
                    .Width = 80
                    intWdth -= 80
                    .Visible = True
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            .Columns("SaleCurr").Visible = False
            With .Columns("SaleTTC")
                .ReadOnly = True
                ' Character 4 of pCurrentConfig also controls the VAT column, so SaleTTC and VAT
                ' are shown or hidden together.
                If pCurrentConfig.Substring(4, 1) = 1 Then
                    .Width = 80
                    intWdth -= 80
                    .Visible = True
                Else
                    .Visible = False
                End If
                .HeaderText = "Sale TTC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            ' The block runs only when the column is present in the grid.
            If .Columns.Contains(.Columns("Disc%")) Then
                With .Columns("Disc%")
                    .ReadOnly = True
                    If pCurrentConfig.Substring(67, 1) = 1 Then
                        .Visible = True
                        .Width = 50
                        intWdth -= 50
                    Else
                        .Visible = False
                    End If
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            With .Columns("Cost")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            If .Columns.Contains(.Columns("Profit%")) Then
                With .Columns("Profit%")
                    .ReadOnly = True
                    .Visible = False
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            With .Columns("Currency")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("Currenc")
                .ReadOnly = True
                .HeaderText = "Curr"
                ' Currenc is shown only when character 0 is not 0 and Sale is visible.
                If pCurrentConfig.Substring(0, 1) = 0 Or pCurrentConfig.Substring(105, 1) = 1 Then

                    .Visible = False
                Else
                    .Visible = True
                    .Width = 40
                    intWdth -= 40
                End If
            End With

            With .Columns("VAT")
                .ReadOnly = True
                If pCurrentConfig.Substring(4, 1) = 1 Then
                    .Visible = True
                    .Width = 40
                    intWdth -= 40
                Else
                    .Visible = False
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("SRate")
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("CRate")
                .ReadOnly = True
                .Visible = False
            End With

            If .Columns.Contains(.Columns("Expiry")) Then
                With .Columns("Expiry")
                    .ReadOnly = True
                    .Width = 50
                    intWdth -= 50
                    .DefaultCellStyle.Format = "MM/yyyy"
                End With
            End If
            If .Columns.Contains(.Columns("SizCol")) Then
                With .Columns("SizCol")
                    .ReadOnly = True
                    .Width = 70
                    intWdth -= 70
                End With
            End If

            If .Columns.Contains(.Columns("Location Warehouse")) Then
                With .Columns("Location Warehouse")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intWdth -= 120
                End With
            End If


            If .Columns.Contains(.Columns("Location Zone")) Then
                With .Columns("Location Zone")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intWdth -= 120
                End With
            End If


            If .Columns.Contains(.Columns("Warehouse")) Then
                With .Columns("Warehouse")
                    .ReadOnly = True
                    .Visible = True
                    .Width = 120
                    intWdth -= 120
                End With
            End If

            If pCurrentConfig.Substring(44, 1) = 1 Then
                With .Columns("Volume")
                    .ReadOnly = True
                    ' DisplayIndex 3 moves Volume to the fourth displayed position, whatever its
                    ' place in the query.
                    .DisplayIndex = 3
                    .Width = 60
                    intWdth -= 60
                End With
            End If

            If .Columns.Contains(.Columns("NSSF")) Then
                With .Columns("NSSF")
                    .ReadOnly = True
                    .Width = 40
                    intWdth -= 40
                End With
            End If
            ' The grid always contains Generic because the query always selects it. It is shown
            ' only when pBelbeNor is set.
            With .Columns("Generic")
                .ReadOnly = True
                If pBelbeNor Then
                    .Visible = True
                    .Width = 100
                    intWdth -= 100
                Else
                    .Visible = False
                End If
            End With
            ' For example, a 700-pixel grid with Select, Qty, Sale, Currenc and Generic visible
            ' leaves 680 − 50 − 60 − 80 − 40 − 100 = 350 for Description. Any result under 100 is
            ' raised to 100.
            If intWdth < 100 Then intWdth = 100
            With .Columns("Description")
                .Width = intWdth
                .ReadOnly = True
            End With
            Dim DGVCellStyle As New DataGridViewCellStyle
            With DGVCellStyle
                .BackColor = Color.LightCyan
            End With
            .AlternatingRowsDefaultCellStyle = DGVCellStyle
        End With

        dblTotQty = 0
        ' Qty cells hold values already divided by VolValue, so the total is in those converted
        ' units.
        For i As Integer = 0 To grdListStock.RowCount - 1
            dblTotQty += grdListStock.Item("Qty", i).Value
        Next
        ' Both totals use the "n" format, which groups digits by the current culture.
        txtTotQty.Text = "Total Qty: " & CDec(dblTotQty).ToString("n")
        txtTotItems.Text = "Total Items: " & CDec(grdListStock.RowCount).ToString("n")
    End Sub


End Class
