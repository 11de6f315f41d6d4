' Declares the controls and shared fields of the Stock Windows form, which is split across partial
' class files. The controls include tab pages for price, quantity, offers, insurance, pictures,
' details and drug interaction, along with picture display and navigation controls, a website link
' and an error provider. The fields at the end hold a DataView, two CurrencyManagers and a byte
' array, and every part of the partial class can use them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Stock
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any part of the class handle these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents TabPageDrugInteraction As System.Windows.Forms.TabPage
    Friend WithEvents TabControlPriceQty As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePriceDetails As System.Windows.Forms.TabPage
    Friend WithEvents TabPageQuantityDetails As System.Windows.Forms.TabPage
    Friend WithEvents TabPageOffers As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInsurance As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePicture As System.Windows.Forms.TabPage
    Friend WithEvents ProdPicture As System.Windows.Forms.PictureBox
    Friend WithEvents btnRemovePicture As System.Windows.Forms.Button
    Friend WithEvents btnAddPicture As System.Windows.Forms.Button
    Friend WithEvents grBxPictureSize As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnViewNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnViewZoom As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnViewCenter As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnViewStretch As System.Windows.Forms.RadioButton
    Friend WithEvents ckAllowDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents lblParent As System.Windows.Forms.Label
    Friend WithEvents cboParentItem As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageDetails As System.Windows.Forms.TabPage
    Friend WithEvents txtProductDetails As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The four move buttons and txtPicturePosition together form a first, previous, next and last
    ''' navigator for pictures.
    ''' </summary>
    Friend WithEvents btnMoveLastPic As System.Windows.Forms.Button
    Friend WithEvents btnMoveNextPic As System.Windows.Forms.Button
    Friend WithEvents txtPicturePosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveFirstPic As System.Windows.Forms.Button
    Friend WithEvents btnMovePreviousPic As System.Windows.Forms.Button
    Friend WithEvents lnkWebsiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents lblWebsite As System.Windows.Forms.Label
    Friend WithEvents PanelPriceDetails As System.Windows.Forms.Panel
    Friend WithEvents lblRealCost As System.Windows.Forms.Label
    Friend WithEvents txtRealCost As System.Windows.Forms.TextBox
    Friend WithEvents btnZoneAndBin As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents btnDifference As System.Windows.Forms.Button
    ''' <summary>
    ''' An ErrorProvider shows an icon beside a control after SetError is called with non-empty
    ''' text, and clears it when given an empty string.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

    'Global...
    Dim DV As DataView
    ''' <summary>
    ''' A CurrencyManager tracks one current position in a bound list.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' This second manager can keep a picture position separate from objCurrencyManager's position.
    ''' </summary>
    Dim PicCurrencyManager As CurrencyManager
    ''' <summary>
    ''' This field is declared at class level, so its contents persist between calls made on the
    ''' same form instance.
    ''' </summary>
    Dim ImageByte As Byte()

End Class
