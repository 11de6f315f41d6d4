''' <summary>
''' Shown by MainMenu.ResetUserSecurity after LockoutThreshold failed logins. The login is held for
''' MainMenu.LockoutDuration minutes (from PasswordConfig) before the dialog can be closed.
''' </summary>
Public Class FailedLogin

    ''' <summary>
    ''' Fixed once when the form loads, so the lockout counts from the moment the dialog opens.
    ''' </summary>
    Dim dtUnlock As Date

    Private Sub FailedLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtUnlock = Now.AddMinutes(MainMenu.LockoutDuration)
        ShowRemaining()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowRemaining()
    End Sub

    Private Sub ShowRemaining()
        ' Rounding up keeps 0:00 from showing while time remains; 0.3 seconds left shows as 0:01.
        Dim intSeconds As Integer = CInt(Math.Ceiling((dtUnlock - Now).TotalSeconds))
        If intSeconds <= 0 Then
            Timer1.Stop()
            lblTime.Text = ""
            btnClose.Enabled = True
        Else
            ' 125 seconds shows as "2:05".
            lblTime.Text = "Try again in " & intSeconds \ 60 & ":" & Format(intSeconds Mod 60, "00")
            btnClose.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub FailedLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This also blocks the title-bar close until the countdown has enabled the button.
        If Not btnClose.Enabled Then e.Cancel = True
    End Sub
End Class
