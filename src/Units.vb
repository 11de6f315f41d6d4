Imports MultiLibrary.AlvetraClass

''' <summary>
''' Units of a pack to sell. The caller sets NumericUpDown1's range to the pack's unit count
''' before ShowDialog and reads the choice from pStrUnits, where 0 means Close.
''' </summary>
Public Class Units

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        pStrUnits = NumericUpDown1.Value
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pStrUnits = 0
        Me.Close()
    End Sub

    Private Sub Units_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pStrUnits = 0
        lblOf.Text = "of " & NumericUpDown1.Maximum.ToString("n0")
        NumericUpDown1.Select(0, NumericUpDown1.Text.Length)
    End Sub
End Class
