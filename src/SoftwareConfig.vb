Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Sends files to the update server by FTP and brings files back over HTTP. Backup, the Help menu
''' (Send File, Download File) and the FTP Server form call the two methods on the default
''' instance without showing it; the window itself offers the same two jobs.
''' </summary>
Public Class SoftwareConfig

    ''' <summary>
    ''' Uploads strLocalFile (asked for when empty) into the FTP folder strFtpFolder
    ''' ("host/path"). With blnCompress the file is sent gzip-compressed as name.zip, which
    ''' DownloadFileFromServer can expand again. blnShowMessage tells the user how it went; callers
    ''' that report it themselves pass False and read blnUploadFailed, which is True when the
    ''' upload did not complete.
    ''' </summary>
    Public Sub UploadFileToServer(ByVal strFtpFolder As String, ByVal strFtpLogin As String, ByVal strFtpPassword As String, _
                                  ByVal strLocalFile As String, ByVal blnCompress As Boolean, ByVal blnShowMessage As Boolean, _
                                  ByRef blnUploadFailed As Boolean)
        blnUploadFailed = False
        If strLocalFile = "" Then
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strLocalFile = OpenFileDialog1.FileName
        End If

        ' Backslash paths are the program's own; the name is what follows the last separator.
        Dim strUploadFile As String = strLocalFile
        Dim strFileName As String = Path.GetFileName(strLocalFile.Replace("\", "/"))
        Try
            If blnCompress Then
                strFileName &= ".zip"
                strUploadFile = Path.Combine(Path.GetTempPath(), strFileName)
                Using fsIn As FileStream = File.OpenRead(strLocalFile), fsOut As FileStream = File.Create(strUploadFile), _
                      gzOut As New GZipStream(fsOut, CompressionMode.Compress)
                    fsIn.CopyTo(gzOut)
                End Using
            End If

            Dim request As FtpWebRequest = CType(WebRequest.Create("ftp://" & strFtpFolder & "/" & strFileName), FtpWebRequest)
            request.Credentials = New NetworkCredential(strFtpLogin, strFtpPassword)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.UseBinary = True
            Dim bytes As Byte() = File.ReadAllBytes(strUploadFile)
            request.ContentLength = bytes.Length
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(bytes, 0, bytes.Length)
            End Using
            request.GetResponse().Close()

            If blnShowMessage Then MsgBox("Upload Complete", MsgBoxStyle.Information, "Upload")
        Catch ex As Exception
            blnUploadFailed = True
            If blnShowMessage Then MsgBox("Error while uploading." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention")
        End Try

        If blnCompress Then
            Try
                File.Delete(strUploadFile)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Downloads strUrl into strLocalFolder as strFileName, showing the progress (DownloadFiles).
    ''' Empty arguments are asked for. With blnDecompress a name.zip is expanded into name beside
    ''' it, which is the file Backup restores.
    ''' </summary>
    Public Sub DownloadFileFromServer(ByVal blnDecompress As Boolean, ByVal strUrl As String, ByVal strFileName As String, ByVal strLocalFolder As String)
        If strUrl = "" Then
            strUrl = InputBox("Enter The Address Of The File To Download", "Download", "http://www.")
            If strUrl = "" Or strUrl = "http://www." Then Exit Sub
        End If
        If strFileName = "" Then strFileName = Path.GetFileName(strUrl.Replace("\", "/"))
        If strLocalFolder = "" Then
            If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strLocalFolder = FolderBrowserDialog1.SelectedPath
        End If

        Dim strLocalFile As String = Path.Combine(strLocalFolder, strFileName)
        DownloadFiles(strUrl, strLocalFile)

        If blnDecompress AndAlso strLocalFile.ToLower.EndsWith(".zip") AndAlso File.Exists(strLocalFile.Replace("\", "/")) Then
            DecompressFile(strLocalFile, strLocalFile.Substring(0, strLocalFile.Length - 4))
        End If
    End Sub

    Private Sub SoftwareConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same place and login Help > Send File uses.
        txtFtpFolder.Text = pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName & "/other"
        txtLogin.Text = pFtpDefaultLogin
        txtPassword.Text = pFtpDefaultPassword
        txtAddress.Text = "http://www." & txtFtpFolder.Text & "/"
    End Sub

    Private Sub btnSendFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFile.Click
        UploadFileToServer(txtFtpFolder.Text, txtLogin.Text, txtPassword.Text, "", ckCompress.Checked, True, False)
    End Sub

    Private Sub btnDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadFile.Click
        DownloadFileFromServer(ckCompress.Checked, txtAddress.Text, "", "")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
