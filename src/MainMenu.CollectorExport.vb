' Menu, button and timer handlers for the main MDI window. Most of them attach a child form to
' this window and bring it forward, and some pass a Yes/No answer on to SoftwareConfig for file
' transfer. Send/Receive keeps its on/off state in its own menu item's Tag, and two timers start
' work that must run once, or every few ticks. The export handler rebuilds Stock.sdf and
' Inventory.sdf under the startup folder and creates their tables first. It then fills only
' Stock.sdf, using rows that the server connection objConn returns as ready-made SELECT fragments,
' and runs them in batches of up to 100.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports MultiLibrary.AlvetraClass
Imports System.Drawing.Drawing2D


Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    Private Sub SendFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFileToolStripMenuItem.Click
        ' The answer changes only the fifth argument of UploadFileToServer, True on Yes and False
        ' on No. The remote folder, the login, the password, the empty file argument and the last
        ' three flags are the same in both branches.
        If MessageBox.Show("Would You Like To Compress The File Before Send it?", "Upload", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SoftwareConfig.UploadFileToServer("updates.example/Software_Updates/" & Application.ProductName & "/other", pFtpDefaultLogin, pFtpDefaultPassword, "", True, True, False)
        Else
            SoftwareConfig.UploadFileToServer("updates.example/Software_Updates/" & Application.ProductName & "/other", pFtpDefaultLogin, pFtpDefaultPassword, "", False, True, False)
        End If
    End Sub
    Private Sub DownloadFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadFileToolStripMenuItem.Click
        ' As with sending, only the first argument follows the answer, and all three string
        ' arguments are empty in both calls.
        If MessageBox.Show("Would You Like To Decompress The File After Download it?", "Download", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SoftwareConfig.DownloadFileFromServer(True, "", "", "")
        Else
            SoftwareConfig.DownloadFileFromServer(False, "", "", "")
        End If
    End Sub

    ''' <summary>
    ''' Here the remote folder comes from pFtpDefaultAddress and has no "/other" suffix, and the
    ''' file argument is the path of the running executable rather than an empty string.
    ''' </summary>
    Private Sub PublishAndUploadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishAndUploadToolStripMenuItem.Click
        ' This program, uncompressed, into the update folder, where CheckSoftwareVersionUpdateOnline
        ' compares it and Get Latest Version downloads it.
        SoftwareConfig.UploadFileToServer(pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName, pFtpDefaultLogin, pFtpDefaultPassword, Application.ExecutablePath, False, True, False)
    End Sub

    Private Sub FTPServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServerToolStripMenuItem.Click
        ' MdiParent is set before Show so the form opens inside this window. Because this is the
        ' VB default instance, a later click reuses the open form, and Select brings it to the
        ' front.
        FtpServer.MdiParent = Me
        FtpServer.Show()
        FtpServer.Select()
    End Sub
    Private Sub ServerConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerConfigurationToolStripMenuItem.Click
        SRVConfig.MdiParent = Me
        SRVConfig.Show()
        SRVConfig.Select()
    End Sub


    Private Sub TCPServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCPServerToolStripMenuItem.Click
        TcpServer.MdiParent = Me
        TcpServer.Show()
        TcpServer.Select()
    End Sub


    Private Sub SendReceiveDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendReceiveDataToolStripMenuItem.Click
        ' Tag is the running flag: 1 means sending/receiving is on. Any other value, including the
        ' Nothing the item starts with, goes to the start branch.
        If SendReceiveDataToolStripMenuItem.Tag = 1 Then

            If MessageBox.Show("Are you sure you want to Stop Sending\Receiving Data?", "Stop", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Stopping clears the flag and restores the label and colour, sets
                ' SynchData.btnStopSynch.Tag to 1 and disables that button, hides the progress
                ' bar, and zeroes all three interval spinners.
                SendReceiveDataToolStripMenuItem.Tag = 0
                SendReceiveDataToolStripMenuItem.Text = "Send\Receive Data"
                SendReceiveDataToolStripMenuItem.ForeColor = Color.Black
                SynchData.btnStopSynch.Tag = 1
                SynchData.btnStopSynch.Enabled = False
                ToolStripProgressBar1.Visible = False
                SynchData.NupSecounds.Value = 0
                SynchData.NupMinutes.Value = 0
                SynchData.NupHours.Value = 0

            End If
        Else

            With SynchData
                ' On first use the form is shown and hidden at once so that it loads without
                ' staying visible, and it gets a one-second interval. On later starts IsLoaded is
                ' already true, so the spinners keep their current values, which are all zero
                ' after the stop branch above.
                If .IsLoaded = False Then
                    .MdiParent = Me
                    .Show()
                    .Hide()
                    .NupSecounds.Value = 1
                    .NupMinutes.Value = 0
                    .NupHours.Value = 0
                End If
            End With
            ' The menu item only records the running state here; the SynchData form is not shown
            ' again after its first load.
            ToolStripProgressBar1.Visible = True
            SendReceiveDataToolStripMenuItem.Tag = 1
            SendReceiveDataToolStripMenuItem.Text = "Stop Sending\Receiving Data"
            SendReceiveDataToolStripMenuItem.ForeColor = Color.Red

        End If
    End Sub
    Private Sub AttendanceTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttendanceTimer.Tick
        Try
            ' The character at offset 102 of pCurrentConfig is compared with 1 through VB's
            ' implicit conversion. If the string is shorter than 103 characters, or that character
            ' does not convert, the Catch turns the timer off for good. StatEndTimeIsLoaded is set
            ' before the call, so StartEndTime runs at most once however many ticks arrive.
            If pCurrentConfig.Substring(102, 1) = 1 Then
                If Not StatEndTimeIsLoaded = True Then
                    StatEndTimeIsLoaded = True
                    StartEndTime()
                End If
            End If
        Catch ex As Exception
            AttendanceTimer.Enabled = False
        End Try
    End Sub
    Private Sub SynchTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynchTimer.Tick
        ' One tick a minute: every updateDatabaseEveryMinutes minutes the website takes the stock
        ' again, unless it is still taking it.
        intUpdateStockData += 1
        ' Example with updateDatabaseEveryMinutes = 5: the counter reaches 5 on the fifth tick,
        ' goes back to 0 and starts BWorkerUpdate. If the worker is still busy, that trigger is
        ' dropped rather than queued, and counting starts again from 0.
        If intUpdateStockData >= updateDatabaseEveryMinutes Then
            intUpdateStockData = 0
            If Not BWorkerUpdate.IsBusy Then BWorkerUpdate.RunWorkerAsync()
        End If
    End Sub
    Private Sub UpdateDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateDataToolStripMenuItem.Click
        ' The three updates are called in this fixed order: suppliers, then stock, then sales.
        AlvetraClass.UpdateSuppliers()
        AlvetraClass.UpdateStock()
        AlvetraClass.UpdateSales()
    End Sub
    Private Sub CustomReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomReportToolStripMenuItem.Click
        CustomReport.MdiParent = Me
        CustomReport.Show()
        CustomReport.Select()
    End Sub

    Private Sub SalesmanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesmanToolStripMenuItem.Click
        SalesMen.MdiParent = Me
        SalesMen.Show()
        SalesMen.Select()
    End Sub

    Private Sub TestToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem1.Click
        LabTest.MdiParent = Me
        LabTest.Show()
        LabTest.Select()
    End Sub

    ''' <summary>
    ''' The button opens the same default LabTest form as the menu item, so both lead to one shared
    ''' instance.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        LabTest.MdiParent = Me
        LabTest.Show()
        LabTest.Select()
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this handler. The width fills the window minus
    ''' SideBar's width and a 20-pixel margin. If anything throws, the side bar is made visible and
    ''' CallerID is closed.
    ''' </summary>
    Private Sub CallerIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CallerIDToolStripMenuItem.Click, ToolStripBtnCalls.Click
        Try
            CallerID.MdiParent = Me
            CallerID.Show()
            CallerID.Width = Me.Width - SideBar.Width - 20
        Catch ex As Exception
            SideBar.Visible = True
            CallerID.Close()
        End Try
    End Sub

    Private Sub AnnouncementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnouncementToolStripMenuItem.Click
        Email.MdiParent = Me
        Email.Show()
        Email.Select()
    End Sub

    Private Sub RecurringServicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecurringServicesToolStripMenuItem.Click
        RecurServices.MdiParent = Me
        RecurServices.Show()
        RecurServices.Select()
    End Sub

    Private Sub ServiceCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceCategoryToolStripMenuItem.Click
        ' pFormName is set first. Closing the default form disposes it, so the next Show creates a
        ' fresh Warehouse instance, and that instance loads with "ServiceCategory" already in
        ' place.
        pFormName = "ServiceCategory"
        Warehouse.Close()
        Warehouse.MdiParent = Me
        Warehouse.Show()
        Warehouse.Select()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ' Both the Export and Import folders are created if they are missing. A failure on either
        ' one shows the message and stops before any file is touched.
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Data Collector\Export") = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Data Collector\Export")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Data Collector\Import") = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Data Collector\Import")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If
        Dim fPath As String
        Dim fName As String
        ' This path is built under Application.StartupPath, where the folders above are created,
        ' so it does not depend on the working directory.
        fPath = Application.StartupPath & "\Data Collector\Export\Stock"
        ' The previous Stock.sdf must be deleted because SqlCeEngine.CreateDatabase fails when the
        ' file already exists. If the file is locked, the delete throws and the export stops here.
        If System.IO.File.Exists(fPath & ".sdf") Then
            Try
                System.IO.File.Delete(fPath & ".sdf")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        ' The path is wrapped in single quotes inside the connection string so that the space in
        ' "Data Collector" stays part of the file name.
        fName = "Data Source='" & fPath & ".sdf" & "';"
        Try
            Dim eng As New SqlServerCe.SqlCeEngine(fName)
            eng.CreateDatabase()
            eng.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim sdfCnn As New SqlServerCe.SqlCeConnection(fName)

        ' This one list drives both the table creation below and the later copy loop. A name added
        ' here also needs a CREATE branch, a SELECT branch and an INSERT branch; otherwise that
        ' name's command text stays empty.
        Dim tblNames As New List(Of String)()
        tblNames.Add("Warehouse")
        tblNames.Add("Items")
        tblNames.Add("Stock")
        tblNames.Add("Barcode")
        tblNames.Add("Zone")
        tblNames.Add("ProdZone")
        tblNames.Add("Inventory")
        tblNames.Add("Machine")

        ' One open connection serves all the CREATE statements. The first failure closes it and
        ' skips the remaining tables, but the handler carries on to Inventory.sdf.
        sdfCnn.Open()
        For Each tbn As String In tblNames

            Dim sdfCmd As New SqlServerCe.SqlCeCommand()
            With sdfCmd
                .Connection = sdfCnn
                If tbn = "Warehouse" Then
                    .CommandText = "CREATE TABLE Warehouse (" & _
                                " WareNo int NOT NULL," & _
                                " WareName nvarchar(500) NOT NULL" & _
                                "); "
                ElseIf tbn = "Stock" Then
                    ' Stock is the only table here with a primary key, so two source rows with the
                    ' same ProdNumber make their insert batch fail.
                    .CommandText = "CREATE TABLE Stock (" & _
                                " Code bigint NOT NULL PRIMARY KEY," & _
                                " Description nvarchar(500) NOT NULL," & _
                                " Barcode nvarchar(150) NOT NULL," & _
                                " Price numeric(18,2) NOT NULL," & _
                                " PriceCurrNo int NOT NULL," & _
                                " VAT numeric(18,2) NOT NULL" & _
                                "); "
                ElseIf tbn = "Barcode" Then

                    .CommandText = "CREATE TABLE Barcode (" & _
                                " Code bigint NOT NULL," & _
                                " Barcode nvarchar(150) NOT NULL" & _
                                "); "
                ElseIf tbn = "Items" Then

                    ' Expiry and LastAccess allow NULL. The copy query below always writes NULL to
                    ' LastAccess and 0 to IsNew.
                    .CommandText = "CREATE TABLE Items (" & _
                                " Code bigint NOT NULL," & _
                                " Expiry datetime NULL," & _
                                " Quantity int NOT NULL," & _
                                " WareNo int NOT NULL," & _
                                " LastAccess datetime NULL," & _
                                " IsNew bit NULL" & _
                                "); "


                ElseIf tbn = "Zone" Then
                    .CommandText = "CREATE TABLE Zone (" & _
                                " ZoneNo int NOT NULL," & _
                                " ZoneName nvarchar(500) NOT NULL," & _
                                " WareNo int NOT NULL" & _
                                "); "
                ElseIf tbn = "ProdZone" Then
                    .CommandText = "CREATE TABLE ProdZone (" & _
                                " ProdNumber int NOT NULL," & _
                                " ZoneNo int NOT NULL," & _
                                " BinNo int NOT NULL," & _
                                " WareNo int NOT NULL" & _
                                "); "
                ElseIf tbn = "Inventory" Then
                    .CommandText = "CREATE TABLE Inventory (" & _
                                " InvNo int NOT NULL," & _
                                " InvName nvarchar(500) NOT NULL," & _
                                " InvLocked bit NULL," & _
                                " InvTypeNo int NOT NULL" & _
                                "); "

                ElseIf tbn = "Machine" Then
                    .CommandText = "CREATE TABLE Machine (" & _
                                " Id int NOT NULL," & _
                                " MachineName nvarchar(100) NOT NULL," & _
                                " MachineUsername nvarchar(100) NULL," & _
                                " MachinePassword nvarchar(100) NULL" & _
                                "); "
                End If

                Try : .ExecuteNonQuery()
                Catch ex As SqlServerCe.SqlCeException
                    MsgBox(ex.Message)
                    sdfCnn.Close()
                    Exit For
                End Try
            End With
        Next
        sdfCnn.Close()

        Dim tfPath As String
        Dim tName As String
        ' Inventory.sdf receives table definitions only; the copy loop below writes into Stock.sdf
        ' alone.
        tfPath = Application.StartupPath & "\Data Collector\Export\Inventory"
        If System.IO.File.Exists(tfPath & ".sdf") Then
            Try
                System.IO.File.Delete(tfPath & ".sdf")
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        tName = "Data Source='" & tfPath & ".sdf" & "';"
        Dim teng As New SqlServerCe.SqlCeEngine(tName)
        teng.CreateDatabase()
        teng.Dispose()
        Dim tsdfCnn As New SqlServerCe.SqlCeConnection(tName)

        tsdfCnn.Open()

        Dim invCmd As New SqlServerCe.SqlCeCommand()
        With invCmd
            .Connection = tsdfCnn
            ' InvDetails, TrsDetails and TrsWareZone each get an identity Id that starts at 1 and
            ' steps by 1, plus a StationId column. They are created here and left without rows.
            .CommandText = "CREATE TABLE InvDetails(" & _
                    " Id int NOT NULL PRIMARY KEY IDENTITY(1,1)," & _
                    " Code int NOT NULL," & _
                    " Description nvarchar(500) NOT NULL," & _
                    " Quantity int NOT NULL," & _
                    " ExpDate datetime NULL," & _
                    " Discount decimal(18, 2) NOT NULL," & _
                    " Cost decimal(18, 2) NOT NULL," & _
                    " Sale decimal(18, 2) NOT NULL," & _
                    " Vat decimal(18, 2) NOT NULL," & _
                    " WareNo int NOT NULL," & _
                    " ZoneNo int NOT NULL," & _
                    " InventoryNo int NOT NULL," & _
                    " StationId nvarchar(50) NOT NULL" & _
                    "); "
            ' Any failed CREATE here closes the connection and leaves the whole handler, so no
            ' data is copied and the completion message never appears.
            Try : .ExecuteNonQuery()
            Catch ex As SqlServerCe.SqlCeException
                MsgBox(ex.Message)
                tsdfCnn.Close()
                Exit Sub
            End Try

            .CommandText = "CREATE TABLE TrsDetails(" & _
                            " Id int NOT NULL PRIMARY KEY IDENTITY(1,1)," & _
                            " Code int NOT NULL," & _
                            " Description nvarchar(500) NOT NULL," & _
                            " Quantity int NOT NULL," & _
                            " ExpDate datetime NULL," & _
                            " Cost decimal(18, 2) NOT NULL," & _
                            " Sale decimal(18, 2) NOT NULL," & _
                            " Vat decimal(18, 2) NOT NULL," & _
                            " WareNo int NOT NULL," & _
                            " WareNo2 int NOT NULL," & _
                            " StationId nvarchar(50) NOT NULL" & _
                            "); "
            Try : .ExecuteNonQuery()
            Catch ex As SqlServerCe.SqlCeException
                MsgBox(ex.Message)
                tsdfCnn.Close()
                Exit Sub
            End Try

            .CommandText = "CREATE TABLE TrsWareZone(" & _
                    " Id int NOT NULL PRIMARY KEY IDENTITY(1,1)," & _
                    " Code int NOT NULL," & _
                    " Description nvarchar(500) NOT NULL," & _
                    " WareNo int NOT NULL," & _
                    " ZoneNo int NOT NULL," & _
                    " BinNo int NOT NULL," & _
                    " StationId nvarchar(50) NOT NULL" & _
                    "); "
            Try : .ExecuteNonQuery()
            Catch ex As SqlServerCe.SqlCeException
                MsgBox(ex.Message)
                tsdfCnn.Close()
                Exit Sub
            End Try

        End With
        tsdfCnn.Close()

        ' For each table the server returns a single text column, one row per source record, and
        ' each row is a complete SELECT of literal values ending in " UNION ALL ". For example,
        ' warehouse 3 named Main's comes back as SELECT 3, 'Main''s' UNION ALL, because REPLACE
        ' doubles each single quote inside the literal.
        For Each tbn2 As String In tblNames
            Dim sdfDa As New SqlClient.SqlDataAdapter()
            Dim sdfDt As New DataTable()
            With sdfDa
                .SelectCommand = New SqlCommand()
                With .SelectCommand
                    ' Every table reads through the shared objConn, so that connection must be
                    ' usable before this runs.
                    .Connection = objConn
                    If tbn2 = "Warehouse" Then
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(WareNo))+ ', '''+REPLACE(WareName,'''','''''')+''' UNION ALL ' FROM Warehouse; "
                    ElseIf tbn2 = "Stock" Then
                        ' Sale and VAT go through STR with a width of 20 and two decimals, so they
                        ' keep the two decimal places of the numeric(18,2) Price and VAT columns.
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(ProdNumber))+ ', '''+REPLACE(ProdName,'''','''''')+''', '+''''+ REPLACE(ProdBarcode,'''','''''')+''', '+ LTRIM(STR(Sale,20,2))+', '+ LTRIM(STR(SaleCurr))+', '+ LTRIM(STR(VAT,20,2))+' UNION ALL ' FROM Stock; "
                    ElseIf tbn2 = "Barcode" Then
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(ProdNumber))+ ', '''+ REPLACE(Barcode,'''','''''')+''' UNION ALL ' FROM Barcode; "
                    ElseIf tbn2 = "Items" Then
                        ' A non-NULL expiry is written as month-01-year, so any expiry in July
                        ' becomes '7-01-' followed by the year. A NULL expiry makes the whole
                        ' concatenation NULL, and COALESCE then substitutes a NULL datetime
                        ' literal. LastAccess is always NULL and IsNew is always 0.
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(IteNo))+ ', '+COALESCE(''''+LTRIM(MONTH(IteExpdate))+'-01-'+LTRIM(YEAR(IteExpdate))+'''','CONVERT(datetime, NULL, 103)')+', '+ LTRIM(STR(IteQty))+', '+ LTRIM(STR(IteWare))+', NULL ,0 UNION ALL ' FROM Items; "
                    ElseIf tbn2 = "Zone" Then
                        ' The source table is Zones, and its rows go into the Zone table created
                        ' above.
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(ZoneNo))+ ', '''+REPLACE(ZoneName,'''','''''')+''', '+ LTRIM(STR(WareNo))+ ' UNION ALL ' FROM Zones; "
                    ElseIf tbn2 = "ProdZone" Then
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(ProdNumber))+ ', '+ LTRIM(STR(ZoneNo))+ ', '+ LTRIM(STR(BinNo))+ ', '+ LTRIM(STR(WareNo))+ ' UNION ALL ' FROM ProdZone; "
                    ElseIf tbn2 = "Inventory" Then
                        ' Only inventories whose InvLocked is 0 or NULL are exported, so the
                        ' InvLocked value written is always 0.
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(InvNo))+ ', '''+ REPLACE(InvName,'''','''''')+''', '+ LTRIM(STR(COALESCE(InvLocked,0)))+ ', '+ LTRIM(STR(InvTypeNo))+ ' UNION ALL ' FROM Inventory WHERE COALESCE(InvLocked,0) = 0; "
                    ElseIf tbn2 = "Machine" Then
                        ' StationId from Configure goes into MachineName. MachineUsername and
                        ' MachinePassword are left out of the INSERT column list below, so they
                        ' stay NULL.
                        .CommandText = "SELECT 'SELECT '+ LTRIM(STR(Id))+ ', '''+ REPLACE(StationId,'''','''''') +''''+ ' UNION ALL ' FROM Configure; "
                    End If
                End With
                ' If the read fails, the message is shown and sdfDt stays empty, so the batch loop
                ' below runs zero times for that table.
                Try : .Fill(sdfDt)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End With


            ' Each column list must name its columns in the same order as the values in that
            ' table's SELECT fragment above.
            Dim allCmd As String = ""
            Dim comStr As String = ""
            Dim i2 As Integer = 0

            If tbn2 = "Warehouse" Then
                allCmd = "INSERT INTO Warehouse (WareNo, WareName) "
            ElseIf tbn2 = "Stock" Then
                allCmd = "INSERT INTO Stock (Code, Description, Barcode, Price, PriceCurrNo, VAT) "
            ElseIf tbn2 = "Barcode" Then
                allCmd = "INSERT INTO Barcode (Code, Barcode) "
            ElseIf tbn2 = "Items" Then
                allCmd = "INSERT INTO Items (Code, Expiry, Quantity, WareNo, LastAccess, IsNew) "
            ElseIf tbn2 = "Zone" Then
                allCmd = "INSERT INTO Zone (ZoneNo, ZoneName, WareNo) "
            ElseIf tbn2 = "ProdZone" Then
                allCmd = "INSERT INTO ProdZone (ProdNumber, ZoneNo, BinNo, WareNo) "
            ElseIf tbn2 = "Inventory" Then
                allCmd = "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) "
            ElseIf tbn2 = "Machine" Then
                allCmd = "INSERT INTO Machine (Id, MachineName) "
            End If

            ' The connection is reopened for each table and closed again after that table's
            ' batches.
            sdfCnn.Open()
            Dim sdfCmd2 As New SqlServerCe.SqlCeCommand()
            With sdfCmd2
                .Connection = sdfCnn

                ' Rows are joined with newlines and run every 100 rows, or at the last row. For
                ' example, 250 rows give batches of 100, 100 and 50. The last 12 characters
                ' removed are "UNION ALL " plus the two-character vbNewLine, which leaves the
                ' final SELECT ending in a space before " ;".
                For i As Integer = 0 To sdfDt.Rows.Count - 1
                    i2 = i2 + 1
                    comStr = comStr & sdfDt.Rows(i).Item(0) & vbNewLine
                    If i2 >= 100 Or i = sdfDt.Rows.Count - 1 Then
                        .CommandText = allCmd & comStr.Substring(0, comStr.Length - 12) & " ;"

                        Try
                            .ExecuteNonQuery()
                            i2 = 0
                            ' The buffer and the batch counter are reset only after a successful
                            ' run. On a failure the connection closes, the rest of this table's
                            ' rows are skipped, and the outer loop goes on to the next table.
                            comStr = Nothing
                            comStr = ""
                        Catch ex As SqlServerCe.SqlCeException
                            MsgBox(ex.Message)
                            sdfCnn.Close()
                            Exit For
                        End Try
                    End If
                Next
            End With
            sdfCnn.Close()
        Next

        ' This message is reached once every table has been attempted; insert or read errors for a
        ' single table were already shown in their own message boxes.
        MsgBox("Export Data Complete!")

    End Sub

End Class
