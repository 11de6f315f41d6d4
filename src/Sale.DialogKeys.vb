Imports MultiLibrary.AlvetraClass
Imports MultiLibrary.CommonClass
Imports MultiLibrary.MiscFunctions
Imports MultiLibrary.MultiDB
Imports MultiLibrary.LocalMiscFunctions
Imports MultiLibrary.PrintFunction
Imports MultiLibrary.ConstantTableAndField
Imports MultiLibrary.EnumVariables
Imports MultiLibrary.DevExpressGrid
Imports MultiLibrary.Constants
Imports MultiLibrary.ComboboxItemAndText
Imports MultiLibrary.SharedVariables
Imports MultiLibrary.PrintSettings
Imports MultiLibrary.AccessSQLServerCommon
Imports MultiLibrary.UseGridView

Imports System.Math
Imports Microsoft.VisualBasic
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region " Event Handlers"

#Region " Forms & Tabpages Events"

    ''' <summary>
    ''' Form-wide shortcuts are checked before the focused control sees the key.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            ' Escape closes the form only when the close button's text is exactly "&Close",
            ' ampersand included. With any other caption, Escape does nothing here and is not
            ' passed to the base class either.
            If btnClose.Text = "&Close" Then
                Call btnClose.PerformClick()
            End If
        ElseIf keyData = (Keys.Alt + Keys.D) Then ''Dec 19,2012
            ' The keys are combined flags, so this matches exactly Alt+D. Ctrl+Alt+D or
            ' Alt+Shift+D fall through to the base handler.
            Call pOpenCashDrawer()
        ElseIf keyData = (Keys.Alt + Keys.X) Then ''Feb.24,2014
            ' The False argument makes this shortcut hide the cost column only. No key here shows
            ' it again.
            Call ShowHideCostColumn(False)
        Else
            ' Only keys that are not Escape, Alt+D or Alt+X reach the base handler, so the form's
            ' own default key handling never sees those three.
            Call MyBase.ProcessDialogKey(keyData)
            ' The base result is discarded and False is returned: the key was not consumed, so it
            ' still reaches the focused control's KeyDown after the base navigation (Down on
            ' Settlement or Up on Save moves into the settlement panel there).
            Return False
        End If
        ' Only Escape, Alt+D and Alt+X end up here, and True is returned. In Windows Forms, True
        ' means the key was consumed, so it does not reach normal key handling.
        Return True
    End Function


#End Region

#End Region
End Class
