Imports System.Data.SqlClient
Imports System.IO
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Form that backs up and restores the SQL Server database, moves one closed year into its own
''' archive database and back, and fetches the newest online backup. Most methods share objConn.
''' Several helpers (InsertDataToTable, DeleteDataFromTable, ReturnData) expect their caller to have
''' opened it already. BACKUP and RESTORE run on FirstConn instead.
''' </summary>
Public Class Backup

#Region "Backup"
    'http://technet.microsoft.com/en-us/library/aa225364%28v=sql.80%29.aspx

    Private NewDataYear As String = ""

    ''' <summary>
    ''' Keeps a rotation of at most ten .bak files per folder. With fewer than ten matching files it
    ''' writes to the lowest free slot name. With ten or more it deletes the oldest file and reuses
    ''' its name. Online backups also clear ApplicationFile and are then uploaded over FTP.
    ''' </summary>
    Private Sub BackupFullDatabse()
        ' cboBackupDrive holds drive roots such as "C:\", so this yields "C:\LorrofenBackup".
        ' Online copies go one level down in "\Online", which keeps their count separate from the
        ' local rotation.
        Dim strDataBaseName As String = cboBackupDrive.Text & "LorrofenBackup"
        Dim blnCloseForm As Boolean
        Dim cmdBack As SqlCommand

        If rbtnOnline.Checked Then
            strDataBaseName = strDataBaseName & "\Online"
        End If

        ' If the folder cannot be created, the method stops before any SQL runs, so nothing is
        ' deleted or written.
        If Not My.Computer.FileSystem.DirectoryExists(strDataBaseName) Then
            Try
                My.Computer.FileSystem.CreateDirectory(strDataBaseName)
            Catch ex As Exception
                MsgBox("You Can Not Do Backup On This Drive " & vbCrLf & ex.Message)
                Exit Sub
            End Try
        End If

        Dim lstYears As New List(Of Integer)
        Dim strSelectCriteria As String = ""

        Dim intBackupCount As Integer = 0

        ' Only files ending in .bak whose name starts with pDatabaseName, compared without case,
        ' are counted. Each one adds an INSERT of its name and write time to the script run below.
        ' The part after the prefix goes into lstYears when it parses as an integer. A file such
        ' as "Shop_old.bak" is still counted, but its CInt failure is swallowed, so it claims no
        ' slot.
        For Each strFileName As String In My.Computer.FileSystem.GetFiles(strDataBaseName)

            Dim vFileInfo As System.IO.FileInfo
            vFileInfo = My.Computer.FileSystem.GetFileInfo(strFileName)
            Dim bkNewName As String = System.IO.Path.GetFileNameWithoutExtension(strFileName)
            If vFileInfo.Extension.ToLower = ".bak" Then
                If pDatabaseName.Length <= bkNewName.Length Then
                    If pDatabaseName.ToLower = bkNewName.ToLower.Substring(0, pDatabaseName.Length) Then
                        ' Single quotes in the file name are doubled for the SQL literal.
                        ' LastWriteTime becomes text in the current culture and is converted back
                        ' to datetime by SQL Server.
                        strSelectCriteria &= "INSERT @BackupNames SELECT '" & vFileInfo.Name.Replace("'", "''") & "', '" & vFileInfo.LastWriteTime & "' "
                        intBackupCount = intBackupCount + 1
                        Try
                            lstYears.Add(CInt(bkNewName.Substring(pDatabaseName.Length, bkNewName.Length - pDatabaseName.Length)))
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

        Next

        Dim BkupName As String = ""
        ' With ten or more copies, SQL Server finds the earliest BackDate. ExecuteScalar keeps the
        ' first column of the first returned row, the file name. If several files share that time,
        ' whichever row the server returns first is chosen.
        If intBackupCount >= 10 Then
            cmdBack = New SqlCommand()
            Dim strBackupCopy As String = ""
            With cmdBack
                .Connection = objConn
                .CommandText = "DECLARE @BackupNames TABLE (BackName varchar(max), BackDate datetime) " & _
                    "DECLARE @MinDate datetime " & _
                    strSelectCriteria & _
                    "SELECT @MinDate = Min(BackDate) FROM @BackupNames " & _
                    "Select BackName, BackDate FROM @BackupNames WHERE BackDate = @MinDate "

                objConn.Open()
                Try
                    strBackupCopy = CStr(.ExecuteScalar())
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With

            ' The oldest copy is deleted and its name is reused for the new backup, so the count
            ' stays at ten.
            Dim CheckFile As Boolean = My.Computer.FileSystem.FileExists(strDataBaseName & "\" & strBackupCopy)
            If CheckFile = True Then
                ' Mono's DeleteFile with UI and recycle-bin options looks for a folder and throws: the oldest copy is deleted plainly.
                My.Computer.FileSystem.DeleteFile(strDataBaseName & "\" & strBackupCopy)
            End If

            BkupName = strBackupCopy

        Else
            ' Picks the lowest number 0 to 9 not already used as a suffix. Example: Shop0.bak,
            ' Shop1.bak and Shop3.bak give lstYears {0,1,3}, so the loop stops at 2 and the name
            ' is "Shop2.bak". With fewer than ten counted files, lstYears holds fewer than ten
            ' values, so a free number is always found.
            Dim intCurrDataBKCount As Integer = 0
            Dim blnTempSwitch As Boolean
            If intBackupCount <> 0 Then
                For intCurrDataBK As Integer = 0 To 9
                    blnTempSwitch = False
                    For Each intDataBk As Integer In lstYears
                        If intCurrDataBK = intDataBk Then
                            blnTempSwitch = True
                            Exit For
                        End If
                    Next

                    If Not blnTempSwitch Then
                        intCurrDataBKCount = intCurrDataBK
                        Exit For
                    End If
                Next
            Else
                ' No existing copy at all means the first backup is named pDatabaseName & "0.bak".
                intCurrDataBKCount = 0
            End If

            BkupName = pDatabaseName & intCurrDataBKCount & ".bak"
        End If

        ' For online backups, ApplicationFile is emptied in the live database before BACKUP runs,
        ' so its rows are absent from both the uploaded file and the current data. Errors from
        ' this DELETE are ignored.
        If rbtnOnline.Checked Then
            Dim cmdBkupDel As New SqlCommand()
            With cmdBkupDel
                .Connection = objConn
                .CommandTimeout = 500
                .CommandText = "DELETE FROM ApplicationFile; "
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                End Try
                objConn.Close()
            End With
        End If

        Dim BackupPath As String = strDataBaseName & "\" & BkupName
        blnCloseForm = False
        Dim cmdBkup As New SqlCommand
        With cmdBkup
            ' The path goes in as a parameter because BACKUP ... TO DISK accepts a variable. The
            ' database name cannot be a parameter, so it is bracketed into the text.
            .Connection = FirstConn
            .CommandTimeout = 500
            ' WITH FORMAT writes a new media header. A reused slot file therefore holds only this
            ' backup set instead of having it appended.
            .CommandText = "BACKUP DATABASE [" & pDatabaseName & _
                    "] TO DISK = @BackupPath" & _
                    " WITH FORMAT, NAME = '" & pDatabaseName & "-Full Database Backup'; "
            .Parameters.AddWithValue("@BackupPath", BackupPath)
            ' Closing first puts FirstConn in a known closed state whatever earlier code left, so
            ' Open does not throw on an already open connection.
            FirstConn.Close()
            FirstConn.Open()
            Try
                .ExecuteNonQuery()
                ' blnCloseForm turns True only after BACKUP succeeds. It gates both the upload and
                ' the result message, so a failed BACKUP shows only the SQL error.
                blnCloseForm = True
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            FirstConn.Close()

        End With

        ' blnFtpUploadFailed is passed to the upload call and read afterwards to pick the message.
        ' For a local backup it stays False, so a successful BACKUP reports completion.
        Dim blnFtpUploadFailed As Boolean = False
        If blnCloseForm Then
            If rbtnOnline.Checked Then
                setMyCursor(Me, True)

                ' The remote folder per product and database is created when missing, before the
                ' file is sent there.
                If Not CheckFtpDirectoryExist(pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName & "/backup/" & pDatabaseName.ToLower, pFtpDefaultLogin, pFtpDefaultPassword) Then
                    CreateDirectoryFTP(pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName & "/backup/" & pDatabaseName.ToLower, pFtpDefaultLogin, pFtpDefaultPassword)
                End If

                SoftwareConfig.UploadFileToServer(pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName & "/backup/" & pDatabaseName.ToLower, pFtpDefaultLogin, pFtpDefaultPassword, BackupPath, True, False, blnFtpUploadFailed)

                setMyCursor(Me, False)
            End If

            If blnFtpUploadFailed Then
                MsgBox("Error! Backup Operation did not Complete", MsgBoxStyle.Critical, "Error")
            Else
                MsgBox("Backup Operation Complete", MsgBoxStyle.Information, "Complete")
            End If
        End If
    End Sub

    ''' <summary>
    ''' RESTORE FILELISTONLY returns one row per data or log file recorded in the backup set at the
    ''' fixed path. The rows only fill the local table, and errors are shown in a message box.
    ''' </summary>
    Private Sub GetBackupInfo()
        Dim adpBackRest As New SqlDataAdapter()
        Dim dtbBackRest As New DataTable()

        With adpBackRest
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Restore filelistonly " & _
                    "From Disk = 'C:\LorrofenBackup\Alvetra6.Bak'"
            End With

            Try
                .Fill(dtbBackRest)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

    End Sub

    ''' <summary>
    ''' Restores the whole database from a .bak file. A path passed by UpdateData, or an admin user,
    ''' skips the code prompt. Otherwise the typed code must match. With no path, a file dialog asks
    ''' for one, and cancelling it ends the method quietly. On success the application exits.
    ''' </summary>
    Private Sub RestoreFullDatabase(Optional ByVal strPath As String = "")
        'REstore only one DB
        Dim blnCloseForm As Boolean = False
        Dim strCodeAccess As String = ""
        If pUserAdmin Or strPath <> "" Then
            strCodeAccess = "1357924680"
        Else
            strCodeAccess = InputBox("Please enter security code to start the restore operation.", "Security Code")
        End If
        If strCodeAccess = "1357924680" Then
            If strPath = "" Then
                Dim dlgOpenFile As New OpenFileDialog()
                dlgOpenFile.Filter = "Backup files (*.bak)|*.bak"
                If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strPath = dlgOpenFile.FileName
                End If
            End If
            If strPath <> "" Then
                Dim fileBackupInfo As System.IO.FileInfo
                Dim fileBackupName As String = ""
                Try
                    fileBackupInfo = My.Computer.FileSystem.GetFileInfo(strPath)
                    ' If the file information cannot be read, the method stops here. Its
                    ' LastWriteTime is shown in the confirmation as the point the data will return
                    ' to.
                    fileBackupName = fileBackupInfo.Name & " " & fileBackupInfo.LastWriteTime.ToString("dd/MM/yyyy hh:mm:ss tt")
                Catch ex As Exception
                    MsgBox("Error while GetFileInfo." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention")
                    Exit Sub
                End Try

                If MessageBox.Show("Are You Sure You Want To Restore Backup " & vbCrLf & _
                    fileBackupName & " To Your Current Data?" & vbCrLf & "Attention this Operation will update your Data till " & fileBackupInfo.LastWriteTime.ToString("dd/MM/yyyy hh:mm:ss tt") & "", "Restore", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                    setMyCursor(Me, True)
                    Dim cmdBack As New SqlCommand()
                    With cmdBack
                        .Connection = FirstConn
                        .CommandTimeout = 500
                        ' Order matters here. "use master" moves the session off the target
                        ' database. OFFLINE WITH ROLLBACK IMMEDIATE rolls back and disconnects
                        ' other sessions so RESTORE gets exclusive use. REPLACE lets the backup
                        ' overwrite the existing database. ONLINE then reopens it.
                        .CommandText = "use master " & _
                            "ALTER DATABASE [" & pDatabaseName & "] set OFFLINE WITH ROLLBACK immediate;" & _
                            "RESTORE DATABASE [" & pDatabaseName & "] FROM DISK = @BackupPath WITH REPLACE;" & _
                            "ALTER DATABASE [" & pDatabaseName & "] set ONLINE WITH ROLLBACK immediate;"
                        .Parameters.AddWithValue("@BackupPath", strPath)

                        ' objConn is closed so the application's own pooled session is not left
                        ' using the database that is about to be taken offline.
                        objConn.Close()
                        FirstConn.Open()

                        Try
                            ' processBar only animates the bar, once before and once after the
                            ' command. It shows no real progress.
                            processBar()
                            .ExecuteNonQuery()
                            processBar()
                            MsgBox("Restore Operation Complete")
                            blnCloseForm = True
                        Catch ex As SqlException
                            MessageBox.Show("Error while Restoring Data " & vbCrLf & ex.Message)
                        End Try
                        FirstConn.Close()
                        ' The form closes whether or not the restore succeeded. Application.Exit
                        ' below follows only a successful restore.
                        Me.Close()
                    End With
                    setMyCursor(Me, False)
                End If
            End If
        Else
            ' A cancelled InputBox returns "", so cancelling shows no "Invalid Code" message.
            If strCodeAccess.Length <> 0 Then
                MsgBox("Invalid Code!", MsgBoxStyle.Critical, "Restore")
            End If
        End If
        If blnCloseForm Then
            Application.Exit()
        End If

    End Sub

#End Region

#Region "Archive Years"
    'For Archiving
    Private Sub DropDataBase()
        'Delete year
        Dim strDBName As String = cboArchivedYears.Text
        ' Drops the archive database chosen in cboArchivedYears and removes its Archive row. It
        ' can first copy that year back into the current data. It acts only when the registry
        ' ConnectionKey reads SQL1 or SQL2 and the matching default data folder holds a .mdf with
        ' that name. A missing key returns "Default Value", so nothing happens and no message is
        ' shown.
        If MessageBox.Show("Are You Sure You Want To Delete This Year " & strDBName & "?", _
            "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If My.Computer.Registry.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQL1" Then
                If My.Computer.FileSystem.FileExists("C:\Program Files\Microsoft SQL Server\MSSQL.1\MSSQL\Data\" & strDBName & ".mdf") Then
                    Dim cmdDropDB As New SqlCommand()
                    With cmdDropDB
                        .Connection = objConn
                        ' "]" in the name is doubled inside the brackets. DROP and the Archive
                        ' DELETE run as one batch. ArchId comes from the SelectedValue bound in
                        ' Backup_Load.
                        .CommandText = "DROP DATABASE [" & strDBName.Replace("]", "]]") & "];" & _
                            "DELETE FROM Archive WHERE ArchId = @ArchId"
                        .Parameters.AddWithValue("@ArchId", cboArchivedYears.SelectedValue)
                        objConn.Open()
                        Try
                            ' The restore question comes before the DROP so that ReturnData can
                            ' still read the archive database. ReturnData runs on the objConn
                            ' already opened above.
                            If MessageBox.Show("Do You Want To Restore This Year " & strDBName & " To Your Current Data?", _
                            "Restore", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ReturnData()
                            End If
                            processBar()
                            .ExecuteNonQuery()
                            processBar()
                            MsgBox("DataBase " & strDBName & " Deleted")
                        Catch ex As SqlException
                            MessageBox.Show(ex.Message)
                        End Try
                        objConn.Close()
                    End With
                End If
            ElseIf My.Computer.Registry.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQL2" Then
                ' Same steps as the SQL1 branch, checked against the MSSQL.2 data folder.
                If My.Computer.FileSystem.FileExists("C:\Program Files\Microsoft SQL Server\MSSQL.2\MSSQL\Data\" & strDBName & ".mdf") Then
                    Dim cmdDropDB As New SqlCommand()
                    With cmdDropDB
                        .Connection = objConn
                        .CommandText = "DROP DATABASE [" & strDBName.Replace("]", "]]") & "];" & _
                            "DELETE FROM Archive WHERE ArchId = @ArchId"
                        .Parameters.AddWithValue("@ArchId", cboArchivedYears.SelectedValue)
                        objConn.Open()
                        Try
                            If MessageBox.Show("Do You Want To Restore This Year " & strDBName & " To Your Current Data?", _
                            "Restore", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ReturnData()
                            End If
                            processBar()
                            .ExecuteNonQuery()
                            processBar()
                            MsgBox("DataBase " & strDBName & " Deleted")
                        Catch ex As SqlException
                            MessageBox.Show(ex.Message)
                        End Try
                        objConn.Close()
                    End With
                End If
            End If
        End If
    End Sub

    'For Archiving
    Private Sub CreateDataBase()

        ' Example: OriginalDatabase "Shop" and year "2019" give "ShopData2019".
        ' CopyAllDataToTables reads this field as its target database, and only this method sets
        ' it.
        NewDataYear = OriginalDatabase & "Data" & cboComYear.Text

        If MessageBox.Show("Are You Sure You Want To Close Year " & NewDataYear & "?", "Closing Year", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim cmdArch As New SqlCommand
            With cmdArch
                .Connection = objConn
                ' The next ArchId is MAX+1, which is 1 on an empty Archive table. The new database
                ' name is bracket-escaped, while ArchName is passed as a parameter.
                .CommandText = "DECLARE @ArchId int " & _
                    "SELECT @ArchId = COALESCE(MAX(ArchId),0)+1 FROM Archive " & _
                " CREATE DATABASE [" & NewDataYear.Replace("]", "]]") & "] ; " & _
                "INSERT INTO Archive (ArchId, ArchName, ArchDate) " & _
                "              VALUES(@ArchId, @ArchName, GETDATE()) "
                .Parameters.AddWithValue("@ArchName", NewDataYear)
                objConn.Open()

                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    ' The connection is closed here because Exit Sub skips the Close after the Try
                    ' block.
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With
            ' Only the empty database and its Archive row are created here. The form then closes
            ' without copying any data.
            Me.Close()
        End If
    End Sub

    'For Archiving
    Private Sub CopyAllDataToTables()
        ' Copies every table of the current database into the NewDataYear database through
        ' InsertDataToTable. Transaction tables are copied only for the chosen year, and those
        ' rows are then deleted from the source. Finally each Company name gets " Data<year>"
        ' appended.
        Dim adpTables As New SqlDataAdapter()
        Dim dtbTables As New DataTable()

        With adpTables
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = objConn
                ' The query classifies each table. TypeNo 1 is a title table, 2 a details or
                ' settlement table, 3 is Checks and 0 is everything else. For types 1 and 2,
                ' Table2 is the matching title table and ColName the column prefix. Examples:
                ' BillSettl gives BillTitle and "Bill", SaOrdersDetails gives SaOrdersTitle and
                ' "Ord", and ProdDetails gives ProdTitle and "Inv".
                .CommandText = "WITH v1 AS " & _
    "( " & _
    " SELECT Name, " & _
    "        (CASE WHEN NAME IN('BillTitle','ComTitle','ExpTitle','InvTitle','JnvTitle','PayTitle','ProdTitle','RecTitle','RetTitle','SaOrdersTitle','TrsTitle') " & _
    "              THEN '1' " & _
    "              WHEN NAME IN('BillDetails','BillSettl','ComDetails','ExpDetails','ExpSettl','InvDetails','JnvDetails','PayDetails','PaySettl','ProdDetails','RecDetails','RecSettl','RetDetails','SaOrdersDetails','TrsDetails') " & _
    "              THEN '2' " & _
    "              WHEN NAME = 'Checks' " & _
    "              THEN '3' " & _
    "              ELSE '0' " & _
    "         END) AS TypeNo " & _
    "   FROM sys.Tables" & _
    ") " & _
    " ,v2 AS " & _
    "( SELECT Name, TypeNo, (CASE WHEN TypeNo IN (1,2) THEN REPLACE(REPLACE(Name,'Details','Title'),'Settl','Title') ELSE '' END) AS Table2 FROM v1) " & _
    " SELECT Name, TypeNo, Table2, (CASE WHEN TypeNo IN (1,2) " & _
    "                                   THEN (CASE WHEN Table2 = 'SaOrdersTitle' " & _
    "                                              THEN 'Ord' " & _
    "                                              WHEN Table2 = 'ProdTitle' " & vbTab & vbTab & vbTab & "  " & vbTab & "                               THEN 'Inv' " & _
    "                                              ELSE REPLACE(REPLACE(REPLACE(Table2,'Details',''),'Settl',''),'Title','') " & _
    "                                         END) " & _
    "                                   ELSE '' " & _
    "                              END) AS ColName " & _
    "FROM v2 ORDER BY TypeNo DESC "


            End With

            Try
                .Fill(dtbTables)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        ' ORDER BY TypeNo DESC handles detail rows before title rows. Each detail delete joins to
        ' its title table to find the year, so the title rows must still exist at that point.
        ' TypeNo 3 matches no branch, so Checks is neither copied nor deleted.
        objConn.Open()
        For i As Integer = 0 To dtbTables.Rows.Count - 1
            If dtbTables.Rows(i)("TypeNo") = 0 Then
                ' Type 0 tables are copied whole, with no year filter, and nothing is deleted from
                ' them.
                InsertDataToTable(dtbTables.Rows(i)("Name"), NewDataYear, "", "FALSE", "", "", "FALSE", "TRUE")
            ElseIf dtbTables.Rows(i)("TypeNo") = 1 Then
                ' A title table is copied for the year and then trimmed by its own date column,
                ' for example YEAR(BillDate).
                InsertDataToTable(dtbTables.Rows(i)("Name"), NewDataYear, dtbTables.Rows(i)("ColName"), "TRUE", cboComYear.Text, "", "FALSE", "TRUE")
                DeleteDataFromTable(dtbTables.Rows(i)("Name"), dtbTables.Rows(i)("ColName"), cboComYear.Text, "", "FALSE")
            ElseIf dtbTables.Rows(i)("TypeNo") = 2 Then
                ' A detail or settlement table is copied and deleted through a join to its title
                ' table, which carries the date.
                InsertDataToTable(dtbTables.Rows(i)("Name"), NewDataYear, dtbTables.Rows(i)("ColName"), "TRUE", cboComYear.Text, dtbTables.Rows(i)("Table2"), "TRUE", "TRUE")
                DeleteDataFromTable(dtbTables.Rows(i)("Name"), dtbTables.Rows(i)("ColName"), cboComYear.Text, dtbTables.Rows(i)("Table2"), "TRUE")
            End If
        Next
        objConn.Close()

        Dim cmdAdd As New SqlCommand
        With cmdAdd
            .Connection = objConn
            ' There is no WHERE clause, so every Company row gets the suffix. With year 2019,
            ' "Shop" becomes "Shop Data2019".
            .CommandText = "UPDATE Company " & _
                            "SET Name = Name+ ' '+@Name "
            .Parameters.AddWithValue("@Name", "Data" & cboComYear.Text)

            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub


    'For Archiving
    Private Sub InsertDataToTable(ByVal strTableName As String, ByVal strDatabaseName As String, ByVal strColName As String, ByVal blnWithWhere As String, ByVal strYear As String, ByVal strTable2 As String, ByVal blnWithJoin As String, ByVal withDeleteData As String)
        ' The server function dbo.fnCopyFromToTable builds the copy statement as text from these
        ' eight values, and sp_executesql runs it. The flags are the strings "TRUE" and "FALSE",
        ' not booleans. objConn must already be open. An error is shown with the table name, and
        ' the caller's loop goes on with the next table.
        Dim cmdInsert As New SqlCommand
        With cmdInsert
            .Connection = objConn
            .CommandText = "DECLARE @Statement nvarchar(max) " & _
                    "SELECT @Statement = dbo.fnCopyFromToTable(@strTableName,@strDatabaseName,@strColName,@blnWithWhere,@strYear,@strTable2,@blnWithJoin,@withDeleteData) " & _
                    "execute dbo.sp_executesql @Statement "

            With .Parameters
                .AddWithValue("@strTableName", strTableName)
                .AddWithValue("@strDatabaseName", strDatabaseName)
                .AddWithValue("@strColName", strColName)
                .AddWithValue("@blnWithWhere", blnWithWhere)
                .AddWithValue("@strYear", strYear)
                .AddWithValue("@strTable2", strTable2)
                .AddWithValue("@blnWithJoin", blnWithJoin)
                .AddWithValue("@withDeleteData", withDeleteData)
            End With
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(strTableName & " - " & ex.Message)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' Deletes the year's rows from one table. Rows are matched by YEAR(&lt;ColName&gt;Date),
    ''' either on the table itself or on the joined title table when blnWithJoin is "TRUE". objConn
    ''' must already be open.
    ''' </summary>
    Private Sub DeleteDataFromTable(ByVal strTableName As String, ByVal strColName As String, ByVal strYear As String, ByVal strTable2 As String, ByVal blnWithJoin As String)
        Dim cmdDelete As New SqlCommand
        With cmdDelete
            .Connection = objConn
            If blnWithJoin = "TRUE" Then
                ' Example: BillDetails, "Bill" and BillTitle give "DELETE FROM BillDetails FROM
                ' BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear =
                ' b.BillYear WHERE YEAR(b.BillDate) = @Year".
                .CommandText = "DELETE FROM " & strTableName & " FROM " & strTableName & " a" & _
                                " INNER JOIN " & strTable2 & " b" & _
                                " ON a." & strColName & "No = b." & strColName & "No" & _
                                    " AND a." & strColName & "Year = b." & strColName & "Year" & _
                                " WHERE YEAR(b." & strColName & "Date) = @Year "
            Else
                ' Example: BillTitle with "Bill" gives "DELETE FROM BillTitle WHERE YEAR(BillDate)
                ' = @Year".
                .CommandText = "DELETE FROM " & strTableName & " WHERE YEAR(" & strColName & "Date) = @Year "

            End If
            ' @Year is the combo text. SQL Server converts it to compare with the integer from
            ' YEAR().
            .Parameters.AddWithValue("@Year", strYear)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(strTableName & " - " & ex.Message)
            End Try
        End With

    End Sub

    'For Archiving
    Private Sub CreateJournalOpeningBalance(ByVal intYear As Integer)
        ' Builds next year's opening journal from balances up to year end. Example: intYear 2019
        ' sums entries dated up to the end of 2019 and writes journal year 2020. JnvNo is the next
        ' free number among JnvRef 0 entries of 2020, or 1 if there are none.
        Dim cmdDev As New SqlCommand()
        With cmdDev
            .Connection = objConn
            ' Debit lines (TypeNo 1) and credit lines (TypeNo 2) are summed per account and
            ' currency. Each nonzero net becomes one line: debit 500 with credit 800 gives TypeNo
            ' 2 and Amount 300, and Exchange is 300 times that currency's CurrRate. Accounts of
            ' types 11, 13, 14 and 15 are left out. Id numbers the lines by AccNo.
            .CommandText = "DECLARE @Date2 datetime " & _
            "DECLARE @JnvNo AS int " & _
            "DECLARE @JnvYear AS int " & _
            " SET @Date2 = '12-31-" & intYear & "' " & _
            "SET @JnvYear = " & intYear + 1 & " " & _
            "SELECT @JnvNo = COALESCE(MAX(JnvNo),0)+1 FROM JnvTitle " & _
            "WHERE JnvYear = @JnvYear AND COALESCE(JnvRef,0) = 0 " & _
            " ;WITH vTrial1 AS " & _
            "      ( " & _
            "      SELECT AccId, a.Amount AS 'Debit', 0.00 AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
            "      FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
            "      WHERE a.TypeNo = 1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 " & _
            "        UNION ALL " & _
            "      SELECT AccId, 0.00 AS 'Debit', a.Amount AS 'Credit', a.AmountRate AS Rate, a.AmountCurr, a.TypeNo " & _
            "      FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
            "      WHERE a.TypeNo = 2 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2" & _
            "      )," & _
            "       vTrial2 AS " & _
            "      ( " & _
            "      SELECT AccId, SUM(Debit) AS Debit, SUM(Credit) AS Credit, AmountCurr " & _
            "      FROM vTrial1 " & _
            "      GROUP BY AccId, AmountCurr" & _
            "      ) " & _
            "       INSERT INTO JnvDetails(JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
            "       SELECT @JnvNo AS JnvNo, @JnvYear AS JnvYear, a.AccId, " & _
            "             (CASE WHEN (a.Debit-a.Credit) >= 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
            "             'Opening Balance 2010' AS AccDesc, " & _
            "             ABS(a.Debit-a.Credit) AS Amount, a.AmountCurr, c.CurrRate AS AmountRate, " & _
            "             ROW_NUMBER() OVER (ORDER BY b.AccNo) AS Id, " & _
            "             0 AS JnvRef, " & _
            "             ABS(a.Debit-a.Credit)*c.CurrRate AS Exchange " & _
            "      FROM vTrial2 a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
            "                     LEFT OUTER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
            "      WHERE a.AccId Is Not NULL AND (a.Debit-a.Credit) <> 0 AND b.AccTypeNo NOT IN (11,13,14,15) " & _
            "      ORDER BY b.AccNo, a.AmountCurr " & _
            "       INSERT INTO JnvTitle(JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
            "                    VALUES(@JnvNo,@JnvYear,1,'01-01-" & intYear + 1 & "',11,'Opening 2010', 'Opening balance all accounts " & intYear + 1 & "', 1, 1, 0, 0)"

            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    'For Archiving
    Private Sub CreateTables()
        ' Alternative archive path. The target database is named "Data" & year, for example
        ' "Data2019", and must already exist. Each source table is recreated there with SELECT
        ' INTO. If every copy succeeds, the year's Bill and Com rows are deleted from the source.
        Dim strDatabaseName As String = "Data" & cboComYear.Text
        Dim cmdInsert As New SqlCommand()
        Dim adpTables As New SqlDataAdapter()
        Dim tblTables As New DataTable()
        Dim strWhereCriteria As String
        Dim strTableName As String
        Dim blnArchieveSuccess As Boolean = True
        tblTables.Clear()

        cmdInsert.Connection = objConn
        ' @Year is added once and reused by every statement in the loop. Statements without a year
        ' filter simply leave it unused.
        cmdInsert.Parameters.AddWithValue("@Year", cboComYear.Text)
        objConn.Open()

        'Get All tables from Original Database to be created in new database
        With adpTables
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT Name FROM Sys.Tables "
            End With
            ' The table list is read before ChangeDatabase, so it lists the source database's
            ' tables.
            .Fill(tblTables)
        End With

        ' From here on, unqualified names resolve in the archive database. The source is reached
        ' through the three-part name pDatabaseName.Dbo.<table>.
        objConn.ChangeDatabase(strDatabaseName)

        For i As Integer = 0 To tblTables.Rows.Count - 1
            strWhereCriteria = ""
            strTableName = tblTables.Rows(i)("Name")
            ' Only the Bill, Com, Ret, Rec and Pay title and detail tables are filtered by year.
            ' Example: BillDetails gets "WHERE BillDetails2.BillYear = @Year". All other tables
            ' are copied whole.
            Select Case strTableName
                Case "BillTitle", "BillDetails"
                    strWhereCriteria = "WHERE " & strTableName & "2.BillYear   = @Year"
                Case "ComTitle", "ComDetails"
                    strWhereCriteria = "WHERE " & strTableName & "2.ComYear   = @Year"
                Case "RetTitle", "RetDetails"
                    strWhereCriteria = "WHERE " & strTableName & "2.RetYear   = @Year"
                Case "RecTitle", "RecDetails"
                    strWhereCriteria = "WHERE " & strTableName & "2.RecYear   = @Year"
                Case "PayTitle", "PayDetails"
                    strWhereCriteria = "WHERE " & strTableName & "2.PayYear   = @Year"
                Case Else
                    strWhereCriteria = ""
            End Select

            ' SELECT INTO creates the target table, so it fails if that table already exists. The
            ' first failure stops the loop and skips the deletion.
            cmdInsert.CommandText = "SELECT " & strTableName & "2.* " & _
                " INTO " & strTableName & _
                " FROM " & pDatabaseName & ".Dbo." & strTableName & " AS " & strTableName & "2 " & _
                strWhereCriteria & "; "

            processBar()

            Try
                cmdInsert.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                blnArchieveSuccess = False
                Exit For
            End Try

            processBar()

        Next
        ' Source rows are deleted only after every table was copied without error.
        If blnArchieveSuccess Then
            DeleteOldData()
            MsgBox("Archive Operation Complete", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Error in Archive Operation", MsgBoxStyle.OkOnly)
        End If
        objConn.Close()

    End Sub

    'For Archiving
    Private Sub DeleteOldData()
        ' Deletes only the year's BillTitle, BillDetails, ComTitle and ComDetails rows. Ret, Rec
        ' and Pay rows stay in the source. objConn is left open, and CreateTables closes it.
        Dim cmdDel As New SqlCommand()
        With cmdDel
            .Connection = objConn
            .CommandText = "DELETE FROM BillTitle   WHERE BillTitle.BillYear   = @Year; " & _
                           "DELETE FROM BillDetails WHERE BillDetails.BillYear = @Year; " & _
                           "DELETE FROM ComTitle    WHERE ComTitle.ComYear     = @Year; " & _
                           "DELETE FROM ComDetails  WHERE ComDetails.ComYear   = @Year; "

            .Parameters.AddWithValue("@Year", cboComYear.Text)

            ' objConn is closed and reopened before the deletes, after CreateTables switched it to
            ' the archive database with ChangeDatabase.
            objConn.Close()
            objConn.Open()

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try

        End With
    End Sub

    'For Archiving
    Private Sub ReturnData()

        'Insert Into Current Database into year
        Dim strDBName As String = cboArchivedYears.Text

        ' Copies the year's rows of the Bill, Com, Rec, Ret and Pay title and detail tables from
        ' the archive database back into the current one. objConn must already be open. The
        ' INSERTs name no columns, so both databases need the same column order.
        Dim cmdRet As New SqlCommand()
        With cmdRet
            .Connection = objConn
            .CommandText = "INSERT INTO BillTitle   SELECT BillTitle2.*   FROM " & strDBName & ".Dbo.BillTitle   AS BillTitle2   WHERE BillTitle2.BillYear   = @Year; " & _
                           "INSERT INTO BillDetails SELECT BillDetails2.* FROM " & strDBName & ".Dbo.BillDetails AS BillDetails2 WHERE BillDetails2.BillYear = @Year; " & _
                           "INSERT INTO ComTitle    SELECT ComTitle2.*    FROM " & strDBName & ".Dbo.ComTitle    AS ComTitle2    WHERE ComTitle2.ComYear     = @Year; " & _
                           "INSERT INTO ComDetails  SELECT ComDetails2.*  FROM " & strDBName & ".Dbo.ComDetails  AS ComDetails2  WHERE ComDetails2.ComYear   = @Year; " & _
                           "INSERT INTO RecTitle    SELECT RecTitle2.*    FROM " & strDBName & ".Dbo.RecTitle    AS RecTitle2    WHERE RecTitle2.RecYear     = @Year; " & _
                           "INSERT INTO RecDetails  SELECT RecDetails2.*  FROM " & strDBName & ".Dbo.RecDetails  AS RecDetails2  WHERE RecDetails2.RecYear   = @Year; " & _
                           "INSERT INTO RetTitle    SELECT RetTitle2.*    FROM " & strDBName & ".Dbo.RetTitle    AS RetTitle2    WHERE RetTitle2.RetYear     = @Year; " & _
                           "INSERT INTO RetDetails  SELECT RetDetails2.*  FROM " & strDBName & ".Dbo.RetDetails  AS RetDetails2  WHERE RetDetails2.RetYear   = @Year; " & _
                           "INSERT INTO PayTitle    SELECT PayTitle2.*    FROM " & strDBName & ".Dbo.PayTitle    AS PayTitle2    WHERE PayTitle2.PayYear     = @Year; " & _
                           "INSERT INTO PayDetails  SELECT PayDetails2.*  FROM " & strDBName & ".Dbo.PayDetails  AS PayDetails2  WHERE PayDetails2.PayYear   = @Year; "

            ' The year is taken from the last four characters of the archive name: "ShopData2019"
            ' gives "2019". A name shorter than four characters makes Substring throw.
            .Parameters.AddWithValue("@Year", cboArchivedYears.Text.Substring(cboArchivedYears.Text.Length - 4))

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try

        End With
    End Sub

    'For Archiving
    Private Sub processBar()
        ' Steps the bar from 1 to 1000 in one synchronous loop and then hides it. It runs on the
        ' UI thread and tracks no real work.
        Dim intOrder As Integer
        ProgressBar1.Visible = True
        With ProgressBar1
            .Minimum = 1
            .Maximum = 1000
            .Value = 1
            .Step = 1
            For intOrder = .Minimum To .Maximum
                .PerformStep()
            Next
        End With
        ProgressBar1.Visible = False
    End Sub

    Private Sub Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ConvertDateToCode(Now)
        ' Archives are listed oldest first by ArchDate. With none, the combo is not bound, and any
        ' load error is swallowed.
        Dim adpBackupYears As New SqlDataAdapter("SELECT ArchId, ArchName FROM Archive ORDER BY ArchDate", objConn)
        Dim dtbBackupYears As New DataTable()

        With adpBackupYears
            Try
                .Fill(dtbBackupYears)

                If dtbBackupYears.Rows.Count <> 0 Then
                    With cboArchivedYears
                        .DataSource = dtbBackupYears
                        .ValueMember = "ArchId"
                        .DisplayMember = "ArchName"
                    End With
                End If
            Catch ex As Exception

            End Try
        End With

        ' Lists the ComTitle years except the current one, so the current year cannot be archived.
        ' The controls for archiving are shown only to admin users.
        Dim adpBackupYear As New SqlDataAdapter("Select Distinct YEAR(ComDate) AS ComYear FROM ComTitle WHERE YEAR(ComDate) <> YEAR(GETDate()) ORDER BY YEAR(ComDate) ", objConn)
        Dim dtbBackupYear As New DataTable()

        Try
            adpBackupYear.Fill(dtbBackupYear)
        Catch ex As SqlException

        End Try

        If dtbBackupYear.Rows.Count <> 0 Then
            With cboComYear
                .DataSource = dtbBackupYear
                .ValueMember = "ComYear"
                .DisplayMember = "ComYear"
            End With

            If pUserAdmin Then
                cboComYear.Visible = True
                cboComYear.Enabled = True
                btnArchiveYears.Visible = True
                lblSelectYear1.Visible = True
            End If
        End If

        Dim lstBackupDrives As New List(Of String)
        ' Only fixed and removable drives are offered. Their names end in "\", for example "C:\",
        ' which the backup paths rely on.
        For Each bDriver As System.IO.DriveInfo In My.Computer.FileSystem.Drives
            If bDriver.DriveType = Global.System.IO.DriveType.Fixed _
                Or bDriver.DriveType = Global.System.IO.DriveType.Removable Then

                lstBackupDrives.Add(bDriver.Name)
            End If
        Next
        ' Binding selects the first drive, which normally raises SelectedIndexChanged and fills
        ' the list of backup copies.
        cboBackupDrive.DataSource = lstBackupDrives

        'Download From server
        If pCurrentConfig.Length <> 0 Then
            ' The 100th character of pCurrentConfig acts as a flag, and "1" shows the download
            ' button. A non-empty config shorter than 100 characters makes Substring throw.
            If pCurrentConfig.Substring(99, 1) = 1 Then
                btnUpdateData.Visible = True
            Else
                btnUpdateData.Visible = False
            End If
        End If

    End Sub

#End Region


#Region "Buttons"
    Private Sub ArchiveYears_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArchiveYears.Click
        CreateDataBase()
    End Sub

    Private Sub btnDeleteDataBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDataBase.Click
        ' The form closes whether or not the drop went ahead.
        DropDataBase()
        Me.Close()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click

        If MessageBox.Show("Start Backup on Drive " & cboBackupDrive.Text & " ?", "Backup", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            setMyCursor(Me, True)
            ' The form closes after the backup attempt, whatever its outcome.
            BackupFullDatabse()
            setMyCursor(Me, False)
            Me.Close()
        End If

    End Sub

    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        setMyCursor(Me, True)
        ' Online mode restores from the server through UpdateData behind a code prompt, prefilled
        ' for admins. Local mode calls RestoreFullDatabase, which asks for its own code.
        If rbtnOnline.Checked Then
            If MessageBox.Show("Are You Sure You Want To Start Restore Your Data?", "Data Update", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Dim strCodeAccess As String = ""
                Dim strDefaultCode As String = ""
                If pUserAdmin Then
                    strDefaultCode = "1357924680"
                End If
                ' Here a cancelled InputBox returns "", which does show "Invalid Code!", unlike in
                ' RestoreFullDatabase.
                strCodeAccess = InputBox("Please enter security code to start the restore operation.", "Security Code", strDefaultCode)
                If strCodeAccess = "1357924680" Then
                    UpdateData()
                Else
                    MsgBox("Invalid Code!", MsgBoxStyle.Critical, "Restore")
                End If
            End If
        Else
            RestoreFullDatabase()
        End If
        setMyCursor(Me, False)
    End Sub

    'Old archive - Not Used
    Private Sub createTablesOld()

        'Select from Original Database to be Inserted in new database created in new database
        Dim cmdInsert As New SqlCommand()
        With cmdInsert
            .Connection = objConn
            .CommandText = "SELECT BillTitle2.*       INTO BillTitle       FROM " & pDatabaseName & ".Dbo.BillTitle       AS BillTitle2   WHERE BillTitle2.BillYear   = @Year; " & _
                            "SELECT BillDetails2.*     INTO BillDetails     FROM " & pDatabaseName & ".Dbo.BillDetails     AS BillDetails2 WHERE BillDetails2.BillYear = @Year; " & _
                            "SELECT ComTitle2.*        INTO ComTitle        FROM " & pDatabaseName & ".Dbo.ComTitle        AS ComTitle2    WHERE ComTitle2.ComYear     = @Year; " & _
                            "SELECT ComDetails2.*      INTO ComDetails      FROM " & pDatabaseName & ".Dbo.ComDetails      AS ComDetails2  WHERE ComDetails2.ComYear   = @Year; " & _
                            "SELECT BillDetailsTemp2.* INTO BillDetailsTemp FROM " & pDatabaseName & ".Dbo.BillDetailsTemp AS BillDetailsTemp2; " & _
                            "SELECT Brands2.*          INTO Brands          FROM " & pDatabaseName & ".Dbo.Brands          AS Brands2; " & _
                            "SELECT Clients2.*         INTO Clients         FROM " & pDatabaseName & ".Dbo.Clients         AS Clients2; " & _
                            "SELECT ComDetailsTemp2.*  INTO ComDetailsTemp  FROM " & pDatabaseName & ".Dbo.ComDetailsTemp  AS ComDetailsTemp2; " & _
                            "SELECT ComLimit2.*        INTO ComLimit        FROM " & pDatabaseName & ".Dbo.ComLimit        AS ComLimit2; " & _
                            "SELECT ComPay2.*          INTO ComPay          FROM " & pDatabaseName & ".Dbo.ComPay          AS ComPay2; " & _
                            "SELECT Countries2.*       INTO Countries       FROM " & pDatabaseName & ".Dbo.Countries       AS Countries2; " & _
                            "SELECT Currencys2.*       INTO Currencys       FROM " & pDatabaseName & ".Dbo.Currencys        AS Currency2; " & _
                            "SELECT Family2.*          INTO Family          FROM " & pDatabaseName & ".Dbo.Family          AS Family2; " & _
                            "SELECT Form2.*            INTO Form            FROM " & pDatabaseName & ".Dbo.Form            AS Form2; " & _
                            "SELECT Generic2.*         INTO Generic         FROM " & pDatabaseName & ".Dbo.Generic         AS Generic2; " & _
                            "SELECT Items2.*           INTO Items           FROM " & pDatabaseName & ".Dbo.Items           AS Items2; " & _
                            "SELECT Manufact2.*        INTO Manufact        FROM " & pDatabaseName & ".Dbo.Manufact        AS Manufact2; " & _
                            "SELECT Password2.*        INTO Password        FROM " & pDatabaseName & ".Dbo.Password        AS Password2; " & _
                            "SELECT ProdFam2.*         INTO ProdFam         FROM " & pDatabaseName & ".Dbo.ProdFam         AS ProdFam2; " & _
                            "SELECT ProdGen2.*         INTO ProdGen         FROM " & pDatabaseName & ".Dbo.ProdGen         AS ProdGen2; " & _
                            "SELECT QtyOutTemp2.*      INTO QtyOutTemp      FROM " & pDatabaseName & ".Dbo.QtyOutTemp      AS QtyOutTemp2; " & _
                            "SELECT Rates2.*           INTO Rates           FROM " & pDatabaseName & ".Dbo.Rates           AS Rates2; " & _
                            "SELECT RepBasket2.*       INTO RepBasket       FROM " & pDatabaseName & ".Dbo.RepBasket       AS RepBasket2; " & _
                            "SELECT RepComBarcode2.*   INTO RepComBarcode   FROM " & pDatabaseName & ".Dbo.RepComBarcode   AS RepComBarcode2; " & _
                            "SELECT SettlType2.*       INTO SettlType       FROM " & pDatabaseName & ".Dbo.SettlType       AS SettlType2; " & _
                            "SELECT Stock2.*           INTO Stock           FROM " & pDatabaseName & ".Dbo.Stock           AS Stock2; " & _
                            "SELECT Suppliers2.*       INTO Suppliers       FROM " & pDatabaseName & ".Dbo.Suppliers       AS Suppliers2; " & _
                            "SELECT Type2.*            INTO Type            FROM " & pDatabaseName & ".Dbo.Type            AS Type2; " & _
                            "SELECT Warehouse2.*       INTO Warehouse       FROM " & pDatabaseName & ".Dbo.Warehouse       AS Warehouse2; " & _
                            "SELECT WeightVol2.*       INTO WeightVol       FROM " & pDatabaseName & ".Dbo.WeightVol       AS WeightVol2; "

            objConn.Open()
            Try
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()

            ' This batch appends the year's Bill and Com rows and all of Stock from pDatabaseName
            ' into the same-named tables in objConn's current database.
            .CommandText = "INSERT INTO BillTitle   SELECT BillTitle2.*   FROM " & pDatabaseName & ".Dbo.BillTitle   AS BillTitle2   WHERE BillTitle2.BillYear   = @Year; " & _
                           "INSERT INTO BillDetails SELECT BillDetails2.* FROM " & pDatabaseName & ".Dbo.BillDetails AS BillDetails2 WHERE BillDetails2.BillYear = @Year; " & _
                           "INSERT INTO ComTitle    SELECT ComTitle2.*    FROM " & pDatabaseName & ".Dbo.ComTitle    AS ComTitle2    WHERE ComTitle2.ComYear     = @Year; " & _
                           "INSERT INTO ComDetails  SELECT ComDetails2.*  FROM " & pDatabaseName & ".Dbo.ComDetails  AS ComDetails2  WHERE ComDetails2.ComYear   = @Year; " & _
                           "INSERT INTO Stock       SELECT Stock2.*       FROM " & pDatabaseName & ".Dbo.Stock       AS Stock2; "

            objConn.Open()
            Try
                .ExecuteNonQuery()
                MsgBox("Operation Complete")
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()

        End With
    End Sub

#End Region

#Region "Items Change"
    Private Sub cboBackupDrive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBackupDrive.KeyDown, cboComYear.KeyDown, cboArchivedYears.KeyDown, cboDataBack.KeyDown
        ' Together with the KeyPress handler below, this stops typing in the four combos, so their
        ' text comes only from list choices.
        e.Handled = True
    End Sub
    Private Sub cboBackupDrive_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBackupDrive.KeyPress, cboComYear.KeyPress, cboArchivedYears.KeyPress, cboDataBack.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Lists the copies in the drive's LorrofenBackup folder whose name is longer than
    ''' pDatabaseName and starts with it, compared with case. Any extension counts, and the
    ''' "\Online" subfolder is not searched.
    ''' </summary>
    Private Sub cboBackupDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBackupDrive.SelectedIndexChanged

        Dim drNew As DataRow
        Dim dtbNameDate As New DataTable
        dtbNameDate.Columns.Add("Name", Type.GetType("System.String"))
        dtbNameDate.Columns.Add("NameDate", Type.GetType("System.String"))

        Try
            ' A missing folder throws, and the Catch then hides the list and its label.
            For Each strFileName As String In My.Computer.FileSystem.GetFiles(cboBackupDrive.Text & "LorrofenBackup")
                Dim vFileInfo As System.IO.FileInfo
                vFileInfo = My.Computer.FileSystem.GetFileInfo(strFileName)
                If vFileInfo.Name.Length > pDatabaseName.Length Then
                    If vFileInfo.Name.Substring(0, pDatabaseName.Length) = pDatabaseName Then
                        drNew = dtbNameDate.NewRow
                        drNew.Item(0) = vFileInfo.Name
                        drNew.Item(1) = vFileInfo.Name & " " & vFileInfo.LastWriteTime.ToString("dd/MM/yyyy hh:mm:ss tt")
                        dtbNameDate.Rows.Add(drNew)
                    End If

                End If
            Next
            ' AcceptChanges marks the rows as unchanged before binding.
            dtbNameDate.AcceptChanges()

            If dtbNameDate.Rows.Count <> 0 Then
                With cboDataBack
                    .Visible = True
                    .DataSource = dtbNameDate
                    .ValueMember = "Name"
                    .DisplayMember = "NameDate"
                End With
                lblBkupCopies.Visible = True
            Else
                cboDataBack.Visible = False
                lblBkupCopies.Visible = False
            End If
        Catch ex As Exception
            cboDataBack.Visible = False
            lblBkupCopies.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Loads the chosen file's whole text into txtfile. A read error is thrown on to the caller.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Demo Open File Dialog"
        End With

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim contents As String

            Try
                contents = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName)

                txtfile.Text = contents
            Catch ex As Exception
                Throw ex
            End Try

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "FTP Download"
    'Download From Server
    Private Sub btnUpdateData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateData.Click
        If MessageBox.Show("Are You Sure You Want To Start Updating Your Data?", "Database Update", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            setMyCursor(Me, True)
            UpdateData()
            setMyCursor(Me, False)
        End If
    End Sub


    'Download From Server
    Private Sub UpdateData()
        ' The remote folder follows the upload path of BackupFullDatabse, except that the product
        ' name here goes through ChangeTextToUpperLowerCase.
        Dim bkPath As String = pFtpDefaultAddress & "/" & "Software_Updates/" & ChangeTextToUpperLowerCase(Application.ProductName) & "/backup/" & pDatabaseName.ToLower()
        Dim bkLocalPath As String = "C:\LorrofenBackup\Download"
        Dim webPageData As New List(Of String)
        Dim dtbDownFiles As New DataTable

        With dtbDownFiles
            If .Columns.Count = 0 Then
                .Columns.Add("Name", Type.GetType("System.String"))
                .Columns.Add("Date", Type.GetType("System.DateTime"))
            End If
        End With

        ' Each returned string is one line of the server's directory listing.
        webPageData = GetWebsiteFiles(bkPath, pFtpDefaultLogin, pFtpDefaultPassword)

        Dim strData As String
        Dim strDate As String
        Dim drNew As DataRow
        For Each strFile As String In webPageData
            ' Fixed columns are assumed: the first 17 characters hold "MM-dd-yy  hh:mmtt" and the
            ' name starts at index 39. Lines that are too short, names not starting with
            ' pDatabaseName, names holding a path, and dates that fail to parse are all skipped by
            ' the empty Catch or the If.
            strData = strFile.Substring(39, strFile.Length - 39)
            strDate = strFile.Substring(0, 17)
            Try
                If pDatabaseName.ToLower = strData.Substring(0, pDatabaseName.Length).ToLower AndAlso Path.GetFileName(strData) = strData Then
                    drNew = dtbDownFiles.NewRow
                    drNew.Item(0) = strData
                    drNew.Item(1) = DateTime.ParseExact(strDate, "MM-dd-yy  hh:mmtt", Globalization.CultureInfo.InvariantCulture)
                    dtbDownFiles.Rows.Add(drNew)
                End If
            Catch ex As Exception
            End Try
        Next
        Dim dtb As DataView = New DataView(dtbDownFiles)
        ' Newest first, so dtb(0) is the most recent copy.
        dtb.Sort = "Date DESC"

        If dtb.Count = 0 Then
            MsgBox("No Backup Copy Found To Update Your Data", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        If Not My.Computer.FileSystem.DirectoryExists(bkLocalPath) Then
            Try
                My.Computer.FileSystem.CreateDirectory(bkLocalPath)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If
        Dim fileBackupName As String
        fileBackupName = dtb(0)("Name")
        Try
            SoftwareConfig.DownloadFileFromServer(True, "http://www." & bkPath & "/" & fileBackupName, fileBackupName, bkLocalPath)
        Catch ex As Exception
            MsgBox("Erro while downloading." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End Try
        ' A failed download leaves no file (DownloadForm has shown why): nothing is restored then.
        If Not File.Exists((bkLocalPath & "\" & fileBackupName).Replace("\", "/")) Then Exit Sub

        ' ".zip" is dropped from the path, so a download "Shop2.bak.zip" restores
        ' "C:\LorrofenBackup\Download\Shop2.bak". Passing a path skips the code prompt in
        ' RestoreFullDatabase.
        RestoreFullDatabase(bkLocalPath & "\" & fileBackupName.Replace(".zip", ""))
    End Sub

    'Download From Server
    Private Function ConvertDateToCode(ByVal strNow As DateTime) As Integer
        ' Joins hour, day, month and the two-digit year as text, doubles the number, and keeps at
        ' most the last six digits. Example: hour 9, day 5, month 3 and year digits "24" give
        ' "95324". Doubled that is 190648, and at six digits it stays as is.
        Dim intCode As Integer
        Try
            intCode = CInt(strNow.Hour & strNow.Day & strNow.Month & strNow.Year.ToString().Substring(2, 2))
            intCode = intCode * 2
            ' Example: hour 23, day 28, month 12 and year digits "23" give 23281223, doubled to
            ' 46562446. That has eight digits, so the last six, 562446, are kept.
            If intCode.ToString().Length > 6 Then
                intCode = CInt(intCode.ToString().Substring(intCode.ToString().Length - 6, 6))
            End If
        Catch ex As Exception
            intCode = 0
        End Try
        Return intCode

    End Function

#End Region

End Class
