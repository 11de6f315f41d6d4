' Manages the consignment form's cancel and close actions, keyboard movement between the header
' controls, currency changes, and the SQL reads and deletes for consignment lines held in
' BillDetailsTemp. The button captions act as the mode state: btnNew or btnModify reading "&Save"
' means an entry is being edited, and btnClose reading "&Cancel" means that entry can be
' abandoned. Scratch lines are keyed by a StationId built from PcName plus "Consignment" or
' "ConsignmentTemp". Query results land in form-level tables through their adapters.
' SelectValueFromStock fills DT20, and FillDataSetAndView15 and SelectRateReturn then read its
' first row, so it has to run before them.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Data
Imports MultiLibrary.AlvetraClass


Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

#Region " Closing form "

    ''' <summary>
    ''' The caption pair chooses the action: cancelling a new entry, cancelling a modify, or, in any
    ''' other state, closing the form. Both cancel paths first ask for confirmation and do nothing
    ''' if the answer is No.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim objCommand As New SqlCommand
                With objCommand
                    .Connection = objConn
                    ' Both the "Consignment" and "ConsignmentTemp" rows of this station are
                    ' removed, so none of the abandoned entry's lines carry over into the next
                    ' entry.
                    .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId OR StationId = @StationIdTemp; "
                    .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                    .Parameters.AddWithValue("@StationIdTemp", PcName & "ConsignmentTemp")
                    objConn.Open()
                    ' An SqlException only shows its message. The button reset and reload below
                    ' still run, so the form leaves edit mode even when the delete failed.
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException : MessageBox.Show(ex.Message)
                    End Try
                    objConn.Close()
                    btnClose.Text = "&Close"
                    btnNew.Text = "&New"
                    btnNew.Image = My.Resources.NewFile
                    btnModify.Text = "&Modify"
                    btnNew.Enabled = True
                    btnModify.Enabled = True
                    DisableButtons()
                    ' Titles are reloaded before rebinding, so the currency manager counts the
                    ' current records when it is moved to the last one.
                    FillTitles()
                    BindFields()
                    ' Count - 1 is the last record. With 10 titles, for example, this is position
                    ' 9.
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                    ShowPosition()
                    FillDetails()
                End With
            End If


        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim objCommand As New SqlCommand
                objCommand.Connection = objConn
                With objCommand
                    .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId OR StationId = @StationIdTemp; "
                    .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                    .Parameters.AddWithValue("@StationIdTemp", PcName & "ConsignmentTemp")
                    objConn.Open()
                    Try : .ExecuteNonQuery()
                    Catch ex As SqlException : MessageBox.Show(ex.Message)
                    End Try
                    objConn.Close()
                    btnClose.Text = "&Close"
                    btnNew.Text = "&New"
                    btnModify.Text = "&Modify"
                    ' Unlike the new-entry branch, this branch neither reloads titles nor moves
                    ' the position, so the form returns to the record that was being modified.
                    btnModify.Image = My.Resources.Modif
                    btnNew.Enabled = True
                    btnModify.Enabled = True
                    DisableButtons()
                    BindFields()
                    ShowPosition()
                    FillDetails()
                End With
            End If
        Else
            ' Takes this form's MDest item off the main menu status strip before closing, so the
            ' item does not remain after the form is gone.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MDest)
            Me.Close()
        End If

    End Sub

#End Region

#Region " CheckFunctions "


#End Region

#Region " Button Events "

#End Region


