Imports System.Data.SqlClient
Imports System.IO
Imports MultiLibrary.AlvetraClass

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

#Region "Record"
    ''' <summary>
    ''' Loads the one product that stands at position IntRow of the list sorted by strSortColumn
    ''' (then by code), with the filter ItemsList hands over in strStockWhereCondition. With
    ''' blnLast False the position is first moved to the row whose sort column holds strFindValue.
    ''' IntCountAllRow gets the length of the list.
    ''' </summary>
    Private Sub FillDataNew(ByVal strSortColumn As String, ByVal strFindValue As String, ByVal blnLast As Boolean)
        ' The two queries below share this prefix, so the count and the detail row use the same
        ' numbering. v0 holds the filtered products once each, with the join and where texts
        ' pasted in as they stand. v numbers them by the sort column and then by ProdNumber, so
        ' equal names keep a fixed order by code. FindCol repeats the sort column so that one
        ' query can search whichever column is in use.
        Dim strList As String = "WITH v0 AS (SELECT DISTINCT Stock.ProdNumber, Stock.ProdName FROM Stock " & strStockJoinCondition & _
                                " WHERE Stock.ProdNumber IS NOT NULL " & strStockWhereCondition & "), " & _
                                "v AS (SELECT ROW_NUMBER() OVER (ORDER BY " & strSortColumn & ", ProdNumber) AS RowNo, ProdNumber, " & strSortColumn & " AS FindCol FROM v0) "
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' COUNT(*) gives the length of the list. MIN picks the first row whose sort value
            ' equals @Find, and it is NULL when nothing matches or the list is empty. Example:
            ' sorted by name, rows A(code 5), B(code 2) and B(code 9) are numbered 1, 2 and 3, so
            ' finding "B" gives FindRow 2, the lower code.
            .CommandText = strList & "SELECT COUNT(*) AS Nbr, MIN(CASE WHEN FindCol = @Find THEN RowNo END) AS FindRow FROM v"
            ' The filter text names these parameters, and each command sends that text, so each
            ' command gets its own set.
            AddStockWhereParameters(cmd)
            ' Codes are compared as integers. Val reads the leading number of the text, so ""
            ' gives 0 and "12abc" gives 12. Any other sort column is compared as text.
            If strSortColumn = "ProdNumber" Then
                .Parameters.AddWithValue("@Find", CInt(Val(strFindValue)))
            Else
                .Parameters.AddWithValue("@Find", strFindValue)
            End If
        End With
        Dim DTCount As New DataTable
        ' If the count fails, the method returns before IntRow, DTDetails or DV change, so the
        ' product already shown stays bound.
        Try
            Dim DACount As New SqlDataAdapter(cmd)
            DACount.Fill(DTCount)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' An aggregate with no GROUP BY returns exactly one row, even on an empty list, so Rows(0)
        ' is there whenever the fill succeeded.
        IntCountAllRow = DTCount.Rows(0).Item("Nbr")
        ' The position jumps to the match only for a find (blnLast False) with a non-empty value
        ' that was found. Otherwise IntRow keeps its current value, which is how the move buttons
        ' and loading the last row reuse this method.
        If blnLast = False And strFindValue <> "" And Not IsDBNull(DTCount.Rows(0).Item("FindRow")) Then
            IntRow = DTCount.Rows(0).Item("FindRow")
        End If
        ' Clamped first to the count and then to 1. Example: IntRow 7 with 5 rows becomes 5. With
        ' 0 rows it becomes 0 and then 1; the detail query then returns nothing and ShowPosition
        ' shows "0 of 0".
        If IntRow > IntCountAllRow Then IntRow = IntCountAllRow
        If IntRow < 1 Then IntRow = 1

        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The stock row at position @RowNo comes with its supplier name and with
                ' min/avg/max for the configured warehouse. COALESCE falls back to the Stock
                ' columns when that warehouse has no QtyMinMax row. The LEFT joins keep the
                ' product when either partner row is missing.
                .CommandText = strList & _
                    "SELECT a.*, b.SupName, COALESCE(c.QtyMin, a.QtyMin) AS WareQtyMin, COALESCE(c.QtyAvg, a.QtyAvg) AS WareQtyAvg, COALESCE(c.QtyMax, a.QtyMax) AS WareQtyMax " & _
                    "FROM v INNER JOIN Stock a ON v.ProdNumber = a.ProdNumber " & _
                    "       LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo " & _
                    "       LEFT OUTER JOIN QtyMinMax c ON a.ProdNumber = c.ProdNumber AND c.WareNo = @WareNo " & _
                    "WHERE v.RowNo = @RowNo"
                AddStockWhereParameters(DA.SelectCommand)
                ' This is the same warehouse btnNew writes into QtyMinMax, so a product saved
                ' there reads its own quantities back here.
                .Parameters.AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                .Parameters.AddWithValue("@RowNo", IntRow)
            End With
            ' A new table is made on each call. If the fill fails it stays empty, and ShowPosition
            ' then shows the empty-list state.
            DTDetails = New DataTable
            Try
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        DV = New DataView(DTDetails)
        ' DV is rebuilt over the new table and its CurrencyManager taken from the form's binding
        ' context. ShowPosition reads DV(0).
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
    End Sub

    ''' <summary>
    ''' The filter of ItemsList names its own boxes as parameters, so their values come from there.
    ''' </summary>
    Private Sub AddStockWhereParameters(ByVal cmd As SqlCommand)
        ' With neither a join text nor a where text, the query names none of these parameters, so
        ' none are added.
        If strStockWhereCondition = "" And strStockJoinCondition = "" Then Exit Sub
        With cmd.Parameters
            ' Every value is read as it stands now from the boxes of the ItemsList form and sent
            ' as text, so the server converts it wherever the filter compares it with a number
            ' column.
            .AddWithValue("@ProdNumber", ItemsList.txtItemNo.Text)
            .AddWithValue("@ProdType", ItemsList.txtTypNo.Text)
            .AddWithValue("@SupNo", ItemsList.txtSupNo.Text)
            .AddWithValue("@CountryNo", ItemsList.txtCountNo.Text)
            .AddWithValue("@BrandNo", ItemsList.txtBrandNo.Text)
            .AddWithValue("@DosageNo", ItemsList.txtFormNo.Text)
            .AddWithValue("@WtVolNo", ItemsList.txtWtVolNo.Text)
            .AddWithValue("@GenerNo", ItemsList.txtGenericNo.Text)
            .AddWithValue("@FamNo", ItemsList.txtFamilyNo.Text)
            .AddWithValue("@ZoneNo", ItemsList.txtZoneNo.Text)
            .AddWithValue("@BinNo", ItemsList.txtBinNo.Text)
            .AddWithValue("@IteWare", ItemsList.txtWarehouseNo.Text)
            .AddWithValue("@OrgNo", ItemsList.txtOrgNo.Text)
            .AddWithValue("@Price1", ItemsList.txtPrice1.Text)
            .AddWithValue("@Price2", ItemsList.txtPrice2.Text)
        End With
    End Sub

    ''' <summary>
    ''' Puts the loaded product into the controls, with its barcodes, quantities, pictures and the
    ''' grids of the open tabs.
    ''' </summary>
    Private Sub ShowPosition()
        ' On an empty list only the code, name and position text are reset. The other controls
        ' keep the values of the last product shown.
        If DV.Count = 0 Then
            txtProdNumber.Text = ""
            txtProdName.Text = ""
            txtRecordPosition.Text = "0 of 0"
            FillGrdBarcode()
            Exit Sub
        End If

        With DV(0).Row
            ' Read without ToString. v0 keeps only non-NULL codes and the join matches on the
            ' code, so this value is never DBNull here.
            txtProdNumber.Text = .Item("ProdNumber")
            txtProdName.Text = .Item("ProdName").ToString
            txtProdBarcode.Text = .Item("ProdBarcode").ToString
            ' A NULL key is turned into 0 before it is assigned. IIf evaluates both branches, but
            ' only the chosen one is assigned.
            cboProdType.SelectedValue = IIf(IsDBNull(.Item("ProdType")), 0, .Item("ProdType"))
            txtSupNo.Text = .Item("SupNo").ToString
            txtSupName.Text = .Item("SupName").ToString
            cboCountry.SelectedValue = IIf(IsDBNull(.Item("CountryNo")), 0, .Item("CountryNo"))
            cboBrand.SelectedValue = IIf(IsDBNull(.Item("BrandNo")), 0, .Item("BrandNo"))
            cboDosageForm.SelectedValue = IIf(IsDBNull(.Item("DosageNo")), 0, .Item("DosageNo"))
            cboWeightVol.SelectedValue = IIf(IsDBNull(.Item("WtVolNo")), 0, .Item("WtVolNo"))
            ' CInt rounds a stored fraction to a whole number before it is shown.
            txtProdInside.Text = CInt(IIf(IsDBNull(.Item("InsideNo")), 0, .Item("InsideNo")))
            nupUnits.Value = IIf(IsDBNull(.Item("Units")), 0, .Item("Units"))
            CkbNSSF.Checked = IIf(IsDBNull(.Item("NSSF")), False, .Item("NSSF"))
            ' "n2" shows two decimals with the culture's group separator, for example 1234.5 as
            ' "1,234.50". CalculatePrices strips commas before Val, which would otherwise stop at
            ' the first comma.
            txtAverageCost.Text = CDec(IIf(IsDBNull(.Item("AvgCost")), 0, .Item("AvgCost"))).ToString("n2")
            cboAvgCostCurr.SelectedValue = IIf(IsDBNull(.Item("AvgCostCurr")), 0, .Item("AvgCostCurr"))
            txtLastCost.Text = CDec(IIf(IsDBNull(.Item("LastCost")), 0, .Item("LastCost"))).ToString("n2")
            cboLastCostCurr.SelectedValue = IIf(IsDBNull(.Item("LastCostCurr")), 0, .Item("LastCostCurr"))
            txtDiscount.Text = CDec(IIf(IsDBNull(.Item("Discount")), 0, .Item("Discount"))).ToString("n2")
            txtCDiscount.Text = CDec(IIf(IsDBNull(.Item("CDiscount")), 0, .Item("CDiscount"))).ToString("n2")
            txtVAT.Text = CDec(IIf(IsDBNull(.Item("VAT")), 0, .Item("VAT"))).ToString("n2")
            txtSale.Text = CDec(IIf(IsDBNull(.Item("Sale")), 0, .Item("Sale"))).ToString("n2")
            cboSaleCurr.SelectedValue = IIf(IsDBNull(.Item("SaleCurr")), 0, .Item("SaleCurr"))
            txtWSale.Text = CDec(IIf(IsDBNull(.Item("WSale")), 0, .Item("WSale"))).ToString("n2")
            cboWSaleCurr.SelectedValue = IIf(IsDBNull(.Item("WSaleCurr")), 0, .Item("WSaleCurr"))
            ' Quantities come from the warehouse columns of the detail query and are shown
            ' rounded, with group separators ("n0"), for example 1500 as "1,500".
            txtQtyMin.Text = CDec(IIf(IsDBNull(.Item("WareQtyMin")), 0, .Item("WareQtyMin"))).ToString("n0")
            txtQtyAvg.Text = CDec(IIf(IsDBNull(.Item("WareQtyAvg")), 0, .Item("WareQtyAvg"))).ToString("n0")
            txtQtyMax.Text = CDec(IIf(IsDBNull(.Item("WareQtyMax")), 0, .Item("WareQtyMax"))).ToString("n0")
            ' When the date is NULL, the picker keeps the date of the product shown before.
            If Not IsDBNull(.Item("IntroDate")) Then txtIntroDate.Value = .Item("IntroDate")
            ' NULL becomes "" here, and btnNew turns "" back into NULL, so an empty value keeps
            ' its form across a save.
            pContraIndic = .Item("Contra").ToString
            pContraName = .Item("ContraName").ToString
            txtLocation.Text = .Item("ProdLocation").ToString
            cboZones.SelectedValue = IIf(IsDBNull(.Item("ZoneNo")), 0, .Item("ZoneNo"))
            cboBins.SelectedValue = IIf(IsDBNull(.Item("BinNo")), 0, .Item("BinNo"))
            ' NULL or false checks the raw-material button. One of the two buttons is always
            ' checked after a load, and btnNew needs that to add @Production.
            If IIf(IsDBNull(.Item("Production")), False, .Item("Production")) Then
                rBtnFinalProduct.Checked = True
            Else
                rBtnRawMaterial.Checked = True
            End If
            ckBxPrint.Checked = IIf(IsDBNull(.Item("PrintBarc")), False, .Item("PrintBarc"))
            ckAllowDiscount.Checked = IIf(IsDBNull(.Item("ProdIsDisc")), False, .Item("ProdIsDisc"))
            ' A NULL parent becomes 0, the blank row that FillStockCboParentItem puts first. This
            ' is also the value btnNew stores when no parent is chosen.
            cboParentItem.SelectedValue = IIf(IsDBNull(.Item("ProdParentNo")), 0, .Item("ProdParentNo"))
            txtProductDetails.Text = .Item("ProdDetails").ToString
            txtWebsite.Text = .Item("ProdWebsite").ToString
            lnkWebsiteLink.Text = txtWebsite.Text
        End With
        ' For example "3 of 120": the row number within the sorted, filtered list and that list's
        ' length.
        txtRecordPosition.Text = IntRow & " of " & IntCountAllRow
        ' Runs after every price box and currency combo has been filled, since it reads them all.
        CalculatePrices()

        'Recommended and inactive marks
        Dim cmd As New SqlCommand("SELECT (SELECT COUNT(*) FROM ProdRecom WHERE ProdNumber = @Code) AS Recom, " & _
                                  "(SELECT COUNT(*) FROM ProdInactive WHERE ProdNumber = @Code) AS Inactive", objConn)
        ' The code is sent as text, and both sub-selects use it.
        cmd.Parameters.AddWithValue("@Code", txtProdNumber.Text)
        Dim DTMarks As New DataTable
        Try
            Dim DAMarks As New SqlDataAdapter(cmd)
            DAMarks.Fill(DTMarks)
            ' Each count sub-select yields one value, so the row always exists. Setting Checked in
            ' code raises no Click, so the ckRecomm and ckInactive handlers, which write to the
            ' database, do not run here.
            ckRecomm.Checked = DTMarks.Rows(0).Item("Recom") <> 0
            ckInactive.Checked = DTMarks.Rows(0).Item("Inactive") <> 0
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        'Pictures
        DTPictues.Clear()
        ' Fill adds this product's pictures to the table that was just cleared, one row per
        ' picture.
        Dim DAPic As New SqlDataAdapter("SELECT ProdPicture FROM ProdPicture WHERE ProdNumber = @Code", objConn)
        DAPic.SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)
        Try
            DAPic.Fill(DTPictues)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' If the query failed before the table had a schema, the column is added by hand.
        ' btnAddPicture and ShowPicture both expect it.
        If Not DTPictues.Columns.Contains("ProdPicture") Then DTPictues.Columns.Add("ProdPicture", GetType(Byte()))
        ' The manager tracks which picture is shown. With no pictures its position is -1, so
        ' ShowPicture reads "0 of 0".
        PicCurrencyManager = CType(Me.BindingContext(DTPictues), CurrencyManager)
        PicCurrencyManager.Position = 0
        ShowPicture()

        ' The grids are refilled last, once the code and every other control hold the new product.
        FillGrdBarcode()
        FillGrdQty()
        FillGrds()
    End Sub

    ''' <summary>
    ''' Shows the picture at PicCurrencyManager.Position and its place in the list.
    ''' </summary>
    Private Sub ShowPicture()
        If DTPictues.Rows.Count = 0 Then
            FillPicture(Nothing)
        Else
            ' Row index and manager position match because the manager is bound to the table
            ' itself. A DBNull picture is passed on as Nothing.
            Dim objPic As Object = DTPictues.Rows(PicCurrencyManager.Position)("ProdPicture")
            FillPicture(IIf(IsDBNull(objPic), Nothing, objPic))
        End If
        ' One-based for display: the second of three pictures shows "2 of 3".
        txtPicturePosition.Text = (PicCurrencyManager.Position + 1) & " of " & PicCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' Next product code: the highest code plus one.
    ''' </summary>
    Private Sub FillStockAutoNumber()
        ' btnNew calls this when it clears the form and again just before the insert, so the code
        ' saved is the one returned at save time.
        txtProdNumber.Text = FillInvAutoNbr("Stock", "ProdNumber", "0", 0, objConn, "")
    End Sub

    ''' <summary>
    ''' Returns False, after a message, when a number box holds no number or a barcode already
    ''' belongs to another product.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        ' Stays True unless a check below returns False first.
        ValidateSave = True
        ' Checked in this order, so the first box that is not numeric, empty text included, gets
        ' the focus and the message.
        For Each txt As TextBox In New TextBox() {txtAverageCost, txtLastCost, txtDiscount, txtCDiscount, txtVAT, txtSale, txtWSale, txtQtyMin, txtQtyAvg, txtQtyMax, txtProdInside}
            If Not IsNumeric(txt.Text) Then
                MsgBox("Please enter a number", MsgBoxStyle.Information, "Attention")
                txt.Focus()
                Return False
            End If
        Next

        ' The header barcode and every non-blank grid barcode are gathered, and each is checked
        ' against the database below.
        Dim strBarcodes As New List(Of String)
        If txtProdBarcode.Text.Length <> 0 Then strBarcodes.Add(txtProdBarcode.Text)
        For i As Integer = 0 To grdBarcode.RowCount - 1
            ' The grid's new row is skipped, and so are blank barcodes.
            If Not grdBarcode.Rows(i).IsNewRow AndAlso grdBarcode.Rows(i).Cells("Barcode").Value.ToString.Length <> 0 Then
                strBarcodes.Add(grdBarcode.Rows(i).Cells("Barcode").Value.ToString)
            End If
        Next
        For Each strBarcode As String In strBarcodes
            ' One query per barcode, over both the Barcode table and Stock.ProdBarcode. The
            ' product's own code is left out, so barcodes it already has do not count as
            ' conflicts.
            Dim DA As New SqlDataAdapter("SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode AND ProdNumber <> @ProdNumber " & _
                                         "UNION ALL SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode AND ProdNumber <> @ProdNumber", objConn)
            DA.SelectCommand.Parameters.AddWithValue("@Barcode", strBarcode)
            ' The code is compared as an integer; Val turns "" into 0.
            DA.SelectCommand.Parameters.AddWithValue("@ProdNumber", CInt(Val(txtProdNumber.Text)))
            Dim DT As New DataTable
            Try
                DA.Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' A failed lookup cancels the save just as a conflict does.
                Return False
            End Try
            ' Only the first conflicting product is named, for example "Barcode 123 Already Exists
            ' For Item 45".
            If DT.Rows.Count <> 0 Then
                MsgBox("Barcode " & strBarcode & " Already Exists For Item " & DT.Rows(0).Item("ProdNumber"), MsgBoxStyle.Exclamation, "Attention")
                Return False
            End If
        Next
    End Function
