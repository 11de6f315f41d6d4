Imports System.IO
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Station configuration"

    ''' <summary>
    ''' Gives this station (PcName) the Configure row of strFromStation, replacing its own. The
    ''' first start (MainMenu) calls it on the station chosen in its copy dialog and then reads the
    ''' configuration itself; Configure calls it with blnAsk on a station already configured, so
    ''' the user confirms first and the main menu takes the copied settings at once.
    ''' </summary>
    Public Sub CopyPcConfiguration(ByVal strFromStation As String, ByVal blnAsk As Boolean)
        If strFromStation = "" OrElse strFromStation = PcName Then Exit Sub
        If blnAsk Then
            If MessageBox.Show("Would you like to copy all the configuration of " & strFromStation & " to this station " & PcName & "?", "Copy Configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        End If
        Dim strColumns As String = "Config, WareNo, CurrNo, LaserPrinter, BarcodePrinter, ReceiptPrinter, LabelPrinter, DrawerPort, DisplayPort, DisplayMsg1, DisplayMsg2, TextOnReceipt, " & _
                                   "RoundValue, RoundUpPer, RoundDownPer, CurrNoDefault, EventServerName, LocationTypeNo, CurrNoAccount, BarcNo"
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "IF EXISTS (SELECT StationId FROM Configure WHERE StationId = @FromStation) " & _
                           "BEGIN " & _
                           "DELETE FROM Configure WHERE StationId = @StationId; " & _
                           "INSERT INTO Configure (StationId, " & strColumns & ") " & _
                           "SELECT TOP 1 @StationId, " & strColumns & " FROM Configure WHERE StationId = @FromStation ORDER BY Id; " & _
                           "END "
            .Parameters.AddWithValue("@FromStation", strFromStation)
            .Parameters.AddWithValue("@StationId", PcName)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        InsertLog(Me.Name, "Configuration of " & strFromStation & " copied to " & PcName, False)
        If blnAsk Then
            MainMenu.ReconfigureSoftware(PcName)
            MsgBox("Configuration copied.", MsgBoxStyle.Information, "Copy Configuration")
        End If
    End Sub

    Private Sub btnCopyConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyConfigure.Click
        CopyPcConfiguration(cboStations.Text, True)
    End Sub

    Private Sub btnConfigStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigStation.Click
        Configure.MdiParent = MainMenu
        Configure.Show()
        Configure.Select()
    End Sub

#End Region

#Region "Servers and databases to synchronise"

    ''' <summary>
    ''' The linked servers, shown by name; the value is the data source the connections use.
    ''' </summary>
    Private Sub FillCboServers()
        For Each cbo As ComboBox In New ComboBox() {cboFromServer, cboToServer}
            Dim dtServers As New DataTable
            Dim daServers As New SqlDataAdapter("SELECT name AS ServerName, data_source AS DataSource FROM sys.servers ORDER BY name ", objConn)
            Try
                daServers.Fill(dtServers)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
            cbo.DataSource = dtServers
            cbo.DisplayMember = "ServerName"
            cbo.ValueMember = "DataSource"
        Next
    End Sub

    Private Sub FillCboDatabases1()
        FillCboDatabases(cboFromServer, cboFromDatabase)
    End Sub

    Private Sub FillCboDatabases2()
        FillCboDatabases(cboToServer, cboToDatabase)
    End Sub

    ''' <summary>
    ''' The databases of the server chosen in cboServer, read with the user name and password of
    ''' the form.
    ''' </summary>
    Private Sub FillCboDatabases(ByVal cboServer As ComboBox, ByVal cboDatabase As ComboBox)
        Dim dtDatabases As New DataTable
        Using conn As New SqlConnection("Data Source=" & cboServer.SelectedValue & ";Initial Catalog=Master; User ID=" & txtUserName.Text & "; Password=" & txtPassword.Text & ";")
            Try
                Dim daDatabases As New SqlDataAdapter("SELECT name FROM sys.databases ORDER BY name ", conn)
                daDatabases.Fill(dtDatabases)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End Using
        cboDatabase.DataSource = dtDatabases
        cboDatabase.DisplayMember = "name"
        cboDatabase.ValueMember = "name"
    End Sub

    ''' <summary>
    ''' The tables of the source database, each with a Select box for SynchDataOld.
    ''' </summary>
    Private Sub FillGrdTables2()
        SynchConncetion1.ConnectionString = "Data Source=" & cboFromServer.SelectedValue & _
            ";Initial Catalog=" & cboFromDatabase.SelectedValue & _
            "; User ID=" & txtUserName.Text & _
            "; Password=" & txtPassword.Text & ";"
        Dim dtTables As New DataTable
        Try
            Dim daTables As New SqlDataAdapter("SELECT CONVERT(bit, 0) AS 'Select', name AS TableName FROM sys.tables WHERE name <> 'SynchTsTemp' ORDER BY name ", SynchConncetion1)
            daTables.Fill(dtTables)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With grdTables2
            .DataSource = dtTables
            .Columns("Select").Width = 45
            .Columns("TableName").ReadOnly = True
            .Columns("TableName").Width = .Width - 70
        End With
    End Sub

    ''' <summary>
    ''' The columns of strTable in the source database, without the sync columns TsPrimary and
    ''' TsForeign, joined with commas and each preceded by strPrefix ("a." gives "a.Col1, a.Col2").
    ''' </summary>
    Private Function GetTableColumns(ByVal strTable As String, ByVal strPrefix As String) As String
        Dim dtColumns As New DataTable
        Dim daColumns As New SqlDataAdapter("SELECT sys.columns.name AS ColName FROM sys.tables INNER JOIN sys.columns ON sys.tables.object_id = sys.columns.object_id " & _
                                            "WHERE sys.tables.name = @TableName AND sys.columns.name <> 'TsPrimary' AND sys.columns.name <> 'TsForeign' ORDER BY sys.columns.column_id ", SynchConncetion1)
        daColumns.SelectCommand.Parameters.AddWithValue("@TableName", strTable)
        Try
            daColumns.Fill(dtColumns)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Dim strColumns As String = ""
        For Each DR As DataRow In dtColumns.Rows
            strColumns &= ", " & strPrefix & "[" & DR("ColName") & "]"
        Next
        If strColumns <> "" Then strColumns = strColumns.Substring(2)
        Return strColumns
    End Function

#End Region

#Region "T-SQL"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefltLocation = txtSQL.Location
        DefltSize = New Point(txtSQL.Width, txtSQL.Height)
        FillGrdTables()
        FillgrdSchema()
        FillcboStations()
        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' Runs the selected text of txtSQL, or all of it. Rows go to the result tab; otherwise the
    ''' number of rows changed is shown.
    ''' </summary>
    Private Sub btnExecuteSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecuteSQL.Click
        Dim strSQL As String = IIf(txtSQL.SelectionLength > 0, txtSQL.SelectedText, txtSQL.Text)
        If strSQL.Trim = "" Then Exit Sub
        setMyCursor(Me, True)
        DTSQLResult = New DataTable
        Dim daResult As New SqlDataAdapter(strSQL, objConn)
        daResult.SelectCommand.CommandTimeout = 0
        Try
            daResult.Fill(DTSQLResult)
            If DTSQLResult.Columns.Count = 0 Then
                MsgBox("Command completed successfully.", MsgBoxStyle.Information, "T-SQL")
            Else
                grdResult.DataSource = DTSQLResult
                lblRowsCount.Text = CDec(DTSQLResult.Rows.Count).ToString("n0") & " Rows"
                TabControl1.SelectedTab = TabResult
            End If
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "T-SQL")
        End Try
        objConn.Close()
        setMyCursor(Me, False)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtSQL.Clear()
        grdResult.DataSource = Nothing
        lblRowsCount.Text = ""
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "T-SQL File|*.sql|All Files|*.*"
        dlgOpen.Title = "Open T-SQL File"
        If dlgOpen.ShowDialog() = DialogResult.OK Then txtSQL.Text = File.ReadAllText(dlgOpen.FileName)
    End Sub

    Private Sub btnShowTableRowsCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTableRowsCount.Click
        FillGrdTables()
    End Sub

    Private Sub grdTables_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdTables.MouseClick
        FillgrdColumns()
    End Sub

    Private Sub grdTables_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdTables.MouseDoubleClick
        If grdTables.CurrentRow Is Nothing Then Exit Sub
        txtSQL.Text = "SELECT * FROM [" & grdTables.CurrentRow.Cells("TableName").Value & "] "
    End Sub

    ''' <summary>
    ''' Ticking a column writes the SELECT of the ticked columns of the table.
    ''' </summary>
    Private Sub grdColumns_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdColumns.CellMouseClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 OrElse grdTables.CurrentRow Is Nothing Then Exit Sub
        grdColumns.Rows(e.RowIndex).Cells(0).Value = Not CBool(grdColumns.Rows(e.RowIndex).Cells(0).Value)
        grdColumns.EndEdit()
        Dim strColumns As String = ""
        For i As Integer = 0 To grdColumns.RowCount - 1
            If CBool(grdColumns.Rows(i).Cells(0).Value) Then strColumns &= ", [" & grdColumns.Rows(i).Cells(1).Value & "]"
        Next
        txtSQL.Text = "SELECT " & IIf(strColumns = "", "*", Mid(strColumns, 3)) & " FROM [" & grdTables.CurrentRow.Cells("TableName").Value & "] "
    End Sub

    ''' <summary>
    ''' The table whose columns grdColumns shows.
    ''' </summary>
    Private strColumnsTable As String = ""

    ''' <summary>
    ''' The columns follow the table selected, with the keys as well as with the mouse; painting
    ''' comes often, so they are read again only when the table changed.
    ''' </summary>
    Private Sub grdTables_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdTables.RowPrePaint
        If Not FormFinishLoading OrElse grdTables.SelectedCells.Count = 0 Then Exit Sub
        If strColumnsTable = grdTables.SelectedCells(0).Value & "" Then Exit Sub
        strColumnsTable = grdTables.SelectedCells(0).Value & ""
        FillgrdColumns()
    End Sub

    Private Sub btnDescribeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescribeTable.Click
        If grdTables.CurrentRow Is Nothing Then Exit Sub
        txtSQL.Text = "SELECT b.column_id, b.name AS 'Column Name', b.system_type_id, b.max_length, b.precision, b.scale, b.is_nullable, b.is_identity " & _
                      "FROM sys.tables a INNER JOIN sys.columns b ON a.object_id = b.object_id " & _
                      "WHERE a.name = N'" & CStr(grdTables.CurrentRow.Cells("TableName").Value & "").Replace("'", "''") & "' ORDER BY b.column_id "
        btnExecuteSQL.PerformClick()
    End Sub

    Private Sub btnQtyLessthan0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQtyLessthan0.Click
        txtSQL.Text = "SELECT a.IteNo, b.ProdName, a.IteQty, a.IteExpdate, a.IteWare, a.IteSiz, a.IteCol " & _
                      "FROM Items a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdNumber WHERE a.IteQty < 0 ORDER BY a.IteNo "
        btnExecuteSQL.PerformClick()
    End Sub

    ''' <summary>
    ''' The quantities on hand that differ from what the documents moved: purchased, less sold
    ''' (credit notes count negative), plus returned in, less returned out.
    ''' </summary>
    Private Sub btnDiffQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiffQty.Click
        txtSQL.Text = "WITH vMov AS (SELECT ProdNumber, SumQuantity AS Qty FROM ViewSumQtyComD " & _
                      "              UNION ALL SELECT ProdNumber, -SumQuantity FROM ViewSumQtyBillD " & _
                      "              UNION ALL SELECT ProdNumber, (CASE WHEN RetType = 'In' THEN SumQuantity ELSE -SumQuantity END) FROM ViewSumQtyRetD), " & _
                      "     vSumMov AS (SELECT ProdNumber, SUM(Qty) AS QtyMov FROM vMov GROUP BY ProdNumber) " & _
                      "SELECT a.IteNo, c.ProdName, a.QtyTot, COALESCE(b.QtyMov, 0) AS QtyMov " & _
                      "FROM ViewSumQtyItems a LEFT OUTER JOIN vSumMov b ON a.IteNo = b.ProdNumber LEFT OUTER JOIN Stock c ON a.IteNo = c.ProdNumber " & _
                      "WHERE a.QtyTot <> COALESCE(b.QtyMov, 0) ORDER BY a.IteNo "
        btnExecuteSQL.PerformClick()
    End Sub

    ''' <summary>
    ''' The items whose average cost, in the currency of their sale price, is not below it.
    ''' </summary>
    Private Sub btnDiffCostSalePrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiffCostSalePrice.Click
        txtSQL.Text = "SELECT a.ProdNumber, a.ProdName, a.AvgCost, a.AvgCostCurr, a.LastCost, a.LastCostCurr, a.Sale, a.SaleCurr " & _
                      "FROM Stock a LEFT OUTER JOIN ViewCurrToCurrRate b ON a.SaleCurr = b.CurrNo AND a.AvgCostCurr = b.CurrNo2 " & _
                      "WHERE COALESCE(a.AvgCost, 0) * COALESCE(b.CurrRate2, 1) >= COALESCE(a.Sale, 0) ORDER BY a.ProdNumber "
        btnExecuteSQL.PerformClick()
    End Sub

    Private Sub btnSelectMaxRowsItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMaxRowsItems.Click
        txtSQL.Text = "SELECT a.IteNo, b.ProdName, COUNT(*) AS NbrOfRows, SUM(a.IteQty) AS QtyTot " & _
                      "FROM Items a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdNumber GROUP BY a.IteNo, b.ProdName ORDER BY COUNT(*) DESC, a.IteNo "
        btnExecuteSQL.PerformClick()
    End Sub

    ''' <summary>
    ''' Gives the selected table the columns the synchronisation compares (TestSynch,
    ''' SynchDataOld): its row version TsPrimary, and TsForeign, where a copied row keeps the
    ''' version of its source row.
    ''' </summary>
    Private Sub btnAddTimestamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTimestamp.Click
        If grdTables.CurrentRow Is Nothing Then Exit Sub
        Dim strTable As String = grdTables.CurrentRow.Cells("TableName").Value & ""
        Dim cmdTimestamp As New SqlCommand("IF NOT EXISTS (SELECT Name FROM sys.columns WHERE OBJECT_NAME(object_id) = @TableName AND Name = 'TsPrimary') " & _
                                           "BEGIN ALTER TABLE [" & strTable.Replace("]", "]]") & "] ADD TsPrimary timestamp NOT NULL; END; " & _
                                           "IF NOT EXISTS (SELECT Name FROM sys.columns WHERE OBJECT_NAME(object_id) = @TableName AND Name = 'TsForeign') " & _
                                           "BEGIN ALTER TABLE [" & strTable.Replace("]", "]]") & "] ADD TsForeign varbinary(max) NULL; END; ", objConn)
        cmdTimestamp.Parameters.AddWithValue("@TableName", strTable)
        objConn.Open()
        Try
            cmdTimestamp.ExecuteNonQuery()
            MsgBox("Command completed successfully.", MsgBoxStyle.Information, "T-SQL")
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "T-SQL")
        End Try
        objConn.Close()
        FillgrdColumns()
    End Sub

    ''' <summary>
    ''' The source ticked below the bar, read through ODBC at the path box: the dBASE (FoxPro)
    ''' files or the CSV files of a folder, an Excel workbook or an Access database. "" when none
    ''' is ticked.
    ''' </summary>
    Private Function GetOdbcSourceConnString() As String
        If ckBxODBCFoxProw.Checked Then Return "Dsn=dBASE Files;dbq=" & txtFoxProwFilePath.Text & ";defaultdir=" & txtFoxProwFilePath.Text & ";driverid=533;maxbuffersize=2048;pagetimeout=5"
        If ckBxODBCExcel.Checked Then Return "Dsn=Excel Files;dbq=" & txtFoxProwFilePath.Text & ";driverid=1046;maxbuffersize=2048;pagetimeout=5"
        If ckBxODBCcsv.Checked Then Return "Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & txtFoxProwFilePath.Text & ";Extensions=asc,csv,tab,txt"
        If ckBxAccess.Checked Then Return "Driver={Microsoft Access Driver (*.mdb)};Dbq=" & txtFoxProwFilePath.Text
        Return ""
    End Function

    ''' <summary>
    ''' Runs txtSQL on the source ticked below the bar instead of this database; with none ticked
    ''' it is Execute SQL.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strConn As String = GetOdbcSourceConnString()
        If strConn = "" Then
            btnExecuteSQL.PerformClick()
            Exit Sub
        End If
        DTSQLResult = New DataTable
        Try
            Dim daSource As New Odbc.OdbcDataAdapter(txtSQL.Text, strConn)
            daSource.Fill(DTSQLResult)
            grdResult.DataSource = DTSQLResult
            lblRowsCount.Text = CDec(DTSQLResult.Rows.Count).ToString("n0") & " Rows"
            TabControl1.SelectedTab = TabResult
        Catch ex As Odbc.OdbcException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "T-SQL")
        End Try
    End Sub

    ''' <summary>
    ''' Copies every table of the ticked source into the table of the same name of this database,
    ''' in place of its rows, and lists what each copy did.
    ''' </summary>
    Private Sub btnImportToSQLData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportToSQLData.Click
        Dim strConn As String = GetOdbcSourceConnString()
        If strConn = "" Then Exit Sub
        Using connSource As New Odbc.OdbcConnection(strConn)
            Try
                connSource.Open()
                For Each drTable As DataRow In connSource.GetSchema("Tables").Rows
                    Dim strTable As String = drTable("TABLE_NAME").ToString
                    Dim dtTable As New DataTable, strError As String = ""
                    Dim daTable As New Odbc.OdbcDataAdapter("SELECT * FROM [" & strTable & "]", connSource)
                    daTable.Fill(dtTable)
                    Dim intRows As Integer = dtTable.Rows.Count
                    EmptyTable(strTable, objConn, strError)
                    If strError = "" Then CopyDataToSQLTable(dtTable, strTable, objConn, strError)
                    txtSQL.Text &= strTable & ": " & IIf(strError = "", intRows & " Rows", strError) & vbCrLf
                Next
            Catch ex As Exception
                ' Mono's ODBC has no table list (GetSchema fails there).
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Import")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The dBASE and CSV files are read from their folder, a workbook or Access database from its
    ''' file.
    ''' </summary>
    Private Sub btnBrowseDataPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDataPath.Click
        If ckBxODBCFoxProw.Checked Or ckBxODBCcsv.Checked Then
            Dim dlgFolder As New FolderBrowserDialog
            If dlgFolder.ShowDialog() = DialogResult.OK Then txtFoxProwFilePath.Text = dlgFolder.SelectedPath
        Else
            Dim dlgOpen As New OpenFileDialog
            dlgOpen.Filter = "Excel File|*.xls|Access Database|*.mdb|All Files|*.*"
            dlgOpen.Title = "Data Path"
            If dlgOpen.ShowDialog() = DialogResult.OK Then txtFoxProwFilePath.Text = dlgOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' A starter query for the source ticked, as MySQL Server gives one: the STOCK file of the
    ''' folder, or the first sheet of the workbook.
    ''' </summary>
    Private Sub ckBxODBCFoxProw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxODBCFoxProw.CheckedChanged, ckBxODBCExcel.CheckedChanged
        If sender Is ckBxODBCFoxProw And ckBxODBCFoxProw.Checked Then txtSQL.Text = "SELECT * FROM STOCK"
        If sender Is ckBxODBCExcel And ckBxODBCExcel.Checked Then txtSQL.Text = "SELECT * FROM [Sheet1$]"
    End Sub

    Private Sub grdResult_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdResult.DataError
        'Do not remove this line of code
    End Sub

    ''' <summary>
    ''' Writes the rows of grd as INSERT statements into a .sql file: into the table strTableName
    ''' (asked for when empty), with the column names when blnWithColumns, and a GO line after every
    ''' intBatch rows. The file is asked for when strFileName is empty.
    ''' </summary>
    Private Sub ExportDataToSQLScript(ByVal grd As DataGridView, ByVal blnWithColumns As Boolean, ByVal strTableName As String, ByVal strFileName As String, ByVal intBatch As Integer)
        If grd.RowCount = 0 Then Exit Sub
        If strTableName = "" Then strTableName = InputBox("Table name:", "Export Data AS SQL Query", IIf(grdTables.CurrentRow Is Nothing, "", grdTables.CurrentRow.Cells("TableName").Value & ""))
        If strTableName = "" Then Exit Sub
        If strFileName = "" Then
            Dim dlgSave As New SaveFileDialog
            dlgSave.Filter = "T-SQL File|*.sql"
            dlgSave.FileName = strTableName & ".sql"
            If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
            strFileName = dlgSave.FileName
        End If
        Dim strColumns As String = ""
        For Each col As DataGridViewColumn In grd.Columns
            strColumns &= ", [" & col.DataPropertyName & "]"
        Next
        strColumns = strColumns.Substring(2)
        Using sw As New StreamWriter(strFileName, False, System.Text.Encoding.UTF8)
            For i As Integer = 0 To grd.RowCount - 1
                If grd.Rows(i).IsNewRow Then Continue For
                Dim strValues As String = ""
                For Each cell As DataGridViewCell In grd.Rows(i).Cells
                    If cell.Value Is Nothing OrElse IsDBNull(cell.Value) Then
                        strValues &= ", NULL"
                    ElseIf TypeOf cell.Value Is Date Then
                        strValues &= ", '" & CDate(cell.Value).ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    ElseIf TypeOf cell.Value Is Boolean Then
                        strValues &= ", " & IIf(cell.Value, 1, 0)
                    ElseIf IsNumeric(cell.Value) AndAlso Not TypeOf cell.Value Is String Then
                        strValues &= ", " & Convert.ToString(cell.Value, Globalization.CultureInfo.InvariantCulture)
                    Else
                        strValues &= ", N'" & cell.Value.ToString.Replace("'", "''") & "'"
                    End If
                Next
                sw.WriteLine("INSERT INTO [" & strTableName & "]" & IIf(blnWithColumns, " (" & strColumns & ")", "") & " VALUES (" & strValues.Substring(2) & ");")
                If intBatch > 0 AndAlso (i + 1) Mod intBatch = 0 Then sw.WriteLine("GO")
            Next
            sw.WriteLine("GO")
        End Using
        MsgBox("Export Data Complete!", MsgBoxStyle.Information, "Export")
    End Sub

#End Region

#Region "Network"

    Private Sub btnGetHostName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetHostName.Click
        txtSQL.Text = txtSQL.Text & fnGetHostNameFromIpAddress(txtIpHostName.Text) & vbCrLf
    End Sub

    Private Sub btnTestIPHostNamePort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestIPHostNamePort.Click
        txtSQL.Text = txtSQL.Text & fnCheckPortNo(txtIpHostName.Text, txtPortNo.Text) & vbCrLf
    End Sub

    Private Sub btnGetAllComputersOnNetwork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAllComputersOnNetwork.Click
        GetAllComputersOnNetwork(txtIpHostName.Text)
    End Sub

    ''' <summary>
    ''' The address this network has outside, as the service that My.Settings.ExternalIpAddressUrl
    ''' names answers it; a failure is written in its place, as the lookups beside it do.
    ''' </summary>
    Private Sub btnGetExternalIpAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetExternalIpAddress.Click
        Try
            Dim wcIp As New Net.WebClient
            txtSQL.Text = txtSQL.Text & "External IP Address: " & wcIp.DownloadString(My.Settings.ExternalIpAddressUrl).Trim & vbCrLf
            wcIp.Dispose()
        Catch ex As Exception
            txtSQL.Text = txtSQL.Text & ex.Message & vbCrLf
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' As Help > Send File, uncompressed.
        SoftwareConfig.UploadFileToServer(pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName & "/other", pFtpDefaultLogin, pFtpDefaultPassword, "", False, True, False)
    End Sub

    Private Sub btnHelpFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpFile.Click
        Try
            Process.Start(helpfile)
        Catch ex As Exception
            MsgBox("Help file not exists" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Attention")
        End Try
    End Sub

#End Region

End Class
