' Loads every proforma header into DTProformaTitle, binds it through a DataView to
' objCurrencyManager, and lets the user browse, create, edit and delete proformas on this form.
' ShowPosition is the hub: it copies the header row at the current position into the controls,
' reloads that proforma's lines into DTProformaDetails, and reapplies the user's rights and the
' lock date to the buttons. New and Modify are two-state buttons: the first click enters editing
' through EnableControls, and the second validates, saves, logs, returns to browsing through
' DisableControls, then reloads the headers. FillProformaTitle must run before ShowPosition,
' because ShowPosition reads the objCurrencyManager that FillProformaTitle creates.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class Proforma
    Inherits System.Windows.Forms.Form

#Region "Form Load"

    ''' <summary>
    ''' Runs the setup in order: the currency combo is filled before ShowPosition sets its
    ''' SelectedValue, and the headers are loaded before any position is shown.
    ''' </summary>
    Private Sub Proforma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New Point(0, 0)

        ' When character 65 of pCurrentConfig is 1, the title reads Prescription and the
        ' prescription status item is highlighted; otherwise the proforma item is added.
        ' EnableControls tests the same flag to show Panel2.
        If pCurrentConfig.Substring(65, 1) = 1 Then
            lblTitle.Text = "Prescription"
            MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MPrescription})
            MainMenu.MPrescription.ForeColor = Color.Blue
        Else
            MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MProforma})
            MainMenu.MProforma.ForeColor = Color.Blue
        End If

        Me.Location = New Point(0, 0)

        If CheckProformaConfig() = False Then 'to check if automatic numbering, prefix, suffix set correctly
            ProformaConfig.ShowDialog(Me)
            ProformaConfig.Dispose()
        End If

        FillCboCurrency(cboCurrency, False)

        FillProformaTitle()
        ShowPosition()
        ArrangeColumns()

        ' The handler is called directly only while the button is enabled, so with no records only
        ' the ShowPosition call above runs.
        If btnMoveLast.Enabled Then btnMoveLast_Click(btnMoveLast, EventArgs.Empty)

        ' The Doctor caption from character 104 applies only when character 83 makes the salesman
        ' controls visible.
        If pCurrentConfig.Substring(83, 1) = 1 Then
            btnSalesman.Visible = True
            txtSalesmanName.Visible = True
            txtSalesmanNo.Visible = True
            If pCurrentConfig.Substring(104, 1) = 1 Then
                btnSalesman.Text = "Doctor"
            End If
        Else
            btnSalesman.Visible = False
            txtSalesmanName.Visible = False
            txtSalesmanNo.Visible = False
        End If

        If pCurrentConfig.Substring(4, 1) = 0 Then ' Show tot,vat,ttc lines
            lblTotal.Visible = False
            txtTotal.Visible = False
            lblLL1.Visible = False
            lblTotalVAT.Visible = False
            txtTotalVAT.Visible = False
            lblLL2.Visible = False
            lblTotalTTC.Text = "    Total:"
        End If

        ' Runs after the config checks, so under pBelbeNor the Doctor and Patient captions and the
        ' hidden controls win whatever the config holds.
        If pBelbeNor Then
            btnClientsList.Text = "Patient"
            btnSalesman.Text = "Doctor"
            lblSalesmanPcId.Text = "License No:"
            lblGlobalDisc.Visible = False
            nupGlobalDisc.Visible = False
            lblGlobalDiscPer.Visible = False
            PanelClientInfo.Visible = True
            btnAddClient.Visible = False
            cboCurrency.Visible = False
            lblCurrency.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
            btnAvailable.Visible = False
            btnRemarks.Visible = False
        End If

    End Sub
    Private Sub FillProformaTitle()

        With DAProformaTitle
            ' A new command is built on every call, so each reload runs only this query with no
            ' parameters left over.
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' A name stored on the proforma wins over the client file name. Tot is TotTtc
                ' minus TotVat, never a stored total. Age counts whole years, taking one off while
                ' this year's birthday has not yet come.
                ' Ordering by year then number makes the last position the newest proforma.
                .CommandText = "SELECT ProformaNo, ProformaYear, ProformaDate, a.ProformaCurrency, a.ProformaLowRate, a.ClientNo, " & _
                       "       (CASE WHEN a.ClientName IS NULL THEN b.ClientName ELSE a.ClientName END) AS ClientName, a.ProformaGlobalDisc, " & _
                       "       a.ProformaTotalVat AS TotVat, a.ProformaTotalTtc AS TotTtc, (a.ProformaTotalTtc - a.ProformaTotalVat) AS Tot, " & _
                       "       c.EmpName, COALESCE(a.SalesmanNo,0) AS SalesmanNo, COALESCE(d.ManName,'') AS ManName, " & _
                       "       COALESCE(d.PcUserId,'') AS PcUserId, COALESCE(a.Remarks,'') AS Remarks, " & _
                       "       COALESCE(b.Address,'') AS Address, COALESCE(b.Ph1,'') AS Ph1, DATEDIFF(YEAR,b.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,b.DOB,GETDATE()),b.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, b.FinancialNo " & _
                              "FROM ProformaTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                       "                     LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                       "                     LEFT OUTER JOIN Salesmen d ON a.SalesmanNo = d.ManNo " & _
                       "ORDER BY ProformaYear, ProformaNo "
            End With
            ' Cleared first so that, after a save or delete, the table holds only the rows of this
            ' query.
            DTProformaTitle.Clear()
            ' On a SQL error the message is shown and the view is still rebuilt over whatever rows
            ' were loaded, possibly none.
            Try
                .Fill(DTProformaTitle)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            ' A new view gives a new CurrencyManager starting at position 0. The view has no sort
            ' or filter, so its positions match DTProformaTitle.Rows indexes, which ShowPosition
            ' depends on.
            DVProformaTitle = New DataView(DTProformaTitle)
            objCurrencyManager = CType(Me.BindingContext(DVProformaTitle), CurrencyManager)

            ' Buttons are only turned off here. Nothing in this method turns them back on;
            ' DisableControls and ShowPosition do that.
            If DTProformaTitle.Rows.Count = 0 Then
                btnModify.Enabled = False
                btnDelete.Enabled = False
                btnViewList.Enabled = False
                btnMoveFirst.Enabled = False
                btnMoveLast.Enabled = False
                btnMoveNext.Enabled = False
                btnMovePrevious.Enabled = False
                btnPrint.Enabled = False
            End If
        End With
    End Sub
    Private Sub FillProformaDetails()

        With DAProformaDetails
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Sale is shown with VAT included, and Total applies the line discount and
                ' quantity. For example, Sale 100, VAT 11, Disc% 10 and Qty 2 give Sale 111 and
                ' Total 111 × 90 / 100 × 2 = 199.8. The left join keeps lines whose product is
                ' missing from Stock, with a null Description.
                .CommandText = "SELECT a.ProdNumber Code, b.ProdName Description, Treatment, a.Quantity AS Qty, " & _
                               "       a.Cost, (a.Sale + ((a.Sale * a.VAT) / 100)) AS Sale, a.Discount AS 'Disc%', a.VAT, " & _
                               "       (((a.Sale + ((a.Sale * a.VAT) / 100)) * (100-a.Discount) / 100) * a.Quantity) AS Total " & _
                               "FROM   ProformaDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE  a.ProformaNo = @ProformaNo AND a.ProformaYear = @ProformaYear "
                ' The keys come from the text boxes, so ShowPosition fills txtProformaNo and
                ' txtProformaYear before it calls this.
                .Parameters.AddWithValue("@ProformaNo", txtProformaNo.Text)
                .Parameters.AddWithValue("@ProformaYear", txtProformaYear.Text)
            End With
            DTProformaDetails.Clear()
            Try
                .Fill(DTProformaDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
    End Sub

    Private Sub ShowPosition()
        ' With no records the controls keep their earlier values. Position is then -1, so the
        ' record text reads "0 of 0".
        If objCurrencyManager.Count <> 0 Then
            cboCurrency.SelectedValue = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaCurrency")
            lblEmpName.Text = "User: " & DTProformaTitle.Rows(objCurrencyManager.Position)("EmpName")
            txtProformaNo.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaNo")
            txtProformaYear.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaYear")
            txtProformaDate.Value = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaDate")
            txtRate.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaLowRate")
            txtClientNo.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ClientNo")
            txtClientName.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ClientName")
            nupGlobalDisc.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ProformaGlobalDisc")

            ' "n2" formats with two decimals and group separators in the current culture, for
            ' example 1234.5 becomes "1,234.50".
            txtTotalTTC.Text = CDec(DTProformaTitle.Rows(objCurrencyManager.Position)("TotTtc")).ToString("n2")

            txtTotalVAT.Text = CDec(DTProformaTitle.Rows(objCurrencyManager.Position)("TotVat")).ToString("n2")
            txtTotal.Text = CDec(DTProformaTitle.Rows(objCurrencyManager.Position)("Tot")).ToString("n2")

            ' ToString is used on these columns because Age, FinancialNo and the joined client
            ' fields can be DBNull, which becomes an empty string.
            txtSalesmanNo.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("SalesmanNo").ToString
            txtSalesmanName.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("ManName").ToString
            txtSalesmanPcId.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("PcUserId").ToString
            txtNote.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("Remarks").ToString

            txtAddress.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("Address").ToString
            txtPhoneNo.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("Ph1").ToString
            txtAge.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("Age").ToString
            txtFinancialNo.Text = DTProformaTitle.Rows(objCurrencyManager.Position)("FinancialNo").ToString
        End If

        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
        FillProformaDetails()
        ' The currency labels copy cboCurrency.Text only after its SelectedValue was set from the
        ' current row.
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text

        CalculateTotals(True)

        ' Characters 42, 43 and 44 of pCurrentSecurity gate New, Modify and Delete in turn; a 0
        ' turns the button off.
        If pCurrentSecurity.Substring(42, 1) = 0 Then btnNew.Enabled = False
        If pCurrentSecurity.Substring(43, 1) = 0 Then btnModify.Enabled = False
        If pCurrentSecurity.Substring(44, 1) = 0 Then btnDelete.Enabled = False

        ' This block runs after the rights checks, so a record dated on or before pLockDate blocks
        ' New, Modify and Delete even for users with rights. Otherwise only buttons the rights
        ' allow are turned back on, and Modify and Delete only while a record is shown.
        If txtProformaDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If pCurrentSecurity.Substring(42, 1) = 1 Then btnNew.Enabled = True
            If objCurrencyManager.Count <> 0 AndAlso pCurrentSecurity.Substring(43, 1) = 1 Then btnModify.Enabled = True
            If objCurrencyManager.Count <> 0 AndAlso pCurrentSecurity.Substring(44, 1) = 1 Then btnDelete.Enabled = True
        End If

    End Sub

#End Region

#Region "SearchDeleteNew & Save"

    Private Sub Proforma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' In edit mode btnClose is captioned Cancel, so Escape then clicks Cancel rather than
        ' Close.
        If e.KeyCode = Keys.Escape Then btnClose.PerformClick()
    End Sub
    ''' <summary>
    ''' Switches the form to editing. Navigation, Delete and Print are turned off so the position
    ''' cannot change during an edit, and the computed Total column stays read-only. txtClientName
    ''' and txtProformaDate are not unlocked here, so a Modify keeps them as DisableControls left
    ''' them. The caller sets btnNew and btnModify.
    ''' </summary>
    Private Sub EnableControls()

        btnDelete.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnPrint.Enabled = False
        btnClientsList.Enabled = True

        btnClose.Text = "&Cancel"
        cboCurrency.Enabled = True
        nupGlobalDisc.Enabled = True

        btnAddClient.Enabled = True
        grdDetails.ReadOnly = False
        grdDetails.Columns.Item("Total").ReadOnly = True

        btnTreatment.Enabled = True
        btnSalesman.Enabled = True


        btnAvailable.Enabled = False
        btnRemarks.Enabled = False
        txtNote.ReadOnly = False

        If pCurrentConfig.Substring(65, 1) = 1 Then
            Panel2.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Returns to browsing. This turns navigation, Delete and Print back on unconditionally;
    ''' Delete's rights and lock-date rules come back only when ShowPosition runs.
    ''' </summary>
    Private Sub DisableControls()

        btnDelete.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnPrint.Enabled = True
        btnClientsList.Enabled = False

        btnClose.Text = "&Close"
        cboCurrency.Enabled = False
        nupGlobalDisc.Enabled = False

        btnAddClient.Enabled = False

        txtClientName.ReadOnly = True
        txtProformaDate.Enabled = False

        grdDetails.ReadOnly = True

        btnTreatment.Enabled = False
        btnSalesman.Enabled = False

        btnAvailable.Enabled = True
        btnRemarks.Enabled = True
        txtNote.ReadOnly = True

        Panel2.Visible = False

    End Sub
    ''' <summary>
    ''' The button's caption holds its state: "&amp;New" starts a new proforma, and "&amp;Save"
    ''' validates and stores it.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            txtProformaDate.Enabled = True
            EnableControls()

            ' The detail table is emptied instead of queried, and one blank row is added for the
            ' first line.
            DTProformaDetails.Clear()
            AddNewGrdRow()

            txtClientName.Text = ""
            txtClientNo.Text = "0"
            txtClientName.ReadOnly = False

            txtSalesmanName.Text = ""
            txtSalesmanNo.Text = "0"
            txtSalesmanPcId.Text = ""

            ' The default currency comes from the first row of pDTConfig, and its rate from
            ' SelectLastRate for that currency.
            cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue))
            txtProformaDate.Value = Now

            nupGlobalDisc.Text = "0.00"

            txtTotal.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalTTC.Text = "0.00"

            txtTotItems.Text = "0"                  'used to check if grid has any rows at save time
            txtTotQty.Text = "0"

            txtAddress.Text = ""
            txtPhoneNo.Text = ""
            txtAge.Text = ""
            txtFinancialNo.Text = ""
            txtNote.Text = ""

            AddSkipedNumbers()
            FillAutoNumber()
            txtClientName.Focus()

            ' Under pBelbeNor the name is cleared and then made read-only, so it cannot be typed
            ' in; btnClientsList stays enabled by EnableControls.
            If pBelbeNor Then txtClientName.ReadOnly = True

        Else
            ' ValidateControls returning True means stop, the opposite sense of ValidateSave. On
            ' either failure the button keeps its "&Save" state so the user can correct the entry.
            If ValidateControls(False) = True Then Exit Sub
            If ValidateSave() = False Then Exit Sub

            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnNew.Enabled = True

            ' FillAutoNumber runs again just before SaveProformas, after validation has passed.
            FillAutoNumber()
            SaveProformas(False)
            InsertLog(Name, "New Proforma: " & txtProformaNo.Text & "/" & txtProformaYear.Text & " Date: " & txtProformaDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & _
                      txtTotalTTC.Text & "  " & cboCurrency.Text, False)
            DisableControls()

            ' The saved keys are captured before FillProformaTitle resets the position to 0, so
            ' FindSaleProforma gets this proforma's keys.
            pInvNo = txtProformaNo.Text
            pInvYear = txtProformaYear.Text

            FillProformaTitle()
            FindSaleProforma(pInvNo, pInvYear)

            ' The print prompt is skipped under pBelbeNor.
            If pBelbeNor = False Then
                If MessageBox.Show("Would You Like To Print This Proforma Invoice?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then btnPrint.PerformClick()
            End If

        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableControls()
            If grdDetails.RowCount() = 0 Then AddNewGrdRow()
        Else
            ' The keys are taken before validation and reload, because the reload moves the
            ' current record.
            pInvNo = txtProformaNo.Text
            pInvYear = txtProformaYear.Text

            If ValidateControls(False) = True Then Exit Sub
            If ValidateSave() = False Then Exit Sub

            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnModify.Enabled = True
            btnNew.Enabled = True
            DisableControls()

            SaveProformas(True)
            InsertLog(Name, "Edit Proforma: " & txtProformaNo.Text & "/" & txtProformaYear.Text & " Date: " & txtProformaDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & _
                      txtTotalTTC.Text & "  " & cboCurrency.Text, False)

            ' The reload returns the position to 0, and ShowPosition reapplies the button rules
            ' before FindSaleProforma is called with the saved keys.
            FillProformaTitle()
            ShowPosition()

            FindSaleProforma(pInvNo, pInvYear)

        End If
    End Sub
    ''' <summary>
    ''' The log text is built after DeleteProforma from controls that still show the deleted record,
    ''' so it records that record's number, client and total.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Proforma Invoice?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            DeleteProforma()
            InsertLog(Name, "Delete Proforma: " & txtProformaNo.Text & "/" & txtProformaYear.Text & " Date: " & txtProformaDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & _
                      txtTotalTTC.Text & "  " & cboCurrency.Text, False)

            ' After the reload the first remaining record is shown. If none remain,
            ' FillProformaTitle has already disabled navigation.
            FillProformaTitle()
            ShowPosition()

        End If

    End Sub

#End Region

#Region "Navigation Buttons Click"

    ''' <summary>
    ''' CurrencyManager keeps Position within 0 to Count - 1, so pressing Previous on the first
    ''' record stays there and just redisplays it.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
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
        ' The last position is the newest proforma, because the headers are ordered by year then
        ' number.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

#End Region

End Class
