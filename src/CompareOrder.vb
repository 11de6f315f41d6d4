Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' A warehouse transfer against the order it serves: per product the ordered and the
''' transferred quantity, what is still missing and what was sent beyond the order. WTransfer
''' sets pIntTrsNo, pIntTrsYear and pIntOrderNo before ShowDialog.
''' </summary>
Public Class CompareOrder

    Public pIntTrsNo As Integer
    Public pIntTrsYear As Integer
    Public pIntOrderNo As Integer

    Dim DA As New SqlDataAdapter
    Dim DT As New AlvetraDataSet.DTCompareOrderDataTable

    Private Sub CompareOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = "Transfer " & pIntTrsNo & "/" & pIntTrsYear & " - Order " & pIntOrderNo

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.ProdNumber, b.ProdName, SUM(a.OrderQty) AS OrderQty, SUM(a.TransferQty) AS TransferQty, " & _
                               "       (CASE WHEN SUM(a.OrderQty) > SUM(a.TransferQty) THEN SUM(a.OrderQty) - SUM(a.TransferQty) ELSE 0 END) AS MissingQty, " & _
                               "       (CASE WHEN SUM(a.TransferQty) > SUM(a.OrderQty) THEN SUM(a.TransferQty) - SUM(a.OrderQty) ELSE 0 END) AS ExtraQty, " & _
                               "       @TrsNo AS TrsNo, @TrsYear AS TrsYear, @OrderNo AS OrderNo " & _
                               "FROM  (SELECT ProdNumber, Qty AS OrderQty, 0 AS TransferQty FROM Orders WHERE OrderNo = @OrderNo " & _
                               "       UNION ALL " & _
                               "       SELECT ProdNumber, 0 AS OrderQty, Quantity AS TransferQty FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear) a " & _
                               "       LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "GROUP BY a.ProdNumber, b.ProdName " & _
                               "ORDER BY b.ProdName "
                .Parameters.AddWithValue("@TrsNo", pIntTrsNo)
                .Parameters.AddWithValue("@TrsYear", pIntTrsYear)
                .Parameters.AddWithValue("@OrderNo", pIntOrderNo)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With grd
            .DataSource = DT
            .Columns("ProdNumber").HeaderText = "Code"
            .Columns("ProdName").HeaderText = "Description"
            .Columns("ProdName").FillWeight = 250
            .Columns("OrderQty").HeaderText = "Ordered"
            .Columns("TransferQty").HeaderText = "Transferred"
            .Columns("MissingQty").HeaderText = "Missing"
            .Columns("ExtraQty").HeaderText = "Extra"
            .Columns("TrsNo").Visible = False
            .Columns("TrsYear").Visible = False
            .Columns("OrderNo").Visible = False
        End With

        Dim intMissing As Integer = 0, intExtra As Integer = 0
        For Each dr As AlvetraDataSet.DTCompareOrderRow In DT.Rows
            intMissing += dr.MissingQty
            intExtra += dr.ExtraQty
        Next
        lblTotItems.Text = "Total Items: " & DT.Rows.Count.ToString("n0") & "     Missing: " & intMissing.ToString("n0") & "     Extra: " & intExtra.ToString("n0")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
