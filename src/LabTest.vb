' Declares a Windows Forms screen's controls along with paired SQL adapters and tables for test
' titles and details, a view, and two currency managers. The constructor builds the controls, and
' Dispose releases the component container before the base form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LabTest
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents grBxMoveItem As System.Windows.Forms.GroupBox
    Friend WithEvents btnInvoice As System.Windows.Forms.Button
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the other tables, this one is Public, so code outside the form can reach it.
    ''' </summary>
    Public DTLabTestDetails As New DataTable
    Dim DATestTitle As New SqlDataAdapter
    Dim DATestDetails As New SqlDataAdapter
    Dim DTTestTitle As New DataTable
    Dim DTTestDetails As New DataTable
    Dim DVTestTitle As DataView
    Dim objCurrencyManager As CurrencyManager
    Dim objCurrencyMonth As CurrencyManager
    Dim UpdateGrid As Boolean = True
    Private Const ColBtnStock As Integer = 0
    Private Const ColCboType As Integer = 5
    Private Const ColBtnDelete As Integer = 14
    Public SaleNewQty As Integer = 0
    Public strTreatment As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if releasing the components
        ' throws.
        Try
            ' Components are freed only on explicit disposal, and the null check covers a form
            ' that has no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
