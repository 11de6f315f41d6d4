Imports MultiLibrary.AlvetraClass

Partial Public Class ItemsList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens as the items list, or as the price and quantity editor when the menu set pFormName
    ''' to "ChangeQtysPrices"; the filter lists start on their first choice.
    ''' </summary>
    Private Sub ItemsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' Only the exact value "ChangeQtysPrices" opens the editor; any other value, empty
        ' included, opens the plain list.
        If pFormName = "ChangeQtysPrices" Then
            ' Clearing pFormName means the next open shows the list unless the menu sets the value
            ' again.
            pFormName = ""
            Me.Tag = "ChangeQuantity"
            lblTitle.Text = "Change Price"
            btnPrint.Text = "&Modify"
            btnPrint.Image = My.Resources.Modif
            MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MChangePrice})
            MainMenu.MChangePrice.ForeColor = Color.Blue
        Else
            Me.Tag = "ListofItems"
            lblTitle.Text = "List of Items"
            MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MItemsL})
            MainMenu.MItemsL.ForeColor = Color.Blue
        End If

        FillCboCurrency(cboCurr, False)
        cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        ' The format shows two to six decimals, so a rate of 1507.5 displays as 1,507.50.
        txtRate.Text = CDec(SelectLastRate(cboCurr.SelectedValue)).ToString("#,##0.00####")

        For Each cbo As ComboBox In New ComboBox() {cboVat, cboNSSF, cboAllowDisc, cboProductions, cboQty1, cboPrice1}
            cbo.SelectedIndex = 0
        Next
        ' These two lists start on their second entry, so each needs at least two items or the
        ' assignment throws.
        cboQty2.SelectedIndex = 1
        cboPrice2.SelectedIndex = 1

        FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' Items, quantity, and cost and sale value of the rows shown, the values brought to the
    ''' currency chosen in cboCurr through each row's rate.
    ''' </summary>
    Private Sub CalculateItemQty()
        Dim Curr As String = ""
        ' The currency symbol is added only when pCurrentConfig does not start with 0 and a
        ' currency is selected.
        If pCurrentConfig.Substring(0, 1) <> 0 AndAlso cboCurr.SelectedItem IsNot Nothing Then Curr = " " & cboCurr.SelectedItem.Item("CurrSymb")
        ' Commas are removed because Val stops at the first one: "1,507.50" would read as 1, but
        ' after the replace it reads 1507.5.
        Dim decRate As Decimal = Val(txtRate.Text.Replace(",", ""))
        ' An empty or unreadable rate gives 0, and 1 then leaves the values unconverted instead of
        ' dividing by zero.
        If decRate = 0 Then decRate = 1

        Dim TotQty As Double = 0, TotCost As Double = 0, TotSale As Double = 0
        ' Without both rate columns, cost and sale stay 0 while items and quantity are still
        ' totalled.
        Dim blnValues As Boolean = grdListStock.Columns.Contains("CRate") And grdListStock.Columns.Contains("SRate")
        For i As Integer = 0 To grdListStock.RowCount - 1
            With grdListStock.Rows(i)
                Dim dblQty As Double = Val(.Cells("Qty").Value.ToString)
                TotQty += dblQty
                If blnValues Then
                    ' Each row is converted by its own rate and then divided by the chosen rate:
                    ' qty 3, cost 10, CRate 1500 and decRate 1500 give 30.
                    TotCost += dblQty * Val(.Cells("Cost").Value.ToString) * Val(.Cells("CRate").Value.ToString) / decRate
                    TotSale += dblQty * Val(.Cells("Sale").Value.ToString) * Val(.Cells("SRate").Value.ToString) / decRate
                End If
            End With
        Next

        txtTotItems.Text = "Total Items: " & grdListStock.RowCount.ToString("n0")
        txtTotQty.Text = "Total Qty: " & TotQty.ToString("n")
        txtTotCost.Text = "Total Cost: " & TotCost.ToString("n") & Curr
        txtTotSale.Text = "Total Sale: " & TotSale.ToString("n") & Curr
    End Sub

End Class
