' Declares a designer-managed Windows Forms form that holds a data table, a data view that starts
' unset and two flags, and that disposes its designer components before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Declaration"
    'Variables
    Private FormFinishLoad As Boolean = False
    Private DTAcc As New DataTable
    ''' <summary>
    ''' This starts as Nothing; only the table is created when the form is constructed.
    ''' </summary>
    Private DVAcc As DataView
    Public pChangeDate As Boolean = True
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization, and only
            ' when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
