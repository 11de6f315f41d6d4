' Holds the ChangeQty form's setup: a SQL data adapter, a transfer flag and filter strings, plus
' the constructor and disposal.
Imports System.Data.SqlClient
Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim DA As SqlDataAdapter = New SqlDataAdapter

    Dim blnTransfer As Boolean = False
    ''' <summary>
    ''' Public and empty by default, so code outside the form can assign these filters.
    ''' </summary>
    Public strWhereStock As String = "", strWhereWarehouse As String = "", strWhereZoneBin As String = ""
    Dim strView As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup happens even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