#Region " Components Events "

    ''' <summary>
    ''' Only while a new consignment is entered, each date change asks FillInvAutoNbr for a number
    ''' in the date's year and copies that year into txtConsYear. In Modify mode the number and year
    ''' stay as they were.
    ''' </summary>
    Private Sub txtRetDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConsDate.ValueChanged
        If btnNew.Text = "&Save" Then
            txtConsNo.Text = FillInvAutoNbr("ConsTitle", "ConsNo", "ConsYear", txtConsDate.Value.Year, objConn, "")
            txtConsYear.Text = txtConsDate.Value.Year
        End If
    End Sub

    Private Sub txtRetDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConsDate.KeyPress
        ' Enter moves on to the currency box, and Handled stops the key from reaching the date
        ' control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            cboConsCurrency.Focus()
        End If
    End Sub

    Private Sub cboRetCurrency_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboConsCurrency.SelectedValueChanged
        ' In either editing mode, the chosen currency's text is shown in lblLL1 and rates are
        ' reloaded through SelectRates.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            lblLL1.Text = cboConsCurrency.Text
            SelectRates()
        End If
    End Sub

    Private Sub cboRetCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboConsCurrency.KeyDown
        ' Right and Left arrows step to the grid or back to the date. Up and Down are left
        ' unhandled so they still scroll through the currencies.
        If e.KeyCode = Keys.Right Then
            grdConsDetails.Select()
        ElseIf e.KeyCode = Keys.Left Then
            txtConsDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub

    Private Sub cboRetCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboConsCurrency.KeyPress
        ' Every typed character is swallowed, so the currency can only be changed from the list.
        ' Return moves on to the grid.
        e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            grdConsDetails.Select()
        End If
    End Sub

#End Region

#Region " "
    ''' <summary>
    ''' Looks in DT15 for a scratch line of this consignment that matches the stock lot in DT20's
    ''' first row on product, expiry, cost, warehouse, size and colour, so a repeated lot can be
    ''' found instead of added twice.
    ''' </summary>
    Private Sub FillDataSetAndView15()
        Dim Da As SqlDataAdapter

        DT15.Clear()
        Da = DA15
        With Da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' COALESCE(x, 0) on both sides lets NULL match NULL. For example, a lot with no
                ' ExpDate compared with a null @ExpDate gives 0 = 0, which is true, whereas a
                ' plain = would be unknown and the row would be skipped.
                .CommandText = "SELECT * FROM BillDetailsTemp WHERE BillNo = @ConsNo AND BillYear = @ConsYear AND ProdNumber = @ProdNumber AND BillType = 'Out' AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) AND Cost = @Cost AND WareNo = @WareNo AND StationId = @StationId AND COALESCE(Siz,0) = COALESCE(@Siz,0) AND COALESCE(Col,0) = COALESCE(@Col,0) "
                With .Parameters
                    .AddWithValue("@ConsNo", txtConsNo.Text)
                    .AddWithValue("@ConsYear", txtConsYear.Text)
                    ' Reading Rows(0) throws when DT20 is empty, so this needs at least one lot.
                    ' The first row is the earliest expiry, because SelectValueFromStock orders by
                    ' ExpDate.
                    .AddWithValue("@ProdNumber", DT20.Rows(0).Item("ProdNumber"))
                    .AddWithValue("@ExpDate", DT20.Rows(0).Item("Expdate"))
                    .AddWithValue("@Cost", DT20.Rows(0).Item("Cost"))
                    .AddWithValue("@WareNo", DT20.Rows(0).Item("IteWare"))
                    .AddWithValue("@StationId", PcName & "Consignment")
                    .AddWithValue("@Siz", DT20.Rows(0).Item("IteSiz"))
                    .AddWithValue("@Col", DT20.Rows(0).Item("IteCol"))
                End With
            End With
            .Fill(DT15)
        End With
    End Sub

    ''' <summary>
    ''' Removes the grid's current line from BillDetailsTemp and from the grid, then restores the
    ''' blank typing line and recomputes the totals.
    ''' </summary>
    Private Sub DeleteRecord()

        With grdConsDetails
            ' The blank line where lines are typed counts in RowCount, so at 1 there is no real
            ' line to delete.
            If .RowCount > 1 Then
                ' A line with a Type is deleted only when that Type is "Out", and lines of any
                ' other Type stay. A line with an empty Type is always deleted. Both paths run the
                ' same delete, keyed by Code, ID and this station.
                If grdConsDetails("Type", grdConsDetails.CurrentRow.Index).Value.ToString <> "" Then
                    If grdConsDetails("Type", grdConsDetails.CurrentRow.Index).Value = "Out" Then
                        Dim objCommand As New SqlCommand
                        With objCommand
                            .Connection = objConn
                            .CommandText = "DELETE FROM BillDetailsTemp WHERE ProdNumber = @ProdNumber " & _
                                      "AND Id = @Id " & _
                                      "AND StationId = @StationId "
                            .Parameters.AddWithValue("@ProdNumber", grdConsDetails.CurrentRow.Cells("Code").Value)
                            .Parameters.AddWithValue("@Id", grdConsDetails.CurrentRow.Cells("ID").Value)
                            .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                            objConn.Open()
                            ' A failed delete is ignored silently, and the row is still taken off
                            ' the grid.
                            Try : .ExecuteNonQuery()
                            Catch ex As SqlException
                            End Try
                            objConn.Close()
                        End With
                        ' The grid's new row cannot be removed, so only committed rows are passed
                        ' to RemoveRowInGrd.
                        If grdConsDetails.CurrentRow.IsNewRow = False Then
                            RemoveRowInGrd(grdConsDetails.CurrentRow)
                        End If
                    End If
                Else
                    Dim objCommand As New SqlCommand
                    With objCommand
                        .Connection = objConn
                        .CommandText = "DELETE FROM BillDetailsTemp WHERE ProdNumber = @ProdNumber " & _
                                  "AND Id = @Id " & _
                                  "AND StationId = @StationId "
                        .Parameters.AddWithValue("@ProdNumber", grdConsDetails.CurrentRow.Cells("Code").Value)
                        .Parameters.AddWithValue("@Id", grdConsDetails.CurrentRow.Cells("ID").Value)
                        .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                        objConn.Open()
                        Try : .ExecuteNonQuery()
                        Catch ex As SqlException
                        End Try
                        objConn.Close()
                    End With
                    If grdConsDetails.CurrentRow.IsNewRow = False Then
                        RemoveRowInGrd(grdConsDetails.CurrentRow)
                    End If
                End If
            End If


            ' The blank line taken out (its x, or a code typed again), the next is typed on a new one.
            AddGrdDataRowNew()
            ' Only the blank line is left, so currency and warehouse can be chosen again.
            If .RowCount = 1 Then
                cboConsCurrency.Enabled = True
                cboWare1.Enabled = True
            End If
        End With
        ' Totals are recomputed on every call, even when nothing was deleted.
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Loads into DT21 the stored quantity, expiry, warehouse, size and colour of the scratch line
    ''' with this Code and the current row's Id, together with the product name. The inner join
    ''' leaves out lines whose product is not in Stock.
    ''' </summary>
    Private Sub RetrieveOldValues()
        Dim Da As SqlDataAdapter
        DT21.Clear()
        Da = DA21
        With Da
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT Stock.ProdName, BillDetailsTemp.ProdNumber, BillDetailsTemp.Quantity, BillDetailsTemp.ExpDate, BillDetailsTemp.WareNo, BillDetailsTemp.Id, BillDetailsTemp.StationId, BillDetailsTemp.Siz, BillDetailsTemp.Col " & _
                                                                    "FROM Stock INNER JOIN BillDetailsTemp ON Stock.ProdNumber = BillDetailsTemp.ProdNumber " & _
                                                                    "WHERE BillDetailsTemp.ProdNumber = @ProdNumber" & _
                                                                    " AND BillDetailsTemp.Id = @Id"
            .SelectCommand.Parameters.AddWithValue("@ProdNumber", Code)
            .SelectCommand.Parameters.AddWithValue("@Id", grdConsDetails.CurrentRow.Cells("Id").Value)
            .Fill(DT21)
        End With

    End Sub
    Private Sub SelectRateReturn()
        Dim Da As SqlDataAdapter

        ' DT51 is cleared first, so with no lot in DT20 it stays empty rather than keeping an
        ' older rate.
        DT51.Clear()
        If DT20.Rows.Count <> 0 Then
            Da = DA51
            With Da
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Takes the latest LowRate of the product's sale currency from DT20's first row.
                .SelectCommand.CommandText = "SELECT LowRate FROM ViewLastDateRate WHERE CurrNo = @CurrNo"
                .SelectCommand.Parameters.AddWithValue("@CurrNo", DT20.Rows(0).Item("SaleCurr"))
                .Fill(DT51)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Fills DT20 with the lots of product Code that still have stock available, earliest expiry
    ''' first. Each lot carries its price and its cost converted to the entry's rate.
    ''' </summary>
    Private Sub SelectValueFromStock()
        Dim StrSql1 As String = ""
        Dim Da As SqlDataAdapter

        ' A warehouse number of 0 means no warehouse filter, so lots from every warehouse are
        ' returned.
        If cboWare1.SelectedItem("WareNo") <> 0 Then
            StrSql1 = " AND Items.IteWare = @WareNo"
        End If


        DT20.Clear()
        Da = DA20
        With Da
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' Qty subtracts the quantities already placed on scratch lines, so stock being entered
            ' counts as taken. For example, IteQty 10 and SumQty 4 give 6, and a lot that reaches
            ' 0 is dropped. Sale includes VAT, so 100 with Vat 11 gives 111. Cost is AvgCost ×
            ' LowRate / @Rate, so 50 × 1500 / 1 gives 75000. The left join makes Cost null when
            ' the cost currency has no rate.
            .SelectCommand.CommandText = "SELECT      Items.IteWare, Items.IteExpdate AS ExpDate, (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) AS Qty, " & _
                                            "            Warehouse.WareName AS Warehouse, Items.IteNo AS ProdNumber, Stock.ProdName, " & _
                                            "            Stock.Sale * (Stock.Vat / 100 + 1) AS Sale, Stock.SaleCurr, Stock.Vat, (Stock.AvgCost * ViewLastDateRate.LowRate / @Rate) AS Cost, " & _
                                            "            Items.IteSiz, Items.IteCol " & _
                                           "FROM        Items INNER JOIN " & _
                                           "            Stock ON Items.IteNo = Stock.ProdNumber LEFT OUTER JOIN " & _
                                           "            ViewLastDateRate ON Stock.AvgCostCurr = ViewLastDateRate.CurrNo INNER JOIN " & _
                                           "            Warehouse ON Items.IteWare = Warehouse.WareNo LEFT OUTER JOIN " & _
                                           "            ViewSumQtyBillDTemp " & _
                                           "            ON Items.IteWare = ViewSumQtyBillDTemp.WareNo " & _
                                           "            AND COALESCE (Items.IteExpdate, 0) = COALESCE (ViewSumQtyBillDTemp.ExpDate, 0) " & _
                                           "            AND Items.IteNo = ViewSumQtyBillDTemp.ProdNumber " & _
                                           "            AND Items.IteSiz = ViewSumQtyBillDTemp.Siz AND Items.IteCol = ViewSumQtyBillDTemp.Col " & _
                                           "WHERE     Items.IteNo = @ProdNumber" & StrSql1 & _
                                           " AND     (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) <> 0 " & _
                                           StrSql & _
                                           " ORDER BY ExpDate "
            .SelectCommand.Parameters.AddWithValue("@Rate", CDec(Val(txtRate.Text)))
            .SelectCommand.Parameters.AddWithValue("@ProdNumber", Code)
            If StrSql1 <> "" Then
                .SelectCommand.Parameters.AddWithValue("@WareNo", cboWare1.SelectedItem("WareNo"))
            End If
            ' An SqlException leaves DT20 empty without any message, so callers have to check the
            ' row count before reading Rows(0).
            Try : .Fill(DT20)
            Catch ex As SqlException
            End Try
        End With
        objConn.Close()
        ' StrSql is used once: it is cleared here, so a filter a caller appended applies only to
        ' this query.
        StrSql = ""
    End Sub

#End Region

End Class
