' A small dialog of party-type buttons that closes when any button or Escape is pressed. It reads
' the shared AlvetraClass.pFormName value on load to decide which buttons to show and where. Some
' button handlers rewrite pFormName before closing, which leaves the choice in that shared value.
Imports MultiLibrary

Public Class PayType
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Escape closes the dialog without running any button handler, so pFormName keeps the
        ' value it had on entry.
        If keyData = Keys.Escape Then
            Me.Close()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        If AlvetraClass.pFormName = "Payment" Then
        End If
        Me.Close()
    End Sub

    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        Me.Close()
    End Sub

    Private Sub btnCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCli.Click
        If AlvetraClass.pFormName = "Payment" Then
        ElseIf AlvetraClass.pFormName = "Receipts" Then
            ' Only when coming from Receipts does the client button change pFormName; any other
            ' value is left as it was.
            AlvetraClass.pFormName = "ClientsCredit"
        End If
        Me.Close()
    End Sub

    Private Sub btnOrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrg.Click
        If AlvetraClass.pFormName = "Payment" Then
        ElseIf AlvetraClass.pFormName = "Receipts" Then
            ' As with clients, only Receipts is mapped, here to the organizations value.
            AlvetraClass.pFormName = "OrganizationsActive"
        End If
        Me.Close()
    End Sub

    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        Me.Close()
    End Sub

    Private Sub PayType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any other pFormName leaves the designer layout unchanged.
        If AlvetraClass.pFormName = "Statement" Then
            btnOrg.Location = New Point(8, 105)
            btnOther.Visible = False
            btnEmp.Visible = False
            Me.Size = New Size(148, 233)
        ElseIf AlvetraClass.pFormName = "Payment" Then
            btnCli.Visible = False
            btnEmp.Visible = False
            btnOrg.Visible = False
            ' The two remaining buttons take the slots at y 44 and 105, and the form shrinks to
            ' 172 pixels high.
            btnSup.Location = New Point(8, 44)
            btnOther.Location = New Point(8, 105)
            Me.Size = New Size(148, 172)
        ElseIf AlvetraClass.pFormName = "Receipts" Then
            btnSup.Visible = False
            btnEmp.Visible = False
            btnOther.Visible = False
            btnCli.Location = New Point(8, 44)
            btnOrg.Location = New Point(8, 105)
            Me.Size = New Size(148, 172)
        End If
    End Sub

End Class
