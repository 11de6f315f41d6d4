Imports MultiLibrary.AlvetraClass

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The working year: DeliveryNote lists the notes of this year, and FinancialStatement sets it
    ''' to the year of the document it opens. It sits on the menu bar beside the company name.
    ''' </summary>
    Friend WithEvents nupYears As New NumericUpDown With {.Minimum = 1900, .Maximum = 9999, .Value = Now.Year, .Width = 60}
    ''' <summary>
    ''' Started by ChangeQty after prices are saved: the website takes the stock again.
    ''' </summary>
    Friend WithEvents BWorkerUpdateWebsite As New System.ComponentModel.BackgroundWorker

    Private Sub BWorkerUpdateWebsite_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkerUpdateWebsite.DoWork
        AlvetraClass.UpdateStock()
    End Sub

    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        ResetUserSecurity("", "", True)
        My.MyApplication.UserLogin()
    End Sub

    Private Sub BalanceSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceSheetToolStripMenuItem.Click, MFinancialStatement.Click
        FinancialStatement.MdiParent = Me
        FinancialStatement.Show()
        FinancialStatement.Select()
    End Sub

    Private Sub ChartOfAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartOfAccountsToolStripMenuItem.Click, MChartAcc.Click
        pStrCode = ""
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
        DeliveryNote.MdiParent = Me
        DeliveryNote.Show()
        DeliveryNote.Select()
    End Sub

End Class
