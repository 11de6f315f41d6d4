' Runs the import button: it requires at least one data-category checkbox, checks that a fixed
' database file exists, shows the progress bar, then runs the Access or Excel import chosen by
' radio button. A helper steps the progress bar from start to full.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports System.Runtime.CompilerServices

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    'Create ProgressBar
    Private Sub processBar()
        Dim columnCounter As Integer
        With ProgressBar1
            .Minimum = 1
            .Maximum = 1000
            .Value = 1
            .Step = 1
            ' The loop runs 1000 times; PerformStep stops at Maximum, so the bar ends full.
            For columnCounter = .Minimum To .Maximum
                .PerformStep()
            Next
        End With
    End Sub

#Region "ImportButton"
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' The message shows only when all sixteen checkboxes are unchecked.
        If ckBxWarehouse.Checked = False And ckBxBrands.Checked = False And ckBxClients.Checked = False And ckBxCountries.Checked = False And ckBxCurrency.Checked = False And ckBxDosageForm.Checked = False And ckBxFamily.Checked = False And ckBxGeneric.Checked = False And ckBxItems.Checked = False And ckBxPurchase.Checked = False And ckBxRates.Checked = False And ckBxReturns.Checked = False And ckBxSale.Checked = False And ckBxStock.Checked = False And ckBxSuppliers.Checked = False And ckBxWeightVol.Checked = False Then
            MsgBox("Select One of The Check Boxs To Import Data")
        Else
            ' The same .mdb path is checked even when Excel is chosen.
            If My.Computer.FileSystem.FileExists("C:\Import\Data.mdb") = True Then
                ProgressBar1.Visible = True
                ' If neither radio button is checked, the progress bar still appears but nothing
                ' imports and no message is shown.
                If RBtnAccess.Checked = True Then
                    ImportAccess()
                    MsgBox("Operation Complete")
                ElseIf RBtnExcel.Checked = True Then
                    ImportExcel()
                    MsgBox("Operation Complete")
                End If
            Else
                MsgBox("There is No Data To Import")
            End If
        End If

    End Sub
#End Region

End Class
