''' <summary>
''' Fills an about dialog from the running application's assembly information when it loads, and
''' closes it when OK is clicked. The caption reads "About" plus the assembly title, while the
''' version line takes its number and date from AlvetraClass rather than from the assembly.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ' With no title set, the assembly name is used instead, and
            ' GetFileNameWithoutExtension drops any text after its last dot.
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        ' The version is the one the running program reports, with the date of its build.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0} ({1})", AlvetraClass.pSoftwareCurrentVersion, AlvetraClass.pSoftwareCurrentVersionDate.ToString("dd/MM/yyyy"))
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
