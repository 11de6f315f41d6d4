''' <summary>
''' Free-text note editor. The caller puts the current text in txtTextNoteValue before ShowDialog
''' and reads it back before Dispose: the edited text on Save, Nothing on Close.
''' </summary>
Public Class TextNote

    Public txtTextNoteValue As String

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        txtTextNoteValue = txtNote.Text
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        txtTextNoteValue = Nothing
        Me.Close()
    End Sub

    Private Sub TextNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNote.Text = txtTextNoteValue
        txtNote.SelectionStart = txtNote.TextLength
    End Sub
End Class
