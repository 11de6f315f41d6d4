' Lists sales and purchase documents in one export state (not exported, or already exported when
' RbtnExported is checked) and lets the user tick them. It writes the ticked ones as TRNS/SPL
' transactions to a fixed IIF import file, then sets or clears their ExprtAcc flag. The Fill
' methods load form-level DataTables through the shared connection objConn: the title tables feed
' the three selectable grids, while DTSaleSettl, DTSaleDisc, DTSaleDetails and DTComDetails are
' refilled by the export loop just before it reads them for each transaction. Cash sales are
' exported per calendar day, credit bills per bill, and purchases and returns per document.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Public Class ExportQuickBook

    ''' <summary>
    ''' Rows of grdSalesCash as filled by FillGrdSalesGroupTitle: one row per day, client and
    ''' currency, numbered with the day's highest bill number.
    ''' </summary>
    Dim DTSaleTitle As New DataTable
    ''' <summary>
    ''' Filled only by FillGrdSalesCash, which binds it to grdSalesCash with one row per cash bill
    ''' instead of one per day.
    ''' </summary>
    Dim DTSaleCash As New DataTable
    ''' <summary>
    ''' Credit bills bound to grdSalesCredit; InsertDataTableToSQLTable later reads its Export
    ''' ticks, after cutting it down to Export, InvNo, InvYear and Type.
    ''' </summary>
    Dim DTSaleCredit As New DataTable
    ''' <summary>
    ''' Sale and cost totals per product type for one cash day or one credit bill, refilled by
    ''' FillGrdSalesGroupDetails before each transaction's SPL lines are written.
    ''' </summary>
    Dim DTSaleDetails As New DataTable
    ''' <summary>
    ''' Main settlement totals, one row per currency, which the export writes as TRNS lines; filled
    ''' only when FillGrdSalesSettl runs with FillGrid False.
    ''' </summary>
    Dim DTSaleSettl As New DataTable
    ''' <summary>
    ''' Type 4 settlement totals from the second query of FillGrdSalesSettl, written by the export
    ''' as discount SPL lines.
    ''' </summary>
    Dim DTSaleDisc As New DataTable

    ''' <summary>
    ''' Purchase ('P') and return ('R') documents bound to grdCom; the export and the flag update
    ''' both read its hidden InvNo, InvYear and Type columns.
    ''' </summary>
    Dim DTComTitle As New DataTable
    ''' <summary>
    ''' Cost of one purchase or return split by product type, with the largest row adjusted by
    ''' FillDTComDetails so the rows add up to the document total.
    ''' </summary>
    Dim DTComDetails As New DataTable

    ''' <summary>
    ''' Gate read only by FillGrdSalesGroupDetails. It is False while the grids are rebuilt, and set
    ''' True again at the end of FillGrdSalesGroupTitle and whenever a sales grid is clicked.
    ''' </summary>
    Dim ShowDetails As Boolean = True
    Dim blnGridsLoaded As Boolean = False
    ''' <summary>
    ''' Set by ExportTRNStoIIFfileNew when the file cannot be deleted or written; btnExport_Click
    ''' then leaves the ExprtAcc flags untouched.
    ''' </summary>
    Dim blnExportFailed As Boolean = False

    ''' <summary>
    ''' A field declared without a type is an Object, so this reference to the main menu's progress
    ''' bar is late-bound; the export and update loops show it while they run.
    ''' </summary>
    Dim PrgsBar = My.Forms.MainMenu.ToolStripProgressBar1
    ''' <summary>
    ''' Loads purchases and returns in the chosen export state into DTComTitle and formats grdCom,
    ''' which looks its columns up by the aliases used in the query.
    ''' </summary>
    Private Sub FillGrdCom()

        ' The not-exported filter is "<> 1" with null read as 0, so any value other than 1 counts
        ' as not exported; the same text is spliced into both CTEs.
        Dim StrFilter As String = " AND COALESCE(ExprtAcc,0) <> 1 "
        If RbtnExported.Checked = True Then
            StrFilter = " AND COALESCE(ExprtAcc,0) = 1 "
        End If


        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            With .SelectCommand
                ' VComT lists purchases. VRetT lists returns, appends "-R" to their number and
                ' makes Total Sale negative: RetTotalSale minus twice itself turns 150 into -150.
                ' COALESCE gives 0 for a return with no detail rows, which the left join keeps.
                ' Both CTEs share one column list so UNION ALL can stack them, and rows with year
                ' 0 are left out.
                .CommandText = _
                    "WITH VComT AS (SELECT CONVERT(BIT,'FALSE') AS Export, LTRIM(STR(ComNo)) +'/'+ LTRIM(STR(ComYear)) AS 'Inv No', ComDate AS Date, " & _
                    "          ComRef AS Reference, Suppliers.SupName AS Supplier, ComTotalTtc AS 'Total', ComTotalSale AS 'Total Sale', " & _
                    "          ComNo AS InvNo, ComYear AS InvYear, 'P' AS Type " & _
                    "          FROM ComTitle INNER JOIN Suppliers ON ComTitle.SupNo = Suppliers.SupNo " & _
                    "          WHERE ComYear <> 0 " & StrFilter & "), " & _
                    "VRetD AS (SELECT RetNo, RetYear, SUM(Sale * Quantity) AS RetTotalSale " & _
                    "          FROM RetDetails GROUP BY RetNo, RetYear), " & _
                    "VRetT AS (SELECT CONVERT(BIT,'FALSE') AS Export, LTRIM(STR(a.RetNo)) +'/'+ LTRIM(STR(a.RetYear)) + '-R' AS 'Inv No', a.RetDate AS Date, " & _
                    "          RetRef AS Reference, Suppliers.SupName AS Supplier, a.RetTotalTtc AS 'Total', COALESCE((b.RetTotalSale - (b.RetTotalSale * 2)),0) AS 'Total Sale', " & _
                    "          a.RetNo AS InvNo, a.RetYear AS InvYear, 'R' AS Type " & _
                    "          FROM   RetTitle a LEFT OUTER JOIN VRetD b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " & _
                    "                 INNER JOIN Suppliers ON a.SupNo = Suppliers.SupNo " & _
                    "          WHERE  a.RetYear <> 0 " & StrFilter & ") " & _
                    "SELECT * FROM VComT UNION ALL SELECT * FROM VRetT ORDER BY Date, InvYear, InvNo "
            End With
            Try
                ' Clearing first makes a reload replace the rows instead of appending to them.
                DTComTitle.Clear()
                .Fill(DTComTitle)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
        grdCom.DataSource = DTComTitle
        ' CDec lets the count use the "n0" format with group separators, so 1234 shows as "1,234"
        ' in a culture that groups with commas.
        lblPurchInv.Text = CDec(DTComTitle.Rows.Count).ToString("n0") & " Purchase and Return Invoice"

        With grdCom
            ' Export is the only editable column; its tick is what CountSelectInvoices, the export
            ' loop and InsertDataTableToSQLTable read.
            With .Columns("Export")
                .Width = 50
                .ReadOnly = False
            End With
            With .Columns("InvNo")
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Date")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .ReadOnly = True
            End With
            With .Columns("Reference")
                .ReadOnly = True
            End With
            With .Columns("Supplier")
                .Width = 200
                .ReadOnly = True
            End With
            With .Columns("Total")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Total Sale")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            ' These columns stay in the table but are hidden. InvNo and InvYear key the database
            ' updates, and Type picks the tables in FillDTComDetails and the rows in
            ' InsertDataTableToSQLTable.
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Type").Visible = False
            Dim iCount As Integer
            ' Colours rows by document kind, returns ('R') green and purchases blue, once per
            ' load.
            For iCount = 0 To .Rows.Count - 1
                If .Rows(iCount).Cells("Type").Value = "R" Then
                    .Rows(iCount).DefaultCellStyle.ForeColor = Color.Green
                Else
                    .Rows(iCount).DefaultCellStyle.ForeColor = Color.Blue
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Fills DTComDetails with the cost of one purchase or return per product type, rounded per
    ''' row. It then moves the rounding difference onto the largest row so the rows sum to the
    ''' document's TotalTtc.
    ''' </summary>
    Private Sub FillDTComDetails(ByVal paramComNo As Integer, ByVal paramComYear As Integer, ByVal strType As String)

        ' The prefix is spliced into table and column names: "P" reads ComDetails and ComTitle,
        ' "R" reads RetDetails and RetTitle.
        Dim strCol As String = ""
        If strType = "P" Then
            strCol = "Com"
        ElseIf strType = "R" Then
            strCol = "Ret"
        End If

        Dim mySql1 As New System.Data.SqlClient.SqlCommand
        Dim dSumDiffVAtCost As Double = 0
        With mySql1
            .Connection = objConn
            ' A line's cost is Cost less the line Discount percent, times Quantity, less the
            ' title's global discount percent. For example, Cost 100, Discount 10, Quantity 2 and
            ' global 5 give 90, then 180, then 171. Amounts are rounded per product type, and Diff
            ' is their sum minus TotalTtc.
            .CommandText = _
                            "WITH V1 AS ( SELECT c.ProdType, d.TypeName, CONVERT(NUMERIC(18,2),SUM((((((Cost / 100) * (100-a.Discount)) * Quantity) /100) * (100-" & strCol & "GlobalDisc)))) AS Cost, " & strCol & "TotalTtc AS Total, CostAccNo " & _
                            "FROM " & strCol & "Details a INNER JOIN " & strCol & "Title b ON a." & strCol & "No = b." & strCol & "No AND a." & strCol & "Year = b." & strCol & "Year INNER JOIN Stock c ON a.ProdNumber = c.ProdNumber " & vbTab & _
                            "              LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo WHERE a." & strCol & "No = @ComNo AND a." & strCol & "Year = @ComYear GROUP BY c.ProdType, d.TypeName, " & strCol & "TotalTtc, CostAccNo) " & _
                            "SELECT (SUM(Cost) - Total) AS Diff, SUM(Cost) AS SumCost, Total FROM V1 GROUP BY Total"
            .Parameters.AddWithValue("@ComNo", paramComNo)
            .Parameters.AddWithValue("@ComYear", paramComYear)
            Try
                ' Closing first avoids the error Open raises on a connection that is already open;
                ' Close on a closed connection does nothing.
                objConn.Close()
                objConn.Open()
                ' ExecuteScalar returns the first column of the first row, the Diff. With no
                ' detail rows there is no row, Nothing comes back, and the variable becomes 0.
                dSumDiffVAtCost = .ExecuteScalar
            Catch ex As SqlException
                MsgBox("ComDetails 1 - " & ex.Message)
            End Try
            objConn.Close()
        End With

        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Same grouping as the first query, plus the cost account resolved to its number,
                ' or to its name when the number is empty. It is ordered by Cost descending so row
                ' 0 holds the largest amount.
                .CommandText = _
                            "SELECT c.ProdType, d.TypeName, CONVERT(NUMERIC(18,2),SUM((((((Cost / 100) * (100-a.Discount)) * Quantity) /100) * (100-" & strCol & "GlobalDisc)))) AS Cost, " & strCol & "TotalTtc AS Total, CostAccNo, " & _
                            "       (CASE WHEN COALESCE(CostAccNo, '') = '' THEN COALESCE(CostAccName, '') ELSE CostAccNo END) AS CostAccName " & _
                            "FROM " & strCol & "Details a INNER JOIN " & strCol & "Title b ON a." & strCol & "No = b." & strCol & "No AND a." & strCol & "Year = b." & strCol & "Year INNER JOIN Stock c ON a.ProdNumber = c.ProdNumber " & vbTab & _
                            "              LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo WHERE a." & strCol & "No = @ComNo AND a." & strCol & "Year = @ComYear GROUP BY c.ProdType, d.TypeName, " & strCol & "TotalTtc, CostAccNo, CostAccName " & _
                            "ORDER BY Cost DESC"
                .Parameters.AddWithValue("@ComNo", paramComNo)
                .Parameters.AddWithValue("@ComYear", paramComYear)
            End With
            Try
                DTComDetails.Clear()
                .Fill(DTComDetails)
            Catch ex As SqlException
                MsgBox("ComDetails 2 - " & ex.Message)
            End Try

        End With
        ' Puts the whole rounding difference on the largest row. Rows of 171.00 and 50.00 against
        ' a total of 220.99 give a Diff of 0.01, so row 0 becomes 170.99 and the rows sum to
        ' 220.99, matching the negated total on the bill's TRNS line.
        If DTComDetails.Rows.Count <> 0 Then
            DTComDetails.Rows(0)("Cost") = DTComDetails.Rows(0)("Cost") - dSumDiffVAtCost
        End If
        ' Marks the adjusted row as unchanged; the table is only read afterwards, never written
        ' back.
        DTComDetails.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Activated fires each time the form regains focus, not only when it is first shown. The grids
    ''' therefore load only on the first activation after the form is shown, so ticks are kept.
    ''' </summary>
    Private Sub ExportQuickBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' The form moves to the top-left corner on every activation, before the load-once check.
        Me.Location = New Point(0, 0)
        If blnGridsLoaded = True Then Exit Sub
        ' Details stay off during the load; FillGrdSalesGroupTitle turns them back on as its last
        ' step.
        ShowDetails = False
        FillGrdSalesCredit()
        FillGrdSalesGroupTitle(True)
        FillGrdCom()
        blnGridsLoaded = True

    End Sub
    Private Sub ExportQuickBook_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Both buttons hide the form before closing it, so this clears the flag, and the next
        ' showing queries the grids again.
        If Me.Visible = False Then blnGridsLoaded = False
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads the cash-sale day summary into DTSaleTitle and binds it to grdSalesCash, replacing any
    ''' per-bill table the grid showed before.
    ''' </summary>
    Private Sub FillGrdSalesGroupTitle(ByVal FillGrid As Boolean)
        Dim StrFilter As String = ""
        ' Here the not-exported filter is "= 0", with null read as 0. btnRelease is shown only in
        ' the exported view, where releasing makes sense.
        If RbtnExported.Checked = True Then
            StrFilter = " AND COALESCE(ExprtAcc,0) = 1 "
            btnRelease.Visible = True
        Else
            StrFilter = " AND COALESCE(ExprtAcc,0) = 0 "
            btnRelease.Visible = False
        End If

        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' VAll takes cash bills (Credit null or 0) with BillDate cut to midnight through
                ' style 112, and left-joins Clients so bills without a client stay in. VMaxBillNo
                ' finds the highest bill number per year and day. Grouping by date, currency,
                ' client and that bill gives one row per client and currency per day. For example,
                ' bills 101 and 102 for one client (50 and 30) and 103 for another (20) on one day
                ' show as two rows numbered 103, totalling 80 and 20.
                .CommandText = _
                            "WITH VAll AS (SELECT LTRIM(STR(BillNo)) + '/' + LTRIM(STR(BillYear)) AS 'Sale Number', Clients.ClientName AS Client, " & _
                            "                     CAST(CONVERT(char, BillDate, 112) AS DateTime) AS BillDate, BillTotalTtc AS Total, Currencys.CurrSymb AS Currency, BillNo, BillYear " & _
                            "          FROM   BillTitle a LEFT OUTER JOIN Clients ON a.ClientNo = Clients.ClientNo " & _
                            "                 LEFT OUTER JOIN Currencys ON a.BillCurrency = Currencys.CurrNo " & _
                            "          WHERE  COALESCE(Credit,0) = 0 " & StrFilter & " ), " & _
                            "VMaxBillNo AS  (SELECT MAX(BillNo) AS BillNo, BillYear, CONVERT(BIGINT, CONVERT(char, BillDate, 112)) AS DateValue " & _
                            "                FROM BillTitle " & _
                            "                WHERE  COALESCE(Credit,0) = 0 " & StrFilter & _
                            "                 GROUP BY BillYear, CONVERT(BIGINT, CONVERT(char, BillDate, 112))) " & _
                            "SELECT CONVERT(BIT,'FALSE') AS 'Export', LTRIM(STR(b.BillNo)) + '/' + LTRIM(STR(b.BillYear)) AS 'Inv No', a.BillDate AS 'Date', Client, SUM(a.Total) AS Total, a.Currency " & _
                            "FROM VAll a INNER JOIN VMaxBillNo b ON CONVERT(BIGINT, CONVERT(char, a.BillDate, 112)) = b.DateValue GROUP BY a.BillDate, a.Currency, b.BillNo, b.BillYear, Client ORDER BY a.BillDate "
            End With
            Try
                ' Clearing first makes a reload replace the rows instead of appending to them.
                DTSaleTitle.Clear()
                .Fill(DTSaleTitle)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ShowDetails = False
        lblDateInv.Text = CDec(DTSaleTitle.Rows.Count).ToString("n0") & " Date"
        With grdSalesCash
            .DataSource = DTSaleTitle
            With .Columns("Export")
                .Width = 40
                .ReadOnly = False
            End With
            With .Columns("Inv No")
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Date")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .ReadOnly = True
                .Width = 80
            End With
            With .Columns("Client")
                .Width = 80
                .ReadOnly = True
            End With
            With .Columns("Total")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .Width = 80
            End With
            ' Currency stays in the table but is hidden.
            .Columns("Currency").Visible = False

        End With
        ' Details may load again from here on; RbtnExported_CheckedChanged relies on this before
        ' it calls FillGrdSalesGroupDetails.
        ShowDetails = True

    End Sub
    ''' <summary>
    ''' Per-bill alternative to the day summary. It lists cash bills through an inner join to
    ''' Clients, so bills without a matching client are left out, and binds them to grdSalesCash.
    ''' </summary>
    Private Sub FillGrdSalesCash()
        Dim DA As New SqlDataAdapter
        Dim StrFilter As String = ""
        If RbtnExported.Checked = True Then
            StrFilter = " AND COALESCE(ExprtAcc,0) = 1 "
            btnRelease.Visible = True
        Else
            StrFilter = " AND COALESCE(ExprtAcc,0) <> 1 "
            btnRelease.Visible = False
        End If
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            With .SelectCommand
                ' Each row carries the hidden InvNo, InvYear and a constant Type 'S' next to the
                ' visible "No/Year" text, the same layout the credit grid uses.
                .CommandText = _
                    "SELECT CONVERT(BIT,'FALSE') AS 'Export', LTRIM(STR(BillNo)) +'/'+ LTRIM(STR(BillYear)) AS 'Inv No', " & _
                    "       BillDate AS 'Date', Clients.ClientName AS 'Client', BillTotalTtc AS 'Total', " & _
                    "       BillNo AS InvNo, BillYear AS InvYear, 'S' AS Type " & _
                    "FROM BillTitle INNER JOIN Clients ON BillTitle.ClientNo = Clients.ClientNo WHERE COALESCE(Credit,0) = 0 " & StrFilter & " ORDER BY InvYear, InvNo, Date"
            End With
            Try
                DTSaleCredit.Clear()
                .Fill(DTSaleCash)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdSalesCash.DataSource = DTSaleCash

        With grdSalesCash
            With .Columns("Export")
                .Width = 50
                .ReadOnly = False
            End With
            With .Columns("InvNo")
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Date")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Client")
                .Width = 80
                .ReadOnly = True
            End With
            With .Columns("Total")
                .Width = 73
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Type").Visible = False
            Dim iCount As Integer
            For iCount = 0 To .Rows.Count - 1
                ' Bills with a negative total are painted red.
                If .Rows(iCount).Cells("Total").Value < 0 Then
                    .Rows(iCount).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next

        End With

    End Sub
    ''' <summary>
    ''' Loads credit bills in the chosen export state into DTSaleCredit, one row per bill, and binds
    ''' them to grdSalesCredit.
    ''' </summary>
    Private Sub FillGrdSalesCredit()
        Dim DA As New SqlDataAdapter
        Dim StrFilter As String = ""
        If RbtnExported.Checked = True Then
            StrFilter = " AND COALESCE(ExprtAcc,0) = 1 "
            btnRelease.Visible = True
        Else
            StrFilter = " AND COALESCE(ExprtAcc,0) <> 1 "
            btnRelease.Visible = False
        End If
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            With .SelectCommand
                ' Only bills with Credit = 1 are listed. The inner join to Clients drops any bill
                ' whose client row is missing. Type 'S' is the value InsertDataTableToSQLTable
                ' matches when flagging credit bills.
                .CommandText = _
                    "SELECT CONVERT(BIT,'FALSE') AS 'Export', LTRIM(STR(BillNo)) +'/'+ LTRIM(STR(BillYear)) AS 'Inv No', " & _
                    "       BillDate AS 'Date', Clients.ClientName AS 'Client', BillTotalTtc AS 'Total', " & _
                    "       BillNo AS InvNo, BillYear AS InvYear, 'S' AS Type " & _
                    "FROM BillTitle INNER JOIN Clients ON BillTitle.ClientNo = Clients.ClientNo WHERE COALESCE(Credit,0) = 1 " & StrFilter & " ORDER BY InvYear, InvNo, Date"
            End With
            Try
                DTSaleCredit.Clear()
                .Fill(DTSaleCredit)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdSalesCredit.DataSource = DTSaleCredit

        ' The label counts all listed credit bills, positive and negative alike.
        lblCreditInv.Text = CDec(DTSaleCredit.Rows.Count).ToString("n0") & " Credit Invoice"

        With grdSalesCredit
            With .Columns("Export")
                .Width = 50
                .ReadOnly = False
            End With
            With .Columns("InvNo")
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Date")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            With .Columns("Client")
                .Width = 80
                .ReadOnly = True
            End With
            With .Columns("Total")
                .Width = 73
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Type").Visible = False
            Dim iCount As Integer
            For iCount = 0 To .Rows.Count - 1
                ' Negative totals are painted red; these are the rows the export writes as CREDIT
                ' MEMO, while the rest go out as INVOICE.
                If .Rows(iCount).Cells("Total").Value < 0 Then
                    .Rows(iCount).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next

        End With

    End Sub
    ''' <summary>
    ''' Fills DTSaleDetails with cost and sale totals per product type, with their accounts. With
    ''' blnCash it covers the cash bills of one calendar day that the view lists (exported or not),
    ''' otherwise one credit bill. With FillGrid True the parameters are replaced from the current
    ''' grid rows and the result is shown in grdSalesD. With False the caller's values are used and
    ''' only the export reads the table.
    ''' </summary>
    Private Sub FillGrdSalesGroupDetails(ByVal FillGrid As Boolean, ByVal ParamDate As Date, ByVal ParamBillNo As Integer, ByVal ParamBillYear As Integer, ByVal blnCash As Boolean)
        ' Returns without touching DTSaleDetails while ShowDetails is False, so a caller running
        ' at that moment keeps the rows from the previous fill.
        If ShowDetails = False Then Exit Sub
        ' With both sales grids empty there is nothing to detail, so the details grid is unbound.
        If DTSaleTitle.Rows.Count + DTSaleCredit.Rows.Count = 0 Then
            grdSalesD.DataSource = Nothing
            Exit Sub
        End If

        If FillGrid = True Then

            ' CurrentRow is Nothing when the grid has no current row; the resulting exception is
            ' caught and a fixed fallback date is used instead.
            Try
                ParamDate = grdSalesCash.CurrentRow.Cells("Date").Value
            Catch ex As Exception
                ParamDate = "01/01/2000"
            End Try
            ' Both the date and the bill are read whatever blnCash says, but only the pair
            ' matching blnCash reaches the query.
            Try
                ParamBillNo = grdSalesCredit.CurrentRow.Cells("InvNo").Value
                ParamBillYear = grdSalesCredit.CurrentRow.Cells("InvYear").Value
            Catch ex As Exception
                ParamBillNo = 0
                ParamBillYear = 0
            End Try

        End If

        Dim DA As New SqlDataAdapter

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If blnCash = True Then
                    ' For each line, TotCost is Cost × BillLowRate × Quantity. TotSale is Sale
                    ' plus its VAT percent, × BillLowRate, less the line Discount percent, ×
                    ' Quantity, less BillGlobalDisc percent. For example, Sale 10, VAT 10, rate 1,
                    ' no line discount, Quantity 3 and a global discount of 10 give 11, then 33,
                    ' then 29.7. Lines are summed per day, product type and resolved account,
                    ' counting only bills in the current export state.
                    .CommandText = _
                        "WITH VDetails    AS (SELECT CAST(CONVERT(char, b.BillDate, 112) AS DateTime) AS 'Date', s.ProdType, a.BillType, a.ProdNumber, a.Quantity, " & _
                        "                ((a.Cost * b.BillLowRate) * a.Quantity) AS TotCost, " & _
                        "                ((((((a.Sale * ((a.VAT) / 100 + 1)) * b.BillLowRate) * (100 - a.Discount) /100) * a.Quantity) /100) * (100- b.BillGlobalDisc)) AS TotSale " & _
                        "                FROM    BillDetails a INNER JOIN BillTitle b " & _
                        "                        ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "                        INNER JOIN Stock s ON a.ProdNumber = s.ProdNumber " & _
                        "                WHERE   (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) = @Date) AND COALESCE(Credit,0) <> 1 " & If(RbtnExported.Checked = True, " AND COALESCE(b.ExprtAcc,0) = 1 ", " AND COALESCE(b.ExprtAcc,0) <> 1 ") & "), " & _
                        "VSumQtySale AS (SELECT Date, TypeNo, TypeName, SUM(TotCost) AS TotCost , SUM(TotSale) AS TotSale, " & _
                        "                (CASE WHEN COALESCE(CostAccNo, '') = '' THEN COALESCE(CostAccName, '') ELSE CostAccNo END) AS CostAccName, " & _
                        "                (CASE WHEN COALESCE(SaleAccNo, '') = '' THEN COALESCE(SaleAccName, '') ELSE SaleAccNo END) AS SaleAccName, " & _
                        "                (CASE WHEN COALESCE(CostGoodsSoldNo, '') = '' THEN COALESCE(CostGoodsSoldName, '') ELSE CostGoodsSoldNo END) AS CostGoodsSoldName " & _
                        "                FROM VDetails LEFT OUTER JOIN Type ON VDetails.ProdType = Type.TypeNo " & _
                        "                GROUP BY  Date, TypeName, TypeNo, " & _
                        "                (CASE WHEN COALESCE(CostAccNo, '') = '' THEN COALESCE(CostAccName, '') ELSE CostAccNo END), " & _
                        "                (CASE WHEN COALESCE(SaleAccNo, '') = '' THEN COALESCE(SaleAccName, '') ELSE SaleAccNo END), " & _
                        "                (CASE WHEN COALESCE(CostGoodsSoldNo, '') = '' THEN COALESCE(CostGoodsSoldName, '') ELSE CostGoodsSoldNo END)), " & _
                        "VMaxBillNo AS  (SELECT MAX(BillNo) AS BillNo, CONVERT(BIGINT, CONVERT(char, BillDate, 112)) AS DateValue " & _
                        "                FROM BillTitle " & _
                        "                WHERE (CAST(CONVERT(char, BillDate, 112) AS DateTime) = @Date) AND COALESCE(Credit,0) <> 1 " & _
                        "                GROUP BY CONVERT(BIGINT, CONVERT(char, BillDate, 112))) " & _
                        "SELECT TypeName AS 'Name', TotCost AS 'Total Cost', TotSale AS 'Total Sale', CostAccName, SaleAccName, CostGoodsSoldName FROM   VSumQtySale INNER JOIN VMaxBillNo ON CONVERT(BIGINT, CONVERT(char, Date, 112)) = DateValue ORDER BY  Date, TypeNo "
                    ' @Date is compared with BillDate cut to the day, so it must carry no time
                    ' part; the summary grid's dates are already at midnight. VMaxBillNo yields
                    ' one row per day, so the join neither multiplies nor drops rows.
                    .Parameters.AddWithValue("@Date", ParamDate)
                Else
                    ' Works on one credit bill with no BillLowRate factor: Sale 10, VAT 10, no
                    ' discounts and Quantity 2 give 22. The inner join to Type leaves out lines
                    ' whose product has no type, whereas the cash query keeps them under a null
                    ' name.
                    .CommandText = _
                        "SELECT  TypeName AS 'Name', SUM(Quantity * a.Cost) AS 'Total Cost', SUM(Quantity * (((((a.Sale* ((a.VAT) / 100 + 1)) /100) * (100-a.Discount))/100) * (100-b.BillGlobaldisc))) AS 'Total Sale', " & _
                        "       (CASE WHEN COALESCE(CostAccNo, '') = '' THEN COALESCE(CostAccName, '') ELSE CostAccNo END) AS CostAccName, " & _
                        "       (CASE WHEN COALESCE(SaleAccNo, '') = '' THEN COALESCE(SaleAccName, '') ELSE SaleAccNo END) AS SaleAccName, " & _
                        "       (CASE WHEN COALESCE(CostGoodsSoldNo, '') = '' THEN COALESCE(CostGoodsSoldName, '') ELSE CostGoodsSoldNo END) AS CostGoodsSoldName " & _
                        "FROM    BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear INNER JOIN " & _
                        "        Stock c ON a.ProdNumber = c.ProdNumber INNER JOIN Type d ON c.ProdType = d.TypeNo WHERE  a.BillNo = @BillNo AND a.BillYear = @BillYear GROUP BY a.BillNo, a.BillYear, TypeName, d.TypeNo, CostAccNo, CostAccName, SaleAccNo, SaleAccName, CostGoodsSoldNo, CostGoodsSoldName ORDER BY  d.TypeNo "
                    .Parameters.AddWithValue("@BillNo", ParamBillNo)
                    .Parameters.AddWithValue("@BillYear", ParamBillYear)
                End If
            End With
            Try
                ' On a SQL error the method returns with the table just cleared, so the export
                ' writes no detail lines for that transaction.
                DTSaleDetails.Clear()
                .Fill(DTSaleDetails)
            Catch ex As SqlException
                MsgBox(ex.Message & " Grid Details")
                Exit Sub
            End Try
        End With

        ' Only the interactive call binds the grid; the export passes False and reads
        ' DTSaleDetails directly.
        If FillGrid = True Then
            With grdSalesD
                .ReadOnly = True
                .DataSource = DTSaleDetails
                With .Columns("Total Cost")
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                With .Columns("Total Sale")
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                ' The account columns stay in the table for the export; CostGoodsSoldName is left
                ' visible.
                .Columns("CostAccName").Visible = False
                .Columns("SaleAccName").Visible = False

                Dim iCount As Integer
                For iCount = 0 To .Rows.Count - 1
                    If .Rows(iCount).Cells("Total Sale").Value < 0 Then
                        .Rows(iCount).DefaultCellStyle.ForeColor = Color.Red
                    End If
                Next

            End With
        End If
    End Sub
    ''' <summary>
    ''' Loads settlement totals per currency for one cash day or one credit bill, without the
    ''' ShowDetails gate. With FillGrid True, both queries fill one local table shown in grdSalesS.
    ''' With False, main settlements go to DTSaleSettl and type 4 settlements to DTSaleDisc for the
    ''' export.
    ''' </summary>
    Private Sub FillGrdSalesSettl(ByVal FillGrid As Boolean, ByVal ParamDate As Date, ByVal ParamBillNo As Integer, ByVal ParamBillYear As Integer, ByVal blnExport As Boolean, ByVal blnCash As Boolean)
        If DTSaleTitle.Rows.Count + DTSaleCredit.Rows.Count = 0 Then

            grdSalesS.DataSource = Nothing
            Exit Sub
        End If

        If FillGrid = True Then

            Try
                ParamDate = grdSalesCash.CurrentRow.Cells("Date").Value
            Catch ex As Exception
                ParamDate = "01/01/2000"
            End Try
            Try
                ParamBillNo = grdSalesCredit.CurrentRow.Cells("InvNo").Value
                ParamBillYear = grdSalesCredit.CurrentRow.Cells("InvYear").Value
            Catch ex As Exception
                ParamBillNo = 0
                ParamBillYear = 0
            End Try

        End If

        ' This also sets btnRelease's visibility, every time the export calls the method.
        Dim StrFilter As String = ""
        If RbtnExported.Checked = True Then
            StrFilter = " AND COALESCE(ExprtAcc,0) = 1 "
            btnRelease.Visible = True
        Else
            StrFilter = " AND COALESCE(ExprtAcc,0) <> 1 "
            btnRelease.Visible = False
        End If

        ' DataTab lives for one call and is only bound to grdSalesS, where the main and discount
        ' rows therefore appear together.
        Dim DataTab As New DataTable

        ' Both export tables are emptied even on an interactive refresh.
        DTSaleSettl.Clear()
        DTSaleDisc.Clear()

        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If blnCash = True Then
                    ' All settlement types other than 2, 3, 4 and 9 for the day are summed per
                    ' currency and labelled as type 1, so they take SettlType 1's name and
                    ' account. For example, 100 of one type and 50 of another in the same currency
                    ' give a single row of 150.
                    .CommandText = _
                        "WITH vSettl AS (SELECT 1 AS Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                        "           FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "           WHERE  COALESCE(Credit,0) <> 1 " & StrFilter & " AND a.Type NOT IN (2, 3, 4, 9) AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) = @Date) " & _
                        "           GROUP  BY CurrNo) " & _
                        "SELECT TypeName AS 'Type', Amount AS 'Total', CurrSymb AS 'Currency', " & _
                        "       (CASE WHEN COALESCE(c.AccNo, '') = '' THEN COALESCE(c.AccName, '') ELSE c.AccNo END) AS AccName " & _
                        "FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                        "       INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY a.Type "
                    .Parameters.AddWithValue("@Date", ParamDate)
                Else
                    ' For a credit bill, only its type 9 settlements count, summed per currency,
                    ' and the bill must also have Credit = 1 and be in the current export state.
                    .CommandText = _
                        "WITH vSettl AS (SELECT 9 AS Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                        "           FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "           WHERE  COALESCE(Credit,0) = 1 " & StrFilter & " AND a.Type = 9 AND a.BillNo = @BillNo AND a.BillYear = @BillYear " & _
                        "           GROUP  BY CurrNo) " & _
                        "SELECT TypeName AS 'Type', Amount AS 'Total', CurrSymb AS 'Currency', " & _
                        "       (CASE WHEN COALESCE(c.AccNo, '') = '' THEN COALESCE(c.AccName, '') ELSE c.AccNo END) AS AccName " & _
                        "FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                        "       INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY a.Type "

                    .Parameters.AddWithValue("@BillNo", ParamBillNo)
                    .Parameters.AddWithValue("@BillYear", ParamBillYear)
                End If
            End With

            Try
                If FillGrid = True Then
                    .Fill(DataTab)
                Else
                    .Fill(DTSaleSettl)
                End If
            Catch ex As SqlException
                MsgBox(ex.Message & " Grid Settl Cash\Credit")
            End Try
        End With


        Dim DA2 As New SqlDataAdapter
        With DA2
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If blnCash = True Then
                    ' The second query reads type 4 settlements, with the same day or bill scope
                    ' as the first.
                    .CommandText = _
                        "WITH vSettl AS (SELECT 4 AS Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                        "           FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "           WHERE  COALESCE(Credit,0) <> 1 " & StrFilter & " AND a.Type = 4 AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) = @Date) " & _
                        "           GROUP  BY CurrNo) " & _
                        "SELECT TypeName AS 'Type', Amount AS 'Total', CurrSymb AS 'Currency', " & _
                        "       (CASE WHEN COALESCE(c.AccNo, '') = '' THEN COALESCE(c.AccName, '') ELSE c.AccNo END) AS AccName " & _
                        "FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                        "       INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY a.Type "

                    .Parameters.AddWithValue("@Date", ParamDate)
                Else
                    .CommandText = _
                        "WITH vSettl AS (SELECT 4 AS Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                        "           FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "           WHERE  COALESCE(Credit,0) = 1 " & StrFilter & " AND a.Type = 4 AND a.BillNo = @BillNo AND a.BillYear = @BillYear " & _
                        "           GROUP  BY CurrNo) " & _
                        "SELECT TypeName AS 'Type', Amount AS 'Total', CurrSymb AS 'Currency', " & _
                        "       (CASE WHEN COALESCE(c.AccNo, '') = '' THEN COALESCE(c.AccName, '') ELSE c.AccNo END) AS AccName " & _
                        "FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                        "       INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY a.Type "

                    .Parameters.AddWithValue("@BillNo", ParamBillNo)
                    .Parameters.AddWithValue("@BillYear", ParamBillYear)
                End If
            End With
            Try
                If FillGrid = True Then
                    .Fill(DataTab)
                Else
                    .Fill(DTSaleDisc)
                End If
            Catch ex As SqlException
                MsgBox(ex.Message & " Grid Settl Disc")
            End Try
        End With

        If FillGrid = True Then
            With grdSalesS
                .ReadOnly = True
                .DataSource = DataTab
                With .Columns("Total")
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                ' AccName is needed only by the export, so it is hidden.
                .Columns("AccName").Visible = False

                Dim iCount1 As Integer
                For iCount1 = 0 To .Rows.Count - 1
                    If .Rows(iCount1).Cells("Total").Value < 0 Then
                        .Rows(iCount1).DefaultCellStyle.ForeColor = Color.Red
                    End If
                Next

            End With
        End If


    End Sub
    ''' <summary>
    ''' Returns the AccNo of the QuickAccConfig row whose InvTypeNo equals the key, or its AccName
    ''' when AccNo is empty. The connection must be closed on entry, because Open is called here.
    ''' With no matching row, Nothing comes back and concatenates as an empty field. Callers pass
    ''' integers, which convert to the String parameter, and the result is an untyped Object.
    ''' </summary>
    Private Function GetAccountName(ByVal ParamAccNo As String)
        Dim StrAccName As String
        Dim mysq1 As New SqlCommand
        With mysq1
            .Connection = objConn
            .CommandText = "SELECT (CASE WHEN COALESCE(AccNo, '') = '' THEN COALESCE(AccName, '') ELSE AccNo END) AS AccName From QuickAccConfig WHERE InvTypeNo = @No "
            .Parameters.AddWithValue("@No", ParamAccNo)
            objConn.Open()
            StrAccName = .ExecuteScalar
            objConn.Close()
        End With
        Return StrAccName
    End Function

    ''' <summary>
    ''' Writes every ticked row of the three grids into a new import file in four passes: cash days,
    ''' credit invoices, credit memos, then purchases and returns. Each transaction is a TRNS line
    ''' followed by SPL lines. Before each transaction it refills the shared detail tables through
    ''' the Fill methods with FillGrid False, so those calls must come before the loops that read
    ''' them.
    ''' </summary>
    Private Sub ExportTRNStoIIFfileNew()
        ' Reset here so a failure from an earlier run does not block this run's flag update.
        blnExportFailed = False
        ' Keys passed to GetAccountName: i for cash-sale TRNS lines, IntD for credit invoice and
        ' credit memo TRNS lines, intHT for discount SPL lines, and k for purchase TRNS lines.
        Dim i As Integer = 1
        Dim j As Integer
        Dim k As Integer = 6
        Dim IntD As Integer = 2 'var IntD Compte clients
        Dim IntF As Integer = 3
        Dim intTTC As Integer = 12 'compte ventes Tax
        Dim intHT As Integer = 14 'compte ventes
        Dim iCount As Integer

        ' With nothing ticked, CountSelectInvoices has already shown its message.
        Dim LimitCount As Integer = CountSelectInvoices()
        If LimitCount = 0 Then Exit Sub

        ' Maximum is the number of ticked rows, but several ticked rows of one cash day produce
        ' only one step, so the bar can stop short of the end.
        With PrgsBar
            .Minimum = 0
            .Maximum = LimitCount
            .Value = 1
            .Step = 1.5
        End With
        PrgsBar.Visible = True

        Dim blnFileExists As Boolean
        ' Deleting first makes each export a fresh file. A failed delete is reported as an open
        ' file and stops the export before anything is written.
        blnFileExists = My.Computer.FileSystem.FileExists("C:\QuickBooks\Import\Import.iif")
        If blnFileExists = True Then
            Try
                My.Computer.FileSystem.DeleteFile("C:\QuickBooks\Import\Import.iif")
            Catch ex As Exception
                MsgBox("File Already Open")
                blnExportFailed = True
                Exit Sub
            End Try
        End If

        'Ecrire entete fichier IIF
        Dim strEntete As String
        Try
            ' The !TRNS and !SPL header lines declare the field order of the rows that follow.
            ' WriteAllText with append False creates the file, and every later call appends to it.
            strEntete = "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,NAMEISTAXABLE,ADDR1,ADDR2,ADDR3,ADDR4,ADDR5,DUEDATE,TERMS,,,,,,,,,,," _
                & vbNewLine & "!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,PRICE,INVITEM,PAYMETH,TAXABLE,VALADJ,REIMBEXP,SERVICEDATE,OTHER2,,,,,,,,,,," _
                & vbNewLine
            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", strEntete, False)
        Catch ex As Exception
            MsgBox("Folder C:\QuickBooks\Import Does not Exist, you have to created first")
            blnExportFailed = True
            Exit Sub
        End Try

        Dim strTypeCashCredit As String

        'Ecrire Cash Fac
        If grdSalesCash.RowCount <> 0 Then

            strTypeCashCredit = "CASH SALE"

            Dim strInvNo As String
            Dim dteDate As Date
            Dim strClient As String
            Dim ixy As Integer
            Dim curPrice As Decimal
            Dim iCount2 As Integer
            Dim curPrice2 As Decimal
            Dim iCount3 As Integer
            Dim curPrice3 As Decimal
            Dim iCount4 As Integer
            Dim curPrice4 As Decimal
            ' A day can take several grid rows (one per client and currency); it is written once.
            Dim lstDatesDone As New System.Collections.Generic.List(Of Date)

            With grdSalesCash
                For iCount = 0 To .RowCount - 1
                    ' A cash day is exported once, on its first ticked row; later rows of the same
                    ' day are skipped through lstDatesDone.
                    If .Rows(iCount).Cells("Export").Value = True AndAlso Not lstDatesDone.Contains(CDate(.Rows(iCount).Cells("Date").Value).Date) Then

                        ' Each transaction gets its own !ENDTRNS header line before its TRNS line
                        ' and is closed by an ENDTRNS line.
                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!ENDTRNS,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," & vbNewLine, True)

                        strInvNo = .Rows(iCount).Cells("Inv No").Value
                        dteDate = .Rows(iCount).Cells("Date").Value
                        lstDatesDone.Add(dteDate.Date)
                        strClient = Convert.ToString(.Rows(iCount).Cells("Client").Value)


                        ' Refills DTSaleSettl and DTSaleDisc for the whole day in the current
                        ' export state, so ticking any row of a day exports all that day's cash
                        ' bills, whatever their client or currency.
                        FillGrdSalesSettl(False, dteDate, 0, 0, True, True)

                        For ixy = 0 To DTSaleSettl.Rows.Count - 1
                            ' Formatting to "0.00" and converting back rounds to cents, so 12.3456
                            ' becomes 12.35; under the invariant culture the decimal point is a
                            ' period both ways.
                            curPrice = Format(DTSaleSettl.Rows(ixy)("Total"), "0.00")

                            ' dteDate.Date is concatenated in the current culture's short date
                            ' format, which btnExport_Click sets to the invariant culture. The day's
                            ' highest bill number serves as both TRNSID and DOCNUM.
                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "TRNS," & strInvNo & "," & strTypeCashCredit _
                            & "," & dteDate.Date & "," & GetAccountName(i) & "," & strClient & ",," & curPrice & "," & strInvNo & ",,N,Y,N," _
                            & strClient & ",,,,," & dteDate.Date _
                            & ",,,,,,,,,,,N,N" _
                            & vbNewLine, True)
                        Next

                        ' Discount lines carry a positive amount on the intHT account, with
                        ' "Discount" in the INVITEM field. Since sale lines are negative, a day
                        ' balances when settlements plus discounts equal the sales: TRNS 90 plus
                        ' discount 10 against a sale line of -100.
                        For iCount2 = 0 To DTSaleDisc.Rows.Count - 1
                            curPrice2 = Format(DTSaleDisc.Rows(iCount2)("Total"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                            & "," & dteDate.Date & "," & GetAccountName(intHT) & ",,," & curPrice2 _
                                                            & ",,,N,,,Discount,,N,N,NOTHING,,,,,,,,,,,,," _
                                                            & vbNewLine, True)

                        Next

                        'FactDetails
                        FillGrdSalesGroupDetails(False, dteDate, 0, 0, True)

                        For iCount3 = 0 To DTSaleDetails.Rows.Count - 1
                            ' Subtracting twice the value negates it, so a Total Sale of 29.70 is
                            ' written as -29.70 on the row's SaleAccName account, with the type
                            ' name as INVITEM.
                            curPrice3 = Format(DTSaleDetails.Rows(iCount3)("Total Sale"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount3)("SaleAccName") & ",,," & (curPrice3 - (curPrice3 * 2)) & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount3)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        ' Each product type adds a pair of cost lines, minus the cost on
                        ' CostAccName and plus the cost on CostGoodsSoldName. The pair nets to
                        ' zero and leaves the transaction's balance unchanged.
                        For iCount4 = 0 To DTSaleDetails.Rows.Count - 1
                            curPrice4 = Format(DTSaleDetails.Rows(iCount4)("Total Cost"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostAccName") & ",,," & (curPrice4 - (curPrice4 * 2)) & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine _
                                                        & "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostGoodsSoldName") & ",,," & curPrice4 & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "ENDTRNS,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," _
                        & vbNewLine, True)

                        ' One step per exported day. DoEvents lets the bar repaint during this
                        ' synchronous loop, and it also runs any other pending window events.
                        PrgsBar.PerformStep()
                        Application.DoEvents()
                    End If
                Next
            End With
        End If


        'Ecrire INVOICE Credit
        If grdSalesCredit.RowCount <> 0 Then
            With grdSalesCredit
                Try
                    ' Credit invoices get their own header pair, appended only when the credit
                    ' grid has rows, so the file can hold several header blocks.
                    My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,NAMEISTAXABLE,ADDR1,ADDR2,ADDR3,ADDR4,ADDR5,DUEDATE,TERMS,PAID,SHIPDATE" & vbNewLine & "!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,PRICE,INVITEM,PAYMETH,TAXABLE,REIMBEXP,EXTRA" & vbNewLine, True)

                Catch ex As Exception
                    MsgBox("Folder C:\QuickBooks\Import Does not Exist, you have to created first")
                    blnExportFailed = True
                    Exit Sub
                End Try

                strTypeCashCredit = "INVOICE"

                Dim strInvNo As String
                Dim numInvNo As Integer
                Dim numInvYear As Integer
                Dim dteDate As Date
                Dim strClient As String
                Dim ixy As Integer
                Dim curPrice As Decimal
                Dim iCount2 As Integer
                Dim curPrice2 As Decimal
                Dim iCount3 As Integer
                Dim curPrice3 As Decimal
                Dim iCount4 As Integer
                Dim curPrice4 As Decimal
                For iCount = 0 To .RowCount - 1
                    ' Rows with a Total of zero or more go out as INVOICE; negative ones are left
                    ' for the CREDIT MEMO pass, so each ticked bill is written by exactly one
                    ' pass.
                    If .Rows(iCount).Cells("Export").Value = True AndAlso .Rows(iCount).Cells("Total").Value >= 0 Then

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!ENDTRNS,,,,,,,,,,,,,," & vbNewLine, True)

                        strInvNo = .Rows(iCount).Cells("Inv No").Value
                        ' The hidden numeric columns key the settlement and detail queries, while
                        ' the displayed "No/Year" text becomes TRNSID and DOCNUM.
                        numInvNo = .Rows(iCount).Cells("InvNo").Value
                        numInvYear = .Rows(iCount).Cells("InvYear").Value
                        dteDate = .Rows(iCount).Cells("Date").Value
                        strClient = .Rows(iCount).Cells("Client").Value


                        ' With blnCash False, DTSaleSettl gets this bill's type 9 settlements and
                        ' DTSaleDisc its type 4 ones; those queries do not use the date argument.
                        FillGrdSalesSettl(False, dteDate, numInvNo, numInvYear, True, False)

                        For ixy = 0 To DTSaleSettl.Rows.Count - 1
                            curPrice = Format(DTSaleSettl.Rows(ixy)("Total"), "0.00")

                            ' The TRNS account comes from key IntD, and, as in the cash pass, the
                            ' bill date also fills DUEDATE.
                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "TRNS," & strInvNo & "," & strTypeCashCredit _
                            & "," & dteDate.Date & "," & GetAccountName(IntD) & "," & strClient & ",," & curPrice & "," & strInvNo & ",,N,Y,N," _
                            & strClient & ",,,,," & dteDate.Date _
                            & ",,,,,,,,,,,N,N" _
                            & vbNewLine _
                            , True)
                        Next

                        For iCount2 = 0 To DTSaleDisc.Rows.Count - 1
                            curPrice2 = Format(DTSaleDisc.Rows(iCount2)("Total"), "0.00")

                            ' Discounts stay positive in this pass; the credit memo pass below
                            ' negates them.
                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                            & "," & dteDate.Date & "," & GetAccountName(intHT) & ",,," & curPrice2 _
                                                            & ",,,N,,,Discount,,N,N,NOTHING,,,,,,,,,,,,," _
                                                            & vbNewLine, True)

                        Next

                        'FactDetails
                        FillGrdSalesGroupDetails(False, dteDate, numInvNo, numInvYear, False)

                        For iCount3 = 0 To DTSaleDetails.Rows.Count - 1
                            curPrice3 = Format(DTSaleDetails.Rows(iCount3)("Total Sale"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount3)("SaleAccName") & ",,," & (curPrice3 - (curPrice3 * 2)) & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount3)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        For iCount4 = 0 To DTSaleDetails.Rows.Count - 1
                            curPrice4 = Format(DTSaleDetails.Rows(iCount4)("Total Cost"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostAccName") & ",,," & (curPrice4 - (curPrice4 * 2)) & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine _
                                                        & "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostGoodsSoldName") & ",,," & curPrice4 & ",,,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,NOTHING,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "ENDTRNS,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," & vbNewLine, True)
                        PrgsBar.PerformStep()
                        Application.DoEvents()
                    End If
                Next iCount
            End With
        End If


        'Ecrire INVOICE Credit Avoir
        If grdSalesCredit.RowCount <> 0 Then
            With grdSalesCredit
                Try
                    ' A third header pair, with a longer field list, precedes the credit memos.
                    My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,NAMEISTAXABLE,ADDR1,ADDR2,ADDR3,ADDR4,DUEDATE,TERMS,PAID,SHIPVIA,SHIPDATE,OTHER1,REP,FOB,PONUM,INVTITLE,INVMEMO,SADDR1,SADDR2,SADDR3,,,,,,,,,," & vbNewLine _
                        & "!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,PRICE,INVITEM,PAYMETH,TAXABLE,VALADJ,SERVICEDATE,OTHER2,OTHER3,,,EXTRA,,,,,,,,,,,,,,,,,," _
                        & vbNewLine _
                        , True)

                Catch ex As Exception
                    MsgBox("Folder C:\QuickBooks\Import Does not Exist, you have to created first")
                    blnExportFailed = True
                    Exit Sub
                End Try

                strTypeCashCredit = "CREDIT MEMO"

                Dim strInvNo As String
                Dim numInvNo As Integer
                Dim numInvYear As Integer
                Dim dteDate As Date
                Dim strClient As String
                Dim ixy As Integer
                Dim curPrice As Decimal
                Dim iCount2 As Integer
                Dim curPrice2 As Decimal
                Dim iCount3 As Integer
                Dim curPrice3 As Decimal
                Dim iCount4 As Integer
                Dim curPrice4 As Decimal
                For iCount = 0 To .RowCount - 1
                    ' Only negative-total credit bills are written here, the complement of the
                    ' INVOICE pass.
                    If .Rows(iCount).Cells("Export").Value = True AndAlso .Rows(iCount).Cells("Total").Value < 0 Then

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!ENDTRNS,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," & vbNewLine, True)

                        strInvNo = .Rows(iCount).Cells("Inv No").Value
                        numInvNo = .Rows(iCount).Cells("InvNo").Value
                        numInvYear = .Rows(iCount).Cells("InvYear").Value
                        dteDate = .Rows(iCount).Cells("Date").Value
                        strClient = .Rows(iCount).Cells("Client").Value


                        FillGrdSalesSettl(False, dteDate, numInvNo, numInvYear, True, False)

                        For ixy = 0 To DTSaleSettl.Rows.Count - 1
                            curPrice = Format(DTSaleSettl.Rows(ixy)("Total"), "0.00")

                            ' This TRNS line has no due date: the fields after ADDR1 stay empty
                            ' apart from the N flags.
                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "TRNS," & strInvNo & "," & strTypeCashCredit _
                            & "," & dteDate.Date & "," & GetAccountName(IntD) & "," & strClient & ",," & curPrice & "," & strInvNo & ",,N,Y,N," _
                            & strClient & ",,,,,,,N,,,,,,,,,,,,,,,,,,,N,N" _
                            & vbNewLine _
                            , True)
                        Next

                        For iCount2 = 0 To DTSaleDisc.Rows.Count - 1
                            curPrice2 = Format(DTSaleDisc.Rows(iCount2)("Total"), "0.00")

                            ' Discount amounts are negated here, unlike in the INVOICE pass, and
                            ' every SPL line in this pass carries "Credit Memo No Tax" in MEMO.
                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                            & "," & dteDate.Date & "," & GetAccountName(intHT) & ",,," & (curPrice2 - (curPrice2 * 2)) _
                                                            & ",,Credit Memo No Tax,N,,,Discount,,N,N,,,,,,,,,,,,,,,,,,,,,,,," _
                                                            & vbNewLine, True)

                        Next

                        'FactDetails
                        FillGrdSalesGroupDetails(False, dteDate, numInvNo, numInvYear, False)

                        For iCount3 = 0 To DTSaleDetails.Rows.Count - 1
                            curPrice3 = Format(DTSaleDetails.Rows(iCount3)("Total Sale"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount3)("SaleAccName") & ",,," & (curPrice3 - (curPrice3 * 2)) & ",,Credit Memo No Tax,N,,," _
                                                        & DTSaleDetails.Rows(iCount3)("Name") & ",,N,N,,,,,,,,,,,,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        For iCount4 = 0 To DTSaleDetails.Rows.Count - 1
                            curPrice4 = Format(DTSaleDetails.Rows(iCount4)("Total Cost"), "0.00")

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostAccName") & ",,," & (curPrice4 - (curPrice4 * 2)) & ",,Credit Memo No Tax,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,,,,,,,,,,,,,,,,,,,,,,,," _
                                                        & vbNewLine _
                                                        & "SPL," & strInvNo & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTSaleDetails.Rows(iCount4)("CostGoodsSoldName") & ",,," & curPrice4 & ",,Credit Memo No Tax,N,,," _
                                                        & DTSaleDetails.Rows(iCount4)("Name") & ",,N,N,,,,,,,,,,,,,,,,,,,,,,,," _
                                                        & vbNewLine, True)
                        Next

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "ENDTRNS,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," & vbNewLine, True)
                        PrgsBar.PerformStep()
                        Application.DoEvents()
                    End If
                Next iCount
            End With
        End If

        'Ecrire Achat 
        With grdCom
            If .RowCount <> 0 Then
                Try
                    ' Purchases and returns share one header pair with a shorter field list that
                    ' ends in DUEDATE and TERMS.
                    My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,ADDR5,DUEDATE,TERMS" & vbNewLine & "!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,REIMBEXP,SERVICEDATE,OTHER2" & vbNewLine, True)
                Catch ex As Exception
                    MsgBox("Folder C:\QuickBooks\Import Does not Exist, you have to created first")
                    blnExportFailed = True
                    Exit Sub
                End Try

                Dim strInvNo As String

                Dim strInvYear As String
                Dim strType As String
                Dim strFormated As String
                Dim DblTOtal As Double
                Dim dteDate As Date

                For iCount = 0 To .RowCount - 1
                    If .Rows(iCount).Cells("Export").Value = True Then

                        ' InvNo and InvYear are held as strings here and convert back to Integer
                        ' when passed to FillDTComDetails.
                        strInvNo = .Rows(iCount).Cells("InvNo").Value
                        strInvYear = .Rows(iCount).Cells("InvYear").Value
                        strType = .Rows(iCount).Cells("Type").Value
                        strFormated = .Rows(iCount).Cells("Inv No").Value
                        dteDate = .Rows(iCount).Cells("Date").Value
                        DblTOtal = .Rows(iCount).Cells("Total").Value

                        ' The sign of the document's Total picks BILL REFUND for a negative total
                        ' and BILL otherwise.
                        If DblTOtal < 0 Then
                            strTypeCashCredit = "BILL REFUND"
                        Else
                            strTypeCashCredit = "BILL"
                        End If

                        ' The TRNS amount is the negated Total (500 becomes -500) on account key
                        ' k. DOCNUM is "No/Year - Reference", and CLEAR and TOPRINT are N. DUEDATE
                        ' is one calendar month after the date, which DateAdd moves to the last
                        ' day of a shorter month when needed, with terms Net 30.
                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!ENDTRNS,,,,,,,,,,,,,," & vbNewLine _
                        & "TRNS," & strFormated & "," & strTypeCashCredit _
                        & "," & dteDate.Date & "," & GetAccountName(k) & "," & .Rows(iCount).Cells("Supplier").Value & ",," & (DblTOtal - (DblTOtal * 2)) & "," & strFormated & " - " & .Rows(iCount).Cells("Reference").Value & ",," & "N" & "," & "N" _
                        & ",," & DateAdd(DateInterval.Month, 1, dteDate.Date) & ",Net 30" & vbNewLine, True)

                        ' Must run before the loop below: it refills DTComDetails for this
                        ' document with the rounding difference already moved onto the largest
                        ' row.
                        Call FillDTComDetails(strInvNo, strInvYear, strType)

                        ' One SPL line per product type, with a positive cost on its account.
                        ' After the adjustment these sum to the Total, so the transaction
                        ' balances: -220.99 + 170.99 + 50.00 = 0.
                        For ixy As Integer = 0 To DTComDetails.Rows.Count - 1

                            My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "SPL," & strFormated & "," & strTypeCashCredit _
                                                        & "," & dteDate.Date & "," & DTComDetails.Rows(ixy)("CostAccName") & ",,," & DTComDetails.Rows(ixy)("Cost") & "," & strFormated & " - " & .Rows(iCount).Cells("Reference").Value & ",," & "N" _
                                                        & ",," & "NOTHING,0/0/0," _
                                                        & vbNewLine, True)
                        Next

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "ENDTRNS,,,,,,,,,,,,,," & vbNewLine, True)

                        PrgsBar.PerformStep()
                        Application.DoEvents()
                    End If
                Next

            End If
        End With

        PrgsBar.visible = False
    End Sub
    ''' <summary>
    ''' Writes each ticked purchase or return as a single TRNS line and a single SPL line with no
    ''' per-type split. TRNS carries the negated Total on key 4 and SPL the Total on key 3. It
    ''' appends to the file after its own header pair, without deleting the file first or touching
    ''' blnExportFailed.
    ''' </summary>
    Private Sub ExportComRetOld()

        With grdCom
            If .RowCount <> 0 Then

                Try
                    My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,ADDR5,DUEDATE,TERMS" & vbNewLine & "!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,REIMBEXP,SERVICEDATE,OTHER2" & vbNewLine, True)
                Catch ex As Exception
                    MsgBox("Folder C:\QuickBooks\Import Does not Exist, you have to created first")
                    Exit Sub
                End Try

                Dim iCount As Integer
                Dim strFormated As String
                Dim DblTOtal As Double
                Dim dteDate As Date
                Dim strTypeCashCredit As String

                For iCount = 0 To .RowCount - 1
                    If .Rows(iCount).Cells("Export").Value = True Then

                        strFormated = .Rows(iCount).Cells("Inv No").Value
                        dteDate = .Rows(iCount).Cells("Date").Value
                        DblTOtal = .Rows(iCount).Cells("Total").Value

                        If DblTOtal < 0 Then
                            strTypeCashCredit = "BILL REFUND"
                        Else
                            strTypeCashCredit = "BILL"
                        End If

                        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Import.iif", "!ENDTRNS,,,,,,,,,,,,,," & vbNewLine _
                        & "TRNS," & strFormated & "," & strTypeCashCredit _
                        & "," & dteDate.Date & "," & GetAccountName(4) & "," & .Rows(iCount).Cells("Supplier").Value & ",," & (DblTOtal - (DblTOtal * 2)) & "," & .Rows(iCount).Cells("Reference").Value & ",," & "N" & "," & "N" _
                        & ",," & DateAdd(DateInterval.Month, 1, dteDate.Date) & ",Net 30" & vbNewLine _
                        & "SPL," & strFormated & "," & strTypeCashCredit _
                        & "," & dteDate.Date & "," & GetAccountName(3) & ",,," & DblTOtal & ",,,N" _
                        & ",," & "NOTHING,0/0/0," _
                        & vbNewLine _
                        & "ENDTRNS,,,,,,,,,,,,,," & vbNewLine _
                        , True)

                        PrgsBar.PerformStep()

                        Application.DoEvents()
                    End If
                Next

            End If
        End With

        PrgsBar.visible = False

    End Sub
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If MessageBox.Show("Are You Sure You Want To Export Data?" & vbNewLine & "Note: When Invoice Exported, you can not Modify it anymore", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Checked before the culture switch, so an empty selection changes nothing.
            If CountSelectInvoices() = 0 Then Exit Sub
            ' The file is written with invariant number and date formats whatever the machine culture.
            Dim ciSaved As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            Try
                ExportTRNStoIIFfileNew()
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = ciSaved
            End Try
            ' A failed file step leaves the ExprtAcc flags untouched and the form open.
            If blnExportFailed = True Then Exit Sub
            ' Flags are set only from the not-exported view; exporting already-exported rows just
            ' writes the file again.
            If RbtnNotExported.Checked = True Then
                ' Cash sales are flagged per calendar day, because the summary grid has no
                ' per-bill key.
                UpdateSalesCash(1)
                Call InsertDataTableToSQLTable(DTSaleCredit, "Bill", 1, "S")
                ' The first call strips DTComTitle to its key columns and the second finds it
                ' already stripped. The Type filter lets each call flag only its own kind: 'P'
                ' rows in ComTitle, 'R' rows in RetTitle.
                Call InsertDataTableToSQLTable(DTComTitle, "Com", 1, "P")
                Call InsertDataTableToSQLTable(DTComTitle, "Ret", 1, "R")
            End If
            ' Hiding fires VisibleChanged, which clears blnGridsLoaded before the message and the
            ' close.
            Me.Hide()
        Else
            Exit Sub
        End If

        MsgBox("All Selected Invoices has been Exported Successfully")

        Me.Close()
    End Sub

    Private Sub btnRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelease.Click
        If MessageBox.Show("Are You Sure You Want To Release Invoices?" & vbNewLine & "Note: When Invoice Released, you can Modify it ", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If CountSelectInvoices() = 0 Then Exit Sub

            ' Runs the same updates with 0 and writes no file. The button is visible only in the
            ' exported view, so the ticked rows are exported ones.
            UpdateSalesCash(0)
            Call InsertDataTableToSQLTable(DTSaleCredit, "Bill", 0, "S")
            Call InsertDataTableToSQLTable(DTComTitle, "Com", 0, "P")
            Call InsertDataTableToSQLTable(DTComTitle, "Ret", 0, "R")
            Me.Hide()
        Else
            Exit Sub
        End If

        MsgBox("All Selected Invoices has been Released Successfully")

        Me.Close()
    End Sub
    ''' <summary>
    ''' Counts ticked rows across all three grids, so a cash day split over several client rows
    ''' counts once per ticked row, and warns when there are none. It returns an untyped Object
    ''' holding a Double, which callers compare with 0.
    ''' </summary>
    Private Function CountSelectInvoices()
        Dim iCount As Integer
        Dim iCount2 As Integer
        Dim iCount3 As Integer
        Dim LimitCount As Double = 0

        With grdSalesCash
            For iCount = 0 To .RowCount - 1
                If .Rows(iCount).Cells("Export").Value = True Then
                    LimitCount += 1
                End If
            Next
        End With

        With grdSalesCredit
            For iCount2 = 0 To .RowCount - 1
                If .Rows(iCount2).Cells("Export").Value = True Then
                    LimitCount += 1
                End If
            Next
        End With

        With grdCom
            For iCount3 = 0 To .RowCount - 1
                If .Rows(iCount3).Cells("Export").Value = True Then
                    LimitCount += 1
                End If
            Next
        End With

        If LimitCount = 0 Then
            MsgBox("You have to Select Invoice First")
        End If
        Return LimitCount

    End Function
    ''' <summary>
    ''' Sets ExprtAcc on every cash bill of each ticked row's calendar day. Several ticked rows of
    ''' one day repeat the same update with no further effect. The connection is opened once for the
    ''' loop, so it must be closed on entry.
    ''' </summary>
    Private Sub UpdateSalesCash(ByVal intVal As Integer)
        Dim SqlCmd As New SqlCommand

        SqlCmd.Connection = objConn
        objConn.Open()

        Dim iCount As Integer
        With grdSalesCash
            For iCount = 0 To .RowCount - 1
                If .Rows(iCount).Cells("Export").Value = True Then
                    With SqlCmd
                        .CommandText = "Update BillTitle Set ExprtAcc = @Val WHERE CAST(CONVERT(char, BillDate, 112) AS DateTime) = @Date AND COALESCE(Credit,0) = 0 "
                        ' One command is reused for every row, so its parameters are cleared each
                        ' pass.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date", grdSalesCash.Rows(iCount).Cells("Date").Value)
                        .Parameters.AddWithValue("@Val", intVal)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try
                    End With
                End If
            Next
        End With

        objConn.Close()

    End Sub
    ''' <summary>
    ''' Sets ExprtAcc row by row for the ticked rows of any grid with InvNo and InvYear columns.
    ''' StrTabName is the prefix of the Title table and its key columns, so "Bill" gives BillTitle,
    ''' BillNo and BillYear. Rows whose tick is DBNull are skipped.
    ''' </summary>
    Private Sub UpdateInvoicesOld(ByVal pValue As Integer, ByRef pGrd As DataGridView, ByVal StrTabName As String)

        If pGrd.RowCount = 0 Then Exit Sub
        Dim iCount, iCount1 As Integer
        Dim intSelected As Integer = 0
        For iCount = 0 To pGrd.RowCount - 1
            If pGrd.Rows(iCount).Cells("Export").Value IsNot DBNull.Value Then
                If pGrd.Rows(iCount).Cells("Export").Value = True Then
                    intSelected += 1
                End If
            End If
        Next

        ' The bar is configured and shown only when more than one row is ticked.
        If intSelected > 1 Then
            With PrgsBar
                .Minimum = 0
                .Maximum = intSelected
                .Value = 1
                .Step = 1
            End With

            With PrgsBar
                .Visible = True
            End With
        End If

        Dim SqlCmd As New SqlCommand

        SqlCmd.Connection = objConn
        objConn.Open()
        For iCount1 = 0 To pGrd.RowCount - 1
            If pGrd.Rows(iCount1).Cells("Export").Value IsNot DBNull.Value Then
                If pGrd.Rows(iCount1).Cells("Export").Value = True Then
                    With SqlCmd
                        .CommandText = "UPDATE " & StrTabName & "Title SET ExprtAcc = @Val WHERE " & StrTabName & "No = @InvNo AND " & StrTabName & "Year = @InvYear "
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Val", pValue)
                        .Parameters.AddWithValue("@InvNo", pGrd.Rows(iCount1).Cells("InvNo").Value)
                        .Parameters.AddWithValue("@InvYear", pGrd.Rows(iCount1).Cells("InvYear").Value)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try

                    End With
                    PrgsBar.PerformStep()
                    Application.DoEvents()
                End If
            End If
        Next
        objConn.Close()
        PrgsBar.Visible = False

    End Sub

    ''' <summary>
    ''' Fires whenever the export-state choice changes. Unchecking a select-all box that was checked
    ''' runs its handler, which unticks that grid's rows before the reload. FillGrdSalesGroupTitle
    ''' turns details back on, so both detail grids then load for the current rows, and the date
    ''' arguments are replaced by grid values.
    ''' </summary>
    Private Sub RbtnExported_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnExported.CheckedChanged
        ShowDetails = False
        ckBxSelectAllDates.Checked = False
        ckBxSelectAllCreditInv.Checked = False
        ckBxSelectAllPurchases.Checked = False
        FillGrdSalesCredit()
        FillGrdSalesGroupTitle(True)
        FillGrdSalesGroupDetails(True, Now.Date, 0, 0, True)
        FillGrdSalesSettl(True, Now.Date, 0, 0, True, True)
        FillGrdCom()
    End Sub

    ''' <summary>
    ''' Sets every Export cell of the cash summary grid; 1 and 0 are stored in the bit column as
    ''' True and False.
    ''' </summary>
    Private Sub ckBxSelectAllSales_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSelectAllDates.CheckedChanged

        Dim iCount As Integer
        With grdSalesCash
            For iCount = 0 To .RowCount - 1
                If ckBxSelectAllDates.Checked = True Then
                    .Rows(iCount).Cells("Export").Value = 1
                Else
                    .Rows(iCount).Cells("Export").Value = 0
                End If
            Next
        End With

    End Sub
    ''' <summary>
    ''' Same as the cash grid's select-all, applied to grdCom.
    ''' </summary>
    Private Sub ckBxSelectAllPurchases_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSelectAllPurchases.CheckedChanged
        Dim iCount As Integer
        With grdCom
            For iCount = 0 To .RowCount - 1
                If ckBxSelectAllPurchases.Checked = True Then
                    .Rows(iCount).Cells("Export").Value = 1
                Else
                    .Rows(iCount).Cells("Export").Value = 0
                End If
            Next
        End With

    End Sub
    ''' <summary>
    ''' Flags the ticked rows of one kind in bulk. It empties InvNoYear, copies Export, InvNo,
    ''' InvYear and Type into it, then updates the prefix's Title table through a join on number and
    ''' year where Export = 1 and Type matches. The other columns are removed from pDT itself, so
    ''' the caller's table loses them.
    ''' </summary>
    Private Sub InsertDataTableToSQLTable(ByVal pDT As DataTable, ByVal pSqlTableName As String, ByVal intValue As Integer, ByVal pStrType As String)
        '**** NOTES  ****
        '1/ You must create table InvNoYear in SQL 
        Dim sqlCmd As New SqlCommand("DELETE FROM InvNoYear", objConn)
        ' InvNoYear is emptied before the empty check, so a call with no rows leaves it empty and
        ' flags nothing.
        objConn.Open()
        sqlCmd.ExecuteNonQuery()
        objConn.Close()

        If pDT.Rows.Count = 0 Then Exit Sub

        Dim i As Integer
        ' The bound of 2 is fixed when the loop starts and i steps back after each removal, so
        ' index 1 is emptied until InvNo arrives there. Export, Inv No, Date, Client, Total,
        ' InvNo, InvYear, Type ends as Export, InvNo, InvYear, Type. Type is kept only because the
        ' loop stops at index 2, so the key columns must come in that order; an already-stripped
        ' table passes through unchanged.
        For i = 0 To 2
            If pDT.Columns(i).ColumnName = "Export" Or pDT.Columns(i).ColumnName = "InvNo" Or pDT.Columns(i).ColumnName = "InvYear" Or pDT.Columns(i).ColumnName = "Type" Then
            Else
                pDT.Columns.Remove(pDT.Columns(i).ColumnName)
                i = i - 1
            End If
        Next

        ' No column mappings are added, so SqlBulkCopy copies by position, and InvNoYear's columns
        ' must follow the same order.
        Dim bulkCopy As New SqlBulkCopy(objConn, SqlBulkCopyOptions.Default, Nothing)
        bulkCopy.DestinationTableName = "InvNoYear"
        ' A batch size equal to the row count sends all rows in one batch.
        bulkCopy.BatchSize = pDT.Rows.Count
        objConn.Open()
        Try
            bulkCopy.WriteToServer(pDT)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objConn.Close()
        End Try

        bulkCopy.Close()

        Try
            ' The prefix is spliced into table and column names, so "Ret" gives RetTitle, RetNo
            ' and RetYear. Only staged rows that are ticked and of the requested Type are updated.
            sqlCmd = New SqlCommand("UPDATE " & pSqlTableName & "Title SET ExprtAcc = @Val FROM " & _
                                    pSqlTableName & "Title INNER JOIN InvNoYear ON " & pSqlTableName & "No = InvNo AND " & pSqlTableName & "Year = InvYear " & _
                                    "WHERE Export = 1 AND Type = @Type", objConn)
            sqlCmd.Parameters.AddWithValue("@Val", intValue)
            sqlCmd.Parameters.AddWithValue("@Type", pStrType)
            objConn.Open()
            sqlCmd.ExecuteNonQuery()
            objConn.Close()

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Clicking either sales grid turns the detail gate back on.
    ''' </summary>
    Private Sub grdSalesCash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSalesCash.Click
        ShowDetails = True
    End Sub

    Private Sub grdSalesCredit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSalesCredit.Click
        ShowDetails = True
    End Sub
    Private Sub ckBxSelectAllCreditInv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSelectAllCreditInv.CheckedChanged

        Dim iCount As Integer
        With grdSalesCredit
            For iCount = 0 To .RowCount - 1
                If ckBxSelectAllCreditInv.Checked = True Then
                    .Rows(iCount).Cells("Export").Value = 1
                Else
                    .Rows(iCount).Cells("Export").Value = 0
                End If
            Next
        End With

    End Sub

    Private Sub grdSalesCash_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdSalesCash.RowPrePaint

    End Sub
    Private Sub grdSalesCredit_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdSalesCredit.RowPrePaint

    End Sub

    Private Sub grdCom_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdCom.RowPrePaint

    End Sub
End Class
