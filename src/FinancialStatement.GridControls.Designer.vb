Partial Class FinancialStatement
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents txtWarehouseNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ckName As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents txtTotalProfit As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCash As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalAssets As System.Windows.Forms.TextBox
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents rbtnTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotalPartners As System.Windows.Forms.TextBox
    Friend WithEvents lblPartners As System.Windows.Forms.Label
    Friend WithEvents ckCreditors As System.Windows.Forms.CheckBox
    Friend WithEvents ckDebtors As System.Windows.Forms.CheckBox
    Friend WithEvents ckCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents ckTotalCash As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckProfitAndLoss As System.Windows.Forms.CheckBox
    Friend WithEvents ckPercentage As System.Windows.Forms.CheckBox
End Class
