Imports MultiLibrary.AlvetraClass

''' <summary>
''' Close Shift / Close Cash for Cash: the note count, the user confirmation and the saving are
''' Money's, which acts on pFormName "Close Shift" and "Close Cash" as Cash sets them. Only the
''' start/end of day choice, which serves Money's day count, is hidden.
''' </summary>
Public Class CloseCashShift

    Private Sub CloseCashShift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label7.Text = pFormName
        Me.Text = pFormName
        GroupBox1.Visible = False
    End Sub
End Class
