' Event handlers for the Configure form's tab pages. Two connect-to-server check boxes jointly
' decide whether the linked server name box is enabled. Two buttons open modal dialogs and dispose
' of them afterwards. The expiry-date and size check boxes are kept mutually exclusive, and data
' errors from the account grids are absorbed.
Imports System.Data.SqlClient

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

#Region " Tab Form Functions "

    'Connect To Server Check Box Control
    Private Sub ckBxConnectToServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckEventConnectToServer.CheckedChanged
        ' The combo stays enabled while either check box is ticked. For example, with both ticked,
        ' unticking this one leaves the combo enabled, because the clients box is still checked.
        If ckEventConnectToServer.Checked = True Then
            cboLinkedServerName.Enabled = True
        ElseIf ckClientsConnectToServer.Checked = False Then
            cboLinkedServerName.Enabled = False
        End If
    End Sub

    'Connect To Server Check Box Control
    Private Sub ckClientsConnectToServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckClientsConnectToServer.CheckedChanged
        ' This mirrors the event check box handler, so the order in which the two boxes are
        ' unticked does not matter.
        If ckClientsConnectToServer.Checked = True Then
            cboLinkedServerName.Enabled = True
        ElseIf ckEventConnectToServer.Checked = False Then
            cboLinkedServerName.Enabled = False
        End If
    End Sub

    'Get Settings from linked Server
    Private Sub btnLinkedServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkedServer.Click
        ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user has
        ' finished with it.
        ImportSettings.ShowDialog(Me)
        ImportSettings.Dispose()
    End Sub

    Private Sub btnSettlConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub grdSettlAccConfig_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdSettlAccConfig.DataError

    End Sub

    Private Sub grdInvAccConfig_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdInvAccConfig.DataError

    End Sub

    Private Sub btnSynchConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchConfig.Click
        ' The dialog is modal, and it is disposed once it closes, as with the linked server
        ' dialog.
        SynchConfig.ShowDialog(Me)
        SynchConfig.Dispose()
    End Sub

    Private Sub ckExpiryDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckExpiryDates.CheckedChanged
        ' Unticking the other box raises its CheckedChanged event, but that handler acts only when
        ' its box is checked, so the two handlers cannot keep triggering each other.
        If ckExpiryDates.Checked Then
            ckSizCol.Checked = False
        End If
    End Sub


    Private Sub ckSizCol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSizCol.CheckedChanged
        If ckSizCol.Checked Then
            ckExpiryDates.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Because a handler is attached, the grids do not show their default error dialog, and invalid
    ''' cell values are silently ignored.
    ''' </summary>
    Private Sub grdAccConfig_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdInvAccConfig.DataError, grdSettlAccConfig.DataError, grdTypeAccConfig.DataError, grdBankAccConfig.DataError, grdPartAccConfig.DataError, grdAccConfig.DataError

    End Sub


    Private Sub btnSaveAllAsJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAllAsJournal.Click

    End Sub

#End Region

End Class
