' Code for a trial balance form. It shifts the date range by whole months, exports the grid to
' Excel, prints a Crystal report, and cleans up the account-range inputs. It also posts
' year-closing and year-opening journals. CloseYear and OpenYear follow the same path: refill the
' grid through FillTrialBalance, ask for confirmation, and take the next journal number. They then
' insert one JnvTitle row and one JnvDetails row per grid account inside a single transaction on
' the shared AlvetraClass.objConn, which they open and close themselves. After the commit they
' show the Journal form on the new journal.
Imports MultiLibrary

Partial Public Class TrialBalance
    Inherits System.Windows.Forms.Form

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' Moves back one month from the From date, then sets the range to that whole month. For
        ' example, a From date of 15 March gives 15 February, so the range becomes 1 February to
        ' 28 February (29 in a leap year).
        Dim NewDate As Date = DateAdd(DateInterval.Month, -1, Me.DateTimePicker1.Value)
        ' The date is built as "year,month,day" text and parsed by Convert.ToDateTime, so it
        ' depends on that string being read as year, month, day.
        Me.DateTimePicker1.Value = Convert.ToDateTime("" & NewDate.Year & "," & NewDate.Month & "," & 1)
        ' Date.DaysInMonth supplies the last day, so the To date always closes the same calendar
        ' month.
        Me.DateTimePicker2.Value = Convert.ToDateTime("" & NewDate.Year & "," & NewDate.Month & "," & Date.DaysInMonth(NewDate.Year, NewDate.Month))
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        ' Same as the previous-month button but one month forward; only the resulting year and
        ' month are used, so DateAdd's clamping of day 31 has no effect.
        Dim NewDate As Date = DateAdd(DateInterval.Month, 1, Me.DateTimePicker1.Value)
        Me.DateTimePicker1.Value = Convert.ToDateTime("" & NewDate.Year & "," & NewDate.Month & "," & 1)
        Me.DateTimePicker2.Value = Convert.ToDateTime("" & NewDate.Year & "," & NewDate.Month & "," & Date.DaysInMonth(NewDate.Year, NewDate.Month))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        AlvetraClass.ExportDatagridToExcel(Me.grd)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A CrTrialBalance.rpt file in the Rep folder beside the executable is loaded when it
        ' exists; otherwise the report class built into the program is used.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrTrialBalance.rpt") Then
            AlvetraClass.pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            AlvetraClass.pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrTrialBalance.rpt")
        Else
            AlvetraClass.pReport = New CrTrialBalance
        End If

        ' The report must contain text objects named DateFromTo, AccName, TotDebit, TotCredit and
        ' TotBalance, because each is fetched by name and its Text is set directly.
        Dim textDateFromTo As CrystalDecisions.CrystalReports.Engine.TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("DateFromTo")
        If Me.rBtnAllDates.Checked Then
            textDateFromTo.Text = "All Dates"
        Else
            ' Dates are written as day/month/year without zero padding, for example "Statement
            ' From 1/2/… To 28/2/…".
            textDateFromTo.Text = "Statement From " & Me.DateTimePicker1.Value.Day & "/" & Me.DateTimePicker1.Value.Month & "/" & Me.DateTimePicker1.Value.Year & " To " & Me.DateTimePicker2.Value.Day & "/" & Me.DateTimePicker2.Value.Month & "/" & Me.DateTimePicker2.Value.Year
        End If

        Dim textAccName As CrystalDecisions.CrystalReports.Engine.TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("AccName")
        textAccName.Text = Me.lblAccountName.Text

        ' The totals are copied as the labels' already formatted text and are not recomputed from
        ' DTAcc.
        Dim textTotDebit As CrystalDecisions.CrystalReports.Engine.TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("TotDebit")
        textTotDebit.Text = Me.lblTotalDebit.Text

        Dim textTotCredit As CrystalDecisions.CrystalReports.Engine.TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("TotCredit")
        textTotCredit.Text = Me.lblTotalCredit.Text

        Dim textTotBalance As CrystalDecisions.CrystalReports.Engine.TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects("TotBalance")
        textTotBalance.Text = Me.lblTotalBalance.Text

        ' The report is filled from DTAcc using the current DVAcc sort, so the printed order
        ' follows the grid view; the printer setting is read from the first row of pDTConfig, so
        ' that table must hold at least one row.
        Call AlvetraClass.FillReportData(AlvetraClass.pReport, DTAcc, AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, Me.DVAcc.Sort.ToString)

        ' Hides the grid's Logo column after the report fill, and only if such a column exists.
        If Me.grd.Columns.Contains("Logo") Then Me.grd.Columns("Logo").Visible = False
    End Sub

    Private Sub txtFromAcc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFromAcc.Leave
        Try
            ' CInt turns the text into a whole number, so " 007" becomes "7" and "12.5" rounds to
            ' "12" (banker's rounding). Empty or non-numeric text throws and is replaced by "0".
            txtFromAcc.Text = CInt(txtFromAcc.Text)
        Catch ex As Exception
            txtFromAcc.Text = "0"
        End Try
    End Sub

    Private Sub txtToAcc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToAcc.Leave
        Try
            txtToAcc.Text = CInt(txtToAcc.Text)
        Catch ex As Exception
            txtToAcc.Text = "0"
        End Try
    End Sub

    Private Sub ckAccFromTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAccFromTo.CheckedChanged
        ' The range boxes can only be edited while the checkbox is ticked; unticking disables them
        ' but keeps their values.
        If Me.ckAccFromTo.Checked Then
            Me.txtFromAcc.Enabled = True
            Me.txtToAcc.Enabled = True
        Else
            Me.txtFromAcc.Enabled = False
            Me.txtToAcc.Enabled = False
        End If
    End Sub

    Private Sub ckNumberOfDigits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckNumberOfDigits.CheckedChanged
        ' The digit-count selector follows its checkbox in the same way.
        If Me.ckNumberOfDigits.Checked Then
            Me.nupAccDigitNo.Enabled = True
        Else
            Me.nupAccDigitNo.Enabled = False
        End If
    End Sub

    Private Sub btnClosingYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosingYear.Click
        Call CloseYear()
    End Sub

    Private Sub CloseYear()
        ' The grid is refilled in "Closing" mode before the question is asked, so the rows posted
        ' are those shown by that mode; the refill also happens when the user answers No.
        FillTrialBalance("Closing")
        If MessageBox.Show("Are you sure you want to Close Year " & Me.nupYear.Value & "?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim JournalNo As Integer = 0
            Dim JournalYear As Integer = 0

            ' Takes the next free journal number within the selected year, counting only titles
            ' whose JnvRef is 0 or null; this runs before the transaction starts.
            JournalNo = AlvetraClass.FillInvAutoNbr("JnvTitle", "JnvNo", "JnvYear", CInt(Me.nupYear.Value), AlvetraClass.objConn, " AND COALESCE(JnvRef,0) = 0 ")
            JournalYear = CInt(Me.nupYear.Value)
            Dim Trans As SqlClient.SqlTransaction = Nothing

            Dim SqlCmd As New SqlClient.SqlCommand
            With SqlCmd
                .Connection = AlvetraClass.objConn
                .CommandText = "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) VALUES (@JnvNo, @JnvYear, @JnvMonth, @JnvDate, @JnvType, @JnvReference, @JnvRemark, @JnvCurrNo, @JnvRate, @Posted, @JnvRef)"

                With .Parameters
                    .AddWithValue("@JnvNo", JournalNo)
                    .AddWithValue("@JnvYear", JournalYear)
                    ' The closing journal is dated 31 December of the selected year, with month
                    ' 12.
                    .AddWithValue("@JnvMonth", 12)
                    .AddWithValue("@JnvDate", New Date(CInt(Me.nupYear.Value), 12, 31))
                    .AddWithValue("@JnvType", 1)
                    .AddWithValue("@JnvReference", "Closing Year " & Me.nupYear.Value)
                    .AddWithValue("@JnvRemark", "Closing Year " & Me.nupYear.Value)
                    ' The currency falls back to 1 when the combo has no selection.
                    .AddWithValue("@JnvCurrNo", IIf(Me.cboCurr.SelectedValue Is Nothing, 1, Me.cboCurr.SelectedValue))
                    ' txtRate must parse as a decimal; if it doesn't, Convert.ToDecimal throws
                    ' here, before the connection is opened, so nothing is written.
                    .AddWithValue("@JnvRate", Convert.ToDecimal(Me.txtRate.Text))
                    .AddWithValue("@Posted", 1)
                    .AddWithValue("@JnvRef", 0)
                End With

                ' The connection is opened only for the transaction; the rollback paths and the
                ' commit path below close it again.
                AlvetraClass.objConn.Open()
                Trans = AlvetraClass.objConn.BeginTransaction()
                .Transaction = Trans
                Try
                    .ExecuteNonQuery()
                Catch SqlError As System.Data.SqlClient.SqlException
                    MsgBox(SqlError.Message)
                    Trans.Rollback()
                    AlvetraClass.objConn.Close()
                    Exit Sub
                End Try
            End With

            ' Rows with AccId 0 are not posted; every other row becomes one detail line of the
            ' same journal, including rows whose balances are zero.
            For xRowCount As Integer = 0 To Me.grd.Rows.Count - 1
                If Me.grd.Rows(xRowCount).Cells("AccId").Value <> 0 Then
                    Dim SqlCmdDetail As New SqlClient.SqlCommand
                    With SqlCmdDetail
                        .Connection = AlvetraClass.objConn
                        ' The database computes Exchange as Amount times AmountRate; for example,
                        ' 500 at rate 1.5 is stored as 750.
                        .CommandText = "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange)                 " & _
                            "VALUES (@JnvNo, @JnvYear, @AccId, @TypeNo, @AccDesc, @Amount, @AmountCurr, @AmountRate, @Id, @JnvRef, @Amount*@AmountRate) "

                        With .Parameters
                            .AddWithValue("@JnvNo", JournalNo)
                            .AddWithValue("@JnvYear", JournalYear)
                            .AddWithValue("@AccId", Me.grd.Rows(xRowCount).Cells("AccId").Value)
                            ' A row with DebitLL 0 is posted as TypeNo 1 carrying its CreditLL;
                            ' any other row is posted as TypeNo 2 carrying its DebitLL. For
                            ' example, CreditLL 500 gives type 1 and 500, while DebitLL 300 gives
                            ' type 2 and 300.
                            .AddWithValue("@TypeNo", IIf(Me.grd.Rows(xRowCount).Cells("DebitLL").Value = 0, 1, 2))
                            .AddWithValue("@AccDesc", "Closing Year " & Me.nupYear.Value)
                            .AddWithValue("@Amount", IIf(Me.grd.Rows(xRowCount).Cells("DebitLL").Value = 0, Me.grd.Rows(xRowCount).Cells("CreditLL").Value, Me.grd.Rows(xRowCount).Cells("DebitLL").Value))
                            .AddWithValue("@AmountCurr", IIf(Me.cboCurr.SelectedValue Is Nothing, 1, Me.cboCurr.SelectedValue))
                            .AddWithValue("@AmountRate", Convert.ToDecimal(Me.txtRate.Text))
                            ' Id is the grid row index, so Ids skip the numbers of rows that were
                            ' not posted.
                            .AddWithValue("@Id", xRowCount)
                            .AddWithValue("@JnvRef", 0)
                        End With

                        ' A failed detail line is reported and the whole journal, title
                        ' included, is rolled back.
                        Try
                            .Transaction = Trans
                            .ExecuteNonQuery()
                        Catch SqlError As System.Data.SqlClient.SqlException
                            MsgBox(SqlError.Message)
                            Trans.Rollback()
                            AlvetraClass.objConn.Close()
                            Exit Sub
                        End Try
                    End With
                End If
            Next xRowCount
            ' The title and all detail lines become visible together only at this commit.
            Trans.Commit()
            AlvetraClass.objConn.Close()

            MsgBox("Closing Year " & Me.nupYear.Value & " is Complete!")

            ' Opens the Journal form as a child of MainMenu and loads the new journal. A failure
            ' in FindJournal is only shown to the user, because the posting is already committed.
            With Journal
                .MdiParent = MainMenu
                .Show()
                Try
                    Call Journal.FindJournal(JournalNo, JournalYear, "0")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                .Select()
            End With
        End If
    End Sub

    Private Sub OpenYear()
        ' The grid is refilled in "Opening" mode, and the journal is created in the year after the
        ' selected one.
        FillTrialBalance("Opening")
        If MessageBox.Show("Are you sure you want to Open Year " & Me.nupYear.Value + 1 & "?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim JournalNo As Integer = 0
            Dim JournalYear As Integer = 0

            ' Numbering is taken within the following year, with the same JnvRef filter used for
            ' closing.
            JournalNo = AlvetraClass.FillInvAutoNbr("JnvTitle", "JnvNo", "JnvYear", CInt(Me.nupYear.Value + 1), AlvetraClass.objConn, " AND COALESCE(JnvRef,0) = 0 ")
            JournalYear = CInt(Me.nupYear.Value + 1)
            Dim Trans As SqlClient.SqlTransaction = Nothing

            Dim SqlCmd As New SqlClient.SqlCommand
            With SqlCmd
                .Connection = AlvetraClass.objConn
                .CommandText = "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) VALUES (@JnvNo, @JnvYear, @JnvMonth, @JnvDate, @JnvType, @JnvReference, @JnvRemark, @JnvCurrNo, @JnvRate, @Posted, @JnvRef)"

                With .Parameters
                    .AddWithValue("@JnvNo", JournalNo)
                    .AddWithValue("@JnvYear", JournalYear)
                    .AddWithValue("@JnvMonth", 1)
                    ' The date text "01/01/" plus the year gives 1 January whichever day/month
                    ' order the culture uses.
                    .AddWithValue("@JnvDate", CDate("01/01/" & JournalYear))
                    .AddWithValue("@JnvType", 1)
                    .AddWithValue("@JnvReference", "Opening Year " & JournalYear)
                    .AddWithValue("@JnvRemark", "Opening Year " & JournalYear)
                    .AddWithValue("@JnvCurrNo", IIf(Me.cboCurr.SelectedValue Is Nothing, 1, Me.cboCurr.SelectedValue))
                    .AddWithValue("@JnvRate", Convert.ToDecimal(Me.txtRate.Text))
                    .AddWithValue("@Posted", 1)
                    .AddWithValue("@JnvRef", 0)
                End With

                AlvetraClass.objConn.Open()
                Trans = AlvetraClass.objConn.BeginTransaction()
                .Transaction = Trans
                Try
                    .ExecuteNonQuery()
                Catch SqlError As System.Data.SqlClient.SqlException
                    MsgBox(SqlError.Message)
                    Trans.Rollback()
                    AlvetraClass.objConn.Close()
                    Exit Sub
                End Try
            End With

            For xRowCount As Integer = 0 To Me.grd.Rows.Count - 1
                If Me.grd.Rows(xRowCount).Cells("AccId").Value <> 0 Then
                    ' Unlike closing, rows whose Debit and Credit cells are both 0 are skipped,
                    ' although the amount posted is taken from the DebitLL and CreditLL cells.
                    If Me.grd.Rows(xRowCount).Cells("Debit").Value = 0 And Me.grd.Rows(xRowCount).Cells("Credit").Value = 0 Then
                        Continue For
                    End If
                    Dim SqlCmdDetail As New SqlClient.SqlCommand
                    With SqlCmdDetail
                        .Connection = AlvetraClass.objConn
                        .CommandText = "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange)                 " & _
                            "VALUES (@JnvNo, @JnvYear, @AccId, @TypeNo, @AccDesc, @Amount, @AmountCurr, @AmountRate, @Id, @JnvRef, @Amount*@AmountRate) "

                        With .Parameters
                            .AddWithValue("@JnvNo", JournalNo)
                            .AddWithValue("@JnvYear", JournalYear)
                            .AddWithValue("@AccId", Me.grd.Rows(xRowCount).Cells("AccId").Value)
                            ' The type mapping is the reverse of CloseYear: a row with DebitLL 0
                            ' is posted as TypeNo 2 carrying its CreditLL, and any other row as
                            ' TypeNo 1 carrying its DebitLL.
                            .AddWithValue("@TypeNo", IIf(Me.grd.Rows(xRowCount).Cells("DebitLL").Value = 0, 2, 1))
                            .AddWithValue("@AccDesc", "Opening Year " & JournalYear)
                            .AddWithValue("@Amount", IIf(Me.grd.Rows(xRowCount).Cells("DebitLL").Value = 0, Me.grd.Rows(xRowCount).Cells("CreditLL").Value, Me.grd.Rows(xRowCount).Cells("DebitLL").Value))
                            .AddWithValue("@AmountCurr", IIf(Me.cboCurr.SelectedValue Is Nothing, 1, Me.cboCurr.SelectedValue))
                            .AddWithValue("@AmountRate", Convert.ToDecimal(Me.txtRate.Text))
                            ' Id is again the grid row index, so rows skipped for being zero or
                            ' having AccId 0 leave gaps.
                            .AddWithValue("@Id", xRowCount)
                            .AddWithValue("@JnvRef", 0)
                        End With

                        Try
                            ' As in CloseYear, a failed line is reported and the whole journal
                            ' is rolled back.
                            .Transaction = Trans
                            .ExecuteNonQuery()
                        Catch SqlError As System.Data.SqlClient.SqlException
                            MsgBox(SqlError.Message)
                            Trans.Rollback()
                            AlvetraClass.objConn.Close()
                            Exit Sub
                        End Try
                    End With
                End If
            Next xRowCount
            ' The commit makes the opening title and all its lines visible at once.
            Trans.Commit()
            AlvetraClass.objConn.Close()

            MsgBox("Opening Year " & JournalYear & " is Complete!")

            ' As after closing, the new opening journal is shown in the Journal form, and a lookup
            ' failure only raises a message.
            With Journal
                .MdiParent = MainMenu
                .Show()
                Try
                    Call Journal.FindJournal(JournalNo, JournalYear, "0")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                .Select()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opening is started only by this button; the year it opens is the one after the selected
    ''' year.
    ''' </summary>
    Private Sub btnOpeningYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpeningYear.Click
        Call OpenYear()
    End Sub

End Class
