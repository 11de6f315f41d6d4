Imports MultiLibrary

Partial Public Class Journal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape and F5 are handled here and never reach the base class, so any other handling of
    ''' these keys on the form is bypassed. Every other key goes to the base.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Escape Then
            ' Escape closes the screen only while btnClose.Tag is 0. Any other Tag value makes
            ' Escape do nothing.
            If btnClose.Tag = 0 Then
                btnClose.PerformClick()
            End If
        ElseIf keyData = Keys.F5 Then
            ' F5 recalculates whichever control has focus.
            RecalculateAmount()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If

        Return True
    End Function

    Private Sub Journal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The voucher indicator is added to the main window's status bar and coloured blue while
        ' this screen is loaded.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MVoucher})
        MainMenu.MVoucher.ForeColor = Color.Blue

        ' Voucher types, currencies and numbering are filled before moving to a record, so the
        ' record shown can pick from populated lists.
        Me.FillCboJVType()
        AlvetraClass.FillCboCurrency(cboCurrency, False)
        Me.FillNoYear()
        Me.ShowPosition()
        ' This opens on the last record by going through the button's Click handler, the same path
        ' as a user click. PerformClick does nothing before the form is shown, so it is called.
        If Me.btnMoveLast.Enabled Then btnMoveLast_Click(Me.btnMoveLast, EventArgs.Empty)
        Me.btnNew.Focus()
        ' The internal reference field is shown only for administrators. For everyone else it
        ' keeps its designer visibility.
        If AlvetraClass.pUserAdmin Then txtJnvRef.Visible = True
    End Sub

End Class
