' Windows form partial class holding project-related DataTables and state flags; the constructor
' builds the designer controls, and disposal releases designer components before the base form.
Partial Public Class Projects
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Private DTTitle As DataTable = New DataTable
	Private DTProjPics As DataTable = New DataTable
	Private DTProjBank As DataTable = New DataTable
	Private DTPartner As DataTable = New DataTable
	Private DTPartnerShare As DataTable = New DataTable
	Private DTGrdDetails As DataTable = New DataTable
	Private FormFinishLoad As Boolean = False
	Private intPicSubNo As Integer = 0
	Private intPicSizeMode As Integer = 0
	Public OpenList As Boolean = True
	Private IntCurrentStatus As Integer = 0
	Private blnCboProjectStatusChanging As Boolean = False
	Private DTPhases As DataTable = New DataTable

	Public Sub New()
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' Components are released only on an explicit Dispose, and only when the designer
			' created a container.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Finally ensures the base form is disposed even if releasing the components throws.
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class
