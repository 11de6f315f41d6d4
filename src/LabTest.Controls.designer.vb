Partial Class LabTest
    Inherits System.Windows.Forms.Form

    Friend WithEvents nupGlobalDisc As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTotalVAT As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalTTC As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTTC As System.Windows.Forms.Label
    Friend WithEvents lblTotalVAT As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblGlobalDisc As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblLL1 As System.Windows.Forms.Label
    Friend WithEvents lblLL2 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblLL3 As System.Windows.Forms.Label
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents btnAddClient As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtTestYear As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents txtSalesmanName As System.Windows.Forms.TextBox
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents btnSalesman As System.Windows.Forms.Button
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWSale As System.Windows.Forms.CheckBox
    Friend WithEvents txtTestNo As System.Windows.Forms.TextBox
    Friend WithEvents btnViewList As System.Windows.Forms.Button
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnClientsList As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents cboProdType As System.Windows.Forms.ComboBox
    Friend WithEvents lbFamily As System.Windows.Forms.Label
    Friend WithEvents btnAddTest As System.Windows.Forms.Button
    Friend WithEvents grBxRegularNssf As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnNssf As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRegular As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddTestGroup As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnFirst As System.Windows.Forms.Button


End Class
