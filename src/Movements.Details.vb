' Builds the stock-movement report for the Movements form: one method reads the filter controls,
' turns the ticked ones into SQL conditions and named parameters, and runs one SQL Server query
' per selected movement type (or one offers query, or one inventory query). All rows go into DT
' and are shown in grdListMove. Conditions are gathered once into the shared strAll and strJoin
' strings and the filterValues dictionary, then pasted into each query, while date, grouping and
' supplier text is built locally for each query. After binding, the grid columns are styled and
' each row is tallied by its Transaction text into per-type totals shown in the txtTot boxes. A
' failed query shows its message and ends the method early.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

#Region "Rapport"

    ''' <summary>
    ''' Runs the report for the current form state in three fixed stages. Filter text and parameters
    ''' are gathered first because every query embeds them. The query or queries then fill DT. Only
    ''' then are grid columns styled and totals read back from the grid, so the styling code depends
    ''' on the column aliases the queries produce: Transaction, Description, Qty, Cost, Sale, VAT,
    ''' Total Cost, Total Sale and Code.
    ''' </summary>
    Private Sub FillListDetails()
        ' strAll and strJoin are form-level fields read by every query below. They are emptied
        ' here so filters from a previous run do not carry over. strAll holds only AND-prefixed
        ' conditions, which is why each WHERE clause below starts with a base test such as
        ' a.BillNo <> 0 for them to follow.
        strAll = ""
        strJoin = ""
        Dim Currency As String
        ' Per-type running totals of quantity, total cost and total sale. They are filled from the
        ' grid rows after binding. Offers and inventory rows land in the purchase sums.
        Dim SumSalesCost, SumSalesSale, SumPurchasesCost, SumPurchasesSale, SumReturnsCost, SumDestructionsCost, SumProformasCost As Double
        Dim SumDestructionsSale, SumReturnsSale, SumProformasSale, SumTransfersCost, SumTransfersSale As Double
        Dim SumSalesQty, SumPurchasesQty, SumReturnsQty, SumDestructionsQty, SumProformasQty, SumTransfersQty As Double

        ' Zone holds the optional join to the vZone CTE, and WareZone holds an optional warehouse
        ' condition placed inside vZone itself. Both stay empty unless the without-zone box is
        ' ticked.
        Dim Zone As String = ""
        Dim WareZone As String = ""
        ' Maps each parameter name used in strAll or WareZone to its value. Every query receives
        ' all of these parameters whether or not its text names them, so a condition added to
        ' strAll must be valid in each query that can run. Assigning through the indexer replaces
        ' any earlier value under the same key.
        Dim filterValues As New Dictionary(Of String, Object)

        ' Only the station value is stored here. The station condition itself differs per movement
        ' type and is added inside each query through IIf, so it never enters strAll.
        If ckBxStation.Checked = True Then
            filterValues("@StationId") = Convert.ToString(cboStation.SelectedValue)
        End If

        ' Each lookup filter follows one pattern: the box must be ticked and the visible name box
        ' non-empty, and the value sent is the text of the matching number box. The condition is
        ' added only under those rules.
        If ckBxEmp.Checked = True And txtEmp.Text <> "" And txtEmpNo IsNot Nothing Then
            strAll = strAll & " AND EmpNo = @EmpNo"
            filterValues("@EmpNo") = txtEmpNo.Text
        End If

        ' The supplier condition is written against Stock.SupNo. The purchase, return and offer
        ' blocks rewrite that exact text to b.SupNo when supplier-purchase is ticked, so its
        ' spelling must stay as it is.
        If ckBxSup.Checked = True And txtSup.Text <> "" And txtSupNo IsNot Nothing Then
            strAll = strAll & " AND Stock.SupNo = @SupNo"
            filterValues("@SupNo") = txtSupNo.Text
        End If

        If ckBxItem.Checked = True And txtItem.Text <> "" And txtItemNo IsNot Nothing Then
            strAll = strAll & " AND Stock.ProdNumber = @ProdNumber"
            filterValues("@ProdNumber") = txtItemNo.Text
        End If

        ' The type, country, brand, dosage and weight/volume filters below test columns of the
        ' Stock product record, not of the transaction line. They therefore apply the same way in
        ' every mode.
        If ckBxTyp.Checked = True And txtTyp.Text <> "" And txtTypNo IsNot Nothing Then
            strAll = strAll & " AND Stock.ProdType = @ProdType"
            filterValues("@ProdType") = txtTypNo.Text
        End If

        If ckBxCount.Checked = True And txtCount.Text <> "" And txtCountNo IsNot Nothing Then
            strAll = strAll & " AND Stock.CountryNo = @CountryNo"
            filterValues("@CountryNo") = txtCountNo.Text
        End If

        If ckBxBrand.Checked = True And txtBrand.Text <> "" And txtBrandNo IsNot Nothing Then
            strAll = strAll & " AND Stock.BrandNo = @BrandNo"
            filterValues("@BrandNo") = txtBrandNo.Text
        End If

        If ckBxForm.Checked = True And txtForm.Text <> "" And txtFormNo IsNot Nothing Then
            strAll = strAll & " AND Stock.DosageNo = @DosageNo"
            filterValues("@DosageNo") = txtFormNo.Text
        End If

        If ckBxWtVol.Checked = True And txtWtVol.Text <> "" And txtWtVolNo IsNot Nothing Then
            strAll = strAll & " AND Stock.WtVolNo = @WtVolNo"
            filterValues("@WtVolNo") = txtWtVolNo.Text
        End If

        ' VAT filter by list position: index 0 adds nothing, 1 keeps products whose Stock.Vat is
        ' non-zero, and 2 keeps products with zero VAT. The list is read only while it is enabled.
        If cboVat.Enabled = True AndAlso cboVat.SelectedIndex <> 0 Then
            If cboVat.SelectedIndex = 1 Then
                strAll = strAll & " AND Stock.Vat <> 0 "
            ElseIf cboVat.SelectedIndex = 2 Then
                strAll = strAll & " AND Stock.Vat = 0 "
            End If
        End If

        If ckBxGeneric.Checked = True And txtGeneric.Text <> "" And txtGenericNo IsNot Nothing Then
            ' Generic and family filters need a link table, so each adds an INNER JOIN to strJoin
            ' as well as a condition to strAll. strJoin is inserted after the Stock join in every
            ' query, where Stock.ProdNumber is in scope.
            strJoin = strJoin & " INNER JOIN ProdGen ON Stock.ProdNumber = ProdGen.ProdNumber "
            strAll = strAll & " AND ProdGen.GenerNo = @GenerNo"
            filterValues("@GenerNo") = txtGenericNo.Text
        End If

        If ckBxFamily.Checked = True And txtFamily.Text <> "" And txtFamilyNo IsNot Nothing Then
            strJoin = strJoin & " INNER JOIN ProdFam ON Stock.ProdNumber = ProdFam.ProdNumber "
            strAll = strAll & " AND ProdFam.FamNo = @FamNo"
            filterValues("@FamNo") = txtFamilyNo.Text
        End If

        ' The warehouse condition names a.WareNo. It is not added for inventory, whose outer query
        ' has no alias a, for offers, whose alias a has no WareNo, or when proforma is ticked.
        ' Because strAll is shared, ticking proforma
        ' drops the warehouse filter from every query in this run, not just the proforma one.
        If ckBxWarehouse.Checked = True And txtWarehouse.Text <> "" And txtWarehouseNo IsNot Nothing Then
            If RBtnInventory.Checked = False And RBtnOffers.Checked = False And ckBxProforma.Checked = False Then
                strAll = strAll & " AND a.WareNo = @WareNo"
                filterValues("@WareNo") = txtWarehouseNo.Text
            End If
        End If

        ' The without-zone option keeps only products listed by vZone. vZone lists products with a
        ' positive summed Items quantity in some warehouse that has no ProdZone row there, or a
        ' ZoneNo of 0.
        If ckBoxWithoutZone.Checked = True Then

            ' Inventory's outer query has no alias a, so its join keys on Stock.ProdNumber.
            ' Movement and offer queries key on the detail alias a.
            If RBtnInventory.Checked = True Then
                Zone = Zone & " INNER JOIN vZone ON Stock.ProdNumber = vZone.ProdNumber "
            Else
                Zone = Zone & " INNER JOIN vZone ON a.ProdNumber = vZone.ProdNumber "
            End If

            ' WareZone is spliced into vZone's own WHERE clause, where a is the grouped Items
            ' subquery. So a.WareNo here means the warehouse holding the stock, not a
            ' transaction's warehouse. A selected value of 0 leaves every warehouse in.
            If cboWarehouse.SelectedValue <> 0 Then
                WareZone &= " AND a.WareNo = @ZoneWareNo "
                filterValues("@ZoneWareNo") = cboWarehouse.SelectedValue
            End If

        End If

        'Barre Progressive 
        With PrgsBar
            ' The bar starts at 0 of 4 and takes one step straight away. It then steps after each
            ' successful query except proforma.
            .Minimum = 0
            .Maximum = 4
            .Value = 0
            .Step = 1
        End With
        PrgsBar.Visible = True
        PrgsBar.PerformStep()

        ' A new table for each run, so rows from the previous report are not mixed in. Every query
        ' below fills this same DT, so rows from several ticked types end up side by side.
        DT = Nothing
        DT = New DataTable()
        ' Exactly one mode runs. Movements runs any mix of sales, purchases, returns,
        ' destructions, proforma and transfers. Offers runs only when purchases is ticked.
        ' Inventory runs on its own.
        If RBtnMovements.Checked = True Then
            With DA
                ' One command object is shared by every movement block below. Each block sets its
                ' own text and clears the parameters before adding them again; keeping the
                ' previous set would add each parameter name a second time.
                .SelectCommand = New SqlCommand
                If ckBxSales.Checked = True Then
                    With .SelectCommand
                        .Connection = objConn
                        ' CommandTimeout is in seconds, so each query may run for up to 600
                        ' seconds before failing into the Catch below.
                        .CommandTimeout = 600
                        Dim strDate, strGroupAll, strGroupSelect, strGroupBy, strGroupTotal As String
                        strDate = "" : strGroupAll = "" : strGroupSelect = "" : strGroupBy = "" : strGroupTotal = ""

                        ' CONVERT style 112 writes the date as digits only (yyyymmdd), and casting
                        ' it back gives midnight of that day. Time of day is therefore dropped,
                        ' and a bill made late on the @Date2 day still passes <= @Date2. Without
                        ' the request-date option, no date bound is applied at all.
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Grouping puts GroupBy text in three places. strGroupAll computes it in
                        ' the detail CTE, strGroupTotal carries it through the summing CTE's
                        ' select and GROUP BY, and strGroupSelect shows it first as the Y-M-D
                        ' column. strGroupBy adds the matching date parts to the detail GROUP BY,
                        ' so each period stays a separate row.
                        If ckBxGroup.Checked = True Then
                            strGroupAll = "'' AS GroupBy, "
                            strGroupSelect = "GroupBy AS 'Y-M-D', "
                            strGroupTotal = ", GroupBy "

                            If RbtnYear.Checked = True Then
                                ' strGroupAll is replaced here, not appended to. It starts with a
                                ' comma because it follows the BillCurr column in the select list.
                                strGroupAll = ", LTRIM(STR(YEAR(b.BillDate))) AS GroupBy "
                                strGroupBy = ",YEAR(b.BillDate) "
                            ElseIf RbtnMonth.Checked = True Then
                                ' STR(month,2) pads to two characters with a leading space, and
                                ' REPLACE turns that space into 0. Month 3 therefore becomes 03
                                ' and the key reads year-03. Days use the same padding, so the
                                ' keys sort as text in date order.
                                strGroupAll = ", LTRIM(STR(YEAR(b.BillDate)))+ '-'+LTRIM(REPLACE(STR(MONTH(b.BillDate),2),' ','0')) AS GroupBy "
                                strGroupBy = ",YEAR(b.BillDate), MONTH(b.BillDate) "
                            ElseIf RbtnDay.Checked = True Then
                                strGroupAll = ", LTRIM(STR(YEAR(b.BillDate)))+ '-'+LTRIM(REPLACE(STR(MONTH(b.BillDate),2),' ','0'))+ '-'+LTRIM(REPLACE(STR(Day(b.BillDate),2),' ','0')) AS GroupBy "
                                strGroupBy = ",YEAR(b.BillDate), MONTH(b.BillDate), Day(b.BillDate) "
                            End If
                        End If

                        ' Three CTEs feed the sales rows. vBillD sums each product per bill
                        ' currency (and per period when grouped): cost is VAT-inclusive, and sale
                        ' also applies the line discount and then the bill's global discount.
                        ' Example: Sale 10, VAT 20, Qty 3, Discount 10 and global 5 give 10*1.2*3
                        ' = 36, then 32.4, then 30.78. vBillSum converts each currency's sums and
                        ' adds them per product. The final select divides by quantity for unit
                        ' Cost and Sale.
                        .CommandText = "WITH vZone AS ( " & _
                                       "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                                       "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                                       "      FROM Items " & _
                                       "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                                       "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                                       " " & _
                                       " ,vBillD AS ( " & _
                                       "SELECT a.ProdNumber, Type.TypeName, ProdName, " & _
                                       "       SUM(a.Quantity) AS SumQty, " & _
                                       "       SUM(((a.Cost*((a.VAT)/100+1))*a.Quantity)) AS SumCost, " & _
                                       "       SUM((((((a.Sale*((a.VAT)/100+1))*a.Quantity)*(100-a.Discount)/100)*(100-b.BillGlobalDisc)/100))) AS SumSale, " & _
                                       "       Stock.Vat, b.BillCurrency AS BillCurr " & _
                                       " " & strGroupAll & " " & _
                                       "FROM BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                       "                   INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                                       "                   LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                                       " " & strJoin & Zone & " " & _
                                       "WHERE a.BillNo <> 0 " & strDate & strAll & " " & _
                                       IIf(ckBxStation.Checked = True, " AND SUBSTRING(StationId, 1, LEN(StationId)-4) = @StationId ", " ") & " " & _
                                       "GROUP BY a.ProdNumber, Stock.ProdName, b.BillCurrency, Type.TypeName, Stock.Vat " & strGroupBy & ") " & _
                                       " " & _
                                       "  ,vBillSum AS ( " & _
                                       "SELECT a.ProdNumber, a.TypeName, a.ProdName, SUM(a.SumQty) AS SumQty, " & _
                                       "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                                       "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(d.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                                       " " & strGroupTotal & " " & _
                                       "FROM vBillD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.BillCurr = d.CurrNo2 " & _
                                       "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat " & strGroupTotal & ") " & _
                                       "  " & _
                                       "SELECT " & strGroupSelect & " " & _
                                       IIf(pBelbeNor = False, "'Sale'", "'Transaction'") & " AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                                       "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, " & _
                                       "       VAT, SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                                       "FROM vBillSum "

                        ' Station conditions differ by table. This sales query drops the last four
                        ' characters of StationId before comparing it with the selected station,
                        ' and returns drop six. Purchases, destructions and transfers compare the
                        ' whole value, and proforma has no station condition.
                        .Parameters.Clear()
                        ' Only the date part of each picker is sent, which matches the midnight
                        ' values the date conditions compare against.
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        ' @CurrNo is the chosen report currency. Each conversion multiplies by the
                        ' source currency's CurrRate2 when @CurrNo is 1, and divides by it
                        ' otherwise. A missing rate counts as 1, and a zero rate becomes 1 in the
                        ' divisions. Example: 100 at rate 4 gives 400 when multiplied and 25 when
                        ' divided.
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        ' All collected filter parameters are attached to every query. A query
                        ' whose text does not name one of them still runs, because unused
                        ' parameters are accepted.
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    ' A failing query shows its message and leaves the method at once. The grid
                    ' keeps its previous binding, totals are not recalculated, and the progress
                    ' bar stays visible. Rows that earlier blocks already filled stay only in DT.
                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End If


                ' Purchases read ComDetails and ComTitle. Unlike sales, the discounts reduce cost
                ' here, and sale is VAT-inclusive with no discount. Cost is converted using the
                ' order's ComCurrency and sale using each line's own SaleCurr, which is why vComD
                ' groups by both.
                If ckBxPurchases.Checked = True Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate, strDate2, strGroupAll, strGroupSelect, strGroupBy, strGroupTotal As String

                        strDate = "" : strDate2 = "" : strGroupAll = "" : strGroupSelect = "" : strGroupBy = "" : strGroupTotal = ""
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.ComDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.ComDate, 112) AS DateTime) <= @Date2) "
                        End If


                        'Purchase
                        If txtSearch.Text.StartsWith("Purchase: ") = True Then
                            ' A search text of the form "Purchase: number/year" narrows the query
                            ' to that one order by rebuilding the same label from ComNo and
                            ' ComYear. Single quotes are doubled because the text is pasted into
                            ' the SQL.
                            strDate2 &= " AND 'Purchase: '+LTRIM(STR(a.ComNo))+'/'+LTRIM(STR(a.ComYear)) = '" & txtSearch.Text.Replace("'", "''") & "'"

                        End If

                        ' The extra conditions go into a local copy, so the shared strAll, which
                        ' later blocks still use, keeps neither the search condition nor the
                        ' supplier swap.
                        Dim strAll2 As String = strAll & strDate2
                        'Fournisseur
                        If ckBxPurchases.Checked = True And ckBxSupplierPurchase.Checked = True Then
                            ' With supplier-purchase ticked, the supplier filter moves from the
                            ' product's Stock.SupNo to the order header's b.SupNo. Rows are then
                            ' chosen by the order's supplier rather than the product's.
                            strAll2 = strAll2.Replace("Stock.SupNo", "b.SupNo")
                        End If

                        ' Purchase periods are built from the order date ComDate, in the same way
                        ' as the sales periods from BillDate.
                        If ckBxGroup.Checked = True Then
                            strGroupAll = "'' AS GroupBy, "
                            strGroupSelect = "GroupBy AS 'Y-M-D', "
                            strGroupTotal = ", GroupBy "

                            If RbtnYear.Checked = True Then
                                strGroupAll = ", LTRIM(STR(YEAR(b.ComDate))) AS GroupBy "
                                strGroupBy = ",YEAR(b.ComDate) "
                            ElseIf RbtnMonth.Checked = True Then
                                strGroupAll = ", LTRIM(STR(YEAR(b.ComDate)))+ '-'+LTRIM(REPLACE(STR(MONTH(b.ComDate),2),' ','0')) AS GroupBy "
                                strGroupBy = ",YEAR(b.ComDate), MONTH(b.ComDate) "
                            ElseIf RbtnDay.Checked = True Then
                                strGroupAll = ", LTRIM(STR(YEAR(b.ComDate)))+ '-'+LTRIM(REPLACE(STR(MONTH(b.ComDate),2),' ','0'))+ '-'+LTRIM(REPLACE(STR(Day(b.ComDate),2),' ','0')) AS GroupBy "
                                strGroupBy = ",YEAR(b.ComDate), MONTH(b.ComDate), Day(b.ComDate) "
                            End If
                        End If

                        ' Same three-step shape as the sales query. Unit values divide by SumQty,
                        ' with 0 replaced by 1. Totals of 36 for quantity 3 give a unit value of
                        ' 12, while a zero-quantity product shows its total as its unit value.
                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                        " " & _
                        " ,vComD AS ( " & _
                        "SELECT a.ProdNumber, Type.TypeName, Stock.ProdName, " & _
                        "       SUM(a.Quantity) AS SumQty, " & _
                        "       SUM((((((a.Cost*((a.VAT)/100+1))*a.Quantity)*(100-a.Discount)/100)*(100-b.ComGlobalDisc)/100))) AS SumCost, " & _
                        "       SUM(((a.Sale*((a.VAT)/100+1))*a.Quantity)) AS SumSale, " & _
                        "       Stock.Vat, b.ComCurrency AS CostCurr, a.SaleCurr " & _
                        " " & strGroupAll & " " & _
                        "FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                        "                  INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "                  LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & " " & _
                        "WHERE  b.ComNo <> 0 " & strDate & strAll2 & " " & _
                        IIf(ckBxStation.Checked = True, " AND StationId = @StationId ", " ") & " " & _
                        "GROUP BY a.ProdNumber, ProdName, b.ComCurrency, a.SaleCurr, Type.TypeName, Stock.Vat " & strGroupBy & ") " & _
                         "  " & _
                        "  ,vComSum AS ( " & _
                        "SELECT a.ProdNumber, a.TypeName, a.ProdName, SUM(a.SumQty) AS SumQty, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(e.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(e.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(e.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                        " " & strGroupTotal & " " & _
                        "FROM vComD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CostCurr = d.CurrNo2 " & _
                        "             LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) e ON a.SaleCurr = e.CurrNo2 " & _
                        "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat " & strGroupTotal & " ) " & _
                        "  " & _
                        "SELECT " & strGroupSelect & " 'Purchase' AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                        "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, VAT, " & _
                        "       SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                        "FROM vComSum "

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End If

                ' Returns apply the line discount and the header's RetGlobalDisc to cost, leave
                ' sale undiscounted, and convert both with the header's RetCurrency. No period
                ' grouping is built here, so this query returns no Y-M-D column.
                If ckBxReturns.Checked = True Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate, strAll2 As String
                        strDate = ""
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.RetDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.RetDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Copy of strAll with the same supplier swap as in purchases. The swap
                        ' depends on the purchases boxes, and here b is RetTitle.
                        strAll2 = strAll
                        If ckBxPurchases.Checked = True And ckBxSupplierPurchase.Checked = True Then
                            strAll2 = strAll2.Replace("Stock.SupNo", "b.SupNo")
                        End If

                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                        " " & _
                        " ,vRetD AS ( " & _
                        "SELECT a.ProdNumber, Type.TypeName, ProdName, " & _
                        "       SUM(Quantity) AS SumQty, " & _
                        "       SUM((((((Cost*((a.VAT)/100+1))*a.Quantity)*(100-a.Discount)/100)*(100-b.RetGlobalDisc)/100))) AS SumCost, " & _
                        "       SUM(((a.Sale*((a.VAT)/100+1))*a.Quantity)) AS SumSale, " & _
                        "       Stock.Vat, b.RetCurrency AS RetCurr " & _
                        "FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                        "                  INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "                  LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & " " & _
                        "WHERE  b.RetNo <> 0 " & strDate & strAll2 & " " & _
                        IIf(ckBxStation.Checked = True, " AND SUBSTRING(StationId, 1, LEN(StationId)-6) = @StationId ", " ") & " " & _
                        "GROUP BY a.ProdNumber, ProdName, b.RetCurrency, Type.TypeName, Stock.Vat) " & _
                        "  " & _
                        "  ,vRetSum AS ( " & _
                        "SELECT a.ProdNumber, a.TypeName, a.ProdName, SUM(a.SumQty) AS SumQty, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(d.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                        "FROM vRetD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.RetCurr = d.CurrNo2 " & _
                        "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat) " & _
                        "  " & _
                        "SELECT 'Return' AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                        "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, VAT, " & _
                        "        SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                        "FROM vRetSum"

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End If


                ' Destructions take both cost and sale as Cost times Quantity, with no VAT or
                ' discount, and convert both from DesCurrency. The Cost and Sale columns of these
                ' rows are therefore equal, and so are their two totals.
                If ckBxDestructions.Checked = True Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate As String
                        strDate = ""
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.DesDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.DesDate, 112) AS DateTime) <= @Date2) "
                        End If

                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                        " " & _
                        " ,vDesD AS ( " & _
                        "SELECT a.ProdNumber, Type.TypeName, Stock.ProdName, " & _
                        "       SUM(a.Quantity) AS SumQty, " & _
                        "       SUM(a.Cost*a.Quantity) AS SumCost, " & _
                        "       SUM(a.Cost*a.Quantity) AS SumSale, " & _
                        "       Stock.Vat, b.DesCurrency AS CostCurr, b.DesCurrency AS SaleCurr " & _
                        "FROM DesDetails a INNER JOIN DesTitle b ON a.DesNo = b.DesNo AND a.DesYear = b.DesYear " & _
                        "                  INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "                  LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & " " & _
                        "WHERE  b.DesNo <> 0 " & strDate & strAll & " " & _
                        IIf(ckBxStation.Checked = True, " AND StationId = @StationId ", " ") & " " & _
                        "GROUP BY a.ProdNumber, ProdName, b.DesCurrency, Type.TypeName, Stock.Vat) " & _
                        "  " & _
                        "  ,vDesSum AS ( " & _
                        "SELECT a.ProdNumber, a.TypeName, a.ProdName, SUM(a.SumQty) AS SumQty, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(e.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(e.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(e.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                        "FROM vDesD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CostCurr = d.CurrNo2 " & _
                        "             LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) e ON a.SaleCurr = e.CurrNo2 " & _
                        "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat) " & _
                        "  " & _
                        "SELECT 'Destruction' AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                        "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, VAT, " & _
                        "       SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                        "FROM vDesSum "

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With


                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End If

                '#Proforma#
                If ckBxProforma.Checked = True Then
                    'Change Label
                    Dim strLabelProforma As String = "Proforma"
                    ' When the character at position 65 of pCurrentConfig is 1, rows are labelled
                    ' Prescription instead of Proforma. The totals loop below accepts either
                    ' label.
                    If pCurrentConfig.Substring(65, 1) = 1 Then
                        strLabelProforma = "Prescription"
                    End If

                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate As String
                        strDate = ""
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.ProformaDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.ProformaDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Proforma cost takes VAT, the line discount and ProformaGlobalDisc, while
                        ' sale is VAT-inclusive only. Both sides convert from ProformaCurrency.
                        ' This query adds no station condition.
                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                          "  , vProformaD AS ( " & _
                        "SELECT a.ProdNumber, Type.TypeName, Stock.ProdName, " & _
                        "       SUM(a.Quantity) AS SumQty, " & _
                        "       SUM((((((a.Cost*((a.VAT)/100+1))*a.Quantity)*(100-a.Discount)/100)*(100-b.ProformaGlobalDisc)/100))) AS SumCost, " & _
                        "       SUM(((a.Sale*((a.VAT)/100+1))*a.Quantity)) AS SumSale, " & _
                        "       Stock.Vat, b.ProformaCurrency AS CostCurr, b.ProformaCurrency AS SaleCurr " & _
                        "FROM ProformaDetails a INNER JOIN ProformaTitle b ON a.ProformaNo = b.ProformaNo AND a.ProformaYear = b.ProformaYear " & _
                        "                       INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "                       LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & " " & _
                        "WHERE  b.ProformaNo <> 0 " & strDate & strAll & " " & _
                        "GROUP BY a.ProdNumber, ProdName, b.ProformaCurrency, Type.TypeName, Stock.Vat) " & _
                        "  " & _
                        " ,vProformaSum AS ( " & _
                        "SELECT a.ProdNumber, a.ProdName, a.TypeName, SUM(a.SumQty) AS SumQty, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(e.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(e.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(e.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                        "FROM vProformaD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CostCurr = d.CurrNo2 " & _
                        "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) e ON a.SaleCurr = e.CurrNo2 " & _
                        "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat) " & _
                        "  " & _
                        "SELECT '" & strLabelProforma & "' AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                        "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, VAT, " & _
                        "       SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                        "FROM vProformaSum "

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                End If

                ' Transfers take VAT-inclusive cost and sale with no discounts, and convert both
                ' from TrsCurrency.
                If ckBxTransfers.Checked = True Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate As String
                        strDate = ""
                        If rbtnRequestDate.Checked = True Then
                            strDate = strDate & " AND (CAST(CONVERT(char, b.TrsDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, b.TrsDate, 112) AS DateTime) <= @Date2) "
                        End If

                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                        " " & _
                        " ,vTrsD AS ( " & _
                        "SELECT a.ProdNumber, Type.TypeName, Stock.ProdName, " & _
                        "       SUM(a.Quantity) AS SumQty, " & _
                        "       SUM((a.Cost*((a.VAT)/100+1))*a.Quantity) AS SumCost, " & _
                        "       SUM((a.Sale*((a.VAT)/100+1))*a.Quantity) AS SumSale, " & _
                        "       Stock.Vat, b.TrsCurrency AS CostCurr, b.TrsCurrency AS SaleCurr " & _
                        "FROM TrsDetails a INNER JOIN TrsTitle b ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear " & _
                        "                  INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "                  LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & " " & _
                        "WHERE  b.TrsNo <> 0 " & strDate & strAll & " " & _
                        IIf(ckBxStation.Checked = True, " AND StationId = @StationId ", " ") & " " & _
                        "GROUP BY a.ProdNumber, ProdName, b.TrsCurrency, Type.TypeName, Stock.Vat) " & _
                        "  " & _
                        "  ,vTrsSum AS ( " & _
                        "SELECT a.ProdNumber, a.TypeName, a.ProdName, SUM(a.SumQty) AS SumQty, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumCost*COALESCE(d.CurrRate2,1) ELSE (a.SumCost/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END) AS SumCost, " & _
                        "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumSale*COALESCE(e.CurrRate2,1) ELSE (a.SumSale/(CASE WHEN COALESCE(e.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(e.CurrRate2,1) END)) END) AS SumSale, a.Vat " & _
                        "FROM vTrsD a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.CostCurr = d.CurrNo2 " & _
                        "             LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) e ON a.SaleCurr = e.CurrNo2 " & _
                        "GROUP BY a.ProdNumber, a.ProdName, a.TypeName, a.Vat) " & _
                        "  " & _
                        "SELECT 'Transfer' AS 'Transaction', TypeName AS Type, ProdName AS Description, SumQty AS Qty, " & _
                        "       (SumCost / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Cost, " & _
                        "	    (SumSale / (CASE WHEN SumQty = 0 THEN 1 ELSE SumQty END)) AS Sale, VAT, " & _
                        "       SumCost AS 'Total Cost', SumSale AS 'Total Sale', ProdNumber AS Code " & _
                        "FROM vTrsSum "
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End If

            End With

        ElseIf RBtnOffers.Checked = True Then


            ' Offers list, per purchase order and product, the paid quantity next to the free
            ' quantity, where free means ComDetails rows with Offer = 1. Nothing runs here unless
            ' purchases is ticked.
            If ckBxPurchases.Checked = True Then
                With DA
                    .SelectCommand = New SqlCommand
                    With .SelectCommand

                        .Connection = objConn
                        .CommandTimeout = 600
                        Dim strDate, strAll2 As String

                        strDate = ""
                        If rbtnRequestDate.Checked = True Then
                            ' The date bounds use a.ComDate because the final query's a is v2,
                            ' which already carries the truncated order date from v1.
                            strDate = strDate & " AND (CAST(CONVERT(char, a.ComDate, 112) AS DateTime) >= @Date1) " & _
                                     " AND (CAST(CONVERT(char, a.ComDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Same supplier-swap copy as in the purchases block.
                        strAll2 = strAll
                        If ckBxPurchases.Checked = True And ckBxSupplierPurchase.Checked = True Then
                            strAll2 = strAll2.Replace("Stock.SupNo", "b.SupNo")
                        End If

                        ' v1 sums quantity per order, product and Offer flag, with average cost
                        ' after the line discount and average sale, both converted to the chosen
                        ' currency. v2 adds a zero-quantity paid row for any order and product
                        ' that has only free lines. The final select keeps paid rows that have a
                        ' matching free row. Example: 10 paid and 2 free at cost 5 give Qty 10,
                        ' Offer 2 and Total Cost 2*5 = 10.
                        .CommandText = "WITH vZone AS ( " & _
                        "SELECT DISTINCT a.ProdNumber, a.WareNo, a.Qty, COALESCE(b.ZoneNo,0) AS ZoneNo " & _
                        "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                        "      FROM Items " & _
                        "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                        "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                        "  ,v1 AS ( " & _
                        "SELECT a.ComNo, a.ComYear, CAST(CONVERT(char, c.ComDate, 112) AS DateTime) AS ComDate, c.EmpNo, a.ProdNumber, " & _
                        "SUM(a.Quantity) AS Quantity, a.Offer, " & _
                        "       AVG((CASE WHEN @CurrNo = 1 THEN (a.Cost*(100-a.Discount)/100)*COALESCE(d.CurrRate2,1) ELSE (a.Cost*(100-a.Discount)/100)/COALESCE(d.CurrRate2,1) END)) AS Cost, " & _
                        "       AVG((CASE WHEN @CurrNo = 1 THEN (a.Sale*COALESCE(b.CurrRate2,1)) ELSE (a.Sale/COALESCE(b.CurrRate2,1)) END)) AS Sale, @CurrNo AS CurrNo " & _
                        "FROM ComDetails a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.SaleCurr = b.CurrNo2 " & _
                        "                  LEFT OUTER JOIN ComTitle c ON a.ComNo = c.ComNo AND a.ComYear = c.ComYear " & _
                        "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON c.ComCurrency = d.CurrNo2 " & _
                        "                  GROUP BY a.ComNo, a.ComYear, a.ProdNumber, a.Offer, CAST(CONVERT(char, c.ComDate, 112) AS DateTime), c.EmpNo) " & _
                        "  ,v2 AS ( " & _
                        "SELECT ComNo, ComYear, ComDate, EmpNo, ProdNumber, Quantity, Offer, Cost, Sale, CurrNo " & _
                        "FROM v1  " & _
                        "UNION ALL " & _
                        "SELECT a.ComNo, a.ComYear, a.ComDate, a.EmpNo, a.ProdNumber, 0 AS Quantity, 0 AS Offer, a.Cost, a.Sale, a.CurrNo " & _
                        "FROM v1 a LEFT OUTER JOIN (SELECT ComNo, ComYear, ProdNumber, Quantity, Offer FROM v1 WHERE Offer = 0) b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear AND a.ProdNumber = b.ProdNumber " & _
                        "WHERE b.ComNo IS NULL) " & _
                        " SELECT a.ComDate AS Date, 'Offer ' +LTRIM(STR(a.ComNo))+'/'+LTRIM(STR(a.ComYear)) AS 'Transaction', Type.TypeName AS Type, " & _
                        "       Stock.ProdName AS Description, a.Quantity AS Qty, b.Quantity AS Offer, a.Cost, a.Sale, Stock.VAT, " & _
                        "       (b.Quantity*a.Cost) AS 'Total Cost', (b.Quantity*a.Sale) AS 'Total Sale', a.ProdNumber AS Code, a.ComNo AS InvNo, a.ComYear AS InvYear " & _
                        "FROM v2 a LEFT OUTER JOIN (SELECT ComNo, ComYear, ProdNumber, Quantity FROM v2 WHERE Offer = 1) b ON a.ComNo = b.ComNo " & _
                        "                       AND a.ComYear = b.ComYear AND a.ProdNumber = b.ProdNumber " & _
                        "          INNER JOIN Stock ON a.ProdNumber = Stock.ProdNumber " & _
                        "          LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo " & _
                        " " & strJoin & Zone & _
                        " WHERE a.Offer = 0 AND b.ComNo IS NOT NULL " & strDate & strAll2 & _
                        " ORDER BY a.ComDate, a.ComYear, a.ComNo, Stock.ProdName "

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                        For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                            .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                        Next

                    End With

                    Try
                        .Fill(DT)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    'Barre Progressive 
                    PrgsBar.PerformStep()

                End With
            End If

        ElseIf RBtnInventory.Checked = True Then

            'Inventory
            With DA
                ' Inventory rolls current stock back to @Date1. Quantities sold and returned since
                ' then are added, and quantities bought are subtracted. Example: 50 on hand, 20
                ' sold, 5 returned and 30 bought give 50 + 20 + 5 - 30 = 45. @Date2 is passed, but
                ' this query uses only @Date1.
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandTimeout = 600

                    ' VStock starts from every Stock product, using 0 when a product has no Items
                    ' rows, so the INNER JOIN to VQty keeps every product. The final Qty <> 0 test
                    ' then drops products that net to zero. The totals multiply AvgCost and Sale
                    ' by this rolled-back Qty.
                    .CommandText = "WITH VItems AS (SELECT IteNo, SUM(COALESCE(Items.IteQty, 0)) AS IteQty FROM ITEMS " & _
                                       "GROUP BY IteNo), " & _
                         " VStock AS (SELECT a.ProdNumber AS Code, a.ProdName AS Description, COALESCE(IteQty, 0) AS Qty " & _
                         "           FROM   Stock a LEFT OUTER JOIN VItems b ON a.ProdNumber = b.IteNo), " & _
                         "                    " & _
                         "VSale AS (SELECT b.ProdNumber AS Code, SUM(COALESCE(b.Quantity,0)) AS Qty " & _
                         "          FROM   BillTitle a INNER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                         "          WHERE  CAST(CONVERT(char, a.BillDate, 112) AS DateTime) >= @Date1 " & _
                         "          GROUP BY b.ProdNumber), " & _
                         " " & _
                         "VCom AS " & _
                         " (SELECT b.ProdNumber AS Code, SUM(COALESCE(b.Quantity,0)) AS Qty " & _
                         "          FROM   ComTitle a INNER JOIN ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                         "          WHERE  CAST(CONVERT(char, a.ComDate, 112) AS DateTime) >= @Date1 " & _
                         "          GROUP BY b.ProdNumber), " & _
                         " " & _
                         "VRet AS " & _
                         " (SELECT b.ProdNumber AS Code, SUM(COALESCE(b.Quantity,0)) AS Qty " & _
                         "          FROM   RetTitle a INNER JOIN RetDetails b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                         "          WHERE  CAST(CONVERT(char, a.RetDate, 112) AS DateTime) >= @Date1 " & _
                         "          GROUP BY b.ProdNumber), " & _
                         " " & _
                         "VQty AS " & _
                         " (SELECT a.Code, ((COALESCE(a.Qty,0) + COALESCE(b.Qty,0) + COALESCE(d.Qty,0)) - COALESCE(c.Qty,0)) AS Qty " & _
                          "		   FROM   VStock a LEFT OUTER JOIN VSale b ON a.Code = b.Code " & _
                          "                          LEFT OUTER JOIN VCom c  ON a.Code = c.Code " & _
                          "                          LEFT OUTER JOIN VRet d  ON a.Code = d.Code), " & _
                 " vZone AS ( " & _
                 "SELECT DISTINCT a.ProdNumber " & _
                 "FROM (SELECT IteNo AS ProdNumber, IteWare AS WareNo, SUM(IteQty) AS Qty " & _
                 "      FROM Items " & _
                 "      GROUP BY IteNo, IteWare) a LEFT OUTER JOIN ProdZone b ON a.ProdNumber = b.ProdNumber AND a.WareNo = b.WareNo " & _
                 "WHERE a.Qty > 0 AND COALESCE(b.ZoneNo,0) = 0 " & WareZone & ") " & _
                 " SELECT 'Inventory' AS 'Transaction', Type.TypeName AS Type, ProdName AS Description, Qty, " & _
                        "       ((CASE WHEN @CurrNo = 1 THEN AvgCost*COALESCE(c.CurrRate2,1) ELSE (AvgCost/(CASE WHEN COALESCE(c.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(c.CurrRate2,1) END)) END)) AS Cost, " & _
                        "       ((CASE WHEN @CurrNo = 1 THEN Sale*COALESCE(d.CurrRate2,1)    ELSE (Sale/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END)) AS Sale, " & _
                        "       ((CASE WHEN @CurrNo = 1 THEN (AvgCost*Qty)*COALESCE(c.CurrRate2,1) ELSE ((AvgCost*Qty)/(CASE WHEN COALESCE(c.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(c.CurrRate2,1) END)) END)) AS 'Total Cost', " & _
                        "       ((CASE WHEN @CurrNo = 1 THEN (Sale*Qty)*COALESCE(d.CurrRate2,1)    ELSE ((Sale*Qty)/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(d.CurrRate2,1) END)) END)) AS 'Total Sale', " & _
                        "       Stock.VAT, Stock.ProdNumber AS 'Code' " & _
                        "FROM Stock INNER JOIN VQty b ON Stock.ProdNumber = Code " & _
                        "           LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) c ON Stock.AvgCostCurr = c.CurrNo2 " & _
                        "           LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON Stock.SaleCurr = d.CurrNo2 " & strJoin & _
                        "            LEFT OUTER JOIN Type ON Stock.ProdType = Type.TypeNo            " & Zone & " WHERE Qty <> 0 " & strAll & ""


                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' Each product's AvgCost is converted with the rate of its AvgCostCurr, and
                    ' its Sale with the rate of its SaleCurr. The same multiply-or-divide rule
                    ' applies as in the movement queries.
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    For Each filterValue As KeyValuePair(Of String, Object) In filterValues
                        .Parameters.AddWithValue(filterValue.Key, filterValue.Value)
                    Next

                End With

                Try
                    .Fill(DT)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                'Barre Progressive 
                PrgsBar.PerformStep()

            End With

        End If

        'Fill DataGrid
        DV = Nothing
        ' The grid is bound through a DataView over DT. Clearing DataSource first makes the grid
        ' build its columns again, because offers rows bring Date, Offer, InvNo and InvYear
        ' columns that the other modes lack.
        DV = New DataView(DT)

        grdListMove.DataSource = Nothing
        grdListMove.DataSource = DV

        ' Sorting by Description is skipped when there are no rows, and in offers mode, where the
        ' SQL order by date and order number is kept.
        If grdListMove.RowCount <> 0 AndAlso RBtnOffers.Checked = False Then
            grdListMove.Sort(grdListMove.Columns("Description"), System.ComponentModel.ListSortDirection.Ascending)
        End If

        ' Column settings below address the SQL aliases by name, so renaming an alias in a query
        ' means changing it here too. Columns that only some modes produce are checked with
        ' Contains first.
        With grdListMove

            'ITEM
            .Columns("Transaction").Width = 70

            ' Description is widened to 210 when pBelbeNor is on, which is the case where Total
            ' Cost is hidden below.
            If pBelbeNor = True Then
                .Columns("Description").Width = 210
            Else
                .Columns("Description").Width = 145
            End If

            'QTE
            .Columns("Qty").Width = 65
            .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'offre

            If .Columns.Contains("Offer") = True Then
                ' Only offers rows have an Offer column; it holds the free quantity.
                .Columns("Offer").Width = 65
                .Columns("Offer").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

            'offre
            If .Columns.Contains("InvNo") = True Then
                ' InvNo and InvYear come only from offers rows. They are hidden but stay in the
                ' bound data.
                .Columns("InvNo").Visible = False
            End If


            'offre
            If .Columns.Contains("InvYear") = True Then
                .Columns("InvYear").Visible = False
            End If

            ' A Date column appears only in offers mode. Dates show as day/month/year, and
            ' Transaction is widened to fit the "Offer number/year" label.
            If .Columns.Contains("Date") = True Then
                With .Columns("Date")
                    .Width = 80
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("Transaction").Width = 100
            End If

            ' The per-unit Cost column is hidden in both branches; the branches differ only in
            ' whether a width is set.
            With .Columns("Cost")
                .HeaderText = "Avg Cost"
                If pBelbeNor = True Then
                    .Visible = False
                Else
                    .Visible = False
                    .Width = 80
                End If
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            'COUT MOYEN
            'SALE = AVG COST
            With .Columns("Sale")
                ' Sale is the visible unit column. With pBelbeNor on, its header reads Avg Cost,
                ' which matches Total Sale being headed Total Cost below.
                .Width = 80
                If pBelbeNor = True Then
                    .HeaderText = "Avg Cost"
                Else
                    .HeaderText = "Avg Sale"
                End If
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            'VAT
            With .Columns("VAT")
                ' VAT is hidden when the character at position 4 of pCurrentConfig is 0.
                If pCurrentConfig.Substring(4, 1) = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            'Total Cost
            With .Columns("Total Cost")
                ' With pBelbeNor on, Total Cost is hidden, leaving Total Sale as the only total
                ' column.
                If pBelbeNor = True Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 80
                End If
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            'Total Sale
            With .Columns("Total Sale")
                ' Total Sale is always visible. Its header changes with pBelbeNor, but its values
                ' do not.
                .Width = 80
                .Visible = True
                If pBelbeNor = True Then
                    .HeaderText = "Total Cost"
                Else
                    .HeaderText = "Total Sale"
                End If
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            'Code
            .Columns("Code").Width = 55
            .Columns("Code").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim newDataGridViewCellStyle As DataGridViewCellStyle
            newDataGridViewCellStyle = New DataGridViewCellStyle
            newDataGridViewCellStyle.BackColor = Color.LightCyan

            .AlternatingRowsDefaultCellStyle = newDataGridViewCellStyle

        End With

        'Calcul les totaux
        SumReturnsQty = 0 : SumPurchasesQty = 0 : SumSalesQty = 0 : SumDestructionsQty = 0 : SumProformasQty = 0 : SumTransfersQty = 0
        SumPurchasesCost = 0 : SumReturnsCost = 0 : SumSalesCost = 0 : SumDestructionsCost = 0 : SumProformasCost = 0 : SumTransfersCost = 0
        SumPurchasesSale = 0 : SumReturnsSale = 0 : SumSalesSale = 0 : SumDestructionsSale = 0 : SumProformasSale = 0 : SumTransfersSale = 0

        ' Totals are read back from the grid rows by each row's Transaction text. Sale and
        ' Transaction go to sales. Purchase, Inventory and any label starting with Offer go to the
        ' purchase sums, which is how offers and inventory reuse the purchase boxes. Proforma and
        ' Prescription go to proforma. A row with any other label is not counted. Example: sale
        ' rows with Total Sale 30.78 and 12 sum to 42.78.
        For z As Integer = 0 To grdListMove.RowCount - 1
            If grdListMove.Item("Transaction", z).Value = "Sale" Or grdListMove.Item("Transaction", z).Value = "Transaction" Then

                'Qty
                SumSalesQty = SumSalesQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumSalesCost = SumSalesCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumSalesSale = SumSalesSale + grdListMove.Item("Total Sale", z).Value

            ElseIf grdListMove.Item("Transaction", z).Value = "Purchase" Or grdListMove.Item("Transaction", z).Value = "Inventory" _
                   Or grdListMove.Item("Transaction", z).Value.ToString.StartsWith("Offer") Then

                'Qty
                SumPurchasesQty = SumPurchasesQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumPurchasesCost = SumPurchasesCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumPurchasesSale = SumPurchasesSale + grdListMove.Item("Total Sale", z).Value

            ElseIf grdListMove.Item("Transaction", z).Value = "Return" Then

                'Qty
                SumReturnsQty = SumReturnsQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumReturnsCost = SumReturnsCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumReturnsSale = SumReturnsSale + grdListMove.Item("Total Sale", z).Value

            ElseIf grdListMove.Item("Transaction", z).Value = "Destruction" Then

                'Qty
                SumDestructionsQty = SumDestructionsQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumDestructionsCost = SumDestructionsCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumDestructionsSale = SumDestructionsSale + grdListMove.Item("Total Sale", z).Value

            ElseIf grdListMove.Item("Transaction", z).Value = "Proforma" Or grdListMove.Item("Transaction", z).Value = "Prescription" Then

                'Qty 
                SumProformasQty = SumProformasQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumProformasCost = SumProformasCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumProformasSale = SumProformasSale + grdListMove.Item("Total Sale", z).Value

            ElseIf grdListMove.Item("Transaction", z).Value = "Transfer" Then

                'Qty
                SumTransfersQty = SumTransfersQty + grdListMove.Item("Qty", z).Value
                'Cost
                SumTransfersCost = SumTransfersCost + grdListMove.Item("Total Cost", z).Value
                'Sale
                SumTransfersSale = SumTransfersSale + grdListMove.Item("Total Sale", z).Value

            End If
        Next

        'Text Totaux Qty
        If RBtnInventory.Checked = True Then
            ' In inventory mode only the purchase quantity box is used, labelled Inventory.
            txtTotPurchasesQty.Text = "Inventory: " & CDec(SumPurchasesQty).ToString("n0")
        Else
            ' With pBelbeNor on, the sales quantity is labelled Transactions, matching the
            ' Transaction label that the sales query gives its rows then.
            If pBelbeNor = True Then
                txtTotSalesQty.Text = "Transactions: " & CDec(SumSalesQty).ToString("n0")
            Else
                txtTotSalesQty.Text = "Sales: " & CDec(SumSalesQty).ToString("n0")
            End If
            txtTotPurchasesQty.Text = "Purchases: " & CDec(SumPurchasesQty).ToString("n0")
            txtTotReturnsQty.Text = "Returns: " & CDec(SumReturnsQty).ToString("n0")
            txtTotDestructionsQty.Text = "Destructions: " & CDec(SumDestructionsQty).ToString("n0")
            ' The proforma label uses the checkbox's own text.
            txtTotProformasQty.Text = ckBxProforma.Text & ": " & CDec(SumProformasQty).ToString("n0")
            txtTotTransfersQty.Text = "Transfers: " & CDec(SumTransfersQty).ToString("n0")
        End If

        ' Amounts carry the selected currency name as a suffix, unless the first character of
        ' pCurrentConfig is 0; in that case no currency is shown.
        Currency = cboCurr.Text
        If pCurrentConfig.Substring(0, 1) = 0 Then
            Currency = ""
        End If

        ' Headings are reset on each run because the inventory and pBelbeNor branches below blank
        ' some of them.
        lblQty.Text = "Qty"
        lblCost.Text = "Cost"
        lblSales.Text = "Sales"

        ' The record count is the number of grid rows, so in grouped runs each product-period row
        ' counts once.
        txtTotItems.Text = "Records: " & CDec(grdListMove.RowCount).ToString("n0")

        ' In inventory mode with pBelbeNor on, only one figure is shown: the summed Total Sale
        ' column, which the grid heads Total Cost.
        If RBtnInventory.Checked = True Then
            If pBelbeNor = True Then
                lblSales.Text = ""
                lblQty.Text = ""
                txtTotPurchasesQty.Text = "Inventory: "
                txtTotPurchasesCost.Text = CDec(SumPurchasesSale).ToString("n2") & " " & Currency
                txtTotPurchasesSale.Text = ""
            Else
                ' Without pBelbeNor, both the inventory value at cost and the value at sale price
                ' are shown, in the purchase cost and purchase sale boxes.
                txtTotPurchasesCost.Text = "Inventory: " & CDec(SumPurchasesCost).ToString("n2") & " " & Currency
                txtTotPurchasesSale.Text = "Sales: " & CDec(SumPurchasesSale).ToString("n2") & " " & Currency
            End If
        Else
            ' Sets every movement total first. The pBelbeNor block and the unticked-type blocks
            ' below overwrite some of these, so this order must stay.
            txtTotSalesCost.Text = CDec(SumSalesCost).ToString("n2") & " " & Currency
            txtTotSalesSale.Text = CDec(SumSalesSale).ToString("n2") & " " & Currency
            txtTotPurchasesCost.Text = CDec(SumPurchasesCost).ToString("n2") & " " & Currency
            txtTotPurchasesSale.Text = CDec(SumPurchasesSale).ToString("n2") & " " & Currency

            txtTotReturnsCost.Text = CDec(SumReturnsCost).ToString("n2") & " " & Currency
            txtTotReturnsSale.Text = CDec(SumReturnsSale).ToString("n2") & " " & Currency

            txtTotDestructionsCost.Text = CDec(SumDestructionsCost).ToString("n2") & " " & Currency
            txtTotDestructionsSale.Text = CDec(SumDestructionsSale).ToString("n2") & " " & Currency

            txtTotProformasCost.Text = CDec(SumProformasCost).ToString("n2") & " " & Currency
            txtTotProformasSale.Text = CDec(SumProformasSale).ToString("n2") & " " & Currency

            txtTotTransfersCost.Text = CDec(SumTransfersCost).ToString("n2") & " " & Currency
            txtTotTransfersSale.Text = CDec(SumTransfersSale).ToString("n2") & " " & Currency

            ' With pBelbeNor on, the cost boxes are rewritten and the sale boxes blanked, to match
            ' the grid where the Total Sale column is headed Total Cost.
            If pBelbeNor = True Then
                lblSales.Text = ""

                txtTotSalesCost.Text = CDec(SumSalesSale).ToString("n2") & " " & Currency
                txtTotSalesSale.Text = ""

                txtTotPurchasesCost.Text = CDec(SumPurchasesSale).ToString("n2") & " " & Currency
                txtTotPurchasesSale.Text = ""

                txtTotReturnsCost.Text = CDec(SumReturnsSale).ToString("n2") & " " & Currency
                txtTotReturnsSale.Text = ""

                txtTotDestructionsCost.Text = CDec(SumDestructionsSale).ToString("n2") & " " & Currency
                txtTotDestructionsSale.Text = ""

                txtTotProformasCost.Text = CDec(SumProformasSale).ToString("n2") & " " & Currency
                txtTotProformasSale.Text = ""

                txtTotTransfersCost.Text = CDec(SumTransfersSale).ToString("n2") & " " & Currency
                txtTotTransfersSale.Text = ""
            End If
        End If

        ' Boxes of unticked types are blanked last, overriding anything written above. In
        ' inventory mode the totals sit in the purchase boxes, so they are blanked as well when
        ' purchases is not ticked.
        If ckBxSales.Checked = False Then
            txtTotSalesQty.Text = ""
            txtTotSalesCost.Text = ""
            txtTotSalesSale.Text = ""
        End If
        If ckBxPurchases.Checked = False Then
            txtTotPurchasesQty.Text = ""
            txtTotPurchasesCost.Text = ""
            txtTotPurchasesSale.Text = ""
        End If
        If ckBxReturns.Checked = False Then
            txtTotReturnsQty.Text = ""
            txtTotReturnsCost.Text = ""
            txtTotReturnsSale.Text = ""
        End If
        If ckBxDestructions.Checked = False Then
            txtTotDestructionsQty.Text = ""
            txtTotDestructionsCost.Text = ""
            txtTotDestructionsSale.Text = ""
        End If
        If ckBxProforma.Checked = False Then
            txtTotProformasQty.Text = ""
            txtTotProformasCost.Text = ""
            txtTotProformasSale.Text = ""
        End If
        If ckBxTransfers.Checked = False Then
            txtTotTransfersQty.Text = ""
            txtTotTransfersCost.Text = ""
            txtTotTransfersSale.Text = ""
        End If

        ' Print and export are enabled only when the run returned rows.
        If DT.Rows.Count <> 0 Then
            btnPrint.Enabled = True
            btnExport.Enabled = True
        Else
            btnPrint.Enabled = False
            btnExport.Enabled = False
        End If

        ' The bar is hidden only on this normal path; the early returns in the Catch blocks leave
        ' it shown.
        PrgsBar.Visible = False

    End Sub


#End Region

End Class
