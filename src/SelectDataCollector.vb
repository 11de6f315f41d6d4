''' <summary>
''' Picks one data collector from the list MainMenu binds to grd (one row per Import subfolder).
''' The chosen Name goes to MainMenu.pstrDataCollectorName; Close leaves it "", which MainMenu
''' reads as none selected.
''' </summary>
Public Class SelectDataCollector

    Private Sub SelectDataCollector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.pstrDataCollectorName = ""
        lblTotItems.Text = "Total Items: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub SelectCollector()
        If grd.CurrentRow Is Nothing Then Exit Sub
        MainMenu.pstrDataCollectorName = grd.CurrentRow.Cells("Name").Value
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SelectCollector()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.RowIndex >= 0 Then SelectCollector()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : SelectCollector()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.pstrDataCollectorName = ""
        Me.Close()
    End Sub
End Class
