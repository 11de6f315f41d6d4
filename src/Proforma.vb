' Declares a Windows Forms form for proforma records: the designer-managed controls for client
' details, a note field and an A4 check box, plus ADO.NET fields pairing SqlDataAdapters with
' DataTables for proforma titles, proforma details and stock. Construction runs
' InitializeComponent, and disposal releases the component container before the base form.
Imports System.Data.SqlClient
Imports MultiLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Proforma
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, when disposing is True,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ckA4 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelClientInfo As System.Windows.Forms.Panel
    Friend WithEvents txtFinancialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtSalesmanPcId As System.Windows.Forms.TextBox
    Friend WithEvents lblSalesmanPcId As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

#Region "Variables"

    ''' <summary>
    ''' Title and detail rows each get their own adapter and table, so they can be filled and
    ''' updated separately.
    ''' </summary>
    Dim DAProformaTitle As New SqlDataAdapter
    Dim DAProformaDetails As New SqlDataAdapter
    Dim DTProformaTitle As New DataTable
    Dim DTProformaDetails As New DataTable
    Dim DVProformaTitle As DataView
    Dim DAStock As New SqlDataAdapter
    Dim DTStock As New DataTable
    Dim objCurrencyManager As CurrencyManager
    Dim objCurrencyMonth As CurrencyManager
    Dim UpdateGrid As Boolean = True
    Const ColBtnDelete As Integer = 10
    Const ColBtnStock As Integer = 0
    Public SaleNewQty As Integer = 0
    Public strTreatment As String = ""

#End Region

End Class
