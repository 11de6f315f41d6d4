''' <summary>
''' Displays the time when the form loads; the check-in and check-out buttons each just close the
''' form.
''' </summary>
Public Class TimeInOut

    Private Sub btnCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIn.Click
        Me.Close()
    End Sub

    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        Me.Close()
    End Sub

    Private Sub TimeInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The implicit Date-to-text conversion uses the current culture's format, and the label is
        ' set once and never refreshed.
        lblTime.Text = Now()

    End Sub
End Class
