Imports System.Data.SqlClient

''' <summary>
''' The formulas of the products made here, the Stock items marked as final products (Production
''' = 1). TFormulas holds for each formula (the product's number) the raw materials and the
''' quantity of each that one unit of the product takes. Productions consumes them; Stock's delete
''' removes a deleted product's formula and closes this form, so it opens again on the new list.
''' Costs are the materials' average costs in the base currency.
''' </summary>
Public Class Formulas
    ''' <summary>
    ''' The grid's data source, with the columns Code, Description, Qty, Cost and Total. FillDetails
    ''' replaces it with a new table on each load, the grid and AddGrdDataRowNew add rows to it, and
    ''' the save in btnModify_Click writes its rows that are not deleted.
    ''' </summary>
    Dim DTDetails As New DataTable
    ''' <summary>
    ''' False while the code itself writes into the grid, so CellValueChanged does not search again.
    ''' </summary>
    Dim UpdateDataGridView As Boolean = True

    ''' <summary>
    ''' FillDetails reads the combo's selected value, so the combo has to be filled first.
    ''' </summary>
    Private Sub Formulas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCboFormula()
        FillDetails()
    End Sub

    Private Sub FillCboFormula()
        ' A product whose Production is NULL counts as not final. When the query fails, DT stays
        ' empty and Modify and Delete are disabled below.
        Dim DA As New SqlDataAdapter("SELECT ProdNumber, ProdName FROM Stock WHERE COALESCE(Production, 0) = 1 ORDER BY ProdName ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboFormula
            .DataSource = DT
            .DisplayMember = "ProdName"
            .ValueMember = "ProdNumber"
        End With
        btnModify.Enabled = DT.Rows.Count <> 0
        btnDelete.Enabled = DT.Rows.Count <> 0
    End Sub

    Private Sub FillDetails()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Cost converts the material's average cost with the LowRate of its AvgCostCurr,
                ' and COALESCE takes the rate as 1 when no rate row matches. For example, Quantity
                ' 2, AvgCost 5 and LowRate 1.5 give Cost 7.5 and Total 15. Through the left join,
                ' a line whose product is missing from Stock still shows, with empty Description,
                ' Cost and Total.
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, " & _
                               "       b.AvgCost * COALESCE(c.LowRate, 1) AS Cost, a.Quantity * b.AvgCost * COALESCE(c.LowRate, 1) AS Total " & _
                               "FROM TFormulas a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "                 LEFT OUTER JOIN ViewLastDateRate c ON b.AvgCostCurr = c.CurrNo " & _
                               "WHERE a.FormulaNo = @FormulaNo "
                ' When nothing numeric is selected, as with an empty list, 0 is passed so the
                ' query still runs and the grid still gets its five columns.
                .Parameters.AddWithValue("@FormulaNo", IIf(IsNumeric(cboFormula.SelectedValue), cboFormula.SelectedValue, 0))
            End With
            Try
                DTDetails = New DataTable
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' Binding writes cells, and the flag keeps CellValueChanged from handling those writes.
        UpdateDataGridView = False
        grdDetails.DataSource = DTDetails
        UpdateDataGridView = True
        With grdDetails
            .Columns("Code").ReadOnly = True
            .Columns("Cost").ReadOnly = True
            .Columns("Total").ReadOnly = True
            .Columns("Code").Width = 70
            .Columns("Qty").Width = 70
            For Each strName As String In New String() {"Cost", "Total"}
                .Columns(strName).Width = 100
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' Code and Qty take 70 each and Cost and Total 100 each, so 340 of the 360 go to the
            ' four fixed columns.
            .Columns("Description").Width = .Width - 360
        End With
        CalculateTotals()
    End Sub

    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0
        ' Deleted rows have to be skipped because their fields cannot be read. A row with a NULL
        ' Total, such as the blank entry row, is left out of the sum.
        For Each row As DataRow In DTDetails.Rows
            If row.RowState = DataRowState.Deleted OrElse IsDBNull(row("Total")) Then Continue For
            decTotal += row("Total")
        Next
        txtTotal.Text = decTotal.ToString("n2")
    End Sub

    ''' <summary>
    ''' The details are reloaded only in view mode, so switching formulas cannot replace lines that
    ''' are being edited.
    ''' </summary>
    Private Sub cboFormula_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormula.SelectedValueChanged
        ' Binding raises this with the row itself before the value member is set.
        If btnModify.Text = "&Modify" AndAlso IsNumeric(cboFormula.SelectedValue) Then FillDetails()
    End Sub

    ''' <summary>
    ''' The blank row is where the user types a description to search for. If it is still empty at
    ''' save, it has no Code and is deleted then.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        UpdateDataGridView = False
        DTDetails.Rows.Add(DTDetails.NewRow)
        UpdateDataGridView = True
    End Sub

    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        ' The handler acts only in edit mode, when the button reads "&Save", only for changes the
        ' user makes, and only on data rows.
        If btnModify.Text <> "&Save" Or UpdateDataGridView = False Or e.RowIndex < 0 Then Exit Sub
        With grdDetails.Rows(e.RowIndex)
            Select Case grdDetails.Columns(e.ColumnIndex).Name
                Case "Description"
                    ' Any product may be a material, whether it is in stock or not.
                    pQtyOut = False
                    pWareNo = CStr(0)
                    ' The search's result is read back from pDTStockItems, and only its first row
                    ' is used.
                    pSearchForStockValues(Me, "Formula", grdDetails, 1, .Cells("Description").Value.ToString, False, _
                                          StockList.txtSearch, Nothing, Items, StockList)
                    ' This keeps the cell writes below from starting another search.
                    UpdateDataGridView = False
                    If pDTStockItems.Rows.Count <> 0 Then
                        .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                        .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                        .Cells("Qty").Value = 1
                        .Cells("Cost").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        ' Cost and Total are taken here as the item's AvgCost with a quantity of
                        ' 1, without the rate conversion that FillDetails applies.
                        .Cells("Total").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        UpdateDataGridView = True
                        ' Filling the last row appends a new blank row and moves to it, so the
                        ' formula grows one line at a time.
                        If e.RowIndex = grdDetails.RowCount - 1 Then
                            AddGrdDataRowNew()
                            GoToNewLineAfterCommit(.Cells("Description"), "Description")
                        End If
                    Else
                        ' When nothing matches, the description is cleared and the row has no
                        ' Code, so the save drops it.
                        .Cells("Description").Value = DBNull.Value
                    End If
                    UpdateDataGridView = True
                Case "Qty"
                    If IsDBNull(.Cells("Code").Value) Then Exit Sub
                    ' Resetting the quantity to 1 is itself a change, which comes back through
                    ' this handler and recomputes Total.
                    If Val(.Cells("Qty").Value.ToString) <= 0 Then
                        MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                        .Cells("Qty").Value = 1
                        Exit Sub
                    End If
                    UpdateDataGridView = False
                    ' For example, Qty 3 and Cost 7.5 give a Total of 22.5.
                    .Cells("Total").Value = .Cells("Qty").Value * .Cells("Cost").Value
                    UpdateDataGridView = True
            End Select
        End With
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' This handler fires on bad input, such as text in Qty, and shows its own message in place of
    ''' the grid's default error dialog.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
        MsgBox("Invalid Value")
    End Sub

    Private Sub grdDetails_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDetails.UserDeletedRow
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' The button captions double as the mode flag that other handlers read. While editing, the
    ''' formula cannot be switched or deleted.
    ''' </summary>
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        grdDetails.ReadOnly = Not blnEdit
        grdDetails.AllowUserToDeleteRows = blnEdit
        cboFormula.Enabled = Not blnEdit
        btnDelete.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    ''' <summary>
    ''' The first click enters edit mode and adds the blank row, and the second click saves.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            EnableButtons(True)
            AddGrdDataRowNew()
            Exit Sub
        End If
        ' The loop runs backwards because deleting a row that was only added removes it from the
        ' collection and shifts the later indexes. A formula that lists itself stops the save and
        ' stays in edit mode.
        For i As Integer = DTDetails.Rows.Count - 1 To 0 Step -1
            If DTDetails.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If IsDBNull(DTDetails.Rows(i)("Code")) Then
                DTDetails.Rows(i).Delete()
            ElseIf DTDetails.Rows(i)("Code") = cboFormula.SelectedValue Then
                MsgBox("A Formula Can Not Be Made of Itself!", MsgBoxStyle.Information, "Attention")
                Exit Sub
            End If
        Next
        ' The formula's lines are replaced by the grid's.
        Dim cmd As New SqlCommand("DELETE FROM TFormulas WHERE FormulaNo = @FormulaNo ", objConn)
        ' The stored lines are deleted, and then each grid line that is not deleted is inserted in
        ' its place, all on one opened connection.
        cmd.Parameters.AddWithValue("@FormulaNo", cboFormula.SelectedValue)
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            For Each row As DataRow In DTDetails.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim cmdLine As New SqlCommand("INSERT INTO TFormulas (FormulaNo, ProdNumber, Quantity) VALUES (@FormulaNo, @ProdNumber, @Quantity) ", objConn)
                cmdLine.Parameters.AddWithValue("@FormulaNo", cboFormula.SelectedValue)
                cmdLine.Parameters.AddWithValue("@ProdNumber", row("Code"))
                cmdLine.Parameters.AddWithValue("@Quantity", row("Qty"))
                cmdLine.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' Apostrophes are removed from the product name in the logged text.
        InsertLog(Me.Name, "Modify Formula: " & cboFormula.SelectedValue & " Item: " & cboFormula.Text.Replace("'", "") & " Cost: " & txtTotal.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EnableButtons(False)
        ' The reload shows what is now stored, with costs recalculated by the query.
        FillDetails()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Formula?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Only the formula's lines are removed. The product stays in Stock and in the combo, so
        ' the grid reloads empty.
        Dim cmd As New SqlCommand("DELETE FROM TFormulas WHERE FormulaNo = @FormulaNo ", objConn)
        cmd.Parameters.AddWithValue("@FormulaNo", cboFormula.SelectedValue)
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Delete Formula: " & cboFormula.SelectedValue & " Item: " & cboFormula.Text.Replace("'", ""), False)
        FillDetails()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        ' Cancel drops the edits by leaving edit mode and reloading the stored lines.
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EnableButtons(False)
        FillDetails()
    End Sub

End Class
