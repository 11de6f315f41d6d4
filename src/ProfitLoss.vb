' Designer-side part of a Windows form that holds its component container, a load flag, account
' and profit-and-loss tables, and disposal that frees designer components before the base form.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary.ReportExport
Imports Alvetra.Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim FormFinishLoad As Boolean = False
    Dim DTAcc As New DataTable
    Dim DVAcc As DataView
    Dim DTProfitLoss As DataTable
    ''' <summary>
    ''' Public and starts True, so code outside the form can read or change it.
    ''' </summary>
    Public pChangeDate As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is always disposed even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
