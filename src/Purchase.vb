' Declares the purchase form's designer-managed controls, along with the adapters, tables, flags
' and column indexes that its other partial parts share. Dispose releases the designer's component
' container before the base form tears down its window. Field initializers run in declaration
' order when an instance is built, so the registry lookup finishes before the Jet connection
' string is assembled from it. Adapters and tables start empty, and flags start with the values
' given here or False.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True), not on the
        ' finalizer path. The Nothing check covers a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still frees its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses, and assigning a new control to one
    ''' of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents txtTotOffers As System.Windows.Forms.TextBox
    Friend WithEvents lblTotOffers As System.Windows.Forms.Label
    Friend WithEvents btnSuppliersList As System.Windows.Forms.Button
    Friend WithEvents txtTotInvoice As System.Windows.Forms.TextBox
    Friend WithEvents lblTotInv As System.Windows.Forms.Label
    Friend WithEvents lblExpenses As System.Windows.Forms.Label
    Friend WithEvents txtShipping As System.Windows.Forms.TextBox
    Friend WithEvents GrpBxType As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnForeign As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnLocal As System.Windows.Forms.RadioButton
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents cboImportSale As System.Windows.Forms.ComboBox
    Friend WithEvents lblVAT As System.Windows.Forms.Label
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents lblTravel As System.Windows.Forms.Label
    Friend WithEvents txtTravel As System.Windows.Forms.TextBox
    Friend WithEvents btnDelSale As System.Windows.Forms.Button
    Friend WithEvents btnDelOrder As System.Windows.Forms.Button
    Friend WithEvents cboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents btnOrder As System.Windows.Forms.Button
    Friend WithEvents btnTurnover As System.Windows.Forms.Button
    Friend WithEvents ckBxPutAway As System.Windows.Forms.CheckBox
    Friend WithEvents PnlShipp As System.Windows.Forms.Panel
    Friend WithEvents lblTotSale As System.Windows.Forms.Label
    Friend WithEvents txtTotalSale As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalWithVat As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeTotals As System.Windows.Forms.Button
    Friend WithEvents grdExpDetails As System.Windows.Forms.DataGridView
    Friend WithEvents GrBxItemExpenses As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnExpenses As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnItems As System.Windows.Forms.RadioButton
    Friend WithEvents GrBxSupType As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnContractors As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWorkers As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSuppliers As System.Windows.Forms.RadioButton
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents btnPayTerms As System.Windows.Forms.Button
    Friend WithEvents nupProfitPer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblProfitPercent2 As System.Windows.Forms.Label
    Friend WithEvents lblProfitPer As System.Windows.Forms.Label
    Friend WithEvents lblRound As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRoundValue As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveAsJournal As System.Windows.Forms.Button
    Friend WithEvents btnSaveAllAsJournal As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnMissingZone As System.Windows.Forms.Button

#Region "Variables declaration"

#Region " Constants "

    ''' <summary>
    ''' Zero-based column positions kept as fixed numbers, so any column reorder must be mirrored
    ''' here; a column inserted before position 5 would push ColCboVol to 6 and every later constant
    ''' up by one.
    ''' </summary>
    Private Const ColBtnStock As Integer = 0
    Private Const ColCboVol As Integer = 5
    Private Const ColCboSaleCurr As Integer = 16

    Private Const ColCboSize As Integer = 17
    Private Const ColCboColor As Integer = 18
    Private Const ColCboWarehouse As Integer = 19

    Private Const ColBtnDelete As Integer = 22

#End Region

    ''' <summary>
    ''' Read once per form instance, before the Jet connection below splices it into its UNC path.
    ''' When the value name is absent, GetValue returns the "Default Value" text, and that text
    ''' becomes the server name. The Object-to-String assignment relies on Option Strict being off.
    ''' </summary>
    Private Sname As String = My.Computer.Registry.GetValue(AlvetraClass.strWindowsRegistryKey, "LocationKey", "Default Value")
    Private blnOut As Boolean

    ''' <summary>
    ''' The branch's exported sale, read through Jet. Mono has no OleDb (building one there ends the
    ''' process from its finalizer), so under Mono the field stays Nothing.
    ''' </summary>
    Private AccessConnImport As OleDb.OleDbConnection = If(Type.GetType("Mono.Runtime") Is Nothing, New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=\\" & Sname & "\C\Export\Data.mdb"), Nothing)

    ''' <summary>
    ''' In VB each name in a comma list declared As New gets its own instance, so these are four
    ''' separate adapters rather than one shared object.
    ''' </summary>
    Private DA1, _
            DA5, _
            DA20, _
            DA21 As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Likewise four distinct, empty DataTables.
    ''' </summary>
    Private DTNoYear, _
            DT9, _
            DT20, _
            DT21 As New DataTable

    Public DVP As DataView
    Public objCurrencyManagerP As CurrencyManager

    Private DSVol As DataSet

    ''' <summary>
    ''' Starts True, unlike blnOut and AddRowTemp, which default to False.
    ''' </summary>
    Private UpdateDataGridView As Boolean = True
    ''' <summary>
    ''' With no As clause this is an Object field, so members used through it bind late; it captures
    ''' the control reference at construction time, not any later replacement.
    ''' </summary>
    Private PrgsBar = MainMenu.ToolStripProgressBar1

    Private AddRowTemp As Boolean

    Private DAExpDetails As New SqlClient.SqlDataAdapter

    Private DTExpDetails As DataTable

    ''' <summary>
    ''' Starts False until set elsewhere in the class.
    ''' </summary>
    Private pFormFinishLoading As Boolean

    Private CountToModify As Integer

    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Private dblComTotalTTC As Double

    Public ImportedOrderNo As String

    Public DTItemsNotPurchased As DataTable

    Private DAAcc As New SqlClient.SqlDataAdapter
    Private DTAcc As New DataTable

    Private UpdateGrid As Boolean = True
    ''' <summary>
    ''' Defaults to Point (0,0) until assigned.
    ''' </summary>
    Private cellInError As System.Drawing.Point

#End Region

End Class
