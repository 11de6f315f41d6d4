' These are the main MDI window's menu, toolbar, time-clock, update and banner handlers. Most
' handlers open a child form from My.Forms inside this window and bring it forward. Some also
' preset options or press a button so a report runs at once. Handlers that reuse one form for
' several modes set the shared AlvetraClass.pFormName and close the form first. The time clock
' reads a card code, finds the employee, shows a check-in/out dialog and opens or closes today's
' EmpTime row. A BackgroundWorker runs the online update check, and BannersTimer scrolls banner
' texts from DTBanners with play, pause, previous and next controls that share intRow and
' btnPlay.Tag.
Imports MultiLibrary.AlvetraClass
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' My.Forms returns the default instance and creates a new one once the old one is disposed, so
    ''' repeated clicks bring the same open window forward. Setting MdiParent before Show makes the
    ''' form open inside this window, and the same pattern repeats in the handlers below.
    ''' </summary>
    Private Sub SecurityToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecurityToolStripMenuItem.Click, MSecur.Click
        My.Forms.Security.MdiParent = Me
        My.Forms.Security.Show()
        My.Forms.Security.Select()
    End Sub

    ''' <summary>
    ''' Presets Movements for a grouped, per-year turnover report and runs it straight away.
    ''' </summary>
    Private Sub YearlyTurnoverToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YearlyTurnoverToolStripMenuItem.Click
        With My.Forms.Movements
            .MdiParent = Me
            .lblTitle.Text = "Yearly Turnover Report"
            .Show()
            ' The options are set after Show, so whatever the form's Load handler sets on its
            ' first showing cannot overwrite them.
            .ckBxGroup.Checked = True
            .RbtnYear.Checked = True
            ' The range runs from 01/01/2000 to December 31 of the current year.
            .DateTimePicker1.Value = CDate("01/01/2000")
            .DateTimePicker2.Value = New Date(Now.Date.Year, 12, 31)
            ' PerformClick raises the button's Click event, so the report fills with the range
            ' above without the user pressing View Details.
            .btnViewDetails.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Only the statement and clients options are preset here and no button is pressed, so the user
    ''' still starts the report.
    ''' </summary>
    Private Sub StatementofAccountToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatementofAccountToolStripMenuItem1.Click
        With My.Forms.Statements
            .MdiParent = Me
            .Show()
            .Select()
            .rBtnStatment.Checked = True
            .rBtnClients.Checked = True
        End With
    End Sub

    ''' <summary>
    ''' Unlike the statement of account, this presets the debtors and clients options and presses
    ''' View, so the debtors list appears immediately.
    ''' </summary>
    Private Sub StatementofDebtorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatementofDebtorsToolStripMenuItem.Click
        With My.Forms.Statements
            .MdiParent = Me
            .Show()
            .Select()
            .rBtnDebtors.Checked = True
            .rBtnClients.Checked = True
            .btnView.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' This is the supplier-side version of the debtors handler: creditors plus suppliers, then
    ''' View is pressed.
    ''' </summary>
    Private Sub StatementOfCreditorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatementOfCreditorsToolStripMenuItem.Click
        With My.Forms.Statements
            .MdiParent = Me
            .Show()
            .Select()
            .rBtnCreditors.Checked = True
            .rBtnSuppliers.Checked = True
            .btnView.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' No options are set here, so Statements keeps whatever options its open instance already
    ''' holds.
    ''' </summary>
    Private Sub MStatm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MStatm.Click
        With My.Forms.Statements
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MStatementofAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MStatementofAccount.Click, StatementOfAccountToolStripMenuItem.Click
        With My.Forms.AccStatement
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MTrialBalance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MTrialBalance.Click, TrialBalanceToolStripMenuItem.Click
        With My.Forms.TrialBalance
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' BankInOut is also opened by the Deposit and Returned Checks handlers, and they share one
    ''' default instance.
    ''' </summary>
    Private Sub MBankInOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBankInOut.Click
        With My.Forms.BankInOut
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MListCollPayExp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MListCollPayExp.Click, ListOfCollectionsToolStripMenuItem.Click
        With My.Forms.ListofCollect
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' One handler serves a main-menu item, a second menu item and a toolbar button.
    ''' </summary>
    Private Sub MProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MProjects.Click, ProjectsToolStripMenuItem.Click, ToolStripBtnProject.Click
        With My.Forms.Projects
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MPurchaseOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MPurchaseOrder.Click
        With My.Forms.Orders
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MProfitLoss_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MProfitLoss.Click, ProfitandLossToolStripMenuItem.Click
        With My.Forms.ProfitLoss
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MSalesman_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSalesman.Click
        With My.Forms.SalesMen
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' Both the Proforma and Prescription items open the same Proforma form.
    ''' </summary>
    Private Sub MProforma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MProforma.Click, MPrescription.Click
        With My.Forms.Proforma
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MFollowup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MFollowup.Click
        With My.Forms.Followup
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MEstimations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MEstimations.Click, EstimationsToolStripMenuItem.Click
        With My.Forms.Estimations
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MServices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MServices.Click
        With My.Forms.RecurServices
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MInventoryCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MInventoryCount.Click, InventoryCountToolStripMenuItem.Click
        With My.Forms.Inventory
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub MInventoryDiff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MInventoryDiff.Click, InventoryDifferenceToolStripMenuItem.Click
        With My.Forms.InventoryDiff
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub CashMovementsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CashMovementsToolStripMenuItem.Click, MCash.Click
        With My.Forms.Cash
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The mode is set before the form is closed and reopened. Closing a shown, non-modal form
    ''' disposes it, so the With block gets a fresh Currency instance created after pFormName
    ''' changed. An open window would otherwise stay in its earlier mode.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
        AlvetraClass.pFormName = "Bank"
        My.Forms.Currency.Close()
        With My.Forms.Currency
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub WarehouseTransferToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WarehouseTransferToolStripMenuItem.Click, MTrs.Click
        With My.Forms.WTransfer
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub LoyaltiCardsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoyaltiCardsToolStripMenuItem.Click
        With My.Forms.LCard
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub GiftCardsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GiftCardsToolStripMenuItem.Click
        With My.Forms.GCard
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' This opens the same BankInOut instance as MBankInOut with no option preset.
    ''' </summary>
    Private Sub DepositToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DepositToolStripMenuItem.Click
        With My.Forms.BankInOut
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub GlobalReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GlobalReportToolStripMenuItem.Click
        With My.Forms.BankStat
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub InfoOnChecksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChecksReportToolStripMenuItem.Click
        With My.Forms.CheckStat
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The returned-check option is set after Show, so it applies even when the form is being
    ''' loaded for the first time.
    ''' </summary>
    Private Sub ReturnedChecksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnedChecksToolStripMenuItem.Click
        With My.Forms.BankInOut
            .MdiParent = Me
            .Show()
            .Select()
            .RBtnRetCheck.Checked = True
        End With
    End Sub

    Private Sub ConsignmentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsignmentToolStripMenuItem.Click
        With My.Forms.Consignment
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub ExportQBooksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportQBooksToolStripMenuItem.Click
        With My.Forms.ExportQuickBook
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub ChangePriceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoeffecientToolStripMenuItem.Click
        With My.Forms.Coeff
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub OrderTakingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrderTakingToolStripMenuItem.Click
        With My.Forms.Orders
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The busy cursor covers closing and rebuilding FormColor, which is recreated on every click
    ''' in the same way as Currency.
    ''' </summary>
    Private Sub DisplayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayToolStripMenuItem.Click
        setMyCursor(Me, True)
        My.Forms.FormColor.Close()
        With My.Forms.FormColor
            .MdiParent = Me
            .Show()
            .Select()
        End With
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' Process.Start opens helpfile with the program associated with its type. Any exception, such
    ''' as a missing file, becomes an information box rather than a crash.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click, IndexToolStripMenuItem.Click, SearchToolStripMenuItem.Click
        Try
            Process.Start(helpfile)
        Catch ex As Exception
            MsgBox("Help file not exists" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Attention")
        End Try
    End Sub

    ''' <summary>
    ''' Puts raw image bytes into a picture box and also keeps them in the shared ImageByte field.
    ''' </summary>
    Private Sub FillPicture(ByVal pPictureBox As PictureBox, ByVal pByte() As Byte)
        Try

            ImageByte = pByte
            Dim ms As New System.IO.MemoryStream(ImageByte)
            ' The MemoryStream is left open, which Image.FromStream needs for as long as the image
            ' is in use.
            pPictureBox.Image = Image.FromStream(ms)

        Catch ex As Exception
            ' Bytes that don't form a readable image leave both ImageByte and the picture box
            ' empty rather than raising an error.
            ImageByte = Nothing
            pPictureBox.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Handles one card clock-in or clock-out. The card code is read modally and the employee and
    ''' today's state are looked up. A confirmation dialog is shown, then one SQL batch either
    ''' closes the open attendance row or opens a new one.
    ''' </summary>
    Private Sub StartEndTime()

        ' The main window is hidden while the code-entry dialog is up.
        Me.Hide()
        My.Forms.CardSwipe.lblTitle.Text = "Enter Code"
        My.Forms.CardSwipe.ShowDialog(Me)
        ' Disposing the dialog makes the next My.Forms.CardSwipe access build a new instance.
        ' pStrLCard is read after the dialog closes, so the dialog must leave the entered code
        ' there.
        My.Forms.CardSwipe.Dispose()
        ' An empty code skips everything except the StatEndTimeIsLoaded reset at the end.
        If pStrLCard <> "" Then

            Dim DA As New SqlClient.SqlDataAdapter
            Dim DT As New DataTable

            With DA
                .SelectCommand = New SqlClient.SqlCommand
                .SelectCommand.Connection = objConn
                ' The CONVERT with style 112 followed by the cast back to DateTime cuts a
                ' timestamp to midnight of its day, so both sides compare calendar days only.
                ' InOut is 0 when the employee has a row started today with no EndTime, meaning
                ' they are in. Otherwise COALESCE turns the missing result into 1.
                .SelectCommand.CommandText = "SELECT a.EmpNo, a.EmpName, COALESCE(a.EmpPicture,'') AS EmpPicture, " & _
                                            " COALESCE((SELECT 0 AS EmpNo FROM EmpTime WHERE EmpNo = a.EmpNo " & _
                                            "       AND CAST(CONVERT(char(8), StartTime, 112) AS DateTime) " & _
                                            "       =   CAST(CONVERT(char(8), GETDATE(), 112) AS DateTime) " & _
                                            "       AND EndTime IS NULL),1) AS InOut" & _
                                            " FROM Employees a WHERE a.CardNo = @Card "

                .SelectCommand.Parameters.AddWithValue("@Card", pStrLCard)
            End With
            Try
                ' A SqlException here is only shown to the user. DT then has no rows, so the code
                ' continues to the Invalid Code message.
                DA.Fill(DT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try

            ' Only the first matching row is used if several employees share the card number.
            If DT.Rows.Count <> 0 Then
                My.Forms.TimeInOut.lblName.Text = DT.Rows.Item(0)("EmpName")
                Call FillPicture(My.Forms.TimeInOut.EmpPicture, DT.Rows.Item(0)("EmpPicture"))
                Dim lblText As String = ""
                ' The integer InOut is compared with a string through late-bound conversion. For
                ' example, InOut 0 means the employee is in, so Check In is disabled and the
                ' message will say Check Out.
                If DT.Rows.Item(0)("InOut") = "0" Then
                    My.Forms.TimeInOut.btnCheckIn.Enabled = False
                    lblText = "Check Out"
                ElseIf DT.Rows.Item(0)("InOut") = "1" Then
                    My.Forms.TimeInOut.btnCheckOut.Enabled = False
                    lblText = "Check In"
                End If
                ' TimeInOut is disposed after use, so the next swipe gets a new instance with both
                ' buttons enabled again.
                My.Forms.TimeInOut.ShowDialog(Me)
                My.Forms.TimeInOut.Dispose()
                Dim CMD As New SqlClient.SqlCommand
                With CMD
                    .Connection = objConn
                    ' The batch decides close-versus-open on its own, checking again for today's
                    ' open row instead of trusting the InOut value read earlier. It also stamps
                    ' EndTime and StartTime with the server's clock.
                    .CommandText = "IF EXISTS " & _
                                    "      (SELECT EmpNo FROM EmpTime WHERE EmpNo = @EmpNo " & _
                                    "       AND CAST(CONVERT(char(8), StartTime, 112) AS DateTime) " & _
                                    "       =   CAST(CONVERT(char(8), GETDATE(), 112) AS DateTime) " & _
                                    "       AND EndTime IS NULL) " & _
                                    "BEGIN " & _
                                    " UPDATE EmpTime SET EndTime = GETDATE(), " & _
                                    " WHours = (SELECT a.NbrHours " & _
                                    "           FROM   WorkTime a INNER JOIN EmpTime b " & _
                                    "           ON Day = DATENAME(DW, b.StartTime) AND a.EmpNo = b.EmpNo " & _
                                    "           WHERE a.EmpNo = @EmpNo AND b.EndTime IS NULL " & _
                                    "           AND CAST(CONVERT(char(8), b.StartTime, 112) AS DateTime) " & _
                                    "           =   CAST(CONVERT(char(8), GETDATE(), 112) AS DateTime)) " & _
                                    " WHERE EmpNo = @EmpNo " & _
                                    "  AND CAST(CONVERT(char(8), StartTime, 112) AS DateTime) " & _
                                    " =   CAST(CONVERT(char(8), GETDATE(), 112) AS DateTime) " & _
                                    " AND EndTime IS NULL" & _
                                    " END  " & _
                                    " ELSE " & _
                                    " BEGIN" & _
                                    " INSERT INTO EmpTime (EmpNo, StartTime, EndTime) VALUES (@EmpNo, GETDATE(), NULL)" & _
                                    " END  " & _
                                    " "

                    ' WHours comes from the WorkTime row whose Day equals DATENAME(DW) of the
                    ' start time, so WorkTime.Day must hold weekday names in the session's
                    ' language; with no match WHours is NULL. That subquery takes the employee's
                    ' open row started today.
                    .Parameters.AddWithValue("@EmpNo", DT.Rows.Item(0)("EmpNo"))
                    Try
                        ' DataAdapter.Fill opens and closes the connection itself, but
                        ' ExecuteNonQuery needs it already open, so it is opened here and closed
                        ' after the Try.
                        objConn.Open()
                        .ExecuteNonQuery()
                        ' The time comes from the client clock, and the minutes are not
                        ' zero-padded, so five past nine shows as 9:5.
                        MsgBox("Your " & lblText & " Time is " & Now.Hour & ":" & Now.Minute, MsgBoxStyle.Information, "")
                    Catch ex As SqlClient.SqlException
                        MsgBox(ex.Message)
                    End Try
                    objConn.Close()
                End With

            Else
                MsgBox("Invalid Code", MsgBoxStyle.Critical, "Attention")
            End If
        End If
        ' The flag is cleared on every way out: no code, invalid code, or a completed record.
        StatEndTimeIsLoaded = False
    End Sub

    Private Sub EnterTimeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnterTimeToolStripMenuItem.Click
        StartEndTime()
        ' StartEndTime hides the menu; the attendance machine's timer leaves it hidden between cards.
        Me.Show()
    End Sub

    Private Sub TimeReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeReportToolStripMenuItem.Click
        With My.Forms.TimeManage
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' Warehouse serves titles, zones and bins. Each handler sets pFormName and closes the form so
    ''' the mode change takes effect on a fresh instance.
    ''' </summary>
    Private Sub TitlesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitlesToolStripMenuItem.Click
        AlvetraClass.pFormName = "CTitle"
        My.Forms.Warehouse.Close()
        With My.Forms.Warehouse
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub SynchronizeDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SynchronizeDataToolStripMenuItem.Click
        With My.Forms.SynchData
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub ZonesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonesToolStripMenuItem.Click
        AlvetraClass.pFormName = "Zones"
        My.Forms.Warehouse.Close()
        With My.Forms.Warehouse
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub BinsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BinsToolStripMenuItem.Click
        AlvetraClass.pFormName = "Bins"
        My.Forms.Warehouse.Close()
        With My.Forms.Warehouse
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub SaleOrderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaleOrderToolStripMenuItem.Click
        With My.Forms.SaleOrders
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub FormulasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormulasToolStripMenuItem.Click
        With My.Forms.Formulas
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    Private Sub ProformaInvoiceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProformaInvoiceToolStripMenuItem.Click
        With My.Forms.Proforma
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The forwarded sender is this item, so the shared handler sets blnGetLatestVersion to False.
    ''' </summary>
    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        GetLatestVersionToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Both items are disabled while the worker runs, which keeps RunWorkerAsync from being called
    ''' on a busy worker, where it would throw.
    ''' </summary>
    Private Sub GetLatestVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetLatestVersionToolStripMenuItem.Click
        CheckForUpdateToolStripMenuItem.Enabled = False
        CheckForUpdateToolStripMenuItem.Text = "Software is updating..."
        GetLatestVersionToolStripMenuItem.Enabled = False
        GetLatestVersionToolStripMenuItem.Text = "Software is updating..."
        ' Check for update only tells whether a newer version is there; Get Latest Version installs it.
        blnGetLatestVersion = sender Is GetLatestVersionToolStripMenuItem
        blnUpdateSystemInSilentMode = False
        BWorkerSoftwareUpdate.WorkerReportsProgress = True
        BWorkerSoftwareUpdate.WorkerSupportsCancellation = True
        ' The flags are assigned before the worker starts because DoWork reads them on a
        ' thread-pool thread.
        BWorkerSoftwareUpdate.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' This runs off the UI thread, so it must not touch controls directly. Progress goes through
    ''' ReportProgress and the result goes through strUpdateStatus.
    ''' </summary>
    Private Sub BWorkerSoftwareUpdate_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkerSoftwareUpdate.DoWork
        blnSystemIsUpdating = True
        ' ReportProgress(0) raises ProgressChanged on the UI thread at the start of the work, and
        ' WorkerReportsProgress must be True for this call.
        BWorkerSoftwareUpdate.ReportProgress(0)
        CheckSoftwareVersionUpdateOnline(blnGetLatestVersion, blnUpdateSystemInSilentMode, strUpdateStatus)
    End Sub

    ''' <summary>
    ''' RunWorkerCompleted runs on the UI thread, so the menu items can be restored here whether the
    ''' check succeeded or not.
    ''' </summary>
    Private Sub BWorkerSoftwareUpdate_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWorkerSoftwareUpdate.RunWorkerCompleted
        CheckForUpdateToolStripMenuItem.Enabled = True
        CheckForUpdateToolStripMenuItem.Text = "Check for update..."
        GetLatestVersionToolStripMenuItem.Enabled = True
        GetLatestVersionToolStripMenuItem.Text = "Get Latest Version"
        ' A non-empty status replaces the main window's title, and an empty one leaves the title
        ' as it was.
        If strUpdateStatus <> "" Then Me.Text = strUpdateStatus
        blnSystemIsUpdating = False
    End Sub

    Private Sub EventSetupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventSetupToolStripMenuItem.Click
        With My.Forms.EventSetup
            .MdiParent = Me
            .Show()
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The window is maximized only after Show, and the busy cursor stays on while the form loads.
    ''' </summary>
    Private Sub ToolStripBtnReservations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MReservations.Click, ToolStripBtnReservations.Click
        setMyCursor(Me, True)
        With My.Forms.Reservations
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With
        setMyCursor(Me, False)
    End Sub


    ''' <summary>
    ''' Starts the scrolling banner only when its picture box is visible. The label is made a child
    ''' of the picture box so its transparent background shows the picture behind the text.
    ''' </summary>
    Private Sub StartBaner()
        If PictureBoxBanners.Visible = True Then
            ' The timer is asked for 1 ms, but a Windows Forms timer fires no faster than the
            ' system timer allows, so that rate sets the scroll speed.
            BannersTimer.Interval = 1
            BannersTimer.Enabled = True
            lblTest.Text = ""
            lblTest.Parent = PictureBoxBanners
            lblTest.BackColor = Color.Transparent
            lblTest.ForeColor = Color.Blue
            lblTest.Font = New Font("Segoe UI", 10, FontStyle.Regular)
            lblTest.AutoSize = True
            lblTest.Location = New Point(1, 0)
            PictureBoxBanners.Controls.Add(lblTest)
            ' intRow always points at the next row to display, so 0 starts with the first banner.
            intRow = 0
        Else
            BannersTimer.Enabled = False
            PanelBannersNavigator.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each tick moves the label one pixel left, and only when btnPlay.Tag is 0, which means
    ''' playing.
    ''' </summary>
    Private Sub NewsTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannersTimer.Tick
        If btnPlay.Tag = 0 Then
            lblTest.Location = New Point(lblTest.Location.X - 1, lblTest.Location.Y)

            ' Because the step is exactly one pixel, the equality is reached once the label's
            ' right edge leaves the left side. For example, a 200-pixel-wide label triggers at X =
            ' -200.
            If lblTest.Location.X + lblTest.Width = 0 Then
                ' After the last row has been shown, the table is reloaded through DABanners so
                ' banners added or removed since are picked up, and display restarts at row 0.
                If intRow = DTBanners.Rows.Count Then
                    Try
                        DTBanners.Clear()
                        DABanners.Fill(DTBanners)
                    Catch ex As SqlClient.SqlException
                        MsgBox(ex.Message)
                    End Try
                    intRow = 0
                End If
                If DTBanners.Rows.Count <> 0 Then
                    lblTest.Text = DTBanners.Rows(intRow).Item("BannerText")
                    ' Colours alternate blue and red from one banner to the next.
                    If lblTest.ForeColor = Color.Blue Then
                        lblTest.ForeColor = Color.Red
                    Else
                        lblTest.ForeColor = Color.Blue
                    End If
                    intRow = intRow + 1
                Else
                    ' An empty banner table hides the strip and stops the timer, and nothing here
                    ' restarts it.
                    PictureBoxBanners.Visible = False
                    BannersTimer.Enabled = False
                End If
                ' The new text starts just off the right edge of the main window.
                lblTest.Location = New Point(Me.Width, lblTest.Location.Y)
            End If
        End If

        ' The counter advances only while the timer runs. With 1-ms ticks it hides the navigator
        ' after 40 ticks, if hiding is allowed. The test is for exactly 40, so once the count
        ' passes 40 while hiding is disallowed, the panel stays until a mouse event resets the
        ' count.
        If PanelBannersNavigator.Visible Then intHideNavPanel = intHideNavPanel + 1
        If intHideNavPanel = 40 AndAlso AllowHideNavPanel Then PanelBannersNavigator.Visible = False
    End Sub

    ''' <summary>
    ''' Any mouse entry over the banner or its buttons shows the navigator and restarts the hide
    ''' countdown.
    ''' </summary>
    Private Sub PictureBoxBanners_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxBanners.MouseEnter, PictureBoxBanners.MouseMove, PanelBannersNavigator.MouseEnter, btnPlay.MouseEnter, btnNext.MouseEnter, btnPrevious.MouseEnter
        PanelBannersNavigator.Visible = True
        intHideNavPanel = 0
    End Sub

    ''' <summary>
    ''' btnPlay.Tag is 0 while playing and 1 while paused, and the image shows the action the next
    ''' click will take.
    ''' </summary>
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If btnPlay.Tag = 0 Then
            btnPlay.Tag = 1
            btnPlay.Image = My.Resources.Play
            BannersTimer.Stop()
        ElseIf btnPlay.Tag = 1 Then
            btnPlay.Tag = 0
            btnPlay.Image = My.Resources.Pause
            BannersTimer.Start()
            intHideNavPanel = 0
        End If
    End Sub

    ''' <summary>
    ''' Pauses the ticker, then shows the banner before the one on screen. Since intRow is one past
    ''' the shown row, stepping back two gives the previous one.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        btnPlay.Tag = 1
        btnPlay.Image = My.Resources.Play
        BannersTimer.Stop()

        ' X = 0 puts the chosen text fully in view at the left while the ticker is paused.
        lblTest.Location = New Point(0, lblTest.Location.Y)

        If DTBanners.Rows.Count <> 0 Then
            ' For example, with 5 rows and row 2 shown (intRow 3), row 1 is shown and intRow
            ' becomes 2. With row 0 shown (intRow 1), the index goes to -1, wraps to row 4, and
            ' intRow becomes 5, so the next tick or Next click reloads or wraps.
            intRow = intRow - 2
            If intRow < 0 Then intRow = DTBanners.Rows.Count - 1
            lblTest.Text = DTBanners.Rows(intRow).Item("BannerText")
            intRow = intRow + 1
        End If
    End Sub

    ''' <summary>
    ''' Pauses the ticker and shows the row intRow already points at, then advances intRow past it.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        btnPlay.Tag = 1
        btnPlay.Image = My.Resources.Play
        BannersTimer.Stop()

        lblTest.Location = New Point(0, lblTest.Location.Y)

        If DTBanners.Rows.Count <> 0 Then
            ' This wraps forwards. For example, with 3 rows an intRow of 3 becomes 0.
            If intRow > DTBanners.Rows.Count - 1 Then intRow = 0
            lblTest.Text = DTBanners.Rows(intRow).Item("BannerText")
            intRow = intRow + 1
        End If
    End Sub

End Class
