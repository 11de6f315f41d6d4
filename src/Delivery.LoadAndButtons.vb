' Drives the delivery form. The form opens in browse mode and switches into an entry state, where
' New or Modify doubles as Save and Close doubles as Cancel. The button captions hold that state,
' so the click handlers test the text rather than a flag. Each save writes one DelTitle row keyed
' by DelNo and DelYear, then writes a log line and calls SaveDelieveryASJournal. Moves go through
' objCurrencyManagerP, each followed by ShowPosition to refill the controls, and DTNoYear is
' updated by hand after every insert and delete.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Imports MultiLibrary.AlvetraClass

Partial Public Class Delivery
    Inherits System.Windows.Forms.Form

    Private Sub Delivery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each permission is one character of pCurrentSecurity: a '0' at index 30, 10 or 11
        ' disables New, Modify or Delete. The one-character string is compared with the number 0
        ' through VB's implicit conversion, and the string must hold at least 31 characters or
        ' Substring throws.
        If pCurrentSecurity.Substring(30, 1) = 0 Then btnNew.Enabled = False
        If pCurrentSecurity.Substring(10, 1) = 0 Then btnModify.Enabled = False
        If pCurrentSecurity.Substring(11, 1) = 0 Then btnDelete.Enabled = False

        ' The combos are filled before the first ShowPosition so that the record's employee and
        ' currency values can be selected in them.
        FillCboEmp()
        FillCboEmp1()
        FillCboEmp2()
        FillCboCurrency(cboCurrency, False)

        FillNoYear()

        ' The form opens on the last position of the list, and ShowPosition loads that record into
        ' the controls.
        objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
        ShowPosition()

        ' Set last, so the flag becomes true only once the combos and the first record are in
        ' place.
        pFormFinishLoading = True
    End Sub
    ''' <summary>
    ''' Runs all three checks instead of stopping at the first, so one attempt can show several
    ''' messages, and returns False if any check failed. CDbl throws on a non-numeric txtTTC, for
    ''' example when it is empty, rather than returning False.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        Dim bl As Boolean = True

        If txtClientName1.TextLength = 0 Then
            MsgBox("You should add Sender before saving", MsgBoxStyle.Information, "Attention")
            bl = False
        End If
        If txtClientName2.TextLength = 0 Then
            MsgBox("You should add Recipient before saving", MsgBoxStyle.Information, "Attention")
            bl = False
        End If
        If CDbl(txtTTC.Text) = 0 Then
            MsgBox("You should add Price before saving", MsgBoxStyle.Information, "Attention")
            bl = False
        End If

        ValidateSave = bl
    End Function
    ''' <summary>
    ''' The caption picks the branch. With '&amp;New' the form is cleared into entry mode; with any
    ''' other caption, which is the '&amp;Save' set below, the record is written.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub

        Dim drow As DataRow
        If btnNew.Text = "&New" Then
            txtDate.Value = Now
            txtYear.Text = Now.Year
            ' The number is only a proposal for display. It is fetched again just before the
            ' INSERT, so the stored number is the one current at save time.
            txtNo.Text = FillInvAutoNbr("DelTitle", "DelNo", "DelYear", Now.Year, objConn, "")
            txtReference.Text = ""
            ' The current user is preselected as the employee, and both client numbers start at 0
            ' until a sender or recipient is chosen.
            cboEmp.SelectedValue = CInt(pCurrentUser)
            txtClientNo1.Text = "0"
            txtClientNo2.Text = "0"
            txtClientName1.Text = ""
            txtClientName2.Text = ""
            txtAddress1.Text = ""
            txtAddress2.Text = ""
            txtPhone11.Text = ""
            txtPhone12.Text = ""
            txtPhone13.Text = ""
            txtPhone21.Text = ""
            txtPhone22.Text = ""
            txtPhone23.Text = ""
            txtEmail1.Text = ""
            txtEmail2.Text = ""
            txtRemarks.Text = ""
            txtDate1.Value = Now
            txtDate2.Value = Now
            txtTime1.Value = Now
            txtTime2.Value = Now
            ' The rate is the last stored rate for the selected currency, shown with two to six
            ' decimals. For example, 1234.5 shows as 1,234.50.
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue).ToString("#,##0.00####")
            ' Setting the caption to '&Save' sends the next click to the save branch. '&Cancel'
            ' sends btnClose_Click down the discard path for a new entry.
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            EnableButtons()
            rbtn10000.Checked = True
            rbtn5000.Checked = True
        Else
            ' A date on or before pLockDate is refused, so a date equal to the lock date is
            ' rejected too.
            If txtDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " + vbCrLf + "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            If ValidateSave() = False Then Exit Sub

            ' Re-reads the next number for the current year at the moment of saving, replacing the
            ' value shown since entry began.
            txtNo.Text = FillInvAutoNbr("DelTitle", "DelNo", "DelYear", Now.Year, objConn, "")

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "INSERT INTO DelTitle (DelNo, DelYear, DelDate, DelCurrency, DelReference, DelLowRate, EmpNo, EmpNo1, EmpNo2, Date1, Date2, " & _
                    "                      ClientNo1, ClientNo2, PaidByNo, PaidTypeNo, TypeNo, TotalTHT, TotalVAT, Remarks, " & _
                    "                      ClientName1, Address1, Ph11, Ph12, Ph13, Email1, ClientName2, Address2, Ph21, Ph22, Ph23, Email2)" & _
                    "              VALUES (@DelNo, @DelYear, @DelDate, @DelCurrency, @DelReference, @DelLowRate, @EmpNo, @EmpNo1, @EmpNo2, @Date1, @Date2, " & _
                    "                      @ClientNo1, @ClientNo2, @PaidByNo, @PaidTypeNo, @TypeNo, @TotalTHT, @TotalVAT, @Remarks, " & _
                    "                      @ClientName1, @Address1, @Ph11, @Ph12, @Ph13, @Email1, @ClientName2, @Address2, @Ph21, @Ph22, @Ph23, @Email2) "
                With .Parameters
                    .AddWithValue("@DelNo", txtNo.Text)
                    .AddWithValue("@DelYear", txtYear.Text)
                    .AddWithValue("@DelDate", txtDate.Value)
                    .AddWithValue("@DelCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@DelLowRate", CDec(txtRate.Text))
                    .AddWithValue("@DelReference", txtReference.Text)
                    .AddWithValue("@EmpNo", cboEmp.SelectedValue)
                    .AddWithValue("@EmpNo1", cboEmp1.SelectedValue)
                    .AddWithValue("@EmpNo2", cboEmp2.SelectedValue)
                    .AddWithValue("@Date1", txtDate1.Value)
                    .AddWithValue("@Date2", txtDate2.Value)
                    .AddWithValue("@ClientNo1", txtClientNo1.Text)
                    .AddWithValue("@ClientNo2", txtClientNo2.Text)
                    ' Radio choices are stored as codes: Sender 1 and Recipient 2; Value 1, Cheque
                    ' 2 and Envelope 3; Cash 1 and Credit 2. The print query turns PaidByNo and
                    ' TypeNo back into text, so the codes must stay in step with it. If no button
                    ' in a group is checked, that group's parameter is not added.
                    If rbtnSender.Checked = True Then .AddWithValue("@PaidByNo", 1) Else If rbtnRecipient.Checked = True Then .AddWithValue("@PaidByNo", 2)
                    If rbtnValue.Checked = True Then .AddWithValue("@TypeNo", 1) Else If rbtnCheque.Checked = True Then .AddWithValue("@TypeNo", 2) _
                        Else If rbtnEnvelope.Checked = True Then .AddWithValue("@TypeNo", 3)
                    If rbtnCash.Checked = True Then .AddWithValue("@PaidTypeNo", 1) Else If rbtnCredit.Checked = True Then .AddWithValue("@PaidTypeNo", 2)
                    ' Only the price and VAT are stored. The total in txtTTC is not saved, and the
                    ' print query rebuilds it as TotalTHT + TotalVAT.
                    .AddWithValue("@TotalTHT", CDec(txtPrice.Text))
                    .AddWithValue("@TotalVAT", CDec(txtVat.Text))
                    .AddWithValue("@Remarks", txtRemarks.Text)
                    .AddWithValue("@ClientName1", txtClientName1.Text)
                    .AddWithValue("@Address1", txtAddress1.Text)
                    .AddWithValue("@Ph11", txtPhone11.Text)
                    .AddWithValue("@Ph12", txtPhone12.Text)
                    .AddWithValue("@Ph13", txtPhone13.Text)
                    .AddWithValue("@Email1", txtEmail1.Text)
                    .AddWithValue("@ClientName2", txtClientName2.Text)
                    .AddWithValue("@Address2", txtAddress2.Text)
                    .AddWithValue("@Ph21", txtPhone21.Text)
                    .AddWithValue("@Ph22", txtPhone22.Text)
                    .AddWithValue("@Ph23", txtPhone23.Text)
                    .AddWithValue("@Email2", txtEmail2.Text)
                End With
                ' The shared connection is opened just for this one command and closed on both the
                ' success path and the error path, so it is left closed for the next caller.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    ' A caught error is reported and the form stays in entry mode, so the log entry
                    ' and the journal posting below run only when the row was written.
                    MessageBox.Show("Error C1/1 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With

            ' Apostrophes are removed from the client names before they go into the log text.
            InsertLog(Me.Name, "New Delivery: " & txtNo.Text & "/" & txtYear.Text & " Date: " & txtDate.Value.Date & _
                      " From Client: " & txtClientName1.Text.Replace("'", "") & " To Client: " & txtClientName2.Text.Replace("'", "") & " Total: " & txtTTC.Text & "  " & cboCurrency.Text, False)

            ' The journal posting follows the insert and uses the values still on the form.
            SaveDelieveryASJournal(False)

            btnNew.Image = My.Resources.NewFile
            btnNew.Text = "&New"
            btnClose.Text = "&Close"
            btnModify.Enabled = True

            ' The new number/year pair goes into columns 0 and 1 of DTNoYear directly, so
            ' navigation includes it without reloading the list. The view then moves to the last
            ' position.
            drow = DTNoYear.NewRow
            drow(0) = txtNo.Text
            drow(1) = txtYear.Text
            DTNoYear.Rows.Add(drow)

            objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
            ShowPosition()

            ' DisableButtons returns the form to browse mode: navigation, delete and print are on,
            ' and the entry fields are read-only.
            DisableButtons()
        End If

    End Sub
    ''' <summary>
    ''' Uses the same two-state pattern as btnNew_Click, driven by btnModify's caption. New is
    ''' disabled while editing, so only one of the two save branches can be armed at a time.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub

        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()
        Else
            If txtDate.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " + vbCrLf + "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            If ValidateSave() = False Then Exit Sub

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                ' The WHERE uses the form's DelNo and DelYear, which the SET list does not change,
                ' so the row keeps its key. EmpNo is not in the SET list, so the employee on the
                ' record stays as it was.
                .CommandText = "UPDATE DelTitle SET DelDate = @DelDate, DelCurrency = @DelCurrency, DelReference = @DelReference, DelLowRate = @DelLowRate, " & _
                    "    EmpNo1 = @EmpNo1, EmpNo2 = @EmpNo2, Date1 = @Date1, Date2 = @Date2, " & _
                    "    ClientNo1 = @ClientNo1, ClientNo2 = @ClientNo2, PaidByNo = @PaidByNo, PaidTypeNo = @PaidTypeNo, " & _
                    "    TypeNo = @TypeNo, TotalTHT = @TotalTHT, TotalVAT = @TotalVAT, Remarks = @Remarks, " & _
                    "    ClientName1 = @ClientName1, Address1 = @Address1, Ph11 = @Ph11, Ph12 = @Ph12, Ph13 = @Ph13, Email1 = @Email1, " & _
                    "    ClientName2 = @ClientName2, Address2 = @Address2, Ph21 = @Ph21, Ph22 = @Ph22, Ph23 = @Ph23, Email2 = @Email2 " & _
                    "WHERE DelNo = @DelNo AND DelYear = @DelYear "
                With .Parameters
                    .AddWithValue("@DelNo", txtNo.Text)
                    .AddWithValue("@DelYear", txtYear.Text)
                    .AddWithValue("@DelDate", txtDate.Value)
                    .AddWithValue("@DelCurrency", cboCurrency.SelectedValue)
                    .AddWithValue("@DelLowRate", CDec(txtRate.Text))
                    .AddWithValue("@DelReference", txtReference.Text)
                    .AddWithValue("@EmpNo", cboEmp.SelectedValue)
                    .AddWithValue("@EmpNo1", cboEmp1.SelectedValue)
                    .AddWithValue("@EmpNo2", cboEmp2.SelectedValue)
                    .AddWithValue("@Date1", txtDate1.Value)
                    .AddWithValue("@Date2", txtDate2.Value)
                    .AddWithValue("@ClientNo1", txtClientNo1.Text)
                    .AddWithValue("@ClientNo2", txtClientNo2.Text)
                    If rbtnSender.Checked = True Then .AddWithValue("@PaidByNo", 1) Else If rbtnRecipient.Checked = True Then .AddWithValue("@PaidByNo", 2)
                    If rbtnValue.Checked = True Then .AddWithValue("@TypeNo", 1) Else If rbtnCheque.Checked = True Then .AddWithValue("@TypeNo", 2) _
                        Else If rbtnEnvelope.Checked = True Then .AddWithValue("@TypeNo", 3)
                    If rbtnCash.Checked = True Then .AddWithValue("@PaidTypeNo", 1) Else If rbtnCredit.Checked = True Then .AddWithValue("@PaidTypeNo", 2)
                    .AddWithValue("@TotalTHT", CDec(txtPrice.Text))
                    .AddWithValue("@TotalVAT", CDec(txtVat.Text))
                    .AddWithValue("@Remarks", txtRemarks.Text)
                    .AddWithValue("@ClientName1", txtClientName1.Text)
                    .AddWithValue("@Address1", txtAddress1.Text)
                    .AddWithValue("@Ph11", txtPhone11.Text)
                    .AddWithValue("@Ph12", txtPhone12.Text)
                    .AddWithValue("@Ph13", txtPhone13.Text)
                    .AddWithValue("@Email1", txtEmail1.Text)
                    .AddWithValue("@ClientName2", txtClientName2.Text)
                    .AddWithValue("@Address2", txtAddress2.Text)
                    .AddWithValue("@Ph21", txtPhone21.Text)
                    .AddWithValue("@Ph22", txtPhone22.Text)
                    .AddWithValue("@Ph23", txtPhone23.Text)
                    .AddWithValue("@Email2", txtEmail2.Text)
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/1 " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With

            InsertLog(Me.Name, "Edit Delivery: " & txtNo.Text & "/" & txtYear.Text & " Date: " & txtDate.Value.Date & _
                      " From Client: " & txtClientName1.Text.Replace("'", "") & " To Client: " & txtClientName2.Text.Replace("'", "") & " Total: " & txtTTC.Text & "  " & cboCurrency.Text, False)

            ' Called after the update exactly as after an insert, with the edited values now on
            ' the form.
            SaveDelieveryASJournal(False)

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            DisableButtons()
            ' ShowPosition reloads the current record from the bound list after the edit.
            ShowPosition()
        End If
    End Sub
    ''' <summary>
    ''' The journal is handled first, then the row is deleted, and on success the matching DTNoYear
    ''' row is removed and the position adjusted.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckConnection() = False Then Exit Sub

        Dim cmd As New SqlCommand
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' x is the position to show afterwards: the record before the deleted one, clamped at
            ' 0. Deleting position 3 lands on 2, and deleting position 0 gives -1, which becomes
            ' 0, the new first record.
            Dim x As Integer = Me.BindingContext(DVP).Position - 1
            If x < 0 Then x = 0

            ' Called with True before the row is removed. If the DELETE fails, the call is
            ' repeated with False, as on the save paths, so the journal ends as it would after a
            ' save.
            SaveDelieveryASJournal(True)

            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM DelTitle WHERE DelNo = @DelNo AND DelYear = @DelYear; "
                .Parameters.AddWithValue("@DelNo", txtNo.Text)
                .Parameters.AddWithValue("@DelYear", txtYear.Text)
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C1/1 " & ex.Message)
                    objConn.Close()
                    SaveDelieveryASJournal(False)
                    Exit Sub
                End Try
                objConn.Close()
            End With

            InsertLog(Me.Name, "Delete Delivery: " & txtNo.Text & "/" & txtYear.Text & " Date: " & txtDate.Value.Date & _
                      " From Client: " & txtClientName1.Text.Replace("'", "") & " To Client: " & txtClientName2.Text.Replace("'", "") & " Total: " & txtTTC.Text & "  " & cboCurrency.Text, False)

            If DVP.Count <> 0 Then
                ' Delete only marks the row; AcceptChanges then removes it from DTNoYear, so the
                ' bound list shrinks by one.
                DTNoYear.Rows(Me.BindingContext(DVP).Position).Delete()
                DTNoYear.AcceptChanges()
            End If

            ' When the last record is gone there is nothing left to browse, so the form closes.
            If DVP.Count = 0 Then
                Me.Close()
                Exit Sub
            End If

            objCurrencyManagerP.Position = x
            ShowPosition()
        End If
    End Sub
    ''' <summary>
    ''' Reads the current delivery back from the database by DelNo and DelYear, so the printout
    ''' shows stored values, not unsaved edits in the controls.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim DAP As New SqlDataAdapter
        Dim DTP As New DataTable
        With DAP
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .Parameters.AddWithValue("@DelNo", txtNo.Text)
                .Parameters.AddWithValue("@DelYear", txtYear.Text)
                ' InvNoYear joins the number and year as 'No/Year'. The LEFT OUTER JOINs keep the
                ' delivery even when an employee or currency row is missing, leaving those columns
                ' null. TypeNo becomes an 'X' in one of three columns, and InvBarcode is the year
                ' followed by the number between asterisks.
                .CommandText = "SELECT LTRIM(STR(a.DelNo))+'/'+LTRIM(STR(a.DelYear)) AS InvNoYear, a.DelDate, j.CurrSymb, a.DelLowRate, " & _
                   "       a.DelReference, d.EmpName AS EmpName1, e.EmpName AS EmpName2, " & _
                   "       a.Date1, a.Date2, (CASE WHEN a.PaidByNo = 1 THEN 'Sender' WHEN a.PaidByNo = 2 THEN 'Recipient' END) AS PaidBy, " & _
                   "       (CASE WHEN a.TypeNo = 1 THEN 'X' ELSE '' END) AS TypeName1, " & _
                   "       (CASE WHEN a.TypeNo = 2 THEN 'X' ELSE '' END) AS TypeName2, " & _
                   "       (CASE WHEN a.TypeNo = 3 THEN 'X' ELSE '' END) AS TypeName3, " & _
                   "       a.TotalTHT, a.TotalVAT, (a.TotalTHT+a.TotalVAT) AS TotalTTC, a.Remarks, " & _
                   "       a.ClientName1, a.Address1, a.Ph11, a.Ph12, a.Ph13, a.Email1, " & _
                   "       a.ClientName2, a.Address2, a.Ph21, a.Ph22, a.Ph23, a.Email2, " & _
                   "       '*'+LTRIM(STR(a.DelYear))+LTRIM(STR(a.DelNo))+'*' AS InvBarcode" & _
                   " FROM DelTitle a LEFT OUTER JOIN Employees d ON a.EmpNo1 = d.EmpNo " & _
                   "                 LEFT OUTER JOIN Employees e ON a.EmpNo2 = e.EmpNo " & _
                   "                 LEFT OUTER JOIN Currencys j ON a.DelCurrency = j.CurrNo WHERE a.DelNo = @DelNo AND a.DelYear = @DelYear "
            End With
            Try
                .Fill(DTP)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' A report file in the Rep folder beside the executable is used in place of the built-in
        ' CrDelivery2 report, so the layout can be swapped without rebuilding.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrDelivery2.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrDelivery2.rpt")
        Else
            pReport = New CrDelivery2
        End If

        ' The report is filled from the one-row DTP table, and the printer choice comes from the
        ' LaserPrinter column of the first config row.
        FillReportData(pReport, DTP, pDTConfig.Rows(0)("LaserPrinter"), 0, 0, False, True, False, "")
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager clamps Position to the list bounds, so Previous on the first record or
        ' Next on the last leaves the position where it is.
        objCurrencyManagerP.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManagerP.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManagerP.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' On an empty list Count - 1 is -1, which CurrencyManager clamps rather than throwing.
        objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' pFormName and pProdNumber are globals read by SaleList. After the dialog closes,
    ''' FindDelivery locates the record named by the globals pInvNo and pInvYear.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Delivery"
        pProdNumber = txtNo.Text & "/" & txtYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindDelivery(pInvNo, pInvYear)
    End Sub
    ''' <summary>
    ''' The captions identify the state. Cancel while New reads Save discards a new entry; Cancel
    ''' while Modify reads Save discards an edit; in any other state the form closes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            Dim result As DialogResult = MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                btnClose.Text = "&Close"
                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' Cancelling a new entry when no records are stored leaves nothing to browse, so
                ' the form closes.
                If DVP.Count = 0 Then
                    Me.Close()
                    Exit Sub
                End If
                objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
                ShowPosition()
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            Dim result As DialogResult = MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' ShowPosition rereads the current record, which overwrites the unsaved edits in
                ' the controls.
                ShowPosition()
            End If
        Else
            ' Closing the form does not close the shared connection itself, so it is closed here
            ' explicitly.
            Me.Close()
            objConn.Close()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Despite its name, this puts the form into browse mode: navigation, list, print and delete
    ''' are enabled, and every entry control is made read-only or disabled.
    ''' </summary>
    Private Sub DisableButtons()
        btnDelete.Enabled = True
        btnViewList.Enabled = True
        btnPrint.Enabled = True

        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True

        txtReference.ReadOnly = True
        txtDate.Enabled = False
        cboCurrency.Enabled = False

        txtRemarks.ReadOnly = True

        btnSender.Enabled = False
        btnRecipient.Enabled = False

        txtClientName1.ReadOnly = True
        txtAddress1.ReadOnly = True
        txtPhone11.ReadOnly = True
        txtPhone12.ReadOnly = True
        txtPhone13.ReadOnly = True
        txtEmail1.ReadOnly = True

        txtClientName2.ReadOnly = True
        txtAddress2.ReadOnly = True
        txtPhone21.ReadOnly = True
        txtPhone22.ReadOnly = True
        txtPhone23.ReadOnly = True
        txtEmail2.ReadOnly = True

        txtDate1.Enabled = False
        txtDate2.Enabled = False
        txtTime1.Enabled = False
        txtTime2.Enabled = False

        cboEmp1.Enabled = False
        cboEmp2.Enabled = False

        txtPrice.ReadOnly = True
        txtVat.ReadOnly = True
        txtTTC.ReadOnly = True

        grBxPaidBy.Enabled = False
        grBxPaidType.Enabled = False
        grBxType.Enabled = False

        ' In browse mode the price entry group and the VAT checkbox are hidden, and the remarks
        ' button is shown instead.
        grpPrices.Visible = False
        ckVat.Visible = False
        btnRemarks.Visible = True

    End Sub
End Class
