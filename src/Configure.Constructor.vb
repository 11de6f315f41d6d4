' Part of the Configure form: it creates one default configuration string, six empty DataSets and
' a DataTable as instance fields, builds the form's controls in the constructor, and releases the
' designer component container on disposal.
Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    Public strDefaultConfig As String = "100300110001000001000010000010010000000000000001010000000000000000000000000000000000000001000000000000010000000"


    Private DSInvAccConfig As New DataSet
    Private DSSettlAccConfig As New DataSet
    Private DSTypeAccConfig As New DataSet
    Private DSBankAccConfig As New DataSet
    Private DSPartAccConfig As New DataSet
    Private DSAccConfig As New DataSet

    Private DTProduction As New DataTable

    ''' <summary>
    ''' InitializeComponent must run first so the form's controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call and only if one was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    
End Class
