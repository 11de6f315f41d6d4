' Declares the controls and shared state of the ImportExport form, which is a partial class. Its
' check boxes, radio buttons, date pickers, buttons and progress bar gather choices for moving
' data between the SQL Server database and Access or Excel. The field initializers below run in
' textual order when the form is constructed, before InitializeComponent. So the registry host
' name is read before the export path is built from it. Adapters, tables and connections are held
' at form level, so every handler works with the same instances.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.Data.OleDB
Imports System.Data.SqlServerCE
Imports System.Web.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so event handlers can bind to it with Handles clauses.
    ''' </summary>
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ckBxSale As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxStock As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxPurchase As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBtnAccess As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnExcel As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxDosageForm As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxCurrency As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxCountries As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxBrands As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxSuppliers As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxItems As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxFamily As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxWeightVol As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxGeneric As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxRates As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxClients As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxReturns As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RBtnPhoenix As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnApothicaire As System.Windows.Forms.RadioButton
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents txtDone As System.Windows.Forms.TextBox
    Friend WithEvents txtErrors As System.Windows.Forms.TextBox
    Friend WithEvents ckBxDeleteData As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckBxDrugstores As System.Windows.Forms.CheckBox
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents ckConfirmDel As System.Windows.Forms.CheckBox
    Friend WithEvents cboStock As System.Windows.Forms.ComboBox
    Friend WithEvents RBtnData As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnNorroRenStock As System.Windows.Forms.Button
    Friend WithEvents btnImportStockKSA As System.Windows.Forms.Button
    Friend WithEvents btnImportApothicaireData As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents BtnAddTsTsPos As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents DelTsTsPos As System.Windows.Forms.Button
    Friend WithEvents txtDbName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCol1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCol2 As System.Windows.Forms.TextBox
    Friend WithEvents btnImportStock As System.Windows.Forms.Button
    Friend WithEvents btnCreateTables As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    ''' <summary>
    ''' Registry.GetValue returns "Default Value" when the value name is absent from the key, and
    ''' Nothing when the key itself does not exist. That result becomes the host in the export path
    ''' below.
    ''' </summary>
    Dim Sname As String = My.Computer.Registry.GetValue(AlvetraClass.strWindowsRegistryKey, "LocationKey", "Default Value")
    ''' <summary>
    ''' The registry value becomes the host name in this UNC path, so it must name a machine sharing
    ''' its C drive as "C". The Jet 4.0 provider exists only for 32-bit processes. Mono has no OleDb
    ''' (building one there ends the process from its finalizer), so under Mono both connections
    ''' stay Nothing.
    ''' </summary>
    Dim AccessConnExport As OleDb.OleDbConnection = If(Type.GetType("Mono.Runtime") Is Nothing, New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=\\" + Sname + "\C\Export\Data.mdb"), Nothing)
    ''' <summary>
    ''' Building an OleDbConnection does not open it. A missing or locked C:\Import\Data.mdb is
    ''' reported only when the connection is opened.
    ''' </summary>
    Dim AccessConnImport As OleDb.OleDbConnection = If(Type.GetType("Mono.Runtime") Is Nothing, New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Import\Data.mdb"), Nothing)

    ''' <summary>
    ''' This is not a SqlConnection string. The bracketed ODBC form is how Jet SQL names an external
    ''' database inside a query. Trusted_Connection=yes selects Windows authentication. The server
    ''' and database names are read once, when the form is constructed.
    ''' </summary>
    Dim SQlConn As String = "[ODBC;Driver=SQL Server;Server=" & AlvetraClass.pServerName & ";Database=" & AlvetraClass.pDatabaseName & ";Trusted_Connection=yes]"
    ''' <summary>
    ''' DA with DT, and DA1 with DT1, persist across calls. A Fill into a table that already holds
    ''' rows adds to those rows unless the table is cleared first.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DA1 As New SqlDataAdapter
    Dim DT1 As New DataTable

    ''' <summary>
    ''' This is captured once at construction, so it keeps referring to the progress bar MainMenu
    ''' held at that moment.
    ''' </summary>
    Dim PrgsBar = MainMenu.ToolStripProgressBar1
    ''' <summary>
    ''' Starts as False, like any Boolean field.
    ''' </summary>
    Dim BRemoveAll As Boolean

    ''' <summary>
    ''' The field initializers above have already run when InitializeComponent is called here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from the finalizer, and then managed objects must
        ' not be touched. The components container is disposed only on an explicit Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form disposal releases the window handle and the child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
