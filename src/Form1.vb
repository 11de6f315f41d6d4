' The form's controls are declared as WithEvents fields, and its form-level state is set up beside
' them: data adapters, a dataset, tables, two SQL connections, row counters and flags. The
' controls are built by InitializeComponent, which the constructor calls. Field initializers run
' before that call, so every object created in an initializer exists before any control does.
' Dispose releases the designer's component container first and then hands off to the base Form.
Imports System.Data.SqlServerCe
Imports System.Data.Odbc
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management
Imports MSScriptControl
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses. Each field
    ''' stays Nothing until InitializeComponent assigns it, so no code should touch a control before
    ''' the constructor has run.
    ''' </summary>
    Friend WithEvents btnGetAllComputersOnNetwork As System.Windows.Forms.Button
    Friend WithEvents btnDescribeTable As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFromDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboToServer As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grdTables2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowFromDatabase As System.Windows.Forms.Button
    Friend WithEvents btnShowFromServer As System.Windows.Forms.Button
    Friend WithEvents btnShowTables As System.Windows.Forms.Button
    Friend WithEvents cboFromServer As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboToDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowToDatabase As System.Windows.Forms.Button
    Friend WithEvents btnConnect2 As System.Windows.Forms.Button
    Friend WithEvents btnConnect1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnSynch As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnAttachDatabase As System.Windows.Forms.Button
    Friend WithEvents ckBxODBCcsv As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownQuantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPrintBarcode As System.Windows.Forms.Button
    Friend WithEvents btnReadTextFile As System.Windows.Forms.Button
    Friend WithEvents grdTextFile As System.Windows.Forms.DataGridView
    Friend WithEvents txtTextFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnReadYahooFile As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnAddQuotes As System.Windows.Forms.Button
    Friend WithEvents txtQuery2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQuery1 As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnChangeDatabaseName As System.Windows.Forms.Button
    Friend WithEvents ckMySqlConnection As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxExternalSQLQuery As System.Windows.Forms.CheckBox
    Friend WithEvents btnImportAllSFTStock As System.Windows.Forms.Button
    Friend WithEvents btnImportSoftDataOld As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    ''' <summary>
    ''' These adapters, the dataset and the tables belong to the form instance rather than to a
    ''' single call. Their contents therefore persist between uses for as long as the form lives.
    ''' </summary>
    Dim DA4 As New SqlClient.SqlDataAdapter
    Dim DS4 As New DataSet
    Dim DA5 As New SqlClient.SqlDataAdapter
    Dim DT5 As New DataTable
    ''' <summary>
    ''' With no As clause this field is typed Object, so every call on it is late bound. Its value
    ''' is read from MainMenu when Form1 is constructed, not when it is first used.
    ''' </summary>
    Dim PrgsBar = MainMenu.ToolStripProgressBar1
    Dim GetProcesses As Process()
    Dim FormFinishLoading As Boolean = False
    Dim DTSQLResult As DataTable
    Dim DefltLocation As Point
    Dim DefltSize As Point

    Dim DTWare As New DataTable

    Dim DtImpTables As New DataTable

    Dim SynchAndRenumbering As Boolean = True
    Dim STotalRowCount As Integer = 0
    Dim sRowInserted As Integer = 0
    ''' <summary>
    ''' A CrDynamic object is created with every Form1. If its constructor throws, the form itself
    ''' cannot be created.
    ''' </summary>
    Dim objRpt As New CrDynamic
    ''' <summary>
    ''' A new SqlConnection starts Closed with an empty ConnectionString. A connection string must
    ''' be assigned to each of these before it is opened.
    ''' </summary>
    Dim SynchConncetion1 As New SqlConnection
    Dim SynchConncetion2 As New SqlConnection
    ''' <summary>
    ''' A Shell.Application COM object is created for every Form1 instance, even if no handler uses
    ''' it. If that ProgID is not registered, GetTypeFromProgID returns Nothing and CreateInstance
    ''' throws, so the form cannot be constructed. The field is Object, so all calls on it are late
    ''' bound. Mono has no COM (GetTypeFromProgID throws there), so under Mono it stays Nothing and
    ''' Zip and UnZip fail at their first call on it.
    ''' </summary>
    Dim shObj = If(Type.GetType("Mono.Runtime") Is Nothing, Activator.CreateInstance(Type.GetTypeFromProgID("Shell.Application")), Nothing)

    ''' <summary>
    ''' Instance field initializers, including the COM and CrDynamic creations above, run before
    ''' this body. InitializeComponent therefore runs after them and builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this method, and managed objects must not be
        ' touched then. In that case only the base class cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
