' Intercepts the main menu's dialog keys, optionally letting Alt+Z toggle the employee-name field
' and passing every other key to GetBarcodeFromScaner.
Imports MultiLibrary.AlvetraClass

Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Index 94 of pCurrentConfig enables the toggle; a config string shorter than 95
        ' characters makes Substring throw.
        If pCurrentConfig.Substring(94, 1) = 1 Then
            ' Returning True consumes Alt+Z, so it never reaches the scanner handling or base
            ' processing.
            If keyData = (Keys.Z Or Keys.Alt) Then
                If pHideDiscount = True Then
                    pHideDiscount = False
                    ToolStripTxtEmpName.Visible = True
                Else
                    pHideDiscount = True
                    ToolStripTxtEmpName.Visible = False
                End If
                Return True
            Else
                GetBarcodeFromScaner(keyData)
                Return MyBase.ProcessDialogKey(keyData)
            End If
        Else
            ' Keys reach GetBarcodeFromScaner before the base class handles them.
            GetBarcodeFromScaner(keyData)
            Return MyBase.ProcessDialogKey(keyData)
        End If

    End Function
End Class
