Imports MultiLibrary.AlvetraClass

''' <summary>
''' Discount percentage for the discountable lines of a sale, handed back in pStrDiscount. The
''' caller applies pStrDiscount after the dialog whichever button closed it, so the box opens on
''' the last discount and Close leaves that value as it was.
''' </summary>
Public Class Discounts

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        pStrDiscount = nupDiscount.Value
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Discounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If pStrDiscount >= nupDiscount.Minimum And pStrDiscount <= nupDiscount.Maximum Then
            nupDiscount.Value = pStrDiscount
        End If
        nupDiscount.Select(0, nupDiscount.Text.Length)
    End Sub
End Class
