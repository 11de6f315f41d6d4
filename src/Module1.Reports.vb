Imports CrystalDecisions.CrystalReports.Engine

Partial Module Module1

    ''' <summary>
    ''' Hands a report its rows and shows or prints it. With blnLogo the company logo is added to
    ''' every row of dt as a Logo column (thermal layouts pass False), so a grid bound to dt shows
    ''' that column afterwards. A document total other than 0 is written in words, in the currency
    ''' strCurrNo, into the report's txtSumOf. strSort (a DataView sort, "" for none) orders the
    ''' rows. With blnPreview and Print Preview on (config character 17 = 1) the report opens in
    ''' Rep1, otherwise it goes straight to strPrinterName. No caller sets bln3.
    ''' </summary>
    Public Sub FillReportData(ByRef rpt As ReportDocument, ByVal dt As DataTable, ByVal strPrinterName As String, ByVal decTotal As Decimal, ByVal strCurrNo As String, ByVal blnPreview As Boolean, ByVal blnLogo As Boolean, ByVal bln3 As Boolean, ByVal strSort As String)
        If blnLogo Then
            If Not dt.Columns.Contains("Logo") Then dt.Columns.Add("Logo", GetType(Byte()))
            If pDTCompany.Rows.Count Then
                For Each row As DataRow In dt.Rows
                    row("Logo") = pDTCompany.Rows(0)("Logo")
                Next
            End If
        End If

        If strSort <> "" Then
            Dim DV As New DataView(dt)
            DV.Sort = strSort
            rpt.SetDataSource(DV.ToTable())
        Else
            rpt.SetDataSource(dt)
        End If

        If decTotal <> 0 Then
            Dim txtSumOf As TextObject = rpt.ReportDefinition.ReportObjects("txtSumOf")
            txtSumOf.Text = NToEnglish(decTotal, strCurrNo)
        End If

        Try
            rpt.PrintOptions.PrinterName = strPrinterName
        Catch ex As Exception
            MsgBox("Invalid Printer Name ")
            Exit Sub
        End Try

        If blnPreview AndAlso CDbl(pCurrentConfig.Substring(17, 1)) = 1 Then
            Rep1.CrystalReportViewer1.ReportSource = rpt
            Rep1.Show()
            Rep1.Activate()
        Else
            Try
                rpt.PrintToPrinter(1, True, 1, 99999)
            Catch ex As Exception
                MsgBox("Printing Error ! Check the Printer if Existing in the Printers Folder")
            End Try
        End If
    End Sub

End Module
