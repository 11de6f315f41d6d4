' Mirrors chosen tables from several warehouse databases into the local database, one warehouse at
' a time. SynchronizeData walks the warehouses in DTWare and the tables in DtImpTables and calls
' SynchData for each pair. SynchData stages source keys in SynchTsTemp, deletes local copies that
' are gone and copies missing rows in batches of 100. When SynchAndRenumbering is on, it then
' calls RenumberingInvoices to number the new rows and move stock. All of them share the fields
' sSynchLocalConnention and sSynchInternetConnention, which are opened and closed many times, and
' treat btnClose.Tag = 0 as the stop signal between steps.
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.DirectoryServices


Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Puts the form back in its idle state after a run: it hides the progress bar, shrinks the
    ''' form when the log list is hidden, closes all three connections and re-enables the start,
    ''' settings, timer and interval controls.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ProgressBar1.Visible = False
        If ListViewDone.Visible = False Then Me.Height = 150
        SynchTestConn.Close()
        sSynchLocalConnention.Close()
        sSynchInternetConnention.Close()

        btnStartSynch.Enabled = True
        btnSettings.Enabled = True
        btnTimer.Enabled = True
        lblHMS.Enabled = True
        nupSynchRecords.Enabled = True
        NupHours.Enabled = True
        NupMinutes.Enabled = True
        NupSecounds.Enabled = True

        ' Tag 0 is the stop value that every sync loop tests, so it is reset here together with
        ' the Close caption and icon.
        btnClose.Tag = 0
        btnClose.Text = "&Close"
        btnClose.Image = My.Resources.Quit

        ' In timer mode (Tag 1) the next run is now plus the spinner interval; for example, 1 h,
        ' 30 min and 15 s give 3600 + 1800 + 15 = 5415 seconds.
        If btnTimer.Tag = 1 Then
            NextExecuteTime = Now.AddSeconds(Convert.ToDouble(NupHours.Value * 60 * 60 + NupMinutes.Value * 60 + NupSecounds.Value))
            btnTimer.Text = "Next Run at " & NextExecuteTime.ToLongTimeString
        End If

    End Sub

    ''' <summary>
    ''' Runs every table for every warehouse and shows the total elapsed time.
    ''' FillWarehousesAndTables must come first because it fills DTWare and DtImpTables, which both
    ''' loops read.
    ''' </summary>
    Private Sub SynchronizeData()

        Dim StartSynchTime As Date = Now
        lblTableSynch.Text = ""

        FillWarehousesAndTables()

        ' The table bar counts tables, and PerformStep below advances it once per SynchData call.
        With ProgressBarSQLTables
            .Minimum = 0
            .Maximum = DtImpTables.Rows.Count
            .Value = 0
        End With

        For iWare As Integer = 0 To DTWare.Rows.Count - 1
            If btnClose.Tag = 0 Then Exit For
            ' The counters are reset per warehouse, so the log line after the table loop reports
            ' only this warehouse.
            DeletedRec = 0
            UpdateRec = 0

            ' The server comes from ServerName through pGetDataSource and the catalog from
            ' DatabaseName. pConnWithPassword chooses a SQL login over Windows integrated
            ' security.
            sSynchInternetConnention.ConnectionString = "Data Source= " & pGetDataSource(DTWare.Rows(iWare).Item("ServerName")) & ";Initial Catalog='" & DTWare.Rows(iWare).Item("DatabaseName") & "'" & IIf(pConnWithPassword, ";User ID=sync_user; Password=YOUR_PASSWORD;", ";Integrated Security=True;")

            ' A failed open is only logged, and the table loop still runs. Each table's first Fill
            ' opens a closed connection by itself, so it fails again and is logged. This
            ' connection stays open only for the first table: SynchData closes it on return, and
            ' later tables rely on Fill opening and closing it.
            Try
                sSynchInternetConnention.Open()
                _AddToLog(ListViewDone, "Connecting to: " & DTWare.Rows(iWare).Item("ServerName") & " Succeeded on " & Now.ToLongTimeString, False, True, False)
                Application.DoEvents()
            Catch ex As SqlException
                _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(iWare).Item("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                sSynchInternetConnention.Close()
            End Try

            For iTa As Integer = 0 To DtImpTables.Rows.Count - 1
                If btnClose.Tag = 0 Then Exit For

                ' The index is zero-based, so the first of 12 tables shows "0/12".
                lblCountingTables.Text = iTa & "/" & DtImpTables.Rows.Count
                lblCountingTables.Refresh()
                Application.DoEvents()
                SynchData(DTWare.Rows(iWare).Item("WareNo"), DtImpTables.Rows(iTa).Item("TableName"))
                ProgressBarSQLTables.PerformStep()
            Next

            ' With "n0", 12345 shows with group separators and no decimals. The balloon adds "s"
            ' only when UpdateRec is above 1.
            _AddToLog(ListViewDone, DTWare.Rows(iWare).Item("WareName") & ": " & New Decimal(UpdateRec).ToString("n0") & " Updated " & New Decimal(DeletedRec).ToString("n0") & " Deleted" & " " & Now.ToLongTimeString, False, True, False)
            ShowNicBalloon(New Decimal(UpdateRec).ToString("n0") & " Record" & IIf(UpdateRec > 1, "s", "") & " updated")

        Next

        ' DateDiff counts whole seconds, so a run shorter than one second reports 00:00:00.
        Dim sngTotalTimeSecounds As Double = DateDiff(DateInterval.Second, StartSynchTime, Now)
        Dim sTotalTime As String = ""

        Try
            ' A TimeSpan tick is 100 ns, so seconds are multiplied by 10,000,000. For example,
            ' 3725 s gives "01:02:05". Hours come from the floored TotalHours, so a 25-hour run
            ' shows 25 rather than wrapping to 01.
            Dim st As New TimeSpan(10000000 * sngTotalTimeSecounds)
            sTotalTime = Math.Floor(st.TotalHours).ToString("00") & ":" & st.Minutes.ToString("00") & ":" & st.Seconds.ToString("00")
        Catch ex As Exception
            sTotalTime = "00:00:00"
        End Try

        lblTableSynch.Text = "Synchronize Succeeded in: " & sTotalTime

        lblCountingTables.Text = ""
        lblCountingRows.Text = ""

    End Sub

    Private Sub AddWareParameters(ByVal Comm As SqlCommand, ByVal sOtherWareNo As String, ByVal ConfigWareNo As Object)
        Comm.Parameters.AddWithValue("@OtherWareNo", sOtherWareNo)
        If ConfigWareNo IsNot Nothing Then Comm.Parameters.AddWithValue("@ConfigWareNo", ConfigWareNo)
    End Sub

    ''' <summary>
    ''' Mirrors one source table into the local table of the same name. Local rows point to their
    ''' source row through TsForeign, which holds the source TsPrimary, and both sides are compared
    ''' as BIGINT. The steps are: load the source keys into SynchTsTemp, find the keys that have no
    ''' local row, delete local rows whose key is gone from the source (from every warehouse when no
    ''' warehouse filter applies), then copy the new rows across in batches.
    ''' </summary>
    Private Sub SynchData(ByVal sOtherWareNo As String, ByVal sOtherTable As String)

        ' SynchronizeData calls this once per warehouse and table.
        lblTableSynch.Text = sOtherTable & " is updating..."
        lblCountingRows.Text = ""

        Application.DoEvents()
        Dim sExtraWhere As String = ""
        ' ConfigWareNo stays Nothing except for the transfer tables, which take WareNo from the
        ' first row of pDTConfig.
        Dim ConfigWareNo As Object = Nothing

        ' These filters limit the key list, the delete and the fetch to this warehouse's rows.
        ' When SynchAndRenumbering is off, or for any other table, the filter is empty, so the
        ' other warehouses' keys join the key list before the delete.
        If SynchAndRenumbering Then
            ' The filter match ignores case, while the stock add-back below and
            ' RenumberingInvoices match exact names such as BillDetails.
            Select Case sOtherTable.ToLower
                Case "billtitle", "billdetails", "billsettl"
                    sExtraWhere = sExtraWhere & " AND TWareNo = @OtherWareNo "
                Case "trstitle", "trsdetails"
                    ConfigWareNo = pDTConfig.Rows(0).Item("WareNo")
                    sExtraWhere = sExtraWhere & " AND TWareNo = @OtherWareNo AND WareNo2 = @ConfigWareNo AND TrsConfirm = 1 "
                Case "orders"
                    sExtraWhere = sExtraWhere & " AND TWareNo = @OtherWareNo AND TrsConfirm = 1 "
                Case "cashmov", "cashstartend"
                    sExtraWhere = sExtraWhere & " AND WareNo = @OtherWareNo "
            End Select
        End If

        ' Each stop check closes both connections and returns; the same check repeats between the
        ' later steps.
        If btnClose.Tag = 0 Then
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End If

        Dim DtOtherTab As New DataTable
        ' The filter text starts with AND, so it extends the IS NOT NULL clause. Keys are cast to
        ' BIGINT to match the cast applied to local TsForeign.
        Dim daOtherTab As New SqlDataAdapter("SELECT CONVERT(BIGINT, TsPrimary) AS TsPrimary FROM " & sOtherTable & " WHERE TsPrimary IS NOT NULL " & sExtraWhere & " ORDER BY TsPrimary", sSynchInternetConnention)
        AddWareParameters(daOtherTab.SelectCommand, sOtherWareNo, ConfigWareNo)
        Try
            daOtherTab.Fill(DtOtherTab)
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
            sSynchInternetConnention.Close()
            Exit Sub
        End Try

        ' STotalRowCount first sizes the row bar for staging the keys; it is reused later for the
        ' insert count.
        STotalRowCount = DtOtherTab.Rows.Count

        If btnClose.Tag = 0 Then
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End If

        ' The DELETE needs an open connection, unlike Fill, which opens one by itself.
        sSynchLocalConnention.Open()
        ' SynchTsTemp is shared by every table and warehouse, so keys from the previous call are
        ' cleared first.
        Dim CommLocalDeletFromTemp = New SqlClient.SqlCommand("DELETE FROM SynchTsTemp", sSynchLocalConnention)

        Try
            CommLocalDeletFromTemp.ExecuteNonQuery()
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End Try

        With ProgressBarSQLRows
            .Minimum = 0
            .Maximum = STotalRowCount
            .Value = 0
        End With

        If btnClose.Tag = 0 Then
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End If

        ' The bulk copies open their own connections from this string, with the password added
        ' when pConnWithPassword is set; Condstr is reused by the later bulk copies.
        Dim Condstr As String = sSynchLocalConnention.ConnectionString & IIf(pConnWithPassword, "; Password=YOUR_PASSWORD;", "")
        Dim SQLbc As SqlBulkCopy = New SqlBulkCopy(Condstr)
        SQLbc.DestinationTableName = "SynchTsTemp"
        SQLbc.BulkCopyTimeout = 300

        ' NotifyAfter = 1 raises SqlRowsCopied after every row so OnSQLRowCopied can move the row
        ' bar.
        AddHandler SQLbc.SqlRowsCopied, AddressOf OnSQLRowCopied
        SQLbc.NotifyAfter = 1

        Try
            SQLbc.WriteToServer(DtOtherTab)
        Catch ex As Exception
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        Finally
            ' Runs on success and on failure, so the key table and the bulk copy are released
            ' either way.
            DtOtherTab.Dispose()
            SQLbc.Close()
        End Try

        ' Closed because the next Fill opens and closes it itself.
        sSynchLocalConnention.Close()

        If btnClose.Tag = 0 Then
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End If

        ' Finds staged keys with no local row pointing to them. For example, source keys 5, 6 and
        ' 7 with local TsForeign 5 and 7 give 6. The other warehouses' keys are not staged yet at
        ' this point, so only this warehouse's keys can come back.
        Dim DtItemsOthers1 As New DataTable
        Dim daItemOthers1 As New SqlDataAdapter("SELECT a.TsPrimary " & _
                                                "FROM SynchTsTemp a LEFT OUTER JOIN " & sOtherTable & " b " & _
                                                "     ON a.TsPrimary = CONVERT(BIGINT, b.TsForeign) " & _
                                                "WHERE b.TsForeign Is NULL " & _
                                                "ORDER BY a.TsPrimary; ", sSynchLocalConnention)
        Try
            daItemOthers1.Fill(DtItemsOthers1)
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End Try

        If btnClose.Tag = 0 Then
            sSynchLocalConnention.Close()
            sSynchInternetConnention.Close()
            Exit Sub
        End If

        ' Without a warehouse filter the local table also holds the other warehouses' copies, so
        ' their keys, read with this connection's login, join this one's in SynchTsTemp now that
        ' the rows to insert are known: the delete below then removes a copy only when no
        ' warehouse has it. If a warehouse cannot be read, no copy is deleted this time.
        Dim bAllKeysRead As Boolean = True
        If sExtraWhere = "" Then
            ' Only DataSource and InitialCatalog change per warehouse, so the login settings of
            ' the current connection carry over.
            Dim csbOther As New SqlConnectionStringBuilder(sSynchInternetConnention.ConnectionString & IIf(pConnWithPassword, "; Password=YOUR_PASSWORD;", ""))
            ' A single bulk copy appends every other warehouse's keys. A key repeated across
            ' warehouses does not matter, because the delete only tests whether a match exists.
            Dim SQLbcOther As SqlBulkCopy = New SqlBulkCopy(Condstr)
            SQLbcOther.DestinationTableName = "SynchTsTemp"
            SQLbcOther.BulkCopyTimeout = 300
            For iWare As Integer = 0 To DTWare.Rows.Count - 1
                ' The warehouse being synced is skipped because its keys are already staged;
                ' WareNo is compared as text.
                If DTWare.Rows(iWare).Item("WareNo").ToString <> sOtherWareNo Then
                    Dim DtOtherKeys As New DataTable
                    Try
                        csbOther.DataSource = pGetDataSource(DTWare.Rows(iWare).Item("ServerName"))
                        csbOther.InitialCatalog = DTWare.Rows(iWare).Item("DatabaseName")
                        ' No warehouse filter is added because this branch runs only when
                        ' sExtraWhere is empty. The adapter opens its own connection from the
                        ' string.
                        Dim daOtherKeys As New SqlDataAdapter("SELECT CONVERT(BIGINT, TsPrimary) AS TsPrimary FROM " & sOtherTable & " WHERE TsPrimary IS NOT NULL", csbOther.ConnectionString)
                        daOtherKeys.Fill(DtOtherKeys)
                        SQLbcOther.WriteToServer(DtOtherKeys)
                    Catch ex As Exception
                        _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
                        bAllKeysRead = False
                    End Try
                End If
            Next
            SQLbcOther.Close()
        End If

        ' Reopened for the stock update and the delete, which both need an open connection.
        sSynchLocalConnention.Open()

        ' FilterdQty receives the rows-affected count of the Items update, not a quantity.
        Dim FilterdQty As Double = 0
        Dim DeletedQty As Double = 0
        If SynchAndRenumbering Then
            If sOtherTable = "BillDetails" Then
                ' Detail lines that were removed at the source were subtracted from stock when
                ' RenumberingInvoices gave them their number, so their quantities are added back
                ' here; lines still at BillNo 0 were not subtracted yet. This must run before the
                ' DELETE below, which removes these rows with the same join and filter. COALESCE
                ' makes NULL expiry dates match each other.
                Dim CommItemUpdate = New SqlClient.SqlCommand("WITH VSumQty1 AS ( " & _
                                     "     SELECT a.* " & _
                                     "     FROM BillDetails a LEFT OUTER JOIN SynchTsTemp b ON CONVERT(BIGINT, a.TsForeign) = b.TsPrimary " & _
                                     "     WHERE b.TsPrimary Is NULL AND a.TsForeign IS NOT NULL AND a.BillNo <> 0 " & sExtraWhere & "), " & _
                                     "      VSumQty2 AS ( " & _
                                     "     SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                     "     FROM VSumQty1 " & _
                                     "     GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                     " UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                     "FROM Items a INNER JOIN VSumQty2 b " & _
                                     "     ON    b.ProdNumber = a.IteNo " & _
                                     "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                     "     AND   b.WareNo = a.IteWare " & _
                                     "     AND   b.Siz = a.IteSiz " & _
                                     "     AND   b.Col = a.IteCol " & _
                                     "     AND   b.PriceId = a.PriceId; ", sSynchLocalConnention)
                AddWareParameters(CommItemUpdate, sOtherWareNo, ConfigWareNo)
                Try
                    FilterdQty = CommItemUpdate.ExecuteNonQuery()
                    _AddToLog(ListViewDone, "Items " & FilterdQty & " Rows Updated " & Now.ToLongTimeString, False, True, False)
                Catch ex As SqlException
                    _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " Items " & ex.Message, False, True, True)
                    sSynchLocalConnention.Close()
                    sSynchInternetConnention.Close()
                    Exit Sub
                End Try
            End If
        End If

        ' Local rows with a NULL TsForeign were made here, not copied, and are kept.
        Dim CommLocalDeletAllMissingRows = New SqlClient.SqlCommand("DELETE FROM " & sOtherTable & " " & _
                                                                        "FROM " & sOtherTable & " a LEFT OUTER JOIN SynchTsTemp b " & _
                                                                        "     ON CONVERT(BIGINT, a.TsForeign) = b.TsPrimary " & _
                                                                        " WHERE b.TsPrimary Is NULL AND a.TsForeign IS NOT NULL " & sExtraWhere & " ", sSynchLocalConnention)
        ' The same parameters as the key query keep the delete limited to this warehouse's rows
        ' when a filter applies.
        AddWareParameters(CommLocalDeletAllMissingRows, sOtherWareNo, ConfigWareNo)

        ' When a warehouse's keys could not be read, the delete is skipped and DeletedQty stays 0
        ' for this call.
        If bAllKeysRead Then
            Try
                DeletedQty = CommLocalDeletAllMissingRows.ExecuteNonQuery()
                _AddToLog(ListViewDone, sOtherTable & " " & DeletedQty & " Rows Deleted " & Now.ToLongTimeString, False, True, False)
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
                sSynchLocalConnention.Close()
                sSynchInternetConnention.Close()
                Exit Sub
            End Try
        End If

        ' DeletedRec adds up over all tables of the current warehouse and feeds the per-warehouse
        ' log line.
        DeletedRec += DeletedQty

        ' From here, STotalRowCount is the number of missing keys, which sizes the insert progress
        ' bar.
        STotalRowCount = DtItemsOthers1.Rows.Count

        Dim CurRowTot As Integer = STotalRowCount
        Dim CurStRow As Integer = 0

        With ProgressBarSQLRows
            .Minimum = 0
            .Maximum = STotalRowCount
            .Value = 0
        End With

        sRowInserted = 0

        ' Each pass takes up to 100 keys. For example, 250 missing keys run as 100, 100 and 50,
        ' and CurRowTot goes 250 → 150 → 50 → 0.
        Do While CurRowTot > 0

            If btnClose.Tag = 0 Then
                Exit Do
            End If

            Dim sBilDet As String = ""
            Dim stp As Integer = 0

            For ir As Integer = CurStRow To DtItemsOthers1.Rows.Count - 1
                ' Each key becomes a literal INSERT into the table variable. The values come from
                ' a BIGINT column, so they are plain numbers.
                sBilDet = sBilDet & "INSERT INTO @TsTempTable (TempTsPrimary" & ") VALUES(" & DtItemsOthers1.Rows(ir).Item("TsPrimary") & "); "
                stp += 1
                If stp = 100 Then
                    Exit For
                End If
            Next

            CurRowTot -= stp
            CurStRow += stp

            If btnClose.Tag = 0 Then
                Exit Do
            End If

            Dim DtOtherTab2 As New DataTable
            ' The column list comes from GetColumnsTable(sOtherTable). SqlBulkCopy without column
            ' mappings maps by position, so this list must line up with the local table's columns.
            ' sExtraWhere is applied again on the source side.
            Dim daOtherTab2 As New SqlDataAdapter("DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " & _
                                                 sBilDet & _
                                                 "  SELECT " & GetColumnsTable(sOtherTable) & _
                                                 " FROM " & sOtherTable & " INNER JOIN @TsTempTable ON CONVERT(BIGINT, TsPrimary) = TempTsPrimary " & _
                                                 "WHERE TsPrimary IS NOT NULL " & sExtraWhere & " ", sSynchInternetConnention)
            AddWareParameters(daOtherTab2.SelectCommand, sOtherWareNo, ConfigWareNo)
            Try
                daOtherTab2.Fill(DtOtherTab2)
            Catch ex As SqlException
                ' A failed fetch ends the loop, and the remaining keys are picked up again on a
                ' later run. Renumbering below still runs.
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
                sSynchInternetConnention.Close()
                Exit Do
            End Try

            Dim SQLbc2 As SqlBulkCopy = New SqlBulkCopy(Condstr)
            SQLbc2.DestinationTableName = sOtherTable
            SQLbc2.BulkCopyTimeout = 300

            ' OnSQLRowInserted is raised after every inserted row because NotifyAfter is 1.
            AddHandler SQLbc2.SqlRowsCopied, AddressOf OnSQLRowInserted
            SQLbc2.NotifyAfter = 1

            If btnClose.Tag = 0 Then
                Exit Do
            End If

            Try
                SQLbc2.WriteToServer(DtOtherTab2)
                ' sRowInserted was reset before the loop, so it counts this table's inserts only.
                sRowInserted += DtOtherTab2.Rows.Count
                _AddToLog(ListViewDone, sOtherTable & " " & DtOtherTab2.Rows.Count & " Rows Inserted " & Now.ToLongTimeString, False, True, False)
            Catch ex As Exception
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
                Exit Do
            Finally
                DtOtherTab2.Dispose()
                SQLbc2.Close()
            End Try

        Loop

        ' Runs after the loop even when the loop ended early by stop or error, so whatever rows
        ' did arrive get numbered.
        If SynchAndRenumbering Then
            RenumberingInvoices(sOtherTable)
        End If

        sSynchLocalConnention.Close()
        sSynchInternetConnention.Close()

    End Sub

    ''' <summary>
    ''' Gives locally copied rows that still have number 0 their local numbers, with one command per
    ''' table and nothing for other tables. It uses the local connection and opens it if needed.
    ''' Errors are only logged, so rows left at 0 are retried on the next call for that table.
    ''' </summary>
    Private Sub RenumberingInvoices(ByVal sOtherTable As String)

        Dim Commx As New SqlClient.SqlCommand
        Dim RunComm As Boolean = True
        With Commx
            .Connection = sSynchLocalConnention
            Select Case sOtherTable
                Case "BillTitle"
                    ' Numbering continues from the highest BillNo of the current year in BillDate
                    ' order. For example, with a maximum of 57 and three unnumbered titles, they
                    ' get 58, 59 and 60. COALESCE starts the year at 1 when no bill exists.
                    .CommandText = "DECLARE @BillNo int " & _
                                    "SELECT @BillNo = COALESCE(MAX(BillNo),0) FROM BillTitle WHERE BillYear = YEAR(GETDATE()); " & _
                                    "WITH VNewNo AS (SELECT @BillNo + ROW_NUMBER() OVER(ORDER BY BillDate) AS TBillNo, TInvNo, TInvYear " & _
                                    "			     FROM BillTitle WHERE BillNo = 0) " & _
                                    "UPDATE BillTitle SET BillNo = b.TBillNo FROM BillTitle a INNER JOIN VNewNo b " & _
                                    "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear WHERE a.BillNo = 0 "
                    RunComm = True
                Case "BillDetails"
                    ' The BillDetails rows at BillNo = 0 whose title is already numbered have their
                    ' quantity subtracted from stock, once: the BillNo update below moves them off
                    ' 0, so it must come after. A row whose title is missing or still at 0 keeps 0
                    ' and is subtracted on the pass that numbers it.
                    .CommandText = "WITH VSumQty1 AS ( " & _
                                 "     SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                 "     FROM BillDetails a " & _
                                 "     WHERE BillNo = 0 AND EXISTS (SELECT * FROM BillTitle b WHERE a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo AND b.BillNo <> 0) " & _
                                 "     GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                 " UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                                 "FROM Items a INNER JOIN VSumQty1 b " & _
                                 "     ON    b.ProdNumber = a.IteNo " & _
                                 "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                 "     AND   b.WareNo = a.IteWare " & _
                                 "     AND   b.Siz = a.IteSiz " & _
                                 "     AND   b.Col = a.IteCol " & _
                                 "     AND   b.PriceId = a.PriceId; " & _
                                 " UPDATE BillDetails SET BillNo = b.BillNo FROM BillDetails a INNER JOIN BillTitle b " & _
                                 "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                    RunComm = True
                Case "BillSettl"
                    ' Copies BillNo from the matching title. A title that is still at 0 leaves the
                    ' settlement at 0 until a later call.
                    .CommandText = "UPDATE BillSettl SET BillNo = b.BillNo FROM BillSettl a INNER JOIN BillTitle b " & _
                            "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                    RunComm = True
                Case "TrsTitle"
                    ' Same scheme as BillTitle, using TrsNo within the current year and TrsDate
                    ' for the order.
                    .CommandText = "DECLARE @TrsNo int " & _
                                    "SELECT @TrsNo = COALESCE(MAX(TrsNo),0) FROM TrsTitle WHERE TrsYear = YEAR(GETDATE()); " & _
                                    "WITH VNewNo AS (SELECT @TrsNo + ROW_NUMBER() OVER(ORDER BY TrsDate) AS TTrsNo, TInvNo, TInvYear " & _
                                    "			     FROM TrsTitle WHERE TrsNo = 0) " & _
                                    "UPDATE TrsTitle SET TrsNo = b.TTrsNo FROM TrsTitle a INNER JOIN VNewNo b " & _
                                    "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear WHERE a.TrsNo = 0 "
                    RunComm = True
                Case "TrsDetails"
                    ' Details are matched to their title on WareNo2 as well as the invoice keys.
                    .CommandText = "UPDATE TrsDetails SET TrsNo = b.TrsNo FROM TrsDetails a INNER JOIN TrsTitle b " & _
                                "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo " & _
                                "AND a.WareNo2 = b.WareNo2 WHERE a.TrsNo = 0 "
                    RunComm = True
                Case Else
                    ' Tables without a rule skip the open and the execute altogether.
                    RunComm = False
            End Select
            If RunComm Then
                ' The local connection is opened only when it is not already open. A failed open
                ' is logged and nothing is run.
                If sSynchLocalConnention.State <> ConnectionState.Open Then
                    Try
                        sSynchLocalConnention.Open()
                    Catch ex As SqlException
                        _AddToLog(ListViewDone, "No Connection With Server " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                        Exit Sub
                    End Try
                End If
                Try
                    ' A failing command is logged and skipped, leaving the rows at 0 for a later
                    ' pass.
                    .ExecuteNonQuery()
                    Application.DoEvents()
                Catch ex As SqlException
                    _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & sOtherTable & " " & ex.Message, False, True, True)
                End Try
            End If
        End With

    End Sub


End Class
