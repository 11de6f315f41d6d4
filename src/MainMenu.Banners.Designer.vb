Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripBtnReservations As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBoxBanners As System.Windows.Forms.PictureBox
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents PanelBannersNavigator As System.Windows.Forms.Panel
    Friend WithEvents EventSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SynchTimer As System.Windows.Forms.Timer
    Friend WithEvents BWorkerSoftwareUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents LogOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryDifferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOfCollectionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatementOfCreditorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartOfAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalVoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VATReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContractorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectClassToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartnersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripBtnProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents EstimationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfitandLossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareMaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PublishAndUploadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
