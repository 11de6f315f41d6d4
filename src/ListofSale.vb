' Holds the partial Windows form's data-access state: adapters, tables, a view, a binding source,
' sale and collection totals, and load and print flags, plus a constructor that builds the
' designer controls and a Dispose override.
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim DA As New SqlClient.SqlDataAdapter
    Dim DT As DataTable
    Dim DV As DataView
    Dim BindingSource1 As New BindingSource
    Dim DASett As New SqlDataAdapter
    Dim DTSett As New DataTable

    ''' <summary>
    ''' The query lists each distinct StationId with a StationName that drops its last four
    ''' characters, so "ABCD1234" gives "ABCD".
    ''' </summary>
    Dim DA7 As New SqlDataAdapter("SELECT DISTINCT SUBSTRING(StationId, 1, { fn LENGTH(StationId) } - 4) AS StationName, StationId FROM BillDetails; ", objConn)
    Dim DT7 As New DataTable

    Dim dTotalSale As Decimal = 0
    Dim dTotalCollections As Decimal = 0
    Dim FormFinishLoad As Boolean = False

    Dim PrintGraph As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose call, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
