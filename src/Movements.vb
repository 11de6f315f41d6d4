<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Movements
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One adapter is created with the form and shared by every query on it. It holds no command
    ''' until one is assigned.
    ''' </summary>
    Dim DA As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' DT is a DataTable and DV a DataView. Both are Nothing until assigned, so reading them before
    ''' a load throws NullReferenceException.
    ''' </summary>
    Dim DT As DataTable, DV As DataView

    ''' <summary>
    ''' No As clause is given, and fields never infer a type, so this is Object and its members are
    ''' reached late-bound. It is read once, when the form is constructed, so it keeps whatever
    ''' MainMenu.ToolStripProgressBar1 refers to at that moment.
    ''' </summary>
    Dim PrgsBar = MainMenu.ToolStripProgressBar1

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so text can be appended to it straight away.
    ''' </summary>
    Dim strAll As String = ""
    ''' <summary>
    ''' Same as strAll: it starts empty, so appended join text builds from nothing.
    ''' </summary>
    Dim strJoin As String = ""

    ''' <summary>
    ''' A single As clause here types all five names as DataTable. Each stays Nothing until
    ''' assigned.
    ''' </summary>
    Dim DTBill, DTCom, DTRet, DTDes, DTPro As DataTable

    ''' <summary>
    ''' Starts False before InitializeComponent runs, so any check of it made while the controls are
    ''' being set up sees False.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False

    ''' <summary>
    ''' Field initializers such as DA, PrgsBar and FormFinishLoad run before InitializeComponent.
    ''' They therefore cannot read any control created there, because those fields are still Nothing
    ''' at that point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, never on the finalizer path. The
        ' container is Nothing when the designer added no components to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whatever disposing is, and only after the components
        ' have been released.
        MyBase.Dispose(disposing)
    End Sub
End Class
