' Browses the ProdRecom links between products in two grids. The upper grid lists linked products
' with stock quantity, VAT-inclusive price, currency and supplier, and the lower grid lists the
' products linked to the selected row. A boolean passed through FillRecomList and FillAlternList
' picks the link direction; the radio buttons set it, or pFormName does at load. btnModify's Tag
' holds the edit state (0 browsing, 1 editing), which RowPrePaint and the lower grid's clicks
' check. Entering edit mode rebinds the lower grid to an adapter-backed table kept in the class
' fields, and Save writes it back; typing in the upper grid is redirected to txtSearch.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Public Class RecommendList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created by FillGrdModifyList and reused by the Save branch of btnModify_Click, so an edit
    ''' session must be started before Update can run.
    ''' </summary>
    Private DAChangeType As SqlDataAdapter
    Private DSChangeType As DataSet

    ''' <summary>
    ''' Escape closes the form only while btnClose reads "&amp;Close". In that case the function
    ''' returns the default False and Escape never reaches the base class; every other key goes to
    ''' the base handler.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            If btnClose.Text = "&Close" Then
                btnClose.PerformClick()
            End If
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    ''' <summary>
    ''' Loads the upper grid. True lists each ProdNumber that has a visible ProdRecom row,
    ''' self-links included. False lists each AlternNo instead and skips rows linking a product to
    ''' itself. DISTINCT leaves one row per product however many links it has.
    ''' </summary>
    Private Sub FillRecomList(ByVal blnRecom As Boolean)

        Dim DA As New SqlDataAdapter
        Dim DtG As New DataTable
        Dim strCode As String = "a.ProdNumber"
        Dim strAddFilter As String = ""

        'Change Recommended/ Alternative Select
        If blnRecom = False Then
            strCode = "a.AlternNo"
            strAddFilter = "a.ProdNumber <> a.AlternNo AND "
        End If

        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' VQty totals each product's Items quantities divided by its WeightVol value, treating
            ' a null or zero value as 1. For example, quantities 6 and 4 with a value of 2 give 3
            ' + 2 = 5.00. Code is the first selected column, and callers read it back through
            ' SelectedCells(0).
            .SelectCommand.CommandText = "WITH VQty AS (SELECT a.ProdNumber, CONVERT(decimal(18,2),COALESCE(SUM(b.IteQty / (CASE WHEN COALESCE(c.VolValue,0) = 0 THEN 1 ELSE COALESCE(c.VolValue,1) END)),0)) AS TotQty " & _
                                                    "              FROM Stock a LEFT OUTER JOIN Items b ON a.ProdNumber = b.IteNo " & _
                                                    "                           LEFT OUTER JOIN WeightVol c ON a.WtVolNo = c.VolNo " & _
                                                    "              GROUP BY a.ProdNumber) " & _
                                        " SELECT DISTINCT " & strCode & " AS Code, b.ProdName AS Description, c.TotQty AS Qty, b.Sale * (COALESCE (b.Vat, 0) / 100 + 1) AS 'Sale TTC', b.VAT, CurrSymb AS 'Currency', SupName AS Supplier" & _
                                        " FROM ProdRecom a INNER JOIN Stock b LEFT OUTER JOIN Suppliers e ON b.SupNo = e.SupNo ON " & strCode & " = b.ProdNumber " & _
                                        "                 INNER JOIN VQty c ON " & strCode & " = c.ProdNumber " & _
                                        "                 INNER JOIN Currencys d ON b.SaleCurr = d.CurrNo" & _
                                        " WHERE " & strAddFilter & " a.HideProduct = 0" & _
                                        " ORDER BY Description "
            ' On a query error the message is shown and the grid keeps its previous data and
            ' count.
            Try
                .Fill(DtG)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' Clearing DataSource first forces the grid to rebuild its columns from the new table
        ' before ResizeGrdColumns looks them up by name.
        grdRecomList.DataSource = Nothing
        grdRecomList.DataSource = DtG
        ResizeGrdColumns(grdRecomList)
        lblTotItems.Text = "Total Items: " & grdRecomList.RowCount.ToString("n0")

    End Sub

    ''' <summary>
    ''' Loads the lower grid for one product code. True shows the AlternNo products of rows whose
    ''' ProdNumber is the code, and False shows the ProdNumber products of rows whose AlternNo is
    ''' the code. Self-links are always excluded and, unlike the upper list, HideProduct is not
    ''' filtered.
    ''' </summary>
    Private Sub FillAlternList(ByVal pParamCode As Integer, ByVal blnRecom As Boolean)

        Dim DA As New SqlDataAdapter()
        Dim DtG As New DataTable
        Dim strCode As String = "a.AlternNo"
        Dim strFilter As String = "a.ProdNumber"

        'Change Recommended/ Alternative Select
        If blnRecom = False Then
            strCode = "a.ProdNumber"
            strFilter = "a.AlternNo"
        End If

        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "WITH VQty AS (SELECT a.ProdNumber, CONVERT(decimal(18,2),COALESCE(SUM(b.IteQty / (CASE WHEN COALESCE(c.VolValue,0) = 0 THEN 1 ELSE COALESCE(c.VolValue,1) END)),0)) AS TotQty " & _
                                                    "              FROM Stock a LEFT OUTER JOIN Items b ON a.ProdNumber = b.IteNo " & _
                                                    "                           LEFT OUTER JOIN WeightVol c ON a.WtVolNo = c.VolNo " & _
                                                    "              GROUP BY a.ProdNumber) " & _
                                        " SELECT " & strCode & " AS Code, b.ProdName AS Description, c.TotQty AS Qty, b.Sale * (COALESCE (b.Vat, 0) / 100 + 1) AS 'Sale TTC', b.VAT, CurrSymb AS 'Currency', SupName AS Supplier" & _
                                        " FROM ProdRecom a INNER JOIN Stock b LEFT OUTER JOIN Suppliers e ON b.SupNo = e.SupNo ON " & strCode & " = b.ProdNumber " & _
                                        "                 INNER JOIN VQty c ON " & strCode & " = c.ProdNumber " & _
                                        "                 INNER JOIN Currencys d ON b.SaleCurr = d.CurrNo" & _
                                        " WHERE a.ProdNumber <> a.AlternNo AND " & strFilter & " = @Code" & _
                                        " ORDER BY Description "
            ' The code goes in as a parameter, while only the fixed column names chosen above are
            ' concatenated into the SQL.
            .SelectCommand.Parameters.AddWithValue("@Code", pParamCode)
            Try
                .Fill(DtG)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        grdAlternList.DataSource = Nothing
        grdAlternList.DataSource = DtG
        ResizeGrdColumns(grdAlternList)

    End Sub

    ''' <summary>
    ''' Rebinds the lower grid to raw ProdRecom rows of one product so they can be edited.
    ''' SqlCommandBuilder derives the insert, update and delete commands from this select, and it
    ''' relies on the Id column being present.
    ''' </summary>
    Private Sub FillGrdModifyList(ByVal pParamCode As Integer)

        DSChangeType = New DataSet
        DAChangeType = New SqlDataAdapter
        Dim CmdBuilder As New SqlCommandBuilder(DAChangeType)

        With DAChangeType
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT Id, ProdNumber, AlternNo, HideProduct, dbo.fnGetStockProdName(AlternNo) AS Description" & _
                               " FROM ProdRecom" & _
                               " WHERE ProdNumber <> AlternNo AND ProdNumber = @Code" & _
                               " ORDER BY Description "
                .Parameters.AddWithValue("@Code", pParamCode)
            End With

            Try
                ' A failed fill is only reported; the grid is still bound to the table, which may
                ' be missing.
                .Fill(DSChangeType, "ChangeType")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End With

        With grdAlternList

            .DataSource = Nothing
            .DataSource = DSChangeType.Tables("ChangeType")
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            ' The button columns exist only when the form was opened in management mode; they stay
            ' visible while the key columns below are hidden.
            If .Columns.Contains("grdBtnStock") And .Columns.Contains("grdBtnDelete") Then
                .Columns("grdBtnStock").Width = 40
                .Columns("grdBtnDelete").Width = 20
                .Columns("grdBtnDelete").DisplayIndex = 6
            End If
            .Columns("Id").Visible = False
            .Columns("Description").ReadOnly = True
            ' Leaves 80 pixels for the two button columns.
            .Columns("Description").Width = .Width - 80
            .Columns("ProdNumber").Visible = False
            .Columns("AlternNo").Visible = False
            .Columns("HideProduct").Visible = False

        End With

    End Sub

    ''' <summary>
    ''' pFormName "SaleRecomm" opens a read-only picker with the direction radio buttons, starting
    ''' on alternatives. It is cleared here so a later opening falls back to the default management
    ''' mode.
    ''' </summary>
    Private Sub RecommendList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If pFormName = "SaleRecomm" Then

            pFormName = ""
            GroupBoxType.Visible = True
            FillRecomList(False)
            If grdRecomList.RowCount <> 0 Then
                ' Setting RbtnAltern.Checked raises CheckedChanged if the state changes, which
                ' reloads both grids and swaps the labels.
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), False)
                btnModify.Visible = False
                btnDelete.Visible = False
                RbtnAltern.Checked = True
            Else
                MsgBox("The List Is Empty", MsgBoxStyle.Information, "Attention")
                ' An empty list closes the form straight away.
                Me.Close()
            End If

        Else

            GroupBoxType.Visible = False
            FillRecomList(True)
            If grdRecomList.RowCount <> 0 Then
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), True)
                ' Adds the pick and delete button columns used by grdAlternList_CellClick while
                ' editing.
                Call AddBtnColumns(grdAlternList, 0, "grdBtnStock", "Stock", "...", 60)
                Call AddBtnColumns(grdAlternList, 1, "grdBtnDelete", "", "x", 20)
                RbtnRecomm.Checked = True
            Else
                MsgBox("The List Is Empty", MsgBoxStyle.Information, "Attention")
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fixed widths are taken off the grid width, less 20, and Description gets the rest. For a
    ''' 600-pixel grid with every column shown and both buttons present: 580 − 50 − 70 − 60 − 40 −
    ''' 150 − 40 − 20 = 150.
    ''' </summary>
    Private Sub ResizeGrdColumns(ByRef pGrd As DataGridView)

        With pGrd

            Dim A As Integer = .Width - 20

            With .Columns("Qty")
                .Width = 50
                A = A - .Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
                .ReadOnly = True
            End With

            With .Columns("Sale TTC")
                .Width = 70
                A = A - .Width
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            With .Columns("Currency")
                ' A zero first character of pCurrentConfig hides Currency, and its width is then
                ' not deducted.
                If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
                    .Visible = False
                Else
                    .Width = 60
                    A = A - .Width
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End If
                .ReadOnly = True
            End With

            With .Columns("VAT")
                ' A zero fifth character hides VAT, and the price header then reads just "Sale".
                If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
                    .Visible = False
                    pGrd.Columns("Sale TTC").HeaderText = "Sale"
                Else
                    .Width = 40
                    A = A - .Width
                End If
                .ReadOnly = True
            End With

            ' Code stays in the grid, hidden, because its value is what the handlers pass on as
            ' the selected product.
            .Columns("Code").Visible = False
            .Columns("Code").ReadOnly = True

            .Columns("Supplier").Width = 150
            A = A - .Columns("Supplier").Width
            .Columns("Supplier").ReadOnly = True

            If pGrd.Columns.Contains("grdBtnStock") And pGrd.Columns.Contains("grdBtnDelete") Then
                pGrd.Columns("grdBtnStock").Width = 40
                A = A - pGrd.Columns("grdBtnStock").Width
                pGrd.Columns("grdBtnDelete").Width = 20
                A = A - pGrd.Columns("grdBtnDelete").Width
                pGrd.Columns("grdBtnDelete").DisplayIndex = 8
            End If

            .Columns("Description").Width = A
            .Columns("Description").ReadOnly = True

        End With

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Tag 0 enters edit mode and Tag 1 saves. The upper grid is disabled while editing so the
    ''' selected product cannot change under the edited rows.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        If sender.Tag = 0 Then

            sender.Tag = 1
            sender.image = My.Resources.Resources.Save
            sender.text = "&Save"
            btnDelete.Enabled = False
            FillGrdModifyList(CInt(grdRecomList.SelectedCells(0).Value))
            grdRecomList.Enabled = False
            grdAlternList.ReadOnly = False
            ' Making the whole grid editable would also open Description, which comes from a
            ' function in the query and cannot be saved.
            grdAlternList.Columns("Description").ReadOnly = True
            grdAlternList.AllowUserToAddRows = True

        ElseIf sender.Tag = 1 Then

            Try
                ' If Update fails the form stays in edit mode, keeping the user's changes for
                ' another try.
                DAChangeType.Update(DSChangeType, "ChangeType")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            sender.Tag = 0
            sender.image = My.Resources.Resources.Modif
            sender.text = "&Modify"
            btnDelete.Enabled = True
            grdRecomList.Enabled = True
            grdAlternList.ReadOnly = True
            grdAlternList.AllowUserToAddRows = False

        End If

    End Sub

    ''' <summary>
    ''' Refills the lower grid from the current upper selection whenever a row paints, which keeps
    ''' it in step with navigation. This is skipped while editing so unsaved rows are not replaced.
    ''' </summary>
    Private Sub grdRecomList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdRecomList.RowPrePaint

        If btnModify.Tag = 0 Then
            If GroupBoxType.Visible Then
                If RbtnAltern.Checked Then
                    FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), False)
                Else
                    FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), True)
                End If
            Else
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), True)
            End If
        End If

    End Sub

    Private Sub grdAlternList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAlternList.CellClick

        ' Button clicks in the lower grid act only in edit mode.
        If btnModify.Tag = 1 Then

            With grdAlternList

                If .RowCount = 0 Then Exit Sub

                If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnStock" Then

                    With StockList
                        ' pProdNumber and pProdName are read after the dialog closes; an empty
                        ' pProdNumber means nothing was picked.
                        pWareNo = 0
                        .ShowDialog(Me)
                        .Dispose()

                        If pProdNumber <> "" Then
                            With grdAlternList.CurrentRow
                                ' Id 0 with the selected upper product as ProdNumber builds a new
                                ' link row. HideProduct 0 keeps it visible in the lists.
                                .Cells("Id").Value = 0
                                .Cells("ProdNumber").Value = grdRecomList.SelectedCells(0).Value
                                .Cells("AlternNo").Value = pProdNumber
                                .Cells("HideProduct").Value = 0
                                .Cells("Description").Value = pProdName
                            End With
                            ' Toggling AllowUserToAddRows off and on makes the grid rebuild its
                            ' blank new row after the one just filled, and ENTER then ends the
                            ' edit.
                            grdAlternList.AllowUserToAddRows = False
                            grdAlternList.AllowUserToAddRows = True
                            SendKeys.Send("{ENTER}")
                        End If
                    End With

                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Then

                    ' The blank new row has no data behind it, so only real rows are removed.
                    If Not .CurrentRow.IsNewRow Then
                        RemoveRowInGrd(.CurrentRow)
                    End If

                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' Typing while the upper grid has focus is sent to txtSearch. Backspace is replayed as a key
    ''' press rather than appended, because appending would add a control character instead of
    ''' deleting one.
    ''' </summary>
    Private Sub grdRecomList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdRecomList.KeyPress

        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = ChrW(Keys.Back) Then
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text &= e.KeyChar
        End If
        txtSearch.SelectionStart = txtSearch.TextLength

    End Sub

    ''' <summary>
    ''' Arrow and page keys in the search box give focus back to the upper grid and replay the
    ''' movement there. e.Handled stops the text box from acting on them too.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grdRecomList.Focus()
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            grdRecomList.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe and {PGUP} as a 1.
            SendKeys.Send("{DOWN " & grdRecomList.DisplayedRowCount(False) & "}")
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            grdRecomList.Focus()
            SendKeys.Send("{UP}")
        ElseIf e.KeyCode = Keys.PageUp Then
            e.Handled = True
            grdRecomList.Focus()
            SendKeys.Send("{UP " & grdRecomList.DisplayedRowCount(False) & "}")
        End If
    End Sub

    ''' <summary>
    ''' Moves to the first row whose description starts with the typed text, ignoring case; "ca"
    ''' matches "Cable". With no match the first row is chosen.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        If grdRecomList.RowCount = 0 Then Exit Sub

        Dim rowIndex As Integer = 0
        Try
        For i As Integer = 0 To grdRecomList.RowCount - 1
            ' Like treats characters such as ?, #, * and [ in the search text as wildcards.
            If grdRecomList.Rows(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                rowIndex = i
                Exit For
            End If
        Next i
        Catch ex As ArgumentException
            Exit Sub
        End Try

        grdRecomList.Focus()
        ' The current cell is set on Description because the Code column is hidden and cannot take
        ' focus.
        grdRecomList.CurrentCell = grdRecomList.Rows(rowIndex).Cells("Description")

    End Sub

    ''' <summary>
    ''' Reloads both grids in the chosen direction and swaps the label texts and colours to match.
    ''' The form closes if that direction has no rows.
    ''' </summary>
    Private Sub RbtnAltern_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAltern.CheckedChanged
        If RbtnAltern.Checked Then
            FillRecomList(False)
            If grdRecomList.RowCount <> 0 Then
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), False)
                lblRecomProducts.Text = "Alternative Products"
                lblRecomProducts.ForeColor = Color.Red
                lblAlternProducts.Text = "Recommended Products"
                lblAlternProducts.ForeColor = Color.Blue
            Else
                Me.Close()
            End If
        Else
            FillRecomList(True)
            If grdRecomList.RowCount <> 0 Then
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), True)
                lblRecomProducts.Text = "Recommended Products"
                lblRecomProducts.ForeColor = Color.Blue
                lblAlternProducts.Text = "Alternative Products"
                lblAlternProducts.ForeColor = Color.Red
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every ProdRecom row whose ProdNumber is the selected upper product, which includes
    ''' its self-link. The lists are then reloaded in the recommended direction whatever the radio
    ''' buttons show.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim objCmd As New SqlCommand
        Dim cRow As Integer

        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            cRow = grdRecomList.RowCount
            ' Nothing is deleted when the list is empty, even after the user confirms.
            If cRow = 0 Then Exit Sub
            With objCmd
                .Connection = objConn
                .CommandText = "DELETE FROM ProdRecom WHERE ProdNumber = @Code "
                .Parameters.AddWithValue("@Code", grdRecomList.SelectedCells(0).Value)
                ' Unlike the adapter fills, ExecuteNonQuery needs an open connection, so it is
                ' opened here. It is closed again whether or not the delete succeeds, because the
                ' error is only shown.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With
            FillRecomList(True)
            If grdRecomList.RowCount <> 0 Then
                FillAlternList(CInt(grdRecomList.SelectedCells(0).Value), True)
            Else
                ' Deleting the last remaining product closes the form.
                Me.Close()
            End If
        End If

    End Sub

End Class
