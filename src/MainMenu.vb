' Declares the state of a Windows Forms main menu window: four menu items wired through
' WithEvents, plus fields for a process array, a second form, a station combo box, a timestamp,
' image bytes and a public name string.
Imports MultiLibrary
Imports System.Diagnostics.Process
Imports System.Security.Principal
Imports System.Drawing.Image
Imports System.Web
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method with a matching Handles clause attach automatically whenever
    ''' these fields are assigned.
    ''' </summary>
    Friend WithEvents BelbeNorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetLatestVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordVaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Stays Nothing until filled, so code must check it before indexing.
    ''' </summary>
    Dim processList() As Diagnostics.Process
    Dim FormCopyConfig As Form
    Private cboStations As ComboBox
    Dim s As DateTime
    Private ImageByte() As Byte
    ''' <summary>
    ''' Public, so any code holding this form can read or set it.
    ''' </summary>
    Public pstrDataCollectorName As String

End Class
