' Shows products whose current stock sale price differs from the sale price on their most recent
' order in the same currency, and lets the user write a chosen price back. On load, FillGrd
' queries the database into a shared DataTable, binds it to grd and formats the columns through
' GrdResizeColumns. The user ticks rows or edits Last Price, and editing Last Price ticks the row
' through the CellValueChanged handler. btnFix_Click then opens the shared connection, passes each
' ticked row to UpdatePrices and reloads the grid. FormFinishLoad keeps the value-changed handler
' idle while the grid is being bound.
Imports MultiLibrary
Imports System.Data.SqlClient

Public Class PriceDiff

    ''' <summary>
    ''' DA and DT live as long as the form. Each FillGrd call gives DA a new select command and
    ''' refills the same DT.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable

    ''' <summary>
    ''' Stays False while the grid is being bound, so CellValueChanged ignores the values set during
    ''' binding. FillGrd sets it True at its end, and btnFix_Click resets it before reloading.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False

    ''' <summary>
    ''' Set around the handler's own write to the Selected cell. That write raises CellValueChanged
    ''' again while the current cell is still in LastSale, and without the flag the handler would
    ''' keep re-entering.
    ''' </summary>
    Dim preventGrdValueChange As Boolean = False

#Region "Form Behavior"

    ''' <summary>
    ''' Escape triggers the Close button only while its caption is "&amp;Close". All other keys go
    ''' to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData
            Case Keys.Escape
                If btnClose.Text = "&Close" Then
                    btnClose.PerformClick()
                    Return True
                End If
            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select

    End Function
