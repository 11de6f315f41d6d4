' Lets the user pick employee recipients from a grid, build a To line from them and send the
' rich-text message as HTML. On load, the employees that have an address are read into the shared
' table dt, which feeds the grid. The To button shows the grid, and clicking the message box
' copies the ticked addresses into txtTo and hides the grid again. Sending converts the RTF body
' to HTML and calls SendEmail, which reports failure back through Success and reason.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports MultiLibrary.AlvetraClass
Imports System.DirectoryServices
Imports System.Globalization.UnicodeCategory
Imports System.Globalization.CharUnicodeInfo
Imports System.Net.Mail

Public Class Email
    ''' <summary>
    ''' Shared by the fill, select-all and clear handlers; each reassignment in FillListEmails
    ''' replaces the grid's source.
    ''' </summary>
    Dim dt As New DataTable
    Private Sub btnTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTo.Click
        grd.Visible = True : ckSelectAll.Visible = True
        ckSelectAll.BringToFront()

    End Sub

    Private Sub FillListEmails()
        dt = New DataTable

        Dim da As New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The constant bit column becomes the editable tick box; addresses of five
                ' characters or fewer are left out.
                .CommandText = "SELECT CONVERT(bit,0) AS 'Select', EmpName AS Name, Email FROM Employees WHERE len(Email) > 5 "
            End With
            Try
                .Fill(dt)
            Catch exSql As SqlException
                MsgBox(exSql.Message)
                ' On a database error the grid keeps its previous source and size.
                Exit Sub
            End Try
        End With


        With grd

            .DataSource = Nothing
            .DataSource = dt
            With .Columns("Select")
                .Width = 25
                .HeaderText = ""
                .ReadOnly = False
            End With

            With .Columns("Name")
                .ReadOnly = True
            End With

            With .Columns("Email")
                .ReadOnly = True
            End With

        End With

        ' The grid grows 22 pixels per row plus 23 for the header, capped at 100 rows: 10 rows
        ' give 243, and 150 rows give 2223.
        If dt.Rows.Count <= 100 Then
            grd.Height = (dt.Rows.Count * 22) + 23
        Else
            grd.Height = 100 * 22 + 23
        End If
    End Sub

    Private Sub ckSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSelectAll.CheckedChanged
        Dim R As Integer : For R = 0 To grd.Rows.Count - 1
            If ckSelectAll.Checked Then
                grd.Rows(R).Cells("Select").Value = 1
            Else
                grd.Rows(R).Cells("Select").Value = 0
            End If
        Next
        ' This commits the edits so the table holds no pending changes.
        dt.AcceptChanges()


    End Sub

    Private Sub RichTxtMessage_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTxtMessage.MouseClick
        If grd.Visible = True Then
            Dim n As Integer = 0
            Dim R As Integer : For R = 0 To grd.Rows.Count - 1
                ' The tick cell holds a Boolean, so this compares it against the text "True".
                If grd.Rows(R).Cells("Select").Value = "True" Then
                    n = n + 1
                End If
            Next

            ' When nothing is ticked, txtTo keeps whatever was already there.
            If n > 0 Then
                txtTo.Text = ""
                Dim R1 As Integer : For R1 = 0 To grd.Rows.Count - 1
                    If grd.Rows(R1).Cells("Select").Value = "True" Then
                        ' Addresses are separated by single spaces, leaving a trailing space.
                        txtTo.Text &= grd.Rows(R1).Cells("Email").Value & " "
                    End If
                Next
            End If

            grd.Visible = False : ckSelectAll.Visible = False

        End If
    End Sub

    Private Sub Email_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillListEmails()

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim SO As New List(Of String)
        ' Anything shorter than five characters is treated as having no recipients.
        If txtTo.TextLength < 5 Then MsgBox("No Emails found to be send", MsgBoxStyle.Information, "Attention") : Exit Sub
        Dim res As DialogResult = MessageBox.Show("Please make sure your Antivirus is disabled before sending the email." + vbCrLf + "Click ok to continue Sending or cancel to abort.", "Attention", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If res = DialogResult.OK Then

            Dim rtf2html As New RTFtoHTML()
            rtf2html.rtf = RichTxtMessage.Rtf

            Dim Success As Boolean = True
            Dim reason As String = ""
            SendEmail(txtTo.Text, "", txtSubject.Text, rtf2html.html, SO, Success, reason, True)
            If Success = False Then
                If reason <> "" Then
                    ' The failure notice goes to SmtpEmailAdmin with the reason appended to the
                    ' subject line; the form then closes.
                    SendEmail(SmtpEmailAdmin, "", "Invalid Email Address", txtSubject.Text + " " + vbCrLf + vbCrLf + reason, SO, Success, reason, False)
                End If
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        txtTo.Text = ""
        Dim R As Integer : For R = 0 To grd.Rows.Count - 1
            ' Row ticks are cleared only while select-all is unchecked, but txtTo is emptied
            ' either way.
            If ckSelectAll.Checked = False Then
                grd.Rows(R).Cells("Select").Value = 0
            End If
        Next
        dt.AcceptChanges()
    End Sub
End Class
