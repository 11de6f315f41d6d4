' Builds and runs the stock-list query for the form from its filter checkboxes, text boxes and
' combos, then binds the result to the grid and lays out its columns. FillListDetails gathers SQL
' fragments in separate strings: extra grouped item columns, output columns, joins and two sets of
' WHERE conditions. These are spliced into one statement whose VItems, v1 and v2 CTEs feed the
' main Stock query. ClauseWhere and JoinTable are also kept in MainStockWhere and MainStockJoin.
' Column visibility depends on pCurrentConfig and pCurrentSecurity flag positions and on
' pBelbeNor, and Description takes whatever width the other visible columns leave.
Imports MultiLibrary.AlvetraClass

Partial Public Class ItemsList
    Inherits System.Windows.Forms.Form

    Private Sub FillListDetails()

        ' AddFields and JoinFields must grow together: each column AddFields adds to the VItems
        ' SELECT needs a matching JoinFields entry in its GROUP BY. ClauseGener holds conditions
        ' on VItems columns and, unlike ClauseWhere, is not copied to MainStockWhere.
        Dim Fields, AddFields, JoinTable, JoinFields, ClauseWhere, JoinSize As String
        Dim VatFormula, ClauseSize, ClauseGener As String

        AddFields = ""
        JoinFields = ""
        Fields = ""
        JoinTable = ""
        ClauseWhere = ""
        JoinSize = ""
        ClauseGener = ""
        ClauseSize = ""

        ' Each filter applies only when its checkbox is ticked and its text box is non-empty.
        ' Leading " AND " lets every fragment follow the fixed "WHERE Stock.ProdNumber IS NOT
        ' NULL".
        If ckBxTyp.Checked = True And txtTypNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND ProdType = @ProdType "
        End If
        If ckBxSup.Checked = True And txtSupNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND Stock.SupNo = @SupNo "
        End If
        If ckBxCount.Checked = True And txtCountNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND CountryNo = @CountryNo "
        End If
        If ckBxBrand.Checked = True And txtBrandNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND BrandNo = @BrandNo "
        End If
        If ckBxForm.Checked = True And txtFormNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND DosageNo = @DosageNo "
        End If
        If ckBxWtVol.Checked = True And txtWtVolNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND WtVolNo = @WtVolNo "
        End If
        If ckBxZone.Checked = True And txtZoneNo.Text <> "" Then
            JoinTable = JoinTable & " LEFT OUTER JOIN ProdZone ON Stock.ProdNumber = ProdZone.ProdNumber "
            ClauseWhere = ClauseWhere & " AND ProdZone.ZoneNo = @ZoneNo "
        End If
        If ckBxBin.Checked = True And txtBinNo.Text <> "" Then
            ' The zone and bin filters share one ProdZone join. The join is added here only when
            ' the zone filter has not already added it, since joining the same unaliased table
            ' twice makes the statement invalid.
            If ckBxZone.Checked = True And txtZoneNo.Text <> "" Then
            Else
                JoinTable = JoinTable & " LEFT OUTER JOIN ProdZone ON Stock.ProdNumber = ProdZone.ProdNumber "
            End If
            ClauseWhere = ClauseWhere & " AND ProdZone.BinNo = @BinNo "
        End If
        If ckBxItem.Checked = True And txtItemNo.Text <> "" Then
            ClauseWhere = ClauseWhere & " AND Stock.ProdNumber = @ProdNumber "
        End If
        ' Index 0 leaves production unfiltered. COALESCE counts a null Production as 0, so such
        ' rows fall under index 2.
        If cboProductions.SelectedIndex = 1 Then
            ClauseWhere &= " AND COALESCE(Production,0) = 1 "
        ElseIf cboProductions.SelectedIndex = 2 Then
            ClauseWhere &= " AND COALESCE(Production,0) = 0 "
        End If

        If ckBxGeneric.Checked = True And txtGenericNo.Text <> "" Then
            ' With config flag 65 set to 1, the generic box filters through the ProdGen join.
            ' Otherwise the same box value is bound to @Size and matched against the item size
            ' grouped in VItems, so each size becomes its own row.
            If pCurrentConfig.Substring(65, 1) = 1 Then
                JoinTable = JoinTable & " INNER JOIN ProdGen ON Stock.ProdNumber = ProdGen.ProdNumber "
                ClauseWhere = ClauseWhere & " AND GenerNo = @GenerNo "
            Else
                AddFields = AddFields & ", IteSiz AS IteSize "
                JoinFields = JoinFields & ", IteSiz "
                ClauseGener = ClauseGener & " AND IteSize = @Size "
            End If
        End If

        If ckBxFamily.Checked = True And txtFamilyNo.Text <> "" Then
            ' The family box works the same way: ProdFam when flag 65 is 1, otherwise item colour
            ' through @IteCol, which also takes txtFamilyNo.
            If pCurrentConfig.Substring(65, 1) = 1 Then
                JoinTable = JoinTable & " INNER JOIN ProdFam ON Stock.ProdNumber = ProdFam.ProdNumber "
                ClauseWhere = ClauseWhere & " AND FamNo = @FamNo "
            Else
                AddFields = AddFields & ", IteCol AS IteColor "
                JoinFields = JoinFields & ", IteCol "
                ClauseGener = ClauseGener & " AND IteColor = @IteCol "
            End If
        End If

        If ckBxOrg.Checked = True And txtOrgNo.Text <> "" Then
            JoinTable = JoinTable & " INNER JOIN OrgStock ON OrgStock.ProdNumber = Stock.ProdNumber "
            ClauseWhere = ClauseWhere & " AND OrgNo = @OrgNo "
        End If

        'added 9/08/2012
        VatFormula = ""
        ' VatFormula is spliced after "Sale" in the price filter, the Sale column and Profit%.
        ' Index 0 adds VAT to every price. Index 1 adds it and keeps only taxed products. Index 2
        ' keeps untaxed products and leaves the price without VAT.
        If ckBxVAT.Checked = True Then
            If cboVat.SelectedIndex = 0 Then
                VatFormula = "*((VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 1 Then
                ClauseWhere &= " AND VAT <> 0 "
                VatFormula = "*((VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 2 Then
                ClauseWhere &= " AND VAT = 0 "
            End If
        End If


        If ckBxQty.Checked = True Then
            ' Both bounds compare quantity in volume units, so 24 units with VolValue 12 count as
            ' 2, and a null VolValue divides by 1. The comparison operators are the combo items
            ' themselves, e.g. ">=" and "<=" give a range.
            ClauseGener &= " AND (COALESCE(b.Qty,0)/COALESCE(VolValue,1)) " & cboQty1.SelectedItem & " CAST(@Qty1 AS float) AND (COALESCE(b.Qty, 0)/COALESCE(VolValue,1)) " & cboQty2.SelectedItem & " CAST(@Qty2 AS float) "
        End If
        If ckBxPrice.Checked = True Then
            'USE ORIGINAL, doesnt multiply by rate
            ClauseWhere &= " AND (COALESCE(Sale" & VatFormula & ",0)) " & cboPrice1.SelectedItem & " CAST(@Price1 AS float) AND (COALESCE(Sale" & VatFormula & ",0)) " & cboPrice2.SelectedItem & " CAST(@Price2 AS float) "
        End If

        If ckCostMoreThanSale.Checked = True Then
            ' Both sides are converted with their own currency rates, defaulting to 1, and Sale
            ' has no VAT factor here. For example, cost 10 at rate 1500 gives 15000 against sale
            ' 12 at rate 1, so the row is kept.
            ClauseWhere = ClauseWhere & " AND (COALESCE(AvgCost,0)*COALESCE(c.CurrRate,1)) >= (COALESCE(Sale,0)*COALESCE(d.CurrRate,1)) "
        End If

        If ckBxExpiry.Checked = True Then
            ' Flag 2 takes priority over flag 13: expiry splits VItems by expiry date and adds the
            ' supplier name. Only if flag 2 is not 1 does flag 13 split by size and colour. Fields
            ' is assigned, not appended, so this block must run before anything else adds to
            ' Fields.
            If pCurrentConfig.Substring(2, 1) = 1 Then
                AddFields = AddFields & ", IteExpdate "
                JoinFields = JoinFields & ", IteExpdate "
                Fields = ", IteExpdate AS Expiry, Suppliers.SupName As Supplier "
                JoinTable = JoinTable & " LEFT OUTER JOIN Suppliers ON Stock.SupNo = Suppliers.SupNo "
                If ckBxExpFrmTo.Checked Then
                    ClauseGener = ClauseGener & " AND IteExpdate >= @Date1 AND IteExpdate <= @Date2 "
                End If
            ElseIf pCurrentConfig.Substring(13, 1) = 1 Then
                AddFields = AddFields & ", IteSiz, IteCol "
                JoinFields = JoinFields & ", IteSiz, IteCol "
                Fields = ", Sizes.SzName +'-'+ Colors.ColName AS SizCol "
                JoinSize = JoinSize & " LEFT OUTER JOIN Sizes ON IteSiz = SzNo LEFT OUTER JOIN Colors ON IteCol = ColNo "
            End If
        End If

        ' With all warehouses, VItems is grouped per warehouse, so a product can appear once per
        ' warehouse holding stock. The optional warehouse filter then goes into ClauseWhere;
        ' without all warehouses it goes into ClauseGener and only narrows the summed quantity's
        ' source rows.
        If ckBxAllWarehouses.Checked Then
            AddFields = AddFields & ", IteWare "
            JoinFields = JoinFields & ", IteWare "
            Fields = Fields & ", Warehouse.WareName AS Warehouse "
            JoinSize = JoinSize & " LEFT OUTER JOIN Warehouse ON IteWare = Warehouse.WareNo "
            If ckBxWarehouse.Checked = True And txtWarehouseNo.Text <> "" Then
                ClauseWhere = ClauseWhere & " AND IteWare = @IteWare "
            End If
        ElseIf ckBxWarehouse.Checked = True And txtWarehouseNo.Text <> "" Then
            AddFields = AddFields & ", IteWare "
            JoinFields = JoinFields & ", IteWare "
            ClauseGener = ClauseGener & " AND IteWare = @IteWare "
        End If

        ' ProdZone2, Warehouse2 and Zones2 are aliases so these location joins can coexist with
        ' the ProdZone join added by the zone or bin filter. IteWare is added to the grouping only
        ' when neither warehouse checkbox is ticked.
        If ckBxAllZones.Checked Then
            If ckBxAllWarehouses.Checked Or ckBxWarehouse.Checked Then
            Else
                AddFields = AddFields & ", IteWare "
                JoinFields = JoinFields & ", IteWare "
            End If
            Fields = Fields & ", Warehouse2.WareName AS 'Location Warehouse' , Zones2.ZoneName AS 'Location Zone' "
            JoinSize = JoinSize & " LEFT OUTER JOIN ProdZone ProdZone2 ON Stock.ProdNumber = ProdZone2.ProdNumber " & _
                                  " LEFT OUTER JOIN Warehouse Warehouse2 ON ProdZone2.WareNo = Warehouse2.WareNo " & _
                                  " LEFT OUTER JOIN Zones Zones2 ON ProdZone2.ZoneNo = Zones2.ZoneNo "
            If ckBxWarehouse.Checked = True And txtWarehouseNo.Text <> "" Then
                ClauseWhere = ClauseWhere & " AND ProdZone2.WareNo = @IteWare "
            End If
        End If

        'GENERIC
        Dim GenField = " '' AS Generic, "
        ' v2 is joined only when pBelbeNor is set. Otherwise Generic is a constant empty string, so
        ' the grid always has a Generic column to configure.
        If pBelbeNor Then
            GenField = " v2.GenericName AS Generic, "
            JoinSize &= " LEFT OUTER JOIN v2 ON Stock.ProdNumber = v2.ProdNumber "
        End If

        ' Flag 44 adds the Volume column from the WeightVol join that the main query always makes.
        If pCurrentConfig.Substring(44, 1) = 1 Then
            Fields = Fields & ", VolName AS Volume "
        End If

        ' The NSSF column is output whenever the checkbox is ticked; index 0 shows it without
        ' filtering.
        If ckBxNSSF.Checked = True Then
            If cboNSSF.SelectedIndex = 1 Then
                ClauseWhere &= " AND NSSF = 1 "
            ElseIf cboNSSF.SelectedIndex = 2 Then
                ClauseWhere &= " AND NSSF = 0 "
            End If
            Fields &= ", CONVERT(bit, NSSF) AS NSSF "
        End If

        If cboAllowDisc.SelectedIndex = 1 Then
            ClauseWhere &= " AND ProdIsDisc = 1 "
        ElseIf cboAllowDisc.SelectedIndex = 2 Then
            ClauseWhere &= " AND ProdIsDisc = 0 "
        End If

        ' These members keep only the stock-level conditions and joins; ClauseGener and JoinSize
        ' are not included.
        MainStockWhere = ClauseWhere
        MainStockJoin = JoinTable


        DT = New DataTable
        Dim i As Integer


        With DA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand

                .Connection = objConn
                ' Ten minutes allows for the grouped CTEs and string aggregation on large tables.
                .CommandTimeout = 600


                ' VItems sums non-zero quantities per item plus any extra grouping columns.
                ' Products with no such rows still appear through the LEFT JOIN, with Qty 0. v1
                ' lists distinct product and generic-name pairs. v2 joins them with FOR XML PATH,
                ' and STUFF drops the leading separator, so names A and B become ", A, B" and then
                ' "A, B". Profit% is (converted sale minus converted cost) * 100 / converted cost.
                ' For example, sale 120 and cost 100 give 20. A zero cost divides by 1 through
                ' NULLIF and COALESCE.
                .CommandText = "WITH VItems AS " & _
                               "   (SELECT IteNo, SUM(COALESCE(Items.IteQty, 0)) AS Qty " & AddFields & " " & _
                               "    FROM ITEMS " & _
                               "    WHERE Items.IteQty <> 0 " & _
                               "    GROUP BY IteNo " & JoinFields & ")  " & _
                               ",v1 AS (" & _
                               "    SELECT a.ProdNumber, b.PhgName AS GenericName" & _
                               "    FROM ProdGen a LEFT OUTER JOIN Generic b ON a.GenerNo = b.PhgNo" & _
                               "    WHERE b.PhgNo IS NOT NULL" & _
                               "    GROUP BY a.ProdNumber, b.PhgName)  " & _
                               ",v2 AS (" & _
                               "    SELECT a.ProdNumber, " & _
                               "          GenericName = STUFF(( SELECT N', ' + b.GenericName +''" & _
                               "                                FROM v1 b " & _
                               "                                WHERE b.ProdNumber = a.ProdNumber" & _
                               "                                ORDER BY b.GenericName " & _
                               "                                FOR XML PATH(N'')), 1, 2, N'')" & _
                               "    FROM v1 a" & _
                               "    GROUP BY a.ProdNumber)  " & _
                               "SELECT Stock.ProdNumber AS Code, ProdName AS Description, " & GenField & " (COALESCE(b.Qty, 0) / COALESCE(VolValue,1)) AS Qty, " & _
                               "       COALESCE(AvgCost,0) AS Cost, c.CurrSymb AS Currency, COALESCE(c.CurrRate,1) AS CRate, " & _
                               "       (COALESCE(Sale" & VatFormula & ",0)) AS Sale, d.CurrSymb AS Currenc, COALESCE(d.CurrRate,1) AS SRate, COALESCE(VAT,0) AS VAT, " & _
                               "       ((((COALESCE(Sale" & VatFormula & ",0))*COALESCE(d.CurrRate,1)) - (COALESCE(AvgCost,0)*COALESCE(c.CurrRate,1))) * 100 / COALESCE(NULLIF((COALESCE(AvgCost,0)*COALESCE(c.CurrRate,1)),0),1) ) AS 'Profit%' " & _
                               "  " & Fields & " FROM Stock " & _
                                                   "LEFT OUTER JOIN VItems b ON Stock.ProdNumber = b.IteNo " & _
                                                   "           LEFT OUTER JOIN Currencys c ON AvgCostCurr = c.CurrNo " & _
                                                   "           LEFT OUTER JOIN Currencys d ON SaleCurr = d.CurrNo " & _
                                                   "           LEFT OUTER JOIN WeightVol ON COALESCE(WtVolNo,0) = COALESCE(WeightVol.VolNo,0) " & _
                               JoinTable & JoinSize & " WHERE Stock.ProdNumber IS NOT NULL " & ClauseWhere & ClauseGener & " ORDER BY Description "


                ' Every parameter is added whether or not its clause was appended; parameters the
                ' statement does not reference are passed but unused. Text values are sent as
                ' strings, and the CAST calls in the quantity and price filters convert them to
                ' float.
                With .Parameters
                    .AddWithValue("@ProdNumber", txtItemNo.Text)
                    .AddWithValue("@ProdType", txtTypNo.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@CountryNo", txtCountNo.Text)
                    .AddWithValue("@BrandNo", txtBrandNo.Text)
                    .AddWithValue("@DosageNo", txtFormNo.Text)
                    .AddWithValue("@WtVolNo", txtWtVolNo.Text)
                    .AddWithValue("@Size", txtGenericNo.Text)
                    .AddWithValue("@GenerNo", txtGenericNo.Text)
                    .AddWithValue("@FamNo", txtFamilyNo.Text)
                    .AddWithValue("@ZoneNo", txtZoneNo.Text)
                    .AddWithValue("@BinNo", txtBinNo.Text)
                    .AddWithValue("@IteCol", txtFamilyNo.Text)
                    .AddWithValue("@IteWare", txtWarehouseNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@Qty1", txtQty1.Text)
                    .AddWithValue("@Qty2", txtQty2.Text)
                    .AddWithValue("@Price1", txtPrice1.Text)
                    .AddWithValue("@Price2", txtPrice2.Text)
                    ' The range starts on the first day of the month picked in DateTimePicker1,
                    ' e.g. any day of a month becomes day 1 of that month. It ends on
                    ' DateTimePicker2's date with the time part dropped.
                    .AddWithValue("@Date1", New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1))
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With
            ' On a SqlException the message is shown and the method exits before rebinding, so the
            ' grid keeps its previous contents. Other exception types are not caught here.
            Try
                .Fill(DT)
                DV = New DataView(DT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' Clearing the source first makes the grid rebuild its columns from the new view, since
        ' the column set varies with the chosen filters.
        grdListStock.DataSource = Nothing
        grdListStock.DataSource = DV

        'TEMPORARY ADDED 13/02/2013
        CalculateItemQty()

        With grdListStock

            .ReadOnly = True
            ' i is the width budget left for Description: each fixed-width column that is made
            ' visible subtracts its width. For example, a grid of 800 gives 780. With Qty, Sale,
            ' Cost, Profit% and VAT visible, that leaves 780-60-80-80-80-40 = 440.
            i = .Width - 20

            .Columns("Code").Visible = False

            With .Columns("Qty")
                .Width = 60
                i = i - 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Sale")
                ' With flag 105 set, Sale stays hidden and takes no width.
                If pCurrentConfig.Substring(105, 1) = 1 Then
                    .Visible = False
                Else
                    .Width = 80
                    i = i - 80
                    .Visible = True
                End If
                If ckBxVAT.Checked Then
                    .HeaderText = "Sale TTC"
                End If

                ' This runs after the VAT header, so with pBelbeNor set the header reads "Cost"
                ' even when VAT is ticked.
                If pBelbeNor Then
                    .HeaderText = "Cost"
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Cost")
                ' Cost is hidden when the security flag at position 7 is 0, when config position
                ' 105 is 1, or when pBelbeNor is set.
                If pCurrentSecurity.Substring(7, 1) = 0 Or pCurrentConfig.Substring(105, 1) = 1 Or pBelbeNor Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 80
                    i = i - 80
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            If .Columns.Contains(.Columns("Profit%")) Then
                With .Columns("Profit%")
                    If pBelbeNor Then
                        .Visible = False
                    Else
                        .Visible = True
                        .Width = 80
                        i = i - 80
                    End If
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            With .Columns("Currency")
                ' Currency holds the cost currency symbol and follows the same hiding rules as
                ' Cost, plus config flag 0. Currenc holds the sale currency and ignores the
                ' security flag and pBelbeNor.
                If pCurrentConfig.Substring(0, 1) = 0 Or pCurrentSecurity.Substring(7, 1) = 0 Or pCurrentConfig.Substring(105, 1) = 1 Or pBelbeNor Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 40
                    i = i - 40
                End If
            End With
            With .Columns("Currenc")
                .HeaderText = "Curr"
                If pCurrentConfig.Substring(0, 1) = 0 Or pCurrentConfig.Substring(105, 1) = 1 Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 40
                    i = i - 40
                End If
            End With

            With .Columns("VAT")
                If pCurrentConfig.Substring(4, 1) = 1 Then
                    .Visible = True
                    .Width = 40
                    i = i - 40
                Else
                    .Visible = False
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' The rates are only in the result to support the calculations; they stay hidden.
            .Columns("SRate").Visible = False
            .Columns("CRate").Visible = False
            ' Expiry, SizCol, the location columns, Warehouse and NSSF exist only when their
            ' options added them to Fields, hence the checks before using them.
            If .Columns.Contains(.Columns("Expiry")) Then
                With .Columns("Expiry")
                    .Width = 50
                    i = i - 50
                    ' Only month and year are shown for expiry dates.
                    .DefaultCellStyle.Format = "MM/yyyy"
                End With
            End If
            If .Columns.Contains(.Columns("SizCol")) Then
                With .Columns("SizCol")
                    .Width = 70
                    i = i - 70
                End With
            End If
            If .Columns.Contains(.Columns("Location Warehouse")) Then
                With .Columns("Location Warehouse")
                    .Visible = True
                    .Width = 70
                    i = i - 70
                End With
            End If

            If .Columns.Contains(.Columns("Location Zone")) Then
                With .Columns("Location Zone")
                    .Visible = True
                    .Width = 70
                    i = i - 70
                End With
            End If

            If .Columns.Contains(.Columns("Warehouse")) Then
                With .Columns("Warehouse")
                    .Visible = True
                    .Width = 70
                    i = i - 70
                End With
            End If

            ' Moves Volume to the fourth display position, next to the description and quantity
            ' columns.
            If pCurrentConfig.Substring(44, 1) = 1 Then
                With .Columns("Volume")
                    .DisplayIndex = 3
                    .Width = 60
                    i = i - 60
                End With
            End If
            If .Columns.Contains(.Columns("NSSF")) Then
                With .Columns("NSSF")
                    .Width = 40
                    i = i - 40
                End With
            End If
            ' Generic is always in the result, as an empty constant when v2 is not joined, so this
            ' block can always find the column.
            With .Columns("Generic")
                If pBelbeNor Then
                    .Visible = True
                    .Width = 100
                    i = i - 100
                Else
                    .Visible = False
                End If
            End With

            ' Description takes whatever width is left after the other visible columns.
            .Columns("Description").Width = i
            Dim style As New DataGridViewCellStyle()
            style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = style

        End With
        ' The search and filter panels are hidden when the result is empty. When it is not empty
        ' they are shown only while the title is "List of Items"; under any other title their
        ' visibility is left unchanged.
        If grdListStock.RowCount = 0 Then
            txtSearch.Visible = False
            GroupBoxSearch.Visible = False
            btnViewAll.Visible = False
            GroupBox1.Visible = False
        Else
            If lblTitle.Text = "List of Items" Then
                txtSearch.Visible = True
                GroupBoxSearch.Visible = True
                btnViewAll.Visible = True
                GroupBox1.Visible = True
            End If
        End If
    End Sub


End Class
