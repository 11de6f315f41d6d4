Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents BrandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DosageFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedicalInformationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenericNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TherapeuticFamilyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdPartyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientsFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuppliersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepositToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnedChecksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChecksReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOfSalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashMovementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementofAccountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpiryDatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MissingItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemsListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearlyTurnoverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentsCategoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InventoryCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NbrOfClientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
End Class
