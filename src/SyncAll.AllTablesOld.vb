' Copies rows from every warehouse database into the matching local tables, one table at a time.
' Each table gets a pair of tracking columns, so rows missing on either side can be found by
' comparing timestamps. For each warehouse the code first opens SynchTestConn to check that the
' server can be reached. It then runs every statement on sSynchLocalConnention and reaches the
' server tables through the pSvrDbo prefix. For each table the order is: ensure the tracking
' columns exist, read the column list, optionally delete, insert, then optionally renumber. The
' counters DeletedRec and UpdateRec, the progress bar, the log and BackgroundWorker1 cancellation
' are shared across all of these steps.
Imports System.Data.SqlClient

Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

#Region "Synch Selected Tables"

    Private Sub SyncAllTables_Old()

        ' Upper limit on how many distinct timestamps each delete or insert batch handles per
        ' table in one pass, taken from nupSynchRecords.
        Dim RecordsCount As Integer
        Dim TableNames As String
        Dim ColumnNames As String
        Dim ColumnNamesForSelect As String
        Dim NowTime As String
        ' Set while building the column list when a renumbered table has a TWareNo or WareNo2
        ' column; these decide which warehouse filters go into the WHERE text.
        Dim IsTWareNoColumn As Boolean
        Dim IsWareNo2Column As Boolean

        ' Reset only once, before the warehouse loop, so the totals logged for each warehouse also
        ' include all the warehouses already done.
        DeletedRec = 0
        UpdateRec = 0

        Application.DoEvents()

        RecordsCount = Convert.ToInt32(nupSynchRecords.Value)

        ' Fills DTWare (one row per warehouse, with ServerName, DatabaseName, WareNo and WareName)
        ' and DtImpTables (one row per table to sync). Both loops below depend on these.
        Call FillWarehousesAndTables()

        ' Each warehouse is handled on its own; a warehouse whose server can't be reached is
        ' logged and skipped.
        For WareRowIndex As Integer = 0 To DTWare.Rows.Count - 1

            'Check if connect to server with database username and password    
            If pConnWithPassword = False Then
                ' Integrated Windows login or a SQL login is chosen by pConnWithPassword; the
                ' server name goes through pGetDataSource before it is put into the string.
                SynchTestConn.ConnectionString = "Data Source= " & pGetDataSource(DTWare.Rows(WareRowIndex).Item("ServerName")) & ";Initial Catalog='" & DTWare.Rows(WareRowIndex).Item("DatabaseName") & "'; Integrated Security=True"
            Else
                SynchTestConn.ConnectionString = "Data Source= " & pGetDataSource(DTWare.Rows(WareRowIndex).Item("ServerName")) & ";Initial Catalog='" & DTWare.Rows(WareRowIndex).Item("DatabaseName") & "';User ID=SyncUser; Password=YOUR_PASSWORD;"
            End If

            Try
                ' This connection only proves the server is reachable; the sync statements
                ' themselves run on the local connection and name the server's tables through
                ' pSvrDbo.
                SynchTestConn.Open()
                ' Builds the Server.Database.dbo prefix that the SQL below puts in front of table
                ' names to read the warehouse's copy, for example SRV1.Shop.dbo.BillTitle.
                pSvrDbo = DTWare.Rows(WareRowIndex).Item("ServerName") & "." & DTWare.Rows(WareRowIndex).Item("DatabaseName") & ".dbo"
                _AddToLog(ListViewDone, "Connecting to: " & DTWare.Rows(WareRowIndex).Item("ServerName") & " Succeeded on " & Now.ToLongTimeString, False, True, False)
                Application.DoEvents()
            Catch ex As SqlException
                _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareRowIndex).Item("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                SynchTestConn.Close()
                ' An empty pSvrDbo is the marker that skips this warehouse's table loop at the
                ' check below.
                pSvrDbo = ""
            End Try

            ' Leaving here can leave SynchTestConn open; the Close calls after the warehouse loop
            ' cover that path.
            If BackgroundWorker1.CancellationPending = True Then Exit For

            If Not pSvrDbo = "" Then

                With ProgressBar1
                    .Minimum = 0
                    ' With deletes on, each table advances the bar twice (once for the delete and
                    ' once for the insert), so the maximum is twice the table count. For example,
                    ' 10 tables give 20 steps.
                    If ckBxWithDelete.Checked = True Then
                        .Maximum = DtImpTables.Rows.Count * 2
                    Else
                        .Maximum = DtImpTables.Rows.Count
                    End If
                    .Value = 0
                    .Step = 1
                End With

                Application.DoEvents()

                Dim DeletedRecords As Integer = 0
                Dim InsertedRecords As Integer = 0

                ' Stays open for the whole table loop and is closed once all tables for this
                ' warehouse are done.
                sSynchLocalConnention.Open()

                'Loop to syncronize each table
                For TableRowIndex As Integer = 0 To DtImpTables.Rows.Count - 1

                    If BackgroundWorker1.CancellationPending = True Then Exit For

                    Application.DoEvents()

                    DeletedRecords = 0
                    InsertedRecords = 0
                    TableNames = DtImpTables.Rows(TableRowIndex).Item("TableName")
                    ColumnNames = ""
                    ColumnNamesForSelect = ""
                    NowTime = Now.ToLongTimeString
                    Dim objCmdCheckColumn As New SqlCommand

                    ' Ensures the two tracking columns. TsPrimary is a timestamp that SQL Server
                    ' changes on every write to the row. TsForeign holds the TsPrimary value of
                    ' the row this one was copied from. The table name is put straight into the
                    ' ALTER text; the parameter is used only in the existence check. OBJECT_NAME
                    ' matches by name alone.
                    With objCmdCheckColumn
                        .Connection = sSynchLocalConnention
                        .CommandText = "IF NOT EXISTS (SELECT Name FROM sys.columns " & _
                                             "WHERE OBJECT_NAME(object_id) = @TableName " & _
                                             "AND Name = 'TsPrimary') " & _
                                            "BEGIN " & _
                                               "ALTER TABLE " & TableNames & " " & _
                                               "ADD TsPrimary timestamp NOT NULL, " & _
                                                   "TsForeign varbinary(max) NULL; " & _
                                            "END; "
                        .Parameters.AddWithValue("@TableName", TableNames)

                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TableNames & " " & ex.Message, False, True, True)
                        End Try

                    End With

                    ' Reads the column names to copy. Identity columns and both tracking columns
                    ' are left out, because explicit values can't be inserted into identity or
                    ' timestamp columns.
                    With DAColumns
                        .SelectCommand = New System.Data.SqlClient.SqlCommand
                        .SelectCommand.Connection = sSynchLocalConnention
                        .SelectCommand.CommandText = "SELECT Sys.Columns.Name AS ColName " & _
                                              "FROM sys.tables INNER JOIN sys.columns ON " & _
                                              "     sys.tables.object_id = sys.columns.object_id " & _
                                              "WHERE Sys.Tables.Name = @TableName AND " & _
                                              "is_identity <> 1 AND " & _
                                              "Sys.Columns.Name " & _
                                              "NOT IN ('TsPrimary', 'TsForeign')"
                        .SelectCommand.Parameters.AddWithValue("@TableName", TableNames)

                        'Get the column names from the data table excluding Identity Columns
                        DTColumns.Clear()
                        Try
                            .Fill(DTColumns)
                            Application.DoEvents()
                        Catch ex As SqlException
                            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TableNames & " " & ex.Message, False, True, True)
                        End Try

                    End With

                    IsTWareNoColumn = False
                    IsWareNo2Column = False
                    Dim IsTrsConfirmColumn As Boolean = False

                    ' Builds two comma lists in step: ColumnNames for the INSERT target and
                    ' ColumnNamesForSelect for the SELECT from the server, with an "a." prefix or
                    ' a replacement value. For example, columns BillNo and TWareNo under
                    ' renumbering give ", BillNo, TWareNo" and ", 0 AS BillNo, a.TWareNo".
                    For iRow As Integer = 0 To DTColumns.Rows.Count - 1

                        Dim ColumnName As String = DTColumns.Rows(iRow).Item("ColName")

                        ColumnNames = ColumnNames & ", " & ColumnName

                        If SynchAndRenumbering = True Then
                            If TableNames = "BillTitle" Or TableNames = "BillDetails" Or TableNames = "BillSettl" Or TableNames = "TrsTitle" Or TableNames = "TrsDetails" Or TableNames = "Orders" Then

                                ' In renumbered tables BillNo, TrsNo and TrsConfirm arrive as 0. A
                                ' BillNo or TrsNo of 0 is what the renumbering step after the
                                ' insert looks for.
                                If ColumnName = "BillNo" Or ColumnName = "TrsNo" Or ColumnName = "TrsConfirm" Then
                                    ColumnNamesForSelect = ColumnNamesForSelect & ", 0 AS " & ColumnName
                                Else
                                    ColumnNamesForSelect = ColumnNamesForSelect & ", a." & ColumnName
                                End If
                                If ColumnName = "TWareNo" Then IsTWareNoColumn = True
                                If ColumnName = "WareNo2" Then IsWareNo2Column = True
                                If ColumnName = "TrsConfirm" Then IsTrsConfirmColumn = True
                            Else
                                ColumnNamesForSelect = ColumnNamesForSelect & ", a." & ColumnName
                            End If
                        Else
                            ColumnNamesForSelect = ColumnNamesForSelect & ", a." & ColumnName
                        End If

                        Application.DoEvents()
                    Next

                    'Remove the first comma from the string
                    If ColumnNames <> "" Then ColumnNames = ColumnNames.Remove(0, 1)
                    If ColumnNamesForSelect <> "" Then ColumnNamesForSelect = ColumnNamesForSelect.Remove(0, 1)

                    ' An empty list means the table wasn't found or the column query failed, so
                    ' the table is logged and skipped with no delete or insert.
                    If ColumnNames = "" Then
                        _AddToLog(ListViewDone, "Error: No Columns Found In Table " & TableNames & " " & Now.ToLongTimeString, False, True, True)
                        Continue For
                    End If

                    'Update Table
                    Dim objCmd As New SqlCommand

                    With objCmd

                        .Connection = sSynchLocalConnention

                        ' Stock gets twice the command timeout of the other tables.
                        If TableNames.ToLower = "stock" Then
                            .CommandTimeout = 300
                        Else
                            .CommandTimeout = 150
                        End If

                        ' Exit For here leaves the table loop, not the warehouse loop; the
                        ' connections are then closed after the table loop.
                        If BackgroundWorker1.CancellationPending = True Then Exit For

                        Dim TInvNoTInvYearTWareNo_Condition As String
                        Dim TInvNoTInvYearTWareNo_ConditionNoyTrsConfirm As String
                        TInvNoTInvYearTWareNo_Condition = ""
                        TInvNoTInvYearTWareNo_ConditionNoyTrsConfirm = ""
                        ' Without renumbering both condition strings stay empty, so deletes and
                        ' inserts cover the whole table. With renumbering the base is " WHERE
                        ' TWareNo IS NOT NULL ", and equality tests on this warehouse's WareNo and
                        ' the configured WareNo2 are added when those columns exist. For example:
                        ' WHERE TWareNo IS NOT NULL AND TWareNo = 3.
                        If SynchAndRenumbering = True Then
                            TInvNoTInvYearTWareNo_Condition = " WHERE TWareNo IS NOT NULL "
                            If IsTWareNoColumn = True Then TInvNoTInvYearTWareNo_Condition &= " AND TWareNo = " & DTWare.Rows(WareRowIndex).Item("WareNo") & " "
                            If IsWareNo2Column = True Then TInvNoTInvYearTWareNo_Condition &= " AND WareNo2 = " & pDTConfig.Rows(0).Item("WareNo") & " "
                            ' The TrsConfirm = 1 filter is kept in its own string because only the
                            ' generic server-side insert SELECT uses it.
                            If IsTrsConfirmColumn = True Then TInvNoTInvYearTWareNo_ConditionNoyTrsConfirm &= " AND TrsConfirm = 1 "
                            ' If a table has neither warehouse column, both filters are dropped,
                            ' even when TWareNo IS NOT NULL or TrsConfirm was set.
                            If IsTWareNoColumn = False And IsWareNo2Column = False Then
                                TInvNoTInvYearTWareNo_Condition = ""
                                TInvNoTInvYearTWareNo_ConditionNoyTrsConfirm = ""
                            End If
                        End If

                        If ckBxWithDelete.Checked = True Then

                            ' For BillDetails under renumbering, the rows about to be deleted are
                            ' first saved in @BillDetailsSynch so their quantities can be returned
                            ' to Items after the DELETE. This reverses the subtraction the
                            ' BillDetails insert makes when rows are copied in.
                            If TableNames.ToLower = "billdetails" And SynchAndRenumbering = True Then

                                ' Steps in this batch: find local TsForeign values that are no
                                ' longer on the server (up to RecordsCount); copy those rows into
                                ' the table variable; delete them; add their summed Quantity back
                                ' to matching Items rows; and insert new Items rows for groups
                                ' with no match. For example, a deleted line of 4 units raises a
                                ' matching IteQty from 6 to 10. SET NOCOUNT ON keeps the Items
                                ' statements out of the returned row count.
                                .CommandText = "DECLARE @BillDetailsSynch TABLE (BillNo int, BillYear int , BillType varchar(50), ProdNumber int, Quantity numeric(18,2), " & _
                                    "ExpDate datetime, Discount numeric(18,2), Cost numeric(18,2), Sale numeric(18,2), Vat numeric(18,2), WareNo int, Id int, " & _
                                    "StationId varchar(50), Siz int, Col int, Treatment varchar(max), PriceId int, TInvNo int, TInvYear int, TWareNo int, TsForeign varbinary(max)) " & _
                                    "DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " & _
                                    "INSERT TOP (" & RecordsCount & ") INTO @TsTempTable (TempTsPrimary) " & _
                                    "SELECT CONVERT(bigint, COALESCE(TsForeign, 0)) FROM " & TableNames & " " & TInvNoTInvYearTWareNo_Condition & _
                                    " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TableNames & " " & TInvNoTInvYearTWareNo_Condition & ";  " & _
                                    "SET NOCOUNT ON; INSERT INTO @BillDetailsSynch (" & ColumnNames & ", TsForeign) " & _
                                    "SELECT " & ColumnNames & ", TsPrimary As TsForeign FROM " & _
                                    " " & TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & " ; " & _
                                    " SET NOCOUNT OFF; DELETE FROM " & TableNames & " FROM  " & TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & "; " & _
                                    " SET NOCOUNT ON; WITH VSumQty1 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                      "                 FROM @BillDetailsSynch " & _
                                      "                 GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                      " UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                      "FROM Items a INNER JOIN VSumQty1 b " & _
                                      "     ON    b.ProdNumber = a.IteNo " & _
                                      "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                      "     AND   b.WareNo = a.IteWare " & _
                                      "     AND   b.Siz = a.IteSiz " & _
                                      "     AND   b.Col = a.IteCol " & _
                                      "     AND   b.PriceId = a.PriceId; " & _
                                      " WITH VSumQty2 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, Sale, PriceId " & _
                                      "                 FROM @BillDetailsSynch " & _
                                      "                 GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId) " & _
                                      " INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                      "SELECT b.ProdNumber, b.SumQuantity, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.PriceId, b.Sale AS PriceNew " & _
                                      "FROM VSumQty2 b LEFT OUTER JOIN Items a " & _
                                      "     ON   b.ProdNumber = a.IteNo " & _
                                      "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                      "     AND  b.WareNo = a.IteWare " & _
                                      "     AND  b.Siz = a.IteSiz " & _
                                      "     AND  b.Col = a.IteCol " & _
                                      "     AND  b.PriceId = a.PriceId " & _
                                      "WHERE a.IteNo IS NULL; SET NOCOUNT OFF; "

                            Else

                                ' Takes up to RecordsCount local rows whose TsForeign no longer
                                ' appears among the server's TsPrimary values, and deletes them.
                                ' Without a warehouse filter the table also holds the copies of the
                                ' other warehouses and rows made here (no TsForeign): rows made here
                                ' are kept, and a copy is gone only when no warehouse has it.
                                Dim LocalCopiesCondition As String = TInvNoTInvYearTWareNo_Condition
                                ' Warehouse exclusions from ExceptOtherWarehouses are added only
                                ' when there is no warehouse filter, and they go on the
                                ' server-side half of the EXCEPT.
                                Dim OtherWarehouses As String = ""
                                If TInvNoTInvYearTWareNo_Condition = "" Then
                                    LocalCopiesCondition = " WHERE TsForeign IS NOT NULL "
                                    OtherWarehouses = ExceptOtherWarehouses(WareRowIndex, TableNames)
                                End If
                                ' COALESCE turns a NULL TsForeign into 0. In the filtered case
                                ' such rows therefore enter @TsTempTable as 0, and the DELETE join
                                ' removes them along with the other missing copies. EXCEPT returns
                                ' distinct values, so each timestamp appears in the temp table
                                ' once.
                                .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " & _
                                    "INSERT TOP (" & RecordsCount & ") INTO @TsTempTable (TempTsPrimary) " & _
                                    "SELECT CONVERT(bigint, COALESCE(TsForeign, 0)) FROM " & TableNames & " " & LocalCopiesCondition & _
                                    " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TableNames & " " & TInvNoTInvYearTWareNo_Condition & OtherWarehouses & " ; " & _
                                    " DELETE FROM " & TableNames & " FROM  " & TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & " "
                            End If

                            Try
                                ' If the test connection has dropped, this pass tries to reopen it
                                ' and skips the delete for this table; the delete runs only in the
                                ' Else branch. The insert below still runs.
                                If SynchTestConn.State <> ConnectionState.Open Then
                                    Try
                                        SynchTestConn.Open()
                                    Catch ex As SqlException
                                        _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareRowIndex).Item("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                                    End Try
                                Else
                                    Dim DeleteStart As Date
                                    DeleteStart = Now
                                    ' The batch's affected-row total counts each row twice: once
                                    ' when it goes into @TsTempTable and once when it is deleted.
                                    ' Halving gives the delete count. For example, 8 returned
                                    ' gives 4 deleted. In the BillDetails batch, the NOCOUNT
                                    ' sections keep the table-variable and Items rows out of that
                                    ' total.
                                    DeletedRecords = .ExecuteNonQuery() / 2
                                    Application.DoEvents()
                                    _AddToLog(ListViewDone, TableNames & " " & DeletedRecords & " Rows Deleted " & "- In " & DateDiff(DateInterval.Second, DeleteStart, Now) & " Seconds", False, True, False)
                                    ProgressBar1.PerformStep()
                                End If
                            Catch ex As SqlException
                                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TableNames & " " & ex.Message, False, True, True)
                            End Try

                            Application.DoEvents()

                        End If

                        If BackgroundWorker1.CancellationPending = True Then Exit For

                        ' Second try at reopening before the insert. Its State is logged first,
                        ' but the insert below is attempted whatever the result.
                        If SynchTestConn.State <> ConnectionState.Open Then

                            _AddToLog(ListViewDone, SynchTestConn.State, False, True, False)
                            Try
                                SynchTestConn.Open()
                                Application.DoEvents()
                            Catch ex As SqlException
                                _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareRowIndex).Item("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                            End Try

                        End If

                        ' The BillDetails insert runs the mirror of its delete: it copies the new
                        ' server rows, then subtracts their summed Quantity from matching Items
                        ' rows.
                        If TableNames.ToLower = "billdetails" And SynchAndRenumbering = True Then

                            'bulk insert from server
                            .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " & _
                                           "INSERT TOP (" & RecordsCount & ") INTO @TsTempTable (TempTsPrimary) " & _
                                           "SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TableNames & " " & TInvNoTInvYearTWareNo_Condition & _
                                           " EXCEPT SELECT CONVERT(bigint, TsForeign) FROM " & TableNames & " " & TInvNoTInvYearTWareNo_Condition & ";  " & _
                                           "INSERT INTO " & TableNames & " (" & ColumnNames & ", TsForeign) " & _
                                           "SELECT " & ColumnNamesForSelect & ", a.TsPrimary As TsForeign FROM " & _
                                           pSvrDbo & "." & TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsPrimary) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & ";  " & _
                                           "SET NOCOUNT ON; WITH VBDetails1 AS ( " & _
                                           "SELECT " & ColumnNamesForSelect & ", a.TsForeign FROM " & _
                                           TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsForeign) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & "), " & _
                                   "   VSumQty1 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                   "                FROM VBDetails1 " & _
                                   "                GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                   " UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                                   "FROM Items a INNER JOIN VSumQty1 b " & _
                                   "     ON    b.ProdNumber = a.IteNo " & _
                                   "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                   "     AND   b.WareNo = a.IteWare " & _
                                   "     AND   b.Siz = a.IteSiz " & _
                                   "     AND   b.Col = a.IteCol " & _
                                   "     AND   b.PriceId = a.PriceId;  " & _
                                   "WITH VBDetails2 AS ( " & _
                                   "SELECT " & ColumnNamesForSelect & ", a.TsForeign FROM " & _
                                   TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsForeign) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & "), " & _
                                   "   VSumQty2 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, Sale, PriceId " & _
                                   "                FROM VBDetails2 " & _
                                   "                GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId) " & _
                                   " INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                   "SELECT b.ProdNumber, b.SumQuantity-(b.SumQuantity*2) AS SumQuantity, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.PriceId, b.Sale AS PriceNew " & _
                                   "FROM VSumQty2 b LEFT OUTER JOIN Items a " & _
                                   "     ON   b.ProdNumber = a.IteNo " & _
                                   "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                   "     AND  b.WareNo = a.IteWare " & _
                                   "     AND  b.Siz = a.IteSiz " & _
                                   "     AND  b.Col = a.IteCol " & _
                                   "     AND  b.PriceId = a.PriceId " & _
                                   "WHERE a.IteNo IS NULL; SET NOCOUNT OFF; "

                        Else

                            'bulk insert from server
                            .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " & _
                                           "INSERT TOP (" & RecordsCount & ") INTO @TsTempTable (TempTsPrimary) " & _
                                           "SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TableNames & " " & TInvNoTInvYearTWareNo_Condition & " " & TInvNoTInvYearTWareNo_ConditionNoyTrsConfirm & _
                                           " EXCEPT SELECT CONVERT(bigint, TsForeign) FROM " & TableNames & " " & TInvNoTInvYearTWareNo_Condition & " ; " & _
                                           " INSERT INTO " & TableNames & " (" & ColumnNames & ", TsForeign) " & _
                                           "SELECT " & ColumnNamesForSelect & ", a.TsPrimary As TsForeign FROM" & _
                                           " " & pSvrDbo & "." & TableNames & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsPrimary) = b.TempTsPrimary " & TInvNoTInvYearTWareNo_Condition & " "

                        End If

                        Try
                            Dim InsertStart As Date
                            InsertStart = Now
                            ' As with the delete, the total counts the temp-table row and the
                            ' inserted row, so halving gives the inserted count (10 returned means
                            ' 5 rows). The BillDetails Items updates run under NOCOUNT ON and are
                            ' not counted.
                            InsertedRecords = .ExecuteNonQuery / 2
                            Application.DoEvents()
                            _AddToLog(ListViewDone, TableNames & " " & InsertedRecords & " Rows Inserted " & "- In " & DateDiff(DateInterval.Second, InsertStart, Now) & " Seconds", False, True, False)
                            ProgressBar1.PerformStep()
                        Catch ex As SqlException
                            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TableNames & " " & ex.Message, False, True, True)
                        End Try

                        ' Renumbering runs right after each table's insert, so its result depends
                        ' on table order in DtImpTables. Details and settlements can only copy a
                        ' number from a BillTitle or TrsTitle row that has already been given one.
                        If SynchAndRenumbering = True Then

                            Dim IsUpdateRenumbering As Boolean = False

                            If TableNames = "BillTitle" Then
                                ' New numbers continue from the highest BillNo in the current year
                                ' and follow BillDate order. For example, with a current maximum
                                ' of 120, three unnumbered titles get 121, 122 and 123, matched
                                ' back to their rows by TInvNo and TInvYear.
                                .CommandText = "DECLARE @BillNo int SELECT @BillNo = COALESCE(MAX(BillNo),0) FROM BillTitle WHERE BillYear = YEAR(GETDATE()); WITH VNewNo AS (SELECT @BillNo + ROW_NUMBER() OVER(ORDER BY BillDate) AS TBillNo, TInvNo, TInvYear " & _
                            vbTab & vbTab & vbTab & "     FROM BillTitle WHERE BillNo = 0) UPDATE BillTitle SET BillNo = b.TBillNo FROM BillTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear WHERE a.BillNo = 0 "
                                IsUpdateRenumbering = True

                            ElseIf TableNames = "BillDetails" Then
                                ' Detail rows still at 0 take the number of their title, matched
                                ' on TInvNo, TInvYear and TWareNo. If that title is still 0, the
                                ' detail keeps 0 and is picked up on a later pass.
                                .CommandText = "UPDATE BillDetails SET BillNo = b.BillNo FROM BillDetails a INNER JOIN BillTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                                IsUpdateRenumbering = True

                            ElseIf TableNames = "BillSettl" Then
                                .CommandText = "UPDATE BillSettl SET BillNo = b.BillNo FROM BillSettl a INNER JOIN BillTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                                IsUpdateRenumbering = True

                            ElseIf TableNames = "TrsTitle" Then
                                ' Same scheme as BillTitle, using TrsNo, TrsYear and TrsDate.
                                .CommandText = "DECLARE @TrsNo int SELECT @TrsNo = COALESCE(MAX(TrsNo),0) FROM TrsTitle WHERE TrsYear = YEAR(GETDATE()); WITH VNewNo AS (SELECT @TrsNo + ROW_NUMBER() OVER(ORDER BY TrsDate) AS TTrsNo, TInvNo, TInvYear " & _
                            vbTab & vbTab & vbTab & "     FROM TrsTitle WHERE TrsNo = 0) UPDATE TrsTitle SET TrsNo = b.TTrsNo FROM TrsTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear WHERE a.TrsNo = 0 "
                                IsUpdateRenumbering = True

                            ElseIf TableNames = "TrsDetails" Then
                                ' The match also requires WareNo2, so a transfer detail takes its
                                ' number only from the title with the same source and target
                                ' warehouse.
                                .CommandText = "UPDATE TrsDetails SET TrsNo = b.TrsNo FROM TrsDetails a INNER JOIN TrsTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo AND a.WareNo2 = b.WareNo2 WHERE a.TrsNo = 0 "
                                IsUpdateRenumbering = True

                            End If

                            If IsUpdateRenumbering = True Then
                                Try
                                    .ExecuteNonQuery()
                                    Application.DoEvents()
                                Catch ex As SqlException
                                    _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TableNames & " " & ex.Message, False, True, True)
                                End Try
                            End If

                        End If

                        Application.DoEvents()

                    End With

                    ' Added even when the statement failed. In that case the per-table counter
                    ' still holds the 0 it was reset to at the start of the table.
                    UpdateRec += InsertedRecords
                    DeletedRec += DeletedRecords

                Next

                ' Closes both connections opened for this warehouse before moving on to the next
                ' one.
                sSynchLocalConnention.Close()
                SynchTestConn.Close()

            End If
            _AddToLog(ListViewDone, DTWare.Rows(WareRowIndex).Item("WareName") & ": " & New Decimal(UpdateRec).ToString("n0") & " Updated " & New Decimal(DeletedRec).ToString("n0") & " Deleted" & " " & Now.ToLongTimeString, False, True, False)

            ' The plural "s" is added only when the running total is above one.
            ShowNicBalloon(New Decimal(UpdateRec).ToString("n0") & " Record" & IIf(UpdateRec > 1, "s", "") & " updated")

        Next

        ' Covers the path where the cancellation check right after connecting left the warehouse
        ' loop with the connections still open.
        sSynchLocalConnention.Close()
        SynchTestConn.Close()

    End Sub

#End Region

End Class
