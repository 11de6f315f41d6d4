Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary.AlvetraClass

Partial Public Class Projects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' View over DTGrdDetails that grdDetails shows. It is rebuilt on every FillGrdEstDetails.
    ''' CalculateTotals reads its rows, and the filter mode of txtSearch sets its RowFilter, so the
    ''' totals follow the rows that remain visible.
    ''' </summary>
    Private DV As DataView

#Region "Procedures"

    Private Sub ShowPosition()
        ' With no projects, the number "0" is used so the detail queries come back empty.
        If DVTitle.Count = 0 Then
            txtProjectNo.Text = "0"
            ' With no project there is nothing for Modify or Delete to act on.
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            ' objCurrencyManager's Position indexes DVTitle, so the row at that position gives the
            ' project number.
            txtProjectNo.Text = DVTitle(objCurrencyManager.Position).Row("ProjNo")
        End If
        FillDetails()
        FillGrdEstDetails()
    End Sub

    ''' <summary>
    ''' The estimates of the project (EstProjTitle and EstProjDetails) by the filters of the Items
    ''' tab: per estimate (Summary), per line or per item (Details, Normal or Sum), or both (Global).
    ''' </summary>
    Private Sub FillGrdEstDetails()
        ' VolValue holds a SQL fragment that is appended after a cost. strFilter collects
        ' item-line conditions. strVatFilter collects conditions that every query form takes.
        Dim sqlDA As SqlDataAdapter
        Dim VolValue, strFilter, strVatFilter As String
        Dim decRate As Decimal
        strFilter = ""
        strVatFilter = ""
        ' The rate must be a number, as CalculateTotals divides by it after every view.
        If Not Decimal.TryParse(txtRate.Text, decRate) Then
            MsgBox("The rate is not a valid number.")
            Exit Sub
        End If
        ' Each filter adds its clause only when its box is checked and a number has been chosen.
        ' Unchecking a box clears its number in its CheckedChanged handler. The b alias is Stock
        ' in the line queries, and the Summary query does not use strFilter at all.
        If ckBxTyp.Checked = True And txtTypNo.Text <> "" Then strFilter = strFilter & " AND b.ProdType = @TypNo"
        If ckBxSup.Checked = True And txtSupNo.Text <> "" Then strFilter = strFilter & " AND b.SupNo = @SupNo"
        If ckBxBrand.Checked = True And txtBrandNo.Text <> "" Then strFilter = strFilter & " AND b.BrandNo = @BrandNo"
        If ckBxForm.Checked = True And txtFormNo.Text <> "" Then strFilter = strFilter & " AND b.DosageNo = @FormNo"
        If ckBxWtVol.Checked = True And txtWtVolNo.Text <> "" Then strFilter = strFilter & " AND b.WtVolNo = @WtVolNo"
        ' The EmpNo clause has no alias so that the same text fits every query: Summary, Normal,
        ' Sum (inside its CTE) and Global.
        If ckBxEmp.Checked = True And txtEmpNo.Text <> "" Then strVatFilter = strVatFilter & " AND EmpNo = @EmpNo"
        ' Empty VolValue means costs are shown without VAT. The suffix multiplies a cost by
        ' 1+VAT/100, so cost 100 with VAT 11 gives 100*(0.11+1) = 111.
        VolValue = ""
        If ckBxVAT.Checked = True Then
            ' Index 0 adds VAT to every line. Index 1 keeps only lines that have VAT and adds it.
            ' Index 2 keeps only lines without VAT, so nothing needs to be added.
            If cboVat.SelectedIndex = 0 Then
                VolValue = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 1 Then
                strFilter = strFilter & " AND a.VAT <> 0 "
                VolValue = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 2 Then
                strFilter = strFilter & " AND a.VAT = 0 "
            End If
        End If
        If ckBxQty.Checked = True Then
            ' The comparison operators come from the two combos and the bounds are bound as
            ' parameters. For example, ">=" with 10 and "<=" with 50 keeps quantities from 10 to
            ' 50. Leaving txtQty1 and changing cboQty1 copy their values to the second bound.
            strFilter = strFilter & " AND a.Quantity " & cboQty1.SelectedItem & " @Qty1" & " AND a.Quantity " & cboQty2.SelectedItem & " @Qty2"
        End If
        If ckBxPrice.Checked = True Then
            ' The price filter compares the same cost the grid shows, with VAT when VolValue is
            ' set. A null cost counts as 0.
            strFilter = strFilter & " AND (COALESCE(a.Cost" & VolValue & ",0)) " & cboPrice1.SelectedItem & " @Price1" & " AND (COALESCE(a.Cost" & VolValue & ",0)) " & cboPrice2.SelectedItem & " @Price2"
        End If

        sqlDA = New SqlDataAdapter
        With sqlDA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Id marks the row kind for later steps: 3 for Summary estimate rows, 2 for item
                ' lines, 0 for Global estimate headers. CalculateTotals skips Id 0, and a
                ' double-click opens the estimate for Id 3. Every query form returns the same
                ' fifteen column names in the same order, so one table and one column layout serve
                ' all views.
                If RbtnSummary.Checked = True Then
                    ' One row per estimate of the project, excluding estimate number 0. Cost is
                    ' the header's Total, VAT is its TotalVat, and Total is their sum in the
                    ' estimate's own currency.
                    .CommandText = "SELECT 3 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, 0 AS 'Code', a.InvRef +' ' +a.InvNote AS 'Description', " & _
                        "       0.00 AS 'Qty', '' AS 'Volume', a.Total AS 'Cost', b.CurrSymb AS 'Curr', a.TotalVat AS VAT, 1 AS VolValue, 1 AS VolCat, " & _
                        "       (a.Total+a.TotalVat) AS 'Total', a.LowRate FROM EstProjTitle a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE a.ProjNo = @ProjNo AND a.InvNo <> 0 " & strVatFilter & _
                        " ORDER BY a.InvYear, a.InvNo "
                ElseIf RbtnDetails.Checked = True Then
                    If rBtnNormal.Checked = True Then
                        ' One row per estimate line. Total always includes VAT whatever ckBxVAT
                        ' says. For example, cost 10, VAT 11 and quantity 3 give (10+1.1)*3 =
                        ' 33.3. The estimate's LowRate travels with the row so that
                        ' CalculateTotals can convert it.
                        .CommandText = "SELECT 2 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.Quantity AS 'Qty', d.VolName AS Volume, " & _
                       "       a.Cost" & VolValue & " AS Cost, f.CurrSymb AS 'Curr', a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                       "       ((a.Cost+((a.Cost*a.Vat)/100))*a.Quantity) AS 'Total', e.LowRate FROM   EstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                       "                        LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                       "                        INNER JOIN EstProjTitle e ON a.InvNo = e.InvNo AND a.InvYear = e.InvYear " & _
                       "                        LEFT OUTER JOIN Currencys f ON e.CurrNo = f.CurrNo WHERE e.ProjNo = @ProjNo " & strFilter & strVatFilter & " ORDER BY Description "
                    ElseIf rBtnSum.Checked = True Then
                        ' The CTE groups all the project's lines by item, volume and VAT.
                        ' SumTotCost converts each line by its estimate's LowRate, and the outer
                        ' query divides by @LowRate. For example, 2 at 10 and 3 at 20, both at
                        ' rate 1, give SumQty 5 and SumTotCost 80; with @LowRate 2, Cost is 8 and
                        ' Total before VAT is 40. The filters are rewritten to use SumQty and this
                        ' average cost. LowRate is returned as @LowRate, so CalculateTotals gets
                        ' SumTotCost back.
                        .CommandText = "WITH vEstProjDetails AS ( SELECT b.ProjNo, a.ProdNumber, SUM(a.Quantity) AS SumQty, a.VolNo, a.VolValue, SUM(a.Quantity*a.Cost*b.LowRate) AS SumTotCost, a.VAT " & _
                                                              "FROM EstProjDetails a INNER JOIN EstProjTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                                                              "WHERE b.ProjNo = @ProjNo " & strVatFilter & " GROUP BY b.ProjNo, " & _
                                                              "a.ProdNumber, a.VolNo, a.VolValue, a.VAT) " & _
                                  " SELECT 2 AS Id, '' AS 'Ref', 0 AS InvNo, 0 AS InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.SumQty AS 'Qty', " & _
                                                              "       d.VolName AS Volume, ((a.SumTotCost/a.SumQty)/@LowRate)" & VolValue & " AS 'Cost', f.CurrSymb AS 'Curr', " & _
                                                              "       a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                                                              "       (SumTotCost/@LowRate)+ (((SumTotCost/@LowRate)*a.VAT)/100) AS 'Total', @LowRate AS LowRate " & _
                                                              "FROM   vEstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber  " & _
                                                              "                         LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                                                              "                         LEFT OUTER JOIN Currencys f ON f.CurrNo = @CurrNo " & _
                                                              "WHERE  a.ProjNo = @ProjNo " & Replace(Replace(strFilter, "a.Quantity", "a.SumQty"), "a.Cost", "((a.SumTotCost/a.SumQty)/@LowRate)") & " ORDER BY Description "
                    End If
                ElseIf rBtnGlobal.Checked = True Then
                    ' Item lines (Id 2) are combined with estimate headers (Id 0). Ordering by
                    ' year, number and then Id puts each header directly above its own lines.
                    ' strFilter narrows only the lines, so headers whose lines are all filtered
                    ' out still show. A header's Code is its year text followed by its number
                    ' text.
                    .CommandText = "SELECT 2 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.Quantity AS 'Qty', d.VolName AS Volume, " & _
                        "       a.Cost" & VolValue & " AS Cost, f.CurrSymb AS 'Curr', a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                        "       ((a.Cost+((a.Cost*a.Vat)/100))*a.Quantity) AS 'Total', e.LowRate FROM   EstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                        "                        LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                        "                        INNER JOIN EstProjTitle e ON a.InvNo = e.InvNo AND a.InvYear = e.InvYear " & _
                        "                        LEFT OUTER JOIN Currencys f ON e.CurrNo = f.CurrNo WHERE  e.ProjNo = @ProjNo " & strFilter & strVatFilter & _
                        " UNION ALL " & _
                        "SELECT 0 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, LTRIM(STR(a.InvYear))+LTRIM(STR(a.InvNo)) AS 'Code', a.InvRef + a.InvNote AS 'Description', " & _
                        "       0.00 AS 'Qty', '' AS 'Volume', a.Total AS 'Cost', b.CurrSymb AS 'Curr', a.TotalVat AS VAT, 1 AS VolValue, 1 AS VolCat, " & _
                        "       (a.Total+a.TotalVat) AS 'Total', a.LowRate FROM EstProjTitle a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE  a.ProjNo = @ProjNo " & strVatFilter & _
                        " ORDER BY a.InvYear, a.InvNo, Id, Description "
                End If
                ' Every parameter is added whatever the chosen query uses, mostly as the raw text
                ' of its box. A project number of "0" matches no estimate, so the grid comes back
                ' empty.
                .Parameters.AddWithValue("@ProjNo", txtProjectNo.Text)
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@LowRate", decRate)
                .Parameters.AddWithValue("@TypNo", txtTypNo.Text)
                .Parameters.AddWithValue("@SupNo", txtSupNo.Text)
                .Parameters.AddWithValue("@BrandNo", txtBrandNo.Text)
                .Parameters.AddWithValue("@FormNo", txtFormNo.Text)
                .Parameters.AddWithValue("@WtVolNo", txtWtVolNo.Text)
                .Parameters.AddWithValue("@EmpNo", txtEmpNo.Text)
                .Parameters.AddWithValue("@Qty1", txtQty1.Text)
                .Parameters.AddWithValue("@Qty2", txtQty2.Text)
                .Parameters.AddWithValue("@Price1", txtPrice1.Text)
                .Parameters.AddWithValue("@Price2", txtPrice2.Text)
            End With
        End With
        Try
            ' The table is cleared and refilled rather than replaced, so the grid keeps one table.
            ' On a SqlException the message is shown and DV stays the view built earlier over this
            ' same table.
            DTGrdDetails.Clear()
            sqlDA.Fill(DTGrdDetails)
            DV = New DataView(DTGrdDetails)
        Catch exp As SqlException
            MsgBox(exp.Message)
        End Try
        grdDetails.DataSource = DV

        Dim intRemainWidth As Integer
        With grdDetails
            ' The fixed-width columns are subtracted from the grid width less 20, and Description
            ' takes what is left. For example, a grid 800 wide in Normal details gives
            ' 780-80-50-60-100-60-60-50 = 320.
            intRemainWidth = .Width - 20
            With .Columns("Cost")
                .Width = 80
                intRemainWidth = intRemainWidth - 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
                ' The header tells whether costs include VAT, which they do when ckBxVAT is
                ' checked with VAT index 0 or 1.
                If VolValue.Length = 0 Then .HeaderText = "Cost" Else .HeaderText = "Cost TTC"
            End With
            .Columns("Curr").Width = 50
            intRemainWidth = intRemainWidth - 50
            With .Columns("VAT")
                .Width = 60
                intRemainWidth = intRemainWidth - 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Total")
                .Width = 100
                intRemainWidth = intRemainWidth - 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            ' Global and Summary rows include estimate headers whose Qty is 0 and whose Volume is
            ' empty, so those columns are hidden.
            If rBtnGlobal.Checked = True Or RbtnSummary.Checked = True Then
                ' An empty style, as Nothing gives on Windows: Mono's grid paints with the style it keeps.
                If rBtnGlobal.Checked Then .AlternatingRowsDefaultCellStyle = New DataGridViewCellStyle
                .Columns("Ref").Visible = True
                .Columns("Ref").Width = 60
                intRemainWidth = intRemainWidth - 60
                .Columns("Qty").Visible = False
                .Columns("Volume").Visible = False
            ElseIf RbtnDetails.Checked = True Then
                If rBtnNormal.Checked = True Then
                    .Columns("Ref").Visible = True
                    .Columns("Ref").Width = 60
                    intRemainWidth = intRemainWidth - 60
                Else
                    ' Sum rows merge several estimates and have an empty Ref.
                    .Columns("Ref").Visible = False
                End If
                With .Columns("Qty")
                    .Visible = True
                    .Width = 60
                    intRemainWidth = intRemainWidth - 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
                With .Columns("Volume")
                    .Width = 50
                    intRemainWidth = intRemainWidth - 50
                    .Visible = True
                End With
                ' The detail views use alternating cyan rows. Global uses the per-row header
                ' shading set by CalculateTotals instead.
                Dim objColumnStyle As New DataGridViewCellStyle
                objColumnStyle.BackColor = Color.LightCyan
                .AlternatingRowsDefaultCellStyle = objColumnStyle
            End If
            .Columns("Description").Width = intRemainWidth
            ' These columns are hidden but stay in the view, because CalculateTotals and the
            ' double-click handler read Id, InvNo, InvYear, Code and LowRate.
            .Columns("Id").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Code").Visible = False
            .Columns("VolValue").Visible = False
            .Columns("VolCat").Visible = False
            .Columns("LowRate").Visible = False
        End With
        ' Totals are recomputed after every fill because they depend on the new rows.
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Estimate lines are counted and their totals summed in the currency of cboCurr; estimate
    ''' headers (Id 0, Global view) are shaded.
    ''' </summary>
    Private Sub CalculateTotals()
        ' Index i addresses both DV and grdDetails.Rows, which relies on the grid being bound to
        ' DV in the same order. Summary rows (Id 3) are counted as items, so there the count is
        ' the number of estimates.
        Dim TotalCost, TotalItems, TotalQty As Double
        For i As Integer = 0 To DV.Count - 1
            If DV.Item(i).Row("Id") = 0 Then
                grdDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                grdDetails.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            Else
                TotalItems += 1
                TotalQty += DV.Item(i).Row("Qty")
                ' Total*LowRate brings each row to one common base. For example, Total 100 with
                ' LowRate 2 adds 200, and with txtRate 4 that shows as 50.
                TotalCost += (DV.Item(i).Row("Total") * DV.Item(i).Row("LowRate"))
            End If
        Next
        txtTotItems.Text = TotalItems.ToString("n0")
        txtTotQty.Text = TotalQty.ToString("n2")
        ' The common-base sum divided by the rate in txtRate gives the total in the currency of
        ' cboCurr.
        txtTotal.Text = CDec(TotalCost / CDec(txtRate.Text)).ToString("n2")
    End Sub

    ''' <summary>
    ''' DTPhases is replaced by a new table on every call, so no phases of the previous project
    ''' remain. The Phase column takes the grid width less 65.
    ''' </summary>
    Private Sub FillGrdPhases(ByVal intProjNo As Integer)
        Dim DAPhases As New SqlDataAdapter("SELECT PhaseId AS No, PhaseName AS Phase FROM ProjectPhase WHERE ProjNo = @ProjNo ORDER BY PhaseId ", objConn)
        DAPhases.SelectCommand.Parameters.AddWithValue("@ProjNo", intProjNo)
        DTPhases = New DataTable
        Try
            DAPhases.Fill(DTPhases)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        grdPhases.DataSource = DTPhases
        grdPhases.Columns("No").Width = 45
        grdPhases.Columns("Phase").Width = grdPhases.Width - 65
    End Sub

    ''' <summary>
    ''' The statuses the project went through, latest first; the first row is the current status.
    ''' </summary>
    Private Sub FillGrdStatusDetails(ByVal intProjNo As Integer)
        ' The table is local and rebuilt on every call. StatusNo is fetched but hidden.
        Dim DAStatus As New SqlDataAdapter("SELECT a.StatusDate AS Date, b.StatusName AS Status, c.EmpName AS 'User', a.StatusNo " & _
                                           "FROM ProjectStatusDetails a LEFT OUTER JOIN ProjectStatus b ON a.StatusNo = b.StatusNo " & _
                                           "                            LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                                           "WHERE a.ProjNo = @ProjNo ORDER BY a.StatusDate DESC ", objConn)
        DAStatus.SelectCommand.Parameters.AddWithValue("@ProjNo", intProjNo)
        Dim DTStatus As New DataTable
        Try
            DAStatus.Fill(DTStatus)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With grdProjectStatusDetails
            .DataSource = DTStatus
            .Columns("StatusNo").Visible = False
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
        End With
    End Sub

#End Region

#Region "Navigation"

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' Each navigation button moves objCurrencyManager and then lets ShowPosition reload the
        ' project at the new position.
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The form's entry is taken off the main menu's status strip before the form closes.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MProjects)
        Me.Close()
    End Sub

