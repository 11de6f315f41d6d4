' Declares the designer half of a Windows form: disposal of its component container, its control
' fields, and the form-level SQL Server connections, data adapters, data tables and counters its
' methods share. Field initializers run when the form instance is created, before the constructor
' calls InitializeComponent.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Management
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no component was added to the container, so the check
        ' avoids dereferencing Nothing; it is released only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, so the form's own resources are freed even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListViewDone As System.Windows.Forms.ListView
    Friend WithEvents collsvID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLsvText As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckBxWithDelete As System.Windows.Forms.CheckBox
    Friend WithEvents NupSecounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHMS As System.Windows.Forms.Label
    Friend WithEvents NupHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nupSynchRecords As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' WithEvents lets methods declared with Handles on this field receive its events.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblServerDatabaseName As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnStopSynch As System.Windows.Forms.Button
    Friend WithEvents lblCountingTables As System.Windows.Forms.Label
    Friend WithEvents ProgressBarSQLRows As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBarSQLTables As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCountingRows As System.Windows.Forms.Label
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents lblTableSynch As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Dim SynchTestConn As New SqlClient.SqlConnection
    Dim sSynchInternetConnention As New SqlClient.SqlConnection
    ''' <summary>
    ''' objConnConnString is read at form creation, so it must already hold a value by then;
    ''' creating the connection does not open it.
    ''' </summary>
    Dim sSynchLocalConnention As New SqlClient.SqlConnection(objConnConnString)
    Dim DaImpTables As New SqlClient.SqlDataAdapter
    Dim DaExpTables As New SqlClient.SqlDataAdapter
    Dim DAColumns As New SqlClient.SqlDataAdapter

    Dim DTWare As New DataTable
    Dim DtExpTables As New DataTable
    Dim DtImpTables As New DataTable
    Dim DTColumns As New DataTable
    Dim DT16 As New DataTable
    Dim DATables As New SqlClient.SqlDataAdapter
    Dim DTTables As New DataTable
    Dim T As String = ""
    Dim DefaultWareNo As Integer
    ''' <summary>
    ''' UpdateRec and DeletedRec start at zero for each new form instance.
    ''' </summary>
    Dim UpdateRec As Integer = 0
    Dim DeletedRec As Integer = 0
    ''' <summary>
    ''' Initialized to the moment the form instance is created.
    ''' </summary>
    Dim NextExecuteTime As DateTime = Now
    Dim SynchAndRenumbering As Boolean = True
    Dim STotalRowCount As Integer = 0
    Dim sRowInserted As Integer = 0

    ''' <summary>
    ''' InitializeComponent is the only call here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
