' Runs a data synchronization for each warehouse and table, and shows its progress on the form.
' Button1_Click sets the renumbering flag and starts SynchronizeDataTest. That method opens a
' connection for each warehouse row and calls SynchData for each table until stopped. The row-copy
' handlers update the row label and progress bar. OnSQLRowInserted also adds new rows to
' UpdateRec, which SynchronizeDataTest resets and logs for each warehouse.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sender and running count from the previous notification, used to turn running totals into
    ''' per-batch increments.
    ''' </summary>
    Private lastRowsCopiedSender As Object
    Private lastRowsCopied As Long

    Private Sub OnSQLRowCopied(ByVal sender As Object, ByVal e As SqlRowsCopiedEventArgs)
        ' e.RowsCopied is the running total of the current copy, shown against STotalRowCount.
        lblCountingRows.Text = e.RowsCopied & "/" & STotalRowCount
        lblCountingRows.Refresh()
        ProgressBarSQLRows.Value = e.RowsCopied
        Application.DoEvents()
    End Sub
    Private Sub OnSQLRowInserted(ByVal sender As Object, ByVal e As SqlRowsCopiedEventArgs)
        ' sRowInserted offsets the running count so the label can show a total that spans several
        ' copies.
        lblCountingRows.Text = (sRowInserted + e.RowsCopied) & "/" & STotalRowCount
        lblCountingRows.Refresh()
        ' Advances by the bar's Step on each notification, not by the number of rows.
        ProgressBarSQLRows.PerformStep()
        Application.DoEvents()
        ' Only the rows added since the previous notification of the same copy are counted, so
        ' UpdateRec grows by each reported batch.
        If sender IsNot lastRowsCopiedSender OrElse e.RowsCopied <= lastRowsCopied Then lastRowsCopied = 0
        lastRowsCopiedSender = sender
        ' For example, notifications of 500 and then 1000 from one copy add 500 and then 500; a
        ' new sender or a smaller count resets the base to 0, so that count is added in full.
        UpdateRec += e.RowsCopied - lastRowsCopied
        lastRowsCopied = e.RowsCopied
    End Sub
    Private Sub SynchronizeDataTest()
        Dim StartSteck, EndSteck As Date
        StartSteck = Now
        lblTableSynch.Text = ""
        FillWarehousesAndTables()

        With ProgressBarSQLTables
            .Minimum = 0
            .Maximum = DtImpTables.Rows.Count
            .Value = 0
        End With
        For WarehouseCount As Integer = 0 To DTWare.Rows.Count - 1 ' warehousis qanak
            ' btnClose.Tag = 0 stops the loops, checked before each warehouse and each table; the
            ' DoEvents calls let the form process input between steps.
            If btnClose.Tag = 0 Then Exit For
            DeletedRec = 0
            UpdateRec = 0
            ' pConnWithPassword picks a SQL login when True and integrated Windows security
            ' otherwise.
            sSynchInternetConnention.ConnectionString = "Data Source= " & pGetDataSource(DTWare.Rows(WarehouseCount).Item("ServerName")) & ";Initial Catalog='" & DTWare.Rows(WarehouseCount).Item("DatabaseName") & "'" & IIf(pConnWithPassword = True, ";User ID=app_user; Password=YOUR_PASSWORD;", ";Integrated Security=True;")
            Try
                sSynchInternetConnention.Open()
                _AddToLog(ListViewDone, "Connecting to: " & DTWare.Rows(WarehouseCount).Item("ServerName") & " Succeeded on " & Now.ToLongTimeString, False, True, False)
                Application.DoEvents()
            Catch sqlEx As SqlException
                _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WarehouseCount).Item("ServerName") & " " & Now.ToLongTimeString & " " & sqlEx.Message, False, True, True)
                sSynchInternetConnention.Close()
            End Try
            For TableCount As Integer = 0 To DtImpTables.Rows.Count - 1
                If btnClose.Tag = 0 Then Exit For
                lblCountingTables.Text = TableCount & "/" & DtImpTables.Rows.Count
                lblCountingTables.Refresh()
                Application.DoEvents()
                SynchData(DTWare.Rows(WarehouseCount).Item("WareNo"), DtImpTables.Rows(TableCount).Item("TableName"))
                ProgressBarSQLTables.PerformStep()
            Next
            _AddToLog(ListViewDone, DTWare.Rows(WarehouseCount).Item("WareName") & ": " & CDec(UpdateRec).ToString("n0") & " Updated " & CDec(DeletedRec).ToString("n0") & " Deleted" & " " & Now.ToLongTimeString, False, True, False)
            ' Adds "s" only when more than one record was updated, so 1 gives "1 Record updated".
            ShowNicBalloon(CDec(UpdateRec).ToString("n0") & " Record" & IIf(UpdateRec > 1, "s", "") & " updated")
        Next
        EndSteck = Now
        Dim TakenTime As Double
        TakenTime = DateDiff(DateInterval.Second, StartSteck, EndSteck)
        Dim steckt As String = ""
        Try
            ' TimeSpan counts 100 ns ticks, 10,000,000 per second. Hours come from the floored
            ' TotalHours, so 3725 seconds reads 01:02:05 and a run past a day shows 24 or more
            ' hours.
            Dim t As New TimeSpan(10000000 * TakenTime)
            steckt = Math.Floor(t.TotalHours).ToString("00") & ":" & t.Minutes.ToString("00") & ":" & t.Seconds.ToString("00")
        Catch ex As Exception
            steckt = "00:00:00"
        End Try
        lblTableSynch.Text = "Synchronize Succeeded in: " & steckt
        lblCountingTables.Text = ""
        lblCountingRows.Text = ""
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Renumbering is switched on only when pLocType is 1 or 3.
        If pLocType = 1 Or pLocType = 3 Then SynchAndRenumbering = True Else SynchAndRenumbering = False
        SynchronizeDataTest()
    End Sub
End Class
