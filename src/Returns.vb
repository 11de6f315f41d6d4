Imports System.Data.SqlClient
Imports MultiLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form always gets its Dispose call, whichever branch ran, so window handles are
        ' released in both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtComRef As System.Windows.Forms.TextBox
    Friend WithEvents txtComYear As System.Windows.Forms.TextBox
    Friend WithEvents txtComNo As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

    ''' <summary>
    ''' Field initializers run in textual order before the constructor body, so this line must stay
    ''' above the export connection that uses Sname. If the named value is missing, GetValue returns
    ''' the supplied default instead, and the path below is built from that text.
    ''' </summary>
    Private Sname As String = My.Computer.Registry.GetValue(AlvetraClass.strWindowsRegistryKey, "LocationKey", "Default Value")
    ''' <summary>
    ''' Only the connection string is set here; nothing is opened at construction. With Sname "SRV1"
    ''' the file path becomes \\SRV1\C\Export\Data.mdb. The Jet 4.0 provider loads only into a
    ''' 32-bit process, so the application must not run as 64-bit. Mono has no OleDb (building one
    ''' there ends the process from its finalizer), so under Mono the field stays Nothing.
    ''' </summary>
    Dim AccessConnExport As OleDb.OleDbConnection = If(Type.GetType("Mono.Runtime") Is Nothing, New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=\\" & Sname & "\C\Export\Data.mdb"), Nothing)
    Dim DA As New SqlDataAdapter
    Dim DA1 As New SqlDataAdapter
    Dim DA2 As New SqlDataAdapter
    Dim DA10 As New SqlDataAdapter
    Dim DA15 As New SqlDataAdapter
    Dim DA20 As New SqlDataAdapter
    Dim DA21 As New SqlDataAdapter
    Dim DA22 As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DT1 As New DataTable
    Dim DT2 As New DataTable
    Dim DT10 As New DataTable
    Dim DT15 As New DataTable
    Dim DT20 As New DataTable
    Dim DT21 As New DataTable
    Dim DT22 As New DataTable
    Dim DTA1 As New DataTable
    Dim DTA2 As New DataTable

    Dim objCurrencyManager As CurrencyManager
    Dim DV As DataView
    Dim TotalRest As Decimal = 0
    Dim UpdateDataGridView As Boolean = True
    Dim Code As String = ""
    Dim StrSql As String = " "

    ''' <summary>
    ''' This reads MainMenu's progress bar when the form is constructed, so MainMenu must already be
    ''' available at that point.
    ''' </summary>
    Dim PrgsBar = MainMenu.ToolStripProgressBar1
    Const ColCboSize As Integer = 10
    Const ColCboColor As Integer = 11
    Const ColBtnStock As Integer = 0

    Const ColBtnDelete As Integer = 17

    Dim AddRowTemp As Boolean = False

    ''' <summary>
    ''' These fields are public so other code can read or assign them. The defaults 0 and "" hold
    ''' until something sets them.
    ''' </summary>
    Public intComNo As Int32 = 0
    Public intComYear As Int32 = 0
    Public strComRef As String = ""

    Public intCurrNo As Int32 = 0

    Public intSupNo As Int32 = 0
    Public strSupName As String = ""

    ''' <summary>
    ''' These running totals are Double, while TotalRest is Decimal, so values passed between them
    ''' go through a type conversion.
    ''' </summary>
    Dim doubleTxtTotal As Double = 0
    Dim doubleTxtTotalVat As Double = 0
    Dim doubleTxtTotalTTC As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
