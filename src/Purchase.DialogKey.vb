' Maps the Escape key to the purchase form's Close button.
Imports System.Data.SqlClient
Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                'ESC Key pressed  
                If btnClose.Text = "&Close" Then
                    btnClose.PerformClick()
                    ' Returning True marks the key as handled.
                    Return True
                End If
        Case Else
            Return MyBase.ProcessDialogKey(keyData)
    End Select
    End Function

#Region "Variables"
    Private WithEvents DT1 As New System.Data.DataTable
#End Region

End Class
