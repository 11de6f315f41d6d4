' Declares a Windows Forms form's controls for discount, VAT, price, matching-mode, select-all and
' export choices, plus class-level SQL Server adapter, dataset, table and view fields.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnAddOffer As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown keeps its Decimal Value clamped between its Minimum and Maximum.
    ''' </summary>
    Friend WithEvents nupDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnChangeDiscount As System.Windows.Forms.Button
    Friend WithEvents btnChangeVAT As System.Windows.Forms.Button
    Friend WithEvents nupVAT As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxOffers As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangePrices As System.Windows.Forms.Button
    Friend WithEvents rbtnOldPrices As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnNewPrices As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBtnEnding As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnIncluding As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnStarting As System.Windows.Forms.RadioButton
    Friend WithEvents chbxSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim DT As DataTable
    ''' <summary>
    ''' A DataView exposes filtered or sorted rows over a DataTable.
    ''' </summary>
    Dim DV As DataView

    ''' <summary>
    ''' A SqlDataAdapter fills a DataSet through its SelectCommand.
    ''' </summary>
    Dim DAChangeQtysPrices As SqlDataAdapter
    Dim DSChangeQtysPrices As DataSet


End Class
