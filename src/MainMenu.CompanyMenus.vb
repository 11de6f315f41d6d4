Imports System.Text.RegularExpressions
Imports MultiLibrary.AlvetraClass

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The working year: DeliveryNote lists the notes of this year, and FinancialStatement sets it
    ''' to the year of the document it opens. It sits on the menu bar beside the company name.
    ''' </summary>
    Friend WithEvents nupYears As New NumericUpDown With {.Minimum = 1900, .Maximum = 9999, .Value = Now.Year, .Width = 60}
    ''' <summary>
    ''' Started by ChangeQty after prices are saved, and every few minutes by SynchTimer: the
    ''' website takes the stock again, as Update Data asks it.
    ''' </summary>
    Private Sub BWorkerUpdate_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkerUpdate.DoWork
        ' Runs on a worker thread; an exception thrown by UpdateStock is not raised here but
        ' handed to the completed handler below as e.Error.
        AlvetraClass.UpdateStock()
    End Sub

    Private Sub BWorkerUpdate_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWorkerUpdate.RunWorkerCompleted
        ' Only a failed run is reported, with the exception's own text under the "Update Data"
        ' title; a successful run shows nothing.
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message, MsgBoxStyle.Information, "Update Data")
    End Sub

    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        ' The reset runs before UserLogin, so the login routine starts from the state this call
        ' leaves, not from the previous user's.
        ResetUserSecurity("", "", True)
        My.MyApplication.UserLogin()
    End Sub

    ''' <summary>
    ''' A new company is a new database of this server, made as Backup makes the archive databases,
    ''' with the program's own tables, views, functions and first rows (src/Database, built into
    ''' the program) and the company's name; the program then works on it.
    ''' </summary>
    Private Sub NewCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCompanyToolStripMenuItem.Click
        ' InputBox returns an empty string on Cancel, so Cancel and a name of only spaces both
        ' leave at the next line.
        Dim strCompany As String = InputBox("Enter The Name Of The New Company", "New Company", "").Trim
        If strCompany = "" Then Exit Sub
        ' The name is put in brackets and each "]" in it is doubled, so it stays part of the
        ' identifier: the name A]B gives CREATE DATABASE [A]]B].
        Dim cmdCreate As New SqlClient.SqlCommand("CREATE DATABASE [" & strCompany.Replace("]", "]]") & "] ", objConn)
        ' pServerConn is opened only after CREATE DATABASE has run, and the scripts and the name
        ' update all run on it.
        SetServerConnection(pServerName, strCompany, pDbUserName, pDbPassword)
        Try
            objConn.Open()
            cmdCreate.ExecuteNonQuery()
            ' objConn is closed as soon as the database exists, so it is not left open while the
            ' scripts run.
            objConn.Close()
            pServerConn.Open()
            Dim asmProgram As Reflection.Assembly = GetType(MainMenu).Assembly
            ' Resources are picked by their prefix and run in ordinal name order, so a script's
            ' place in the sequence comes from its name: a name ending 01 runs before one ending
            ' 02, and an uppercase letter sorts before any lowercase one.
            For Each strScript As String In asmProgram.GetManifestResourceNames().Where(Function(n) n.StartsWith("Alvetra.Database.")).OrderBy(Function(n) n, StringComparer.Ordinal)
                Using srScript As New IO.StreamReader(asmProgram.GetManifestResourceStream(strScript))
                    ' Batches end at a line holding GO, as sqlcmd reads them.
                    For Each strBatch As String In Regex.Split(srScript.ReadToEnd, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        ' Blank pieces, such as the text after a final GO, are skipped, since a
                        ' command with empty text cannot be executed.
                        If strBatch.Trim <> "" Then
                            Dim cmdBatch As New SqlClient.SqlCommand(strBatch, pServerConn)
                            ' Each batch runs as its own command; the first SqlException stops the
                            ' loop and goes to the handler below, and batches that already ran
                            ' stay in the new database.
                            cmdBatch.ExecuteNonQuery()
                        End If
                    Next
                End Using
            Next
            ' There is no WHERE clause, so every Company row the scripts left gets the name; if
            ' they left none, nothing changes and no error is raised.
            Dim cmdName As New SqlClient.SqlCommand("UPDATE Company SET Name = @Name ", pServerConn)
            cmdName.Parameters.AddWithValue("@Name", strCompany)
            cmdName.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "New Company")
            ' Both connections are closed because the failure can come while either one is open,
            ' and Close on a connection that is already closed does nothing.
            objConn.Close()
            pServerConn.Close()
            Exit Sub
        End Try
        pServerConn.Close()
        ' OpenCompany is reached only when every step above succeeded.
        OpenCompany(strCompany)
    End Sub

    ''' <summary>
    ''' Another company: one of the databases of this server, picked from a list.
    ''' </summary>
    Private Sub ChangeCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeCompanyToolStripMenuItem.Click
        Dim dtDatabases As New DataTable
        ' The four system databases are left out by name, and the list holds only the databases
        ' this login can see; Fill opens and closes objConn itself when it is closed.
        Dim daDatabases As New SqlClient.SqlDataAdapter("SELECT name FROM sys.databases WHERE name NOT IN ('master', 'model', 'msdb', 'tempdb') ORDER BY name ", objConn)
        Try
            daDatabases.Fill(dtDatabases)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim frmCompany As New Form With {.Text = "Change Company", .ClientSize = New Size(250, 40), .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog, _
                                         .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
        Dim cboCompany As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(8, 10), .Width = 160}
        ' Setting DialogResult on the button makes a click close the dialog with OK, and
        ' AcceptButton lets Enter do the same.
        Dim btnOpen As New Button With {.Text = "Open", .Location = New Point(172, 9), .Width = 70, .DialogResult = Windows.Forms.DialogResult.OK}
        frmCompany.Controls.AddRange(New Control() {cboCompany, btnOpen})
        frmCompany.AcceptButton = btnOpen
        ' With DropDownList the text is always one of the listed names; an empty table leaves it
        ' empty, and the check below then opens nothing.
        cboCompany.DataSource = dtDatabases
        cboCompany.DisplayMember = "name"
        cboCompany.ValueMember = "name"
        ' Closing the dialog with its title-bar button returns Cancel, so the current company
        ' stays.
        If frmCompany.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso cboCompany.Text <> "" Then OpenCompany(cboCompany.Text)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmCompany.Dispose()
    End Sub

    ''' <summary>
    ''' Works on the database strDatabase from now on and at the next start (registry "Data"), with
    ''' this station's settings read from it again.
    ''' </summary>
    Private Sub OpenCompany(ByVal strDatabase As String)
        ' Only the database changes; the server name and credentials stay as they are.
        ChangeConnection(pServerName, strDatabase, pDbUserName, pDbPassword)
        OriginalDatabase = strDatabase
        ' Written under the program's registry key, so the next start opens this database.
        My.Computer.Registry.SetValue(strWindowsRegistryKey, "Data", strDatabase)
        ' Emptied, so that a database without any station gets this station's first row.
        pDTConfig.Clear()
        ' This runs after the Clear, so the station settings come only from the newly opened
        ' database.
        ReconfigureSoftware(PcName)
    End Sub

    Private Sub BalanceSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceSheetToolStripMenuItem.Click, MFinancialStatement.Click
        FinancialStatement.MdiParent = Me
        FinancialStatement.Show()
        FinancialStatement.Select()
    End Sub

    Private Sub ChartOfAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartOfAccountsToolStripMenuItem.Click, MChartAcc.Click
        ' pStrCode is emptied before the dialog opens, so a code left by an earlier caller does
        ' not carry into it.
        pStrCode = ""
        ' The chart is modal; disposing it afterwards makes the next open build a new instance.
        ChartOfAccList.ShowDialog(Me)
        ChartOfAccList.Dispose()
    End Sub

    Private Sub JournalVoucherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JournalVoucherToolStripMenuItem.Click, MVoucher.Click
        Journal.MdiParent = Me
        Journal.Show()
        Journal.Select()
    End Sub

    Private Sub GeneralLedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralLedgerToolStripMenuItem.Click, MGLedger.Click
        GeneralLedger.MdiParent = Me
        GeneralLedger.Show()
        GeneralLedger.Select()
    End Sub

    Private Sub TransferAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferAccountsToolStripMenuItem.Click
        TrsAcc.MdiParent = Me
        TrsAcc.Show()
        TrsAcc.Select()
    End Sub

    Private Sub ExpensesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpensesToolStripMenuItem.Click, MExpenses.Click
        Expenses.MdiParent = Me
        Expenses.Show()
        Expenses.Select()
    End Sub

    Private Sub CreditNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteToolStripMenuItem.Click
        ' A Sale window open for plain sales is closed, so the next reference builds one for
        ' credit notes.
        If Not Sale.blnIsCreditNote Then Sale.Close()
        ' The flag is set after any Close, so it lands on the instance that Show displays; a
        ' window already in credit-note mode is reused as it is.
        Sale.blnIsCreditNote = True
        Sale.MdiParent = Me
        Sale.Show()
        Sale.Select()
    End Sub

    Private Sub ProductionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductionsToolStripMenuItem.Click
        Productions.MdiParent = Me
        Productions.Show()
        Productions.Select()
    End Sub

    Private Sub InventoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryToolStripMenuItem.Click
        ' Both values are set before ShowDialog, so they already hold these values when the modal
        ' list opens, and it is disposed once closed.
        pFormName = "Inventory"
        pProdNumber = ""
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
    End Sub

    Private Sub LicensesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicensesToolStripMenuItem.Click
        Licenses.MdiParent = Me
        Licenses.Show()
        Licenses.Select()
    End Sub

    Private Sub OccupationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OccupationsToolStripMenuItem.Click
        pFormName = "EmpType"
        ' As in the other lookup handlers, Warehouse is closed first so that a new instance starts
        ' with the pFormName set above.
        Warehouse.Close()
        Warehouse.MdiParent = Me
        Warehouse.Show()
        Warehouse.Select()
    End Sub

    Private Sub ProjectTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectTypeToolStripMenuItem.Click
        pFormName = "tbProjType"
        Warehouse.Close()
        Warehouse.MdiParent = Me
        Warehouse.Show()
        Warehouse.Select()
    End Sub

    Private Sub ProjectClassToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectClassToolStripMenuItem.Click
        pFormName = "tbProjClass"
        Warehouse.Close()
        Warehouse.MdiParent = Me
        Warehouse.Show()
        Warehouse.Select()
    End Sub

    Private Sub PartnersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartnersToolStripMenuItem.Click
        pFormName = "tbPartners"
        Warehouse.Close()
        Warehouse.MdiParent = Me
        Warehouse.Show()
        Warehouse.Select()
    End Sub

    Private Sub PicturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicturesToolStripMenuItem.Click
        Pictures.MdiParent = Me
        Pictures.Show()
        Pictures.Select()
    End Sub

    Private Sub WorkersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkersToolStripMenuItem.Click
        pFormName = "Workers"
        ' The MSup toolbar item is kept in step with the list that was last opened.
        MSup.Text = AlvetraClass.pFormName
        Suppliers.Close()
        Suppliers.MdiParent = Me
        Suppliers.Show()
        Suppliers.Select()
    End Sub

    Private Sub ContractorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContractorsToolStripMenuItem.Click
        pFormName = "Contractors"
        MSup.Text = AlvetraClass.pFormName
        Suppliers.Close()
        Suppliers.MdiParent = Me
        Suppliers.Show()
        Suppliers.Select()
    End Sub

    ''' <summary>
    ''' The profile is the one of the client shown in the Clients window, as its Info button shows.
    ''' </summary>
    Private Sub PatientProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientProfileToolStripMenuItem.Click
        Clients.MdiParent = Me
        Clients.Show()
        Clients.Select()
        ' Clients is shown and selected before the modal ClientInfo, which stays on top of it
        ' until closed and is then disposed.
        ClientInfo.ShowDialog(Me)
        ClientInfo.Dispose()
    End Sub

    Private Sub SoftwareConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareConfigurationToolStripMenuItem.Click
        SoftwareConfig.MdiParent = Me
        SoftwareConfig.Show()
        SoftwareConfig.Select()
    End Sub

    Private Sub SoftwareMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareMaintenanceToolStripMenuItem.Click
        Form1.MdiParent = Me
        Form1.Show()
        Form1.Select()
    End Sub

    Private Sub ToolStripBtnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnDelivery.Click
        Delivery.MdiParent = Me
        Delivery.Show()
        Delivery.Select()
    End Sub

    Private Sub MDeliveryNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDeliveryNote.Click
        ' Like the other windows here, DeliveryNote is reused if it is open and is only made a
        ' child of this form and brought to the front.
        DeliveryNote.MdiParent = Me
        DeliveryNote.Show()
        DeliveryNote.Select()
    End Sub

End Class
