''' <summary>
''' Turns the rich text of a message (rtf) into the HTML body that is mailed (html). The
''' conversion is the RtfPipe package's.
''' </summary>
Public Class RTFtoHTML
    Public rtf As String = ""

    Public ReadOnly Property html() As String
        Get
            Return RtfPipe.Rtf.ToHtml(rtf)
        End Get
    End Property
End Class
