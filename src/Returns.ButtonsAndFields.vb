' Handles the buttons and field events of the returns form, which keeps return headers bound
' through objCurrencyManager and their lines in grdDetails. The edit mode is carried by button
' captions: btnNew or btnModify reading "&Save" means an edit is in progress, and btnClose reading
' "&Cancel" means that edit can be abandoned. Most handlers test these captions before acting.
' Navigation moves the currency manager, then ShowPosition and FillgrdDetails refresh the header
' fields and the lines, in that order. Lookup dialogs pass values through shared variables that
' are set before ShowDialog and read after it, while printing and exporting work on the return
' identified by txtInvNo and txtInvYear.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves one header forward, then refreshes the header fields and reloads the lines.
    ''' ShowPosition runs before FillgrdDetails so the grid loads the lines for the new current
    ''' header.
    ''' </summary>
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
        FillgrdDetails("RetDetails", "Ret")
    End Sub

    ''' <summary>
    ''' Jumps to the first header with the same refresh order as the other navigation buttons.
    ''' </summary>
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
        FillgrdDetails("RetDetails", "Ret")
    End Sub

    ''' <summary>
    ''' Jumps to the last header, whose index is Count - 1.
    ''' </summary>
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillgrdDetails("RetDetails", "Ret")
    End Sub

    ''' <summary>
    ''' The supplier dialog reads pFormName and pProdNumber as its inputs and leaves its choice in
    ''' pStrCode and pStrName. An empty pStrCode after the dialog closes leaves the supplier fields
    ''' unchanged.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupplierList.Click
        pFormName = "SuppliersActive"
        pProdNumber = txtSupNoHiden.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the default instance makes the next use of SuppliersList build a new form, so
        ' no state from this call carries over.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNoHiden.Text = pStrCode
            txtSupName.Text = pStrName
            txtDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the sale list in return mode with the current number passed as "No/Year", for example
    ''' "15/2023". It then loads whatever return is named by pInvNo and pInvYear once the dialog
    ''' closes.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Return"
        pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindReturn(pInvNo, pInvYear)
    End Sub

    ''' <summary>
    ''' Has three outcomes based on the captions: cancel a new return, cancel a modification, or
    ''' close the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Clears this workstation's temporary detail rows under both station ids, PcName
                ' plus "Return" and PcName plus "ReturnTemp". A SqlException is only shown, and
                ' the form is still reset to browse mode afterwards.
                Dim objCmdDelete As New SqlCommand
                With objCmdDelete
                    .Connection = objConn
                    .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId; " & _
                                   "DELETE FROM BillDetailsTemp WHERE StationId = @StationIdTemp; "
                    .Parameters.AddWithValue("@StationId", PcName & "Return")

                    .Parameters.AddWithValue("@StationIdTemp", PcName & "ReturnTemp")
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch err As SqlException
                        MessageBox.Show(err.Message)
                    End Try
                    objConn.Close()
                    btnClose.Text = "&Close"
                    btnNew.Text = "&New"
                    btnNew.Image = My.Resources.NewFile
                    btnModify.Text = "&Modify"
                    btnNew.Enabled = True
                    btnModify.Enabled = True
                    DisableButtons()
                    ' Reloads the headers after cancelling a new return and moves to the last one,
                    ' because the bound position no longer points at a saved record.
                    FillReturnTitles()
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                    ShowPosition()
                    FillgrdDetails("RetDetails", "Ret")
                End With
            End If

        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            ' Uses the same temporary-row cleanup for a cancelled modification. Here
            ' ValidateControls(True) runs and the current position is kept rather than moved to
            ' the last header.
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim objCmdDelete As New SqlCommand
                With objCmdDelete
                    .Connection = objConn

                    .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId; " & _
                                     "DELETE FROM BillDetailsTemp WHERE StationId = @StationIdTemp; "
                    .Parameters.AddWithValue("@StationId", PcName & "Return")

                    .Parameters.AddWithValue("@StationIdTemp", PcName & "ReturnTemp")
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch err As SqlException
                        MessageBox.Show(err.Message)
                    End Try
                    objConn.Close()
                    ValidateControls(True)
                    btnClose.Text = "&Close"
                    btnNew.Text = "&New"
                    btnModify.Text = "&Modify"
                    btnModify.Image = My.Resources.Modif
                    btnNew.Enabled = True
                    btnModify.Enabled = True
                    DisableButtons()
                    ShowPosition()
                    FillgrdDetails("RetDetails", "Ret")
                End With
            End If
        Else
            ' Outside an edit, removes this form's entry from the main menu status strip before
            ' closing.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MRet)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Return numbers are allocated per year, so while a new return is being entered, each date
    ''' change asks FillInvAutoNbr for a RetNo in RetTitle for the selected year. The year field is
    ''' then set to match.
    ''' </summary>
    Private Sub txtRetDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged
        If btnNew.Text = "&Save" Then
            txtInvNo.Text = FillInvAutoNbr("RetTitle", "RetNo", "RetYear", txtDate.Value.Year, objConn, "")

            txtInvYear.Text = txtDate.Value.Year
        End If
    End Sub

    Private Sub txtRetDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        If e.KeyCode = Keys.Left Then btnSupplierList.Focus()
    End Sub

    Private Sub txtRetDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        ' Setting Handled stops the default Enter processing, and focus moves on to the currency
        ' box.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            cboCurrency.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The rate lookup runs only while saving is pending. Outside an edit, a bound change of the
    ''' currency during navigation does not overwrite txtRate or the currency labels.
    ''' </summary>
    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            lblLL1.Text = cboCurrency.Text
            lblLL2.Text = cboCurrency.Text
            lblLL3.Text = cboCurrency.Text
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
        End If
    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdDetails.Select()
        ElseIf e.KeyCode = Keys.Left Then
            txtDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            ' Up and Down are left to the combo box so they step through the currencies.
            e.Handled = False
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Every key press is marked handled, so typing cannot change the combo text. Currencies
        ' can be chosen only with the arrow keys or the mouse.
        e.Handled = True

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            grdDetails.Select()
        End If
    End Sub
    ''' <summary>
    ''' Checks the expiry of the current grid row. And binds tighter than Or, so the row-count test
    ''' applies only when btnModify reads "&amp;Save". Any exception, such as a missing current row,
    ''' is caught and ignored.
    ''' </summary>
    Private Sub CheckExpiryDate()
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" And Not grdDetails.RowCount = 0 Then
            Dim ExpiryDate As Date
            Dim Interv As Long
            lblMessage.Text = ""
            Try
                With grdDetails.CurrentRow
                    If Not .Cells("Expiry").Value.ToString = "" Then
                        ExpiryDate = .Cells("Expiry").Value
                        ' DateDiff by month counts calendar month boundaries, not whole months.
                        ' For example, Jan 31 to Feb 1 gives 1, and any date in the current month
                        ' or earlier gives 0 or less, which counts as expired.
                        Interv = DateDiff(DateInterval.Month, Now, ExpiryDate)

                        If Interv <= 0 Then
                            lblMessage.Visible = True
                            lblMessage.Text = "Attention This Item Expired"
                            .Cells("Expiry").Style.ForeColor = Color.Red
                            .Cells("Expiry").Style.BackColor = Color.Yellow
                        ElseIf Interv <= CDbl(pCurrentConfig.Substring(3, 1)) Then
                            lblMessage.Text = "Attention This Item Will Expired After " & Interv & " Months!"
                            .Cells("Expiry").Style.ForeColor = Color.Red
                        Else
                            .Cells("Expiry").Style.ForeColor = .Cells("Description").Style.ForeColor
                            .Cells("Expiry").Style.BackColor = .Cells("Description").Style.ForeColor
                            lblMessage.Text = ""
                        End If
                    End If
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' During an edit, puts focus on the Description cell of the last grid row so entry can
    ''' continue there.
    ''' </summary>
    Private Sub RbtnOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnOut.CheckedChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            grdDetails.Focus()
            grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
        End If
    End Sub

    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        ' Recalculates totals when the global discount changes. As in CheckExpiryDate, the
        ' row-count guard binds only to the Modify-save test.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" And grdDetails.RowCount > 0 Then
            Call CalculateTotals()
        End If
    End Sub

