Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region " Form Load & Browse "

    ''' <summary>
    ''' Load runs in an order the later steps depend on: combos and labels first, then the
    ''' config-driven hiding, then the month list, the bills of the last month, the display of the
    ''' last bill and finally the grid layout. DrawGrid looks columns up by name, so it comes after
    ''' ShowPosition, whose FillgrdDetails call fills the grid.
    ''' </summary>
    Private Sub Sale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)

        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MSale})
        MainMenu.MSale.ForeColor = Color.Blue

        ' A credit note is the same form over BillTitle rows with IsReturn = 1.
        If blnIsCreditNote Then
            lblTitle.Text = "Credit Note"
            Me.Text = "Credit Note"
            RbtnReturn.Checked = True
        End If

        ' The three currency combos are filled before ShowPosition sets cboCurrency.SelectedValue,
        ' so a bill's currency can be selected in them. The currency symbol from pDTConfig labels
        ' the settlement and return amounts.
        FillCboCurrency(cboCurrency, False)
        FillCboCurrency(cboSettCurr, False)
        FillCboCurrency(cboRetCurr, False)
        lblSettLL.Text = pDTConfig.Rows(0).Item("CurrSymb")
        lblRetLL.Text = pDTConfig.Rows(0).Item("CurrSymb")

        ' Each config flag is one character of pCurrentConfig converted with CDbl, so the string
        ' must be long enough for the position read and hold a digit there. With flag 4 at 0, the
        ' net, VAT and with-VAT totals and their currency labels are hidden, and only the
        ' relabelled total remains.
        If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
            lblTotal.Visible = False
            txtTotal.Visible = False
            lblLL1.Visible = False
            lblTotalVAT.Visible = False
            txtTotalVAT.Visible = False
            lblLL2.Visible = False
            lblTotalWithVAT.Visible = False
            txtTotalWithVat.Visible = False
            lblTotalTTC.Text = "     Total:"
        End If

        ' Flag 0 at 0 hides the currency selector and the rate.
        If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
            lblCurrency.Visible = False
            cboCurrency.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
        End If

        ' The buttons of the options the shop does not use stay hidden.
        If CDbl(pCurrentConfig.Substring(85, 1)) = 0 Then
            btnTables.Visible = False
            btnDelivery.Visible = False
        End If
        If CDbl(pCurrentConfig.Substring(104, 1)) = 0 Then btnTest.Visible = False
        If CDbl(pCurrentConfig.Substring(50, 1)) = 0 Then btnSearchSN.Visible = False
        ' And evaluates both sides. The client panel and treatment box are hidden only when flag
        ' 65 is 0 and pBelbeNor is False, so either one keeps them.
        If CDbl(pCurrentConfig.Substring(65, 1)) = 0 And pBelbeNor = False Then
            PanelClientInfo.Visible = False
            ckBxTreatment.Visible = False
        End If
        If pUserAdmin = True Then btnRenumbering.Visible = True Else btnRenumbering.Visible = False

        ' The proforma selector, its button and the touch panel start hidden whatever the
        ' configuration.
        cboProforma.Visible = False
        btnOpenProforma.Visible = False
        PanelTouch.Visible = False

        ' FillSaleYearMonth must run first, because FillSaleTitles reads the month at
        ' objCurrencyMonth.Position. FillSaleTitles creates the objCurrencyManager that is then
        ' placed on the last bill of that month.
        FillSaleYearMonth(blnIsCreditNote)
        FillSaleTitles(blnIsCreditNote)
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        DrawGrid()
        DisableButtons()
        ' Hold stays off in browse mode. InsertRowToTableAndGrid turns it on after a line is added
        ' while btnNew reads "&Save".
        btnHold.Enabled = False
    End Sub

    ''' <summary>
    ''' The months that hold bills of this kind, as "YM" (year and month without padding, the key
    ''' btnNew compares), and bound to cboMonth through objCurrencyMonth. The last month is the
    ''' current one.
    ''' </summary>
    Private Sub FillSaleYearMonth(ByVal blnIsCreditNote As Boolean)
        Dim DAMonthYear As New SqlDataAdapter
        ' SelectMonth is False while the combo is rebound, so cboMonth_SelectedValueChanged
        ' ignores the value changes that rebinding fires. It is set back at the end.
        SelectMonth = False
        DTMonthYear.Clear()
        With DAMonthYear
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' YM joins year and month without padding, so year 2024 gives "20243" for month 3
                ' and "202411" for month 11; FindSale builds its key the same way. Rows are
                ' ordered by the numeric BillYear and BillMonth, so the last row is the latest
                ' month. COALESCE treats a NULL IsReturn as a sale.
                .CommandText = "SELECT DISTINCT YEAR(BillDate) AS BillYear, MONTH(BillDate) AS BillMonth, " & _
                               "       LTRIM(STR(YEAR(BillDate)))+LTRIM(STR(MONTH(BillDate))) AS YM, " & _
                               "       LTRIM(STR(MONTH(BillDate)))+'/'+LTRIM(STR(YEAR(BillDate))) AS MonthYear " & _
                               "FROM BillTitle " & _
                               "WHERE COALESCE(IsReturn,0) = @IsReturn " & _
                               "ORDER BY BillYear, BillMonth "
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                .Fill(DTMonthYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        DVMonthYear = New DataView(DTMonthYear)
        With cboMonth
            .DataSource = DVMonthYear
            .DisplayMember = "MonthYear"
            .ValueMember = "YM"
        End With
        objCurrencyMonth = CType(Me.BindingContext(DVMonthYear), CurrencyManager)
        ' The latest month is selected. With no bills, Count is 0, and FillSaleTitles then falls
        ' back to year and month 0.
        objCurrencyMonth.Position = objCurrencyMonth.Count - 1
        SelectMonth = True
    End Sub

    ''' <summary>
    ''' Loads the bills of the month at objCurrencyMonth, ordered as FindSale sorts them.
    ''' </summary>
    Private Sub FillSaleTitles(ByVal blnIsCreditNote As Boolean)
        ' Year and month stay 0 when there are no months, which matches no bill, so DT ends up
        ' empty and the buttons below are disabled.
        Dim intYear As Integer = 0, intMonth As Integer = 0
        If objCurrencyMonth IsNot Nothing AndAlso objCurrencyMonth.Count <> 0 Then
            intYear = DVMonthYear(objCurrencyMonth.Position)("BillYear")
            intMonth = DVMonthYear(objCurrencyMonth.Position)("BillMonth")
        End If
        txtYearPosition.Text = intYear
        txtMonthPosition.Text = intMonth

        ' DT and DA are shared with the rest of the form. DT is cleared and DA gets a new
        ' SelectCommand on each call, so parameters from an earlier call do not pile up.
        DT.Clear()
        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = objConn
            ' CliName is the client's first and last name plus the organisation in parentheses
            ' when OrgNo is not 0. Age subtracts one from the year difference when this year's
            ' birthday is still ahead: born in June and viewed in March 24 calendar years later
            ' gives 24 - 1 = 23, and a NULL DOB gives NULL. ORDER BY BillYear, BillNo matches the
            ' sort FindSale puts on DV.
            .CommandText = "SELECT a.BillNo, a.BillYear, a.BillDate, a.ClientNo, " & _
                           "       COALESCE(b.ClientName,'')+' '+COALESCE(b.ClientLName,'')+(CASE WHEN COALESCE(a.OrgNo,0) <> 0 THEN ' ('+COALESCE(f.OrgName,'')+')' ELSE '' END) AS CliName, " & _
                           "       COALESCE(a.ClientName,'') AS ClientName, COALESCE(a.OrgNo,0) AS OrgNo, COALESCE(a.EmpNo,0) AS EmpNo, COALESCE(c.EmpName,'') AS EmpName, " & _
                           "       COALESCE(a.ManNo,0) AS ManNo, COALESCE(d.ManName,'') AS ManName, a.BillCurrency, a.BillLowRate, " & _
                           "       a.BillTotal, a.BillTotalWithVat, a.BillTotalVat, a.BillTotalTtc, COALESCE(a.BillGlobalDisc,0) AS BillGlobalDisc, " & _
                           "       COALESCE(a.BillProfit,0) AS BillProfit, COALESCE(a.BillRealTotal,0) AS BillRealTotal, COALESCE(a.Credit,0) AS Credit, " & _
                           "       COALESCE(a.BillRef,'') AS BillRef, COALESCE(e.WareName,'') AS WareName, COALESCE(a.BillProd,'') AS BillProd, " & _
                           "       COALESCE(a.Remarks,'') AS Remarks, COALESCE(a.Sent,0) AS Sent, COALESCE(b.Address,'') AS Address, " & _
                           "       COALESCE(b.Ph1,'') AS Ph1, DATEDIFF(YEAR,b.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,b.DOB,GETDATE()),b.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, COALESCE(b.FinancialNo,'') AS FinancialNo " & _
                           "FROM BillTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                           "                 LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                           "                 LEFT OUTER JOIN Salesmen d ON a.ManNo = d.ManNo " & _
                           "                 LEFT OUTER JOIN Warehouse e ON a.TWareNo = e.WareNo " & _
                           "                 LEFT OUTER JOIN Organizations f ON a.OrgNo = f.OrgNo " & _
                           "WHERE YEAR(a.BillDate) = @Year AND MONTH(a.BillDate) = @Month AND COALESCE(a.IsReturn,0) = @IsReturn " & _
                           "ORDER BY a.BillYear, a.BillNo "
            .Parameters.AddWithValue("@Year", intYear)
            .Parameters.AddWithValue("@Month", intMonth)
            .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
        End With
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' objCurrencyManager is taken for the new DV. ShowPosition uses its Position as an index
        ' into DT.Rows, which holds because DV is created unsorted here and FindSale sorts it in
        ' the query's own order.
        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' ShowPosition enables these again when a bill is shown: Print always, and Modify and
        ' Delete only if the lock date and security flags allow.
        If DT.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the bill at objCurrencyManager.Position with its lines and settlements. With no bill
    ''' the number stays 0 so the grids still get their columns.
    ''' </summary>
    Private Sub ShowPosition()
        ' Fields are filled from DT.Rows at the manager's position. The currency is set first, so
        ' cboCurrency.Text is current when the currency labels below copy it.
        If objCurrencyManager.Count <> 0 Then
            With DT.Rows(objCurrencyManager.Position)
                cboCurrency.SelectedValue = .Item("BillCurrency")
                txtInvNo.Text = .Item("BillNo")
                txtInvYear.Text = .Item("BillYear")
                txtDate.Value = .Item("BillDate")
                txtRate.Text = .Item("BillLowRate")
                txtClientNo.Text = .Item("ClientNo")
                txtClientName.Text = .Item("CliName")
                txtClientName2.Text = .Item("ClientName")
                txtOrgNo.Text = .Item("OrgNo")
                txtEmpNo.Text = .Item("EmpNo")
                txtEmpName.Text = .Item("EmpName")
                txtSalesmanNo.Text = .Item("ManNo")
                txtSalesmanName.Text = .Item("ManName")
                txtTotal.Text = CDec(.Item("BillTotal")).ToString("n2")
                txtTotalWithVat.Text = CDec(.Item("BillTotalWithVat")).ToString("n2")
                txtTotalVAT.Text = CDec(.Item("BillTotalVat")).ToString("n2")
                txtTotalTTC.Text = CDec(.Item("BillTotalTtc")).ToString("n2")
                nupGlobalDisc.Value = .Item("BillGlobalDisc")
                txtProfit.Text = CDec(.Item("BillProfit")).ToString("n2")
                txtRealTot.Text = CDec(.Item("BillRealTotal")).ToString("n2")
                txtBillRef.Text = .Item("BillRef")
                txtWareName.Text = .Item("WareName")
                txtBillProduct.Text = .Item("BillProd")
                txtRemarks.Text = .Item("Remarks")
                lblSent.Visible = CBool(.Item("Sent"))
                txtAddress.Text = .Item("Address")
                txtPhoneNo.Text = .Item("Ph1")
                ' Age is NULL for a client without a date of birth, and ToString turns DBNull into
                ' an empty string.
                txtAge.Text = .Item("Age").ToString
                txtFinancialNo.Text = .Item("FinancialNo")
                ' A credit of 25 shows "Credit: 25.00" followed by the currency combo's text; a
                ' zero credit clears the label.
                If CDec(.Item("Credit")) <> 0 Then
                    lblTotalRest.Text = "Credit: " & CDec(.Item("Credit")).ToString("n2") & " " & cboCurrency.Text
                Else
                    lblTotalRest.Text = ""
                End If
            End With
        Else
            txtInvNo.Text = "0"
            txtInvYear.Text = "0"
        End If

        ' Position is zero-based, so the first of 12 bills reads "1 of 12".
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text

        FillgrdDetails("BillDetails", blnIsCreditNote)
        CalculateReturnCashDiscProfit(False)

        ' A bill dated on or before the lock date cannot be changed or deleted.
        If objCurrencyManager.Count <> 0 Then
            If txtDate.Value.Date <= pLockDate Then
                btnModify.Enabled = False
                btnDelete.Enabled = False
            Else
                ' Outside the lock period, each button is enabled only when its character in
                ' pCurrentSecurity is 1. A 0 leaves the button as it already was, for example
                ' disabled by FillSaleTitles.
                If CDbl(pCurrentSecurity.Substring(10, 1)) = 1 Then btnModify.Enabled = True
                If CDbl(pCurrentSecurity.Substring(11, 1)) = 1 Then btnDelete.Enabled = True
            End If
            btnPrint.Enabled = True
        End If
    End Sub

    Public Sub FindSale(ByVal dtDate As Date, ByVal intNo As Integer, ByVal intYear As Integer)
        ' FindSale does nothing while a bill is being entered or edited, that is when either
        ' button reads "&Save".
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo = 0 Or intYear = 0 Then Exit Sub

            ' The month is taken from the bill itself; the date the caller passes is only used
            ' when the bill is not found.
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "SELECT BillDate FROM BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear AND COALESCE(IsReturn,0) = @IsReturn "
                .Parameters.AddWithValue("@BillNo", intNo)
                .Parameters.AddWithValue("@BillYear", intYear)
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
                objConn.Open()
                Try
                    ' ExecuteScalar gives Nothing when no row matches, and dtDate then keeps the
                    ' caller's value. A Nothing date there, which is Date.MinValue, ends the
                    ' search.
                    Dim objDate As Object = .ExecuteScalar
                    If objDate IsNot Nothing AndAlso objDate IsNot DBNull.Value Then dtDate = objDate
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With
            If dtDate = Nothing Then Exit Sub

            Dim RowIndex As Integer = -1
            ' The key is built like FillSaleYearMonth's YM, year then month without padding, so
            ' month 3 of 2024 is "20243". If that month has no bills of this kind, nothing
            ' changes.
            For I As Integer = 0 To DTMonthYear.Rows.Count - 1
                If CStr(dtDate.Year) & CStr(dtDate.Month) = DTMonthYear.Rows(I).Item("YM") Then
                    RowIndex = I
                    Exit For
                End If
            Next
            If RowIndex = -1 Then Exit Sub

            ' SelectMonth is lowered so that moving the combo does not run
            ' cboMonth_SelectedValueChanged, which would jump to the month's last bill. The titles
            ' are then loaded once here.
            SelectMonth = False
            objCurrencyMonth.Position = RowIndex
            cboMonth.SelectedIndex = RowIndex
            SelectMonth = True
            FillSaleTitles(blnIsCreditNote)

            ' DV.Find needs this sort and returns the index of the matching BillYear and BillNo in
            ' sorted order. That equals the DT index because the query uses the same order; a miss
            ' returns -1.
            DV.Sort = "BillYear, BillNo"
            objCurrencyManager.Position = DV.Find(New Object() {intYear, intNo})
            ShowPosition()
        End If
    End Sub

    Private Sub cboMonth_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedValueChanged
        ' The handler is ignored while FillSaleYearMonth or FindSale move the combo, and before
        ' the month binding exists.
        If SelectMonth = False Or objCurrencyMonth Is Nothing Then Exit Sub
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            FillSaleTitles(blnIsCreditNote)
            ' Changing the month shows its last bill.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
        End If
    End Sub

    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        ' The journal type is the one SaveInvAsJournal gives the bill: 2 for the cash client, 4
        ' for a negative bill and 3 otherwise.
        Dim strJnvType As String = "3"
        ' Client 1 is tested first, so it gets type 2 even with a negative total. The reference is
        ' "20", the type, the last two digits of the year and the number: client 5, type 3, bill
        ' 57 of a year ending in 24 gives "2032457". txtInvYear must hold at least four characters
        ' for Substring(2, 2).
        If txtClientNo.Text = "1" Then
            strJnvType = "2"
        ElseIf CDec(txtTotal.Text) + CDec(txtTotalVAT.Text) < 0 Then
            strJnvType = "4"
        End If
        With Journal
            .MdiParent = MainMenu
            .Show()
            .FindJournal(CInt(txtInvNo.Text), CInt(txtInvYear.Text), "20" & strJnvType & txtInvYear.Text.Substring(2, 2) & txtInvNo.Text)
            .Select()
        End With
    End Sub

#End Region

#Region " Grid "

    ''' <summary>
    ''' Adds the Stock "..." button column in front and the delete "x" column at the end, then
    ''' lays out the columns FillgrdDetails gives.
    ''' </summary>
    Private Sub DrawGrid()
        ' The Stock button column goes in at index ColBtnStock and the delete column at the end.
        ' UseColumnTextForButtonValue shows the same caption on every row.
        Dim btnColumn As New DataGridViewButtonColumn
        With btnColumn
            .Name = "grdbtnStock"
            .HeaderText = "Stock"
            .Text = "..."
            .UseColumnTextForButtonValue = True
        End With
        grdDetails.Columns.Insert(ColBtnStock, btnColumn)

        btnColumn = New DataGridViewButtonColumn
        With btnColumn
            .Name = "grdBtnDelete"
            .HeaderText = ""
            .Text = "x"
            .UseColumnTextForButtonValue = True
        End With
        grdDetails.Columns.Add(btnColumn)

        Dim iColumnsToFill As Integer
        With grdDetails
            ' iColumnsToFill starts at the grid width less 20 and loses the width of each visible
            ' column, and Description gets the rest. A 900-pixel grid showing every column below
            ' except Treatment and Cost gives 880 - 660 = 220 for Description. Hidden columns
            ' subtract nothing.
            iColumnsToFill = .Width - 20
            With .Columns("grdbtnStock")
                .Width = 40
                iColumnsToFill -= 40
            End With
            With .Columns("grdBtnDelete")
                .Width = 20
                iColumnsToFill -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With
            With .Columns("Code")
                If CDbl(pCurrentConfig.Substring(14, 1)) = 1 Then
                    .Width = 50
                    iColumnsToFill -= 50
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Barcode")
                If CDbl(pCurrentConfig.Substring(12, 1)) = 1 Then
                    .Width = 90
                    iColumnsToFill -= 90
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Treatment")
                ' Treatment is hidden only when flags 65 and 50 are both 0. With only flag 50 set,
                ' it is headed "Serial #"; otherwise it keeps its own header.
                If CDbl(pCurrentConfig.Substring(65, 1)) = 0 And CDbl(pCurrentConfig.Substring(50, 1)) = 0 Then
                    .Visible = False
                Else
                    If CDbl(pCurrentConfig.Substring(50, 1)) = 1 And CDbl(pCurrentConfig.Substring(65, 1)) = 0 Then .HeaderText = "Serial #"
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .Width = 150
                    iColumnsToFill -= 150
                End If
            End With
            With .Columns("Qty")
                .Width = 50
                iColumnsToFill -= 50
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' ShowHideCostColumn gives the 75 of Cost to Description and back.
            With .Columns("Cost")
                .Width = 75
                .Visible = False
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Sale")
                ' Flag 4 also drives the VAT column and the totals in Sale_Load, so the header
                ' reads "Price" when VAT is hidden and "Price TTC" when it is shown.
                If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then .HeaderText = "Price" Else .HeaderText = "Price TTC"
                .Width = 75
                iColumnsToFill -= 75
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Disc%")
                ' Disc% is hidden when flag 105 is 1 or pBelbeNor is True, and only then leaves
                ' its 50 pixels to Description.
                If CDbl(pCurrentConfig.Substring(105, 1)) = 1 Or pBelbeNor Then
                    .Visible = False
                Else
                    .Width = 50
                    iColumnsToFill -= 50
                End If
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("VAT")
                If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                    .Width = 45
                    iColumnsToFill -= 45
                Else
                    .Visible = False
                End If
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Expiry")
                .DefaultCellStyle.Format = "MM/yyyy"
                If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                    .Width = 55
                    iColumnsToFill -= 55
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Size & Color")
                If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                    .Width = 100
                    iColumnsToFill -= 100
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Net Total")
                .Width = 85
                iColumnsToFill -= 85
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Type").Visible = False
            .Columns("Siz").Visible = False
            .Columns("Col").Visible = False
            .Columns("PriceId").Visible = False
            .Columns("WareNo").Visible = False
            .Columns("Id").Visible = False
            .Columns("Description").Width = iColumnsToFill

            Dim dtgAlternatingRowsDefaultCellStyle As New DataGridViewCellStyle
            dtgAlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = dtgAlternatingRowsDefaultCellStyle
            ' No column sorts on a header click, so grid rows keep the order in which lines were
            ' entered.
            For iColumns As Integer = 0 To .Columns.Count - 1
                .Columns(iColumns).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        DefaultGrdSize = grdDetails.Size
    End Sub

    Private Sub AddGrdDataRowNew()
        ' UpdateDataGridView is False while the row is added, so the grid's change handling
        ' ignores it. It is set back at the end.
        UpdateDataGridView = False
        Dim dr As DataRow = DT1.NewRow
        ' Text columns start empty and number columns at 0 so the blank entry line holds no
        ' DBNull there; dates stay DBNull.
        For iRows As Integer = 0 To DT1.Columns.Count - 1
            ' The type test uses the lower-cased CLR type name, so Boolean, Integer and Decimal
            ' columns all get 0.
            If DT1.Columns(iRows).DataType.Name.ToLower = "string" Then
                dr(iRows) = ""
            ElseIf DT1.Columns(iRows).DataType.Name.ToLower = "datetime" Then
                dr(iRows) = DBNull.Value
            Else
                dr(iRows) = 0
            End If
        Next
        DT1.Rows.Add(dr)
        ' A grid that had no rows has no current row yet.
        If grdDetails.CurrentRow Is Nothing Then grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
        grdDetails.CurrentRow.Cells("Description").Selected = True
        UpdateDataGridView = True
    End Sub

    ''' <summary>
    ''' In edit mode, a new blank line is added when the current line is the last one and holds an
    ''' item.
    ''' </summary>
    Private Sub AddGrdDataRowMod()
        Dim Str As String
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                ' CurrentRow is Nothing when the grid is empty; the resulting exception is caught
                ' and a first blank line is added instead. AddRowTemp marks that the current line
                ' is the last one and is cleared at the end.
                If grdDetails.CurrentRow.Index = grdDetails.RowCount - 1 Then AddRowTemp = True
            Catch ex As Exception
                AddGrdDataRowNew()
            End Try
            If AddRowTemp Then
                If grdDetails.CurrentRow.Cells("Description").Value IsNot DBNull.Value Then
                    If grdDetails.CurrentRow.Cells("Description").Value <> "" And grdDetails.CurrentRow.Cells("Qty").Value <> "0" Then
                        AddGrdDataRowNew()
                    Else
                        ' Otherwise, with Description selected, the first word of the previous
                        ' line's description is typed into the current cell: "Aspirin 500 mg"
                        ' gives "Aspirin", and a one-word description is copied whole. The first
                        ' line has no previous line and gets nothing.
                        If grdDetails.CurrentRow.Cells("Description").Selected = True Then
                            If grdDetails.CurrentRow.Index > 0 Then
                                Str = grdDetails.Rows(grdDetails.CurrentRow.Index - 1).Cells("Description").Value
                                If Str.IndexOf(" ") <> -1 Then
                                    EnterTextAfterKey(grdDetails.CurrentRow.Cells("Description"), Str.Substring(0, Str.IndexOf(" ")))
                                Else
                                    EnterTextAfterKey(grdDetails.CurrentRow.Cells("Description"), Str)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        AddRowTemp = False
    End Sub

    ''' <summary>
    ''' Puts the stock line left in pDTStockItems into BillDetailsTemp and the grid. The same lot
    ''' scanned again adds to its line instead of making a new one. Sale lines go out (+1),
    ''' return lines come back (-1).
    ''' </summary>
    Private Sub InsertRowToTableAndGrid()
        If pDTStockItems.Rows.Count = 0 Then Exit Sub
        Dim BillId, i, j As Integer
        Dim IsNewItemRow As Boolean = True
        ' The line discount is the item's Discount plus SpecialDisc, so 5 and 2 give 7.
        Dim decDisc As Decimal = CDec(pDTStockItems.Rows(0).Item("Discount")) + SpecialDisc

        ' FillBillTmpAutoId supplies the Id for a new line. CheckExistItemInGrd returns the Id of
        ' a line already holding this lot, or 0, which selects the INSERT or the UPDATE below.
        BillId = FillBillTmpAutoId()
        i = CheckExistItemInGrd("Sale", "Sale", "Return", txtInvNo.Text, txtInvYear.Text)

        Dim Command As New SqlCommand
        With Command
            .Connection = objConn
            If i = 0 Then
                IsNewItemRow = True
                .CommandText = "INSERT INTO BillDetailsTemp " & _
                      "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, TWareNo, TInvNo, TInvYear, IsReturn) " & _
                      "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Qty, @ExpDate, @Discount, @Cost, @Sale, @VAT, @WareNo, @Id, @StationId, @Siz, @Col, @PriceId, @TWareNo, @BillNo, @BillYear, @IsReturn) "
            Else
                IsNewItemRow = False
                .CommandText = "UPDATE BillDetailsTemp " & _
                               "SET    Quantity = Quantity + @Qty " & _
                               "WHERE Id = @RowId AND StationId = @StationId "
            End If

            With .Parameters
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@ProdNumber", pDTStockItems.Rows(0).Item("ProdNumber"))
                ' Flag 36 chooses whether the Sale or the Price column of the stock row is stored
                ' as the line's price.
                If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Sale"))
                Else
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Price"))
                End If
                .AddWithValue("@Cost", pDTStockItems.Rows(0).Item("LastCost"))
                .AddWithValue("@Discount", decDisc)
                .AddWithValue("@VAT", pDTStockItems.Rows(0).Item("VAT"))
                .AddWithValue("@WareNo", pDTStockItems.Rows(0).Item("IteWare"))
                ' StationId is the machine name followed by "Sale", which keeps this station's
                ' temporary lines apart. The UPDATE matches Id and StationId together.
                .AddWithValue("@StationId", PcName & "Sale")
                .AddWithValue("@ExpDate", pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@Siz", pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", pDTStockItems.Rows(0).Item("IteCol"))
                .AddWithValue("@PriceId", pDTStockItems.Rows(0).Item("PriceId"))
                ' TWareNo comes from the configuration row, while WareNo is the warehouse of the
                ' stock row.
                .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
                .AddWithValue("@IsReturn", blnIsCreditNote)
                .AddWithValue("@Id", BillId)
                .AddWithValue("@RowId", i)
                ' pQtyOut decides the direction for both the table and the grid. A sale line
                ' stores +1, a return line stores -1, and the UPDATE adds the same step to the
                ' existing quantity.
                If pQtyOut Then
                    .AddWithValue("@BillType", "Sale")
                    .AddWithValue("@Qty", 1)
                Else
                    .AddWithValue("@BillType", "Return")
                    .AddWithValue("@Qty", -1)
                End If
            End With

            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        ' intRowIndex starts at the current line and moves to the matched line when an existing
        ' line was updated. The checks after the grid update therefore look at the line that
        ' changed.
        Dim intRowIndex As Integer = grdDetails.CurrentRow.Index
        UpdateDataGridView = False
        With grdDetails.CurrentRow
            If IsNewItemRow Then
                .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                If pDTStockItems.Columns.Contains("ProdBarcode") Then .Cells("Barcode").Value = pDTStockItems.Rows(0).Item("ProdBarcode")
                .Cells("Expiry").Value = pDTStockItems.Rows(0).Item("ExpDate")
                .Cells("Cost").Value = pDTStockItems.Rows(0).Item("LastCost")
                .Cells("Disc%").Value = decDisc
                .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                ' The grid shows the price with VAT, the table keeps it without.
                If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                    ' Sale 10 at VAT 11 shows 10 x 1.11 = 11.10.
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Sale") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                Else
                    .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Price") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                End If
                .Cells("Siz").Value = pDTStockItems.Rows(0).Item("IteSiz")
                .Cells("Col").Value = pDTStockItems.Rows(0).Item("IteCol")
                .Cells("PriceId").Value = pDTStockItems.Rows(0).Item("PriceId")
                .Cells("WareNo").Value = pDTStockItems.Rows(0).Item("IteWare")
                .Cells("Id").Value = BillId
                If pQtyOut Then
                    .Cells("Type").Value = "Sale"
                    .Cells("Qty").Value = 1
                Else
                    .Cells("Type").Value = "Return"
                    .Cells("Qty").Value = -1
                    .DefaultCellStyle.ForeColor = Color.Red
                End If
                ' Net Total is price times quantity less the discount percentage: 11.10 x 1 / 100
                ' x (100 - 7) = 10.323, shown through the column's "n" format.
                .Cells("Net Total").Value = .Cells("Sale").Value * .Cells("Qty").Value / 100 * (100 - .Cells("Disc%").Value)
            Else
                For j = 0 To grdDetails.RowCount - 1
                    ' The line with the same Id has its quantity stepped and its Net Total
                    ' recomputed by the same formula. The current line is then left blank by
                    ' clearing its Description.
                    If grdDetails.Rows(j).Cells("Id").Value = i Then
                        If pQtyOut Then
                            grdDetails.Rows(j).Cells("Qty").Value += 1
                        Else
                            grdDetails.Rows(j).Cells("Qty").Value -= 1
                        End If
                        grdDetails.Rows(j).Cells("Net Total").Value = grdDetails.Rows(j).Cells("Sale").Value * grdDetails.Rows(j).Cells("Qty").Value / 100 * (100 - grdDetails.Rows(j).Cells("Disc%").Value)
                        intRowIndex = j
                        Exit For
                    End If
                Next
                .Cells("Description").Value = ""
            End If
        End With
        UpdateDataGridView = True

        ' Hold becomes available only for a new bill, not while modifying one.
        If btnNew.Text = "&Save" Then btnHold.Enabled = True
        CalculateTotals(False)
        CheckExpiryDate(intRowIndex)
        CheckDiscount(intRowIndex)
        ' The stock total is recalculated for the product of the changed line.
        CalculateTotQtyStock(CInt(grdDetails.Rows(intRowIndex).Cells("Code").Value))
        CheckDiseasesInteract(intRowIndex)
        CheckContraIndications()
        CheckOrgStockCovered(intRowIndex)
        ' The customer display gets the changed line's description and its Net Total with two
        ' decimals.
        pFillCustemerDisplay(grdDetails.Rows(intRowIndex).Cells("Description").Value.ToString, CDec(grdDetails.Rows(intRowIndex).Cells("Net Total").Value).ToString("n2"))

        ' Enter on a filled last line makes grdDetails_KeyDown add the next blank line.
        If grdDetails.Rows(grdDetails.RowCount - 1).Cells("Qty").Value <> 0 Then
            SendKeysAfterCommit(Me, "{ENTER}")
        End If
        ' pDTStockItems is cleared last, so a later call with nothing picked returns at the first
        ' check.
        pDTStockItems.Clear()
    End Sub

    ''' <summary>
    ''' Writes one line as given, without the merging InsertRowToTableAndGrid does. TInvNo and
    ''' TInvYear repeat the bill number and year, and TWareNo comes from the configuration.
    ''' </summary>
    Private Sub InsertToDetailsTemp(ByVal intNo As Integer, ByVal intYear As Integer, ByVal iteNo As Object, ByVal Qty As Object, ByVal Sale As Object, ByVal Cost As Object, ByVal Disc As Object, ByVal VAT As Object, ByVal WareNo As Object, ByVal strStationId As String, ByVal ExpDate As Object, ByVal Size As Object, ByVal Color As Object, ByVal PriceId As Object, ByVal Index As Object, ByVal strType As Object, ByVal Treatment As Object, ByVal blnIsCreditNote As Boolean)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "INSERT INTO BillDetailsTemp " & _
                           "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TWareNo, TInvNo, TInvYear, IsReturn) " & _
                           "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Quantity, @ExpDate, @Discount, @Cost, @Sale, @Vat, @WareNo, @Id, @StationId, @Siz, @Col, @Treatment, @PriceId, @TWareNo, @BillNo, @BillYear, @IsReturn) "
            With .Parameters
                .AddWithValue("@BillNo", intNo)
                .AddWithValue("@BillYear", intYear)
                .AddWithValue("@BillType", strType)
                .AddWithValue("@ProdNumber", iteNo)
                .AddWithValue("@Quantity", Qty)
                ' An empty expiry arrives as Date.MinValue and is stored as NULL.
                If ExpDate Is Nothing OrElse CDate(ExpDate) = Date.MinValue Then
                    .AddWithValue("@ExpDate", DBNull.Value)
                Else
                    .AddWithValue("@ExpDate", ExpDate)
                End If
                .AddWithValue("@Discount", Disc)
                .AddWithValue("@Cost", Cost)
                .AddWithValue("@Sale", Sale)
                .AddWithValue("@Vat", VAT)
                .AddWithValue("@WareNo", WareNo)
                .AddWithValue("@Id", Index)
                .AddWithValue("@StationId", strStationId)
                .AddWithValue("@Siz", Size)
                .AddWithValue("@Col", Color)
                .AddWithValue("@Treatment", Treatment)
                .AddWithValue("@PriceId", PriceId)
                .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
                .AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            ' Open, insert and Close follow the same pattern as the journal batch: a SqlException
            ' is shown and the method returns normally.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' ShowPosition sets nupGlobalDisc.Value while browsing, which fires this event. The check
    ''' keeps totals from being recalculated then.
    ''' </summary>
    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            CalculateTotals(False)
        End If
    End Sub

#End Region

End Class
