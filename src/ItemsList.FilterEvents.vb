' Runs the filter panel, the list grid and its printing and editing for the items list form. Each
' filter check box enables its picker or range controls and clears their values when unchecked.
' Each picker button opens a modal lookup form. The button sets module-level values before the
' dialog opens (pFormName, pProdNumber) and reads the choice back after it closes (pStrCode,
' pStrName, or pProdNumber and pProdName for items). btnPrint's caption acts as a three-state mode
' switch between printing, editing and saving the grid. Grid rows can be reordered by hand, and
' that order is written back to the Stock table.
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports MultiLibrary.AlvetraClass
Partial Public Class ItemsList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unchecking clears both the code and the name boxes, so no stale selection is left behind.
    ''' Checking only enables the button unless OpenList is true, in which case the lookup opens at
    ''' once. The bin, warehouse, organization and item boxes below follow the same pattern.
    ''' </summary>
    Private Sub ckBxZone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxZone.CheckedChanged
        If ckBxZone.Checked = False Then
            btnZone.Enabled = False
            txtZoneNo.Text = ""
            txtZone.Text = ""
        Else
            btnZone.Enabled = True
            If OpenList Then btnZone.PerformClick()
        End If
    End Sub

    Private Sub ckBxBin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxBin.CheckedChanged
        If ckBxBin.Checked = False Then
            btnBin.Enabled = False
            txtBinNo.Text = ""
            txtBin.Text = ""
        Else
            btnBin.Enabled = True
            If OpenList Then btnBin.PerformClick()
        End If
    End Sub

    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged
        If ckBxWarehouse.Checked = False Then
            btnWarehouse.Enabled = False
            txtWarehouseNo.Text = ""
            txtWarehouse.Text = ""
        Else
            btnWarehouse.Enabled = True
            If OpenList Then btnWarehouse.PerformClick()
        End If
    End Sub

    Private Sub ckBxOrg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxOrg.CheckedChanged
        If ckBxOrg.Checked = False Then
            btnOrg.Enabled = False
            txtOrgNo.Text = ""
            txtOrgName.Text = ""
        Else
            btnOrg.Enabled = True
            If OpenList Then btnOrg.PerformClick()
        End If
    End Sub

    Private Sub ckBxItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxItem.CheckedChanged
        If ckBxItem.Checked = False Then
            btnItem.Enabled = False
            txtItemNo.Text = ""
            txtItemName.Text = ""
        Else
            btnItem.Enabled = True
            If OpenList Then btnItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Both bounds reset to "0" on every toggle, whichever way it goes, so re-enabling the range
    ''' never brings back an earlier value.
    ''' </summary>
    Private Sub ckBxQty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxQty.CheckedChanged
        If ckBxQty.Checked = False Then
            txtQty1.Enabled = False
            txtQty2.Enabled = False
            cboQty1.Enabled = False
            cboQty2.Enabled = False
        Else
            txtQty1.Enabled = True
            txtQty2.Enabled = True
            cboQty1.Enabled = True
            cboQty2.Enabled = True
        End If
        txtQty1.Text = "0"
        txtQty2.Text = "0"
    End Sub

    ''' <summary>
    ''' Same rule as the quantity range: toggling always resets both price bounds to "0".
    ''' </summary>
    Private Sub ckBxPrice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxPrice.CheckedChanged
        If ckBxPrice.Checked = False Then
            txtPrice1.Enabled = False
            txtPrice2.Enabled = False
            cboPrice1.Enabled = False
            cboPrice2.Enabled = False
        Else
            txtPrice1.Enabled = True
            txtPrice2.Enabled = True
            cboPrice1.Enabled = True
            cboPrice2.Enabled = True
        End If
        txtPrice1.Text = "0"
        txtPrice2.Text = "0"
    End Sub

    Private Sub ckBxVAT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxVAT.CheckedChanged
        If ckBxVAT.Checked = False Then
            cboVat.Enabled = False
        Else
            cboVat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking expiry also unchecks the from/to option. That raises ckBxExpFrmTo_CheckedChanged,
    ''' which disables both date pickers.
    ''' </summary>
    Private Sub ckBxExpiry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxExpiry.CheckedChanged
        If ckBxExpiry.Checked = False Then
            ckBxExpFrmTo.Checked = False
            ckBxExpFrmTo.Enabled = False
        Else
            ckBxExpFrmTo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The lookup round trip starts here. pFormName picks which list SuppliersList shows, and
    ''' pProdNumber hands it the current code. After the modal dialog returns and is disposed, a
    ''' non-empty pStrCode is copied with pStrName into the code and name boxes. An empty one leaves
    ''' both boxes as they were. The other lookup buttons differ only in the list name and the boxes
    ''' they fill.
    ''' </summary>
    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyp.Click
        pFormName = "Type"
        pProdNumber = txtTypNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtTypNo.Text = pStrCode
            txtTyp.Text = pStrName
        End If
    End Sub

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers"
        pProdNumber = txtSupNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If
    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount.Click
        pFormName = "Countries"
        pProdNumber = txtCountNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCountNo.Text = pStrCode
            txtCount.Text = pStrName
        End If
    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrand.Click
        pFormName = "Brands"
        pProdNumber = txtBrandNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtBrandNo.Text = pStrCode
            txtBrand.Text = pStrName
        End If
    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click
        pFormName = "Form"
        pProdNumber = txtFormNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtFormNo.Text = pStrCode
            txtForm.Text = pStrName
        End If
    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWtVol.Click
        pFormName = "WeightVol"
        pProdNumber = txtWtVolNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWtVolNo.Text = pStrCode
            txtWtVol.Text = pStrName
        End If
    End Sub

    Private Sub btnGeneric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneric.Click
        ' The single character at index 65 of pCurrentConfig decides which of two lists this
        ' button opens. The string-to-number comparison relies on VB's implicit conversion, so the
        ' character must be numeric or the comparison throws.
        If pCurrentConfig.Substring(65, 1) = 1 Then pFormName = "Generic" Else pFormName = "Sizes"
        pProdNumber = txtGenericNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtGenericNo.Text = pStrCode
            txtGeneric.Text = pStrName
        End If
    End Sub

    Private Sub btnFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamily.Click
        ' Uses the same configuration character as btnGeneric, so the two buttons always switch
        ' lists together.
        If pCurrentConfig.Substring(65, 1) = 1 Then pFormName = "Family" Else pFormName = "Colors"
        pProdNumber = txtFamilyNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtFamilyNo.Text = pStrCode
            txtFamily.Text = pStrName
        End If
    End Sub

    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        pFormName = "Zones"
        pProdNumber = txtZoneNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtZoneNo.Text = pStrCode
            txtZone.Text = pStrName
        End If
    End Sub

    Private Sub btnBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBin.Click
        pFormName = "Bins"
        pProdNumber = txtBinNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtBinNo.Text = pStrCode
            txtBin.Text = pStrName
        End If
    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        pFormName = "Warehouse"
        pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWarehouseNo.Text = pStrCode
            txtWarehouse.Text = pStrName
        End If
    End Sub

    Private Sub btnOrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrg.Click
        pFormName = "Organizations"
        pProdNumber = txtOrgNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtOrgNo.Text = pStrCode
            txtOrgName.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other pickers, this one uses StockList, and pProdNumber carries the current code
    ''' in and the chosen code out. A blank value afterwards leaves the boxes unchanged.
    ''' </summary>
    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        pProdNumber = txtItemNo.Text
        ' The warehouse comes from the first row of pDTConfig, which must hold at least one row.
        pWareNo = pDTConfig.Rows(0).Item("WareNo")
        With StockList
            .ShowDialog(Me)
            .Dispose()
        End With
        If pProdNumber <> "" Then
            txtItemNo.Text = pProdNumber
            txtItemName.Text = pProdName
        End If
    End Sub

    ''' <summary>
    ''' An emptied box becomes 0, and the upper bound is then overwritten with the lower one. Typing
    ''' 5 here therefore gives the range 5 to 5 until txtQty2 is edited separately.
    ''' </summary>
    Private Sub txtQty1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty1.Leave
        If txtQty1.TextLength = 0 Then txtQty1.Text = 0
        txtQty2.Text = txtQty1.Text
    End Sub

    Private Sub txtQty2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty2.Leave
        ' Only defaults to 0 and is never copied back to txtQty1, so the upper bound can be set
        ' below the lower one.
        If txtQty2.TextLength = 0 Then txtQty2.Text = 0

    End Sub

    Private Sub txtPrice1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice1.Leave
        ' Same rule as txtQty1: an empty box becomes 0 and the upper price bound follows the lower
        ' one.
        If txtPrice1.TextLength = 0 Then txtPrice1.Text = 0
        txtPrice2.Text = txtPrice1.Text

    End Sub

    Private Sub txtPrice2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice2.Leave
        If txtPrice2.TextLength = 0 Then txtPrice2.Text = 0

    End Sub

    Private Sub cboQty1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQty1.SelectedValueChanged
        ' Keeps the second comparison operator matching the first whenever the first changes. The
        ' second can still be changed on its own afterwards.
        cboQty2.SelectedItem = cboQty1.SelectedItem
    End Sub

    Private Sub cboPrice1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrice1.SelectedValueChanged
        cboPrice2.SelectedItem = cboPrice1.SelectedItem
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        ' The FormFinishLoad guard keeps this from running while the form is still loading, when
        ' the combo's value can change before the data is ready.
        If FormFinishLoad = True Then
            ' The rate is shown with two to six decimals and grouped thousands, so 1507.5 displays
            ' as "1,507.50" and 0.1234567 as "0.123457". CalculateItemQty then runs with the new
            ' rate.
            txtRate.Text = CDec(SelectLastRate(cboCurr.SelectedValue)).ToString("#,##0.00####")
            CalculateItemQty()
        End If
    End Sub

    Private Sub grdListStock_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListStock.CellDoubleClick
        If grdListStock.RowCount <> 0 Then
            ' The item opens only while Stock's New and Modify buttons still show their default
            ' captions. When they show anything else, the double-click does nothing.
            If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                Stock.MdiParent = MainMenu
                Stock.Show()
                Stock.Select()
                ' The product code is set after Show, so FindStockItem runs against the form once
                ' it is visible.
                pProdNumber = grdListStock.CurrentRow.Cells("Code").Value
                Stock.FindStockItem(pProdNumber)
            End If
        End If
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' The caption "&Print" means the list is in view mode. "&Modify" enters edit mode and
        ' "&Save" commits, and the Modify and Save branches change the caption to move between
        ' these states.
        If btnPrint.Text = "&Print" Then
            ' A report file in the Rep folder takes precedence over the built-in reports. pBelbeNor
            ' chooses between the built-in variants.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrItemsList.rpt") Then
                pReport = New ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrItemsList.rpt")
            Else
                If pBelbeNor = True Then
                    pReport = New CrItemsListBelbeNor
                Else
                    pReport = New CrItemsList
                End If
            End If
            Dim txt As TextObject
            ' The report must contain text objects with exactly these three names. Each is filled
            ' with the form's already formatted totals, and the item count and quantity share one
            ' object, separated by spaces.
            txt = pReport.ReportDefinition.ReportObjects("txtTotalCost")
            txt.Text = txtTotCost.Text

            txt = pReport.ReportDefinition.ReportObjects("txtTotalSale")
            txt.Text = txtTotSale.Text

            txt = pReport.ReportDefinition.ReportObjects("txtTotItemsQty")
            txt.Text = txtTotItems.Text & "          " & txtTotQty.Text

            ' Rows are taken from the DataView, so the printed list follows the view's current
            ' filter and sort order. DV.Sort is also passed to FillReportData.
            Dim dt As DataTable = DV.ToTable()

            FillReportData(pReport, dt, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, DV.Sort)
        ElseIf btnPrint.Text = "&Modify" Then
            ' Edit mode disables the search panel and the details button, so the grid can't be
            ' reloaded while edits are pending. Admins get direct grid editing plus the add and
            ' delete buttons. Other users get whatever AllowEditGrd allows.
            PanelAdSearch.Enabled = False
            btnViewDetails.Enabled = False
            btnPrint.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnPrint.Image = My.Resources.Save
            If pUserAdmin Then
                btnAddItem.Visible = True
                btnDelItem.Visible = True
                grdListStock.ReadOnly = False
            Else
                AllowEditGrd()
            End If
        ElseIf btnPrint.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Save Changes?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    ' On failure the method exits before any caption is restored, so the form
                    ' stays in Save mode and the user can try again or cancel.
                    DAChangeQtysPrices.Update(DSChangeQtysPrices, "ChangeQtysPrices")
                Catch ex As Exception
                    MsgBox("Error! no changes has being made" & vbCrLf & ex.Message)
                    Exit Sub
                End Try
                ' After a successful update the controls return to read-only mode. Clicking
                ' btnViewDetails then reloads the list from the database.
                btnPrint.Text = "&Modify"
                btnClose.Text = "&Close"
                btnPrint.Image = My.Resources.Modif
                grdListStock.ReadOnly = True
                btnAddItem.Visible = False
                btnDelItem.Visible = False
                PanelAdSearch.Enabled = True
                btnViewDetails.Enabled = True
                btnViewDetails.PerformClick()
            End If
        End If
    End Sub

    Private Sub grdListStock_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListStock.CellValueChanged
        ' Reacts only in edit mode. The column is read from CurrentCell rather than from e, so
        ' only the cell being edited is checked.
        If btnPrint.Text = "&Save" Then
            With grdListStock
                Dim Da As Date
                Dim ColName As String = .Columns(.CurrentCell.ColumnIndex).Name
                Select Case ColName
                    Case "Expiry"
                        If .CurrentCell.Value IsNot DBNull.Value Then
                            Try
                                Da = CDate(.CurrentCell.Value)
                                ' Expiry is kept as the first day of its month, stored as a
                                ' date value. Assigning the value raises this event
                                ' again, but Day is then 1, so it stops there.
                                If Da.Day <> 1 Then
                                    .CurrentCell.Value = New Date(Da.Year, Da.Month, 1)
                                End If
                            Catch ex As Exception
                                ' A value CDate can't parse is replaced by DBNull, which leaves
                                ' the expiry cell empty rather than holding text.
                                .CurrentCell.Value = DBNull.Value
                            End Try
                        End If

                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid does not show its default error dialog when a cell
    ''' value fails to convert.
    ''' </summary>
    Private Sub grdListStock_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdListStock.DataError

    End Sub


    ''' <summary>
    ''' Typing while the grid has focus is sent to the search box. Focus moves there and the typed
    ''' character is appended.
    ''' </summary>
    Private Sub grdListStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdListStock.KeyPress
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = ChrW(Keys.Back) Then
            ' Backspace can't be appended as text, so it is replayed with SendKeys into the
            ' now-focused box, where it deletes the last character.
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        ' Setting Text moves the caret to the start, so it is put back at the end for the next
        ' keystroke.
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    Private Sub ckBxNSSF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxNSSF.CheckedChanged
        If ckBxNSSF.Checked Then cboNSSF.Enabled = True Else cboNSSF.Enabled = False
    End Sub

    Private Sub ckBxExpFrmTo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxExpFrmTo.CheckedChanged
        If ckBxExpFrmTo.Checked Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        End If
    End Sub

    Private Sub btnStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStock.Click
        ' Stock is closed first so that its where and join conditions are set before it is shown
        ' again.
        Stock.Close()
        With Stock
            .strStockWhereCondition = MainStockWhere
            .strStockJoinCondition = MainStockJoin
            .MdiParent = MainMenu
            .Show()
            .Select()

            ' A non-empty condition means Stock is showing a subset. The red record position and
            ' the attention label mark that.
            If MainStockWhere <> "" Then
                .txtRecordPosition.ForeColor = Color.Red
                .lblAttention.Visible = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Moves the current row by copying its values into a new row, removing the original and
    ''' inserting the copy at the target index. This assumes the grid lists rows in the same order
    ''' as dt.Rows. For example, "Up" on index 3 removes the row and inserts the copy at 2, and the
    ''' current cell follows to row 2. An empty table, "Up" on the first row or "Down" on the last
    ''' exit with nothing changed and btnSaveOrder left as it was.
    ''' </summary>
    Private Sub MoveRowInDataGrid(ByVal dt As DataTable, ByVal grd As DataGridView, ByVal DefaultColumnName As String, ByVal strMode As String)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim SelectedRow As Integer = grd.CurrentRow.Index
        Dim RowToMove As DataRow = dt.Rows(grd.CurrentRow.Index)
        Dim NewRow As DataRow = dt.NewRow
        NewRow.ItemArray = RowToMove.ItemArray
        If strMode = "First" Then
            dt.Rows.Remove(RowToMove)
            dt.Rows.InsertAt(NewRow, 0)
            grd.CurrentCell = grd.Rows(0).Cells(DefaultColumnName)
        ElseIf strMode = "Up" Then
            If SelectedRow = 0 Then Exit Sub
            dt.Rows.Remove(RowToMove)
            dt.Rows.InsertAt(NewRow, SelectedRow - 1)
            grd.CurrentCell = grd.Rows(SelectedRow - 1).Cells(DefaultColumnName)
        ElseIf strMode = "Down" Then
            If SelectedRow = dt.Rows.Count - 1 Then Exit Sub
            dt.Rows.Remove(RowToMove)
            dt.Rows.InsertAt(NewRow, SelectedRow + 1)
            grd.CurrentCell = grd.Rows(SelectedRow + 1).Cells(DefaultColumnName)
        ElseIf strMode = "Last" Then
            ' After Remove the count is one less, so inserting at Count appends the row. In a
            ' 10-row table the row lands at index 9, which is where the current cell is then
            ' placed.
            dt.Rows.Remove(RowToMove)
            dt.Rows.InsertAt(NewRow, dt.Rows.Count)
            grd.CurrentCell = grd.Rows(dt.Rows.Count - 1).Cells(DefaultColumnName)
        End If

        ' Any move shows the save button, telling the user the new order is not yet stored.
        btnSaveOrder.Visible = True
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        ' Each of the four move buttons passes "Description" as the column that gets the current
        ' cell after the move.
        MoveRowInDataGrid(DT, grdListStock, "Description", "First")
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveRowInDataGrid(DT, grdListStock, "Description", "Up")
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveRowInDataGrid(DT, grdListStock, "Description", "Down")
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        MoveRowInDataGrid(DT, grdListStock, "Description", "Last")
    End Sub

    Private Sub btnSaveOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOrder.Click
        ' Builds one SQL batch. A table variable pairs each grid row's Code with a rank derived
        ' from its position and ProdType, and that rank is then written to Stock.ProdBarcode.
        Dim StrSql As String = "DECLARE @tempTable TABLE (Id int NULL, Code int NULL) "
        For i As Integer = 0 To grdListStock.RowCount - 1
            Dim Id As Integer = grdListStock.Rows(i).Cells("Code").Value
            Dim ItemType As Integer = grdListStock.Rows(i).Cells("ProdType").Value
            ' The rank works out to (i + 1) + ProdType * 100000. A type-1 item in the first row
            ' gets 100001, and a type-2 item in the third row gets 200003, so each type keeps its
            ' own block of numbers while following the grid order.
            StrSql &= "INSERT INTO @tempTable VALUES(" & Id & "," & (i + 1) + 100000 + (ItemType * 100000 - 100000) & "); "
        Next
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = objConn
            ' The join plus "b.Id IS NOT NULL" limits the update to products listed in the grid.
            ' Stock rows not shown keep their current ProdBarcode.
            .CommandText = StrSql & "UPDATE Stock SET ProdBarcode = b.Code FROM Stock a LEFT OUTER JOIN @tempTable b ON a.ProdNumber = b.Id WHERE b.Id IS NOT NULL"
            objConn.Open()
            Try
                .ExecuteNonQuery()
                ' The save button is hidden only after the batch succeeds. On an SQL error it
                ' stays visible so the order can be saved again.
                btnSaveOrder.Visible = False
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Exports the grid as currently shown, including any reordering or filtering, through
        ' ExportDatagridToExcel.
        ExportDatagridToExcel(grdListStock)
    End Sub
End Class
