' Loads billed product lines into a grid, optionally limited to a date range, and prints that same
' data through a Crystal Reports report. Clicking View calls FillReport1, which queries the
' database into the form-level DT and wraps it in DV for the grid. FillReport1 enables the Print
' button only when rows came back. btnPrint_Click reuses DT as it stands, so a print shows the
' most recent load. The form is sized from MainMenu both on load and on each activation.
Imports System.Data.SqlClient
Imports MultiLibrary
Public Class BelbenorReports
    ''' <summary>
    ''' One adapter is kept for the form, and FillReport1 gives it a new SelectCommand on every
    ''' load.
    ''' </summary>
    Private DA As New SqlDataAdapter
    Private DT As DataTable
    Private DV As DataView

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        If rbtnReport1.Checked = True Then
            FillReport1()
        End If
    End Sub

    Private Sub BelbenorReports_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        With Me
            ' Keeps the form 100 pixels smaller than MainMenu in each direction each time it
            ' regains focus, so it follows a resized main menu.
            .Width = (MainMenu.Size.Width - 100)
            .Height = (MainMenu.Size.Height - 100)
        End With
    End Sub
    Private Sub BelbenorReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .Width = (MainMenu.Size.Width - 100)
            .Height = (MainMenu.Size.Height - 100)
        End With
    End Sub
    Private Sub FillReport1()
        DT = New DataTable
        With DA
            .SelectCommand = New SqlCommand
            If rbtnReport1.Checked = True Then

                With .SelectCommand

                    .Connection = AlvetraClass.objConn
                    .CommandTimeout = 600
                    ' Stays empty when request-date filtering is off, leaving only WHERE 1=1,
                    ' which returns every bill; the 1=1 lets each added condition start with AND.
                    Dim condI As String = ""
                    'condition for dates
                    If rbtnRequestDate.Checked = True Then
                        ' Converting with style 112 and casting back drops the time of day, so a
                        ' bill at 15:30 on the end date still passes <= @Date2.
                        condI &= " AND (CAST(CONVERT(char, a.BillDate, 112) AS DateTime) >= @Date1) " & _
                                    " AND (CAST(CONVERT(char, a.BillDate, 112) AS DateTime) <= @Date2) "
                    End If
                    ' Left joins keep a bill even when it has no matching detail, client, stock,
                    ' type, salesman or currency row; those columns are then null. TransactionNo
                    ' joins number and year, so BillNo 42 and BillYear 7 give "42-7". A missing
                    ' FinancialNo becomes "0", so client 15 gives "0-15". Amount is Quantity times
                    ' Sale, so 3 × 12.50 gives 37.50.
                    .CommandText = "SELECT CAST(CONVERT(char, a.BillDate, 112) AS DateTime) AS Date, e.TypeName AS Type, a.ManNo AS DoctorNo, " & _
                       "       'Dr. '+f.ManName AS DoctorName, LTRIM(STR(a.BillNo))+'-'+ LTRIM(STR(a.BillYear)) AS TransactionNo, " & _
                       "        COALESCE(c.FinancialNo,'0')+'-'+LTRIM(STR(a.ClientNo)) AS PatientNo, c.ClientName+' '+COALESCE(c.ClientLName,'') AS PatientName, " & _
                       "       b.ProdNumber, d.ProdName AS 'Description', b.Quantity, b.Sale AS Cost, (b.Quantity*b.Sale) AS Amount, " & _
                       "       a.BillNo AS InvNo, a.BillYear AS InvYear, j.CurrSymb AS Currency" & _
                       " FROM BillTitle a LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                       "                 LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                       "                 LEFT OUTER JOIN Stock d ON b.ProdNumber = d.ProdNumber " & _
                    "                 LEFT OUTER JOIN Type e ON d.ProdType = e.TypeNo " & _
                    "                 LEFT OUTER JOIN Salesmen f ON a.ManNo = f.ManNo " & _
                    "                 LEFT OUTER JOIN Currencys j ON a.BillCurrency = j.CurrNo" & _
                    " WHERE 1=1 " & condI & " ORDER BY Date "
                    ' Both parameters are added whether or not the date condition is in the text.
                    ' .Date strips the picker's time so it compares like the truncated BillDate.
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                With DA
                    Try
                        ' On a SQL error the message is shown, Print is disabled and the method
                        ' returns before rebinding. The grid then still shows the earlier view
                        ' while DT is a new, empty table.
                        .Fill(DT)
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                        btnPrint.Enabled = False
                        Exit Sub
                    End Try
                End With
            End If
        End With

        DV = New DataView(DT)

        grd.DataSource = DV
        ' Counts grid rows after binding, with thousands separators, for example "Transactions:
        ' 1,250".
        lblTotalTransactions.Text = "Transactions: " & New Decimal(grd.RowCount).ToString("n0")

        With grd
            ' Columns are found by the aliases in the SELECT, so a renamed alias must be changed
            ' here too, or setting the column's properties will fail.
            With .Columns("Date")
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Type")
                .Width = 120
            End With
            ' DoctorNo, like ProdNumber, InvNo and InvYear below, stays in DT, which is handed to
            ' the report, but is hidden in the grid.
            With .Columns("DoctorNo")
                .Visible = False
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("DoctorName")
                .HeaderText = "Doctor"
                .Width = 120
            End With
            With .Columns("TransactionNo")
                .HeaderText = "Trans. No"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("PatientNo")
                .HeaderText = "Patient No"
                .Width = 100
            End With

            With .Columns("PatientName")
                .HeaderText = "Patient"
                .Width = 120
            End With

            With .Columns("Description")
                .Width = 170
            End With
            With .Columns("Quantity")
                .HeaderText = "Qty"
                .Width = 50
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Cost")
                .Width = 70
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Amount")
                .Width = 70
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("ProdNumber").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False

            Dim DGV_AlternatingRowsDefaultCellStyle_Report As New DataGridViewCellStyle
            DGV_AlternatingRowsDefaultCellStyle_Report.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = DGV_AlternatingRowsDefaultCellStyle_Report
        End With

        ' Print is enabled only when at least one row was loaded, so btnPrint_Click runs only
        ' after a fill that returned data.
        If DT.Rows.Count <> 0 Then
            btnPrint.Enabled = True
        Else
            btnPrint.Enabled = False
        End If
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        AlvetraClass.pReport = New CrBelbeNorReport1
        ' Both report objects are found by name in a new report instance; when the details option
        ' is checked, both are suppressed in the printout.
        Dim SummField As CrystalDecisions.CrystalReports.Engine.ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("SumofAmount3")
        Dim CurrField As CrystalDecisions.CrystalReports.Engine.ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("Currency1")
        If RbtnDetails.Checked = True Then
            SummField.ObjectFormat.EnableSuppress = True
            CurrField.ObjectFormat.EnableSuppress = True
        End If


        ' Hands the current DT to the shared report filler, with the printer name read from the
        ' first configuration row and "Date" as the last argument.
        AlvetraClass.FillReportData(AlvetraClass.pReport, DT, CStr(AlvetraClass.pDTConfig.Rows(0)("LaserPrinter")), 0D, CStr(0), True, True, False, "Date")

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub rbtRequestDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnRequestDate.CheckedChanged
        ' The date panel can be edited only while request-date filtering is chosen, which is also
        ' the case where FillReport1 adds the date condition.
        If rbtnRequestDate.Checked = True Then
            PanelDates.Enabled = True
        Else
            PanelDates.Enabled = False
        End If
    End Sub
End Class
