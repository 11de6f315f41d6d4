Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' "Buy X get Y" offers of the Offers table (kept per product in Stock). The chosen offer goes
''' back in pProdNumber (product code), PStrQty (paid quantity) and PStrOffer (free quantity);
''' Close leaves pProdNumber "", which Sale reads as no offer.
''' </summary>
Public Class OffersList

    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DV As DataView

    Private Sub OffersList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pProdNumber = "" : PStrQty = 0 : PStrOffer = 0

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Qty, a.Offer " & _
                               "FROM   Offers a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "ORDER BY b.ProdName, a.Qty "
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        DV = New DataView(DT)
        With grd
            .DataSource = DV
            .Columns("Code").Width = 70
            .Columns("Code").FillWeight = 20
            .Columns("Qty").FillWeight = 15
            .Columns("Qty").DefaultCellStyle.Format = "n0"
            .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Offer").FillWeight = 15
            .Columns("Offer").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        lblTotItems.Text = "Total Items: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub SelectOffer()
        If grd.CurrentRow Is Nothing Then Exit Sub
        pProdNumber = grd.CurrentRow.Cells("Code").Value
        PStrQty = grd.CurrentRow.Cells("Qty").Value
        PStrOffer = grd.CurrentRow.Cells("Offer").Value
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SelectOffer()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.RowIndex >= 0 Then SelectOffer()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : SelectOffer()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Quotes are doubled so a name such as O'Neil stays a valid filter.
        DV.RowFilter = "Description LIKE '%" & txtSearch.Text.Replace("'", "''") & "%'"
        lblTotItems.Text = "Total Items: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pProdNumber = ""
        Me.Close()
    End Sub
End Class
