' Declares a Windows Forms journal entry screen: its controls, its disposal and the data objects
' shared by the form's code. The controls include a details grid, header fields for date, number,
' year, period, voucher type, currency and reference, debit and credit totals in two currencies,
' and navigation and command buttons. Two SqlClient data adapters and their DataTables, a
' CurrencyManager, a DataView and a few flags are kept at class level so every method of the form
' works on the same state.
Imports System.Data
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Journal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is touched only when disposing is True, and it stays Nothing when the
            ' form holds no components, so both checks are needed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form then releases its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so event handlers can attach to it through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nupPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboVoucherType As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnViewList As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotCreditLL As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotDebitLL As System.Windows.Forms.TextBox
    Friend WithEvents lblTotDebit As System.Windows.Forms.Label
    Friend WithEvents txtDifferenceLL As System.Windows.Forms.TextBox
    Friend WithEvents ckPosted As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotCreditUS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotDebitUS As System.Windows.Forms.TextBox
    Friend WithEvents txtDifferenceUS As System.Windows.Forms.TextBox
    Friend WithEvents lblCurr1 As System.Windows.Forms.Label
    Friend WithEvents lblCurr2 As System.Windows.Forms.Label
    Friend WithEvents txtJnvRef As System.Windows.Forms.TextBox
    Friend WithEvents btnRecalculate As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiffOfExchDebit As System.Windows.Forms.TextBox
    Friend WithEvents ckCopyJournal As System.Windows.Forms.CheckBox
    Friend WithEvents ckAutoCalculate As System.Windows.Forms.CheckBox
    Friend WithEvents txtDiffOfExchTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtDiffOfExchCredit As System.Windows.Forms.TextBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button

    ''' <summary>
    ''' A CurrencyManager tracks the current position in a bound list, so it is held at class level
    ''' for use across methods.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' The adapter is created here, but DTJnvDetails stays Nothing until a table is assigned to it.
    ''' </summary>
    Dim DAJnvDetails As New SqlClient.SqlDataAdapter
    Dim DTJnvDetails As DataTable
    ''' <summary>
    ''' Unlike the details table, the accounts table is created up front and starts with no rows.
    ''' </summary>
    Dim DAAcc As New SqlClient.SqlDataAdapter
    Dim DTAcc As New DataTable
    ''' <summary>
    ''' Form-wide flag that starts as True; any method can read or clear it.
    ''' </summary>
    Dim UpdateGrid As Boolean = True

    ''' <summary>
    ''' Positions are fixed numbers, so each one stays correct only while the column it refers to
    ''' keeps that index; index 0 is the first column.
    ''' </summary>
    Private Const ColBtnAccount As Integer = 0
    Private Const ColCboType As Integer = 3

    Private Const ColCboCurrNo As Integer = 5

    ''' <summary>
    ''' DTNoYear starts as an empty table, while DVNoYear is Nothing until a view is assigned.
    ''' </summary>
    Dim DTNoYear As New DataTable
    Dim DVNoYear As DataView

    ''' <summary>
    ''' JournalRef is public so code outside the form can read or set it, and it defaults to 0.
    ''' </summary>
    Public JournalRef As Integer = 0

    ''' <summary>
    ''' InitializeComponent is called first, so the controls exist before anything else uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
