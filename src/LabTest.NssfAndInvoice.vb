' Handlers on the lab test form reprice grid rows from the Stock table when rbtnNssf changes, and
' open the client, salesman, sale and remarks forms for the current record. Repricing runs only in
' save mode. It collects each nonzero product code into a parameterized IN list and fetches all
' prices in one query. It then writes prices into the grid with UpdateGrid cleared, sets
' UpdateGrid back to True, and recalculates totals.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Partial Public Class LabTest
    Inherits System.Windows.Forms.Form

    Private Sub rbtnNssf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnNssf.CheckedChanged
        ' Repricing happens only while New or Modify is showing "&Save", so toggling the option
        ' while browsing leaves stored prices alone.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim ProductCodes As String = ""
            Dim CodeValues As New List(Of Object)

            For StartIdx As Int32 = 0 To grdDetails.RowCount - 1
                If grdDetails.Rows(StartIdx).Cells("Code").Value <> 0 Then
                    ' Each code gets its own numbered parameter, so codes 15 and 22 build
                    ' "@Code0,@Code1," and the trailing comma is cut before the query.
                    ProductCodes &= "@Code" & CodeValues.Count & ","
                    CodeValues.Add(grdDetails.Rows(StartIdx).Cells("Code").Value)
                End If
            Next

            ' With no nonzero codes, no query runs and the grid and totals stay as they are.
            If ProductCodes <> "" Then
                ProductCodes = ProductCodes.Substring(0, ProductCodes.Length - 1)

                Dim SqlAdapter As New SqlDataAdapter
                Dim DT As New DataTable

                With SqlAdapter
                    .SelectCommand = New SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = String.Concat("SELECT ProdNumber, Sale, WSale, VAT ",
                                                     "FROM Stock WHERE ProdNumber IN (" & ProductCodes & ") ")
                        For CodeIdx As Int32 = 0 To CodeValues.Count - 1
                            .Parameters.AddWithValue("@Code" & CodeIdx, CodeValues(CodeIdx))
                        Next
                    End With
                    ' On a SqlException the message is shown and DT stays empty, so no row is
                    ' changed below, but totals are still recalculated.
                    Try
                        .Fill(DT)
                    Catch SQLError As SqlException
                        MsgBox(SQLError.Message)
                    End Try
                End With

                UpdateGrid = False
                For StartIdx As Int32 = 0 To grdDetails.RowCount - 1
                    If grdDetails.Rows(StartIdx).Cells("Code").Value <> 0 Then
                        ' Each grid row scans DT linearly; Exit For keeps the first row whose
                        ' ProdNumber matches.
                        For DTIdx As Int32 = 0 To DT.Rows.Count - 1
                            If grdDetails.Rows(StartIdx).Cells("Code").Value = DT.Rows(DTIdx).Item("ProdNumber") Then
                                ' A checked option selects the WSale price and an unchecked one
                                ' selects Sale. Total receives that unit price alone, not a price
                                ' times quantity.
                                If rbtnNssf.Checked = True Then
                                    grdDetails.Rows(StartIdx).Cells("Sale").Value = DT.Rows(DTIdx).Item("WSale")
                                    grdDetails.Rows(StartIdx).Cells("Total").Value = DT.Rows(DTIdx).Item("WSale")
                                Else
                                    grdDetails.Rows(StartIdx).Cells("Sale").Value = DT.Rows(DTIdx).Item("Sale")
                                    grdDetails.Rows(StartIdx).Cells("Total").Value = DT.Rows(DTIdx).Item("Sale")
                                End If

                                ' VAT is copied from Stock whichever price was chosen.
                                grdDetails.Rows(StartIdx).Cells("VAT").Value = DT.Rows(DTIdx).Item("VAT")
                                Exit For
                            End If
                        Next
                    End If
                Next
                UpdateGrid = True

                Call CalculateTotals(False)
            End If

        End If
    End Sub

    Private Sub txtClientName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientName.DoubleClick
        With Clients
            .MdiParent = MainMenu
            .Show()
            .Select()
            .FindClient(txtClientNo.Text)
        End With

    End Sub

    Private Sub txtSalesmanName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesmanName.DoubleClick
        With SalesMen
            .MdiParent = MainMenu
            .Show()
            .Select()
            .FindSalesman(txtSalesmanNo.Text)
        End With

    End Sub

    Private Sub btnInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInvoice.Click
        With Sale
            .MdiParent = MainMenu
            .Show()
            ' CInt raises an exception if the invoice number or year box holds non-numeric text.
            .FindSale(txtDate.Value, CInt(txtInvNo.Text), CInt(txtInvYear.Text))
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' The test's invoice is opened in Sale, as Invoice does, and printed by Sale's own Print;
    ''' only when Sale could show it (Sale is not in the middle of a bill).
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        btnInvoice.PerformClick()
        ' Sale's Print is pressed only if Sale now shows this test's invoice number and year,
        ' which means FindSale actually loaded it.
        If Sale.txtInvNo.Text = txtInvNo.Text And Sale.txtInvYear.Text = txtInvYear.Text Then Sale.btnPrint.PerformClick()
    End Sub

    ''' <summary>
    ''' The mouse double-click event does the same client lookup as the plain double-click handler.
    ''' </summary>
    Private Sub txtClientName_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtClientName.MouseDoubleClick
        With Clients
            .MdiParent = MainMenu
            .Show()
            .Select()
            .FindClient(txtClientNo.Text)
        End With

    End Sub

    Private Sub btnRemarks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' Remarks are keyed both to the client and to this lab test's invoice number and year;
            ' the form is shown modally and disposed once it closes.
            .intSelectTypeNo = pConstClient
            .intSelectNo = CInt(txtClientNo.Text)

            .intInvTypeNo = pConstLabTest
            .intInvNo = CInt(txtInvNo.Text)
            .intInvYear = CInt(txtInvYear.Text)
        End With

        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

End Class
