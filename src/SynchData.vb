' Copies the rows of each table in the local SQL Server database, except four excluded by name, to
' or from an online database. The direction comes from a licence row: export pushes local rows up
' and import pulls online rows down. A run starts from the Start button or the timer and runs
' StartSynch on a BackgroundWorker. SynchTable then handles one table at a time: compare counts
' and key maxima, stage the far side's keys in SynchTsTemp, delete rows whose partner is gone,
' then bulk copy the missing rows. Rows are paired because each copy's TsForeign holds the
' source's TsPrimary. The two shared connections are opened and closed around each step, and
' worker-thread UI updates go through the Invoke wrappers.
Imports System.Data.SqlClient
Imports MultiLibrary

Public Class SynchData

    ''' <summary>
    ''' Connection to the online database. Its connection string is set by GetServerConnectionInfo
    ''' on every run. It stays closed between steps because each helper opens and closes it itself.
    ''' </summary>
    Friend objConnOnline As New SqlConnection
    Private objConnOnlineConnectionString As String
    ''' <summary>
    ''' Connection to the local database, given the application's own connection string in
    ''' GetServerConnectionInfo. The same rule applies: it must be closed on entry to every helper,
    ''' since Open on an already open SqlConnection throws.
    ''' </summary>
    Friend objConnLocal As New SqlConnection
    Private objConnLocalConnectionString As String
    Private strLocalServerName As String = "(local)\SQLEXPRESS"
    Private strLocalDbName As String = "SampleDb"
    Private strLocalDbLogin As String = "sync_user"
    Private strLocalDbPassword As String = "<password>"
    ''' <summary>
    ''' Online server values. StartSynch passes these four ByRef to GetServerConnectionInfo, which
    ''' overwrites them from the licence row or blanks them. The server name is then quoted in log
    ''' lines.
    ''' </summary>
    Private strOnlineServerName As String = "(local)\SQLEXPRESS"
    Private strOnlineDbName As String = "SampleDb2"
    Private strOnlineDbLogin As String = "sync_user"
    Private strOnlineDbPassword As String = "<password>"
    ''' <summary>
    ''' Reference time for the schedule. It is set on Load and at the end of every run, so the
    ''' interval is counted from when the previous run finished.
    ''' </summary>
    Private DateTimeExec As DateTime

    ''' <summary>
    ''' Names of the tables to synchronize in a single column called name, refilled by FillDtTables
    ''' at the start of each run.
    ''' </summary>
    Private dtTables As New DataTable
    Public IsLoaded As Boolean = False
    ''' <summary>
    ''' Direction flags set by GetServerConnectionInfo, or forced to import by SynchTable. Both
    ''' assignments keep at most one of them True, and the query builders below pick their SQL by
    ''' them.
    ''' </summary>
    Private isExport As Boolean = False
    Private isImport As Boolean = False

    ''' <summary>
    ''' Progress bar on the main form's tool strip. It is driven only while it is visible and is
    ''' hidden again when a run completes.
    ''' </summary>
    Private PrgsBar As ToolStripProgressBar = MainMenu.ToolStripProgressBar2

    ''' <summary>
    ''' Next scheduled start, stored by Timer1_Tick so the countdown text can be built from it.
    ''' </summary>
    Private CountDownTransferTime As DateTime

