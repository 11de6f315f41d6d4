' A Windows Forms order screen holds its controls and record-navigation buttons, plus data
' adapters, tables, views, a CurrencyManager and several boolean flags as form-level state.
' Dispose releases the designer's component container before the base Form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Orders
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSupName As System.Windows.Forms.TextBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTWareNo As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ckConfirmed As System.Windows.Forms.CheckBox
    Friend WithEvents btnViewList As System.Windows.Forms.Button

    Dim DA As New SqlClient.SqlDataAdapter
    Dim DA3 As New SqlClient.SqlDataAdapter
    Dim DA4 As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' In Visual Basic, a single As clause types all three names, so DT, DT3 and DT4 are each a
    ''' DataTable, starting as Nothing.
    ''' </summary>
    Dim DT, DT3, DT4 As DataTable
    Dim DV As DataView
    Dim DTOrders As New DataTable
    Dim DVOrders As DataView
    ''' <summary>
    ''' Declared without a value, so it stays Nothing until something assigns it.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    Dim strAll As String = ""
    Dim strType As String = ""
    Dim DefaultWareNo As Integer = 0
    Dim strSupNo As Integer = 0
    Dim ChangeGrid As Boolean = False
    Dim FillingDateGrid As Boolean = False
    Dim FillingGridDetails As Boolean = False
    Dim DVMonthYear As DataView
    Dim FillingCboMonthYear As Boolean = False
    Dim dtSuppliersOrder As DataTable

    ''' <summary>
    ''' The WithEvents control fields start as Nothing until InitializeComponent runs here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, not from the finalizer, and only
        ' when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every path, so the Form's own cleanup happens even when components is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
