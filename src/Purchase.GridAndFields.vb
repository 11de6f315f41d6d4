' Backs the grid and header fields of a purchase entry form, where each item row the user edits is
' written straight back to the per-workstation staging table ComDetailsTemp. A change to one grid
' cell recomputes the cells that depend on it: TTC from Sale and VAT, Sale from Cost and the
' profit percentage, and Charge from the two discounts. The row is then updated in the database
' and the invoice totals are recalculated. Header handlers move focus between fields on arrow and
' Enter keys and spread a currency change to the staging rows and the expense grid. Edit mode is
' read from the "&Save" captions of btnNew and btnModify. The shared connection objConn is opened
' and closed around each command.
#Region "Imports"
Imports MultiLibrary.AlvetraClass
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Data.SqlClient
#End Region

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "GRID"

    ''' <summary>
    ''' Runs after a column of DT1 changes and works on the grid's current row. It returns early,
    ''' skipping the totals, when UpdateDataGridView is False or when blnOut is set for a guarded
    ''' column.
    ''' </summary>
    Private Sub grdCellValueChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles DT1.ColumnChanged
        'Check IF '0' Divising
        Dim TTotProperty As Decimal = 0
        ' For foreign purchases, the extra charges become a percentage of the invoice. Shipping 50
        ' plus Travel 30 plus VAT 20 on an invoice of 1000 gives 100 * 100 / 1000 = 10. A zero
        ' invoice total leaves the percentage at 0 instead of dividing by zero.
        If RbtnForeign.Checked = True Then 'Update Totals
            Dim ShippingTotal As Decimal = CDec(txtShipping.Text) + CDec(txtTravel.Text) + CDec(txtVAT.Text)
            If CDec(txtTotInvoice.Text) <> 0 Then
                TTotProperty = ShippingTotal * 100 / CDec(txtTotInvoice.Text)
            End If
        End If
        If UpdateDataGridView = False Then Exit Sub
        ' Rows are recomputed only while a new purchase is being entered, or while an existing one
        ' is being modified and the grid has rows.
        If btnNew.Text = "&Save" Or (btnModify.Text = "&Save" And grdItemDetails.RowCount <> 0) Then
            Dim strCompare As String = ""
            ' A missing current row or a null Description makes this read fail, and that case
            ' counts the same as a blank description.
            Try
                strCompare = grdItemDetails.CurrentRow.Cells("Description").Value
            Catch ex As Exception
                strCompare = ""
            End Try
            If strCompare <> "" Then
                Dim bQuantity As Boolean = False
                Dim Cost, OldCost, VAT, DiscPer, ProfitPer, Rate, Initial, Sale As Double
                Dim CDiscPer, Charge As Double
                Dim CommandUpdate As SqlCommand
                ' Cost, Sale and Disc% are read before the switch, so the Cost and Disc% branches
                ' price from these values rather than from any cell the switch has just written.
                With grdItemDetails.CurrentRow
                    'Cost, Sale Get Value
                    bQuantity = False
                    Cost = .Cells("Cost").Value
                    Sale = .Cells("Sale").Value
                    DiscPer = .Cells("Disc%").Value
                    Rate = CDec(txtRate.Text)
                    ProfitPer = nupProfitPer.Value

                    ' Each case updates the cells derived from the edited column. Cases that
                    ' affect the line amount set bQuantity so that Net Total is recomputed below.
                    Select Case e.Column.ColumnName
                        Case "Description"
                            ' Typing a description clears the warehouse number and looks the item
                            ' up by barcode, unless a guarded write is already in progress.
                            pWareNo = 0
                            If blnOut = True Then Exit Sub
                            SearchForBarcode()
                        Case "Qty"
                            ' A zero or negative quantity is reset to 1 and the cell is selected
                            ' again so the user can correct it.
                            If .Cells("Qty").Value <= 0 Then
                                MsgBox("Quantity Can Not Be Less Then or Equal To Zero")
                                .Cells("Qty").Value = 1
                                .Cells("Qty").Selected = True
                            End If
                            bQuantity = True
                        Case "Offer"
                            ' An offer line is free, so Cost and Disc% are zeroed and locked.
                            ' Clearing the flag reloads them from the stock row for the product
                            ' Code, which SelectValueFromStock leaves in DT20.
                            If .Cells("Offer").Value = True Then
                                .Cells("Cost").Value = 0
                                .Cells("Disc%").Value = 0
                                .Cells("Cost").ReadOnly = True
                                .Cells("Disc%").ReadOnly = True
                            Else
                                .Cells("Cost").ReadOnly = False
                                .Cells("Disc%").ReadOnly = False
                                pProdNumber = grdItemDetails.CurrentRow.Cells("Code").Value
                                SelectValueFromStock()
                                .Cells("Cost").Value = DT20.Rows(0).Item("Cost")
                                .Cells("Disc%").Value = DT20.Rows(0).Item("Discount")
                            End If
                            bQuantity = True

                        Case "Expiry"
                            ' A non-null expiry outside the range strictly between 1753-01-01 and
                            ' 9999-12-31, which is the span of the SQL Server datetime type, is
                            ' cleared to DBNull before CheckExpiryDate runs.
                            If .Cells("Expiry").Value Is System.DBNull.Value = False Then
                                Dim ChosenDate As DateTime = .Cells("Expiry").Value
                                If ChosenDate.Date > CDate("1753-01-01") And ChosenDate.Date < CDate("9999-12-31") Then
                                Else
                                    .Cells("Expiry").Value = DBNull.Value
                                End If
                            End If
                            CheckExpiryDate()
                        Case "VAT"
                            ' blnOut is raised while one cell is written from another. A nested
                            ' change for the written cell then returns early instead of writing
                            ' back and looping.
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            ' TTC is the VAT-inclusive price. Sale 100 with VAT 11 gives 100 *
                            ' 1.11 = 111.
                            .Cells("TTC").Value = .Cells("Sale").Value * ((.Cells("VAT").Value / 100) + 1)
                            blnOut = False
                            bQuantity = True
                        Case "Sale"
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            .Cells("TTC").Value = .Cells("Sale").Value * ((.Cells("VAT").Value / 100) + 1)
                            blnOut = False
                            bQuantity = True
                        Case "TTC"
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            ' Inverse of the VAT rule: TTC 111 with VAT 11 gives 111 / 1.11 = 100
                            ' for Sale.
                            .Cells("Sale").Value = .Cells("TTC").Value / ((.Cells("VAT").Value / 100) + 1)
                            blnOut = False
                            bQuantity = True
                        Case "Initial"
                            ' Cost is the foreign initial price plus the charge percentage from
                            ' the top of the method. Initial 200 at 10 percent gives 200 * 10 /
                            ' 100 + 200 = 220.
                            .Cells("Cost").Value = ((.Cells("Initial").Value * TTotProperty / 100)) + .Cells("Initial").Value
                        Case "Cost"
                            If .Cells("Offer").Value = False Then
                                ' When the character at index 11 of pCurrentConfig is 1, the line
                                ' discount is taken off before the margin is added. Cost 100 with
                                ' Disc% 10 becomes 90, and ProfitPer 20 then gives Sale 108.
                                If pCurrentConfig.Substring(11, 1) = 1 Then
                                    Cost = Cost - ((Cost * DiscPer) / 100)
                                    ' If the sale currency differs from the purchase currency, the
                                    ' marked-up price is multiplied by the rate. With a rate of
                                    ' 1500, 108 becomes 162000.
                                    If .Cells("SaleCurr").Value = cboComCurrency.SelectedValue Then
                                        Sale = (((ProfitPer * Cost) / 100) + Cost)
                                    Else
                                        Sale = (((ProfitPer * Cost) / 100) + Cost) * Rate
                                    End If
                                Else
                                    If .Cells("SaleCurr").Value = cboComCurrency.SelectedValue Then
                                        Sale = (((ProfitPer * Cost) / 100) + Cost)
                                    Else
                                        Sale = (((ProfitPer * Cost) / 100) + Cost) * Rate
                                    End If
                                End If
                            End If
                            ' On offer lines Sale keeps the value read from the cell and is only
                            ' passed through the rounding again.
                            .Cells("Sale").Value = RoundAmountValueUpDown(CDec(Sale), txtRoundValue.Text, 50.0)

                            bQuantity = True

                        Case "Disc%"
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            ' Charge is the part of the supplier discount left after the customer
                            ' discount: Disc% 15 and CDisc% 5 give Charge 10.
                            .Cells("Charge").Value = .Cells("Disc%").Value - .Cells("CDisc%").Value
                            blnOut = False
                            ' Repeats the Cost pricing so that a change in discount also reprices
                            ' Sale.
                            If .Cells("Offer").Value = False Then
                                If pCurrentConfig.Substring(11, 1) = 1 Then
                                    Cost = Cost - ((Cost * DiscPer) / 100)
                                    If .Cells("SaleCurr").Value = cboComCurrency.SelectedValue Then
                                        Sale = (((ProfitPer * Cost) / 100) + Cost)
                                    Else
                                        Sale = (((ProfitPer * Cost) / 100) + Cost) * Rate
                                    End If
                                Else
                                    If .Cells("SaleCurr").Value = cboComCurrency.SelectedValue Then
                                        Sale = (((ProfitPer * Cost) / 100) + Cost)
                                    Else
                                        Sale = (((ProfitPer * Cost) / 100) + Cost) * Rate
                                    End If
                                End If
                            End If
                            .Cells("Sale").Value = RoundAmountValueUpDown(CDec(Sale), txtRoundValue.Text, 50.0)
                            bQuantity = True
                        Case "CDisc%"
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            .Cells("Charge").Value = .Cells("Disc%").Value - .Cells("CDisc%").Value
                            blnOut = False
                            bQuantity = True
                        Case "Charge"
                            If blnOut = True Then Exit Sub
                            blnOut = True
                            ' Inverse of the Charge rule: Charge 10 plus CDisc% 5 sets Disc% back
                            ' to 15.
                            .Cells("Disc%").Value = .Cells("Charge").Value + .Cells("CDisc%").Value
                            blnOut = False
                            bQuantity = True
                    End Select

                    ' Net Total is quantity times unit price less the discount. Local purchases
                    ' use Cost and foreign ones use Initial. Cost 20, Qty 5 and Disc% 10 give (20
                    ' * 5 / 100) * 90 = 90.
                    If bQuantity = True Then
                        If RbtnLocal.Checked = True Then
                            .Cells("Net Total").Value = (((.Cells("Cost").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value))
                        Else
                            .Cells("Net Total").Value = (((.Cells("Initial").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value))
                        End If
                    End If

                    ' The whole row is written back, not just the edited column. The row is
                    ' matched on its Id, product code and this workstation, so other stations'
                    ' staging rows are not touched.
                    CommandUpdate = New SqlCommand
                    With CommandUpdate
                        .Connection = objConn
                        .CommandText = _
                        "UPDATE ComDetailsTemp " & _
                        "SET Quantity = @Qty, Offer = @Offer, ExpDate = @ExpDate, Discount = @Discount, CDiscount = @CDiscount, Cost = @Cost, CostCurr = @CostCurr, Sale = @Sale, SaleCurr = @SaleCurr, Vat = @Vat, WareNo = @WareNo, Siz = @Siz, Col = @Col, Initial = @Initial, VolNo = @VolNo, ProdNote = @ProdNote " & _
                        "WHERE Id = @Id AND ProdNumber = @Code AND StationId = @StationId "
                    End With
                    CommandUpdate.Parameters.AddWithValue("@Code", .Cells("Code").Value)
                    CommandUpdate.Parameters.AddWithValue("@Qty", .Cells("Qty").Value)
                    CommandUpdate.Parameters.AddWithValue("@Offer", .Cells("Offer").Value)
                    CommandUpdate.Parameters.AddWithValue("@ExpDate", .Cells("Expiry").Value)
                    CommandUpdate.Parameters.AddWithValue("@Discount", .Cells("Disc%").Value)
                    CommandUpdate.Parameters.AddWithValue("@CDiscount", .Cells("CDisc%").Value)
                    CommandUpdate.Parameters.AddWithValue("@Cost", .Cells("Cost").Value)
                    ' Every line takes its cost currency from the header currency combo, not from
                    ' a grid cell.
                    CommandUpdate.Parameters.AddWithValue("@CostCurr", cboComCurrency.SelectedValue)
                    CommandUpdate.Parameters.AddWithValue("@Sale", .Cells("Sale").Value)
                    CommandUpdate.Parameters.AddWithValue("@SaleCurr", .Cells("SaleCurr").Value)
                    CommandUpdate.Parameters.AddWithValue("@VAT", .Cells("VAT").Value)
                    CommandUpdate.Parameters.AddWithValue("@WareNo", .Cells("WareNo").Value)
                    CommandUpdate.Parameters.AddWithValue("@Siz", .Cells("Siz").Value)
                    CommandUpdate.Parameters.AddWithValue("@Col", .Cells("Col").Value)
                    CommandUpdate.Parameters.AddWithValue("@Initial", .Cells("Initial").Value)
                    CommandUpdate.Parameters.AddWithValue("@VolNo", .Cells("VolNo").Value)
                    CommandUpdate.Parameters.AddWithValue("@Id", .Cells("Id").Value)
                    ' PcName identifies the workstation that owns these staging rows.
                    CommandUpdate.Parameters.AddWithValue("@StationId", PcName)
                    ' The note is sent as text, so a null Note cell is stored as an empty string
                    ' rather than DBNull.
                    CommandUpdate.Parameters.AddWithValue("@ProdNote", .Cells("Note").Value.ToString)

                    ' SQL errors are shown to the user and the grid keeps its values. The
                    ' connection is closed after the Try block whether or not the update
                    ' succeeded.
                    Try
                        objConn.Open()
                        CommandUpdate.ExecuteNonQuery()
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try
                    objConn.Close()
                End With
            ElseIf strCompare = "" And grdItemDetails.CurrentRow.Cells("Qty").Value <> 0 Then
                DeleteRecord()
            End If
        End If
        ' Totals and profit are recomputed after every change that reaches this point, including
        ' when the row was not in edit mode.
        CalculateTotals()
        CalculateProfit()
    End Sub
    ''' <summary>
    ''' Deletes the grid's current line from ComDetailsTemp and then from the grid. A Qty cell drawn
    ''' in red marks a line that may not be deleted.
    ''' </summary>
    Private Sub DeleteRecord()
        'Delete Command
        If grdItemDetails.CurrentRow.Cells("Qty").Style.ForeColor = Color.Red Then
            MsgBox("You Can Not Delete This Record!")
        Else
            ' A fully blank row, with an empty description and zero quantity, has nothing stored
            ' and is left alone.
            If grdItemDetails.CurrentRow.Cells("Description").Value <> "" OrElse grdItemDetails.CurrentRow.Cells("Qty").Value <> 0 Then
                Dim CommandDelete As SqlCommand
                CommandDelete = New SqlCommand
                With CommandDelete
                    .Connection = objConn
                    .CommandText = _
                    "DELETE FROM ComDetailsTemp " & _
                    "WHERE ProdNumber = @ProdNumber AND Id = @Id AND StationId = @StationId "
                    With .Parameters
                        .AddWithValue("@Prodnumber", grdItemDetails.CurrentRow.Cells("Code").Value)
                        .AddWithValue("@Id", grdItemDetails.CurrentRow.Cells("Id").Value)
                        .AddWithValue("@StationId", PcName)
                    End With
                    ' On a SQL error the connection is closed and the method exits before the grid
                    ' row is removed, so the grid and the table still match.
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try
                    objConn.Close()
                End With
                RemoveRowInGrd(grdItemDetails.CurrentRow)
                ' When the last line goes, a fresh empty row is added so entry can continue, and
                ' the purchase type group is unlocked again.
                If grdItemDetails.RowCount = 0 Then
                    AddGrdDataRowNew()
                    GrpBxType.Enabled = True
                End If
                CalculateTotals()
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' In new mode, changing the date refetches the next purchase number for that year from
    ''' ComTitle and copies the year into txtComYear.
    ''' </summary>
    Private Sub txtComDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComDate.ValueChanged
        If btnNew.Text = "&Save" Then
            txtComNo.Text = FillInvAutoNbr("ComTitle", "ComNo", "ComYear", txtComDate.Value.Year, objConn, "")
            txtComYear.Text = txtComDate.Value.Year
        End If
    End Sub

    ''' <summary>
    ''' Left and Right arrows and Enter move focus along the header in the order supplier button,
    ''' reference, date, currency, payment type, limit, grid.
    ''' </summary>
    Private Sub txtReference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReference.KeyDown
        If e.KeyCode = Keys.Right Then
            txtComDate.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            btnSuppliersList.Focus()
        End If
    End Sub
    Private Sub txtReference_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReference.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            txtComDate.Focus()
        End If
    End Sub

    Private Sub txtComDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComDate.KeyDown
        If e.KeyCode = Keys.Left Then
            Me.txtReference.Focus()
        End If
    End Sub
    Private Sub txtComDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Focus skips the currency combo when it is disabled or hidden.
            If cboComCurrency.Enabled = True And cboComCurrency.Visible = True Then
                cboComCurrency.Focus()
            Else
                cboPayType.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In edit modes, the currency name is copied to the three labels and the latest rate is loaded
    ''' into txtRate.
    ''' </summary>
    Private Sub cboComCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboComCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            lblLL1.Text = cboComCurrency.Text
            lblLL2.Text = cboComCurrency.Text
            lblLL3.Text = cboComCurrency.Text
            ' The rate is shown in full and later read back from this text.
            txtRate.Text = SelectLastRate(cboComCurrency.SelectedValue).ToString()

            Dim CommandUpdateCostCurr As SqlCommand
            CommandUpdateCostCurr = New SqlCommand
            ' Relabels the cost currency of every staging line of this purchase number and year at
            ' this station, so the stored lines match the header.
            With CommandUpdateCostCurr
                .Connection = objConn
                .CommandText = _
                "UPDATE ComDetailsTemp " & _
                "SET CostCurr =  @CostCurr " & _
                "WHERE ComNo = @ComNo AND ComYear = @ComYear AND StationId = @StationId "
                .Parameters.AddWithValue("@CostCurr", cboComCurrency.SelectedValue)
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                .Parameters.AddWithValue("@StationId", PcName)
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
                objConn.Close()
            End With

            ' Each expense row is switched to the new currency and given the same rate.
            For i As Integer = 0 To grdExpDetails.RowCount - 1
                grdExpDetails.Rows(i).Cells("Currency").Value = cboComCurrency.Text
                grdExpDetails.Rows(i).Cells("CurrNo").Value = cboComCurrency.SelectedValue
                grdExpDetails.Rows(i).Cells("Rate").Value = CDec(txtRate.Text)
            Next
        End If
    End Sub
    Private Sub cboComCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboComCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            cboPayType.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtComDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Setting Handled for every key blocks typed characters in the combo, so a value can only be
    ''' chosen with the arrow keys or the mouse. Enter moves on to the payment type.
    ''' </summary>
    Private Sub cboComCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboComCurrency.KeyPress
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then cboPayType.Focus()
    End Sub

    Private Sub cboPayType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPayType.KeyDown
        If e.KeyCode = Keys.Right Then
            cboComLimit.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            If cboComCurrency.Enabled = True Then
                cboComCurrency.Focus()
            Else
                txtComDate.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub
    Private Sub cboPayType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPayType.KeyPress
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then cboComLimit.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the limit combo selects the Description cell of the first grid row so item entry can
    ''' start there.
    ''' </summary>
    Private Sub cboComLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboComLimit.KeyDown
        If e.KeyCode = Keys.Right Then
            grdItemDetails.Focus()
            grdItemDetails.Item("Description", 0).Selected = True
        ElseIf e.KeyCode = Keys.Left Then
            cboPayType.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub
    Private Sub cboComLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboComLimit.KeyPress
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then
            grdItemDetails.Focus()
            grdItemDetails.Item("Description", 0).Selected = True
        End If
    End Sub

#Region "Discount"
    ''' <summary>
    ''' The global discount only feeds the totals, so only CalculateTotals is rerun, and only in
    ''' edit modes.
    ''' </summary>
    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then CalculateTotals()
    End Sub
#End Region

    Private Sub RbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnLocal.CheckedChanged
        ' Ignored while the form is still loading.
        If pFormFinishLoading = False Then Exit Sub
        Dim strInitiate As String = ""
        ' Shipping, travel, VAT and invoice total fields are used only when the character at index
        ' 15 of pCurrentConfig is 1. They are shown only for foreign purchases, because the
        ' Initial-to-Cost percentage is built from them.
        If pCurrentConfig.Substring(15, 1) = 1 Then
            If RbtnLocal.Checked = False Then
                lblExpenses.Visible = True
                lblTotInv.Visible = True
                lblTravel.Visible = True
                lblVAT.Visible = True
                txtShipping.Visible = True
                txtTotInvoice.Visible = True
                txtTravel.Visible = True
                txtVAT.Visible = True
                PnlShipp.Visible = True
                strInitiate = "Initial"
            Else
                lblExpenses.Visible = False
                lblTotInv.Visible = False
                lblTravel.Visible = False
                lblVAT.Visible = False
                txtShipping.Visible = False
                txtTotInvoice.Visible = False
                txtTravel.Visible = False
                txtVAT.Visible = False
                PnlShipp.Visible = False
                strInitiate = "Cost"
            End If
        Else
            PnlShipp.Visible = False
        End If
        ' The grid columns are resized after every switch, whichever configuration applies.
        ResizeGrdComColumns()
    End Sub

    ''' <summary>
    ''' Lists the sale bills waiting in the import database's ExportSale table. The combo and its
    ''' import and delete buttons are hidden when there are none.
    ''' </summary>
    Private Sub FillCboImportSale()
        Dim Adp As New OleDbDataAdapter
        Dim Dt As New DataTable
        With Adp
            .SelectCommand = New OleDbCommand
            .SelectCommand.Connection = AccessConnImport
            ' STR turns each number into a space-padded string and LTRIM removes the padding, so
            ' bill 12 shows as "12/" followed by its year.
            .SelectCommand.CommandText = "SELECT DISTINCT LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) AS NoYear " & _
                                        "FROM ExportSale"
            ' Any exception from the fill or the binding is caught with no message, and the
            ' controls keep their current visibility.
            Try
                .Fill(Dt)
                If Dt.Rows.Count = 0 Then
                    cboImportSale.Visible = False
                    btnImport.Visible = False
                    btnDelSale.Visible = False
                    Exit Sub
                Else
                    cboImportSale.Visible = True
                    btnImport.Visible = True
                    btnDelSale.Visible = True
                End If
                With cboImportSale
                    .DataSource = Dt
                    .DisplayMember = "NoYear"
                    .ValueMember = "NoYear"
                    ' The first bill is preselected when the list is not empty.
                    .SelectedIndex = 0
                End With
            Catch ex As Exception
            End Try
        End With
    End Sub

End Class
