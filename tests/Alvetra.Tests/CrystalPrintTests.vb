Imports System.Data.SqlClient
Imports System.IO
Imports Alvetra

''' <summary>
''' A print job through the program's own code on the shared fixture's database: a cash sale saved
''' in the Sale form and printed as a full invoice with its Print button reaches the print folder (ALVETRA_PRINT_DIR)
''' on the laser printer, with its number, its line and its total in words. Needs a display.
''' </summary>
<Collection("Database")>
Public Class CrystalPrintTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fx.RemoveStation()
    End Sub

    Private Shared Function Table(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    <Fact>
    Public Sub SaleInvoiceIsPrintedWithItsLinesAndTotalInWords()
        Dim strDir = Path.Combine(Path.GetTempPath(), "alvetra-printed-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALVETRA_PRINT_DIR", strDir)
        ' Every switch off: no Print Preview, so the invoice goes to the station's laser printer in
        ' its full layout.
        Fx.ConfigureStation(New String("0"c, 200), "Office Laser")
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pCurrentUser = "1"
        Module1.pLockDate = #1/1/2000#
        If Table("SELECT ProdNumber FROM Stock WHERE ProdNumber = 301").Rows.Count = 0 Then
            Table("INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, WSale, WSaleCurr, Vat, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, CDiscount, ProdIsDisc, QtyMin, Production) " &
                  "VALUES (301, N'Zinc 15mg', 2500, 1, 2500, 1, 0, 1500, 1, 1500, 1, 0, 0, 0, 0, 1)")
            Table("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId) VALUES (301, 10, 1, 1, 1, 0)")
        End If

        Dim s As New Sale
        s.Show()
        Application.DoEvents()
        s.btnNew.PerformClick()
        Dim row = s.grdDetails.Rows(s.grdDetails.RowCount - 1)
        s.grdDetails.CurrentCell = row.Cells("Description")
        row.Cells("Description").Value = "301"
        Application.DoEvents()
        s.btnNew.PerformClick()
        Assert.Equal("&New", s.btnNew.Text)

        Dim strInvNo = s.txtInvNo.Text & "/" & s.txtInvYear.Text
        s.ckBxminiReceipt.Checked = False
        s.btnPrint.PerformClick()
        Dim printed = File.ReadAllText(Directory.GetFiles(strDir).Single())
        Directory.Delete(strDir, True)
        s.Close()
        s.Dispose()
        Assert.StartsWith("Printer: Office Laser", printed)
        Assert.Contains("Report: CrSale.rpt", printed)
        Assert.Contains(strInvNo, printed)
        Assert.Contains("Zinc 15mg", printed)
        Assert.Contains("txtSumOf: " & Module1.NToEnglish(2500D, 1), printed)
        Assert.Contains("Report: CrPayTerms.rpt", printed)
    End Sub

End Class
