' Lists the items not yet purchased from Purchase.DTItemsNotPurchased, lets the user tick rows and
' give them a supplier, then saves every row as orders. Load binds and sizes the grid.
' btnOrderItems writes the supplier kept in the shared pStrCode and pStrName into the ticked rows.
' btnSave sends one batch that numbers one new order per supplier and inserts all rows into
' Orders.
Imports MultiLibrary.AlvetraClass

Public Class ReorderList
    Private Sub ReorderList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GridWidth As Integer

        With Me.grd
            ' Each fixed column below subtracts its width, so Description gets what is left. For a
            ' grid 700 wide: 700-40=660, minus 25+50+40+50+40+50+40+65=360, leaves 300.
            GridWidth = Me.grd.Width - 40 'Save space for scroll bar
            ' The column lookups by name below rely on the columns created by this binding.
            .DataSource = Purchase.DTItemsNotPurchased
            .Columns("Select").Width = 25
            GridWidth -= 25

            ' Hidden but still read by btnOrderItems and btnSave.
            .Columns("ProdNumber").Visible = False
            .Columns("SupNo").Visible = False

            With .Columns("Qty Order")
                .Width = 50
                GridWidth -= 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Blue
                .ReadOnly = True
            End With

            With .Columns("Offer Order")
                .Width = 40
                GridWidth -= 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Blue
                .ReadOnly = True
            End With

            With .Columns("Qty Purch.")
                .Width = 50
                GridWidth -= 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Green
                .ReadOnly = True
            End With

            With .Columns("Offer Purch.")
                .Width = 40
                GridWidth -= 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Green
                .ReadOnly = True
            End With

            ' The two Diff. columns stay editable, and their values are what btnSave stores as Qty
            ' and Offer.
            With .Columns("Qty Diff.")
                .Width = 50
                GridWidth -= 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Red
            End With

            With .Columns("Offer Diff.")
                .Width = 40
                GridWidth -= 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.ForeColor = Drawing.Color.Red
            End With

            .Columns("Order From").Width = 65
            GridWidth -= 65
            .Columns("Order From").ReadOnly = True

            .Columns("Description").Width = GridWidth
            .Columns("Description").ReadOnly = True
        End With

        AddBtnColumns(grd, 11, "grdBtnDel", "", "x", 20)
    End Sub
    Private Sub ckBxSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSelectAll.CheckedChanged
        ' Sets Select to 1 or 0 on every row, matching the checkbox.
        If ckBxSelectAll.Checked Then
            For r = 0 To grd.RowCount - 1
                grd.Rows(r).Cells("Select").Value = 1
            Next
        Else
            For r = 0 To grd.RowCount - 1
                grd.Rows(r).Cells("Select").Value = 0
            Next
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnOrderItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderItems.Click
        'Compare if values is 1 =checked and copy to cell Suppnumer and Supplier name
        If rBtnAll.Checked Then
            ' "All" stores supplier code 0 in the selected rows.
            pStrCode = 0
            pStrName = "All"
        Else
            pFormName = "SuppliersActive"
            ' An empty pStrCode after the dialog ends the handler without changing any row.
            pProdNumber = pStrCode
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()
            If pStrCode = "" Then Exit Sub
        End If

        For r = 0 To grd.RowCount - 1
            ' A row counts as ticked only when its Select value compares equal to "True".
            If grd.Rows(r).Cells("Select").Value = "True" Then
                grd.Rows(r).Cells("SupNo").Value = pStrCode
                grd.Rows(r).Cells("Order From").Value = pStrName
            End If
            ' Every row is unticked after the pass, ticked or not.
            grd.Rows(r).Cells("Select").Value = 0
        Next
    End Sub
    Private Function SqlNumber(ByVal value As Object) As String
        ' Numbers are formatted with the invariant culture, so the decimal separator is always a
        ' dot: 12,5 read under a comma culture becomes "12.5". Non-numeric values give an empty
        ' string.
        If IsNumeric(value) Then Return CDec(value).ToString(Globalization.CultureInfo.InvariantCulture)
        Return ""
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objCom As SqlClient.SqlCommand
        Dim StrInsertTemp As String = ""
        Dim r As Integer

        With grd
            For r = 0 To .RowCount - 1
                ' Builds one INSERT into the table variable for each grid row, whatever its Select
                ' state.
                StrInsertTemp &= "INSERT INTO @TableOrderTemp VALUES(" _
                    & SqlNumber(.Rows(r).Cells("ProdNumber").Value) & "," _
                    & SqlNumber(.Rows(r).Cells("Qty Diff.").Value) & "," _
                    & SqlNumber(.Rows(r).Cells("Offer Diff.").Value) & "," _
                    & SqlNumber(.Rows(r).Cells("SupNo").Value) & "); "
            Next
        End With

        objCom = New SqlClient.SqlCommand
        With objCom
            .Connection = objConn
            ' The CTE groups by SupNo and adds ROW_NUMBER to the current highest OrderNo. If that
            ' maximum is 120 and the rows hold suppliers 3 and 7, they get orders 121 and 122, and
            ' every item joins to its supplier's number. An empty Orders table gives 0 through
            ' COALESCE, so numbering starts at 1.
            .CommandText = "DECLARE @TableOrderTemp table (ProdNumber bigint, Qty int, Offer int, SupNo int) " _
                & StrInsertTemp _
                & "WITH MaxOrderNo AS ( " _
                & " SELECT ROW_NUMBER() OVER (ORDER BY SupNo) + (SELECT COALESCE(MAX(OrderNo),0) AS Id FROM Orders) AS OrderNo, SupNo " _
                & " FROM @TableOrderTemp " _
                & " GROUP BY SupNo) " _
                & " INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm) " _
                & " SELECT b.OrderNo, GETDATE() AS 'Date', a.ProdNumber, a.Qty, a.Offer, a.SupNo, @TWareNo AS TWareNo, 0 AS TrsConfirm" _
                & " FROM @TableOrderTemp a INNER JOIN MaxOrderNo b ON a.SupNo = b.SupNo"
            ' The warehouse comes from the first row of pDTConfig.
            .Parameters.AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
            objConn.Open()
            Try
                .ExecuteNonQuery()
                ' This point is reached only after the insert succeeds, and the form closes right
                ' after.
                Purchase.ImportedOrderNo = ""
                Me.Close()
            Catch myerror As Exception
                ' On failure the form stays open, so the grid can be edited and saved again.
                MsgBox(myerror.Message)
                objConn.Close()
            End Try
            objConn.Close()
        End With
    End Sub
    ''' <summary>
    ''' An empty handler stops DataGridView from showing its default error dialog for bad cell
    ''' values.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub
End Class
