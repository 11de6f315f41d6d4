' Pulls sent stock transfers and unsent bills from remote branch databases, reached through linked
' servers, into the local head-office database. SynchHQPosTransfer walks the DTWare rows and
' checks each server name against sys.servers. It points the form-level pSvrDbo prefix at that
' branch, stages qualifying transfers in ImportTrsTemp, then copies titles and details in one
' transaction and logs results to txtDone and txtErrors. SyncHQWithSaleold uses pSvrDbo as already
' set on the form and copies bills table by table with fresh local numbers. Both methods share
' objConn, the progress bar, SynchTimer and the start button, and both mark copied rows by storing
' the remote TS in a local TSPos column.
Imports System.Data.ADODB
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Data.Sql


Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' For each warehouse row it runs five steps on the local connection: empty the staging table,
    ''' stage, insert titles, insert details, then commit or roll back and count.
    ''' </summary>
    Private Sub SynchHQPosTransfer()
        Dim DAPosTransfer As SqlClient.SqlDataAdapter
        Dim StrStartTime As String

        ' A failure here is only logged, and the loop below still runs over whatever DTWare
        ' already holds.
        Try
            FillWarehousesAndTables()
        Catch ex As Exception
            txtErrors.Text &= " Error on Warehouse : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
        End Try

        ' The Configure row for this station supplies DefaultWareNo; concatenating with "" turns a
        ' Nothing PcName into an empty string.
        DAPosTransfer = New SqlClient.SqlDataAdapter("SELECT * FROM Configure WHERE StationId = @StationId", objConn)
        DAPosTransfer.SelectCommand.Parameters.AddWithValue("@StationId", "" & PcName)
        Try
            DT16.Clear()
            DAPosTransfer.Fill(DT16)
            ' With no matching row DefaultWareNo keeps its earlier value, which the staging query
            ' embeds as a literal.
            If Not DT16.Rows.Count = 0 Then
                DefaultWareNo = DT16.Rows(0).Item("WareNo")
            End If
        Catch ex As Exception
            ' The message box does not stop the method; the warehouse loop still runs.
            MsgBox("Invalid Software Configurations")
        End Try

        ' Captured once so the closing summary line spans every warehouse.
        StrStartTime = Now.ToLongTimeString
        For X As Integer = 0 To DTWare.Rows.Count - 1
            ' Execute gates all work against this server, while ValidateImport only gates the
            ' row-count report at the end.
            Dim Execute As Boolean = True
            Dim ValidateImport As Boolean = True
            Dim ServerName As String = DTWare.Rows(X).Item("ServerName")
            Dim Database As String = DTWare.Rows(X).Item("DatabaseName")

            ' pSvrDbo is form-level state, so after the loop it still holds the prefix of the last
            ' warehouse row.
            pSvrDbo = DTWare.Rows(X).Item("ServerName") & "." & DTWare.Rows(X).Item("DatabaseName") & ".dbo"

            Dim CnVir As New SqlClient.SqlConnection

            'Check Server Ate POS
            Dim DAServer As New SqlClient.SqlDataAdapter
            Dim DTServer As New DataTable
            With DAServer
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' A match in sys.servers means the four-part names built from pSvrDbo can
                    ' resolve on this instance.
                    .CommandText = "SELECT name, data_source FROM sys.servers WHERE name = @SvrName ORDER BY server_id "
                    .Parameters.AddWithValue("@SvrName", ServerName)
                End With
                DTServer.Clear()
                Try
                    DAServer.Fill(DTServer)
                Catch ex As SqlClient.SqlException
                    txtErrors.Text &= ex.Message & " " & Now.ToLongTimeString & vbCrLf
                End Try
            End With

            ' The row count is used as a Boolean, so any nonzero count counts as found.
            If DTServer.Rows.Count Then
                Try
                    ' Opens and closes objConn2 as a reachability probe. A failure skips this
                    ' warehouse and also turns off SynchTimer.
                    objConn2.Close()
                    objConn2.Open()
                    objConn2.Close()
                Catch Ex As Exception
                    System.Windows.Forms.Application.DoEvents()
                    txtErrors.Text &= "No Connection With " & ServerName & " on " & Now.ToLongTimeString & vbCrLf
                    objConn2.Close()
                    Execute = False
                    SynchTimer.Enabled = False
                End Try
            Else
                txtErrors.Text &= " Server " & ServerName & " Not Found " & Now.ToLongTimeString & vbCrLf
                Execute = False
            End If

            ' Written even when Execute is False, so a skipped server still gets a start line.
            txtDone.Text &= "***Start Synchronize " & Now.ToLongTimeString & vbCrLf

            If Execute Then
                ' The button and timer are switched off for the run, and this method never turns
                ' them back on.
                btnStartSynch.Enabled = False
                SynchTimer.Enabled = False
                With ProgressBar1
                    .Minimum = 0
                    ' Five steps match the five PerformStep calls on a fully successful pass.
                    .Maximum = 5
                    .Value = 1
                    .Step = 1
                End With
                ProgressBar1.Visible = True

                Dim objCommand As New SqlClient.SqlCommand
                With objCommand
                    ' Every statement below reuses this one command on the local connection,
                    ' changing only CommandText. The connection is opened before the delete and
                    ' closed after the commit or rollback.
                    .Connection = objConn

                    '*********************************************************************************************
                    .CommandText = "DELETE FROM ImportTrsTemp; "
                    ' A failure here, or of the open, clears ValidateImport and Execute, so the
                    ' following statements and the row-count report are skipped.
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                        System.Windows.Forms.Application.DoEvents()
                        ProgressBar1.PerformStep()
                    Catch ex As Exception
                        ValidateImport = False
                        Execute = False
                        txtErrors.Text &= ServerName & " Error On Delete : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
                    End Try

                    '*********************************************************************************************
                    .CommandText = "WITH ViewTrsTitleH AS " & _
                                    "    (SELECT TOP (100) (SELECT COALESCE(MAX(TrsTitle.TrsNo),0) FROM TrsTitle WHERE TrsTitle.TrsYear = TrsTitleH.TrsYear) + ROW_NUMBER() OVER (PARTITION BY TrsTitleH.TrsYear ORDER BY TrsTitleH.TrsNo) AS AutoNbr, " & _
                                     "     TrsTitleH.TrsNo, TrsTitleH.TrsYear FROM  " & pSvrDbo & ".TrsTitle AS TrsTitleH LEFT OUTER JOIN TrsTitle ON TrsTitleH.Ts = TrsTitle.TsPos WHERE TrsTitle.Ts IS NULL AND TrsTitleH.Sent = 1 AND TrsTitleH.WareNo2 = " & DefaultWareNo & " ORDER BY TrsTitleH.TrsDate) " & _
                                    "INSERT INTO ImportTrsTemp SELECT ViewTrsTitleH.AutoNbr, H.* FROM " & pSvrDbo & ".ViewPosTransfer AS H INNER JOIN ViewTrsTitleH ON H.TrsNo = ViewTrsTitleH.TrsNo AND H.TrsYear = ViewTrsTitleH.TrsYear; "
                    ' AutoNbr continues head-office numbering in each transfer's year: if the highest
                    ' TrsNo of that year is 250 and three of them qualify, they get 251, 252 and
                    ' 253. Only sent transfers to DefaultWareNo whose Ts has no matching TsPos
                    ' here are taken, at most 100 per run.
                    If Execute = True Then
                        Try
                            .ExecuteNonQuery()
                            System.Windows.Forms.Application.DoEvents()
                            ProgressBar1.PerformStep()
                        Catch ex As Exception
                            ValidateImport = False
                            txtErrors.Text &= ServerName & " Error On Import Data : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
                        End Try
                    End If

                    '*********************************************************************************************
                    If Execute Then .Transaction = objConn.BeginTransaction()
                    .CommandText = "INSERT INTO TrsTitle (TrsNo, TrsYear, TrsDate, TrsCurrency, TrsLowRate, TrsTotal, EmpNo, WareNo1, WareNo2, Sent, TrsRef, TrsNote, tsPOS) " & _
                                    "SELECT DISTINCT        AutoNbr, TrsYear, TrsDate, TrsCurrency, TrsLowRate, TrsTotal, EmpNo, WareNo1, WareNo2, 0 AS Sent, TrsRef, TrsNote, Ts_T AS tsPos FROM ImportTrsTemp; "
                    ' ImportTrsTemp holds one row per detail line, so DISTINCT collapses the
                    ' repeated title columns. Ts_T goes into tsPOS, which the staging query
                    ' matches on, so once this insert is committed with the details below those
                    ' transfers are never staged again.
                    If Execute = True Then
                        Try
                            .ExecuteNonQuery()
                            System.Windows.Forms.Application.DoEvents()
                            ProgressBar1.PerformStep()
                            txtDone.Text &= ServerName & " TrsTitle Updated Successfully " & Now.ToLongTimeString & vbCrLf
                        Catch ex As Exception
                            ValidateImport = False
                            Execute = False
                            txtErrors.Text &= ServerName & " Error On Insert TrsTitle : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
                        End Try
                    End If

                    '******************************************************************************************************

                    .CommandText = "INSERT INTO TrsDetails (TrsNo, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, " & _
                                    "StationId, Siz, Col, TrsConfirm, TrsReturn, tsPOS)  SELECT DISTINCT         AutoNbr, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, " & _
                                    "Siz, Col, TrsConfirm, TrsReturn, Ts_D tsPOS FROM ImportTrsTemp WHERE TrsType IS NOT NULL; "
                    ' Details reuse AutoNbr as TrsNo, so they attach to the title row inserted
                    ' above under its new number. Staged rows with a null TrsType are skipped, and
                    ' Ts_D is stored as tsPOS.
                    If Execute = True Then
                        Try
                            .ExecuteNonQuery()
                            System.Windows.Forms.Application.DoEvents()
                            ProgressBar1.PerformStep()
                            txtDone.Text &= ServerName & " TrsDetails Updated Successfully " & Now.ToLongTimeString & vbCrLf
                        Catch ex As Exception
                            ValidateImport = False
                            Execute = False
                            txtErrors.Text &= ServerName & " Error On Insert TrsDetails : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
                        End Try
                    End If

                    ' SqlTransaction.Connection becomes Nothing once the transaction has
                    ' completed, so rollback is attempted only on a transaction still in progress.
                    If Execute Then
                        .Transaction.Commit()
                    ElseIf .Transaction IsNot Nothing AndAlso .Transaction.Connection IsNot Nothing Then
                        .Transaction.Rollback()
                    End If
                    ' Closing here is safe for the count below, because SqlDataAdapter.Fill opens
                    ' a closed connection itself and closes it again.
                    objConn.Close()
                End With

                ' True only if the delete, the staging and both inserts all ran without an
                ' exception.
                If ValidateImport Then
                    Dim DARowCount As New SqlClient.SqlDataAdapter
                    Dim DTRowCount As New DataTable
                    With DARowCount
                        .SelectCommand = New SqlClient.SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            ' This counts staged rows, not transfers. For example, two transfers
                            ' of three lines each report 6.
                            .CommandText = "SELECT COUNT(*) AS RCount FROM ImportTrsTemp; "
                        End With
                        Try
                            DARowCount.Fill(DTRowCount)
                            System.Windows.Forms.Application.DoEvents()
                            ProgressBar1.PerformStep()

                            txtDone.Text &= "*** " & CDec(DTRowCount.Rows(0).Item("RCount")).ToString("n0") & " Record Has Updated From " & ServerName & vbCrLf
                            ' UpdateRec is form-level and is never reset here, so it keeps adding
                            ' up across runs.
                            UpdateRec += (DTRowCount.Rows(0).Item("RCount"))

                        Catch ex As Exception
                            txtErrors.Text &= ServerName & " Error on RowsCount : " & Now.ToLongTimeString & " " & ex.Message & vbCrLf
                        End Try
                    End With
                End If
            End If
        Next
        ProgressBar1.Visible = False
        txtDone.Text &= "*** Synchronize Start on " & StrStartTime & " End on " & Now.ToLongTimeString & vbCrLf
    End Sub

    ''' <summary>
    ''' This copies bills for every table listed in DtExpTables from the branch in pSvrDbo,
    ''' renumbering each bill within its own year.
    ''' </summary>
    Private Sub SyncHQWithSaleold()
        ' Execute is always True at this point, so the block always runs.
        Dim Execute As Boolean = True

        If Execute Then
            btnStartSynch.Enabled = False
            SynchTimer.Enabled = False
            ' TotUpdate and TotFailed count insert statements, one per table per bill, not bills.
            Dim TotUpdate As Integer = 0
            Dim TotFailed As Integer = 0
            Dim StrStartTime As String = Now.ToLongTimeString
            Dim SourceTable, Columns, SelectColumns As String

            'Sync Billing
            txtDone.Text &= "******** " & Now.ToLongTimeString & vbCrLf

            Dim DA_ As New SqlClient.SqlDataAdapter
            Dim DT_ As New DataTable

            For X As Integer = 0 To DtExpTables.Rows.Count - 1
                SourceTable = DtExpTables.Rows(X).Item("TableName")
                Columns = ""
                SelectColumns = ""

                'Get InvNo & InvYear
                With DA_
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        ' Picks up to five remote bills whose TS has no matching local TSPos,
                        ' meaning they have not been copied yet. With no ORDER BY, which five come
                        ' back is not fixed.
                        .CommandText = "SELECT  TOP (5) " & SourceTable & "H.BillNo AS InvNo, " & SourceTable & "H.BillYear AS InvYear " & _
                                        "FROM   " & pSvrDbo & "." & SourceTable & " AS " & SourceTable & "H LEFT OUTER JOIN " & SourceTable & " ON " & SourceTable & "H.TS = " & SourceTable & ".TSPos WHERE  " & SourceTable & ".TS IS NULL"
                    End With
                    DT_.Clear()
                    ' Fill errors are not caught here and propagate out of the method.
                    .Fill(DT_)
                    System.Windows.Forms.Application.DoEvents()
                End With

                ProgressBar1.Visible = False
                With ProgressBar1
                    .Minimum = 0
                    .Maximum = DT_.Rows.Count
                    ' Math.Min keeps Value within range when no bills are found. Maximum is then
                    ' 0, so Value is set to 0 rather than 1.
                    .Value = Math.Min(1, .Maximum)
                    .Step = 1
                End With

                ProgressBar1.Visible = True
                System.Windows.Forms.Application.DoEvents()
                txtDone.Text &= DT_.Rows.Count & " Invoice Preparing To Updated " & Now.ToLongTimeString & vbCrLf

                'Sync Billing Tables
                Dim cnt As Integer = 1
                ' Slots 1 to cnt are used and slot 0 is not. BillTitle brings its details and
                ' settlements along in that order, while any other table is copied alone.
                Dim dsTable(10) As String
                dsTable(1) = SourceTable
                If SourceTable = "BillTitle" Then
                    cnt = 3
                    dsTable(1) = "BillTitle"
                    dsTable(2) = "BillDetails"
                    dsTable(3) = "BillSettl"
                End If

                ' Holds the new number for each remote bill. It is filled while the first table is
                ' processed and reused for the later tables, so all three share the title's
                ' number.
                Dim InvNos(DT_.Rows.Count) As Integer

                For clmn As Integer = 1 To cnt
                    Columns = ""
                    SelectColumns = ""
                    With DAColumns
                        .SelectCommand = New SqlClient.SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            ' TS and TSPos are left out because the insert supplies TSPos itself
                            ' from the remote TS.
                            .CommandText = "SELECT Sys.Columns.Name AS ColName FROM sys.tables " & _
                                        "INNER JOIN sys.columns ON sys.tables.object_id = sys.columns.object_id " & _
                                        "WHERE Sys.Tables.Name = '" & dsTable(clmn) & "' AND Sys.Columns.Name <> 'TS' AND Sys.columns.Name <> 'TSPos'"
                        End With
                        System.Windows.Forms.Application.DoEvents()
                        DTColumns.Clear()
                        .Fill(DTColumns)
                    End With
                    System.Windows.Forms.Application.DoEvents()
                    txtDone.Text &= dsTable(clmn) & " Table's Columns " & Now.ToLongTimeString & vbCrLf

                    'Create Command String
                    For col As Integer = 0 To DTColumns.Rows.Count - 1
                        Columns = Columns & ", " & DTColumns.Rows(col).Item("ColName")
                        ' The new InvNo takes BillNo's place in the select, so the values line up
                        ' with the insert's columns in the order sys.columns lists them.
                        If DTColumns.Rows(col).Item("ColName") <> "BillNo" Then
                            SelectColumns = SelectColumns & ", " & dsTable(clmn) & "H." & DTColumns.Rows(col).Item("ColName")
                        Else
                            SelectColumns = SelectColumns & ", @NewInvNo"
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    ' Remove(0, 1) drops only the leading comma, so a harmless leading space
                    ' remains.
                    If Not Columns = "" Then Columns = Columns.Remove(0, 1)
                    If Not SelectColumns = "" Then SelectColumns = SelectColumns.Remove(0, 1)
                    ' An empty column list means no local table of that name was found, so the
                    ' table is skipped.
                    If Not Columns = "" Then

                        objConn.Close()
                        objConn.Open()

                        For I As Integer = 0 To DT_.Rows.Count - 1
                            'Get Unique number
                            If clmn = 1 Then
                                ' Numbers restart within each BillYear. If a year's highest BillNo
                                ' is 40 the bill gets 41, and the next bill of that year then gets
                                ' 42, because the first was already inserted.
                                Dim DA As New SqlClient.SqlDataAdapter("SELECT COALESCE(MAX(BillNo), 0)+1 AS AutoNumber From " & SourceTable & " WHERE BillYear = @InvYear", objConn)
                                DA.SelectCommand.Parameters.AddWithValue("@InvYear", DT_.Rows(I).Item("InvYear"))
                                Dim DT As New DataTable
                                DT.Clear()
                                Try
                                    DA.Fill(DT)
                                Catch
                                    ' The connection is closed before rethrowing, so a numbering
                                    ' failure ends the whole method.
                                    objConn.Close()
                                    Throw
                                End Try
                                InvNos(I) = DT.Rows(0).Item("AutoNumber")
                            End If
                            Dim InvNo As Integer = InvNos(I)
                            ' A zero marks a bill whose earlier insert failed, so its remaining
                            ' tables are skipped.
                            If InvNo = 0 Then Continue For

                            'End Get Unique number
                            For T As Integer = clmn To clmn
                                Dim Cmd As New SqlClient.SqlCommand
                                With Cmd
                                    .Connection = objConn
                                    ' Rows are selected by the bill's original remote number and
                                    ' year, and BillNo is replaced by @NewInvNo. The remote TS is
                                    ' saved as varbinary in TSPos, which the TOP (5) query checks
                                    ' on later runs.
                                    .CommandText = "INSERT INTO " & dsTable(T) & " (" & Columns & ", TSPos) " & _
                                                    "SELECT  " & SelectColumns & ", Convert(varbinary, " & dsTable(T) & "H.TS) AS TSPos " & _
                                                    "FROM " & pSvrDbo & "." & dsTable(T) & " AS " & dsTable(T) & "H LEFT OUTER JOIN " & dsTable(T) & " ON     " & dsTable(T) & "H.TS = " & dsTable(T) & ".TSPos " & _
                                                    "WHERE  " & dsTable(T) & "H.BillNo = @InvNo AND    " & dsTable(T) & "H.BillYear = @InvYear "
                                    With .Parameters
                                        .Clear()
                                        .AddWithValue("@InvNo", DT_.Rows(I).Item("InvNo"))
                                        .AddWithValue("@InvYear", DT_.Rows(I).Item("InvYear"))
                                        .AddWithValue("@NewInvNo", InvNo)
                                    End With
                                    Try
                                        .ExecuteNonQuery()
                                        txtDone.Text &= dsTable(T) & " Updated Successfully " & vbCrLf
                                        ProgressBar1.PerformStep()
                                        System.Windows.Forms.Application.DoEvents()
                                        TotUpdate = TotUpdate + 1
                                    Catch ex As SqlClient.SqlException
                                        txtErrors.Text &= dsTable(T) & " Fail To Update: " & ex.Message & vbCrLf
                                        TotFailed = TotFailed + 1
                                        ' Zeroing the entry makes later tables skip this bill.
                                        ' Exit For leaves only the single-pass T loop.
                                        InvNos(I) = 0
                                        Exit For
                                    End Try
                                End With
                            Next
                        Next
                        objConn.Close()
                        ProgressBar1.Visible = False
                    End If
                Next

            Next
            ' The balloon reports statement counts across all tables in DtExpTables.
            ShowNicBalloon(CDec(TotUpdate).ToString("n0") & " Items Has Updated" & vbCrLf & CDec(TotFailed).ToString("n0") & " Failed")
        End If
    End Sub

End Class