#Region " Print "

    ''' <summary>
    ''' Chooses the Expiry column for the report from pCurrentConfig. If the character at index 2 is
    ''' 1, expiry is shown as month/year. Otherwise, if the character at index 13 is 1, a
    ''' form-volume-year text is used. Otherwise no Expiry column is selected.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim ExpirDate As Object = ""

        If pCurrentConfig.Substring(2, 1) = 1 Then 'Adding Expiry Column
            ExpirDate = " STR(MONTH(RetDetails.ExpDate), 2) + '/' + STR(YEAR(RetDetails.ExpDate), 4) AS Expiry, "
        ElseIf pCurrentConfig.Substring(13, 1) = 1 Then
            ExpirDate = " COALESCE (Form.FormName + '-' + SUBSTRING(WeightVol.VolName, 0, 2), 'N\A') + '' + LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)) AS Expiry, "
        End If

        ' DT2 is cleared first so the report holds only the rows of this return.
        DT2.Clear()
        With DA2
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn

            ' Groups the detail rows so that lines sharing product, expiry, discount, cost and VAT
            ' print once with their quantities summed. NetTotal is cost times summed quantity,
            ' less the line discount: cost 10, quantity 3 and discount 20 give 10*3/100*80 = 24.
            ' Both expiry expressions appear in GROUP BY, so the query stays valid whichever
            ' Expiry variant is selected. The LEFT JOIN keeps a header that has no details.
            .SelectCommand.CommandText = "SELECT LTRIM(STR(RetTitle.RetNo)) + '/' + LTRIM(STR(RetTitle.RetYear)) AS InvNo, Suppliers.SupName, STR(DAY(RetTitle.RetDate), 2) " &
                "       + '/' + STR(MONTH(RetTitle.RetDate), 2) + '/' + STR(YEAR(RetTitle.RetDate), 4) AS Date, Currencys.CurrSymb, RetTitle.RetTotal, RetTitle.RetTotalVat, " &
                "       RetTitle.RetTotalTtc, Stock.ProdName, SUM(RetDetails.Quantity) AS Quantity, " & ExpirDate &
                                    " " &
                "       RetDetails.Discount, RetDetails.Cost, RetDetails.Vat, (RetDetails.Cost * SUM(RetDetails.Quantity) / 100) * (100 - RetDetails.Discount) " &
                "       AS NetTotal, RetDetails.ProdNumber, RetTitle.RetGlobalDisc, RetTitle.ComRef " &
                "FROM   RetTitle LEFT OUTER JOIN " &
                "       RetDetails ON RetTitle.RetNo = RetDetails.RetNo AND RetTitle.RetYear = RetDetails.RetYear INNER JOIN " &
                "       Suppliers ON RetTitle.SupNo = Suppliers.SupNo INNER JOIN " &
                "       Currencys ON RetTitle.RetCurrency = Currencys.CurrNo LEFT OUTER JOIN " &
                "       Stock ON RetDetails.ProdNumber = Stock.ProdNumber LEFT OUTER JOIN " &
                "       Form ON Stock.DosageNo = Form.FormNo LEFT OUTER JOIN " &
                "       WeightVol ON Stock.WtVolNo = WeightVol.VolNo " &
                "GROUP BY RetTitle.RetNo, RetTitle.RetYear, Suppliers.SupName, STR(DAY(RetTitle.RetDate), 2) + '/' + STR(MONTH(RetTitle.RetDate), 2) " &
                "         + '/' + STR(YEAR(RetTitle.RetDate), 4), Currencys.CurrSymb, RetTitle.RetTotal, RetTitle.RetTotalVat, RetTitle.RetTotalTtc, Stock.ProdName, " &
                "         STR(MONTH(RetDetails.ExpDate), 2) + '/' + STR(YEAR(RetDetails.ExpDate), 4), RetDetails.Discount, RetDetails.Cost, RetDetails.Vat, " &
                "         RetDetails.ProdNumber, " &
                "         COALESCE (Form.FormName + '-' + SUBSTRING(WeightVol.VolName, 0, 2), 'N\A') + '' + LTRIM(SUBSTRING(STR(YEAR(Stock.IntroDate), 4), 3, 2)), RetTitle.RetGlobalDisc, RetTitle.ComRef " &
                "HAVING      RetTitle.RetNo = @RetNo AND RetTitle.RetYear = @RetYear " &
                "ORDER BY RetDetails.ProdNumber "
            ' HAVING limits the result to the return shown in the number and year fields.
            .SelectCommand.Parameters.AddWithValue("@RetNo", txtInvNo.Text)
            .SelectCommand.Parameters.AddWithValue("@RetYear", txtInvYear.Text)

        End With
        Try
            DA2.Fill(DT2)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' A return with no rows produces no report.
        If DT2.Rows.Count = 0 Then Exit Sub


        pReport = New CrReturn

        Dim Vat1 As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("Vat1")
        Dim lblVat As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("lblVat")
        Dim Discount1 As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("Discount1")
        Dim lblDisc As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("lblDisc")
        Dim lblTotal As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("lblTotal")
        Dim RetTotal1 As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("RetTotal1")
        Dim lblTotVat As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("lblTotVat")
        Dim RetTotalVat1 As CrystalDecisions.CrystalReports.Engine.ReportObject = pReport.ReportDefinition.ReportObjects("RetTotalVat1")

        ' A zero in the character at index 4 of pCurrentConfig hides the VAT label and the VAT
        ' column.
        If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
            lblVat.ObjectFormat.EnableSuppress = True
            Vat1.ObjectFormat.EnableSuppress = True
        End If

        ' When pBelbeNor is set, the discount column and all total fields are hidden.
        If pBelbeNor Then
            lblDisc.ObjectFormat.EnableSuppress = True
            Discount1.ObjectFormat.EnableSuppress = True
            lblTotal.ObjectFormat.EnableSuppress = True
            RetTotal1.ObjectFormat.EnableSuppress = True
            lblTotVat.ObjectFormat.EnableSuppress = True
            RetTotalVat1.ObjectFormat.EnableSuppress = True
        End If
        ' RetTotalTtc comes from a header column repeated on every row, so the first row gives the
        ' return total.
        FillReportData(pReport, DT2, pDTConfig.Rows(0).Item("LaserPrinter"), DT2.Rows(0).Item("RetTotalTtc"), cboCurrency.SelectedValue, True, True, False, "")
    End Sub
