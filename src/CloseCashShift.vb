''' <summary>
''' Close Shift / Close Cash for Cash: the note count, the user confirmation and the saving are
''' Money's, which acts on pFormName "Close Shift" and "Close Cash" as Cash sets them. Only the
''' start/end of day choice, which serves Money's day count, is hidden.
''' </summary>
Public Class CloseCashShift

    Private Sub CloseCashShift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label7.Text = pFormName
        ' The title bar the text brings takes no room from the client area (Money has none).
        Dim szClient As Size = Me.ClientSize
        Me.Text = pFormName
        Me.ClientSize = szClient
        GroupBox1.Visible = False
    End Sub
End Class
