' Windows form that lists label rows in grdBarcode and prints them as barcode labels through
' Crystal Reports. It also keeps a shared label basket in RepComBarcode and, in a production mode,
' turns on-hand stock into a sale in this database and a matching purchase in another one.
' Barcode_Load chooses the source from pFormName and the pCurrentConfig flags, filling the grid
' through Fillgrdbarcode (purchase, return, inventory, stock or basket rows) or
' SelectDataFromItemsAndStock (raw Items quantities). btnPrint_Click then routes to PrintBarcode,
' or to CreateSale and CreatePurchase; the latter refills the grid from the other database and
' hands printing to btnPrintBarcode2_Click. All database work shares objConn, which each method
' opens and closes around its own commands, so it must be closed whenever one of them starts; DT2
' and DTProdConfig carry state between steps.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class Barcode

    ''' <summary>
    ''' DA2 gets a new SelectCommand on every Fillgrdbarcode call. DT2 is the table bound to
    ''' grdBarcode, and CreatePurchase reads its row count after the refill.
    ''' </summary>
    Dim DA2 As New SqlDataAdapter
    Dim DT2 As New DataTable
    ''' <summary>
    ''' Holds ProductionConfig; only Rows(0) is read. Barcode_Load fills it only when flag 45 is set
    ''' and the Stock form has final product checked, and btnPrint_Click,
    ''' SelectDataFromItemsAndStock, CreateSale and CreatePurchase read it only on that same path.
    ''' </summary>
    Dim DTProdConfig As New DataTable
    ''' <summary>
    ''' Built together with the form object over objConn; its Fill opens and closes the connection
    ''' itself when it finds it closed.
    ''' </summary>
    Dim DAProdConfig As New SqlDataAdapter("SELECT * FROM ProductionConfig", objConn)

    ''' <summary>
    ''' Builds one SELECT from SQL fragments chosen by pFormName and the config flags, then binds
    ''' the result to grdBarcode. intStockCode is used only by the SBarcode query. strDbName and
    ''' blnChangeDataBase let CreatePurchase read from the other database through the same
    ''' connection.
    ''' </summary>
    Private Sub Fillgrdbarcode(ByVal intStockCode As Integer, ByVal strDbName As String, ByVal blnChangeDataBase As Boolean)
        ' Starting fragments; the blocks below overwrite them according to pFormName and the
        ' flags.
        Dim strProdNumber As String = " '7' + LTRIM(STR(Stock.ProdNumber))+ '0000' + '7' AS ProdNumber, "
        Dim strExpiry As String = " '' AS Expiry, "
        Dim strProdName As String = " Stock.ProdName As Description, "
        Dim strInnerJoin As String = ""
        Dim strPrice As String = " SUBSTRING(LTRIM(STR(Stock.ProdNumber)), 1, 1) "
        ' Used only by the SBarcode query: sale price plus its VAT percentage, rounded to two
        ' decimals, e.g. Sale 10 and Vat 11 give 10 + 1.1 = 11.10.
        Dim strSaleTtc As String = " CONVERT(decimal(18,2), Stock.Sale + ((Stock.Sale * Stock.Vat) / 100)) "

        ' Ties each purchase, return or inventory detail row to its Items row by product, expiry
        ' (NULL compared as 0), size, colour and warehouse. Being an inner join, it drops detail
        ' rows with no matching Items row. The SBarcode query joins Items itself and the Basket
        ' query needs none, so both leave this fragment empty.
        If pFormName = "CBarcode" Then
            strInnerJoin = "INNER JOIN Items ON ComDetails.ProdNumber = Items.IteNo AND COALESCE(ComDetails.ExpDate,0) = COALESCE (Items.IteExpdate,0) AND ComDetails.Siz = Items.IteSiz AND ComDetails.Col = Items.IteCol /*AND ComDetails.Sale = Items.Price*/ AND ComDetails.WareNo = Items.IteWare "
        ElseIf pFormName = "RBarcode" Then
            strInnerJoin = "INNER JOIN Items ON RetDetails.ProdNumber = Items.IteNo AND COALESCE(RetDetails.ExpDate,0) = COALESCE (Items.IteExpdate,0) AND RetDetails.Siz = Items.IteSiz AND RetDetails.Col = Items.IteCol /*AND RetDetails.Sale = Items.Price*/ AND RetDetails.WareNo = Items.IteWare "
        ElseIf pFormName = "InvBarcode" Then
            strInnerJoin = "INNER JOIN Items ON b.ProdNumber = Items.IteNo AND COALESCE(b.ExpDate,0) = COALESCE(Items.IteExpdate,0) AND b.Siz = Items.IteSiz AND b.Col = Items.IteCol /*AND b.Sale = Items.Price*/ AND b.WareNo = Items.IteWare "
        End If

        ' Flag 56 sets the price-id suffix of the label number: with 0 it is the plain digits
        ' (PriceId 1 gives "1"), with 1 it is two digits, zero padded (PriceId 1 gives "01").
        ' PrintBarcode reads the same flag to choose UPC-A or EAN-13 conversion, so the suffix
        ' width moves together with the barcode type.
        If pCurrentConfig.Substring(56, 1) = 0 Then
            strPrice = " LTRIM(STR(Items.PriceId)) "
        Else
            strPrice = " LTRIM(REPLACE(STR(Items.PriceId, 2),' ', '0')) "
        End If

        ' With flag 36 set, the stock query shows the Items row price as stored instead of
        ' Stock.Sale plus VAT; no other query reads strSaleTtc.
        If pCurrentConfig.Substring(36, 1) = 1 Then
            strSaleTtc = " Items.Price "
        End If

        ' Label number = product number, then month and two-digit year of the expiry, then the
        ' price suffix. Example with flag 56 = 0: product 123456, expiry month 3 of a year ending
        ' in 27, PriceId 2 gives "123456" + "03" + "27" + "2". A NULL expiry makes the
        ' concatenation NULL, so COALESCE puts "0000" in its place. Expiry shows "MM/YYYY", or an
        ' empty string when there is no date.
        If pFormName = "CBarcode" Then
            strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(MONTH(ComDetails.ExpDate), 2),' ','0')  + " & _
                             "SUBSTRING(STR(YEAR(ComDetails.ExpDate), 4), 3, 2), '0000')) + " & strPrice & " AS ProdNumber, "
            strExpiry = " LTRIM(COALESCE(REPLACE(STR(MONTH(ComDetails.ExpDate), 2),' ','0') + '/' + STR(YEAR(ComDetails.ExpDate), 4), '')) AS Expiry, "
        ElseIf pFormName = "SBarcode" Then
            strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(MONTH(Items.IteExpDate), 2),' ','0')  + " & _
                             "SUBSTRING(STR(YEAR(Items.IteExpDate), 4), 3, 2), '0000')) + " & strPrice & " AS ProdNumber, "
            strExpiry = " LTRIM(COALESCE(REPLACE(STR(MONTH(Items.IteExpDate), 2),' ','0') + '/' + STR(YEAR(Items.IteExpDate), 4), '')) AS Expiry, "
        ElseIf pFormName = "RBarcode" Then
            strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(MONTH(RetDetails.ExpDate), 2),' ','0')  + " & _
                             "SUBSTRING(STR(YEAR(RetDetails.ExpDate), 4), 3, 2), '0000')) + " & strPrice & " AS ProdNumber, "
            strExpiry = " LTRIM(COALESCE(REPLACE(STR(MONTH(RetDetails.ExpDate), 2),' ','0') + '/' + STR(YEAR(RetDetails.ExpDate), 4), '')) AS Expiry, "
        ElseIf pFormName = "InvBarcode" Then
            strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(MONTH(b.ExpDate), 2),' ','0')  + " & _
                             "SUBSTRING(STR(YEAR(b.ExpDate), 4), 3, 2), '0000')) + " & strPrice & " AS ProdNumber, "
            strExpiry = " LTRIM(COALESCE(REPLACE(STR(MONTH(b.ExpDate), 2),' ','0') + '/' + STR(YEAR(b.ExpDate), 4), '')) AS Expiry, "
        End If

        ' With flag 13 set, CBarcode and SBarcode numbers use two-digit size and colour codes in
        ' place of the expiry digits, and Expiry shows "size name - colour name". Example with
        ' flag 56 = 0: product 123456, Siz 4, Col 12, PriceId 1 gives "12345604121"; a NULL code
        ' becomes "00". RBarcode and InvBarcode keep the expiry-based number but still get the
        ' size-colour Expiry text.
        If pCurrentConfig.Substring(13, 1) = 1 Then
            strProdName = " Stock.ProdName As Description, "
            If pFormName = "CBarcode" Then
                strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(ComDetails.Siz, 2),' ','0'),'00'))  + " & _
                             "LTRIM(COALESCE(REPLACE(STR(ComDetails.Col, 2),' ','0'),'00')) + " & strPrice & " AS ProdNumber, "
            ElseIf pFormName = "SBarcode" Then
                strProdNumber = " LTRIM(STR(Stock.ProdNumber, 15))+LTRIM(COALESCE(REPLACE(STR(Items.IteSiz, 2),' ','0'),'00'))  + " & _
                             "LTRIM(COALESCE(REPLACE(STR(Items.IteCol, 2),' ','0'),'00')) + " & strPrice & " AS ProdNumber, "
            End If
            strExpiry = " Sizes.SzName + ' - ' + Colors.ColName AS Expiry, "
        End If

        ' Clears old rows but keeps the columns, so the second call made from CreatePurchase
        ' replaces rows instead of appending to them.
        DT2.Clear()
        With DA2
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn

                Dim str2 As String
                Dim strStockBarcode, strBasket, strRetBarcode, strInvBarcode As String

                ' Each branch sets the basket button's caption; btnAddBasket_Click and
                ' PrintBarcode later compare this exact text to decide between adding to and
                ' emptying the basket.
                If pFormName = "CBarcode" Then
                    btnAddBasket.Image = My.Resources.addbas
                    btnAddBasket.Text = "Add to Basket"
                    ' Lines of the purchase order whose number and year are in the Purchase form,
                    ' limited to six-character product numbers marked PrintBarc = 1. SaleTtc is
                    ' the line's sale price plus VAT. FormName joins the form name, the first
                    ' character of the volume name and the two-digit intro year, with "N\A" when
                    ' Form or WeightVol is missing.
                    .CommandText = "SELECT ComTitle.ComRef, Suppliers.SupName, " & strProdName & " " & strProdNumber & " ComDetails.Quantity AS Qty, " & _
                                   strExpiry & "       CONVERT(decimal(18,2), ComDetails.Sale + ((ComDetails.Sale * ComDetails.Vat) / 100)) AS SaleTtc, Suppliers.SupNo, " & _
                                   "       COALESCE(Form.FormName+'-'+SUBSTRING(WeightVol.VolName,0,2), 'N\A')+''+LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)) AS FormName, " & _
                                   "       Stock.WSale, Currencys.CurrSymb AS Curr FROM   ComTitle INNER JOIN ComDetails ON ComTitle.ComNo = ComDetails.ComNo AND " & _
                                   "ComTitle.ComYear = ComDetails.ComYear " & strInnerJoin & "                LEFT OUTER JOIN Suppliers  ON ComTitle.SupNo = Suppliers.SupNo " & _
                                   "                LEFT OUTER JOIN Stock      ON ComDetails.ProdNumber = Stock.ProdNumber " & _
                                   "                LEFT OUTER JOIN Form       ON Stock.DosageNo = Form.FormNo " & _
                                   "                LEFT OUTER JOIN WeightVol  ON Stock.WtVolNo = WeightVol.VolNo " & _
                                   "                LEFT OUTER JOIN Sizes      ON ComDetails.Siz = Sizes.SzNo " & _
                                   "                LEFT OUTER JOIN Colors     ON ComDetails.Col = Colors.ColNo " & _
                                   "                LEFT OUTER JOIN Currencys  ON ComDetails.SaleCurr = Currencys.CurrNo WHERE  ({ fn LENGTH(Stock.ProdNumber)} = 6) AND COALESCE(Stock.PrintBarc,0) = 1 AND " & _
                                   "   ComTitle.ComNo = @ComNo AND ComTitle.ComYear = @ComYear "
                    str2 = .CommandText
                    ' The order number and year go in as text-box strings; SQL Server converts
                    ' them when comparing with the title columns.
                    .Parameters.AddWithValue("@ComNo", Purchase.txtComNo.Text)
                    .Parameters.AddWithValue("@ComYear", Purchase.txtComYear.Text)

                ElseIf pFormName = "Basket" Then
                    btnAddBasket.Image = My.Resources.empbas
                    btnAddBasket.Text = "Empty Basket"
                    ' Reads back the rows AddToBasket stored under Station 'Basket'. Their
                    ' ProdNumber was already built when they were added, so none of the fragments
                    ' apply here, and WSale is a fixed 0.00.
                    .CommandText = "SELECT ComRef, SupName, ProdName AS Description, ProdNumber, Quantity AS Qty, ExpDate AS Expiry, SaleTTC AS SaleTtc, " & _
                                   "SupNo, FormName, 0.00 AS WSale, CurrSymb AS Curr FROM RepComBarcode " & _
                                   "WHERE Quantity > 0 AND Station = 'Basket' "
                    strBasket = .CommandText
                ElseIf pFormName = "SBarcode" Then 'For Stock Barcode
                    btnAddBasket.Image = My.Resources.addbas
                    btnAddBasket.Text = "Add to Basket"
                    ' One row per Items row of a single product (each expiry, size, colour,
                    ' warehouse and price id), with Qty set to the whole quantity on hand, so by
                    ' default every unit gets a label. ComRef is empty because there is no
                    ' document.
                    .CommandText = "SELECT '' AS ComRef, Suppliers.SupName, " & strProdName & " " & strProdNumber & " CONVERT(INT,Items.IteQty) AS Qty, " & _
                    strExpiry & "       " & strSaleTtc & " AS SaleTtc, Suppliers.SupNo, " & _
                   "       COALESCE(Form.FormName+'-'+SUBSTRING(WeightVol.VolName,0,2), 'N\A')+''+LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)) AS FormName, " & _
                                   "Stock.WSale, Currencys.CurrSymb AS Curr FROM   Stock INNER JOIN Items     ON Stock.ProdNumber = Items.IteNo " & _
                                   "       LEFT OUTER JOIN Sizes      ON Items.IteSiz        = Sizes.SzNo " & _
                                   "       LEFT OUTER JOIN Colors     ON Items.IteCol        = Colors.ColNo " & _
                                   "       LEFT OUTER JOIN Suppliers  ON Stock.SupNo      = Suppliers.SupNo " & _
                                   "       LEFT OUTER JOIN Form       ON Stock.DosageNo   = Form.FormNo " & _
                                   "       LEFT OUTER JOIN WeightVol  ON Stock.WtVolNo    = WeightVol.VolNo " & _
                                   "       LEFT OUTER JOIN Currencys  ON Stock.SaleCurr = Currencys.CurrNo WHERE  COALESCE(Stock.PrintBarc,0) = 1 AND Stock.ProdNumber = @ProdNumber "

                    strStockBarcode = .CommandText
                    ' Only this query is keyed by intStockCode; the other forms read their
                    ' document numbers from their own forms.
                    .Parameters.AddWithValue("@ProdNumber", intStockCode)

                ElseIf pFormName = "RBarcode" Then 'Return Barcode
                    btnAddBasket.Image = My.Resources.addbas
                    btnAddBasket.Text = "Add to Basket"
                    ' Only return lines of type 'In' are labelled; ABS gives a positive label
                    ' count whatever the stored sign. The currency comes from the return title,
                    ' not from the detail row.
                    .CommandText = "SELECT RetTitle.RetRef AS ComRef, Suppliers.SupName, " & strProdName & " " & strProdNumber & " ABS(RetDetails.Quantity) AS Qty, " & _
                                   strExpiry & "       CONVERT(decimal(18,2), RetDetails.Sale + ((RetDetails.Sale * RetDetails.Vat) / 100)) AS SaleTtc, Suppliers.SupNo, " & _
                                       "       COALESCE(Form.FormName+'-'+SUBSTRING(WeightVol.VolName,0,2), 'N\A')+''+LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)) AS FormName, " & _
                                       "       Stock.WSale, Currencys.CurrSymb AS Curr FROM   RetTitle " & _
                                       "INNER JOIN RetDetails ON RetTitle.RetNo    = RetDetails.RetNo " & _
                                       "                                 AND RetTitle.RetYear      = RetDetails.RetYear " & strInnerJoin & _
                                       "       LEFT OUTER JOIN Suppliers  ON RetTitle.SupNo        = Suppliers.SupNo " & _
                                       "       LEFT OUTER JOIN Stock      ON RetDetails.ProdNumber = Stock.ProdNumber " & _
                                       "       LEFT OUTER JOIN Form       ON Stock.DosageNo        = Form.FormNo " & _
                                       "       LEFT OUTER JOIN WeightVol  ON Stock.WtVolNo         = WeightVol.VolNo " & _
                                       "       LEFT OUTER JOIN Sizes      ON RetDetails.Siz        = Sizes.SzNo " & _
                                       "       LEFT OUTER JOIN Colors     ON RetDetails.Col        = Colors.ColNo " & _
                                       "       LEFT OUTER JOIN Currencys  ON RetTitle.RetCurrency  = Currencys.CurrNo WHERE  ({ fn LENGTH(Stock.ProdNumber)} = 6) AND COALESCE(Stock.PrintBarc,0) = 1 AND " & _
                                       "   RetTitle.RetNo = @RetNo AND RetTitle.RetYear = @RetYear AND " & _
                                       "   RetDetails.RetType = 'In' "

                    strRetBarcode = .CommandText
                    .Parameters.AddWithValue("@RetNo", Returns.txtInvNo.Text)
                    .Parameters.AddWithValue("@RetYear", Returns.txtInvYear.Text)

                ElseIf pFormName = "InvBarcode" Then 'Inventory Barcode
                    btnAddBasket.Image = My.Resources.addbas
                    btnAddBasket.Text = "Add to Basket"
                    ' The inventory's name and number fill the SupName and SupNo columns so the
                    ' grid keeps the same shape as the other queries. Unlike CBarcode and
                    ' RBarcode, there is no six-character product-number filter here.
                    .CommandText = "SELECT a.InvRef AS ComRef, c.InvName AS SupName, " & strProdName & " " & strProdNumber & " ABS(b.Quantity) AS Qty, " & _
                                   strExpiry & "       CONVERT(decimal(18,2), b.Sale + ((b.Sale * b.Vat) / 100)) AS SaleTtc, c.InvNo AS SupNo, " & _
                                       "       COALESCE(e.FormName+'-'+SUBSTRING(f.VolName,0,2), 'N\A')+''+LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)) AS FormName, " & _
                                       "Stock.WSale, k.CurrSymb AS Curr FROM   InvTitle a INNER JOIN InvDetails b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & strInnerJoin & _
                                       "       LEFT OUTER JOIN Inventory c ON a.InventoryNo = c.InvNo " & _
                                       "       LEFT OUTER JOIN Stock ON b.ProdNumber = Stock.ProdNumber " & _
                                       "       LEFT OUTER JOIN Form e ON Stock.DosageNo = e.FormNo " & _
                                       "       LEFT OUTER JOIN WeightVol f ON Stock.WtVolNo = f.VolNo " & _
                                       "       LEFT OUTER JOIN Sizes j ON b.Siz = j.SzNo " & _
                                       "       LEFT OUTER JOIN Colors h ON b.Col = h.ColNo " & _
                                       "       LEFT OUTER JOIN Currencys k ON a.InvCurrency = k.CurrNo WHERE COALESCE(Stock.PrintBarc,0) = 1 AND " & _
                                       "a.InvNo = @InvNo AND a.InvYear = @InvYear "

                    strInvBarcode = .CommandText
                    .Parameters.AddWithValue("@InvNo", Inventory.txtInvNo.Text)
                    .Parameters.AddWithValue("@InvYear", Inventory.txtInvYear.Text)
                End If

            End With
            ' ChangeDatabase needs an open connection and affects only this open, so it follows
            ' Open. Fill uses the already open connection and leaves it open, hence the explicit
            ' Close afterwards. On a SqlException the message is shown and DT2 stays empty.
            Try
                objConn.Open()
                If blnChangeDataBase Then .SelectCommand.Connection.ChangeDatabase(strDbName)
                .Fill(DT2)
            Catch err As Data.SqlClient.SqlException
                MsgBox(err.Message)
            End Try
            objConn.Close()
        End With
        ' ResizeColumns depends on the column names this binding produces.
        grdBarcode.DataSource = DT2

    End Sub

    ''' <summary>
    ''' Hides, sizes and formats the columns that Fillgrdbarcode's queries return. It must only
    ''' follow Fillgrdbarcode: the Items grid from SelectDataFromItemsAndStock has no ComRef or
    ''' SupName column.
    ''' </summary>
    Private Sub ResizeColumns()

        With grdBarcode

            .Columns("ComRef").Visible = False

            .Columns("SupName").Visible = False

            .Columns("Description").Width = 140
            .Columns("Description").ReadOnly = True

            .Columns("ProdNumber").ReadOnly = True
            .Columns("ProdNumber").Visible = False

            .Columns("Qty").Width = 50
            .Columns("Qty").DefaultCellStyle.NullValue = 0

            With .Columns("Expiry")
                ' Expiry is hidden only when flags 2 and 13 are both 0, and Description takes over
                ' its 75 pixels; with flag 13 set the column instead carries size and colour.
                If pCurrentConfig.Substring(2, 1) = 0 And pCurrentConfig.Substring(13, 1) = 0 Then
                    .Visible = False
                    grdBarcode.Columns("Description").Width += 75
                End If
                If pCurrentConfig.Substring(13, 1) = 1 Then
                    .HeaderText = "Size-Color"
                End If
                .Width = 75
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns("SaleTtc")
                .ReadOnly = True
                .HeaderText = "Price"
                .Width = 65
                ' "n2" shows two decimals with group separators.
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Curr").Width = 50
            ' WSale is hidden whenever the column is present.
            If .Columns.Contains(.Columns("WSale")) Then
                .Columns("WSale").Visible = False
            End If
            .Columns("SupNo").Visible = False
            .Columns("FormName").Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Chooses how the grid is filled, shows the totals, and closes the form straight away when
    ''' there is nothing to label.
    ''' </summary>
    Private Sub Barcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Flag 45 turns on the production path, but only when the Stock form has final product
        ' checked; raw material and flag 0 both take the ordinary label path below.
        If pCurrentConfig.Substring(45, 1) = 1 Then
            If Stock.rBtnFinalProduct.Checked = True Then
                Try
                    DTProdConfig.Clear()
                    ' If ProductionConfig cannot be read, the form is left open with an empty
                    ' grid, and the row-count check at the end is skipped.
                    DAProdConfig.Fill(DTProdConfig)
                Catch err As SqlClient.SqlException
                    MsgBox(err.Message)
                    Exit Sub
                End Try

                ' Basket and blank-label controls are hidden while the form acts as a sale or
                ' purchase step; the both-zero branch below shows them again.
                btnAddBasket.Visible = False
                btnUsedP.Visible = False
                btnEmptyP.Visible = False
                txtUsed.Visible = False
                lblUsed.Visible = False

                ' The four AutoSale/AutoPurchase combinations: the first three load the raw Items
                ' rows of this product and relabel the print button, while both 0 falls back to
                ' normal stock labels. DBName is passed so SelectDataFromItemsAndStock can check
                ' stock in the other database.
                If DTProdConfig.Rows(0)("AutoSale") = 1 And DTProdConfig.Rows(0)("AutoPurchase") = 0 Then
                    SelectDataFromItemsAndStock(Stock.txtProdNumber.Text, DTProdConfig.Rows(0)("DBName"))
                    btnPrint.Text = "Create Sale"
                    btnPrint.ForeColor = Color.Red
                    lblTitle.Text = "Create Sale"
                    lblTitle.ForeColor = Color.Red
                    lblTitle.Font = New Font("Times New Roman", 18, FontStyle.Bold)
                ElseIf DTProdConfig.Rows(0)("AutoPurchase") = 1 And DTProdConfig.Rows(0)("AutoSale") = 0 Then
                    SelectDataFromItemsAndStock(Stock.txtProdNumber.Text, DTProdConfig.Rows(0)("DBName"))
                    btnPrint.Text = "Create Purchase"
                    btnPrint.ForeColor = Color.Red
                    lblTitle.Text = "Create Purchase"
                    lblTitle.ForeColor = Color.Red
                    lblTitle.Font = New Font("Times New Roman", 18, FontStyle.Bold)
                ElseIf DTProdConfig.Rows(0)("AutoSale") = 1 And DTProdConfig.Rows(0)("AutoPurchase") = 1 Then
                    SelectDataFromItemsAndStock(Stock.txtProdNumber.Text, DTProdConfig.Rows(0)("DBName"))
                    btnPrint.Text = "Create Sale and Purchase"
                    btnPrint.ForeColor = Color.Red
                    lblTitle.Text = "Create Sale and Purchase"
                    lblTitle.ForeColor = Color.Red
                    lblTitle.Font = New Font("Times New Roman", 18, FontStyle.Bold)
                ElseIf DTProdConfig.Rows(0)("AutoSale") = 0 And DTProdConfig.Rows(0)("AutoPurchase") = 0 Then
                    ' The product-number text converts implicitly to Fillgrdbarcode's Integer
                    ' parameter.
                    Fillgrdbarcode(Stock.txtProdNumber.Text, "", False)
                    ResizeColumns()
                    btnAddBasket.Visible = True
                    btnUsedP.Visible = True
                    btnEmptyP.Visible = True
                    txtUsed.Visible = True
                    lblUsed.Visible = True
                End If
            ElseIf Stock.rBtnRawMaterial.Checked = True Then
                If pFormName = "SBarcode" Then
                    Fillgrdbarcode(Stock.txtProdNumber.Text, "", False)
                Else
                    ' Forms other than SBarcode pass 0 because their queries take the document
                    ' number from the Purchase, Returns or Inventory form.
                    Fillgrdbarcode(0, "", False)
                End If
                ResizeColumns()
            End If
        Else
            If pFormName = "SBarcode" Then
                Fillgrdbarcode(Stock.txtProdNumber.Text, "", False)
            Else
                Fillgrdbarcode(0, "", False)
            End If
            ResizeColumns()
        End If

        ' An empty grid closes the form immediately, so the print and basket buttons are never
        ' reached with no rows.
        If grdBarcode.RowCount = 0 Then
            MsgBox("There Is No Barcode To Print ")
            Me.Close()
        Else
            txtTotItems.Text = 0
            txtTotItems.Text = grdBarcode.Rows.Count.ToString
            txtTotQty.Text = 0
            ' VB adds a numeric cell value to the numeric text rather than concatenating, so
            ' quantities 3 and 5 leave "8" in txtTotQty.
            For i As Integer = 0 To grdBarcode.Rows.Count - 1
                txtTotQty.Text += grdBarcode.Rows(i).Cells("Qty").Value
            Next
        End If

        ' Flag 31 leaves btnUsedP disabled from the start. PrintBarcode treats a disabled btnUsedP
        ' as the request to pad with blank labels, and the same flag selects the thermal report.
        If pCurrentConfig.Substring(31, 1) = 1 Then
            btnUsedP.Enabled = False
            btnEmptyP.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Expands the grid into one row per label, stores them under this workstation's name in
    ''' RepComBarcode, reads them back sorted, and prints them with either a built-in report or a
    ''' custom layout from BarcCustom.
    ''' </summary>
    Private Sub PrintBarcode()
        Dim Cmd As SqlCommand
        Dim strDelStr As String = ""

        ' When btnUsedP is disabled, txtUsed blank label rows are added first; their ProdName is
        ' '' so the final ORDER BY ProdName puts them ahead of the real labels. Example: txtUsed 3
        ' gives three empty labels before the first product. A value of 0 adds none.
        If btnUsedP.Enabled = False Then
            For i As Integer = 1 To txtUsed.Text
                strDelStr += "INSERT INTO @RepBarcodeTemp (ComRef, SupNo, SupName, ProdName, ProdNumber, Quantity, ExpDate, SaleTTC, FormName, CurrSymb) " & _
                         "VALUES ('', NULL, '', '', '', '0', '', NULL, '', ''); " & vbNewLine
            Next
        End If

        Dim intq As Integer
        With grdBarcode
            ' Each grid row is repeated Qty times: a row with Qty 4 yields four identical INSERT
            ' statements, and a Qty of 0 yields none. Each copy still carries the row's full Qty
            ' in its Quantity column.
            For i As Integer = 0 To .RowCount - 1
                For intq = 1 To .Rows(i).Cells("Qty").Value
                    ' The stored digits are converted per copy, to UPC-A or to EAN-13 according to
                    ' flag 56, the same flag that sized the price suffix in Fillgrdbarcode.
                    Dim strProdNumber As String = .Rows(i).Cells("ProdNumber").Value.ToString
                    If pCurrentConfig.Substring(56, 1) = 0 Then
                        strProdNumber = TranferToUPCABarcode(strProdNumber)
                    Else
                        strProdNumber = TransferToEAN13Barcode(strProdNumber)
                    End If

                    ' Values are spliced into the SQL text. ComRef, SupName, Description, FormName
                    ' and Curr have apostrophes removed, while SupNo, ProdNumber, Expiry and
                    ' SaleTtc have them doubled, so an apostrophe in a description does not appear
                    ' on the label. The SupName slot holds the supplier name when flag 60 is 0,
                    ' and otherwise WSale converted to an integer.
                    strDelStr += "INSERT INTO @RepBarcodeTemp (ComRef, SupNo, SupName, ProdName, ProdNumber, Quantity, ExpDate, SaleTTC, FormName, CurrSymb) " & _
                         "VALUES (    '" & .Rows(i).Cells("ComRef").Value.ToString.Replace("'", "") & "', '" & .Rows(i).Cells("SupNo").Value.ToString.Replace("'", "''") & "', '" & _
                            IIf(pCurrentConfig.Substring(60, 1) = 0, .Rows(i).Cells("SupName").Value.ToString.Replace("'", ""), CInt(.Rows(i).Cells("WSale").Value)) & "', '" & .Rows(i).Cells("Description").Value.ToString.Replace("'", "") & "', '" & _
                            strProdNumber.Replace("'", "''") & "', '" & _
                            CInt(.Rows(i).Cells("Qty").Value.ToString) & "', '" & .Rows(i).Cells("Expiry").Value.ToString.Replace("'", "''") & "', '" & _
                            .Rows(i).Cells("SaleTtc").Value.ToString.Replace("'", "''") & "', '" & .Rows(i).Cells("FormName").Value.ToString.Replace("'", "") & "', '" & _
                            .Rows(i).Cells("Curr").Value.ToString.Replace("'", "") & "'); " & vbNewLine
                Next
            Next
        End With

        Cmd = New SqlCommand
        With Cmd
            .Connection = objConn
            ' One batch declares the table variable, runs every generated insert, then swaps this
            ' station's rows in RepComBarcode for them. Keying on PcName keeps each workstation's
            ' print run separate from the others and from the 'Basket' rows.
            .CommandText = "DECLARE @RepBarcodeTemp table (ComRef nvarchar(max), SupNo int, SupName nvarchar(max), ProdName nvarchar(max), " & _
            "ProdNumber nvarchar(max), Quantity bigint, ExpDate nvarchar(max), SaleTTC numeric(18, 2), FormName nvarchar(max), CurrSymb nvarchar(max)); " & _
                           strDelStr & "DELETE FROM RepComBarcode WHERE Station = @Station; " & _
                                        " INSERT INTO RepComBarcode (ComRef, SupNo, SupName, ProdName, ProdNumber, Quantity, ExpDate, " & _
                                        "SaleTTC, FormName, Station, CurrSymb) " & _
                                        "SELECT ComRef, SupNo, SupName, " & _
                                        "ProdName, ProdNumber, Quantity, ExpDate, SaleTTC, FormName, @Station AS Station, CurrSymb FROM @RepBarcodeTemp "
            .Parameters.AddWithValue("@Station", PcName)
            ' The connection is opened outside the Try; if the batch fails, it is closed and the
            ' method returns without printing or closing the form.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch err As SqlClient.SqlException
                MessageBox.Show("Error While Printing Barcode: " & err.Message)
                objConn.Close()
                Exit Sub
            End Try

            objConn.Close()
        End With
        Dim DAPrint2 As New SqlDataAdapter, DTPrint2 As New DataTable
        With DAPrint2
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Reads this station's labels back in ProdName order and adds the company name
                ' from pDTCompany's first row as a constant column. Fill opens and closes the
                ' connection itself.
                .CommandText = "SELECT ComRef, SupNo, SupName, ProdName, ProdNumber, Quantity, ExpDate, SaleTTC, CurrSymb AS Curr, " & _
                               "FormName, Station, @CompName AS CompName " & _
                               "FROM   RepComBarcode " & _
                               "WHERE Station = @Station " & _
                               "ORDER BY ProdName "

                .Parameters.AddWithValue("@Station", PcName)
                .Parameters.AddWithValue("@CompName", pDTCompany.Rows(0)("Name").ToString)
            End With
            Try
                .Fill(DTPrint2)
            Catch err As SqlClient.SqlException
                MsgBox(err.Message)
            End Try
        End With

        ' BarNo 0 in pDTConfig selects the built-in layouts; any other value loads that layout
        ' number from BarcCustom.
        If pDTConfig.Rows(0)("BarNo") = 0 Then
            If pCurrentConfig.Substring(31, 1) = 0 Then
                ' A .rpt file in the Rep folder beside the executable takes precedence over the
                ' compiled CrBarcode1. The price and currency suppression below is applied only to
                ' the compiled report.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrBarcode1.rpt") Then
                    pReport = New ReportDocument
                    pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrBarcode1.rpt")
                Else
                    pReport = New CrBarcode1

                    'Update SaleTTC1 and Curr1 Objects in original report based on CheckPrice
                    Dim objSaleTTC As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim objCurr As CrystalDecisions.CrystalReports.Engine.FieldObject

                    objSaleTTC = pReport.ReportDefinition.ReportObjects("SaleTTC1")
                    objCurr = pReport.ReportDefinition.ReportObjects("Curr1")

                    ' ckPrintPrice shows or hides the price and currency fields on the label.
                    If ckPrintPrice.Checked Then
                        objSaleTTC.ObjectFormat.EnableSuppress = False
                        objCurr.ObjectFormat.EnableSuppress = False
                    Else
                        objSaleTTC.ObjectFormat.EnableSuppress = True
                        objCurr.ObjectFormat.EnableSuppress = True
                    End If

                End If
                ' With flag 56 set, the ProdNumber1 field is drawn in the 24-point "Code EAN13"
                ' font, matching the EAN-13 text produced above.
                If pCurrentConfig.Substring(56, 1) = 1 Then
                    Dim objobjectsEAN As CrystalDecisions.CrystalReports.Engine.FieldObject
                    objobjectsEAN = pReport.ReportDefinition.ReportObjects("ProdNumber1")
                    objobjectsEAN.ApplyFont(New Drawing.Font("Code EAN13", 24, FontStyle.Regular))
                End If
                ' The two FillReportData calls differ only in their seventh argument (True here,
                ' False for the thermal report); IIf passes pBelbeNor through as a Boolean.
                FillReportData(pReport, DTPrint2, pDTConfig.Rows(0)("BarcodePrinter"), 0, 0, IIf(pBelbeNor, True, False), True, False, "")
            Else
                ' Flag 31 selects the thermal layout, with the same file-over-compiled lookup.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrBarcodeT1.rpt") Then
                    pReport = New ReportDocument
                    pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrBarcodeT1.rpt")
                Else
                    pReport = New CrBarcodeT1
                End If
                If pCurrentConfig.Substring(56, 1) = 1 Then
                    Dim objobjectsEAN As CrystalDecisions.CrystalReports.Engine.FieldObject
                    objobjectsEAN = pReport.ReportDefinition.ReportObjects("ProdNumber1")
                    objobjectsEAN.ApplyFont(New Drawing.Font("Code EAN13", 24, FontStyle.Regular))
                End If
                FillReportData(pReport, DTPrint2, pDTConfig.Rows(0)("BarcodePrinter"), 0, 0, IIf(pBelbeNor, True, False), False, False, "")
            End If
        Else
            Dim DT3 As New DataTable, DA3 As New SqlDataAdapter
            With DA3
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Three parts make the layout rows: every field except SaleTTC1, the SaleTTC1
                    ' row itself, and a Curr1 row copied from SaleTTC1, 400 units wide and placed
                    ' 400 units to its left but never below 0. Example: SaleTTC1 at LocX 1500 puts
                    ' Curr1 at 1100; at LocX 250 Curr1 goes to 0. Curr1 therefore never needs its
                    ' own row in BarcCustom.
                    .CommandText = _
                    "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, FieldName, IsHiden, PrintName, Thermal, FontName, " & _
                       "FontSize, FontBold, SizeW, SizeH, LocX, LocY, NoPrintLeft, " & _
                       "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId FROM BarcCustom WHERE BarNo = @BarNo AND FieldName <> 'SaleTTC1' " & _
                   "  UNION ALL " & _
                       "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, FieldName, IsHiden, PrintName, Thermal, FontName, " & _
                       "FontSize, FontBold, SizeW, SizeH, LocX, LocY, NoPrintLeft, " & _
                       "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId FROM   BarcCustom WHERE BarNo = @BarNo AND FieldName = 'SaleTTC1' " & _
                   " UNION ALL " & _
                       "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, 'Curr1' AS FieldName, IsHiden, PrintName, Thermal, FontName, " & _
                       "FontSize, FontBold, 400 AS SizeW, SizeH, (CASE WHEN (LocX-400) < 0 THEN 0 ELSE (LocX-400) END) AS LocX, LocY, NoPrintLeft, " & _
                       "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId FROM   BarcCustom WHERE BarNo = @BarNo AND FieldName = 'SaleTTC1' "
                    .Parameters.AddWithValue("@BarNo", pDTConfig.Rows(0)("BarNo"))
                End With
                Try
                    .Fill(DT3)
                Catch err As SqlClient.SqlException
                    MsgBox(err.Message)
                End Try
            End With

            'Custom Report
            If DT3.Rows.Count <> 0 Then
                Dim rptcust As ReportDocument
                ' Only the first layout row decides the report class (thermal when its Thermal
                ' text is "TRUE"), the section height, the printer, the paper size and the
                ' margins.
                If DT3.Rows(0)("Thermal") = "TRUE" Then
                    rptcust = New CrBarcodeTCustom
                Else
                    rptcust = New CrBarcodeA4Custom
                End If

                ' Each layout row locates the report object named by FieldName and applies its
                ' font (bold when FontBold is "TRUE"), size and position; IsHiden "TRUE"
                ' suppresses it.
                Dim obj(DT3.Rows.Count - 1) As CrystalDecisions.CrystalReports.Engine.FieldObject

                For j As Integer = 0 To DT3.Rows.Count - 1
                    With DT3.Rows(j)
                        obj(j) = rptcust.ReportDefinition.ReportObjects(.Item("FieldName").ToString)
                        If .Item("FontBold") = "TRUE" Then
                            obj(j).ApplyFont(New Font(.Item("FontName").ToString, .Item("FontSize"), FontStyle.Bold))
                        Else
                            obj(j).ApplyFont(New Font(.Item("FontName").ToString, .Item("FontSize"), FontStyle.Regular))
                        End If
                        obj(j).Width = .Item("SizeW")
                        obj(j).Height = .Item("SizeH")
                        obj(j).Top = .Item("LocY")
                        obj(j).Left = .Item("LocX")
                        If .Item("IsHiden") = "TRUE" Then
                            obj(j).ObjectFormat.EnableSuppress = True
                        Else
                            obj(j).ObjectFormat.EnableSuppress = False
                        End If
                    End With
                Next

                'Adjust Section Size
                Dim mySection As CrystalDecisions.CrystalReports.Engine.Section
                ' Section3 is set to the label height BarSizeH; a failure is only reported and
                ' printing continues.
                mySection = rptcust.ReportDefinition.Sections("Section3")
                Try
                    mySection.Height = DT3.Rows(0)("BarSizeH")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' The report prints from DTPrint2; the first data-source connection is pointed at
                ' pServerName and pDatabaseName with integrated security.
                rptcust.SetDataSource(DTPrint2)
                rptcust.DataSourceConnections(0).SetConnection(pServerName, pDatabaseName, True)

                'Select Printer
                Try
                    ' PaperSize is changed only when PageSizeId is non-zero, and the query maps
                    ' NULL to 0. Any failure here ends the method before printing, so the basket
                    ' prompt and form close are skipped.
                    rptcust.PrintOptions.PrinterName = DT3.Rows(0)("PrintName")
                    If DT3.Rows(0)("PageSizeId") <> 0 Then rptcust.PrintOptions.PaperSize = DT3.Rows(0)("PageSizeId")
                Catch ex As Exception
                    MsgBox("Invalid Printer Name ")
                    Exit Sub
                End Try

                'Adjust Page Margin
                Dim myPageMargins As CrystalDecisions.Shared.PageMargins
                ' The NoPrint values become the report's page margins.
                myPageMargins = rptcust.PrintOptions.PageMargins
                myPageMargins.topMargin = DT3.Rows(0)("NoPrintTop")
                myPageMargins.leftMargin = DT3.Rows(0)("NoPrintLeft")
                myPageMargins.rightMargin = DT3.Rows(0)("NoPrintRight")
                myPageMargins.bottomMargin = DT3.Rows(0)("NoPrintBottom")
                Try
                    rptcust.PrintOptions.ApplyPageMargins(myPageMargins)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' Admin users get a preview dialog owned by MainMenu; everyone else prints
                ' directly: one copy, collated, pages 1 to 99999.
                If pUserAdmin = True Then
                    Application.DoEvents()

                    Rep1.CrystalReportViewer1.ReportSource = rptcust
                    Rep1.ShowDialog(MainMenu)
                    Rep1.Dispose()

                Else
                    Try
                        rptcust.PrintToPrinter(1, True, 1, 99999)
                    Catch ex As Exception
                        MsgBox("Printing Error ! Check the Printer if Existing in the Printers Folder")
                    End Try
                End If

            End If
        End If

        ' In basket mode the button reads "Empty Basket", so after printing its click handler
        ' offers to clear the basket; EmptyBasket asks first.
        If btnAddBasket.Text = "Empty Basket" Then btnAddBasket.PerformClick()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies every grid row with a positive Qty into RepComBarcode under Station 'Basket', over
    ''' one open connection. The stored ProdNumber is the unconverted digits, so the Basket query
    ''' can print it later through the same barcode conversion. A failed insert is reported and the
    ''' loop goes on with the next row.
    ''' </summary>
    Private Sub AddToBasket()
        Dim command As New SqlCommand, intQ As Integer
        With command

            .Connection = objConn
            objConn.Open()

            For intQ = 0 To grdBarcode.RowCount - 1
                If grdBarcode.Rows(intQ).Cells("Qty").Value > 0 Then
                    .CommandText = "INSERT INTO RepComBarcode (ComRef, SupNo, SupName, " & _
                    "ProdName, ProdNumber, Quantity, ExpDate, SaleTTC, FormName, Station, CurrSymb) " & _
                    "VALUES (@ComRef, @SupNo, @SupName, @ProdName, @ProdNumber, COALESCE(@Quantity, 0), @ExpDate, @SaleTTc, @FormName, @Station, @CurrSymb)"
                    With .Parameters
                        ' One command is reused for every row, so its parameters are cleared
                        ' first; otherwise the second AddWithValue for a name would add a
                        ' duplicate.
                        .Clear()
                        .AddWithValue("@ComRef", grdBarcode.Rows(intQ).Cells("ComRef").Value.ToString)
                        .AddWithValue("@SupNo", grdBarcode.Rows(intQ).Cells("SupNo").Value.ToString)
                        .AddWithValue("@SupName", grdBarcode.Rows(intQ).Cells("SupName").Value.ToString)
                        .AddWithValue("@ProdName", grdBarcode.Rows(intQ).Cells("Description").Value.ToString)
                        .AddWithValue("@ProdNumber", grdBarcode.Rows(intQ).Cells("ProdNumber").Value.ToString)
                        .AddWithValue("@Quantity", grdBarcode.Rows(intQ).Cells("Qty").Value)
                        .AddWithValue("@ExpDate", grdBarcode.Rows(intQ).Cells("Expiry").Value.ToString)
                        .AddWithValue("@SaleTTC", grdBarcode.Rows(intQ).Cells("SaleTTc").Value)
                        .AddWithValue("@FormName", grdBarcode.Rows(intQ).Cells("FormName").Value.ToString)
                        .AddWithValue("@CurrSymb", grdBarcode.Rows(intQ).Cells("Curr").Value.ToString)
                        ' The 'Basket' literal has to match the Basket query in Fillgrdbarcode and
                        ' the DELETE in EmptyBasket.
                        .AddWithValue("@Station", "Basket")
                        Try

                            command.ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox(err.Message & " \\Print Basket Error 05")
                        End Try
                    End With
                End If
            Next

            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' After a Yes, deletes every 'Basket' row, whichever workstation added it, and closes the
    ''' form; after a No nothing changes and the form stays open.
    ''' </summary>
    Private Sub EmptyBasket()

        Dim command As New SqlCommand
        If MessageBox.Show("Do You Want to Empty the Basket ?", _
                          "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            With command
                .Connection = objConn
                .CommandText = "DELETE FROM RepComBarcode WHERE Station = 'Basket' "


                objConn.Open()
                Try
                    .ExecuteNonQuery()

                Catch err As SqlClient.SqlException
                    MsgBox(err.Message)
                End Try

                objConn.Close()
            End With
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' txtTotQty is compared as text, so a zero total stops here. The routing repeats
    ''' Barcode_Load's conditions, and DTProdConfig is read only where Load filled it. With both
    ''' AutoSale and AutoPurchase set, the sale is created first and the purchase next; CreateSale
    ''' closes the form only when no purchase follows.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If txtTotQty.Text = "0" Then
            MsgBox("No Barcode To Print ", MsgBoxStyle.Exclamation, "Attention")
            Exit Sub
        End If

        If pCurrentConfig.Substring(45, 1) = 1 Then
            If Stock.rBtnFinalProduct.Checked Then

                If DTProdConfig.Rows(0)("AutoSale") = 1 Then
                    CreateSale()
                End If

                If DTProdConfig.Rows(0)("AutoPurchase") = 1 Then
                    CreatePurchase(DTProdConfig.Rows(0)("DBName"))
                End If

                If DTProdConfig.Rows(0)("AutoSale") = 0 And DTProdConfig.Rows(0)("AutoPurchase") = 0 Then
                    PrintBarcode()
                End If

            ElseIf Stock.rBtnRawMaterial.Checked = True Then
                PrintBarcode()
            End If
        Else
            PrintBarcode()
        End If

    End Sub

    ''' <summary>
    ''' The caption set in Fillgrdbarcode decides between emptying the basket and adding to it.
    ''' </summary>
    Private Sub btnAddBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBasket.Click

        If btnAddBasket.Text = "Empty Basket" Then
            EmptyBasket()
        Else
            AddToBasket()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' False while btnDelAll zeroes every quantity, so CellValueChanged skips the stock-cap check
    ''' for those writes.
    ''' </summary>
    Dim blnUpdateGrid As Object = True
    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        blnUpdateGrid = False
        For intQ As Integer = 0 To grdBarcode.RowCount - 1
            grdBarcode.Rows(intQ).Cells("Qty").Value = 0
        Next
        blnUpdateGrid = True
    End Sub

    ''' <summary>
    ''' A disabled btnUsedP is what PrintBarcode reads as "add blank labels", and txtUsed is enabled
    ''' for the count.
    ''' </summary>
    Private Sub btnUsedP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsedP.Click

        btnUsedP.Enabled = False
        btnEmptyP.Enabled = True

        txtUsed.Enabled = True
        lblUsed.Enabled = True
        txtUsed.Focus()

    End Sub

    Dim nonNumberEntered As Boolean = False
    Private Sub btnEmptyP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmptyP.Click

        btnEmptyP.Enabled = False
        btnUsedP.Enabled = True

        txtUsed.Enabled = False
        lblUsed.Enabled = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Normalises the blank-label count: text that CInt cannot read becomes 0, "12.6" rounds to
    ''' "13", and anything above 999 is reset to 0.
    ''' </summary>
    Private Sub txtUsed_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsed.Leave
        Try
            txtUsed.Text = CInt(txtUsed.Text)

        Catch ex As Exception
            txtUsed.Text = 0
        End Try

        If txtUsed.Text > 999 Then txtUsed.Text = 0

    End Sub

    ''' <summary>
    ''' Committing on leave makes edited quantities reach the bound table and raise
    ''' CellValueChanged; an edit that cannot be committed is reverted.
    ''' </summary>
    Private Sub grdBarcode_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBarcode.CellLeave
        If grdBarcode.CommitEdit(DataGridViewDataErrorContexts.Commit) Then
        Else
            grdBarcode.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' The cap applies only in production mode and only while the grid has a QtyOrigin column,
    ''' which just the Items grid from SelectDataFromItemsAndStock has. Example: QtyOrigin 10 and a
    ''' typed Qty of 12 shows the message and resets Qty to 10. That reset raises this event again,
    ''' but 10 is not above 10, so it stops there.
    ''' </summary>
    Private Sub grdBarcode_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdBarcode.CellValueChanged
        'Control Quantity
        If pCurrentConfig.Substring(45, 1) = 1 Then
            If blnUpdateGrid = True Then
                If grdBarcode.Columns.Contains(grdBarcode.Columns("QtyOrigin")) Then
                    If grdBarcode.Columns(grdBarcode.CurrentCell.ColumnIndex).Name = "Qty" Then
                        If grdBarcode.CurrentRow.Cells("Qty").Value > grdBarcode.CurrentRow.Cells("QtyOrigin").Value Then
                            MsgBox("You can not print Barcode more than the existing quantity in stock")
                            grdBarcode.CurrentRow.Cells("Qty").Value = grdBarcode.CurrentRow.Cells("QtyOrigin").Value
                        End If
                    End If

                End If
            End If
        End If

        ' The total is rebuilt after every value change, in the same way as in Barcode_Load.
        txtTotQty.Text = 0
        For i As Integer = 0 To grdBarcode.Rows.Count - 1
            txtTotQty.Text += grdBarcode.Rows(i).Cells("Qty").Value
        Next
    End Sub

    ''' <summary>
    ''' Having a handler attached keeps DataGridView from showing its own error dialog for bad cell
    ''' input; CellLeave's CancelEdit then restores the previous value.
    ''' </summary>
    Private Sub grdBarcode_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdBarcode.DataError
    End Sub

    ''' <summary>
    ''' Loads the on-hand Items rows of one product for the production sale or purchase. When
    ''' AutoPurchase is set, it first warns if stock with the same product name already exists in
    ''' the other database.
    ''' </summary>
    Private Sub SelectDataFromItemsAndStock(ByVal intProdNumber As Integer, ByVal strDbName As String)
        If DTProdConfig.Rows(0)("AutoPurchase") = 1 Then
            Dim intTot As Integer = 0
            Dim cmdTot As New SqlCommand
            With cmdTot
                .Connection = objConn
                ' Sums every Items row whose product carries the same name, inside strDbName,
                ' which ChangeDatabase selects after Open. Example: two matching rows holding 5
                ' and 7 give 12, and the question shows "12 Quantity".
                .CommandText = "SELECT COALESCE(SUM(IteQty),0) AS SumQty FROM Items INNER JOIN Stock ON IteNo = ProdNumber WHERE ProdName = @ProdName "
                .Parameters.AddWithValue("@ProdName", Stock.txtProdName.Text)
                objConn.Open()
                .Connection.ChangeDatabase(strDbName)
                intTot = .ExecuteScalar
                objConn.Close()
            End With
            If intTot <> 0 Then
                If MessageBox.Show("You already have " & intTot & " Quantity of " & Stock.txtProdName.Text & " in the other Stock!" & _
                                  vbNewLine & "Would you like to Continue?", "Attention", _
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    ' After a No, Close is requested, but the rest of this method still runs and
                    ' fills the grid.
                    Me.Close()
                End If
            End If
        End If

        Dim DA As New SqlDataAdapter, DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Qty starts at the quantity on hand and stays editable, while QtyOrigin keeps the
                ' original as the upper limit that CellValueChanged enforces. Rows with zero
                ' quantity are left out. IteNo, AvgCost, Price, Vat, IteWare, IteSiz, IteCol and
                ' PriceId are hidden but read by CreateSale and CreatePurchase.
                .CommandText = "SELECT IteNo, ProdName AS Description," & _
                "COALESCE(IteQty, 0) AS Qty, " & _
                "       COALESCE(IteQty, 0) AS QtyOrigin, " & _
                "IteExpdate AS Expiry, 0 AS Discount, b.AvgCost, Price, b.Vat, " & _
                "       IteWare, 0 AS Id, IteSiz, IteCol, '' AS Treatment, PriceId, WtVolNo AS VolNo " & _
                "FROM   Items a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdNumber WHERE COALESCE(IteQty, 0) <> 0 AND IteNo = @IteNo "
                .Parameters.AddWithValue("@IteNo", intProdNumber)
            End With
            Try
                .Fill(DT)
            Catch err As SqlClient.SqlException
                MsgBox(err.Message)
            End Try
        End With

        With grdBarcode
            ' Clearing DataSource first makes the grid drop the previous query's columns before
            ' generating columns for this table.
            .DataSource = Nothing
            .DataSource = DT
            .Columns("IteNo").Visible = False

            .Columns("Description").Width = 120
            .Columns("Description").ReadOnly = True

            .Columns("Qty").Width = 50
            .Columns("Qty").DefaultCellStyle.NullValue = 0
            .Columns("QtyOrigin").Visible = False

            With .Columns("Expiry")
                .ReadOnly = True
                .Width = 70
                .DefaultCellStyle.Format = "MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Price").ReadOnly = True
            .Columns("Discount").Visible = False
            .Columns("AvgCost").Visible = False
            .Columns("Vat").Visible = False
            .Columns("IteWare").Visible = False
            .Columns("IteSiz").Visible = False
            .Columns("IteCol").Visible = False
            .Columns("Treatment").Visible = False
            .Columns("PriceId").Visible = False
            .Columns("VolNo").Visible = False
            .Columns("Id").Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Finds or creates today's bill for the production client, adds one sale line per grid row
    ''' with a positive Qty, takes the sold quantity out of the matching Items row, then recomputes
    ''' the bill totals and replaces its settlement rows.
    ''' </summary>
    Private Sub CreateSale()
        Dim intBillNo As Integer = 0
        Dim CmdBillNo As New SqlCommand
        With CmdBillNo
            .Connection = objConn
            ' The whole batch runs as one scalar call. If the client already has a bill dated
            ' today (CONVERT style 112 drops the time), that bill number is returned, newest
            ' first. Otherwise the next number is the year's maximum plus 1, and BillRef becomes
            ' warehouse-dash plus bill number, "/" and year, e.g. warehouse 3 and bill 15 give
            ' "3-15/" followed by the year.
            .CommandText = "DECLARE @BillNo INT; " & _
                       "IF EXISTS (SELECT BillNo FROM BillTitle WHERE ClientNo = @ClientNo AND " & _
                       "CAST(CONVERT(char, BillDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime)) " & _
                       "  BEGIN " & _
                       "    SELECT BillNo FROM BillTitle WHERE ClientNo = @ClientNo AND " & _
                       "CAST(CONVERT(char, BillDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime) ORDER BY BillDate DESC " & _
                       "  End ELSE  " & _
                       "  BEGIN " & _
                       "    SELECT @BillNo =  COALESCE(MAX(BillNo),0)+1 FROM BillTitle WHERE BillYear = LTRIM(STR(YEAR(GETDATE()))) " & _
                       "    INSERT INTO BillTitle " & _
                       "           (BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotalTtc, BillTotalVat, BillTotal, BillTotalWithVat, BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, ManNo, TInvNo, TInvYear) " & _
                       "    VALUES (@BillNo, @BillYear, @ClientNo, @EmpNo, @BillDate, @BillCurrency, @BillLowRate, @BillTotalTtc, @BillTotalVat, @BillTotal, @BillTotalWithVat, @BillGlobalDisc, @BillProfit, @BillRealTotal, @ClientName, @Credit, @OrgNo, @BillRef + LTRIM(STR(@BillNo)) + '/' + LTRIM(STR(@BillYear)), @TWareNo, 0, @ManNo, @BillNo, @BillYear);  " & _
                       "SELECT BillNo FROM BillTitle WHERE ClientNo = @ClientNo AND " & _
                       "CAST(CONVERT(char, BillDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime) ORDER BY BillDate DESC " & _
                       "END"
            .Parameters.AddWithValue("@BillYear", Now.Year)
            .Parameters.AddWithValue("@BillDate", Now)
            .Parameters.AddWithValue("@ClientNo", DTProdConfig.Rows(0)("ClientNo"))
            .Parameters.AddWithValue("@EmpNo", pCurrentUser)
            ' Header totals start at zero; the totals batch below fills them in from BillDetails.
            .Parameters.AddWithValue("@BillLowRate", 1)
            .Parameters.AddWithValue("@BillCurrency", 1)
            .Parameters.AddWithValue("@BillTotal", 0)
            .Parameters.AddWithValue("@BillTotalWithVat", 0)
            .Parameters.AddWithValue("@BillTotalVat", 0)
            .Parameters.AddWithValue("@BillTotalTtc", 0)
            .Parameters.AddWithValue("@BillGlobalDisc", 0)
            .Parameters.AddWithValue("@BillProfit", 0)
            .Parameters.AddWithValue("@BillRealTotal", 0)
            .Parameters.AddWithValue("@ClientName", DBNull.Value)
            .Parameters.AddWithValue("@Credit", DTProdConfig.Rows(0)("Credit"))
            .Parameters.AddWithValue("@OrgNo", 0)
            .Parameters.AddWithValue("@BillRef", pDTConfig.Rows(0)("WareNo") & "-")
            .Parameters.AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
            .Parameters.AddWithValue("@ManNo", 0)
            Try
                objConn.Open()
                ' If the batch fails, intBillNo stays 0 and no lines, stock changes or totals
                ' follow.
                intBillNo = .ExecuteScalar
            Catch err As SqlClient.SqlException
                MsgBox("Create BillTitle " & err.Message)
            End Try
            objConn.Close()

        End With
        If intBillNo <> 0 Then
            objConn.Open()

            Dim intQ As Integer
            For intQ = 0 To grdBarcode.RowCount - 1

                If grdBarcode.Rows(intQ).Cells("Qty").Value > 0 Then
                    Dim Cmd2 As New SqlCommand

                    ' A new command per row; the same parameter set serves both the line insert
                    ' and the Items update.
                    With Cmd2
                        .Connection = objConn
                        With .Parameters
                            .AddWithValue("@BillNo", intBillNo)
                            .AddWithValue("@BillYear", Now.Year)
                            .AddWithValue("@ProdNumber", grdBarcode.Rows(intQ).Cells("IteNo").Value)
                            .AddWithValue("@Quantity", grdBarcode.Rows(intQ).Cells("Qty").Value)
                            .AddWithValue("@ExpDate", grdBarcode.Rows(intQ).Cells("Expiry").Value)
                            .AddWithValue("@Cost", grdBarcode.Rows(intQ).Cells("AvgCost").Value)

                            ' SalePrice 1 sells at the row's listed price with ProductionConfig's
                            ' SpecialDisc percentage; SalePrice 2 sells at average cost with no
                            ' discount.
                            If DTProdConfig.Rows(0)("SalePrice") = 1 Then
                                .AddWithValue("@Sale", grdBarcode.Rows(intQ).Cells("Price").Value)
                                .AddWithValue("@Discount", DTProdConfig.Rows(0)("SpecialDisc"))
                            ElseIf DTProdConfig.Rows(0)("SalePrice") = 2 Then
                                .AddWithValue("@Sale", grdBarcode.Rows(intQ).Cells("AvgCost").Value)
                                .AddWithValue("@Discount", 0)
                            End If

                            .AddWithValue("@Vat", grdBarcode.Rows(intQ).Cells("Vat").Value)
                            .AddWithValue("@WareNo", grdBarcode.Rows(intQ).Cells("IteWare").Value)
                            .AddWithValue("@StationId", PcName & "Sale")
                            .AddWithValue("@Siz", grdBarcode.Rows(intQ).Cells("IteSiz").Value)
                            .AddWithValue("@Col", grdBarcode.Rows(intQ).Cells("IteCol").Value)
                            .AddWithValue("@PriceId", grdBarcode.Rows(intQ).Cells("PriceId").Value)
                            .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                        End With
                        ' Line Id is the bill's highest Id plus 1, so a reused bill keeps
                        ' numbering after its existing lines. TInvNo and TInvYear repeat the bill
                        ' number and year.
                        .CommandText = "DECLARE @IntId int BEGIN SET @IntId = (SELECT COALESCE(MAX(Id), 0)+1 AS Id From BillDetails WHERE BillNo = @BillNo AND BillYear = @BillYear) INSERT INTO BillDetails " & _
                        "       (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TWareNo, TInvNo, TInvYear)" & _
                        " VALUES(@BillNo, @BillYear, 'Sale', @ProdNumber, @Quantity, @ExpDate, @Discount, @Cost, @Sale, @Vat, @WareNo, @IntId, @StationId, @Siz, @Col, '', @PriceId, @TWareNo, @BillNo, @BillYear) END "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Insert to BillDetails " & err.Message)
                        End Try

                        ' Subtracts the sold quantity from exactly the Items row the grid row came
                        ' from: product, expiry (NULL as 0), warehouse, size, colour and price id.
                        .CommandText = "UPDATE Items SET IteQty = IteQty - @Quantity " & _
                                       "WHERE  IteNo = @ProdNumber " & _
                                       "     AND COALESCE(IteExpDate, 0) = COALESCE(@ExpDate,0) " & _
                                       "     AND IteWare = @WareNo " & _
                                       "     AND IteSiz = @Siz " & _
                                       "     AND IteCol = @Col " & _
                                       "     AND PriceId = @PriceId "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Bill Insert to Items " & err.Message)
                        End Try

                    End With
                End If

            Next
            objConn.Close()
            Dim DA4 As New SqlDataAdapter
            Dim DT4 As New DataTable
            'Calculate Bill Total
            With DA4
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' By default two settlement rows, types 2 and 1, each carrying the full TTC
                    ' total; with Credit = 1 a single type 9 row replaces them.
                    Dim strInvCreditSale As String = "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TWareNo, TInvNo, TInvYear) " & _
                           "               VALUES (@BillNo, @BillYear, 2, @TotalTTC, 1, 1.00, 0, 0, @TWareNo, @BillNo, @BillYear); " & _
                           "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TWareNo, TInvNo, TInvYear) " & _
                           "               VALUES (@BillNo, @BillYear, 1, @TotalTTC, 1, 1.00, 0, 0, @TWareNo, @BillNo, @BillYear); "
                    If DTProdConfig.Rows(0)("Credit") = 1 Then
                        strInvCreditSale = "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TWareNo, TInvNo, TInvYear) " & _
                        "               VALUES (@BillNo, @BillYear, 9, @TotalTTC, 1, 1.00, 0, 0, @TWareNo, @BillNo, @BillYear); "
                    End If

                    ' Discount is a percentage. Example: Sale 20, Qty 3, Discount 10, Vat 11 gives
                    ' Total 20*3/100*90 = 54, TotalTTC (20 + 2.2)*3/100*90 = 59.94, and RealTotal
                    ' 60 + 6.6 = 66.6 before discount. Totals cover every line of the bill, so a
                    ' reused bill accumulates, and its old settlement rows are deleted before the
                    ' new ones are inserted.
                    .CommandText = "DECLARE @Total AS DECIMAL(18,2) DECLARE @TotalWithVat AS DECIMAL(18,2) DECLARE @TotalVAT AS DECIMAL(18,2) " & _
                   "DECLARE @TotalTTC AS DECIMAL(18,2) DECLARE @RealTotal AS DECIMAL(18,2) DECLARE @Profit AS DECIMAL(18,2) " & _
                   " BEGIN " & _
                   "SET @Total = (SELECT COALESCE(SUM(((Sale * Quantity) / 100) * (100 - Discount)), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   "SET @TotalWithVat = (SELECT COALESCE(SUM(((Sale * Quantity / 100) * (100 - Discount) * (CASE WHEN Vat <> 0 THEN 1 ELSE 0 END))), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   "SET @TotalVat = (SELECT COALESCE(SUM((Sale * Quantity / 100) * (100 - Discount) * Vat / 100), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   "SET @TotalTTC = (SELECT COALESCE(SUM(((Sale + (Sale / 100 * Vat)) * Quantity / 100) * (100 - Discount)), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   "SET @RealTotal = (SELECT COALESCE(SUM(Sale * Quantity), 0) + COALESCE(SUM((Sale * Quantity) * Vat / 100), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   "SET @Profit = (SELECT COALESCE(SUM((((Sale - Cost) * Quantity) / 100) * (100 - Discount)), 0) FROM BillDetails WHERE BillNo = @BillNO AND BillYear = @BillYear) " & _
                   " " & _
                      "Update BillTitle  " & _
                      "SET BillTotalTtc = @TotalTtc, BillTotalVat = @TotalVat, BillTotal = @Total, BillTotalWithVat = @TotalWithVat, " & _
                      "BillProfit = @Profit, BillRealTotal = @RealTotal WHERE BillNo = @BillNo AND BillYear = @BillYear; " & _
                      "DELETE FROM BillSettl WHERE BillNo = @BillNo AND BillYear = @BillYear; " & _
                      "  " & strInvCreditSale & " " & _
                   "END "
                    .Parameters.AddWithValue("@BillNo", intBillNo)
                    .Parameters.AddWithValue("@BillYear", Now.Year)
                    .Parameters.AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                End With
                Try
                    ' Fill is used only to execute the batch: it opens and closes the connection
                    ' itself, and DT4 receives nothing.
                    .Fill(DT4)
                Catch err As SqlClient.SqlException
                    MsgBox("Calculate Bill Totals " & err.Message)
                End Try
            End With

            ' When a purchase follows, the form stays open for CreatePurchase, which
            ' btnPrint_Click calls next.
            If DTProdConfig.Rows(0)("AutoPurchase") = 0 Then
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Repeats the sale as a purchase in the other database: finds or creates today's order for the
    ''' production supplier, finds or creates the product by name, adds one line per positive grid
    ''' row, updates costs and Items stock, recomputes the order totals, then reloads the grid from
    ''' that database for labelling.
    ''' </summary>
    Private Sub CreatePurchase(ByVal strDbName As String)
        Dim intComNo As Integer = 0
        Dim CmdComNo As New SqlCommand
        With CmdComNo
            .Connection = objConn
            ' Same reuse-by-day pattern as CreateSale, keyed by ISupNo. A new order number is the
            ' year's maximum plus 1, and ComRef is "number/year", e.g. "8/" followed by the year.
            .CommandText = "DECLARE @ComNo INT; " & _
                           "IF EXISTS (SELECT ComNo FROM ComTitle WHERE SupNo = @SupNo AND " & _
                           "CAST(CONVERT(char, ComDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime)) " & _
                           "BEGIN " & _
                           "SELECT ComNo FROM ComTitle WHERE SupNo = @SupNo AND " & _
                           " CAST(CONVERT(char, ComDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime) " & _
                           " ORDER BY ComDate DESC End ELSE  " & _
                           "BEGIN " & _
                           "SELECT @ComNo =  COALESCE(MAX(ComNo),0)+1 FROM ComTitle WHERE ComYear = LTRIM(STR(YEAR(GETDATE()))); " & _
                           "INSERT INTO ComTitle " & _
                           "        (ComNo, ComYear, ComDate, SupNo, ComRef, ComCurrency, ComLowRate, ComPay, ComLimit, ComTotal, ComTotalVat, " & _
                           "        ComTotalTtc, ComTotalWithVat, ComGlobalDisc, ComType, ComExpTotInv, ComExpShipping, ComExpTravel, ComExpVat, EmpNo, ComTotalSale) " & _
                           "VALUES (@ComNo, @ComYear, @ComDate, @SupNo, LTRIM(STR(@ComNo)) + '/' + LTRIM(STR(YEAR(GETDATE()))) , @ComCurrency, @ComLowRate, @ComPay, @ComLimit, @ComTotal, @ComTotalVat, " & _
                           "         @ComTotalTtc, @ComTotalWithVat, @ComGlobalDisc, @ComType, @ComExpTotInv, @ComExpShipping, @ComExpTravel, @ComExpVat, @EmpNo, @ComTotalSale); " & _
                           "SELECT ComNo FROM ComTitle WHERE SupNo = @SupNo AND " & _
                           " CAST(CONVERT(char, ComDate, 112) AS DateTime) = CAST(CONVERT(char, GETDATE(), 112) AS DateTime) ORDER BY ComDate DESC " & _
                           "END"
            .Parameters.AddWithValue("@ComYear", Now.Year)
            .Parameters.AddWithValue("@ComDate", Now)
            .Parameters.AddWithValue("@SupNo", DTProdConfig.Rows(0)("ISupNo"))
            .Parameters.AddWithValue("@ComLowRate", 1)
            .Parameters.AddWithValue("@ComCurrency", 1)
            .Parameters.AddWithValue("@ComPay", 1)
            .Parameters.AddWithValue("@ComLimit", 1)
            .Parameters.AddWithValue("@ComTotal", 0)
            .Parameters.AddWithValue("@ComTotalVat", 0)
            .Parameters.AddWithValue("@ComTotalTtc", 0)
            .Parameters.AddWithValue("@ComTotalWithVat", 0)
            .Parameters.AddWithValue("@ComGlobalDisc", 0)
            .Parameters.AddWithValue("@ComExpTotInv", 0)
            .Parameters.AddWithValue("@ComExpShipping", 0)
            .Parameters.AddWithValue("@ComExpTravel", 0)
            .Parameters.AddWithValue("@ComExpVat", 0)
            .Parameters.AddWithValue("@EmpNo", pCurrentUser)
            .Parameters.AddWithValue("@ComTotalSale", 0)
            .Parameters.AddWithValue("@Travel", 0)
            .Parameters.AddWithValue("@ComType", 0)
            .Parameters.AddWithValue("@StationId", PcName)
            Try
                objConn.Open()
                ' ChangeDatabase comes after Open so the batch runs in strDbName; it is undone
                ' once the connection is closed and reopened.
                .Connection.ChangeDatabase(strDbName)
                intComNo = .ExecuteScalar
            Catch err As SqlClient.SqlException
                MsgBox("Create ComTitle " & err.Message)
            End Try
            objConn.Close()

        End With

        Dim intProdNumber As Integer = 0
        Dim CmdProdNumber As New SqlCommand
        With CmdProdNumber
            .Connection = objConn

            ' Returns the product with the same name in the other database if there is one.
            ' Otherwise it picks the lowest unused number from 100002 up to 100001 plus the
            ' product count, falling back to 100001 when none is free. Example: stock numbers
            ' 100001, 100002 and 100004 give candidates 100002 to 100004, and 100003 is chosen.
            .CommandText = "DECLARE @ProdNumber INT DECLARE @AutoId INT; IF EXISTS (SELECT ProdNumber FROM Stock WHERE ProdName = @ProdName) BEGIN SELECT ProdNumber FROM Stock WHERE ProdName = @ProdName End ELSE " & _
                "BEGIN WITH AutoNbr AS (SELECT ROW_NUMBER() OVER (ORDER BY ProdNumber) + 100001 AS Row FROM Stock)" & _
             "     SELECT  @AutoId = Min(AutoNbr.Row) " & _
             "     FROM     AutoNbr LEFT OUTER JOIN Stock ON AutoNbr.Row = Stock.ProdNumber " & _
             "     GROUP BY Stock.ProdNumber " & _
             "     HAVING Stock.ProdNumber IS NULL; " & _
             "WITH VTemp as (SELECT COALESCE(@AutoId, 100001) AS AutoNumber, Count(*) AS NCount FROM Stock) " & _
             "     SELECT @ProdNumber = AutoNumber FROM VTemp " & _
                 "INSERT INTO  Stock (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, " & _
                 "AvgCost, AvgCostCurr, LastCost, LastCostCurr, " & _
            "        Discount, CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, " & _
            "ContraName, ProdLocation, Units, " & _
            "        ZoneNo, BinNo, Production, PrintBarc) " & _
            "VALUES (@ProdNumber, @ProdName, @ProdType, @SupNo, 0, 0, 0, @VolNo, 0, 0, 0, 1, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, NULL, GETDATE(), 0, 1, NULL, NULL, NULL, NULL, 0, 0, 1, 1); " & _
             "SELECT ProdNumber FROM Stock WHERE ProdName = @ProdName END "
            ' A new product takes its type, supplier and volume from ProductionConfig and is
            ' created with PrintBarc 1, which lets the Fillgrdbarcode refill below pass its
            ' PrintBarc filter.
            .Parameters.AddWithValue("@ProdName", Stock.txtProdName.Text)
            .Parameters.AddWithValue("@ProdType", DTProdConfig.Rows(0)("ITypeNo"))
            .Parameters.AddWithValue("@SupNo", DTProdConfig.Rows(0)("ISupNo"))
            .Parameters.AddWithValue("@VolNo", DTProdConfig.Rows(0)("IVolNo"))
            Try
                objConn.Open()
                .Connection.ChangeDatabase(strDbName)
                intProdNumber = .ExecuteScalar
            Catch err As SqlClient.SqlException
                MsgBox("Create Item In Stock " & err.Message)
            End Try
            objConn.Close()
        End With

        ' Without an order number no lines are written, and the user only sees "Operation has
        ' failed".
        If intComNo <> 0 Then
            objConn.Open()
            ' The Finally closes the connection even when something other than a SqlException,
            ' such as a bad average-cost text, escapes the loop.
            Try
            For intQ As Integer = 0 To grdBarcode.RowCount - 1

                If grdBarcode.Rows(intQ).Cells("Qty").Value > 0 Then
                    Dim Cmd2 As New SqlCommand

                    With Cmd2
                        .Connection = objConn
                        ' Each command reselects strDbName on the already open connection.
                        .Connection.ChangeDatabase(strDbName)
                        With .Parameters
                            .AddWithValue("@ComNo", intComNo)
                            .AddWithValue("@ComYear", Now.Year)
                            .AddWithValue("@ProdNumber", intProdNumber)
                            .AddWithValue("@Quantity", grdBarcode.Rows(intQ).Cells("Qty").Value)
                            .AddWithValue("@ExpDate", grdBarcode.Rows(intQ).Cells("Expiry").Value)
                            ' Every line is costed at the Stock form's average-cost text;
                            ' Convert.ToDecimal throws on text that is not a number.
                            .AddWithValue("@Cost", Convert.ToDecimal(Stock.txtAverageCost.Text))
                            .AddWithValue("@CostCurr", 1)
                            .AddWithValue("@Sale", grdBarcode.Rows(intQ).Cells("Price").Value)
                            .AddWithValue("@SaleCurr", 1)
                            .AddWithValue("@Vat", grdBarcode.Rows(intQ).Cells("Vat").Value)
                            ' The purchased goods go into ProductionConfig's IWareNo, not the
                            ' warehouse of the source Items row.
                            .AddWithValue("@WareNo", DTProdConfig.Rows(0)("IWareNo"))
                            .AddWithValue("@StationId", PcName)
                            .AddWithValue("@Siz", grdBarcode.Rows(intQ).Cells("IteSiz").Value)
                            .AddWithValue("@Col", grdBarcode.Rows(intQ).Cells("IteCol").Value)
                        End With
                        .CommandText = "DECLARE @IntId int BEGIN SET @IntId = (SELECT COALESCE(MAX(Id), 0)+1 AS Id From ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) INSERT INTO ComDetails " & _
                        "      (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo) " & _
                        "VALUES(@ComNo, @ComYear, @ProdNumber, @Quantity, 0, @ExpDate, 0, 0, @Cost, @CostCurr, @Sale, @SaleCurr, @Vat, @WareNo, @IntId, @StationId, @Siz, @Col, 0.00, NULL) END "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Insert to ComDetails " & err.Message)
                        End Try


                        Dim strInsertSalePrice As String = ""
                        ' With flag 46 at 0 the product's sale price is overwritten with this
                        ' line's price; with 1 it is averaged in the next step instead. Vat is
                        ' reset to 0 and WSale takes this line's price either way.
                        If pCurrentConfig.Substring(46, 1) = 0 Then
                            strInsertSalePrice = " Sale = @Sale, SaleCurr = 1, "
                        End If
                        .CommandText = "UPDATE Stock SET LastCost = @Cost, LastCostCurr = 1, Discount = 0, CDiscount = 0, " & _
                        "    Vat = 0, " & strInsertSalePrice & " WSale = @Sale, WSaleCurr = 1 WHERE ProdNumber = @ProdNumber; "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Update Stock Prices " & err.Message)
                        End Try

                        Dim strInsertAVGSale As String = ""
                        If pCurrentConfig.Substring(46, 1) = 1 Then
                            strInsertAVGSale = ", SaleCurr = 1, Sale = ((a.Sale * COALESCE(d.QtyTot, 0)) + (@Quantity * @Sale)) / (COALESCE(d.QtyTot, 0)+ @Quantity) "
                        End If
                        ' Weighted average of cost (and of sale price when flag 46 is 1). It runs
                        ' before Items receives the new quantity, so QtyTot is the stock held
                        ' before this purchase. Example: AvgCost 10 over 20 units, buying 5 at 16
                        ' gives (200 + 80) / 25 = 11.2. The WHERE skips the update whenever the
                        ' divisor would be 0.
                        .CommandText = "UPDATE Stock SET AvgCostCurr = 1, AvgCost = ((a.AvgCost * COALESCE(d.QtyTot, 0)) + (@Quantity * @Cost)) / (COALESCE(d.QtyTot, 0)+ @Quantity) " & _
                         " " & strInsertAVGSale & _
                         " FROM Stock a LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                         "WHERE a.ProdNumber = @ProdNumber AND (COALESCE(d.QtyTot, 0) + @Quantity) <> 0; "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Update AvgCost " & err.Message)
                        End Try

                        ' Three cases for the Items row: a row with the same key and price gains
                        ' the quantity; no row for the key at all gets a new row with PriceId 0;
                        ' rows exist only at other prices, so the lowest free PriceId from 0 to 9
                        ' is used, or the highest plus 1 once all ten are taken. Example: PriceIds
                        ' 0 and 1 at other prices give the new row PriceId 2.
                        .CommandText = "IF EXISTS (SELECT IteNo FROM Items WHERE IteNo = @ProdNumber AND COALESCE(IteExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                                       "      AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col AND Price = @Sale) " & _
                                       "BEGIN UPDATE Items SET IteQty = IteQty + @Quantity " & _
                                       " WHERE  IteNo = @ProdNumber " & _
                                       "       AND COALESCE(IteExpDate, 0) = COALESCE(@ExpDate,0)" & _
                                       " AND IteWare = @WareNo " & _
                                       "       AND IteSiz = @Siz " & _
                                       "AND IteCol = @Col " & _
                                       "AND Price = @Sale " & _
                                       "END " & _
                                       "ELSE IF NOT EXISTS (SELECT IteNo FROM Items WHERE IteNo = @ProdNumber AND COALESCE(IteExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                                       "               AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col) " & _
                                       "BEGIN " & _
                                       "    INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                       "    VALUES            (@ProdNumber, @Quantity, @ExpDate, @WareNo, @Siz, @Col, @Sale, 0, @Sale) " & _
                                       "END " & _
                                       "ElSE " & _
                                       "BEGIN " & _
                                       "    DECLARE @IntId AS INT; " & _
                                       "    WITH MyId(x) AS (SELECT x = 0 UNION ALL SELECT x + 1 FROM MyId WHERE x < 9), " & _
                                       "        MyTempId AS (SELECT @ProdNumber AS ProdNumber, @ExpDate AS ExpDate, @WareNo AS WareNo, @Siz AS Siz, @Col AS Col, @Sale AS Sale, x FROM MyId) " & _
                                       "    SELECT @IntId = COALESCE(Min(x), (SELECT Max(PriceId) + 1 AS MxId " & _
                                       "                                      FROM   ITEMS WHERE IteNo = @ProdNumber " & _
                                       "                                      AND COALESCE(IteExpdate,0) = COALESCE(@Expdate,0) " & _
                                       "                                      AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col)) " & _
                                       "    FROM MyTempId LEFT OUTER JOIN Items ON ProdNumber = IteNo " & _
                                       "         AND COALESCE(ExpDate,0) = COALESCE(IteExpDate,0) AND WareNo = IteWare" & _
                                       "          AND Siz = IteSiz AND Col = IteCol AND x = PriceId " & _
                                       "    WHERE IteNo Is NULL INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                       "VALUES            (@ProdNumber, @Quantity, @ExpDate, @WareNo, @Siz, @Col, @Sale, @IntId, @Sale) END "
                        Try
                            .ExecuteNonQuery()

                        Catch err As SqlClient.SqlException
                            MsgBox("Com Insert to Items " & err.Message)
                        End Try

                    End With
                End If

            Next

            Finally
                objConn.Close()
            End Try


            Dim DA3 As New SqlDataAdapter
            Dim DT3 As New DataTable
            'Calculate Com Total
            With DA3
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Same formulas as the bill totals but on Cost; these lines carry Discount 0,
                    ' so Cost 8, Qty 5 and Vat 11 give Total 40, TotalVat 4.4 and TotalTTC 44.4.
                    ' TotalSale is sale price times quantity without VAT.
                    .CommandText = "DECLARE @Total AS DECIMAL(18,2) DECLARE @TotalWithVat AS DECIMAL(18,2) DECLARE @TotalVAT AS DECIMAL(18,2) " & _
                   "DECLARE @TotalTTC AS DECIMAL(18,2) DECLARE @TotalSale AS DECIMAL(18,2) " & _
                   " BEGIN " & _
                  "SET @Total = (SELECT COALESCE(SUM(((Cost * Quantity) / 100) * (100 - Discount)), 0) FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                  "SET @TotalWithVat = (SELECT COALESCE(SUM(((Cost * Quantity / 100) * (100 - Discount) * (CASE WHEN Vat <> 0 THEN 1 ELSE 0 END))), 0) FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                  "SET @TotalVat = (SELECT COALESCE(SUM((Cost * Quantity / 100) * (100 - Discount) * Vat / 100), 0) FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                  "SET @TotalTTC = (SELECT COALESCE(SUM(((Cost + (Cost / 100 * Vat)) * Quantity / 100) * (100 - Discount)), 0) FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                  "SET @TotalSale = (SELECT COALESCE(SUM(Sale * Quantity), 0) FROM ComDetails WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                   " " & _
                     "Update ComTitle  " & _
                     "SET ComTotalTtc = @TotalTtc, ComTotalVat = @TotalVat, ComTotal = @Total, ComTotalWithVat = @TotalWithVat, " & _
                     "ComTotalSale = @TotalSale WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                   "END "
                    .Parameters.AddWithValue("@ComNo", intComNo)
                    .Parameters.AddWithValue("@ComYear", Now.Year)
                End With
                Try
                    ' Opened here because ChangeDatabase needs an open connection; Fill keeps it
                    ' open, hence the Close afterwards.
                    objConn.Open()
                    .SelectCommand.Connection.ChangeDatabase(strDbName)
                    .Fill(DT3)
                Catch err As SqlClient.SqlException
                    MsgBox("Error: Calculate Com Totals. " & vbNewLine & _
                           err.Message)
                End Try
                objConn.Close()
            End With

            ' Reloads the grid from the other database for the purchased product, using the
            ' current pFormName's query, so the labels show that database's numbers and prices.
            Fillgrdbarcode(intProdNumber, DTProdConfig.Rows(0)("DBName"), True)
            ResizeColumns()
            Dim intMaxCom As Integer = DT2.Rows.Count
            If intMaxCom = 0 Then
                MsgBox("There Is No Barcode To Print ")
                Me.Close()
                Exit Sub
            Else
                txtTotItems.Text = 0
                txtTotItems.Text = grdBarcode.Rows.Count.ToString
                txtTotQty.Text = 0
                For intQ As Integer = 0 To grdBarcode.Rows.Count - 1
                    ' Column 4 is Qty in every Fillgrdbarcode query (ComRef, SupName, Description,
                    ' ProdNumber, Qty).
                    txtTotQty.Text += grdBarcode.Rows(intQ).Cells(4).Value
                Next
                If txtTotQty.Text = 0 Then
                    MsgBox("There Is No Barcode To Print ")
                    Me.Close()
                    Exit Sub
                End If

                ' Yes turns the form into a print step: btnPrint gives way to btnPrintBarcode2 and
                ' the basket and blank-label controls return. No closes this form and the Stock
                ' form.
                If MessageBox.Show("Would you like to print Barcode now?", "Print Barcode", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    btnPrint.Visible = False
                    btnPrintBarcode2.Visible = True
                    btnAddBasket.Visible = True
                    btnUsedP.Visible = True
                    btnEmptyP.Visible = True
                    txtUsed.Visible = True
                    lblUsed.Visible = True
                    lblTitle.Text = "Print Barcodes"
                    lblTitle.ForeColor = Color.Black
                    lblTitle.Font = New Font("Times New Roman", 20, FontStyle.Bold)
                Else
                    Me.Close()
                    Stock.Close()
                End If
            End If

        Else
            MsgBox("Operation has failed")
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' The print step after CreatePurchase: the button is disabled first, the labels are printed,
    ''' then both this form and the Stock form close.
    ''' </summary>
    Private Sub btnPrintBarcode2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintBarcode2.Click
        btnPrintBarcode2.Enabled = False
        PrintBarcode()
        Me.Close()
        Stock.Close()
    End Sub

End Class
