Imports System.Data.SqlClient

''' <summary>
''' User name and password. In "Login" mode (the start) it logs the user in through
''' MainMenu.ResetUserSecurity and stays open until a user is accepted or it is cancelled.
''' Otherwise it confirms a user for Cash and Money: pOtherUser is the EmpNo of the matching
''' Security row, or 0. In "TimeManage" mode the administrator's credentials set pUserAdmin.
''' </summary>
Public Class UserPassword

    Private Sub UserPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        pOtherUser = 0
        If pFormName = "Login" Then
            Me.Text = "Login"
        Else
            Me.Text = "Confirm User"
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If pFormName = "Login" Then
            If MainMenu.ResetUserSecurity(txtUserName.Text, txtPassword.Text, False) Then
                Me.DialogResult = DialogResult.OK
            Else
                txtPassword.Clear()
                txtPassword.Focus()
            End If
            Exit Sub
        End If

        If pFormName = "TimeManage" Then
            If (CompareStr(txtUserName.Text.ToLower, pAdminUsername) And CompareStr(txtPassword.Text.ToLower, pAdminPassword)) _
            Or (CompareStr(txtUserName.Text.ToLower, pAdminUsername2) And CompareStr(txtPassword.Text.ToLower, pAdminPassword2)) Then
                pUserAdmin = True
                Me.DialogResult = DialogResult.OK
                Exit Sub
            End If
        End If

        Dim DA1 As New SqlDataAdapter
        Dim DT1 As New DataTable
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.EmpNo FROM Security a INNER JOIN Employees b ON a.EmpNo = b.EmpNo WHERE a.UserName = @User AND a.Password = @Pass "
                .Parameters.AddWithValue("@User", txtUserName.Text)
                .Parameters.AddWithValue("@Pass", ConvertStringToMD5(txtPassword.Text))
            End With
            Try
                .Fill(DT1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        If DT1.Rows.Count Then
            pOtherUser = DT1.Rows(0)("EmpNo")
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("Invalid User name or Password", MsgBoxStyle.Critical, "Attention")
            txtPassword.Clear()
            txtPassword.Focus()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pOtherUser = 0
        Me.Close()
    End Sub
End Class
