Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Statements
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both adapters are created once per form instance, but the tables and view stay Nothing until
    ''' assigned, so code must not assume DT, DT2, DV or DTBelbeNor exist.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As DataTable
    Dim DV As DataView
    Dim DA2 As New SqlDataAdapter
    Dim DT2 As DataTable
    Dim DTBelbeNor As DataTable
    Dim strAll As String = ""
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so all four variables are String and
    ''' start as Nothing.
    ''' </summary>
    Dim SQLStr1, SQLStr2, SQLStr3, SQLStr4 As String
    Dim SQLStrRet As String
    Dim strPreviousParameter As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because each WithEvents
    ''' control field stays Nothing until it creates and assigns it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer. The
        ' Nothing check covers forms whose designer code never creates the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's window handle and child controls are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
