' Builds a movement summary by running one SQL query for each checked transaction type (sales,
' purchases, returns, transfers, destructions and proformas) through the shared adapter DA. Every
' query appends its rows into one fresh DataTable, DT. The filter string strAll is built first and
' added to every query, while the date bounds and the target currency are passed as parameters. DT
' is then wrapped in DV, bound to grdListMove and formatted by column position. Finally its rows
' are scanned to fill the per-type amount totals and counts, and print and export are switched on
' only when rows came back.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

#Region "Procedures"

    ''' <summary>
    ''' Reads every filter from the form's controls and returns nothing. All output goes to DT, DV,
    ''' the grid, the total boxes and the buttons. If a fill fails, the sub shows the error message
    ''' and returns at once. The grid then keeps its previous binding, the totals and buttons keep
    ''' their earlier state, and the progress bar stays visible.
    ''' </summary>
    Private Sub FillListTitle()
        ' strAll is a field that keeps the clauses from the previous run. Without this reset, the
        ' AND conditions would pile up on each call.
        strAll = ""

        ' The supplier clause goes into strAll, which every enabled query shares. It is therefore
        ' left out whenever sales or destructions are selected, and in that case purchases and
        ' returns in the same run are not filtered by supplier either. Val turns the number box
        ' text into a number: text such as 'abc' gives a.SupNo = 0, and '12x' gives 12. The Is
        ' Nothing test checks the control reference, not its text.
        If ckBxSup.Checked And txtSup.Text <> "" And Not txtSupNo Is Nothing _
        And Not ckBxSales.Checked And Not ckBxDestructions.Checked Then
            strAll &= " AND a.SupNo = " & Val(txtSupNo.Text)
        End If

        ' Unlike the supplier clause, the employee clause reaches every enabled query, so each
        ' queried table must have an EmpNo column for its query to run.
        If ckBxEmp.Checked And txtEmp.Text <> "" And Not txtEmpNo Is Nothing Then
            strAll &= " AND a.EmpNo = " & Val(txtEmpNo.Text)
        End If

        ' ================
        '  set Progress
        ' ================
        PrgsBar.Minimum = 0
        ' The first PerformStep below puts the bar at 1 of 4, and each successful Fill adds one
        ' more step.
        PrgsBar.Maximum = 4
        PrgsBar.Value = 0
        PrgsBar.Step = 1
        PrgsBar.Visible = True
        PrgsBar.PerformStep()

        ' Every enabled query fills this one table, and Fill matches columns by name. Each SELECT
        ' must therefore keep the same ten aliases in the same order. Another alias would add a
        ' column, and another order would break the index-based grid formatting. pBelbeNor is read
        ' the same way in every query, so all of them name the counterparty column alike.
        DT = New System.Data.DataTable
        ' When this option is off, no query runs and DT has no columns or rows. The grid then
        ' binds to an empty view, column formatting is skipped, and the checked types show zero
        ' totals.
        If RBtnMovements.Checked Then
            With DA
                ' This one SqlCommand is reused by every block below. Each block overwrites the
                ' connection, timeout, text and parameters before its fill, so the blocks work in
                ' any combination of checked types.
                .SelectCommand = New SqlCommand

                ' ----------------------
                '  charger la vente
                ' ----------------------
                If ckBxSales.Checked Then
                    With .SelectCommand
                        .Connection = objConn
                        ' The timeout is in seconds, so each query may run for up to ten minutes
                        ' before Fill throws and the catch shows the message.
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        ' CONVERT style 112 turns the date into yyyymmdd text, and casting that
                        ' back to DateTime drops the time of day. A bill stamped in the evening of
                        ' the Date2 day thus becomes that day at midnight and still passes <=
                        ' @Date2, since the picker's Date is midnight too. When this option is off
                        ' the clause stays empty and every date is included, although the date
                        ' parameters are still sent.
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.BillDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.BillDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Number joins the number and the year, with LTRIM removing the padding
                        ' that STR adds: BillNo 15 and BillYear 24 give '15/24'. The INNER JOIN
                        ' keeps only bills whose client row exists. Amount converts the total into
                        ' the chosen currency. With a total of 100 and CurrRate2 of 1.5, @CurrNo =
                        ' 1 gives 150, and any other currency gives 100 / 1.5 = 66.67. A missing
                        ' rate row or a zero rate falls back to 1, which leaves the total
                        ' unchanged.
                        .CommandText = "      SELECT " & IIf(Not pBelbeNor, "'Sale'", "'Transaction'") & " AS 'Transaction', LTRIM(STR(a.BillNo)) + '/' + LTRIM(STR(a.BillYear)) AS Number, " & _
                                       "             b.ClientName AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', CAST(CONVERT(char(8), a.BillDate, 112) AS DateTime) AS Date, " & _
                                       "             a.BillTotalTTC AS Total, d.CurrSymb2 AS Currency, a.BillLowRate AS Rate, a.BillNo AS InvNo, a.BillYear AS InvYear, " & _
                                       "             (CASE WHEN @CurrNo = 1 " & _
                                       "                   THEN a.BillTotalTTC*COALESCE(d.CurrRate2,1) " & _
                                       "                   ELSE (a.BillTotalTTC/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 " & _
                                       "                                             THEN 1 " & _
                                       "                                             ELSE COALESCE(d.CurrRate2,1) " & _
                                       "                                         END)) " & _
                                       "              END) AS Amount " & _
                                       "      FROM   BillTitle a INNER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                                       "                         LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.BillCurrency = d.CurrNo2 " & _
                                       "      WHERE  a.BillNo <> 0 " & strRequestDate & strAll & " " & _
                                       IIf(ckSalesman.Checked And txtSalesmanNo.Text <> "", " AND a.ManNo = " & Val(txtSalesmanNo.Text), "") & " "

                        ' Clear is needed because the command is reused. Adding @Date1 again to a
                        ' collection that already holds it would send a duplicate variable name,
                        ' and SQL Server would reject the query. SelectedValue supplies the
                        ' currency number that the Amount expression compares with 1.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        ' Fill appends to DT rather than replacing its contents, which is how the
                        ' rows of every enabled type end up together in one table.
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If

                ' -------------------------
                '  charger l'achat
                ' -------------------------
                If ckBxPurchases.Checked Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.ComDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.ComDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Purchases join Suppliers with a LEFT OUTER JOIN, so an order whose
                        ' supplier row is missing still appears, with a null counterparty name. No
                        ' salesman clause is added here; only sales and proformas take one, under
                        ' different column names.
                        .CommandText = "      SELECT 'Purchase' AS 'Transaction', LTRIM(STR(a.ComNo)) + '/' + LTRIM(STR(a.ComYear)) AS Number, b.SupName AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', " & _
                                            "             CAST(CONVERT(char(8), a.ComDate, 112) AS DateTime) AS Date, " & _
                                            "             a.ComTotalTtc AS Total, d.CurrSymb2 AS Currency, a.ComLowRate AS Rate, a.ComNo AS InvNo, a.ComYear AS InvYear, " & _
                                            "             (CASE WHEN @CurrNo = 1 " & _
                                            "                   THEN a.ComTotalTtc*COALESCE(d.CurrRate2,1) " & _
                                            "                   ELSE (a.ComTotalTtc/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 " & _
                                            "                                             THEN 1 " & _
                                            "                                             ELSE COALESCE(d.CurrRate2,1) " & _
                                            "                                         END)) " & _
                                            "              END) AS Amount " & _
                                            "      FROM   ComTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo " & _
                                            "                        LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.ComCurrency = d.CurrNo2 " & _
                                            "      WHERE  a.ComNo <> 0 " & strRequestDate & strAll

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If

                ' ----------------
                '  charger le ret
                ' ----------------
                If ckBxReturns.Checked Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.RetDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.RetDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' Returns join Suppliers with an INNER JOIN, so unlike purchases, a return
                        ' whose supplier row is missing is dropped. The counterparty column holds
                        ' the supplier name whatever the alias says.
                        .CommandText = "      SELECT 'Return' AS 'Transaction', LTRIM(STR(a.RetNo)) + '/' + LTRIM(STR(a.RetYear)) AS Number, " & _
                                            "             b.SupName AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', CAST(CONVERT(char(8), a.RetDate, 112) AS DateTime) AS Date, " & _
                                            "             a.RetTotalTtc AS Total, d.CurrSymb2 AS Currency, a.RetLowRate AS Rate, a.RetNo AS InvNo, a.RetYear AS InvYear, " & _
                                            "             (CASE WHEN @CurrNo = 1 " & _
                                            "                   THEN a.RetTotalTTC*COALESCE(d.CurrRate2,1) " & _
                                            "                   ELSE (a.RetTotalTTC/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 " & _
                                            "                                             THEN 1 " & _
                                            "                                             ELSE COALESCE(d.CurrRate2,1) " & _
                                            "                                         END)) " & _
                                            "              END) AS Amount " & _
                                            "      FROM   RetTitle a INNER JOIN Suppliers b ON a.SupNo = b.SupNo " & _
                                            "                        LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.RetCurrency = d.CurrNo2 " & _
                                            "      WHERE  a.RetNo <> 0 " & strRequestDate & strAll

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If

                ' -------------------------
                '  charger le transfer
                ' -------------------------
                If ckBxTransfers.Checked Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.TrsDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.TrsDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' The counterparty text names both warehouses, for example 'From: Main To:
                        ' Shop'. Both warehouse joins are outer joins, so a transfer still appears
                        ' when a warehouse row is missing. Under SQL Server's default handling of
                        ' NULL with +, however, that missing name makes the whole counterparty
                        ' text NULL.
                        .CommandText = "SELECT 'Transfer' AS 'Transaction', LTRIM(STR(a.TrsNo)) + '/' + LTRIM(STR(a.TrsYear)) AS Number, " & _
                                       "       'From: ' +b.WareName + ' To: '+ c.WareName AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', CAST(CONVERT(char(8), a.TrsDate, 112) AS DateTime) AS Date, " & _
                                       "       a.TrsTotalTTC AS Total, d.CurrSymb2 AS Currency, a.TrsLowRate AS Rate, a.TrsNo AS InvNo, a.TrsYear AS InvYear, " & _
                                       "       (CASE WHEN @CurrNo = 1 " & _
                                       "             THEN a.TrsTotalTTC*COALESCE(d.CurrRate2,1) " & _
                                       "             ELSE (a.TrsTotalTTC/(CASE WHEN COALESCE(d.CurrRate2,1) = 0  " & _
                                       "                                       THEN 1  " & _
                                       "                                       ELSE COALESCE(d.CurrRate2,1)  " & _
                                       "                                  END))  " & _
                                       "        END) AS Amount  " & _
                                       "FROM   TrsTitle a LEFT OUTER JOIN Warehouse b ON a.WareNo1 = b.WareNo  " & _
                                       "                  LEFT OUTER JOIN Warehouse c ON a.WareNo2 = c.WareNo  " & _
                                       "                LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.TrsCurrency = d.CurrNo2  " & _
                                       "WHERE  a.TrsNo <> 0 " & strRequestDate & strAll

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If

                ' ----------------------
                '  charger la destruction
                ' ----------------------
                If ckBxDestructions.Checked Then
                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.DesDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.DesDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' A destruction has no counterparty, so an empty string fills that column
                        ' to keep the shared layout, and DesTitle is joined only to the rate view.
                        ' Its amount comes from DesTotal rather than a TTC total column.
                        .CommandText = "      SELECT 'Destruction' AS 'Transaction', LTRIM(STR(a.DesNo)) + '/' + LTRIM(STR(a.DesYear)) AS Number, " & _
                                            "             '' AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', CAST(CONVERT(char(8), a.DesDate, 112) AS DateTime) AS Date, " & _
                                            "             a.DesTotal AS Total, d.CurrSymb2 AS Currency, a.DesLowRate AS Rate, a.DesNo AS InvNo, a.DesYear AS InvYear, " & _
                                            "             (CASE WHEN @CurrNo = 1 " & _
                                            "                   THEN a.DesTotal*COALESCE(d.CurrRate2,1) " & _
                                            "                   ELSE (a.DesTotal/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 " & _
                                            "                                             THEN 1 " & _
                                            "                                             ELSE COALESCE(d.CurrRate2,1) " & _
                                            "                                         END)) " & _
                                            "              END) AS Amount " & _
                                            "      FROM   DesTitle a " & _
                                            "                      LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.DesCurrency = d.CurrNo2 " & _
                                            "      WHERE  a.DesNo <> 0 " & strRequestDate & strAll

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If

                ' ------------------------
                '  charger la proforma
                ' ------------------------
                If ckBxProforma.Checked Then
                    Dim strProfOrPresc As String = "Proforma"
                    ' The character at index 65 of pCurrentConfig picks the label: '1' gives
                    ' 'Prescription', and any other digit keeps 'Proforma'. The string must be at
                    ' least 66 characters long and hold a numeric character there. Otherwise
                    ' Substring or CDbl throws outside any Try, and the exception leaves this sub.
                    If CDbl(pCurrentConfig.Substring(65, 1)) = 1 Then strProfOrPresc = "Prescription"

                    With .SelectCommand
                        .Connection = objConn
                        .CommandTimeout = 600

                        Dim strRequestDate As String = ""
                        If rbtnRequestDate.Checked Then
                            strRequestDate &= " AND (CAST(CONVERT(char, a.ProformaDate, 112) AS DateTime) >= @Date1) " & _
                            " AND (CAST(CONVERT(char, a.ProformaDate, 112) AS DateTime) <= @Date2) "
                        End If

                        ' A proforma with ClientNo 0 shows the ClientName stored on the proforma
                        ' itself; any other shows the name from Clients. The LEFT OUTER JOIN keeps
                        ' proformas whose client row is missing, and here the salesman filter uses
                        ' SalesmanNo instead of ManNo.
                        .CommandText = "      SELECT '" & strProfOrPresc & "' AS 'Transaction', LTRIM(STR(a.ProformaNo)) + '/' + LTRIM(STR(a.ProformaYear)) AS Number, " & _
                                       "             (CASE WHEN a.ClientNo = 0 THEN a.ClientName ELSE b.ClientName END) AS 'Supplier\" & IIf(pBelbeNor, "Patient", "Client") & "', CAST(CONVERT(char(8), a.ProformaDate, 112) AS DateTime) AS Date, " & _
                                       "             a.ProformaTotalTtc AS Total, d.CurrSymb2 AS Currency, a.ProformaLowRate AS Rate, a.ProformaNo AS InvNo, a.ProformaYear AS InvYear, " & _
                                       "             (CASE WHEN @CurrNo = 1 " & _
                                       "                   THEN a.ProformaTotalTTC*COALESCE(d.CurrRate2,1) " & _
                                       "                   ELSE (a.ProformaTotalTTC/(CASE WHEN COALESCE(d.CurrRate2,1) = 0 " & _
                                       "                                             THEN 1 " & _
                                       "                                             ELSE COALESCE(d.CurrRate2,1) " & _
                                       "                                         END)) " & _
                                       "              END) AS Amount " & _
                                       "      FROM   ProformaTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                                       "                             LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) d ON a.ProformaCurrency = d.CurrNo2 " & _
                                       "      WHERE  a.ProformaNo <> 0 " & strRequestDate & strAll & " " & _
                                       IIf(ckSalesman.Checked And txtSalesmanNo.Text <> "", " AND a.SalesmanNo = " & Val(txtSalesmanNo.Text), "") & " "

                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                        .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                    End With

                    Try
                        .Fill(DT)
                        PrgsBar.PerformStep()
                    Catch ex As Exception
                        MsgBox(ex.Message()) : Exit Sub
                    End Try
                End If
            End With
        End If

        ' --------------------
        ' Linking to a Grid
        ' --------------------
        DV = New DataView(DT)
        ' DV wraps the new DT, which drops the previous run's view. The sort only orders the mixed
        ' types by date for display. It is skipped on an empty grid and has no effect on the sums
        ' below.
        grdListMove.DataSource = DV
        If grdListMove.RowCount <> 0 Then grdListMove.Sort(grdListMove.Columns("Date"), System.ComponentModel.ListSortDirection.Ascending)

        ' These three labels are blanked on every run and nothing in this sub fills them again.
        lblQty.Text = "" : lblCost.Text = "" : lblSales.Text = ""

        ' ------------------
        ' Edit Columns Grid
        ' ------------------
        If DT.Columns.Count <> 0 Then
        ' Columns are addressed by position. Index 0 is the type, 1 the number, 2 the
        ' counterparty, 3 the date, 4 the total and 5 the currency. Rate, InvNo, InvYear and
        ' Amount are hidden. The totals below still read Amount by name, which works on a hidden
        ' column.
        With grdListMove
            .Columns.Item(0).Width = 70
            .Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item(2).Width = 200
            ' The fixed dd/MM/yyyy pattern shows the day first whatever the user's regional date
            ' order is.
            .Columns.Item(3).Width = 120 : .Columns.Item(3).DefaultCellStyle.Format = "dd/MM/yyyy" : .Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' n2 shows two decimals with the current culture's separators, so 1234.5 appears as
            ' 1,234.50 under an English culture.
            .Columns.Item(4).Width = 100 : .Columns.Item(4).DefaultCellStyle.Format = "n2" : .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item(5).Width = 60 : .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Item(6).Visible = False
            .Columns.Item(7).Visible = False
            .Columns.Item(8).Visible = False
            .Columns.Item(9).Visible = False

            Dim myDataGridViewCellStyle As New DataGridViewCellStyle
            myDataGridViewCellStyle.BackColor = Color.LightCyan
            ' A new style object replaces the previous alternating style on every run.
            grdListMove.AlternatingRowsDefaultCellStyle = myDataGridViewCellStyle
        End With
        End If

        ' ---------------------
        '  totals by transaction type
        ' ----------------------
        Dim dblTotSCos As Double = 0 : Dim dblTotPCos As Double = 0 : Dim dblTotRCos As Double = 0
        ' The Cos variables sum the converted Amount for each type, while the plain Tot variables
        ' count rows and are kept as Double.
        Dim dblTotDCos As Double = 0 : Dim dblTotPrfCos As Double = 0 : Dim dblTotTCos As Double = 0

        Dim dblTotS As Double = 0 : Dim dblTotP As Double = 0 : Dim dblTotR As Double = 0
        Dim dblTotD As Double = 0 : Dim dblTotPrf As Double = 0 : Dim dblTotT As Double = 0

        ' The loop walks the grid's rows, which here are exactly DT's rows because DV has no
        ' filter. Cell values are compared with strings and added to Doubles through late binding.
        For i As Integer = 0 To grdListMove.RowCount - 1
            ' These labels must match the literals written by the SQL above. Sales come out as
            ' "Transaction" when pBelbeNor is set, and proformas as "Prescription" when the
            ' configuration asks for it. A label that matches nothing here is counted in no total.
            If grdListMove.Item("Transaction", i).Value = "Sale" _
            Or grdListMove.Item("Transaction", i).Value = "Transaction" Then
                dblTotSCos += grdListMove.Item("Amount", i).Value
                dblTotS += 1
            ElseIf grdListMove.Item("Transaction", i).Value = "Purchase" Then
                dblTotPCos += grdListMove.Item("Amount", i).Value
                dblTotP += 1
            ElseIf grdListMove.Item("Transaction", i).Value = "Return" Then
                dblTotRCos += grdListMove.Item("Amount", i).Value
                dblTotR += 1
            ElseIf grdListMove.Item("Transaction", i).Value = "Destruction" Then
                dblTotDCos += grdListMove.Item("Amount", i).Value
                dblTotD += 1
            ElseIf grdListMove.Item("Transaction", i).Value = "Proforma" Or grdListMove.Item("Transaction", i).Value = "Prescription" Then
                dblTotPrfCos += grdListMove.Item("Amount", i).Value
                dblTotPrf += 1
            ElseIf grdListMove.Item("Transaction", i).Value = "Transfer" Then
                dblTotTCos += grdListMove.Item("Amount", i).Value
                dblTotT += 1
            End If
        Next

        Dim strCurr As String = cboCurr.Text
        ' When the first character of pCurrentConfig is 0, the currency name is left off after
        ' every amount. That character must also be numeric, or CDbl throws.
        If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then strCurr = ""

        ' CDec allows n0 grouping, so 1200 rows show as 'Records: 1,200' under an English culture.
        txtTotItems.Text = "Records: " & CDec(grdListMove.RowCount).ToString("n0")

        ' Every type first gets its amount text, for example '1,234.50 EUR', and its Sale box is
        ' always emptied. The checks below then blank all three boxes of each unchecked type.
        txtTotSalesCost.Text = CDec(dblTotSCos).ToString("n2") & " " & strCurr
        txtTotSalesSale.Text = ""
        txtTotPurchasesCost.Text = CDec(dblTotPCos).ToString("n2") & " " & strCurr
        txtTotPurchasesSale.Text = ""
        txtTotReturnsCost.Text = CDec(dblTotRCos).ToString("n2") & " " & strCurr
        txtTotReturnsSale.Text = ""
        txtTotDestructionsCost.Text = CDec(dblTotDCos).ToString("n2") & " " & strCurr
        txtTotDestructionsSale.Text = ""
        txtTotProformasCost.Text = CDec(dblTotPrfCos).ToString("n2") & " " & strCurr
        txtTotProformasSale.Text = ""
        txtTotTransfersCost.Text = CDec(dblTotTCos).ToString("n2") & " " & strCurr
        txtTotTransfersSale.Text = ""

        ' A type that was not queried is shown blank rather than as zero. A checked type that
        ' returned no rows shows 'Sales: 0' and 0.00.
        If Not ckBxSales.Checked Then
            txtTotSalesQty.Text = "" : txtTotSalesCost.Text = "" : txtTotSalesSale.Text = ""
        Else
            txtTotSalesQty.Text = "Sales: " & dblTotS
        End If
        If Not ckBxPurchases.Checked Then
            txtTotPurchasesQty.Text = "" : txtTotPurchasesCost.Text = "" : txtTotPurchasesSale.Text = ""
        Else
            txtTotPurchasesQty.Text = "Purchases: " & dblTotP
        End If
        If Not ckBxReturns.Checked Then
            txtTotReturnsQty.Text = "" : txtTotReturnsCost.Text = "" : txtTotReturnsSale.Text = ""
        Else
            txtTotReturnsQty.Text = "Returns: " & dblTotR
        End If
        If Not ckBxDestructions.Checked Then
            txtTotDestructionsQty.Text = "" : txtTotDestructionsCost.Text = "" : txtTotDestructionsSale.Text = ""
        Else
            txtTotDestructionsQty.Text = "Destructions: " & dblTotD
        End If
        If Not ckBxProforma.Checked Then
            txtTotProformasQty.Text = "" : txtTotProformasCost.Text = "" : txtTotProformasSale.Text = ""
        Else
            ' The proforma count uses the checkbox's own caption, so the label follows whatever
            ' text that checkbox shows.
            txtTotProformasQty.Text = ckBxProforma.Text & ": " & dblTotPrf
        End If
        If Not ckBxTransfers.Checked Then
            txtTotTransfersQty.Text = "" : txtTotTransfersCost.Text = "" : txtTotTransfersSale.Text = ""
        Else
            txtTotTransfersQty.Text = "Transfers: " & dblTotT
        End If


        ' The buttons follow DT's rows, which match the grid here because DV is not filtered. An
        ' empty run disables both buttons.
        If DT.Rows.Count <> 0 Then
            btnPrint.Enabled = True : btnExport.Enabled = True
        Else
            btnPrint.Enabled = False : btnExport.Enabled = False
        End If

        ' The bar is hidden only when a run completes; an early return after a failed fill leaves
        ' it showing.
        PrgsBar.Visible = False
    End Sub

#End Region

End Class
