Imports Alvetra.MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

''' <summary>
''' Form that lists one product's quantities by month for sales, purchases and returns, with three
''' totals under the grid; all of its data is loaded once, when the form loads.
''' </summary>
Public Class ListSaPu

#Region " FillGrid "
    ''' <summary>
    ''' Runs one grouped query over three pairs of title and detail tables and binds the result to
    ''' grd. It then walks the grid rows and adds each row's Qty to one of three sums by Type, and
    ''' writes those sums into the labels. For example, two sale lines of 3 and 4 in the same month
    ''' come back as a single Sale row with Qty 7.
    ''' </summary>
    Private Sub Fillgrd()

        ' Fill opens objConn itself if it is closed and closes it again afterwards, so this method
        ' needs no explicit Open or Close.
        Dim daDocum As New SqlDataAdapter
        ' Ends up holding the Month, Year, Type and Qty columns of the final SELECT, in the order
        ' the query returns them.
        Dim dtDocum As New DataTable
        ' dblQty holds purchases, dblRetQty returns and dblTotQty sales.
        Dim dblQty, dblRetQty, dblTotQty As Double

        ' Set Product Name
        Me.Label1.Text = pProdName

        ' Fill Table
        With daDocum
            ' Rows come back newest month first, and within a month as Purchase, Return, Sale in
            ' alphabetical order. Month and Year are converted to INT so that month 12 sorts above
            ' month 9; as the trimmed strings from the CTEs, '9' would sort above '12'.
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn

            ' Each quantity in a return is turned negative by Quantity - Quantity*2; a returned 5
            ' gives 5 - 10 = -5, so return rows and Total Returns show negative figures.
            .SelectCommand.CommandText = "WITH ViewSale AS " & _
                                            "( " & _
                                            "SELECT 'Sale' AS InvType, LTRIM(MONTH(b.BillDate)) AS InvMonth, LTRIM(YEAR(b.BillDate)) AS InvYear, a.ProdNumber AS Code, " & _
                                            "       SUM(a.Quantity) AS Qty, SUM(a.Quantity * (a.Cost * (100-a.Discount))) AS Cost, SUM(a.Quantity * a.Sale) AS Sale " & _
                                            "FROM   BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                            "WHERE a.ProdNumber = @Code " & _
                                            "GROUP BY a.ProdNumber, LTRIM(MONTH(b.BillDate)), LTRIM(YEAR(b.BillDate))), " & _
                                            "      ViewCom AS " & _
                                            "( " & _
                                            "SELECT 'Purchase' AS InvType, LTRIM(MONTH(b.ComDate)) AS InvMonth, LTRIM(YEAR(b.ComDate)) AS InvYear, a.ProdNumber AS Code, " & _
                                            "       SUM(a.Quantity) AS Qty, SUM(a.Quantity * (a.Cost * (100-a.Discount))) AS Cost, SUM(a.Quantity * a.Sale) AS Sale " & _
                                            "FROM   ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                                            "WHERE a.ProdNumber = @Code " & _
                                            "GROUP BY a.ProdNumber, LTRIM(MONTH(b.ComDate)), LTRIM(YEAR(b.ComDate))), " & _
                                            "      ViewRet AS " & _
                                            "( " & _
                                            "SELECT 'Return' AS InvType, LTRIM(MONTH(b.RetDate)) AS InvMonth, LTRIM(YEAR(b.RetDate)) AS InvYear, a.ProdNumber AS Code, " & _
                                            "       SUM((a.Quantity - (a.Quantity*2))) AS Qty, SUM((a.Quantity - (a.Quantity*2)) * (a.Cost * (100-a.Discount))) AS Cost, " & _
                                            "       SUM((a.Quantity - (a.Quantity*2)) * a.Sale) AS Sale " & _
                                            "FROM   RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                                            "WHERE a.ProdNumber = @Code " & _
                                            "GROUP BY a.ProdNumber, LTRIM(MONTH(b.RetDate)), LTRIM(YEAR(b.RetDate))), " & _
                                            "      ViewBoth AS " & _
                                            "( " & _
                                            "SELECT * FROM  ViewSale " & _
                                            "UNION ALL " & _
                                            "SELECT * FROM  ViewCom " & _
                                            "UNION ALL " & _
                                            "SELECT * FROM  ViewRet) " & _
                                            " " & _
                                            "SELECT Convert(INT, InvMonth) AS Month, CONVERT(INT, InvYear) AS Year, InvType AS Type, Qty " & _
                                            "FROM ViewBoth " & _
                                            "ORDER BY Year DESC, Month DESC, InvType ASC "
            ' The one @Code parameter is used by all three CTEs.
            .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)

            ' A SqlException is shown to the user and the method carries on with an empty table,
            ' so the form still opens.
            Try
                .Fill(dtDocum)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try


            ' The column names used here and in the totals loop are the aliases of the final
            ' SELECT; renaming an alias in the query means changing every lookup below.
            With grd
                'Layout grd
                Try
                    ' If Fill failed, the table has no columns, so Columns("Type") returns Nothing
                    ' and the first width setting throws; the empty Catch swallows that and the
                    ' grid stays blank.
                    .DataSource = dtDocum
                    .Columns("Type").Width = 110
                    .Columns("Qty").Width = 100
                    .Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("Month").Width = 50
                    .Columns("Month").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("Year").Width = 50
                    .Columns("Year").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Catch ex As Exception
                End Try
            End With

        End With

        ' Each sum starts at zero before the loop adds the matching rows' Qty to it.
        dblQty = 0
        dblRetQty = 0
        dblTotQty = 0

        ' The totals are read from the grid, not the table. With AllowUserToAddRows off, RowCount
        ' counts only data rows. If Fill failed, there are no rows and all totals stay 0.
        For I As Integer = 0 To grd.RowCount - 1
            ' These strings must match the InvType literals in the query exactly, or those rows
            ' are left out of every total.
            If grd.Rows(I).Cells("Type").Value = "Sale" Then
                ' Value is an Object, which VB converts to Double here through late binding; Sale
                ' rows of 7 and 3 give dblTotQty 10.
                dblTotQty += grd.Rows(I).Cells("Qty").Value
            ElseIf grd.Rows(I).Cells("Type").Value = "Purchase" Then
                dblQty += grd.Rows(I).Cells("Qty").Value
            ElseIf grd.Rows(I).Cells("Type").Value = "Return" Then
                ' Return rows are already negative, so months with returns of 2 and 3 sum to -5.
                dblRetQty += grd.Rows(I).Cells("Qty").Value
            End If
        Next

        ' "n0" rounds to a whole number with group separators, e.g. 1234.6 shows as 1,235.
        Me.lblTotPurchase.Text = "Total Purchases: " & CDec(dblQty).ToString("n0")
        ' CDec turns the Double sum into a Decimal before formatting, and all three labels use the
        ' same n0 format.
        Me.lblTotReturns.Text = "Total Returns: " & CDec(dblRetQty).ToString("n0")
        Me.lblTotSales.Text = "Total Sales: " & CDec(dblTotQty).ToString("n0")

    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fillgrd reads pProdName and pProdNumber only at this point, so both must be set before the
    ''' form is shown; the grid is not reloaded afterwards.
    ''' </summary>
    Private Sub ListSaPu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fillgrd()
    End Sub
End Class
