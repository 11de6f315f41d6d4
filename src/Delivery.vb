' Holds the state of a Windows Forms delivery form: a data table, a data view and a currency
' manager for bound data, a details table, two flags, and the form's controls, which include a
' serial port, a timer and a group of radio buttons. The constructor runs InitializeComponent, and
' Dispose releases the component container before the base form.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MultiLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Delivery
    Inherits System.Windows.Forms.Form
    'form variables

    Dim DTNoYear As New DataTable

    ''' <summary>
    ''' DVP, DTDetails and objCurrencyManagerP are declared without instances, so they stay Nothing
    ''' until assigned; only DTNoYear is created with the form.
    ''' </summary>
    Dim DVP As DataView
    Dim DTDetails As DataTable
    Dim objCurrencyManagerP As CurrencyManager

    'a flag for updating the data grid view
    Private UpdateDataGridView As Boolean = True
    Dim pFormFinishLoading As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and Friend
    ''' makes the controls reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTTC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnBarcode As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents grpPrices As System.Windows.Forms.GroupBox
    Friend WithEvents rbtn30000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn25000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn20000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn15000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn10000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn5000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn50000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn45000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn40000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn35000 As System.Windows.Forms.RadioButton
    Friend WithEvents ckVat As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemarks As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not from the finalizer,
            ' and only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
