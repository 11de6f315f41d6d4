' Declares the designer-managed part of a Windows Forms payments form. It holds the controls,
' including payment buttons, a details grid, invoice-filter and down-payment radio buttons, and a
' percentage spinner. Alongside them are data tables, a view, a currency manager and SQL adapters,
' plus a few flags and defaults. Dispose releases the designer's component container before base
' disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Payments
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents cboAmountCurr As System.Windows.Forms.ComboBox
    Friend WithEvents btndiscount As System.Windows.Forms.Button
    Friend WithEvents btnAccnt As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents PanelPay As System.Windows.Forms.Panel
    Friend WithEvents txtAmountRate As System.Windows.Forms.TextBox
    Friend WithEvents lblRate2 As System.Windows.Forms.Label
    Friend WithEvents grdDetailsPaid As System.Windows.Forms.DataGridView
    Friend WithEvents GrBoxUnpaidInv As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnOnlyUnpaid As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnAllInv As System.Windows.Forms.RadioButton
    Friend WithEvents nupPayPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents grBxDownPayment As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnDowPayment As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnInvoices As System.Windows.Forms.RadioButton
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents btnUnpaid As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button

    ''' <summary>
    ''' Tables created with New start empty, but DTPayDetails and DTPayDate are declared without New
    ''' and stay Nothing until assigned.
    ''' </summary>
    Private DTNoYear As New DataTable
    Private DTDetails As New DataTable
    Private DV As DataView
    Dim objCurrencyManager As CurrencyManager

    Dim DTPayPayment As New DataTable
    Dim DAPayDetails As New SqlClient.SqlDataAdapter
    Dim DTPayDetails As DataTable

    Dim DAPayDate As New SqlClient.SqlDataAdapter
    Dim DTPayDate As DataTable

    Dim UpdateGrd As Boolean = True

    Dim PartNo As Integer = 1
    Dim PartName As String = ""

    Dim intDefaultCurrNo As Integer
    Dim dDefaultTotal As Double

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, and only if the designer
        ' created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal always runs and also disposes the form's child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
