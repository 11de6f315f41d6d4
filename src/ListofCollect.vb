' Windows form that lists receipt, payment and expense records from SQL Server together with their
' settlement lines, filtered by one day or a date range and by optional supplier, client,
' organization, employee, salesman, warehouse and category codes. btnViewDetails runs
' FillGrdDetails and then FillSettl. Both rebuild the same WHERE fragment from the form's
' controls: the first fills grdListCollect with one row per settlement line or with grouped
' totals, and the second fills grdSettl with per-type and per-currency sums plus the two total
' boxes. The results are kept in DTDetails, DV and DTSett, and the print and double-click handlers
' read them later, so those handlers depend on a prior view. Picker buttons fill the code boxes
' through the shared pStrCode and pStrName values. Separate buttons build a yearly monthly-totals
' report and an employee head-count history.
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class ListofCollect
    ''' <summary>
    ''' View over DTDetails that the grid binds to. btnPrint passes its Sort to the report so the
    ''' printout follows the grid's current column sort.
    ''' </summary>
    Private DV As DataView
    Private dTotal As Double = 0
    ''' <summary>
    ''' Stays False until ListofCollect_Load has filled and set cboCurr, so the SelectedValueChanged
    ''' events raised during loading do not run FillSettl early.
    ''' </summary>
    Private FormFinishLoad As Boolean = False
    ''' <summary>
    ''' Result of the last successful FillGrdDetails, holding either detail rows or grouped totals.
    ''' A failed query leaves the previous table in place.
    ''' </summary>
    Private DTDetails As DataTable
    ''' <summary>
    ''' Per-type and per-currency settlement sums from FillSettl. They are bound to grdSettl and
    ''' used as the data source of the print subreport.
    ''' </summary>
    Private DTSett As DataTable
    ''' <summary>
    ''' True while the grid shows grouped totals. Grouped rows carry no RecNo or RecYear, so the
    ''' double-click handler uses this flag to refuse to open a document.
    ''' </summary>
    Private DivisionBy As Boolean = False
    Private dtExpCategory As New DataTable

    ''' <summary>
    ''' Builds a parameterised query from the form's state, runs it, and lays out grdListCollect.
    ''' Detail mode returns one row per settlement line. Grouped mode (ckBxGroup) returns sums from
    ''' one of four CTEs. Column widths are fixed, and whatever width is left over goes to Name.
    ''' </summary>
    Private Sub FillGrdDetails()
        Dim SQLDap As SqlDataAdapter
        Dim StrFilter As String = ""
        ' Splitting never yields an empty array. Empty text gives one element "", so @CategoryNo0
        ' always exists; "3, 7" gives "3" and " 7", which are trimmed when bound.
        Dim CategoryNos() As String = txtCategoryNo.Text.Split(","c)
        ' A code filter is added only when its box is checked and a code was picked. Unchecking a
        ' box clears its code, which drops the filter. The values themselves go in as parameters
        ' later.
        If ckBxSup.Checked And txtSupNo.Text <> "" Then StrFilter &= " AND a.SelectNo = @SupNo "
        If ckBxCli.Checked And txtCliNo.Text <> "" Then StrFilter &= " AND a.ClientNo = @ClientNo "
        If ckBxOrg.Checked And txtOrgNo.Text <> "" Then StrFilter &= " AND a.OrgNo = @OrgNo "
        If ckBxEmp.Checked And txtEmpNo.Text <> "" Then StrFilter &= " AND a.EmpNo = @EmpNo "
        If ckBxSalesman.Checked And txtSalesmanNo.Text <> "" Then StrFilter &= " AND a.ManNo = @ManNo "
        If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then StrFilter &= " AND a.TWareNo = @TWareNo "
        ' CONVERT style 112 turns the datetime into yyyymmdd text, and casting that back gives
        ' midnight of the same day. A 3:30 PM record therefore compares equal to the picker's
        ' date, and the range is inclusive at both ends. The date column follows the selected
        ' list: RecDate, PayDate, or ExpDate for both expense options.
        If ckBxReqDate.Checked Then
            StrFilter &= " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) <= @Date2) "
        Else
            StrFilter &= " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) = @Date0) "
        End If
        ' For collections, the Clients option keeps receipts with no organization (OrgNo = 0) and
        ' the Organizations option keeps receipts with no client. Any other choice adds no
        ' condition.
        If rBtnCollections.Checked Then
            If RbtnClients.Checked Then
                StrFilter &= " AND a.OrgNo = 0 "
            ElseIf RbtnOrganiz.Checked Then
                StrFilter &= " AND a.ClientNo = 0 "
            End If
        End If
        ' Expenses and pay-to records share ExpTitle and are told apart by ExpTypeNo: a nonzero
        ' value is an expense category, and zero is a pay-to record. A chosen category list
        ' narrows expenses to those categories.
        If rBtnExpenses.Checked Then
            If ckCategory.Checked And txtCategoryNo.Text <> "" Then
                ' One placeholder per code. With "3,7" this yields " AND a.ExpTypeNo IN
                ' (@CategoryNo0,@CategoryNo1) ", and the matching values are bound in the
                ' parameter loop below.
                Dim CategoryParams(CategoryNos.Length - 1) As String
                For j As Integer = 0 To CategoryNos.Length - 1
                    CategoryParams(j) = "@CategoryNo" & j
                Next j
                StrFilter &= " AND a.ExpTypeNo IN (" & String.Join(",", CategoryParams) & ") "
            Else
                StrFilter &= " AND a.ExpTypeNo <> 0 "
            End If
        ElseIf rbtnPayTo.Checked Then
            StrFilter &= " AND a.ExpTypeNo = 0 "
        End If

        SQLDap = New SqlDataAdapter
        Dim DTNew As New DataTable
        With SQLDap
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Detail mode. The three queries return the same column names in the same order,
                ' so the grid setup and the double-click handler work for all of them.
                If Not ckBxGroup.Checked Then
                    DivisionBy = False
                    If rBtnCollections.Checked Then
                        ' Settlement lines are left-joined, so each receipt appears once per
                        ' settlement line, with Total being that line's amount. LowRate is the
                        ' line's rate, or 1 when missing. The grid hides it, but it stays in
                        ' DTDetails for the report.
                        .CommandText = "SELECT 'Rec' AS InvType, LTRIM(STR(a.RecNo)) +'/'+LTRIM(STR(a.RecYear)) AS 'InvNo', '' AS Category, " & _
                        "COALESCE(b.ClientName,c.OrgName) AS Name, a.RecDate AS 'Date', " & _
                        "       TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.RecNo, a.RecYear " & _
                        "FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                        "                LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
                        vbTab & vbTab & vbTab & "     LEFT OUTER JOIN RecSettl d ON a.RecNo = d.RecNo AND a.RecYear = d.RecYear " & _
                        "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                        vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                        " WHERE d.Type NOT IN (2,3) " & StrFilter & " ORDER BY a.RecDate, a.RecYear, a.RecNo"

                    ElseIf rBtnPayments.Checked Then
                        ' PayNo and PayYear are aliased to RecNo and RecYear so the grid's hidden
                        ' key columns and the double-click lookup use one set of names for every
                        ' list type.
                        .CommandText = "SELECT 'Pay' AS InvType, LTRIM(STR(a.PayNo)) +'/'+LTRIM(STR(a.PayYear)) AS 'InvNo', '' AS Category, " & _
                        "COALESCE(b.SupName,'') AS Name, a.PayDate AS 'Date', " & _
                        "       TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.PayNo AS RecNo, a.PayYear AS RecYear " & _
                        "FROM PayTitle a LEFT OUTER JOIN Suppliers b ON a.SelectNo = b.SupNo " & _
                        vbTab & vbTab & vbTab & "     LEFT OUTER JOIN PaySettl d ON a.PayNo = d.PayNo AND a.PayYear = d.PayYear " & _
                        "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                        vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                        " WHERE a.SelectType = 3 AND d.Type NOT IN (2,3) " & StrFilter & " ORDER BY a.PayDate, a.PayYear, a.PayNo"
                    ElseIf rBtnExpenses.Checked Or rbtnPayTo.Checked Then
                        ' ExpTitle has no party join. The name comes from SelectName, and Category
                        ' comes from PayCat through ExpTypeNo.
                        .CommandText = "SELECT 'Exp' AS InvType, LTRIM(STR(a.ExpNo)) +'/'+LTRIM(STR(a.ExpYear)) AS 'InvNo', g.CatName AS Category, " & _
                        "a.SelectName AS Name, a.ExpDate AS 'Date', " & _
                        "       TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.ExpNo AS RecNo, a.ExpYear AS RecYear " & _
                        "FROM ExpTitle a LEFT OUTER JOIN ExpSettl d ON a.ExpNo = d.ExpNo AND a.ExpYear = d.ExpYear " & _
                        "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                        vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
                        vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN PayCat g ON a.ExpTypeNo = g.CatNo" & _
                        " WHERE d.Type NOT IN (2,3) " & StrFilter & " ORDER BY a.ExpDate, a.ExpYear, a.ExpNo"
                    End If
                Else
                    ' Picks which CTE the final SELECT reads: v2 totals per name, v3 per calendar
                    ' day, v4 per month and v5 per year. Each of them also splits by settlement
                    ' type.
                    Dim GroupType As String = ""
                    DivisionBy = True
                    If RbtnAll.Checked Then
                        GroupType = "v2"
                    ElseIf RbtnDate.Checked Then
                        GroupType = "v3"
                    ElseIf RbtnMonth.Checked Then
                        GroupType = "v4"
                    ElseIf RbtnYear.Checked Then
                        GroupType = "v5"
                    End If
                    If rBtnCollections.Checked Then
                        ' v1 holds the filtered receipt lines, and each grouping sums Amount*Rate.
                        ' Lines of 10 at rate 1 and 20 at rate 1.5 give 10 + 30 = 40. v4 keeps
                        ' numeric M and Y because its Date is text such as a month name and year,
                        ' and ordering by Y, M first keeps months chronological instead of
                        ' alphabetical. LowRate is fixed at 1 because the totals are already
                        ' converted.
                        .CommandText = "WITH v1 AS ( " & _
                    "SELECT LTRIM(STR(a.RecNo)) +'/'+LTRIM(STR(a.RecYear)) AS InvNo, COALESCE(b.ClientName,c.OrgName) AS Name, " & _
                    "       0 AS M, 0 AS Y, a.RecDate AS Date, COALESCE(d.Rate,1.00) AS Rate, COALESCE(d.Amount,0.00) AS Amount, f.TypeName AS Type, a.RecNo, a.RecYear " & _
                    "FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                    "                LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
                    vbTab & vbTab & vbTab & "     LEFT OUTER JOIN RecSettl d ON a.RecNo = d.RecNo AND a.RecYear = d.RecYear " & _
                    vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                    " WHERE d.Type NOT IN (2,3) " & StrFilter & _
                    "), " & _
                    " v2 AS ( " & _
                "SELECT 0 AS M, 0 AS Y, Name, '' AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY Name, Type), " & _
                 " v3 AS ( " & _
                "SELECT 0 AS M, 0 AS Y, '' AS Name, CAST(CONVERT(char, Date, 112) AS DateTime) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY  CAST(CONVERT(char, Date, 112) AS DateTime), Type), " & _
                    " v4 AS ( " & _
                "SELECT MONTH(Date) AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY MONTH(Date), YEAR(Date), LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))), Type), " & _
                    " v5 AS ( " & _
                "SELECT 0 AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY YEAR(Date), Type) " & _
                " SELECT 'Rec' AS InvType, *, 1 AS LowRate FROM " & GroupType & " ORDER BY Y,M,Date,Name "
                    ElseIf rBtnPayments.Checked Then
                        ' Same CTE shape as the collections branch, built over payment lines and
                        ' limited to SelectType = 3 as in the detail query.
                        .CommandText = "WITH v1 AS ( " & _
                    "SELECT LTRIM(STR(a.PayNo)) +'/'+LTRIM(STR(a.PayYear)) AS InvNo, COALESCE(b.SupName,'') AS Name, " & _
                    "       0 AS M, 0 AS Y, a.PayDate AS Date, COALESCE(d.Rate,1.00) AS Rate, COALESCE(d.Amount,0.00) AS Amount, f.TypeName AS Type, a.PayNo, a.PayYear " & _
                    "FROM PayTitle a LEFT OUTER JOIN Suppliers b ON a.SelectNo = b.SupNo " & _
                    vbTab & vbTab & vbTab & "     LEFT OUTER JOIN PaySettl d ON a.PayNo = d.PayNo AND a.PayYear = d.PayYear " & _
                    vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                    " WHERE a.SelectType = 3 AND d.Type NOT IN (2,3) " & StrFilter & _
                    "), " & _
                    " v2 AS ( " & _
                "SELECT 0 AS M, 0 AS Y, Name, '' AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY Name, Type), " & _
                 " v3 AS ( " & _
                "SELECT 0 AS M, 0 AS Y, '' AS Name, CAST(CONVERT(char, Date, 112) AS DateTime) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY  CAST(CONVERT(char, Date, 112) AS DateTime), Type), " & _
                    " v4 AS ( " & _
                "SELECT MONTH(Date) AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY MONTH(Date), YEAR(Date), LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))), Type), " & _
                    " v5 AS ( " & _
                "SELECT 0 AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate) AS Total FROM v1 GROUP BY YEAR(Date), Type) " & _
                " SELECT 'Pay' AS InvType, *, 1 AS LowRate FROM " & GroupType & " ORDER BY Y,M,Date,Name "
                    ElseIf rBtnExpenses.Checked Or rbtnPayTo.Checked Then
                        ' Type is blank in v1, so expense groups split only by name, day, month or
                        ' year. Every sum is divided by @SelectedRate from txtRate: a total of 40
                        ' with a rate of 2 shows as 20.
                        .CommandText = "WITH v1 AS ( " & _
                        "SELECT LTRIM(STR(a.ExpNo)) +'/'+LTRIM(STR(a.ExpYear)) AS InvNo, SelectName AS Name, " & _
                        "       0 AS M, 0 AS Y, a.ExpDate AS Date, COALESCE(d.Rate,1.00) AS Rate, COALESCE(d.Amount,0.00) AS Amount, '' AS Type, a.ExpNo, a.ExpYear " & _
                        "FROM ExpTitle a LEFT OUTER JOIN ExpSettl d ON a.ExpNo = d.ExpNo AND a.ExpYear = d.ExpYear " & _
                        vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo" & _
                        " WHERE d.Type NOT IN (2,3) " & StrFilter & _
                    "), " & _
                    " v2 AS ( " & _
                    "SELECT 0 AS M, 0 AS Y, Name, '' AS Date, Type, Sum(Amount*Rate)/@SelectedRate AS Total FROM v1 GROUP BY Name, Type), " & _
                     " v3 AS ( " & _
                    "SELECT 0 AS M, 0 AS Y, '' AS Name, CAST(CONVERT(char, Date, 112) AS DateTime) AS Date, Type, Sum(Amount*Rate)/@SelectedRate AS Total FROM v1 GROUP BY  CAST(CONVERT(char, Date, 112) AS DateTime), Type), " & _
                        " v4 AS ( " & _
                    "SELECT MONTH(Date) AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate)/@SelectedRate AS Total FROM v1 GROUP BY MONTH(Date), YEAR(Date), LTRIM(DATENAME(MONTH,(Date))) + ' ' + LTRIM(STR(YEAR(Date))), Type), " & _
                        " v5 AS ( " & _
                    "SELECT 0 AS M, YEAR(Date) AS Y, '' AS Name, LTRIM(STR(YEAR(Date))) AS Date, Type, Sum(Amount*Rate)/@SelectedRate AS Total FROM v1 GROUP BY YEAR(Date), Type) " & _
                    " SELECT 'Exp' AS InvType, *, 1 AS LowRate FROM " & GroupType & " ORDER BY Y,M,Date,Name "
                    End If
                End If
                Dim SQL As String = .CommandText
                ' Every parameter is bound whatever the query text uses, so each placeholder the
                ' filter fragments may add always has a value.
                With .Parameters
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)
                    .AddWithValue("@CategoryNo", txtCategoryNo.Text)
                    ' Adds @CategoryNo0 through @CategoryNoN in the same order as the IN list
                    ' built above.
                    For j As Integer = 0 To CategoryNos.Length - 1
                        .AddWithValue("@CategoryNo" & j, CategoryNos(j).Trim())
                    Next j

                    ' .Date drops the pickers' time of day so the values match the
                    ' midnight-truncated column values in the date filter.
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' txtRate must hold a number here, because CDec converts it on every run,
                    ' including queries that do not use it.
                    .AddWithValue("@SelectedRate", CDec(txtRate.Text))
                End With
            End With
            ' Only a SqlException is caught. The message is shown and the method returns before
            ' the grid is touched, leaving the previous result displayed.
            Try
                .Fill(DTNew)
                DTDetails = DTNew
                DV = New DataView(DTDetails)
            Catch sqlExcept As SqlException
                MsgBox(sqlExcept.Message)
                Exit Sub
            End Try
        End With

        Dim WidthCol As Integer

        With grdListCollect
            ' Clearing the source first makes the grid regenerate its columns, since detail and
            ' grouped queries return different column sets.
            .DataSource = Nothing
            .DataSource = DV
            ' Starts from the grid width less 20, subtracts each fixed column, and leaves the rest
            ' for Name. On a 900-pixel grid in detail mode: 880 - 100 - 75 - 120 - 50 - 130 - 60 =
            ' 345.
            WidthCol = .Width - 20

            ' InvNo and Category come only from the detail queries, and the grouped queries return
            ' neither, so this block applies only in detail mode.
            If .Columns.Contains(.Columns("InvNo")) Then
                With .Columns("Category")
                    .Width = 100
                    WidthCol = WidthCol - 100
                End With
                With .Columns("InvNo")
                    If rBtnCollections.Checked Then
                        .HeaderText = "Receipt No"
                    ElseIf rBtnPayments.Checked Then
                        .HeaderText = "Payment No"
                    ElseIf rBtnExpenses.Checked Or rbtnPayTo.Checked Then
                        .HeaderText = "Expense No"
                    End If
                    .Width = 75
                    WidthCol = WidthCol - 75
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            ' InvType is used only by the double-click handler to choose which document form to
            ' open.
            .Columns("InvType").Visible = False
            With .Columns("Date")
                .Width = 120
                WidthCol = WidthCol - 120
                ' The format applies only to real datetime values. The v2, v4 and v5 grouped Date
                ' values are text and display unchanged.
                .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Type").Width = 50
            WidthCol = WidthCol - 50

            With .Columns("Total")
                .Width = 130
                WidthCol = WidthCol - 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            If .Columns.Contains(.Columns("Currency")) Then
                With .Columns("Currency")
                    .Width = 60
                    WidthCol = WidthCol - 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With
            End If
            ' LowRate, RecNo, RecYear, M and Y are kept in the data for the report, the
            ' double-click lookup and sorting, but are hidden from view.
            If .Columns.Contains(.Columns("LowRate")) Then .Columns("LowRate").Visible = False

            If .Columns.Contains(.Columns("RecNo")) Then
                .Columns("RecNo").Visible = False
            End If
            If .Columns.Contains(.Columns("RecYear")) Then
                .Columns("RecYear").Visible = False
            End If
            If .Columns.Contains(.Columns("M")) Then
                .Columns("M").Visible = False
            End If
            If .Columns.Contains(.Columns("Y")) Then
                .Columns("Y").Visible = False
            End If

            ' Name takes whatever width the fixed columns left over.
            .Columns("Name").Width = WidthCol

            'set the background color of alternate rows to LightCyan
            Dim rowStyleAlt As New DataGridViewCellStyle()
            rowStyleAlt.BackColor = System.Drawing.Color.LightCyan
            .AlternatingRowsDefaultCellStyle = rowStyleAlt
            ' Row count as seen by the grid, formatted without decimals.
            txtTotItems.Text = CDec(.RowCount).ToString("n0")
            ' Printing is allowed only for a non-empty detail list, because the report layout
            ' expects the detail columns.
            btnPrint.Enabled = False
            If Not ckBxGroup.Checked Then
                If DTDetails.Rows.Count <> 0 Then
                    btnPrint.Enabled = True
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Fills grdSettl with settlement totals for the same records as FillGrdDetails, grouped by
    ''' settlement type and currency, and updates txtTotal and txtTotDisc. It also runs on its own
    ''' when cboCurr changes after loading.
    ''' </summary>
    Private Sub FillSettl()
        Dim SQLDap As SqlDataAdapter
        Dim StrFilter As String = ""
        Dim CategoryNos() As String = txtCategoryNo.Text.Split(","c)
        ' This filter mirrors FillGrdDetails line for line, so the totals describe the same
        ' records as the list. A change to one filter needs the same change in the other.
        If ckBxSup.Checked And txtSupNo.Text <> "" Then StrFilter &= " AND a.SelectNo = @SupNo "
        If ckBxCli.Checked And txtCliNo.Text <> "" Then StrFilter &= " AND a.ClientNo = @ClientNo "
        If ckBxOrg.Checked And txtOrgNo.Text <> "" Then StrFilter &= " AND a.OrgNo = @OrgNo "
        If ckBxEmp.Checked And txtEmpNo.Text <> "" Then StrFilter &= " AND a.EmpNo = @EmpNo "
        If ckBxSalesman.Checked And txtSalesmanNo.Text <> "" Then StrFilter &= " AND a.ManNo = @ManNo "
        If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then StrFilter &= " AND a.TWareNo = @TWareNo "
        If ckBxReqDate.Checked Then
            StrFilter &= " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) >= @Date1) " & _
            " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) <= @Date2) "
        Else
            StrFilter &= " AND (CAST(CONVERT(char, " & _
            IIf(rBtnCollections.Checked, "a.RecDate", _
                IIf(rBtnPayments.Checked, "a.PayDate", "a.ExpDate")) & _
            ", 112) AS DateTime) = @Date0) "
        End If
        If rBtnCollections.Checked Then
            If RbtnClients.Checked Then
                StrFilter &= " AND a.OrgNo = 0 "
            ElseIf RbtnOrganiz.Checked Then
                StrFilter &= " AND a.ClientNo = 0 "
            End If
        End If
        If rBtnExpenses.Checked Then
            If ckCategory.Checked And txtCategoryNo.Text <> "" Then
                Dim CategoryParams(CategoryNos.Length - 1) As String
                For j As Integer = 0 To CategoryNos.Length - 1
                    CategoryParams(j) = "@CategoryNo" & j
                Next j
                StrFilter &= " AND a.ExpTypeNo IN (" & String.Join(",", CategoryParams) & ") "
            Else
                StrFilter &= " AND a.ExpTypeNo <> 0 "
            End If

        ElseIf rbtnPayTo.Checked Then
            StrFilter &= " AND a.ExpTypeNo = 0 "
        End If

        SQLDap = New SqlDataAdapter
        Dim DTNew As New DataTable
        With SQLDap
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If rBtnCollections.Checked Then
                    ' INNER JOIN keeps only records that have settlement lines. Total is the raw
                    ' sum in each line's own currency. Amount converts each line through
                    ' ViewCurrToCurrRate for cboCurr: when @CurrNo is 1 it multiplies by
                    ' CurrRate2, otherwise it divides, with a missing or zero rate treated as 1.
                    ' Lines of 100 at a rate of 1500 sum to 150000 with @CurrNo 1, and to 100/1500
                    ' otherwise.
                    .CommandText = "SELECT f.TypeNo, f.TypeName AS 'Type', COALESCE(SUM(d.Amount),0.00) AS Total, e.CurrSymb AS Currency, " & _
                    "       SUM((CASE WHEN @CurrNo = 1 THEN d.Amount*COALESCE(j.CurrRate2,1) ELSE (d.Amount/(CASE WHEN COALESCE(j.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(j.CurrRate2,1) END)) END)) AS Amount" & _
                    " FROM RecTitle a INNER JOIN RecSettl d ON a.RecNo = d.RecNo AND a.RecYear = d.RecYear " & _
                    "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                    vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
                    "                LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) j ON d.CurrNo = j.CurrNo2 WHERE d.Type NOT IN (2,3) " & StrFilter & _
                    " GROUP BY f.TypeNo, f.TypeName, e.CurrSymb, d.CurrNo ORDER BY f.TypeNo, f.TypeName, d.CurrNo"

                ElseIf rBtnPayments.Checked Then
                    ' Same sums over payment lines, keeping the SelectType = 3 limit used by the
                    ' list.
                    .CommandText = "SELECT f.TypeNo, f.TypeName AS 'Type', COALESCE(SUM(d.Amount),0.00) AS Total, e.CurrSymb AS Currency, " & _
                    "       SUM((CASE WHEN @CurrNo = 1 THEN d.Amount*COALESCE(j.CurrRate2,1) ELSE (d.Amount/(CASE WHEN COALESCE(j.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(j.CurrRate2,1) END)) END)) AS Amount" & _
                    " FROM PayTitle a INNER JOIN PaySettl d ON a.PayNo = d.PayNo AND a.PayYear = d.PayYear " & _
                    "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                    vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
                    "                LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) j ON d.CurrNo = j.CurrNo2 WHERE a.SelectType = 3 AND d.Type NOT IN (2,3) " & StrFilter & _
                    " GROUP BY f.TypeNo, f.TypeName, e.CurrSymb, d.CurrNo ORDER BY f.TypeNo, f.TypeName, d.CurrNo"
                ElseIf rBtnExpenses.Checked Or rbtnPayTo.Checked Then
                    ' Same sums over expense and pay-to lines; the fragment's ExpTypeNo condition
                    ' separates the two.
                    .CommandText = "SELECT f.TypeNo, f.TypeName AS 'Type', COALESCE(SUM(d.Amount),0.00) AS Total, e.CurrSymb AS Currency, " & _
                    "       SUM((CASE WHEN @CurrNo = 1 THEN d.Amount*COALESCE(j.CurrRate2,1) ELSE (d.Amount/(CASE WHEN COALESCE(j.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(j.CurrRate2,1) END)) END)) AS Amount" & _
                    " FROM ExpTitle a INNER JOIN ExpSettl d ON a.ExpNo = d.ExpNo AND a.ExpYear = d.ExpYear " & _
                    "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                    vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
                    "                LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) j ON d.CurrNo = j.CurrNo2 WHERE d.Type NOT IN (2,3) " & StrFilter & _
                    " GROUP BY f.TypeNo, f.TypeName, e.CurrSymb, d.CurrNo ORDER BY f.TypeNo, f.TypeName, d.CurrNo"
                End If

                ' The same filter parameters as the list, plus @CurrNo from cboCurr. @CurrNo picks
                ' both the rate row and the multiply-or-divide branch.
                With .Parameters
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@OrgNo", txtOrgNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)
                    For j As Integer = 0 To CategoryNos.Length - 1
                        .AddWithValue("@CategoryNo" & j, CategoryNos(j).Trim())
                    Next j

                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With
            End With
            ' On a SqlException the message is shown and the grid and totals keep their earlier
            ' values.
            Try
                .Fill(DTNew)
                DTSett = DTNew
            Catch sqlExcept As SqlException
                MsgBox(sqlExcept.Message)
                Exit Sub
            End Try
        End With

        With grdSettl
            .DataSource = DTSett
            .Columns("Type").Width = 130
            With .Columns("Total")
                .Width = 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Currency")
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' TypeNo is needed for the totals loop and Amount holds the converted values summed
            ' there; both stay in the data but are hidden.
            .Columns("TypeNo").Visible = False
            .Columns("Amount").Visible = False

            'set the background color of alternate rows to LightCyan
            Dim rowStyleAlt As New DataGridViewCellStyle()
            rowStyleAlt.BackColor = System.Drawing.Color.LightCyan
            grdSettl.AlternatingRowsDefaultCellStyle = rowStyleAlt


            ' Converted amounts of rows with TypeNo 4 go into txtTotDisc, and all other rows into
            ' txtTotal. Rows of 100 (type 1), 20 (type 4) and 50 (type 1) give 150 and 20.
            Dim dTotalTot As Double = 0
            Dim dDisc As Double = 0
            Dim i As Integer
            For i = 0 To .RowCount - 1
                If .Rows(i).Cells("TypeNo").Value = 4 Then
                    dDisc += .Rows(i).Cells("Amount").Value
                Else
                    dTotalTot += .Rows(i).Cells("Amount").Value
                End If
            Next i
            txtTotal.Text = CDec(dTotalTot).ToString("n2")
            txtTotDisc.Text = CDec(dDisc).ToString("n2")
        End With

    End Sub

    ''' <summary>
    ''' Removes the status-bar entry that ListofCollect_Load added before closing.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MListCollPayExp)
        Me.Close()
    End Sub


    ''' <summary>
    ''' FillGrdDetails must run before FillSettl is relied on by btnPrint, which reads DTDetails, DV
    ''' and DTSett. The wait cursor covers both queries.
    ''' </summary>
    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        setMyCursor(Me, True)
        FillGrdDetails()
        FillSettl()
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' The single-day picker and the range panel are mutually exclusive, matching the Date0 versus
    ''' Date1/Date2 choice in the query filters.
    ''' </summary>
    Private Sub ckBxReqDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxReqDate.CheckedChanged
        If ckBxReqDate.Checked Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = True
        Else
            PanelDate.Enabled = False
            DateTimePicker0.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the code, which removes the employee filter. Checking opens the picker at
    ''' once; if nothing is picked the code stays empty and no filter applies.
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
    ''' The shared SuppliersList dialog is told what to list through pFormName. It is disposed after
    ''' closing so the next call gets a fresh instance. Its choice comes back in pStrCode and
    ''' pStrName, and an empty pStrCode leaves the boxes unchanged.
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

    ''' <summary>
    ''' Same check-to-pick, uncheck-to-clear pattern as the employee filter, for the salesman code
    ''' used as ManNo.
    ''' </summary>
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
    ''' Uses the same Employees listing as btnEmp, but the result fills the salesman boxes.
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

    ''' <summary>
    ''' Same pattern as the other filters, for the client code.
    ''' </summary>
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

    ''' <summary>
    ''' Same dialog flow as btnEmp, with pFormName set to list clients.
    ''' </summary>
    Private Sub btnCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCli.Click
        pFormName = "Clients"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCliNo.Text = pStrCode
            txtCli.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other filters, for the supplier code matched against SelectNo.
    ''' </summary>
    Private Sub ckBxSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            btnSup.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog flow, listing suppliers.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other filters, for the warehouse code matched against TWareNo.
    ''' </summary>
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
    ''' Also passes the current warehouse code to the dialog through pProdNumber before showing it.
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

    ''' <summary>
    ''' Same pattern as the other filters, for the organization code.
    ''' </summary>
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
    ''' Also passes the current organization code through pProdNumber, like the warehouse picker.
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
    ''' The grouping options apply only while ckBxGroup is checked, which is also what switches
    ''' FillGrdDetails to the grouped CTEs.
    ''' </summary>
    Private Sub ckBxGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxGroup.CheckedChanged
        If ckBxGroup.Checked = False Then
            GrBxGroups.Enabled = False
        Else
            GrBxGroups.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Registers this form in the main menu's status bar, sets up the currency controls from
    ''' configuration, and then sets FormFinishLoad.
    ''' </summary>
    Private Sub ListofCollect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MListCollPayExp})
        MainMenu.MListCollPayExp.ForeColor = Color.Blue
        ' Filling the combo and setting the default currency raise SelectedValueChanged.
        ' FormFinishLoad is still False at that point, so txtRate is filled here directly instead
        ' of by the handler.
        FillCboCurrency(cboCurr, False)
        cboCurr.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        txtRate.Text = SelectLastRate(CInt(cboCurr.SelectedValue)).ToString("#,##0.00####")
        ' The first character of pCurrentConfig decides whether the currency and rate controls are
        ' shown at all.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            cboCurr.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
        Else
            cboCurr.Visible = True
            lblRate.Visible = True
            txtRate.Visible = True
        End If
        FormFinishLoad = True

        ' Character 33 of pCurrentConfig decides whether the client/organization choice box is
        ' shown.
        If pCurrentConfig.Substring(33, 1) = 0 Then
            grBxCliOrg.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After loading, picking a currency refreshes the rate box and reruns only the settlement
    ''' totals; the detail list is left as it was.
    ''' </summary>
    Private Sub cboCurr_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then
            txtRate.Text = SelectLastRate(CInt(cboCurr.SelectedValue)).ToString("#,##0.00####")
            FillSettl()
        End If
    End Sub

    ''' <summary>
    ''' Runs for the checked and the unchecked button alike and reads the current state each time.
    ''' Setting a filter box's Checked to False raises its own handler, which clears that filter's
    ''' code and name.
    ''' </summary>
    Private Sub rBtnCollections_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnCollections.CheckedChanged, rBtnPayments.CheckedChanged, rBtnExpenses.CheckedChanged
        If rBtnCollections.Checked Then
            ' Collections use client, organization and salesman filters. The supplier and category
            ' filters are switched off.
            ckBxSup.Checked = False
            ckBxSup.Enabled = False
            ckBxCli.Enabled = True
            ckBxOrg.Enabled = True
            ckBxSalesman.Enabled = True
            grBxCliOrg.Enabled = True
            grBxSup.Enabled = False
            ckCategory.Checked = False
            ckCategory.Enabled = False
        Else
            ' Payments and the expense options use the supplier filter. The client, organization
            ' and salesman filters are unchecked, which also clears their codes.
            ckBxSup.Enabled = True
            ckBxCli.Enabled = False
            ckBxCli.Checked = False
            ckBxOrg.Enabled = False
            ckBxOrg.Checked = False
            ckBxSalesman.Enabled = False
            ckBxSalesman.Checked = False
            grBxCliOrg.Enabled = False
            grBxSup.Enabled = True
            ckCategory.Checked = False
            ckCategory.Enabled = False
            ' Expenses have no supplier filter but may be narrowed by category.
            If rBtnExpenses.Checked Then
                ckBxSup.Checked = False
                ckBxSup.Enabled = False
                ckCategory.Enabled = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Prints the current detail list. A report file in the Rep folder next to the program takes
    ''' precedence over the built-in CrListCollPay report class.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt") Then
            pReport = New ReportDocument()
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt")
        Else
            pReport = New CrListCollPay
        End If

        ' The report's text objects are looked up by name, so the report must define txtTitle,
        ' DateFromTo, txtTotDisc, txtTotal, txtCurrSymb1 and txtCurrSymb2.
        Dim txtTitle As TextObject = pReport.ReportDefinition.ReportObjects("txtTitle")
        If rBtnCollections.Checked Then
            txtTitle.Text = "List of Collections"
        ElseIf rBtnPayments.Checked Then
            txtTitle.Text = "List of Payments"
        ElseIf rBtnExpenses.Checked Then
            txtTitle.Text = "List of Expenses"
        End If

        Dim DateFromTo As TextObject = pReport.ReportDefinition.ReportObjects("DateFromTo")
        ' Day and month are written without zero padding, so the fifth day of the third month
        ' prints as 5/3 followed by the year.
        If Not ckBxReqDate.Checked Then   'Date
            DateFromTo.Text = "Statement of Date: " & _
                               DateTimePicker0.Value.Day & "/" & _
                               DateTimePicker0.Value.Month & "/" & _
                               DateTimePicker0.Value.Year
        Else
            DateFromTo.Text = "Statement from " & _
                               DateTimePicker1.Value.Day & "/" & _
                               DateTimePicker1.Value.Month & "/" & _
                               DateTimePicker1.Value.Year & " to " & _
                               DateTimePicker2.Value.Day & "/" & _
                               DateTimePicker2.Value.Month & "/" & _
                               DateTimePicker2.Value.Year
        End If
        ' The report totals are copied from the on-screen boxes that FillSettl set, so they match
        ' the last view.
        Dim txtTotDisc As TextObject = pReport.ReportDefinition.ReportObjects("txtTotDisc")
        txtTotDisc.Text = Me.txtTotDisc.Text

        Dim txtTotal As TextObject = pReport.ReportDefinition.ReportObjects("txtTotal")
        txtTotal.Text = Me.txtTotal.Text

        Dim CurrSymb1 As TextObject = pReport.ReportDefinition.ReportObjects("txtCurrSymb1")
        CurrSymb1.Text = cboCurr.Text
        Dim CurrSymb2 As TextObject = pReport.ReportDefinition.ReportObjects("txtCurrSymb2")
        CurrSymb2.Text = cboCurr.Text

        ' Points the report at the current server and database before it is filled.
        pReport.DataSourceConnections.Item(0).SetConnection(pServerName, pDatabaseName, True)
        ' The settlement subreport receives DTSett and the main report receives DTDetails; both
        ' come from the last view.
        pReport.Subreports.Item("CrListCollPaySettl.rpt").SetDataSource(DTSett)
        FillReportData(pReport, DTDetails, CStr(pDTConfig.Rows(0).Item("LaserPrinter")), Nothing, 0, True, True, False, DV.Sort)
    End Sub

    ''' <summary>
    ''' Opens the document behind a detail row, using the InvType tag and the hidden RecNo and
    ''' RecYear keys.
    ''' </summary>
    Private Sub grdListCollect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdListCollect.DoubleClick
        Dim cs As DataGridView = grdListCollect
        If cs.Rows.Count = 0 Then Exit Sub
        ' The employee history view also binds to this grid and has no InvType column, so a
        ' double-click there does nothing.
        If Not cs.Columns.Contains("InvType") Then Exit Sub
        ' Grouped rows are sums without document keys.
        If DivisionBy Then Exit Sub
        ' Each form is shown as an MDI child and then asked to load the record by number and year.
        If cs.CurrentRow.Cells("InvType").Value = "Rec" Then
            With Receipts
                .MdiParent = MainMenu
                .Show()
                .FindReceipt(grdListCollect.CurrentRow.Cells("RecNo").Value, grdListCollect.CurrentRow.Cells("RecYear").Value)
                .Select()
            End With
        ElseIf cs.CurrentRow.Cells("InvType").Value = "Pay" Then
            With Payments
                .MdiParent = MainMenu
                .Show()
                .FindPayment(grdListCollect.CurrentRow.Cells("RecNo").Value, grdListCollect.CurrentRow.Cells("RecYear").Value)
                .Select()
            End With
        ElseIf cs.CurrentRow.Cells("InvType").Value = "Exp" Then
            With Expenses
                .MdiParent = MainMenu
                .Show()
                .FindExpenses(grdListCollect.CurrentRow.Cells("RecNo").Value, grdListCollect.CurrentRow.Cells("RecYear").Value)
                .Select()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds a yearly report of monthly sales, collections, expenses and pay-to totals for the
    ''' year of DateTimePicker0, dividing by the rate in txtRate. It ignores every other filter on
    ''' the form.
    ''' </summary>
    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        Dim SQLDap As SqlDataAdapter
        ' Local table, so the form's DTDetails field and the grid are not affected.
        Dim DTDetails As DataTable
        ' v1 unions bills, receipts, payments, expenses and pay-to lines under one column set. v2
        ' sums Total*LowRate per source, type and month, leaving out the type named Discount. v3
        ' spreads each source into its own column divided by @Rate. The final SELECT keeps @Year,
        ' merges payments into Expenses, and labels each month as the year, a dash and the
        ' zero-padded month, for example 07. @Rate is DECIMAL(18,2), so the rate is rounded to two
        ' decimals.
        Dim SQLSelect As String = "DECLARE @Rate DECIMAL(18,2) SET @Rate = @SelectedRate " & _
        " ;WITH v1 AS ( " & _
        "SELECT 'Sales' AS InvType, LTRIM(STR(a.BillNo)) +'/'+LTRIM(STR(a.BillYear)) AS 'InvNo', COALESCE(b.ClientName,c.OrgName) AS Name, a.BillDate AS 'Date', " & _
        "                                TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.BillNo, a.BillYear " & _
        "                         FROM BillTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
        "                                          LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
        "                         " & vbTab & vbTab & vbTab & "     LEFT OUTER JOIN BillSettl d ON a.BillNo = d.BillNo AND a.BillYear = d.BillYear " & _
        "                                          LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
        "                         " & vbTab & vbTab & vbTab & vbTab & " LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
        "                         WHERE d.Type NOT IN (2,3) UNION ALL " & _
        "                          " & _
        "SELECT 'Rec' AS InvType, LTRIM(STR(a.RecNo)) +'/'+LTRIM(STR(a.RecYear)) AS 'InvNo', COALESCE(b.ClientName,c.OrgName) AS Name, a.RecDate AS 'Date', " & _
        "                                TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.RecNo, a.RecYear " & _
        "                         FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
        "                                         LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
        "                         " & vbTab & vbTab & vbTab & "    LEFT OUTER JOIN RecSettl d ON a.RecNo = d.RecNo AND a.RecYear = d.RecYear " & _
        "                                         LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
        "                         " & vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
        "                         WHERE d.Type NOT IN (2,3) " & _
        "                        UNION ALL " & _
        "                        " & _
        "SELECT 'Pay' AS InvType, LTRIM(STR(a.PayNo)) +'/'+LTRIM(STR(a.PayYear)) AS 'InvNo', COALESCE(b.SupName,'') AS Name, a.PayDate AS 'Date', " & _
        "                               TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.PayNo AS RecNo, a.PayYear AS RecYear " & _
        "                        FROM PayTitle a LEFT OUTER JOIN Suppliers b ON a.SelectNo = b.SupNo " & _
        "                        " & vbTab & vbTab & vbTab & "    LEFT OUTER JOIN PaySettl d ON a.PayNo = d.PayNo AND a.PayYear = d.PayYear " & _
        "                                        LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
        "                        " & vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
        "                        WHERE a.SelectType = 3 AND d.Type NOT IN (2,3) " & _
        "                       UNION ALL " & _
        "                        " & _
        "SELECT 'Exp' AS InvType, LTRIM(STR(a.ExpNo)) +'/'+LTRIM(STR(a.ExpYear)) AS 'InvNo', a.SelectName AS Name, a.ExpDate AS 'Date', " & _
        "                               TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.ExpNo AS RecNo, a.ExpYear AS RecYear " & _
        "                        FROM ExpTitle a LEFT OUTER JOIN ExpSettl d ON a.ExpNo = d.ExpNo AND a.ExpYear = d.ExpYear " & _
        "                                        LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
        "                        " & vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
        "                        WHERE d.Type NOT IN (2,3) AND a.ExpTypeNo <> 0 " & _
        "                       UNION ALL " & _
        "                        " & _
        "SELECT 'PayTo' AS InvType, LTRIM(STR(a.ExpNo)) +'/'+LTRIM(STR(a.ExpYear)) AS 'InvNo', a.SelectName AS Name, a.ExpDate AS 'Date', " & _
        "                               TypeName AS 'Type', COALESCE(d.Amount,0.00) AS Total, e.CurrSymb AS Currency, COALESCE(d.Rate,1.00) AS LowRate, a.ExpNo AS RecNo, a.ExpYear AS RecYear " & _
        "                        FROM ExpTitle a LEFT OUTER JOIN ExpSettl d ON a.ExpNo = d.ExpNo AND a.ExpYear = d.ExpYear " & _
        "                                        LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
        "                        " & vbTab & vbTab & vbTab & vbTab & "LEFT OUTER JOIN SettlType f ON d.Type = f.TypeNo " & _
        "                        WHERE d.Type NOT IN (2,3) AND a.ExpTypeNo = 0 )  " & _
        "                        ," & _
        "v2 AS ( " & _
        "SELECT InvType, Type, YEAR(Date) AS Year, MONTH(Date) AS Month, SUM(Total*LowRate) AS TotalLBP, 1 AS CurrNo  FROM v1 WHERE Type <> 'Discount' GROUP BY InvType, Type, YEAR(Date), MONTH(Date) ) " & _
        " ,v3 AS ( " & _
        "SELECT Year, Month, (CASE WHEN InvType = 'Sales' THEN SUM(TotalLBP) ELSE 0.00 END)/@Rate AS Sales, " & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CASE WHEN InvType = 'Rec' THEN SUM(TotalLBP) ELSE 0.00 END)/@Rate AS Collections,  " & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CASE WHEN InvType = 'Pay' THEN SUM(TotalLBP) ELSE 0.00 END)/@Rate AS Payments,  " & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CASE WHEN InvType = 'Exp' THEN SUM(TotalLBP) ELSE 0.00 END)/@Rate AS Expenses,  " & _
        vbTab & vbTab & vbTab & vbTab & vbTab & "(CASE WHEN InvType = 'PayTo' THEN SUM(TotalLBP) ELSE 0.00 END)/@Rate AS PayTo FROM v2" & vbTab & vbTab & vbTab & vbTab & vbTab & _
        " GROUP BY Year, Month, InvType ) " & _
        " SELECT ltrim(str(Year)+'-'+replace(str(Month,2),' ','0')) AS YearMonth, " & _
        " SUM(Sales) AS Sales, SUM(Collections) AS Collections, SUM(Payments)+SUM(Expenses) AS Expenses, SUM(PayTo) AS PayToPartners FROM v3 WHERE Year = @Year " & _
        " GROUP BY Year, Month ORDER BY Year, Month "
        SQLDap = New SqlDataAdapter
        DTDetails = New DataTable
        With SQLDap
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = SQLSelect

                ' Only the year of the single-day picker is used, even when a date range is
                ' selected.
                .Parameters.AddWithValue("@Year", DateTimePicker0.Value.Year)
                .Parameters.AddWithValue("@SelectedRate", CDec(txtRate.Text))
            End With
            Try
                .Fill(DTDetails)
            Catch sqlExcept As SqlException
                MsgBox(sqlExcept.Message)
            End Try
        End With

        ' The report class is always the built-in one; no external file is checked here.
        pReport = New CrListSalColExp
        FillReportData(pReport, DTDetails, CStr(pDTConfig.Rows(0).Item("LaserPrinter")), Nothing, 0, True, True, False, "")
    End Sub

    ''' <summary>
    ''' Lists, for each month from the earliest hire date up to today, the employees on staff that
    ''' month, and shows the result in grdListCollect in place of the collection list.
    ''' </summary>
    Private Sub btnViewEmployeesHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewEmployeesHistory.Click
        Dim SQLDap As SqlDataAdapter
        Dim DTDetails As DataTable
        ' Months is a recursive CTE of first days. MAXRECURSION 0 lifts SQL Server's default
        ' limit of 100 recursions, so any span of months is listed. LastDay steps a
        ' month ahead and back by that date's day number, landing on the month's last day. An
        ' employee appears in each month from the hire month on, while the month-end of the
        ' termination date, or of today, is not before that month's end. Hired and termination
        ' dates show only in the month they fall in.
        Dim SQLSelect As String = "DECLARE @StartDate datetime DECLARE @EndDate datetime " & _
        " SET @StartDate = (SELECT MIN(HiredDate) FROM Employees) SET @EndDate = GETDATE() " & _
        " ;WITH Months (N, MyDate) AS (SELECT 1, DATEADD(m,0,DATEADD(mm, DATEDIFF(m,0,@StartDate), 0))  " & _
        " UNION ALL " & _
        " SELECT N+1, DateAdd(month, 1, MyDate) " & _
        " FROM Months " & _
        " WHERE N < ((DateDiff(month,@StartDate, @EndDate))+1)) " & _
        " ,vMonth AS ( " & _
        " SELECT N AS Id, DateName(month, MyDate) AS MonthName, MyDate AS FirstDay, " & _
        " dateadd(d,-(day(dateadd(m,1,MyDate))),dateadd(m,1,MyDate)) AS LastDay FROM Months) " & _
        " SELECT YEAR(FirstDay) AS Year, MonthName AS 'Month', EmpName AS 'Employee', ROW_NUMBER() OVER (PARTITION BY YEAR(FirstDay), MonthName ORDER BY Id, HiredDate, EmpName) AS 'Count', " & _
        "        (CASE WHEN HiredDate >= FirstDay THEN HiredDate ELSE NULL END) AS 'Hired Date', (CASE WHEN TermDate <= LastDay THEN TermDate ELSE NULL END) AS 'Termination Date' " & _
        "FROM vMonth a LEFT OUTER JOIN Employees b ON DATEADD(m,0,DATEADD(mm, DATEDIFF(m,0,b.HiredDate), 0)) <= FirstDay " & _
        "                                         WHERE EmpTypeNo <> 7 AND dateadd(d,-(day(dateadd(m,1,COALESCE(TermDate,GETDATE())))),dateadd(m,1,COALESCE(TermDate,GETDATE()))) >= LastDay ORDER BY Id, HiredDate, EmpName OPTION (MAXRECURSION 0); "

        SQLDap = New SqlDataAdapter
        DTDetails = New DataTable
        With SQLDap
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = SQLSelect
                .Parameters.AddWithValue("@Year", DateTimePicker0.Value.Year)
            End With
            Try
                .Fill(DTDetails)
            Catch sqlExcept As SqlException
                MsgBox(sqlExcept.Message)
                Exit Sub
            End Try
        End With

        ' Replaces the grid's source and columns. After this, DivisionBy and InvType no longer
        ' describe the grid, which is why the double-click handler checks for InvType.
        With grdListCollect
            .DataSource = DTDetails
            With .Columns("Count")
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Hired Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Termination Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            'set the background color of alternate rows to LightCyan
            Dim rowStyleAlt As New DataGridViewCellStyle()
            rowStyleAlt.BackColor = System.Drawing.Color.LightCyan
            .AlternatingRowsDefaultCellStyle = rowStyleAlt
        End With

        ' Colours the last row of each year-month block blue by comparing each row's key with the
        ' previous one. With rows for months A, A, B, row 1 and row 2 turn blue. Because Count is
        ' a ROW_NUMBER within each month, the blue row shows that month's head count.
        Dim MonthTmp As String = ""
        For i As Integer = 0 To grdListCollect.RowCount - 1
            MonthTmp = grdListCollect.Rows(i).Cells("Year").Value & "-" & grdListCollect.Rows(i).Cells("Month").Value
            If i > 0 Then
                Dim MonthPrev As String = grdListCollect.Rows(i - 1).Cells("Year").Value & "-" & grdListCollect.Rows(i - 1).Cells("Month").Value
                If MonthTmp <> MonthPrev Then
                    grdListCollect.Rows(i - 1).DefaultCellStyle.ForeColor = Color.Blue
                End If
            End If
        Next i
        ' The final row closes the last block, and the loop never reaches it as a previous row.
        If grdListCollect.RowCount > 0 Then
            grdListCollect.Rows(grdListCollect.RowCount - 1).DefaultCellStyle.ForeColor = Color.Blue
        End If

    End Sub

    ''' <summary>
    ''' Uses the List dialog, selected by its Tag, and reads back pStrCode and pStrName like the
    ''' other pickers. The code box may hold several comma-separated codes, which the queries split
    ''' into an IN list.
    ''' </summary>
    Private Sub btnCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategory.Click
        List.Tag = "Payment Category"
        List.ShowDialog(Me)
        List.Dispose()
        If pStrCode <> "" Then
            txtCategoryNo.Text = pStrCode
            txtCategory.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the category codes, so expense queries fall back to every nonzero
    ''' ExpTypeNo.
    ''' </summary>
    Private Sub ckCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCategory.CheckedChanged
        If ckCategory.Checked = False Then
            btnCategory.Enabled = False
            txtCategoryNo.Text = ""
            txtCategory.Text = ""
        Else
            btnCategory.Enabled = True
            btnCategory.PerformClick()
        End If
    End Sub

End Class
