Imports System.ComponentModel
Imports System.Net

''' <summary>
''' Downloads strAddress to the file strDestination while showing the progress, and closes when
''' the download ends; a download that failed or was cancelled leaves no file. DownloadFiles sets
''' both fields before ShowDialog.
''' </summary>
Public Class DownloadForm
    Public strAddress As String = ""
    Public strDestination As String = ""

    Private WithEvents objWebClient As New WebClient

    Private Sub DownloadForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        lblAddress.Text = strAddress
        Try
            objWebClient.DownloadFileAsync(New Uri(strAddress), strDestination)
        Catch ex As Exception
            MsgBox("Error while downloading." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention")
            Me.Close()
        End Try
    End Sub

    Private Sub objWebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles objWebClient.DownloadProgressChanged
        ' The percentage stays 0 when the server sends no length, so the bytes are shown as well.
        ProgressBar1.Value = Math.Min(Math.Max(e.ProgressPercentage, 0), 100)
        lblProgress.Text = e.BytesReceived.ToString("n0") & " bytes"
    End Sub

    Private Sub objWebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) Handles objWebClient.DownloadFileCompleted
        If e.Error IsNot Nothing And Not e.Cancelled Then
            MsgBox("Error while downloading." & vbCrLf & e.Error.Message, MsgBoxStyle.Critical, "Attention")
        End If
        If e.Error IsNot Nothing Or e.Cancelled Then IO.File.Delete(strDestination.Replace("\", "/"))
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        objWebClient.CancelAsync()
    End Sub

    Private Sub DownloadForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        objWebClient.Dispose()
    End Sub

End Class
