' Declares a Windows Forms screen's controls and its data-holding state: two SQL data adapters
' with matching tables, a view, a public table exposed to other code, and a few scalar settings.
' The controls are WithEvents fields that the constructor fills through InitializeComponent, so
' handlers that use Handles attach only once that call has assigned them. Dispose releases the
' designer's component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Receipts
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents control stays Nothing until InitializeComponent assigns it; reading one
    ''' before that raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLL2 As System.Windows.Forms.Label
    Friend WithEvents PanelSett As System.Windows.Forms.Panel
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents txtRetRate As System.Windows.Forms.TextBox
    Friend WithEvents txtSettRate As System.Windows.Forms.TextBox
    Friend WithEvents btndiscount As System.Windows.Forms.Button
    Friend WithEvents lblSettRate2 As System.Windows.Forms.Label
    Friend WithEvents lblSettRate1 As System.Windows.Forms.Label
    Friend WithEvents txtRetUS As System.Windows.Forms.TextBox
    Friend WithEvents txtSettLL As System.Windows.Forms.TextBox
    Friend WithEvents btnPayGift As System.Windows.Forms.Button
    Friend WithEvents txtRetLL As System.Windows.Forms.TextBox
    Friend WithEvents txtSettUS As System.Windows.Forms.TextBox
    Friend WithEvents lblSettLL As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents cboRetCurr As System.Windows.Forms.ComboBox
    Friend WithEvents cboSettCurr As System.Windows.Forms.ComboBox
    Friend WithEvents lblSettAnd1 As System.Windows.Forms.Label
    Friend WithEvents btnPayPoints As System.Windows.Forms.Button
    Friend WithEvents lblRetLL As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSettAnd2 As System.Windows.Forms.Label
    Friend WithEvents btnCCD As System.Windows.Forms.Button
    Friend WithEvents txtOrgNo As System.Windows.Forms.TextBox
    Friend WithEvents GrBoxUnpaidInv As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnOnly As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnSalesMan As System.Windows.Forms.Button
    Friend WithEvents txtSalesmanName As System.Windows.Forms.TextBox
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents grBxDownPayment As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnDowPayment As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnInvoices As System.Windows.Forms.RadioButton
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents txtClientName2 As System.Windows.Forms.TextBox
    Friend WithEvents btnUnpaid As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button

    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' The adapters and tables are created as field initializers, which run before the constructor
    ''' body, so they are never Nothing when InitializeComponent or later code runs.
    ''' </summary>
    Private DATitle As New SqlClient.SqlDataAdapter
    Private DADetails As New SqlClient.SqlDataAdapter
    Private DTTitle As New DataTable
    Private DTDetails As New DataTable
    ''' <summary>
    ''' Unlike the tables above, the view has no New, so it stays Nothing until code assigns it.
    ''' </summary>
    Private DVTitle As DataView
    ''' <summary>
    ''' Public, so code outside this form can read and replace this table directly.
    ''' </summary>
    Public DTRecSettl As New DataTable
    ''' <summary>
    ''' Starts at 1 rather than the Decimal default of 0.
    ''' </summary>
    Dim CurrentRate As Decimal = 1
    Dim RunStop As Boolean = True
    ''' <summary>
    ''' Both defaults are left implicit, so they hold 0 until assigned.
    ''' </summary>
    Dim intDefaultCurrNo As Integer
    Dim dDefaultTotal As Double

    ''' <summary>
    ''' InitializeComponent must run first so that every control field exists before any other setup
    ''' touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so Dispose is skipped when no container was created; the check
        ' also limits cleanup to explicit disposal, not finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether disposing is True or False, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
