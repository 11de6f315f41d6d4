' Mirrors table rows from linked servers into the local database, one warehouse at a time. It
' first loads the warehouse list (DTWare) and the table list (DtImpTables). For each warehouse it
' sets the shared pSvrDbo prefix and checks that the server is registered in sys.servers and can
' be reached. It then syncs each listed table in two steps: it deletes local rows that have no
' remote match and inserts remote rows that are missing locally, at most 100 rows per step. All
' SQL runs on the main connection objConn, and the totals are added to the shared counters
' UpdateRec and DeletedRec.
Imports System.Data.SqlClient
Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

    Private Sub SyncHQByWareNo()
        Try
            FillWarehousesAndTables()
        Catch ex As Exception
            ' Failures here are only logged, so the method goes on with whatever DTWare already
            ' holds.
            txtErrors.Text &= " Error on Warehouse : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
        End Try
        Try
            ' Clearing first keeps rows from an earlier call from being appended again by Fill.
            DtImpTables.Clear()
            DaImpTables.Fill(DtImpTables)
        Catch ex As Exception
            txtErrors.Text &= " Error In Tables Settings " & Now.ToLongTimeString & vbCrLf
        End Try
        ' Each warehouse row needs WareNo, ServerName and DatabaseName, and the values are read
        ' with CStr, so a DBNull in any of them raises an exception that is not caught here.
        For n As Integer = 0 To DTWare.Rows.Count - 1
            Dim pWareNo, pSvrName, pDbName As String
            Dim StartTime As String
            Dim SvrConnOpen As Boolean = True
            StartTime = Now.ToLongTimeString

            pWareNo = CStr(DTWare.Rows.Item(n).Item("WareNo"))
            pSvrName = CStr(DTWare.Rows.Item(n).Item("ServerName"))
            pDbName = CStr(DTWare.Rows.Item(n).Item("DatabaseName"))
            ' The three-part prefix goes in front of each table name in the count and sync
            ' queries, forming four-part linked-server names such as Server.Db.dbo.orders.
            pSvrDbo = pSvrName & "." & pDbName & ".dbo" 'gloabl var used by other

            Dim objConn2 As New SqlConnection
            Dim GetSrv As New SqlDataAdapter
            Dim DTSvr As New DataTable

            With GetSrv
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT name, data_source " _
                    & "FROM sys.servers " _
                    & "WHERE name = @Svrname " _
                    & "ORDER BY server_id "
                    .Parameters.AddWithValue("@SvrName", pSvrName)
                End With

                DTSvr.Clear()

                Try
                    .Fill(DTSvr)
                    ' DoEvents keeps the form repainting during long fills; it also lets other UI
                    ' events run inside this loop.
                    Application.DoEvents()
                Catch ex As SqlException
                    txtErrors.Text &= ex.Message & " " & Now.ToLongTimeString & vbCrLf
                End Try
            End With

            If DTSvr.Rows.Count <> 0 Then

                Try
                    ' Opening and closing Module1.objConn2 serves only as a reachability probe; on
                    ' failure the timer is stopped and this warehouse is skipped.
                    Module1.objConn2.Close()
                    Module1.objConn2.Open()
                    Module1.objConn2.Close()
                Catch ex As Exception
                    Application.DoEvents()
                    txtErrors.Text &= "No Connection With " & pSvrName & " on " & Now.ToLongTimeString & vbCrLf
                    Module1.objConn2.Close()
                    SvrConnOpen = False
                    SynchTimer.Enabled = False
                End Try
            Else
                ' A server missing from sys.servers is logged and its tables are skipped.
                txtErrors.Text &= " Server " & pSvrName & " Not Found " & Now.ToLongTimeString & vbCrLf
                SvrConnOpen = False
            End If

            txtDone.Text &= "******** " & Now.ToLongTimeString & vbCrLf

            ' Skipping here leaves the progress bar, the counters and all tables of the failed
            ' warehouse untouched.
            If SvrConnOpen = False Then Continue For
            btnStartSynch.Enabled = False
            SynchTimer.Enabled = False

            Dim RowCount As Integer = 0
            Dim RowCountFail As Integer = 0
            Dim pTblName As String
            Dim TblCol As String
            Dim TblColFull As String
            Dim SendCondtion As String
            Dim SendCondtionLocal As String

            With ProgressBar1
                .Minimum = 0
                .Maximum = DtImpTables.Rows.Count
                ' With 5 tables the bar starts at 1 of 5, and with no tables it stays at 0 of 0,
                ' since Math.Min keeps Value within Maximum.
                .Value = Math.Min(1, .Maximum)
                .Step = 1
                .Visible = True
            End With

            For ctbl As Integer = 0 To DtImpTables.Rows.Count - 1

                pTblName = CStr(DtImpTables.Rows.Item(ctbl).Item("TableName"))
                TblCol = ""
                TblColFull = ""
                SendCondtion = ""
                SendCondtionLocal = ""

                ' For orders, only rows whose Sent flag is 1 take part: the remote flag on the
                ' insert side and the local flag on the delete side.
                If pTblName.ToLower = "orders" Then
                    SendCondtion = " AND " & pTblName & "H.Sent = 1 "
                    SendCondtionLocal = " AND " & pTblName & ".Sent = 1 "
                End If

                ' The TS and TSPos columns are excluded because TSPos is written separately from
                ' the remote TS, and the two columns serve as the match keys between the local and
                ' remote rows.
                With DAColumns
                    .SelectCommand = New SqlCommand
                    With .SelectCommand
                        .Connection = Module1.objConn
                        .CommandText = "SELECT Sys.Columns.Name AS ColName " _
                        & "FROM sys.tables " _
                        & "INNER JOIN sys.columns ON sys.tables.object_id = sys.columns.object_id " _
                        & "WHERE Sys.Tables.Name = @TBLName" _
                        & " AND Sys.Columns.Name <> 'TS' AND Sys.columns.Name <> 'TSPos' "
                        .Parameters.AddWithValue("@TBLName", pTblName)
                    End With
                    Application.DoEvents()

                    DTColumns.Clear()
                    .Fill(DTColumns)

                End With

                ' For columns Id and Qty of orders this builds ", Id, ordersH.Id" style lists:
                ' TblCol becomes ", Id, Qty" and TblColFull becomes ", ordersH.Id, ordersH.Qty".
                For ctn As Integer = 0 To DTColumns.Rows.Count - 1
                    TblCol &= ", " & DTColumns.Rows.Item(ctn).Item("ColName")
                    TblColFull &= ", " & pTblName & "H." & DTColumns.Rows.Item(ctn).Item("ColName")
                    Application.DoEvents()
                Next

                If TblCol <> "" Then
                    ' Remove(0, 1) drops only the leading comma, so TblCol becomes " Id, Qty"; the
                    ' leftover space does no harm in SQL.
                    TblCol = TblCol.Remove(0, 1)
                    TblColFull = TblColFull.Remove(0, 1)
                End If

                If TblCol <> "" Then

                    Dim getRcount As New SqlDataAdapter
                    Dim getRcount2 As New SqlDataAdapter
                    Dim DTcount As New DataTable
                    Dim DTcount2 As New DataTable

                    ' The count reads the remote rows whose TS has no local row with equal TSPos
                    ' and WareNo; after the LEFT JOIN such rows show a NULL local TS. The CASE
                    ' caps the result at 100 to match the INSERT's TOP (100), so 250 pending rows
                    ' report 100.
                    With getRcount
                        .SelectCommand = New SqlCommand
                        With .SelectCommand
                            .Connection = Module1.objConn
                            'Query To Count Rows Willbe Updated and Added
                            .CommandText = "SELECT " _
                            & " TOP (100) (CASE WHEN COUNT(*) > 100 THEN 100 ELSE COUNT(*) END) AS RCount " _
                            & "FROM " _
                            & "  " & pSvrDbo & "." & pTblName & " AS " & pTblName & "H LEFT OUTER JOIN " _
                            & pTblName & " ON " _
                            & "    " & pTblName & "H.TS = " & pTblName & ".TSPos AND " _
                            & "   " & pTblName & "H.WareNo = " & pTblName & ".WareNo " _
                            & "WHERE " _
                            & " " & pTblName & ".TS IS NULL AND " & pTblName & "H.WareNo = @WareNo" & SendCondtion
                            .Parameters.AddWithValue("@WareNo", pWareNo)
                        End With
                        Application.DoEvents()

                        DTcount.Clear()
                        Try
                            .Fill(DTcount)
                        Catch ex As SqlException
                            MsgBox(ex.Message & " : " & pTblName)
                        End Try
                    End With
                    ' This is the mirror of the first count. It finds local rows of this warehouse
                    ' whose TSPos no longer matches any remote TS and caps the result at 100, like
                    ' the DELETE TOP (100).
                    With getRcount2
                        .SelectCommand = New SqlCommand
                        With .SelectCommand
                            .Connection = Module1.objConn
                            'Query To Count Rows Will be Deleted
                            .CommandText = "SELECT " _
                            & " TOP (100) (CASE WHEN COUNT(*) > 100 THEN 100 ELSE COUNT(*) END) AS RCount " _
                            & "FROM " _
                            & "  " & pTblName & " LEFT OUTER JOIN " _
                            & pSvrDbo & "." & pTblName & " AS " & pTblName & "H ON " _
                            & "    " & pTblName & ".TSPos = " & pTblName & "H.TS AND " _
                            & "   " & pTblName & ".WareNo = " & pTblName & "H.WareNo " _
                            & "WHERE " _
                            & " " & pTblName & "H.TS IS NULL AND " & pTblName & ".WareNo = @WareNo" & SendCondtionLocal
                            .Parameters.AddWithValue("@WareNo", pWareNo)
                        End With
                        Application.DoEvents()

                        DTcount2.Clear()
                        Try
                            .Fill(DTcount2)
                        Catch ex As SqlException
                            MsgBox(ex.Message & " : " & pTblName)
                        End Try
                    End With

                    ' The DELETE runs before the INSERT in one batch. Rows still pending beyond
                    ' the 100-row caps stay for a later call, because each pass recomputes the
                    ' unmatched rows.
                    Dim SynchRecSvr As New SqlCommand
                    With SynchRecSvr
                        .Connection = Module1.objConn
                            'Delete Rows Not Exists In HQ, Then Insert HQ Rows Not Exists Here
                            .CommandText = "DELETE TOP (100) FROM " & pTblName & " " _
                                & "FROM  " & pTblName & " LEFT OUTER JOIN " _
                                & pSvrDbo & "." & pTblName & " AS " & pTblName & "H ON " _
                                & "   " & pTblName & ".TSPos = " & pTblName & "H.TS AND " _
                                & "  " & pTblName & ".WareNo = " & pTblName & "H.WareNo " _
                                & "WHERE  " & pTblName & "H.TS IS NULL AND " & pTblName & ".WareNo = @WareNo" & SendCondtionLocal & "; " _
                                & " INSERT INTO " & pTblName & " (" & TblCol & ", TSPos) " _
                                & "SELECT TOP (100) " & TblColFull & ", Convert(varbinary, " & pTblName & "H.TS) AS TSPos " _
                                & "FROM " & pSvrDbo & "." & pTblName & " AS " & pTblName & "H LEFT OUTER JOIN " _
                                & pTblName & " ON " _
                                & "    " & pTblName & "H.TS = " & pTblName & ".TSPos AND " _
                                & "   " & pTblName & "H.WareNo = " & pTblName & ".WareNo " _
                                & "WHERE  " & pTblName & ".TS IS NULL AND " & pTblName & "H.WareNo = @WareNo" & SendCondtion
                            .Parameters.AddWithValue("@WareNo", pWareNo)

                    End With
                    Try
                        ' The connection is opened explicitly because ExecuteNonQuery needs an
                        ' open connection, while the adapters' Fill calls above open and close it
                        ' on their own.
                        objConn.Open()
                        ' The sync runs only when both count queries returned a row and at least
                        ' one count is non-zero. With insert count 0 and delete count 3 it still
                        ' runs, and the message then reports 0 rows.
                        If DTcount.Rows.Count <> 0 AndAlso DTcount2.Rows.Count <> 0 AndAlso DTcount.Rows(0).Item("RCount") + DTcount2.Rows(0).Item("RCount") <> 0 Then

                            SynchRecSvr.ExecuteNonQuery()
                            txtDone.Text &= pTblName & " " & CDec(DTcount.Rows(0).Item("RCount")).ToString("n0") & " Rows Updated Successfully " & vbCrLf
                        End If
                        ProgressBar1.PerformStep()

                        Application.DoEvents()

                        If DTcount.Rows.Count <> 0 Then
                            ' RowCount adds only the insert-side count (at most 100 per table),
                            ' not the deleted rows.
                            RowCount += DTcount.Rows(0).Item("RCount")
                        End If
                    Catch ex As SqlException
                        ' The log line reads DTcount row 0 before the Rows.Count check on the next
                        ' line.
                        txtErrors.Text &= pTblName & " " & CDec(DTcount.Rows(0).Item("RCount")).ToString("n0") & " Fail To Update: " & ex.Message & vbCrLf
                        If DTcount.Rows.Count <> 0 Then
                            RowCountFail += DTcount.Rows(0).Item("RCount")
                        End If
                    Finally
                        ' Closing in Finally returns the connection to its closed state, which the
                        ' next table's Fill and Open expect.
                        objConn.Close()
                    End Try

                Else
                    ' MsgBox blocks the loop until the user closes it, so a table without columns
                    ' pauses the whole sync.
                    MsgBox("No Columns Found In Table " & pTblName)
                End If 'If TblCol <> "" Then
            Next ' Table

            txtDone.Text &= "*** Synchronize Start on " & StartTime & " End on " & Now.ToLongTimeString & vbCrLf
            ProgressBar1.Visible = False

            ' The warehouse totals are added to the shared counters UpdateRec and DeletedRec, and
            ' the failed-row count is the one added to DeletedRec.
            UpdateRec += RowCount
            DeletedRec += RowCountFail
        Next
    End Sub

End Class
