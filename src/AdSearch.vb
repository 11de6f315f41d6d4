' Shows every stock item, joined to its lookup names, in a grid and filters it as the user types.
' FillGrid loads the rows into DT once when the form loads and binds the grid to the view DV.
' Clicking a cell stores that column's name and type, and TextChanged then builds a filter on that
' column that suits its type. Keys typed in the grid go to the search box, Down and PageDown in
' the box move into the grid, and Enter in the grid closes the form.
Imports MultiLibrary.AlvetraClass

Public Class AdSearch
    ''' <summary>
    ''' The one adapter is reused, and each FillGrid call gives it a new SelectCommand.
    ''' </summary>
    Dim DA As New SqlClient.SqlDataAdapter
    Dim DT As DataTable
    Dim DV As DataView
    ''' <summary>
    ''' These hold the last clicked column and stay Nothing until a cell is clicked.
    ''' </summary>
    Dim ColnType As Type
    Dim ColnName As String
    Private Sub AdSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before any typing can happen, so DV exists by the time TextChanged reads it.
        FillGrid()
    End Sub

    Private Sub FillGrid()
        DT = New DataTable
        DT.Clear()
        With DA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' LEFT OUTER JOINs keep stock rows that have no match in a lookup table, with that
                ' lookup column null. Currencys is joined three times under aliases because sale,
                ' last cost and average cost each have their own currency number.
                .CommandText = "With ViewStockSearch AS (" & _
                               " SELECT  Stock.ProdNumber AS Code, Stock.ProdName AS Name, Type.TypeName AS Type, Suppliers.SupName AS Supplier, Countries.CountName AS Country," & _
                               "         Brands.BrandName AS Brand, Form.FormName AS Form, WeightVol.VolName AS Volume, Stock.InsideNo AS Units, Stock.AvgCost AS [Avg Cost], " & _
                               "        Currencys_2.CurrSymb AS [Avg Cost Currency], Stock.LastCost AS [Last Cost], Currencys_1.CurrSymb AS [Last Cost Currency], Stock.Discount, " & _
                               "        Stock.Vat AS VAT, Stock.Sale AS [Sale Price], Currencys.CurrSymb AS [Sale Price Currency], Stock.QtyMin AS [Qty Min], Stock.QtyAvg AS [Qty Avg], " & _
                               "        Stock.QtyMax AS [Qty Max], Stock.IntroDate AS [Intro Date] FROM    Stock LEFT OUTER JOIN" & _
                               "         Countries ON Stock.CountryNo = Countries.CountNo LEFT OUTER JOIN" & _
                               "         Currencys ON Stock.SaleCurr = Currencys.CurrNo LEFT OUTER JOIN" & _
                               "         Currencys AS Currencys_1 ON Stock.LastCostCurr = Currencys_1.CurrNo LEFT OUTER JOIN" & _
                               "         Currencys AS Currencys_2 ON Stock.AvgCostCurr = Currencys_2.CurrNo LEFT OUTER JOIN" & _
                               "         Form ON Stock.DosageNo = Form.FormNo LEFT OUTER JOIN" & _
                               "         WeightVol ON Stock.WtVolNo = WeightVol.VolNo LEFT OUTER JOIN" & _
                               "         Type ON Stock.ProdType = Type.TypeNo LEFT OUTER JOIN" & _
                               "         Brands ON Stock.BrandNo = Brands.BrandNo LEFT OUTER JOIN" & _
                               "         Suppliers ON Stock.SupNo = Suppliers.SupNo)" & _
                               " SELECT * FROM ViewStockSearch "
            End With
            ' Column data types come from the result, and the grid columns take them as the
            ' ValueType that TextChanged switches on.
            .Fill(DT)
        End With
        DV = New DataView(DT)
        grd.DataSource = DV
        ' RowCount is the number of rows the view shows, which is every row here.
        lblTotItems.Text = grd.RowCount
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim IntSearch As Integer
        Dim SingSearch As Decimal
        ' Empty text clears the filter. Otherwise, before any cell is clicked ColnType is Nothing,
        ' and text that does not convert to a number throws; either way the Catch leaves the
        ' previous filter in place.
        Try
            DV.Sort = ColnName
            If txtSearch.Text = "" Then
                DV.RowFilter = ""
                Exit Try
            End If
            ' Columns of other types, such as Boolean, match no Case, so the previous filter
            ' stays.
            Select Case ColnType.Name
                Case "Int32"
                    ' The implicit conversion turns "12" into 12, giving "[Col] = 12". Text such
                    ' as "12a" throws and is caught.
                    IntSearch = txtSearch.Text
                    DV.RowFilter = "[" & ColnName & "] = " & IntSearch
                Case "String"
                    ' The trailing * makes a prefix match, so "asp" keeps names starting with
                    ' "asp". Doubling quotes keeps an apostrophe from ending the literal.
                    DV.RowFilter = "[" & ColnName & "] LIKE '" & txtSearch.Text.Replace("'", "''") & "*'"
                Case "Decimal"
                    SingSearch = txtSearch.Text
                    ' This is an exact match, so "2.5" keeps only values equal to 2.5.
                    DV.RowFilter = "[" & ColnName & "] = " & SingSearch
                Case "DateTime"
                    ' Dates are matched as text by prefix.
                    DV.RowFilter = "Convert([" & ColnName & "], 'System.String') LIKE '" & txtSearch.Text.Replace("'", "''") & "*'"
            End Select
        Catch exp As Exception
        End Try
        ' After filtering, the count shows only the rows that pass.
        lblTotItems.Text = grd.RowCount
    End Sub
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        ' Clearing the text raises TextChanged before the new column is read, so that pass clears
        ' the filter and still sorts on the previous column.
        txtSearch.Text = ""
        Try
            ' With no selected cell, SelectedCells(0) throws and the type falls back to Nothing.
            ColnType = grd.Columns.Item(grd.SelectedCells(0).ColumnIndex).ValueType
        Catch exp As Exception
            ColnType = Nothing
        End Try
        Try
            ColnName = grd.Columns.Item(grd.SelectedCells(0).ColumnIndex).Name
        Catch exp As Exception
            ColnName = Nothing
        End Try
    End Sub

    Private Sub grd_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grd.CellPainting
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
    End Sub
    Private Sub grd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        ' The caret is moved to the end so the appended character lands after the existing text.
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        ' Backspace is sent as a key to the search box, because appending it would add a control
        ' character to the text.
        If e.KeyChar = ControlChars.Back Then
            SendKeys.Send("{BACKSPACE}")
        Else
            ' Assigning Text raises TextChanged, which filters again on the longer text.
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled keeps the grid from acting on Enter itself, such as moving to the next row.
            e.Handled = True
            pFormName = ""
            Me.Close()
        End If
    End Sub
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grd.Focus()
            ' Down is sent after the focus change, so the grid moves its selection one row.
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            ' With 15 rows fully visible, this sends "{DOWN 15}". Partly shown rows are not
            ' counted.
            e.Handled = True
            grd.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe.
            SendKeys.Send("{DOWN " & grd.DisplayedRowCount(False) & "}")
        End If
    End Sub
End Class
