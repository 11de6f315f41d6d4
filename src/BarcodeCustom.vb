' Declares the designer-built half of a barcode label form: its controls, its data-binding fields,
' its constructor and its cleanup. The constructor must run InitializeComponent before the control
' fields hold anything. Dispose releases the components container and then the base form, in that
' order.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Diagnostics
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BarcodeCustom
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler with a Handles clause on it attaches
    ''' automatically. Friend makes it reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents nupBarcWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColumnWidth As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents grBxAll As System.Windows.Forms.GroupBox
    Friend WithEvents ckHide As System.Windows.Forms.CheckBox
    Friend WithEvents cboZoom As System.Windows.Forms.ComboBox
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents cboRotation As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboPrintServer As System.Windows.Forms.ComboBox
    Friend WithEvents PanelMoves As System.Windows.Forms.Panel
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveRight As System.Windows.Forms.Button
    Friend WithEvents btnMoveLeft As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnViewPaperSizes As System.Windows.Forms.Button
    Friend WithEvents lblPrinterPaperSize As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents OriginalLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents PanelModify As System.Windows.Forms.Panel
    Friend WithEvents btnBringToFront As System.Windows.Forms.Button
    Friend WithEvents btnSendToBack As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSeats As System.Windows.Forms.Button
    Friend WithEvents txtSeatNbr As System.Windows.Forms.TextBox
    Friend WithEvents AddImage As System.Windows.Forms.Button
    Friend WithEvents btnAddSeats As System.Windows.Forms.Button
    Friend WithEvents txtSeatCateg As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDeselect As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents grBxLabel As System.Windows.Forms.GroupBox
    Friend WithEvents grd As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' DTNo is a new, empty table from construction. DV, DT, DV2 and both CurrencyManager fields
    ''' start as Nothing, so any use must come after they are assigned.
    ''' </summary>
    Dim DTNo As New DataTable
    Dim DV As DataView
    Dim DT As DataTable
    Dim objCurrencyManager As CurrencyManager
    Dim DV2 As DataView
    Dim objCurrencyManager2 As CurrencyManager
    ''' <summary>
    ''' This flag starts False for every new instance of the form.
    ''' </summary>
    Private FormFinishLoading As Boolean = False
    Dim CoversionNumber As Double = 56.6565656565

    ''' <summary>
    ''' InitializeComponent runs first, so every control field is set before other code touches the
    ''' form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form's Dispose runs even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose (disposing is True), never
            ' during finalization. The Nothing check covers forms whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
