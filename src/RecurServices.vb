' Provides a Windows form for browsing and maintaining rows of the RecurServices table, plus a
' button that records a service as paid. FillTitle loads only the ServiceNo keys into a DataView,
' and the form's CurrencyManager over that view marks the current record. ShowPosition then
' fetches the full row for that key through FillDetails. The New and Modify buttons each switch
' between a view mode and an edit mode by testing their own captions, and the Close button acts as
' Cancel while editing. EnableItems and DisableItems swap the field and button states between the
' two modes. Every command shares the connection objConn, which is opened and closed around each
' call.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class RecurServices

    ''' <summary>
    ''' Holds the ordered ServiceNo keys used for navigation; FillTitle builds a new instance each
    ''' time it runs, so any binding taken from an older instance goes stale.
    ''' </summary>
    Private DVTitle As DataView
    ''' <summary>
    ''' The form's binding manager for DVTitle, taken again in FillTitle after every rebuild; its
    ''' Position selects the record that ShowPosition loads.
    ''' </summary>
    Private objCurrencyManager As CurrencyManager

    Private Sub RecurServices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Adds a status-strip item to the main menu while this form is open; btnClose_Click
        ' removes it again when the form closes.
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MServices})
        MainMenu.MServices.ForeColor = Color.Blue

        ' The combo boxes must have their data sources before ShowPosition runs, because
        ' FillDetails sets their SelectedValue from the loaded row.
        FillCboStatus()
        FillCboServiceType()
        FillCboServiceCategory()
        FillCboCurrency(cboCostCurr, False)
        FillTitle()
        ShowPosition()
        ' Moves to the newest key. When FillTitle has disabled this button because the list is
        ' empty, PerformClick raises no click, so the load stays on the empty record.
        btnMoveLast.PerformClick()
    End Sub

    Private Sub FillTitle()
        ' Only the keys are loaded here; FillDetails reads each record's full data on demand.
        Dim objCmd As New Data.SqlClient.SqlDataAdapter("SELECT ServiceNo FROM RecurServices ORDER BY ServiceNo", objConn)
        Dim objDataTable As New DataTable
        Try
            objCmd.Fill(objDataTable)
            DVTitle = New DataView(objDataTable)
        Catch thisException As SqlException
            MsgBox(thisException.Message)
            ' An empty view is still created after a query failure, so the BindingContext lookups
            ' below and in ShowPosition keep working on zero rows.
            DVTitle = New DataView(objDataTable)
        End Try

        objCurrencyManager = CType(Me.BindingContext(DVTitle), CurrencyManager)
        ' With no records there is nothing to edit, delete, list or navigate, so only New and the
        ' other buttons stay usable.
        If DVTitle.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        End If
    End Sub

    Private Sub FillDetails()
        Dim objCmd As New SqlDataAdapter
        Dim objDataTable As New DataTable
        With objCmd
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The left join keeps services whose client row is missing. ClientName then comes
                ' back null, which is why it is read with ToString, and the client email falls
                ' back to an empty string.
                .CommandText = "SELECT a.ServiceNo, a.ServiceName, a.ServiceTypeNo, " & _
                               "a.ServiceCategoryNo, b.ClientName, a.ClientNo, a.ExpDate, a.NbrOfMonths, " & _
                               "       a.Recurrence, a.NotifyClient, a.NotifyAdmin, a.NotifyDaysBefore, a.StatusId, " & _
                               "a.Cost, a.CostCurrNo, a.InvNo, a.InvYear, " & _
                               "       a.Email, a.Note, COALESCE(b.Email,'') AS ClientEmail, " & _
                               "COALESCE(a.EmailAdmin,'') AS EmailAdmin, a.SentDate " & _
                               "FROM  RecurServices a " & _
                               "LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                               "WHERE a.ServiceNo = @ServiceNo " & _
                               "ORDER BY a.ServiceNo "
                ' The key is read from txtNo, so ShowPosition or the save handlers must set that
                ' box before this runs.
                .Parameters.AddWithValue("@ServiceNo", txtNo.Text)
            End With
            Try
                .Fill(objDataTable)
            Catch thisException As SqlException
                MsgBox(thisException.Message)
                Exit Sub
            End Try
        End With
        With objDataTable
            ' An unknown key, such as the "0" that ShowPosition writes for an empty list, leaves
            ' every field as it was.
            If .Rows.Count = 0 Then
                Exit Sub
            End If
            With .Rows(0)
                txtNo.Text = .Item("ServiceNo")
                txtServiceName.Text = .Item("ServiceName")
                cboType.SelectedValue = .Item("ServiceTypeNo")
                cboServiceCategory.SelectedValue = .Item("ServiceCategoryNo")

                ' ClientName is the only column read with ToString, so it is the only read here
                ' that copes with the null produced by the outer join.
                txtClientName.Text = .Item("ClientName").ToString
                txtClientNo.Text = .Item("ClientNo")
                txtExpDate.Value = .Item("ExpDate")
                txtMonths.Text = .Item("NbrOfMonths")
                ckRecurrence.Checked = .Item("Recurrence")
                ckNotifyClient.Checked = .Item("NotifyClient")
                ckNotifyAdmin.Checked = .Item("NotifyAdmin")
                txtNotifyDaysBefore.Text = .Item("NotifyDaysBefore")

                cboStatus.SelectedValue = .Item("StatusId")
                txtCost.Text = .Item("Cost")
                cboCostCurr.SelectedValue = .Item("CostCurrNo")
                txtInvNo.Text = .Item("InvNo")
                txtInvYear.Text = .Item("InvYear")
                txtEmail.Text = .Item("Email")
                txtNote.Text = .Item("Note")
                txtEmailAdmin.Text = .Item("EmailAdmin")
                lblClientEmail.Text = .Item("ClientEmail")
                ' A null SentDate cannot be assigned to the DateTimePicker and throws. The catch
                ' turns that into the "Not Sent" state with the date picker and Paid button
                ' hidden.
                Try
                    lblDateSent.Text = "Sent on:"
                    txtDateSent.Visible = True
                    txtDateSent.Value = .Item("SentDate")
                    ' Paid is offered only while the sent date is on or before the expiry date.
                    ' btnPaid_Click stores expiry plus one day, so a paid record fails this test
                    ' on its next load and the button stays hidden.
                    If txtDateSent.Value.Date <= txtExpDate.Value.Date Then
                        btnPaid.Visible = True
                    Else
                        btnPaid.Visible = False
                    End If
                Catch ex As Exception
                    txtDateSent.Visible = False
                    lblDateSent.Text = "Sent on:   Not Sent"
                    btnPaid.Visible = False
                End Try

            End With
        End With
    End Sub
    
    ''' <summary>
    ''' Builds a fixed two-row list (1 Active, 2 Inactive) through the database rather than a local
    ''' table; StatusId is saved from the selected No value.
    ''' </summary>
    Private Sub FillCboStatus()
        Dim objCmd As New SqlDataAdapter("Select 1 AS No, 'Active' AS Name UNION ALL " & _
                                         "SELECT 2 AS No, 'Inactive' AS Name ", objConn)
        Dim objDataTable As New DataTable
        Try
            objCmd.Fill(objDataTable)
        Catch thisException As SqlException
            MsgBox(thisException.Message)
            Exit Sub
        End Try
        With cboStatus
            .DataSource = objDataTable
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Builds a fixed two-row list of service types in the same way; ServiceTypeNo is saved from
    ''' the selected No value.
    ''' </summary>
    Private Sub FillCboServiceType()
        Dim objCmd As New SqlDataAdapter("Select 1 AS No, 'Renew' AS Name UNION ALL " & _
                                         "SELECT 2 AS No, 'Due Payment' AS Name ", objConn)
        Dim objDataTable As New DataTable
        Try
            objCmd.Fill(objDataTable)
        Catch thisException As SqlException
            MsgBox(thisException.Message)
            Exit Sub
        End Try
        With cboType
            .DataSource = objDataTable
            .DisplayMember = "Name"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Loads the categories from the ServiceCategory table, showing each name and storing its
    ''' number as the combo value.
    ''' </summary>
    Private Sub FillCboServiceCategory()
        Dim objCmd As New SqlDataAdapter("SELECT ServiceCategoryNo, ServiceCategoryName " & _
                                        "FROM ServiceCategory ;", objConn)
        Dim objDataTable As New DataTable
        Try
            objCmd.Fill(objDataTable)
        Catch thisException As SqlException
            MsgBox(thisException.Message)
            Exit Sub
        End Try
        With cboServiceCategory
            .DataSource = objDataTable
            .DisplayMember = "ServiceCategoryName"
            .ValueMember = "ServiceCategoryNo"
        End With
    End Sub

    ''' <summary>
    ''' Returns True and puts the cursor at the end of the name box when another service already
    ''' uses the typed name. Both save paths call this before writing.
    ''' </summary>
    Private Function CheckForDuplicateName(ByVal pSqlConn As SqlConnection)
        Dim objCmd As New SqlCommand
        Dim No As Integer = 0
        With objCmd
            .Connection = pSqlConn
            ' Excluding the current ServiceNo lets an edited record keep its own name. For a new
            ' record, txtNo holds the number shown when New was pressed, so no existing row is
            ' excluded unless it happens to share that number.
            .CommandText = "SELECT COUNT(ServiceNo) AS No " & _
                           "FROM RecurServices WHERE ServiceName = @Name AND ServiceNo <> @No "
            .Parameters.AddWithValue("@Name", txtServiceName.Text)
            .Parameters.AddWithValue("@No", txtNo.Text)
            Try
                pSqlConn.Open()
                ' If the query fails, No stays 0 and the function returns False, so the save goes
                ' ahead.
                No = .ExecuteScalar
            Catch thisException As SqlException
                MsgBox(thisException.Message)
            End Try
            pSqlConn.Close()
        End With

        ' A count of 0 means the name is free.
        If No = 0 Then
            Return False
        End If
        MsgBox("Name Already Existing ", MsgBoxStyle.Information, "Attention!")
        txtServiceName.Focus()
        txtServiceName.SelectionStart = txtServiceName.TextLength

        Return True
    End Function

    ''' <summary>
    ''' Writes the current key into txtNo, reloads that record, and updates the position text. Every
    ''' navigation and save path ends by calling this.
    ''' </summary>
    Private Sub ShowPosition()
        If DVTitle.Count = 0 Then
            ' "0" marks the empty list; FillDetails then finds no row and leaves the fields
            ' unchanged.
            txtNo.Text = "0"
        Else
            txtNo.Text = DVTitle(Me.BindingContext(DVTitle).Position).Row("ServiceNo")
        End If

        FillDetails()
        ' Shows a 1-based position; for example, Position 2 of 5 rows reads "3 of 5", and an empty
        ' list reads "0 of 0".
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' Switches the form into edit mode by making the record fields writable and disabling
    ''' navigation, delete, list, search and remarks, so the current record cannot change while it
    ''' is being edited.
    ''' </summary>
    Private Sub EnableItems()
        btnDelete.Enabled = False
        btnList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnSearch.Enabled = False
        btnClient.Enabled = True

        cboStatus.Enabled = True
        cboType.Enabled = True
        cboServiceCategory.Enabled = True
        txtServiceName.ReadOnly = False

        txtCost.ReadOnly = False
        cboCostCurr.Enabled = True
        txtExpDate.Enabled = True
        txtMonths.ReadOnly = False
        ckRecurrence.Enabled = True
        ckNotifyClient.Enabled = True
        txtNotifyDaysBefore.ReadOnly = False
        ckNotifyAdmin.Enabled = True
        txtEmail.ReadOnly = False

        txtInvNo.ReadOnly = False
        txtInvYear.ReadOnly = False
        txtNote.ReadOnly = False
        txtEmailAdmin.ReadOnly = False
        btnRemarks.Enabled = False
    End Sub

    ''' <summary>
    ''' The reverse of EnableItems: it locks the record fields and turns navigation back on. Each
    ''' save and each cancel calls it.
    ''' </summary>
    Private Sub DisableItems()
        btnDelete.Enabled = True
        btnList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnSearch.Enabled = True
        btnClient.Enabled = False

        cboStatus.Enabled = False
        cboType.Enabled = False
        cboServiceCategory.Enabled = False
        txtServiceName.ReadOnly = True

        txtCost.ReadOnly = True
        cboCostCurr.Enabled = False
        txtExpDate.Enabled = False
        txtMonths.ReadOnly = True
        ckRecurrence.Enabled = False
        ckNotifyClient.Enabled = False
        txtNotifyDaysBefore.ReadOnly = True
        ckNotifyAdmin.Enabled = False
        txtEmail.ReadOnly = True

        txtInvNo.ReadOnly = True
        txtInvYear.ReadOnly = True

        txtNote.ReadOnly = True
        txtEmailAdmin.ReadOnly = True
        btnRemarks.Enabled = True
    End Sub

    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    '' Procedures for navigating thru the recrodset.........................
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager clamps Position to the valid range, so pressing Previous on the first
        ' record stays at 0.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' Pressing Next on the last record stays there because of the same clamping.
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' Count minus one is the highest key, since FillTitle sorts by ServiceNo.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    '' Procedures aAdd...Edit.............................................
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        ' The caption is the mode flag: "&New" means view mode, where this click clears the form,
        ' and "&Save" means this click inserts the record.
        If btnNew.Text = "&New" Then
            ' The number shown here is only a preview; the save branch asks FillInvAutoNbr again
            ' just before inserting.
            txtNo.Text = FillInvAutoNbr("RecurServices", "ServiceNo", "0", 0, objConn, "")
            cboType.SelectedIndex = 0
            cboStatus.SelectedIndex = 0
            txtServiceName.Text = ""
            txtCost.Text = "0.00"

            txtClientName.Text = ""
            txtClientNo.Text = ""
            txtExpDate.Value = Now.Date
            txtMonths.Text = "0"
            ckRecurrence.CheckState = CheckState.Unchecked
            ckNotifyClient.CheckState = CheckState.Unchecked
            txtNotifyDaysBefore.Text = "0"
            ckNotifyAdmin.CheckState = CheckState.Unchecked
            txtEmail.Text = ""

            txtInvNo.Text = ""
            txtInvYear.Text = ""
            txtNote.Text = ""
            txtEmailAdmin.Text = ""
            lblClientEmail.Text = ""

            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems()
        Else
            ' The checks run in this order: name, then client, then duplicate name. The first one
            ' that fails ends the save and leaves the form in edit mode.
            If txtServiceName.Text.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtServiceName.Focus()
                Exit Sub
            End If
            If txtClientNo.Text.Length = 0 Then
                MessageBox.Show("You need to select Client first!.", "Attention!")
                ' Opens the client picker right away so the user can complete the missing client
                ' and press Save again.
                btnClient.PerformClick()
                Exit Sub
            End If
            If CheckForDuplicateName(objConn) = True Then
                Exit Sub
            End If
            ' The number is taken again at save time. A result of "0" stops the insert without a
            ' message and keeps the form in edit mode.
            txtNo.Text = FillInvAutoNbr("RecurServices", "ServiceNo", "0", 0, objConn, "")
            If txtNo.Text = "0" Then
                Exit Sub
            End If
            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' SentDate is written as NULL, so a new service loads as "Not Sent" and shows no
                ' Paid button.
                .CommandText = "INSERT INTO RecurServices " & _
                               "       (ServiceNo, ServiceName, ServiceTypeNo, ServiceCategoryNo, ClientNo, ExpDate, NbrOfMonths, Recurrence, NotifyClient, " & _
                               "        NotifyAdmin, NotifyDaysBefore, StatusId, Cost, CostCurrNo, InvNo, InvYear, Email, SentDate, Note, EmailAdmin) " & _
                               "VALUES (@ServiceNo, @ServiceName, @ServiceTypeNo, @ServiceCategoryNo, @ClientNo, @ExpDate, @NbrOfMonths, @Recurrence, @NotifyClient, " & _
                               "        @NotifyAdmin, @NotifyDaysBefore, @StatusId, @Cost, @CostCurrNo, @InvNo, @InvYear, @Email, NULL, @Note, @EmailAdmin)"
                With .Parameters
                    .AddWithValue("@ServiceNo", txtNo.Text)
                    .AddWithValue("@ServiceName", txtServiceName.Text)
                    .AddWithValue("@ServiceTypeNo", cboType.SelectedValue)
                    .AddWithValue("@ServiceCategoryNo", cboServiceCategory.SelectedValue)
                    .AddWithValue("@ClientNo", txtClientNo.Text)
                    .AddWithValue("@ExpDate", txtExpDate.Value.Date)
                    .AddWithValue("@NbrOfMonths", txtMonths.Text)
                    ' The raw CheckState enum is passed for each check box: 0 when unchecked and 1
                    ' when checked. The indeterminate state would send 2.
                    .AddWithValue("@Recurrence", ckRecurrence.CheckState)
                    .AddWithValue("@NotifyClient", ckNotifyClient.CheckState)
                    .AddWithValue("@NotifyAdmin", ckNotifyAdmin.CheckState)
                    .AddWithValue("@NotifyDaysBefore", txtNotifyDaysBefore.Text)
                    .AddWithValue("@StatusId", cboStatus.SelectedValue)
                    ' CDec parses the text that txtCost_Leave has already formatted with "n2"; for
                    ' example, "1,234.50" reads back as 1234.5 under the current culture.
                    .AddWithValue("@Cost", CDec(txtCost.Text))
                    .AddWithValue("@CostCurrNo", cboCostCurr.SelectedValue)
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@Email", txtEmail.Text)
                    .AddWithValue("@Note", txtNote.Text)
                    .AddWithValue("@EmailAdmin", txtEmailAdmin.Text)
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch thisException As SqlException
                    MessageBox.Show(thisException.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With
            ' Single quotes are removed from the client and service names before they go into the
            ' log text.
            InsertLog(Me.Name, "New Recursive Service: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtExpDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Service: " & txtServiceName.Text.Replace("'", "") & " Total: " & txtCost.Text & "  " & cboCostCurr.Text, False)
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            DisableItems()
            ' The key list is reloaded so it includes the new row, and the bindings are then
            ' rebuilt over the new view.
            FillTitle()
            ' Jumps to the highest ServiceNo in the reloaded list, which is the new row when it
            ' received the largest number.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Same caption-driven toggle as btnNew: the first click unlocks the fields and the second
        ' click validates and updates the record.
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableItems()
        Else
            If txtServiceName.Text.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtServiceName.Focus()
                Exit Sub
            End If
            If txtClientNo.Text.Length = 0 Then
                MessageBox.Show("You need to select Client first!.", "Attention!")
                btnClient.PerformClick()
                Exit Sub
            End If
            If CheckForDuplicateName(objConn) = True Then
                Exit Sub
            End If
            Dim pos As Integer = objCurrencyManager.Position
            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' The ServiceNo itself is never changed. It identifies the row, and SentDate is
                ' left untouched so the paid state survives an edit.
                .CommandText = "UPDATE RecurServices " & _
                               "SET ServiceName = @ServiceName, ServiceTypeNo = @ServiceTypeNo, ServiceCategoryNo = @ServiceCategoryNo, " & _
                               "    ClientNo = @ClientNo, ExpDate = @ExpDate, NbrOfMonths = @NbrOfMonths, Recurrence = @Recurrence, NotifyClient = @NotifyClient, " & _
                               "    NotifyAdmin = @NotifyAdmin, NotifyDaysBefore = @NotifyDaysBefore, StatusId = @StatusId, Cost = @Cost, CostCurrNo = @CostCurrNo, " & _
                               "    InvNo = @InvNo, InvYear = @InvYear, Email = @Email, Note = @Note, EmailAdmin = @EmailAdmin " & _
                               "Where @ServiceNo = ServiceNo"

                With .Parameters
                    .AddWithValue("@ServiceNo", txtNo.Text)
                    .AddWithValue("@ServiceName", txtServiceName.Text)
                    .AddWithValue("@ServiceTypeNo", cboType.SelectedValue)
                    .AddWithValue("@ServiceCategoryNo", cboServiceCategory.SelectedValue)
                    .AddWithValue("@ClientNo", txtClientNo.Text)
                    .AddWithValue("@ExpDate", txtExpDate.Value.Date)
                    .AddWithValue("@NbrOfMonths", txtMonths.Text)
                    .AddWithValue("@Recurrence", ckRecurrence.CheckState)
                    .AddWithValue("@NotifyClient", ckNotifyClient.CheckState)
                    .AddWithValue("@NotifyAdmin", ckNotifyAdmin.CheckState)
                    .AddWithValue("@NotifyDaysBefore", txtNotifyDaysBefore.Text)
                    .AddWithValue("@StatusId", cboStatus.SelectedValue)
                    .AddWithValue("@Cost", CDec(txtCost.Text))
                    .AddWithValue("@CostCurrNo", cboCostCurr.SelectedValue)
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@Email", txtEmail.Text)
                    .AddWithValue("@Note", txtNote.Text)
                    .AddWithValue("@EmailAdmin", txtEmailAdmin.Text)
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch thisException As SqlException
                    MessageBox.Show(thisException.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With
            InsertLog(Me.Name, "Edit Recursive Service: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtExpDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Service: " & txtServiceName.Text.Replace("'", "") & " Total: " & txtCost.Text & "  " & cboCostCurr.Text, False)
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            DisableItems()
            ' Reloads the same record from the database, so anything the database stored
            ' differently from what was typed shows up at once.
            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim intPosition As Integer
            ' The target is the record just before the deleted one, clamped to 0. For example,
            ' deleting at Position 3 lands on 2, and deleting at 0 stays at 0.
            intPosition = Me.BindingContext(DVTitle).Position - 1
            If intPosition < 0 Then
                intPosition = 0
            End If

            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' The delete runs against the database first. If it fails, the handler leaves
                ' before the view is touched, so the list still matches the table.
                .CommandText = "DELETE FROM RecurServices WHERE ServiceNo = @ServiceNo "
                .Parameters.AddWithValue("@ServiceNo", txtNo.Text)
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch thisException As SqlException
                    MsgBox(thisException.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With
            InsertLog(Me.Name, "Delete Recursive Service: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtExpDate.Value.Date & " Client: " & txtClientName.Text.Replace("'", "") & " Service: " & txtServiceName.Text.Replace("'", "") & " Total: " & txtCost.Text & "  " & cboCostCurr.Text, False)
            ' Removes the row from the in-memory key list as well, so navigation no longer reaches
            ' it and nothing has to be reloaded.
            DVTitle.Delete(Me.BindingContext(DVTitle).Position)
            objCurrencyManager.Position = intPosition
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' While editing, the caption is "&Cancel". Cancelling restores both mode buttons and
        ' reloads the current record, which throws away the typed changes.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Enabled = True
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                DisableItems()
                Dim pos As Integer = Me.BindingContext(DVTitle).Position
                Me.BindingContext(DVTitle).Position = pos
                ShowPosition()
            End If
        Else
            ' In view mode the button closes the form and removes the status-strip item that Load
            ' added.
            Me.Close()
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MServices)
        End If
    End Sub

    '& ^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' Passes the form name and current number through shared variables, then reads the picked
        ' key back from pStrCode after the modal list closes.
        pFormName = "RecurServices"
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' FindService does nothing if pStrCode is empty, so closing the list without a choice
        ' keeps the current record.
        FindService(pStrCode)
    End Sub

    ''' <summary>
    ''' Public so other forms can move this one to a given ServiceNo. It acts only in view mode,
    ''' when both mode buttons show their idle captions, so an open edit is never replaced.
    ''' </summary>
    Public Sub FindService(ByVal intNo As String)
        '& First turn to sorted, then use Find ( auto returns the position...
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo <> "" Then
                DVTitle.Sort = "ServiceNo"
                ' DataView.Find returns -1 for a missing key. CurrencyManager clamps that to 0, so
                ' an unknown number lands on the first record.
                objCurrencyManager.Position = DVTitle.Find(intNo)
                ShowPosition()
            End If
        End If
    End Sub

    'VVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVVV
    Private Sub txtMonths_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonths.Leave
        Try
            ' CInt rounds, so "3.7" becomes "4"; text that is not a number becomes "0".
            txtMonths.Text = CInt(txtMonths.Text)
        Catch ex As Exception
            txtMonths.Text = "0"
        End Try
    End Sub

    Private Sub txtInvNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvNo.Leave
        Try
            ' Normalizes the invoice number in the same way, so the save sends either digits or
            ' "0".
            txtInvNo.Text = CInt(txtInvNo.Text)
        Catch ex As Exception
            txtInvNo.Text = "0"
        End Try
    End Sub

    Private Sub txtInvYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvYear.Leave
        Try
            ' Normalizes the invoice year in the same way as the invoice number.
            txtInvYear.Text = CInt(txtInvYear.Text)
        Catch ex As Exception
            txtInvYear.Text = "0"
        End Try
    End Sub

    Private Sub txtCost_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCost.Leave
        Try
            ' Formats the cost with two decimals and group separators, for example "1234.5" to
            ' "1,234.50"; text that cannot be parsed resets to "0.00".
            txtCost.Text = CDec(txtCost.Text).ToString("n2")
        Catch ex As Exception
            txtCost.Text = "0.00"
        End Try
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' Opens the shared picker on active clients; the chosen code and name come back in
        ' pStrCode and pStrName.
        pFormName = "ClientsActive"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.Text = pStrName
            ' The client email shown on screen belonged to the previous client, so it is cleared
            ' here. FillDetails fills it again from the join after the record is saved and
            ' reloaded.
            lblClientEmail.Text = ""
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Opens the service list as a non-modal MDI child, so this form stays usable while the
        ' list is open.
        ServicesList.MdiParent = MainMenu
        ServicesList.Show()
        ServicesList.Select()
    End Sub

    Private Sub txtClientName_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtClientName.MouseDoubleClick
        Clients.MdiParent = MainMenu
        Clients.Show()
        Clients.Select()
        ' Shows the client of the current service in the Clients form, selected by its number.
        Clients.FindClient(txtClientNo.Text)
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' The Remarks form is configured through its properties before it opens, linking the
        ' remark to the current client and the current service number.
        With Remarks
            .intSelectTypeNo = 5 'Suppliers
            .intSelectNo = txtClientNo.Text
            .intInvTypeNo = pConstRecurService
            .intInvNo = txtNo.Text
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    Private Sub btnPaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaid.Click
        ' Marks the service as paid by giving it a sent date. The form is not reloaded here, so
        ' the Paid button and "Sent on" display change only the next time the record is loaded.
        If MessageBox.Show("Are you sure you want to set this Service as Paid?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                .CommandText = "UPDATE RecurServices SET SentDate = @SentDate WHERE ServiceNo = @ServiceNo "
                .Parameters.AddWithValue("@ServiceNo", txtNo.Text)
                ' Stores expiry plus one day, so SentDate is later than ExpDate. For expiry day D,
                ' SentDate is D+1, which fails the on-or-before test in FillDetails.
                .Parameters.AddWithValue("@SentDate", DateAdd(DateInterval.Day, 1, txtExpDate.Value.Date))
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch thisException As SqlException
                    MessageBox.Show(thisException.Message)
                End Try
                ' The connection is closed whether or not the update succeeded, because the catch
                ' only shows the message and falls through.
                objConn.Close()
            End With
        End If
    End Sub
End Class
