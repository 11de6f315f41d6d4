' Adds a looked-up stock item to the Returns form's temporary bill lines and its grid, and lets
' the user override the calculated totals by hand. InsertRowToTableAndGrid reads the first row of
' pDTStockItems. It either inserts a new BillDetailsTemp row or adds to the quantity of a matching
' one, makes the same change in grdDetails, then recalculates totals and empties pDTStockItems.
' btnChangeTotals_Click snapshots the three totals into the doubleTxt* fields and unlocks two text
' boxes. Their Leave handlers then check edits against those snapshots and derive txtTotal as TTC
' minus VAT. The remaining handlers open the Barcode dialog in one of two modes and jump to the
' matching journal entry.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

#Region " Global Variables Declarations "

#End Region

#Region " Procedures & Functions "
    ''' <summary>
    ''' Uses only row 0 of pDTStockItems and writes the database before the grid, so a failed SQL
    ''' command leaves the grid untouched.
    ''' </summary>
    Private Sub InsertRowToTableAndGrid()
        If pDTStockItems.Rows.Count = 0 Then Exit Sub
        Dim BillId, i, j As Integer
        Dim IsNewItemRow As Boolean = True

        ' BillId is fetched on every call, but only the insert statement and a new grid row's Id
        ' cell use it.
        BillId = FillBillTmpAutoId()
        ' A result of 0 takes the insert path. Any other value is treated as the Id of an existing
        ' grid row and is matched against the "Id" cells further down.
        i = CheckExistItemInGrd("Return", "Out", "In", txtInvNo.Text, txtInvYear.Text)

        Dim Command As New SqlCommand
        With Command
            .Connection = objConn
            If i = 0 Then
                IsNewItemRow = True

                .CommandText = "INSERT INTO BillDetailsTemp " & _
                      "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId) " & _
                      "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Qty, @ExpDate, @Discount, @Cost, @Sale, @VAT, @WareNo, @Id, @StationId, @Siz, @Col, @PriceId) "

            Else
                IsNewItemRow = False

                ' Adds @Qty to the existing line. Each COALESCE makes a NULL column match a NULL
                ' parameter, so items without expiry, size or colour still find their row.
                .CommandText = "UPDATE BillDetailsTemp " & _
                               "SET    Quantity = Quantity + @Qty " & _
                               "WHERE BillNo = @BillNo " & _
                               "  AND BillYear = @BillYear " & _
                               "  AND ProdNumber = @ProdNumber " & _
                               "  AND BillType = @BillType " & _
                               "  AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                               "  AND VAT = @VAT " & _
                               "  AND WareNo = @WareNo " & _
                               "  AND StationId = @StationId " & _
                               "  AND COALESCE(Siz, 0) = COALESCE(@Siz, 0) " & _
                               "  AND COALESCE(Col, 0) = COALESCE(@Col, 0) " & _
                               "  AND PriceId = @PriceId "

            End If

            With .Parameters
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@ProdNumber", pDTStockItems.Rows(0).Item("ProdNumber"))
                ' The digit at position 36 of pCurrentConfig picks the "Sale" column when it is 0
                ' and "Price" otherwise. CDbl throws if that character is not numeric or if the
                ' string is shorter than 37 characters. The grid's Sale cell below uses the same
                ' choice.
                If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Sale"))
                Else
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Price"))
                End If
                .AddWithValue("@Cost", pDTStockItems.Rows(0).Item("LastCost"))
                .AddWithValue("@Discount", pDTStockItems.Rows(0).Item("Discount"))
                .AddWithValue("@VAT", pDTStockItems.Rows(0).Item("VAT"))
                .AddWithValue("@WareNo", pDTStockItems.Rows(0).Item("IteWare"))
                ' The update's WHERE clause also matches StationId, so only lines written with
                ' this same PcName suffix are merged.
                .AddWithValue("@StationId", PcName & "Return")
                .AddWithValue("@ExpDate", pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@Siz", pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", pDTStockItems.Rows(0).Item("IteCol"))
                .AddWithValue("@PriceId", pDTStockItems.Rows(0).Item("PriceId"))
                .AddWithValue("@Id", BillId)

                ' pQtyOut sets the direction: "Out" with +1 or "In" with -1. In the update branch
                ' that signed value is added to Quantity, so repeated "In" scans drive the
                ' quantity further negative.
                If pQtyOut Then
                    .AddWithValue("@BillType", "Out")
                    .AddWithValue("@Qty", "1")
                Else
                    .AddWithValue("@BillType", "In")
                    .AddWithValue("@Qty", "-1")
                End If
            End With

            ' On a SqlException the connection is closed and the method returns early. The grid is
            ' not changed and pDTStockItems is not cleared in that case.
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

        ' Held False while cells are written programmatically below, and set back to True before
        ' CalculateTotals runs.
        UpdateDataGridView = False
        With grdDetails.CurrentRow
            If IsNewItemRow Then
                .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                .Cells("Expiry").Value = pDTStockItems.Rows(0).Item("ExpDate")
                .Cells("Cost").Value = pDTStockItems.Rows(0).Item("LastCost")
                .Cells("Disc%").Value = pDTStockItems.Rows(0).Item("Discount")
                .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                    ' Displays the sale price including VAT. For example, Sale 10 with VAT 11
                    ' gives 10 * (0.11 + 1) = 11.1.
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Sale") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                Else
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Price") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                End If
                .Cells("Siz").Value = pDTStockItems.Rows(0).Item("IteSiz")
                .Cells("Col").Value = pDTStockItems.Rows(0).Item("IteCol")
                .Cells("PriceId").Value = pDTStockItems.Rows(0).Item("PriceId")
                .Cells("WareNo").Value = pDTStockItems.Rows(0).Item("IteWare")
                .Cells("Id").Value = BillId
                ' Type and Qty are taken from pRetrieveOldValues, not from pQtyOut, so they come
                ' from whatever that function returns for this grid.
                .Cells("Type").Value = pRetrieveOldValues(grdDetails, "Return", "BillType")
                .Cells("Qty").Value = pRetrieveOldValues(grdDetails, "Return", "Quantity")
                ' Net Total is Cost × Qty × (100 − Disc%) / 100. For example, Cost 20, Qty −1 and
                ' Disc% 10 give 20 × −1 / 100 × 90 = −18.
                .Cells("Net Total").Value = .Cells("Cost").Value * .Cells("Qty").Value / 100 * (100 - .Cells("Disc%").Value)
                ' Negative quantities (returned-in lines) are shown in red.
                If .Cells("Qty").Value < 0 Then
                    .DefaultCellStyle.ForeColor = Color.Red
                End If
            Else
                ' The item already has a line, so the row whose Id equals i gets the same ±1
                ' change that the SQL update applied, and its Net Total is recomputed. Only the
                ' first match is changed.
                With grdDetails
                    For j = 0 To .RowCount - 1
                        If .Rows(j).Cells("Id").Value = i Then
                            If pQtyOut Then
                                .Rows(j).Cells("Qty").Value += 1
                                .Rows(j).Cells("Net Total").Value = .Rows(j).Cells("Cost").Value * .Rows(j).Cells("Qty").Value / 100 * (100 - .Rows(j).Cells("Disc%").Value)
                            Else
                                .Rows(j).Cells("Qty").Value -= 1
                                .Rows(j).Cells("Net Total").Value = .Rows(j).Cells("Cost").Value * .Rows(j).Cells("Qty").Value / 100 * (100 - .Rows(j).Cells("Disc%").Value)
                            End If
                            Exit For
                        End If
                    Next
                End With
                ' The current row stays the entry row. Its Description is blanked because the scan
                ' was merged into an existing line.
                .Cells("Description").Value = ""
            End If
        End With

        UpdateDataGridView = True
        CalculateTotals()
        CheckExpiryDate()
        ' Sends Enter after the commit only when the last grid row's Qty is non-zero.
        If grdDetails.Rows(grdDetails.RowCount - 1).Cells("Qty").Value <> 0 Then
            SendKeysAfterCommit(Me, "{ENTER}")
        End If
        ' Emptying the table makes the Count = 0 guard at the top skip any repeat call until a new
        ' item is loaded.
        pDTStockItems.Clear()
        pDTStockItems.Dispose()
    End Sub

