' Copies selected tables from one SQL Server database to another, and parses chat text exports
' into a grid that can be exported. Synchronisation starts in btnSynch_Click and runs through
' SynchDataOld. It stores each source row's rowversion in a TsForeign column on the target. It
' uses a SynchTsTemp table on both servers as a staging list, filled by CopyDataToSQLTable and
' cleared by EmptyTable. SynchConncetion1 and SynchConncetion2 are shared form fields that every
' step opens and closes itself, so each helper expects them closed on entry. The Show buttons must
' load the server, database and table lists first, because the sync reads the combo selections and
' the ticked rows of grdTables2.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports Alvetra.MyClass1
Imports Microsoft.VisualBasic
Imports MultiLibrary
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors each ticked table without using primary keys. A target row counts as current only
    ''' while the source rowversion in its TsForeign still exists on the source. For each table it
    ''' stages the source rowversions, deletes target rows whose TsForeign is no longer staged, then
    ''' inserts source rows that no target row points to. SQL Server gives an updated row a new
    ''' rowversion, so an update reaches the target as a delete plus an insert.
    ''' </summary>
    Private Sub SynchDataOld()
        ' Both connections use the same user name and password; only the server and database
        ' differ, taken from the combos' SelectedValue.
        SynchConncetion1.ConnectionString = "Data Source=" & cboFromServer.SelectedValue & _
            ";Initial Catalog=" & cboFromDatabase.SelectedValue & _
            "; User ID=" & txtUserName.Text & _
            "; Password=" & txtPassword.Text & ";"

        SynchConncetion2.ConnectionString = "Data Source=" & cboToServer.SelectedValue & _
            ";Initial Catalog=" & cboToDatabase.SelectedValue & _
            "; User ID=" & txtUserName.Text & _
            "; Password=" & txtPassword.Text & ";"

        Dim SqlCommand1 As SqlCommand
        Dim i, j As Integer
        Dim strTable As String
        With New SqlCommand
            .Connection = SynchConncetion2
            ' Creates the staging table on the target if it is missing, because the loop empties
            ' and refills it for every table. A failure is only shown, and the run continues.
            .CommandText = "IF NOT EXISTS (SELECT * FROM sys.objects " & _
                "WHERE object_id = OBJECT_ID(N'[dbo].[SynchTsTemp]') AND type in (N'U')) " & _
                "BEGIN " & _
                "CREATE TABLE SynchTsTemp (TsPrimary int NOT NULL); " & _
                "END " & _
                ""
            SynchConncetion2.Open()
            Try
                .ExecuteNonQuery()
                System.Windows.Forms.Application.DoEvents()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            SynchConncetion2.Close()
        End With
        With New SqlCommand
            .Connection = SynchConncetion1
            ' Same staging table on the source side, where the source rowversions are staged
            ' before the comparison query.
            .CommandText = "IF NOT EXISTS (SELECT * FROM sys.objects " & _
                "WHERE object_id = OBJECT_ID(N'[dbo].[SynchTsTemp]') AND type in (N'U')) " & _
                "BEGIN " & _
                "CREATE TABLE SynchTsTemp (TsPrimary int NOT NULL); " & _
                "END " & _
                ""
            SynchConncetion1.Open()
            Try
                .ExecuteNonQuery()
                System.Windows.Forms.Application.DoEvents()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            SynchConncetion1.Close()
        End With
        ' i adds up the rows inserted across all tables.
        i = 0
        With grdTables2
            For j = 0 To .RowCount - 1
                strTable = .Rows(j).Cells("TableName").Value

                ' Only rows whose Select cell compares equal to the string "True" are processed;
                ' the other rows are skipped.
                If .Rows(j).Cells("Select").Value = "True" Then

                    ' These two lists become the target column list and the aliased source select
                    ' list of the INSERT below. They must therefore match in count and order.
                    Dim strColumns As String = GetTableColumns(strTable, "")
                    Dim strColumns3 As String = GetTableColumns(strTable, "a.")

                    SqlCommand1 = New SqlCommand
                    With SqlCommand1
                        .Connection = SynchConncetion1
                        ' Adds the tracking columns to the source table when they are missing.
                        ' TsPrimary is a timestamp (rowversion) that SQL Server sets and changes
                        ' on every insert or update. TsForeign is nullable varbinary.
                        .CommandText = "IF NOT EXISTS (SELECT Name FROM sys.columns " & _
                            "WHERE OBJECT_NAME(object_id) = '" & strTable & "' " & _
                            "AND Name = 'TsPrimary') " & _
                            "BEGIN ALTER TABLE " & strTable & _
                            " ADD TsPrimary timestamp NOT NULL; END; " & _
                            " IF NOT EXISTS (SELECT Name FROM sys.columns " & _
                            "WHERE OBJECT_NAME(object_id) = '" & strTable & "' " & _
                            "AND Name = 'TsForeign') " & _
                            "BEGIN ALTER TABLE " & strTable & _
                            " ADD TsForeign varbinary(max) NULL; END; " & _
                            ""
                        SynchConncetion1.Open()
                        Try
                            .ExecuteNonQuery()
                            System.Windows.Forms.Application.DoEvents()
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try
                        SynchConncetion1.Close()
                    End With


                    SqlCommand1 = New SqlCommand
                    With SqlCommand1
                        .Connection = SynchConncetion2
                        ' The target gets the same two columns. On the target, TsForeign holds the
                        ' source TsPrimary of the row it was copied from; the target's own
                        ' TsPrimary plays no part in the comparison.
                        .CommandText = "IF NOT EXISTS (SELECT Name FROM sys.columns " & _
                            "WHERE OBJECT_NAME(object_id) = '" & strTable & "' " & _
                            "AND Name = 'TsPrimary') " & _
                            "BEGIN ALTER TABLE " & strTable & _
                            " ADD TsPrimary timestamp NOT NULL; END; " & _
                            " IF NOT EXISTS (SELECT Name FROM sys.columns " & _
                            "WHERE OBJECT_NAME(object_id) = '" & strTable & "' " & _
                            "AND Name = 'TsForeign') " & _
                            "BEGIN ALTER TABLE " & strTable & _
                            " ADD TsForeign varbinary(max) NULL; END; " & _
                            ""
                        SynchConncetion2.Open()
                        Try
                            .ExecuteNonQuery()
                            System.Windows.Forms.Application.DoEvents()
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try
                        SynchConncetion2.Close()
                    End With

                    Dim table As New DataTable
                    Dim table3 As New DataTable
                    Dim table4 As New DataTable

                    Dim command As SqlDataAdapter
                    Dim command2 As SqlDataAdapter
                    Dim command4 As SqlDataAdapter

                    Dim strSQL3 As String
                    Dim strSQL4 As String

                    ' Reads the source's own rowversions as bigint. A failure here ends the whole
                    ' run, so tables after this one in the grid are not processed.
                    command = New SqlDataAdapter("SELECT CONVERT(BIGINT, TsPrimary) AS TsPrimary FROM " & strTable & " " & _
                        "WHERE TsPrimary IS NOT NULL ORDER BY TsPrimary", SynchConncetion1)

                    Try
                        command.Fill(table)
                    Catch SqlEx As SqlException
                        Exit Sub
                    End Try
                    ' STotalRowCount is a form field set to the number of source rows; this method
                    ' does not read it.
                    STotalRowCount = table.Rows.Count

                    Dim strCopyError As String = ""
                    ' Clears the staging table before the bulk copy; without this, rowversions
                    ' from the previous table would be compared too. CopyDataToSQLTable disposes
                    ' table afterwards.
                    EmptyTable("SynchTsTemp", SynchConncetion1)
                    CopyDataToSQLTable(table, "SynchTsTemp", SynchConncetion1, strCopyError)
                    ' strCopyError is shared by both copies, and CopyDataToSQLTable sets it only
                    ' on failure. It must still be empty here for the check to mean that this copy
                    ' failed. Any copy error stops the whole run.
                    If strCopyError <> "" Then MsgBox(strCopyError) : Exit Sub


                    ' Lists the source TsPrimary values staged in SynchTsTemp that no source row
                    ' carries in TsForeign. The DELETE below keeps only target rows whose
                    ' TsForeign is in this set.
                    strSQL3 = "SELECT CONVERT(BIGINT, a.TsPrimary) AS TsPrimary FROM " & _
                        "SynchTsTemp a LEFT OUTER JOIN " & strTable & " b " & _
                        "     ON a.TsPrimary = CONVERT(BIGINT, b.TsForeign) " & _
                        "WHERE b.TsForeign Is NULL ORDER BY a.TsPrimary; "

                    command2 = New SqlDataAdapter(strSQL3, SynchConncetion1)
                    Try
                        command2.Fill(table3)
                    Catch SqlEx2 As SqlException
                        MsgBox(SqlEx2.Message)
                        Exit Sub
                    End Try

                    ' Example: source rowversions 1001, 1002 and 1003 are staged. If no source row
                    ' has TsForeign set, all three return in table3 and are staged on the target.
                    ' A target row with TsForeign 999, copied from a row since updated or deleted,
                    ' is then removed by the DELETE. The INSERT then copies 1002 and 1003, which
                    ' no target row references.
                    EmptyTable("SynchTsTemp", SynchConncetion2)
                    CopyDataToSQLTable(table3, "SynchTsTemp", SynchConncetion2, strCopyError)
                    If strCopyError <> "" Then MsgBox(strCopyError) : Exit Sub

                    ' Removes every target row whose TsForeign, read as bigint, is not in
                    ' SynchTsTemp. Rows with a NULL TsForeign never match, so rows added on the
                    ' target directly are deleted too. If SynchTsTemp is empty, because the
                    ' source table has no rows, the whole table is emptied.
                    Dim SqlCommand2 As SqlCommand = New SqlCommand("DELETE FROM " & strTable & " " & _
                        "FROM " & strTable & " a LEFT OUTER JOIN SynchTsTemp b " & _
                        "     ON CONVERT(BIGINT, a.TsForeign) = b.TsPrimary  " & _
                        "WHERE b.TsPrimary Is NULL ", SynchConncetion2)
                    ' Errors from the DELETE are swallowed, so a failed cleanup is not reported
                    ' and the insert still runs.
                    SynchConncetion2.Open()
                    Try
                        SqlCommand2.ExecuteNonQuery()
                    Catch SqlEx4 As SqlException
                    End Try

                    SynchConncetion2.Close()

                    strSQL4 = "SELECT a.TsPrimary FROM " & _
                        "SynchTsTemp a LEFT OUTER JOIN " & strTable & " b " & _
                        "     ON a.TsPrimary = CONVERT(BIGINT, b.TsForeign) " & _
                        "WHERE b.TsForeign Is NULL ORDER BY a.TsPrimary; "

                    command4 = New SqlDataAdapter(strSQL4, SynchConncetion1)
                    Try
                        command4.Fill(table4)
                    Catch SqlEx4 As SqlException
                    End Try

                    SqlCommand1 = New SqlCommand
                    With SqlCommand1
                        .Connection = SynchConncetion1
                        ' Runs on the source connection with four-part names, so the source server
                        ' must be able to resolve both ServerName values. The left join skips
                        ' source rows already copied. TOP 300 caps the rows copied per table per
                        ' run, so 1000 new rows arrive as 300, 300, 300 and 100 over four runs.
                        ' Each copied row gets its source TsPrimary as TsForeign.
                        .CommandText = "INSERT INTO [" & cboToServer.SelectedItem.item("ServerName") & "]." & cboToDatabase.SelectedValue & ".dbo." & strTable & "(" & strColumns & ", TsForeign)" & " " & _
                            "SELECT TOP 300 " & strColumns3 & ", a.TsPrimary " & _
                            "FROM [" & cboFromServer.SelectedItem.item("ServerName") & "]." & cboFromDatabase.SelectedValue & ".dbo." & strTable & " a " & _
                            "     LEFT OUTER JOIN [" & cboToServer.SelectedItem.item("ServerName") & "]." & cboToDatabase.SelectedValue & ".dbo." & strTable & " b " & _
                            "ON a.TsPrimary = b.TsForeign " & _
                            "WHERE b.TsForeign IS NULL"
                        Dim strSQL5 As String = .CommandText

                        SynchConncetion1.Open()
                        Try
                            ' ExecuteNonQuery returns the number of inserted rows, which is added
                            ' to i.
                            i = i + .ExecuteNonQuery
                            System.Windows.Forms.Application.DoEvents()
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try
                        SynchConncetion1.Close()

                    End With


                    System.Windows.Forms.Application.DoEvents()
                End If
                ' DoEvents keeps the form responsive during the long loop. Because it can also
                ' process clicks, btnSynch_Click disables its button while the run lasts.
                System.Windows.Forms.Application.DoEvents()
            Next
        End With

    End Sub

    Private Sub btnShowFromServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFromServer.Click
        FillCboServers()
        ' After loading the servers, fills the login boxes with fixed defaults that every
        ' connection string in this form uses.
        txtUserName.Text = "sync_user"
        txtPassword.Text = "YOUR_PASSWORD"
    End Sub

    Private Sub btnShowFromDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFromDatabase.Click
        FillCboDatabases1()
    End Sub

    Private Sub btnShowTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTables.Click
        FillGrdTables2()
    End Sub

    Private Sub btnShowToDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowToDatabase.Click
        FillCboDatabases2()
    End Sub

    Private Sub btnConnect1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect1.Click
        ' Tests the login to the From server against master with the entered credentials. The
        ' Close below also runs after a failed Open, where it has no effect.
        SynchConncetion1.ConnectionString = "Data Source=" & cboFromServer.SelectedValue & _
            ";Initial Catalog=Master; User ID=" & txtUserName.Text & _
            "; Password=" & txtPassword.Text & ";"
        Try
            SynchConncetion1.Open()
            MsgBox("Connected")
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        SynchConncetion1.Close()
    End Sub

    Private Sub btnConnect2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect2.Click
        ' Same connection test for the To server on SynchConncetion2.
        SynchConncetion2.ConnectionString = "Data Source=" & cboToServer.SelectedValue & _
            ";Initial Catalog=Master; User ID=" & txtUserName.Text & _
            "; Password=" & txtPassword.Text & ";"
        Try
            SynchConncetion2.Open()
            MsgBox("Connected")
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        SynchConncetion2.Close()
    End Sub

    Private Sub btnSynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynch.Click
        ' Disabling the button stops a click handled during one of SynchDataOld's DoEvents calls
        ' from starting a second, overlapping run. Finally re-enables it even if the sync throws.
        btnSynch.Enabled = False
        Try
            SynchDataOld()
        Finally
            btnSynch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Bulk-inserts every row of dt into strTableName, matching columns by position because no
    ''' mappings are set. Errors come back through strError instead of being thrown, and strError is
    ''' left unchanged on success. The connection must be closed on entry because this method opens
    ''' it. dt is disposed in every case, so callers must not use it afterwards.
    ''' </summary>
    Private Sub CopyDataToSQLTable(ByVal dt As DataTable, _
                                        ByVal strTableName As String, _
                                        ByVal TempSqlConnection As SqlConnection, _
                                        Optional ByRef strError As String = "")
        Dim ss As System.Data.SqlClient.SqlBulkCopy
        ss = New System.Data.SqlClient.SqlBulkCopy(TempSqlConnection)
        ss.DestinationTableName = strTableName
        ' Timeout in seconds for the whole WriteToServer call.
        ss.BulkCopyTimeout = 300
        AddHandler ss.SqlRowsCopied, _
                        New SqlRowsCopiedEventHandler(AddressOf OnSQLRowCopied)
        ' A value of 1 raises SqlRowsCopied after every row, so OnSQLRowCopied runs once per
        ' copied row.
        ss.NotifyAfter = 1
        Try
            TempSqlConnection.Open()
            ss.WriteToServer(dt)
        Catch ex As Exception
            strError = ex.Message
        Finally
            TempSqlConnection.Close()
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of the named table. Open sits outside the Try, so a connection failure
    ''' throws to the caller, and only SQL errors from the DELETE go to strError. The calls in
    ''' SynchDataOld pass no variable for strError, so those errors are not shown.
    ''' </summary>
    Private Sub EmptyTable(ByVal strTableName As String, _
                                        ByVal TempSqlConnection As SqlConnection, _
                                        Optional ByRef strError As String = "")
        Dim commandDB As SqlCommand
        commandDB = New SqlCommand("DELETE FROM " & strTableName & "", TempSqlConnection)
        TempSqlConnection.Open()
        Try
            commandDB.ExecuteNonQuery()
        Catch ex As SqlException
            strError = ex.Message
        End Try
        TempSqlConnection.Close()
    End Sub

    ''' <summary>
    ''' Attaches nothing itself. It appends an sp_attach_db statement for the chosen .mdf to txtSQL
    ''' for the user to run. It assumes the log file sits beside the data file and is named after it
    ''' plus "_log.ldf". Example: Sales.mdf in folder F yields sp_attach_db
    ''' 'Sales','F\Sales.mdf','F\Sales_log.ldf'.
    ''' </summary>
    Private Sub btnAttachDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachDatabase.Click
        Dim myopenfiledialog As OpenFileDialog
        myopenfiledialog = New OpenFileDialog

        myopenfiledialog.Filter = "SQL Database File|*.mdf"
        myopenfiledialog.Title = "Attach Database..."

        If myopenfiledialog.ShowDialog() = DialogResult.OK Then
            Dim strFileName As String
            Dim StrFolder As String
            Dim StrFolder1 As String
            strFileName = Path.GetFileNameWithoutExtension(myopenfiledialog.FileName)
            StrFolder1 = Path.GetDirectoryName(myopenfiledialog.FileName)
            StrFolder = StrFolder1

            Dim TempTextBox As TextBox
            TempTextBox = txtSQL
            With TempTextBox
                TempTextBox.Text = TempTextBox.Text & _
                        "sp_attach_db '" & strFileName & _
                        "','" & StrFolder & "\" & Path.GetFileName(myopenfiledialog.FileName) & _
                        "','" & StrFolder & "\" & strFileName & "_log.ldf" & "'" & vbCrLf & vbCrLf

                TempTextBox.Text = TempTextBox.Text & "-- in case of Access is denied error try to log on as windows authentication instead SQL "
            End With
        End If
    End Sub

    ''' <summary>
    ''' Parses a chat export into a Date/Name/Message table shown in grdResult. Each line is split
    ''' at the first "PM:", or at "AM:" if there is none. Example: in "1/2/15, 9:05 PM: Host: hi",
    ''' "PM:" is at 13, so the date is the first 15 characters, "1/2/15, 9:05 PM". The name starts
    ''' at 17 and ends at the colon 4 characters later, giving "Host". The message starts at 17+6 =
    ''' 23, giving "hi".
    ''' </summary>
    Private Sub ReadWhatsAppTextFile()
        Dim myrow As DataRow
        Dim mytable As DataTable

        Dim text As String = My.Computer.FileSystem.ReadAllText(txtTextFilePath.Text)

        mytable = New DataTable
        Dim MyStreamReader As StreamReader = Nothing
        Try

            Dim MyTimeString As String
            MyStreamReader = New StreamReader(txtTextFilePath.Text)

            With mytable
                If .Columns.Count = 0 Then
                    .Columns.Add("Date", System.Type.GetType("System.DateTime"))
                    .Columns.Add("Name", System.Type.GetType("System.String"))
                    .Columns.Add("Message", System.Type.GetType("System.String"))

                    MyTimeString = ""

                    Dim line As String
                    Do
                        line = MyStreamReader.ReadLine()
                        ' At end of file ReadLine returns Nothing, which VB compares equal to "".
                        ' It therefore falls into the empty case and adds no row, just as blank
                        ' lines do.
                        Select Case line
                            Case ""
                            Case Else

                                Dim DateTimeIndex As Integer
                                Dim NameIndex As Integer

                                Dim DateTimePart As String
                                Dim NamePart As String
                                Dim MessagePart As String
                                DateTimeIndex = 0
                                NameIndex = 0
                                DateTimeIndex = line.IndexOf("PM:")
                                If DateTimeIndex < 0 Then
                                    DateTimeIndex = line.IndexOf("AM:")
                                    If DateTimeIndex < 0 Then
                                        DateTimeIndex = 0
                                    Else
                                        DateTimeIndex += 2
                                    End If
                                Else
                                    DateTimeIndex += 2
                                End If
                                ' A line with neither marker keeps DateTimeIndex 0, so its date
                                ' and name stay empty. Such a line is stored as a continuation: it
                                ' takes the previous date and the whole line as its message.
                                DateTimePart = line.Substring(0, DateTimeIndex)
                                NamePart = ""
                                DateTimeIndex += 2
                                If DateTimeIndex > 2 Then
                                    ' If no colon follows the name, IndexOf returns -1 and
                                    ' Substring throws. The Catch then shows the error, and the
                                    ' grid shows the rows read so far.
                                    NameIndex = line.Substring(DateTimeIndex, line.Length - DateTimeIndex).IndexOf(":")
                                    NamePart = line.Substring(DateTimeIndex, NameIndex)
                                End If

                                MessagePart = ""
                                NameIndex += 2
                                If NameIndex > 2 Then
                                    Dim MessageStartIndex As Integer
                                    MessageStartIndex = DateTimeIndex + NameIndex
                                    MessagePart = line.Substring(MessageStartIndex, line.Length - MessageStartIndex)
                                End If

                                myrow = .NewRow
                                ' The Date column is DateTime, so the stored string must convert
                                ' to a date. MyTimeString carries the last parsed date forward for
                                ' continuation lines.
                                myrow(0) = IIf(DateTimePart = "", MyTimeString, DateTimePart)
                                myrow(1) = NamePart
                                myrow(2) = IIf(DateTimePart = "", line, MessagePart)
                                .Rows.Add(myrow)
                                MyTimeString = IIf(DateTimePart = "", MyTimeString, DateTimePart)
                        End Select
                    Loop Until line Is Nothing
                    MyStreamReader.Close()
                End If
            End With
            Me.TabControl1.SelectTab("TabResult")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If MyStreamReader IsNot Nothing Then MyStreamReader.Close()
        End Try

        ' Binding happens after the Try, so even after an error the grid shows the rows parsed up
        ' to that point.
        grdResult.DataSource = Nothing
        grdResult.DataSource = mytable
    End Sub

    ''' <summary>
    ''' Parses a second chat layout into the same three columns. A line starting with "IM" sets the
    ''' current date string from the 13 characters after index 3. Other lines over 11 characters
    ''' take their time from characters 1 to 11 and join it to that date with CDate. The text from
    ''' index 11 is split at its first colon into name and message. Lines of 11 characters or fewer
    ''' that do not start with "IM" are ignored.
    ''' </summary>
    Private Sub ReadYahooTextFile()
        Dim myrow As DataRow
        Dim mytable As New DataTable
        Dim MyStreamReader As StreamReader = Nothing

        Try

            Dim MyTimeString As String
            Dim MyPerson As String
            Dim MyMessage As String
            Dim MyDateString As String
            Dim MyTimeOnly As String
            MyStreamReader = New StreamReader(txtTextFilePath.Text)

            With mytable
                If .Columns.Count = 0 Then
                    .Columns.Add("Date", System.Type.GetType("System.DateTime"))
                    .Columns.Add("Name", System.Type.GetType("System.String"))
                    .Columns.Add("Message", System.Type.GetType("System.String"))

                    Dim line As String
                    Dim newline As String
                    Dim SeperatorIndex1 As Integer
                    Dim LastDate As DateTime
                    Dim MyDateTime As DateTime

                    MyDateString = ""
                    MyPerson = ""
                    MyMessage = ""
                    MyTimeString = ""
                    Dim BackL As Integer = 0
                    Dim Line2 As String
                    Do
                        line = MyStreamReader.ReadLine()
                        newline = line
                        Select Case newline
                            Case ""
                                BackL += 1
                            Case Else
                                SeperatorIndex1 = 0
                                BackL = 0
                                MyTimeOnly = ""
                                If newline.StartsWith("IM") Then
                                    MyDateString = newline.Substring(3, 13)
                                Else
                                    If newline.Length > 11 Then
                                        MyTimeOnly = newline.Substring(1, 11)
                                        MyDateTime = CDate(MyDateString & " " & MyTimeOnly)
                                        ' LastDate starts as the DateTime default, so the first
                                        ' message is always preceded by a blank separator row with
                                        ' a DBNull date and empty texts. Each later change of
                                        ' calendar day adds another separator.
                                        If LastDate <> MyDateTime.Date Then
                                            myrow = .NewRow
                                            myrow(0) = DBNull.Value
                                            myrow(1) = ""
                                            myrow(2) = ""

                                            .Rows.Add(myrow)
                                        End If

                                        MyPerson = ""
                                        MyMessage = ""
                                        Line2 = newline.Substring(11, newline.Length - 11)
                                        SeperatorIndex1 = 0
                                        ' If the text has no colon, IndexOf returns -1 and
                                        ' Substring throws, and the Catch ends parsing with the
                                        ' rows read so far.
                                        SeperatorIndex1 = Line2.IndexOf(":")
                                        MyPerson = Line2.Substring(0, SeperatorIndex1)
                                        SeperatorIndex1 += 1
                                        MyMessage = Line2.Substring(SeperatorIndex1, Line2.Length - SeperatorIndex1)

                                        myrow = .NewRow
                                        myrow(0) = MyDateTime
                                        myrow(1) = MyPerson
                                        myrow(2) = MyMessage

                                        .Rows.Add(myrow)

                                        LastDate = MyDateTime.Date
                                    End If
                                End If
                                BackL = 0
                        End Select

                    Loop While BackL <= 10
                    MyStreamReader.Close()
                End If

            End With
            Me.TabControl1.SelectTab("TabResult")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If MyStreamReader IsNot Nothing Then MyStreamReader.Close()
        End Try

        grdResult.DataSource = Nothing
        grdResult.DataSource = mytable
    End Sub

    Private Sub btnReadTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTextFile.Click
        ReadWhatsAppTextFile()
    End Sub


    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        ' Passes grdResult, filled by either chat reader, to the export helper.
        AlvetraClass.ExportDatagridToExcel(Me.grdResult)
    End Sub


    ''' <summary>
    ''' Maps each byte to one character with Chr, which uses the current ANSI code page for values
    ''' above 127. An empty array gives "".
    ''' </summary>
    Private Function ByteToString(ByVal Value As Byte()) As String
        Dim S As String
        S = ""
        For I As Integer = 0 To Value.Length - 1
            S &= Chr(Value(I))
        Next
        Return S
    End Function

    ''' <summary>
    ''' Reverses ByteToString, one byte per character via Asc, which returns the code in the current
    ''' ANSI code page. A code outside 0 to 255 makes the Byte assignment throw OverflowException.
    ''' An empty string gives an empty array, because b(-1) declares no elements.
    ''' </summary>
    Private Function StringToByte(ByVal Value As String) As Byte()
        Dim b(Value.Length - 1) As Byte
        For I As Integer = 0 To Value.Length - 1
            b(I) = Asc(Value.Substring(I, 1))
        Next
        Return b
    End Function


    Private Sub btnReadYahooFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadYahooFile.Click
        ' Runs the reader for the "IM" header layout; both readers replace the contents of
        ' grdResult.
        ReadYahooTextFile()
    End Sub
End Class
