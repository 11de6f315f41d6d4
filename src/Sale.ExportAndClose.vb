' Holds part of the sale form: exporting the current invoice to an Access file on a network share,
' the handlers for the client list, sale list, hold and close buttons, the date and currency input
' handlers, and a check of items against an organisation's stock list. The button captions act as
' the form's mode: "&Save" on btnNew means a new sale is being entered, "&Save" on btnModify means
' an existing one is being edited, and "&Cancel" on btnClose marks either of those modes. Values
' pass to and from the list dialogs through shared fields such as pFormName, pProdNumber,
' pStrCode, pInvNo and pInvYear. Database work opens objConn or AccessConnExport just before each
' command and closes it right after.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the invoice shown in txtInvNo/txtInvYear into the ExportSale table of the Export copy
    ''' of Data.mdb. If ExportSale can be read, it appends rows to it (asking first whether to
    ''' replace rows already exported). If the lookup fails, it creates the table with SELECT ...
    ''' INTO.
    ''' </summary>
    Private Sub ExportSaleOld()
        Dim Cancel As Boolean = True
        ' Cancel starts True and becomes False when a bad line is found, so it means "quantities
        ' valid". The grid's new row is skipped because it holds no entered quantity.
        For i As Integer = 0 To grdDetails.Rows.Count - 1
            If grdDetails.Rows(i).IsNewRow = True Then Continue For
            ' A quantity of exactly 0 also stops the export. A line with Qty 0 or -2 shows the
            ' message and exits before any file or database work.
            If grdDetails.Rows(i).Cells("Qty").Value <= 0 Then
                Cancel = False
                Exit For
            End If
        Next
        If Cancel = False Then
            MsgBox("You Can Not Export Sale With Quantity Less Than 0", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If
        ' The first export on a machine seeds the Export folder with a copy of the main Data.mdb,
        ' so the later queries have a target file.
        If Not My.Computer.FileSystem.FileExists("\\" & Sname & "\C\Export\Data.mdb") Then
            My.Computer.FileSystem.CopyFile("\\" & Sname & "\C\Data.mdb", "\\" & Sname & "\C\Export\Data.mdb")
        End If
        Dim InvoiceExportedBefore As Boolean = False
        Dim ConnectionOpened As Boolean = False
        Dim DA As New OleDbDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New OleDbCommand
            .SelectCommand.Connection = AccessConnExport
            ' OleDb binds "?" placeholders by position, not by name, so the BillNo value must be
            ' added before the BillYear value.
            .SelectCommand.CommandText = "SELECT BillNo AS Expr1, BillYear AS Expr2 FROM [\\" & Sname & "\C\Export\Data].ExportSale WHERE (((BillNo)=?) AND ((BillYear)=?)); "
            .SelectCommand.Parameters.AddWithValue("@BillNo", Val(txtInvNo.Text))
            .SelectCommand.Parameters.AddWithValue("@BillYear", Val(txtInvYear.Text))
            ' Fill opens and closes the closed connection itself. Any exception here, including
            ' the ExportSale table not existing yet, sends the method to the SELECT ... INTO
            ' branch below, which creates the table.
            Try
                .Fill(DT)
                ConnectionOpened = True
            Catch ex As Exception
                ConnectionOpened = False
            End Try
        End With
        ' One or more rows for this number and year means the invoice is already in the export
        ' file.
        If DT.Rows.Count <> 0 Then InvoiceExportedBefore = True
        Dim Cmd As New OleDbCommand
        Cmd.Connection = AccessConnExport
        If ConnectionOpened = True Then
            Dim CanExportSale As Boolean = True
            If InvoiceExportedBefore = True Then
                ' Answering Yes deletes the earlier rows so the insert below does not duplicate
                ' them. Answering No, or a failed delete, sets CanExportSale to False, and nothing
                ' is inserted.
                If MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Already Exported! Would You Like To Replace it ?", "Export", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Cmd.CommandText = "DELETE FROM ExportSale WHERE BillNo = ? AND BillYear = ?; "
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@BillNo", Val(txtInvNo.Text))
                    Cmd.Parameters.AddWithValue("@BillYear", Val(txtInvYear.Text))
                    AccessConnExport.Open()
                    Try
                        Cmd.ExecuteNonQuery()
                    Catch er As OleDbException
                        MessageBox.Show(er.Message & " 2.2")
                        CanExportSale = False
                    End Try
                    AccessConnExport.Close()
                Else
                    CanExportSale = False
                End If
            End If
            ' The bar has a single step, so one successful export moves it from 0 to its maximum
            ' of 1.
            With PrgsBar
                .Minimum = 0
                .Maximum = 1
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True

            If CanExportSale = True Then
                ' The IN '' [ODBC;...] clause makes Jet read the source tables from the SQL Server
                ' database named by pServerName/pDatabaseName, using Windows authentication, while
                ' writing into the Access file. The inner joins drop invoice lines whose size,
                ' colour or product code has no match. The left joins keep lines that lack
                ' country, brand, form, weight, type or supplier data, leaving those columns null.
                ' ComCost and BillSale both take BillDetails.Sale, and offer is always 0.
                Cmd.CommandText = "INSERT INTO ExportSale " & _
                                       "SELECT     BillTitle.BillNo, BillTitle.BillYear, BillDetails.ProdNumber AS BillProdNumber, " & _
                                       "BillDetails.Quantity, 0 AS offer, BillDetails.ExpDate, BillDetails.Discount AS BillDiscount, " & _
                                       "BillDetails.Sale AS ComCost, BillTitle.BillCurrency AS SaleCurr, BillDetails.Sale AS BillSale, BillTitle.BillCurrency AS BillSaleCurr, " & _
                                       "BillDetails.Vat AS BillVat, BillDetails.WareNo, BillDetails.Id, BillDetails.StationId, BillDetails.Siz, " & _
                                       "BillDetails.Col, Stock.ProdNumber, Stock.ProdName, Stock.ProdType, Stock.SupNo, Suppliers.SupName, " & _
                                       "Stock.CountryNo, Stock.BrandNo, Stock.DosageNo, Stock.WtVolNo, Stock.InsideNo, Stock.NSSF, Stock.AvgCost, " & _
                                       "Stock.AvgCostCurr, Stock.LastCost, Stock.LastCostCurr, Stock.Discount, Stock.Vat, Stock.Sale AS StkSale, " & _
                                       "Stock.SaleCurr AS StkSaleCurr, Stock.WSale, Stock.WSaleCurr, Stock.QtyMin, Stock.QtyAvg, " & _
                                       "Stock.QtyMax, Stock.ProdBarcode, Stock.IntroDate, Sizes.SzNo, Sizes.SzName, Colors.ColNo, " & _
                                       "Colors.ColName, Brands.BrandName, Form.FormNo, Form.FormName, WeightVol.VolNo, WeightVol.VolName, " & _
                                       "WeightVol.VolNumb, Countries.CountNo, Countries.CountName, Countries.CurrNo, Type.TypeNo, " & _
                                       "Type.TypeName " & _
                                       "FROM      (((((((((BillTitle INNER JOIN BillDetails ON (BillTitle.BillYear = BillDetails.BillYear) AND " & _
                                       "(BillTitle.BillNo = BillDetails.BillNo)) INNER JOIN Sizes ON BillDetails.Siz = Sizes.SzNo) INNER JOIN Colors ON " & _
                                       "BillDetails.Col = Colors.ColNo) INNER JOIN Stock ON BillDetails.ProdNumber = Stock.ProdNumber) LEFT JOIN Countries " & _
                                       "ON Stock.CountryNo = Countries.CountNo) LEFT JOIN Brands ON Stock.BrandNo = Brands.BrandNo) LEFT JOIN Form ON " & _
                                       "Stock.DosageNo = Form.FormNo) LEFT JOIN WeightVol ON Stock.WtVolNo = WeightVol.VolNo) LEFT JOIN Type ON Stock.ProdType " & _
                                       "= Type.TypeNo) LEFT JOIN Suppliers ON Stock.SupNo = Suppliers.SupNo IN        '' [ODBC;Driver=SQL Server;Server=" & AlvetraClass.pServerName & ";Database=" & AlvetraClass.pDatabaseName & ";Trusted_Connection=yes] " & _
                                       "WHERE     BillTitle.BillNo = ? AND BillTitle.BillYear = ?"
                ' Clears the parameters because Cmd may still hold the two values from the DELETE
                ' above. Adding again without clearing would leave four positional parameters.
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@BillNo", Val(txtInvNo.Text))
                Cmd.Parameters.AddWithValue("@BillYear", Val(txtInvYear.Text))
                AccessConnExport.Open()
                Try
                    Cmd.ExecuteNonQuery()
                    PrgsBar.PerformStep()
                    MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Exported Successfully")
                Catch err As OleDbException
                    MessageBox.Show(err.Message & " 2")
                End Try
                AccessConnExport.Close()
            End If
        Else
            ' Reached only when the earlier lookup threw. SELECT ... INTO builds ExportSale from
            ' the same column list and joins as the append branch, so the table's shape matches
            ' what later INSERT ... SELECT calls supply.
            Cmd.CommandText = "SELECT  BillTitle.BillNo, BillTitle.BillYear, BillDetails.ProdNumber AS BillProdNumber, " & _
                                       "BillDetails.Quantity, 0 AS offer, BillDetails.ExpDate, BillDetails.Discount AS BillDiscount, " & _
                                       "BillDetails.Sale AS ComCost, BillTitle.BillCurrency AS SaleCurr, BillDetails.Sale AS BillSale, BillTitle.BillCurrency AS BillSaleCurr, " & _
                                       "BillDetails.Vat AS BillVat, BillDetails.WareNo, BillDetails.Id, BillDetails.StationId, BillDetails.Siz, " & _
                                       "BillDetails.Col, Stock.ProdNumber, Stock.ProdName, Stock.ProdType, Stock.SupNo, Suppliers.SupName, " & _
                                       "Stock.CountryNo, Stock.BrandNo, Stock.DosageNo, Stock.WtVolNo, Stock.InsideNo, Stock.NSSF, Stock.AvgCost, " & _
                                       "Stock.AvgCostCurr, Stock.LastCost, Stock.LastCostCurr, Stock.Discount, Stock.Vat, Stock.Sale AS StkSale, " & _
                                       "Stock.SaleCurr AS StkSaleCurr, Stock.WSale, Stock.WSaleCurr, Stock.QtyMin, Stock.QtyAvg, " & _
                                       "Stock.QtyMax, Stock.ProdBarcode, Stock.IntroDate, Sizes.SzNo, Sizes.SzName, Colors.ColNo, " & _
                                       "Colors.ColName, Brands.BrandName, Form.FormNo, Form.FormName, WeightVol.VolNo, WeightVol.VolName, " & _
                                       "WeightVol.VolNumb, Countries.CountNo, Countries.CountName, Countries.CurrNo, Type.TypeNo, " & _
                                       "Type.TypeName INTO    ExportSale " & _
                                       "FROM (((((((((BillTitle INNER JOIN BillDetails ON (BillTitle.BillYear = BillDetails.BillYear) AND " & _
                                       "(BillTitle.BillNo = BillDetails.BillNo)) INNER JOIN Sizes ON BillDetails.Siz = Sizes.SzNo) INNER JOIN Colors ON " & _
                                       "BillDetails.Col = Colors.ColNo) INNER JOIN Stock ON BillDetails.ProdNumber = Stock.ProdNumber) LEFT JOIN Countries " & _
                                       "ON Stock.CountryNo = Countries.CountNo) LEFT JOIN Brands ON Stock.BrandNo = Brands.BrandNo) LEFT JOIN Form ON " & _
                                       "Stock.DosageNo = Form.FormNo) LEFT JOIN WeightVol ON Stock.WtVolNo = WeightVol.VolNo) LEFT JOIN Type ON Stock.ProdType " & _
                                       "= Type.TypeNo) LEFT JOIN Suppliers ON Stock.SupNo = Suppliers.SupNo IN        '' [ODBC;Driver=SQL Server;Server=" & AlvetraClass.pServerName & ";Database=" & AlvetraClass.pDatabaseName & ";Trusted_Connection=yes] " & _
                                       "WHERE     BillTitle.BillNo = ? AND BillTitle.BillYear = ?"
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@BillNo", Val(txtInvNo.Text))
            Cmd.Parameters.AddWithValue("@BillYear", Val(txtInvYear.Text))
            ' Here Open sits inside the Try, so only an OleDbException from opening is reported.
            ' Close still runs afterwards.
            Try
                AccessConnExport.Open()
                Cmd.ExecuteNonQuery()
                PrgsBar.PerformStep()
                MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Exported Successfully")
            Catch er As OleDbException
                MessageBox.Show(er.Message)
            End Try
            AccessConnExport.Close()
        End If
        ' Hides the bar on every path through the method, whether the export succeeded, was
        ' declined or failed.
        PrgsBar.Visible = False
    End Sub

    Private Sub btnInteract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInteract.Click
        FillInteraction()
    End Sub

    Private Sub btnAlternative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlternative.Click
        Alternative()
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        HoldSale()
    End Sub

    Private Sub btnClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientsList.Click
        ' Character 85 of pCurrentConfig is a 0/1 switch. A value of 1 uses the touch list on the
        ' Clients table. Otherwise it opens SuppliersList in "ClientsActive" mode with the current
        ' client number. CDbl throws if that character is not numeric.
        If CDbl(pCurrentConfig.Substring(85, 1)) = 1 Then
            With TouchList
                .strColumnName = "ClientName"
                .strColumnNo = "ClientNo"
                .strTableName = "Clients"
                .strWhereCond = ""
                .ShowDialog(Me)
                .Dispose()
            End With
        Else
            pFormName = "ClientsActive"
            pProdNumber = txtClientNo.Text
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()
        End If

        ' The dialog leaves the chosen code in pStrCode, and an empty string means nothing was
        ' picked. On a pick, the client's old balance label is cleared, the client's organisation
        ' data is reloaded and the proforma combo is refilled. CInt requires the code to be
        ' numeric.
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            lblTotalRest.Text = Nothing  'Clear Client Rest
            GetClientOrgInfo()
            FillCboProforma(CInt(txtClientNo.Text))
        End If
        grdDetails.Focus()
        ' Puts the cursor on the first row's Description cell, which needs the grid to contain at
        ' least one row (the new row counts).
        grdDetails.Rows(0).Cells("Description").Selected = True
    End Sub

    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        ' pFormName tells SaleList whether to list sales or credit notes, and pProdNumber passes
        ' the current invoice as "No/Year", e.g. "125/2023". After the dialog closes, FindSale
        ' moves to whatever pInvNo/pInvYear it left.
        If Not blnIsCreditNote Then
            pFormName = "Sale"
        Else
            pFormName = "CreditNote"
        End If

        pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindSale(txtDate.Value.Date, CInt(AlvetraClass.pInvNo), CInt(AlvetraClass.pInvYear))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Three cases follow: cancelling a new sale, cancelling an edit, or, with neither in
        ' progress, closing the form.
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            ' While the held-sales view is shown with only the empty new row, Cancel simply calls
            ' HoldSale again without asking.
            If btnHold.Text = "&Back To Sale" And grdDetails.Rows.Count = 1 Then
                HoldSale()
            Else
                If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim Cmd As New SqlCommand
                    Cmd.Connection = objConn
                    ' In the held-sales view with lines present, this station's temporary lines
                    ' under both the "Sale" and "SaleTemp" suffixes are deleted before HoldSale is
                    ' called and the Hold button is re-enabled.
                    If btnHold.Text = "&Back To Sale" And grdDetails.Rows.Count > 1 Then
                        Cmd.CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationSale OR StationId = @StationSaleTemp; "
                        Cmd.Parameters.AddWithValue("@StationSale", PcName & "Sale")
                        Cmd.Parameters.AddWithValue("@StationSaleTemp", PcName & "SaleTemp")
                        objConn.Open()
                        Try
                            Cmd.ExecuteNonQuery()
                        Catch Exp As SqlException
                            MessageBox.Show(Exp.Message)
                        End Try
                        objConn.Close()
                        HoldSale()
                        btnHold.Enabled = True
                    Else
                        ' Discarding a new sale deletes this station's temporary lines, restores
                        ' the normal captions and reloads the invoice list. A SqlException is only
                        ' shown, and the reset continues.
                        Cmd.CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationSale OR StationId = @StationSaleTemp; "
                        Cmd.Parameters.AddWithValue("@StationSale", PcName & "Sale")
                        Cmd.Parameters.AddWithValue("@StationSaleTemp", PcName & "SaleTemp")
                        objConn.Open()
                        Try
                            Cmd.ExecuteNonQuery()
                        Catch Exp As SqlException
                            MessageBox.Show(Exp.Message)
                        End Try
                        objConn.Close()
                        btnClose.Text = "&Close"
                        btnNew.Text = "&New"
                        btnNew.Image = My.Resources.NewFile
                        btnModify.Text = "&Modify"
                        btnNew.Enabled = True
                        btnModify.Enabled = True
                        btnHold.Enabled = False
                        DisableButtons()
                        FillSaleTitles(blnIsCreditNote)
                        ' With no invoices left to show, the status-bar entry is removed and the
                        ' form closes. Otherwise the view moves to the last invoice: with Count =
                        ' 5, Position becomes 4.
                        If DV.Count = 0 Then
                            MainMenu.StatusStrip1.Items.Remove(MainMenu.MSale)
                            Me.Close()
                        End If

                        objCurrencyManager.Position = objCurrencyManager.Count - 1
                        ShowPosition()
                    End If
                End If
            End If
        Else
            If btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
                If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim Cmd As New SqlCommand
                    Cmd.Connection = objConn
                    ' Cancelling an edit uses the same cleanup of temporary lines. ShowPosition
                    ' then redisplays the current record, so the edited values on screen are
                    ' replaced by the stored ones.
                    Cmd.CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationSale OR StationId = @StationSaleTemp; "
                    Cmd.Parameters.AddWithValue("@StationSale", PcName & "Sale")
                    Cmd.Parameters.AddWithValue("@StationSaleTemp", PcName & "SaleTemp")
                    objConn.Open()
                    Try
                        Cmd.ExecuteNonQuery()
                    Catch Exp As SqlException
                        MessageBox.Show(Exp.Message)
                    End Try
                    objConn.Close()
                    ValidateControls(True)
                    btnClose.Text = "&Close"
                    btnNew.Text = "&New"
                    btnModify.Text = "&Modify"
                    btnModify.Image = My.Resources.Modif
                    btnNew.Enabled = True
                    btnModify.Enabled = True
                    DisableButtons()
                    ShowPosition()
                End If
            Else
                ' Plain close. After closing, if character 52 of pCurrentConfig is 1 and the
                ' reservations entry is still on the status bar, the Reservations form is brought
                ' back maximized.
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MSale)
                Me.Close()
                If CDbl(pCurrentConfig.Substring(52, 1)) = 1 Then
                    If MainMenu.StatusStrip1.Items.Contains(MainMenu.MReservations) Then
                        Reservations.Show()
                        Reservations.WindowState = FormWindowState.Maximized
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtBillDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged
        ' Only while a new invoice is being entered: changing the date renumbers it within the new
        ' year. The extra condition makes sales (IsReturn null or 0) and credit notes (IsReturn =
        ' 1) number separately.
        If btnNew.Text = "&Save" Then
            txtInvNo.Text = FillInvAutoNbr("BillTitle", "BillNo", "BillYear", txtDate.Value.Year, objConn, CStr(IIf(Not blnIsCreditNote, " AND COALESCE(IsReturn,0) = 0 ", " AND IsReturn = 1 ")))
            txtInvYear.Text = txtDate.Value.Year
        End If
    End Sub

    Private Sub txtBillDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        If e.KeyCode = Keys.Left Then
            btnClientsList.Focus()
        End If
    End Sub

    Private Sub txtBillDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        ' Setting Handled stops the Enter key from reaching the date picker. Focus then moves on
        ' to the currency box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            cboCurrency.Focus()
        End If
    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        ' Only in new or edit mode. The three currency labels take the chosen name, the rate is
        ' set to the currency's last rate, line prices are recalculated, and then totals are
        ' recalculated.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            lblLL1.Text = cboCurrency.Text
            lblLL2.Text = cboCurrency.Text
            lblLL3.Text = cboCurrency.Text
            txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue))
            UpdateCostSale(blnIsCreditNote)
            CalculateTotals(False)
        End If
    End Sub

    Private Sub cboBillCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdDetails.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub

    Private Sub cboBillCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Every typed character is swallowed, so the currency can only be changed from the list or
        ' with the arrow keys. Enter additionally jumps to the grid.
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then
            grdDetails.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Warns when the item on the given row is not listed in OrgStock for the client's
    ''' organisation. It only warns: the row is neither changed nor removed.
    ''' </summary>
    Private Sub CheckOrgStockCovered(ByVal intRowIndex As Integer)
        ' In VB, And binds tighter than Or, so this reads: new mode, or (edit mode and the grid
        ' has rows).
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" And Not grdDetails.RowCount = 0 Then
            ' The check is skipped when character 43 of pCurrentConfig is 0 or the organisation
            ' number is 0. CDbl throws if txtOrgNo is empty or not numeric.
            If CDbl(pCurrentConfig.Substring(43, 1)) = 0 Then Exit Sub
            If CDbl(txtOrgNo.Text) = 0 Then Exit Sub
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "Select COUNT(ProdNumber) AS IntCount FROM OrgStock WHERE ProdNumber = @ProdNo AND OrgNo = @OrgNo "
                .Parameters.AddWithValue("@ProdNo", grdDetails.Rows(intRowIndex).Cells("Code").Value)
                .Parameters.AddWithValue("@OrgNo", txtOrgNo.Text)
                objConn.Open()
                ' COUNT always returns one row, so ExecuteScalar gives 0 when the product is not
                ' in the organisation's list.
                Dim intIntCount As Integer = .ExecuteScalar
                objConn.Close()
                If intIntCount = 0 Then
                    ' UpdateDataGridView is False only while the warning is shown and is set back
                    ' to True once it is closed. The message takes the organisation name from the
                    ' first row of DTClientInfo, so that table must hold a row.
                    UpdateDataGridView = False
                    MessageBox.Show(grdDetails.Rows(intRowIndex).Cells("Description").Value & " does not covered by " & DTClientInfo.Rows(0)("OrgName") & " ", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    UpdateDataGridView = True
                End If
            End With
        End If
    End Sub

End Class
