Imports System.Data.SqlClient

''' <summary>
''' A form that shows how one product's weighted average purchase cost develops over time, or
''' compares each sales day's cost with the average in force on that day. It can also store the
''' latest average in Stock. Load fills in stock mode, and the radio handler refills in either mode.
''' Each fill sets LastAvgCost, which btnFix_Click passes to UpdateCost. ProdNumber must be set
''' before the form loads, since every query filters on it.
''' </summary>
Public Class CostDiff

    ''' <summary>
    ''' The adapter is reused by every fill, and its SelectCommand is replaced each time.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    ''' <summary>
    ''' Stays False until Load's first fill completes; the radio handler ignores events until then.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False

    Public ProdNumber As Integer
    ''' <summary>
    ''' The final average from the latest fill, in the currency whose CurrNo is 1. It is the only
    ''' value UpdateCost writes.
    ''' </summary>
    Dim LastAvgCost As Double = 0

    ''' <summary>
    ''' Escape always returns True, so the base class never handles it, even when the button caption
    ''' differs. All other keys go to the base.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            ' Escape acts only while the Close button keeps its "&Close" caption.
            If btnClose.Text = "&Close" Then btnClose.PerformClick()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds one T-SQL batch for ProdNumber, runs it through DA into a new DT, and binds the grid.
    ''' Afterwards it sets the count, the last average and the Fix to state, then applies the layout
    ''' for the checked mode.
    ''' </summary>
    Private Sub FillGrd(ByVal ProdNumber As Integer, ByVal IsSales As Boolean)

        ' Cleared first so that an empty or failed result cannot keep the previous mode's average
        ' for Fix to.
        LastAvgCost = 0

        ' The batch first gathers every stock movement of the product in vAll. Inventory counts,
        ' purchases and production output enter with positive quantity. Returns, sales, production
        ' consumption and destruction enter as negative quantity. vQtyInOut then moves positive
        ' days into Debit and negative days into Credit as a positive amount. A day whose quantity
        ' sums to exactly 0 matches neither filter and disappears. vAllDeditCredit numbers the
        ' rows by date and then TypeNo, so movements on the same day keep the order of their type
        ' numbers.
        With DA
            ' vAllBalance joins each row to every row numbered at or before it, so Stock is the
            ' running Debit minus Credit including the row itself. Only purchase rows (TypeNo 2)
            ' are kept, and they are renumbered from 1 as Idd. On insert, Stock minus Qty gives
            ' the stock held just before that purchase. For example, 5 on hand followed by a
            ' purchase of 15 gives a running 20, and 20 - 15 = 5 is stored.
            .SelectCommand = New SqlCommand

            ' The WHILE loop walks the purchases in Id order and carries the average forward. Row
            ' 1 takes its own Cost and ignores any earlier stock. Each later row blends the
            ' previous average over the stock before it with the new purchase. With a previous
            ' average of 10, stock 5, and a purchase of 15 at 14, the result is (5*10 +
            ' 15*14)/(5+15) = 260/20 = 13. ToDate is the next purchase's date, so the last row's
            ' ToDate stays NULL.
            With .SelectCommand
                ' In stock mode the purchase rows are returned with the symbol of currency 1. In
                ' sales mode each bill day is matched to the purchase whose Date..ToDate range
                ' contains it, and the last range stays open because of the COALESCE. A bill on a
                ' purchase day falls in two ranges and yields one row per matching average. A bill
                ' before the first purchase matches none and gets AvgCost = Cost, so Diff is 0.
                ' Sale cost 12 against average 10 gives Diff 2.
                .Connection = objConn
                ' Each movement is summed per product and per calendar day, since style 112 drops
                ' the time. Its unit cost is weighted by quantity after line discount and header
                ' rate: cost 20, discount 10 and rate 1.5 give 20*90/100*1.5 = 27 per unit.
                .CommandText = "DECLARE @Code int " & _
                                   "SET @Code = " & ProdNumber & "  " & _
                               "DECLARE @tableTemp1 TABLE (Id int, ProdNumber int, Date Datetime, Type nvarchar(max), Qty decimal(18,2), Cost decimal(18,2), Stock decimal(18,2), AvgCost decimal(18,2), ToDate Datetime)  " & _
                               ";WITH vAll AS (  " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime) AS Date, 'Inventory' AS Type, 1 AS TypeNo,  " & _
                                         "SUM(a.Quantity) AS Qty, (SUM((a.Quantity*(a.Cost*(100-a.Discount)/100))*b.InvLowRate)/SUM(a.Quantity)) AS AvgCost  " & _
                                   "FROM " & GetAllArchivedYears("InvDetails") & " a INNER JOIN " & GetAllArchivedYears("InvTitle") & " b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear  " & _
                                                                                     "INNER JOIN Inventory c ON b.InventoryNo = c.InvNo  " & _
                                   "WHERE c.InvTypeNo = 1 AND a.Prodnumber = @Code  " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime)  " & _
                                   "  UNION ALL  " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.ComDate, 112) AS DateTime) AS Date, 'Purchase' AS Type, 2 AS TypeNo, " & _
                                         "SUM(a.Quantity) AS Qty, (SUM((a.Quantity*(a.Cost*(100-a.Discount)/100))*b.ComLowRate)/SUM(a.Quantity)) AS AvgCost " & _
                                   "FROM " & GetAllArchivedYears("ComDetails") & " a INNER JOIN " & GetAllArchivedYears("ComTitle") & " b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear  " & _
                                   "WHERE a.Prodnumber = @Code  " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.ComDate, 112) AS DateTime)  " & _
                                   "  UNION ALL  " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.RetDate, 112) AS DateTime) AS Date, 'Return' AS Type, 3 AS TypeNo,  " & _
                                         "SUM(a.Quantity*-1) AS Qty, (SUM(((a.Quantity*-1)*(a.Cost*(100-a.Discount)/100))*b.RetLowRate)/SUM((a.Quantity*-1))) AS AvgCost " & _
                                   "FROM " & GetAllArchivedYears("RetDetails") & " a INNER JOIN " & GetAllArchivedYears("RetTitle") & " b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear  " & _
                                   "WHERE a.Prodnumber = @Code  " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.RetDate, 112) AS DateTime)  " & _
                                   "  UNION ALL  " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.BillDate, 112) AS DateTime) AS Date, 'Sale' AS Type, 4 AS TypeNo, " & _
                                         "SUM(a.Quantity*-1) AS Qty, (SUM((a.Quantity*(a.Cost*(100-a.Discount)/100))*b.BillLowRate)/SUM(a.Quantity)) AS AvgCost " & _
                                   "FROM " & GetAllArchivedYears("BillDetails") & " a INNER JOIN " & GetAllArchivedYears("BillTitle") & " b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear  " & _
                                   "WHERE a.Prodnumber = @Code  " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.BillDate, 112) AS DateTime)  " & _
                                   "  UNION ALL   " & _
                                   "SELECT a.FormulaNo AS ProdNumber, CAST(CONVERT(char, a.InvDate, 112) AS DateTime) AS Date, 'Production' AS Type, 5 AS TypeNo,  " & _
                                         "SUM(a.Quantity) AS Qty, (SUM((a.Quantity*a.Cost)*a.InvRate)/SUM(a.Quantity)) AS AvgCost " & _
                                   "FROM ProdTitle a  " & _
                                   "WHERE a.FormulaNo = @Code   " & _
                                   "GROUP BY a.FormulaNo, CAST(CONVERT(char, a.InvDate, 112) AS DateTime)              " & _
                                   "  UNION ALL    " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime) AS Date, 'Production' AS Type, 6 AS TypeNo,  " & _
                                         "SUM(a.Quantity*-1) AS Qty, (SUM(((a.Quantity*-1)*a.Cost)*b.InvRate)/SUM(a.Quantity)) AS AvgCost " & _
                                   "FROM ProdDetails a INNER JOIN ProdTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear   " & _
                                   "WHERE a.ProdNumber = @Code   " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.InvDate, 112) AS DateTime)  " & _
                                   "  UNION ALL  " & _
                                   "SELECT a.ProdNumber, CAST(CONVERT(char, b.DesDate, 112) AS DateTime) AS Date, 'Destruction' AS Type, 7 AS TypeNo, " & _
                                         "SUM(a.Quantity*-1) AS Qty, (SUM((a.Quantity*a.Cost)*b.DesLowRate)/SUM(a.Quantity)) AS AvgCost   " & _
                                   "FROM DesDetails a INNER JOIN DesTitle b ON a.DesNo = b.DesNo AND a.DesYear = b.DesYear  " & _
                                   "WHERE a.Prodnumber = @Code  " & _
                                   "GROUP BY a.ProdNumber, CAST(CONVERT(char, b.DesDate, 112) AS DateTime))  " & _
                                 " ,vQtyInOut AS (  " & _
                                   "SELECT ProdNumber, Date, TypeNo, Type, Qty AS Debit, 0.00 AS Credit, AvgCost  " & _
                                   "FROM vAll  " & _
                                   "WHERE Qty > 0  " & _
                                    "  UNION ALL  " & _
                                   "SELECT ProdNumber, Date, TypeNo, Type, 0.00 AS Debit, (Qty*-1) AS Credit, AvgCost  " & _
                                   "FROM vAll  " & _
                                   "WHERE Qty < 0)  " & _
                                 " ,vAllDeditCredit AS ( " & _
                                   "SELECT ROW_NUMBER() OVER(ORDER BY ProdNumber, Date, TypeNo) AS Id, ProdNumber, Date, TypeNo, Type, Debit, Credit, AvgCost " & _
                                   "FROM vQtyInOut WHERE Prodnumber = @Code) " & _
                                   " ,vAllBalance AS (  " & _
                                   "SELECT ROW_NUMBER() OVER(ORDER BY a.ProdNumber, a.Date, a.TypeNo) AS Idd, a.Id, a.ProdNumber, a.Date,  " & _
                                          "a.TypeNo, a.Type, a.Debit AS Qty, a.Credit, SUM(b.Debit - b.Credit) AS Stock, a.AvgCost AS Cost, 0.00 AS AvgCost       " & _
                                   "FROM vAllDeditCredit a LEFT OUTER JOIN vAllDeditCredit b ON b.Id <= a.Id " & _
                                   "WHERE a.TypeNo = 2 " & _
                                   "GROUP BY a.Id, a.ProdNumber, a.Date, a.TypeNo, a.Type, a.Id, a.Debit, a.Credit, a.AvgCost)  " & _
                               "INSERT INTO @tableTemp1 (Id, ProdNumber, Date, Type, Qty, Cost, Stock, AvgCost) " & _
                               "SELECT a.Idd, a.ProdNumber, a.Date, a.Type, a.Qty, a.Cost, COALESCE(a.Stock - a.Qty,0) AS Stock, 0.00 AS AvgCost " & _
                               "FROM vAllBalance a LEFT OUTER JOIN vAllBalance b ON a.Idd = b.Idd+1  " & _
                               "DECLARE @id INT " & _
                               "SET @id = 1 " & _
                               "DECLARE @AvgCost decimal(18,2) " & _
                               "SET @AvgCost = 0.00 " & _
                               "DECLARE @ToDate datetime  " & _
                               "WHILE (@id <=(SELECT MAX(Id) FROM @tableTemp1)) " & _
                               "BEGIN " & _
                               "	SET @AvgCost = (CASE WHEN @id = 1 THEN (SELECT Cost FROM @tableTemp1 WHERE Id = @id)  " & _
                               "	                                  ELSE CONVERT(decimal(18,2),  " & _
                               "					  		  ((((SELECT Stock FROM @tableTemp1 WHERE Id = @id) " & _
                               "					  		    *(SELECT AvgCost FROM @tableTemp1 WHERE Id = @id-1))+(SELECT Qty*Cost FROM @tableTemp1 WHERE Id = @id)) " & _
                               "					  		    /(SELECT Qty+Stock FROM @tableTemp1 WHERE Id = @id)))					   " & _
                               "					  		   " & _
                               "					  END)     " & _
                               "   SET @ToDate = (SELECT Date FROM @tableTemp1 WHERE Id = @id+1)  " & _
                               "    " & _
                               "    UPDATE @tableTemp1 SET AvgCost = @AvgCost, ToDate = @ToDate WHERE Id = @id " & _
                               "    SET @id = @id + 1 " & _
                               "END  " & _
                               IIf(IsSales = False, "SELECT Id, ProdNumber, Date, Type, Qty, Cost, Stock, AvgCost, (SELECT TOP 1 CurrSymb FROM Currencys WHERE CurrNo = 1) AS Curr FROM @tableTemp1 ORDER BY Id ", _
                                                      " SELECT CAST(CONVERT(char, b.BillDate, 112) AS DateTime) AS Date, a.ProdNumber, 'Sales' AS Type, " & _
                                                       "      AVG(a.Cost*b.BillLowRate) AS Cost, COALESCE(c.AvgCost,AVG(a.Cost*b.BillLowRate)) AS AvgCost, " & _
                                                       "	    AVG(a.Cost*b.BillLowRate) - COALESCE(c.AvgCost,AVG(a.Cost*b.BillLowRate)) AS Diff, (SELECT TOP 1 CurrSymb FROM Currencys WHERE CurrNo = 1) AS Curr " & _
                                                       "FROM " & GetAllArchivedYears("BillDetails") & " a LEFT OUTER JOIN " & GetAllArchivedYears("BillTitle") & " b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                                       "				    LEFT OUTER JOIN @tableTemp1 c ON CAST(CONVERT(char, b.BillDate, 112) AS DateTime) BETWEEN c.Date AND COALESCE(c.ToDate, CAST(CONVERT(char, b.BillDate, 112) AS DateTime))  " & _
                                                       "WHERE a.Prodnumber = @Code " & _
                                                       "GROUP BY CAST(CONVERT(char, b.BillDate, 112) AS DateTime), a.ProdNumber, c.AvgCost ") & ""
            End With

            ' When the query raises a SqlException, its message is shown and DT stays the new
            ' empty table. The grid then clears, Fix to is disabled, and both resize methods exit
            ' at their column check.
            Try
                ' A fresh table is needed because the two modes return different columns, and
                ' filling the old table would merge both sets.
                DT = New DataTable
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        ' Unbinding first drops the previous mode's columns, so the new binding generates columns
        ' that match the new result's schema.
        grd.DataSource = Nothing

        grd.DataSource = DT

        ' RowCount equals the data rows because users cannot add rows, so no new-row placeholder
        ' is counted.
        lblCount.Text = "Count: " & CDec(grd.RowCount).ToString("n0")

        ' Both result shapes carry AvgCost and Curr columns, so the same last-row read works in
        ' either mode. In sales mode the value is the average matched to the last sales row
        ' returned.
        If DT.Rows.Count <> 0 Then

            ' The last row supplies the value Fix to saves; later edits in the grid do not change
            ' it.
            LastAvgCost = CDbl(DT.Rows(DT.Rows.Count - 1)("AvgCost"))

            lblLastAvgCost.Text = LastAvgCost.ToString("n2") & " " & DT.Rows(DT.Rows.Count - 1)("Curr")

            ' Fix to is enabled here only for a positive average.
            btnFix.Enabled = (LastAvgCost > 0)

        Else
            ' With no rows LastAvgCost keeps the 0 set at the start of the fill, and there is
            ' nothing to save.
            btnFix.Enabled = False
        End If


        ' The layout follows the radio button, which must agree with the IsSales value used for
        ' this fill.
        If rbtnCostStock.Checked = True Then
            GrdResizeColumnsStock()
        Else
            GrdResizeColumnsSales()
        End If

    End Sub

    Private Sub CostDiff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Opens in stock mode, matching the designer default of rbtnCostStock.
        FillGrd(ProdNumber, False)

        ' Set after the first fill so radio changes during load do not query again.
        FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' Lays out the stock-mode result, where AvgCost is the only editable column.
    ''' </summary>
    Private Sub GrdResizeColumnsStock()

        ' No columns means nothing was loaded, and the named column lookups below would fail.
        If grd.Columns.Count = 0 Then Exit Sub

        With grd

            ' Stock layout widths sum to 100 percent of this base. With grid width 674 the base is
            ' 654, and Date gets 12% = 78.48, stored as 78.
            Dim ColSizing As Integer = .Width - 20

            ' Id is only the numbering the SQL loop relies on, and ProdNumber is the same on every
            ' row.
            .Columns("Id").Visible = False
            .Columns("ProdNumber").Visible = False

            With .Columns("Date")
                .ReadOnly = True
                .HeaderText = "Date"
                .Width = 12 * ColSizing / 100
                ' The SQL strips the time from each date, so a day-only format hides nothing.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Type")
                .ReadOnly = True
                .HeaderText = "Type"
                .Width = 33 * ColSizing / 100
            End With

            With .Columns("Qty")
                .ReadOnly = True
                .HeaderText = "Qty"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 10 * ColSizing / 100
                ' The table holds two decimals, but n0 shows quantities rounded to whole numbers.
                .DefaultCellStyle.Format = "n0"
            End With

            With .Columns("Cost")
                .ReadOnly = True
                .HeaderText = "Cost"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 15 * ColSizing / 100
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Stock")
                .ReadOnly = True
                .HeaderText = "Stock"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 10 * ColSizing / 100
                .DefaultCellStyle.Format = "n0"
            End With

            With .Columns("AvgCost")
                ' Edits here stay in the grid; LastAvgCost is read only when the grid is filled.
                .ReadOnly = False
                .HeaderText = "Avg Cost"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 15 * ColSizing / 100
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Curr")
                .ReadOnly = True
                .HeaderText = "Curr"
                .Width = 5 * ColSizing / 100
            End With


        End With

    End Sub

    ''' <summary>
    ''' Lays out the sales-mode result. That result has no Id column, and ProdNumber is not hidden
    ''' here, so it keeps its generated header and width.
    ''' </summary>
    Private Sub GrdResizeColumnsSales()

        If grd.Columns.Count = 0 Then Exit Sub

        With grd

            ' Sales layout widths sum to only 90 percent of the base.
            Dim ColSizing As Integer = .Width - 20

            With .Columns("Date")
                .ReadOnly = True
                .HeaderText = "Date"
                .Width = 12 * ColSizing / 100
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Type")
                .ReadOnly = True
                .HeaderText = "Type"
                .Width = 33 * ColSizing / 100
            End With

            With .Columns("Cost")
                .ReadOnly = True
                .HeaderText = "Cost"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 15 * ColSizing / 100
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("AvgCost")
                .ReadOnly = False
                .HeaderText = "Avg Cost"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 15 * ColSizing / 100
                .DefaultCellStyle.Format = "n2"
            End With

            ' Diff is Cost minus AvgCost, so it is positive when the day's sale cost is above the
            ' average in force.
            With .Columns("Diff")
                .ReadOnly = True
                .HeaderText = "Diff"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 10 * ColSizing / 100
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Curr")
                .ReadOnly = True
                .HeaderText = "Curr"
                .Width = 5 * ColSizing / 100
            End With


        End With

    End Sub

    ''' <summary>
    ''' Nothing is written unless the user answers Yes; answering No leaves the form open.
    ''' </summary>
    Private Sub btnFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFix.Click
        If MessageBox.Show("Are you sure you want to fix item's Cost in Stock?", "Fix Avg Cost", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The form closes only when UpdateCost returns True.
            If UpdateCost() Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes LastAvgCost into Stock for ProdNumber and returns True. On a SqlException it closes
    ''' the connection, shows the message and returns False, so the form stays open.
    ''' </summary>
    Private Function UpdateCost() As Boolean

        Dim cmd = New SqlCommand
        With cmd
            .Connection = objConn
            ' Every Stock row for the product is updated. AvgCostCurr 1 matches the CurrNo = 1
            ' whose symbol the grid shows.
            .CommandText = "UPDATE Stock SET AvgCost = @AvgCost, AvgCostCurr = @AvgCostCurr WHERE ProdNumber = @ProdNumber "
            With .Parameters
                ' AddWithValue infers each parameter type from the value it is given: Integer,
                ' Double and Integer here.
                .AddWithValue("@ProdNumber", ProdNumber)
                .AddWithValue("@AvgCost", LastAvgCost)
                .AddWithValue("@AvgCostCurr", 1)
            End With
            ' The connection is opened explicitly for ExecuteNonQuery, while the adapter in
            ' FillGrd opens and closes it itself.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' The connection is closed before the message box, so it is not held open while
                ' the dialog waits.
                objConn.Close()
                MsgBox(ex.Message)
                Return False
            End Try
            objConn.Close()
        End With

        Return True

    End Function

    ''' <summary>
    ''' One handler covers both directions, because unchecking Cost in Sales also raises its
    ''' CheckedChanged.
    ''' </summary>
    Private Sub rbtnCostSales_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnCostSales.CheckedChanged
        ' CheckedChanged events raised before Load finishes are ignored, because Load's own
        ' stock-mode fill already covers the initial state.
        If FormFinishLoad Then
            If rbtnCostSales.Checked = True Then
                FillGrd(ProdNumber, True)
            Else
                FillGrd(ProdNumber, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty handler stops the grid from showing its default error dialog for values it cannot
    ''' format or parse.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub
End Class
