' Counts the notes a customer hands over and gets back against a sale or receipt total, works out
' the change and discount, and writes the resulting payment lines back to the calling form. Load
' reads the LowRate of currency 2 and takes its total from Sale or Receipts according to
' pFormName. It then fills the grid from the Money table. Keys on the grid change hidden quantity
' columns; CalculateTotals turns them into paid, returned, change and discount figures, and
' CopyColumns rewrites the visible labels. Leaving the total or change box recomputes the discount
' from the typed figures, and btnSave emits the lines and closes.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Public Class Settlment
    ''' <summary>
    ''' DA and DS hold the Money query behind grdSett; DS.Clear in FillGrdSett keeps refills from
    ''' stacking rows.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DS As New DataSet
    ''' <summary>
    ''' DA1 and DT1 hold the single currency row with CurrNo 2. Its LowRate, read from row 0,
    ''' converts every second-currency amount in this form.
    ''' </summary>
    Dim DA1 As New SqlDataAdapter
    Dim DT1 As New DataTable
    ''' <summary>
    ''' Ordered by CurrNo, so row 0 of DT7 is the first currency and row 1 the second; every symbol
    ''' lookup relies on that order.
    ''' </summary>
    Dim DA7 As New SqlDataAdapter("SELECT * FROM Currencys ORDER BY CurrNo; ", objConn)
    Dim DT7 As New DataTable
    ''' <summary>
    ''' RealTot is the divisor for every discount percentage, set once in Load.
    ''' </summary>
    Dim RealTot As Double = 0
    Dim SpecialDisc As Double = 0

    ''' <summary>
    ''' Escape closes the form without saving, so neither the caller's grid nor pDiscount is
    ''' changed. The function then returns the default False.
    ''' </summary>
    Protected Overloads Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

