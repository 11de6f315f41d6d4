' Builds printable reports for this account form and keeps its filter inputs valid. The print and
' graph handlers pick a report layout, then fill it through FillReportData. The layout is an
' external .rpt file under the application's Rep folder when that file exists, and otherwise the
' built-in report class. The Leave handlers turn typed values into numbers, and the option
' handlers enable only the inputs that the chosen option uses.
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary.AlvetraClass

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If lblTitle.Text = "Trial Balance" Then
            ' When the external file is present it takes priority, so a layout placed in Rep
            ' replaces the built-in one without a rebuild.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrTrialBalance.rpt") Then
                pReport = New ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrTrialBalance.rpt")
            Else
                pReport = New CrTrialBalance
            End If

        Else
            ' Any title other than "Trial Balance" gets the account statement layout.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrAccStat.rpt") Then
                pReport = New ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrAccStat.rpt")
            Else
                pReport = New CrAccStat
            End If
        End If
        '-----------------------------------------
        'Titles
        '-----------------------------------------
        Dim pTextObject As TextObject
        ' The loaded layout must contain text objects with each of these names, because each
        ' lookup result is used as a TextObject.
        pTextObject = pReport.ReportDefinition.ReportObjects("DateFromTo")
        If rBtnAllDates.Checked = True Then
            pTextObject.Text = "All Dates"
        Else
            ' The date parts are joined without padding, so day 5 of month 3 prints as 5/3 rather
            ' than 05/03.
            pTextObject.Text = "Statement From " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year _
            & " To " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year

        End If

        pTextObject = pReport.ReportDefinition.ReportObjects("AccName")
        pTextObject.Text = lblAccountName.Text
        Dim pTextObjectDebit As TextObject = pReport.ReportDefinition.ReportObjects("TotDebit")
        pTextObjectDebit.Text = lblTotalDebit.Text
        Dim pTextObjectCredit As TextObject = pReport.ReportDefinition.ReportObjects("TotCredit")
        pTextObjectCredit.Text = lblTotalCredit.Text
        pTextObject = pReport.ReportDefinition.ReportObjects("TotBalance")
        pTextObject.Text = lblTotalBalance.Text
        '------------------------------------------
        FillReportData(pReport, DTAcc, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, DVAcc.Sort)
        ' The Contains check avoids an error when the grid has no Logo column.
        If grd.Columns.Contains("Logo") Then
            grd.Columns("Logo").Visible = False
        End If
    End Sub

    Private Sub txtStockAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockAmount.Leave
        Try
            ' The "n2" format gives two decimals and culture group separators, so under en-US
            ' "1234.5" becomes "1,234.50". Empty or non-numeric text becomes "0.00".
            txtStockAmount.Text = CDec(txtStockAmount.Text).ToString("n2")
        Catch ex As Exception
            txtStockAmount.Text = "0.00"
        End Try
    End Sub

    Private Sub rbtnSummary_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnDetails.CheckedChanged, rbtnNumberOfDigits.CheckedChanged, rbtnSummary.CheckedChanged
        ' One handler serves all three radio buttons, so the digit count can be edited only while
        ' the number-of-digits option is checked.
        If rbtnNumberOfDigits.Checked = True Then
            nupAccDigitNo.Enabled = True
        Else
            nupAccDigitNo.Enabled = False
        End If
    End Sub

    Private Sub txtFromAcc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromAcc.Leave
        Try
            ' CInt rounds halves to even, so "12.5" becomes 12 and "13.5" becomes 14. Non-numeric
            ' or out-of-range text becomes "0".
            txtFromAcc.Text = CInt(txtFromAcc.Text)
        Catch ex As Exception
            txtFromAcc.Text = "0"
        End Try
    End Sub

    Private Sub txtToAcc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToAcc.Leave
        Try
            txtToAcc.Text = CInt(txtToAcc.Text)
        Catch ex As Exception
            txtToAcc.Text = "0"
        End Try
    End Sub

    Private Sub ckAccFromTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAccFromTo.CheckedChanged
        ' The account range boxes can be edited only while the range option is ticked.
        If ckAccFromTo.Checked = True Then
            txtFromAcc.Enabled = True
            txtToAcc.Enabled = True
        Else
            txtFromAcc.Enabled = False
            txtToAcc.Enabled = False
        End If
    End Sub

    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        ' Graphs exist only for the Profit and Loss title, and any other title makes this button
        ' do nothing.
        If lblTitle.Text = "Profit and Loss" Then
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Rep\CrProfitLossGraph.rpt") Then
                pReport = New ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath + "\Rep\CrProfitLossGraph.rpt")
            Else
                pReport = New CrProfitLossGraph
            End If

            FillReportData(pReport, DTProfitLoss, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
        End If
    End Sub

End Class
