' Declares the designer half of the Sale form: the constructor builds the controls through
' InitializeComponent, Dispose releases the designer's component container, and the rest declares
' the form's controls plus the adapters, tables and flags the form's other code works with. Field
' initializers run in declaration order before InitializeComponent, so the registry read and the
' Access connection object happen when the form is constructed, not when it is shown. None of the
' SQL adapters or tables is filled here; each starts empty or Nothing.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers, including the registry read and the Access connection, have already run
    ''' when this body starts, and every control field below is Nothing until InitializeComponent
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not from a finalizer, and may be
        ' Nothing if no container-owned components were added; the base call runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning another instance to one
    ''' of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents txtWareName As System.Windows.Forms.TextBox
    Friend WithEvents txtBillRef As System.Windows.Forms.TextBox
    Friend WithEvents ckBxTreatment As System.Windows.Forms.CheckBox
    Friend WithEvents PanelSaleDisc As System.Windows.Forms.Panel
    Friend WithEvents lblDiscPer As System.Windows.Forms.Label
    Friend WithEvents lblProfitPer As System.Windows.Forms.Label
    Friend WithEvents PanelSaleProfit As System.Windows.Forms.Panel
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents btnEmpList As System.Windows.Forms.Button
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalWithVAT As System.Windows.Forms.Label
    Friend WithEvents txtTotalWithVat As System.Windows.Forms.TextBox
    Friend WithEvents txtSalesmanName As System.Windows.Forms.TextBox
    Friend WithEvents btnSalesman As System.Windows.Forms.Button
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTTCusd As System.Windows.Forms.Label
    Friend WithEvents btnSearchSN As System.Windows.Forms.Button
    Friend WithEvents btnRecommendList As System.Windows.Forms.Button
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents PanelTouch As System.Windows.Forms.Panel
    Friend WithEvents PanelCateg As System.Windows.Forms.Panel
    Friend WithEvents PanelItems As System.Windows.Forms.Panel
    Friend WithEvents PanelQtyItems As System.Windows.Forms.Panel
    Friend WithEvents lblDelivery As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents btnUnsettlement As System.Windows.Forms.Button
    Friend WithEvents txtGlobalDisc As System.Windows.Forms.TextBox
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents txtClientName2 As System.Windows.Forms.TextBox
    Friend WithEvents btnPayTerms As System.Windows.Forms.Button
    Friend WithEvents btnDiscExclude As System.Windows.Forms.Button
    Friend WithEvents ckBxVoucher As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveAsJournal As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnOpenProforma As System.Windows.Forms.Button
    Friend WithEvents cboProforma As System.Windows.Forms.ComboBox
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorkerSaveAsJournal As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtBillProduct As System.Windows.Forms.TextBox
    Friend WithEvents PanelClientInfo As System.Windows.Forms.Panel
    Friend WithEvents lblScriptNo As System.Windows.Forms.Label
    Friend WithEvents txtFinancialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnHistory As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

    ''' <summary>
    ''' Must stay above AccessConnExport, whose initializer reads it. GetValue returns "Default
    ''' Value" when the value name is absent, and that text then lands in the share path; it returns
    ''' Nothing when the key itself is missing.
    ''' </summary>
    Dim Sname As String = My.Computer.Registry.GetValue(strWindowsRegistryKey, "LocationKey", "Default Value")
    ''' <summary>
    ''' Only constructed here, not opened. The Jet 4.0 provider is 32-bit only, so the process must
    ''' run as x86 for this connection to open. The path points at a share on the machine named by
    ''' Sname. Mono has no OleDb: building one there throws and its finalizer then ends the
    ''' process, so under Mono the field stays Nothing and the Access jobs fail where they open it.
    ''' </summary>
    Dim AccessConnExport As OleDbConnection = If(Type.GetType("Mono.Runtime") Is Nothing, New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=\\" + Sname + "\C\Export\Data.mdb"), Nothing)

    ''' <summary>
    ''' Each adapter is created with no commands or connection, so the form's other code must supply
    ''' them before Fill or Update.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DA1 As New SqlDataAdapter
    Dim DA3 As New SqlDataAdapter
    Dim DA10 As New SqlDataAdapter
    Dim DA23 As New SqlDataAdapter
    Dim DA24 As New SqlDataAdapter
    Dim DA52 As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DT1 As New DataTable
    Dim DTMonthYear As New DataTable
    Dim DTTotals As New DataTable
    Dim DT23 As New DataTable
    Dim DT24 As New DataTable
    ''' <summary>
    ''' Unlike the tables above, which start as empty tables with no columns, DTClientInfo, DV,
    ''' DVMonthYear and both CurrencyManagers stay Nothing until assigned, so code that reaches them
    ''' first must allow for Nothing.
    ''' </summary>
    Dim DTClientInfo As DataTable
    Dim DV As DataView
    Dim DVMonthYear As DataView
    Dim objCurrencyManager As CurrencyManager
    Dim objCurrencyMonth As CurrencyManager
    ''' <summary>
    ''' Public, so code outside the form can read or replace this table.
    ''' </summary>
    Public DTSaleSettl As New DataTable

    ''' <summary>
    ''' The 0.0 literal is a Double that converts to Decimal 0.
    ''' </summary>
    Dim TotalRest As Decimal = 0.0
    Dim TotalCost As Decimal = 0.0
    Dim UpdateDataGridView As Boolean = True
    Dim StrSql As String = " "
    Dim SelectMonth As Boolean = True
    Dim ClearGrdSett As Boolean = True
    Dim SpecialDisc As Double = 0.0
    Dim TotPoints As Integer = 0
    Dim ChkId As String = "0"
    ''' <summary>
    ''' Untyped, so it is Object and member calls on it bind late; it holds whatever progress bar
    ''' MainMenu's default instance has when this form is constructed.
    ''' </summary>
    Dim PrgsBar = MainMenu.ToolStripProgressBar1
    Public SaleNewQty As Integer = 0
    Public strTreatment As String = ""
    Public strClientType As Integer
    Dim strServerS As String = ""
    Dim strDatabaseS As String = ""

    ''' <summary>
    ''' With no As clause the constant is inferred as Integer 0.
    ''' </summary>
    Const ColBtnStock = 0
    Dim AddRowTemp As Boolean = False
    Dim ShowOnlyClient As Boolean = False
    Dim ClientWithOrg As Boolean = True
    Dim CalcOrgCoverage As Boolean = False
    Dim SaveSale As Boolean = False
    Dim SaleCurrentRate As Decimal = 1
    Dim OpenDrawer As Boolean = True
    Dim SaleWithUnits As Boolean = False
    Dim DefaultGrdSize As Point
    Public blnIsCreditNote As Boolean = False
    Dim InvTotalTTCWithoutGlobalDisc As Double = 0
    Dim decGlobDisc As Decimal
    Dim dtHold As New DataTable
    Dim MouseDownPosition As Integer = 0
    Dim MouseUpPosition As Integer = 0
    Dim IntInvNo As Integer = 0
    Dim IntInvYear As Integer = 0
    ''' <summary>
    ''' Starts True, before BackgroundWorkerSaveAsJournal has run at all.
    ''' </summary>
    Dim BackgroundWorkerComplete As Boolean = True

End Class
