''' <summary>
''' A mail message, as the POP3 reading routines of Module1 hold one; System.Net.Mail's
''' MailMessage carries everything it needs.
''' </summary>
Public Class EmailMessage
    Inherits System.Net.Mail.MailMessage
End Class
