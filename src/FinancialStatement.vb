' Declares the form's shared data views, tables, running total and flags; the constructor builds
' its controls, and Dispose releases the component container.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FinancialStatement
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private DV As DataView
    Private DVDetails As DataView
    Dim dTotal As Double = 0
    Dim FormFinishLoad As Boolean = False
    Dim DTDetails As DataTable
    Dim DTSett As DataTable
    Private DivisionBy As Boolean = False
    ''' <summary>
    ''' Only dtExpCategory starts as an empty table; DTDetails and DTSett stay Nothing until
    ''' assigned.
    ''' </summary>
    Dim dtExpCategory As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit dispose and only if it exists, while
            ' Finally still disposes the base form if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
