Imports System.Data.SqlClient

Partial Public Class Delivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The waybill numbers, in the order the form browses them.
    ''' </summary>
    Private Sub FillNoYear()
        ' Only the key pair of each waybill is loaded here; ShowPosition fetches the full row for
        ' whichever key the currency manager points at, so this list is all the navigation needs.
        Dim DAObj As New SqlDataAdapter
        ' Clearing first lets a reload replace the keys instead of adding to them; if the query
        ' then fails, the table stays empty and the form browses zero waybills.
        DTNoYear.Clear()
        With DAObj
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DelNo, DelYear FROM DelTitle ORDER BY DelYear, DelNo "
            End With
            Try
                ' Fill opens and closes objConn itself when the connection is closed.
                .Fill(DTNoYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' A fresh view and currency manager are taken after every fill, so callers set Position
        ' again. The view is unsorted but already in the query's year-then-number order, the same
        ' order FindDelivery sorts it into, so positions do not shift when it does.
        DVP = New DataView(DTNoYear)
        objCurrencyManagerP = CType(Me.BindingContext(DVP), CurrencyManager)
    End Sub

    ''' <summary>
    ''' The employee combos: who entered the waybill, who picked it up and who delivered it.
    ''' Each combo gets its own table.
    ''' </summary>
    Private Function EmployeesTable() As DataTable
        ' A new table per call matters: three combos bound to one table through the form's
        ' BindingContext would share one currency manager, and choosing an employee in one combo
        ' would move the other two.
        Dim lDA As New SqlDataAdapter("SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName;", objConn)
        Dim lDT As New DataTable
        Try
            lDA.Fill(lDT)
        Catch ex As SqlException
            ' On a SQL error the empty table is still returned, so the combo gets no entries.
            MsgBox(ex.Message)
        End Try
        Return lDT
    End Function

    ''' <summary>
    ''' FillCboEmp, FillCboEmp1 and FillCboEmp2 each take their own table from EmployeesTable and
    ''' show EmpName, while SelectedValue carries the EmpNo that ShowPosition assigns from the
    ''' waybill.
    ''' </summary>
    Private Sub FillCboEmp()
        With cboEmp
            .DataSource = EmployeesTable()
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
        End With
    End Sub

    Private Sub FillCboEmp1()
        With cboEmp1
            .DataSource = EmployeesTable()
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
        End With
    End Sub

    Private Sub FillCboEmp2()
        With cboEmp2
            .DataSource = EmployeesTable()
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
        End With
    End Sub

    ''' <summary>
    ''' Shows the waybill at the current position by reading its whole DelTitle row again by number
    ''' and year, then sets the position label and the Modify, Delete and Print buttons.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManagerP.Count <> 0 Then
            Dim DAP As New SqlDataAdapter
            Dim DTP As New DataTable
            With DAP
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT * FROM DelTitle WHERE DelNo = @DelNo AND DelYear = @DelYear "
                    ' The key is read from DVP at the manager's position, so DVP must be the view
                    ' that FillNoYear bound objCurrencyManagerP to.
                    .Parameters.AddWithValue("@DelNo", DVP(objCurrencyManagerP.Position)("DelNo"))
                    .Parameters.AddWithValue("@DelYear", DVP(objCurrencyManagerP.Position)("DelYear"))
                End With
                Try
                    .Fill(DTP)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            If DTP.Rows.Count <> 0 Then
                With DTP.Rows(0)
                    txtNo.Text = .Item("DelNo")
                    txtYear.Text = .Item("DelYear")
                    txtDate.Value = .Item("DelDate")
                    cboCurrency.SelectedValue = .Item("DelCurrency")
                    ' The format keeps two to six decimals with group separators: 1500.5 shows as
                    ' 1,500.50 and 0.123456 as 0.123456.
                    txtRate.Text = CDec(.Item("DelLowRate")).ToString("#,##0.00####")
                    txtReference.Text = .Item("DelReference").ToString
                    cboEmp.SelectedValue = .Item("EmpNo")
                    cboEmp1.SelectedValue = .Item("EmpNo1")
                    cboEmp2.SelectedValue = .Item("EmpNo2")
                    ' The pickers are written only when a pickup date exists, since a DBNull
                    ' cannot be assigned to a DateTimePicker value; the one Date1 value feeds both
                    ' the date and the time picker.
                    If .Item("Date1") IsNot DBNull.Value Then
                        txtDate1.Value = .Item("Date1")
                        txtTime1.Value = .Item("Date1")
                    End If
                    If .Item("Date2") IsNot DBNull.Value Then
                        txtDate2.Value = .Item("Date2")
                        txtTime2.Value = .Item("Date2")
                    End If
                    txtClientNo1.Text = .Item("ClientNo1").ToString
                    txtClientName1.Text = .Item("ClientName1").ToString
                    txtAddress1.Text = .Item("Address1").ToString
                    txtPhone11.Text = .Item("Ph11").ToString
                    txtPhone12.Text = .Item("Ph12").ToString
                    txtPhone13.Text = .Item("Ph13").ToString
                    txtEmail1.Text = .Item("Email1").ToString
                    txtClientNo2.Text = .Item("ClientNo2").ToString
                    txtClientName2.Text = .Item("ClientName2").ToString
                    txtAddress2.Text = .Item("Address2").ToString
                    txtPhone21.Text = .Item("Ph21").ToString
                    txtPhone22.Text = .Item("Ph22").ToString
                    txtPhone23.Text = .Item("Ph23").ToString
                    txtEmail2.Text = .Item("Email2").ToString
                    ' Any PaidByNo other than 2, null included, shows as paid by the sender; the
                    ' same fallback holds below, with TypeNo falling back to value and PaidTypeNo
                    ' to cash.
                    If .Item("PaidByNo").ToString = "2" Then rbtnRecipient.Checked = True Else rbtnSender.Checked = True
                    If .Item("TypeNo").ToString = "2" Then
                        rbtnCheque.Checked = True
                    ElseIf .Item("TypeNo").ToString = "3" Then
                        rbtnEnvelope.Checked = True
                    Else
                        rbtnValue.Checked = True
                    End If
                    If .Item("PaidTypeNo").ToString = "2" Then rbtnCredit.Checked = True Else rbtnCash.Checked = True
                    ' Null totals show as 0.00; TTC is then summed from the two formatted texts,
                    ' e.g. 1,234.50 and 123.45 give 1,357.95.
                    txtPrice.Text = CDec(IIf(.Item("TotalTHT") Is DBNull.Value, 0, .Item("TotalTHT"))).ToString("n2")
                    txtVat.Text = CDec(IIf(.Item("TotalVat") Is DBNull.Value, 0, .Item("TotalVat"))).ToString("n2")
                    txtTTC.Text = (CDec(txtPrice.Text) + CDec(txtVat.Text)).ToString("n2")
                    txtRemarks.Text = .Item("Remarks").ToString
                End With
            End If
        End If
        ' With no waybills the position is -1, so the label reads 0 of 0.
        txtRecordPosition.Text = objCurrencyManagerP.Position + 1 & " of " & objCurrencyManagerP.Count

        ' A waybill dated on or before the lock date can not be changed or deleted.
        If objCurrencyManagerP.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
        ElseIf txtDate.Value.Date <= pLockDate Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            ' A 1 at index 10 of the security string enables Modify, a 1 at index 11 enables
            ' Delete.
            If pCurrentSecurity.Substring(10, 1) = 1 Then btnModify.Enabled = True
            If pCurrentSecurity.Substring(11, 1) = 1 Then btnDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Jumps to waybill intNo of year intYear, but only while browsing, with neither button in its
    ''' Save state; a zero number or year is ignored.
    ''' </summary>
    Public Sub FindDelivery(ByVal intNo As Integer, ByVal intYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo = 0 Or intYear = 0 Then Exit Sub
            ' Find searches on the sort key, so the key array lists year before number to match
            ' this sort; Find returns -1 when no row matches.
            DVP.Sort = "DelYear, DelNo"
            objCurrencyManagerP.Position = DVP.Find(New Object() {intYear, intNo})
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Edit mode, the mirror of DisableButtons.
    ''' </summary>
    Private Sub EnableButtons()
        btnDelete.Enabled = False
        btnViewList.Enabled = False
        btnPrint.Enabled = False

        ' Navigation is locked so the currency manager cannot move to another waybill while the
        ' one on screen is being edited.
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False

        txtReference.ReadOnly = False
        txtDate.Enabled = True
        cboCurrency.Enabled = True

        txtRemarks.ReadOnly = False

        btnSender.Enabled = True
        btnRecipient.Enabled = True

        txtClientName1.ReadOnly = False
        txtAddress1.ReadOnly = False
        txtPhone11.ReadOnly = False
        txtPhone12.ReadOnly = False
        txtPhone13.ReadOnly = False
        txtEmail1.ReadOnly = False

        txtClientName2.ReadOnly = False
        txtAddress2.ReadOnly = False
        txtPhone21.ReadOnly = False
        txtPhone22.ReadOnly = False
        txtPhone23.ReadOnly = False
        txtEmail2.ReadOnly = False

        ' Only the pickup and delivery dates, times and staff are unlocked here; cboEmp and the
        ' two client number boxes are not touched.
        txtDate1.Enabled = True
        txtDate2.Enabled = True
        txtTime1.Enabled = True
        txtTime2.Enabled = True

        cboEmp1.Enabled = True
        cboEmp2.Enabled = True

        txtPrice.ReadOnly = False
        txtVat.ReadOnly = False
        txtTTC.ReadOnly = False

        grBxPaidBy.Enabled = True
        grBxPaidType.Enabled = True
        grBxType.Enabled = True

        ' In edit mode the price group and VAT box appear and the remarks button is hidden.
        grpPrices.Visible = True
        ckVat.Visible = True
        btnRemarks.Visible = False
    End Sub

End Class
