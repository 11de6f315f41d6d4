' Declares a Windows form's SQL adapter, data tables, view, currency manager and flags, plus the
' designer's constructor and disposal.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtOrderNo As System.Windows.Forms.TextBox

    Dim objCurrencyManager As CurrencyManager
    Dim DV As DataView
    Dim UpdateDataGridView As Boolean = True
    ''' <summary>
    ''' Field initializers run during construction, so creating this form reaches the MainMenu
    ''' default instance to fetch its progress bar.
    ''' </summary>
    Dim PrgsBar As Object = My.Forms.MainMenu.ToolStripProgressBar1
    Dim DADetails As New SqlDataAdapter
    Dim DTTitle As New DataTable
    Dim DTDetails As New DataTable
    Const ColBtnStock As Integer = 0
    Const ColBtnDelete As Integer = 17
    Dim AddRowTemp As Boolean = False
    Dim WrNo1 As Integer = 0
    Dim WrNo2 As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and the Nothing check covers forms
        ' whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
