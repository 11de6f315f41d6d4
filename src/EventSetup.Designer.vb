<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventSetup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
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
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControlCreateEvents As System.Windows.Forms.TabControl
    Friend WithEvents TabPageCreateEvents As System.Windows.Forms.TabPage
    Friend WithEvents lblEventName As System.Windows.Forms.Label
    Friend WithEvents cboEvents As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEventTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtEventDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBoxTicket As System.Windows.Forms.GroupBox
    Friend WithEvents lblCalculateTotalTickets As System.Windows.Forms.Label
    Friend WithEvents txtTotalTickets As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCalculateNumbering As System.Windows.Forms.Label
    Friend WithEvents txtEndNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblEndNumber As System.Windows.Forms.Label
    Friend WithEvents txtStartNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblStartNumber As System.Windows.Forms.Label
    Friend WithEvents ckBxUseNumbering As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxReserved As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnBoth As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnGA As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnReserved As System.Windows.Forms.RadioButton
    Friend WithEvents grdNewEventsInfo As System.Windows.Forms.DataGridView
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblTotEvents As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents TabPageSeries As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grdEvents As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageTickets As System.Windows.Forms.TabPage
    Friend WithEvents txtTicketName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grdTickets As System.Windows.Forms.DataGridView
    Friend WithEvents grdTicketInfo As System.Windows.Forms.DataGridView
    Friend WithEvents txtEventNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTicketNo As System.Windows.Forms.TextBox
    Friend WithEvents TabPageCreateTickets As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboNewEvent As System.Windows.Forms.ComboBox
    Friend WithEvents grdSeats As System.Windows.Forms.DataGridView
    Friend WithEvents grdNewTickets As System.Windows.Forms.DataGridView
    Friend WithEvents txtEventName As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveImage As System.Windows.Forms.Label
    Friend WithEvents TabPageReports As System.Windows.Forms.TabPage
    Friend WithEvents lblTicketsIssuingdate As System.Windows.Forms.Label
    Friend WithEvents txtTicketsIssuingdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents ckBxItem As System.Windows.Forms.CheckBox
    Friend WithEvents txtItemNo As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents txtTypeNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxType As System.Windows.Forms.CheckBox
    Friend WithEvents btnType As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents gBoxClientInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnViewClientInfo As System.Windows.Forms.Button
    Friend WithEvents btnCreateLayout As System.Windows.Forms.Button
    Friend WithEvents cboEventLayout As System.Windows.Forms.ComboBox

    Private DASeats As System.Data.SqlClient.SqlDataAdapter
    Private DTSeats As System.Data.DataTable
    Private DTTickets As System.Data.DataTable
End Class