#End Region

    Private Sub FillGrd()
        Dim sCmd As String = ""

        If sCmd = "" Then
        End If
        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = AlvetraClass.objConn
            ' v1 pairs each order header with its detail lines. v2 keeps, per product, only the
            ' line with the latest ComDate (rn = 1), and the outer query compares that line with
            ' the Stock price. Diff is the change as a percentage of the last order price: Sale 90
            ' against LastSale 100 gives ABS(-10*100)/100 = 10. NULLIF turns a zero last price
            ' into NULL instead of a division error. LastSale is selected twice so that
            ' LastSaleTemp keeps the loaded value after the user edits LastSale. Products with no
            ' order drop out, because a.Sale <> NULL is not true.
            .CommandText = "WITH v1 AS ( " & _
                           "   SELECT a.ComNo, a.ComYear, a.ComDate, b.ProdNumber, b.Sale, b.SaleCurr " & _
                           "   FROM ComTitle a INNER JOIN ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear)" & _
                           "  ,v2 AS ( " & _
                           "   SELECT ComNo, ComYear, ComDate, ProdNumber, Sale, SaleCurr " & _
                           "   FROM (SELECT ComNo, ComYear, ComDate, ProdNumber, Sale, SaleCurr, ROW_NUMBER() OVER(PARTITION BY ProdNumber ORDER BY ComDate DESC) AS rn " & _
                           "         FROM v1) a " & _
                           "   WHERE rn = 1)" & _
                           "  SELECT CONVERT(bit,0) AS Selected, " & _
                           "a.ProdNumber, a.ProdName, a.Sale, b.Sale AS LastSale, b.Sale AS LastSaleTemp, c.CurrSymb, " & _
                           "       a.SaleCurr, ABS((b.Sale-a.Sale)*100)/NULLIF(b.Sale,0) AS Diff, b.ComDate, b.ComNo, b.ComYear" & _
                           " FROM Stock a LEFT OUTER JOIN v2 b ON a.ProdNumber = b.ProdNumber" & _
                           "              LEFT OUTER JOIN Currencys c ON a.SaleCurr = c.CurrNo" & _
                           " WHERE a.Sale <> b.Sale AND a.SaleCurr = b.SaleCurr" & _
                           " ORDER BY Diff DESC "

        End With

        Try
            ' Clear comes before Fill, otherwise rows from the previous load would remain
            ' alongside the new ones. Fill opens the connection itself when it is closed and
            ' closes it again afterwards.
            DT.Clear()
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' Unbinding first makes the grid rebuild its columns from DT, which GrdResizeColumns then
        ' looks up by name.
        grd.DataSource = Nothing

        grd.DataSource = DT

        lblCount.Text = "Count: " & grd.RowCount.ToString("n0")

        ' With no rows there is nothing to fix, so the button is disabled.
        If DT.Rows.Count = 0 Then
            btnFix.Enabled = False
        Else
            btnFix.Enabled = True
        End If

        GrdResizeColumns()

        FormFinishLoad = True

    End Sub

    Private Sub PriceDiff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillGrd()

    End Sub

    Private Sub GrdResizeColumns()
        ' Exits when nothing is bound, since every lookup below is by column name.
        If grd.Columns.Count = 0 Then Exit Sub
        Dim grdWidth As Integer

        With grd
            ' Widths are percentages of the grid width less 20. A 520-wide grid gives 500, so
            ' Selected gets 25 and ProdName gets 200; the visible percentages add up to 99.
            grdWidth = .Width - 20

            .Columns("ProdNumber").Visible = False

            'Checked
            With .Columns("Selected")
                .HeaderText = "Select"
                .Width = 5 * grdWidth / 100
            End With

            With .Columns("ComDate")
                .ReadOnly = True
                .HeaderText = "Date"
                .Width = 13 * grdWidth / 100
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            'Product Name
            With .Columns("ProdName")
                .ReadOnly = True
                .HeaderText = "Description"
                .Width = 40 * grdWidth / 100
            End With

            With .Columns("Sale")
                .ReadOnly = True
                .HeaderText = "Current Price"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 14 * grdWidth / 100
                .DefaultCellStyle.Format = "n2"
            End With

            ' The only editable data column besides Selected; its edited value is what
            ' btnFix_Click writes back.
            With .Columns("LastSale")
                .ReadOnly = False
                .HeaderText = "Last Price"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 14 * grdWidth / 100
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("CurrSymb")
                .ReadOnly = True
                .HeaderText = "Curr"
                .Width = 5 * grdWidth / 100
            End With

            With .Columns("Diff")
                .ReadOnly = True
                .HeaderText = "Diff.%"
                .Width = 8 * grdWidth / 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            .Columns("SaleCurr").Visible = False

            .Columns("ComNo").Visible = False
            .Columns("ComYear").Visible = False
            ' Hidden, but btnFix_Click still reads it to tell whether LastSale was edited.
            .Columns("LastSaleTemp").Visible = False

        End With

    End Sub

    Private Sub btnFix_Click(sender As Object, e As EventArgs) Handles btnFix.Click
        If MessageBox.Show("Are you sure you want to fix the selected items price?", "Fix Prices", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Opened here because UpdatePrices issues its commands on this connection without
            ' opening it. The Finally block closes it even if the loop throws.
            AlvetraClass.objConn.Open()

            Dim intSelected As Integer = 0
            Try

            With grd
                Dim i, MaxI, MinI As Integer
                Dim Selected As Boolean

                'start counting rows
                MinI = 0

                'end at last row
                MaxI = .RowCount - 1
                Dim intProd As Integer
                Dim dOldPrice, dNewPrice As Decimal
                Dim dLastStockPrice As Decimal
                Dim dPriceCurr As Integer
                Dim intComNo As Integer
                Dim intComYear As Integer
                Dim bUpdateStock As Boolean
                Dim bUpdatePrivate As Boolean

                ' Every row is read, but only ticked rows reach UpdatePrices.
                For i = MinI To MaxI Step 1
                    Selected = CBool(.Rows(i).Cells("Selected").Value)
                    intProd = CInt(.Rows(i).Cells("ProdNumber").Value)
                    dNewPrice = CDec(.Rows(i).Cells("Sale").Value)
                    dOldPrice = CDec(.Rows(i).Cells("LastSale").Value)
                    dLastStockPrice = CDec(.Rows(i).Cells("LastSaleTemp").Value)
                    dPriceCurr = CInt(.Rows(i).Cells("SaleCurr").Value)
                    intComNo = CInt(.Rows(i).Cells("ComNo").Value)
                    intComYear = CInt(.Rows(i).Cells("ComYear").Value)

                    'Only if selected
                    If Selected Then
                        bUpdateStock = False
                        bUpdatePrivate = False
                        ' Worked case with Sale 90 and LastSaleTemp 100. Editing LastSale to 95
                        ' sets both flags, and both tables receive 95. Leaving LastSale at 100
                        ' only updates Stock to 100. Editing it to 90 only updates the order line.
                        If dOldPrice <> dLastStockPrice Then bUpdatePrivate = True
                        If dNewPrice <> dOldPrice Then bUpdateStock = True

                        ' The LastSale value is passed as the price for both tables, together with
                        ' the latest order's number and year, which identify the detail line.
                        UpdatePrices(intProd, dOldPrice, dPriceCurr, bUpdateStock, bUpdatePrivate, intComNo, intComYear)
                        ' Counts rows handed to UpdatePrices whether or not their statements
                        ' succeeded, since SQL errors are shown and swallowed there.
                        intSelected += 1
                    End If
                Next
            End With

            Finally
                AlvetraClass.objConn.Close()
            End Try

            If intSelected = 0 Then
                Call MsgBox("You didn't select any item.", MsgBoxStyle.Critical, "Attention!")
            Else
                Call MsgBox("Operation complete!" & vbNewLine & intSelected.ToString("n0") & " items has been fixed.", MsgBoxStyle.Information, "Attention!")

                ' Reset so the rebinding in FillGrd does not trigger the LastSale handler.
                FormFinishLoad = False
                FillGrd()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Expects the caller to have opened AlvetraClass.objConn already. Both statements write the
    ''' same price and currency.
    ''' </summary>
    Private Sub UpdatePrices(ByVal intProdNumber As Integer, ByVal dPrice As Decimal, ByVal intPriceCurr As Integer, pUpdateStock As Boolean, pUpdatePurchase As Boolean, intComNo As Integer, _
                                intComYear As Integer)

        ' Sets the product's stock price by ProdNumber.
        If pUpdateStock Then
            Dim UpdateCommand = New SqlCommand

            With UpdateCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "UPDATE Stock SET Sale = @Sale, SaleCurr = @SaleCurr WHERE ProdNumber = @ProdNumber "
                With .Parameters
                    .AddWithValue("@ProdNumber", intProdNumber)
                    .AddWithValue("@Sale", dPrice)
                    .AddWithValue("@SaleCurr", intPriceCurr)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With

        End If

        ' Targets a single detail line, identified by the order number, year and product of the
        ' latest order.
        If pUpdatePurchase Then
            Dim UpdateCommand2 = New SqlCommand

            With UpdateCommand2
                .Connection = AlvetraClass.objConn
                .CommandText = "UPDATE ComDetails SET Sale = @Sale, SaleCurr = @SaleCurr WHERE ComNo = @ComNo AND ComYear = @ComYear AND ProdNumber = @ProdNumber "
                With .Parameters
                    .AddWithValue("@ProdNumber", intProdNumber)
                    .AddWithValue("@Sale", dPrice)
                    .AddWithValue("@SaleCurr", intPriceCurr)
                    .AddWithValue("@ComNo", intComNo)
                    .AddWithValue("@ComYear", intComYear)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With

        End If
    End Sub

    Private Sub grd_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If FormFinishLoad And Not preventGrdValueChange Then
            ' Uses the current cell rather than e.ColumnIndex to find the edited column. Any
            ' change in Last Price ticks the row.
            If grd.Columns(grd.CurrentCell.ColumnIndex).Name = "LastSale" Then
                preventGrdValueChange = True
                grd.CurrentRow.Cells("Selected").Value = 1
                preventGrdValueChange = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling the event, even with an empty body, stops the grid from showing its default error
    ''' dialog, for example when text that is not a number is typed into Last Price.
    ''' </summary>
    Private Sub grd_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub

End Class
