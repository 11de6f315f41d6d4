' Backs a SQL utility form with small tools. It turns query lines into Visual Basic string
' literals and copies them, drafts ALTER DATABASE file-rename scripts, and exports the result
' grid. It also hashes text, splits a CSV line into quoted values, runs an embedded import script
' and unpacks files through shObj. The handlers share the form's txtSQL box, the objConn
' connection and the shObj object, each opening and closing what it uses itself.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports MultiLibrary.AlvetraClass
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each line of txtQuery1 to txtQuery2 as a quoted literal ending in a space, a closing
    ''' quote and " &amp; _", so a line SELECT * becomes "SELECT * " &amp; _. Text is appended
    ''' rather than replaced, so repeated clicks accumulate.
    ''' </summary>
    Private Sub btnAddQuotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddQuotes.Click
        Dim A As String
        For Each A In Me.txtQuery1.Lines
            Me.txtQuery2.Text &= """" + A + " "" & _" + vbNewLine
        Next
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' Focus comes first so SelectAll and Copy put the whole of txtQuery2 on the clipboard.
        txtQuery2.Focus()
        txtQuery2.SelectAll()
        txtQuery2.Copy()
    End Sub

    ''' <summary>
    ''' Takes logical file names from the first two grid rows and writes, without running it, a USE
    ''' Master script with one MODIFY FILE statement per name against pDatabaseName.
    ''' </summary>
    Private Sub btnChangeDatabaseName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDatabaseName.Click
        Dim name As String = ""
        Dim name2 As String = ""
        ' With fewer than two rows both names stay empty and the script is still written with
        ' them.
        If Me.grdDatabaseInfo.RowCount > 1 Then
            name = Me.grdDatabaseInfo.Rows(0).Cells("name").Value
            name2 = Me.grdDatabaseInfo.Rows(1).Cells("name").Value
        End If
        Me.txtSQL.Text = "USE Master " & vbNewLine & _
                         "ALTER DATABASE [" & pDatabaseName & "] MODIFY FILE (NAME=N'" & name & "', NEWNAME=N'" & name & "');" & vbNewLine & vbNewLine & _
                         "ALTER DATABASE [" & pDatabaseName & "] MODIFY FILE (NAME=N'" & name2 & "', NEWNAME=N'" & name2 & "');"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ExportDataToSQLScript(Me.grdResult, True, "", "", 3000)
    End Sub

    ''' <summary>
    ''' Encodes the text as UTF-16, takes its 32-byte SHA-256 digest and decodes those bytes back as
    ''' UTF-16, giving a 16-character string; any exception yields "0". With no declared return type
    ''' the caller receives Object.
    ''' </summary>
    Public Function Hash(ByVal signature As String)
        Try
            Dim byteSignature() As Byte = _
                New UnicodeEncoding().GetBytes(signature)
            Dim byteHash() As Byte = _
                New System.Security.Cryptography.SHA256Managed().ComputeHash(byteSignature)
            Return System.Text.UnicodeEncoding.Unicode.GetString(byteHash)
        Catch ex As Exception
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Prefixes single quotes with a backslash and wraps each field in single quotes joined by ",
    ''' ". For example a,b gives 'a', 'b' and "x",y gives 'x', 'y'.
    ''' </summary>
    Private Sub ImportCsvLineTestForSara()
        Dim csv As String = txtSQL.Text
        Dim ret As String = ""
        Dim ch As String = ""
        Dim tokenspinachi As String = ""
        Dim vergolette As Boolean = False
        Dim countvergolette As Integer = 0

        ' The added comma ends the last field so the loop flushes it like the others; an empty box
        ' therefore yields ''.
        csv &= ","
        For i As Integer = 0 To csv.Length - 1
            ch = csv.Substring(i, 1)
            If ch = "'" Then ch = "\" & ch
            tokenspinachi &= ch
            If ch = """" Then
                countvergolette += 1
                vergolette = True
            End If

            If vergolette Then
                ' Once a double quote is seen, a comma only ends the field when the running quote
                ' count is even, so commas inside quotes stay in the value.
                If (countvergolette Mod 2 = 0) AndAlso (ch = ",") Then
                    If tokenspinachi.Length - 1 = 0 Then
                        ret &= "'', "
                    Else
                        ' Skips the opening quote and drops the closing quote plus the comma.
                        ret &= "'" & tokenspinachi.Substring(1, tokenspinachi.Length - 3) & "', "
                    End If
                    tokenspinachi = ""
                    vergolette = False
                End If
            Else
                If ch = "," Then
                    If tokenspinachi.Length - 1 = 0 Then
                        ret &= "'', "
                    Else
                        ret &= "'" & tokenspinachi.Substring(0, tokenspinachi.Length - 1) & "', "
                    End If
                    tokenspinachi = ""
                End If
            End If
        Next
        ' Removes the trailing ", " left by the last field.
        ret = ret.Substring(0, ret.Length - 2)

        MsgBox(csv & vbNewLine & ret)
    End Sub

    Private Sub ckMySqlConnection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMySqlConnection.CheckedChanged
        ' Preloads txtSQL with a MySQL table listing when the option is switched on.
        If Me.ckMySqlConnection.Checked Then
            Me.txtSQL.Text = "SHOW Tables"
        End If
    End Sub

    Private Sub btnImportAllSFTStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportAllSFTStock.Click
        If MessageBox.Show("Are you sure you want to Import All Stock from other Database?" & vbNewLine & "Attention: this will overwrite all Items and Quantities!", "Import", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Dim strSqlScript As String = ""
            ' A missing resource gives Nothing, which VB compares as equal to "", so it ends in
            ' the "Invalid Script File" message.
            strSqlScript = My.Resources.ResourceManager.GetObject("ImportAllSoftNewData")
            If strSqlScript <> "" Then
                Dim SqlCmdFS As New SqlCommand
                With SqlCmdFS
                    ' The script runs as one batch, so the long timeout keeps a slow import from
                    ' being cut off.
                    .CommandTimeout = 999999
                    .Connection = objConn
                    .CommandText = strSqlScript
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                        MsgBox("Import Stock Operation Successfully!", vbInformation, "Import")
                    Catch ex As SqlException
                        MsgBox("Error When Creating Database Structure" & vbNewLine & ex.Message)
                    End Try
                    ' Reached after success or a SqlException, so the connection is closed for
                    ' both.
                    objConn.Close()
                End With
            Else
                MsgBox("Invalid Script File")
            End If
        End If
    End Sub

    Private Sub btnImportSoftDataOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportSoftDataOld.Click
        ' Shows the default ImportSoftData form and brings it to the front.
        ImportSoftData.Show()
        ImportSoftData.Select()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Zip()
    End Sub

    Private Sub Zip()
        Dim dlg As New OpenFileDialog
        With dlg
            .Filter = "All files (*.*)|*.*"
            ' FileName is still readable after Dispose, which the check below relies on.
            .ShowDialog()
            .Dispose()
        End With

        ' Cancelling leaves FileName empty, which VB treats as equal to Nothing.
        If dlg.FileName = Nothing Then Exit Sub
        Dim FilePath As String = dlg.FileName
        Dim DirInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        Try
            Dim data() As Byte
            Using fi As New System.IO.FileStream(FilePath, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
                Using reader As New System.IO.BinaryReader(fi)
                    ' Read the data
                    data = reader.ReadBytes(CInt(reader.BaseStream.Length))
                End Using
            End Using
            ' Writes the bytes just read back to the same path unchanged.
            System.IO.File.WriteAllBytes(FilePath, data)

            Dim app As Object = shObj.NameSpace(FilePath)
            Dim target As Object = shObj.NameSpace(DirInfo.DirectoryName)
            ' Copies the items inside the chosen file's namespace into the folder that holds the
            ' file.
            target.CopyHere(app.Items, 4)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shares Zip's file selection but has no Try, so shell errors reach the caller.
    ''' </summary>
    Private Sub UnZip()
        Dim dlg As New OpenFileDialog
        With dlg
            .Filter = "Zip files (*.zip)|*.zip|All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With

        If dlg.FileName = Nothing Then Exit Sub
        ' Define the paths for the files.
        Dim FilePath As String = dlg.FileName
        Dim DirInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        ' Unzip the zip file to the specified location
        Dim target As Object = shObj.NameSpace(DirInfo.DirectoryName)
        Dim app As Object = shObj.NameSpace(FilePath)
        ' Extracts the archive's items beside the archive itself.
        target.CopyHere(app.Items, 4)
    End Sub
End Class