#End Region

#Region " Form Controls Events "

    ''' <summary>
    ''' Runs only while editing (btnClose reads "&amp;Cancel") and after btnChangeTotals has been
    ''' pressed, which disables that button. The typed VAT is reformatted to two decimals, and
    ''' unparsable text becomes 0.00. If the snapshot is zero, either sign is accepted.
    ''' </summary>
    Private Sub txtTotalVAT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalVAT.Leave
        If btnClose.Text = "&Cancel" Then
            If btnChangeTotals.Enabled = False Then
                Try
                    txtTotalVAT.Text = CDec(txtTotalVAT.Text).ToString("n2")
                Catch ex As Exception
                    txtTotalVAT.Text = "0.00"
                End Try
                If doubleTxtTotalVat > 0 And CDec(txtTotalVAT.Text) < 0 Then
                    MsgBox("Invalid amount!, Total VAT can not be less than Zero", vbInformation, "Attention")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalVAT.Focus()
                    txtTotalVAT.SelectAll()
                ElseIf doubleTxtTotalVat < 0 And CDec(txtTotalVAT.Text) > 0 Then
                    MsgBox("Invalid amount!, Total VAT can not be more than Zero", vbInformation, "Attention")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalVAT.Focus()
                    txtTotalVAT.SelectAll()
                ElseIf doubleTxtTotal >= 0 And (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)) < 0 Then
                    MsgBox("Invalid amount!, Total can not be less than Zero", vbInformation, "Attention")
                    txtTotal.Text = CDec(doubleTxtTotal).ToString("n2")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalVAT.Focus()
                    txtTotalVAT.SelectAll()
                ElseIf doubleTxtTotal < 0 And (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)) >= 0 Then
                    MsgBox("Invalid amount!, Total can not be more than Zero", vbInformation, "Attention")
                    txtTotal.Text = CDec(doubleTxtTotal).ToString("n2")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalVAT.Focus()
                    txtTotalVAT.SelectAll()
                Else
                    ' Otherwise the net total is derived from the two edited boxes. For example,
                    ' TTC 118.00 and VAT 18.00 give 100.00.
                    txtTotal.Text = (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)).ToString("n2")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' While a new or modified bill is being saved, Enter moves focus from VAT to TTC. The TTC
    ''' handler moves it back, so Enter toggles between the two boxes.
    ''' </summary>
    Private Sub txtTotalVAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalVAT.KeyDown
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyData = Keys.Enter Then
                txtTotalTTC.Focus()
                txtTotalTTC.SelectAll()
            End If
        End If
    End Sub

    Private Sub txtTotalTTC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalTTC.KeyDown
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyData = Keys.Enter Then
                txtTotalVAT.Focus()
                txtTotalVAT.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the VAT Leave handler for TTC. Here a zero snapshot counts as non-negative, so a
    ''' negative TTC is rejected when the snapshot is 0.
    ''' </summary>
    Private Sub txtTotalTTC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTTC.Leave
        If btnClose.Text = "&Cancel" Then
            If btnChangeTotals.Enabled = False Then
                Try
                    txtTotalTTC.Text = CDec(txtTotalTTC.Text).ToString("n2")
                Catch ex As Exception
                    txtTotalTTC.Text = "0.00"
                End Try
                If doubleTxtTotalTTC >= 0 And CDec(txtTotalTTC.Text) < 0 Then
                    MsgBox("Invalid amount!, Total TTC can not be less than Zero", vbInformation, "Attention")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalTTC.Focus()
                    txtTotalTTC.SelectAll()
                ElseIf doubleTxtTotalTTC < 0 And CDec(txtTotalTTC.Text) >= 0 Then
                    MsgBox("Invalid amount!, Total TTC can not be more than Zero", vbInformation, "Attention")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalTTC.Focus()
                    txtTotalTTC.SelectAll()
                ElseIf doubleTxtTotal >= 0 And (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)) < 0 Then
                    MsgBox("Invalid amount!, Total can not be less than Zero", vbInformation, "Attention")
                    txtTotal.Text = CDec(doubleTxtTotal).ToString("n2")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalTTC.Focus()
                    txtTotalTTC.SelectAll()
                ElseIf doubleTxtTotal < 0 And (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)) >= 0 Then
                    MsgBox("Invalid amount!, Total can not be more than Zero", vbInformation, "Attention")
                    txtTotal.Text = CDec(doubleTxtTotal).ToString("n2")
                    txtTotalVAT.Text = CDec(doubleTxtTotalVat).ToString("n2")
                    txtTotalTTC.Text = CDec(doubleTxtTotalTTC).ToString("n2")
                    txtTotalTTC.Focus()
                    txtTotalTTC.SelectAll()
                Else
                    txtTotal.Text = (CDec(txtTotalTTC.Text) - CDec(txtTotalVAT.Text)).ToString("n2")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same Barcode dialog is used by both buttons; pFormName, set before it opens, is the only
    ''' thing that tells the two modes apart.
    ''' </summary>
    Private Sub btnBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBarcode.Click
        pFormName = "RBarcode"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    Private Sub btnBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBasket.Click
        pFormName = "Basket"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    ''' <summary>
    ''' CalculateTotals runs first so the snapshots reflect the current grid. The Leave handlers
    ''' later validate against these snapshots and restore from them.
    ''' </summary>
    Private Sub btnChangeTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeTotals.Click
        If btnClose.Text = "&Cancel" Then
            CalculateTotals()
            btnChangeTotals.Enabled = False
            doubleTxtTotal = CDbl(txtTotal.Text)
            doubleTxtTotalVat = CDbl(txtTotalVAT.Text)
            doubleTxtTotalTTC = CDbl(txtTotalTTC.Text)

            txtTotalTTC.ReadOnly = False
            txtTotalVAT.ReadOnly = False
            txtTotalTTC.Focus()
            txtTotalTTC.SelectAll()
        End If
    End Sub

    Private Sub btnChangeTotals_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeTotals.MouseEnter
        ' Static keeps one ToolTip per form instance across calls, and each call resets the same
        ' text.
        Static ToolTip As New ToolTip()
        ToolTip.SetToolTip(btnChangeTotals, "Change Return Totals")
    End Sub

    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        With Journal
            .MdiParent = MainMenu
            .Show()
            ' The journal key is "207", followed by characters 2 and 3 of the year text, then the
            ' invoice number. The year text must have at least four characters, or Substring
            ' throws.
            .FindJournal(txtInvNo.Text, txtInvYear.Text, "207" & txtInvYear.Text.Substring(2, 2) & txtInvNo.Text)
            .Select()
        End With
    End Sub

#End Region

End Class
