' Holds the ItemsList form's data-access objects and state flags, builds its controls in the
' constructor, and frees the designer's component container when the form is disposed.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ItemsList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim DA As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Unlike DA, these start as Nothing and must be assigned before any member is used.
    ''' </summary>
    Dim DT As DataTable
    Dim DV As DataView
    Dim DAChangeQtysPrices As SqlClient.SqlDataAdapter
    Dim DSChangeQtysPrices As DataSet

    Public OpenList As Boolean = True
    Private MainStockWhere As String = ""
    Private MainStockJoin As String = ""
    Private FormFinishLoad As Boolean = False
    Private UpdateDataGridView As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips cleanup when called from finalization or when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs on every path.
        MyBase.Dispose(disposing)
    End Sub

End Class
