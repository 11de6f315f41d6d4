' Fills the form's grid grd either with a payment-terms schedule and running client balances, or
' with a sales-line history for one client or organization, depending on pBelbeNor and the radio
' buttons. btnView_Click dispatches to the fill routine. btnName_Click can trigger it after the
' SuppliersList picker returns a code through pStrCode and pStrName. Each fill routine builds SQL
' from checkbox and radio state, fills a DataTable through an adapter on the shared objConn, and
' rebinds grd. It then sizes and formats the columns and writes totals and row counts into the
' footer text boxes. Load adds a status item to MainMenu's strip, and btnClose removes it again.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Statements
    Inherits System.Windows.Forms.Form

    Private Sub FillListPaymentTerms()
        Dim Where, AddCase, Select2 As String

        Where = ""
        ' Client columns lead the ORDER BY so detail rows group per client; summary mode clears
        ' this, so its one-row-per-client list sorts by date alone.
        Select2 = " a.Client, a.ClientNo, "
        AddCase = ""

        ' Style 112 converts to yyyymmdd, which strips the time, so rows on the whole last day
        ' pass. This filter uses vTerms3's pay or receipt date, not the invoice date shown in the
        ' "Date" column. Ids and balances are computed before this filter, so they still include
        ' entries dated before @Date1.
        If RbtnAllDate.Checked = False Then
            Where &= " AND (CAST(CONVERT(char(8), a.Date , 112) AS DateTime) >= @Date1   AND  CAST(CONVERT(char(8), a.Date , 112) AS DateTime) <= @Date2) "
        End If
        ' Due is true only on each client's last row, and only when its running balance there is
        ' nonzero, so the summary shows each client with an open balance exactly once.
        If rBtnSummary.Checked = True Then
            Where &= " AND a.Due = 1 "
            Select2 = ""
        End If
        ' Without "balanced accounts", only clients having a Due row are kept, hiding those whose
        ' running balance ends at zero.
        If ckBxBalancedAcc.Checked = False Then
            AddCase &= " INNER JOIN (SELECT ClientNo FROM vTerms3 WHERE Due = 1) b ON a.ClientNo = b.ClientNo "
        End If

        DT = New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' The timeout is in seconds. The Balance and Due columns each rerun a correlated
                ' SUM over vTerms2 for every row.
                .CommandTimeout = 10000
                .Connection = objConn

                ' @Days is NupDays when ckBxDays is checked, otherwise 0, which keeps only entries
                ' dated up to now. BillPaid-(BillPaid*2) is -BillPaid, so a receipt of 200 lowers
                ' the balance by 200. Example: a term of 500, then a receipt of 200 for one
                ' client, gives Balances 500 and 300, and the second row is Due because 300 <> 0.
                ' On the same date, a term (TypeId 1) is numbered before a receipt. The receipt
                ' branch's join to PayTerms can repeat a receipt line once per term row, and
                ' DISTINCT collapses those copies.
                .CommandText = "DECLARE @Days int SET @Days = " & IIf(ckBxDays.Checked, NupDays.Value, 0) & " " & _
                                    "                    " & _
                                    ";WITH vTerms AS ( " & _
                                    "SELECT 1 AS TypeId, b.ClientNo, c.ClientName+' '+COALESCE(e.OrgName,'') AS Client, a.PayDesc AS Description, " & _
                                    "       PayDate AS Date, a.PayAmount AS Amount, a.CurrNo, a.PayPer, b.BillDate AS InvoiceDate, b.BillTotalTTC AS Total, " & _
                                    "       c.Ph1+' '+c.Ph2+' '+c.Ph3 AS Phone, c.Remarks, b.BillNo AS InvNo, b.BillYear AS InvYear " & _
                                    "FROM PayTerms a LEFT OUTER JOIN BillTitle b ON a.InvNo = b.BillNo AND a.InvYear = b.BillYear AND a.InvTypeNo = 2 " & _
                                    "                LEFT OUTER JOIN Clients c ON b.ClientNo = c.ClientNo " & _
                                    "                LEFT OUTER JOIN Organizations e ON c.OrgNo = e.OrgNo " & _
                                    "WHERE a.InvTypeNo = 2 " & _
                                    "UNION ALL " & _
                                    "SELECT DISTINCT 2 AS TypeId, b.ClientNo, c.ClientName+' '+COALESCE(e.OrgName,'') AS Client, 'Receipt' AS Description, " & _
                                    "       CAST(CONVERT(char(8),b.RecDate,112) AS DateTime) AS Date, a.BillPaid-(a.BillPaid*2) AS Amount, a.BillCurrency AS CurrNo, " & _
                                    "       0 AS PayPer, a.BillDate AS InvoiceDate, 0.00 AS Total, c.Ph1+' '+c.Ph2+' '+c.Ph3 AS Phone, b.Remarks, " & _
                                    "       b.RecNo AS InvNo, b.RecYear AS InvYear " & _
                                    "FROM RecDetails a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                                    "                  LEFT OUTER JOIN Clients c ON b.ClientNo = c.ClientNo " & _
                                    "                  LEFT OUTER JOIN Organizations e ON c.OrgNo = e.OrgNo " & _
                                    "                       INNER JOIN PayTerms f ON a.BillNo = f.InvNo AND a.BillYear = f.InvYear AND f.InvTypeNo = 2) " & _
                                    "                            " & _
                                    ",vTerms2 AS ( " & _
                                    "SELECT ROW_NUMBER() OVER (ORDER BY ClientNo, Date, TypeId) AS Id, * " & _
                                    "FROM vTerms  " & _
                                    "WHERE Date <= dateadd(day,@Days, GETDATE())) " & _
                                    "                            " & _
                                    ",vTerms3 AS ( " & _
                                    "SELECT a.Id, a.TypeId, a.ClientNo, a.Date, a.Client, a.Description, a.Amount, " & _
                                    "       (SELECT SUM(Amount) FROM vTerms2 WHERE Id <= a.ID AND ClientNo = a.ClientNo) 'Balance', " & _
                                    "       a.CurrNo, a.PayPer, a.InvoiceDate, a.Total, a.Phone, a.Remarks, a.InvNo, a.InvYear, " & _
                                    "       CONVERT(bit,(CASE WHEN b.Id IS NOT NULL AND (SELECT SUM(Amount) FROM vTerms2 WHERE Id <= a.ID AND ClientNo = a.ClientNo) <> 0 THEN 'TRUE' ELSE 'FALSE' END)) AS Due " & _
                                    "FROM vTerms2 a LEFT OUTER JOIN  " & _
                                    "                 (SELECT MAX(Id) AS Id, MAX(Date) AS Date, ClientNo " & _
                                    "                  FROM vTerms2 " & _
                                    "                  GROUP BY ClientNo) b ON a.Id = b.Id) " & _
                                    "                                " & _
                                    "SELECT a.Id, a.TypeId, a.ClientNo, a.Client, " & _
                                    "       (CASE WHEN a.TypeId = 1 THEN a.Description+' '+LTRIM(STR(a.PayPer))+'%' WHEN a.TypeId = 2 THEN a.Description END) AS Description, " & _
                                    "       a.Date AS PayDate, datediff(day,a.Date, GETDATE()) AS LateDays, " & _
                                    "       a.Amount, a.Balance, f.CurrSymb AS Curr, a.Due, " & _
                                    "       CAST(CONVERT(char(8), a.InvoiceDate , 112) AS DateTime) AS Date, a.Total, a.Phone, a.Remarks, a.InvNo, a.InvYear, " & _
                                    "       (CASE WHEN a.TypeId = 1 THEN 'B SA' WHEN a.TypeId = 2 THEN 'D RC' END) AS InvType " & _
                                    "FROM vTerms3 a " & _
                                    AddCase & " " & _
                                    "               LEFT OUTER JOIN Currencys f ON a.CurrNo = f.CurrNo " & _
                                    "WHERE a.Id IS NOT NULL  " & _
                                    Where & " " & _
                                    "ORDER BY " & Select2 & " a.Date, a.TypeId, a.Id "

                With .Parameters
                    ' Both dates are always added; when RbtnAllDate is checked the command text
                    ' never refers to them.
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With
            Try
                ' On a SqlException the message is shown and the method returns. DT has already
                ' been replaced, but grd stays bound to the previous table.
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        With grd
            .Visible = True
            ' The payment-terms view and grdDebtorsCreditors share the same place, so one is
            ' hidden when the other is shown.
            grdDebtorsCreditors.Visible = False

            ' Clearing DataSource first makes the grid regenerate its columns from the new table,
            ' so the named columns below exist.
            .DataSource = Nothing
            .DataSource = DT

            ' The width left over for Client is the grid width minus 20, less each subtracted
            ' column. With a grid 900 wide: 880 minus 120, 80, 50, 40, 40, 80 and 80 leaves 390.
            ' Date, Total, Phone and Remarks are not subtracted.
            Dim intWidth As Integer = .Width - 20

            With .Columns.Item("Description")
                .Width = 120
                intWidth -= .Width
            End With
            With .Columns.Item("PayDate")
                .HeaderText = "Pay Date"
                .Width = 80
                intWidth -= .Width
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("LateDays")
                .HeaderText = "Late"
                .Width = 50
                intWidth -= .Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Curr")
                .Width = 40
                intWidth -= .Width
            End With
            With .Columns.Item("Due")
                .Width = 40
                intWidth -= .Width
            End With
            With .Columns.Item("Date")
                .HeaderText = "Inv Date"
                .Width = 80
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Total")
                .HeaderText = "Inv Total"
                .Width = 80
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Amount")
                .Width = 80
                intWidth -= .Width
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("Balance")
                .Width = 80
                intWidth -= .Width
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Item("Phone").Width = 120
            .Columns.Item("Remarks").Width = 300

            If .Columns.Contains("Id") Then
                .Columns.Item("Id").Visible = False
            End If
            If .Columns.Contains("TypeId") Then
                .Columns.Item("TypeId").Visible = False
            End If
            If .Columns.Contains("ClientNo") Then
                .Columns.Item("ClientNo").Visible = False
            End If
            If .Columns.Contains("InvNo") Then
                .Columns.Item("InvNo").Visible = False
            End If
            If .Columns.Contains("InvYear") Then
                .Columns.Item("InvYear").Visible = False
            End If
            If .Columns.Contains("InvType") Then
                .Columns.Item("InvType").Visible = False
            End If

            ' Client takes whatever width the fixed columns above left over.
            .Columns.Item("Client").Width = intWidth

            Dim ObjAltStyle As New DataGridViewCellStyle()
            ObjAltStyle.BackColor = System.Drawing.Color.LightCyan
            .AlternatingRowsDefaultCellStyle = ObjAltStyle

            FillColors(grd)

            Dim decTotals As Decimal = 0

            ' Only Due rows are summed, so each client contributes just its closing balance.
            ' Example: a client ending at 300 and another ending at 0 (not Due) total 300.
            For r As Integer = 0 To .RowCount - 1
                If .Rows(r).Cells("Due").Value <> 0 Then
                    decTotals += .Rows(r).Cells("Balance").Value
                End If
            Next

            ' This view fills only the balance total, so the debit and credit boxes are reset.
            txtTotDebit.Text = "0.00"
            txtTotCredit.Text = "0.00"

            txtTotBalance.Text = decTotals.ToString("n2")

            If DT.Rows.Count <> 0 Then
                btnExport.Enabled = True
            Else
                btnExport.Enabled = False
            End If

            lblTotRows.Text = "Total Records: " & grd.RowCount.ToString("n0")

        End With

    End Sub

    ''' <summary>
    ''' Lists the bill lines of one client, or of the organization in txtNo when rBtnOrganizations
    ''' is checked. Rows are newest first, and the footer shows the summed line totals as "Cost:".
    ''' </summary>
    Private Sub FillGrdSalesD(ByVal intClientNo As Integer)
        Dim AdPayments As SqlDataAdapter
        Dim DblDebit As Double
        Dim Where As String = ""
        If RbtnAllDate.Checked = False Then
            ' The time is stripped with style 112 so the end date includes its whole day.
            Where = "AND (CAST(CONVERT(char(8), a.BillDate , 112) AS DateTime) >= @Date1  AND  CAST(CONVERT(char(8), a.BillDate , 112) AS DateTime) <= @Date2) "
        End If
        ' In organization mode, the filter takes the number from txtNo.Text, and intClientNo is
        ' ignored.
        If rBtnOrganizations.Checked = True Then
            Where &= " AND a.OrgNo = @OrgNo "
        Else
            Where &= " AND a.ClientNo = @ClientNo "
        End If
        AdPayments = New SqlDataAdapter
        DTBelbeNor = New DataTable
        With AdPayments
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The IS NOT NULL tests drop bills without lines, and lines whose product is
                ' missing from Stock. This makes those left joins act as inner joins. BillNoYear
                ' joins trimmed STR values, e.g. BillNo 15 and BillYear 24 give "15/24". TotalSale
                ' is Quantity times Sale per line.
                .CommandText = "SELECT 'B SA' AS InvType, LTRIM(STR(a.BillNo))+'/'+LTRIM(STR(a.BillYear)) AS 'BillNoYear', a.BillDate AS Date, " & _
                                "c.ProdName, " & _
                                "       b.Treatment, b.Quantity, b.ExpDate As Expiry, b.Sale, (b.Quantity*b.Sale) AS TotalSale, " & _
                                "       d.ManName, e.EmpName, a.BillNo AS InvNo, a.BillYear AS InvYear FROM " & _
                                "  BillTitle a LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                "                    LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber" & _
                                "                    LEFT OUTER JOIN SalesMen d ON a.ManNo = d.ManNo" & _
                                "                    LEFT OUTER JOIN Employees e ON a.EmpNo = e.EmpNo " & _
                                " WHERE  b.BillNo IS NOT NULL AND c.ProdNumber IS NOT NULL " & Where & _
                                " ORDER BY a.BillDate DESC, a.BillYear DESC, a.BillNo DESC "
                ' All four parameters are added every time; only those named in Where are
                ' referenced.
                With .Parameters
                    .AddWithValue("@ClientNo", intClientNo)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@OrgNo", txtNo.Text)
                End With
            End With
            Try
                ' On failure the message is shown and the method returns. DTBelbeNor is already a
                ' new empty table, but grd keeps its old binding.
                .Fill(DTBelbeNor)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        With grd
            .DataSource = Nothing
            .DataSource = DTBelbeNor
            ' Row auto-sizing lets the wrapped Treatment text grow each row's height.
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            With .Columns("BillNoYear")
                .HeaderText = "Trans. Code"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Date")
                .HeaderText = "Date"
                .Width = 75
                .DefaultCellStyle.Format = "dd/MMM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("ProdName")
                If pBelbeNor Then
                    .HeaderText = "Medicine"
                Else
                    .HeaderText = "Item"
                End If
                .Width = 120
            End With
            With .Columns("Treatment")
                .HeaderText = "Treatment"
                .Width = 180
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End With
            With .Columns("Quantity")
                .HeaderText = "Qty"
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
            End With
            With .Columns("Expiry")
                ' The character at index 2 of pCurrentConfig decides whether Expiry shows. CDbl
                ' throws if that character is not numeric.
                If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                    .Width = 50
                    .DefaultCellStyle.Format = "MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            With .Columns("Sale")
                If pBelbeNor Then
                    .HeaderText = "U.Cost"
                Else
                    .HeaderText = "U.Price"
                End If
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("TotalSale")
                If pBelbeNor Then
                    .HeaderText = "Total Cost"
                Else
                    .HeaderText = "Total"
                End If
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("ManName")
                .HeaderText = "Doctor"
                .Width = 65
            End With
            With .Columns("EmpName")
                .HeaderText = "User"
                .Width = 65
            End With

            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("InvType").Visible = False

            Dim ObjAltStyle As New DataGridViewCellStyle()
            ObjAltStyle.BackColor = System.Drawing.Color.LightCyan
            .AlternatingRowsDefaultCellStyle = ObjAltStyle

            ' Export and print follow whether any row came back.
            If .RowCount = 0 Then
                btnExport.Enabled = False
                btnPrint.Enabled = False
            Else
                btnExport.Enabled = True
                btnPrint.Enabled = True
            End If
        End With
        ' This view has no balance or credit, so those boxes are hidden and the debit box is
        ' relabelled to hold the cost total.
        txtlblBalance.Visible = False
        txtTotBalance.Visible = False
        txtlblCredit.Visible = False
        txtTotCredit.Visible = False
        txtlblDebit.Text = "Cost:"
        DblDebit = 0
        ' Sums TotalSale over the grid rows as a Double, then converts to Decimal only for "n2"
        ' formatting.
        For J As Integer = 0 To grd.RowCount - 1
            DblDebit = (DblDebit + grd.Rows(J).Cells("TotalSale").Value)
        Next
        txtTotDebit.Text = CDec(DblDebit).ToString("n2")

        lblTotRows.Text = "Total Records: " & grd.RowCount.ToString("n0")
    End Sub

    ''' <summary>
    ''' Puts the form at the top-left and adds MainMenu.MStatm to the main status strip.
    ''' btnClose_Click removes that item again.
    ''' </summary>
    Private Sub Statments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MStatm})

        MainMenu.MStatm.ForeColor = Color.Blue

        FillCboCurrency(cboCurrency, False)

        ' The default currency comes from the first row of pDTConfig, so that table must have at
        ' least one row.
        cboCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")

        ' Characters 0 and 33 of pCurrentConfig act as switches: 0 hides the currency picker or
        ' the organizations option. Substring throws if the string is shorter than 34 characters.
        If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
            lblCurrency.Visible = False
            cboCurrency.Visible = False
        End If
        If CDbl(pCurrentConfig.Substring(33, 1)) = 0 Then
            rBtnOrganizations.Visible = False
        End If
        ' In pBelbeNor mode only the sales history is used, so every payment, balance and filter
        ' control for the other views is hidden.
        If pBelbeNor Then
            lblTitle.Text = "Transaction History"
            GrbxStatDebCred.Visible = False
            GrbxCliOrgSup.Visible = False
            GrbxSumDetails.Visible = False
            GrbxAllDebitCredit.Visible = False
            ckBxPBalance.Visible = False
            ckBxBalancedAcc.Visible = False
            ckBxDays.Visible = False
            NupDays.Visible = False
            lblDays.Visible = False
            ckBxExceedDays.Visible = False
            ckBxExceedLimit.Visible = False
            lblCurrency.Visible = False
            cboCurrency.Visible = False
            txtlblBalance.Visible = False
            txtTotBalance.Visible = False
            txtlblCredit.Visible = False
            txtTotCredit.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Shows the busy cursor around the fill and picks the view. pBelbeNor uses the sales history;
    ''' otherwise the checked radio button selects payment terms, the summary or the details.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        btnBack.Tag = ""
        setMyCursor(Me, True)
        If pBelbeNor Then
            ' The sales history is filled only when txtNo holds a number.
            If IsNumeric(txtNo.Text) Then
                FillGrdSalesD(CInt(txtNo.Text))
            End If
        Else
            If rbtnPayTerms.Checked Then
                FillListPaymentTerms()
            ElseIf rBtnSummary.Checked Then
                FillListTitle()
            ElseIf rBtnDetails.Checked Then
                FillListDetails()
            End If
        End If
        setMyCursor(Me, False)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Removes the status item that Load added, so reopening the form does not stack copies.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MStatm)

        Me.Close()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub RbtnSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnSummary.CheckedChanged
        If rBtnSummary.Checked = False Then

        End If
    End Sub

    ''' <summary>
    ''' Chooses which list SuppliersList shows through pFormName. If no radio button is checked,
    ''' pFormName keeps its earlier value. The current txtNo goes in through pProdNumber.
    ''' </summary>
    Private Sub btnName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnName.Click
        If rBtnClients.Checked Then
            If pBelbeNor Then
                pFormName = "ClientsActive"
            Else
                pFormName = "ClientsCredit"
            End If
        ElseIf rBtnOrganizations.Checked Then
            pFormName = "Organizations"
        ElseIf rBtnSuppliers.Checked Then
            pFormName = "Suppliers"
        End If
        pProdNumber = txtNo.Text
        ' The dialog is modal and disposed after it closes. Its result is read back only through
        ' the shared pStrCode and pStrName.
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        ' A nonempty code fills both boxes and reruns the view at once, as if btnView had been
        ' clicked.
        If pStrCode <> "" Then
            txtNo.Text = pStrCode
            txtName.Text = pStrName
            btnView.PerformClick()

        End If
    End Sub
End Class
