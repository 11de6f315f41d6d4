' Builds and shows the item grid for a product-list form in two modes: a filtered stock listing
' and an editable table of quantities and prices drawn from item rows. Each ticked filter checkbox
' adds a parameterised condition to a WHERE string. The SQL runs through a data adapter on the
' shared connection, and the result is bound to grdListStock. Column widths are then set by
' subtracting fixed widths from the grid width and giving the remainder to Description.
' btnViewDetails_Click picks which fill to run from a configuration flag and the form's Tag, and
' the Change Quantity fill keeps its DataSet in DSChangeQtysPrices so btnAddItem_Click can append
' rows to it.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports Crystal_Report

Partial Public Class ItemsList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists Stock rows for the ticked filters. A filter adds its condition only when its box is
    ''' ticked and its hidden code box is not empty, and it compares that code, not the visible
    ''' name. Every parameter is added whatever is ticked, so parameters the final text does not
    ''' reference are sent but unused. The listing is bound through the form-level DataView DV,
    ''' which txtSearch_TextChanged later filters.
    ''' </summary>
    Private Sub FillListDetailsLabo()
        Dim WHERE As String = "",
            WhereVat As String,
            Subquery As String = ""
        Dim j As Integer
        Subquery = ""
        If ckBxTyp.Checked And txtTypNo.Text <> "" Then
            WHERE += " AND a.ProdType = @ProdType "
        End If
        If ckBxSup.Checked And txtSupNo.Text <> "" Then
            WHERE += " AND a.SupNo = @SupNo "
        End If
        If ckBxCount.Checked And txtCountNo.Text <> "" Then
            WHERE += " AND a.CountryNo = @CountryNo "
        End If
        If ckBxBrand.Checked And txtBrandNo.Text <> "" Then
            WHERE += " AND a.BrandNo = @BrandNo "
        End If
        If ckBxForm.Checked And txtFormNo.Text <> "" Then
            WHERE += " AND a.DosageNo = @DosageNo "
        End If
        If ckBxWtVol.Checked And txtWtVolNo.Text <> "" Then
            WHERE += " AND a.WtVolNo = @WtVolNo "
        End If
        If ckBxZone.Checked And txtZoneNo.Text <> "" Then
            WHERE += " AND a.ZoneNo = @ZoneNo "
        End If
        If ckBxBin.Checked And txtBinNo.Text <> "" Then
            WHERE += " AND a.BinNo = @BinNo "
        End If
        ' The item filter matches ProdParentNo, so choosing an item lists the rows whose parent is
        ' that item rather than the item itself.
        If ckBxItem.Checked And txtItemNo.Text <> "" Then
            WHERE += " AND a.ProdParentNo = @ProdNumber "
        End If

        ' Index 0 applies no filter. Because of COALESCE, a NULL Production counts as 0 and falls
        ' under index 2.
        If cboProductions.SelectedIndex = 1 Then
            WHERE &= " AND COALESCE(a.Production,0) = 1 "
        ElseIf cboProductions.SelectedIndex = 2 Then
            WHERE &= " AND COALESCE(a.Production,0) = 0 "
        End If

        ' WhereVat is SQL text spliced after a.Sale in the price filter. It multiplies the sale
        ' price by (VAT/100 + 1), so the price bounds are compared against the VAT-inclusive
        ' price.
        WhereVat = ""
        If ckBxVAT.Checked Then
            ' Index 0 keeps every item but compares inclusive prices, index 1 also drops zero-VAT
            ' items, and index 2 keeps only zero-VAT items, whose net and inclusive prices are
            ' equal, so no multiplier is added. With the VAT box unticked, prices are compared
            ' raw.
            If cboVat.SelectedIndex = 0 Then
                WhereVat = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 1 Then
                WHERE += " AND a.VAT <> 0 "
                WhereVat = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 2 Then
                WHERE += " AND a.VAT = 0 "
            End If
        End If

        ' Two comparisons are built, each using the operator text selected in its combo box, for
        ' example ">=" with @Price1 and "<=" with @Price2 to form a range. That text goes straight
        ' into the SQL, so the combo items must be valid SQL comparison operators. COALESCE turns
        ' a NULL price into 0 before comparing.
        If ckBxPrice.Checked = True Then
            WHERE &= " AND (COALESCE(a.Sale" & WhereVat & ",0)) " & cboPrice1.SelectedItem & " @Price1" _
                & " AND (COALESCE(a.Sale" & WhereVat & ",0)) " & cboPrice2.SelectedItem & " @Price2"
        End If

        If cboAllowDisc.SelectedIndex = 1 Then
            WHERE &= " AND a.ProdIsDisc = 1 "
        ElseIf cboAllowDisc.SelectedIndex = 2 Then
            WHERE &= " AND a.ProdIsDisc = 0 "
        End If
        ' The assembled condition is kept in the form-level MainStockWhere once it is complete.
        MainStockWhere = WHERE
        DT = New DataTable
        With DA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' 600 seconds allows for a long-running query over a large Stock table.
                .CommandTimeout = 600
                ' Non-production rows get leading spaces in Description so they appear indented
                ' under production rows. The self-join on Stock b supplies the parent's name as
                ' Main, or an empty string when there is none. The COALESCE on both sides of the
                ' lookup joins lets a NULL key match a lookup row whose key is NULL or 0.
                .CommandText = "SELECT j.TypeName, a.ProdNumber AS Code, (CASE WHEN a.Production = 0 THEN '      ' + a.ProdName ELSE a.ProdName END) AS Description," &
                    "        e.VolName AS Volume, f.FormName, (COALESCE(a.Sale,0)) AS Sale, d.CurrSymb AS Curr," &
                    "        (COALESCE(a.WSale,0)) AS WSale, c.CurrSymb AS Currw, COALESCE(a.VAT,0) AS VAT, a.ProdType, a.ProdBarcode, COALESCE(b.ProdName,'') AS Main " &
                    "        FROM Stock a LEFT OUTER JOIN Stock b ON a.ProdParentNo = b.ProdNumber " &
                    "             LEFT OUTER JOIN Currencys c ON a.WSaleCurr = c.CurrNo " &
                    "             LEFT OUTER JOIN Currencys d ON a.SaleCurr = d.CurrNo " &
                    "             LEFT OUTER JOIN WeightVol e ON COALESCE(a.WtVolNo,0) = COALESCE(e.VolNo,0) " &
                    "             LEFT OUTER JOIN Form f ON COALESCE(a.DosageNo,0) = COALESCE(f.FormNo,0) " &
                    "            LEFT OUTER JOIN Type j ON COALESCE(a.ProdType,0) = COALESCE(j.TypeNo,0) " &
                    "WHERE a.ProdNumber IS NOT NULL " & WHERE & " ORDER BY a.ProdBarcode "
                ' All values are passed as the text of the form's boxes. Unticked filters leave
                ' empty strings here, but their conditions are absent from the text.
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
                    .AddWithValue("@Price1", txtPrice1.Text)
                    .AddWithValue("@Price2", txtPrice2.Text)
                    .AddWithValue("@IteCol", txtFamilyNo.Text)
                    .AddWithValue("@IteWare", txtWarehouseNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    ' @Date1 is the first day of the first picker's month, built as month/01/year
                    ' text, and @Date2 is the date part of the second picker. Neither appears in
                    ' this query's text.
                    .AddWithValue("@Date1", "" & DateTimePicker1.Value.Month & "/01/" & DateTimePicker1.Value.Year)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With
            ' On a database error the message is shown and the method returns before the grid is
            ' touched, so the previous result stays on screen.
            Try
                .Fill(DT)
                DV = New DataView(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        Dim SupPrice, StockWidth As Integer
        With Me.grdListStock
            ' Clearing DataSource first makes the grid drop the previous columns and regenerate
            ' them from the new view.
            .DataSource = Nothing
            .DataSource = DV
            .ReadOnly = True
            ' Keeps 20 pixels of the grid width out of the column budget. Each fixed column below
            ' subtracts its width, and Description takes what is left. For an 800-pixel grid: 780
            ' - 80 - 80 - 40 - 60 - 80 - 70 = 370 when VAT is shown, or 410 when it is hidden.
            StockWidth = CInt(.Width - 20)
            .Columns("Curr").Visible = False
            .Columns("Currw").Visible = False
            .Columns("ProdBarcode").Visible = False
            .Columns("ProdType").Visible = False
            .Columns("Code").Visible = False
            With .Columns("Main")
            End With
            With .Columns("Sale")
                .HeaderText = "Price"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
                StockWidth -= 80
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("WSale")
                .HeaderText = "NSSF"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
                StockWidth -= 80
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("VAT")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
                ' Character 4 of pCurrentConfig must be a digit, because CDbl converts it. Only
                ' when it is 1 is the VAT column shown and its 40 pixels taken from the budget.
                If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                    .Width = 40
                    StockWidth -= 40
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Volume")
                .HeaderText = "Unit"
                .Width = 60
                StockWidth -= 60
            End With
            With .Columns("FormName")
                .HeaderText = "Normal"
                .Width = 80
                StockWidth -= 80
            End With
            With .Columns("TypeName")
                .HeaderText = "Family"
                .Width = 70
                StockWidth -= 70
            End With

            .Columns("Description").Width = StockWidth
            ' Create a new instance of the DataGridViewCellStyle class.
            Dim CellStyle As New DataGridViewCellStyle

            ' Alternate the back color for the rows.
            CellStyle.BackColor = Color.LightCyan

            ' Assign the new style as the alternating default cell style.
            grdListStock.AlternatingRowsDefaultCellStyle = CellStyle
        End With

        txtTotItems.Text = "Total Items: " & grdListStock.RowCount.ToString("n0")
        ' A type code in txtTypNo shows the move-item group and hides btnSaveOrder. Otherwise only
        ' the group is hidden, and btnSaveOrder keeps its current visibility.
        If txtTypNo.Text <> "" Then
            btnSaveOrder.Visible = False
            grBxMoveItem.Visible = True
        Else
            grBxMoveItem.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Loads the Items rows whose product matches the filters into DSChangeQtysPrices and binds
    ''' that table directly to the grid, not through DV. Here a filter applies when its box is
    ''' ticked and its visible name text is non-empty. AllowEditGrd and btnAddItem_Click rely on the
    ''' column names this query produces.
    ''' </summary>
    Private Sub FillGrdChangeQtysPrices()
        Dim Where As String = "WHERE ProdNumber <> 0 ",
            cb As SqlCommandBuilder,
            AllQty As Double,
            I As Integer

        If ckBxTyp.Checked And txtTyp.Text <> "" And txtTypNo IsNot Nothing Then
            Where &= " AND ProdType = @ProdType "
        End If
        If ckBxSup.Checked And txtSup.Text <> "" And txtSupNo IsNot Nothing Then
            Where &= " AND SupNo = @SupNo "
        End If
        If ckBxCount.Checked And txtCount.Text <> "" And txtCountNo IsNot Nothing Then
            Where &= " AND CountryNo = @CountryNo "
        End If
        If ckBxBrand.Checked And txtBrand.Text <> "" And txtBrandNo IsNot Nothing Then
            Where &= " AND BrandNo = @BrandNo "
        End If
        If ckBxForm.Checked And txtForm.Text <> "" And txtFormNo IsNot Nothing Then
            Where &= " AND DosageNo = @DosageNo "
        End If
        If ckBxWtVol.Checked And txtWtVol.Text <> "" And txtWtVolNo.Text IsNot Nothing Then
            Where &= " AND WtVolNo = @WtVolNo "
        End If
        ' Unlike the stock listing, the item filter here matches ProdNumber itself.
        If ckBxItem.Checked And txtItemName.Text <> "" And txtItemNo.Text IsNot Nothing Then
            Where &= " AND ProdNumber = @ProdNumber "
        End If
        ' A new DataSet and adapter are created on each run. The command builder is attached to
        ' this adapter so it can derive insert, update and delete commands from the adapter's
        ' SELECT.
        DSChangeQtysPrices = New DataSet
        DAChangeQtysPrices = New SqlDataAdapter
        cb = New SqlCommandBuilder(DAChangeQtysPrices)

        With DAChangeQtysPrices
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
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
                    .AddWithValue("@IteCol", txtFamilyNo.Text)
                    .AddWithValue("@IteWare", txtWarehouseNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@Date1", "" & DateTimePicker1.Value.Month & "/01/" & DateTimePicker1.Value.Year)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                ' The CTE renames the Items columns to the grid's headings and keeps only the
                ' items whose IteNo is among the Stock products passing the filters. Description
                ' comes from dbo.fnGetStockProdName, and rows are sorted by it.
                .CommandText = "WITH VIte AS ( SELECT IteNo AS Code, IteQty AS Qty, IteExpDate AS 'Expiry', Price AS 'Old Price', " & _
                    "       PriceNew AS 'New Price', IteWare AS 'WareNo', IteCol, IteSiz, PriceId AS 'Price Id' FROM Items WHERE IteNo IN " & _
                    "(SELECT ProdNumber FROM Stock " & Where & " )) " & _
                    "SELECT dbo.fnGetStockProdName(Code) AS Description, * FROM VIte ORDER BY Description "


                Try
                    ' The table is named ChangeQtysPrices, and btnAddItem_Click looks it up by
                    ' that name.
                    DAChangeQtysPrices.Fill(DSChangeQtysPrices, "ChangeQtysPrices")
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End With
        End With
        With grdListStock
            .DataSource = Nothing
            .DataSource = DSChangeQtysPrices.Tables("ChangeQtysPrices")
            .ReadOnly = True
            With .Columns("Code")
                .Visible = False
            End With
            ' Uses the same width budget as the listing. For an 800-pixel grid: 780 - 75 - 50 - 90
            ' - 90 = 475. An admin then loses 50 each for WareNo, IteCol and IteSiz, leaving 325.
            ' A non-admin loses 50 each for IteCol and IteSiz plus 40 for the hidden Price Id,
            ' leaving 335.
            Dim ColW As Integer = .Width - 20
            With .Columns("Qty")
                .Width = 75
                ColW -= 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Expiry")
                .Width = 50
                ColW -= 50
                .DefaultCellStyle.Format = "MM/yyyy"
            End With
            With .Columns("Old Price")
                .Width = 90
                ColW -= 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("New Price")
                .Width = 90
                ColW -= 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("WareNo")
                .ReadOnly = True
                If pUserAdmin = True Then
                    .Visible = True
                    .Width = 50
                    ColW -= 50
                Else
                    .Visible = False
                End If
            End With
            ' IteCol is set hidden on the line above, so the Not .Visible branch always runs and
            ' 50 is always taken from the budget. The IteSiz block below behaves the same way.
            With .Columns("IteCol")
                .Visible = False
                If Not .Visible Then
                    .Width = 50
                    ColW -= 50
                End If
            End With
            With .Columns("IteSiz")
                .Visible = False
                If Not .Visible Then
                    .Width = 50
                    ColW -= 50
                End If
            End With
            ' Price Id is visible only for admins. Its 40 pixels are subtracted only when it is
            ' hidden.
            With .Columns("Price Id")
                If pUserAdmin = True Then
                    .Visible = True

                Else
                    .Visible = False
                End If
                If Not .Visible Then
                    .Width = 40
                    ColW -= 40
                End If
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Description")
                .ReadOnly = True
                .Width = ColW
            End With
        End With
        ' Totals the Qty cells of every grid row. Each cell value is converted implicitly to
        ' Double as it is added.
        Dim Qty As Double = 0

        For I = 0 To Me.grdListStock.RowCount - 1
            Qty += grdListStock.Item("Qty", I).Value
        Next
        ' The "n" format shows two decimals, so the item count also appears as, for example,
        ' 12.00.
        txtTotQty.Text = "Total Qty: " & Qty.ToString("n")
        txtTotItems.Text = "Total Items: " & Me.grdListStock.RowCount.ToString("n")
    End Sub
    ''' <summary>
    ''' Switches the ChangeQtysPrices grid to editing while locking every column except New Price
    ''' and, depending on a security flag, Qty. It must run after FillGrdChangeQtysPrices has bound
    ''' that table, because it looks up those columns by name.
    ''' </summary>
    Private Sub AllowEditGrd()
        With grdListStock
            .ReadOnly = False
            With .Columns("Code")
                .ReadOnly = True
            End With
            With .Columns("Description")
                .ReadOnly = True
            End With
            With .Columns("Qty")
                ' Character 94 of pCurrentSecurity must be a digit. A 0 keeps Qty read-only, and
                ' any other digit allows editing it.
                If CDbl(pCurrentSecurity.Substring(94, 1)) = 0 Then
                    .ReadOnly = True
                Else
                    .ReadOnly = False
                End If

            End With
            With .Columns("Expiry")
                .ReadOnly = True
            End With
            With .Columns("Old Price")
                .ReadOnly = True
            End With
            With .Columns("New Price")
                .ReadOnly = False
            End With
            With .Columns("WareNo")
                .ReadOnly = True
                If pUserAdmin = True Then
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            With .Columns("IteCol")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("IteSiz")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("Price Id")
                .ReadOnly = True
                .Visible = False
            End With
        End With

    End Sub

    ''' <summary>
    ''' Appends a new entry to the ChangeQtysPrices table. If that DataSet has not been filled, the
    ''' resulting exception is caught and its message shown. With an empty grid the product comes
    ''' from the item picked in the filter boxes. Otherwise the description and code are copied from
    ''' the current row, so the new row is another entry for the same product.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Try
            Dim DT As DataTable = DSChangeQtysPrices.Tables("ChangeQtysPrices")
            Dim Row As DataRow
            Row = DT.NewRow()

            If grdListStock.RowCount = 0 Then
                Row("Description") = txtItemName.Text
                Row("Code") = txtItemNo.Text
            Else
                Row("Description") = grdListStock.CurrentRow.Cells("Description").Value.ToString
                Row("Code") = grdListStock.CurrentRow.Cells("Code").Value.ToString
            End If

            ' The defaults are given as strings, and the DataTable converts each one to its
            ' column's type on assignment. The expiry text is parsed with the current culture.
            Row("Qty") = "0"
            Row("Expiry") = "01/01/2012"
            Row("Old Price") = "0"
            Row("New Price") = "0"
            Row("WareNo") = "1"
            Row("IteCol") = "1"
            Row("IteSiz") = "1"
            Row("Price Id") = "0"
            DT.Rows.Add(Row)
            btnPrint.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnDelItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelItem.Click
        If Me.grdListStock.RowCount = 0 Then
            Exit Sub
        End If
        ' Nothing is done when the grid is empty. Otherwise the current row is handed to
        ' RemoveRowInGrd.
        RemoveRowInGrd(grdListStock.CurrentRow)
    End Sub


    Private Sub btnViewDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ' The button is disabled while loading so repeated clicks cannot start a second fill. It
        ' is re-enabled at the end.
        btnViewDetails.Enabled = False
        setMyCursor(Me, True)

        'Labo
        If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
            FillListDetailsLabo()

        Else
            If Me.Tag = "ListofItems" Then
                FillListDetails()
            ElseIf Me.Tag = "ChangeQuantity" Then
                ' In Change Quantity mode with no item chosen, the item box is ticked instead of
                ' loading data.
                If Me.txtItemNo.TextLength = 0 Then
                    ckBxItem.Checked = True
                Else
                    FillGrdChangeQtysPrices()
                End If


            End If

            If Me.grdListStock.RowCount <> 0 Then
                btnPrint.Enabled = True
                btnStock.Enabled = True
                btnExport.Enabled = True
            Else
                ' In Change Quantity mode the buttons are enabled even with no rows, as long as an
                ' item is chosen. That is the case btnAddItem_Click handles by taking the code and
                ' name from the filter boxes.
                If Me.Tag = "ChangeQuantity" Then
                    If Me.txtItemNo.TextLength <> 0 Then
                        btnPrint.Enabled = True
                        btnStock.Enabled = True
                        btnExport.Enabled = True
                    Else
                        btnPrint.Enabled = False
                        btnStock.Enabled = False
                        btnExport.Enabled = False
                    End If
                Else
                    btnPrint.Enabled = False
                    btnStock.Enabled = False
                    btnExport.Enabled = False
                End If
            End If
        End If
        setMyCursor(Me, False)
        btnViewDetails.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The caption of btnClose doubles as the edit-mode flag. "&Cancel" means edits are in
        ' progress, and any other caption closes the form.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want to Cancel all Changes?", "Attention", _
           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' After confirmation, the buttons return to view mode and
                ' btnViewDetails.PerformClick reloads the grid, replacing the edited rows with
                ' fresh data.
                btnPrint.Text = "&Modify"
                btnClose.Text = "&Close"
                btnPrint.Image = My.Resources.Modif
                grdListStock.ReadOnly = True
                PanelAdSearch.Enabled = True
                btnAddItem.Visible = False
                btnDelItem.Visible = False
                grdListStock.ReadOnly = True
                btnViewDetails.Enabled = True
                btnViewDetails.PerformClick()
            End If
        Else
            ' The two status-strip items for this form are removed from MainMenu before the form
            ' closes.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MItemsL)
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MChangePrice)
            Close()
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub


    ''' <summary>
    ''' Works on the form-level DT and DV and does nothing while DT has no rows. Any exception, such
    ''' as from a non-numeric code or an empty grid, is caught and ignored, so the grid keeps its
    ''' previous position or filter.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            Dim I, J, Code As Integer
            If DT.Rows.Count = 0 Then
                Exit Sub
            End If
            ' In search mode the first row whose lower-cased description starts with the typed
            ' text becomes current, falling back to row 0 when none matches. Because the text is
            ' used as a Like pattern, characters such as ?, # and [ act as wildcards.
            If RbtnSearch.Checked Then
                Dim Row As Integer = 0

                For J = 0 To Me.grdListStock.RowCount - 1
                    If grdListStock.Rows(J).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                        Row = J
                        Exit For
                    End If
                Next
                grdListStock.Focus()
                grdListStock.CurrentCell = grdListStock.Rows(Row).Cells("Description")
            ElseIf rBtnFilter.Checked Then
                If RBtnName.Checked Then
                    ' Single quotes are doubled so a name containing an apostrophe still forms a
                    ' valid RowFilter expression.
                    DV.RowFilter = "Description LIKE '" & txtSearch.Text.Replace("'", "''") & "%'"
                ElseIf RBtnNo.Checked Then
                    If txtSearch.TextLength <> 0 Then
                        ' CInt rounds numeric text, so "12.6" filters on code 13. Non-numeric text
                        ' throws and leaves the previous filter in place.
                        Code = CInt(txtSearch.Text)
                        DV.RowFilter = "Code = " & Code
                    Else
                        DV.RowFilter = "Description LIKE '" & txtSearch.Text & "%'"
                    End If

                ElseIf RBtnSaleCurr.Checked Then
                    DV.RowFilter = "Currenc LIKE '" & txtSearch.Text & "%'"
                ElseIf RBtnCostCurr.Checked Then
                    DV.RowFilter = "Currency  LIKE '" & txtSearch.Text & "%'"
                End If
                CalculateItemQty()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnViewAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewAll.Click
        ' Clearing the text raises txtSearch_TextChanged. In filter mode this sets the filter to
        ' LIKE '%', which matches every row with a non-null description, before the quantities are
        ' recalculated.
        txtSearch.Text = ""
        CalculateItemQty()

    End Sub

    ''' <summary>
    ''' Each filter checkbox follows this pattern. Unticking disables its picker button and clears
    ''' both the code and the name, so the filter drops out of the next query. Ticking enables the
    ''' button and, when OpenList is set, opens the picker at once.
    ''' </summary>
    Private Sub ckBxTyp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
        If ckBxTyp.Checked = False Then
            btnTyp.Enabled = False
            txtTypNo.Text = ""
            txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            If OpenList Then
                btnTyp.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxSup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            If OpenList Then
                btnSup.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxCount.CheckedChanged
        If ckBxCount.Checked = False Then
            btnCount.Enabled = False
            txtCountNo.Text = ""
            txtCount.Text = ""
        Else
            btnCount.Enabled = True
            If OpenList Then
                btnCount.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxBrand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxBrand.CheckedChanged
        If ckBxBrand.Checked = False Then
            btnBrand.Enabled = False
            txtBrandNo.Text = ""
            txtBrand.Text = ""
        Else
            btnBrand.Enabled = True
            If OpenList Then
                btnBrand.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxForm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxForm.CheckedChanged
        If ckBxForm.Checked = False Then
            btnForm.Enabled = False
            txtFormNo.Text = ""
            txtForm.Text = ""
        Else
            btnForm.Enabled = True
            If OpenList Then
                btnForm.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxWtVol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxWtVol.CheckedChanged
        If ckBxWtVol.Checked = False Then
            btnWtVol.Enabled = False
            txtWtVolNo.Text = ""
            txtWtVol.Text = ""
        Else
            btnWtVol.Enabled = True
            If OpenList Then
                btnWtVol.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxGeneric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxGeneric.CheckedChanged
        If ckBxGeneric.Checked = False Then
            btnGeneric.Enabled = False
            txtGenericNo.Text = ""
            txtGeneric.Text = ""
        Else
            btnGeneric.Enabled = True
            If OpenList Then
                btnGeneric.PerformClick()
            End If
        End If
    End Sub
    Private Sub ckBxFamily_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxFamily.CheckedChanged
        If ckBxFamily.Checked = False Then
            btnFamily.Enabled = False
            txtFamilyNo.Text = ""
            txtFamily.Text = ""
        Else
            btnFamily.Enabled = True
            If OpenList Then
                btnFamily.PerformClick()
            End If
        End If
    End Sub


End Class
