' Saves, edits and deletes a lab test through the shared connection objConn, keeping each test's
' TestTitle and TestDetails rows and a linked bill (BillTitle, BillDetails, BillSettl) in step.
' btnModify_Click toggles the form between viewing and editing, and on save calls SaveTest, which
' writes the header rows first, then one TestDetails row per grid line, then copies TestDetails
' into BillDetails. The grid handlers act only while btnNew or btnModify shows "&Save", which is
' how edit mode is detected here. The UpdateGrid flag is cleared around programmatic cell writes
' so they do not re-run the change handlers.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class LabTest
    Inherits System.Windows.Forms.Form

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        ' The button caption holds the mode: "&Modify" means viewing, so the first click only
        ' unlocks the form and adds a blank grid row for entry.
        If btnModify.Text = "&Modify" Then

            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableControls()
            AddNewGrdRow()
        Else

            '-----------check for locked date-----------
            If txtDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            '--------------------------------------------

            pInvNo = txtTestNo.Text
            ' pInvNo and pInvYear are loaded from the test number and year, and they are what
            ' FindTest reloads once the save finishes.
            pInvYear = txtTestYear.Text

            ' Nothing is written unless ValidateSave returns True, and the form then stays in edit
            ' mode.
            If ValidateSave() Then

                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnModify.Enabled = True
                btnNew.Enabled = True

                DisableControls()

                ' SaveTest(True) takes the modify path: it keeps the existing test and bill
                ' numbers and rewrites their detail rows.
                SaveTest(True)
                ' Apostrophes are stripped from the client name before it goes into the log text.
                InsertLog(Me.Name, "Edit Test: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)
                ' The title list is refilled and the fields rebound before FindTest, so the saved
                ' test is shown from freshly read data.
                FillTestTitle()
                BindFields()
                FindTest(CInt(pInvNo), CInt(pInvYear))

            End If
        End If

    End Sub

    Private Sub DeleteTest()

        ' All five deletes run as one batch on one command, removing the test rows by test number
        ' and year and the linked bill rows by invoice number and year. On a SqlException the
        ' message is shown and the connection is still closed.
        objConn.Open()
        Dim SqlCom As New SqlCommand
        With SqlCom
            .Connection = objConn
            .CommandText = "Delete From TestTitle WHERE TestNo = @TestNo AND TestYear = @TestYear; " & _
            "Delete From TestDetails WHERE TestNo = @TestNo AND TestYear = @TestYear; " & _
            "DELETE FROM BillTitle WHERE BillNo = @InvNo AND BillYear = @InvYear; " & _
            "DELETE FROM BillDetails WHERE BillNo = @InvNo AND BillYear = @InvYear; " & _
            "DELETE FROM BillSettl WHERE BillNo = @InvNo AND BillYear = @InvYear; "
            With .Parameters
                .AddWithValue("@TestNo", txtTestNo.Text)
                .AddWithValue("@TestYear", txtTestYear.Text)
                .AddWithValue("@InvNo", txtInvNo.Text)
                .AddWithValue("@InvYear", txtInvYear.Text)
            End With
        End With
        Try
            SqlCom.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

    End Sub

    ''' <summary>
    ''' blnIsModify selects the SQL. False inserts a new test and a new bill. True clears and
    ''' rewrites an existing test's details and updates both header rows. In both cases the detail
    ''' rows are then rebuilt from DTTestDetails.
    ''' </summary>
    Private Sub SaveTest(ByVal blnIsModify As Boolean)


        Dim SqlCom As New SqlCommand

        With SqlCom
            .Connection = objConn

            If Not blnIsModify Then     'We are saving

                ' A new bill number is taken from FillInvAutoNbr for the year of txtDate. The
                ' filter limits the count to rows whose IsReturn is 0 or NULL, since COALESCE
                ' turns NULL into 0.
                txtInvNo.Text = FillInvAutoNbr("BillTitle", "BillNo", "BillYear", txtDate.Value.Year, objConn, " AND COALESCE(IsReturn,0) = 0 ")
                txtInvYear.Text = txtDate.Value.Year


                ' InvRef is the invoice year followed by the number, with no separator. BillTotal
                ' is TTC minus VAT, so TTC 110 and VAT 10 give 100. BillTotalWithVat is VAT times
                ' 10, giving 100 in that example. One BillSettl row of Type 1 records the whole
                ' TTC amount.
                .CommandText = _
                    "INSERT INTO TestTitle" & _
    "        (TestNo, TestYear, TestDate, ClientNo, ClientName, SalesmanNo, EmpNo, TestCurrency, TestLowRate, TestGlobalDisc," & _
    " TestTotalVat, TestTotalTtc, PriceType, InvRef)" & _
    " VALUES (@TestNo, @TestYear, @TestDate, @ClientNo, @ClientName, @SalesmanNo, @EmpNo, @TestCurrency, @TestLowRate, @TestGlobalDisc," & _
    " @TestTotalVat, @TestTotalTtc, @PriceType, LTRIM(STR(@InvYear))+ LTRIM(STR(@InvNo)));  " & _
"INSERT INTO BillTitle " & vbTab & "   " & _
 "(BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalTtc, BillTotalWithVat, " & _
 "       BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, ManNo, TInvNo, TInvYear, BillProd, IsReturn)" & _
 " VALUES (@InvNo, @InvYear, @ClientNo, @EmpNo, @TestDate, @TestCurrency, @TestLowRate, @TestTotalTtc-@TestTotalVat, @TestTotalVat, @TestTotalTtc, @TestTotalVat*10, " & _
 "        @TestGlobalDisc, 0.00, @TestTotalTtc-@TestTotalVat, @ClientName, 0, 0, @BillRef, @TWareNo, 0, @SalesmanNo, @InvNo, @InvYear, NULL, 0);  " & _
"INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TInvNo, TInvYear, TWareNo, IsReturn) " & _
"               VALUES (@InvNo, @InvYear, 1, @TestTotalTtc, @TestCurrency, @TestLowRate, 0, 0, @InvNo, @InvYear, @TWareNo, 0) "

            Else        'We are modifying

                ' Modifying deletes the old details and settlement rows, then updates both title
                ' rows and re-inserts one settlement row. This keeps the bill's totals, currency
                ' and client matched to the test.
                .CommandText = "DELETE FROM TestDetails WHERE TestNo = @TestNo AND TestYear = @TestYear; " & _
                "DELETE FROM BillDetails WHERE BillNo = @InvNo AND BillYear = @InvYear; " & _
                "DELETE FROM BillSettl WHERE BillNo = @InvNo AND BillYear = @InvYear; " & _
               "   UPDATE TestTitle " & _
               " SET TestDate = @TestDate, ClientNo = @ClientNo, ClientName = @ClientName, SalesmanNo = @SalesmanNo, " & _
               "     TestCurrency = @TestCurrency, TestLowRate = @TestLowRate, TestGlobalDisc = @TestGlobalDisc, " & _
               "     TestTotalVat = @TestTotalVat, TestTotalTtc = @TestTotalTtc, PriceType = @PriceType " & _
               " WHERE TestNo = @TestNo AND TestYear = @TestYear; " & _
               "   UPDATE BillTitle " & _
               " SET BillDate = @TestDate, ClientNo = @ClientNo, ClientName = @ClientName, ManNo = @SalesmanNo, " & _
               "     BillCurrency = @TestCurrency, BillLowRate = @TestLowRate, BillGlobalDisc = @TestGlobalDisc, " & _
               "     BillTotal = @TestTotalTtc-@TestTotalVat, BillTotalVat = @TestTotalVat, BillTotalTtc = @TestTotalTtc, " & _
               "     BillTotalWithVat = @TestTotalVat*10 " & _
               " WHERE BillNo = @InvNo AND BillYear = @InvYear; " & _
               " INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TInvNo, TInvYear, TWareNo, IsReturn) " & _
               "               VALUES (@InvNo, @InvYear, 1, @TestTotalTtc, @TestCurrency, @TestLowRate, 0, 0, @InvNo, @InvYear, @TWareNo, 0) "

            End If

            With .Parameters
                .AddWithValue("@TestNo", txtTestNo.Text)
                .AddWithValue("@TestYear", txtTestYear.Text)
                .AddWithValue("@TestDate", txtDate.Value)
                .AddWithValue("@ClientNo", txtClientNo.Text)
                .AddWithValue("@ClientName", txtClientName.Text)
                .AddWithValue("@SalesmanNo", txtSalesmanNo.Text)
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@TestCurrency", cboCurrency.SelectedValue)
                ' Convert.ToDecimal throws if the rate or total text boxes do not hold a number.
                .AddWithValue("@TestLowRate", Convert.ToDecimal(txtRate.Text))
                .AddWithValue("@TestGlobalDisc", nupGlobalDisc.Value)
                .AddWithValue("@TestTotalVat", Convert.ToDecimal(txtTotalVAT.Text))
                .AddWithValue("@TestTotalTtc", Convert.ToDecimal(txtTotalTTC.Text))
                ' PriceType is stored as "1" for regular pricing and "2" otherwise.
                .AddWithValue("@PriceType", IIf(rbtnRegular.Checked, "1", "2"))

                .AddWithValue("@InvNo", txtInvNo.Text)
                .AddWithValue("@InvYear", txtInvYear.Text)
                ' The first pDTConfig row must exist. Its WareNo prefixes BillRef, giving
                ' WareNo-InvNo-InvYear, and also fills TWareNo.
                .AddWithValue("@BillRef", pDTConfig.Rows(0).Item("WareNo") & "-" & txtInvNo.Text & "-" & txtInvYear.Text)
                .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))


            End With

            objConn.Open()

            ' If the header batch fails, the connection is closed and the sub exits before any
            ' detail rows are written.
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try

        End With

        'Clear changes in datatable
        DTTestDetails.AcceptChanges()

        Dim OrderId As Integer
        Dim SqlComTestDetails As New SqlCommand
        ' OrderId is the row index, so skipping rows leaves gaps: rows 0 and 2 with row 1 blank
        ' store OrderIds 0 and 2.
        For OrderId = 0 To DTTestDetails.Rows.Count - 1

            ' A Code of 0 marks a blank grid line, and such a line is not saved.
            If DTTestDetails.Rows(OrderId)("Code") <> 0 Then

                With SqlComTestDetails
                    .Connection = objConn
                    .CommandText = "INSERT INTO TestDetails " & _
                    "(TestNo, TestYear, ProdNumber, Quantity, QuantityTypeNo, QuantityTypeName, Discount, Cost, Sale, VAT, Treatment, OrderId) " & _
                    "VALUES " & _
                    "(@TestNo, @TestYear, @ProdNumber, @Quantity, @QuantityTypeNo, @QuantityTypeName, @Discount, @Cost, @Sale, @VAT, @Treatment, @OrderId) "

                    With .Parameters
                        ' One command object is reused for every row, so its parameters are
                        ' cleared each time before being added again.
                        .Clear()
                        .AddWithValue("@TestNo", txtTestNo.Text)
                        .AddWithValue("@TestYear", txtTestYear.Text)
                        .AddWithValue("@ProdNumber", DTTestDetails.Rows(OrderId)("Code"))
                        .AddWithValue("@Quantity", DTTestDetails.Rows(OrderId)("Qty"))
                        .AddWithValue("@QuantityTypeNo", DTTestDetails.Rows(OrderId)("TypeNo"))
                        .AddWithValue("@QuantityTypeName", DTTestDetails.Rows(OrderId)("QuantityTypeName"))
                        .AddWithValue("@Discount", DTTestDetails.Rows(OrderId)("Disc%"))
                        .AddWithValue("@Cost", DTTestDetails.Rows(OrderId)("Cost"))
                        ' Sale is stored net of VAT. A grid Sale of 120 at VAT 20 is divided by
                        ' 1.2 and gives 100.
                        .AddWithValue("@Sale", DTTestDetails.Rows(OrderId)("Sale") / (DTTestDetails.Rows(OrderId)("VAT") / 100 + 1))
                        .AddWithValue("@VAT", DTTestDetails.Rows(OrderId)("VAT"))
                        .AddWithValue("@Treatment", DTTestDetails.Rows(OrderId)("Treatment"))
                        .AddWithValue("@OrderId", OrderId)
                    End With

                    ' A failing row shows its message and the loop goes on to the next row.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try

                End With

            End If
        Next

        Dim SqlComBillDetails As New SqlCommand
        With SqlComBillDetails
            .Connection = objConn
            ' BillDetails is filled by INSERT ... SELECT from the TestDetails rows just written,
            ' so it must run after the loop. The WHERE on b.Production = 1 drops any detail
            ' without a matching Stock row whose Production is 1. Quantity is fixed at 1.00, and
            ' Id takes the detail's OrderId.
            .CommandText = "INSERT INTO BillDetails " & _
   "   (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TInvNo, TInvYear, TWareNo, IsReturn) " & _
   "    SELECT @InvNo AS TestNo, @InvYear AS TestYear, 'Sale' AS BillType, a.ProdNumber, 1.00 AS Quantity, NULL AS ExpDate, a.Discount, " & _
   "       a.Cost, a.Sale, a.Vat, @TWareNo AS WareNo, a.OrderId, @StationId AS StationId, 1 AS Siz, 1 AS Col, a.Treatment, 0 AS PriceId, " & _
   "       @InvNo AS TInvNo, @InvYear AS TInvYear, @TWareNo AS TWareNo, 0 AS IsReturn FROM TestDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber WHERE b.Production = 1 AND a.TestNo = @TestNo AND a.TestYear = @TestYear "
            With .Parameters
                .AddWithValue("@InvNo", txtInvNo.Text)
                .AddWithValue("@InvYear", txtInvYear.Text)
                .AddWithValue("@TestNo", txtTestNo.Text)
                .AddWithValue("@TestYear", txtTestYear.Text)
                .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
                ' StationId is the machine name with "Sale" appended.
                .AddWithValue("@StationId", PcName + "Sale")
            End With
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        objConn.Close()
        
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

       
            ' After the user confirms, the text boxes still hold the deleted test's values, and
            ' the log line below reads them from there.
            If MessageBox.Show("Are You Sure You Want To Delete This Test?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                DeleteTest()
                InsertLog(Me.Name, "Delete Test: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)
                FillTestTitle()
                ' The title list is reloaded and the position display refreshed, so the deleted
                ' test is no longer shown.
                ShowPosition()

            End If
       
    End Sub

    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click

        ' SaleList is opened in "Test" mode, with pProdNumber carrying the current test number.
        pFormName = "Test"
        pProdNumber = txtTestNo.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        ' The form reloads whichever test pInvNo and pInvYear hold once the dialog has closed.
        FindTest(CInt(pInvNo), CInt(pInvYear))

    End Sub

    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown

        ' Enter or Down on the last grid row appends a blank row, but only in edit mode and only
        ' when that row already has a Description.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            With grdDetails
                If .RowCount <> 0 Then

                    If ((e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down)) AndAlso .CurrentRow.Index = (.RowCount - 1) Then

                        If .CurrentRow.Cells("Description").Value <> "" Then
                            AddNewGrdRow()
                        End If

                    End If

                End If
            End With

        End If

    End Sub

    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            ' UpdateGrid False means a programmatic change is under way, so clicks are ignored
            ' then.
            If UpdateGrid = False Then Exit Sub

            With grdDetails

                If .RowCount <> 0 AndAlso e.RowIndex >= 0 Then

                    If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnStock" Then

                        ' The Treatment note can only be edited on a row that has a product,
                        ' meaning a non-zero Code.
                        If .CurrentRow.Cells("Code").Value <> 0 Then

                            TextNote.txtTextNoteValue = IIf(.CurrentRow.Cells("Treatment").Value Is Nothing, "", .CurrentRow.Cells("Treatment").Value)
                            TextNote.ShowDialog(Me)
                            ' The note is written back only when TextNote leaves txtTextNoteValue
                            ' set, so the row keeps its Treatment if that value is Nothing.
                            If TextNote.txtTextNoteValue IsNot Nothing Then
                                .CurrentRow.Cells("Treatment").Value = TextNote.txtTextNoteValue
                            End If
                            TextNote.Dispose()

                        End If

                    ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then

                        If .CurrentRow.Cells("Code").Value <> 0 Then

                            If Not .CurrentRow.IsNewRow Then
                                ' The grid's uncommitted new row is never removed.
                                RemoveRowInGrd(.CurrentRow)
                            End If

                            ' The grid always keeps at least one row, so deleting the last line
                            ' adds a fresh blank one.
                            If .RowCount = 0 Then
                                AddNewGrdRow()
                            End If

                            ' Changes are accepted at once so the totals are recalculated without
                            ' the removed row.
                            DTTestDetails.AcceptChanges()
                            CalculateTotals(False)

                        End If

                    End If

                End If

            End With

        End If

    End Sub

    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        Try
            With grdDetails
                If .RowCount() <> 0 Then

                    ' Double-clicks on the button columns are ignored. A double-click on
                    ' Description opens the Stock form on that row's product.
                    If (.Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnDel") Or (.Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnStock") Then
                        Exit Sub
                    End If
                    If (.Columns(.SelectedCells(0).ColumnIndex).Name = "Description") Then
                        ' Stock is opened only while it is not itself in new or modify mode, so
                        ' unsaved work there is not replaced.
                        If (Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify") Then

                            Stock.MdiParent = MainMenu
                            Stock.Show()
                            Stock.Select()
                            Try
                                pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                                Stock.FindStockItem(pProdNumber)
                            Catch ex As Exception
                            End Try

                        End If
                    End If
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub SearchForBarcodeOrCodeOrDesc()

        Dim ProdNumber As Integer
        Dim SqlCmnd As New SqlCommand

        '''''''''''''search for barcode in gridview by code in stock and then in barcode table 
        With SqlCmnd
            .Connection = objConn
            ' The Description text is looked up first as a Stock barcode, then in the Barcode
            ' table. ExecuteScalar returns Nothing when no row matches, and CInt turns that into
            ' 0, so 0 means not found.
            .Parameters.AddWithValue("@Barcode", grdDetails.CurrentRow.Cells("Description").Value)
            .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode "

            objConn.Open()
            Try
            Try
                ProdNumber = CInt(.ExecuteScalar())
            Catch ex As SqlException
            End Try

            If ProdNumber = 0 Then
                .CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "
                Try
                    ProdNumber = CInt(.ExecuteScalar())
                Catch ex As SqlException
                End Try
            End If


            Finally
                ' The connection is closed in Finally whatever the lookups do.
                objConn.Close()
            End Try

        End With

        If ProdNumber <> 0 Then
            ' Writing the product number into Description raises CellValueChanged again, so this
            ' search runs a second time on that number. That second pass reaches
            ' SelectAndInsertValuesFromStock unless the number is itself a barcode.
            grdDetails.CurrentRow.Cells("Description").Value = ProdNumber
            ' A Down key press is sent to the focused control after the match.
            SendKeys.Send("{DOWN}")
        Else
            '----------Try to find in the dataGridview by searching code,barcode,name in stock table if not found make give clue in datagridview-----------------
            Dim blnIsNumber As Boolean = False
            pProdNumber = grdDetails.CurrentRow.Cells("Description").Value.ToString
            blnIsNumber = IsNumeric(pProdNumber)

            ' A numeric Description is handed to SelectAndInsertValuesFromStock. Any other text
            ' opens StockList with that text as the search.
            If blnIsNumber Then

                SelectAndInsertValuesFromStock()

            Else
                pWareNo = pDTConfig.Rows(0).Item("WareNo")
                ' pProdNumber is cleared first, so an empty value after the dialog means nothing
                ' was chosen. In VB an empty string equals Nothing.
                pProdNumber = ""
                Try
                    StockList.txtSearch.Text = grdDetails.CurrentRow.Cells("Description").Value.ToString
                Catch ex As Exception
                    StockList.txtSearch.Text = ""
                End Try

                Try
                    StockList.ShowDialog(Me)
                    StockList.Dispose()
                    If pProdNumber = Nothing Then

                        ' When nothing was chosen and the row's Qty is "0", the Description is
                        ' blanked with UpdateGrid off, so blanking it does not start another
                        ' search.
                        If grdDetails.CurrentRow.Cells("Qty").Value.ToString = "0" Then
                            UpdateGrid = False
                            grdDetails.CurrentRow.Cells("Description").Value = ""
                            UpdateGrid = True
                        End If

                    Else

                        ' The chosen product number is written into Description, which re-enters
                        ' this search as a numeric value.
                        grdDetails.CurrentRow.Cells("Description").Value = pProdNumber

                    End If
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            ' A cleared UpdateGrid stops re-entry while code writes cells such as Total and
            ' Description.
            If UpdateGrid = False Then Exit Sub

            With grdDetails
                If .Columns(.CurrentCell.ColumnIndex).Name = "Description" Then

                    SearchForBarcodeOrCodeOrDesc()

                Else
                    ' Total is the price after the line discount: a Sale of 50 at 10% gives 45.
                    ' UpdateGrid is cleared while it is written, so the write does not run this
                    ' handler again.
                    UpdateGrid = False
                    .CurrentRow.Cells("Total").Value = .CurrentRow.Cells("Sale").Value * (100 - .CurrentRow.Cells("Disc%").Value) / 100
                    UpdateGrid = True
                End If
            End With

            ' Totals are recalculated after every user edit that gets this far, whichever column
            ' changed.
            CalculateTotals(False)

        End If

    End Sub

    ''' <summary>
    ''' Because a handler exists, even an empty one, the grid does not show its default error
    ''' dialog, so invalid cell values are dropped without a message.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' In edit mode a new currency loads its latest rate first, then line costs and sales
            ' are updated, then totals are recalculated, and each step uses the result of the one
            ' before.
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            UpdateCostSale()
            CalculateTotals(False)
        End If

    End Sub

End Class
