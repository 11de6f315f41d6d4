Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatementOfAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OccupationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralLedgerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnderConstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripBtnDelivery As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnCalls As System.Windows.Forms.ToolStripButton
    Friend WithEvents CreditNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTPServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServerConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCPServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCPClientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BWorkerUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents SendReceiveDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents AttendanceTimer As System.Windows.Forms.Timer
    Friend WithEvents UpdateDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesmanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents CallerIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnouncementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecurringServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataCollectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

End Class
