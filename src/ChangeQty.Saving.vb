Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button text doubles as the form's mode: "&amp;Modify" or "&amp;Modify Offer" enters edit
    ''' mode, "&amp;Save" writes Stock prices (Transfer view) or adapter rows (StockAdjustment
    ''' view), and "&amp;Save Offer" rewrites one offer's product list. strView picks the branch
    ''' inside each mode, and the save branches and btnClose_Click put the text back to
    ''' "&amp;Modify".
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Or btnModify.Text = "&Modify Offer" Then
            'Allow user to edit Quantities & Prices
            AllowEditGrd(strView)
            ' AllowEditGrd runs for every view before the view-specific controls are shown.
            If strView = "StockAdjustment" Then
                PanelModify.Enabled = True
            ElseIf strView = "Transfer" Then
                btnTransfer.Visible = False
                Dim i As Integer
                ' Clearing every tick here means only rows ticked later reach the save below,
                ' whether by hand, by Select All or by grdListStock_CellEndEdit after an edit.
                For i = 0 To grdListStock.Rows.Count - 1
                    grdListStock.Rows(i).Cells("Select").Value = 0
                Next
                btnChangeDiscount.Visible = True
                btnChangeVAT.Visible = True
                nupDiscount.Visible = True
                nupVAT.Visible = True
            ElseIf strView = "UpdateOffers" Then
                btnTransfer.Visible = False
                btnChangeDiscount.Visible = True
                btnChangeVAT.Visible = True
                nupDiscount.Visible = True
                nupVAT.Visible = True
            End If
            ' Offers plus Transfer hides btnModify instead of turning it into a Save button. This
            ' path therefore ends through btnAddToOffer or the Cancel button, not through the save
            ' branches below.
            If rbtnOffers.Checked And strView = "Transfer" Then

                btnModify.Enabled = False
                btnModify.Visible = False
                btnAddToOffer.Visible = True
                PanelAdSearch.Enabled = False
                btnViewDetails.Enabled = False
                GroupBoxMain.Enabled = False
                btnClose.Text = "&Cancel"
            Else
                PanelAdSearch.Enabled = False
                btnViewDetails.Enabled = False
                btnModify.Image = My.Resources.Save    'Alter btnModify's Icon
                ' Only UpdateOffers gets "&Save Offer", which routes the next click to the offer
                ' branch. The wider button fits the longer text.
                If strView = "UpdateOffers" Then
                    btnModify.Text = "&Save Offer"      'Alter btnModify's Text
                    btnModify.Width = 70                'Alter btnModify's Width
                Else
                    btnModify.Text = "&Save"
                End If
                btnClose.Text = "&Cancel"
                GroupBoxMain.Enabled = False

            End If

        ElseIf btnModify.Text = "&Save" Then
            ' Builds the same one-batch table-variable script as btnChangePrices_Click: one INSERT
            ' per ticked row, then a single joined UPDATE of Stock.
            If strView = "Transfer" Then
                If MessageBox.Show("Are You Sure You Want To Save Changes?" & vbNewLine & "This Will Change Your Stock Prices", _
                                   "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Dim strSqlString As String = "DECLARE @tbStock AS table (Code int NOT NULL, Price decimal(18,2) NOT NULL, Discount Decimal(18,2) NOT NULL, VAT Decimal(18,2) NOT NULL); "
                    ' Counts the rows added to the batch. The UPDATE is only appended when the
                    ' count is above zero.
                    Dim int As Integer = 0
                    For i As Integer = 0 To grdListStock.Rows.Count - 1
                        If grdListStock.Rows(i).Cells("Select").Value = True Then
                            Try
                                ' These assignments convert the cell objects implicitly, so an
                                ' empty or non-numeric cell throws. The message is shown and
                                ' nothing is sent.
                                Dim intCode As Integer = grdListStock.Rows(i).Cells("Code").Value
                                Dim dblSale As Double = grdListStock.Rows(i).Cells("Sale").Value
                                Dim dblDiscount As Double = grdListStock.Rows(i).Cells("Disc%").Value
                                Dim dblVAT As Double = grdListStock.Rows(i).Cells("VAT").Value
                                ' Only the decimal values need InvariantCulture. The integer code
                                ' has no decimal separator to localise.
                                strSqlString &= "INSERT INTO @tbStock VALUES(" & intCode & ", " & dblSale.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & dblDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & dblVAT.ToString(System.Globalization.CultureInfo.InvariantCulture) & "); "
                                int = int + 1
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                Exit Sub
                            End Try
                        End If
                    Next
                    ' With no ticked rows nothing is sent, yet the screen reset, the refresh and
                    ' the log entry below still run.
                    If int > 0 Then
                        strSqlString &= "UPDATE Stock SET Sale = b.Price, CDiscount = b.Discount, Vat = b.VAT" & vbNewLine & _
                            "                             FROM Stock a INNER JOIN @tbStock b ON a.ProdNumber = b.Code "
                        Dim objComm As New SqlClient.SqlCommand
                        With objComm
                            .Connection = objConn
                            .CommandText = strSqlString
                            objConn.Open()
                            Dim Result As Integer
                            Try
                                Result = .ExecuteNonQuery
                            Catch Exp As SqlClient.SqlException
                                objConn.Close()
                                MsgBox(Exp.Message)
                                Exit Sub
                            End Try
                            objConn.Close()
                        End With
                    End If


                    ' Reset to browse mode: each control that entering edit mode disabled or
                    ' showed is put back.
                    btnModify.Text = "&Modify"  'Alter btnModify's Text Back to 'Modify'
                    btnModify.Width = 57        'Alter btnModify's Width Back to 'Modify'
                    btnClose.Text = "&Close"
                    btnModify.Image = My.Resources._MOD
                    grdListStock.ReadOnly = True
                    PanelModify.Enabled = False
                    GroupBoxMain.Enabled = True
                    btnChangeDiscount.Visible = False
                    btnChangeVAT.Visible = False
                    nupDiscount.Visible = False
                    nupVAT.Visible = False
                    PanelAdSearch.Enabled = True
                    btnViewDetails.Enabled = True
                    ' PerformClick only raises Click on a button that can be selected, which is
                    ' why btnViewDetails is enabled on the line before.
                    btnViewDetails.PerformClick()
                    'Log
                    InsertLog(Me.Name, "Change Prices of Stock Items: Date: " & Now.Date, False, "", 0)
                End If
                ' The background worker starts after any Transfer outcome except the early exits,
                ' including when the user answers No. IsBusy is checked because RunWorkerAsync
                ' throws on a worker that is already running.
                If Not MainMenu.BWorkerUpdate.IsBusy Then
                    MainMenu.BWorkerUpdate.RunWorkerAsync()
                End If
            ElseIf strView = "StockAdjustment" Then
                ' The warning comes first and cannot be declined. Only the Yes/No prompt that
                ' follows decides whether the adapter writes.
                MsgBox("Attention!, Make sure that there is no Stock In/Out Transactions happened durning the changes you just made like Sales, Purchases, Etc.." & vbNewLine & _
                "By saving this will affect the Quantites in Stock and Discard all the Transactions Quantities that happened.", _
                MsgBoxStyle.Critical, "Attention")

                If MessageBox.Show("Are You Sure You Want To Save Changes?", _
                                   "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' Update sends the rows changed since FillGrdChangeQty filled the dataset,
                        ' using the commands that its SqlCommandBuilder derives. On failure the
                        ' form stays in edit mode, so the user can correct the rows or cancel.
                        DAChangeQtysPrices.Update(DSChangeQtysPrices, "ChangeQtysPrices")
                    Catch ex As Exception
                        MsgBox("Error! no changes has been made" & vbNewLine & _
                               ex.Message)
                        Exit Sub
                    End Try

                    btnModify.Text = "&Modify"  'Alter btnModify's Text Back to 'Modify'
                    btnModify.Width = 57        'Alter btnModify's Width Back to 'Modify'
                    btnClose.Text = "&Close"
                    btnModify.Image = My.Resources._MOD
                    grdListStock.ReadOnly = True
                    PanelModify.Enabled = False
                    GroupBoxMain.Enabled = True
                    btnChangeDiscount.Visible = False
                    btnChangeVAT.Visible = False
                    nupDiscount.Visible = False
                    nupVAT.Visible = False
                    PanelAdSearch.Enabled = True
                    btnViewDetails.Enabled = True
                    btnViewDetails.PerformClick()
                    'Log
                    InsertLog(Me.Name, "Change Quantites of Stock Items: Date: " & Now.Date, False, "", 0)

                End If
            End If


        ElseIf btnModify.Text = "&Save Offer" Then
            If strView = "UpdateOffers" Then
                ' SelectedItem is a DataRowView from the table that FillCboOffers binds, so the
                ' name column can be read by field name.
                If MessageBox.Show("Are You Sure You Want To Save Changes to " & cboOffersToAdd.SelectedItem.Item("OfferDiscountName") & "?", _
                                   "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' This table variable adds SaleCurr, which the offer rows store and the Stock
                    ' price batch does not.
                    Dim strSqlString As String = "DECLARE @tbStock AS table (ProdNumber int NOT NULL, Sale decimal(18,2) NOT NULL, SaleCurr int NOT NULL, Discount Decimal(18,2) NOT NULL, VAT Decimal(18,2) NOT NULL); "
                    Dim int As Integer = 0
                    For i As Integer = 0 To grdListStock.Rows.Count - 1
                        If grdListStock.Rows(i).Cells("Select").Value = True Then
                            Try
                                Dim intCode As Integer = grdListStock.Rows(i).Cells("Code").Value
                                Dim dblSale As Double = grdListStock.Rows(i).Cells("Sale").Value
                                Dim intSaleCurr As Integer = grdListStock.Rows(i).Cells("SaleCurr").Value
                                Dim dblDiscount As Double = grdListStock.Rows(i).Cells("Disc%").Value
                                Dim dblVAT As Double = grdListStock.Rows(i).Cells("VAT").Value
                                strSqlString &= "INSERT INTO @tbStock VALUES(" & intCode & ", " & dblSale.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & intSaleCurr & ", " & dblDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & dblVAT.ToString(System.Globalization.CultureInfo.InvariantCulture) & "); "
                                int = int + 1
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                Exit Sub
                            End Try
                        End If
                    Next
                    ' The offer is rebuilt, not merged. All its rows are deleted, then one row is
                    ' inserted for each ticked product found in Stock, with the current Stock
                    ' values saved as the Old columns. With no ticked rows the DELETE still runs
                    ' and the INSERT adds nothing, so the offer is left with no products.
                    Dim strSqlCommand As String = strSqlString & "DELETE FROM OfferDiscountStock WHERE OfferDiscountNo = @OfferDiscountNo; " & _
                        " INSERT INTO OfferDiscountStock (OfferDiscountNo, ProdNumber, Sale, SaleCurr, VAT, Discount, OldSale, OldSaleCurr, OldVAT, OldDiscount) " & vbNewLine & _
                            "                            SELECT @OfferDiscountNo AS OfferDiscountNo, a.ProdNumber, b.Sale, b.SaleCurr, b.VAT, b.Discount," & vbNewLine & _
                                "                                a.Sale AS OldSale, a.SaleCurr AS OldSaleCurr, a.Vat AS OldVAT, a.CDiscount AS OldDiscount" & vbNewLine & _
                            "                            FROM Stock a INNER JOIN @tbStock b ON a.ProdNumber = b.ProdNumber "

                    Dim objComm As New SqlClient.SqlCommand
                    With objComm
                        .Connection = objConn
                        .CommandText = strSqlCommand
                        ' SelectedValue is the OfferDiscountNo, since FillCboOffers sets it as
                        ' ValueMember. The DELETE and the INSERT both use this one parameter.
                        .Parameters.AddWithValue("@OfferDiscountNo", cboOffersToAdd.SelectedValue)

                        objConn.Open()
                        Dim Result As Integer
                        Try
                            Result = .ExecuteNonQuery
                        Catch Exp As SqlClient.SqlException
                            objConn.Close()
                            MsgBox(Exp.Message)
                            Exit Sub
                        End Try
                        objConn.Close()
                    End With

                    btnModify.Text = "&Modify"  'Alter btnModify's Text Back to 'Modify'
                    btnModify.Width = 57        'Alter btnModify's Width Back to 'Modify'
                    btnClose.Text = "&Close"
                    btnModify.Image = My.Resources._MOD
                    grdListStock.ReadOnly = True
                    PanelModify.Enabled = False
                    GroupBoxMain.Enabled = True
                    PanelAdSearch.Enabled = True
                    btnViewDetails.Enabled = True
                    ' Reloads the offers list instead of the stock details, matching the view that
                    ' was being edited.
                    btnViewOffersList.PerformClick()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles btnTransfer. The strWhereStock, strWhereWarehouse and strWhereZoneBin fields are
    ''' read after GeneralChange closes. A non-empty strWhereStock triggers a Stock update, and a
    ''' non-empty strWhereWarehouse triggers a ProdZone rewrite, each for the ticked rows only.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        ' Clearing them first means values left from an earlier transfer cannot trigger an update
        ' if the dialog leaves them untouched.
        strWhereStock = "" : strWhereWarehouse = "" : strWhereZoneBin = ""
        GeneralChange.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes. Disposing the default
        ' instance here makes the next use of GeneralChange create a fresh one.
        GeneralChange.Dispose()
        Dim strQryStockUpdate As String = "", strQryWareUpdate As String = ""
        If strWhereStock.Length > 0 Or strWhereWarehouse.Length > 0 Then
            Dim strItems As String = ""
            For i As Integer = 0 To grdListStock.Rows.Count - 1
                If grdListStock.Rows(i).Cells("Select").Value = True Then
                    ' Each code is prefixed with a comma, and the first comma is stripped below.
                    ' Codes 12 and 40 give ",12,40", then "12,40" for the IN list.
                    strItems &= "," & grdListStock.Rows(i).Cells("Code").Value
                    If strWhereWarehouse.Length > 0 Then
                        ' strWhereZoneBin is appended directly after the warehouse with no
                        ' separator. It must therefore begin with its own comma and supply the
                        ' ZoneNo and BinNo values for the four listed columns.
                        strQryWareUpdate &= "INSERT INTO ProdZone (ProdNumber, WareNo, ZoneNo, BinNo) VALUES(" & _
                            grdListStock.Rows(i).Cells("Code").Value & ", " & strWhereWarehouse & strWhereZoneBin & "); "
                    End If
                End If
            Next
            ' With nothing ticked, the method stops before any SQL, log entry or refresh.
            If strItems = "" Then
                MsgBox("You need to select Item first!", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            strItems = strItems.Substring(1, strItems.Length - 1)
            If strWhereStock.Length > 0 Then
                ' strWhereStock is placed after SET as it stands, so it has to be a complete
                ' assignment list.
                strQryStockUpdate &= " UPDATE Stock SET " & strWhereStock & " WHERE ProdNumber IN (" & strItems & ") ; "
                'Save to DB
                Dim objComm As New SqlClient.SqlCommand
                With objComm
                    .Connection = objConn
                    .CommandText = strQryStockUpdate
                    objConn.Open()
                    Dim Result As Integer
                    Try
                        Result = .ExecuteNonQuery
                    Catch Exp As SqlClient.SqlException
                        objConn.Close()
                        MsgBox(Exp.Message)
                        Exit Sub
                    End Try
                    objConn.Close()
                End With
            End If
            If strWhereWarehouse.Length > 0 And strQryWareUpdate.Length > 0 Then

                ' Old placements of these items in the target warehouse are deleted and the new
                ' ones inserted in one transaction, so a failed insert also rolls back the delete.
                ' The Stock update above is committed on its own and stays even if this part
                ' fails.
                Dim strDelete As String = " DELETE FROM ProdZone WHERE WareNo = " & strWhereWarehouse & " AND ProdNumber IN (" & strItems & "); "
                'Save to DB
                Dim objComm As New SqlClient.SqlCommand
                With objComm
                    .Connection = objConn
                    .CommandText = strDelete
                    objConn.Open()
                    ' BeginTransaction needs an open connection, and each command run on it must
                    ' carry the transaction. That is why Open comes first and .Transaction is set
                    ' before executing.
                    Dim objTrans As SqlClient.SqlTransaction = objConn.BeginTransaction()
                    .Transaction = objTrans
                    Dim Result As Integer
                    Try
                        Result = .ExecuteNonQuery
                    Catch Exp As SqlClient.SqlException
                        objTrans.Rollback()
                        objConn.Close()
                        MsgBox(Exp.Message)
                        Exit Sub
                    End Try
                    ' The same command object is reused for the inserts, so they stay in the
                    ' transaction.
                    .CommandText = strQryWareUpdate
                    Try
                        Result = .ExecuteNonQuery
                    Catch Exp As SqlClient.SqlException
                        objTrans.Rollback()
                        objConn.Close()
                        MsgBox(Exp.Message)
                        Exit Sub
                    End Try
                    objTrans.Commit()
                    objConn.Close()
                End With
            End If

            'Log
            InsertLog(Me.Name, "Transfer Stock Items: Date: " & Now.Date, False, "", 0)
            ' The message, the log entry and the refresh follow whichever of the two updates ran.
            MsgBox("Transfer Complete.", MsgBoxStyle.Information, "Complete")
            btnViewDetails.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The "&amp;Cancel" text marks edit mode. Any other text closes the form.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        'btnClose = btnCancel
        If btnClose.Text = "&Cancel" Then

            If MessageBox.Show("Are You Sure You Want to Cancel all Changes?", "Attention", MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnModify.Text = "&Modify"  'Alter btnModify's Text Back to 'Modify'
                btnModify.Width = 57        'Alter btnModify's Width Back to 'Modify'
                btnClose.Text = "&Close"
                btnModify.Image = My.Resources._MOD
                grdListStock.ReadOnly = True


                PanelAdSearch.Enabled = True
                PanelModify.Enabled = False
                grdListStock.ReadOnly = True
                GroupBoxMain.Enabled = True
                btnChangeDiscount.Visible = False
                btnChangeVAT.Visible = False
                nupDiscount.Visible = False
                nupVAT.Visible = False
                btnViewDetails.Enabled = True
                ' Refreshes whichever list matches the current radio choice.
                If rbtnOffers.Checked Then
                    btnViewOffersList.PerformClick()
                Else
                    btnViewDetails.PerformClick()
                End If
            End If
        Else
            ' Removes the MChangePrice item that ChangeQty_Load added to the main menu's status
            ' strip, so it does not remain after this form closes.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MChangePrice)
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' A SQL error is shown but not rethrown. The combo is still bound to the empty table, so it
    ''' has no items and no selected value.
    ''' </summary>
    Private Sub FillCboWare()
        Dim DaCbo As New SqlClient.SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo;", objConn)
        Dim DTCBO As New DataTable
        Try
            DaCbo.Fill(DTCBO)
        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
        End Try
        With cboWarehouse
            .DataSource = DTCBO
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
    End Sub
    Private Sub FillCboOffers()
        ' Descending order puts the highest offer number first, so the combo opens on it.
        Dim DaCbo As New SqlClient.SqlDataAdapter("SELECT OfferDiscountNo, OfferDiscountName FROM OfferDiscount ORDER BY OfferDiscountNo DESC;", objConn)
        Dim DTCBO As New DataTable, DTCBO2 As New DataTable
        Try
            DaCbo.Fill(DTCBO)
            DaCbo.Fill(DTCBO2)
        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
        End Try
        With cboOffersToAdd
            .DataSource = DTCBO2
            .DisplayMember = "OfferDiscountName"
            .ValueMember = "OfferDiscountNo"
        End With
    End Sub
    Private Sub FillCboCategory()
        Dim DTCBO As New DataTable
        ' A fixed row with number 0 and name N/A is added to the real categories. The ORDER BY
        ' covers the whole union, so this row sorts among them by its 0.
        Dim DaCbo As New SqlClient.SqlDataAdapter("SELECT 0 AS CategoryNo, 'N/A' AS CategoryName UNION ALL SELECT CategoryNo, CategoryName FROM Category ORDER BY CategoryNo;", objConn)
        Dim DTCbo2 As New DataTable
        Try
            DaCbo.Fill(DTCBO)
        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
        End Try
        With cboCategory
            .DataSource = DTCBO
            .DisplayMember = "CategoryName"
            .ValueMember = "CategoryNo"
        End With
    End Sub

    ''' <summary>
    ''' The item comes from the grid's current row when the grid has rows, otherwise from the item
    ''' filter box. A zero-quantity, zero-price Items row is then added for the chosen expiry and
    ''' warehouse, with size and colour 1, unless a matching row with PriceId 0 already exists.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Dim intItemNo As Integer = 0, strItemName As String = ""
        'Check If he want to add Item add new ItemNo from ItemSelection which from Grid
        If grdListStock.Rows.Count > 0 Then
            ' Reads the code and name of the current grid row, so whichever row is current decides
            ' the item added.
            intItemNo = grdListStock.CurrentRow.Cells("IteNo").Value
            strItemName = grdListStock.CurrentRow.Cells("Description").Value
        Else
            If txtItemNo.TextLength = 0 Then
                'Open ItemSelection
                If Not ckBxItem.Checked Then Me.ckBxItem.Checked = True Else btnItem.PerformClick()
            End If

            'Take Item One only
            If txtItemNo.TextLength > 0 Then
                ' The text is converted to Integer implicitly, which throws if the box holds a
                ' non-number.
                intItemNo = txtItemNo.Text
                strItemName = txtItemName.Text
            End If
        End If

        ' Zero means neither source supplied an item.
        If intItemNo = 0 Then
            MsgBox("You need to select Item first!", MsgBoxStyle.Information, "Attention!")
        Else
            If MessageBox.Show("Are You Sure You Want To add Item: " & strItemName & vbNewLine & _
                               "Code: " & intItemNo, "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If

            'Sql command Cmnd
            Dim da As New SqlClient.SqlDataAdapter
            Dim dt As New DataTable

            With da
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' The existence test and the returned row use the same key: item, expiry,
                    ' warehouse, size, colour and PriceId 0. COALESCE on both sides lets a NULL
                    ' expiry match a NULL parameter, which a plain = never does. The insert branch
                    ' returns the new row with the grid's columns, and the other branch returns a
                    ' single Result column.
                    .CommandText = "IF NOT EXISTS (SELECT IteNo FROM Items WHERE IteNo = @IteNo AND COALESCE(IteExpDate,'') = COALESCE(@IteExpDate,'') AND IteWare = @IteWare AND IteSiz = @IteSiz AND IteCol = @IteCol AND PriceId = 0) " & _
                        "BEGIN " & _
                        "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                            "            VALUES(@IteNo, 0, @IteExpdate, @IteWare, @IteSiz, @IteCol, 0, 0, 0) " & _
                        " SELECT IteNo, dbo.fnGetStockProdName(IteNo) AS Description, IteQty, IteExpDate, Price, PriceNew, IteWare, IteCol, IteSiz, dbo.fnGetWarehouseName(IteWare) AS Warehouse, PriceId FROM Items " & _
                        "WHERE IteNo = @IteNo AND COALESCE(IteExpDate,'') = COALESCE(@IteExpDate,'') AND IteWare = @IteWare AND IteSiz = @IteSiz AND IteCol = @IteCol AND PriceId = 0 " & _
                        "END ELSE BEGIN SELECT '' AS Result END; "
                    With .Parameters
                        .AddWithValue("@IteNo", intItemNo)
                        ' An unchecked picker sends NULL. A checked one sends the text
                        ' year-month-01, so only the first of the month is stored, and a month
                        ' below ten has no leading zero.
                        .AddWithValue("@IteExpDate", IIf(dtpAddExpiryDate.Checked = False, DBNull.Value, _
                        dtpAddExpiryDate.Value.Year & "-" & dtpAddExpiryDate.Value.Month & "-01"))
                        .AddWithValue("@IteWare", cboWarehouse.SelectedValue)
                        ' Size and colour are always 1 for rows added here.
                        .AddWithValue("@IteSiz", 1)
                        .AddWithValue("@IteCol", 1)
                    End With

                End With
                Try
                    .Fill(dt)
                Catch Exp As SqlClient.SqlException
                    MsgBox(Exp.Message)
                    Exit Sub
                End Try
            End With
            If dt.Rows.Count > 0 Then
                ' A single column can only come from the ELSE branch, so the row already existed.
                If dt.Columns.Count = 1 Then
                    MsgBox("Item already exists!", MsgBoxStyle.Information, "Attention!")
                Else

                    ' FillGrdChangeQty builds a new DataSet, so any edits not saved here are lost
                    ' when the grid reloads.
                    If MessageBox.Show("Do you want to save the change you have been made as well? ", "Attention", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Try
                            DAChangeQtysPrices.Update(DSChangeQtysPrices, "ChangeQtysPrices")
                        Catch ex As Exception
                            MsgBox("Error! no changes has been made" & vbNewLine & _
                                   ex.Message)
                            Exit Sub
                        End Try
                    End If
                    FillGrdChangeQty()
                    ' The refill leaves the grid read-only, so edit mode is applied again.
                    AllowEditGrd(strView)


                End If
            Else
                ' Reached when the batch returns no rows at all.
                MsgBox("Item can not be found!", MsgBoxStyle.Critical, "Attention!")
            End If
        End If
    End Sub


End Class
