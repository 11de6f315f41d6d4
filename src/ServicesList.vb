' Lists recurring services in a read-only grid, filtered by status, type, category, client,
' notification flags and a date range, with a cost total and a row count. On load, five lookup
' combos are filled from inline SQL, each with a 0 row meaning no filter, and both date pickers
' are set to today. Fillgrd turns the selections into extra WHERE clauses and fills the shared
' adapter into a DataTable. It wraps that table in the DataView the grid shows, sizes the columns
' and recomputes the totals. Typing in the search box narrows that DataView by service name
' without querying again, and double-clicking a row opens the matching invoice or service form.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Public Class ServicesList

    ''' <summary>
    ''' Reused by each Fillgrd call; a fresh SelectCommand is assigned every time, so parameters
    ''' from an earlier query never pile up.
    ''' </summary>
    Private DA As New SqlDataAdapter
    Private DT As DataTable
    ''' <summary>
    ''' View over the latest DT that the grid binds to and txtSearch filters; it stays Nothing until
    ''' the first Fillgrd succeeds.
    ''' </summary>
    Private DV As DataView

    ''' <summary>
    ''' Combos are filled before any query can run, so Fillgrd always reads a SelectedValue from a
    ''' bound list in which 0 means all.
    ''' </summary>
    Private Sub ServicesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCboStatus()
        FillCboClients()
        FillCboType()
        FillCboCategory()
        FillCboNotify()

        DateTimePicker1.Value = Now.Date
        DateTimePicker2.Value = Now.Date

    End Sub

    Private Sub FillCboNotify()
        ' Values 1 to 6 are the codes Fillgrd maps to NotifyClient/NotifyAdmin conditions, so the
        ' rows here and the branches there must stay in step.
        Dim DA As New SqlDataAdapter("SELECT 0 AS No, '<< All >>' AS Name " & _
                    "UNION ALL SELECT 1 AS No, 'Only Client' AS Name " & _
                    "UNION ALL SELECT 2 AS No, 'Only Admin' AS Name " & _
                     "UNION ALL SELECT 3 AS No, 'Client & Admin' AS Name " & _
                    "UNION ALL SELECT 4 AS No, 'No Client' AS Name " & _
                    "UNION ALL SELECT 5 AS No, 'No Admin' AS Name " & _
                     "UNION ALL SELECT 6 AS No, 'No Client No Admin' AS Name ", objConn)

        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            ' On a query error the message is shown and the combo is left unbound instead of half
            ' filled.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With cboNotify
            .DataSource = DT
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With

    End Sub

    Private Sub FillCboType()

        ' Numbers match ServiceTypeNo; the grid query labels 1 as Renew and every other value as
        ' Due Payment.
        Dim DA As New SqlDataAdapter("Select 0 AS No, '<< All >>' AS Name " & _
                    "UNION ALL SELECT 1 AS No, 'Renew' AS Name " & _
                    "UNION ALL SELECT 2 AS No, 'Due Payment' AS Name ", objConn)

        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With cboType
            .DataSource = DT
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With

    End Sub

    Private Sub FillCboCategory()
        ' ORDER BY applies to the whole UNION, so the All row is sorted among the category names
        ' rather than pinned to the top.
        Dim DA As New SqlDataAdapter("Select 0 AS No, '<< All >>' AS Name " & _
                    "UNION ALL SELECT ServiceCategoryNo AS No, ServiceCategoryName AS Name " & _
                    "FROM ServiceCategory ORDER BY Name ", objConn)

        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With cboCategory
            .DataSource = DT
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With

    End Sub

    Private Sub FillCboStatus()
        ' Values 1 and 2 are compared directly with a.StatusId, and the expired-in filter in
        ' Fillgrd keeps only StatusId 1.
        Dim DA As New SqlDataAdapter("Select 0 AS No, '<< All >>' AS Name " & _
                    "UNION ALL SELECT 1 AS No, 'Active' AS Name " & _
                     "UNION ALL SELECT 2 AS No, 'Inactive' AS Name ", objConn)

        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With cboStatus
            .DataSource = DT
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With

    End Sub

    Private Sub FillCboClients()
        ' Client numbers become the combo values that Fillgrd appends as an a.ClientNo condition;
        ' as with categories, the All row is sorted with the names.
        Dim DA As New SqlDataAdapter("Select 0 AS No, '<< All >>' AS Name " & _
                   "UNION ALL SELECT ClientNo AS No, ClientName AS Name " & _
                   "FROM Clients ORDER BY Name ", objConn)

        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With cboClient
            .DataSource = DT
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With

    End Sub

    ''' <summary>
    ''' Builds the WHERE tail from the controls, runs the query, rebinds the grid through a new
    ''' DataView, lays out the columns, then refreshes totals and the export button.
    ''' </summary>
    Private Sub Fillgrd()

        Dim AddCriteria As String = ""

        ' Each date mode truncates the chosen column to midnight through CONVERT style 112 before
        ' comparing with the pickers' dates, so both end days count in full; picking the same day
        ' twice matches every time on that day.
        If Not rbtnAllDates.Checked Then
            If rbtnExpDate.Checked Then
                AddCriteria += " AND (CAST(CONVERT(char, a.ExpDate, 112) AS DateTime) >= @Date1) " & _
                                           " AND (CAST(CONVERT(char, a.ExpDate, 112) AS DateTime) <= @Date2) "
            ElseIf rbtnNotifyDate.Checked Then
                ' The notify date is ExpDate minus NotifyDaysBefore days; an ExpDate on the 20th
                ' with 10 days gives the 10th.
                AddCriteria += " AND (CAST(CONVERT(char, DateAdd(DAY, -NotifyDaysBefore, a.ExpDate), 112) AS DateTime) >= @Date1) " & _
                                           " AND (CAST(CONVERT(char, DateAdd(DAY, -NotifyDaysBefore, a.ExpDate), 112) AS DateTime) <= @Date2) "
            ElseIf rbtSentDate.Checked Then
                AddCriteria += " AND (CAST(CONVERT(char, a.SentDate, 112) AS DateTime) >= @Date1) " & _
                                           " AND (CAST(CONVERT(char, a.SentDate, 112) AS DateTime) <= @Date2) "
            End If

        End If

        ' A value of 0 is the << All >> row and adds no condition.
        If cboStatus.SelectedValue <> 0 Then
            AddCriteria &= " AND a.StatusId = " & cboStatus.SelectedValue
        End If

        If cboType.SelectedValue <> 0 Then
            AddCriteria &= " AND a.ServiceTypeNo = " & cboType.SelectedValue
        End If

        If cboCategory.SelectedValue <> 0 Then
            AddCriteria &= " AND a.ServiceCategoryNo = " & cboCategory.SelectedValue
        End If

        If cboClient.SelectedValue <> 0 Then
            AddCriteria &= " AND a.ClientNo = " & cboClient.SelectedValue
        End If

        ' Code 3 needs both flags set and 6 needs both cleared, while 4 and 5 test one flag only,
        ' so 4 still includes rows that notify the admin.
        If cboNotify.SelectedValue <> 0 Then

            If cboNotify.SelectedValue = 1 Then
                AddCriteria &= " AND a.NotifyClient = 1 "
            ElseIf cboNotify.SelectedValue = 2 Then
                AddCriteria &= " AND a.NotifyAdmin = 1 "
            ElseIf cboNotify.SelectedValue = 3 Then
                AddCriteria &= " AND a.NotifyClient = 1 AND a.NotifyAdmin = 1 "
            ElseIf cboNotify.SelectedValue = 4 Then
                AddCriteria &= " AND a.NotifyClient = 0 "
            ElseIf cboNotify.SelectedValue = 5 Then
                AddCriteria &= " AND a.NotifyAdmin = 0 "
            ElseIf cboNotify.SelectedValue = 6 Then
                AddCriteria &= " AND a.NotifyClient = 0 AND a.NotifyAdmin = 0 "
            End If

        End If

        ' Plain assignment replaces every condition built above, so date, combo and notify filters
        ' are dropped while this box is checked. With T as today plus ExpiredDays, a row needs
        ' StatusId 1, a notify flag, T on or after its notify date, T not equal to SentDate, and
        ' either no send since the notify date or T falling 0 to 2 days before ExpDate; a null
        ' SentDate is compared as the fixed early date.
        If ckExpiredIn.Checked Then
            AddCriteria = "AND a.StatusId = 1 " & _
                "AND (a.NotifyClient = 1 OR a.NotifyAdmin = 1) " & _
                "AND CAST(CONVERT(char, DateAdd(DAY, @ExpiredDays, GETDATE())  , 112) AS DateTime) " & _
                        "<> COALESCE(a.SentDate,'01-01-2000') " & _
                 "AND    (       (COALESCE(a.SentDate,'01-01-2000') <= DateAdd(DAY, -a.NotifyDaysBefore, a.ExpDate))  " & _
                        "      OR  " & _
                        "      CAST(CONVERT(char, DateAdd(DAY, @ExpiredDays, GETDATE())  , 112) AS DateTime) " & _
                            "IN (DateAdd(DAY, -1, a.ExpDate), DateAdd(DAY, -2, a.ExpDate),a.ExpDate ) " & _
                    "    ) " & _
                "AND CAST(CONVERT(char, DateAdd(DAY, @ExpiredDays, GETDATE())  , 112) AS DateTime) >= DateAdd(DAY, -a.NotifyDaysBefore, a.ExpDate) "
        End If

        DT = New DataTable
        With DA
            ' A new command per run keeps the parameter collection empty before the three adds
            ' below.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandTimeout = 600
                ' STR pads numbers to a fixed width and LTRIM strips that padding, so InvNo 15
                ' with InvYear 7 shows as 15/7; a null in either part makes the whole invoice text
                ' null.
                .CommandText = "SELECT a.ServiceNo, a.ServiceName, c.ServiceCategoryName, b.ClientName, " & _
                       "       (CASE WHEN a.ServiceTypeNo = 1 THEN 'Renew' ELSE 'Due Payment' END) AS ServiceType, " & _
                       "a.NbrOfMonths, a.Cost, d.CurrSymb, " & _
                       "       a.ExpDate, DateAdd(DAY, -NotifyDaysBefore, a.ExpDate) AS NotifyDate, " & _
                       "       a.SentDate, a.NotifyDaysBefore, a.NotifyClient, a.NotifyAdmin, " & _
                       "       LTRIM(STR(InvNo)) +'/'+ LTRIM(STR(InvYear)) AS InvoiceNbr, InvNo, InvYear, e.BillDate AS InvDate" & _
                       " FROM RecurServices a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                       "                     LEFT OUTER JOIN ServiceCategory c ON a.ServiceCategoryNo = c.ServiceCategoryNo " & _
                       "                     LEFT OUTER JOIN Currencys d ON a.CostCurrNo = d.CurrNo " & _
                       "                     LEFT OUTER JOIN BillTitle e ON a.InvNo = e.BillNo AND a.InvYear = e.BillYear" & _
                       " WHERE 1 = 1 " & AddCriteria & _
                       " ORDER BY a.ExpDate "
                ' All three parameters are added on every run even when AddCriteria does not
                ' reference them; SQL Server ignores declared parameters the statement doesn't
                ' use.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                ' The text is sent as is and SQL Server must convert it for DateAdd; the Leave
                ' handler keeps it a whole number.
                .Parameters.AddWithValue("@ExpiredDays", txtExpiredDays.Text)
            End With
            Try
                .Fill(DT)
                ' DV is replaced only after a successful fill, so on an error the grid keeps
                ' showing the previous results.
                DV = New DataView(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With grd
            ' Clearing the source first makes the grid regenerate its columns from the new view
            ' before they are configured by name.
            .DataSource = Nothing
            .DataSource = DV
            .ReadOnly = True
            ' Starts from the grid width less 20 and subtracts the fixed widths of the nine
            ' columns from No to Notify, 585 in all, leaving the rest for Service; the columns
            ' after Notify are not subtracted, so rows can run wider than the grid.
            Dim Total As Integer = .Width - 20

            With .Columns("ServiceNo")
                .HeaderText = "No"
                .Width = 30
                Total -= .Width
            End With

            With .Columns("ServiceCategoryName")
                .HeaderText = "Category"
                .Width = 100
                Total -= .Width
            End With

            With .Columns("ClientName")
                .HeaderText = "Client"
                .Width = 110
                Total -= .Width
            End With

            With .Columns("ServiceType")
                .HeaderText = "Type"
                .Width = 70
                Total -= .Width
            End With

            With .Columns("NbrOfMonths")
                .HeaderText = "Months"
                .Width = 45
                Total -= .Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Cost")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 55
                Total -= .Width
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("CurrSymb")
                .HeaderText = "Curr"
                .Width = 35
                Total -= .Width
            End With

            With .Columns("ExpDate")
                .HeaderText = "Expired"
                .Width = 70
                Total -= .Width
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("NotifyDate")
                .HeaderText = "Notify"
                .Width = 70
                Total -= .Width
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("SentDate")
                .HeaderText = "Sent"
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("NotifyDaysBefore")
                .HeaderText = "Notify Days"
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("NotifyClient")
                .HeaderText = "Notify Client"
                .Width = 40
            End With

            With .Columns("NotifyAdmin")
                .HeaderText = "Notify Admin"
                .Width = 40
            End With

            ' Takes the width left over; a 1000-pixel grid gives 980 - 585 = 395.
            With .Columns("ServiceName")
                .HeaderText = "Service"
                .Width = Total
            End With

            With .Columns("InvoiceNbr")
                .HeaderText = "Invoice"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("InvDate")
                .HeaderText = "Invoice Date"
                .Width = 70
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Hidden but kept in the view because the double-click handler reads them to open the
            ' invoice.
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False

            Dim dataGridViewCellStyle3 As New DataGridViewCellStyle()
            dataGridViewCellStyle3.BackColor = Color.LightCyan
            grd.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle3

        End With

        ' Totals are read from the grid rows, so they match what is shown after binding.
        CalculateTotals()

        ' Export is offered only when the query returned rows.
        If grd.RowCount > 0 Then
            btnExport.Enabled = True
        Else
            btnExport.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sums Cost over the rows the grid currently shows, which follow the DataView filter, and
    ''' shows that sum with the row count; it relies on each Cost cell converting to Double.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim TotalCost As Double = 0
        Dim TotalCount As Integer = 0

        For I As Integer = TotalCount To grd.RowCount - 1
            TotalCost += grd.Rows(I).Cells("Cost").Value
        Next

        lblTotalCost.Text = "Total: " & CType(TotalCost, Decimal).ToString("n2")
        lblCount.Text = "Count: " & CType(grd.RowCount, Decimal).ToString("n0")

    End Sub

    ''' <summary>
    ''' Clearing the search first means the new view starts unfiltered, so the grid and the empty
    ''' search box agree.
    ''' </summary>
    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        txtSearch.Text = ""
        Fillgrd()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            ' Doubling single quotes keeps the RowFilter expression valid for names such as
            ' O'Brien; any failure, including DV being Nothing before the first load, is swallowed
            ' and the previous filter stays.
            DV.RowFilter = "ServiceName LIKE '%" & txtSearch.Text.Replace("'", "''") & "%'"
            CalculateTotals()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Date mode choices only matter when a range is used, so the panel is disabled for all dates.
    ''' </summary>
    Private Sub rbtnAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnAllDates.CheckedChanged
        If rbtnAllDates.Checked Then
            PanelDates.Enabled = False
        Else
            PanelDates.Enabled = True
        End If
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        With grd
            If .Rows.Count = 0 Then Exit Sub
            ' A double-click on the Invoice column opens the linked sale; a double-click on any
            ' other column opens the service itself.
            If .Columns(.CurrentCell.ColumnIndex).Name = "InvoiceNbr" Then
                ' A zero in InvNo or InvYear means the service has no invoice, so nothing is
                ' opened.
                If .CurrentRow.Cells("InvNo").Value <> "0" And .CurrentRow.Cells("InvYear").Value <> "0" Then
                    With Sale
                        .MdiParent = MainMenu
                        .Show()
                        ' FindSale receives the invoice date, number and year taken from the
                        ' hidden and visible invoice columns of the current row.
                        .FindSale(grd.CurrentRow.Cells("InvDate").Value, grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                End If
            Else
                ' The form is shown inside MainMenu before FindService runs, then selected so it
                ' comes to the front.
                With RecurServices
                    .MdiParent = MainMenu
                    .Show()
                    .FindService(grd.CurrentRow.Cells("ServiceNo").Value)
                    .Select()
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' The days box is only editable while the expired-in filter that uses it is active.
    ''' </summary>
    Private Sub ckExpiredIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckExpiredIn.CheckedChanged
        If ckExpiredIn.Checked Then
            txtExpiredDays.Enabled = True
        Else
            txtExpiredDays.Enabled = False
        End If
    End Sub

    Private Sub txtExpiredDays_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpiredDays.Leave
        Try
            ' Round-trips the text through Integer so the query always gets a number; empty or
            ' non-numeric input becomes 0 and a decimal is rounded.
            txtExpiredDays.Text = CType(txtExpiredDays.Text, Integer)
        Catch ex As Exception
            txtExpiredDays.Text = "0"
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid as it currently appears, including any search filter.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        AlvetraClass.ExportDatagridToExcel(Me.grd)
    End Sub

    Private Sub btnViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
