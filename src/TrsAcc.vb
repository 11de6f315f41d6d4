' Lets the user browse recorded account transfers and create new ones that move posted journal and
' expense lines from one chart account to another. On load, FillTrsTitle builds a view of distinct
' transfer ids, and ShowPosition then shows the current transfer's header and detail grid.
' Navigation buttons move a shared CurrencyManager and re-run ShowPosition. New mode reveals the
' account pickers and date panel. View previews the affected lines with FillGrdNew, and Transfer
' then logs and re-points them in one SQL transaction. Every query shares objConn, so each method
' that opens it also closes it before returning.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlTypes

Public Class TrsAcc

    ''' <summary>
    ''' One row per distinct TrsId in AccTrs, refilled by FillTrsTitle; the navigation buttons step
    ''' through it.
    ''' </summary>
    Dim DTNoYear As New DataTable
    ''' <summary>
    ''' View over DTNoYear; ShowPosition reads the current TrsId from it.
    ''' </summary>
    Dim DVP As DataView
    ''' <summary>
    ''' Binding manager for DVP, whose Position drives the record navigation buttons and the "n of
    ''' m" text.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' Loads the distinct transfer ids in ascending order and rebinds DVP and objCurrencyManager to
    ''' them; a SqlException is only shown, leaving the table empty. It must run before
    ''' ShowPosition, which dereferences DVP and objCurrencyManager.
    ''' </summary>
    Private Sub FillTrsTitle()
        Dim DAP As New SqlDataAdapter
        ' Clearing first stops a second call from appending duplicate ids to the same table.
        DTNoYear.Clear()

        With DAP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DISTINCT TrsId FROM AccTrs ORDER BY TrsId "
            End With
            Try
                .Fill(DTNoYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        DVP = New DataView(DTNoYear)
        objCurrencyManager = BindingContext(DVP)

        ' With no transfers there is nothing to delete, so Delete is disabled; the button is not
        ' re-enabled here.
        If DTNoYear.Rows.Count = 0 Then
            btnDelete.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the employee and date labels for the transfer in txtTrsId. The date is built in SQL
    ''' without zero padding, so day 5 of month 3 shows as "5/3/" followed by the year. Only the
    ''' first row is read, because every AccTrs row of one transfer is written with the same
    ''' employee and GETDATE() value.
    ''' </summary>
    Private Sub FillTrsTitleData()
        Dim objDR As SqlDataReader
        Dim SQLCmd As New SqlCommand

        With SQLCmd
            .Connection = objConn
            .CommandText = "SELECT b.EmpName, LTRIM(STR(DAY(a.TrsDate)))+'/'+LTRIM(STR(MONTH(a.TrsDate)))+'/'+LTRIM(STR(YEAR(a.TrsDate))) AS TrsDate FROM AccTrs a LEFT JOIN Employees b ON a.EmpNo = b.EmpNo WHERE TrsId = @TrsId "
            .Parameters.AddWithValue("@TrsId", txtTrsId.Text)

            Try
                objConn.Open()
                objDR = .ExecuteReader
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
        End With

        ' When no row matches, for example TrsId "0" on an empty list, the labels keep their
        ' previous text.
        If objDR.Read Then

            lblEmpName.Text = "Employee: " & objDR("EmpName")
            lblDate.Text = "Date: " & objDR("TrsDate")

        End If
        objConn.Close()

    End Sub
    ''' <summary>
    ''' Shows the lines logged under the current TrsId. AccTrs is joined to JnvDetails on JnvId, and
    ''' the From and To names come from the AccIdOld and AccIdNew values stored at transfer time.
    ''' The table variable turns JnvType codes into names, so type 3 with JnvNo 12 and JnvYear 7
    ''' shows as "Invoice 12/7".
    ''' </summary>
    Private Sub FillGrdDetails()
        Dim DAP As New SqlDataAdapter
        Dim DT As New DataTable

        With DAP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandTimeout = 100
                ' CONVERT style 112 gives yyyymmdd; casting that back to DateTime drops the time
                ' part, so the grid shows whole dates.
                .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                                " " & _
                                "INSERT INTO @tblInvType SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                                "UNION ALL SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                                "UNION ALL SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                                "UNION ALL SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                                "UNION ALL SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                                "UNION ALL SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                                "UNION ALL SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                                "UNION ALL SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                                "UNION ALL SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                                "UNION ALL SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                                "UNION ALL SELECT 101 AS TypeNo, 'Expenses' AS TypeName " & _
                                "UNION ALL SELECT 102 AS TypeNo, 'Purchase' AS TypeName; " & _
                                " " & _
                                "SELECT e.AccNo+': '+e.AccName AS 'From Account', f.AccNo+': '+f.AccName AS 'To Account', " & _
                                "       d.TypeName+' '+LTRIM(STR(a.JnvNo))+'/'+LTRIM(STR(a.JnvYear)) AS 'Journal No', CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) AS Date, " & _
                                "       a.JnvNo, a.JnvYear, c.JnvType, c.JnvRef " & _
                                "FROM JnvDetails a INNER JOIN AccTrs b ON a.JnvId = b.JnvId " & _
                                "	               LEFT OUTER JOIN JnvTitle c ON a.JnvNo = c.JnvNo AND a.JnvYear = c.JnvYear AND a.JnvRef = c.JnvRef " & _
                                "                  LEFT OUTER JOIN @tblInvType d ON c.JnvType = d.TypeNo " & _
                                "                  LEFT OUTER JOIN ChartAcc e ON b.AccIdOld = e.AccId " & _
                                "                  LEFT OUTER JOIN ChartAcc f ON b.AccIdNew = f.AccId " & _
                                "WHERE b.TrsId = @TrsId " & _
                                "ORDER BY a.JnvYear, a.JnvNo "

                .Parameters.AddWithValue("@TrsId", txtTrsId.Text)
            End With
            Try
                ' On a SqlException the method exits before rebinding, so the grid keeps its
                ' previous contents.
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With grd
            .DataSource = DT

            With .Columns("From Account")
                .Width = 250
            End With

            With .Columns("To Account")
                .Width = 250
            End With

            With .Columns("Journal No")
                .Width = 140
            End With

            With .Columns("Date")
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd/MM/yyyy"
            End With

            ' These columns stay in the data but are hidden; grd_CellDoubleClick reads them to
            ' open the source document.
            .Columns("JnvNo").Visible = False
            .Columns("JnvYear").Visible = False
            .Columns("JnvType").Visible = False
            .Columns("JnvRef").Visible = False

            Dim CS As New DataGridViewCellStyle

            CS.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = CS

            ' The row count is formatted with group separators, so 1234 rows read "Count: 1,234"
            ' under a culture that uses commas.
            lblCount.Text = "Count: " & CDec(.RowCount).ToString("n0")

        End With

    End Sub
    Private Sub FillGrdNew()

        ' Both account ids must be chosen; otherwise the grid and the Transfer button are left as
        ' they were.
        If txtFromAccId.TextLength = 0 Or txtToAccId.TextLength = 0 Then
            Exit Sub
        End If

        Dim DAP As New SqlDataAdapter
        Dim DT As New DataTable

        With DAP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandTimeout = 100
                ' When ckSubAccount is checked, the source is every account whose SubAccMap starts
                ' with the chosen account's map, which includes the account itself. Otherwise the
                ' source is only the exact AccId. The date filters compare truncated dates against
                ' @Date1 and @Date2, so both ends of the range include the whole day.
                .CommandText = "DECLARE @tblInvType table (TypeNo int NULL, TypeName nvarchar(100) NULL) " & _
                                " " & _
                                "INSERT INTO @tblInvType SELECT 1 AS TypeNo, 'Journal' AS TypeName " & _
                                "UNION ALL SELECT 2 AS TypeNo, 'Sale' AS TypeName " & _
                                "UNION ALL SELECT 3 AS TypeNo, 'Invoice' AS TypeName " & _
                                "UNION ALL SELECT 4 AS TypeNo, 'Credit Note' AS TypeName " & _
                                "UNION ALL SELECT 5 AS TypeNo, 'Receipt' AS TypeName " & _
                                "UNION ALL SELECT 6 AS TypeNo, 'Bill' AS TypeName " & _
                                "UNION ALL SELECT 7 AS TypeNo, 'Credit' AS TypeName " & _
                                "UNION ALL SELECT 8 AS TypeNo, 'Payment' AS TypeName " & _
                                "UNION ALL SELECT 9 AS TypeNo, 'Expense' AS TypeName " & _
                                "UNION ALL SELECT 10 AS TypeNo, 'Bank' AS TypeName " & _
                                "UNION ALL SELECT 101 AS TypeNo, 'Expenses' AS TypeName " & _
                                "UNION ALL SELECT 102 AS TypeNo, 'Purchase' AS TypeName; " & _
                                " " & _
                                "SELECT e.AccNo+': '+e.AccName AS 'From Account', f.AccNo+': '+f.AccName AS 'To Account', " & _
                                "       d.TypeName+' '+LTRIM(STR(a.JnvNo))+'/'+LTRIM(STR(a.JnvYear)) AS 'Journal No', CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) AS Date, " & _
                                "       a.JnvNo, a.JnvYear, c.JnvType, c.JnvRef " & _
                                "FROM JnvDetails a INNER JOIN " & _
                                "           (SELECT AccId, AccNo, AccName " & _
                                "            FROM ChartAcc " & _
                                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                                "			       ON a.AccId = b.AccId " & _
                                "	               LEFT OUTER JOIN JnvTitle c ON a.JnvNo = c.JnvNo AND a.JnvYear = c.JnvYear AND a.JnvRef = c.JnvRef " & _
                                "                  LEFT OUTER JOIN @tblInvType d ON c.JnvType = d.TypeNo " & _
                                "                  LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId " & _
                                "                  LEFT OUTER JOIN ChartAcc f ON @NewAccId = f.AccId " & _
                                "WHERE  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) >= @Date1 " & _
                                "  AND  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) <= @Date2 " & _
                                "UNION ALL " & _
                                "SELECT e.AccNo+': '+e.AccName AS 'From Account', f.AccNo+': '+f.AccName AS 'To Account', " & _
                                "       d.TypeName+' '+LTRIM(STR(a.ExpNo))+'/'+LTRIM(STR(a.ExpYear)) AS 'Journal No', CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) AS Date, " & _
                                "       a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, (COALESCE(a.InvTypeNo,1)+100) AS JnvType, 0 AS JnvRef " & _
                                "FROM ExpDetails a INNER JOIN " & _
                                "           (SELECT AccId, AccNo, AccName " & _
                                "            FROM ChartAcc " & _
                                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                                "			       ON a.AccId = b.AccId " & _
                                "	               LEFT OUTER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                                "                  LEFT OUTER JOIN @tblInvType d ON (COALESCE(a.InvTypeNo,1)+100) = d.TypeNo " & _
                                "                  LEFT OUTER JOIN ChartAcc e ON a.AccId = e.AccId " & _
                                "                  LEFT OUTER JOIN ChartAcc f ON @NewAccId = f.AccId " & _
                                "WHERE  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) >= @Date1 " & _
                                "  AND  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) <= @Date2 " & _
                                "ORDER BY a.JnvYear, a.JnvNo "

                With .Parameters
                    .AddWithValue("@OldAccId", txtFromAccId.Text)
                    .AddWithValue("@NewAccId", txtToAccId.Text)
                    ' Only the date part of each picker is sent, which matches the time-free
                    ' comparison in the query.
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        
        With grd
            .DataSource = DT

            With .Columns("From Account")
                .Width = 250
            End With

            With .Columns("To Account")
                .Width = 250
            End With

            With .Columns("Journal No")
                .Width = 140
            End With

            With .Columns("Date")
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd/MM/yyyy"
            End With

            .Columns("JnvNo").Visible = False
            .Columns("JnvYear").Visible = False
            .Columns("JnvType").Visible = False
            .Columns("JnvRef").Visible = False

            Dim CS As New DataGridViewCellStyle

            CS.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = CS

            lblCount.Text = "Count: " & CDec(.RowCount).ToString("n0")

        End With

        ' Transfer is enabled only after a preview that returned lines, so an empty preview cannot
        ' start a transfer.
        If grd.RowCount <> 0 Then
            btnTransfer.Enabled = True
        Else
            btnTransfer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Syncs the UI with the current position. With an empty list, TrsId becomes "0", so both
    ''' detail queries match nothing. The position is shown one-based, so position 0 of 5 reads "1
    ''' of 5". It then refreshes the header labels and the detail grid for that TrsId.
    ''' </summary>
    Private Sub ShowPosition()
        If DVP.Count = 0 Then
            txtTrsId.Text = "0"
        Else
            ' BindingContext returns the same manager for DVP as objCurrencyManager, so this reads
            ' the row the navigation buttons last selected.
            txtTrsId.Text = DVP(Me.BindingContext(DVP).Position)("TrsId")
        End If
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count

        FillTrsTitleData()
        FillGrdDetails()
    End Sub

    Private Sub TrsAcc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillTrsTitle()
        ShowPosition()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within the list, so pressing Previous on the first record
        ' or Next on the last just redisplays it.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Opens the account picker and disposes it after it closes, then looks up the id left in
    ''' pStrCode. If pStrCode is empty, the current source selection is kept. If the id no longer
    ''' exists, the source fields are cleared, and FillGrdNew will then refuse to run.
    ''' </summary>
    Private Sub btnFromAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromAccount.Click
        With ChartOfAccList
            .grd.Focus()
            .ShowDialog(Me)
            .Dispose()

            If pStrCode <> "" Then
                Dim DAP As New SqlDataAdapter
                Dim DT As New DataTable

                With DAP
                    .SelectCommand = New SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = "SELECT AccId, '*'+AccNo+':'+AccName AS AccName, SubAccMap FROM ChartAcc WHERE AccId = @AccId "
                        .Parameters.AddWithValue("@AccId", pStrCode)
                    End With
                    Try
                        .Fill(DT)
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try
                End With

                If DT.Rows.Count <> 0 Then
                    lblFromAccountName.Text = DT.Rows(0)("AccName")
                    ' The map is stored alongside the id; the sub-account filtering itself is done
                    ' in SQL from @OldAccId.
                    txtFromAccMap.Text = DT.Rows(0)("SubAccMap")
                    txtFromAccId.Text = DT.Rows(0)("AccId")

                Else
                    lblFromAccountName.Text = ""
                    txtFromAccMap.Text = ""
                    txtFromAccId.Text = ""
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as the source picker, but it sets only the destination name and id, because the
    ''' destination is used as a single AccId with no sub-account expansion.
    ''' </summary>
    Private Sub btnToAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToAccount.Click
        With ChartOfAccList
            .grd.Focus()
            .ShowDialog(Me)
            .Dispose()

            If pStrCode <> "" Then
                Dim DAP As New SqlDataAdapter
                Dim DT As New DataTable

                With DAP
                    .SelectCommand = New SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = "SELECT AccId, '*'+AccNo+':'+AccName AS AccName, SubAccMap FROM ChartAcc WHERE AccId = @AccId "
                        .Parameters.AddWithValue("@AccId", pStrCode)
                    End With
                    Try
                        .Fill(DT)
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try
                End With

                If DT.Rows.Count <> 0 Then
                    lblToAccountName.Text = DT.Rows(0)("AccName")
                    txtToAccId.Text = DT.Rows(0)("AccId")

                Else
                    lblToAccountName.Text = ""
                    txtToAccId.Text = ""
                End If
            End If
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' FillGrdNew returns early without both accounts, so clicking View then only toggles the
    ''' cursor.
    ''' </summary>
    Private Sub btnView_Click(sender As System.Object, e As System.EventArgs) Handles btnView.Click
        setMyCursor(Me, True)
        FillGrdNew()
        setMyCursor(Me, False)
    End Sub
    ''' <summary>
    ''' Opens the document behind the double-clicked line as an MDI child. Codes 101 and 102 come
    ''' only from the expense half of FillGrdNew and open the Expenses or Purchase form by number
    ''' and year. Any other code, including journal types 1 to 10, opens Journal, which also needs
    ''' JnvRef. Each lookup's exception is shown, and the form is still brought to front.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If grd.RowCount <> 0 Then
            ' The cell value is compared with a string, so VB converts between the numeric type
            ' code and "101" for the comparison.
            If grd.CurrentRow.Cells("JnvType").Value = "101" Then
                With Expenses
                    .MdiParent = MainMenu
                    .Show()
                    Try
                        .FindExpenses(grd.CurrentRow.Cells("JnvNo").Value, grd.CurrentRow.Cells("JnvYear").Value)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    .Select()
                End With

            ElseIf grd.CurrentRow.Cells("JnvType").Value = "102" Then
                With Purchase
                    .MdiParent = MainMenu
                    .Show()
                    Try
                        .FindPurchase(grd.CurrentRow.Cells("JnvNo").Value, grd.CurrentRow.Cells("JnvYear").Value)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    .Select()
                End With

            Else
                With Journal
                    .MdiParent = MainMenu
                    .Show()
                    Try
                        .FindJournal(grd.CurrentRow.Cells("JnvNo").Value, grd.CurrentRow.Cells("JnvYear").Value, grd.CurrentRow.Cells("JnvRef").Value)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    .Select()
                End With

            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the button caption is "&amp;New". It switches the form from browsing to
    ''' creating: it hides New and Delete, shows the account pickers, sub-account option and date
    ''' panel, disables navigation and clears the grid so no old transfer lines remain visible. The
    ''' date label shows today's date without zero padding.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            lblDate.Text = "Date: " & Now.Day & "/" & Now.Month & "/" & Now.Year
            btnNew.Visible = False
            btnDelete.Visible = False

            btnFromAccount.Visible = True
            ckSubAccount.Visible = True
            lblFromAccountName.Visible = True
            btnToAccount.Visible = True
            lblToAccountName.Visible = True

            btnView.Enabled = True

            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False

            PanelDates.Visible = True

            grd.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every AccTrs row of the current TrsId, then closes the form
    ''' whether or not the delete succeeded. Only the AccTrs log rows are touched by this command;
    ''' JnvDetails and ExpDetails keep their current AccId.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you want to Delete this Transfer?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim strTrs As String = ""
            Dim SQLCmd As New SqlCommand
            With SQLCmd
                .Connection = objConn

                ' strTrs is always empty here, so the command is just the parameterised DELETE.
                .CommandText = strTrs & " DELETE FROM AccTrs WHERE TrsId = @TrsId "
                .Parameters.AddWithValue("@TrsId", txtTrsId.Text)

                objConn.Open()
                Try
                    .ExecuteNonQuery()

                    MsgBox("Transfer complete")

                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
                objConn.Close()

            End With
            Me.Close()
        End If
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        ' Only the start date is compared with pLockDate; a start date on or before it stops the
        ' transfer before anything is written.
        If DateTimePicker1.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not do transfer! " & vbCrLf & _
                   "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to Transfer all Accounts?", "Transfers", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            txtTrsId.Text = FillInvAutoNbr("AccTrs", "TrsId", "0", 0, objConn, "")

            Dim SQLCmd As New SqlCommand
            With SQLCmd
                .Connection = objConn

                ' The INSERT must run before the UPDATEs. It records each line's current AccId as
                ' AccIdOld, and it selects lines by the source account, which the UPDATEs then
                ' overwrite. Reversed, the log would find nothing to record. Expense lines have no
                ' JnvId, so one is built by concatenating the type, year and number. For example,
                ' a null InvTypeNo, year 5 and number 7 give "157". The UPDATEs repeat the same
                ' account and date filters so they touch exactly the logged lines.
                .CommandText = "INSERT INTO AccTrs (TrsId, TrsDate, JnvId, AccIdOld, AccIdNew, EmpNo) " & _
                "SELECT @TrsId AS TrsId, GETDATE() AS TrsDate, a.JnvId, a.AccId, @NewAccId AS AccIdNew, @EmpNo AS EmpNo " & _
                "FROM JnvDetails a INNER JOIN " & _
                "           (SELECT AccId, AccNo, AccName " & _
                "            FROM ChartAcc " & _
                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                "			       ON a.AccId = b.AccId " & _
                "	               LEFT OUTER JOIN JnvTitle c ON a.JnvNo = c.JnvNo AND a.JnvYear = c.JnvYear AND a.JnvRef = c.JnvRef " & _
                "WHERE  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) >= @Date1 " & _
                "  AND  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) <= @Date2 " & _
                "UNION ALL " & _
                "SELECT @TrsId AS TrsId, GETDATE() AS TrsDate, LTRIM(STR(COALESCE(a.InvTypeNo,1)))+LTRIM(STR(a.ExpYear))+LTRIM(STR(a.ExpNo)) AS JnvId, a.AccId, @NewAccId AS AccIdNew, @EmpNo AS EmpNo " & _
                "FROM ExpDetails a INNER JOIN " & _
                "           (SELECT AccId, AccNo, AccName " & _
                "            FROM ChartAcc " & _
                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                "			       ON a.AccId = b.AccId " & _
                "	               LEFT OUTER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                "WHERE  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) >= @Date1 " & _
                "  AND  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) <= @Date2 " & _
                " " & _
                "UPDATE JnvDetails SET AccId = @NewAccId " & _
                "FROM JnvDetails a INNER JOIN " & _
                "           (SELECT AccId, AccNo, AccName " & _
                "            FROM ChartAcc " & _
                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                "			       ON a.AccId = b.AccId " & _
                "	               LEFT OUTER JOIN JnvTitle c ON a.JnvNo = c.JnvNo AND a.JnvYear = c.JnvYear AND a.JnvRef = c.JnvRef " & _
                "WHERE  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) >= @Date1 " & _
                "  AND  CAST(CONVERT(char(8), c.JnvDate, 112) AS DateTime) <= @Date2; " & _
                " " & _
                "UPDATE ExpDetails SET AccId = @NewAccId " & _
                "FROM ExpDetails a INNER JOIN " & _
                "           (SELECT AccId, AccNo, AccName " & _
                "            FROM ChartAcc " & _
                "            WHERE " & IIf(ckSubAccount.Checked = True, "SubAccMap LIKE ''+(SELECT SubAccMap FROM ChartAcc WHERE AccId = @OldAccId)+'%'", "AccId = @OldAccId") & ") b " & _
                "			       ON a.AccId = b.AccId " & _
                "	               LEFT OUTER JOIN ExpTitle c ON a.ExpNo = c.ExpNo AND a.ExpYear = c.ExpYear " & _
                "WHERE  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) >= @Date1 " & _
                "  AND  CAST(CONVERT(char(8), c.ExpDate, 112) AS DateTime) <= @Date2; " & _
                " "

                With .Parameters
                    .AddWithValue("@TrsId", txtTrsId.Text)
                    .AddWithValue("@OldAccId", txtFromAccId.Text)
                    .AddWithValue("@NewAccId", txtToAccId.Text)
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With

                objConn.Open()
                ' All four statements run under one transaction, so a SqlException rolls back the
                ' log rows and the account changes together; a failure during rollback itself is
                ' ignored so the original error is still shown.
                Dim objTrans As SqlTransaction = objConn.BeginTransaction()
                .Transaction = objTrans
                Try
                    .ExecuteNonQuery()
                    objTrans.Commit()

                    MsgBox("Transfer complete")

                Catch ex As SqlException
                    Try
                        objTrans.Rollback()
                    Catch exRb As Exception
                    End Try
                    MessageBox.Show(ex.Message)
                End Try
                ' The connection is closed on both paths. Any exception other than SqlException
                ' escapes before this line and leaves it open.
                objConn.Close()

            End With

            Me.Close()
        End If
    End Sub
End Class
