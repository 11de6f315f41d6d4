' Loads the lookup lists and every lab test header into the form, binds the header fields to a
' DataView over those rows, and lets the user step through the tests while the detail grid reloads
' for the current one. LabTest_Load fills the combo boxes and DTTestTitle, binds the fields, shows
' the position, builds the grid columns and then jumps to the last test. Each move changes
' objCurrencyManager.Position and calls ShowPosition. ShowPosition reads the currency and price
' type from the current row, reloads DTTestDetails by test number and year, recomputes totals and
' sets New, Modify and Delete from the security string and the lock date. btnNew and btnClose
' switch between browsing and editing by reading their own captions, and after a save or cancel
' the form runs FillTestTitle, then BindFields, then repositions.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MultiLibrary.AlvetraClass

Partial Public Class LabTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape goes through btnClose, so in edit mode it asks before cancelling changes instead of
    ''' closing at once.
    ''' </summary>
    Private Sub LabTest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Order matters here. The combos must be filled before ShowPosition sets
    ''' cboCurrency.SelectedValue. FillTestTitle must create DVTestTitle and objCurrencyManager
    ''' before BindFields and ShowPosition use them. ShowPosition fills DTTestDetails before
    ''' ArrangeColumns looks up the grid columns by name.
    ''' </summary>
    Private Sub LabTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FillStockCboProdType()
        FillStockCboBrand()
        FillCboCurrency(cboCurrency, False)
        FillTestTitle()
        BindFields()
        ShowPosition()
        ArrangeColumns()
        ' The ORDER BY in FillTestTitle puts the highest year and number last. PerformClick does
        ' nothing before the form is shown, so the handler is called; when there are no tests this
        ' button is disabled and it is not.
        If btnMoveLast.Enabled Then btnMoveLast_Click(btnMoveLast, EventArgs.Empty)
        lblTotalTTC.Text = "   Total:"
    End Sub

    ''' <summary>
    ''' Binds cboProdType to all product types ordered by number; on a SQL error the message is
    ''' shown and the combo is bound to an empty table.
    ''' </summary>
    Private Sub FillStockCboProdType()
        Dim DAProdType As SqlDataAdapter = New SqlDataAdapter("SELECT TypeNo, TypeName " & _
                                                              "FROM Type " & _
                                                              "ORDER BY TypeNo ", _
                                                               objConn)
        Dim DTProdType As DataTable = New DataTable
        Try
            DAProdType.Fill(DTProdType)
        Catch ex As System.Data.SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        With cboProdType
            .DataSource = DTProdType
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as FillStockCboProdType, but sorted by name so the brand list reads
    ''' alphabetically.
    ''' </summary>
    Private Sub FillStockCboBrand()

        Dim DABrand As SqlDataAdapter = New SqlDataAdapter("SELECT BrandNo, BrandName " & _
                                                           "FROM Brands " & _
                                                           "ORDER BY BrandName ", _
                                                            objConn)
        Dim DTBrand As DataTable = New DataTable
        Try
            DABrand.Fill(DTBrand)
        Catch ex As System.Data.SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        With cboBrand
            .DataSource = DTBrand
            .DisplayMember = "BrandName"
            .ValueMember = "BrandNo"
        End With
    End Sub
    ''' <summary>
    ''' Reloads every test header and replaces DVTestTitle and objCurrencyManager with new objects,
    ''' so bindings made earlier still point at the old view and BindFields has to run again
    ''' afterwards.
    ''' </summary>
    Private Sub FillTestTitle()
        With DATestTitle
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' ClientName is taken from the test row when present, otherwise from Clients. The
                ' LEFT JOINs keep tests that have no matching client or salesman. Tot is TTC minus
                ' VAT. InvRef as text is split so that its first four characters give InvYear and
                ' the rest give InvNo, e.g. 12340056 gives '1234' and '0056'.
                .CommandText = "SELECT TestNo, TestYear, TestDate, a.TestCurrency, a.TestLowRate, a.ClientNo, a.SalesmanNo, c.ManName, " & _
                               "       (CASE WHEN a.ClientName IS NULL THEN b.ClientName ELSE a.ClientName END) AS ClientName, a.TestGlobalDisc, " & _
                               "       a.TestTotalVat AS TotVat, a.TestTotalTtc AS TotTtc, (a.TestTotalTtc - a.TestTotalVat) AS Tot, PriceType, " & _
                               "       substring(COALESCE(LTRIM(str(a.InvRef)),'20000'),5,len(a.InvRef)-4) AS InvNo, " & _
                               "       substring(COALESCE(LTRIM(str(a.InvRef)),'20000'),1,4) AS InvYear " & _
                               "FROM TestTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                               "                 LEFT OUTER JOIN SalesMen c ON a.SalesmanNo = c.ManNo " & _
                               "ORDER BY TestYear, TestNo "
            End With
            ' Clear removes the rows but keeps the columns, so repeated calls do not stack
            ' duplicate rows.
            DTTestTitle.Clear()
            Try
                .Fill(DTTestTitle)
            Catch ex As System.Data.SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            DVTestTitle = New DataView(DTTestTitle)
            objCurrencyManager = Me.BindingContext(DVTestTitle)
            ' With no tests, navigation, edit and print are disabled; the disabled btnMoveLast
            ' also stops LabTest_Load from calling its handler.
            If DTTestTitle.Rows.Count = 0 Then
                btnModify.Enabled = False
                btnDelete.Enabled = False
                btnViewList.Enabled = False
                btnMoveFirst.Enabled = False
                btnMoveLast.Enabled = False
                btnMoveNext.Enabled = False
                btnMovePrevious.Enabled = False
                btnPrint.Enabled = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the lines of the test whose number and year are currently in the bound text boxes, so
    ''' it must run after the currency manager has moved.
    ''' </summary>
    Private Sub FillTestDetails()
        With DATestDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Products with Production = 0 get six leading spaces in Description. Sale is the
                ' price plus its VAT percent. Total applies the line discount and the quantity:
                ' Sale 100, VAT 10, Disc 5 and Qty 2 give 110 * 95 / 100 * 2 = 209.
                .CommandText = "SELECT a.ProdNumber Code, (CASE WHEN b.Production = 0 THEN '      ' + b.ProdName ELSE b.ProdName END) AS Description, " & _
                               "Treatment, QuantityTypeName, a.QuantityTypeNo AS TypeNo, a.Quantity AS Qty, " & _
                               "       c.VolName, d.FormName, a.Cost, (a.Sale + ((a.Sale * a.VAT) / 100)) AS Sale, a.Discount AS 'Disc%', a.VAT, " & _
                               "       (((a.Sale + ((a.Sale * a.VAT) / 100)) * (100-a.Discount) / 100) * a.Quantity) AS Total " & _
                               "FROM   TestDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "                     LEFT OUTER JOIN WeightVol c ON b.WtVolNo = c.VolNo " & _
                               "                     LEFT OUTER JOIN Form d ON b.DosageNo = d.FormNo " & _
                               "WHERE  a.TestNo = @TestNo AND a.TestYear = @TestYear " & _
                               "ORDER BY OrderId "
                ' A new SqlCommand is built on each call, so the two parameters never accumulate
                ' across reloads.
                .Parameters.AddWithValue("@TestNo", txtTestNo.Text)
                .Parameters.AddWithValue("@TestYear", txtTestYear.Text)
            End With
            DTTestDetails.Clear()
            Try
                .Fill(DTTestDetails)
            Catch ex As System.Data.SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Blanks the fields, removes old bindings, then binds each one to the current DVTestTitle.
    ''' Clearing first matters because adding a second binding to the same property throws.
    ''' </summary>
    Private Sub BindFields()
        txtTestNo.Text = ""
        txtTestYear.Text = ""
        txtInvNo.Text = ""
        txtInvYear.Text = ""
        txtDate.Text = ""
        txtRate.Text = ""
        txtClientNo.Text = ""
        txtClientName.Text = ""
        txtSalesmanNo.Text = ""
        txtSalesmanName.Text = ""
        nupGlobalDisc.Text = ""
        txtTotalTTC.Text = ""
        txtTotalVAT.Text = ""
        txtTotal.Text = ""
        txtTotal.Visible = True
        txtTotalVAT.Visible = True
        txtInvNo.Visible = True
        txtInvYear.Visible = True
        txtTestNo.DataBindings.Clear()
        txtTestYear.DataBindings.Clear()
        txtInvNo.DataBindings.Clear()
        txtInvYear.DataBindings.Clear()
        txtDate.DataBindings.Clear()
        txtRate.DataBindings.Clear()
        txtClientNo.DataBindings.Clear()
        txtClientName.DataBindings.Clear()
        txtSalesmanNo.DataBindings.Clear()
        txtSalesmanName.DataBindings.Clear()
        nupGlobalDisc.DataBindings.Clear()
        txtTotalTTC.DataBindings.Clear()
        txtTotalVAT.DataBindings.Clear()
        txtTotal.DataBindings.Clear()
        txtTestNo.DataBindings.Add("TEXT", DVTestTitle, "TestNo")
        txtInvNo.DataBindings.Add("TEXT", DVTestTitle, "InvNo")
        txtInvYear.DataBindings.Add("TEXT", DVTestTitle, "InvYear")
        txtTestYear.DataBindings.Add("TEXT", DVTestTitle, "TestYear")
        txtDate.DataBindings.Add("Value", DVTestTitle, "TestDate")
        txtRate.DataBindings.Add("TEXT", DVTestTitle, "TestLowRate")
        txtClientNo.DataBindings.Add("TEXT", DVTestTitle, "ClientNo")
        txtClientName.DataBindings.Add("TEXT", DVTestTitle, "ClientName")
        txtSalesmanNo.DataBindings.Add("TEXT", DVTestTitle, "SalesmanNo")
        txtSalesmanName.DataBindings.Add("TEXT", DVTestTitle, "ManName")
        nupGlobalDisc.DataBindings.Add("TEXT", DVTestTitle, "TestGlobalDisc")
        ' Passing True enables formatting so FormatString applies, showing 1234.5 as 1,234.50 in
        ' the current culture.
        txtTotalTTC.DataBindings.Add("TEXT", DVTestTitle, "TotTtc", True).FormatString = "n2"
        txtTotalVAT.DataBindings.Add("TEXT", DVTestTitle, "TotVat", True).FormatString = "n2"
        txtTotal.DataBindings.Add("TEXT", DVTestTitle, "Tot", True).FormatString = "n2"
        ' Among the totals only TTC stays visible once binding is done.
        txtInvNo.Visible = False
        txtInvYear.Visible = False
        txtTotal.Visible = False
        txtTotalVAT.Visible = False
        lblTotal.Visible = False
        lblTotalVAT.Visible = False
        lblLL1.Visible = False
        lblLL2.Visible = False
    End Sub
    ''' <summary>
    ''' The Count check guards the row lookups. Indexing DTTestTitle.Rows by Position relies on the
    ''' view keeping the table's order, as it does when FillTestTitle creates it without a sort or
    ''' filter.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            cboCurrency.SelectedValue = DTTestTitle.Rows(objCurrencyManager.Position)("TestCurrency")
            ' PriceType 1 checks rbtnRegular and 2 checks rbtnNssf; any other value leaves the
            ' radio buttons as they were.
            If DTTestTitle.Rows(objCurrencyManager.Position)("PriceType") = 1 Then
                rbtnRegular.Checked = True
            ElseIf DTTestTitle.Rows(objCurrencyManager.Position)("PriceType") = 2 Then
                rbtnNssf.Checked = True
            End If
        End If
        ' Position is zero based, so the third of ten rows shows "3 of 10".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1).ToString & " of " & objCurrencyManager.Count.ToString
        FillTestDetails()
        ' The currency labels copy the combo text set just above for this row.
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text
        ' Totals are recomputed only after FillTestDetails has loaded the lines of this test.
        CalculateTotals(True)
        ' The characters at 42, 43 and 44 of pCurrentSecurity gate New, Modify and Delete; a "0"
        ' disables the button. The comparison with a number relies on VB converting the
        ' one-character string.
        If pCurrentSecurity.Substring(42, 1) = 0 Then
            btnNew.Enabled = False
        End If
        If pCurrentSecurity.Substring(43, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(44, 1) = 0 Then
            btnDelete.Enabled = False
        End If
        ' A date on or before the lock date disables all three buttons whatever the rights.
        ' Otherwise only the granted ones are turned back on, Modify and Delete only when there
        ' is a test.
        If txtDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If pCurrentSecurity.Substring(42, 1) = 1 Then
                btnNew.Enabled = True
            End If
            If pCurrentSecurity.Substring(43, 1) = 1 And objCurrencyManager.Count <> 0 Then
                btnModify.Enabled = True
            End If
            If pCurrentSecurity.Substring(44, 1) = 1 And objCurrencyManager.Count <> 0 Then
                btnDelete.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds the grid to DTTestDetails, adds the two button columns and a TypeNo combo column, then
    ''' hides, renames and sizes the data columns.
    ''' </summary>
    Private Sub ArrangeColumns()
        grdDetails.DataSource = DTTestDetails
        AddBtnColumns(grdDetails, ColBtnStock, "grdBtnStock", "Stock", "Note", 40)
        AddBtnColumns(grdDetails, ColBtnDelete, "grdBtnDel", "", "x", 20)
        ' The type list is built by the query itself, five fixed rows numbered 0 to 4. If it
        ' fails, the message is shown and the combo column is not added.
        Dim DATypeNo As SqlDataAdapter = New SqlDataAdapter( _
   "SELECT 0 AS TypeNo, ' ' AS TypeName " & _
   "UNION ALL " & _
   "SELECT 1 AS TypeNo, 'Positive' AS TypeName " & _
   "UNION ALL " & _
   "SELECT 2 AS TypeNo, 'Negative' AS TypeName " & _
   "UNION ALL " & _
   "SELECT 3 AS TypeNo, 'Sensible' AS TypeName " & _
   "UNION ALL " & _
   "SELECT 4 AS TypeNo, 'Resistant' AS TypeName;", objConn)
        Dim DTTypeNo As DataTable = New DataTable
        Try
            DATypeNo.Fill(DTTypeNo)
            AddComboBoxColumns(grdDetails, ColCboType, "TypeNo", "TypeNo", DTTypeNo, "TypeNo", "TypeName", 60)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With grdDetails
            ' Description takes whatever width is left. With a 700-wide grid, 700 - 80 - 120 - 50
            ' - 110 - 90 leaves 250.
            Dim WidthLeft As Integer = .Width - 80
            .Columns("Code").Visible = False
            With .Columns("Treatment")
                .HeaderText = "Note"
                .Visible = False
            End With
            With .Columns("QuantityTypeName")
                .HeaderText = "Result"
                .Width = 120
                WidthLeft -= 120
            End With
            With .Columns("TypeNo")
                .Visible = False
                .HeaderText = "Type"
            End With
            With .Columns("Qty")
                .Visible = False
                .HeaderText = "Result"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("VolName")
                .HeaderText = "Unit"
                .Width = 50
                WidthLeft -= 50
                .ReadOnly = True
            End With
            With .Columns("FormName")
                .HeaderText = "Normal Values"
                .Width = 110
                WidthLeft -= 110
                .ReadOnly = True
            End With
            With .Columns("Cost")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Sale")
                ' The character at index 4 of pCurrentConfig picks the header: "0" gives "Price",
                ' anything else gives "Price TTC".
                If pCurrentConfig.Substring(4, 1) = 0 Then
                    .HeaderText = "Price"
                Else
                    .HeaderText = "Price TTC"
                End If
                .ReadOnly = True
                .Width = 90
                WidthLeft -= 90
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Disc%")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("VAT")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            With .Columns("Total")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            .Columns("Description").Width = WidthLeft
            Dim i As Integer
            ' Sorting is turned off on every column so the grid keeps the OrderId order of
            ' DTTestDetails.
            For i = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' CurrencyManager keeps Position within range, so Previous on the first row stays at 0 and
    ''' just reloads the same test.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click

        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub
    Private Sub btnMoveNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' Count - 1 is the newest test given the ORDER BY in FillTestTitle.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' The edit mode is read from the captions. Cancel together with New showing "&Save" means
        ' a new test is being entered. Cancel together with Modify showing "&Save" means an
        ' existing test is being edited. Any other state simply closes the form.
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", _
                               "Exit", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile

                btnModify.Enabled = True
                btnNew.Enabled = True

                DisableControls()
                ' After a cancelled new test the headers are reloaded and the form returns to the
                ' last test.
                FillTestTitle()
                BindFields()
                ShowPosition()
                btnMoveLast.PerformClick()
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", _
                               "Exit", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnModify.Enabled = True
                btnNew.Enabled = True

                DisableControls()
                ' The key is saved first because FillTestTitle and BindFields blank the bound text
                ' boxes; FindTest then returns to the same test.
                pInvNo = txtTestNo.Text
                pInvYear = txtTestYear.Text
                FillTestTitle()
                BindFields()
                FindTest(pInvNo, pInvYear)
            End If
        Else
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Opens SuppliersList for active clients; the choice comes back in pStrCode and pStrName. An
    ''' empty code means nothing was picked, and the typed client is kept.
    ''' </summary>
    Private Sub btnClientsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientsList.Click
        pFormName = "ClientsActive"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
            ' A client picked from the list locks the name box against typing.
            txtClientName.ReadOnly = True
        End If
        grdDetails.Focus()
        ' Puts the cursor on the first line's Description so entry can continue in the grid.
        If grdDetails.RowCount <> 0 Then grdDetails.Rows(0).Cells("Description").Selected = True
    End Sub
    ''' <summary>
    ''' The first click switches to entry mode and prefills the header. The second click, with the
    ''' caption now "&amp;Save", validates and saves.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            txtDate.Enabled = True

            EnableControls()

            ' Existing lines are cleared and one blank grid row is added for the new test.
            DTTestDetails.Clear()
            AddNewGrdRow()

            txtClientName.Text = ""
            txtClientNo.Text = ""
            txtClientName.ReadOnly = False

            txtSalesmanName.Text = ""
            txtSalesmanNo.Text = ""

            ' The currency defaults to the first config row's DefaultCurr, and the rate to the
            ' last rate recorded for it.
            cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            txtDate.Value = Now
            nupGlobalDisc.Text = "0.00"
            txtTotal.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalTTC.Text = "0.00"
            txtTotItems.Text = "0"

            txtTestYear.Text = Now.Year
            ' The number shown here is only a preview; it is computed again when the test is
            ' saved.
            txtTestNo.Text = FillInvAutoNbr("TestTitle", "TestNo", "TestYear", txtDate.Value.Year, objConn, "")

            txtClientName.Focus()

        Else
            ' The lock check runs before validation so a locked date is refused without further
            ' checks.
            If txtDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & Chr(13) & Chr(10) & _
                       "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If ValidateSave() = True Then

                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Enabled = True
                btnNew.Enabled = True

                ' Year and number are derived again from txtDate, which may have been changed
                ' since the first click.
                txtTestYear.Text = txtDate.Value.Year
                txtTestNo.Text = FillInvAutoNbr("TestTitle", "TestNo", "TestYear", txtDate.Value.Year, objConn, "")
                SaveTest(False)
                ' Apostrophes are stripped from the client name before it goes into the log text.
                InsertLog(Name, "New Test: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDate.Value.Date & _
                                " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)

                DisableControls()
                ' The new key is kept across the reload so FindTest can show the test just saved.
                pInvNo = txtTestNo.Text
                pInvYear = txtTestYear.Text
                FillTestTitle()
                BindFields()
                FindTest(pInvNo, pInvYear)

            End If
        End If
    End Sub

End Class