#End Region

#Region "Lists"
    ''' <summary>
    ''' Fill adds to the rows already there, so the table is cleared first. This keeps the list from
    ''' doubling when it is reloaded after the quick-add dialog. The combo is bound again after the
    ''' refill.
    ''' </summary>
    Private Sub FillStockCboProdType()
        DT2.Clear()
        Try
            DA2.Fill(DT2)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboProdType
            .DataSource = DT2
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub

    ''' <summary>
    ''' Countries are loaded into the shared pDTCountry and then bound through the shared helper.
    ''' </summary>
    Private Sub FillStockCboCountry()
        pLoadCountry()
        pFillCboCountry(cboCountry, pDTCountry)
    End Sub

    ''' <summary>
    ''' Cleared before the refill for the same reason as the type list.
    ''' </summary>
    Private Sub FillStockCboBrand()
        DT5.Clear()
        Try
            DA5.Fill(DT5)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboBrand
            .DataSource = DT5
            .DisplayMember = "BrandName"
            .ValueMember = "BrandNo"
        End With
    End Sub

    ''' <summary>
    ''' Cleared before the refill for the same reason as the type list.
    ''' </summary>
    Private Sub FillStockCboForm()
        DT6.Clear()
        Try
            DA6.Fill(DT6)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboDosageForm
            .DataSource = DT6
            .DisplayMember = "FormName"
            .ValueMember = "FormNo"
        End With
    End Sub

    ''' <summary>
    ''' Cleared before the refill for the same reason as the type list.
    ''' </summary>
    Private Sub FillStockCboWeightVol()
        DT7.Clear()
        Try
            DA7.Fill(DT7)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboWeightVol
            .DataSource = DT7
            .DisplayMember = "VolName"
            .ValueMember = "VolNo"
        End With
    End Sub

    ''' <summary>
    ''' Cleared before the refill for the same reason as the type list.
    ''' </summary>
    Private Sub FillStockCboZones()
        DTZone.Clear()
        Try
            DAZone.Fill(DTZone)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboZones
            .DataSource = DTZone
            .DisplayMember = "ZoneName"
            .ValueMember = "ZoneNo"
        End With
    End Sub

    ''' <summary>
    ''' Cleared before the refill for the same reason as the type list.
    ''' </summary>
    Private Sub FillStockCboBins()
        DTBin.Clear()
        Try
            DABin.Fill(DTBin)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboBins
            .DataSource = DTBin
            .DisplayMember = "BinName"
            .ValueMember = "BinNo"
        End With
    End Sub

    ''' <summary>
    ''' Parent items are the main items (Production = 1), all of them, or only those of the type
    ''' being edited. The blank row with key 0 stands for no parent.
    ''' </summary>
    Private Sub FillStockCboParentItem(ByVal blnAll As Boolean, ByVal intProdType As Integer)
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' The ' ' name usually sorts ahead of real names, so the blank row with key 0 comes
            ' first. COALESCE leaves out products whose Production is NULL. Example: blnAll False
            ' with type 3 lists only final products of type 3.
            .SelectCommand.CommandText = "SELECT 0 AS ProdNumber, ' ' AS ProdName UNION ALL " & _
                                         "SELECT ProdNumber, ProdName FROM Stock WHERE COALESCE(Production,0) = 1 " & _
                                         IIf(blnAll, "", "AND ProdType = @ProdType ") & "ORDER BY ProdName"
            ' Added in both cases. With blnAll True the text does not name it, so it has no
            ' effect.
            .SelectCommand.Parameters.AddWithValue("@ProdType", intProdType)
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboParentItem
            .DataSource = DT
            .DisplayMember = "ProdName"
            .ValueMember = "ProdNumber"
        End With
    End Sub

    ''' <summary>
    ''' Sales of the product, one row per bill, newest first. BillNo and BillYear stay the first two
    ''' columns for the detail grid, and the date the fifth for ViewSale.
    ''' </summary>
    Private Sub FillGrdSales()

        Dim dADP As New SqlDataAdapter
        Dim dt As New DataTable

        With dADP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' DISTINCT keeps one row per bill when the bill has several lines of this product.
                ' Returns are left out, and the join also matches IsReturn so sale lines are not
                ' paired with return headers.
                .CommandText = "SELECT  DISTINCT BillTitle.BillNo, BillTitle.BillYear, " & _
                "COALESCE(BillTitle.ClientName, Clients.ClientName) AS Client, BillTitle.BillRef AS Reference, " & _
                "BillTitle.BillDate AS Date, BillTitle.BillTotalTtc AS Total, " & _
                "Currencys.CurrSymb AS Currency FROM    BillTitle INNER JOIN " & _
                "BillDetails ON BillTitle.BillNo = BillDetails.BillNo AND " & _
                "BillTitle.BillYear = BillDetails.BillYear AND BillTitle.IsReturn = BillDetails.IsReturn " & _
                "LEFT OUTER JOIN Clients ON BillTitle.ClientNo = Clients.ClientNo " & _
                "LEFT OUTER JOIN Currencys ON BillTitle.BillCurrency = Currencys.CurrNo WHERE    " & _
                "BillDetails.ProdNumber = @ProdNumber AND BillTitle.IsReturn = 0 ORDER BY BillTitle.BillDate " & _
                "DESC "
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            End With
            Try
                .Fill(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With

        'Sales datagrid formatting
        Dim gridStyle1 As New DataGridViewCellStyle
        With grdMovSales
            ' The binding is reset before the new table is bound.
            .DataSource = Nothing
            .DataSource = dt
            ' Hidden but kept: code elsewhere reads the bill key from these first two columns.
            .Columns("BillNo").Visible = False
            .Columns("BillYear").Visible = False
            .Columns("Client").Width = 100
            .Columns("Reference").Width = 100
            .Columns("Date").Width = 80
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns("Total").DefaultCellStyle.Format = "n"
            .Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' When pBelbeNor is set, the client column is headed "Patient".
            If pBelbeNor Then .Columns("Client").HeaderText = "Patient"
            gridStyle1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = gridStyle1
        End With

    End Sub

    ''' <summary>
    ''' The "x" column that removes a barcode line while editing.
    ''' </summary>
    Private Sub InsertDeleteButtonToBarcodeGrid()
        ' The check keeps repeated calls from adding a second delete column.
        If Not grdBarcode.Columns.Contains("grdBtnDelete") Then
            AlvetraClass.AddBtnColumns(grdBarcode, 1, "grdBtnDelete", "", "x", 20)
        End If
        With grdBarcode
            ' The barcode column fills the grid except 40 pixels, which leaves room for the
            ' 20-pixel button column.
            If .Columns.Contains("Barcode") Then .Columns("Barcode").Width = .Width - 40
            .Columns("grdBtnDelete").DefaultCellStyle.ForeColor = Color.Red
        End With
    End Sub

    ''' <summary>
    ''' A blank offer line. The table gets its two columns first when no offer was read yet.
    ''' </summary>
    Private Sub AddGrdOfferNewRow()
        ' The table has no columns until offers were read or this ran once. The columns are then
        ' made, the grid is bound and the delete button column is added after Qty and Offer.
        If DTOffers.Columns.Count = 0 Then
            DTOffers.Columns.Add("Qty", GetType(Decimal))
            DTOffers.Columns.Add("Offer", GetType(Integer))
            grdOffers.DataSource = DTOffers
            If Not grdOffers.Columns.Contains("grdBtnOfferDel") Then AlvetraClass.AddBtnColumns(grdOffers, 2, "grdBtnOfferDel", "", "x", 20)
        End If
        ' A new line starts at quantity 0 and offer 0.
        Dim dr As DataRow = DTOffers.NewRow
        dr("Qty") = 0
        dr("Offer") = 0
        DTOffers.Rows.Add(dr)
    End Sub
#End Region

#Region "Edit state"
    ''' <summary>
    ''' Moves the form into editing: fields become writable, add/remove buttons appear, and
    ''' navigation, search and delete are disabled so the record cannot change under the edit.
    ''' </summary>
    Private Sub EnableButtons()
        For Each txt As TextBox In New TextBox() {txtProdName, txtProdBarcode, txtProdInside, txtAverageCost, txtLastCost, txtDiscount, txtCDiscount, _
                                                  txtVAT, txtSale, txtSaleTTC, txtWSale, txtQtyMin, txtQtyAvg, txtQtyMax, txtLocation, txtWebsite, txtProductDetails}
            txt.ReadOnly = False
        Next
        For Each ctl As Control In New Control() {cboProdType, cboCountry, cboBrand, cboDosageForm, cboWeightVol, cboZones, cboBins, cboParentItem, _
                                                  cboAvgCostCurr, cboLastCostCurr, cboSaleCurr, cboWSaleCurr, txtIntroDate, nupUnits, ckBxPrint, _
                                                  ckAllowDiscount, CkbNSSF, grBxRawMat, btnSupplier}
            ctl.Enabled = True
        Next
        For Each btn As Button In New Button() {btnAddFam, btnDelFam, btnAddGener, btnDelGener, btnAddIns, btnDelIns, btnAddPicture, btnRemovePicture, _
                                                btnAddType, btnAddCountry, btnAddBrand, btnAddForm, btnAddWeightVol, btnAddSupplier}
            btn.Visible = True
        Next
        For Each btn As Button In New Button() {btnDelete, btnViewList, btnMoveFirst, btnMovePrevious, btnMoveNext, btnMoveLast, btnSearch, _
                                                btnBarcode, btnBasket, btnAdSearch, btnTurnover, btnDifference, btnQtyHistory}
            btn.Enabled = False
        Next
        ' The sort group is disabled because changing the sort reloads a record.
        GrpBxSort.Enabled = False
        grdBarcode.ReadOnly = False
        ' A blank line of DTBarc takes a new barcode: on a bound grid, Mono's own new row adds two
        ' rows when it is entered, and Return in it can throw.
        grdBarcode.AllowUserToAddRows = False : DTBarc.Rows.Add()
        grdOffers.ReadOnly = False
        ' The Close button reads Cancel while editing.
        btnClose.Text = "&Cancel"
    End Sub

    ''' <summary>
    ''' Puts the form back into viewing, the reverse of EnableButtons.
    ''' </summary>
    Private Sub DisableButtons()
        For Each txt As TextBox In New TextBox() {txtProdName, txtProdBarcode, txtProdInside, txtAverageCost, txtLastCost, txtDiscount, txtCDiscount, _
                                                  txtVAT, txtSale, txtSaleTTC, txtWSale, txtQtyMin, txtQtyAvg, txtQtyMax, txtLocation, txtWebsite, txtProductDetails}
            txt.ReadOnly = True
        Next
        For Each ctl As Control In New Control() {cboProdType, cboCountry, cboBrand, cboDosageForm, cboWeightVol, cboZones, cboBins, cboParentItem, _
                                                  cboAvgCostCurr, cboLastCostCurr, cboSaleCurr, cboWSaleCurr, txtIntroDate, nupUnits, ckBxPrint, _
                                                  ckAllowDiscount, CkbNSSF, grBxRawMat, btnSupplier}
            ctl.Enabled = False
        Next
        For Each btn As Button In New Button() {btnAddFam, btnDelFam, btnAddGener, btnDelGener, btnAddIns, btnDelIns, btnAddPicture, btnRemovePicture, _
                                                btnAddType, btnAddCountry, btnAddBrand, btnAddForm, btnAddWeightVol, btnAddSupplier}
            btn.Visible = False
        Next
        For Each btn As Button In New Button() {btnDelete, btnViewList, btnMoveFirst, btnMovePrevious, btnMoveNext, btnMoveLast, btnSearch, _
                                                btnBarcode, btnBasket, btnAdSearch, btnTurnover, btnDifference, btnQtyHistory, btnMouvement}
            btn.Enabled = True
        Next
        GrpBxSort.Enabled = True
        grdBarcode.ReadOnly = True
        grdOffers.ReadOnly = True
        ' Clears any validation marks left on controls.
        Me.ErrorProvider1.Clear()
        btnClose.Text = "&Close"
    End Sub
