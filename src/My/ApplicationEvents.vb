Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    ''' <summary>
    ''' The start: the registry settings, the connection, the registration check and the login,
    ''' in that order, before MainMenu (the main form) is built. Startup cancelled ends the run.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            SoftwareFirstInstallation = checkSoftwareFirstInstalation()
            GetWindowsRegistryKey(SoftwareFirstInstallation)
            ' A first run only writes the defaults, so they are read back before they are used.
            If SoftwareFirstInstallation Then GetWindowsRegistryKey()
            ChangeConnection(OriginalServer, OriginalDatabase, OriginalDBLogin, OriginalDBPassword)

            If Not CheckRegistration() Then
                e.Cancel = True
                Exit Sub
            End If

            If Not UserLogin() Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' The activation key must be the one of this computer's hardware code, and the
        ''' registration key must give a date that has not passed.
        ''' </summary>
        Private Function CheckRegistration() As Boolean
            pStrHardwareSerialNbrs = GetHardwareSerialNbrs()
            Dim dtExpiry As Date = CDate("1900-01-01")
            If pStrHardwareSerialNbrs <> "" AndAlso IsNumeric(pStrHardwareSerialNbrs) Then
                dtExpiry = CDate(RegistrationKeyToDate(RegistrationKeyValue, CDbl(pStrHardwareSerialNbrs)))
            End If
            Dim strActivationKey As String = ""
            Try
                If pStrHardwareSerialNbrs <> "" Then strActivationKey = SerialNoToActivateKey(pStrHardwareSerialNbrs)
            Catch ex As Exception
                strActivationKey = ""
            End Try
            If strActivationKey = "" OrElse ActivationkeyValue <> strActivationKey OrElse dtExpiry < Now.Date Then
                MsgBox("This copy of Alvetra is not registered on this computer." & vbLf & "Computer code: " & pStrHardwareSerialNbrs & vbLf & "Please contact your supplier for an activation and a registration key.", MsgBoxStyle.Critical, "Registration")
                Return False
            End If
            If DateDiff(DateInterval.Day, Now.Date, dtExpiry) <= pRegistrationDaysNotification Then
                MsgBox("Your registration expires on " & Format(dtExpiry, "yyyy-MM-dd") & ".", MsgBoxStyle.Information, "Registration")
            End If
            Return True
        End Function

        ''' <summary>
        ''' The part after the registration check: the password policy is read first, so that
        ''' LockoutThreshold is known, then UserPassword asks until MainMenu.ResetUserSecurity
        ''' accepts a user, or the user cancels.
        ''' </summary>
        Friend Shared Function UserLogin() As Boolean
            Global.Alvetra.MainMenu.FillPasswordConfig()
            pFormName = "Login"
            UserLogin = (Global.Alvetra.UserPassword.ShowDialog() = DialogResult.OK)
            Global.Alvetra.UserPassword.Dispose()
        End Function
    End Class
End Namespace