#Region " SUBS & FUNCTIONS "

    ''' <summary>
    ''' Starts the schedule clock when the form loads, so the first automatic run falls one full
    ''' interval later.
    ''' </summary>
    Private Sub SynchData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimeExec = Now
        lblNextTansfer.Text = ""
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' Lists the local database's tables in name order, leaving out SynchTsTemp and three others
    ''' excluded by name. On a query error the list stays empty, so StartSynch walks no tables.
    ''' </summary>
    Private Sub FillDtTables()

        Dim FillAdapter As New SqlDataAdapter
        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConnLocal
                .CommandText = "SELECT name FROM sys.tables WHERE name NOT IN ('SynchTsTemp','ApplicationFile', 'DbUpdate', 'SynchConfig') ORDER BY 1 "
            End With

            ' Fill adds to the rows already there, so an earlier run's list is cleared first.
            dtTables.Clear()
            Try
                .Fill(dtTables)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtTables - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

        End With

    End Sub

    ''' <summary>
    ''' Disables Start and Close for the run and clears the stop flag kept in btnStopSynch.Tag;
    ''' RunWorkerCompleted restores all of them.
    ''' </summary>
    Private Sub btnStartSynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSynch.Click

        btnStartSynch.Enabled = False
        btnClose.Enabled = False
        btnStopSynch.Enabled = True
        btnStopSynch.Tag = 0

        BackgroundWorker1.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Looks up this machine's row in the Licenses table through the online connection string. The
    ''' row is matched by hardware serial, application number 1, application type, PC name and
    ''' database name, and only where import or export is enabled. Login and password are decrypted
    ''' on the server with DecryptByPassPhrase. The ByRef parameters shadow the fields of the same
    ''' names, and StartSynch passes those fields, so they get updated. Returns True only when a row
    ''' is found and one of its flags is set.
    ''' </summary>
    Private Function GetServerConnectionInfo(ByRef strOnlineServerName As String, ByRef strOnlineDbName As String, ByRef strOnlineDbLogin As String, ByRef strOnlineDbPassword As String) As Boolean

        ' Both flags are cleared first, so a lookup that finds no usable row leaves the form in
        ' neither mode.
        isExport = False
        isImport = False

        Dim objConn As New SqlConnection(AlvetraClass.MyOnlineConnString)
        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable

        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ServerName, DatabaseName, ImportData, ExportData, " & _
                "       CONVERT(varchar(max), DecryptByPassPhrase(@EncryptPassPhrase, LoginName)) AS LoginName, " & _
                "       CONVERT(varchar(max), DecryptByPassPhrase(@EncryptPassPhrase, Password)) AS Password " & _
                "FROM Licenses " & _
                "WHERE CodeNo = @CodeNo AND AppNo = @AppNo AND TypeNo = @TypeNo AND PcName = @PcName AND DBName = @DBName AND (ImportData = 1 OR ExportData = 1)"

                .Parameters.AddWithValue("@CodeNo", AlvetraClass.GetHardwareSerialNbrs())
                .Parameters.AddWithValue("@AppNo", 1)
                .Parameters.AddWithValue("@TypeNo", AlvetraClass.pAppType)
                .Parameters.AddWithValue("@PcName", AlvetraClass.PcName)
                .Parameters.AddWithValue("@DBName", AlvetraClass.pDatabaseName)
                .Parameters.AddWithValue("@EncryptPassPhrase", AlvetraClass.pEncryptPassPhrase)
            End With
            ' A query error is swallowed and leaves Dt empty, which falls into the no-row branch
            ' below and returns False.
            Try
                .Fill(Dt)
            Catch ex As SqlException
            End Try
        End With

        With Dt
            ' If several rows match, only the first one is used.
            If .Rows.Count > 0 Then
                strOnlineServerName = .Rows(0).Item("ServerName")
                strOnlineDbName = .Rows(0).Item("DatabaseName")
                strOnlineDbLogin = .Rows(0).Item("LoginName")
                strOnlineDbPassword = .Rows(0).Item("Password")
                GetServerConnectionInfo = True

                ' ImportData is tested first, so a row with both flags set runs as an import.
                If .Rows(0).Item("ImportData") = "True" Then
                    ' Builds the online connection string from the decrypted values; the local
                    ' side reuses the application's own connection string.
                    objConnOnline.ConnectionString = "Data Source=" & strOnlineServerName & ";Initial Catalog='" & strOnlineDbName & "';User ID=" & strOnlineDbLogin & "; Password=" & strOnlineDbPassword & ";"
                    objConnLocal.ConnectionString = AlvetraClass.objConnConnString
                    isImport = True
                ElseIf .Rows(0).Item("ExportData") = "True" Then
                    objConnOnline.ConnectionString = "Data Source=" & strOnlineServerName & ";Initial Catalog='" & strOnlineDbName & "';User ID=" & strOnlineDbLogin & "; Password=" & strOnlineDbPassword & ";"
                    objConnLocal.ConnectionString = AlvetraClass.objConnConnString
                    isExport = True
                Else
                    GetServerConnectionInfo = False
                End If

            Else
                strOnlineServerName = ""
                strOnlineDbName = ""
                strOnlineDbLogin = ""
                strOnlineDbPassword = ""
                GetServerConnectionInfo = False

            End If
        End With

    End Function


    ''' <summary>
    ''' Runs on the BackgroundWorker thread. It fetches connection info, proves the online server
    ''' answers, then passes each listed table through SynchTable. The stop flag is checked before
    ''' each table, and the counter and progress bars are updated after each one.
    ''' </summary>
    Private Sub StartSynch()

        If Not GetServerConnectionInfo(strOnlineServerName, strOnlineDbName, strOnlineDbLogin, strOnlineDbPassword) Then
            _AddToLog(ListViewDone, "Can not connect! Missing Connection string info: " & strOnlineServerName & " " & Now.ToLongTimeString & " ", False, True, True)

            ' With no connection info the schedule interval is zeroed, so Timer1_Tick starts no
            ' further runs until the fields are set again.
            NupSecounds.Value = 0
            NupMinutes.Value = 0
            NupHours.Value = 0
            Exit Sub
        End If

        ' Opening and closing at once is only a reachability test; the real work reopens the
        ' connection step by step.
        Try
            objConnOnline.Open()
            objConnOnline.Close()
            _AddToLog(ListViewDone, "Starting transfer data with server: " & strOnlineServerName & " on " & Now.ToLongTimeString, False)
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Connection failed with the Server: " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            Exit Sub
        End Try

        FillDtTables()

        ' The table bar runs from 0 to the number of tables and advances by one after each table.
        SetProgressBarValue(ProgressBarSQLTables, 0, dtTables.Rows.Count, 0)

        If PrgsBar.Visible = True Then
            SetProgressBarToolStripValue(PrgsBar, 0, dtTables.Rows.Count, 0)
        End If

        For i As Integer = 0 To dtTables.Rows.Count - 1

            ' Stop is honoured between tables, so the table in progress finishes first; import
            ' batches inside SynchTable check the flag as well.
            If btnStopSynch.Tag = 1 Then Exit For

            ' Shows the position as done over total, e.g. 3/12 while the third of twelve tables is
            ' processed.
            AppendTextLabel(lblCountingTables, i + 1 & "/" & dtTables.Rows.Count)
            SynchTable(dtTables.Rows(i).Item("name"))
            SetProgressBarValue(ProgressBarSQLTables, 0, dtTables.Rows.Count, i + 1)

            If PrgsBar.Visible = True Then
                SetProgressBarToolStripValue(PrgsBar, 0, dtTables.Rows.Count, i + 1)
            End If

            System.Windows.Forms.Application.DoEvents()
        Next

        _AddToLog(ListViewDone, "Ending transfer data with server: " & strOnlineServerName & " on " & Now.ToLongTimeString, False)

        ' Clears the counter and resets the table bar to zero once the loop ends, whether it ran
        ' out or was stopped.
        AppendTextLabel(lblCountingTables, "")
        SetProgressBarValue(ProgressBarSQLTables, 0, dtTables.Rows.Count, 0)

    End Sub

    ''' <summary>
    ''' Brings one table into line between the two databases in the current direction. blnImport
    ''' forces import mode and pbRows adds a second bar for import batches. Pairing rule: export
    ''' compares local TsPrimary with online TsForeign, and import compares online TsPrimary with
    ''' local TsForeign. A row whose TsPrimary value changes therefore shows up as one removal plus
    ''' one addition.
    ''' </summary>
    Friend Sub SynchTable(ByVal strTableName As String, Optional ByVal blnImport As Boolean = False, Optional ByVal pbRows As ProgressBar = Nothing)
        ' The colon puts both assignments under the If, so without blnImport the flags stay as
        ' GetServerConnectionInfo set them.
        If blnImport Then isExport = False : isImport = True

        Dim bResult As Boolean

        ' Cheap check first: a False result skips the table entirely. That result means the sides
        ' match or their counts could not be read.
        If CheckRowContDiffTs(objConnOnline, objConnLocal, strTableName) = False Then Exit Sub

        AppendTextLabel(lblTableSynch, strTableName & " is updating...")
        AppendTextLabel(lblCountingRows, "")

        Dim Dt As New DataTable
        ' The other side's keys are read first; every later step for this table joins against them
        ' once they are in the local SynchTsTemp. Without them every row would look gone or new, so
        ' a failed read leaves the table as it is.
        Dt = FillDtTsPrimary(objConnOnline, strTableName)
        If Dt Is Nothing Then Exit Sub

        ' The local SynchTsTemp is emptied every time, even when the far side has no keys. This
        ' keeps the previous table's keys out of the joins below.
        bResult = EmptyTableTsSynch(objConnLocal)

        'FILL A TABLETSSYNCH TO DELETE THE EXTRA WORDS
        If Dt.Rows.Count > 0 Then
            ' Without column mappings the bulk copy writes by position, so Dt's single TsPrimary
            ' column fills SynchTsTemp's first column.
            Dim SynchCopy As New SqlBulkCopy(objConnLocal)
            SynchCopy.DestinationTableName = "SynchTsTemp"
            Try
                ' SqlBulkCopy built on an existing connection needs it already open, so it is
                ' opened here and closed afterwards.
                objConnLocal.Open()
                SynchCopy.WriteToServer(Dt)
            Catch ex As Exception
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & strTableName & " " & ex.Message, False, True, True)
                ' SynchTsTemp was emptied and lacks the keys, so the table is left as it is.
                objConnLocal.Close()
                Exit Sub
            End Try
            objConnLocal.Close()
        End If

        Dim DtDel As New DataTable
        ' In export this returns the keys still present online whose local row is gone. In import
        ' its command is a DELETE that removes local rows whose online partner is gone, and the
        ' returned table is not used.
        DtDel = FillDtTsPrimaryToDelete(objConnLocal, strTableName)

        If isExport Then

            ' Export stages the keys of locally removed rows in the online SynchTsTemp, so the
            ' delete can run there as a join.
            bResult = EmptyTableTsSynch(objConnOnline)

            Dim SynchCopy As New SqlBulkCopy(objConnOnline)
            SynchCopy.DestinationTableName = "SynchTsTemp"
            Try
                objConnOnline.Open()
                SynchCopy.WriteToServer(DtDel)
            Catch ex As Exception
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & strTableName & " " & ex.Message, False, True, True)
            End Try

            objConnOnline.Close()

            ' Deletes online rows that were never paired and those whose local source was removed.
            ' It runs before the insert, so a row whose key changed is gone before its new version
            ' arrives.
            bResult = DeleteTableExtraRows(objConnOnline, strTableName)

            Dim Dt1 As New DataTable
            ' Every local row whose key is not yet online is read with TsPrimary renamed to
            ' TsForeign and bulk copied up in one go.
            Dt1 = FillDtDataToInsert(objConnLocal, strTableName)
            InsertDataTableToSQLTable(objConnOnline, Dt1, strTableName)

        ElseIf isImport Then

            Dim Dt1 As New DataTable
            ' Import gets the staged online keys that no local row points to, in ascending order;
            ' those rows are fetched in batches of nupSynchRecords keys.
            Dt1 = FillDtTsPrimaryLocally(objConnLocal, strTableName)

            Dim intCounter As Integer = 0
            Dim strTsPrimary As String = ""

            For i As Integer = 0 To Dt1.Rows.Count - 1

                intCounter = intCounter + 1
                strTsPrimary = strTsPrimary & Dt1.Rows(i).Item("TsPrimary") & ","

                ' A batch is sent when it reaches the batch size or at the last key. Example: 250
                ' keys with a batch size of 100 send batches after keys 100, 200 and 250, the last
                ' one holding 50.
                If CDec(intCounter) >= nupSynchRecords.Value Or i >= Dt1.Rows.Count - 1 Then
                    ' Drops the trailing comma. The keys are plain integers from CONVERT(INT), so
                    ' the list can go straight into the IN clause.
                    strTsPrimary = strTsPrimary.Substring(0, strTsPrimary.Length - 1)
                    Dim Dt2 As New DataTable
                    Dt2 = FillDtDataToImport(objConnOnline, strTableName, strTsPrimary)
                    InsertDataTableToSQLTable(objConnLocal, Dt2, strTableName)

                    SetProgressBarValue(ProgressBarSQLRows, 0, Dt1.Rows.Count, i + 1)
                    If pbRows IsNot Nothing Then SetProgressBarValue(pbRows, 0, Dt1.Rows.Count, i + 1)
                    AppendTextLabel(lblCountingRows, i + 1 & "/" & Dt1.Rows.Count)

                    intCounter = 0
                    strTsPrimary = ""
                End If

                System.Windows.Forms.Application.DoEvents()
                ' Stop is checked after each key, and keys gathered since the last batch are then
                ' not sent. They still have no local partner, so the next run picks them up again.
                If btnStopSynch.Tag = 1 Then Exit For
            Next
        End If

        AppendTextLabel(lblTableSynch, "")
        AppendTextLabel(lblCountingRows, "")

    End Sub

    ''' <summary>
    ''' Wraps a name in brackets for SQL text, doubling any closing bracket: Order]Lines becomes
    ''' [Order]]Lines]. Every table name built into a command goes through it.
    ''' </summary>
    Private Function QuoteName(ByVal strName As String) As String
        Return "[" & Replace(strName, "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Decides whether a table needs work by comparing row count and key maxima on both sides;
    ''' Conn1 is the online connection. It returns False, meaning skip, when counts match and the
    ''' source's highest TsPrimary equals the copy's highest TsForeign. Example for export: 120 rows
    ''' on each side, local max TsPrimary 5000 and online max TsForeign 5000 give False. A failed
    ''' read, or neither direction flag set, also ends in False.
    ''' </summary>
    Private Function CheckRowContDiffTs(ByVal Conn1 As SqlConnection, ByVal Conn2 As SqlConnection, ByVal strTableName As String) As Boolean

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt1 As New DataTable
        Dim Dt2 As New DataTable
        Dim bError As Boolean = False

        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn1
                ' The maxima are converted to INT, and COALESCE turns an empty table's NULL into
                ' 0, so two empty tables compare as equal.
                .CommandText = "SELECT COUNT(*) AS NbrOfRows, " & _
                "COALESCE(CONVERT(INT, MAX(TsForeign)),0) AS MaxTsForeign, " & _
                "COALESCE(CONVERT(INT, MAX(TsPrimary)),0) AS MaxTsPrimary " & _
                "FROM " & QuoteName(strTableName) & " "
            End With

            Try
                .Fill(Dt1)
            Catch ex As SqlException
                bError = True
                _AddToLog(ListViewDone, "Error: CheckRowContDiffTs - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

            If bError = False Then
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = Conn2
                    .CommandText = "SELECT COUNT(*) AS NbrOfRows, " & _
                    "COALESCE(CONVERT(INT, MAX(TsForeign)),0) AS MaxTsForeign, " & _
                    "COALESCE(CONVERT(INT, MAX(TsPrimary)),0) AS MaxTsPrimary " & _
                    "FROM " & QuoteName(strTableName) & " "
                End With
                Try
                    .Fill(Dt2)
                Catch ex As SqlException
                    _AddToLog(ListViewDone, "Error: CheckRowContDiffTs - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                End Try

                Dim intTb1CountRows As Integer = 0
                Dim intTb1MaxTsForeign As Integer = 0
                Dim intTb1MaxTsPrimary As Integer = 0
                Dim intTb2CountRows As Integer = 0
                Dim intTb2MaxTsForeign As Integer = 0
                Dim intTb2MaxTsPrimary As Integer = 0

                If Dt1.Rows.Count > 0 Then
                    intTb1CountRows = Dt1.Rows(0).Item("NbrOfRows")
                    intTb1MaxTsForeign = Dt1.Rows(0).Item("MaxTsForeign")
                    intTb1MaxTsPrimary = Dt1.Rows(0).Item("MaxTsPrimary")
                Else
                    bError = True
                End If

                If Dt2.Rows.Count > 0 Then
                    intTb2CountRows = Dt2.Rows(0).Item("NbrOfRows")
                    intTb2MaxTsForeign = Dt2.Rows(0).Item("MaxTsForeign")
                    intTb2MaxTsPrimary = Dt2.Rows(0).Item("MaxTsPrimary")
                Else
                    bError = True
                End If

                If bError = False Then
                    If isExport Then
                        If intTb1CountRows = intTb2CountRows And intTb1MaxTsForeign = intTb2MaxTsPrimary Then
                            Return False
                        Else
                            Return True
                        End If
                    ElseIf isImport Then
                        If intTb1CountRows = intTb2CountRows And intTb1MaxTsPrimary = intTb2MaxTsForeign Then
                            Return False
                        Else
                            Return True
                        End If
                    End If

                Else
                    _AddToLog(ListViewDone, "Error: CheckRowContDiffTs - " & strOnlineServerName & " " & Now.ToLongTimeString, False, True, True)
                End If

            End If

        End With

    End Function

    ''' <summary>
    ''' Reads the online side's keys, always named TsPrimary so they match SynchTsTemp. Export reads
    ''' the online TsForeign values, which are the local keys already copied up; import reads the
    ''' online TsPrimary values. NULL keys are left out. Returns Nothing on error so SynchTable
    ''' stops before touching SynchTsTemp.
    ''' </summary>
    Private Function FillDtTsPrimary(ByVal Conn As SqlConnection, ByVal strTableName As String) As DataTable

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable
        With FillAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn
                If isExport Then
                    .CommandText = "SELECT CONVERT(INT, TsForeign) AS TsPrimary FROM " & QuoteName(strTableName) & " WHERE TsForeign IS NOT NULL "
                ElseIf isImport Then
                    .CommandText = "SELECT CONVERT(INT, TsPrimary) AS TsPrimary FROM " & QuoteName(strTableName) & " WHERE TsPrimary IS NOT NULL "
                End If

            End With

            Try
                .Fill(Dt)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtTsPrimary - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                Return Nothing
            End Try

        End With

        Return Dt

    End Function

    ''' <summary>
    ''' Runs against the local database after SynchTsTemp holds the far side's keys.
    ''' </summary>
    Private Function FillDtTsPrimaryToDelete(ByVal Conn As SqlConnection, ByVal strTableName As String) As DataTable

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable
        With FillAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn

                If isExport Then
                    'EXPORT SCRIPT COMMANDS
                    .CommandText = "SELECT CONVERT(INT, a.TsPrimary) AS TsPrimary FROM SynchTsTemp a LEFT OUTER JOIN " & QuoteName(strTableName) & " b ON a.TsPrimary = CONVERT(INT, b.TsPrimary) WHERE b.TsPrimary IS NULL"
                ElseIf isImport Then
                    'IMPORT SCRIPT COMMANDS
                    .CommandText = "DELETE FROM " & QuoteName(strTableName) & " FROM " & QuoteName(strTableName) & " a LEFT OUTER JOIN SynchTsTemp b ON CONVERT(INT, a.TsForeign) = b.TsPrimary WHERE b.TsPrimary IS NULL"
                End If
            End With

            Try
                .Fill(Dt)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtTsPrimaryToDelete - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

        End With

        Return Dt

    End Function

    ''' <summary>
    ''' Import only: staged online keys that no local row points to through TsForeign, in ascending
    ''' order. These are the rows still to be fetched.
    ''' </summary>
    Private Function FillDtTsPrimaryLocally(ByVal Conn As SqlConnection, ByVal strTableName As String) As DataTable

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable
        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn
                'IMPORT SCRIPT COMMANDS
                .CommandText = "SELECT a.TsPrimary " & _
                                "FROM SynchTsTemp a LEFT OUTER JOIN " & QuoteName(strTableName) & " b ON a.TsPrimary = CONVERT(INT, b.TsForeign) " & _
                                    "WHERE b.TsForeign IS NULL " & _
                                    "ORDER BY 1 "
            End With

            Try
                .Fill(Dt)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtTsPrimaryLocally - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

        End With

        Return Dt

    End Function

    ''' <summary>
    ''' Export only: local rows whose TsPrimary is not among the staged online keys. They are
    ''' selected with FillDtColumnsData's list, so TsPrimary arrives as TsForeign and identity
    ''' columns are left for the online server to assign.
    ''' </summary>
    Private Function FillDtDataToInsert(ByVal Conn As SqlConnection, ByVal strTableName As String) As DataTable

        ' The column list is read through the same connection, which FillDtColumnsData opens and
        ' closes before the Fill below.
        Dim strColumns As String = FillDtColumnsData(Conn, strTableName)

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable
        Dim strTsPrimary As String = ""

        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn

                'EXPORT SCRIPT COMMANDS
                .CommandText = "SELECT " & strColumns & " " & _
                                "FROM " & QuoteName(strTableName) & " a LEFT OUTER JOIN SynchTsTemp b ON CONVERT(INT, a.TsPrimary)= b.TsPrimary " & _
                                    "WHERE b.TsPrimary IS NULL "

            End With

            Try
                .Fill(Dt)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtDataToInsert - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

        End With

        Return Dt

    End Function

    ''' <summary>
    ''' Import only: fetches the online rows whose TsPrimary is in the comma-separated key list
    ''' built by SynchTable. The same column list is used, so their TsPrimary lands in the local
    ''' TsForeign.
    ''' </summary>
    Private Function FillDtDataToImport(ByVal Conn As SqlConnection, ByVal strTableName As String, ByVal strTsPrimary As String) As DataTable

        Dim strColumns As String = FillDtColumnsData(Conn, strTableName)

        Dim FillAdapter As New SqlDataAdapter
        Dim Dt As New DataTable
        With FillAdapter

            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = Conn

                'IMPORT SCRIPT COMMANDS
                .CommandText = "SELECT " & strColumns & " FROM " & QuoteName(strTableName) & " a " & _
                                "WHERE CONVERT(INT, a.TsPrimary) IN (" & strTsPrimary & ") "

            End With

            Try
                .Fill(Dt)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: FillDtDataToImport - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
            End Try

        End With

        Return Dt

    End Function

    Private Function FillDtColumnsData(ByVal Conn As SqlConnection, ByVal strTableName As String) As String
        Dim strResult As String = ""

        Dim oCmd As New SqlCommand
        With oCmd
            .Connection = Conn
            .CommandText = "DECLARE @AllColNames nvarchar(max) " & _
            "DECLARE @AllColNames2 nvarchar(max) " & _
            " SELECT @AllColNames = COALESCE(@AllColNames + ', ', '')+b.Name, @AllColNames2 = COALESCE(@AllColNames2 + ', ', '')+'a.'+b.Name FROM  " & _
            " sys.tables a INNER JOIN sys.columns b ON a.object_id = b.object_id WHERE a.Name = @TableName AND is_identity <> 1 AND b.Name NOT IN ('TsPrimary', 'TsForeign') " & _
            " SET @AllColNames2 = @AllColNames2 + ', a.TsPrimary AS TsForeign' " & _
            "SELECT @AllColNames2 "
            ' The table name goes in as a parameter because here it is compared as a value, not
            ' used as an identifier.
            .Parameters.AddWithValue("@TableName", If(strTableName, ""))
        End With

        Try
            Conn.Open()
            strResult = oCmd.ExecuteScalar
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: FillDtColumnsData - " & strOnlineServerName & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
        End Try

        Conn.Close()

        Return strResult

    End Function

    ''' <summary>
    ''' Deletes all staged keys on the given side and returns True only if the DELETE ran.
    ''' </summary>
    Private Function EmptyTableTsSynch(ByVal Conn As SqlConnection) As Boolean

        EmptyTableTsSynch = False

        Dim cmdDelete As New SqlCommand("DELETE FROM SynchTsTemp", Conn)
        Try
            Conn.Open()
            cmdDelete.ExecuteNonQuery()

            EmptyTableTsSynch = True
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " Delete SynchTsTemp " & ex.Message, False, True, True)
        End Try

        Conn.Close()

    End Function

    ''' <summary>
    ''' Export only, on the online side, as one batch of two deletes. The first removes rows with no
    ''' partner (TsForeign NULL). The second removes rows whose TsForeign matches a key staged in
    ''' the online SynchTsTemp, meaning their local source was removed.
    ''' </summary>
    Private Function DeleteTableExtraRows(ByVal Conn As SqlConnection, ByVal strTableName As String) As Boolean

        DeleteTableExtraRows = False

        Dim cmdDelete As New SqlCommand("DELETE FROM " & QuoteName(strTableName) & " WHERE TsForeign IS NULL; " & _
                                        "DELETE FROM " & QuoteName(strTableName) & " FROM " & QuoteName(strTableName) & " a LEFT OUTER JOIN SynchTsTemp b ON CONVERT(INT, a.TsForeign) = b.TsPrimary WHERE b.TsPrimary IS NOT NULL", Conn)
        Try
            Conn.Open()
            cmdDelete.ExecuteNonQuery()

            DeleteTableExtraRows = True
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " Delete SynchTsTemp " & ex.Message, False, True, True)
        End Try

        Conn.Close()

    End Function

    ''' <summary>
    ''' Requests a stop by setting Tag to 1. The worker polls it between tables and between import
    ''' keys, and the button stays disabled until the run completes.
    ''' </summary>
    Private Sub btnStopSynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopSynch.Click
        btnStopSynch.Tag = 1
        btnStopSynch.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs a block of SQL text on the given connection and logs the row count it was given. Empty
    ''' text is ignored, so a final empty group costs nothing.
    ''' </summary>
    Private Sub ExecuteSQLScript(ByVal Conn As SqlConnection, ByVal strQueryText As String, ByVal strTableName As String, ByVal IntInsertRows As Integer)

        If strQueryText = "" Then Exit Sub

        Dim cmdExec As New SqlCommand(strQueryText, Conn)
        Try
            Conn.Open()
            cmdExec.ExecuteNonQuery()
            _AddToLog(ListViewDone, "Copy " & IntInsertRows & " rows to table: " & strTableName & " succeeded on " & Now.ToLongTimeString, False)
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error insert data: " & Now.ToLongTimeString & " " & strTableName & " " & ex.Message, False, True, True)
        End Try
        Conn.Close()

        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Bulk copies dtData into the table of the same name on Conn, mapping every column by name.
    ''' The TsForeign alias in the data therefore feeds the target's TsForeign column. The
    ''' connection is opened here and closed after, so it must be closed on entry.
    ''' </summary>
    Private Sub InsertDataTableToSQLTable(ByVal Conn As SqlConnection, ByVal dtData As DataTable, ByVal strTableName As String)

        If isExport Then
            ' In export the row bar counts batches. With 250 rows and a batch size of 100,
            ' CInt(2.5) rounds to even, so the maximum is 2.
            SetProgressBarValue(ProgressBarSQLRows, 0, CInt(CDec(dtData.Rows.Count) / nupSynchRecords.Value), 0)
            AppendTextLabel(lblCountingRows, 0 & "/" & dtData.Rows.Count)
        End If

        Conn.Open()

        Try
        Catch ex As Exception

        End Try

        ' actually copy the data to the remote table
        Using bc As New SqlBulkCopy(Conn)
            bc.DestinationTableName = strTableName

            ' put in the from -> to mapping
            For Each col As DataColumn In dtData.Columns
                bc.ColumnMappings.Add(col.ToString, col.ToString)
            Next

            Try
                bc.WriteToServer(dtData)
                _AddToLog(ListViewDone, "Copy " & dtData.Rows.Count & " rows to table: " & strTableName & " succeeded on " & Now.ToLongTimeString, False)
            Catch ex As Exception
                _AddToLog(ListViewDone, "Error insert data: " & Now.ToLongTimeString & " " & strTableName & " " & ex.Message, False, True, True)
            End Try

        End Using
        Conn.Close()

        ' Sets the bar and counter to full once the copy has been attempted.
        If isExport Then
            SetProgressBarValue(ProgressBarSQLRows, 0, CInt(CDec(dtData.Rows.Count) / nupSynchRecords.Value), CInt(CDec(dtData.Rows.Count) / nupSynchRecords.Value))
            AppendTextLabel(lblCountingRows, dtData.Rows.Count & "/" & dtData.Rows.Count)
        End If

    End Sub

    ''' <summary>
    ''' Builds plain INSERT statements from dtData and runs them in groups of nupSynchRecords rows,
    ''' online in export and locally in import. The column type decides the literal form. Strings,
    ''' dates, time spans and GUIDs are quoted with apostrophes doubled, so O'Brien becomes
    ''' 'O''Brien'. Booleans become 'True' or 'False', DBNull becomes NULL, and byte arrays go
    ''' through FormatBytes.
    ''' </summary>
    Private Sub GenerateInsertScript_Old(ByVal dtData As DataTable, ByVal strTableName As String)

        Dim intCounter As Integer = 0
        Dim strQueryText As String = ""

        If isExport Then
            SetProgressBarValue(ProgressBarSQLRows, 0, CInt(CDec(dtData.Rows.Count) / nupSynchRecords.Value), 0)
            AppendTextLabel(lblCountingRows, 0 & "/" & dtData.Rows.Count)
        End If

        Dim intCounter2 As Integer

        intCounter2 = 0

        For i As Integer = 0 To dtData.Rows.Count - 1

            'data row
            Dim Coltype As Type
            Dim strColumns As String = ""
            Dim strValues As String = ""
            For i1 As Integer = 0 To dtData.Columns.Count - 1
                Coltype = dtData.Columns(i1).DataType
                Dim bQuoteColumn As Boolean = False
                Dim bIsByteArray As Boolean = False

                Select Case Coltype.Name
                    'Get Databasetype from datatable
                    'Handle rules for datatype
                    Case "String"
                        bQuoteColumn = True
                    Case "Int16"
                    Case "Int64"
                    Case "Int32"
                    Case "Double"
                    Case "Decimal"
                    Case "Single"
                    Case "Byte"
                    Case "Byte[]"
                        bIsByteArray = True
                    Case "Boolean"
                    Case "DateTime"
                        bQuoteColumn = True
                    Case "DateTimeOffset"
                        bQuoteColumn = True
                    Case "SqlGeography"
                    Case "SqlGeometry"
                    Case "SqlHierarchyId"
                    Case "Object"
                    Case "TimeSpan"
                        bQuoteColumn = True
                    Case "Guid"
                        bQuoteColumn = True
                End Select
                'Handle NULLS
                Dim strColumnValue As String = ""
                If bIsByteArray Then
                    Dim bteArray As Byte()
                    Dim strHexData As String = ""
                    'Process picturefields, blobs
                    bteArray = IIf(dtData.Rows(i).Item(i1) Is DBNull.Value, Nothing, dtData.Rows(i).Item(i1))
                    If bteArray Is Nothing Then
                        strHexData = "NULL"
                    Else
                        strHexData = String.Format("0x{0:X2}", FormatBytes(bteArray), BitConverter.ToInt32(bteArray, 4))
                    End If
                    strColumnValue = strHexData
                Else
                    strColumnValue = IIf(dtData.Rows(i).Item(i1) Is DBNull.Value, "NULL", dtData.Rows(i).Item(i1))
                    If bQuoteColumn = True And strColumnValue <> "NULL" Then
                        'escape apostrophes
                        If strColumnValue.Contains("'") Then strColumnValue = strColumnValue.Replace("'", "''")
                        strColumnValue = "'" & strColumnValue & "'"
                    ElseIf strColumnValue = "True" Or strColumnValue = "False" Then
                        strColumnValue = "'" & strColumnValue & "'"
                    End If
                End If

                strValues = strValues & strColumnValue & ","
                strColumns = strColumns & dtData.Columns(i1).ColumnName & ","
                System.Windows.Forms.Application.DoEvents()
            Next
            strQueryText = strQueryText & "INSERT INTO " & strTableName & " (" & strColumns.Remove(strColumns.Length - 1) & ") VALUES (" & strValues.Remove(strValues.Length - 1) & "); "
            intCounter = intCounter + 1
            ' A full group is executed and the buffer restarted, and the call after the loop sends
            ' the remainder. For example, 230 rows in groups of 100 run as 100, 100, then 30.
            If CDec(intCounter) >= nupSynchRecords.Value Then
                If isExport Then
                    ExecuteSQLScript(objConnOnline, strQueryText, strTableName, intCounter)
                ElseIf isImport Then
                    ExecuteSQLScript(objConnLocal, strQueryText, strTableName, intCounter)
                End If
                strQueryText = ""
                intCounter = 0
                intCounter2 = intCounter2 + 1

                If isExport Then
                    SetProgressBarValue(ProgressBarSQLRows, 0, CInt(CDec(dtData.Rows.Count) / nupSynchRecords.Value), CInt(CDec(i) / nupSynchRecords.Value))
                    AppendTextLabel(lblCountingRows, i + 1 & "/" & dtData.Rows.Count)
                End If

                System.Windows.Forms.Application.DoEvents()

            End If

            System.Windows.Forms.Application.DoEvents()

            ' Stop is checked after each row; rows buffered so far are still sent by the call
            ' after the loop.
            If btnStopSynch.Tag = 1 Then Exit For

        Next
        If isExport Then
            ExecuteSQLScript(objConnOnline, strQueryText, strTableName, intCounter)
        ElseIf isImport Then
            ExecuteSQLScript(objConnLocal, strQueryText, strTableName, intCounter)
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole synchronization off the UI thread; an exception escaping StartSynch arrives
    ''' in RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        StartSynch()
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. It re-enables the buttons, clears the stop flag, logs any worker
    ''' error and restarts the schedule clock from now. Example: with 0 h 15 min 30 s set, the next
    ''' run is logged 930 seconds after this moment.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        btnStartSynch.Enabled = True
        btnClose.Enabled = True
        btnStopSynch.Enabled = False
        btnStopSynch.Tag = 0
        If e.Error IsNot Nothing Then _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & e.Error.Message, False, True, True)
        DateTimeExec = Now
        If NupSecounds.Value = 0 And NupMinutes.Value = 0 And NupHours.Value = 0 Then
        Else

            Dim NextExecuteTime As DateTime = DateTimeExec.AddSeconds(NupHours.Value * 60 * 60 + NupMinutes.Value * 60 + NupSecounds.Value)
            _AddToLog(ListViewDone, "Next Transfer on: " & NextExecuteTime.ToLongTimeString(), False)

        End If
        PrgsBar.Visible = False
    End Sub

#Region "Set Labels & Listview with multiple threading"

    ''' <summary>
    ''' Each wrapper here checks InvokeRequired and, from another thread, re-invokes itself through
    ''' its delegate on the control's UI thread, where the second call takes the direct branch.
    ''' Invoke waits for the UI thread, so the worker pauses until the update is done.
    ''' </summary>
    Private Delegate Sub AppendTextBoxDelegate(ByVal TB As TextBox, ByVal txt As String)
    Private Sub AppendTextBox(ByVal TB As TextBox, ByVal txt As String)
        If TB.InvokeRequired Then
            TB.Invoke(New AppendTextBoxDelegate(AddressOf AppendTextBox), New Object() {TB, txt})
        Else
            TB.AppendText(txt)
        End If
    End Sub

    Private Delegate Sub AppendTextLabelDelegate(ByVal LB As Label, ByVal txt As String)
    Private Sub AppendTextLabel(ByVal LB As Label, ByVal txt As String)
        If LB.InvokeRequired Then
            LB.Invoke(New AppendTextLabelDelegate(AddressOf AppendTextLabel), New Object() {LB, txt})
        Else
            LB.Text = txt
        End If
    End Sub

    Private Delegate Sub SetProgressBarDelegate(ByVal prgBar As ProgressBar, ByVal intMinValue As Integer, ByVal intMaxValue As Integer, ByVal intValue As Integer)
    ''' <summary>
    ''' intMinValue is accepted, but Minimum is always set to 0. Maximum is set before Value, so a
    ''' value above the old maximum is accepted.
    ''' </summary>
    Private Sub SetProgressBarValue(ByVal prgBar As ProgressBar, ByVal intMinValue As Integer, ByVal intMaxValue As Integer, ByVal intValue As Integer)
        If prgBar.InvokeRequired Then
            prgBar.Invoke(New SetProgressBarDelegate(AddressOf SetProgressBarValue), New Object() {prgBar, intMinValue, intMaxValue, intValue})
        Else
            prgBar.Minimum = 0
            prgBar.Maximum = intMaxValue
            prgBar.Value = intValue
        End If
    End Sub

    Private Delegate Sub SetProgressBarToolStripDelegate(ByVal prgBar As ToolStripProgressBar, ByVal intMinValue As Integer, ByVal intMaxValue As Integer, ByVal intValue As Integer)
    ''' <summary>
    ''' A ToolStripProgressBar is not a Control, so the owning ToolStrip from GetCurrentParent does
    ''' the thread check and the Invoke.
    ''' </summary>
    Private Sub SetProgressBarToolStripValue(ByVal prgBar As ToolStripProgressBar, ByVal intMinValue As Integer, ByVal intMaxValue As Integer, ByVal intValue As Integer)
        If prgBar.GetCurrentParent.InvokeRequired Then
            prgBar.GetCurrentParent.Invoke(New SetProgressBarToolStripDelegate(AddressOf SetProgressBarToolStripValue), New Object() {prgBar, intMinValue, intMaxValue, intValue})
        Else
            prgBar.Minimum = 0
            prgBar.Maximum = intMaxValue
            prgBar.Value = intValue
        End If
    End Sub

    Private Delegate Sub ProgressBarPerformStepDelegate(ByVal prgBar As ProgressBar)
    Private Sub ProgressBarPerformStep(ByVal prgBar As ProgressBar)
        If prgBar.InvokeRequired Then
            prgBar.Invoke(New ProgressBarPerformStepDelegate(AddressOf ProgressBarPerformStep), New Object() {prgBar})
        Else
            prgBar.PerformStep()
        End If
    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hiding instead of closing keeps the form and Timer1 alive, so scheduled runs carry on in the
    ''' background.
    ''' </summary>
    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Drives the schedule. It shows the clock and, while no run is active and an interval is set,
    ''' starts a run once the interval since DateTimeExec has passed; otherwise it shows a
    ''' countdown. Example: 1 h 30 min 0 s means 5400 seconds after DateTimeExec. An interval of all
    ''' zeros means manual runs only.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblTime.Text = Now
        ' Start is disabled during a run, so the timer never calls RunWorkerAsync while the worker
        ' is busy, which would throw.
        If btnStartSynch.Enabled = True Then
            If NupSecounds.Value = 0 And NupMinutes.Value = 0 And NupHours.Value = 0 Then
            Else
                Dim NextExecuteTime As DateTime = DateTimeExec.AddSeconds(NupHours.Value * 60 * 60 + NupMinutes.Value * 60 + NupSecounds.Value)
                CountDownTransferTime = NextExecuteTime
                If Now > NextExecuteTime Then
                    'Transfer Command
                    btnStartSynch.Enabled = False
                    btnClose.Enabled = False
                    btnStopSynch.Enabled = True
                    btnStopSynch.Tag = 0
                    BackgroundWorker1.RunWorkerAsync()
                    lblNextTansfer.Text = "Transfering data..."
                Else
                    lblNextTansfer.Text = "Transfer start in " & AlvetraClass.GetCountDownHourMinuteSecond(CountDownTransferTime)
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The main menu's SynchTimer is stopped while the settings dialog is open and restarted only
    ''' after the dialog is disposed.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        MainMenu.SynchTimer.Stop()
        SynchConfig.ShowDialog(Me)
        SynchConfig.Dispose()
        MainMenu.SynchTimer.Start()
    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Show()
    End Sub

    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
