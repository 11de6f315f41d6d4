' Builds a general-ledger inquiry form that reads journal headers (JnvTitle) and journal lines
' (JnvDetails) from SQL Server and shows them in one grid, grd, in one of four layouts: a summary
' per journal, details per line, totals grouped by account and account type, or a flat journal
' listing. btnViewDetails_Click picks one of the four FillGrd methods from the radio buttons. Each
' method builds a WHERE suffix from the filter controls, replaces the shared DTDetails table and
' DV view, binds them to grd, formats the columns and rebuilds the cboSearch column list. The
' search, print, export and double-click handlers then work on whatever the last fill left in
' DTDetails, DV and grd. The lookup buttons open modal pick lists and read the chosen code and
' name back from module-level variables pStrCode and pStrName.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class GeneralLedger

    ''' <summary>
    ''' View over DTDetails that is bound to grd. txtSearch_TextChanged sets its RowFilter and
    ''' btnPrint_Click passes its Sort to the report, so it is rebuilt each time a fill replaces
    ''' DTDetails.
    ''' </summary>
    Dim DV As DataView
    Dim dTotal As Double = 0
    ''' <summary>
    ''' Set to True only as the last step of GeneralLedger_Load.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False

    ''' <summary>
    ''' Result table of the most recent fill. Each FillGrd method assigns a new table here before
    ''' running its query, and print, search and export all read it afterwards.
    ''' </summary>
    Dim DTDetails As DataTable
    Dim DTSett As DataTable

    Private Sub FillCboJVType()
        Dim dtf As New DataTable
        With dtf
            ' The table is created just above, so both guards always pass. The "No" column is
            ' typed Int32, so the combo's SelectedValue is an integer rather than text.
            If .Columns.Count = 0 Then
                .Columns.Add("No", System.Type.GetType("System.Int32"))
                .Columns.Add("Type", System.Type.GetType("System.String"))
            End If
            If .Rows.Count = 0 Then
                Dim drType As DataRow = .NewRow
                ' The string "1" is converted to Int32 on assignment because the column is typed,
                ' so the numbers can be written as strings throughout this list.
                drType(0) = "1" : drType(1) = "General Journal"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "2" : drType(1) = "Sales Receipts"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "3" : drType(1) = "Invoice"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "4" : drType(1) = "Credit Notes"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "5" : drType(1) = "Receive Payments"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "6" : drType(1) = "Bill"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "7" : drType(1) = "Credit"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "8" : drType(1) = "Pay Bills"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "9" : drType(1) = "Expenses"
                .Rows.Add(drType)

                drType = .NewRow
                ' VB string literals have no escape sequences, so the display text contains a
                ' literal backslash.
                drType(0) = "10" : drType(1) = "Bank D\W"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "11" : drType(1) = "Opening"
                .Rows.Add(drType)

                drType = .NewRow
                drType(0) = "12" : drType(1) = "Assets"
                .Rows.Add(drType)
            End If
        End With
        ' DisplayMember shows the name and ValueMember returns the number. The DataSource is set
        ' first, so the combo is bound as soon as the members are named.
        With cboJnvType
            .DataSource = dtf
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Shows one row per journal header, with a type-and-number label, the date, the reference, a
    ''' total and the debit/credit difference. The line amounts are aggregated on the server in a
    ''' CTE.
    ''' </summary>
    Private Sub FillGrdSummary()
        Dim sqlCmd As String = ""
        ' If ckBxReqDate is checked the filter is the inclusive range @Date1..@Date2; otherwise it
        ' is the single day @Date0. CONVERT style 112 renders yyyymmdd, and casting that back to
        ' DateTime drops the time of day. A journal posted at 2:30 PM on the chosen day therefore
        ' equals the picker's midnight .Date value.
        If ckBxReqDate.Checked = True Then
            sqlCmd &= " AND (CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) <= @Date2) "
        Else
            sqlCmd &= " AND (CAST(CONVERT(char, a.JnvDate, 112) AS DateTime) = @Date0) "
        End If

        ' The type filter is added only for RbtnOnly. c.TypeNo comes from the table variable
        ' declared inside the query.
        If RbtnOnly.Checked = True Then sqlCmd &= " AND c.TypeNo = @TypeNo "

        ' In this layout the currency filter tests the header currency (JnvCurrNo). The details
        ' and grouped layouts test the line currency instead.
        If rBtnOnlyCurr.Checked = True Then sqlCmd &= " AND a.JnvCurrNo = @CurrNo "

        Dim sqlDa As New SqlDataAdapter
        ' A new table is created here rather than clearing the old one, so the DV built after the
        ' fill never points at rows from a previous layout.
        DTDetails = New DataTable

        With sqlDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The table variable maps type numbers 1 to 11 to short names used as label
                ' prefixes. vSumTotals sums Amount*AmountRate for each journal key (JnvNo,
                ' JnvYear, JnvRef): lines with TypeNo 1 go to Debit and TypeNo 2 to Credit, and
                ' only lines whose AccId exists in ChartAcc count. The outer query shows Total as
                ' Debit divided by the header JnvRate, and Difference as Debit minus Credit. A
                ' balanced journal with 100 debit and 100 credit shows 0.00. JnvNo 15 and JnvYear
                ' 24 of type 3 are labelled "Invoice 15/24". Headers whose type has no match in
                ' the table variable fail c.TypeNo <> 0, because comparing NULL is not true.
                .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                            " INSERT INTO @tblInvType " & _
                            "SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                            "UNION ALL " & _
                            "SELECT 11 AS TypeNo, 'Opening' AS TypeName; " & _
                            " " & _
                            "WITH vSumTotals " & _
                            "AS ( " & _
                            "SELECT JnvNo, JnvYear, JnvRef, " & _
                            "CONVERT(decimal(18,2),SUM(Debit)) AS Debit, " & _
                            "CONVERT(decimal(18,2),SUM(Credit)) AS Credit " & _
                            "FROM (SELECT a.JnvNo, a.JnvYear, a.JnvRef," & _
                            "              (CASE WHEN a.TypeNo = 1 THEN (a.Amount*a.AmountRate) ELSE 0.00 END) AS Debit," & _
                            "              (CASE WHEN a.TypeNo = 2 THEN (a.Amount*a.AmountRate) ELSE 0.00 END) AS Credit" & _
                            "       FROM JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId" & _
                            "       WHERE b.AccId IS NOT NULL) a " & _
                            "GROUP BY JnvNo, JnvYear, JnvRef)" & _
                            "  SELECT c.TypeName+' '+LTRIM(STR(a.JnvNo)) + '/' + LTRIM(STR(a.JnvYear)) AS 'Type', a.JnvDate As Date," & _
                            "        a.JnvReference AS 'Reference', CONVERT(decimal(18,2),(d.Debit/a.JnvRate)) AS Total, b.CurrSymb AS Currency," & _
                            "        CONVERT(decimal(18,2),(d.Debit-d.Credit)) AS Difference, a.JnvNo, a.JnvYear, COALESCE(a.JnvRef,0) AS JnvRef " & _
                            "FROM JnvTitle a LEFT OUTER JOIN Currencys b ON a.JnvCurrNo = b.CurrNo" & _
                            "                 LEFT OUTER JOIN @tblInvType c ON a.JnvType = c.TypeNo" & _
                            "                 LEFT OUTER JOIN vSumTotals d ON a.JnvNo = d.JnvNo AND a.JnvYear = d.JnvYear AND a.JnvRef = d.JnvRef" & _
                            " WHERE c.TypeNo <> 0 " & sqlCmd & " ORDER BY Date "
                ' All five parameters are always added, whichever placeholders sqlCmd contains.
                ' Parameters the text never references are harmless to SQL Server. AddWithValue
                ' infers each parameter's SQL type from the .NET value.
                With .Parameters
                    .AddWithValue("@TypeNo", cboJnvType.SelectedValue)
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With

            ' SqlDataAdapter.Fill opens objConn if it is closed and closes it again afterwards.
            ' Only SqlException is caught: the message is shown and the grid keeps its previous
            ' binding, while other exception types propagate to the caller.
            Try
                .Fill(DTDetails)
                DV = New DataView(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        With grd
            .DataSource = Nothing
            .DataSource = DV

            With .Columns("Type") : .Width = 120 : End With
            ' In this layout the date keeps its time of day, shown in 12-hour form with AM/PM. The
            ' details and grouped layouts show the date only.
            With .Columns("Date") : .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Width = 130 : End With

            With .Columns("Reference") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Width = 120 : End With

            With .Columns("Total") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "n" : .Width = 120 : End With
            ' The first character of pCurrentConfig is parsed as a number, and 0 hides the
            ' Currency column. GeneralLedger_Load uses the same test to hide grBxAllType.
            If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
                .Columns("Currency").Visible = False
            Else
                .Columns("Currency").Width = 60
            End If

            With .Columns("Difference") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "n" : .Width = 100 : End With

            ' The journal key columns are hidden but stay in each row, so grd_CellDoubleClick can
            ' read them to open the journal.
            .Columns("JnvNo").Visible = False
            .Columns("JnvYear").Visible = False
            .Columns("JnvRef").Visible = False

            Dim colourOne As New DataGridViewCellStyle
            colourOne.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = colourOne

            txtTotItems.Text = .RowCount.ToString("n0")
            ' Print stays disabled in this layout; only FillGrdJournals enables it. Export is
            ' enabled only when the query returned rows.
            btnPrint.Enabled = False
            btnExport.Enabled = False

            If DTDetails.Rows.Count <> 0 Then
                btnExport.Enabled = True
            End If

            ' The search panel appears only when there are rows to search.
            If .RowCount = 0 Then
                PanelSearch.Visible = False
            Else
                PanelSearch.Visible = True

                ' Lists every visible grid column by index and name for cboSearch.
                ' txtSearch_TextChanged uses cboSearch.Text, the column name, to address cells and
                ' build the RowFilter, so hidden key columns cannot be searched. The "No" column
                ' is untyped, so the index is stored as text.
                Dim dtf As New DataTable
                If dtf.Columns.Count = 0 Then
                    dtf.Columns.Add("No")
                    dtf.Columns.Add("Type", System.Type.GetType("System.String"))
                End If
                Dim drowF As DataRow
                Dim i As Integer
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Visible = True Then
                        drowF = dtf.NewRow
                        drowF(0) = .Columns(i).Index
                        drowF(1) = .Columns(i).Name
                        dtf.Rows.Add(drowF)
                    End If
                Next

                With cboSearch
                    .DataSource = dtf
                    .DisplayMember = "Type"
                    .ValueMember = "No"
                End With
            End If

        End With
    End Sub

    ''' <summary>
    ''' Shows one row per journal line. Credit lines are made negative and the amount is also
    ''' converted to the selected currency. The date, type and currency filters are the same as in
    ''' the summary, plus account, client, organisation, employee, salesman and warehouse filters.
    ''' </summary>
    Private Sub FillGrdDetails()
        Dim sqlCmd As String = ""

        ' With ckBxWithOtherAccounts checked, the account filter is replaced by a join to v1. That
        ' keeps every line of any journal that has at least one line for @AccId, so the other side
        ' of each entry is shown too.
        If ckBxWithOtherAccounts.Checked = True Then
            sqlCmd &= " AND h.JnvNo IS NOT NULL "
        Else
            ' Each optional filter needs both its checkbox and a non-empty code. Checking a box
            ' and then cancelling the picker leaves the code empty, and no filter is added.
            If ckBxAcc.Checked = True And txtAccNo.Text <> "" Then sqlCmd &= " AND a.AccId = @AccId "
        End If

        If ckBxCli.Checked = True And txtCliNo.Text <> "" Then sqlCmd &= " AND a.ClientNo = @ClientNo "

        If ckBxOrg.Checked = True And txtOrgNo.Text <> "" Then sqlCmd &= " AND a.OrgNo = @OrgNo "

        If ckBxEmp.Checked = True And txtEmpNo.Text <> "" Then sqlCmd &= " AND a.EmpNo = @EmpNo "

        If ckBxSalesman.Checked = True And txtSalesmanNo.Text <> "" Then sqlCmd &= " AND a.ManNo = @ManNo "

        If ckBxWarehouse.Checked = True And txtWarehouseNo.Text <> "" Then sqlCmd &= " AND a.TWareNo = @TWareNo "

        ' Same date rule as the summary, applied to the header date b.JnvDate.
        If ckBxReqDate.Checked = True Then
            sqlCmd &= " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2) "
        Else
            sqlCmd &= " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) = @Date0) "
        End If

        If RbtnOnly.Checked = True Then sqlCmd &= " AND b.JnvType = @JnvType "

        ' Filters on the line currency AmountCurr, not on the header currency used by the summary
        ' layout.
        If rBtnOnlyCurr.Checked = True Then sqlCmd &= " AND a.AmountCurr = @CurrNo "

        Dim sqlDa As New SqlDataAdapter
        DTDetails = New DataTable

        With sqlDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If ckBxGroup.Checked = False Then
                    ' Amount is negated for TypeNo 2 lines (a − 2a, so 50 becomes −50). Debit
                    ' holds that signed amount converted through ViewCurrToCurrRate for @CurrNo
                    ' and the line currency: when @CurrNo is 1 it is multiplied by CurrRate2,
                    ' otherwise divided by it. A missing rate counts as 1, and a zero rate divides
                    ' by 1. For example, −50 with @CurrNo 2 and rate 4 gives −12.50. AccIdOrder is
                    ' 1 for the chosen account and 2 for others, and it joins the ORDER BY only in
                    ' with-other-accounts mode. ORDER BY Type sorts the text label, so "Invoice
                    ' 10/24" comes before "Invoice 2/24".
                    .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                                " INSERT INTO @tblInvType " & _
                                "SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 11 AS TypeNo, 'Opening' AS TypeName; " & _
                                " " & _
                                "WITH v1 AS (SELECT JnvNo, JnvYear, JnvRef FROM JnvDetails WHERE AccId = @AccId) " & _
                                " " & _
                                "SELECT a.AccId, b.JnvType, c.TypeName+' '+LTRIM(STR(b.JnvNo)) + '/' + LTRIM(STR(b.JnvYear)) AS Type, CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) As Date, b.JnvReference AS 'Reference', e.AccNo+': '+e.AccName AS Account, a.AccDesc AS 'Description', f.InvTypeName AS Spilt," & _
                                "        (CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END) AS Amount, d.CurrSymb AS Curr," & _
                                "        CONVERT(decimal(18,2),(CASE WHEN @CurrNo = 1 THEN (CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END)*COALESCE(g.CurrRate2,1) ELSE ((CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END)/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)) AS Debit, " & _
                                "	    g.CurrSymb AS 'Currency', 0.00 AS Credit, 0.00 AS Balance, a.JnvNo, a.JnvYear, a.JnvRef, (CASE WHEN a.AccId = @AccId THEN 1 ELSE 2 END) AS AccIdOrder " & _
                                "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                                "                   LEFT OUTER JOIN @tblInvType c ON b.JnvType = c.TypeNo" & _
                                "                   LEFT OUTER JOIN Currencys d ON a.AmountCurr = d.CurrNo" & _
                                "                   LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId" & _
                                "                   LEFT OUTER JOIN QuickAccConfig f ON e.AccTypeNo = f.InvTypeNo" & _
                                "                   LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2" & _
                                "                   LEFT OUTER JOIN v1 h ON a.JnvNo = h.JnvNo AND a.JnvYear = h.JnvYear AND a.JnvRef = h.JnvRef" & _
                                " WHERE b.JnvType <> 0 " & sqlCmd & " " & _
                                "ORDER BY Date, Type " & IIf(ckBxWithOtherAccounts.Checked = True, ",AccIdOrder", "")
                End If
                ' The optional codes are passed as strings straight from the text boxes. @AccId is
                ' also used by v1 and AccIdOrder whether or not ckBxAcc is checked.
                With .Parameters
                    .AddWithValue("@JnvType", cboJnvType.SelectedValue)
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@AccId", txtAccNo.Text)
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)

                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With

            Try
                .Fill(DTDetails)
                DV = New DataView(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        ' Called after the fill and before binding, on the same DTDetails table the grid then
        ' shows through DV.
        CalculateBalance(True, DTDetails, Nothing, Nothing, Nothing)

        With grd
            .DataSource = Nothing
            .DataSource = DV

            Dim grdWidth As Integer
            ' The width left over after the fixed columns and a 22-pixel allowance is split
            ' between Account and Description. For a grid 900 wide: 878 − 100 − 80 − 100 − 110 −
            ' 90 − 35 = 363, and 363/2 = 181.5 is rounded to even, so each column gets 182.
            grdWidth = .Width - 22

            With .Columns("Type") : .Width = 100 : grdWidth -= 100 : End With
            With .Columns("Date")
                .Width = 80 : grdWidth -= 80
                .DefaultCellStyle.Format = "dd/MM/yyyy" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Reference") : .Width = 100 : grdWidth -= 100 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
            With .Columns("Spilt") : .Width = 110 : grdWidth -= 110 : End With

            With .Columns("Amount") : .Width = 90 : grdWidth -= 90 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            ' If the result has no such column, the lookup returns Nothing, Contains is False and
            ' the formatting is skipped.
            If .Columns.Contains(.Columns("Curr")) Then
                With .Columns("Curr") : .Width = 35 : grdWidth -= 35 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            End If

            ' Debit is relabelled "Total" and hidden with Currency, Balance and Credit. The
            ' converted figures stay in DTDetails and DV even though the grid shows only the
            ' original Amount.
            With .Columns("Debit") : .HeaderText = "Total" : .Visible = False : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            If .Columns.Contains(.Columns("Currency")) Then
                With .Columns("Currency") : .Visible = False : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            End If

            With .Columns("Balance") : .Visible = False : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            .Columns("Credit").Visible = False
            If .Columns.Contains(.Columns("JnvNo")) Then .Columns("JnvNo").Visible = False
            If .Columns.Contains(.Columns("JnvYear")) Then .Columns("JnvYear").Visible = False
            .Columns("JnvRef").Visible = False
            .Columns("JnvType").Visible = False
            .Columns("AccId").Visible = False
            .Columns("AccIdOrder").Visible = False

            .Columns("Account").Width = grdWidth / 2
            .Columns("Description").Width = grdWidth / 2


            ' Normal mode uses plain alternating row colours. In with-other-accounts mode, the
            ' background instead flips each time the Type label changes, so all lines of one
            ' transaction share a colour. Labels A, A, B, C, C give LightCyan, LightCyan,
            ' WhiteSmoke, LightCyan, LightCyan. Lines of the chosen account are also drawn in blue
            ' text.
            If ckBxWithOtherAccounts.Checked = False Then
                Dim colourOne As New DataGridViewCellStyle
                colourOne.BackColor = Color.LightCyan
                .AlternatingRowsDefaultCellStyle = colourOne
            Else
                Dim oldTrans As String = ""
                Dim loopColorCnt As Integer = 1
                Dim rCnt As Integer
                For rCnt = 0 To .RowCount - 1
                    ' This compares the cell value with the text box's text loosely, under VB's
                    ' late-bound comparison rules.
                    If .Rows(rCnt).Cells("AccId").Value = txtAccNo.Text Then .Rows(rCnt).DefaultCellStyle.ForeColor = Color.Blue
                    If .Rows(rCnt).Cells("Type").Value <> oldTrans Then
                        oldTrans = .Rows(rCnt).Cells("Type").Value
                        If loopColorCnt = 1 Then
                            loopColorCnt = 2
                        ElseIf loopColorCnt = 2 Then
                            loopColorCnt = 1
                        End If
                    End If
                    If loopColorCnt = 1 Then
                        .Rows(rCnt).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    ElseIf loopColorCnt = 2 Then
                        .Rows(rCnt).DefaultCellStyle.BackColor = Color.LightCyan
                    End If
                Next
            End If

            ' Same row count, button and search-panel handling as the summary layout.
            txtTotItems.Text = .RowCount.ToString("n0")
            btnPrint.Enabled = False
            btnExport.Enabled = False

            If DTDetails.Rows.Count <> 0 Then
                btnExport.Enabled = True
            End If

            If grd.RowCount = 0 Then
                PanelSearch.Visible = False
            Else
                PanelSearch.Visible = True

                ' Rebuilds the searchable column list the same way as the summary layout, using
                ' only the columns left visible above.
                Dim dtf As New DataTable
                If dtf.Columns.Count = 0 Then
                    dtf.Columns.Add("No")
                    dtf.Columns.Add("Type", System.Type.GetType("System.String"))
                End If
                Dim drowF As DataRow
                Dim i As Integer
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Visible = True Then
                        drowF = dtf.NewRow
                        drowF(0) = .Columns(i).Index
                        drowF(1) = .Columns(i).Name
                        dtf.Rows.Add(drowF)
                    End If
                Next

                With cboSearch
                    .DataSource = dtf
                    .DisplayMember = "Type"
                    .ValueMember = "No"
                End With
            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds one result from three row kinds joined with UNION ALL. Id 1 rows are the detail
    ''' lines. Id 2 rows total each account and currency. Id 3 rows total each account type and
    ''' currency. A running balance is then computed on the client over the ordered rows.
    ''' </summary>
    Private Sub FillGrdGlobal()
        Dim sqlCmd As String = ""

        ' This layout has no with-other-accounts option; rBtnSummary_CheckedChanged disables that
        ' checkbox when Global is selected.
        If ckBxAcc.Checked = True And txtAccNo.Text <> "" Then sqlCmd &= " AND a.AccId = @AccId "

        If ckBxCli.Checked = True And txtCliNo.Text <> "" Then sqlCmd &= " AND a.ClientNo = @ClientNo "

        If ckBxOrg.Checked = True And txtOrgNo.Text <> "" Then sqlCmd &= " AND a.OrgNo = @OrgNo "

        If ckBxEmp.Checked = True And txtEmpNo.Text <> "" Then sqlCmd &= " AND a.EmpNo = @EmpNo "

        If ckBxSalesman.Checked = True And txtSalesmanNo.Text <> "" Then sqlCmd &= " AND a.ManNo = @ManNo "

        If ckBxWarehouse.Checked = True And txtWarehouseNo.Text <> "" Then sqlCmd &= " AND a.TWareNo = @TWareNo "

        If ckBxReqDate.Checked = True Then
            sqlCmd &= " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2) "
        Else
            sqlCmd &= " AND (CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) = @Date0) "
        End If

        If RbtnOnly.Checked = True Then sqlCmd &= " AND b.JnvType = @JnvType "

        ' Like the details layout, the currency filter tests the line currency.
        If rBtnOnlyCurr.Checked = True Then sqlCmd &= " AND a.AmountCurr = @CurrNo "

        Dim sqlDa As New SqlDataAdapter
        DTDetails = New DataTable

        With sqlDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If ckBxGroup.Checked = False Then
                    ' The same sqlCmd suffix is appended to all three SELECTs, so the totals cover
                    ' exactly the detail lines shown. Total rows carry empty or zero placeholder
                    ' values in the columns the UNION requires. The type totals use AccId 99999,
                    ' so ORDER BY AccTypeNo, AccId, AmountCurr, Id, Date places each account's
                    ' lines before its Id 2 total. Each type total follows any account with an
                    ' AccId below 99999 in that type. Amounts are negated for TypeNo 2 lines, as
                    ' in the details layout.
                    .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                                " INSERT INTO @tblInvType " & _
                                "SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                                "UNION ALL " & _
                                "SELECT 11 AS TypeNo, 'Opening' AS TypeName; " & _
                                " " & _
                                "WITH vSumAccTotal " & _
                                "AS ( " & _
                                "SELECT 2 AS Id, '' AS 'Transaction', NULL AS Date, '' AS 'Reference', '' AS 'Description', '' AS Type, 'Total '+e.AccName AS Account," & _
                                "        SUM((CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END)) AS Amount, d.CurrSymb AS Curr, 0.00 Balance," & _
                                "        0 AS JnvNo, 0 AS JnvYear, 0 AS JnvRef, 0 AS JnvType, e.AccTypeNo, a.AccId, a.AmountCurr " & _
                                "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                                "                   LEFT OUTER JOIN @tblInvType c ON b.JnvType = c.TypeNo" & _
                                "                   LEFT OUTER JOIN Currencys d ON a.AmountCurr = d.CurrNo" & _
                                "                   LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId" & _
                                " WHERE b.JnvType <> 0 " & sqlCmd & _
                                " GROUP BY e.AccTypeNo, a.AccId, e.AccName, a.AmountCurr, d.CurrSymb)" & _
                                "       ,vSumTypeTotal " & _
                                "AS ( " & _
                                "SELECT 3 AS Id, '' AS 'Transaction', NULL AS Date, '' AS 'Reference', '' AS 'Description', 'Total '+ f.InvTypeName AS Type, '' AS Account," & _
                                "        SUM((CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END)) AS Amount, d.CurrSymb AS Curr, 0.00 Balance," & _
                                "        0 AS JnvNo, 0 AS JnvYear, 0 AS JnvRef, 0 AS JnvType, e.AccTypeNo, 99999 AS AccId, a.AmountCurr " & _
                                "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                                "                   LEFT OUTER JOIN @tblInvType c ON b.JnvType = c.TypeNo" & _
                                "                   LEFT OUTER JOIN Currencys d ON a.AmountCurr = d.CurrNo" & _
                                "                   LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId" & _
                                "                   LEFT OUTER JOIN QuickAccConfig f ON e.AccTypeNo = f.InvTypeNo" & _
                                " WHERE b.JnvType <> 0 " & sqlCmd & _
                                " GROUP BY e.AccTypeNo, f.InvTypeName, a.AmountCurr, d.CurrSymb) " & _
                                " SELECT * FROM vSumAccTotal UNION ALL SELECT * FROM vSumTypeTotal UNION ALL SELECT 1 AS Id, c.TypeName+' '+LTRIM(STR(b.JnvNo)) + '/' + LTRIM(STR(b.JnvYear)) AS 'Transaction'," & _
                                "         CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) As Date, b.JnvReference AS 'Reference'," & _
                                "        a.AccDesc AS 'Description', f.InvTypeName AS Type, e.AccName AS Account," & _
                                "        (CASE WHEN a.TypeNo = 2 THEN a.Amount-(a.Amount*2) ELSE a.Amount END) AS Amount, d.CurrSymb AS Curr, " & _
                                "	    0.00 AS Balance, a.JnvNo, a.JnvYear, a.JnvRef, b.JnvType, e.AccTypeNo, a.AccId, a.AmountCurr " & _
                                "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                                "                   LEFT OUTER JOIN @tblInvType c ON b.JnvType = c.TypeNo" & _
                                "                   LEFT OUTER JOIN Currencys d ON a.AmountCurr = d.CurrNo" & _
                                "                   LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId" & _
                                "                   LEFT OUTER JOIN QuickAccConfig f ON e.AccTypeNo = f.InvTypeNo" & _
                                " WHERE b.JnvType <> 0 " & sqlCmd & _
                                " ORDER BY AccTypeNo, AccId, AmountCurr, Id, Date "
                End If
                With .Parameters
                    .AddWithValue("@JnvType", cboJnvType.SelectedValue)
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    .AddWithValue("@AccId", txtAccNo.Text)
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)

                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With

            Try
                .Fill(DTDetails)
                DV = New DataView(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        If DTDetails.Rows.Count <> 0 Then
            Dim fRowType As Boolean = True
            Dim rowNo As Integer
            With DTDetails
                For rowNo = 0 To .Rows.Count - 1
                    If .Rows(rowNo).Item("Id") = 1 Then
                        If fRowType = True Then
                            .Rows(rowNo).Item("Balance") = .Rows(rowNo).Item("Amount")
                            fRowType = False
                        Else
                            .Rows(rowNo).Item("Balance") = .Rows(rowNo - 1).Item("Balance") + .Rows(rowNo).Item("Amount")
                        End If
                    ElseIf .Rows(rowNo).Item("Id") = 3 Then
                        fRowType = True
                    End If
                Next
            End With
        End If

        With grd
            .DataSource = Nothing
            .DataSource = DV

            Dim grdWidth As Integer
            grdWidth = .Width - 22

            ' Id is hidden but still read below to colour the total rows.
            .Columns("Id").Visible = False

            With .Columns("Transaction") : .Width = 100 : grdWidth -= 100 : End With
            With .Columns("Date")
                .Width = 80 : grdWidth -= 80
                .DefaultCellStyle.Format = "dd/MM/yyyy" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Reference") : .Width = 80 : grdWidth -= 80 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            With .Columns("Amount") : .Width = 90 : grdWidth -= 90 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            If .Columns.Contains(.Columns("Curr")) Then
                With .Columns("Curr") : .Width = 35 : grdWidth -= 35 : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With
            End If

            ' Balance is visible only in this layout; the details layout hides it.
            With .Columns("Balance") : .Width = 90 : grdWidth -= 90 : .DefaultCellStyle.Format = "n2" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With

            .Columns("AccTypeNo").Visible = False
            .Columns("AccId").Visible = False
            .Columns("AmountCurr").Visible = False

            If .Columns.Contains(.Columns("JnvNo")) Then .Columns("JnvNo").Visible = False
            If .Columns.Contains(.Columns("JnvYear")) Then .Columns("JnvYear").Visible = False
            .Columns("JnvRef").Visible = False
            .Columns("JnvType").Visible = False

            ' Worked widths for a grid 900 wide: 878 − 475 fixed − 110 Description = 293, and
            ' 293/2 = 146.5 rounds to even, giving 146 each to Account and Type.
            .Columns("Description").Width = 110 : grdWidth -= 110
            .Columns("Account").Width = grdWidth / 2
            .Columns("Type").Width = grdWidth / 2

            Dim colourOne As New DataGridViewCellStyle
            colourOne.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = colourOne

            ' Account totals (Id 2) are drawn green and type totals (Id 3) blue. Detail lines keep
            ' the default text colour on the alternating background.
            Dim rCnt As Integer
            For rCnt = 0 To .RowCount - 1
                If .Rows(rCnt).Cells("Id").Value = 1 Then
                Else
                    If .Rows(rCnt).Cells("Id").Value = 2 Then
                        .Rows(rCnt).DefaultCellStyle.ForeColor = Color.Green
                    ElseIf .Rows(rCnt).Cells("Id").Value = 3 Then
                        .Rows(rCnt).DefaultCellStyle.ForeColor = Color.Blue
                    End If
                End If
            Next

            txtTotItems.Text = .RowCount.ToString("n0")
            btnPrint.Enabled = False
            btnExport.Enabled = False

            If DTDetails.Rows.Count <> 0 Then
                btnExport.Enabled = True
            End If

            If grd.RowCount = 0 Then
                PanelSearch.Visible = False
            Else
                PanelSearch.Visible = True

                Dim dtf As New DataTable
                If dtf.Columns.Count = 0 Then
                    dtf.Columns.Add("No")
                    dtf.Columns.Add("Type", System.Type.GetType("System.String"))
                End If
                Dim drowF As DataRow
                Dim i As Integer
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Visible = True Then
                        drowF = dtf.NewRow
                        drowF(0) = .Columns(i).Index
                        drowF(1) = .Columns(i).Name
                        dtf.Rows.Add(drowF)
                    End If
                Next

                With cboSearch
                    .DataSource = dtf
                    .DisplayMember = "Type"
                    .ValueMember = "No"
                End With
            End If

        End With
    End Sub

    ''' <summary>
    ''' Flat journal listing. Each header that passes the date filter gets a sequential No via
    ''' ROW_NUMBER over JnvDate, and every line of that journal shares the number. The only filter
    ''' is the date; the type, party, account and currency controls are not applied here.
    ''' </summary>
    Private Sub FillGrdJournals()
        Dim sqlCmd As String = ""

        ' The columns are unqualified because this suffix is placed inside the v2 CTE, which reads
        ' JnvTitle alone.
        If ckBxReqDate.Checked = True Then
            sqlCmd &= " AND (CAST(CONVERT(char, JnvDate, 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, JnvDate, 112) AS DateTime) <= @Date2) "
        Else
            sqlCmd &= " AND (CAST(CONVERT(char, JnvDate, 112) AS DateTime) = @Date0) "
        End If

        Dim sqlDa As New SqlDataAdapter
        DTDetails = New DataTable

        With sqlDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If ckBxGroup.Checked = False Then
                    ' The INNER JOIN to v2 keeps only lines whose header passed the date filter.
                    ' The D\C column joins "Debit " or an indented "Credit  " to the converted
                    ' amount. That amount is formatted by CONVERT MONEY style 1 with thousands
                    ' separators, then ".00" is removed, so 1234.00 shows as 1,234 and 1234.50 as
                    ' 1,234.50. Journals with the same JnvDate have no defined relative order in
                    ' the numbering.
                    .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL)" & _
                           "                            INSERT INTO @tblInvType " & _
                           " SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                           " UNION ALL " & _
                           " SELECT 11 AS TypeNo, 'Opening' AS TypeName; " & _
                           "   " & _
                            "WITH v1 AS (SELECT JnvNo, JnvYear, JnvRef FROM JnvDetails WHERE AccId = '')" & _
                            "      ,v2 AS (SELECT ROW_NUMBER() OVER(ORDER BY JnvDate) AS TrsNo, JnvDate, JnvNo, JnvYear, JnvType, JnvRef FROM JnvTitle WHERE 1 = 1 " & sqlCmd & ") " & _
                            " SELECT b.TrsNo AS No," & _
                            "         c.TypeName AS Type, CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) As Date, e.AccNo+': '+e.AccName AS Account," & _
                            "         (CASE WHEN a.TypeNo = 1 THEN 'Debit ' ELSE '        Credit  ' END)" & _
                            "         +' '+REPLACE(CONVERT(VARCHAR,CONVERT(MONEY," & _
                            "                            (CASE WHEN @CurrNo = 1 THEN a.Amount  * COALESCE(g.CurrRate2,1)" & _
                            "                                ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)" & _
                            "         ),1), '.00','') AS 'D\C', a.AccDesc AS Description " & _
                            "FROM JnvDetails a INNER JOIN v2 b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                            "                    LEFT OUTER JOIN @tblInvType c ON b.JnvType = c.TypeNo" & _
                            "                    LEFT OUTER JOIN Currencys d ON a.AmountCurr = d.CurrNo" & _
                            "                    LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId" & _
                            "                    LEFT OUTER JOIN QuickAccConfig f ON e.AccTypeNo = f.InvTypeNo" & _
                            "                    LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2" & _
                            "                    LEFT OUTER JOIN v1 h ON a.JnvNo = h.JnvNo AND a.JnvYear = h.JnvYear AND a.JnvRef = h.JnvRef" & _
                            "  WHERE b.JnvType <> 0 " & _
                            " ORDER BY b.TrsNo "
                End If
                With .Parameters
                    .AddWithValue("@JnvType", cboJnvType.SelectedValue)
                    ' @CurrNo is fixed at 1 here rather than taken from cboCurr, so the D\C
                    ' amounts always use the multiply-by-rate branch.
                    .AddWithValue("@CurrNo", 1)
                    .AddWithValue("@AccId", txtAccNo.Text)
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)

                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With

            Try
                .Fill(DTDetails)
                DV = New DataView(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        With grd
            .DataSource = Nothing
            .DataSource = DV

            Dim colourOne As New DataGridViewCellStyle
            colourOne.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = colourOne

            Dim rCnt As Integer
            For rCnt = 0 To .RowCount - 1
                ' Trim removes the indentation before "Credit", so StartsWith matches. A NULL cell
                ' becomes an empty string and gets no colour.
                Dim dcText As String = Convert.ToString(.Rows(rCnt).Cells("D\C").Value).Trim
                If dcText.StartsWith("Debit") Then
                    .Rows(rCnt).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf dcText.StartsWith("Credit") Then
                    .Rows(rCnt).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next

            txtTotItems.Text = .RowCount.ToString("n0")
            btnPrint.Enabled = False
            btnExport.Enabled = False
            ' The search panel is always hidden in this layout. Journals is the only layout that
            ' enables Print, so btnPrint_Click always receives this layout's DTDetails.
            PanelSearch.Visible = False

            If DTDetails.Rows.Count <> 0 Then
                btnPrint.Enabled = True
                btnExport.Enabled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Removes the status-strip item that GeneralLedger_Load added, so reopening the form does not
    ''' leave a stale item behind.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MGLedger)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the busy cursor around the fill. The checked layout radio button decides which FillGrd
    ''' method runs; if none is checked, nothing is queried.
    ''' </summary>
    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        setMyCursor(Me, True)

        If rBtnSummary.Checked = True Then
            FillGrdSummary()
        ElseIf rBtnDetails.Checked = True Then
            FillGrdDetails()
        ElseIf rBtnGlobal.Checked = True Then
            FillGrdGlobal()
        ElseIf rBtnJournals.Checked = True Then
            FillGrdJournals()
        End If

        setMyCursor(Me, False)
    End Sub

    Private Sub ckBxReqDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxReqDate.CheckedChanged
        If ckBxReqDate.Checked = True Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = True
        Else
            PanelDate.Enabled = False
            DateTimePicker0.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the code and name, which also removes the filter because the fill methods
    ''' need a non-empty code. Checking opens the picker at once through PerformClick.
    ''' </summary>
    Private Sub ckBxEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxEmp.CheckedChanged
        If ckBxEmp.Checked = False Then
            btnEmp.Enabled = False
            txtEmpNo.Text = ""
            txtEmp.Text = ""
        Else
            btnEmp.Enabled = True
            btnEmp.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' pFormName tells the shared list form which entity to list. After the modal dialog closes,
    ''' the form is disposed so the next use starts from a fresh default instance. The result comes
    ''' back in pStrCode and pStrName, and an empty code leaves the current selection unchanged.
    ''' </summary>
    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        pFormName = "Employees"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmp.Text = pStrName
        End If
    End Sub

    Private Sub ckBxSalesman_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSalesman.CheckedChanged
        If ckBxSalesman.Checked = False Then
            btnSalesman.Enabled = False
            txtSalesmanNo.Text = ""
            txtSalesman.Text = ""
        Else
            btnSalesman.Enabled = True
            btnSalesman.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Salesmen are picked from the same "Employees" list as employees; only the target text boxes
    ''' differ.
    ''' </summary>
    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        pFormName = "Employees"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesman.Text = pStrName
        End If
    End Sub

    Private Sub ckBxCli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxCli.CheckedChanged
        If ckBxCli.Checked = False Then
            btnCli.Enabled = False
            txtCliNo.Text = ""
            txtCli.Text = ""
        Else
            btnCli.Enabled = True
            btnCli.PerformClick()
        End If
    End Sub

    Private Sub btnCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCli.Click
        pFormName = "Clients"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCliNo.Text = pStrCode
            txtCli.Text = pStrName
        End If
    End Sub

    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged
        If ckBxWarehouse.Checked = False Then
            btnWarehouse.Enabled = False
            txtWarehouseNo.Text = ""
            txtWarehouse.Text = ""
        Else
            btnWarehouse.Enabled = True
            btnWarehouse.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The current warehouse code is handed to the list through pProdNumber before it opens.
    ''' </summary>
    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        pFormName = "Warehouse"
        pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWarehouseNo.Text = pStrCode
            txtWarehouse.Text = pStrName
        End If
    End Sub

    Private Sub ckBxOrg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxOrg.CheckedChanged
        If ckBxOrg.Checked = False Then
            btnOrg.Enabled = False
            txtOrgNo.Text = ""
            txtOrgName.Text = ""
        Else
            btnOrg.Enabled = True
            btnOrg.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' As with warehouses, the current organisation code is passed in pProdNumber before the list
    ''' opens.
    ''' </summary>
    Private Sub btnOrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrg.Click
        pFormName = "Organizations"
        pProdNumber = txtOrgNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtOrgNo.Text = pStrCode
            txtOrgName.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' GrBxGroups is enabled only while ckBxGroup is checked.
    ''' </summary>
    Private Sub ckBxGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxGroup.CheckedChanged
        If ckBxGroup.Checked = False Then
            GrBxGroups.Enabled = False
        Else
            GrBxGroups.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the MGLedger item to the main menu's status strip (btnClose_Click removes it), fills
    ''' the currency and journal type combos, and hides grBxAllType when the first pCurrentConfig
    ''' character is 0.
    ''' </summary>
    Private Sub GeneralLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MGLedger})
        MainMenu.MGLedger.ForeColor = Color.Blue

        FillCboCurrency(cboCurr, False)

        FillCboJVType()
        If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
            grBxAllType.Visible = False
        Else
            grBxAllType.Visible = True
        End If

        Me.FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' A report file in the Rep folder beside the executable is used if it exists; otherwise the
    ''' report class CrGeneralLedger is used. The DateFromTo text object gets day/month/year without
    ''' zero padding, so day 5 of month 3 prints as 5/3/ followed by the year. The report connection
    ''' is pointed at pServerName and pDatabaseName, with True as the integrated-security argument.
    ''' The data then comes from DTDetails and DV.Sort.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrGeneralLedger.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrGeneralLedger.rpt")
        Else : pReport = New CrGeneralLedger
        End If

        With CType(pReport.ReportDefinition.ReportObjects("DateFromTo"), TextObject)
            If ckBxReqDate.Checked = False Then
                .Text = "Statement of Date: " & DateTimePicker0.Value.Day & "/" & DateTimePicker0.Value.Month & "/" & DateTimePicker0.Value.Year
            Else
                .Text = "Statement from " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year & _
                " to " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
            End If
        End With

        pReport.DataSourceConnections(0).SetConnection(pServerName, pDatabaseName, True)
        FillReportData(pReport, DTDetails, pDTConfig.Rows(0)("LaserPrinter"), 0, 0, True, True, False, DV.Sort)

    End Sub

    ''' <summary>
    ''' Opens the Journal form as an MDI child and asks it to find the journal with the current
    ''' row's key. The Journals layout has no JnvNo column, so double-clicking there does nothing.
    ''' Total rows in the Global layout carry the key 0, 0, 0.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If grd.CurrentRow Is Nothing OrElse Not grd.Columns.Contains("JnvNo") Then Exit Sub
        With Journal
            .MdiParent = MainMenu
            .Show()
            .FindJournal(grd.CurrentRow.Cells("JnvNo").Value, grd.CurrentRow.Cells("JnvYear").Value, grd.CurrentRow.Cells("JnvRef").Value)
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' With RbtnBoth selected, the type combo is disabled; the fill methods add the type filter
    ''' only for RbtnOnly.
    ''' </summary>
    Private Sub RbtnBoth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBoth.CheckedChanged
        If RbtnBoth.Checked = True Then
            cboJnvType.Enabled = False
        Else
            cboJnvType.Enabled = True
        End If
    End Sub
    Private Sub ckBxAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxAcc.CheckedChanged
        If ckBxAcc.Checked = False Then
            btnAcc.Enabled = False
            txtAccNo.Text = ""
            txtAcc.Text = ""
        Else
            btnAcc.Enabled = True
            btnAcc.PerformClick()
        End If
    End Sub

    Private Sub btnAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcc.Click
        With ChartOfAccList
            .ShowDialog(Me)
            .Dispose()
            If pStrCode <> "" Then
                txtAccNo.Text = pStrCode
                txtAcc.Text = pStrName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles the Summary, Details and Global buttons. CheckedChanged also fires on the button
    ''' being unchecked, so selecting Journals runs this handler through the button that was
    ''' previously checked. In Summary the account filter is unchecked, which clears txtAccNo
    ''' through ckBxAcc_CheckedChanged, and then disabled. The with-other-accounts option is enabled
    ''' only for Details.
    ''' </summary>
    Private Sub rBtnSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnGlobal.CheckedChanged, rBtnSummary.CheckedChanged, rBtnDetails.CheckedChanged
        If rBtnSummary.Checked = True Then
            ckBxAcc.Checked = False
            ckBxAcc.Enabled = False
            ckBxWithOtherAccounts.Enabled = False
        Else
            ckBxAcc.Enabled = True
            If rBtnDetails.Checked = True Then ckBxWithOtherAccounts.Enabled = True
        End If

        If rBtnGlobal.Checked = True Then
            ckBxWithOtherAccounts.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' With all currencies selected, the currency combo is disabled; the fill methods add the
    ''' currency filter only for rBtnOnlyCurr.
    ''' </summary>
    Private Sub rBtnAllCurr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnAllCurr.CheckedChanged
        If rBtnAllCurr.Checked = True Then
            cboCurr.Enabled = False
        Else
            cboCurr.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Searches the column named in cboSearch, in one of two modes. In search mode the grid jumps
    ''' to the first row whose cell text starts with the input, ignoring case; if no row matches,
    ''' validRow stays 0 and the first row is selected. In filter mode DV.RowFilter is built to suit
    ''' the column type, and any error is swallowed by the outer Try.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        If PanelSearch.Visible = False Then Exit Sub

        Dim sSearchBy As String = ""
        Try
            sSearchBy = cboSearch.Text
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            If DTDetails.Rows.Count <> 0 Then
                If RbtnSearch.Checked = True Then
                    Dim validRow As Integer = 0
                    Dim cRow As Integer
                    For cRow = 0 To grd.RowCount - 1
                        ' VB's Like with a trailing * gives a prefix match; both sides are
                        ' lower-cased, so the match ignores case.
                        If grd.Rows(cRow).Cells(sSearchBy).Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                            validRow = cRow
                            Exit For
                        End If
                    Next
                    ' The grid must have focus to move its current cell. Focus then returns to
                    ' txtSearch with the caret at the end so typing can continue.
                    grd.Focus()
                    grd.CurrentCell = grd.Rows(validRow).Cells(sSearchBy)
                    txtSearch.Focus()
                    txtSearch.SelectionStart = txtSearch.TextLength
                ElseIf rBtnFilter.Checked = True Then
                    Dim ColType As String = ""
                    Try
                        ColType = grd.Columns(sSearchBy).ValueType.ToString
                    Catch ex As Exception
                        ColType = "System.String"
                    End Try

                    ' Single quotes in the input are doubled so they stay inside the quoted
                    ' RowFilter literal. Number columns match exactly on CInt of the input: text
                    ' that is not numeric gives 0, and 12.5 rounds to even, giving 12.
                    If ColType = "System.String" Then
                        DV.RowFilter = sSearchBy & " LIKE '" & txtSearch.Text.Replace("'", "''") & "%'"
                    ElseIf ColType = "System.Int32" Or ColType = "System.Decimal" Then
                        If txtSearch.TextLength <> 0 Then
                            Dim recNumber As Integer = 0
                            Try : recNumber = CInt(txtSearch.Text) : Catch ex As Exception : recNumber = 0 : End Try
                            DV.RowFilter = sSearchBy & " = " & recNumber
                        End If
                    ElseIf ColType = "System.DateTime" Then
                        ' Date columns are converted to their string form in the filter
                        ' expression, so the input is matched against the start of that text.
                        DV.RowFilter = "CONVERT(" & sSearchBy & ", 'System.String') LIKE '" & txtSearch.Text.Replace("'", "''") & "%'"
                    End If
                    ' Clearing the search box removes the filter, so the full result shows again.
                    If txtSearch.TextLength = 0 Then DV.RowFilter = Nothing

                    grd.Focus()
                    If grd.RowCount <> 0 Then grd.CurrentCell = grd.Rows(0).Cells(sSearchBy)
                    txtSearch.Focus()
                    txtSearch.SelectionStart = txtSearch.TextLength

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid's current contents; the button is enabled only after a fill returns rows.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grd)
    End Sub
End Class
