Imports MultiLibrary.Multilib.Barcode
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    Private DVTitle As DataView
    ''' <summary>
    ''' Created together with the form, so it already exists as an empty table before any detail
    ''' rows are loaded.
    ''' </summary>
    Private DTDetails As DataTable = New DataTable 'datatable that link between database and datagridview
    ''' <summary>
    ''' A CurrencyManager keeps the current position in a bound list.
    ''' </summary>
    Private objCurrencyManager As System.Windows.Forms.CurrencyManager
    ''' <summary>
    ''' Starts False, since no row has been added to the grid when the form opens.
    ''' </summary>
    Dim AddRowTemp As Boolean = False 'check if a new row was added to datagrid for the first time
    ''' <summary>
    ''' Starts True, so grid updates are on unless code turns them off.
    ''' </summary>
    Dim UpdateDataGridView As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run before any control is used, because the WithEvents control
    ''' fields are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' such as the component list are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call sits in Finally so the form's own handles are released even if
            ' disposing the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