#End Region

#Region "Prices"
    ''' <summary>
    ''' Sale with VAT, the real cost (last cost net of its discount, at the latest rate of its
    ''' currency) and the profit of the sale price over it.
    ''' </summary>
    Private Sub CalculatePrices()
        ' Val reads only '.' as the decimal point and stops at the first comma, so commas are
        ' removed first: "1,234.50" becomes 1234.5.
        Dim decSale As Decimal = Val(txtSale.Text.Replace(",", ""))
        Dim decVAT As Decimal = Val(txtVAT.Text.Replace(",", ""))
        ' Real cost is the last cost less its discount percentage. Example: last cost 20 with
        ' discount 10 gives 20 × 90 / 100 = 18.
        Dim decRealCost As Decimal = Val(txtLastCost.Text.Replace(",", "")) * (100 - Val(txtDiscount.Text.Replace(",", ""))) / 100
        ' Cost and sale are each multiplied by the value SelectLastRate returns for their
        ' currency, so the profit compares them on one scale.
        If cboLastCostCurr.SelectedIndex >= 0 Then decRealCost *= SelectLastRate(cboLastCostCurr.SelectedValue)
        Dim decSaleLocal As Decimal = decSale
        If cboSaleCurr.SelectedIndex >= 0 Then decSaleLocal *= SelectLastRate(cboSaleCurr.SelectedValue)

        ' Sale with VAT is sale × (1 + VAT/100). Example: 100 with VAT 11 gives 111.00.
        txtSaleTTC.Text = (decSale * (decVAT / 100 + 1)).ToString("n2")
        txtRealCost.Text = decRealCost.ToString("n2")
        ' A zero cost would divide by zero, so the profit shows 0 %.
        If decRealCost = 0 Then
            lblProfitPer.Text = "Profit: 0 %"
        Else
            ' Profit is (sale − cost) × 100 / cost. Example: sale 27 and cost 18 at rate 1 give
            ' 50.00 %.
            lblProfitPer.Text = "Profit: " & ((decSaleLocal - decRealCost) * 100 / decRealCost).ToString("n2") & " %"
        End If
    End Sub

    ''' <summary>
    ''' Works only in an editing state, known by the Save caption of either button. CDec uses the
    ''' current culture and accepts group separators. Text that is not a number becomes 0.00, and
    ''' the totals are then worked out again.
    ''' </summary>
    Private Sub txtAverageCost_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAverageCost.Leave, txtLastCost.Leave, txtDiscount.Leave, txtCDiscount.Leave, txtVAT.Leave, txtSale.Leave, txtWSale.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim txt As TextBox = CType(sender, TextBox)
            Try
                txt.Text = CDec(txt.Text).ToString("n2")
            Catch ex As Exception
                txt.Text = "0.00"
            End Try
            CalculatePrices()
        End If
    End Sub

    ''' <summary>
    ''' A price typed with VAT gives back the sale price without it.
    ''' </summary>
    Private Sub txtSaleTTC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaleTTC.Leave
        ' The sale price without VAT is worked back from the price with VAT: sale = TTC / (1 +
        ' VAT/100). Example: 111 with VAT 11 gives 100.00. On bad input only the TTC box is reset,
        ' and the sale price stays as it was.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                txtSale.Text = (CDec(txtSaleTTC.Text) / (CDec(txtVAT.Text) / 100 + 1)).ToString("n2")
            Catch ex As Exception
                txtSaleTTC.Text = "0.00"
            End Try
            CalculatePrices()
        End If
    End Sub

    ''' <summary>
    ''' Quantities become whole numbers while editing. CInt rounds, so "7.6" becomes 8, and text
    ''' that is not a number becomes 0.
    ''' </summary>
    Private Sub txtQtyMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyMin.Leave, txtQtyAvg.Leave, txtQtyMax.Leave, txtProdInside.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim txt As TextBox = CType(sender, TextBox)
            Try
                txt.Text = CInt(txt.Text)
            Catch ex As Exception
                txt.Text = "0"
            End Try
        End If
    End Sub

    Private Sub txtAverageCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAverageCost.KeyDown, txtLastCost.KeyDown, txtDiscount.KeyDown, txtCDiscount.KeyDown, txtVAT.KeyDown, txtSale.KeyDown, txtSaleTTC.KeyDown, txtWSale.KeyDown, cboAvgCostCurr.KeyDown, cboLastCostCurr.KeyDown, cboSaleCurr.KeyDown, cboWSaleCurr.KeyDown
        ' Enter moves to the next field as Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
#End Region

#Region "Buttons"
    Private Sub RbtnDesc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDesc.CheckedChanged
        ' The list is sorted again and the shown product kept. FindStockItem lowers StockFinishLoad
        ' while it switches the order itself.
        If StockFinishLoad = False Then Exit Sub
        ' The shown product is found again by code or by name. With equal names, the lowest code
        ' among them is chosen.
        If RbtnCode.Checked Then
            FillDataNew("ProdNumber", txtProdNumber.Text, False)
        Else
            FillDataNew("ProdName", txtProdName.Text, False)
        End If
        ShowPosition()
    End Sub

    Private Sub rBtnDrgAltern_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnDrgAltern.CheckedChanged, rBtnDrgEquivalent.CheckedChanged, rBtnDrgSame.CheckedChanged
        ' Reacts only to the button that became checked. The one being unchecked raises
        ' CheckedChanged too, and would otherwise reload the grid a second time.
        If StockFinishLoad And CType(sender, RadioButton).Checked Then
            FillGrdAltern()
        End If
    End Sub

    ''' <summary>
    ''' The quick-add buttons open the list editor on the table of their combo, then reload it.
    ''' </summary>
    Private Sub btnAddType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddType.Click, btnAddCountry.Click, btnAddBrand.Click, btnAddForm.Click, btnAddWeightVol.Click
        ' pFormName tells the shared list editor which table to open. The matching combo is kept
        ' so it can be reloaded afterwards.
        Dim cbo As ComboBox
        If sender Is btnAddType Then
            pFormName = "Type" : cbo = cboProdType
        ElseIf sender Is btnAddCountry Then
            pFormName = "Countries" : cbo = cboCountry
        ElseIf sender Is btnAddBrand Then
            pFormName = "Brands" : cbo = cboBrand
        ElseIf sender Is btnAddForm Then
            pFormName = "Form" : cbo = cboDosageForm
        Else
            pFormName = "WeightVol" : cbo = cboWeightVol
        End If
        ' The selection is saved before the dialog and put back after the reload.
        Dim objValue As Object = cbo.SelectedValue
        Warehouse.Close()
        Warehouse.ShowDialog(Me)
        ' Disposing the default instance means the next use creates a fresh form.
        Warehouse.Dispose()
        If cbo Is cboProdType Then
            FillStockCboProdType()
        ElseIf cbo Is cboCountry Then
            FillStockCboCountry()
        ElseIf cbo Is cboBrand Then
            FillStockCboBrand()
        ElseIf cbo Is cboDosageForm Then
            FillStockCboForm()
        Else
            FillStockCboWeightVol()
        End If
        If objValue IsNot Nothing Then cbo.SelectedValue = objValue
    End Sub

    Private Sub btnAddSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSupplier.Click
        pFormName = "Suppliers"
        Suppliers.Close()
        Suppliers.ShowDialog(Me)
        Suppliers.Dispose()
        ' Runs btnSupplier's Click handler once the supplier dialog has closed.
        btnSupplier.PerformClick()
    End Sub

    Private Sub btnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPicture.Click
        Dim pOpenFileDialog As New OpenFileDialog
        With pOpenFileDialog
            .Filter = "Picture files (*.jpg)|*.jpg| (*.jpeg)|*.jpeg| (*.gif)|*.gif| (*.bmp)|*.bmp| (*.png)|*.png| All files (*.*)|*.*"
            ' The dialog result is not read. In VB an empty string equals Nothing, so a cancelled
            ' dialog leaves FileName empty and the method exits below.
            .ShowDialog()
            .Dispose()
        End With
        If pOpenFileDialog.FileName = Nothing Then Exit Sub
        Try
            Dim pImgView As Image = Image.FromFile(pOpenFileDialog.FileName)
            ' Only a picture larger than the box in either dimension is resized. The original is
            ' disposed only when ResizeImage returned a different image.
            If pImgView.Size.Height > ProdPicture.Size.Height Or pImgView.Size.Width > ProdPicture.Size.Width Then
                Dim pOriginalImg As Image = pImgView
                pImgView = ResizeImage(pImgView, ProdPicture.Size, True)
                If pOriginalImg IsNot pImgView Then pOriginalImg.Dispose()
            End If
            ' Stored as bytes in the single ProdPicture column, the same form ShowPosition reads
            ' back.
            DTPictues.Rows.Add(ConvertImageToByte(pImgView))
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Moves to the new picture, the last row.
        PicCurrencyManager.Position = PicCurrencyManager.Count - 1
        ShowPicture()
    End Sub

    Private Sub btnRemovePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemovePicture.Click
        If DTPictues.Rows.Count = 0 Then Exit Sub
        ' Removes the picture now shown. The manager then moves to a remaining row before
        ' ShowPicture reads its position.
        DTPictues.Rows.RemoveAt(PicCurrencyManager.Position)
        ShowPicture()
    End Sub

    Private Sub btnQtyHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQtyHistory.Click
        ' These shared fields pass the product to the history dialog.
        pProdNumber = txtProdNumber.Text
        pProdName = txtProdName.Text
        QtyHistory.ShowDialog(Me)
        QtyHistory.Dispose()
    End Sub

    Private Sub btnRecommendList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecommendList.Click
        RecommendList.ShowDialog(Me)
        RecommendList.Dispose()
    End Sub

    ''' <summary>
    ''' The product list with the inactive products too, since the usual list leaves them out.
    ''' </summary>
    Private Sub btnInactiveList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInactiveList.Click
        ' pFormName makes the list include inactive products, and it is cleared afterwards.
        ' pProdNumber is read again once the dialog has closed, so whatever it holds then is
        ' looked up.
        pFormName = "ShowAllInActiveActive"
        pProdNumber = txtProdNumber.Text
        StockList.ShowDialog(Me)
        StockList.Dispose()
        pFormName = ""
        FindStockItem(pProdNumber)
    End Sub

    Private Sub btnIngredient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIngredient.Click
        ' Opened as a non-modal child window of the main menu and brought to the front.
        With Formulas
            .MdiParent = MainMenu
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' A recommended product has a ProdRecom line pairing it with itself; unticking removes its
    ''' lines.
    ''' </summary>
    Private Sub ckRecomm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckRecomm.Click
        ' With no product loaded there is nothing to mark.
        If txtProdNumber.Text = "" Then Exit Sub
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' By the time Click runs the box has already toggled, so Checked is the new state. IF
            ' NOT EXISTS keeps a second self-pairing line from being added. Unticking deletes
            ' every line of the product, including lines that pair it with others.
            If ckRecomm.Checked Then
                .CommandText = "IF NOT EXISTS (SELECT ProdNumber FROM ProdRecom WHERE ProdNumber = @Code) " & _
                               "INSERT INTO ProdRecom (ProdNumber, AlternNo, HideProduct) VALUES (@Code, @Code, 0)"
            Else
                .CommandText = "DELETE FROM ProdRecom WHERE ProdNumber = @Code"
            End If
            .Parameters.AddWithValue("@Code", txtProdNumber.Text)
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    Private Sub ckInactive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckInactive.Click
        ' With no product loaded there is nothing to mark.
        If txtProdNumber.Text = "" Then Exit Sub
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' Works like ckRecomm. Checked already holds the new state, and IF NOT EXISTS keeps
            ' the product to a single ProdInactive row.
            If ckInactive.Checked Then
                .CommandText = "IF NOT EXISTS (SELECT ProdNumber FROM ProdInactive WHERE ProdNumber = @Code) " & _
                               "INSERT INTO ProdInactive (ProdNumber) VALUES (@Code)"
            Else
                .CommandText = "DELETE FROM ProdInactive WHERE ProdNumber = @Code"
            End If
            .Parameters.AddWithValue("@Code", txtProdNumber.Text)
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub
#End Region

#Region "Offers grid"
    Private Sub grdOffers_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOffers.CellClick
        ' Deletes only while editing and only on a click in the delete column. Header clicks carry
        ' a negative index and are ignored.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If grdOffers.Columns(e.ColumnIndex).Name = "grdBtnOfferDel" Then
                RemoveRowInGrd(grdOffers.Rows(e.RowIndex))
                ' At least one offer line is kept so that one can still be typed in.
                If grdOffers.RowCount = 0 Then AddGrdOfferNewRow()
            End If
        End If
    End Sub

    Private Sub grdOffers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdOffers.KeyDown
        ' Enter on the last line opens a new one while editing.
        If e.KeyCode = Keys.Enter And (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then
            ' Enter on the last line, or with no current line, opens a blank one.
            If grdOffers.CurrentRow Is Nothing OrElse grdOffers.CurrentRow.Index = grdOffers.RowCount - 1 Then
                AddGrdOfferNewRow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty handler keeps the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub grdOffers_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdOffers.DataError

    End Sub
#End Region

End Class
