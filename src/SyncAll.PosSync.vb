' Copies rows from each warehouse database, reached through a linked server, into the same-named
' tables on objConn, and removes local rows whose source row is gone. SyncPos first loads the
' warehouse list and the table list. For each warehouse it checks that the linked server exists
' and that a test connection opens. It then builds each table's column list from sys.columns,
' counts pending differences and runs one delete-plus-insert batch of at most 100 rows in each
' direction. Rows are matched by the local TSPos against the source TS, and results and errors are
' appended to TxtDone and txtErrors.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Errors while loading the two lists are only logged, so the loops below still run over
    ''' whatever DTWare and DtExpTables hold at that point.
    ''' </summary>
    Private Sub SyncPos()
        Try
            FillWarehousesAndTables()
        Catch ex As Exception
            TxtErrors.Text = txtErrors.Text & " Error on Warehouse : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
        End Try
        Try
            ' Clearing first keeps the refill from appending to an earlier run's rows; if the fill
            ' fails the table stays empty and no table is synced for any warehouse.
            DtExpTables.Clear()
            DaExpTables.Fill(DtExpTables)
        Catch ex As Exception
            txtErrors.Text = txtErrors.Text & " Error In Tables Settings " & Now.ToLongTimeString & vbNewLine
        End Try
        For i1 As Integer = 0 To DTWare.Rows.Count - 1
            Dim IsServAvl As Boolean = True
            Dim StrTime As String = Now.ToLongTimeString
            Dim DAServer As New SqlDataAdapter
            Dim DtServer As New DataTable
            Dim SvrName As String = CType(DTWare.Rows(i1).Item("ServerName"), String)
            Dim SvrDbName As String = CType(DTWare.Rows(i1).Item("DatabaseName"), String)
            ' Builds a four-part name prefix: server SRV1 and database Shop give "SRV1.Shop.dbo".
            ' It is later joined to a table name to address the source table through the linked
            ' server.
            pSvrDbo = SvrName & "." & SvrDbName & ".dbo"
            With DAServer
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Only the linked server definition is checked here; if the name is missing,
                    ' DtServer stays empty and the warehouse is marked unavailable.
                    .CommandText = "SELECT name, data_source FROM sys.servers" & _
                                   " WHERE name = @Svrname ORDER BY server_id "
                    .Parameters.AddWithValue("@SvrName", SvrName)
                End With

                DtServer.Clear()
                Try
                    .Fill(DtServer)
                Catch ex As SqlException
                    txtErrors.Text = txtErrors.Text & ex.Message & " " & Now.ToLongTimeString & vbNewLine
                End Try
            End With
            If DtServer.Rows.Count <> 0 Then
                Try
                    ' Close before Open avoids an error from opening an already open connection,
                    ' and the open/close pair only tests that a connection can be made. On failure
                    ' the timer is switched off and this warehouse is skipped.
                    objConn2.Close()
                    objConn2.Open()
                    objConn2.Close()
                Catch ex As Exception
                    Application.DoEvents()
                    txtErrors.Text = txtErrors.Text & "No Connection With " & SvrName & " on " & Now.ToLongTimeString & vbNewLine
                    objConn2.Close()
                    IsServAvl = False
                    SynchTimer.Enabled = False
                End Try
            Else
                txtErrors.Text = txtErrors.Text & " Server " & SvrName & " Not Found " & Now.ToLongTimeString & vbNewLine
                IsServAvl = False
            End If
            TxtDone.Text = TxtDone.Text & "******** " & Now.ToLongTimeString & vbNewLine
            If IsServAvl = True Then
                btnStartSynch.Enabled = False
                SynchTimer.Enabled = False
                Dim UpdateRecAll As Integer = 0
                Dim DeletedRecAll As Integer = 0
                With Me.ProgressBar1
                    .Minimum = 0
                    ' The bar takes one step per table, and the step is taken only when the batch
                    ' connection opens.
                    .Maximum = DtExpTables.Rows.Count
                    .Value = 0
                    .Step = 1
                    .Visible = True
                End With
                For K As Integer = 0 To DtExpTables.Rows.Count - 1
                    Dim TbName As String = CType(DtExpTables.Rows(K).Item("TableName"), String)
                    Dim StrQuTS As String = ""
                    Dim strQuTSHeader As String = ""
                    With Me.DAColumns
                        .SelectCommand = New SqlCommand

                        With .SelectCommand

                            .Connection = objConn
                            ' TS and TSPos are left out of the copied column list. TSPos is
                            ' appended separately in the insert, filled from the head office TS.
                            .CommandText = "SELECT Sys.Columns.Name AS ColName FROM sys.tables INNER JOIN" & _
                                            " sys.columns ON sys.tables.object_id = sys.columns.object_id" & _
                                           " WHERE Sys.Tables.Name = @TbName" & _
                                           " AND Sys.Columns.Name <> 'TS' AND Sys.columns.Name <> 'TSPos'"
                            .Parameters.AddWithValue("@TbName", TbName)
                        End With
                        Application.DoEvents()
                        DTColumns.Clear()
                        ' DAColumns and DTColumns are form fields reused for every table, so
                        ' clearing first keeps the previous table's columns out of this list.
                        .Fill(DTColumns)

                    End With
                    For Col As Integer = 0 To DTColumns.Rows.Count - 1
                        ' Builds two parallel lists: columns Id and Qty of table Stock give ", Id,
                        ' Qty" and ", StockH.Id, StockH.Qty".
                        StrQuTS = StrQuTS & ", " & DTColumns.Rows(Col).Item("ColName")
                        strQuTSHeader = strQuTSHeader & ", " & TbName & "H." & DTColumns.Rows(Col).Item("ColName")
                        Application.DoEvents()
                    Next
                    If StrQuTS <> "" Then
                        ' Remove(0, 1) drops only the leading comma, so the list becomes " Id,
                        ' Qty", with a leading space that SQL ignores.
                        StrQuTS = StrQuTS.Remove(0, 1)
                        strQuTSHeader = strQuTSHeader.Remove(0, 1)
                    End If
                    If StrQuTS <> "" Then
                        Dim DaSQLTaR As New SqlDataAdapter
                        Dim DaSQLRowsTaR_ As New SqlDataAdapter
                        Dim DtRowsTaR As New DataTable
                        Dim DtRowsTaR_ As New DataTable
                        With DaSQLTaR
                            .SelectCommand = New SqlCommand
                            With .SelectCommand
                                .Connection = objConn

                                ' Counts source rows whose TS has no matching local TSPos, which
                                ' are the rows still to insert, capped at 100 to match the batch
                                ' size. COUNT(*) always returns one row, so Rows.Count is 0 only
                                ' when Fill failed.
                                .CommandText = "SELECT  TOP (100) (CASE WHEN COUNT(*) > 100 THEN 100 ELSE COUNT(*) END) AS RCount" & _
                                               " FROM   " & pSvrDbo & "." & TbName & " AS " & TbName & "H" & _
                                               "        LEFT OUTER JOIN" & _
                                               " " & TbName & " ON " & TbName & "H.TS = " & TbName & ".TSPos" & _
                                               " WHERE  " & TbName & ".TS IS NULL"

                            End With
                            Application.DoEvents()
                            DtRowsTaR.Clear()
                            Try
                                .Fill(DtRowsTaR)
                            Catch ex As System.Data.SqlClient.SqlException
                                ' The message box blocks until it is dismissed, and the empty
                                ' DtRowsTaR it leaves behind stops the batch below from running.
                                MsgBox(ex.Message & " : " & TbName)
                            End Try
                        End With
                        With DaSQLRowsTaR_
                            .SelectCommand = New SqlCommand
                            With .SelectCommand
                                .Connection = objConn
                                ' Mirror of the count above: it counts local rows whose TSPos no
                                ' longer matches any source TS, which are the rows the batch
                                ' deletes.
                                .CommandText = "SELECT  TOP (100) (CASE WHEN COUNT(*) > 100 THEN 100 ELSE COUNT(*) END) AS RCount" & _
                                                " FROM   " & TbName & "        LEFT OUTER JOIN" & _
                                               " " & pSvrDbo & "." & TbName & " AS " & TbName & "H ON " & TbName & ".TSPos = " & TbName & "H.TS" & _
                                               " WHERE  " & TbName & "H.TS IS NULL"
                            End With
                            Application.DoEvents()
                            DtRowsTaR_.Clear()
                            Try
                                .Fill(DtRowsTaR_)
                            Catch ex As System.Data.SqlClient.SqlException
                                MsgBox(ex.Message & " : " & TbName)
                            End Try
                        End With
                        Dim DelCom As New SqlCommand
                        With DelCom
                            .Connection = objConn
                            ' One command text holds two statements. It deletes up to 100 orphaned
                            ' local rows, then inserts up to 100 missing source rows, storing the
                            ' source TS as varbinary in TSPos so the next run treats them as
                            ' matched. Rows beyond 100 are left for later runs.
                            .CommandText = "DELETE TOP (100) FROM " & TbName & _
                                           " FROM  " & TbName & " LEFT OUTER JOIN" & _
                                           " " & pSvrDbo & "." & TbName & " AS " & TbName & "H ON " & _
                                           "   " & TbName & ".TSPos = " & TbName & "H.TS" & _
                                           " WHERE " & TbName & "H.TS IS NULL; " & _
                                            " INSERT INTO " & TbName & " (" & StrQuTS & _
                                            ", TSPos) SELECT TOP (100) " & strQuTSHeader & _
                                            ", Convert(varbinary, " & TbName & "H.TS) AS TSPos" & _
                                            " FROM " & pSvrDbo & "." & TbName & " AS " & TbName & "H" & _
                                            " LEFT OUTER JOIN " & TbName & " ON    " & _
                                            " " & TbName & "H.TS = " & TbName & ".TSPos " & _
                                            "WHERE " & TbName & ".TS IS NULL "


                        End With

                        objConn.Close()
                        Try
                            objConn.Open()

                            ' The batch runs only when both counts were read and at least one
                            ' direction has pending rows; for example, 0 to insert and 3 to delete
                            ' still runs it.
                            If DtRowsTaR.Rows.Count <> 0 AndAlso DtRowsTaR_.Rows.Count <> 0 AndAlso DtRowsTaR.Rows(0).Item("RCount") + DtRowsTaR_.Rows(0).Item("RCount") <> 0 Then
                                DelCom.ExecuteNonQuery()
                                ' The figure reported is the insert count only; deleted rows are
                                ' not included in it.
                                TxtDone.Text = txtDone.Text & TbName & " " & CType(DtRowsTaR.Rows(0).Item("RCount"), Decimal).ToString("n0") & " Rows Updated Successfully " & vbNewLine
                            End If
                            Me.ProgressBar1.PerformStep()
                            Application.DoEvents()
                            If DtRowsTaR.Rows.Count <> 0 Then
                                ' The count is added whether or not the batch ran, and it is 0
                                ' when there was nothing to insert.
                                UpdateRecAll = UpdateRecAll + DtRowsTaR.Rows(0).Item("RCount")
                            End If
                        Catch ex As SqlException
                            ' On failure, the pending insert count is logged and added to
                            ' DeletedRecAll rather than to UpdateRecAll.
                            txtErrors.Text = txtErrors.Text & TbName & " " & CType(DtRowsTaR.Rows(0).Item("RCount"), Decimal).ToString("n0") & " Fail To Update: " & ex.Message & vbNewLine

                            If DtRowsTaR.Rows.Count <> 0 Then
                                DeletedRecAll = DeletedRecAll + DtRowsTaR.Rows(0).Item("RCount")
                            End If
                        End Try
                        ' Stock gets an extra pass that copies QtyMin, QtyAvg and QtyMax from
                        ' QtyMinMax by ProdNumber, only for rows that differ. It reuses DelCom and
                        ' the open connection, so it is skipped when the open failed.
                        If TbName = "Stock" AndAlso objConn.State = ConnectionState.Open Then
                            DelCom.CommandText = "UPDATE Stock Set Stock.QtyMin = QtyMinMax.QtyMin, Stock.QtyAvg = QtyMinMax.QtyAvg, Stock.QtyMax = QtyMinMax.QtyMax" & _
                                                    " FROM Stock INNER JOIN QtyMinMax ON Stock.ProdNumber = QtyMinMax.ProdNumber" & _
                                                   " WHERE Stock.QtyMin <> QtyMinMax.QtyMin OR Stock.QtyAvg <> QtyMinMax.QtyAvg OR Stock.QtyMax <> QtyMinMax.QtyMax "
                            Try
                                DelCom.ExecuteNonQuery()
                                Application.DoEvents()
                            Catch ex As SqlException
                                txtErrors.Text = txtErrors.Text & TbName & " " & CType(DtRowsTaR.Rows(0).Item("RCount"), Decimal).ToString("n0") & " Fail To Update: " & ex.Message & vbNewLine
                            End Try

                        End If
                        objConn.Close()
                        DelCom = Nothing

                    Else
                        ' This is reached when the table has no local columns other than TS and
                        ' TSPos, or the table isn't found at all; the box blocks the loop until it
                        ' is dismissed.
                        MsgBox("No Columns Found In Table " & TbName)
                    End If


                Next
                ' StrTime was captured at the start of this warehouse's pass, so the line shows
                ' how long that pass took.
                TxtDone.Text = txtDone.Text & "*** Synchronize Start on " & StrTime & " End on " & Now.ToLongTimeString & vbNewLine

                Me.ProgressBar1.Visible = False
                ' The per-warehouse totals are added to form-level counters that persist across
                ' runs.
                Me.UpdateRec = Me.UpdateRec + UpdateRecAll
                Me.DeletedRec = Me.DeletedRec + DeletedRecAll
                ' The button caption selects the mode: in manual mode the controls are re-enabled
                ' and the timer stays off.
                If btnTimer.Text = "Timer is OFF" Then
                    SynchTimer.Enabled = False
                    lblHMS.Enabled = True
                    NupMinutes.Enabled = True
                    btnStartSynch.Enabled = True
                Else
                    lblHMS.Enabled = False
                    NupMinutes.Enabled = False
                    btnStartSynch.Enabled = False
                    If NupMinutes.Value = 0 Then NupMinutes.Value = 1
                    ' Forcing the value to at least 1 avoids dividing by zero. The minutes added
                    ' equal Interval / (1000 / NupMinutes.Value); for example, Interval 60000 and
                    ' a value of 2 give 60000 / 500 = 120 minutes.
                    T = Now.AddMinutes(SynchTimer.Interval / (1000 / NupMinutes.Value)).ToLongTimeString
                    btnTimer.Text = "Next Run at " & T
                    SynchTimer.Enabled = True

                End If
            End If
        Next
    End Sub
   
End Class
