''' <summary>
''' Entry of a card, code or number: a card reader types into txtCode and ends with Enter, or the
''' user types or presses the keypad (shown when the caller sizes the form 452 by 520; at 452 by
''' 70 only the entry bar is seen). The value goes back in pStrLCard, which stays "" when the
''' dialog is cancelled, since every caller tests pStrLCard &lt;&gt; "".
''' </summary>
Public Class CardSwipe

    Private Sub CardSwipe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pStrLCard = ""
        Me.ActiveControl = txtCode
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' btnOk is the AcceptButton, so Enter from the reader or the keyboard lands here too.
        pStrLCard = txtCode.Text.Trim
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pStrLCard = ""
        Me.Close()
    End Sub

    Private Sub btnNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, _
        btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnPoint.Click
        txtCode.Text = txtCode.Text & sender.Text
        txtCode.Focus()
        txtCode.SelectionStart = txtCode.TextLength
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtCode.Text = ""
        txtCode.Focus()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If txtCode.TextLength <> 0 Then txtCode.Text = txtCode.Text.Substring(0, txtCode.TextLength - 1)
        txtCode.Focus()
        txtCode.SelectionStart = txtCode.TextLength
    End Sub

End Class
