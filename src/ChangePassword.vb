Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Public Class ChangePassword

    Dim MinimumAge As Integer = 0
    Dim MaximumAge As Integer = 0
    Dim MinimumLength As Integer = 0
    Dim LockoutThreshold As Integer = 0
    Dim LockoutDuration As Integer = 0

    ''' <summary>
    ''' Steps run in a fixed order: local policy checks on the text boxes, then a database check of
    ''' the current password, then the same-as-old and confirmation checks, then the write. Each
    ''' failure exits before anything is written, so the stored password changes only when every
    ''' earlier step passes.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If ValidatePasswordPolicy(txtNewPassword.Text) = False Then
            Exit Sub
        End If

        Dim blnPasswordOk As Boolean = False
        Try
            ' CheckPassword rethrows SqlException, so a query failure lands here, shows the server
            ' message and skips the update.
            blnPasswordOk = CheckPassword(CInt(pCurrentUser), txtOldPassword.Text)
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Attention!")
            Exit Sub
        End Try
        If blnPasswordOk = False Then
            MsgBox("Current password is not correct!", MsgBoxStyle.Critical, "Attention!")
            txtOldPassword.Focus()
            txtOldPassword.SelectAll()
            Exit Sub
        End If

        ' This comparison can only be reached after the old text has matched the stored hash, so
        ' it compares against the real current password.
        If txtNewPassword.Text = txtOldPassword.Text Then
            MsgBox("Current and New Password cannot be the same!", MsgBoxStyle.Critical, "Attention!")
            Exit Sub
        End If

        If txtNewPassword.Text <> txtConfirmNewPassword.Text Then
            MsgBox("Confirm new Password they are not the same!", MsgBoxStyle.Critical, "Attention!")
            txtConfirmNewPassword.Focus()
            txtConfirmNewPassword.SelectAll()
            Exit Sub
        End If

        ' On False, UpdatePassword has already shown the SQL error itself, so the form simply
        ' stays open.
        If UpdatePassword(CInt(pCurrentUser), txtNewPassword.Text) = True Then
            MsgBox("Your password has been changed successfully!", MsgBoxStyle.Information, "Complete!")
            Me.Close()
        End If

    End Sub

    'validate password
    Private Function ValidatePasswordPolicy(ByVal strPassword As String) As Boolean
        Dim objRegExCapitalCheck As New Regex("[A-Z]")
        Dim objRegExLowercaseCheck As New Regex("[a-z]")
        Dim objRegExNumberCheck As New Regex("[0-9]")
        ' Any character that is not an ASCII letter or digit counts as a symbol, including a space
        ' or an accented letter. With MinimumLength 8, "Abcdef1!" passes: 8 characters, with A, b,
        ' 1 and ! meeting each rule.
        Dim objRegExSymbolCheck As New Regex("[^a-zA-Z0-9]")

        ' Each box's error is cleared just before that box is tested, and the function returns at
        ' the first failure, so at most one new error is set per call.
        ErrorProvider1.SetError(txtOldPassword, "")
        If txtOldPassword.TextLength = 0 Then
            ErrorProvider1.SetError(txtOldPassword, "Current password is Required")
            Return False
        End If

        ErrorProvider1.SetError(txtNewPassword, "")
        If txtNewPassword.TextLength = 0 Then
            ErrorProvider1.SetError(txtNewPassword, "New password is Required")
            Return False
        End If

        ' MinimumLength stays 0 when PasswordConfig has no rows, and then any non-empty password
        ' passes this check.
        If strPassword.Length < MinimumLength Then
            ErrorProvider1.SetError(txtNewPassword, "Minimum " & MinimumLength & " characters is Required")
            Return False
        End If

        If objRegExCapitalCheck.Matches(strPassword).Count = 0 Then
            ErrorProvider1.SetError(txtNewPassword, "Uppercase is Required")
            Return False
        End If

        If objRegExLowercaseCheck.Matches(strPassword).Count = 0 Then
            ErrorProvider1.SetError(txtNewPassword, "Lowercase is Required")
            Return False
        End If

        If objRegExNumberCheck.Matches(strPassword).Count = 0 Then
            ErrorProvider1.SetError(txtNewPassword, "Number is Required")
            Return False
        End If

        If objRegExSymbolCheck.Matches(strPassword).Count = 0 Then
            ErrorProvider1.SetError(txtNewPassword, "symbol is Required")
            Return False
        End If
        
        ErrorProvider1.SetError(txtConfirmNewPassword, "")
        If txtConfirmNewPassword.TextLength = 0 Then
            ErrorProvider1.SetError(txtConfirmNewPassword, "Confirm password is Required")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True when at least one row has this EmpNo and a stored Password equal to
    ''' ConvertStringToMD5 of the given text. The inner join also requires a matching Employees row,
    ''' so a Security row alone is not enough. Fill opens and closes objConn itself when it is
    ''' closed.
    ''' </summary>
    Private Function CheckPassword(ByVal intEmpNo As Integer, ByVal strPassword As String) As Boolean
        Dim result As Boolean = False 
        Dim sda As New SqlDataAdapter
        Dim dt As New DataTable
        With sda
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.*, b.EmpName FROM Security a INNER JOIN Employees b ON a.EmpNo = b.EmpNo WHERE a.EmpNo = @EmpNo AND a.Password = @Pass "
                .Parameters.AddWithValue("@EmpNo", intEmpNo)
                .Parameters.AddWithValue("@Pass", ConvertStringToMD5(strPassword))
            End With
            Try
                .Fill(dt)
            Catch ex As SqlException
                ' Throw with no argument keeps the original stack trace for btnSave_Click's
                ' handler.
                Throw
            End Try
        End With
        If dt.Rows.Count > 0 Then
            result = True
        Else
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Stores ConvertStringToMD5 of the new password with today's date, time part dropped. The
    ''' result is True whenever the statement runs without a SqlException, whatever the number of
    ''' rows affected.
    ''' </summary>
    Private Function UpdatePassword(ByVal intEmpNo As Integer, ByVal strPassword As String) As Boolean
        Dim result As Boolean = False
        Dim Cmd As New SqlCommand
        With Cmd
            .Connection = objConn
            .CommandText = "UPDATE Security SET Password = @Password, PasswordDate = @PasswordDate WHERE EmpNo = @EmpNo "
            .Parameters.AddWithValue("@EmpNo", intEmpNo)
            .Parameters.AddWithValue("@Password", ConvertStringToMD5(strPassword))
            .Parameters.AddWithValue("@PasswordDate", Now.Date)
            ' ExecuteNonQuery needs an open connection, unlike Fill, so the shared connection is
            ' opened by hand here and closed after.
            objConn.Open()
            Try
                .ExecuteNonQuery()
                result = True
            Catch ex As SqlException
                MsgBox(ex.Message)
                result = False
            End Try
            objConn.Close()
        End With
        Return result
    End Function

    ''' <summary>
    ''' Copies the first PasswordConfig row into the form fields. With no rows, every field keeps
    ''' its initial 0.
    ''' </summary>
    Private Sub FillPasswordConfig()
        Dim sda As New SqlDataAdapter("SELECT * FROM PasswordConfig; ", objConn)
        Dim sdt As New DataTable
        sda.Fill(sdt)

        If sdt.Rows.Count <> 0 Then
            MinimumAge = CInt(sdt.Rows(0).Item("MinimumAge"))
            MaximumAge = CInt(sdt.Rows(0).Item("MaximumAge"))
            MinimumLength = CInt(sdt.Rows(0).Item("MinimumLength"))
            LockoutThreshold = CInt(sdt.Rows(0).Item("LockoutThreshold"))
            LockoutDuration = CInt(sdt.Rows(0).Item("LockoutDuration"))
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must run before the label text is built so the shown minimum length matches the value
        ' ValidatePasswordPolicy enforces.
        FillPasswordConfig()

        lblPasswordPolicy.Text = "- Require at least " & MinimumLength & " characters " & vbCrLf & _
                                 "- Require at least one uppercase letter" & vbCrLf & _
                                 "- Require at least one lowercase letter" & vbCrLf & _
                                 "- Require at least one number" & vbCrLf & _
                                 "- Require at least one symbol character"

    End Sub
End Class