#End Region

#Region "Project"

    ''' <summary>
    ''' A status chosen for the project is kept with its date and user, and becomes the current one.
    ''' </summary>
    Private Sub cboProjectStatus_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProjectStatus.SelectedValueChanged
        ' This exits while the form is loading, while the combo is being set back below, and when
        ' no value is selected.
        If Not FormFinishLoad Or blnCboProjectStatusChanging Or cboProjectStatus.SelectedValue Is Nothing Then Exit Sub
        ' Nothing is recorded when the status is unchanged or when there is no project, because
        ' ShowPosition sets "0" in that case.
        If CInt(cboProjectStatus.SelectedValue) = IntCurrentStatus Or txtProjectNo.Text = "0" Then Exit Sub
        If MessageBox.Show("Change the status of the project to " & cboProjectStatus.Text & "?", "Status", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' History is kept by inserting a row. The current status is the latest StatusDate,
            ' which is the order FillGrdStatusDetails shows.
            Dim cmd As New SqlCommand("INSERT INTO ProjectStatusDetails (ProjNo, StatusNo, StatusDate, EmpNo) VALUES (@ProjNo, @StatusNo, @StatusDate, @EmpNo) ", objConn)
            cmd.Parameters.AddWithValue("@ProjNo", txtProjectNo.Text)
            cmd.Parameters.AddWithValue("@StatusNo", cboProjectStatus.SelectedValue)
            cmd.Parameters.AddWithValue("@StatusDate", Now)
            cmd.Parameters.AddWithValue("@EmpNo", pCurrentUser)
            ' ExecuteNonQuery needs an open connection. It is closed after the Try because only a
            ' SqlException is caught.
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            ' The new value becomes the current status, so choosing it again asks nothing.
            IntCurrentStatus = CInt(cboProjectStatus.SelectedValue)
            FillGrdStatusDetails(CInt(txtProjectNo.Text))
        Else
            blnCboProjectStatusChanging = True
            ' The flag makes this handler exit at once when it is raised by setting the combo
            ' back.
            cboProjectStatus.SelectedValue = IntCurrentStatus
            blnCboProjectStatusChanging = False
        End If
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' pFormName selects which list SuppliersList shows. A non-empty pStrCode after the dialog
        ' means a choice was made.
        pFormName = "ClientsActive"
        pProdNumber = txtClientNo.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the default form instance means the next access to SuppliersList creates a
        ' fresh one.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
        End If
    End Sub

    Private Sub txtClientName_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtClientName.MouseDoubleClick
        ' An empty number or "0" means no client has been chosen.
        If txtClientNo.Text = "" Or txtClientNo.Text = "0" Then Exit Sub
        Clients.MdiParent = MainMenu
        Clients.Show()
        ' The client is looked up after Show so that the form is loaded first.
        Clients.FindClient(txtClientNo.Text)
        Clients.Select()
    End Sub

    Private Sub ckBxProjectPhase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxProjectPhase.CheckedChanged
        ' Unchecking clears the chosen phase. Checking it opens the phase list only while OpenList
        ' is True.
        If ckBxProjectPhase.Checked = False Then
            btnPhase.Enabled = False
            txtPhaseNo.Text = ""
            txtPhaseName.Text = ""
        Else
            btnPhase.Enabled = True
            If OpenList = True Then btnPhase.PerformClick()
        End If
    End Sub

    Private Sub btnPhase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhase.Click
        pFormName = "Phases"
        pProdNumber = txtPhaseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtPhaseNo.Text = pStrCode
            txtPhaseName.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' A phase clicked in the project's phases (or Enter on it) becomes the phase chosen, as btnPhase
    ''' chooses one from the list.
    ''' </summary>
    Private Sub grdPhases_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPhases.CellClick, grdPhases.KeyDown
        ' One handler serves both events, so e is a plain EventArgs. Of the keys, only Enter
        ' selects.
        If TypeOf e Is KeyEventArgs AndAlso CType(e, KeyEventArgs).KeyCode <> Keys.Enter Then Exit Sub
        If grdPhases.CurrentRow Is Nothing Then Exit Sub
        ' OpenList is turned off while the box is checked, so the phase list does not open over
        ' the clicked phase.
        OpenList = False
        ckBxProjectPhase.Checked = True
        OpenList = True
        txtPhaseNo.Text = grdPhases.CurrentRow.Cells("No").Value.ToString
        txtPhaseName.Text = grdPhases.CurrentRow.Cells("Phase").Value.ToString
    End Sub

    ''' <summary>
    ''' An empty handler keeps the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub grdPhases_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdPhases.DataError

    End Sub

    ''' <summary>
    ''' Status reloads the project's status history (the statuses it went through, latest first).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val turns an empty or non-numeric number into 0, which matches no status rows.
        FillGrdStatusDetails(Val(txtProjectNo.Text))
    End Sub

    Private Sub ckBxBankAcc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxBankAcc.CheckedChanged
        PanelBankAcc.Enabled = ckBxBankAcc.Checked
    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged
        ' With no banks there are no accounts to load.
        If cboBank.Items.Count = 0 Then Exit Sub
        FillCboBankAcc()
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' Remarks reads these fields when shown. A project is identified by pConstProject and
            ' its number, with the invoice fields set to 0.
            .intSelectTypeNo = pConstProject
            .intSelectNo = txtProjectNo.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

#End Region

#Region "Items"

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        FillGrdEstDetails()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grdDetails)
    End Sub

    Private Sub ckBxTyp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
        ' The same pattern is used for every Items filter. Unchecking clears the number, and an
        ' empty number makes FillGrdEstDetails drop that condition.
        If ckBxTyp.Checked = False Then
            btnTyp.Enabled = False
            txtTypNo.Text = ""
            txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            If OpenList = True Then btnTyp.PerformClick()
        End If
    End Sub

    Private Sub ckBxSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            If OpenList = True Then btnSup.PerformClick()
        End If
    End Sub

    Private Sub ckBxBrand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxBrand.CheckedChanged
        If ckBxBrand.Checked = False Then
            btnBrand.Enabled = False
            txtBrandNo.Text = ""
            txtBrand.Text = ""
        Else
            btnBrand.Enabled = True
            If OpenList = True Then btnBrand.PerformClick()
        End If
    End Sub

    Private Sub ckBxForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxForm.CheckedChanged
        If ckBxForm.Checked = False Then
            btnForm.Enabled = False
            txtFormNo.Text = ""
            txtForm.Text = ""
        Else
            btnForm.Enabled = True
            If OpenList = True Then btnForm.PerformClick()
        End If
    End Sub

    Private Sub ckBxWtVol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWtVol.CheckedChanged
        If ckBxWtVol.Checked = False Then
            btnWtVol.Enabled = False
            txtWtVolNo.Text = ""
            txtWtVol.Text = ""
        Else
            btnWtVol.Enabled = True
            If OpenList = True Then btnWtVol.PerformClick()
        End If
    End Sub

    Private Sub ckBxEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxEmp.CheckedChanged
        If ckBxEmp.Checked = False Then
            btnEmp.Enabled = False
            txtEmpNo.Text = ""
            txtEmp.Text = ""
        Else
            btnEmp.Enabled = True
            If OpenList = True Then btnEmp.PerformClick()
        End If
    End Sub

    Private Sub ckBxQty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxQty.CheckedChanged
        ' Both bounds and operators follow the box, and the bounds reset to "0" on every toggle.
        txtQty1.Enabled = ckBxQty.Checked
        txtQty2.Enabled = ckBxQty.Checked
        cboQty1.Enabled = ckBxQty.Checked
        cboQty2.Enabled = ckBxQty.Checked
        txtQty1.Text = "0"
        txtQty2.Text = "0"
    End Sub

    Private Sub ckBxPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxPrice.CheckedChanged
        txtPrice1.Enabled = ckBxPrice.Checked
        txtPrice2.Enabled = ckBxPrice.Checked
        cboPrice1.Enabled = ckBxPrice.Checked
        cboPrice2.Enabled = ckBxPrice.Checked
        txtPrice1.Text = "0"
        txtPrice2.Text = "0"
    End Sub

    Private Sub ckBxVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxVAT.CheckedChanged
        ' cboVat is read only while ckBxVAT is checked.
        cboVat.Enabled = ckBxVAT.Checked
    End Sub

    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyp.Click
        PickInto("Type", txtTypNo, txtTyp)
    End Sub

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        PickInto("SuppliersActive", txtSupNo, txtSup)
    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrand.Click
        PickInto("Brands", txtBrandNo, txtBrand)
    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click
        PickInto("Form", txtFormNo, txtForm)
    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWtVol.Click
        PickInto("WeightVol", txtWtVolNo, txtWtVol)
    End Sub

    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        PickInto("EmployeesActive", txtEmpNo, txtEmp)
    End Sub

    ''' <summary>
    ''' The list of strList (pFormName) gives its choice back in pStrCode and pStrName.
    ''' </summary>
    Private Sub PickInto(ByVal strList As String, ByVal txtNo As TextBox, ByVal txtName As TextBox)
        ' The current number is passed in pProdNumber. An empty pStrCode leaves both boxes as they
        ' were.
        pFormName = strList
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtNo.Text = pStrCode
            txtName.Text = pStrName
        End If
    End Sub

    Private Sub txtQty1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty1.Leave
        ' An empty bound becomes 0, and the upper bound copies the lower one. For example,
        ' entering 5 sets both bounds to 5 until txtQty2 is edited.
        If txtQty1.TextLength = 0 Then txtQty1.Text = 0
        txtQty2.Text = txtQty1.Text
    End Sub

    Private Sub txtQty2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty2.Leave
        If txtQty2.TextLength = 0 Then txtQty2.Text = 0
    End Sub

    Private Sub txtPrice1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice1.Leave
        ' The same rule as for quantities: empty becomes 0 and the upper price copies the lower
        ' one.
        If txtPrice1.TextLength = 0 Then txtPrice1.Text = 0
        txtPrice2.Text = txtPrice1.Text
    End Sub

    Private Sub txtPrice2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice2.Leave
        If txtPrice2.TextLength = 0 Then txtPrice2.Text = 0
    End Sub

    Private Sub cboQty1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQty1.SelectedValueChanged
        ' The second operator follows the first and can then be changed on its own.
        cboQty2.SelectedItem = cboQty1.SelectedItem
    End Sub

    Private Sub cboPrice1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrice1.SelectedValueChanged
        cboPrice2.SelectedItem = cboPrice1.SelectedItem
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then
            ' The rate is shown with 2 to 6 decimals. Totals are recomputed without a new query
            ' because CalculateTotals divides by txtRate. The rows themselves keep their earlier
            ' values until View is clicked.
            txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
            CalculateTotals()
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            If DTGrdDetails.Rows.Count = 0 Then Exit Sub
            ' Search mode moves to the first row whose Description starts with the text, ignoring
            ' case. When nothing matches, RecordFound stays 0 and the first row is selected.
            If RbtnSearch.Checked Then
                Dim RecordFound As Integer = 0
                For i As Integer = 0 To grdDetails.RowCount - 1
                    If grdDetails.Rows.Item(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower + "*" Then
                        RecordFound = i
                        Exit For
                    End If
                Next
                grdDetails.Focus()
                grdDetails.CurrentCell = grdDetails.Rows.Item(RecordFound).Cells("Description")
            ElseIf rBtnFilter.Checked Then
                ' Filter mode keeps only rows whose Description starts with the text, doubling
                ' quotes for the RowFilter syntax, and then re-sums the totals over the rows left.
                DV.RowFilter = "Description LIKE '" + txtSearch.Text.Replace("'", "''") + "%'"
                CalculateTotals()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Dim strKey As String = ""
        ' Arrow and page keys typed in the search box move the grid instead. A page is the number
        ' of fully shown rows, so 15 visible rows send "{DOWN 15}".
        If e.KeyCode = Keys.Down Then
            strKey = "{DOWN}"
        ElseIf e.KeyCode = Keys.PageDown Then
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe and {PGUP} as a 1.
            strKey = "{DOWN " & grdDetails.DisplayedRowCount(False) & "}"
        ElseIf e.KeyCode = Keys.Up Then
            strKey = "{UP}"
        ElseIf e.KeyCode = Keys.PageUp Then
            strKey = "{UP " & grdDetails.DisplayedRowCount(False) & "}"
        End If
        If strKey <> "" Then
            ' Handled stops the text box from acting on the key, and the keys are sent after the
            ' grid has focus.
            e.Handled = True
            grdDetails.Focus()
            SendKeys.Send(strKey)
        End If
    End Sub

    Private Sub rBtnFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        ' The handler runs both when this option is checked and when it is unchecked. A filter is
        ' cleared explicitly on leaving filter mode, because TextChanged only filters while filter
        ' mode is on.
        txtSearch.Text = ""
        If Not rBtnFilter.Checked Then
            DV.RowFilter = ""
            CalculateTotals()
        End If
        txtSearch.Focus()
    End Sub

    Private Sub grdDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdDetails.KeyPress
        ' Typing in the grid goes to the end of the search text, which raises TextChanged.
        ' Backspace is sent to the focused search box so that it deletes the last character.
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = vbBack Then
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text += e.KeyChar
        End If
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    Private Sub rBtnGlobal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnGlobal.CheckedChanged, RbtnSummary.CheckedChanged, RbtnDetails.CheckedChanged
        ' Normal and Sum apply only to the Details view.
        grBxSumNormal.Enabled = RbtnDetails.Checked
    End Sub

    ''' <summary>
    ''' An estimate (its header or its Ref) opens in Estimations; an item line opens its item.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        With grdDetails
            If .RowCount = 0 Then Exit Sub
            ' A Summary row (Id 3), or a click in the Ref column, opens the estimate by its number
            ' and year.
            If .CurrentRow.Cells("Id").Value = 3 OrElse .Columns(.SelectedCells(0).ColumnIndex).Name = "Ref" Then
                With Estimations
                    .MdiParent = MainMenu
                    .Show()
                    .FindEstimate(grdDetails.CurrentRow.Cells("InvNo").Value, grdDetails.CurrentRow.Cells("InvYear").Value)
                    .Select()
                End With
            ElseIf .CurrentRow.Cells("Code").Value <> 0 Then
                ' The item opens only while Stock is neither adding nor modifying, judged by its
                ' button captions still being the defaults, so an edit in progress is not
                ' replaced.
                If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                    Stock.MdiParent = MainMenu
                    Stock.Show()
                    Stock.Select()
                    pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                    Stock.FindStockItem(pProdNumber)
                End If
            End If
        End With
    End Sub

#End Region

#Region "Analysis"

    Private Sub btnViewAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAnalysis.Click
        ' FillGrdAnalysis gets True from View and False from Graph.
        FillGrdAnalysis(True)
    End Sub

    Private Sub btnGraphAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphAnalysis.Click
        FillGrdAnalysis(False)
    End Sub

    Private Sub ckBxType2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxType2.CheckedChanged
        If Not ckBxType2.Checked Then
            btnType2.Enabled = False
            txtTypNo2.Text = ""
            txtType2.Text = ""
        Else
            btnType2.Enabled = True
            If OpenList Then btnType2.PerformClick()
        End If
    End Sub

    Private Sub btnType2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType2.Click
        PickInto("Type", txtTypNo2, txtType2)
    End Sub

    Private Sub rbtnAllProj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnItems.CheckedChanged, rbtnCommCostToDate.CheckedChanged, rbtnAllProj.CheckedChanged, rbtnType.CheckedChanged
        ' The type filter applies only to the item analysis. Unchecking it here also clears the
        ' chosen type through its own handler.
        If rbtnItems.Checked Then
            ckBxType2.Enabled = True
        Else
            ckBxType2.Checked = False
            ckBxType2.Enabled = False
        End If
        ' The date panel is used only for cost to date.
        PanelAllDate.Enabled = rbtnCommCostToDate.Checked
    End Sub

    Private Sub ckBxReqDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxReqDate.CheckedChanged
        ' The start date and the date panel are enabled opposite to each other.
        DateTimePicker0.Enabled = Not ckBxReqDate.Checked
        PanelDate.Enabled = ckBxReqDate.Checked
    End Sub

    Private Sub ckBxAllDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxAllDate.CheckedChanged
        DateTimePicker0.Enabled = Not ckBxAllDate.Checked
        ' Checking All dates also unchecks the requested-date box.
        ckBxReqDate.Checked = False
    End Sub

    Private Sub cboCurrAnalysis_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrAnalysis.SelectedValueChanged
        ' The analysis has its own currency and rate, separate from the Items tab.
        If FormFinishLoad Then txtRateAnalysis.Text = SelectLastRate(cboCurrAnalysis.SelectedValue).ToString("#,##0.00####")
    End Sub

#End Region

#Region "Partners"

    Private Sub btnViewPartners_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPartners.Click
        ' The wait cursor covers the time the partners grid takes to fill.
        setMyCursor(Me, True)
        FillGrdPartners()
        setMyCursor(Me, False)
    End Sub

    Private Sub ckBxPartner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxPartner.CheckedChanged
        If Not ckBxPartner.Checked Then
            btnPartnerList.Enabled = False
            txtPartnerNo.Text = ""
            txtPartnerName.Text = ""
        Else
            btnPartnerList.Enabled = True
            If OpenList Then btnPartnerList.PerformClick()
        End If
    End Sub

    Private Sub btnPartnerList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerList.Click
        PickInto("tbPartners", txtPartnerNo, txtPartnerName)
    End Sub

    Private Sub cboCurrPartners_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrPartners.SelectedValueChanged
        If FormFinishLoad Then txtRatePartners.Text = SelectLastRate(cboCurrPartners.SelectedValue).ToString("#,##0.00####")
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        pReport = New CrPartExp
        Dim oText As TextObject
        ' The report's text objects are looked up by name and filled from the form: bank filter,
        ' currency and rate, and the three totals.
        oText = pReport.ReportDefinition.ReportObjects("BankName")
        If ckBxBankAcc.Checked Then
            ' SelectedItem of a bound combo is a row, indexed here by column name.
            oText.Text = "Bank: " & cboBank.SelectedItem("Bank") & " - " & cboAccount.SelectedItem("AccNumber")
        Else
            oText.Text = "All Accounts"
        End If
        oText = pReport.ReportDefinition.ReportObjects("CurrencyStat")
        oText.Text = "Currency: " & cboCurrPartners.SelectedItem("CurrSymb") & "    Rate: " & txtRatePartners.Text
        oText = pReport.ReportDefinition.ReportObjects("TotDebit")
        oText.Text = txtTotDebit.Text
        oText = pReport.ReportDefinition.ReportObjects("TotCredit")
        oText.Text = txtTotCredit.Text
        oText = pReport.ReportDefinition.ReportObjects("TotBalance")
        oText.Text = txtTotBalance.Text
        ' The report is filled from DTPartner, using the LaserPrinter setting in the first row of
        ' pDTConfig.
        FillReportData(pReport, DTPartner, pDTConfig.Rows.Item(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
    End Sub

#End Region

End Class
