''' <summary>
''' Treatment of one sale line: the quantity to sell and the dosage text. Both go back to the
''' calling form named by pFormName through its SaleNewQty and strTreatment; a Close leaves
''' SaleNewQty at 0, which the caller reads as nothing entered.
''' </summary>
Public Class Treatment

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If nupQty.Value = 0 Then
            MsgBox("Quantity can not be zero", MsgBoxStyle.Information, "Attention")
            nupQty.Focus()
            Exit Sub
        End If

        If pFormName = "Sale" Then
            Sale.SaleNewQty = nupQty.Value
            Sale.strTreatment = txtTreatment.Text.Trim
        ElseIf pFormName = "Proforma" Then
            Proforma.SaleNewQty = nupQty.Value
            Proforma.strTreatment = txtTreatment.Text.Trim
        End If
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Treatment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nupQty.Value = 1
        nupQty.Select(0, nupQty.Text.Length)
    End Sub
End Class