#Region "FUNCTIONS"
    ''' <summary>
    ''' The query returns eight columns: each Money amount twice with a zero quantity beside it. The
    ''' trailing spaces in the Qty aliases keep the DataTable column names distinct. The rest of the
    ''' form treats grid columns 4 to 11 as these eight in order and 0 to 3 as display columns.
    ''' </summary>
    Private Sub FillGrdSett()
        DS.Clear()
        With DA
            .SelectCommand = New SqlCommand

            With .SelectCommand
                .Connection = objConn
                ' The connection is opened by hand, and Fill leaves an already open connection
                ' open, hence the Close after Fill.
                objConn.Open()
                .CommandText = "Select Amount1 AS 'Paid L.L.', 0 AS Qty, Amount2 AS 'Paid U.S.' , 0 AS 'Qty ', Amount1 AS 'Return L.L.', 0 AS 'Qty  ', Amount2 AS 'Return U.S.' , 0 AS 'Qty   ' FROM Money "
                .CommandType = CommandType.Text
            End With

            .Fill(DS, "Money")
        End With

        objConn.Close()
        grdSett.DataSource = DS
        grdSett.DataMember = "Money"
        ' Styling and labels need the bound columns to exist, so both run only after DataMember is
        ' set.
        ResizeColumns()
        CopyColumns()

    End Sub
    ''' <summary>
    ''' Must run before any use of DT1.Rows(0), as Load and CalculateTotals both do first.
    ''' </summary>
    Private Sub SelectRate()
        DT1.Clear()
        With DA1
            .SelectCommand = New SqlCommand

            With .SelectCommand
                .Connection = objConn
                objConn.Open()
                .CommandText = "Select * FROM Currencys WHERE CurrNo = 2 "
                .CommandType = CommandType.Text
            End With

            .Fill(DT1)
        End With
        objConn.Close()
    End Sub
    ''' <summary>
    ''' Binds the cheque/card currency choice. CalculateTotals, txtTotSett_Leave and txtTotRet_Leave
    ''' read CurrNo from the selected item, so this must run before they take their non-cash
    ''' branches.
    ''' </summary>
    Private Sub FillandBindCboBillCurrency()
        DT7.Clear()
        DA7.Fill(DT7)

        With cboChkCurrency
            .DataSource = DT7
            .DisplayMember = "CurrSymb"
            .ValueMember = "CurrNo"
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the four visible labels from the hidden amount and quantity columns. For example,
    ''' amount 50000 with quantity 2 in column 0 reads "50,000 &lt;symbol of row 0&gt; (2)". PaidLL
    ''' and PaidUS hold the return-side amounts from columns 8 and 10.
    ''' </summary>
    Private Sub CopyColumns()

        Dim CurrLL As String
        Dim CurrUS As String
        Dim PaidLL As String
        Dim PaidUS As String
        Dim RetLL As String
        Dim RetUS As String
        Dim QtyLL As String
        Dim QtyUS As String
        DT7.Clear()
        DA7.Fill(DT7)

        If DT7.Rows.Count <> 0 Then
            For i As Integer = 0 To grdSett.RowCount - 1
                CurrLL = grdSett.Item(4, i).Value
                CurrUS = grdSett.Item(6, i).Value
                PaidLL = grdSett.Item(8, i).Value
                PaidUS = grdSett.Item(10, i).Value
                QtyLL = grdSett.Item(5, i).Value
                QtyUS = grdSett.Item(7, i).Value
                RetLL = grdSett.Item(9, i).Value
                RetUS = grdSett.Item(11, i).Value
                grdSett.Item(0, i).Value = Format(CInt(CurrLL), "#,##0") & " " & DT7.Rows(0)("CurrSymb") & " (" & QtyLL & ")"
                ' A second-currency label is written only when that amount is nonzero and a second
                ' currency exists; otherwise the cell keeps whatever it held.
                If CurrUS <> 0 And DT7.Rows.Count > 1 Then grdSett.Item(1, i).Value = CurrUS & " " & DT7.Rows(1)("CurrSymb") & " (" & QtyUS & ")"
                grdSett.Item(2, i).Value = Format(CInt(PaidLL), "#,##0") & " " & DT7.Rows(0)("CurrSymb") & " (" & RetLL & ")"
                If PaidUS <> 0 And DT7.Rows.Count > 1 Then grdSett.Item(3, i).Value = PaidUS & " " & DT7.Rows(1)("CurrSymb") & " (" & RetUS & ")"
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Paid-side display columns are sky blue and return-side pink; DeleteAmount restores these
    ''' colours when a count drops to zero. Any failure while styling is swallowed, so the form
    ''' still opens.
    ''' </summary>
    Private Sub ResizeColumns()
        Try
            grdSett.Columns(0).DefaultCellStyle.BackColor = Color.SkyBlue
            grdSett.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdSett.Columns(1).DefaultCellStyle.BackColor = Color.SkyBlue
            grdSett.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdSett.Columns(2).DefaultCellStyle.BackColor = Color.Pink
            grdSett.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdSett.Columns(3).DefaultCellStyle.BackColor = Color.Pink
            grdSett.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For i As Integer = 4 To 11
                grdSett.Columns(i).Visible = False
            Next

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Sums amount times quantity for each of the four sides. String + number on Text does numeric
    ''' addition, so each box accumulates. For example, rows 10000×3 and 5000×1 leave txtSettLL at
    ''' 35000.
    ''' </summary>
    Private Sub CalculateTotals()
        SelectRate()
        txtSettLL.Text = 0
        txtSettUS.Text = 0
        txtRetLL.Text = 0
        txtRetUS.Text = 0
        txtTotSett.Text = 0
        txtTotRet.Text = 0

        For i As Integer = 0 To grdSett.RowCount - 1
            txtSettLL.Text += grdSett.Item(4, i).Value * grdSett.Item(5, i).Value
            txtSettUS.Text += grdSett.Item(6, i).Value * grdSett.Item(7, i).Value
            txtRetLL.Text += grdSett.Item(8, i).Value * grdSett.Item(9, i).Value
            txtRetUS.Text += grdSett.Item(10, i).Value * grdSett.Item(11, i).Value
        Next i

        ' The second currency is valued at LowRate. For example, 100,000 plus 20 at rate 1,500
        ' gives 130,000.00.
        txtTotSett.Text = CDec(txtSettLL.Text + (txtSettUS.Text * DT1.Rows(0)("LowRate"))).ToString("n2")
        Dim VarTotRet As String
        If txtTotSett.Text <> 0 Then
            ' VarTotRet is what is left after the invoice and the returned notes. A non-negative
            ' value is change due, and the discount stays at pDiscount.
            VarTotRet = txtTotSett.Text - txtTotInvoiceLL.Text - (txtRetLL.Text + (txtRetUS.Text * DT1.Rows(0)("LowRate")))
            If VarTotRet >= 0 Then
                txtTotRet.Text = CDec(txtTotSett.Text - txtTotInvoiceLL.Text - (txtRetLL.Text + (txtRetUS.Text * DT1.Rows(0)("LowRate")))).ToString("n2")
                txtTotDisc.Text = pDiscount.ToString("n2")
                txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
            Else
                txtTotRet.Text = 0
                If RbtnCash.Checked = True Then
                    txtTotDisc.Text = CDec((txtRetLL.Text + (txtRetUS.Text * DT1.Rows(0)("LowRate"))) - (txtTotSett.Text - txtTotInvoiceLL.Text) + pDiscount).ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                Else
                    If cboChkCurrency.SelectedItem.item("CurrNo") = 1 Then
                        txtTotDisc.Text = CDec(txtTotInvoiceLL.Text - txtTotSett.Text + pDiscount).ToString("n2")
                        txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                    Else
                        ' For a second-currency cheque or card, the invoice is divided by LowRate,
                        ' and the percentage base RealTot is divided too, so discount and base
                        ' share one currency.
                        txtTotDisc.Text = CDec(((txtTotInvoiceLL.Text / DT1.Rows(0)("LowRate")) - (txtTotSett.Text)) + pDiscount).ToString("n2")
                        txtPercent.Text = CDec((txtTotDisc.Text * 100) / (RealTot / DT1.Rows(0)("LowRate"))).ToString("n4")
                    End If

                End If
            End If

        Else
            txtTotDisc.Text = pDiscount.ToString("n2")
            txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
        End If

        ' Reformatting happens last because the sums above were built on the raw text.
        txtSettLL.Text = CDec(txtSettLL.Text).ToString("n2")
        txtSettUS.Text = CDec(txtSettUS.Text).ToString("n2")
        txtRetLL.Text = CDec(txtRetLL.Text).ToString("n2")
        txtRetUS.Text = CDec(txtRetUS.Text).ToString("n2")
    End Sub

