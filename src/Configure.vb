' Declares designer-managed controls and form-level SQL Server data adapter fields for a Windows
' Forms form.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nupMaximumAge As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Class-level Dim makes these adapters private to the form, and each stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Dim DAInvAccConfig, DASettlAccConfig, DATypeAccConfig, DABankAccConfig, DAPartAccConfig, DAProduction As SqlDataAdapter
    Dim DAAccConfig As SqlDataAdapter

End Class
