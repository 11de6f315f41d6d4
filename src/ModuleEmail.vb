' Keeps the SMTP settings in shared module fields that both routines use. FillEmailConfig
' overwrites them from the first row of the EmailConfig table, and SendEmail reads them on each
' call to build a fresh client and message. Calling FillEmailConfig first makes sends use the
' stored settings; otherwise the initial field values apply.
Imports System.Data.SqlClient
Module ModuleEmail
    Public SmtpEmailName As String = "Alvetra"
    Public SmtpEmailAddress As String = "software@mailer.example"
    Public SmtpServerPort As String = "25"
    Public SmtpServerHost As String = "mail.mailer.example"
    Public SmtpNoReplyName As String = "Alvetra"
    Public SmtpNoReplyEmail As String = "software@mailer.example"
    Public SmtpEmailUserName As String = "software@mailer.example"
    Public SmtpEmailPassword As String = "YOUR_SMTP_PASSWORD"
    Public SmtpEmailAdmin As String = ""
    Public SmtpEmailIsSSL As Boolean = False

    ''' <summary>
    ''' Reports its outcome through the ByRef success flag and error text rather than by throwing. A
    ''' malformed recipient is noted in strErrorMessage and skipped, while the send still goes
    ''' ahead.
    ''' </summary>
    Public Sub SendEmail(ByVal toAddress As String, ByVal BccAddress As String, ByVal msgSubject As String, _
                         ByVal msgBody As String, ByVal AttachmentFileName As List(Of String), ByRef blnEmaiSentSuccessfully As Boolean, _
                         ByRef strErrorMessage As String, ByVal blnShowErrorMessage As Boolean)
        Dim Smtp_Server As Net.Mail.SmtpClient = Nothing
        Dim objMailMessage As Net.Mail.MailMessage = Nothing
        Try
            strErrorMessage = ""
            'address to
            Smtp_Server = New Net.Mail.SmtpClient(SmtpServerHost, SmtpServerPort)
            Smtp_Server.UseDefaultCredentials = False
            Dim SMTPUserInfo As New System.Net.NetworkCredential(SmtpEmailUserName, SmtpEmailPassword)
            Smtp_Server.Credentials = SMTPUserInfo
            Smtp_Server.EnableSsl = SmtpEmailIsSSL
            Dim objFromAddress As New Net.Mail.MailAddress(SmtpEmailAddress, SmtpEmailName)

            objMailMessage = New Net.Mail.MailMessage()
            objMailMessage.From = objFromAddress
            objMailMessage.Subject = msgSubject
            toAddress = toAddress.Replace(";", " ")
            toAddress = toAddress.Replace(Chr(13), " ")
            Dim arrAddresTo() As String = toAddress.Split(" ")
            Dim k As Integer
            For k = 0 To UBound(arrAddresTo)
                Dim EmailAddressTo As String = RTrim(LTrim(arrAddresTo(k)))
                ' The length test drops the empty pieces left by adjacent separators, such as the
                ' "" in the example above.
                If EmailAddressTo.Length > 3 Then
                    Try
                        objMailMessage.[To].Add(New Net.Mail.MailAddress(EmailAddressTo))
                    Catch ex As Exception
                        strErrorMessage = strErrorMessage & "Invalid Email Address: " & EmailAddressTo & vbCrLf
                    End Try
                End If
            Next k


            ' Bcc recipients are parsed exactly like the To list.
            BccAddress = BccAddress.Replace(";", " ")
            BccAddress = BccAddress.Replace(Chr(13), " ")
            Dim arrAddressBcc() As String = BccAddress.Split(" ")
            Dim j As Integer
            Dim lst As New List(Of String)
            For j = 0 To UBound(arrAddressBcc)
                Dim EmailAddressBcc As String = RTrim(LTrim(arrAddressBcc(j)))
                If EmailAddressBcc.Length > 3 Then
                    Try
                        objMailMessage.Bcc.Add(New Net.Mail.MailAddress(EmailAddressBcc))
                    Catch ex As Exception
                        strErrorMessage = strErrorMessage & "Invalid Email Address: " & EmailAddressBcc & vbCrLf
                    End Try
                End If
            Next j

            ' The configured sender is always added as a Bcc, so every sent message is also
            ' delivered to that mailbox.
            objMailMessage.Bcc.Add(New Net.Mail.MailAddress(SmtpEmailAddress, SmtpEmailName)) 'monitoring

            objMailMessage.Body = msgBody
            objMailMessage.IsBodyHtml = True

            ' Each non-blank entry is a file path opened by Attachment; a missing file throws and
            ' cancels the send.
            For Each strFileName As String In AttachmentFileName
                If String.IsNullOrEmpty(strFileName.Trim) = False Then
                    Dim attachment1 As Net.Mail.Attachment = New Net.Mail.Attachment(strFileName)
                    objMailMessage.Attachments.Add(attachment1)
                End If
            Next

            ' If Send throws, the Catch replaces strErrorMessage, discarding any invalid-address
            ' lines gathered above.
            Smtp_Server.Send(objMailMessage)
            blnEmaiSentSuccessfully = True
            If blnShowErrorMessage Then
                MsgBox("Successfully sent email message", MsgBoxStyle.Information, "Email")
            End If
        Catch ex As Exception
            blnEmaiSentSuccessfully = False
            strErrorMessage = "Operation failed" & vbCrLf & vbCrLf & ex.Message
            If blnShowErrorMessage Then
                MsgBox("Operation failed" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention!")
            End If

        Finally
            ' Disposing the message also releases the attachment files it opened.
            If objMailMessage IsNot Nothing Then objMailMessage.Dispose()
            If Smtp_Server IsNot Nothing Then Smtp_Server.Dispose()
        End Try
    End Sub

    Public Sub FillEmailConfig()
        ' Uses the shared connection from AlvetraClass; only the first returned row is read.
        Dim sAdapter As New SqlDataAdapter("SELECT * FROM EmailConfig ", AlvetraClass.objConn) 'global connection
        Dim getEmailConfig As New DataTable
        Try
            sAdapter.Fill(getEmailConfig)
        Catch sqlEx As SqlException
            ' After a SQL error the table stays empty, so the Else branch below clears the
            ' settings.
            MsgBox(sqlEx.Message)
        End Try

        With getEmailConfig
            If .Rows.Count > 0 Then
                SmtpEmailName = .Rows(0)("EmailName")
                SmtpEmailAddress = .Rows(0)("EmailAddress")
                SmtpServerHost = .Rows(0)("ServerName")
                SmtpServerPort = .Rows(0)("PortNumber")
                SmtpEmailUserName = .Rows(0)("UserName")
                SmtpEmailPassword = .Rows(0)("Password")
                SmtpEmailAdmin = .Rows(0).Item("EmailAdmin").ToString
                ' The stored value is converted from text to Boolean, so it must read as "True" or
                ' "False".
                SmtpEmailIsSSL = .Rows(0).Item("EmailIsSSL").ToString
            Else
                ' SmtpEmailAdmin is not reset here and keeps its previous value.
                SmtpEmailName = ""
                SmtpEmailAddress = ""
                SmtpServerHost = ""
                SmtpServerPort = ""
                SmtpEmailUserName = ""
                SmtpEmailPassword = ""
                SmtpEmailIsSSL = False
            End If
        End With
    End Sub

End Module
