' Applies the grid's edited prices to the Stock table, toggles row selection, exports the grid and
' recomputes a row's tax-inclusive price while it is edited. Editing a cell outside the first
' column in a save or offer mode ticks that row's Select box. The apply handler later gathers
' every ticked row into one SQL batch that fills a table variable and updates Stock from it in a
' single command. After a successful apply, the form returns to its read-only view layout and a
' background worker on the main menu is started.
Imports System.Data.SqlClient

Partial Public Class ChangeQty
    Inherits System.Windows.Forms.Form

    Private Sub btnChangePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePrices.Click

        If grdListStock.Rows.Count > 0 Then

            If MessageBox.Show("Are You Sure You Want To Apply Price Changes?" & vbCrLf & _
                               "This Will Change Your Stock Prices", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) _
                               = Windows.Forms.DialogResult.Yes Then

                ' The batch opens with a table variable, and each ticked row adds one INSERT to
                ' it; the single UPDATE joined on it at the end sends all rows to the server in
                ' one command.
                Dim strSQL As String = "DECLARE @tbStock AS table (Code int NOT NULL, Price decimal(18,2) NOT NULL, Discount Decimal(18,2) NOT NULL, VAT Decimal(18,2) NOT NULL); "
                ' Counts the rows added to the batch; if it stays at zero, no command is sent.
                Dim i As Integer = 0

                For x As Integer = 0 To grdListStock.Rows.Count - 1

                    If grdListStock.Rows(x).Cells("Select").Value = True Then

                        ' A row whose Code, Sale, Disc% or VAT cell fails to convert stops the
                        ' price change before anything is sent.
                        Try
                            Dim CodeStock As Integer = CInt(grdListStock.Rows(x).Cells("Code").Value)
                            Dim PriceStock As Double = CDbl(grdListStock.Rows(x).Cells("Sale").Value)
                            Dim DiscountStock As Double = CDbl(grdListStock.Rows(x).Cells("Disc%").Value)
                            Dim VATStock As Double = CDbl(grdListStock.Rows(x).Cells("VAT").Value)
                            ' Invariant culture keeps the decimal separator a dot whatever the
                            ' user's locale, so a value shown as 12,5 in a comma locale is written
                            ' as 12.5 and the SQL still parses.
                            strSQL &= "INSERT INTO @tbStock VALUES(" & CodeStock.ToString(Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      PriceStock.ToString(Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      DiscountStock.ToString(Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      VATStock.ToString(Globalization.CultureInfo.InvariantCulture) & "); "
                            i += 1
                        Catch ex As Exception
                            MsgBox("Row " & (x + 1).ToString() & " has an invalid Code, Sale, Disc% or VAT value." & vbCrLf & _
                                   "No prices were changed.", MsgBoxStyle.Exclamation, "Attention")
                            Exit Sub
                        End Try


                    End If

                Next

                If i > 0 Then
                    ' Stock rows are matched on ProdNumber against the grid's Code, so a code with
                    ' no Stock row is not updated; Sale, CDiscount and Vat are overwritten with
                    ' the two-decimal values from the table variable.
                    strSQL &= "UPDATE Stock SET Sale = b.Price, CDiscount = b.Discount, Vat = b.VAT
                             FROM Stock a INNER JOIN @tbStock b ON a.ProdNumber = b.Code "

                    Dim cmd As New SqlCommand

                    With cmd

                        .Connection = objConn
                        .CommandText = strSQL
                        ' objConn is also used by other handlers such as CheckPrice, so it is
                        ' opened only for this command and closed on both the error path and the
                        ' success path.
                        objConn.Open()

                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            objConn.Close()
                            MsgBox(ex.Message)
                            Exit Sub
                        End Try

                        objConn.Close()

                    End With

                End If

                'update log
                InsertLog(Me.Name, "Apply " & IIf(rbtnNewPrices.Checked, "New", "Old") & " Prices of Offer: " & _
                          cboOffersToAdd.SelectedItem.Item("OfferDiscountName").Replace("'", "") & " Date: " & Now.Date, False, "", 0)

                ' Puts the form back into its view layout: Modify loses its save caption, the grid
                ' is read-only again, the discount and VAT tools are hidden, and searching and
                ' details are re-enabled.
                btnModify.Text = "&Modify"
                btnModify.Width = 57
                btnClose.Text = "&Close"
                btnModify.Image = My.Resources._MOD
                grdListStock.ReadOnly = True
                PanelModify.Enabled = False
                GroupBoxMain.Enabled = True
                btnChangeDiscount.Visible = False
                btnChangeVAT.Visible = False
                nupDiscount.Visible = False
                nupVAT.Visible = False
                PanelAdSearch.Enabled = True
                btnViewDetails.Enabled = True
                btnChangePrices.Visible = False

                ' New or Old comes from rbtnNewPrices, the same choice written to the log entry.
                MsgBox("Applying " & IIf(rbtnNewPrices.Checked, "New", "Old") & " Prices Complete.", MsgBoxStyle.Information, "Complete")


            End If

            ' This runs whenever the grid has rows, whatever the answer to the prompt, unless a
            ' row was refused or the update failed above.
            ' RunWorkerAsync throws if the worker is already running, hence the IsBusy check.
            If MainMenu.BWorkerUpdate.IsBusy <> True Then ' Start the asynchronous operation.
                MainMenu.BWorkerUpdate.RunWorkerAsync()
            End If

        End If

    End Sub

    Private Sub chbxSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxSelectAll.CheckedChanged
        ' Sets every row's Select cell to match the checkbox, so the next apply covers either all
        ' rows or none.
        For i As Integer = 0 To grdListStock.Rows.Count - 1
            If chbxSelectAll.Checked Then
                grdListStock.Rows(i).Cells("Select").Value = 1
            Else
                grdListStock.Rows(i).Cells("Select").Value = 0
            End If
        Next
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grdListStock, 0, "", "")
    End Sub

    Private Sub grdListStock_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListStock.CellEndEdit
        ' And binds tighter than Or, so this reads as (Save caption in the Transfer view) or the
        ' Save Offer caption or a visible add-to-offer button; VB And/Or evaluate every operand.
        If btnModify.Text = "&Save" And strView = "Transfer" Or btnModify.Text = "&Save Offer" Or btnAddToOffer.Visible Then
            ' Edits to the first column are left alone and do not tick the row.
            If CType(sender, DataGridView).CurrentCell.ColumnIndex = 0 Then Exit Sub

            ' Ticking the row is what makes btnChangePrices_Click include it in the batch.
            CType(sender, DataGridView).CurrentRow.Cells("Select").Value = True 'apply change

            Dim PriceStock As Double = CDbl(CType(sender, DataGridView).CurrentRow.Cells("Sale").Value)
            Dim DiscountStock As Double = CDbl(CType(sender, DataGridView).CurrentRow.Cells("Disc%").Value)
            Dim VATStock As Double = CDbl(CType(sender, DataGridView).CurrentRow.Cells("VAT").Value)

            ' SaleTTC applies the discount first and then VAT, e.g. Sale 100, Disc% 10, VAT 11
            ' gives 100 × 90 / 100 = 90, times 1.11 = 99.90, rounded to two places through the n2
            ' text.
            CType(sender, DataGridView).CurrentRow.Cells("SaleTTC").Value = Convert.ToDecimal(CDec(PriceStock * (100 - DiscountStock) / 100 * ((VATStock / 100) + 1)).ToString("n2"))
        End If
    End Sub


End Class
