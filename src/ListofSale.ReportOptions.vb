' Event handlers for the sales list form that trim, sort, label and format its grids after the
' data has been loaded. The top-items, top-percent and cumulative-percent boxes each apply when
' focus leaves them (Enter moves focus to grdListSale to trigger this). Each one drops rows from
' the bottom of grdListSale, commits DT with AcceptChanges and then calls CalculateTotals. The
' check boxes only show or hide existing grid columns. Sort changes rebuild the sort label from
' DV.Sort, and the graph button reuses the print path by setting the shared PrintGraph flag around
' it.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Windows.Forms

Imports MultiLibrary.AlvetraClass

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlServerCe

#End Region

Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

#Region " EVENTS "

    Private Sub grdListSale_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdListSale.Sorted
        ' The label is rebuilt from DV's sort text before totals are recomputed, so it reflects
        ' the sort that just happened.
        GetDtSortedColumnName()

        ' Only a sort on Cumulative% passes False as the last flag; every other column passes
        ' True.
        If grdListSale.SortedColumn.Name = "Cumulative%" Then
            CalculateTotals(False, False, False, False)
        Else
            CalculateTotals(False, False, False, True)
        End If
    End Sub

    Private Sub grdSettl_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSettl.Sorted
        ' Sorting reorders the rows, so each row's colour is set again. Zero totals count as
        ' non-negative and show blue.
        For I As Integer = 0 To grdSettl.RowCount - 1
            If grdSettl.Rows(I).Cells("Total").Value < 0 Then
                grdSettl.Rows(I).DefaultCellStyle.ForeColor = Color.Red
            Else
                grdSettl.Rows(I).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next
    End Sub

    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        ' PerformClick runs the print handler synchronously, so PrintGraph is True only for that
        ' one print and is cleared before any ordinary Print click.
        PrintGraph = True
        Me.btnPrint.PerformClick()
        PrintGraph = False
    End Sub

    Private Function GetDtSortedColumnName()
        Dim SortedColumnName As String = ""
        Dim DtSortOrder As String
        ' Any error while reading DV leaves the name empty, so no label is written and an empty
        ' string is returned.
        Try
            If DV.Count <> 0 Then
                SortedColumnName = DV.Sort
            End If
        Catch ex As Exception

        End Try

        DtSortOrder = ""
        Dim blnDescending As Boolean = False
        If SortedColumnName.Length Then
            ' The bracket is trimmed and the closing bracket removed, so "[Qty]" becomes "Qty",
            ' which is the grid column name looked up below.
            SortedColumnName = SortedColumnName.Trim(CChar("["))
            SortedColumnName = SortedColumnName.Replace("]", "")

            Dim TypeOfColumn As String = ""
            If SortedColumnName.Contains("DESC") Then
                SortedColumnName = SortedColumnName.Replace(" DESC", "")
                ' The returned text keeps the " DESC" suffix, so "[Sales%] DESC" returns "Sales% DESC".
                blnDescending = True
                TypeOfColumn = grdListSale.Columns(SortedColumnName).ValueType.ToString
                ' Numeric columns are labelled with digit ranges and text or date columns with
                ' letter ranges. Any other type gets no suffix.
                If TypeOfColumn = "System.Decimal" Or TypeOfColumn = "System.Int32" Then
                    DtSortOrder = " (9 to 0)"
                ElseIf TypeOfColumn = "System.String" Or TypeOfColumn = "System.DateTime" Then
                    DtSortOrder = " (Z to A)"
                End If
            Else
                TypeOfColumn = grdListSale.Columns(SortedColumnName).ValueType.ToString
                If TypeOfColumn = "System.Decimal" Or TypeOfColumn = "System.Int32" Then
                    DtSortOrder = " (0 to 9)"
                ElseIf TypeOfColumn = "System.String" Or TypeOfColumn = "System.DateTime" Then
                    DtSortOrder = " (A to Z)"
                End If
            End If

            ' For example, an ascending sort on a Decimal column "Qty" shows "% of Report Sorted
            ' By: Qty (0 to 9)".
            lblPercentOfReport.Text = "% of Report Sorted By: " & SortedColumnName & DtSortOrder
        End If

        If blnDescending Then
            Return SortedColumnName & " DESC"
        Else
            Return SortedColumnName
        End If
    End Function

    Private Sub txtTopItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTopItems.KeyDown
        ' Moving focus to the grid raises Leave on this box, which is where the top-N trim is
        ' applied.
        If e.KeyCode = Keys.Enter Then
            grdListSale.Focus()
        End If
    End Sub

    Private Sub txtTopItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTopItems.Leave
        Try
            ' Non-numeric text falls back to 0, and 0 means no trim.
            txtTopItems.Text = CInt(txtTopItems.Text)
        Catch ex As Exception
            txtTopItems.Text = 0
        End Try

        If txtTopItems.Text > grdListSale.RowCount OrElse txtTopItems.Text < 0 Then
            txtTopItems.Text = 0
        End If

        If txtTopItems.Text = 0 Then Exit Sub
        For I As Integer = CInt(txtTopItems.Text) To grdListSale.RowCount - 1
            RemoveRowInGrd(grdListSale.Rows(grdListSale.RowCount - 1))
        Next
        DT.AcceptChanges()

        CalculateTotals(True, False, False, True)
    End Sub

    Private Sub nupTopPercent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nupTopPercent.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdListSale.Focus()
        End If
    End Sub

    Private Sub nupTopPercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupTopPercent.Leave
        If grdListSale.RowCount <> 0 Then
            If nupTopPercent.Value = 0 Then Exit Sub

            ' The product is rounded to an Integer on assignment. With 7 rows at 50%, 3.5 rounds
            ' to 4, so 4 rows are kept.
            Dim rows As Integer = grdListSale.RowCount * nupTopPercent.Value / 100
            ' The rows past the kept count are removed from the bottom, as in the top-items trim.
            For I As Integer = rows To grdListSale.RowCount - 1
                RemoveRowInGrd(grdListSale.Rows(grdListSale.RowCount - 1))
            Next
            DT.AcceptChanges()
        End If

        CalculateTotals(True, False, False, False)
    End Sub

    Private Sub nupCumulativePer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nupCumulativePer.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdListSale.Focus()
        End If
    End Sub

    Private Sub nupCumulativePer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupCumulativePer.Leave
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Cumulative%") Then Exit Sub

        If nupCumulativePer.Value = 0 Then Exit Sub

        Dim Index As Integer = 0
        ' This finds the first row whose running percentage reaches the target. That row is kept
        ' along with all the rows above it.
        For I As Integer = 0 To grdListSale.RowCount - 1
            If grdListSale.Rows(I).Cells("Cumulative%").Value >= nupCumulativePer.Value Then
                Index = I
                Exit For
            End If
        Next
        ' Index stays 0 if the first row already meets the target or no row does, and in both
        ' cases nothing is removed.
        If Index = 0 Then Exit Sub

        ' For example, with cumulative values 40, 70, 90 and 100 and a target of 65, Index is 1,
        ' so the last two rows are removed and two remain.
        For I As Integer = Index + 1 To grdListSale.RowCount - 1
            RemoveRowInGrd(grdListSale.Rows(grdListSale.RowCount - 1))
        Next
        DT.AcceptChanges()

        CalculateTotals(True, False, False, False)
    End Sub

    Private Sub ckAvgMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAvgMonth.CheckedChanged
        ' These toggles only change visibility. They do nothing when the grid is empty or the
        ' column was not generated for this report.
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Avg/Month") Then Exit Sub

        If ckAvgMonth.Checked Then
            grdListSale.Columns("Avg/Month").Visible = True
        Else
            grdListSale.Columns("Avg/Month").Visible = False
        End If
    End Sub

    Private Sub cKQtyStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cKQtyStock.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Stock") Then Exit Sub

        If cKQtyStock.Checked Then
            grdListSale.Columns("Stock").Visible = True
        Else
            grdListSale.Columns("Stock").Visible = False
        End If
    End Sub

    Private Sub cKQtyMin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckQtyMin.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Qty Min") Then Exit Sub

        If ckQtyMin.Checked Then
            grdListSale.Columns("Qty Min").Visible = True
        Else
            grdListSale.Columns("Qty Min").Visible = False
        End If
    End Sub

    Private Sub cKCost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCost.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Avg Cost") Then Exit Sub

        ' The cost columns are shown and hidden as a pair, keyed on the presence of Avg Cost.
        If ckCost.Checked Then
            grdListSale.Columns("Avg Cost").Visible = True
            grdListSale.Columns("Total Cost").Visible = True
        Else
            grdListSale.Columns("Avg Cost").Visible = False
            grdListSale.Columns("Total Cost").Visible = False
        End If
    End Sub

    Private Sub cKProfit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckProfit.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Profit%") Then Exit Sub

        If ckProfit.Checked Then
            grdListSale.Columns("Profit%").Visible = True
        Else
            grdListSale.Columns("Profit%").Visible = False
        End If
    End Sub

    Private Sub cKSalesPer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSalesPer.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Sales%") Then Exit Sub

        If ckSalesPer.Checked Then
            grdListSale.Columns("Sales%").Visible = True
        Else
            grdListSale.Columns("Sales%").Visible = False
        End If
    End Sub

    Private Sub cKCumulativePer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCumulativePer.CheckedChanged
        If grdListSale.RowCount = 0 Then Exit Sub
        If Not grdListSale.Columns.Contains("Cumulative%") Then Exit Sub

        If ckCumulativePer.Checked Then
            grdListSale.Columns("Cumulative%").Visible = True
        Else
            grdListSale.Columns("Cumulative%").Visible = False
        End If
    End Sub

    Private Sub ckItemsNotSold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckItemsNotSold.CheckedChanged
        ' The unsold-items report forces the details view and disables division and sale/return
        ' choices. Unchecking re-enables them but does not restore their earlier values.
        If ckItemsNotSold.Checked Then
            ckBxDivisionBy.Checked = False
            ckBxDivisionBy.Enabled = False
            GroupBoxSaleReturn.Enabled = False
            RbtnDetails.Checked = True
        Else
            ckBxDivisionBy.Enabled = True
            GroupBoxSaleReturn.Enabled = True
        End If
    End Sub

    Private Sub rBtnFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        ' Back in search mode the whole list shows again.
        If Not rBtnFilter.Checked AndAlso DV IsNot Nothing Then
            DV.RowFilter = ""
            CalculateTotals(False, False, False, False)
        End If
        txtSearch.Text = ""
        txtSearch.Focus()
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        ' Value changes raised before FormFinishLoad is set are ignored, so the rate lookup runs
        ' only once loading has finished.
        If Not FormFinishLoad Then Exit Sub

        ' The rate is shown with two to six decimals and culture grouping. For example, 1234.5678
        ' shows as "1,234.5678" under en-US.
        txtRate.Text = CDec(SelectLastRate(CInt(cboCurr.SelectedValue))).ToString("#,##0.00####")
    End Sub

#End Region

End Class
