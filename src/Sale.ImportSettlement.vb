' Lets the sale form pull an exported return into the bill being edited, and runs the settlement
' panel where paid and returned amounts are entered. An import copies the selected return's lines
' from the Access export table into BillDetailsTemp on SQL Server, reprices their cost from Stock,
' then refreshes the grid and totals. The settlement boxes move focus among themselves by arrow
' keys, reformat themselves on Leave and recompute the discount and profit labels. Temporary rows
' are keyed by bill number, bill year and a station id made of PcName plus "Sale", and most
' handlers act only while btnNew or btnModify reads "&Save".
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

    'DECLARATION
#Region "Return Import"
    ''' <summary>
    ''' Runs two steps in a fixed order: the Access insert writes the rows, then the SQL Server
    ''' update finds them by the same bill number, year and station id, so both steps must use
    ''' identical keys.
    ''' </summary>
    Private Sub ImportFromReturn()

        'SET RBTN RETURN IS THE SELECTED
        RbtnReturn.Checked = True

        'SQL
        Dim AccessCmdExport As New OleDb.OleDbCommand
        With AccessCmdExport
            .Connection = AccessConnExport
            ' Jet's IN '' [ODBC;...] clause sends the selected rows straight into the SQL Server
            ' table with Windows authentication. Quantity - Quantity*2 negates each quantity, so 3
            ' becomes -3 and returned lines subtract from the bill. Sale starts equal to Cost, and
            ' WareNo is fixed at 1. A return is matched by its number and year joined as text:
            ' RetNo 12 with RetYear 7 gives "12/7".
            .CommandText = "INSERT INTO BillDetailsTemp IN ''" _
                & " [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes] " _
                & "SELECT ? AS BillNo, " _
                & "? AS BillYear, " _
                & "'Return'" & " AS BillType, " _
                & "ProdNumber, (Quantity - (Quantity*2)) AS Quantity, ExpDate, " _
                & "Discount, " & "Cost, Cost AS Sale" & ", Vat, 1 AS WareNo, Id, " & "'" & PcName & "Sale' AS StationId, Siz, Col " _
                & "FROM ExportReturn " _
                & "WHERE LTRIM(STR(RetNo))+'/'+LTRIM(STR(RetYear)) = ? " _
                & "ORDER BY ProdNumber "  'SELECT DATA FROM EXPORT RETURN INSERT INTO BILL DETAILS TEMP TO USE IT FOR ADD RETURN DESIGN
            ' OleDb parameters are positional, so these three calls must stay in the same order as
            ' the ? marks: bill number, bill year, return key.
            .Parameters.AddWithValue("?", txtInvNo.Text)
            .Parameters.AddWithValue("?", txtInvYear.Text)
            ' Needs a return selected in the combo, because the key is read from that item's
            ' NoYear field.
            .Parameters.AddWithValue("?", Convert.ToString(cboImportReturn.SelectedItem("NoYear")))

            AccessConnExport.Open()
            Try
                ' A failed insert is reported with the marker " 1 ", and the cost update below
                ' still runs.
                .ExecuteNonQuery()
            Catch objexp As OleDb.OleDbException
                MsgBox(objexp.Message & " 1 ")
            End Try
            AccessConnExport.Close()
        End With

        Dim sqlcmd As New SqlCommand
        With sqlcmd
            .Connection = objConn
            ' Replaces the copied cost with the stock average cost converted into the bill's rate:
            ' AvgCost 10 in a currency at rate 1500, with txtRate 1500, stays 10, while with
            ' txtRate 1 it becomes 15000.
            .CommandText = "UPDATE BillDetailsTemp SET Cost = (b.AvgCost * c.CurrRate) / @Rate " _
                         & "FROM   BillDetailsTemp a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber " _
                         & "                         INNER JOIN Currencys c ON b.AvgCostCurr = c.CurrNo " _
                         & "WHERE  a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.StationId = @StationId "

            With .Parameters
                ' CDec throws here on a non-numeric rate, before the connection is opened.
                .AddWithValue("@Rate", CDec(txtRate.Text))
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@StationId", PcName & "Sale")
            End With

            objConn.Open()
            Try
                .ExecuteNonQuery()
                ' The grid and totals are refreshed only when the update succeeds, since both
                ' calls are inside the Try.
                Me.FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
                Me.CalculateTotals(False)
            Catch objExp As SqlException
                MessageBox.Show(objExp.Message & " 2 ")
            End Try
            objConn.Close()
        End With
    End Sub
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Me.ImportFromReturn()
    End Sub

    ''' <summary>
    ''' Deletes every ExportReturn row matching the selected return's "number/year" key, using the
    ''' same expression as the import.
    ''' </summary>
    Private Sub btnDelSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelReturn.Click
        If MessageBox.Show("Are You Sure You Want To Delete The Exported Return?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim AccessCmdDel As New OleDb.OleDbCommand

            With AccessCmdDel
                .Connection = AccessConnExport
                .CommandText = "DELETE FROM ExportReturn " _
                                & "WHERE LTRIM(STR(RetNo))+'/'+LTRIM(STR(RetYear)) = ?"
                .Parameters.AddWithValue("?", Convert.ToString(cboImportReturn.SelectedItem("NoYear")))

                AccessConnExport.Open()
                Try
                    .ExecuteNonQuery()
                Catch objexp As OleDb.OleDbException
                    MsgBox(objexp.Message & " Del")
                End Try
                AccessConnExport.Close()
            End With
            ' Reloads the combo so the deleted return no longer appears; the reload runs even when
            ' the delete failed.
            Me.FillCboImportReturn()
        End If
    End Sub

    ''' <summary>
    ''' Reprices only in edit state, when one of the two buttons reads "&amp;Save".
    ''' </summary>
    Private Sub ckBxWSale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWSale.CheckedChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Me.UpdateCostSale(Me.blnIsCreditNote)
        End If
    End Sub
    ''' <summary>
    ''' The checkbox picks the price column by name, and the same name also chooses its currency
    ''' column: when checked, Sale = WSale * rate of WSaleCurr / txtRate. Cost is refreshed the same
    ''' way as on import.
    ''' </summary>
    Private Sub UpdateCostSale(ByVal IsReturn As Boolean)
        Dim pPrice As String = "Sale"
        If ckBxWSale.Checked = True Then
            pPrice = "WSale"
        End If

        Dim sqlCmdCost As New SqlCommand
        With sqlCmdCost
            .Connection = objConn
            ' The IsReturn filter limits the update to return rows or to sale rows, and a null
            ' flag counts as 0, meaning a sale row.
            .CommandText = "UPDATE BillDetailsTemp SET Cost = (b.AvgCost*c.CurrRate)/@Rate, " _
                        & "       Sale = (b." & pPrice & "*d.CurrRate)/@Rate " _
                        & "FROM   BillDetailsTemp a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber " _
                        & "                         INNER JOIN Currencys c ON b.AvgCostCurr = c.CurrNo " _
                        & "                         INNER JOIN Currencys d ON b." & pPrice & "Curr = d.CurrNo " _
                        & "WHERE  a.BillNo = @BillNo And a.BillYear = @BillYear AND a.StationId = @StationId " _
                        & "       AND COALESCE(a.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " "

            With .Parameters
                .AddWithValue("@Rate", CDec(txtRate.Text))
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@StationId", PcName & "Sale")
            End With
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch objexp As SqlException
                MsgBox(objexp.Message)
            End Try
            objConn.Close()
        End With
        ' The grid is refilled even if the update failed, and AddGrdDataRowNew runs after the
        ' refill.
        Me.FillgrdDetails("BillDetailsTemp", Me.blnIsCreditNote)
        AddGrdDataRowNew()
    End Sub

#End Region
#Region "Settlment"
    Private Sub txtSettLL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSettLL.Enter
        ' Entering the paid box shows the bill total, in two decimals, on the customer display.
        Call pFillCustemerDisplay("Total", CDec(txtTotalTTC.Text).ToString("n2"))
    End Sub

    ''' <summary>
    ''' One handler serves six boxes laid out in two rows: paid LL, US, currency combo, rate; and
    ''' return LL, US, currency combo, rate. Right moves along a row, and Down or Enter moves from
    ''' the paid row to the return row. From a return box, Down or Enter goes to btnCash. Right from
    ''' txtSettRate wraps to txtRetLL, and Left from txtRetLL goes back to txtSettRate.
    ''' </summary>
    Private Sub txtSettLL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSettLL.KeyDown, txtSettRate.KeyDown, txtRetRate.KeyDown, txtRetUS.KeyDown, txtSettUS.KeyDown, txtRetLL.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            If CType(sender, TextBox) Is txtSettLL Then
                txtRetLL.Focus()
                txtRetLL.SelectAll()
                ' The Focus call above fires txtSettLL's Leave first, which rewrites the text as a
                ' number or "0.00", so CDec can read it here.
                pFillCustemerDisplay("Paid", CDec(txtSettLL.Text).ToString("n2"))
            ElseIf CType(sender, TextBox) Is txtRetLL Then
                btnCash.Focus()
                ' A hidden cash button takes no focus: the box is then not yet reformatted by its Leave.
                pFillCustemerDisplay("Return", CDec(IIf(IsNumeric(txtRetLL.Text), txtRetLL.Text, 0)).ToString("n2"))

            ElseIf CType(sender, TextBox) Is txtSettUS Then
                txtRetUS.Focus()
                txtRetUS.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetUS Then
                btnCash.Focus()
                ' Shows the return LL amount, not the box the key was pressed in.
                pFillCustemerDisplay("Return", CDec(txtRetLL.Text).ToString("n2"))

            ElseIf CType(sender, TextBox) Is txtSettRate Then
                txtRetRate.Focus()
                txtRetRate.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetRate Then
                btnCash.Focus()
                pFillCustemerDisplay("Return", CDec(txtRetLL.Text).ToString("n2"))

            End If
        ElseIf e.KeyCode = Keys.Right Then
            If CType(sender, TextBox) Is txtSettLL Then
                txtSettUS.Focus()
                txtSettUS.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetLL Then
                txtRetUS.Focus()
                txtRetUS.SelectAll()
            ElseIf CType(sender, TextBox) Is txtSettUS Then
                cboSettCurr.Focus()
            ElseIf CType(sender, TextBox) Is txtRetUS Then
                cboRetCurr.Focus()
            ElseIf CType(sender, TextBox) Is txtSettRate Then
                txtRetLL.Focus()
                txtRetLL.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetRate Then
                btnCash.Focus()
                pFillCustemerDisplay("Return", CDec(txtRetLL.Text).ToString("n2"))

            End If
        ElseIf e.KeyCode = Keys.Up Then
            If CType(sender, TextBox) Is txtSettLL Or CType(sender, TextBox) Is txtSettUS Or CType(sender, TextBox) Is txtSettRate Then
                grdDetails.Focus()
                ' Expects the bill grid to hold at least one row, since RowCount - 1 is used as
                ' the row index.
                grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
            ElseIf CType(sender, TextBox) Is txtRetLL Then
                txtSettLL.Focus()
                txtSettLL.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetUS Then
                txtSettUS.Focus()
                txtSettUS.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetRate Then
                txtSettRate.Focus()
                txtSettRate.SelectAll()
            End If
        ElseIf e.KeyCode = Keys.Left Then
            If CType(sender, TextBox) Is txtSettLL Then
                grdDetails.Focus()
                grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
            ElseIf CType(sender, TextBox) Is txtSettUS Then
                txtSettLL.Focus()
                txtSettLL.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetLL Then
                txtSettRate.Focus()
                txtSettRate.SelectAll()
            ElseIf CType(sender, TextBox) Is txtRetUS Then
                txtRetLL.Focus()
                txtRetLL.SelectAll()
            ElseIf CType(sender, TextBox) Is txtSettRate Then
                cboSettCurr.Focus()
            ElseIf CType(sender, TextBox) Is txtRetRate Then
                cboRetCurr.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every box is rewritten in two-decimal form. Text that is not a number becomes "1.00" in a
    ''' rate box and "0.00" in an amount box, so later CDec calls on these boxes succeed.
    ''' </summary>
    Private Sub txtSettLL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSettLL.Leave, txtRetRate.Leave, txtSettRate.Leave, txtRetUS.Leave, txtSettUS.Leave, txtRetLL.Leave
        If CType(sender, TextBox) Is txtRetRate Or CType(sender, TextBox) Is txtSettRate Then
            Try
                CType(sender, TextBox).Text = CDec(CType(sender, TextBox).Text).ToString("n2")
            Catch objexp As Exception
                CType(sender, TextBox).Text = "1.00"
            End Try
        Else
            Try
                CType(sender, TextBox).Text = CDec(CType(sender, TextBox).Text).ToString("n2")
            Catch objexp As Exception
                CType(sender, TextBox).Text = "0.00"
            End Try
        End If
        If CType(sender, TextBox) Is txtRetLL Then
            Me.CalculateReturnCashDiscProfit()
        Else
            Me.CalculateReturnCashDiscProfit(True)
        End If

    End Sub
    ''' <summary>
    ''' Profit is the total minus the cost converted to the bill's rate: txtTotal 120 with TotalCost
    ''' 100 at equal rates gives 20, which is 20%. Discount is the real total converted minus the
    ''' total with VAT: 200 against 180 gives 20, which is 10% of 200.
    ''' </summary>
    Private Sub CalculateReturnCashDiscProfit(Optional ByVal pChangeReturnLL As Boolean = False)
        Dim pDisc As Decimal = 0, pCash As Decimal = 0

        If grdSettlment.RowCount <> 0 Then
            pDisc = FCashAmount("Disc")
            pCash = FCashAmount("Cash")
        End If

        Dim blnIsSave As Boolean = False
        ' Outside edit state blnIsSave stays False, so the Else branch only sets the default
        ' again.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then blnIsSave = True Else If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then blnIsSave = False

        Dim DecProfit, DecDisc As Decimal
        ' Any parse failure is swallowed. Decimal locals start at 0, so if the profit line
        ' succeeds and the discount line throws, the profit keeps its value and the discount stays
        ' 0.
        Try
            DecProfit = CDec(CDec(txtTotal.Text) - (TotalCost * CDbl(txtRate.Text) / SaleCurrentRate))
            DecDisc = CDec(CDbl(txtRealTot.Text) * CDbl(txtRate.Text) / SaleCurrentRate - CDec(txtTotalTTC.Text))
        Catch objexp As Exception

        End Try

        If PanelSaleDisc.Visible = True Then
            If DecDisc >= 0 Then
                lblDisc.Text = "Disc.:"
                lblDisc.ForeColor = Color.Red
                txtDisc.Text = DecDisc.ToString("n2")
                txtDisc.ForeColor = Color.Red

                lblDiscPer.Visible = True
                If CDbl(txtRealTot.Text) = 0 Then
                    lblDiscPer.Text = "0.00" & "%"
                Else
                    lblDiscPer.Text = CDec(DecDisc * 100 / (CDbl(txtRealTot.Text) * CDbl(txtRate.Text) / SaleCurrentRate)).ToString("n2") & "%"
                End If
            ElseIf DecDisc < 0 Then
                lblDisc.Text = "Extra:"
                lblDisc.ForeColor = Color.Blue
                ' DecDisc - 2*DecDisc is the absolute value of a negative amount: -5 is shown as
                ' an extra of 5.
                txtDisc.Text = (DecDisc - (2 * DecDisc)).ToString("n2")
                txtDisc.ForeColor = Color.Blue
                lblDiscPer.Visible = False
            End If
        End If

        If blnIsSave = True Then
            If DecProfit >= 0 Then
                lblProfit.Text = "Profit:"
                lblProfit.ForeColor = Color.Blue
                txtProfit.Text = DecProfit.ToString("n2")
                txtProfit.ForeColor = Color.Blue
                lblProfitPer.Visible = True
                ' A zero total cost shows 0.00% instead of dividing by zero.
                If TotalCost = 0 Then
                    lblProfitPer.Text = "0.00" & "%"
                Else
                    lblProfitPer.Text = (CDec(DecProfit * 100) / TotalCost).ToString("n2") & "%"
                End If
            ElseIf DecProfit < 0 Then
                lblProfit.Text = "Loss:"
                lblProfit.ForeColor = Color.Red
                txtProfit.Text = (DecProfit - (2 * DecProfit)).ToString("n2")
                txtProfit.ForeColor = Color.Red
                lblProfitPer.Visible = False
            End If
        Else
            ' When not editing, the stored profit text is kept as it is, and only its label and
            ' colour follow its sign.
            If PanelSaleProfit.Visible = True Then
                lblProfitPer.Visible = False
                If CDbl(txtProfit.Text) < 0 Then
                    lblProfit.Text = "Loss:"
                    lblProfit.ForeColor = Color.Red
                    txtProfit.ForeColor = Color.Red
                Else
                    lblProfit.Text = "Profit:"
                    lblProfit.ForeColor = Color.Blue
                    txtProfit.ForeColor = Color.Blue
                End If
            End If
        End If
    End Sub
    Private Sub cboRetCurr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRetCurr.KeyDown
        If e.KeyCode = Keys.Right Then
            ' Marking the key as handled stops the combo from also acting on the arrow while focus
            ' moves to the rate box.
            e.Handled = True
            txtRetRate.Focus()
            txtRetRate.SelectAll()
        ElseIf e.KeyCode = Keys.Left Then
            e.Handled = True
            txtRetUS.Focus()
            txtRetUS.SelectAll()
        End If
    End Sub

    Private Sub cboSettCurr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSettCurr.KeyDown
        If e.KeyCode = Keys.Right Then
            e.Handled = True
            txtSettRate.Focus()
            txtSettRate.SelectAll()
        ElseIf e.KeyCode = Keys.Left Then
            e.Handled = True
            txtSettUS.Focus()
            txtSettUS.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' After a settlement entry focus rests on whichever button reads "&Save": Up or Left goes
    ''' back to the paid field. Enter presses the button itself.
    ''' </summary>
    Private Sub btnNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnNew.KeyDown, btnModify.KeyDown
        ' Only the button that currently reads "&Save" reacts, so the other button's arrow keys
        ' behave normally.
        If CType(sender, Button).Text = "&Save" And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Left) Then
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Down goes into the open settlement panel, Up to the last line of the bill.
    ''' </summary>
    Private Sub btnSettlement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSettlement.KeyDown
        ' Down works only while the settlement panel is shown. Up needs a non-empty grid so that
        ' the last-row index is valid.
        If e.KeyCode = Keys.Down And PanelSett.Visible Then
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        ElseIf e.KeyCode = Keys.Up And grdDetails.RowCount <> 0 Then
            grdDetails.Focus()
            grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
        End If
    End Sub

    Private Sub cboRetCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRetCurr.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' Loads a rate for the new currency only in edit state; otherwise the stored rate
            ' stays in the box.
            txtRetRate.Text = SelectLastRate(CInt(cboRetCurr.SelectedValue))
            Me.CalculateReturnCashDiscProfit(True)
        End If
    End Sub

    Private Sub cboSettCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSettCurr.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' Same as the return currency: sets the paid rate from SelectLastRate, then
            ' recalculates the labels.
            txtSettRate.Text = SelectLastRate(CInt(cboSettCurr.SelectedValue))
            Me.CalculateReturnCashDiscProfit(True)
        End If
    End Sub

#End Region

End Class
