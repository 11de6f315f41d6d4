' A lookup dialog that lists chart-of-accounts rows joined with their currency symbol and type
' name, jumps to the first row matching typed text, and returns the selection through the shared
' pStrCode and pStrName values. On load, a non-empty pStrCode chooses the search mode before the
' grid is filled, then goes into the search box so the matching row is selected. Row painting
' keeps both shared values in step with the selection, so OK, Enter and double-click only close,
' while Close and Escape clear them first.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Public Class ChartOfAccList

#Region "Declaration"
    Dim DA As New SqlDataAdapter
    Dim DT As DataTable
#End Region

#Region "ProcessDialogKey"
    ''' <summary>
    ''' Escape goes through btnClose so it clears the shared values exactly as the button does;
    ''' other keys keep normal dialog handling.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            btnClose.PerformClick()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function
#End Region

#Region "Load"
    Private Sub ChartOfAccList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The radio choice must be made before FillGrdAcc because the query orders by the checked
        ' column; for example "1200" picks account-number mode and "Cash" picks name mode.
        If pStrCode <> "" Then
            If IsNumeric(pStrCode) = True Then
                RBtnNo.Checked = True
            Else : RBtnName.Checked = True
            End If
        End If
        FillGrdAcc()
        ' Filling first matters, since setting the text raises TextChanged, which reads DT and the
        ' grid rows.
        If pStrCode <> "" Then
            txtSearch.Text = pStrCode
        End If
    End Sub
#End Region

#Region "FillGrdAcc"
    Private Sub FillGrdAcc()
        Dim str As String
        ' The ORDER BY column comes from one of two fixed strings, never from typed text.
        If RBtnName.Checked = True Then
            str = "a.AccName"
        Else
            str = "a.AccNo"
        End If
        DT = New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.AccId, a.AccNo As 'Account No', a.AccName As 'Account Name', c.InvTypeName AS 'Type', b.CurrSymb AS 'Currency' " & _
                                    "FROM  ChartAcc a INNER JOIN Currencys b ON a.AccCurrNo = b.CurrNo " & _
                                    "                 INNER JOIN QuickAccConfig c ON a.AccTypeNo = c.InvTypeNo " & _
                                    "ORDER BY " & str
            End With
        End With
        ' On a SQL error the message is shown and the grid keeps its previous data source.
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With grd
            .DataSource = DT
            ' Twenty pixels are held back and the fixed columns take 290, so Account Name gets the
            ' rest; a 500-pixel grid gives it 500 - 20 - 290 = 190.
            Dim w As Integer = .Width - 20
            .Columns("AccId").Visible = False
            .Columns("Account No").Width = 120
            w = w - 120
            .Columns("Currency").Width = 60
            w = w - 60
            .Columns("Type").Width = 110
            w = w - 110
            .Columns("Account Name").Width = w
        End With
    End Sub
#End Region

#Region "Close"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Both values are emptied so the caller sees that nothing was chosen.
        pStrName = ""
        pStrCode = ""
        Me.Close()
    End Sub
#End Region

#Region "grd_CellDoubleClick"
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        Me.Close()
    End Sub
#End Region

#Region "btnOk_Click"
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
#End Region

#Region "grd_KeyDown"
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
#End Region

#Region "grd_KeyPress"
    ''' <summary>
    ''' Typing while the grid has focus moves the character into the search box. Backspace is
    ''' replayed as a key because appending it would add a control character instead of deleting
    ''' one.
    ''' </summary>
    Private Sub grd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength

        If e.KeyChar = vbBack Then
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub
#End Region

#Region "grd_RowPrePaint"
    Private Sub grd_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grd.RowPrePaint
        ' This runs as rows are painted, so both values keep following the selected cells: the
        ' first and the third.
        pStrCode = grd.SelectedCells(0).Value
        pStrName = grd.SelectedCells(2).Value
    End Sub
#End Region

#Region "txtSearch_KeyDown"
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grd.Focus()
            ' Focus moves first so the replayed Down key moves the grid selection by one row.
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            grd.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe.
            SendKeys.Send("{DOWN " & grd.DisplayedRowCount(False) & "}")
        End If
    End Sub
#End Region

#Region "txtSearch_TextChanged"
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If DT.Rows.Count = 0 Then : Exit Sub : End If
        ' If nothing matches, index stays 0 and the first row is selected. For example, "12"
        ' matches "1200" through the pattern "12*".
        Dim index As Integer = 0
        Dim n As Integer
        ' Search text such as an unclosed "[" is an invalid Like pattern. The resulting
        ' ArgumentException leaves the current selection unchanged.
        Try
        For n = 0 To grd.RowCount - 1
            If RBtnNo.Checked = True Then
                If grd.Rows(n).Cells("Account No").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                    index = n
                    Exit For
                End If
            Else
                If grd.Rows(n).Cells("Account Name").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                    index = n
                    Exit For
                End If
            End If
        Next
        Catch ex As ArgumentException
            Exit Sub
        End Try

        grd.Focus()
        ' The current cell is set on Account No because the AccId column is hidden.
        grd.CurrentCell = grd.Rows(index).Cells("Account No")
    End Sub
#End Region

#Region "RBtnName_CheckChanged"
    Private Sub RBtnName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnName.CheckedChanged
        ' Clearing the text raises TextChanged, which selects the first row again under the new
        ' mode.
        txtSearch.Focus()
        txtSearch.Text = ""
    End Sub
#End Region

End Class
