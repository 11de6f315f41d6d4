' Handles the sale form's tool buttons and field-exit events. Global-discount amounts and totals
' are converted into the percentage spinner, and sale numbers are renumbered across related tables
' in one transaction. A chosen discount is re-applied to the temporary detail lines, related forms
' are opened for the current client or invoice, and required fields are validated. Several
' handlers act only while the New or Modify button caption reads "&Save". Non-query commands open
' and close the shared AlvetraClass.objConn themselves, so that connection must be closed when
' they start.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region "Code Generated"

    ''' <summary>
    ''' Turns the typed discount amount into a percentage of the undiscounted total. For example, a
    ''' total of 200 and a discount of 30 gives 30 * 100 / 200 = 15.
    ''' </summary>
    Private Sub txtGlobalDisc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlobalDisc.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                ' Reformats the amount to two decimals. Any text that CDec cannot parse falls back
                ' to 0.00, so the later CDec on this field cannot fail.
                txtGlobalDisc.Text = CDec(txtGlobalDisc.Text).ToString("n2")
            Catch ex As Exception
                txtGlobalDisc.Text = "0.00"
            End Try
            ' Comparing a number with Nothing in VB compares it with zero, so this guards the
            ' division when the undiscounted total is 0.
            If InvTotalTTCWithoutGlobalDisc <> Nothing Then
                Dim DblPercentage As Double = (CDec(txtGlobalDisc.Text) * 100) / InvTotalTTCWithoutGlobalDisc

                ' A negative discount clamps to 0. A discount larger than the total clamps to 100,
                ' so the spinner always gets a value between 0 and 100.
                If DblPercentage < 0 Then
                    DblPercentage = 0
                ElseIf DblPercentage > 100 Then
                    DblPercentage = 100
                End If

                nupGlobalDisc.Value = DblPercentage
            Else
                nupGlobalDisc.Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives every sale a new number that starts at 1 within the year of its BillDate. Sales are
    ''' ordered by BillDate, then by the old year and number. BillYear is also reset to that date's
    ''' year, so three bills dated in one year become 1, 2 and 3 in date order.
    ''' </summary>
    Private Sub RenumberingExpNoYear() ' SQL CMD 
        If MessageBox.Show("Are you sure you want to Renumbering Sales?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = AlvetraClass.objConn
            ' The dependent tables are updated before BillTitle because every join matches on
            ' BillTitle's old BillNo and BillYear. Updating BillTitle first would leave those
            ' joins matching the wrong rows or none. Only journal rows whose JnvRef begins with
            ' '202' are renumbered. JnvRef is rebuilt as '202', then the last two digits of the
            ' year, then the new number, so year 2023 and number 15 give 2022315. BillRef becomes
            ' TWareNo-NewNo-NewYear, for example 3-15-2023.
            .CommandText = "UPDATE BillDetails SET BillNo = b.NewNo, BillYear = b.NewYear " &
                    "FROM BillDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear " &
                                                    "FROM BillTitle) b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear; " &
                    " UPDATE RecDetails SET BillNo = b.NewNo, BillYear = b.NewYear " &
                    "FROM RecDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear " &
                                                    "FROM BillTitle) b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear; " &
                    " UPDATE BillSettl SET BillNo = b.NewNo, BillYear = b.NewYear " &
                    "FROM BillSettl a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear " &
                                                    "FROM BillTitle) b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear; " &
                    " UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '202'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))), JnvReference = LTRIM(STR(b.TWareNo))+'-'+LTRIM(STR(b.NewNo))+'-'+LTRIM(STR(b.NewYear)) " &
                    "FROM JnvTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear, BillRef, TWareNo                             " &
                                                    "FROM BillTitle) b ON a.JnvNo = b.BillNo AND a.JnvYear = b.BillYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '202'; " &
                    " UPDATE JnvDetails SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '202'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " &
                    "FROM JnvDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear                               " &
                                                    "FROM BillTitle) b ON a.JnvNo = b.BillNo AND a.JnvYear = b.BillYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '202'; " &
                    " UPDATE BillTitle SET BillNo = b.NewNo, BillYear = b.NewYear, BillRef = LTRIM(STR(b.TWareNo))+'-'+LTRIM(STR(b.NewNo))+'-'+LTRIM(STR(b.NewYear)) " &
                    "FROM BillTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(BillDate) ORDER BY BillDate, BillYear, BillNo) AS NewNo, YEAR(BillDate) AS NewYear, BillNo, BillYear, TWareNo " &
                                                    "FROM BillTitle) b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear;"
        End With

        ' All six updates run as one batch inside a single transaction, so they either commit
        ' together or are rolled back together when a SqlException occurs.
        AlvetraClass.objConn.Open()
        Dim sqlTran As SqlTransaction = AlvetraClass.objConn.BeginTransaction()
        sqlCmd.Transaction = sqlTran
        Try
            sqlCmd.ExecuteNonQuery()
            sqlTran.Commit()
            MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
        Catch Sqlex As SqlException
            ' Rollback is attempted only while the transaction still has a connection. A
            ' transaction that has already been completed or rolled back reports Nothing there.
            If sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(Sqlex.Message)
        End Try
        AlvetraClass.objConn.Close()

        ' The form closes after the attempt whether it succeeded or not.
        Me.Close()
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingExpNoYear()
    End Sub

    Private Sub btnPayTerms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTerms.Click
        ' Payment terms need the invoice's number, year, type, amount, currency and date. These
        ' are set on PayTerms before the modal dialog opens.
        PayTerms.InvNo = txtInvNo.Text
        PayTerms.InvYear = txtInvYear.Text
        PayTerms.InvTypeNo = 2
        PayTerms.InvAmount = CDec(txtTotalTTC.Text)
        PayTerms.InvCurrNo = cboCurrency.SelectedValue
        PayTerms.InvDate = txtDate.Value.Date

        PayTerms.ShowDialog(Me)
        ' Disposing the default form instance makes the next use of PayTerms create a fresh one,
        ' so no state carries over to another invoice.
        PayTerms.Dispose()
    End Sub

    Private Sub txtClientName_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtClientName.MouseDoubleClick
        ' Opens the client form as a child of the main window and moves it to the client number on
        ' this sale.
        Clients.MdiParent = MainMenu
        Clients.Show()
        Clients.Select()
        Clients.FindClient(txtClientNo.Text)
    End Sub

    Private Sub txtTotalTTC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalTTC.KeyDown
        ' Pressing Enter in the total moves focus to whichever button is currently in Save mode.
        ' That triggers this field's Leave handler before saving.
        If e.KeyData = Keys.Enter Then
            If btnNew.Text = "&Save" Then
                btnNew.Focus()
            ElseIf btnModify.Text = "&Save" Then
                btnModify.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works back from an edited grand total to the discount percentage. For example, an
    ''' undiscounted total of 200 and an entry of 170 gives (200 - 170) * 100 / 200 = 15.
    ''' </summary>
    Private Sub txtTotalTTC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTTC.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            Try
                txtTotalTTC.Text = CDec(txtTotalTTC.Text).ToString("n2")
            Catch ex As Exception
                ' Unparsable input restores the undiscounted total and leaves the spinner
                ' unchanged.
                txtTotalTTC.Text = CDec(InvTotalTTCWithoutGlobalDisc).ToString("n2")
                Exit Sub
            End Try

            If InvTotalTTCWithoutGlobalDisc <> Nothing Then
                Dim dblPercentage As Double = (InvTotalTTCWithoutGlobalDisc - CDec(txtTotalTTC.Text)) * 100 / InvTotalTTCWithoutGlobalDisc

                If dblPercentage < 0 Then
                    dblPercentage = 0
                ElseIf dblPercentage > 100 Then
                    dblPercentage = 100
                End If

                ' Resetting the spinner to 0 first means ValueChanged still fires when the new
                ' percentage equals the old one. NumericUpDown raises no event when it is given
                ' its current value.
                nupGlobalDisc.Value = 0
                nupGlobalDisc.Value = dblPercentage
            Else
                nupGlobalDisc.Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the Discounts dialog closes, AlvetraClass.pStrDiscount is written to this bill's
    ''' temporary lines for discountable products. Other lines get 0.00.
    ''' </summary>
    Private Sub btnDiscExclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscExclude.Click
        With Discounts
            .ShowDialog(Me)
            .Dispose()
        End With


        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = AlvetraClass.objConn
            ' Because of the LEFT JOIN, a line whose product is missing from Stock has a NULL
            ' ProdIsDisc. That line falls to the ELSE branch and gets 0.00.
            .CommandText = "UPDATE BillDetailsTemp " &
                           "SET Discount = (CASE WHEN b.ProdIsDisc = 1 THEN @Discount ELSE 0.00 END) " &
                           "FROM BillDetailsTemp a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " &
                           "WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.StationId = @StationId "
            With .Parameters
                .AddWithValue("@Discount", AlvetraClass.pStrDiscount)
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                ' The station id is the PC name with "Sale" appended. It scopes the temporary rows
                ' to this workstation and this form.
                .AddWithValue("@StationId", AlvetraClass.PcName & "Sale")
            End With
        End With

        AlvetraClass.objConn.Open()
        Try
            ' A SqlException here is swallowed, and the grid is still reloaded from whatever the
            ' temporary table holds.
            sqlCmd.ExecuteNonQuery()
        Catch ex As SqlException

        End Try
        AlvetraClass.objConn.Close()

        ' The grid is reloaded from the temporary table, then a blank entry row is appended and
        ' the totals are recomputed, in that order.
        FillgrdDetails("BillDetailsTemp", blnIsCreditNote)

        AddGrdDataRowNew()
        CalculateTotals(False)

    End Sub

    Private Sub btnSaveAsJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAsJournal.Click
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
    End Sub

    ''' <summary>
    ''' Looks up the lab test linked to this sale by year and number joined as text. Year 2023 and
    ''' number 15 give the key "202315". Only the first matching row is opened, and nothing happens
    ''' when no test matches.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim objDa As New SqlDataAdapter
        Dim objDt As New DataTable
        With objDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT TestNo, TestYear FROM TestTitle WHERE InvRef = @InvRef "
                .Parameters.AddWithValue("@InvRef", txtInvYear.Text & txtInvNo.Text)
            End With
            Try
                .Fill(objDt)
            Catch Sqlex As SqlException
                MsgBox(Sqlex.Message)
            End Try
        End With

        If objDt.Rows.Count > 0 Then
            With LabTest
                .MdiParent = MainMenu
                .Show()
                .FindTest(objDt.Rows(0)("TestNo"), objDt.Rows(0)("TestYear"))
                .Select()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows the client's proformas in the combo, newest first. Each item's value is year followed
    ''' by number, so 2023 and 7 give "20237". The displayed text looks like "No: 7/2023 Date:
    ''' 5-3-2023".
    ''' </summary>
    Private Sub FillCboProforma(ByVal intClientNo As Integer)
        Dim objDa As New SqlDataAdapter
        Dim objDt As New DataTable
        With objDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT ClientNo, LTRIM(STR(ProformaYear))+LTRIM(STR(ProformaNo)) AS ProformaYearNo,        " &
                                "'No: '+LTRIM(STR(ProformaNo))+'/'+LTRIM(STR(ProformaYear)) +        " &
                                "' Date: '+ LTRIM(STR(DAY(ProformaDate)))+'-'+LTRIM(STR(MONTH(ProformaDate)))+'-'+LTRIM(STR(YEAR(ProformaDate))) AS 'ProformaName' " &
                               "FROM ProformaTitle " &
                               "WHERE ClientNo = @ClientNo " &
                               "ORDER BY ProformaDate DESC"
                With .Parameters
                    .AddWithValue("@ClientNo", intClientNo)
                End With
            End With
            Try
                .Fill(objDt)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' A row count of zero equals Nothing, so an empty result hides both the combo and its
            ' open button.
            If objDt.Rows.Count <> Nothing Then
                cboProforma.Visible = True
                btnOpenProforma.Visible = True
                With cboProforma
                    .DataSource = objDt
                    .DisplayMember = "ProformaName"
                    .ValueMember = "ProformaYearNo"
                End With
            Else
                cboProforma.Visible = False
                btnOpenProforma.Visible = False
            End If
        End With
    End Sub

    Private Sub btnImportProforma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenProforma.Click
        ' The combo value is split back with the year taken as the first four characters. "20237"
        ' becomes year "2023" and number "7", which assumes a four-digit year.
        If cboProforma.Items.Count <> Nothing Then
            Dim strYearNo As String = cboProforma.SelectedValue
            Dim strYear As String = strYearNo.Substring(0, 4)
            Dim strNo As String = strYearNo.Substring(4, strYearNo.Length - 4)
            With Proforma
                .MdiParent = MainMenu
                .Show()
                .FindSaleProforma(strNo, strYear)
                .Select()
            End With
        End If

    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' Remarks are keyed by the client number and by the sale's type, number and year. The text
        ' boxes are converted implicitly to the integer fields.
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = txtClientNo.Text
            .intInvTypeNo = pConstSale
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True when an error was found. Callers must read the result as "has errors", not "is
    ''' valid". With blnRemoveAll, the four error markers are cleared after the checks, but the
    ''' computed result is still returned.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnError As Boolean = False

        ''Varifiy control that should only display errer under certain condition.
        If AlvetraClass.pBelbeNor Then
            ' These checks apply only when pBelbeNor is set. Otherwise no error is ever raised.
            If txtBillProduct.Text.Length = 0 Then
                ErrorProvider1.SetError(txtBillProduct, "Script no is required.")
                blnError = True
            Else
                ErrorProvider1.SetError(txtBillProduct, "")
            End If

            If txtSalesmanName.Text.Length = 0 Or txtSalesmanNo.Text = "0" Then
                ' The negative padding draws the error icon inside the right edge of the name box.
                ErrorProvider1.SetIconPadding(txtSalesmanName, -20)
                ErrorProvider1.SetError(txtSalesmanName, "Doctor is required.")
                blnError = True
            Else
                ErrorProvider1.SetError(txtSalesmanName, "")
            End If

            If txtClientNo.Text = "1" Then
                ErrorProvider1.SetError(txtClientName, "Patient is required.")
                blnError = True
            Else
                ErrorProvider1.SetError(txtClientName, "")
            End If

            ' The treatment check is skipped when pBelbeNorDental is set.
            If Not AlvetraClass.pBelbeNorDental Then
                'Check if treatment is null
                With grdDetails
                    .ClearSelection()
                    Dim blnIsNullTreatment As Boolean = False
                    Dim i As Integer
                    Dim objCell As DataGridViewCell
                    For i = 0 To .RowCount - 1
                        ' Only rows with a non-empty Description are checked. An empty Treatment
                        ' turns its cell orange, and a filled one is reset to white, so earlier
                        ' highlights clear on the next call.
                        If .Rows(i).Cells("Description").Value <> "" Then
                            objCell = .Rows(i).Cells("Treatment")
                            If .Rows(i).Cells("Treatment").Value.ToString = "" Then
                                blnIsNullTreatment = True
                                objCell.Style.BackColor = Color.Orange
                            Else
                                objCell.Style.BackColor = Color.White
                            End If
                        End If
                    Next
                    If blnIsNullTreatment Then
                        ErrorProvider1.SetIconAlignment(grdDetails, ErrorIconAlignment.TopRight)
                        ErrorProvider1.SetIconPadding(grdDetails, -20)
                        ErrorProvider1.SetError(grdDetails, "Treatment is required.")
                        blnError = True
                    Else
                        ErrorProvider1.SetError(grdDetails, "")
                    End If
                End With
            End If
        End If


        If blnRemoveAll Then
            ErrorProvider1.SetError(grdDetails, "")
            ErrorProvider1.SetError(txtBillProduct, "")
            ErrorProvider1.SetError(txtSalesmanName, "")
            ErrorProvider1.SetError(txtClientName, "")
        End If

        Return blnError
    End Function

    Private Sub BackgroundWorkerSaveAsJournal_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerSaveAsJournal.DoWork
        ' A zero invoice number or year compares equal to Nothing, so nothing is saved without a
        ' real invoice.
        If IntInvNo = Nothing Or IntInvYear = Nothing Then
            Exit Sub
        End If

        ' BackgroundWorkerComplete blocks a second journal save until the completion handler of
        ' the current one has run.
        If BackgroundWorkerComplete Then
            BackgroundWorkerComplete = False
            SaveInvAsJournal(IntInvNo, IntInvYear, False)
        End If
    End Sub

    Private Sub BackgroundWorkerSaveAsJournal_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerSaveAsJournal.RunWorkerCompleted
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message)
        ' The completion handler runs even when DoWork threw, so the flag is reset after a failure
        ' as well. Without this, later saves would never start.
        BackgroundWorkerComplete = True
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ' Under pBelbeNor the statement also includes details. The options are set before the view
        ' is triggered so that it uses them.
        If AlvetraClass.pBelbeNor Then
            With Statements
                .MdiParent = MainMenu
                .Show()
                .Select()
                .rBtnStatment.Checked = True
                .rBtnDetails.Checked = True
                .rBtnClients.Checked = True
                .txtNo.Text = txtClientNo.Text
                .txtName.Text = txtClientName.Text
                ' PerformClick runs the statement view for this client, using the options and
                ' filter fields set just above.
                .btnView.PerformClick()
            End With
        Else
            With Statements
                .MdiParent = MainMenu
                .Show()
                .Select()
                .rBtnStatment.Checked = True
                .rBtnClients.Checked = True
                .txtNo.Text = txtClientNo.Text
                .txtName.Text = txtClientName.Text
                .btnView.PerformClick()
            End With
        End If

    End Sub

#End Region


End Class
