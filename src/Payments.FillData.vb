Imports MultiLibrary.AlvetraClass

Partial Public Class Payments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every payment's number and year into DTNoYear and rebinds the form's currency manager
    ''' to a view of it. Record browsing and ShowPosition then work over that full list.
    ''' </summary>
    Private Sub FillPayTitle()
        Dim objDA As New SqlClient.SqlDataAdapter

        ' Fill appends to existing rows, so the table is emptied first to avoid duplicates on
        ' reload.
        DTNoYear.Clear()

        With objDA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Ordered by year then number; the currency manager browses records in this order.
                .CommandText = "SELECT PayNo, PayYear " & _
                               "FROM PayTitle " & _
                               "ORDER BY PayYear, PayNo "
            End With
            Try
                ' On a database error the message is shown, and the view below is still built from
                ' whatever DTNoYear holds.
                .Fill(DTNoYear)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        DV = New DataView(DTNoYear)

        ' A new view and a new currency manager are made on each call, so the position starts
        ' afresh. btnClose_Click later moves it to Count - 1 to reach the newest payment.
        objCurrencyManager = Me.BindingContext(DV)

        ' With no payments at all, editing controls are turned off and the grids cleared. These
        ' assignments follow EnableButtons, so they hold whatever it sets.
        If DV.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            EnableButtons()
            btnPayTo.Enabled = False
            PanelPay.Enabled = False
            cboPayCurrency.Enabled = False
            txtPayDate.Enabled = False

            btnPaidAll.Enabled = False
            btnPaidNothing.Enabled = False

            grdDate.DataSource = Nothing
            grdDetailsUnpaid.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Loads the header of the payment named by txtPayNo and txtPayYear, so those boxes must hold
    ''' the wanted number before the call. The connection is opened and closed here by hand, unlike
    ''' the adapter fills, which open and close it themselves.
    ''' </summary>
    Private Sub FillPayTitleData()
        Dim objCommand As New SqlClient.SqlCommand
        Dim objDR As SqlClient.SqlDataReader

        With objCommand
            .Connection = objConn
            .CommandText = "SELECT a.SelectNo, a.PayTo, a.PayDate, " & _
                           "       a.PayCurrency, a.PayLowRate, a.PayTotal, a.PayVat, a.PayReference, a.PayNote, c.EmpName " & _
                           "FROM   PayTitle a LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                           "WHERE a.PayNo = @PayNo AND a.PayYear = @PayYear "

            .Parameters.AddWithValue("@PayNo", txtPayNo.Text)
            .Parameters.AddWithValue("@PayYear", txtPayYear.Text)
        End With

        Try
            objCommand.Connection.Open()
            objDR = objCommand.ExecuteReader
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            ' The connection is closed here too, so a failed read doesn't leave it open for the
            ' next query.
            objCommand.Connection.Close()
            Exit Sub
        End Try

        ' If no header matches, the fields keep whatever they showed before.
        Try
            If objDR.Read Then

                ' The employee comes from a left join, so a payment whose EmpNo has no match in
                ' Employees is still returned.
                lblEmpName.Text = "User: " & objDR("EmpName")

                txtPayDate.Value = objDR("PayDate")

                txtRate.Text = (CDec(objDR("PayLowRate"))).ToString("#,##0.00####")
                txtCompName.Text = objDR("PayTo")
                txtCompNo.Text = objDR("SelectNo")
                txtTotal.Text = (CDec(objDR("PayTotal"))).ToString("n2")
                txtVat.Text = (CDec(objDR("PayVat"))).ToString("n2")
                txtReference.Text = objDR("PayReference")
                txtPayNote.Text = objDR("PayNote")

                ' Setting SelectedValue can raise cboPayCurrency_SelectedValueChanged. That
                ' handler acts only in new or modify mode, so in browse mode the stored PayLowRate
                ' shown above stays on screen.
                cboPayCurrency.SelectedValue = objDR("PayCurrency")
            End If
        Finally
            ' Closing both in Finally releases the connection even when reading a field throws.
            objDR.Close()
            objCommand.Connection.Close()
        End Try
        ' Read after SelectedValue is set, so the label shows the loaded currency's text.
        lblLL1.Text = cboPayCurrency.Text
    End Sub

    ''' <summary>
    ''' Loads the invoice lines stored under one payment into grdDetailsPaid. Lines whose currency
    ''' is missing from Currencys drop out through the inner join.
    ''' </summary>
    Private Sub FillgrdPayDetails(ByVal pParaPayNo As Integer, ByVal pParaPayYear As Integer)
        ' A new table each time, so Fill does not add these rows to the previous payment's
        ' details.
        DTPayDetails = New DataTable()

        With DAPayDetails
            ' A new SelectCommand is built on each call because AddWithValue adds to the command's
            ' parameter list; reusing the old command would stack duplicate @PayNo and @PayYear
            ' parameters.
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select a.InvRef As Reference, a.InvDate AS Date, " & _
                               "       a.InvTotal AS Amount, a.InvPaid AS Paid, a.InvTotal - a.InvPaid AS Rest, a.InvNo, a.InvYear, " & _
                               "       b.CurrSymb AS Currency, a.InvType, b.CurrNo, a.LowRate " & _
                               "FROM   PayDetails a INNER JOIN Currencys b ON a.InvCurrency = b.CurrNo " & _
                               "WHERE  a.PayNo = @PayNo AND a.PayYear = @PayYear "

                .Parameters.AddWithValue("@PayNo", pParaPayNo)
                .Parameters.AddWithValue("@PayYear", pParaPayYear)
            End With
            Try
                ' On failure the message is shown and the grid is still bound, to the new empty
                ' table.
                .Fill(DTPayDetails)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
        grdDetailsPaid.DataSource = DTPayDetails

        ResizeColumns(grdDetailsPaid)
        ChangeRowsColor(False, grdDetailsPaid)
    End Sub

    Private Sub FillCboInvCurrency()

    End Sub

    ''' <summary>
    ''' Lists the payments of the supplier in txtCompNo in grdDate, newest first, then sizes the
    ''' columns to the grid width.
    ''' </summary>
    Private Sub FillGrdDate()
        DTPayDate = New DataTable()

        With DAPayDate
            ' Rebuilt on each call for the same reason as in FillgrdPayDetails: AddWithValue would
            ' otherwise pile up parameters on the reused adapter.
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Nbr joins number and year, e.g. PayNo 12, PayYear 24 gives "12/24". The outer
                ' join keeps payments whose currency is missing from Currencys.
                .CommandText = "Select LTRIM(Str(PayNo)) + '/' + LTRIM(Str(PayYear)) As 'Nbr', PayDate AS 'Date', PayTotal AS Total, CurrSymb AS 'Currency', PayNo, PayYear " & _
                               "FROM   PayTitle LEFT OUTER JOIN Currencys ON PayCurrency = CurrNo " & _
                               "WHERE SelectNo = @SelectNo AND SelectType = @SelectType Order By PayYear Desc, PayNo Desc "

                .Parameters.AddWithValue("@SelectNo", txtCompNo.Text)
                ' Same SelectType value that FillUnpaidInvoices passes as @TypeNo.
                .Parameters.AddWithValue("@SelectType", "3")
            End With
            Try
                .Fill(DTPayDate)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

        Dim lWidth As Integer

        With grdDate
            .DataSource = DTPayDate

            ' Fixed columns are subtracted and Nbr takes what is left. A 300-wide grid gives 295 -
            ' 55 - 80 = 160, or 120 when the currency column shows.
            lWidth = .Width - 5

            ' Resize
            With .Columns("Date")
                .Width = 55
                lWidth = lWidth - 55
                .DefaultCellStyle.Format = "dd/MM/yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Total")
                .Width = 80
                lWidth = lWidth - 80
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Currency")
                .Visible = False
                ' Only a first config character of 1 shows the currency column and takes its 40
                ' from the remaining width.
                If CDbl(pCurrentConfig.Substring(0, 1)) = 1 Then
                    .Width = 40
                    lWidth = lWidth - 40
                    .Visible = True
                End If
            End With

            With .Columns("Nbr")
                .Width = lWidth
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Kept hidden because they identify the selected payment for loading.
            .Columns("PayNo").Visible = False
            .Columns("PayYear").Visible = False

            ' Clearing the selection after binding leaves no payment looking chosen until the user
            ' clicks one.
            .ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the unpaid list for the supplier in txtCompNo and the currency in cboPayCurrency.
    ''' The payment in txtPayNo and txtPayYear is treated as the one being edited. Each row also
    ''' carries its age in days since its date (Unpaid), its due days (Due), and Rest% as the
    ''' whole-number share not yet paid by other payments.
    ''' </summary>
    Private Sub FillUnpaidInvoices()
        Dim objDA As New SqlClient.SqlDataAdapter
        Dim objDT As New DataTable

        ' vPBal gathers five kinds of item: the previous balance summed into one BL row with InvNo
        ' 0; returns (RT); purchases (PR), with their LimitDays as due days; payments that have no
        ' detail lines (DP); and category 3 expenses with type 9 settlements (Ex). DP amounts are
        ' negative, because PayTotal - PayTotal*2 is -PayTotal, so 300 becomes -300.
        With objDA
            ' The final WHERE drops items already settled by other payments. Unless rBtnAllInv is
            ' checked, only items that no other payment has touched remain. The CASE turns a zero
            ' Amount into a divisor of 1, so Rest% never divides by zero.
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                ' vPaidMod sums this payment's own lines and vPaid the lines of every other
                ' payment, both keyed by InvNo, InvYear and InvType. Take a 400 purchase with 100
                ' paid elsewhere and 50 here: it shows Amount 300, Paid 50, Rest 250 and Rest% 75.
                .Connection = objConn
                ' Builds every open item for this supplier in the chosen currency, then nets out
                ' what other payments already settled; the current payment's own share shows
                ' separately as Paid.
                .CommandText = "WITH vPBal AS ( " & _
                               "    SELECT 'Previous Balance' AS Reference, NULL AS Date, 0 AS MxDays, SUM(Amount) AS Amount, 0 AS InvNo, 0 AS InvYear, 'BL' AS InvType, CurrNo " & _
                               "    FROM PBalance " & _
                               "    WHERE SelectType = @TypeNo AND SelectNo = @SupNo AND CurrNo = @CurrNo " & _
                               "    GROUP BY CurrNo " & _
                               "  UNION ALL " & _
                               "    SELECT 'RT '+RetRef AS Reference, RetDate AS Date, 0 AS MxDays, RetTotalTTC AS Amount, RetNo AS InvNo, RetYear AS InvYear, 'RT' AS InvType, RetCurrency AS CurrNo " & _
                               "    FROM RetTitle " & _
                               "    WHERE SupNo = @SupNo AND RetCurrency = @CurrNo " & _
                               "  UNION ALL " & _
                               "    SELECT 'PR '+ComRef AS Reference, ComDate AS Date, LimitDays AS MxDays, ComTotalTTC AS Amount, ComNo AS InvNo, ComYear AS InvYear, 'PR' AS InvType, ComCurrency AS CurrNo " & _
                               "    FROM ComTitle LEFT OUTER JOIN ComLimit ON ComTitle.ComLimit = ComLimit.LimitNo " & _
                               "    WHERE SupNo = @SupNo AND ComCurrency = @CurrNo " & _
                               "  UNION ALL " & _
                               "    SELECT 'DP '+LTRIM(STR(a.PayNo))+'/'+LTRIM(STR(a.PayYear)) AS Reference, a.PayDate AS Date, 0 AS MxDays, (a.PayTotal-(a.PayTotal*2)) AS Amount, a.PayNo AS InvNo, a.PayYear AS InvYear, 'DP' AS InvType, a.PayCurrency AS CurrNo " & _
                               "   FROM PayTitle a LEFT OUTER JOIN PayDetails b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                               "   WHERE b.PayNo IS NULL AND b.PayYear IS NULL AND a.SelectNo = @SupNo AND a.PayCurrency = @CurrNo " & _
                               " UNION ALL " & _
                               "    SELECT 'Exp '+LTRIM(STR(a.ExpNo))+'/'+LTRIM(STR(a.ExpYear)) AS Reference, a.ExpDate AS Date, 0 AS MxDays, COALESCE(b.Amount,0.00) AS Amount, a.ExpNo AS InvNo, a.ExpYear AS InvYear, 'Ex' AS InvType, a.ExpCurrency AS CurrNo " & _
                               "    FROM ExpTitle a LEFT OUTER JOIN (SELECT ExpNo, ExpYear, SUM(Amount) AS Amount, CurrNo FROM ExpSettl WHERE Type IN (9) GROUP BY ExpNo, ExpYear, CurrNo) b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                               "    WHERE COALESCE(b.Amount,0.00) <> 0 AND a.CategNo = 3 AND a.SelectNo = @SupNo AND a.ExpCurrency = @CurrNo " & _
                               "), " & _
                               "  vPaidMod AS ( " & _
                               "    SELECT a.InvNo, a.InvYear, a.InvType, SUM(a.InvPaid) AS InvPaid, a.InvCurrency " & _
                               "    FROM PayDetails a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                               "    WHERE a.PayNo = @InvNo AND a.PayYear = @InvYear AND b.SelectType = @TypeNo AND b.SelectNo = @SupNo AND a.InvCurrency = @CurrNo " & _
                               "    GROUP BY a.InvNo, a.InvYear, a.InvType, a.InvCurrency" & _
                               "), " & _
                               " vPaid AS ( " & _
                               "    SELECT a.InvNo, a.InvYear, a.InvType, SUM(a.InvPaid) AS InvPaid, a.InvCurrency " & _
                               "    FROM PayDetails a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                               "    WHERE (a.PayNo <> @InvNo OR a.PayYear <> @InvYear) AND b.SelectType = @TypeNo AND b.SelectNo = @SupNo AND a.InvCurrency = @CurrNo " & _
                               "    GROUP BY a.InvNo, a.InvYear, a.InvType, a.InvCurrency" & _
                               ") " & _
                               "SELECT a.Reference, a.Date, COALESCE(a.MxDays,0) AS 'Due', COALESCE(DATEDIFF(day, CAST(CONVERT(char, a.Date, 112) AS DateTime), GETDATE()),0) AS 'Unpaid', a.Amount-COALESCE(b.InvPaid,0) AS Amount, COALESCE(c.InvPaid,0) AS Paid, " & _
                               "       ((a.Amount-COALESCE(b.InvPaid,0))-COALESCE(c.InvPaid,0)) AS Rest, a.InvNo, a.InvYear, a.InvType, " & _
                               "       d.CurrSymb AS Currency, COALESCE(d.CurrRate,1) AS LowRate, a.CurrNo, CONVERT(int, 100-((COALESCE(b.InvPaid,0)*100) / (CASE WHEN a.Amount = 0 THEN 1 ELSE a.Amount END))) AS 'Rest%' " & _
                               "FROM vPBAl a LEFT OUTER JOIN VPaid b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear AND a.InvType = b.InvType " & _
                               "             LEFT OUTER JOIN VPaidMod c ON a.InvNo = c.InvNo AND a.InvYear = c.InvYear AND a.InvType = c.InvType " & _
                               "  INNER JOIN Currencys d ON a.CurrNo = d.CurrNo " & _
                               "WHERE a.Amount-COALESCE(b.InvPaid,0) <> 0 " & _
                               IIf(rBtnAllInv.Checked, "", " AND b.InvNo IS NULL ") & " " & _
                               "ORDER BY Date"

                ' @TypeNo filters the previous balance and the headers of other payments.
                .Parameters.AddWithValue("@SupNo", txtCompNo.Text)
                .Parameters.AddWithValue("@TypeNo", "3")
                .Parameters.AddWithValue("@CurrNo", cboPayCurrency.SelectedValue)

                ' @InvNo/@InvYear carry the payment being edited, so its own lines stay editable
                ' instead of counting as already paid.
                .Parameters.AddWithValue("@InvNo", txtPayNo.Text)
                .Parameters.AddWithValue("@InvYear", txtPayYear.Text)
            End With

            ' On failure the message is shown and the handler returns before rebinding.
            Try
                .Fill(objDT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                ' On a failed query the grid keeps its previous rows.
                Exit Sub
            End Try
        End With

        ' The grid keeps the query's row order. ORDER BY Date puts the NULL-dated previous balance
        ' first in SQL Server, and txtPaidAvg_Leave spends entered amounts in that row order.
        grdDetailsUnpaid.DataSource = objDT

        ResizeColumns(grdDetailsUnpaid)
        ChangeRowsColor(True, grdDetailsUnpaid)
    End Sub

End Class
