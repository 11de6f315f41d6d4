' Event handlers and helpers for the Stock form. A double-click on a movement grid opens the
' matching document form inside MainMenu and asks it to find the record named by the current row.
' A row pre-paint on a movement grid calls its Fill...D routine. The family, generic and insurance
' lists get rows from the shared SuppliersList dialog, which reads pFormName and returns its
' choice in pStrCode and pStrName. Many handlers check the btnNew and btnModify captions: "&Save"
' means the item is being edited, and "&New" with "&Modify" means it is only being viewed. The
' insurance and offer grids are saved by deleting the product's rows and then inserting one row
' per grid line.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.OleDb
Imports MultiLibrary.AlvetraClass


Partial Class Stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RowPrePaint is raised for each row every time the grid repaints. FillGrdSalesD therefore
    ''' runs once per painted row and repeats on every repaint, not once per load. The other
    ''' pre-paint handlers below work the same way.
    ''' </summary>
    Private Sub grdMouvSales_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovSales.RowPrePaint
        FillGrdSalesD()

    End Sub
    ''' <summary>
    ''' A double-click opens the document behind the selected row through the matching View routine.
    ''' grdMovWare has only a pre-paint handler, so a double-click on it opens nothing.
    ''' </summary>
    Private Sub grdMouvPurchase_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovPurchase.DoubleClick
        ViewPurchase()

    End Sub
    Private Sub grdMouvPurchase_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovPurchase.RowPrePaint
        FillGrdPurchaseD()

    End Sub

    Private Sub grdMouvReturn_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovReturn.DoubleClick
        ViewReturn()

    End Sub
    Private Sub grdMouvReturn_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovReturn.RowPrePaint
        FillGrdReturnD()

    End Sub
    Private Sub grdMouvDes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovDes.DoubleClick
        ViewDestruction()

    End Sub

    Private Sub grdMouvDes_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovDes.RowPrePaint
        FillGrdDestructionD()

    End Sub
    Private Sub grdMouvTransfer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovTransfer.DoubleClick
        ViewTransfer()

    End Sub
    Private Sub grdMouvTransfer_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovTransfer.RowPrePaint
        FillGrdTransferD()

    End Sub

    Private Sub grdMouvCons_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovCons.DoubleClick
        ViewConsignment()

    End Sub
    Private Sub grdMouvCons_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovCons.RowPrePaint
        FillGrdConsignmentD()

    End Sub

    Private Sub grdMouvWare_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovWare.RowPrePaint
        FillGrdWareD()

    End Sub
    Private Sub grdMovProd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovProd.DoubleClick
        ViewProduction()

    End Sub

    Private Sub grdMouvProd_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovProd.RowPrePaint
        FillGrdProductionsD()

    End Sub

    Private Sub grdMovInv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMovInv.DoubleClick
        ViewInventory()

    End Sub
    Private Sub grdMovInv_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdMovInv.RowPrePaint
        FillGrdInventoryD()

    End Sub
    Private Sub ViewSale()
        ' An empty grid has no CurrentRow, and reading its cells below would fail.
        If grdMovSales.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Closing a form shown without ShowDialog disposes it. The next reference to Sale then
        ' builds a fresh default instance, so a form left in credit-note state is not reused to
        ' show a sale.
        If Sale.blnIsCreditNote Then
            Sale.Close()
        End If

        With Sale
            ' MdiParent must be set before Show so the form opens inside MainMenu. The lookup runs
            ' after Show so it works on a loaded form, and Select brings the form to the front.
            .MdiParent = MainMenu
            .Show()
            ' Sales pass cell 4 first and then cells 0 and 1. The other View routines pass only
            ' cells 0 and 1. If the grid's column order changes, different values are sent as
            ' keys.
            .FindSale(grdMovSales.CurrentRow.Cells(4).Value, grdMovSales.CurrentRow.Cells(0).Value, grdMovSales.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub
    Private Sub ViewPurchase()
        If grdMovPurchase.Rows.Count = 0 Then
            Exit Sub
        End If
        With Purchase
            .MdiParent = MainMenu
            .Show()
            .FindPurchase(grdMovPurchase.CurrentRow.Cells(0).Value, grdMovPurchase.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub


    Private Sub ViewReturn()
        If grdMovReturn.Rows.Count = 0 Then
            Exit Sub
        End If
        With Returns
            .MdiParent = MainMenu
            .Show()
            .FindReturn(grdMovReturn.CurrentRow.Cells(0).Value, grdMovReturn.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub


    Private Sub ViewDestruction()
        If grdMovDes.Rows.Count = 0 Then
            Exit Sub
        End If
        With Destruction
            .MdiParent = MainMenu
            .Show()
            .FindDestruction(grdMovDes.CurrentRow.Cells(0).Value, grdMovDes.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub


    Private Sub ViewTransfer()
        If grdMovTransfer.Rows.Count = 0 Then
            Exit Sub
        End If
        With WTransfer
            .MdiParent = MainMenu
            .Show()
            .FindTransfer(grdMovTransfer.CurrentRow.Cells(0).Value, grdMovTransfer.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub
    Private Sub ViewConsignment()
        If grdMovCons.Rows.Count = 0 Then
            Exit Sub
        End If
        With Consignment
            .MdiParent = MainMenu
            .Show()
            .FindConsignment(grdMovCons.CurrentRow.Cells(0).Value, grdMovCons.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub

    Private Sub ViewInventory()
        If grdMovInv.Rows.Count = 0 Then
            Exit Sub
        End If
        With Inventory
            .MdiParent = MainMenu
            .Show()
            .FindInventory(grdMovInv.CurrentRow.Cells(0).Value, grdMovInv.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub

    Private Sub ViewProduction()
        If grdMovProd.Rows.Count = 0 Then
            Exit Sub
        End If
        With Productions
            .MdiParent = MainMenu
            .Show()
            .FindProduction(grdMovProd.CurrentRow.Cells(0).Value, grdMovProd.CurrentRow.Cells(1).Value)

            .Select()
        End With

    End Sub
    'Family --------------------------------------------------------------------------------
    Private Sub btnAddFam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFam.Click
        ' pFormName tells the shared SuppliersList dialog which list to offer. The choice comes
        ' back in pStrCode and pStrName. A form shown with ShowDialog is only hidden when it
        ' closes, so Dispose makes the next use build a fresh dialog.
        pFormName = "Family"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' A row is added only when pStrCode is not empty. No duplicate check is made, so picking
        ' the same family twice adds two rows.
        If pStrCode <> "" Then
            With Me.grdFamily
                ' A grid with a DataSource cannot take Rows.Add, so the binding is cleared first.
                ' Unbound columns are then built only when the grid has none. Column 0 holds the
                ' code and is hidden; column 1 shows the name.
                .DataSource = Nothing
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "PhfNo"
                    .Columns(1).Name = "PhfName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 250
                    .ClearSelection()
                End If
                .Rows.Add(pStrCode, pStrName)
            End With
        End If
    End Sub

    'Generic---------------------------------------------------------------------------------------------
    Private Sub btnAddGener_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddGener.Click
        pFormName = "Generic"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then

            With Me.grdGeneric
                .DataSource = Nothing
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "PhgNo"
                    .Columns(1).Name = "PhgName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 250
                    .ClearSelection()

                End If
                .Rows.Add(pStrCode, pStrName)

            End With

        End If
    End Sub

    Private Sub btnDelFam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelFam.Click
        ' Rows.Count is used as a Boolean, so any nonzero count counts as True. Any exception from
        ' removing the row is swallowed.
        If Me.grdFamily.Rows.Count Then
            Try
                RemoveRowInGrd(grdFamily.CurrentRow)
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub btnDelGener_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelGener.Click
        If Me.grdGeneric.Rows.Count Then
            Try
                RemoveRowInGrd(grdGeneric.CurrentRow)
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub txtProdName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProdName.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            ' Only while editing, and only when the character at index 104 of pCurrentConfig
            ' compares equal to 0, is the name re-cased when the field loses focus.
            If pCurrentConfig.Substring(104, 1) = 0 Then
                txtProdName.Text = ChangeTextToUpperLowerCase(txtProdName.Text)

            End If

        End If

    End Sub

    Private Sub grdAltenative_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAltenative.CellDoubleClick
        ' A double-click loads that product only while viewing. It does nothing during an edit, so
        ' the item being edited is not replaced with unsaved changes still in the fields.
        If (btnNew.Text = "&New" And btnModify.Text = "&Modify") Then
            If grdAltenative.RowCount <> 0 Then
                pProdNumber = grdAltenative.CurrentRow.Cells("ProdNumber").Value
                FindStockItem(pProdNumber)
            End If

        End If

    End Sub

    Private Sub grdInteract_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdInteract.CellDoubleClick
        If (btnNew.Text = "&New" And btnModify.Text = "&Modify") Then
            Dim cellCount As Integer = 0
            If grdInteract.RowCount <> 0 Then
                pProdNumber = grdInteract.CurrentRow.Cells("ProdNumber").Value
                FindStockItem(pProdNumber)
            End If

        End If


    End Sub

    ''' <summary>
    ''' ItemsList opens without a dialog inside MainMenu, so the Stock form stays usable beside it.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ItemsList.MdiParent = MainMenu
        ItemsList.Show()
        ItemsList.Select()

    End Sub
    'region---------------------------------------------------------------------------------------------
    Private Sub btnBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBarcode.Click
        ' Both this button and btnBasket open the same Barcode dialog. Only the pFormName value
        ' differs: "SBarcode" here, "Basket" there.
        pFormName = "SBarcode"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    Private Sub btnBasket_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBasket.Click
        pFormName = "Basket"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    Private Sub grdBarcode_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBarcode.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' Clicking the delete-button column removes the row, but only while editing. The blank
            ' line for a new barcode cannot be removed. The clicked column is e's: Mono raises
            ' CellClick before it selects the cell, so a grid with no current cell has no
            ' SelectedCells yet.
            If grdBarcode.Columns(e.ColumnIndex).Name = "grdBtnDelete" Then
                ' The check relies on CurrentRow, which is the row of the clicked cell once the
                ' grid has selected it.
                If Not grdBarcode.CurrentRow.IsNewRow AndAlso grdBarcode.CurrentRow.Cells("Barcode").Value.ToString <> "" Then
                    RemoveRowInGrd(grdBarcode.CurrentRow)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' This runs only while editing. The value checked is the current cell's, and its length
    ''' decides the branch. For example, "1234" has length 4 and is refused with a message, while
    ''' "12345" is accepted.
    ''' </summary>
    Private Sub grdBarcode_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBarcode.CellValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If Not grdBarcode.CurrentRow.IsNewRow Then
                ' A barcode shorter than 5 characters drops the whole row, and the next is typed on
                ' the last (blank) row.
                If grdBarcode.CurrentCell.Value.ToString.Length < 5 Then
                    MsgBox("Barcode Can Not Be Less Than 5 Digits")
                    If Not grdBarcode.CurrentRow.IsNewRow Then
                        ' Posted, to run once the commit is over: Mono's commit goes on with the
                        ' current cell after this handler, and fails when its row has gone.
                        Dim grdRow As DataGridViewRow = grdBarcode.CurrentRow
                        grdBarcode.BeginInvoke(New MethodInvoker(Sub()
                                                                     RemoveRowInGrd(grdRow)
                                                                     ' The last line stays a blank one for the next barcode.
                                                                     If grdBarcode.RowCount = 0 OrElse grdBarcode.Rows(grdBarcode.RowCount - 1).Cells("Barcode").Value.ToString <> "" Then DTBarc.Rows.Add()
                                                                     grdBarcode.CurrentCell = grdBarcode.Rows(grdBarcode.Rows.Count - 1).Cells("Barcode")
                                                                 End Sub))

                    End If

                ElseIf e.RowIndex = grdBarcode.RowCount - 1 Then
                    DTBarc.Rows.Add()
                    GoToNewLineAfterCommit(grdBarcode.Rows(e.RowIndex).Cells("Barcode"), "Barcode")
                End If
            End If
        End If
    End Sub

    Private Sub grdBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdBarcode.KeyDown
        ' The Delete key removes the row in any mode, but not the blank line for a new barcode. The
        ' Catch covers the case where there is no current row.
        If e.KeyCode = Keys.Delete Then
            Try
                If Not grdBarcode.CurrentRow.IsNewRow AndAlso grdBarcode.CurrentRow.Cells("Barcode").Value.ToString <> "" Then
                    RemoveRowInGrd(grdBarcode.CurrentRow)
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a family opens ItemsList filtered to it. The family's code and name are
    ''' copied into its filter fields, and btnViewDetails is clicked to run the search. The fields
    ''' are set after Show, so anything that runs while ItemsList loads comes before the filter
    ''' values are written. Cells 0 and 1 follow the layout built in btnAddFam_Click.
    ''' </summary>
    Private Sub grdFamily_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdFamily.CellDoubleClick
        With ItemsList
            .MdiParent = MainMenu
            .Show()
            .Select()
            .OpenList = False
            .ckBxFamily.Checked = True
            .txtFamilyNo.Text = Me.grdFamily.CurrentRow.Cells(0).Value
            .txtFamily.Text = Me.grdFamily.CurrentRow.Cells(1).Value
            .btnViewDetails.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Same as the family handler, using the generic filter fields and the PhgNo and PhgName
    ''' columns.
    ''' </summary>
    Private Sub grdGeneric_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGeneric.CellDoubleClick
        With ItemsList
            .MdiParent = MainMenu
            .Show()
            .Select()
            .OpenList = False
            .ckBxGeneric.Checked = True
            .txtGenericNo.Text = Me.grdGeneric.CurrentRow.Cells(0).Value
            .txtGeneric.Text = Me.grdGeneric.CurrentRow.Cells(1).Value
            .btnViewDetails.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Same as the family handler, using the organisation filter. Cells 0 and 1 are the "No" and
    ''' "Company" columns.
    ''' </summary>
    Private Sub grdInsurance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdInsurance.CellDoubleClick
        With ItemsList
            .MdiParent = MainMenu
            .Show()
            .Select()
            .OpenList = False
            .ckBxOrg.Checked = True
            .txtOrgNo.Text = Me.grdInsurance.CurrentRow.Cells(0).Value
            .txtOrgName.Text = Me.grdInsurance.CurrentRow.Cells(1).Value
            .btnViewDetails.PerformClick()
        End With
    End Sub

    Private Sub RbtnGenAltrn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnGenAltrn.CheckedChanged
        ' CheckedChanged fires both when the button becomes checked and when it becomes unchecked.
        ' It can also fire while the form is being set up, so the refill waits for
        ' StockFinishLoad.
        If StockFinishLoad Then
            FillGrdAltern()
        End If

    End Sub

    Private Sub btnContra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContra.Click
        Contra.ShowDialog(Me)
        Contra.Dispose()

    End Sub

    Private Sub ExportToExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'this is how you write to an excel file using vb.net

        'create new DataTable where number of columns is equal to the columns that you are going to export   
        Dim dt As New DataTable()
        Dim da As SqlClient.SqlDataAdapter
        ' AcceptChangesDuringFill = False leaves every loaded row in the Added state. That is what
        ' makes objDa.Update below send each row through InsertCommand. With AcceptChanges, Update
        ' would find nothing to insert.
        da = New SqlClient.SqlDataAdapter("Select ProdNumber, ProdName from Stock", objConn)
        da.AcceptChangesDuringFill = False
        da.Fill(dt)
        Dim strFilePath As String = "C:\Acc.xls"

        ' Argument {1} is a double-quote character. It wraps Extended Properties as "Excel
        ' 8.0;HDR=Yes", which needs the quotes because the value itself holds a semicolon.
        Dim objExcelConn As New System.Data.OleDb.OleDbConnection(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties={1}Excel 8.0;HDR=Yes{1}", strFilePath, """"c))
        Dim objCmd As New System.Data.OleDb.OleDbCommand(String.Empty, objExcelConn)
        Try
            ' Any existing file at the path is deleted, so the export always starts a new workbook
            ' before the sheet is created.
            If System.IO.File.Exists(strFilePath) Then
                File.Delete(strFilePath)
            End If
            'open connection to excel file
            objExcelConn.Open()
            'Create New Worksheet
            objCmd.CommandText = "CREATE TABLE [Stock] ([NO]  INT, [NAME] VARCHAR(255))"
            objCmd.ExecuteNonQuery()
            'define insert query
            objCmd.CommandText = "INSERT INTO [Stock] ([NO],[NAME]) VALUES (?,?)"
            With objCmd.Parameters
                .Add("@no", OleDb.OleDbType.Integer, 0, "ProdNumber")
                .Add("@name", OleDb.OleDbType.VarChar, 255, "ProdName")
            End With

            Dim objDa As New System.Data.OleDb.OleDbDataAdapter
            objDa.InsertCommand = objCmd
            objDa.Update(dt)

            'cleanup
        Finally
            objExcelConn.Close()
            objCmd.Dispose()
            MsgBox("Export Finish")

        End Try


    End Sub

    Private Sub FillGrdInsurance()
        DTIns.Clear()
        With DAIns
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT " & _
                "Organizations.OrgNo AS No, " & _
                "Organizations.OrgName AS Company, " & _
                "OrgStock.Qty AS 'Covered Qty' " & _
                "FROM  " & _
                " Organizations " & _
                "INNER JOIN OrgStock ON Organizations.OrgNo = OrgStock.OrgNo " & _
                "WHERE " & _
                " OrgStock.ProdNumber = @ProdNumber" & _
                " ORDER BY OrgStock.OrgNo "
                .Parameters.AddWithValue("@ProdNumber", Me.txtProdNumber.Text)
            End With
            Try
                ' A failed Fill is swallowed. Since DTIns was cleared first, the grid then shows
                ' no rows.
                .Fill(DTIns)
            Catch ex As Exception

            End Try
        End With
        With Me.grdInsurance
            ' Unbinding and then clearing rows and columns lets the new binding regenerate the No,
            ' Company and Covered Qty columns. Layout is applied only when rows came back. Covered
            ' Qty is kept in the grid but hidden.
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .DataSource = DTIns
            If DTIns.Rows.Count Then
                .Columns(0).Visible = False
                .Columns(1).Width = 100
                .Columns(2).Visible = False
                .ClearSelection()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies DTIns into an unbound grid so that btnAddIns can add rows with Rows.Add. Rows.Clear
    ''' runs only while columns are being created. If the grid already has columns, the DTIns rows
    ''' are appended to the ones already there.
    ''' </summary>
    Private Sub FillGrdInsurance2()
        If DTIns.Rows.Count = 0 Then Exit Sub

        With Me.grdInsurance

            .DataSource = Nothing

            If .ColumnCount = 0 Then
                .ColumnCount = 3
                .Columns(0).Name = "No"
                .Columns(1).Name = "Company"
                .Columns(2).Name = "Covered Qty"
                .Rows.Clear()
                .Columns(0).Visible = False
                .Columns(1).Width = 100
                .Columns(2).ReadOnly = False
                .Columns(2).Visible = False
            End If

            For i As Integer = 0 To DTIns.Rows.Count - 1
                .Rows.Add(DTIns.Rows(i).Item("No"), DTIns.Rows(i).Item("Company"), DTIns.Rows(i).Item("Covered Qty"))
            Next

            .ClearSelection()

        End With

    End Sub
    ''' <summary>
    ''' New organisations get a covered quantity of "1". The column names must match "No" and
    ''' "Covered Qty", because SaveGrdInsurance reads those cells by name.
    ''' </summary>
    Private Sub btnAddIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddIns.Click
        pFormName = "OrganizationsActive"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            With Me.grdInsurance
                .DataSource = Nothing
                If .ColumnCount = 0 Then
                    .ColumnCount = 3
                    .Columns(0).Name = "No"
                    .Columns(1).Name = "Company"
                    .Columns(2).Name = "Covered Qty"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 100

                    .ClearSelection()

                End If
                .Rows.Add(pStrCode, pStrName, "1")
            End With
        End If
    End Sub

    Private Sub btnDelIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelIns.Click
        ' Unlike the family and generic delete buttons, this call has no Try, so a failure in
        ' RemoveRowInGrd propagates.
        If Me.grdInsurance.Rows.Count Then
            RemoveRowInGrd(grdInsurance.CurrentRow)

        End If

    End Sub

    ''' <summary>
    ''' Replaces the product's OrgStock rows with the grid contents: one DELETE, then one INSERT per
    ''' grid row. Closing and reopening makes sure the connection is open whatever state it was in.
    ''' Each statement commits on its own. A failed insert shows its message and the loop moves on,
    ''' so only the rows that succeeded are stored.
    ''' </summary>
    Private Sub SaveGrdInsurance()
        Dim objCmd As New SqlCommand
        objCmd.Connection = objConn
        objConn.Close()
        objConn.Open()

        objCmd.CommandText = "DELETE FROM OrgStock WHERE ProdNumber = @ProdNumber"
        objCmd.Parameters.AddWithValue("@ProdNumber", Me.txtProdNumber.Text)
        Try
            objCmd.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        End Try

        For r As Integer = 0 To Me.grdInsurance.RowCount - 1
            objCmd.CommandText = "INSERT INTO OrgStock (ProdNumber, OrgNo, Qty) " & _
                "VALUES    (@ProdNumber, @OrgNo, @Qty)"
            With objCmd.Parameters
                ' The one command is reused, so its parameters are cleared before each row's
                ' values are added.
                .Clear()
                .AddWithValue("@ProdNumber", Me.txtProdNumber.Text)
                .AddWithValue("@OrgNo", Me.grdInsurance("No", r).Value)
                .AddWithValue("@Qty", Me.grdInsurance("Covered Qty", r).Value)
            End With
            Try
                objCmd.ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MessageBox.Show(ex.Message)
            End Try
        Next
        objConn.Close()

    End Sub

    ''' <summary>
    ''' Same replace-all approach as SaveGrdInsurance, for the Offers table.
    ''' </summary>
    Private Sub SaveGrdOffers()
        Dim objCmd As New SqlCommand
        objCmd.Connection = objConn
        objConn.Close()
        objConn.Open()

        objCmd.CommandText = "DELETE FROM Offers WHERE ProdNumber = @ProdNumber"
        objCmd.Parameters.AddWithValue("@ProdNumber", Me.txtProdNumber.Text)
        Try
            objCmd.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        End Try
        ' Turning off the user-add row keeps the grid's blank placeholder row out of RowCount.
        ' Otherwise the loop would read its empty cells.
        Me.grdOffers.AllowUserToAddRows = False
        For r As Integer = 0 To Me.grdOffers.RowCount - 1
            ' A row is saved only when both values are nonzero. For example, Qty 10 with Offer 1
            ' is inserted, while Qty 10 with Offer 0 is skipped.
            If Me.grdOffers.Rows(r).Cells("Qty").Value <> 0 And Me.grdOffers.Rows(r).Cells("Offer").Value <> 0 Then
                objCmd.CommandText = "INSERT INTO Offers (ProdNumber, Qty, Offer) " & _
                    "VALUES             (@ProdNumber, @Qty, @Offer); "

                With objCmd.Parameters
                    .Clear()
                    .AddWithValue("@ProdNumber", Me.txtProdNumber.Text)
                    ' By name: Mono puts the x column first when the page is first shown.
                    .AddWithValue("@Qty", Me.grdOffers.Rows(r).Cells("Qty").Value)
                    .AddWithValue("@Offer", Me.grdOffers.Rows(r).Cells("Offer").Value)

                End With

                Try
                    objCmd.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message & "Error 444")
                End Try


            End If

        Next
        objConn.Close()

    End Sub

    Private Sub btnAdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdSearch.Click
        AdSearch.ShowDialog(Me)
        AdSearch.Dispose()

    End Sub

    Private Sub btnTurnover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTurnover.Click
        Try
            ' The product number and name reach ListSaPu through pProdNumber and pProdName. Both
            ' are reset to "" once the dialog closes, so they do not stay set for later forms.
            pProdNumber = Me.txtProdNumber.Text
            pProdName = Me.txtProdName.Text
        Catch ex As Exception
            pProdNumber = ""
            pProdName = ""
        End Try

        ListSaPu.ShowDialog(Me)
        ListSaPu.Dispose()

        pProdNumber = ""
        pProdName = ""

    End Sub

End Class
