' Browses and edits delivery notes dated in the year chosen in MainMenu.nupYears, one note at a
' time, through a CurrencyManager over a view of the title rows. Each move runs ShowPosition,
' which copies the current title row into the controls, reloads that note's lines into the grid's
' table and recounts them. The captions of btnNew and btnModify ("&Save" versus "&New" or
' "&Modify") are the mode flag that the grid, currency and discount handlers test. Lines are
' entered in Description and resolved against stock, or copied from an existing sale.
' SaveDeliveryNotes writes the title and its lines in one transaction; the list is then refilled
' and moved back to the saved note.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class DeliveryNote
    ''' <summary>
    ''' DTDeliveryNoteDetails is the grid's DataSource, set in ArrangeColumns. It is emptied with
    ''' Clear and refilled in place and never replaced, so the grid stays bound to the same table
    ''' through every reload and import.
    ''' </summary>
    Private DADeliveryNoteTitle As New SqlDataAdapter, DADeliveryNoteDetails As New SqlDataAdapter
    ''' <summary>
    ''' DVDeliveryNoteTitle is rebuilt on each FillDeliveryNoteTitle and sorted only by
    ''' FindSaleDeliveryNote. The title query already orders by DeliveryNoteYear, DeliveryNoteNo,
    ''' the same keys, so a position in the view points at the same index of
    ''' DTDeliveryNoteTitle.Rows, which ShowPosition reads by index.
    ''' </summary>
    Private DTDeliveryNoteTitle As New DataTable, DTDeliveryNoteDetails As New DataTable, DVDeliveryNoteTitle As DataView
    ''' <summary>
    ''' DAStock and DTStock hold the single stock row fetched by SelectAndInsertValuesFromStock.
    ''' DTStock is cleared before each lookup, so an item from an earlier lookup cannot be copied
    ''' into a line.
    ''' </summary>
    Private DAStock As New SqlDataAdapter, DTStock As New DataTable
    ''' <summary>
    ''' objCurrencyManager comes from the form's BindingContext for the current view. Its Position
    ''' is the record pointer used by every navigation button and by ShowPosition, and it is
    ''' replaced whenever the view is rebuilt.
    ''' </summary>
    Private objCurrencyManager As CurrencyManager, objCurrencyMonth As CurrencyManager
    ''' <summary>
    ''' While UpdateGrid is False, grdDetails_CellClick and grdDetails_CellValueChanged return at
    ''' once. Code sets it to False around its own writes to grid cells, so that clearing or filling
    ''' a line does not start another product lookup.
    ''' </summary>
    Private UpdateGrid As Boolean = True
    ''' <summary>
    ''' These are the column indexes at which ArrangeColumns inserts the button columns. Index 0
    ''' puts the Stock picker first, and 10 places the delete button after the nine bound columns
    ''' and the Stock button.
    ''' </summary>
    Private Const ColBtnDelete As Integer = 10
    Private Const ColBtnStock As Integer = 0
    Public SaleNewQty As Integer = 0
    Public strTreatment As String = ""
    ''' <summary>
    ''' SaveDeliveryNotes resets this to False when it starts and sets it to True on any
    ''' SqlException. btnNew_Click and btnModify_Click read it right after the call to put the form
    ''' back into edit mode.
    ''' </summary>
    Private blnSaveFailed As Boolean = False

    ''' <summary>
    ''' The order here matters. The currency combo must be filled before ShowPosition sets its
    ''' SelectedValue. The details table gets its columns from the first FillDeliveryNoteDetails
    ''' inside ShowPosition, before ArrangeColumns binds the grid and formats columns by those
    ''' names.
    ''' </summary>
    Private Sub DeliveryNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MDeliveryNote})
        MainMenu.MDeliveryNote.ForeColor = Color.Blue
        Me.Location = New Point(0, 0)
        FillCboCurrency(cboCurrency, False)
        FillDeliveryNoteTitle()
        ShowPosition()
        ArrangeColumns()
        ' PerformClick does nothing before the form is shown, so the handler is called.
        If btnMoveLast.Enabled Then btnMoveLast_Click(btnMoveLast, EventArgs.Empty)

        '-----------------------SETTINGS-----------------
        If pCurrentConfig.Substring(4, 1) = 0 Then
            ' A 0 at index 4 of pCurrentConfig hides the net and VAT totals with their currency
            ' labels, leaving only the TTC box, relabelled Total. ArrangeColumns reads the same
            ' character to choose the price header.
            lblTotal.Visible = False
            txtTotal.Visible = False
            lblLL1.Visible = False

            lblTotalVAT.Visible = False
            txtTotalVAT.Visible = False
            lblLL2.Visible = False
            lblTotalTTC.Text = "    Total:"
        End If
        ' Characters 137, 138 and 139 of pCurrentSecurity gate add, modify and delete.
        ' ShowPosition only turns these buttons on when the matching character is 1, so a 0 found
        ' here keeps the button off on every later move.
        If pCurrentSecurity.Substring(137, 1) = 0 Then 'Allow to Add
            btnNew.Enabled = False
        End If
        If pCurrentSecurity.Substring(138, 1) = 0 Then 'Allow to Modify
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(139, 1) = 0 Then 'Allow to Delete
            btnDelete.Enabled = False
        End If
        PanelTotals.Visible = False
    End Sub

    ''' <summary>
    ''' Reloads every title whose DeliveryNoteDate falls in the year picked in MainMenu.nupYears,
    ''' then rebuilds the view and the CurrencyManager, which starts again at the first note.
    ''' Callers that want a different note follow up with FindSaleDeliveryNote or btnMoveLast.
    ''' </summary>
    Private Sub FillDeliveryNoteTitle()
        With DADeliveryNoteTitle
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' ClientName prefers the name stored on the title, which SaveDeliveryNotes writes
                ' only for client 0, and otherwise uses the Clients row. Tot is TTC minus VAT. Age
                ' counts full years: DATEDIFF gives the calendar-year gap, and the CASE takes one
                ' off when this year's birthday is still ahead, so someone born in December and
                ' viewed in March gets one year less than the gap.
                .CommandText = "SELECT DeliveryNoteNo, DeliveryNoteYear, DeliveryNoteDate, a.DeliveryNoteCurrency, a.DeliveryNoteLowRate, a.ClientNo, " & _
                "       (CASE WHEN a.ClientName IS NULL THEN b.ClientName ELSE a.ClientName END) AS ClientName, a.DeliveryNoteGlobalDisc, " & _
                "       a.DeliveryNoteTotalVat AS TotVat, a.DeliveryNoteTotalTtc AS TotTtc, (a.DeliveryNoteTotalTtc - a.DeliveryNoteTotalVat) AS Tot, " & _
                "       c.EmpName, COALESCE(a.SalesmanNo,0) AS SalesmanNo, COALESCE(d.ManName,'') AS ManName, " & _
                "       COALESCE(d.PcUserId,'') AS PcUserId, COALESCE(a.Remarks,'') AS Remarks, " & _
                "       COALESCE(b.Address,'') AS Address, COALESCE(b.Ph1,'') AS Ph1, DATEDIFF(YEAR,b.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,b.DOB,GETDATE()),b.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, b.FinancialNo" & _
                " FROM DeliveryNoteTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                "                         LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                "                         LEFT OUTER JOIN Salesmen d ON a.SalesmanNo = d.ManNo" & _
                " WHERE YEAR(DeliveryNoteDate) = @Year ORDER BY DeliveryNoteYear, DeliveryNoteNo "
                .Parameters.AddWithValue("@Year", MainMenu.nupYears.Value)
            End With
            ' Fill appends to any existing rows, so the table is cleared first. On a SqlException
            ' the message is shown and the table stays empty, which the check below treats as
            ' having no notes.
            DTDeliveryNoteTitle.Clear()
            Try
                .Fill(DTDeliveryNoteTitle)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            DVDeliveryNoteTitle = New DataView(DTDeliveryNoteTitle)
        End With

        objCurrencyManager = CType(BindingContext(DVDeliveryNoteTitle), CurrencyManager)

        ' With no notes, navigation and every action that needs a current note are disabled.
        ' btnNew is left as it is, so a first note can still be added.
        If DTDeliveryNoteTitle.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnViewList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnPrint.Enabled = False
            btnRemarks.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the lines of the note whose number and year are in txtDeliveryNoteNo and
    ''' txtDeliveryNoteYear. The aliases Code, Description, Qty, Disc% and Total are the column
    ''' names that the grid handlers, CalculateTotals and SaveDeliveryNotes look up.
    ''' </summary>
    Private Sub FillDeliveryNoteDetails()
        With DADeliveryNoteDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Sale is returned with VAT added, and Total with the line discount and quantity
                ' applied. For example, a stored Sale of 100 with VAT 11, Discount 10 and Quantity
                ' 2 gives Sale 111 and Total 111 x 0.9 x 2 = 199.8. SaveDeliveryNotes divides the
                ' VAT back out before writing.
                .CommandText = "SELECT a.ProdNumber Code, b.ProdName Description, Treatment, a.Quantity AS Qty, " & _
                                      "       a.Cost, (a.Sale + ((a.Sale * a.VAT) / 100)) AS Sale, a.Discount AS 'Disc%', a.VAT, " & _
                                      "       (((a.Sale + ((a.Sale * a.VAT) / 100)) * (100-a.Discount) / 100) * a.Quantity) AS Total" & _
                                      " FROM   DeliveryNoteDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber" & _
                                      " WHERE  a.DeliveryNoteNo = @DeliveryNoteNo AND a.DeliveryNoteYear = @DeliveryNoteYear "
                .Parameters.AddWithValue("@DeliveryNoteNo", txtDeliveryNoteNo.Text)
                .Parameters.AddWithValue("@DeliveryNoteYear", txtDeliveryNoteYear.Text)
            End With
            ' The table is cleared rather than recreated so that the grid bound to it stays bound.
            DTDeliveryNoteDetails.Clear()
            Try
                .Fill(DTDeliveryNoteDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Copies the current title row into the controls, then reloads the note's lines and recounts
    ''' them. With an empty list the title controls keep their previous values and Position is -1,
    ''' so the label reads "0 of 0".
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            cboCurrency.SelectedValue = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteCurrency")
            lblEmpName.Text = "User: " & DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("EmpName")
            txtDeliveryNoteNo.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteNo")
            txtDeliveryNoteYear.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteYear")
            txtDeliveryNoteDate.Value = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteDate")
            txtRate.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteLowRate")
            txtClientNo.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("ClientNo")
            txtClientName.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("ClientName")
            nupGlobalDisc.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("DeliveryNoteGlobalDisc")
            ' The amounts shown are the stored title totals, formatted with two decimals.
            ' CalculateTotals(True) below leaves them alone and only recounts items and quantity.
            txtTotalTTC.Text = CDec(DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("TotTtc")).ToString("n2")
            txtTotalVAT.Text = CDec(DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("TotVat")).ToString("n2")
            txtTotal.Text = CDec(DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("Tot")).ToString("n2")
            txtSalesmanNo.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("SalesmanNo").ToString
            txtSalesmanName.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("ManName").ToString
            txtSalesmanPcId.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("PcUserId").ToString
            txtNote.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("Remarks").ToString
            txtAddress.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("Address").ToString
            txtPhoneNo.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("Ph1").ToString
            txtAge.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("Age").ToString
            txtFinancialNo.Text = DTDeliveryNoteTitle.Rows(objCurrencyManager.Position).Item("FinancialNo").ToString
        End If
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count

        ' This runs after the number and year boxes are set, because FillDeliveryNoteDetails takes
        ' its keys from them.
        FillDeliveryNoteDetails()

        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text

        CalculateTotals(True)
        ' Notes dated on or before pLockDate are read-only. New, Modify and Delete are switched
        ' off and the method leaves before the security-based re-enabling below, so even adding a
        ' note is blocked while such a note is displayed.
        If txtDeliveryNoteDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
            Exit Sub
        End If

        ' The buttons come back on only when there is a note and the matching security character
        ' is 1.
        If DTDeliveryNoteTitle.Rows.Count > 0 Then
            If pCurrentSecurity.Substring(137, 1) = 1 Then btnNew.Enabled = True
            If pCurrentSecurity.Substring(138, 1) = 1 Then btnModify.Enabled = True
            If pCurrentSecurity.Substring(139, 1) = 1 Then btnDelete.Enabled = True
        End If

    End Sub

    '************************************************************
    Private Sub DeliveryNote_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through btnClose, so depending on its caption it either cancels an edit
        ' after confirmation or closes the form.
        If e.KeyCode = Keys.Escape Then btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Switches the form into edit mode. The Close button's caption becomes "&amp;Cancel", which
    ''' btnClose_Click tests. Total stays read-only because CellValueChanged and
    ''' SelectAndInsertValuesFromStock compute it. The sale-import panel appears with empty boxes.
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
        grdDetails.Columns("Total").ReadOnly = True
        btnSalesman.Enabled = True
        btnRemarks.Enabled = False
        txtNote.ReadOnly = False
        PanelImportSale.Visible = True
        txtSaleNo.Text = ""
        txtSaleYear.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the form to browse mode. It also locks txtClientName and the date, which
    ''' EnableControls does not unlock. btnNew_Click opens them itself, so a modified note keeps its
    ''' date and therefore its number and year.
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
        txtDeliveryNoteDate.Enabled = False
        grdDetails.ReadOnly = True
        btnSalesman.Enabled = False
        btnRemarks.Enabled = True
        txtNote.ReadOnly = True
        PanelImportSale.Visible = False
    End Sub

    ''' <summary>
    ''' A two-state button. With the caption "&amp;New" it clears the form for a new note; with the
    ''' caption "&amp;Save" it validates and inserts.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            ' The caption changes first because the currency and date assignments below raise
            ' events whose handlers only act when a button reads "&Save".
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            txtDeliveryNoteDate.Enabled = True
            EnableControls()
            'Clear values from controls
            DTDeliveryNoteDetails.Clear()
            ' Gives the emptied grid one blank entry line, with Description as the current cell.
            AddNewGrdRow()

            txtClientName.Text = ""
            ' Client 0 means a name typed by hand instead of a listed client. SaveDeliveryNotes
            ' stores ClientName on the title only in that case.
            txtClientNo.Text = "0"
            txtClientName.ReadOnly = False
            txtSalesmanName.Text = ""
            txtSalesmanNo.Text = "0"
            txtSalesmanPcId.Text = ""
            ' Takes the default currency from the config row and its latest rate from
            ' SelectLastRate. That rate divides stock prices as lines are added.
            cboCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            ' Opens the client list straight away. If the dialog leaves pStrCode empty, the client
            ' stays 0 and the name box stays editable.
            btnClientsList.PerformClick()

            ' When the value changes, setting the date raises txtDeliveryNoteDate_ValueChanged. In
            ' insert mode that handler fills both the number and txtDeliveryNoteYear from the
            ' date's year, and it is the only step on the new-note path that sets the year box.
            txtDeliveryNoteDate.Value = Now
            nupGlobalDisc.Text = "0.00"
            txtTotal.Text = "0.00"
            txtTotalVAT.Text = "0.00"
            txtTotalTTC.Text = "0.00"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            txtAddress.Text = ""
            txtPhoneNo.Text = ""
            txtAge.Text = ""
            txtFinancialNo.Text = ""
            txtNote.Text = ""
            txtDeliveryNoteNo.Text = Now.Year
            ' FillInvAutoNbr is given the table, the number and year columns, and the note's year.
            ' Its result is shown as the number of the new note.
            txtDeliveryNoteNo.Text = FillInvAutoNbr("DeliveryNoteTitle", "DeliveryNoteNo", "DeliveryNoteYear", txtDeliveryNoteDate.Value.Year, objConn, "")
            txtClientName.Focus()

        Else
            '--------------------------------------- VALIDATIONS------------------------------------
            If ValidateControls() = True Then
                Exit Sub
            End If

            ' ValidateSave shows a message for the first problem it finds and returns False, which
            ' leaves the form in insert mode.
            If ValidateSave() Then
                ' The captions are restored before saving because FindSaleDeliveryNote, called at
                ' the end, only acts when the buttons read "&New" and "&Modify". A failed save
                ' sets them back below.
                btnNew.Text = "&New"
                btnNew.Image = My.Resources._NEW
                btnModify.Enabled = True
                btnNew.Enabled = True
                ' The number is fetched again for the note's year just before the insert, instead
                ' of reusing the one shown when insert mode began.
                txtDeliveryNoteNo.Text = FillInvAutoNbr("DeliveryNoteTitle", "DeliveryNoteNo", "DeliveryNoteYear", txtDeliveryNoteDate.Value.Year, objConn, "")
                SaveDeliveryNotes(False)
                ' On failure the form was never switched out of edit mode, since DisableControls
                ' comes later, so the typed lines are still there for another try.
                If blnSaveFailed Then
                    btnNew.Text = "&Save"
                    btnNew.Image = My.Resources.Save
                    btnModify.Enabled = False
                    Exit Sub
                End If
                InsertLog(Me.Name, "New Delivery Note: " & txtDeliveryNoteNo.Text & "/" & txtDeliveryNoteYear.Text & " Date: " & _
                          txtDeliveryNoteDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False, "", 0)
                DisableControls()
                ' pInvNo and pInvYear carry the saved note's key through the refill, which resets
                ' the pointer to the first note, so FindSaleDeliveryNote can move back to the
                ' saved note.
                pInvNo = txtDeliveryNoteNo.Text
                pInvYear = txtDeliveryNoteYear.Text
                FillDeliveryNoteTitle()
                FindSaleDeliveryNote(pInvNo, pInvYear)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like btnNew_Click, but the date stays disabled in edit mode, so a modify never changes
    ''' the number or year.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableControls()
            ' A note loaded with no lines still gets a blank entry line to type into.
            If grdDetails.RowCount = 0 Then
                AddNewGrdRow()
            End If
        Else
            ' The key is captured before saving so the refill below can find this note again.
            pInvNo = txtDeliveryNoteNo.Text
            pInvYear = txtDeliveryNoteYear.Text
            '--------------------------------------- VALIDATIONS------------------------------------
            If ValidateControls() = True Then
                Exit Sub
            End If
            If ValidateSave() Then
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources._MOD
                btnModify.Enabled = True
                btnNew.Enabled = True
                ' Browse mode is restored before the save here, so a failure has to call
                ' EnableControls to reopen the form.
                DisableControls()
                ' In modify mode the stored lines are deleted and what the grid holds is
                ' reinserted, inside the same transaction as the title update.
                SaveDeliveryNotes(True)
                If blnSaveFailed Then
                    btnModify.Text = "&Save"
                    btnModify.Image = My.Resources.Save
                    btnNew.Enabled = False
                    EnableControls()
                    Exit Sub
                End If
                InsertLog(Me.Name, "Edit Delivery Note: " & txtDeliveryNoteNo.Text & "/" & txtDeliveryNoteYear.Text & " Date: " & _
                          txtDeliveryNoteDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False, "", 0)

                FillDeliveryNoteTitle()
                ShowPosition()
                FindSaleDeliveryNote(pInvNo, pInvYear)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation the note and its lines are deleted. The log entry is then built from the
    ''' controls, which still show the deleted note, and the refill displays the first note of the
    ''' year.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Delivery Note?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeleteDeliveryNote()
            InsertLog(Me.Name, "Delete Delivery Note: " & txtDeliveryNoteNo.Text & "/" & txtDeliveryNoteYear.Text & " Date: " & _
                          txtDeliveryNoteDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False, "", 0)
            FillDeliveryNoteTitle()
            ShowPosition()
        End If

    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position between 0 and Count - 1, so Previous on the first note,
        ' or Next on the last, simply shows the same note again.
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
        ' Count - 1 is the last note. FillDeliveryNoteTitle disables this button when the list is
        ' empty.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Close doubles as Cancel, and the pair of captions shows which edit is in progress.
    ''' Cancelling reloads from the database, which discards the grid and title edits, because
    ''' nothing is written before Save.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Image = My.Resources._NEW
                btnModify.Enabled = True
                btnNew.Enabled = True
                DisableControls()
                ' After cancelling a new note, the list is refilled and the last note is shown.
                FillDeliveryNoteTitle()
                ShowPosition()
                btnMoveLast.PerformClick()
                ValidateControls(True)
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources._MOD
                btnModify.Enabled = True
                btnNew.Enabled = True
                DisableControls()
                ' Cancelling a modify remembers the key first, then returns to the same note after
                ' the refill.
                pInvNo = txtDeliveryNoteNo.Text
                pInvYear = txtDeliveryNoteYear.Text
                FillDeliveryNoteTitle()
                ShowPosition()
                FindSaleDeliveryNote(pInvNo, pInvYear)
                ValidateControls(True)
            End If
        Else
            ' Removes the status-strip item that DeliveryNote_Load added, then closes the form.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MDeliveryNote)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' pFormName tells SuppliersList which list to show, and the choice comes back in pStrCode and
    ''' pStrName. Disposing the default instance means the next ShowDialog gets a fresh form.
    ''' GetClientInfo then replaces the name with first plus last name and fills the address, phone,
    ''' age and financial number.
    ''' </summary>
    Private Sub btnClientsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientsList.Click
        pFormName = "ClientsActive"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
            txtClientName.ReadOnly = True
            GetClientInfo(CInt(txtClientNo.Text))
        End If
        ' Focus returns to the first line's Description so typing can continue in the grid.
        grdDetails.Focus()
        If grdDetails.RowCount <> 0 Then
            grdDetails.Rows(0).Cells("Description").Selected = True
        End If
    End Sub

    '************************************************************
    Private Sub DeleteDeliveryNote()
        ' The connection is opened and closed by hand because the command runs directly instead of
        ' through an adapter.
        objConn.Open()
        Dim cmdInvoice As New SqlCommand
        With cmdInvoice
            .Connection = objConn
            ' The title and its lines are deleted in one batch, matched by the same number and
            ' year pair.
            .CommandText = "Delete From DeliveryNoteTitle WHERE DeliveryNoteNo = @DeliveryNoteNo AND DeliveryNoteYear = @DeliveryNoteYear; " & _
                           "Delete From DeliveryNoteDetails WHERE DeliveryNoteNo = @DeliveryNoteNo AND DeliveryNoteYear = @DeliveryNoteYear; "
            .Parameters.AddWithValue("@DeliveryNoteNo", txtDeliveryNoteNo.Text)
            .Parameters.AddWithValue("@DeliveryNoteYear", txtDeliveryNoteYear.Text)
        End With
        Try
            cmdInvoice.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub
    ''' <summary>
    ''' blnIsModify selects INSERT or DELETE-lines-plus-UPDATE for the title. In both cases the grid
    ''' lines are then inserted. objConn is opened here and closed on a failure or at the end.
    ''' </summary>
    Private Sub SaveDeliveryNotes(ByVal blnIsModify As Boolean)
        Dim cmdTitle As New SqlCommand, cmdDetails As SqlCommand
        Dim trnSave As SqlTransaction
        ' Cleared first so that a failure from an earlier save is not reported again.
        blnSaveFailed = False

        With cmdTitle
            .Connection = objConn
            objConn.Open()
            ' One transaction covers the title statement and every line insert, so either the
            ' whole note is written or, after a rollback, none of it.
            trnSave = objConn.BeginTransaction()
            .Transaction = trnSave
            If blnIsModify = False Then
                .CommandText = "INSERT INTO DeliveryNoteTitle " & _
                               "       (DeliveryNoteNo, DeliveryNoteYear, DeliveryNoteDate, ClientNo, ClientName, SalesmanNo, EmpNo, DeliveryNoteCurrency, " & _
                               "DeliveryNoteLowRate, DeliveryNoteGlobalDisc, DeliveryNoteTotalVat, DeliveryNoteTotalTtc, Remarks) " & _
                               "VALUES (@DeliveryNoteNo, @DeliveryNoteYear, @DeliveryNoteDate, @ClientNo, @ClientName, @SalesmanNo, @EmpNo, @DeliveryNoteCurrency, " & _
                               "@DeliveryNoteLowRate, @DeliveryNoteGlobalDisc, @DeliveryNoteTotalVat, @DeliveryNoteTotalTtc, @Remarks); "
            Else
                ' For a modify, the stored lines are deleted and the title updated in one batch.
                ' The loop below then inserts the grid's lines afresh, so lines removed from the
                ' grid also disappear from the database. Number and year only select the row and
                ' are never changed.
                .CommandText = "DELETE FROM DeliveryNoteDetails WHERE DeliveryNoteNo = @DeliveryNoteNo AND DeliveryNoteYear = @DeliveryNoteYear; " & _
                               " UPDATE DeliveryNoteTitle " & _
                               " SET DeliveryNoteDate = @DeliveryNoteDate, ClientNo = @ClientNo, ClientName = @ClientName, EmpNo = @EmpNo, SalesmanNo = @SalesmanNo, " & _
                               "     DeliveryNoteCurrency = @DeliveryNoteCurrency, DeliveryNoteLowRate = @DeliveryNoteLowRate, DeliveryNoteGlobalDisc = @DeliveryNoteGlobalDisc, " & _
                               "     DeliveryNoteTotalVat = @DeliveryNoteTotalVat, DeliveryNoteTotalTtc = @DeliveryNoteTotalTtc, Remarks = @Remarks " & _
                               " WHERE DeliveryNoteNo = @DeliveryNoteNo AND DeliveryNoteYear = @DeliveryNoteYear; "
            End If

            With .Parameters
                .AddWithValue("@DeliveryNoteNo", txtDeliveryNoteNo.Text)
                .AddWithValue("@DeliveryNoteYear", txtDeliveryNoteYear.Text)
                .AddWithValue("@DeliveryNoteDate", txtDeliveryNoteDate.Value)
                .AddWithValue("@ClientNo", txtClientNo.Text)
                ' ClientName is stored only for client 0, whose name was typed by hand. For a
                ' listed client NULL is stored and the title query falls back to the Clients row,
                ' so a later change to the client's name shows on old notes.
                If CDbl(txtClientNo.Text) = 0 Then
                    .AddWithValue("@ClientName", txtClientName.Text)
                Else
                    .AddWithValue("@ClientName", DBNull.Value)
                End If
                .AddWithValue("@SalesmanNo", txtSalesmanNo.Text)
                ' EmpNo is the current user on both insert and modify, so it records who last
                ' saved the note.
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@DeliveryNoteCurrency", cboCurrency.SelectedValue)
                ' The rate and totals are parsed back from the text boxes. What is stored is
                ' therefore the two-decimal figure on screen, for example "1,234.57", not the
                ' unrounded sum.
                .AddWithValue("@DeliveryNoteLowRate", Convert.ToDecimal(txtRate.Text))
                .AddWithValue("@DeliveryNoteGlobalDisc", nupGlobalDisc.Value)
                .AddWithValue("@DeliveryNoteTotalVat", Convert.ToDecimal(txtTotalVAT.Text))
                .AddWithValue("@DeliveryNoteTotalTtc", Convert.ToDecimal(txtTotalTTC.Text))
                .AddWithValue("@Remarks", txtNote.Text)
            End With
        End With
        Try
            ' A failed title statement rolls back, closes the connection and raises blnSaveFailed
            ' before any line is written.
            cmdTitle.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
            trnSave.Rollback()
            objConn.Close()
            blnSaveFailed = True
            Exit Sub
        End Try

        ' AcceptChanges ends any row edit still open, so values typed into the grid are in the
        ' rows read below.
        DTDeliveryNoteDetails.AcceptChanges()
        cmdDetails = New SqlCommand

        For i As Integer = 0 To DTDeliveryNoteDetails.Rows.Count - 1
            ' Lines with quantity 0 are skipped. This drops the blank entry line that AddNewGrdRow
            ' keeps at the end of the grid.
            If DTDeliveryNoteDetails.Rows(i).Item("Qty") <> 0 Then
                With cmdDetails
                    .Connection = objConn
                    .Transaction = trnSave
                    .CommandText = "INSERT INTO DeliveryNoteDetails (DeliveryNoteNo, DeliveryNoteYear, ProdNumber, Quantity, Discount, Cost, Sale, VAT, " & _
                                   "Treatment) " & _
                                   "VALUES (@DeliveryNoteNo, @DeliveryNoteYear, @ProdNumber, @Quantity, @Discount, @Cost, @Sale, @VAT, @Treatment) "
                    With .Parameters
                        ' One command object serves every line, so its parameters are cleared
                        ' before each one.
                        .Clear()
                        .AddWithValue("@DeliveryNoteNo", txtDeliveryNoteNo.Text)
                        .AddWithValue("@DeliveryNoteYear", txtDeliveryNoteYear.Text)
                        .AddWithValue("@ProdNumber", DTDeliveryNoteDetails.Rows(i).Item("Code"))
                        .AddWithValue("@Quantity", DTDeliveryNoteDetails.Rows(i).Item("Qty"))
                        .AddWithValue("@Discount", DTDeliveryNoteDetails.Rows(i).Item("Disc%"))
                        .AddWithValue("@Cost", DTDeliveryNoteDetails.Rows(i).Item("Cost"))
                        ' The grid's Sale includes VAT, so dividing by 1 + VAT/100 stores the net
                        ' price again: 111 with VAT 11 is written as 111 / 1.11 = 100. Cost is
                        ' stored as shown, since it was already divided by the rate when the line
                        ' was added.
                        .AddWithValue("@Sale", DTDeliveryNoteDetails.Rows(i).Item("Sale") / ((DTDeliveryNoteDetails.Rows(i).Item("VAT") / 100) + 1))
                        .AddWithValue("@VAT", DTDeliveryNoteDetails.Rows(i).Item("VAT"))
                        .AddWithValue("@Treatment", DTDeliveryNoteDetails.Rows(i).Item("Treatment"))
                    End With
                End With
                Try
                    ' A failing line also rolls back the title, leaving the database as it was
                    ' before Save.
                    cmdDetails.ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    trnSave.Rollback()
                    objConn.Close()
                    blnSaveFailed = True
                    Exit Sub
                End Try
            End If
        Next
        ' The transaction is committed only after every line has been inserted.
        trnSave.Commit()
        objConn.Close()
    End Sub
    ''' <summary>
    ''' SaleList opens in delivery-note mode with the current number in pProdNumber. After it
    ''' closes, the form moves to the note whose key is then in pInvNo and pInvYear.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "DeliveryNote"
        pProdNumber = txtDeliveryNoteNo.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindSaleDeliveryNote(pInvNo, pInvYear)
    End Sub

    ''' <summary>
    ''' In edit mode, pressing Enter or Down on the last line adds a blank line, but only when that
    ''' last line already has a Description. This means at most one empty line waits at the end.
    ''' </summary>
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                With grdDetails
                    If .RowCount <> 0 Then
                        If .CurrentRow.Index = .RowCount - 1 Then 'If Rows Count reached return key Add a New empty row
                            If .CurrentRow.Cells("Description").Value <> "" Then AddNewGrdRow()
                        End If
                    End If
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles the two button columns in edit mode. The Stock button opens StockList for the
    ''' warehouse in the config row, then loads the product it leaves in pProdNumber into the
    ''' current line.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateGrid = False Then Exit Sub
            With grdDetails
                If .RowCount <> 0 AndAlso e.RowIndex >= 0 Then
                    If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnStock" Then
                        With StockList
                            pWareNo = pDTConfig.Rows(0).Item("WareNo")
                            .ShowDialog(Me)
                            .Dispose()
                        End With
                        SelectAndInsertValuesFromStock()
                    ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then
                        ' The grid's own new-row placeholder cannot be removed, so only real lines
                        ' go through RemoveRowInGrd. If that empties the grid a blank line is
                        ' added back, and the totals are recomputed with the global discount.
                        If .CurrentRow.IsNewRow = False Then
                            RemoveRowInGrd(.CurrentRow)
                        End If
                        If .RowCount = 0 Then AddNewGrdRow()
                        DTDeliveryNoteDetails.AcceptChanges()
                        CalculateTotals(False)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a line opens the Stock form on that line's product. This happens only when
    ''' the Stock form is in browse mode, with its buttons reading "&amp;New" and "&amp;Modify", so
    ''' an edit open there is not replaced.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        Try
            With grdDetails
                If .RowCount <> 0 Then
                    If .Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnDel" Or .Columns(.SelectedCells(0).ColumnIndex).Name = "grdBtnStock" Then Exit Sub
                    If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                        Stock.MdiParent = MainMenu
                        Stock.Show()
                        Stock.Select()
                        Try
                            pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                            Stock.FindStockItem(pProdNumber)
                        Catch ex As Exception
                        End Try

                    End If
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resolves what was typed in Description. It tries, in order: Stock.ProdBarcode, then the
    ''' Barcode table's Barcode column, then, for a numeric entry of 12 or 13 characters, a Barcode
    ''' row whose ProdNumber equals the first six characters. A hit is written back into Description
    ''' as the product number.
    ''' </summary>
    Private Sub SearchForBarcodeOrCodeOrDesc()
        Dim intProdNumber As Integer
        Dim cmdFindBarcode As New SqlCommand
        With cmdFindBarcode
            .Connection = objConn
            ' The same @Barcode parameter serves the first two queries; only CommandText changes
            ' between them.
            .Parameters.AddWithValue("@Barcode", grdDetails.CurrentRow.Cells("Description").Value)
            .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode "
            objConn.Open()
            Try
            Try
                ' ExecuteScalar returns Nothing when no row matches, and CInt of Nothing is 0. An
                ' intProdNumber of 0 therefore means not found.
                intProdNumber = CInt(.ExecuteScalar)
            Catch ex As SqlException
            End Try
            If intProdNumber = 0 Then
                .CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "
                Try
                    intProdNumber = CInt(.ExecuteScalar)
                Catch ex As SqlException
                End Try
            End If
            If intProdNumber = 0 Then
                Dim str As String = grdDetails.CurrentRow.Cells("Description").Value.ToString
                ' For example, a 13-character numeric entry with no direct match keeps its first
                ' six characters and looks them up as a ProdNumber in Barcode.
                If IsNumeric(str) And (str.Length = 12 Or str.Length = 13) Then
                    str = str.Substring(0, 6)
                    .CommandText = "SELECT ProdNumber FROM Barcode WHERE ProdNumber = @UPCCode "
                    .Parameters.AddWithValue("@UPCCode", str)
                    Try
                        intProdNumber = CInt(.ExecuteScalar)
                    Catch ex As SqlException
                    End Try
                End If
            End If
            Finally
                ' The connection is closed on every path through the lookups.
                objConn.Close()
            End Try
        End With
        If intProdNumber <> 0 Then
            ' UpdateGrid is still True, so this write raises CellValueChanged again and the lookup
            ' runs once more on the product number. A numeric entry that matches no barcode then
            ' goes to SelectAndInsertValuesFromStock.
            grdDetails.CurrentRow.Cells("Description").Value = intProdNumber
            SendKeys.Send("{DOWN}")
        Else
            ' With no barcode match, a numeric entry is taken as a product number in its own
            ' right. Any other text opens StockList with that text in its search box.
            Dim blnIsNumeric As Boolean = False
            pProdNumber = grdDetails.CurrentRow.Cells("Description").Value.ToString
            blnIsNumeric = IsNumeric(pProdNumber)
            If blnIsNumeric = True Then
                SelectAndInsertValuesFromStock()
            Else
                pWareNo = pDTConfig.Rows(0).Item("WareNo")
                ' Emptied before the dialog so a product picked earlier is not taken as this
                ' choice.
                pProdNumber = ""
                Try
                    StockList.txtSearch.Text = grdDetails.CurrentRow.Cells("Description").Value.ToString
                Catch ex As Exception
                    StockList.txtSearch.Text = ""
                End Try
                Try
                    StockList.ShowDialog(Me)
                    StockList.Dispose()
                    ' When nothing is chosen, a line whose quantity is still 0, meaning a new
                    ' line, has its Description cleared with UpdateGrid off so the clearing does
                    ' not start another lookup. A line that already holds an item is not cleared.
                    ' VB compares an empty string as equal to Nothing, so both count as no choice.
                    If pProdNumber = Nothing Then
                        If grdDetails.CurrentRow.Cells("Qty").Value.ToString = "0" Then
                            UpdateGrid = False
                            grdDetails.CurrentRow.Cells("Description").Value = ""
                            UpdateGrid = True
                        End If
                    Else
                        ' The chosen product number goes into Description with UpdateGrid on, so
                        ' CellValueChanged runs the lookup again and loads the item.
                        grdDetails.CurrentRow.Cells("Description").Value = pProdNumber
                    End If
                Catch ex As Exception
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' In edit mode, a change in Description starts the product lookup. A change in any other
    ''' column recomputes that line's Total, first turning a quantity of 0 into 1. For example, Sale
    ''' 111, Qty 3 and Disc% 10 give 111 x 3 x 90 / 100 = 299.7.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateGrid = False Then Exit Sub
            With grdDetails
                If .Columns(.CurrentCell.ColumnIndex).Name = "Description" Then
                    SearchForBarcodeOrCodeOrDesc()
                Else
                    If .CurrentRow.Cells("Qty").Value = 0 Then .CurrentRow.Cells("Qty").Value = 1
                    .CurrentRow.Cells("Total").Value = (.CurrentRow.Cells("Sale").Value * .CurrentRow.Cells("Qty").Value * (100 - .CurrentRow.Cells("Disc%").Value) / 100)
                End If
            End With
            CalculateTotals(False)
        End If
    End Sub

    ''' <summary>
    ''' Having a handler, even an empty one, stops the DataGridView from showing its default error
    ''' dialog when a typed value does not fit a column.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
    End Sub

    ''' <summary>
    ''' In edit mode, a new currency brings its latest rate and refreshes the currency labels. Lines
    ''' already in the grid keep their prices; the new rate applies to lines added afterwards and to
    ''' what is saved.
    ''' </summary>
    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            CalculateTotals(False)
        End If
    End Sub

    ''' <summary>
    ''' Right and Left move focus to the grid or the date. Up and Down are left to the combo so they
    ''' still change the currency.
    ''' </summary>
    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdDetails.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtDeliveryNoteDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
            Exit Sub
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Typed characters are swallowed so the currency cannot be edited as text, and Enter moves
        ' on to the grid.
        e.Handled = True
        If e.KeyChar = Chr(Keys.Enter) Then grdDetails.Focus()
    End Sub

    ''' <summary>
    ''' Toggles between a listed client and a typed name. From client 0 it opens the list; otherwise
    ''' it resets to client 0 with an empty, editable name box.
    ''' </summary>
    Private Sub btnAddClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClient.Click
        If CDbl(txtClientNo.Text) = 0 Then
            btnClientsList.PerformClick()
            txtClientName.ReadOnly = True
        Else
            txtClientNo.Text = 0
            txtClientName.Text = ""
            txtClientName.Focus()
            txtClientName.ReadOnly = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the client number, full name (first name, a space, then the last name or nothing),
    ''' address, phone, age and financial number from the Clients row. If the query fails or finds
    ''' no row, a message is shown and the boxes keep their values.
    ''' </summary>
    Private Sub GetClientInfo(ByVal intClientNo As Integer)
        Dim dadClient As New SqlDataAdapter, dtbClient As New DataTable
        With dadClient
            .SelectCommand = New SqlCommand

            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.ClientNo, a.ClientName +' '+COALESCE(a.ClientLName,'') AS ClientName, " & _
                               "       a.ClientName+' '+COALESCE(a.ClientLName,'')+(CASE WHEN a.OrgNo <> 0 THEN ' (' + COALESCE(b.OrgName,'') + ')' ELSE '' END) AS CliOrgName, " & _
                               "       b.OrgName, a.OrgNo, a.MaxLimit, a.Days, a.Discount AS CliDisc, b.Discount AS OrgDisc, b.Coverage, COALESCE(a.Points,0) AS Points, " & _
                               "       a.Address, a.Ph1, DATEDIFF(YEAR,a.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,a.DOB,GETDATE()),a.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, a.FinancialNo" & _
                               " FROM Clients a LEFT OUTER JOIN Organizations b ON a.OrgNo = b.OrgNo" & _
                               " WHERE a.ClientNo = @ClientNo "
                .Parameters.AddWithValue("@ClientNo", intClientNo)
            End With

            Try
                .Fill(dtbClient)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With
        If dtbClient.Rows.Count > 0 Then
            txtClientNo.Text = dtbClient.Rows(0)("ClientNo").ToString
            txtClientName.Text = dtbClient.Rows(0)("ClientName").ToString
            txtAddress.Text = dtbClient.Rows(0)("Address").ToString
            txtPhoneNo.Text = dtbClient.Rows(0)("Ph1").ToString
            txtAge.Text = dtbClient.Rows(0)("Age").ToString
            txtFinancialNo.Text = dtbClient.Rows(0)("FinancialNo").ToString
        Else
            MsgBox("No record has been found!", vbInformation, "Attention")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the salesman number, name and PcUserId from Salesmen. With no match, a message is
    ''' shown and the boxes are left unchanged.
    ''' </summary>
    Private Sub GetSalesmanInfo(ByVal intManNo As Integer)
        Dim dadSalesman As New SqlDataAdapter, dtbSalesman As New DataTable
        With dadSalesman
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ManNo, ManName, PcUserId FROM Salesmen WHERE ManNo = @ManNo "
                .Parameters.AddWithValue("@ManNo", intManNo)
            End With
            Try
                .Fill(dtbSalesman)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        If dtbSalesman.Rows.Count > 0 Then
            txtSalesmanNo.Text = dtbSalesman.Rows(0)("ManNo").ToString
            txtSalesmanName.Text = dtbSalesman.Rows(0)("ManName").ToString
            txtSalesmanPcId.Text = dtbSalesman.Rows(0)("PcUserId").ToString
        Else
            MsgBox("No record has been found!", vbInformation, "Attention")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The checks run in order and only the first failure is reported. The item count comes from
    ''' txtTotItems, which CalculateTotals sets to the number of lines with a nonzero quantity, so a
    ''' note holding only the blank entry line is refused. When pBelbeNor is set, salesman 0 is
    ''' refused and the salesman list opens.
    ''' </summary>
    Private Function ValidateSave() As Boolean

        ValidateSave = True

        If txtDeliveryNoteNo.Text.Length = 0 Or CDbl(txtDeliveryNoteNo.Text) = 0 Then
            MsgBox("Invalid invoice number! choose different date")
            ValidateSave = False
        ElseIf txtClientNo.Text.Length = 0 Then
            MsgBox("Please select client from list")
            btnClientsList.PerformClick()
            ValidateSave = False
        ElseIf txtClientName.Text.Length = 0 Then
            MsgBox("Please enter client name")
            txtClientName.Focus()
            ValidateSave = False
        ElseIf CDbl(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You have to add items before saving!", "Attention")
            ValidateSave = False
        ElseIf pBelbeNor Then
            If txtSalesmanNo.Text = "0" Then
                MsgBox("Please select Doctor from list")
                btnSalesman.PerformClick()
                ValidateSave = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Moves to the note with the given number and year, but only while browsing and only for
    ''' nonzero keys. The view is sorted by year then number, so the key array is filled year first.
    ''' </summary>
    Public Sub FindSaleDeliveryNote(ByVal pProfNo As Integer, ByVal pProfYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pProfNo = 0 Or pProfYear = 0 Then Exit Sub

            DVDeliveryNoteTitle.Sort = "DeliveryNoteYear, DeliveryNoteNo"
            Dim myKeys(1) As Object
            myKeys(0) = pProfYear
            myKeys(1) = pProfNo
            ' Find returns -1 when no row matches. The CurrencyManager then keeps Position at 0,
            ' so a missing note shows the first note of the list.
            objCurrencyManager.Position = DVDeliveryNoteTitle.Find(myKeys)
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Recounts the grid. With OnlyItemsQty True, only the item count and total quantity change, so
    ''' the stored totals loaded by ShowPosition stay on screen. Otherwise the net, VAT and TTC
    ''' totals are recomputed from the lines and the global discount.
    ''' </summary>
    Private Sub CalculateTotals(ByVal OnlyItemsQty As Boolean)
        Dim TotItems As Double, TotQty As Double = 0, TotVatCalc As Double = 0
        Dim Tot As Double = 0, TotTtc As Double = 0, NewTotTtc As Double = 0
        txtTotItems.Text = 0
        txtTotQty.Text = 0

        With grdDetails
            If .RowCount <> 0 Then
                For i As Integer = 0 To .RowCount - 1
                    With .Rows.Item(i)
                        TotQty += .Cells("Qty").Value
                        If .Cells("Qty").Value <> 0 Then TotItems = TotItems + 1
                        ' Adds each line's net value, which is the quantity times the discounted
                        ' Sale with VAT divided out. NewTotTtc sums the VAT-inclusive line Totals.
                        TotVatCalc += (.Cells("Qty").Value * (((.Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100)) / ((.Cells("VAT").Value / 100) + 1)))
                        NewTotTtc += .Cells("Total").Value
                    End With
                Next
                If Not OnlyItemsQty Then
                    ' The global discount reduces both sums, and VAT is the difference between
                    ' them. For example, one line with Sale 111, VAT 11, Qty 2 and Disc% 10 gives
                    ' net 2 x 99.9 / 1.11 = 180 and TTC 199.8. With a 5% global discount, net is
                    ' 171, TTC is 189.81 and VAT is 18.81.
                    TotVatCalc = TotVatCalc * (100 - nupGlobalDisc.Value) / 100
                    NewTotTtc = NewTotTtc * (100 - nupGlobalDisc.Value) / 100

                    ' Any data bindings on the total boxes are removed so the boxes show the
                    ' computed values instead of a bound field.
                    txtTotal.DataBindings.Clear()
                    txtTotalVAT.DataBindings.Clear()
                    txtTotalTTC.DataBindings.Clear()
                    txtTotal.Text = CDec(TotVatCalc).ToString("n2")
                    txtTotalVAT.Text = CDec(NewTotTtc - TotVatCalc).ToString("n2")
                    txtTotalTTC.Text = CDec(NewTotTtc).ToString("n2")
                End If
                ' The total quantity includes the blank line's 0. The item count only counts lines
                ' with a nonzero quantity.
                txtTotQty.Text = CDec(TotQty).ToString("n2")
                txtTotItems.Text = TotItems
            End If
        End With
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
        lblLL3.Text = cboCurrency.Text
    End Sub

    ''' <summary>
    ''' Appends a blank entry line after accepting pending edits. Every numeric field starts at 0
    ''' and Description at an empty string, so the arithmetic in CalculateTotals and
    ''' CellValueChanged never meets DBNull. A quantity of 0 marks the line as one that
    ''' SaveDeliveryNotes and the item count skip.
    ''' </summary>
    Private Sub AddNewGrdRow()
        DTDeliveryNoteDetails.AcceptChanges()
        Dim drnNewRow As DataRow = DTDeliveryNoteDetails.NewRow
        drnNewRow("Code") = 0
        drnNewRow("Description") = ""
        drnNewRow("Qty") = 0
        drnNewRow("Cost") = 0
        drnNewRow("Sale") = 0
        drnNewRow("Disc%") = 0
        drnNewRow("VAT") = 0
        drnNewRow("Total") = 0
        DTDeliveryNoteDetails.Rows.Add(drnNewRow)
        ' The new line's Description becomes the current cell, so the next code typed goes there.
        grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
        grdDetails.CurrentRow.Cells("Description").Selected = True
    End Sub
    ''' <summary>
    ''' Binds the grid to DTDeliveryNoteDetails, so its columns carry the query's aliases, then adds
    ''' the two button columns and sizes the visible ones. Description takes whatever width is left:
    ''' a grid width of 900, less 20, less 350 for a shown Treatment, 60 for Qty and 80 for Cost,
    ''' gives 390.
    ''' </summary>
    Private Sub ArrangeColumns()
        'Code below arranges the details columns
        With grdDetails
            .DataSource = DTDeliveryNoteDetails

            AddBtnColumns(grdDetails, ColBtnStock, "grdBtnStock", "Stock", "...", 40, Nothing)
            AddBtnColumns(grdDetails, ColBtnDelete, "grdBtnDel", "", "x", 20, Nothing)
            Dim TotWidth As Integer = .Width - 20
            .Columns("Code").Visible = False

            With .Columns("Treatment")
                ' Characters 50 and 65 of pCurrentConfig control the Treatment column. It shows
                ' only when character 50 is 1, at a width of 350. It wraps its text when character
                ' 65 is also 1, and is headed "Serial #" when character 65 is 0.
                If pCurrentConfig.Substring(65, 1) = 0 And pCurrentConfig.Substring(50, 1) = 0 Then
                    .Visible = False
                ElseIf pCurrentConfig.Substring(50, 1) = 1 And pCurrentConfig.Substring(65, 1) = 1 Then
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .Width = 350
                    TotWidth = TotWidth - 350
                ElseIf pCurrentConfig.Substring(50, 1) = 0 And pCurrentConfig.Substring(65, 1) = 1 Then
                    .Visible = False
                ElseIf pCurrentConfig.Substring(50, 1) = 1 And pCurrentConfig.Substring(65, 1) = 0 Then
                    .HeaderText = "Serial #"
                    .Width = 350
                    TotWidth = TotWidth - 350
                End If
            End With

            With .Columns("Qty")
                .Width = 60
                TotWidth = TotWidth - 60
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("Cost")
                .ReadOnly = True
                .Visible = False
                .Width = 80
                ' Cost is hidden, but its width is still subtracted from the width left for
                ' Description.
                TotWidth = TotWidth - 80
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("Sale")
                ' The price header depends on character 4 of pCurrentConfig and on pBelbeNor. The
                ' values in this column include VAT either way.
                If pCurrentConfig.Substring(4, 1) = 0 Then
                    If pBelbeNor Then
                        .HeaderText = "Cost"
                    Else
                        .HeaderText = "Price"
                    End If
                Else
                    .HeaderText = "Price TTC"
                End If
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("Disc%")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("VAT")
                .ReadOnly = True
                If pCurrentConfig.Substring(4, 1) = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("Total")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With
            .Columns("Description").Width = TotWidth

            ' Sorting is turned off for every column, so a header click cannot reorder the lines
            ' and move the blank entry line away from the end, where grdDetails_KeyDown looks for
            ' it.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub
    ''' <summary>
    ''' Loads the product in pProdNumber into the current line. An empty pProdNumber just clears
    ''' Description; an unknown product clears it after a message.
    ''' </summary>
    Private Sub SelectAndInsertValuesFromStock()
        Dim ItemExists As Boolean = False

        If pProdNumber = "" Then
            UpdateGrid = False
            grdDetails.CurrentRow.Cells("Description").Value = ""
            UpdateGrid = True
        Else
            Dim strJoins As String = "", strWheres As String = ""
            ' When character 62 of pCurrentConfig is 1, products listed in ProdInactive are
            ' excluded: the left join keeps only rows that have no match there.
            If pCurrentConfig.Substring(62, 1) = 1 Then
                strJoins = " LEFT OUTER JOIN ProdInactive z ON a.ProdNumber = z.ProdNumber "
                strWheres = strWheres & " AND z.ProdNumber IS NULL "
            End If
            With DAStock
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                ' Sale is converted with the sale currency's CurrRate, using 1 when the product
                ' has no matching currency row, and VAT is added. Below, both Sale and AvgCost are
                ' divided by txtRate. For example, Sale 10 with CurrRate 1500 and no VAT gives
                ' 15000, and with txtRate 1500 the line shows 10.
                .SelectCommand.CommandText = "SELECT a.ProdNumber, a.ProdName, a.AvgCost, ((a.Sale * COALESCE(b.CurrRate, 1)) * ((a.VAT) / 100 + 1)) AS Sale, a.CDiscount, a.VAT" & _
                                               " FROM   Stock a LEFT OUTER JOIN Currencys b ON a.SaleCurr = b.CurrNo " & strJoins & _
                                               " WHERE  a.ProdNumber = @Code " & strWheres & " "
                .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
                DTStock.Clear()
                Try
                    .Fill(DTStock)
                Catch ex As SqlException
                End Try

                With grdDetails
                    If DTStock.Rows.Count <> 0 Then
                        ' UpdateGrid stays False while the cells are filled, so none of these
                        ' writes starts another lookup or a Total recalculation.
                        UpdateGrid = False
                        .Focus()
                        .CurrentRow.Cells("Code").Value = pProdNumber
                        .CurrentRow.Cells("Description").Value = DTStock.Rows(0).Item("ProdName")
                        ' A loaded item starts at quantity 1, with the product's CDiscount as the
                        ' line discount and its VAT.
                        .CurrentRow.Cells("Qty").Value = 1
                        .CurrentRow.Cells("Cost").Value = DTStock.Rows(0).Item("AvgCost") / CDec(txtRate.Text)
                        .CurrentRow.Cells("Sale").Value = DTStock.Rows(0).Item("Sale") / CDec(txtRate.Text)
                        .CurrentRow.Cells("Disc%").Value = DTStock.Rows(0).Item("CDiscount")
                        .CurrentRow.Cells("VAT").Value = DTStock.Rows(0).Item("VAT")
                        .CurrentRow.Cells("Total").Value = .CurrentRow.Cells("Sale").Value * .CurrentRow.Cells("Qty").Value * (100 - .CurrentRow.Cells("Disc%").Value) / 100
                        UpdateGrid = True
                        ItemExists = True
                    Else
                        MsgBox("Item Does Not Exist!")
                        UpdateGrid = False
                        grdDetails.CurrentRow.Cells("Description").Value = ""
                        UpdateGrid = True
                    End If
                End With
            End With
            ' The queued Down key reaches grdDetails_KeyDown after this method returns. On the
            ' last line with a Description filled in, that handler adds a new blank line for the
            ' next entry.
            SendKeys.Send("{DOWN}")
            grdDetails.CurrentRow.Cells("Description").Selected = True
        End If
        CalculateTotals(False)
    End Sub

    ''' <summary>
    ''' In edit mode, any change to the global discount recomputes the totals.
    ''' </summary>
    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            CalculateTotals(False)
        End If
    End Sub

    ''' <summary>
    ''' Fetches one row per line for the delivery-note report, with the note key as "number/year"
    ''' text and a VAT-inclusive Sale and Total per line. The left joins keep a note with no lines
    ''' as a single row.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim dadSearch As New SqlDataAdapter, dtbSearch As New DataTable, dtbPrint As New DataTable
        With dadSearch
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT LTRIM(STR(a.DeliveryNoteNo)) + '/' + LTRIM(STR(a.DeliveryNoteYear)) AS InvNo, " & _
                               "       (CASE WHEN a.ClientName IS NULL THEN b.ClientName+' '+COALESCE(b.ClientLName,'') ELSE a.ClientName END) AS ClientName, " & _
                               "       b.Address, COALESCE(b.Ph1,'')+' '+COALESCE(b.Ph2,'')+' '+COALESCE(b.Ph3,'') AS Phone, " & _
                               "       a.DeliveryNoteDate AS Date, c.Quantity AS Qty, d.ProdName AS Description, " & _
                               "       (c.Sale * ((c.Vat / 100)+1)) AS Sale, ((((c.Sale * ((c.Vat / 100)+1)) * c.Quantity) * (100-c.Discount)) / 100) AS Total, " & _
                               "       e.ManName, DATEDIFF(YEAR,b.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,b.DOB,GETDATE()),b.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, b.FinancialNo, e.PcUserID, c.Treatment, a.Remarks" & _
                               " FROM  DeliveryNoteTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                               "                          LEFT OUTER JOIN DeliveryNoteDetails c ON a.DeliveryNoteNo = c.DeliveryNoteNo AND a.DeliveryNoteYear = c.DeliveryNoteYear " & _
                               "                          LEFT OUTER JOIN Stock d ON c.ProdNumber = d.ProdNumber " & _
                               "                          LEFT OUTER JOIN Salesmen e ON a.SalesmanNo = e.ManNo" & _
                               " WHERE a.DeliveryNoteNo = @InvNo AND a.DeliveryNoteYear = @InvYear"
                .Parameters.AddWithValue("@InvNo", txtDeliveryNoteNo.Text)
                .Parameters.AddWithValue("@InvYear", txtDeliveryNoteYear.Text)
            End With
            Try
                .Fill(dtbSearch)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        ' A CrDeliveryNote.rpt file in the application's Rep folder is loaded when it exists;
        ' otherwise the CrDeliveryNote report class is used.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrDeliveryNote.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrDeliveryNote.rpt")
        Else
            pReport = New CrDeliveryNote
        End If

        ' FillReportData receives the rows, the LaserPrinter setting from the config row, the TTC
        ' total shown on screen and the currency.
        FillReportData(pReport, dtbSearch, pDTConfig.Rows(0).Item("LaserPrinter"), Convert.ToDecimal(txtTotalTTC.Text), cboCurrency.SelectedValue, False, True, False, "")
    End Sub

    ''' <summary>
    ''' In insert mode only, picking a date re-derives the number from that date's year and sets the
    ''' year box to it, so the number and year match the date's year.
    ''' </summary>
    Private Sub txtDeliveryNoteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeliveryNoteDate.ValueChanged
        If btnNew.Text = "&Save" Then 'Applies to insert mode only
            txtDeliveryNoteNo.Text = FillInvAutoNbr("DeliveryNoteTitle", "DeliveryNoteNo", "DeliveryNoteYear", txtDeliveryNoteDate.Value.Year, objConn, "")
            txtDeliveryNoteYear.Text = txtDeliveryNoteDate.Value.Year
        End If
    End Sub

    ''' <summary>
    ''' Opens SuppliersList on salesmen, passing the current salesman number in pProdNumber. With
    ''' pBelbeNor set, GetSalesmanInfo refreshes all three salesman boxes including PcUserId;
    ''' otherwise only the number and name come from the dialog.
    ''' </summary>
    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        pFormName = "SalesMenActive"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
            If pBelbeNor = True Then
                GetSalesmanInfo(txtSalesmanNo.Text)
            End If
        End If
        grdDetails.Focus()
        If grdDetails.RowCount <> 0 Then
            grdDetails.Rows(0).Cells("Description").Selected = True
        End If

    End Sub

    ''' <summary>
    ''' With blnRemoveAll True, the error marks on the grid, the salesman name and the client name
    ''' are cleared.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean

        ValidateControls = False

        If blnRemoveAll = True Then
            ErrorProvider1.SetError(grdDetails, "")
            ErrorProvider1.SetError(txtSalesmanName, "")
            ErrorProvider1.SetError(txtClientName, "")
        End If

    End Function

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = txtClientNo.Text
        End With
        MsgBox("Under Development!")

    End Sub

    ''' <summary>
    ''' Copies a sale into the note being edited: the client, address, phone, salesman and currency
    ''' come from BillTitle, and all lines come from BillDetails. The note's own number, year and
    ''' date are not changed.
    ''' </summary>
    Private Sub btnImportSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportSale.Click
        Try
            ' CInt both checks and normalises the numbers, so "0042" becomes "42". Text that is
            ' not a number lands in the Catch and stops the import here.
            txtSaleNo.Text = CInt(txtSaleNo.Text)
            txtSaleYear.Text = CInt(txtSaleYear.Text)
        Catch ex As Exception
            MsgBox("Invalid Sale Number!", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End Try

        If MessageBox.Show("Are You Sure You Want To Import Sale No: " & txtSaleNo.Text & "/" & txtSaleYear.Text & "?", "Import", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim dadImportSale As New SqlDataAdapter, dtbImportSale As New DataTable

            With dadImportSale
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = _
                            "SELECT a.BillNo, a.BillYear, a.ClientNo, a.EmpNo, a.BillDate, a.BillCurrency, a.BillLowRate, a.BillTotal, a.BillTotalVat, " & _
                            "       a.BillTotalTtc, a.BillTotalWithVat, a.BillGlobalDisc, a.BillProfit, a.BillRealTotal, a.Credit, a.OrgNo, " & _
                            "       a.BillRef, a.TWareNo, a.Sent, a.ExprtAcc, a.ManNo, a.TInvNo, a.TInvYear, a.BillProd, a.IsReturn, a.Remarks, " & _
                            "       COALESCE(a.ClientName, COALESCE(c.ClientName,'')+' '+COALESCE(c.ClientLName,'')) AS ClientName, COALESCE(c.Address,'') AS Address, " & _
                            "       COALESCE(c.Ph1,'') AS PhoneNo, COALESCE(d.ManName,'') AS ManName" & _
                            " FROM BillTitle a LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                            "                 LEFT OUTER JOIN Salesmen d ON a.ManNo = d.ManNo" & _
                            " WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear "
                End With
                With .SelectCommand.Parameters
                    .AddWithValue("@BillNo", txtSaleNo.Text)
                    .AddWithValue("@BillYear", txtSaleYear.Text)
                End With
                Try
                    .Fill(dtbImportSale)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With

            With dtbImportSale
                If .Rows.Count > 0 Then
                    txtClientNo.Text = .Rows(0).Item("ClientNo")
                    txtClientName.Text = .Rows(0).Item("ClientName")
                    txtAddress.Text = .Rows(0).Item("Address")
                    txtPhoneNo.Text = .Rows(0).Item("PhoneNo")
                    ' A sale with no salesman gives salesman 0, so SaveDeliveryNotes still has a
                    ' number to store.
                    txtSalesmanNo.Text = If(IsDBNull(.Rows(0).Item("ManNo")), "0", .Rows(0).Item("ManNo").ToString)
                    txtSalesmanName.Text = .Rows(0).Item("ManName")
                    ' Setting the currency raises cboCurrency_SelectedValueChanged, which in edit
                    ' mode loads that currency's latest rate.
                    cboCurrency.SelectedValue = .Rows(0).Item("BillCurrency")

                    '*************FILL DETAILS*********************
                    Dim dadImportSaleDet As New SqlDataAdapter
                    With dadImportSaleDet
                        .SelectCommand = New SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            ' Uses the same column aliases and VAT-inclusive formulas as
                            ' FillDeliveryNoteDetails, so imported rows fit the bound grid and are
                            ' saved like typed lines.
                            .CommandText = "SELECT a.ProdNumber Code, b.ProdName Description, Treatment, a.Quantity AS Qty, " & _
                                              "       a.Cost, (a.Sale + ((a.Sale * a.VAT) / 100)) AS Sale, a.Discount AS 'Disc%', a.VAT, " & _
                                              "       (((a.Sale + ((a.Sale * a.VAT) / 100)) * (100-a.Discount) / 100) * a.Quantity) AS Total" & _
                                              " FROM   BillDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber" & _
                                              " WHERE  a.BillNo = @BillNo AND a.BillYear = @BillYear "
                            .Parameters.AddWithValue("@BillNo", txtSaleNo.Text)
                            .Parameters.AddWithValue("@BillYear", txtSaleYear.Text)
                        End With
                        ' The imported lines replace whatever was in the grid. A blank entry line
                        ' is added after them and the totals are recomputed.
                        DTDeliveryNoteDetails.Clear()
                        Try
                            .Fill(DTDeliveryNoteDetails)
                        Catch ex As SqlException
                            MsgBox(ex.Message)
                        End Try
                        AddNewGrdRow()
                        CalculateTotals(False)
                    End With

                Else
                    ' With no such sale, the message is shown and the note is left unchanged.
                    MsgBox("Invalid Sale Number!", MsgBoxStyle.Critical, "Attention")
                End If
            End With
        End If
    End Sub


End Class
