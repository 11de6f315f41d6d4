' Lets the user browse, download from, delete on, make folders on and upload to an FTP server. The
' View button sets the stored credentials and lists the root (server address plus folder box) into
' the tree. Double-clicking a folder node lists it as children of that node. Selecting any node
' rebuilds txtLink, which the download, delete, create and upload actions then use. Directory
' nodes carry Tag 1 and file nodes Tag 0, which decides whether a double-click loads children.
Imports MultiLibrary

Public Class FtpServer


    ''' <summary>
    ''' Set from the text boxes by View and by upload, then reused by the double-click, delete and
    ''' create-directory handlers, so those handlers use whatever View last stored.
    ''' </summary>
    Dim strFtpUser As String = ""
    Dim strFtpPassword As String = ""
    Dim strFtpLink
    Private Sub FtpServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtServerIP.Text = AlvetraClass.pFtpDefaultAddress
        txtFtpLink.Text = "/Software_Updates"
        txtFtpUser.Text = AlvetraClass.pFtpDefaultLogin
        txtFtpPassword.Text = AlvetraClass.pFtpDefaultPassword

    End Sub
    ''' <summary>
    ''' Credentials are copied before listing because FillTreeView and later calls read the fields,
    ''' not the text boxes.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        AlvetraClass.setMyCursor(Me, True)

        WebsiteTree.Nodes.Clear()
        strFtpUser = txtFtpUser.Text
        strFtpPassword = txtFtpPassword.Text
        FillTreeView(txtServerIP.Text & txtFtpLink.Text)

        AlvetraClass.setMyCursor(Me, False)
    End Sub
    ''' <summary>
    ''' Picks the largest unit the value reaches and formats with two decimals. For example, 1572864
    ''' reaches 1048576, giving 1.5 and "1.50 MB", while 500 gives "500 Bytes". Negative values fall
    ''' into the last branch, and any exception yields "0 Bytes".
    ''' </summary>
    Private Function ConvertFromBytes(ByVal intByte As Decimal) As String
        Dim Number As String = ""
        Try
            If intByte >= 1073741824 Then
                Dim GB As Decimal = intByte / 1024 / 1024 / 1024
                Number = GB.ToString("n2") & " GB"
            ElseIf intByte >= 1048576 Then
                Dim MB As Decimal = intByte / 1024 / 1024
                Number = MB.ToString("n2") & " MB"
            ElseIf intByte >= 1024 Then
                Dim KB As Decimal = intByte / 1024
                Number = KB.ToString("n2") & " KB"
            ElseIf intByte < 1024 Then
                Number = Fix(intByte) & " Bytes"
            End If
        Catch ex As Exception
            Number = "0 Bytes"
        End Try
        Return Number
    End Function

    ''' <summary>
    ''' Rebuilds the root level of the tree from the listing at strPath. Each node's key is the bare
    ''' file name, which later code reads back as Node.Name.
    ''' </summary>
    Private Sub FillTreeView(ByVal strPath As String)
        WebsiteTree.Nodes.Clear()
        Dim FtpList As New List(Of String)
        Dim DateTime As String
        Dim FileName As String
        FtpList = AlvetraClass.GetWebsiteFiles(strPath, strFtpUser, strFtpPassword)
        For Each file In FtpList
            ' Each listing line is read by fixed columns: date at 1-17, size at 17-38, name from
            ' 39 on. A line shorter than 39 characters throws.
            FileName = file.Substring(39, file.Length - 39)
            DateTime = file.Substring(1, 17)
            ' A line containing "<DIR>" becomes a folder node, which a double-click can expand.
            If file.Contains("<DIR>") Then
                'Key, text, image index, and selected image index
                Dim newNode As TreeNode = WebsiteTree.Nodes.Add(FileName, FileName, 1, 0)
                newNode.Tag = 1

            Else
                Dim intSize As Long
                ' This is an implicit String-to-Long conversion. A blank or non-numeric size
                ' column, or a size above Long.MaxValue, throws.
                intSize = file.Substring(17, 22)
                ' File nodes show the name, the formatted size and the date in their text. Only
                ' the key keeps the bare name, so code that needs the name must use Name, not
                ' Text.
                Dim newNode As TreeNode = WebsiteTree.Nodes.Add(FileName, FileName & "          " & ConvertFromBytes(intSize) & "     " & DateTime, 2, 2)
                newNode.Tag = 0

            End If


        Next

    End Sub
    Private Sub WebsiteTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles WebsiteTree.AfterSelect
        Try
            ' FullPath joins ancestor node texts with backslashes, which are turned into slashes.
            ' A file node's text also carries its size and date, so everything after the last
            ' slash is replaced by the node's Name. For example, "Setup\a.zip  1.50 MB ..."
            ' becomes "Setup/a.zip".
            Dim filePath As String = WebsiteTree.SelectedNode.FullPath.Replace("\", "/")
            If filePath.LastIndexOf("/") > 0 Then
                filePath = filePath.Substring(0, filePath.LastIndexOf("/")) & "/" & WebsiteTree.SelectedNode.Name
            Else
                filePath = WebsiteTree.SelectedNode.Name
            End If
            txtLink.Text = txtServerIP.Text & txtFtpLink.Text & "/" & filePath
            ' Drops "ftp." from the server part and keeps the rest of the link. For example,
            ' "ftp.host/Software_Updates/Setup/a.zip" becomes "host/Software_Updates/Setup/a.zip".
            ' Any exception in this handler, such as no selected node, is swallowed.
            txtLink.Text = txtServerIP.Text.Replace("ftp.", "") & txtLink.Text.Substring(txtServerIP.Text.Length)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub WebsiteTree_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles WebsiteTree.NodeMouseDoubleClick
        ' File nodes (Tag 0) have nothing to list.
        If WebsiteTree.SelectedNode.Tag = 0 Then Exit Sub
        ' Clearing first keeps a repeated double-click from adding the same children twice.
        WebsiteTree.SelectedNode.Nodes.Clear()
        AlvetraClass.setMyCursor(Me, True)
        Dim FtpList As New List(Of String)
        Dim DateTime As String
        Dim FileName As String
        ' The listing uses txtLink, which AfterSelect has already set for this node, and parses
        ' lines by the same columns as FillTreeView.
        FtpList = AlvetraClass.GetWebsiteFiles(txtLink.Text, strFtpUser, strFtpPassword)
        For Each file In FtpList
            FileName = file.Substring(39, file.Length - 39)
            DateTime = file.Substring(1, 17)
            If file.Contains("<DIR>") Then
                'Key, text, image index, and selected image index
                Dim newNode As TreeNode = WebsiteTree.SelectedNode.Nodes.Add(FileName, FileName, 1, 0)
                newNode.Tag = 1

            Else
                Dim intSize As Long
                intSize = file.Substring(17, 22)
                Dim newNode As TreeNode = WebsiteTree.SelectedNode.Nodes.Add(FileName, FileName & "          " & ConvertFromBytes(intSize) & "     " & DateTime, 2, 2)
                newNode.Tag = 0

            End If


        Next
        AlvetraClass.setMyCursor(Me, False)
        WebsiteTree.SelectedNode.ExpandAll()
    End Sub
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        If WebsiteTree.SelectedNode Is Nothing Then Exit Sub
        Dim str As String
        str = "Would You Like To Decompress The File After Download it?"
        Dim Response = MessageBox.Show(str, "Download", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Response = DialogResult.Yes Then
            SoftwareConfig.DownloadFileFromServer(True, "http://www." & txtLink.Text, WebsiteTree.SelectedNode.Name, "")
            Exit Sub
        End If
        SoftwareConfig.DownloadFileFromServer(False, "http://www." & txtLink.Text, WebsiteTree.SelectedNode.Name, "")

    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If WebsiteTree.SelectedNode Is Nothing Then Exit Sub
        If MessageBox.Show("Are you sure you want to Delete The File " & WebsiteTree.SelectedNode.Text & "?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            AlvetraClass.setMyCursor(Me, True)
            ' Deletes the path in txtLink. The tree is not reloaded afterwards.
            AlvetraClass.DeleteFTPFile(txtLink.Text, strFtpUser, strFtpPassword)
            AlvetraClass.setMyCursor(Me, False)
        End If
    End Sub
    Private Sub btnCreateDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateDirectory.Click
        If WebsiteTree.SelectedNode Is Nothing Then Exit Sub
        If MessageBox.Show("Are you sure you want to Create Directory?" & WebsiteTree.SelectedNode.Text & "?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            ' An empty answer, which includes Cancel, stops here before the cursor changes.
            Dim str = InputBox("Please enter Directory name", "Directory Name")
            If str = "" Then Exit Sub
            AlvetraClass.setMyCursor(Me, True)
            ' The directory is created only when the existence check says it is absent.
            If Not AlvetraClass.CheckFtpDirectoryExist(txtLink.Text & "/" & str, strFtpUser, strFtpPassword) Then
                AlvetraClass.CreateDirectoryFTP(txtLink.Text & "/" & str, strFtpUser, strFtpPassword)
            End If
            AlvetraClass.setMyCursor(Me, False)
        End If
    End Sub
    Private Sub btnUploadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadFile.Click
        Dim myFileToUpload As String = ""
        Dim ofn As New OpenFileDialog()
        ofn.Filter = "Backup files (*.*)|*.*"
        If ofn.ShowDialog() = DialogResult.OK Then
            myFileToUpload = ofn.FileName
        End If
        ' Unlike the other actions, upload re-reads the credentials from the text boxes. If the
        ' dialog was cancelled, the path stays empty and nothing is sent.
        strFtpUser = txtFtpUser.Text
        strFtpPassword = txtFtpPassword.Text
        If myFileToUpload.Length <> 0 Then
            Try
                ' The local file's name is appended to txtLink. The upload shows its own progress
                ' UI and uses a 1000 ms timeout, and any failure is reported with the exception
                ' message.
                My.Computer.Network.UploadFile(myFileToUpload, "ftp://" & txtLink.Text & "/" & System.IO.Path.GetFileName(myFileToUpload), strFtpUser, strFtpPassword, True, 1000)
                MsgBox("Upload files completed successfully")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

End Class
