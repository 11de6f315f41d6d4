Imports System.Data.SqlClient

Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the consignment on screen with the transfer layout (CrTransfer), a consignment being
    ''' a move of goods from one warehouse (WareNo1) to another (WareNo2) as a transfer is: its
    ''' fields are given the transfer's names.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' OrElse stops at the first failing test, so CInt only ever sees numeric text; an empty,
        ' non-numeric or zero number returns silently, and "abc" for example stops at IsNumeric
        ' before CInt could throw.
        If txtConsNo.TextLength = 0 OrElse Not IsNumeric(txtConsNo.Text) OrElse CInt(txtConsNo.Text) = 0 Then Exit Sub
        Dim objDataAdapter As New SqlDataAdapter
        Dim DTHead As New DataTable
        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' ConsTitle drives the left joins, so a consignment without detail lines still
                ' yields one row whose detail columns are null, and a missing warehouse, currency,
                ' product or employee row gives nulls instead of dropping a line. Style 112 turns
                ' the date into yyyymmdd text, so casting it back removes the time of day.
                ' NetTotal is cost times quantity, so 3 at 2.50 gives 7.50.
                .CommandText = "SELECT LTRIM(STR(a.ConsNo)) + '/' + LTRIM(STR(a.ConsYear)) AS InvNo, c.WareName AS Ware1, d.WareName AS Ware2, (CAST(CONVERT(char, a.ConsDate, 112) AS DateTime)) AS Date, " & _
                               "       e.CurrSymb, a.ConsTotal AS TrsTotal, '' AS TrsNote, f.ProdNumber, f.ProdName, b.Quantity, STR(MONTH(b.ExpDate), 2) + '/' + STR(YEAR(b.ExpDate), 4) AS Expiry, " & _
                               "       b.Cost, b.Sale, b.Vat AS VAT, (b.Cost * b.Quantity) AS NetTotal, COALESCE(g.EmpName,'') AS EmpName " & _
                               "FROM ConsTitle a LEFT OUTER JOIN ConsDetails b ON a.ConsNo = b.ConsNo AND a.ConsYear = b.ConsYear " & _
                               "                 LEFT OUTER JOIN Warehouse c ON a.WareNo1 = c.WareNo " & _
                               "                 LEFT OUTER JOIN Warehouse d ON a.WareNo2 = d.WareNo " & _
                               "                 LEFT OUTER JOIN Currencys e ON a.ConsCurrency = e.CurrNo " & _
                               "                 LEFT OUTER JOIN Stock f ON b.ProdNumber = f.ProdNumber " & _
                               "                 LEFT OUTER JOIN Employees g ON a.EmpNo = g.EmpNo " & _
                               "WHERE a.ConsNo = @ConsNo AND a.ConsYear = @ConsYear ORDER BY f.ProdName"
                .Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
                .Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
            End With
            ' Only a SqlException is caught here; its message is shown and nothing is printed.
            Try
                .Fill(DTHead)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        ' No rows means no ConsTitle matches this number and year.
        If DTHead.Rows.Count = 0 Then Exit Sub

        pReport = New CrTransfer
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        ' Every row carries the same EmpName, taken from the title, so the first row stands for
        ' all of them.
        TextObject = pReport.ReportDefinition.ReportObjects.Item("txtRequestedByName")
        TextObject.Text = "Requested By: " & DTHead.Rows(0).Item("EmpName").ToString

        ' As the transfer does: VAT only with VAT on (configuration 4), no sale price for BelbeNor.
        If pCurrentConfig.Substring(4, 1) = 0 Then
            ' The label and the value are suppressed together, so the column disappears as a pair.
            pReport.ReportDefinition.ReportObjects.Item("lblVat").ObjectFormat.EnableSuppress = True
            pReport.ReportDefinition.ReportObjects.Item("VAT1").ObjectFormat.EnableSuppress = True
        End If
        If pBelbeNor = True Then
            pReport.ReportDefinition.ReportObjects.Item("lblSale").ObjectFormat.EnableSuppress = True
            pReport.ReportDefinition.ReportObjects.Item("Sale1").ObjectFormat.EnableSuppress = True
        End If

        ' The total passed is the first row's TrsTotal, which comes from ConsTitle, so every row
        ' holds the same value.
        FillReportData(pReport, DTHead, pDTConfig.Rows(0).Item("LaserPrinter"), DTHead.Rows(0).Item("TrsTotal"), cboConsCurrency.SelectedValue, True, True, False, "")
    End Sub

End Class
