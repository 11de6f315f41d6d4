' Sets up the main menu form: the constructor builds the designer controls, Dispose releases the
' designer's component container before the base form, and the fields hold the menu items and form
' state. Each menu entry is created as a field with its caption and declared WithEvents, so
' handlers can attach to it through Handles clauses. VB runs field initializers before the
' statements of the constructor, so the screen size, the banner adapter and every flag already
' exist when InitializeComponent runs. Each Boolean flag and counter starts at False or zero.
Imports MultiLibrary.AlvetraClass
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.Control
Imports System.Drawing.Printing
Imports System.Resources
Imports System.Net.Configuration
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only calls InitializeComponent; by this point every field below has already been initialized
    ''' in declaration order.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, and disposing is False
        ' when called from a finalizer, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' These items are created here rather than by the designer, and the string is the visible
    ''' caption; WithEvents lets a method handle their Click through a Handles clause on the field
    ''' name.
    ''' </summary>
    Public WithEvents MSale As New ToolStripMenuItem("Sales")
    Public WithEvents MPurch As New ToolStripMenuItem("Purchases")
    Public WithEvents MRet As New ToolStripMenuItem("Returns")
    Public WithEvents MDest As New ToolStripMenuItem("Destructions")
    Public WithEvents MRec As New ToolStripMenuItem("Receipts")
    Public WithEvents MPay As New ToolStripMenuItem("Payments")
    Public WithEvents MStock As New ToolStripMenuItem("Stock")
    Public WithEvents MStatm As New ToolStripMenuItem("Statements")
    Public WithEvents MSaleL As New ToolStripMenuItem("List of Sales")
    Public WithEvents MItemsL As New ToolStripMenuItem("Items List")
    Public WithEvents MMov As New ToolStripMenuItem("Movements")
    Public WithEvents MCli As New ToolStripMenuItem("Clients")
    Public WithEvents MEmp As New ToolStripMenuItem("Employees")
    Public WithEvents MSup As New ToolStripMenuItem("Suppliers")
    Public WithEvents MOrg As New ToolStripMenuItem("Organizations")
    Public WithEvents MCurr As New ToolStripMenuItem("Currency")
    Public WithEvents MConfig As New ToolStripMenuItem("Configure")
    Public WithEvents MPBal As New ToolStripMenuItem("Previous Balance")
    Public WithEvents MVat As New ToolStripMenuItem("Statement of VAT")
    Public WithEvents MWare As New ToolStripMenuItem("Warehouses")
    Public WithEvents MSecur As New ToolStripMenuItem("Security")
    Public WithEvents MCash As New ToolStripMenuItem("Cash")
    Public WithEvents MTyp As New ToolStripMenuItem("Type")
    Public WithEvents MCount As New ToolStripMenuItem("Countries")
    Public WithEvents MBrand As New ToolStripMenuItem("Brands")
    Public WithEvents MFam As New ToolStripMenuItem("Therapeutic Family")
    Public WithEvents MGen As New ToolStripMenuItem("Generics")
    Public WithEvents MPurchT As New ToolStripMenuItem("Purchase Type")
    Public WithEvents MPurchL As New ToolStripMenuItem("Purchase Limit")
    Public WithEvents MForm As New ToolStripMenuItem("Dosage Form")
    Public WithEvents MWtVol As New ToolStripMenuItem("Weight and Volume")
    Public WithEvents MChangePrice As New ToolStripMenuItem("Change Price")
    Public WithEvents MReservations As New ToolStripMenuItem("Reservations")
    Public WithEvents MTrs As New ToolStripMenuItem("Warehouse Transfer")
    Public WithEvents MChartAcc As New ToolStripMenuItem("Chart of Accounts")
    Public WithEvents MVoucher As New ToolStripMenuItem("Journal Voucher")
    Public WithEvents MStatementofAccount As New ToolStripMenuItem("Statement of Account")
    Public WithEvents MTrialBalance As New ToolStripMenuItem("Trial Balance")
    ''' <summary>
    ''' VB string literals have no escape sequences, so the backslash appears in the caption exactly
    ''' as written.
    ''' </summary>
    Public WithEvents MExpenses As New ToolStripMenuItem("Expenses\Pay To")
    Public WithEvents MGLedger As New ToolStripMenuItem("General Ledger")
    Public WithEvents MBankInOut As New ToolStripMenuItem("Bank In/Out")
    Public WithEvents MListCollPayExp As New ToolStripMenuItem("List of Coll/Pay/Exp")
    Public WithEvents MProjects As New ToolStripMenuItem("Projects")
    Public WithEvents MPurchaseOrder As New ToolStripMenuItem("Purchase Order")
    Public WithEvents MProfitLoss As New ToolStripMenuItem("Profit and Loss")
    Public WithEvents MSalesman As New ToolStripMenuItem("Salesman")
    Public WithEvents MProforma As New ToolStripMenuItem("Proforma")
    Public WithEvents MPrescription As New ToolStripMenuItem("Prescription")
    Public WithEvents MFollowup As New ToolStripMenuItem("Follow up")
    Public WithEvents MEstimations As New ToolStripMenuItem("Estimations")
    Public WithEvents MServices As New ToolStripMenuItem("Services")
    Public WithEvents MInventoryCount As New ToolStripMenuItem("Inventory")
    Public WithEvents MInventoryDiff As New ToolStripMenuItem("Inventory Diff.")
    Public WithEvents MFinancialStatement As New ToolStripMenuItem("Financial Statement")
    Public WithEvents MDeliveryNote As New ToolStripMenuItem("Delivery Note")

    ''' <summary>
    ''' Read once, when the form instance is constructed, from the primary screen's full bounds
    ''' (taskbar area included); a later resolution change or another monitor does not update these
    ''' values.
    ''' </summary>
    Private Rheight As Integer = My.Computer.Screen.Bounds.Height 'get hight of screen'
    Private Rwidth As Integer = My.Computer.Screen.Bounds.Width 'Get Width of screen'
    Dim POSOnly As Boolean = True
    Dim blnGetLatestVersion As Boolean = False
    Dim blnUpdateSystemInSilentMode As Boolean = False
    Dim blnSystemIsUpdating As Boolean = False
    Dim blnSystemUpdatedSuccessfully As Boolean = False

    Dim FormFinishLoading As Boolean = False
    ''' <summary>
    ''' Public fields start at zero and can be read or assigned directly from outside the form.
    ''' </summary>
    Public LoginAttempts As Integer = 0
    Public MinimumAge As Integer = 0
    Public MaximumAge As Integer = 0
    Public MinimumLength As Integer = 0
    Public LockoutThreshold As Integer = 0
    Public LockoutDuration As Integer = 0
    Private m_ChildFormNumber As Integer = 0

    Dim StatEndTimeIsLoaded As Boolean = False
    Dim strUpdateStatus As String = ""
    Private lblTest As New System.Windows.Forms.Label
    Dim intRow As Integer = 0
    Dim intHideNavPanel As Integer = 0
    Dim AllowHideNavPanel As Boolean = True
    ''' <summary>
    ''' Built during field initialization, so objConn must already refer to a connection when
    ''' MainMenu is instantiated; no query runs until Fill is called. Only rows whose Show column
    ''' equals 1 are selected.
    ''' </summary>
    Dim DABanners As New SqlDataAdapter("SELECT * FROM Banners WHERE Show = 1 ", objConn)
    ''' <summary>
    ''' Holds no rows until it is filled through the adapter above.
    ''' </summary>
    Dim DTBanners As New DataTable
    Dim intTimer As Integer = 0
    Dim DatabasaIsUpdating As Boolean = False
    Dim intUpdateStockData As Integer = 0
End Class
