Imports System.Data.SqlClient

Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first row of pDTConfig supplies DefaultWareNo, which FillWarehousesAndTables later uses
    ''' to leave this station's own warehouse out of the warehouse list.
    ''' </summary>
    Private Sub SyncAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTime.Text = Now
        lblServerDatabaseName.Text = pServerName & "." & pDatabaseName
        DefaultWareNo = pDTConfig.Rows(0)("WareNo")
    End Sub

    ''' <summary>
    ''' The connected warehouses of other stations (Warehouse.Connected, with their server and
    ''' database) and the tables the sync settings (SynchConfig) import and export.
    ''' </summary>
    Private Sub FillWarehousesAndTables()
        ' All three tables are cleared first so each call starts from empty rows and does not
        ' stack a second copy on top of earlier results.
        DTWare.Clear()
        DtImpTables.Clear()
        DtExpTables.Clear()
        ' COALESCE turns a NULL Connected into 0, so only warehouses explicitly flagged 1 are
        ' listed. The @WareNo filter drops the local warehouse.
        Dim cmdWare As New SqlCommand("SELECT WareNo, WareName, ServerName, DatabaseName FROM Warehouse " & _
                                      "WHERE COALESCE(Connected,0) = 1 AND WareNo <> @WareNo ORDER BY WareNo ", objConn)
        cmdWare.Parameters.AddWithValue("@WareNo", DefaultWareNo)
        DaImpTables.SelectCommand = New SqlCommand("SELECT TableName FROM SynchConfig WHERE ImportData = 1 ORDER BY TableName ", objConn)
        DaExpTables.SelectCommand = New SqlCommand("SELECT TableName FROM SynchConfig WHERE ExportData = 1 ORDER BY TableName ", objConn)
        Try
            Dim DAWare As New SqlDataAdapter(cmdWare)
            ' Only SqlException is caught, and the first Fill that fails skips the Fills after it.
            ' For example, if DAWare fails, both table lists stay empty.
            DAWare.Fill(DTWare)
            DaImpTables.Fill(DtImpTables)
            DaExpTables.Fill(DtExpTables)
        Catch ex As SqlException
            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
        End Try
    End Sub

    ''' <summary>
    ''' " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM server.database.dbo.table" for each row of
    ''' DTWare but the one at SkipIndex: with no warehouse filter the local table also holds the
    ''' copies of those warehouses, and a copy is gone only when none of them has it.
    ''' </summary>
    Private Function ExceptOtherWarehouses(ByVal SkipIndex As Integer, ByVal TableName As String) As String
        Dim strExcept As String = ""
        ' For three warehouse rows and a SkipIndex of 1, rows 0 and 2 each add one EXCEPT clause.
        ' With a single row and a SkipIndex of 0, the result is an empty string.
        For OtherIndex As Integer = 0 To DTWare.Rows.Count - 1
            ' The server, database and table names are pasted into the SQL text as they are, not
            ' passed as parameters.
            If OtherIndex <> SkipIndex Then strExcept &= " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM " & DTWare.Rows(OtherIndex).Item("ServerName") & "." & DTWare.Rows(OtherIndex).Item("DatabaseName") & ".dbo." & TableName & " "
        Next
        Return strExcept
    End Function

    Private Sub ShowNicBalloon(ByVal strText As String)
        Nic.BalloonTipTitle = lblTitle.Text
        Nic.BalloonTipText = strText
        ' The balloon is asked to show for 5000 milliseconds.
        Nic.ShowBalloonTip(5000)
    End Sub

    ''' <summary>
    ''' While a run goes on, Close reads "Sto&amp;p" with Tag 1; the run stops when the tag goes back
    ''' to 0, and RunWorkerCompleted gives the buttons back.
    ''' </summary>
    Private Sub btnStartSynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSynch.Click
        ' Location types 1 and 3 turn SynchAndRenumbering on. Every other value turns it off.
        If pLocType = 1 Or pLocType = 3 Then SynchAndRenumbering = True Else SynchAndRenumbering = False
        ' The start button is disabled before RunWorkerAsync. This stops a second click from
        ' starting the worker while it is busy, which would throw. SynchTimer_Tick also checks
        ' this flag.
        btnStartSynch.Enabled = False
        btnSettings.Enabled = False
        btnTimer.Enabled = False
        lblHMS.Enabled = False
        nupSynchRecords.Enabled = False
        NupHours.Enabled = False
        NupMinutes.Enabled = False
        NupSecounds.Enabled = False
        ' A Tag of 1 is the run marker that btnClose_Click tests.
        btnClose.Tag = 1
        btnClose.Text = "Sto&p"
        btnClose.Image = My.Resources._Exit
        ProgressBar1.Visible = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        SynchronizeData()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' While the Tag is 1, a click only clears the marker, so the form is never closed in the
        ' middle of a run.
        If btnClose.Tag = 1 Then
            btnClose.Tag = 0
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimer.Click
        If btnTimer.Tag = 1 Then
            btnTimer.Tag = 0
            btnTimer.Image = My.Resources.CLOCK06
            btnTimer.Text = "Timer is OFF"
        Else
            ' An all-zero interval is raised to one minute, so the timer never schedules a run at
            ' the current moment.
            If NupHours.Value = 0 And NupMinutes.Value = 0 And NupSecounds.Value = 0 Then NupMinutes.Value = 1
            btnTimer.Tag = 1
            btnTimer.Image = My.Resources.CLOCK05
            ' The interval is converted to seconds. For example, 1 hour, 2 minutes and 3 seconds
            ' gives 3600 + 120 + 3 = 3723 seconds ahead.
            NextExecuteTime = Now.AddSeconds(Convert.ToDouble(NupHours.Value * 60 * 60 + NupMinutes.Value * 60 + NupSecounds.Value))
            btnTimer.Text = "Next Run at " & NextExecuteTime.ToLongTimeString
        End If
    End Sub

    ''' <summary>
    ''' Starts the timed run once its time has come and no run is going on.
    ''' </summary>
    Private Sub SynchTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynchTimer.Tick
        ' Ticks that arrive while a run is going on do nothing, because the start button stays
        ' disabled until the run finishes.
        If btnTimer.Tag = 1 AndAlso btnStartSynch.Enabled AndAlso Now >= NextExecuteTime Then btnStartSynch.PerformClick()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblTime.Text = Now
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        ' ShowDialog is modal, so Dispose runs only after the settings dialog has closed.
        SynchConfig.ShowDialog(Me)
        SynchConfig.Dispose()
    End Sub

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ListViewDone.Visible = Not ListViewDone.Visible
        ' Showing the list enlarges the client area to 590 by 470. Hiding it shrinks the window to
        ' a height of 150.
        If ListViewDone.Visible Then
            Me.ClientSize = New Size(590, 470)
        Else
            Me.Height = 150
        End If
    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        Me.Show()
    End Sub

    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideToolStripMenuItem.Click
        Me.Hide()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Unlike btnClose, this item does not look at the Tag and closes the form at once.
        Me.Close()
    End Sub

End Class
