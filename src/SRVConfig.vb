''' <summary>
''' Server Configuration: the connection settings GetWindowsRegistryKey reads at start (registry
''' values LocationKey, ConnectionKey, Data, Username, Password, OServer, Online and Address under
''' strWindowsRegistryKey). Nothing else in the program writes them. Login and password are stored
''' the way GetWindowsRegistryKey expects (encrypted when ConnectionIsEncrypted); the stored
''' password is never shown, and an empty password box keeps it. The values take effect at the
''' next start.
''' </summary>
Public Class SRVConfig

    Private Sub SRVConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A trailing 1 selects SQL login; any other text is an instance name such as \MYINST.
        cboConnection.Items.AddRange(New String() {"SQLEXPRESS", "SQLEXPRESS1", "SQLSERVER", "SQLSERVER1"})
        Dim RegistryProxy As Microsoft.VisualBasic.MyServices.RegistryProxy = My.Computer.Registry()
        Try
            txtServer.Text = OriginalServer
            cboConnection.Text = RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "SQLEXPRESS")
            txtDatabase.Text = OriginalDatabase
            txtLogin.Text = OriginalDBLogin
            Dim strOServer As String = RegistryProxy.GetValue(strWindowsRegistryKey, "OServer", "0")
            If strOServer.Length <> 0 Then
                ckOtherServers.Checked = (strOServer.Substring(0, 1) = "1")
                txtOtherServers.Text = strOServer.Substring(1)
            End If
            ckOnline.Checked = IsOnlineServer
            txtAddress.Text = pUpdateAddress
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtServer.Text.Trim = "" Or txtDatabase.Text.Trim = "" Then
            MsgBox("Server and Database Can Not Be Empty", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If
        If MessageBox.Show("Are You Sure You Want To Save The Server Settings?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim RegistryProxy As Microsoft.VisualBasic.MyServices.RegistryProxy = My.Computer.Registry()
        Try
            RegistryProxy.SetValue(strWindowsRegistryKey, "LocationKey", txtServer.Text.Trim)
            RegistryProxy.SetValue(strWindowsRegistryKey, "ConnectionKey", cboConnection.Text.Trim)
            RegistryProxy.SetValue(strWindowsRegistryKey, "Data", txtDatabase.Text.Trim)
            RegistryProxy.SetValue(strWindowsRegistryKey, "OServer", IIf(ckOtherServers.Checked, "1", "0") & txtOtherServers.Text.Trim)
            RegistryProxy.SetValue(strWindowsRegistryKey, "Online", IIf(ckOnline.Checked, "1", "0"))
            RegistryProxy.SetValue(strWindowsRegistryKey, "Address", txtAddress.Text.Trim)
            RegistryProxy.SetValue(strWindowsRegistryKey, "Username", IIf(ConnectionIsEncrypted, EncryptString(pEncryptPassPhrase, txtLogin.Text), txtLogin.Text))
            If txtPassword.Text <> "" Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "Password", IIf(ConnectionIsEncrypted, EncryptString(pEncryptPassPhrase, txtPassword.Text), txtPassword.Text))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        InsertLog(Me.Name, "Server Configuration: " & txtServer.Text.Replace("'", "") & " " & cboConnection.Text & " " & txtDatabase.Text.Replace("'", ""), False)
        MsgBox("The New Settings Will Be Used At The Next Start", MsgBoxStyle.Information, "Server Configuration")
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