#End Region

    ''' <summary>
    ''' Copies the current return into the ExportReturn table of an Access file on the Sname share.
    ''' If the Export copy of Data.mdb is missing, it is first created from the base Data.mdb.
    ''' </summary>
    Private Sub btnExportSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportSale.Click

        If Not My.Computer.FileSystem.FileExists("\\" & Sname & "\C\Export\Data.mdb") Then
            My.Computer.FileSystem.CopyFile("\\" & Sname & "\C\Data.mdb", "\\" & Sname & "\C\Export\Data.mdb")
        End If

        Dim Exist As Boolean = False
        Dim Exist1 As Boolean = False
        Dim DAVerifController As New OleDb.OleDbDataAdapter
        Dim DTVerifController As New DataTable

        With DAVerifController
            .SelectCommand = New OleDb.OleDbCommand

            .SelectCommand.Connection = AccessConnExport

            .SelectCommand.CommandText = "SELECT RetNo AS Expr1, RetYear AS Expr2 FROM [\\" & Sname & "\C\Export\Data].ExportReturn WHERE (((RetNo)=?) AND ((RetYear)=?)); "
            .SelectCommand.Parameters.AddWithValue("@RetNo", txtInvNo.Text)
            .SelectCommand.Parameters.AddWithValue("@RetYear", txtInvYear.Text)

        End With

        ' Exist records whether the query ran, which tells whether ExportReturn exists in the
        ' export file. Exist1 records whether this return already has rows there.
        Try         'Verify if this Invoice is already Exported.
            DAVerifController.Fill(DTVerifController)
            Exist = True
        Catch ex As Exception
            Exist = False
        End Try

        If Not DTVerifController.Rows.Count = 0 Then Exist1 = True

        Dim CmdExport As New OleDb.OleDbCommand
        With CmdExport
            .Connection = AccessConnExport
            ' OleDb binds parameters by position, not by name. RetNo and RetYear are added once,
            ' in that order, and every command text below uses its two ? placeholders in the same
            ' order.
            .Parameters.AddWithValue("@RetNo", txtInvNo.Text)
            .Parameters.AddWithValue("@RetYear", txtInvYear.Text)

            If Exist = True Then
                Dim DoExport As Boolean = True
                ' A return that is already exported is deleted only after the user confirms. A
                ' failed delete or a No answer cancels the export, so rows are never duplicated.
                If Exist1 = True Then
                    If MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Already Exported! Would You Like To Replace it ?", "Export", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        .CommandText = "DELETE FROM ExportReturn WHERE RetNo = ? AND RetYear = ?; "

                        AccessConnExport.Open()
                        Try
                            .ExecuteNonQuery()
                        Catch Err As OleDb.OleDbException
                            MessageBox.Show(Err.Message & " 2.2")
                            DoExport = False
                        End Try
                        AccessConnExport.Close()
                    Else
                        DoExport = False
                    End If
                End If

                If DoExport = True Then
                    ' Appends the rows by reading RetTitle and RetDetails straight from SQL Server
                    ' through an ODBC source in the IN clause. The trusted connection means the
                    ' Windows account running the program must have access to that database.
                    .CommandText = "INSERT INTO ExportReturn SELECT RetTitle.RetNo, RetTitle.RetYear, RetDetails.ProdNumber, RetDetails.Quantity, RetDetails.ExpDate, " & _
                                   "       RetDetails.Cost, RetDetails.Discount, RetTitle.RetCurrency, RetDetails.Vat, RetDetails.Id, RetDetails.Siz, RetDetails.Col " & _
                                   "FROM   (RetTitle INNER JOIN RetDetails ON (RetTitle.RetYear = RetDetails.RetYear) AND (RetTitle.RetNo = RetDetails.RetNo)) IN   " & _
                                   "  '' [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes] WHERE  RetTitle.RetNo = ? AND RetTitle.RetYear = ?"

                    AccessConnExport.Open()

                    Try
                        .ExecuteNonQuery()
                        MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Exported Successfully")
                    Catch Err As OleDb.OleDbException
                        MessageBox.Show(Err.Message & " 2")

                    End Try
                    AccessConnExport.Close()
                End If
            Else

                ' When ExportReturn does not exist yet, SELECT INTO creates it from the same
                ' column list and fills it in one statement.
                .CommandText = "SELECT RetTitle.RetNo, RetTitle.RetYear, RetDetails.ProdNumber, RetDetails.Quantity, RetDetails.ExpDate, " & _
                               "       RetDetails.Cost, RetDetails.Discount, RetTitle.RetCurrency, RetDetails.Vat, RetDetails.Id, RetDetails.Siz, RetDetails.Col INTO  " & _
                               " ExportReturn FROM   (RetTitle INNER JOIN RetDetails ON (RetTitle.RetYear = RetDetails.RetYear) AND (RetTitle.RetNo = RetDetails.RetNo)) IN   " & _
                               "  '' [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes] WHERE  RetTitle.RetNo = ? AND RetTitle.RetYear = ?"

                Try
                    AccessConnExport.Open()

                    .ExecuteNonQuery()
                    MessageBox.Show("Invoice " & txtInvNo.Text & "/" & txtInvYear.Text & " Exported Successfully")
                Catch err As OleDb.OleDbException
                    MessageBox.Show(err.Message)
                End Try

                AccessConnExport.Close()
            End If

        End With

    End Sub

    ''' <summary>
    ''' A double-click opens the product in the Stock form, except on the delete, stock, size and
    ''' colour columns. Any error, including a missing current cell, is ignored.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        Try
            With grdDetails
                If Not .RowCount = 0 Then

                    If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Or
                    .Columns(.CurrentCell.ColumnIndex).Name = "grdbtnStock" Or
                    .Columns(.CurrentCell.ColumnIndex).Name = "Siz" Or
                    .Columns(.CurrentCell.ColumnIndex).Name = "Col" Then

                        Exit Sub
                    End If

                    ' Stock is opened only while it is in browse mode, so an edit in progress
                    ' there is not replaced. It is shown as an MDI child of MainMenu before
                    ' searching for the row's Code.
                    If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                        Stock.MdiParent = MainMenu
                        Stock.Show()
                        Stock.Select()
                        Try
                            pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                            Call Stock.FindStockItem(pProdNumber)
                        Catch ex As Exception
                        End Try

                    End If

                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        ' Enter commits the current line through AddGrdDataRowMod. The Down key is deliberately
        ' given no action here.
        If e.KeyCode = Keys.Enter Then
            AddGrdDataRowMod()
        ElseIf e.KeyCode = Keys.Down Then
        End If
    End Sub
End Class