#End Region

    ''' <summary>
    ''' SelectRate runs first because both branches and txtTotInvoiceUS divide by LowRate.
    ''' </summary>
    Private Sub Settlment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SelectRate()
        If pFormName = "Sale" Then
            ' The Sale total is converted at the Sale form's own rate, and RealTot is the
            ' undiscounted total at that rate. For a receipt, RealTot is simply the converted
            ' total.
            txtTotInvoiceLL.Text = CDec(Sale.txtTotalTTC.Text * CDbl(Sale.txtRate.Text)).ToString("n2")
            txtTotDisc.Text = pDiscount.ToString("n2")
            RealTot = CDec(Sale.txtRealTot.Text) * CDec(Sale.txtRate.Text)
            txtPercent.Text = CDec(CDbl(Sale.txtDisc.Text) * 100 / (CDec(Sale.txtRealTot.Text) * CDec(Sale.txtRate.Text))).ToString("n4")
        ElseIf pFormName = "Receipt" Then
            lblTotSale.Text = "Total Receipt"
            txtTotInvoiceLL.Text = CDec(Receipts.txtTotalNet.Text * CDbl(Receipts.txtRate.Text)).ToString("n2")
            RealTot = CDec(txtTotInvoiceLL.Text)
        End If
        txtTotInvoiceUS.Text = CDec(((txtTotInvoiceLL.Text)) / DT1.Rows(0)("LowRate")).ToString("n2")

        ' The grid is filled before the layout below widens or hides columns 0 to 3.
        FillGrdSett()
        DT7.Clear()
        DA7.Fill(DT7)
        ' With a single currency, the second-currency columns, boxes and labels are hidden, and
        ' the remaining display columns take double width.
        If DT7.Rows.Count < 2 Then
            grdSett.Columns(0).Width += grdSett.Columns(0).Width
            grdSett.Columns(1).Visible = False
            grdSett.Columns(2).Width += grdSett.Columns(2).Width
            grdSett.Columns(3).Visible = False
            txtTotInvoiceUS.Visible = False
            lblTotInv2.Visible = False
            txtSettUS.Visible = False
            txtRetUS.Visible = False
            lblRetUS.Visible = False
            lblPaidUs.Visible = False
            lblTotInv.Text = DT7.Rows(0)("CurrSymb")
            lblTotDisc.Text = DT7.Rows(0)("CurrSymb")
        ElseIf DT7.Rows.Count = 2 Then
            lblTotInv.Text = DT7.Rows(0)("CurrSymb")
            lblTotInv2.Text = DT7.Rows(1)("CurrSymb")
            lblTotDisc.Text = DT7.Rows(0)("CurrSymb")
        End If

    End Sub

    ''' <summary>
    ''' An attached handler stops the grid from showing its default error dialog; errors from the
    ''' bound data are ignored here.
    ''' </summary>
    Private Sub grdSett_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdSett.DataError

    End Sub
    ''' <summary>
    ''' Works on the row of the first selected cell. Display column 0, 1, 2 or 3 maps to quantity
    ''' column 5, 7, 9 or 11, and the counted cell turns yellow. Paid and return sides are tested
    ''' separately, so both can change in one call.
    ''' </summary>
    Private Sub InsertAmount()
        If (grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Yellow
        ElseIf (grdSett.Item(1, (grdSett.SelectedCells().Item(0)).RowIndex).Selected = True) Then
            grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            If grdSett.Item(1, grdSett.SelectedCells().Item(0).RowIndex).Value IsNot Nothing Then
                grdSett.Item(1, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Yellow
            End If
        End If

        If (grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Yellow
        ElseIf (grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            If grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Value IsNot Nothing Then
                grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Yellow
            End If
        End If
        ' Totals are recomputed before CopyColumns so that the labels and boxes show the new
        ' count.
        CalculateTotals()
        CopyColumns()
        txtTotRet.Text = CDec((txtTotSett.Text - txtTotInvoiceLL.Text) - txtTotRet.Text).ToString("n2")

    End Sub
    ''' <summary>
    ''' A count never goes below zero. Reaching zero restores the column's base colour from
    ''' ResizeColumns, which marks the note as no longer counted.
    ''' </summary>
    Private Sub DeleteAmount()
        If (grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            If grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            If grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value = 0 Then
                grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.SkyBlue
            End If

        ElseIf (grdSett.Item(1, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            If grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            If grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value = 0 Then
                grdSett.Item(1, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.SkyBlue
            End If

        End If
        If (grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            If grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            If grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value = 0 Then
                grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Pink
            End If
        ElseIf (grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
            If grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            If grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value = 0 Then
                grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Style.BackColor = System.Drawing.Color.Pink
            End If
        End If

        CalculateTotals()
        CopyColumns()
        txtTotRet.Text = (txtTotSett.Text) - (txtTotInvoiceLL.Text) - (txtTotRet.Text)

    End Sub

    ''' <summary>
    ''' Enter adds one of the selected note and Back removes one, each followed by a full
    ''' recalculation. Arrow keys at the grid edges move focus to the total boxes, and Space saves.
    ''' </summary>
    Private Sub grdSett_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSett.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            InsertAmount()
            CalculateTotals()
            ' Under Mono the grid moves down after the KeyDown however handled: back to the note counted.
            Dim cellCounted As DataGridViewCell = grdSett.CurrentCell
            grdSett.BeginInvoke(New MethodInvoker(Sub() grdSett.CurrentCell = cellCounted))
        ElseIf e.KeyCode = Keys.Back Then
            e.Handled = True
            DeleteAmount()
            CalculateTotals()
        ElseIf e.KeyCode = Keys.Up Then
            ' Up on the top row or Right on column 3 goes to the change box. Down on the last row
            ' or Left on column 0 goes to the total paid box.
            If grdSett.SelectedCells.Item(0).RowIndex = 0 Then
                txtTotRet.Focus()
            End If
        ElseIf e.KeyCode = Keys.Down Then
            If grdSett.SelectedCells.Item(0).RowIndex = grdSett.RowCount - 1 Then
                txtTotSett.Focus()
            End If
        ElseIf e.KeyCode = Keys.Left Then
            If grdSett.SelectedCells.Item(0).ColumnIndex = 0 Then
                txtTotSett.Focus()
            End If
        ElseIf e.KeyCode = Keys.Right Then
            If grdSett.SelectedCells.Item(0).ColumnIndex = 3 Then
                txtTotRet.Focus()
            End If
        ElseIf e.KeyCode = Keys.Space Then
            btnSave.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' + and − change the same quantity columns as Enter and Back but leave colours alone.
    ''' CalculateTotals and CopyColumns run on every key press, not only on these two.
    ''' </summary>
    Private Sub grdSett_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdSett.KeyPress
        If e.KeyChar = "+"c Then
            e.Handled = True

            If grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Selected = True Then
                grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            ElseIf (grdSett.Item(1, (grdSett.SelectedCells().Item(0)).RowIndex).Selected = True) Then
                grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            End If

            If grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Selected = True Then
                grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            ElseIf grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Selected = True Then
                grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value += 1
            End If
        ElseIf e.KeyChar = "-"c Then
            e.Handled = True
            If (grdSett.Item(0, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
                If grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(5, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            ElseIf (grdSett.Item(1, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
                If grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(7, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            End If

            If (grdSett.Item(2, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
                If grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(9, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            ElseIf (grdSett.Item(3, grdSett.SelectedCells().Item(0).RowIndex).Selected = True) Then
                If grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value > 0 Then grdSett.Item(11, grdSett.SelectedCells().Item(0).RowIndex).Value -= 1
            End If
        End If
        CalculateTotals()
        CopyColumns()
    End Sub

    ''' <summary>
    ''' Each settlement line has five columns: label, display text, type code (1 cash, 2 paid, 3
    ''' return, 4 discount, 5 cheque, 6 card), amount and currency number (1 or 2). For a sale, the
    ''' lines replace the contents of Sale.grdSettlment.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim grd As New DataGridView With {.AllowUserToAddRows = False}
        Dim TotalPaid As Decimal
        Dim TotalReturn As Decimal
        Dim TotReturnDisc As Decimal
        Dim PayType As Decimal
        ' For any other pFormName, grd stays a new unattached grid. A receipt's lines go from it
        ' into the receipt's own table below; any other's go nowhere, while pDiscount is still
        ' updated.
        If pFormName = "Sale" Then
            grd = Sale.grdSettlment
        End If

        With grd
            .DataSource = Nothing
            .ColumnCount = 5
            .Columns(0).Name = "SettlType"
            .Columns(1).Name = "AmountCurr"
            .Columns(2).Name = "Type"
            .Columns(3).Name = "Amount"
            .Columns(4).Name = "Curr"
            .Rows.Clear()
            .Columns(0).Width = 100
            .Columns(1).Width = 150
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False

            ' Counted notes give one line per nonzero side, with the amount as formatted in the
            ' box.
            If txtSettLL.Text <> 0 Then
                .Rows.Add("Paid", txtSettLL.Text & " L.L.", "2", txtSettLL.Text, "1")
            End If
            If txtSettUS.Text <> 0 Then
                .Rows.Add("Paid", txtSettUS.Text & " U.S.$", "2", txtSettUS.Text, "2")
            End If
            If txtRetLL.Text <> 0 Then
                ' The first-currency return line also carries the computed change, so counted
                ' returns 2,000 and change 3,000 give one return line of 5,000.00.
                TotReturnDisc = CDec(txtRetLL.Text) + CDec(txtTotRet.Text)
                .Rows.Add("Return", Format(TotReturnDisc, "#,##0.00") & " L.L.", "3", TotReturnDisc, "1")
            End If
            If txtRetUS.Text <> 0 Then
                .Rows.Add("Return", txtRetUS.Text & " U.S.$", "3", txtRetUS.Text, "2")
            End If

            ' Cash typed straight into the total, with no notes counted and more than the invoice,
            ' still yields a paid line.
            If txtSettLL.Text = 0 And txtSettUS.Text = 0 And (CDec(txtTotSett.Text) > CDec(txtTotInvoiceLL.Text)) And RbtnCash.Checked = True Then
                .Rows.Add("Paid", txtTotSett.Text & " L.L.", "2", txtTotSett.Text, "1")
            End If

            ' With no counted returns, the change alone becomes a return line. With only
            ' second-currency returns counted, the change goes on its own first-currency return
            ' line.
            If txtRetLL.Text = 0 And txtRetUS.Text = 0 And txtTotRet.Text <> 0 Then
                .Rows.Add("Return", txtTotRet.Text & " L.L.", "3", txtTotRet.Text, "1")
            ElseIf txtRetLL.Text = 0 And txtRetUS.Text <> 0 Then
                TotReturnDisc = CDec(txtTotRet.Text) + CDec(txtRetLL.Text)
                .Rows.Add("Return", Format(TotReturnDisc, "#,##0.00") & " L.L.", "3", TotReturnDisc, "1")
            End If

            ' TotalPaid is what the payment covers after any added discount. For example, invoice
            ' 125,000, pDiscount 0 and discount 5,000 give 120,000.
            TotalPaid = (CDec(txtTotInvoiceLL.Text + pDiscount) - CDec(txtTotDisc.Text))
            TotalReturn = CDec(txtTotSett.Text)

            If RbtnCash.Checked = True Then
                .Rows.Add("Cash", Format((TotalPaid), "#,##0.00") & " L.L.", "1", (TotalPaid), "1")
            ElseIf RbtnCheck.Checked = True Then
                ' Cheque and card lines show txtTotSett in the chosen currency, but their amount
                ' column holds TotalPaid in the first currency.
                .Rows.Add("Cheque", Format((TotalReturn), "#,##0.00") & " " & cboChkCurrency.SelectedItem.item("CurrSymb"), "5", TotalPaid, cboChkCurrency.SelectedItem.item("CurrNo"))
            ElseIf RbtnCCD.Checked = True Then
                .Rows.Add("Credit Card", Format((TotalReturn), "#,##0.00") & " " & cboChkCurrency.SelectedItem.item("CurrSymb"), "6", TotalPaid, cboChkCurrency.SelectedItem.item("CurrNo"))
            End If

            If txtTotDisc.Text <> 0 Then .Rows.Add("Discount", txtTotDisc.Text & " " & "L.L.", "4", txtTotDisc.Text, "1")
        End With
        ' Receipts keeps its lines in DTRecSettl, bound to its grid, and saves them from there: rate
        ' 1 on an L.L. line and LowRate on any other, a cheque or card line's L.L. amount divided by
        ' that rate into its own currency, the cheque's fields on the cheque line.
        If pFormName = "Receipt" Then
            Receipts.DTRecSettl.Clear()
            For Each r As DataGridViewRow In grd.Rows
                ' IIf evaluates all its arguments, so the division and the cheque fields are read
                ' for every line, not only cheque ones.
                Dim chk As Boolean = r.Cells(2).Value = "5"
                Dim LineRate As Decimal = IIf(r.Cells(4).Value = 1, 1, DT1.Rows(0)("LowRate"))
                Receipts.SettlAddRow(r.Cells(0).Value, r.Cells(2).Value, IIf(chk Or r.Cells(2).Value = "6", r.Cells(3).Value / LineRate, r.Cells(3).Value), DT7.Select("CurrNo = " & r.Cells(4).Value)(0)("CurrSymb"), r.Cells(4).Value, LineRate, 0, 0, IIf(chk, txtChkNo.Text, Nothing), IIf(chk, txtChkDate.Value, Nothing), IIf(chk, txtChkFrom.Text, Nothing), IIf(chk, txtChkBank.Text, Nothing))
            Next
        End If
        ' pDiscount carries the final discount out of this form; the Sale branch of Load starts
        ' from it next time.
        pDiscount = CDec(txtTotDisc.Text)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs both when the button becomes checked and when it is unchecked, since Checked is not
    ''' tested. Switching between cash and another method therefore runs two of these handlers.
    ''' </summary>
    Private Sub RbtnCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCheck.CheckedChanged
        grdSett.Visible = False
        PanelChk1.Visible = True
        txtSettLL.Visible = False
        txtSettUS.Visible = False
        txtRetLL.Visible = False
        txtRetUS.Visible = False
        Label1.Visible = False
        lblPaidUs.Visible = False
        lblRetUS.Visible = False
        Label9.Visible = False
        FillandBindCboBillCurrency()
        lblCurrency.Visible = True
        cboChkCurrency.Visible = True
        ' Cheque and card start with the full invoice as the amount paid.
        txtTotSett.Text = txtTotInvoiceLL.Text
    End Sub

    Private Sub RbtnCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCash.CheckedChanged
        grdSett.Visible = True
        PanelChk1.Visible = False
        txtSettLL.Visible = True
        txtSettUS.Visible = True
        txtRetLL.Visible = True
        txtRetUS.Visible = True
        Label1.Visible = True
        lblPaidUs.Visible = True
        lblRetUS.Visible = True
        Label9.Visible = True
        lblCurrency.Visible = False
        cboChkCurrency.Visible = False
        ' Cash starts from zero, to be built up by counting notes or typing.
        txtTotSett.Text = 0
    End Sub

    Private Sub RbtnCCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCCD.CheckedChanged
        grdSett.Visible = False
        PanelChk1.Visible = False
        txtSettLL.Visible = False
        txtSettUS.Visible = False
        txtRetLL.Visible = False
        txtRetUS.Visible = False
        Label1.Visible = False
        lblPaidUs.Visible = False
        lblRetUS.Visible = False
        Label9.Visible = False
        FillandBindCboBillCurrency()
        lblCurrency.Visible = True
        cboChkCurrency.Visible = True
        txtTotSett.Text = txtTotInvoiceLL.Text
    End Sub

    Private Sub txtTotSett_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotSett.Enter
        txtTotSett.SelectAll()
    End Sub
    ''' <summary>
    ''' Up returns to the last grid row on the paid side; Down or Enter moves on to the change box.
    ''' </summary>
    Private Sub txttotSett_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotSett.KeyDown
        If e.KeyCode = Keys.Up Then
            grdSett.Focus()
            grdSett.CurrentCell = grdSett(0, grdSett.RowCount - 1)
            grdSett(0, grdSett.RowCount - 1).Selected = True
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            txtTotRet.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes change and discount from a typed total. Text that does not convert becomes 0
    ''' before any arithmetic.
    ''' </summary>
    Private Sub txtTotSett_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotSett.Leave

        Dim VarTotRet As String
        Try

            txtTotSett.Text = CDec(txtTotSett.Text).ToString("n2")
        Catch ex As Exception
            txtTotSett.Text = 0
        End Try

        VarTotRet = 0
        If RbtnCash.Checked = True Then
            ' Same rule as CalculateTotals: anything left after the invoice and counted returns is
            ' change, and a shortfall adds to the discount.
            VarTotRet = (txtTotSett.Text - txtTotInvoiceLL.Text) - (txtRetLL.Text + (txtRetUS.Text * DT1.Rows(0)("LowRate")))
            If VarTotRet >= 0 Then
                txtTotRet.Text = CDec(VarTotRet).ToString("n2")
                txtTotDisc.Text = pDiscount.ToString("n2")
                txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
            Else
                txtTotRet.Text = 0
                ' txtTotRet was just set to 0, so it adds nothing here.
                txtTotDisc.Text = CDec(((txtTotRet.Text + txtRetLL.Text) + (txtRetUS.Text * DT1.Rows(0)("LowRate"))) - (txtTotSett.Text - txtTotInvoiceLL.Text) + pDiscount).ToString("n2")
                txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
            End If
        Else
            If cboChkCurrency.SelectedItem.item("CurrNo") = 1 Then
                VarTotRet = txtTotSett.Text - txtTotInvoiceLL.Text
                If VarTotRet >= 0 Then
                    txtTotRet.Text = CDec(VarTotRet).ToString("n2")
                    txtTotDisc.Text = pDiscount.ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                Else
                    txtTotRet.Text = 0
                    txtTotDisc.Text = CDec(txtTotInvoiceLL.Text - txtTotSett.Text + pDiscount).ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                End If
            Else
                ' A second-currency cheque or card total is multiplied by LowRate to compare with
                ' the invoice. For example, 80 at 1,500 is 120,000, so invoice 125,000 gives a
                ' discount of 5,000 plus pDiscount.
                VarTotRet = ((txtTotSett.Text * DT1.Rows(0)("LowRate")) - txtTotInvoiceLL.Text)
                If VarTotRet >= 0 Then
                    txtTotRet.Text = CDec(VarTotRet).ToString("n2")
                    txtTotDisc.Text = pDiscount.ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                Else
                    txtTotRet.Text = 0
                    txtTotDisc.Text = CDec((txtTotInvoiceLL.Text - ((txtTotSett.Text) * DT1.Rows(0)("LowRate"))) + pDiscount).ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                End If
            End If
        End If
    End Sub

    Private Sub txtTotRet_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotRet.Enter
        txtTotRet.SelectAll()
    End Sub

    ''' <summary>
    ''' Shared by the change, counted and invoice boxes: Up to the total, Down to the first return
    ''' cell, Enter to Save.
    ''' </summary>
    Private Sub txtTotRet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotRet.KeyDown, txtSettLL.KeyDown, txtSettUS.KeyDown, txtRetLL.KeyDown, txtRetUS.KeyDown, txtTotInvoiceLL.KeyDown
        If e.KeyCode = Keys.Up Then
            txtTotSett.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            grdSett.Focus()
            grdSett.CurrentCell = grdSett(2, 0)
            grdSett(2, 0).Selected = True
        ElseIf e.KeyCode = Keys.Enter Then
            btnSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A hand-typed change amount re-derives the discount rather than the change. For example, cash
    ''' paid 130,000 on invoice 125,000 with nothing counted back: typing 5,000 leaves discount at
    ''' pDiscount, and a lower figure reduces it.
    ''' </summary>
    Private Sub txtTotRet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotRet.Leave
        Dim VarTotRet As String
        Try
            txtTotRet.Text = CDec(txtTotRet.Text).ToString("n2")
        Catch ex As Exception
            txtTotRet.Text = 0
        End Try
        VarTotRet = 0
        ' With no total paid, the discount is left as it was.
        If txtTotSett.Text <> 0 Then
            If RbtnCash.Checked = True Then
                txtTotDisc.Text = CDec((txtTotRet.Text + CDec(txtRetLL.Text) + (txtRetUS.Text * DT1.Rows(0)("LowRate"))) - (txtTotSett.Text - txtTotInvoiceLL.Text) + pDiscount).ToString("n2")
                txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
            Else
                If cboChkCurrency.SelectedItem.item("CurrNo") = 1 Then
                    txtTotDisc.Text = CDec(txtTotInvoiceLL.Text - txtTotSett.Text + txtTotRet.Text + (pDiscount)).ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                Else
                    txtTotDisc.Text = CDec(txtTotInvoiceLL.Text - (txtTotSett.Text * DT1.Rows(0)("LowRate")) + txtTotRet.Text + (pDiscount)).ToString("n2")
                    txtPercent.Text = CDec(txtTotDisc.Text * 100 / (RealTot)).ToString("n4")
                End If

            End If
        End If
    End Sub

    Private Sub grdSett_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSett.MouseDown

    End Sub

    Private Sub grdSett_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSett.MouseMove

    End Sub
End Class
