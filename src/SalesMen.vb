' Maintains the SalesMen table through a form that shows one record at a time. FillTitle loads
' either the active or the terminated rows into the shared DataTable, a DataView and
' CurrencyManager track the current row, and ShowPosition copies that row into the controls. The
' New and Modify buttons double as Save buttons: EnableItems switches the form into editing and
' DisableItems switches it back, and their captions, with the Close/Cancel caption, act as the
' form's mode flags. Each save or delete runs a parameterised command on the shared objConn,
' writes a log entry, refills the table and restores a position, because every refill starts a new
' CurrencyManager at row 0.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class SalesMen
    Dim DA As SqlDataAdapter              ' Declare a SqlDataAdapter object 
    Dim DT As New DataTable               ' Declare a Datatable object for the SalesMen Table 
    Dim DV As DataView                    ' Declare a DataView object 
    ''' <summary>
    ''' Rebuilt by every FillTitle call, so any position held before a refill has to be saved and
    ''' reapplied afterwards.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Picture bytes of the record being shown or edited. FillPicture sets it on every
    ''' ShowPosition, btnAddPicture and btnDelPicture replace it, and the insert and update write
    ''' whatever it holds at save time.
    ''' </summary>
    Dim ImageByte() As Byte
    ''' <summary>
    ''' Set only at the end of SalesMen_Load, so the active/inactive radio handler does nothing
    ''' while the form is still initialising.
    ''' </summary>
    Dim pFormFinishLoading As Boolean = False

#Region "Private Functions"

    ''' <summary>
    ''' Reloads the shared DT with active rows (no TermDate) when blnIsActive is True, otherwise
    ''' with terminated rows. COALESCE fills in 0.00 for Salary and today's date for missing hire or
    ''' termination dates. Terminated is derived from whether TermDate is null. A new DataView and
    ''' CurrencyManager are then bound, so the position returns to 0, and the navigation buttons are
    ''' enabled or disabled by row count.
    ''' </summary>
    Private Sub FillTitle(ByVal blnIsActive As Boolean)
        DA = New SqlDataAdapter("SELECT ManNo, ManName, TitNo, Birth, Address, Ph1, Ph2, Notes, CardNo, " & _
            "COALESCE(Salary,0.00) AS Salary, CurrNo, Commission, " & _
            "       ManTypeNo, PcUserID, COALESCE(HiredDate,GETDATE()) AS HiredDate, COALESCE(TermDate,GETDATE()) AS TermDate, " & _
            "       CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) AS Terminated, COALESCE(ManPicture,'') AS ManPicture, " & _
            "       FinancialNo FROM SalesMen  " & IIf(blnIsActive, " WHERE CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 0 ", " WHERE CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 1 ") & "" & _
            "ORDER BY ManNo ", objConn)   ' SQL SELECT Statement 
        Try
            ' Clearing first stops a refill from appending to the rows of the previous filter. If
            ' Fill throws, the message is shown and the form carries on with an empty table.
            DT.Clear()
            DA.Fill(DT)                 ' Fill the DataTable.    
        Catch ex As SqlException
            MsgBox(ex.Message) ' Display an error message.
        End Try

        ' …Attach a DataView object to the DataTable 
        DV = New DataView(DT)
        ' Maintains a “place” in a data table 
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' FillTitle re-enables Modify and Delete without looking at user security. Callers
        ' therefore run ShowPosition afterwards, and its security checks switch those buttons off
        ' again where needed.
        If DT.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        Else
            btnModify.Enabled = True
            btnDelete.Enabled = True
            btnList.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Binds cboTitle to every CTitle row plus one extra blank entry whose value is 0.
    ''' ValidateControls treats 0 as "no title chosen".
    ''' </summary>
    Private Sub FillCboTitle()
        ' Create a DataAdapter object.
        Dim daTitle As New SqlClient.SqlDataAdapter("SELECT * FROM CTitle ", objConn)
        ' Create a DataTable object to hold the retrieved rows.
        Dim dtTitle As New DataTable
        ' Use the DataAdapter object to fill the DataTable object.
        Try
            daTitle.Fill(dtTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Dim drNewRow As DataRow
        drNewRow = dtTitle.NewRow()
        ' Columns are set by position, so this relies on CTitle's first column being the number
        ' and its second the name shown, as DisplayMember and ValueMember expect.
        drNewRow(0) = "0" 'codeNo
        drNewRow(1) = "" 'CodeName
        dtTitle.Rows.Add(drNewRow)

        With cboTitle
            .DataSource = dtTitle
            .DisplayMember = "TitName"
            .ValueMember = "TitNo"
        End With
    End Sub

    Private Sub FillCboEmpType()

        ' These local DA and DT hide the form's fields of the same names, so filling this combo
        ' box leaves the SalesMen table and its binding untouched.
        Dim DA As New SqlClient.SqlDataAdapter("SELECT TypeName, TypeNo FROM EmpType ORDER BY TypeNo ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With cboTypeNo
            .DataSource = DT
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub

    ''' <summary>
    ''' Adjusts which controls are visible according to the location type, the character at index
    ''' 104 of pCurrentConfig and pBelbeNor, then loads data. ShowPosition runs only after all three
    ''' combo boxes have data sources, so that setting SelectedValue can find a matching item.
    ''' </summary>
    Private Sub SalesMen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MEmp})
        MainMenu.MEmp.ForeColor = Color.Blue

        If pLocType = 1 Or pLocType = 2 Then 'By Quantity Or By Cost Only
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If

        ' When the character is 1, the form is relabelled "Doctors", the name box widens by 130
        ' pixels to the left to fill the hidden title combo's space, and the employment, salary,
        ' card and workstation controls are hidden.
        If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
            lblTitle.Text = "Doctors"
            lblTitleAndName.Text = "Name:"
            txtName.Location = New Point(txtName.Location.X - 130, txtName.Location.Y)
            txtName.Width = txtName.Width + 130
            cboTitle.Visible = False
            lblOccupation.Visible = False
            cboTypeNo.Visible = False
            lblSalary.Visible = False
            txtSalary.Visible = False
            cboCurrency.Visible = False
            btnCardNo.Visible = False
            txtCardNo.Visible = False
            lblHiredDate.Visible = False
            dtpHiredDate.Visible = False
            ckTerminationDate.Visible = False
            dtpTermDate.Visible = False
            lblWorkingMonths.Visible = False
            lblWorkstation.Visible = False
            txtWorkstation.Visible = False
        End If

        If pBelbeNor Then
            lblTitle.Text = "Doctors"
            lblSalary.Visible = False
            txtSalary.Visible = False
            cboCurrency.Visible = False
            lblCommission.Visible = False
            nupCommission.Visible = False
            lblCommPercentange.Visible = False
            lblFinancialNbr.Text = "SAP No.:"
            lblWorkstation.Text = "License No:"
            btnCardNo.Visible = False
            txtCardNo.Visible = False
            btnRemarks.Visible = False

            ' An asterisk is added to the labels of the four fields that ValidateControls makes
            ' required when pBelbeNor is set.
            lblTitleAndName.Text = "*" & lblTitleAndName.Text
            lblOccupation.Text = "*" & lblOccupation.Text
            lblWorkstation.Text = "*" & lblWorkstation.Text
            lblFinancialNbr.Text = "*" & lblFinancialNbr.Text
        End If

        FillTitle(rbtnActive.Checked)

        Call FillCboCurrency(cboCurrency, False)
        Call FillCboTitle()
        Call FillCboEmpType()

        ShowPosition()
        pFormFinishLoading = True
    End Sub

    ''' <summary>
    ''' Returns True to block a delete. First it lists every other user table in the database that
    ''' has a column named strColName. Then it sums how many rows in those tables hold the current
    ''' txtNo value. With two such tables A and B, the query becomes a WITH v1 of two COUNT(*) rows
    ''' joined by UNION ALL, followed by SUM(CountNo). Returns False when no other table has the
    ''' column or the sum is 0. Any SqlException also returns True.
    ''' </summary>
    Private Function CheckBeforeDelete(ByVal strTabName As String, ByVal strColName As String)

        Dim DA As New SqlClient.SqlDataAdapter("SELECT object_Name(object_id) as 'TableName', name AS 'ColName' " & _
                                               "FROM sys.columns " & _
                                               "WHERE object_Name(object_id) <> '" & strTabName & "' AND OBJECTPROPERTY(object_id, 'IsUserTable') = 1 " & _
                                               "AND Name IN ('" & strColName & "') ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Return True
        End Try

        Dim strSQL As String = ""
        If DT.Rows.Count <> 0 Then
            ' The first table opens the CTE. Each further table is appended with UNION ALL, so SUM
            ' adds up the links across all tables found.
            strSQL = strSQL & "WITH v1 AS (SELECT COUNT(*) AS CountNo FROM " & DT.Rows(0)("TableName") & " WHERE " & DT.Rows(0)("ColName") & " = @No "
            For I As Integer = 1 To DT.Rows.Count - 1
                strSQL = strSQL & "UNION ALL SELECT COUNT(*) AS CountNo FROM " & DT.Rows(I)("TableName") & " WHERE " & DT.Rows(I)("ColName") & " = @No "
            Next
            strSQL = strSQL & ") SELECT SUM(CountNo) AS CountNo FROM v1 "
        End If
        If strSQL = "" Then Return False

        Dim cmd As New SqlCommand
        Dim intCount As Integer = 0
        With cmd
            .Connection = objConn
            .CommandText = strSQL
            .Parameters.AddWithValue("@No", txtNo.Text)
        End With
        ' The shared connection is opened only around the command and closed again whether or not
        ' a SqlException is caught.
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Return True
        End Try
        objConn.Close()

        If intCount = 0 Then
            Return False
        Else
            MsgBox("You Can Not Delete This Record There is: " & intCount.ToString("n0") & " Record Linked", MsgBoxStyle.Information, "Attention!")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Counts other rows with exactly the same ManName. Excluding the current ManNo lets a record
    ''' being modified keep its own name. If the query throws, intCount stays 0 and the name is
    ''' accepted.
    ''' </summary>
    Private Function CheckForDuplicateName()
        Dim cmd As New SqlCommand
        Dim intCount As Integer = 0
        With cmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(ManNo) AS No FROM SalesMen WHERE ManName = @Name AND ManNo <> @No "
            .Parameters.AddWithValue("@Name", txtName.Text)
            .Parameters.AddWithValue("@No", txtNo.Text)
        End With
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        If intCount = 0 Then
            Return False
        Else
            MsgBox("Name Already Existing ", MsgBoxStyle.Information, "Attention!")
            ' Focus goes back to the name with the caret placed at its end, ready for correction.
            txtName.Focus()
            txtName.SelectionStart = txtName.TextLength
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies the current row into the controls, shows "n of m", and applies the user-security
    ''' flags. The row is read from DT.Rows at the CurrencyManager's index, not through the
    ''' DataView.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            txtNo.Text = DT.Rows(objCurrencyManager.Position)("ManNo")
            txtName.Text = DT.Rows(objCurrencyManager.Position)("ManName")
            txtDateOfBirth.Text = DT.Rows(objCurrencyManager.Position)("Birth")
            nupCommission.Value = DT.Rows(objCurrencyManager.Position)("Commission")
            ' Salary is shown with two decimals and group separators, e.g. 1500 appears as
            ' 1,500.00 under a comma-grouping culture.
            txtSalary.Text = CDec(DT.Rows(objCurrencyManager.Position)("Salary")).ToString("n2")
            txtAddress.Text = DT.Rows(objCurrencyManager.Position)("Address")
            txtPhone1.Text = DT.Rows(objCurrencyManager.Position)("Ph1")
            txtPhone2.Text = DT.Rows(objCurrencyManager.Position)("Ph2")
            txtNotes.Text = DT.Rows(objCurrencyManager.Position)("Notes")
            txtCardNo.Text = DT.Rows(objCurrencyManager.Position)("CardNo")
            txtWorkstation.Text = DT.Rows(objCurrencyManager.Position)("PcUserId")
            txtFinancialNbr.Text = DT.Rows(objCurrencyManager.Position)("FinancialNo").ToString
            cboCurrency.SelectedValue = DT.Rows(objCurrencyManager.Position)("CurrNo")
            cboTitle.SelectedValue = DT.Rows(objCurrencyManager.Position)("TitNo")
            cboTypeNo.SelectedValue = DT.Rows(objCurrencyManager.Position)("ManTypeNo")
            ckTerminationDate.Checked = DT.Rows(objCurrencyManager.Position)("Terminated")
            dtpHiredDate.Value = DT.Rows(objCurrencyManager.Position)("HiredDate")
            dtpTermDate.Value = DT.Rows(objCurrencyManager.Position)("TermDate")
            ' Also resets ImageByte to this row's bytes, which discards any picture chosen but not
            ' yet saved.
            FillPicture(ManPicture, DT.Rows(objCurrencyManager.Position)("ManPicture"))

            ' The termination picker is shown only for terminated rows, and never when the
            ' character at index 104 of pCurrentConfig is 1.
            If ckTerminationDate.Checked AndAlso CDbl(pCurrentConfig.Substring(104, 1)) <> 1 Then
                dtpTermDate.Visible = True
            Else
                dtpTermDate.Visible = False
            End If
        End If
        ' Position is zero-based, so the first of five rows reads "1 of 5". With no rows this
        ' reads "1 of 0", because the CurrencyManager's position is then -1.
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        'User Security
        If CDbl(pCurrentSecurity.Substring(78, 1)) = 0 Then
            btnNew.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(79, 1)) = 0 Then
            btnModify.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(80, 1)) = 0 Then
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into editing: record fields become editable, navigation, delete and list are
    ''' locked, and picture buttons appear. The active/inactive group is disabled so the underlying
    ''' list cannot be swapped mid-edit. The New and Modify captions are changed by the callers, not
    ''' here.
    ''' </summary>
    Private Sub EnableItems()
        btnDelete.Enabled = False
        btnList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False

        cboTitle.Enabled = True
        txtName.ReadOnly = False
        txtDateOfBirth.ReadOnly = False
        txtSalary.ReadOnly = False
        cboCurrency.Enabled = True
        nupCommission.Enabled = True
        txtAddress.ReadOnly = False
        txtPhone1.ReadOnly = False
        txtPhone2.ReadOnly = False
        txtCardNo.ReadOnly = False
        txtNotes.ReadOnly = False
        ' Card lookup is blocked while editing because it would move to another record.
        btnCardNo.Enabled = False
        cboTypeNo.Enabled = True
        txtName.Focus() 'נקודת מיקוד
        txtFinancialNbr.ReadOnly = False
        txtWorkstation.ReadOnly = False
        dtpHiredDate.Enabled = True
        ckTerminationDate.Enabled = True
        dtpTermDate.Enabled = True
        btnAddPicture.Visible = True
        btnDelPicture.Visible = True
        btnRemarks.Visible = False
        GroupBoxActiveInactive.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses EnableItems once a save or cancel finishes. Remarks are offered again only when
    ''' pBelbeNor is not set.
    ''' </summary>
    Private Sub DisableItems()
        btnDelete.Enabled = True
        btnList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True

        cboTitle.Enabled = False
        txtName.ReadOnly = True
        txtDateOfBirth.ReadOnly = True
        txtSalary.ReadOnly = True
        cboCurrency.Enabled = False
        nupCommission.Enabled = False
        txtAddress.ReadOnly = True
        txtPhone1.ReadOnly = True
        txtPhone2.ReadOnly = True
        txtCardNo.ReadOnly = True
        txtNotes.ReadOnly = True
        cboTypeNo.Enabled = False
        btnCardNo.Enabled = True
        txtFinancialNbr.ReadOnly = True
        txtWorkstation.ReadOnly = True
        dtpHiredDate.Enabled = False
        ckTerminationDate.Enabled = False
        dtpTermDate.Enabled = False
        btnAddPicture.Visible = False
        btnDelPicture.Visible = False
        btnRemarks.Visible = Not pBelbeNor
        GroupBoxActiveInactive.Enabled = True
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' The CurrencyManager keeps the position within 0 to Count - 1, so pressing this on the
        ' first row leaves it there.
        objCurrencyManager.Position -= 1 ' Scroll backward through the records. 
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1 ' Scroll forward through the records. 
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0 ' Move to the first record. 
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1 ' Move to the last record. 
        ShowPosition()
    End Sub

    ''' <summary>
    ''' First click: clears the fields, shows the next ManNo and switches to Save mode. Second
    ''' click: validates, checks the name for duplicates, inserts the row and returns to browsing.
    ''' Each failed check exits while the form stays in Save mode.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            txtNo.Text = FillInvAutoNbr("SalesMen", "ManNo", "0", 0, objConn, "")
            txtName.Text = ""
            txtDateOfBirth.Text = ""
            txtSalary.Text = "0.00"
            txtAddress.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            txtNotes.Text = ""
            txtCardNo.Text = ""
            txtFinancialNbr.Text = ""
            txtWorkstation.Text = ""
            nupCommission.Value = "0"
            dtpHiredDate.Value = Now.Date
            dtpTermDate.Value = Now.Date
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"

            EnableItems()
        Else
            If ValidateControls() Then Exit Sub

            If txtName.Text.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtName.Focus()
                Exit Sub
            End If

            If CheckForDuplicateName() = True Then Exit Sub

            ' The ManNo is requested again right before the INSERT rather than reusing the one
            ' shown when New was pressed.
            txtNo.Text = FillInvAutoNbr("SalesMen", "ManNo", "0", 0, objConn, "")

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "INSERT INTO SalesMen " & _
                    " (ManNo, ManName, TitNo, Birth, Address, Ph1, Ph2, Notes, CardNo, Salary, CurrNo, Commission, ManTypeNo, PcUserId, HiredDate, TermDate, ManPicture, FinancialNo) " & _
           "VALUES (@No, @Name, @TitNo, @Birth, @Address, @Ph1, @Ph2, @Notes, @CardNo, @Salary, @CurrNo, @Commission, @ManTypeNo, @PcUserId, @HiredDate, @TermDate, @ManPicture, @FinancialNo) "

                .Parameters.AddWithValue("@No", txtNo.Text)
                .Parameters.AddWithValue("@Name", txtName.Text)
                .Parameters.AddWithValue("@TitNo", cboTitle.SelectedValue)
                .Parameters.AddWithValue("@Birth", txtDateOfBirth.Text)
                .Parameters.AddWithValue("@Address", txtAddress.Text)
                .Parameters.AddWithValue("@Ph1", txtPhone1.Text)
                .Parameters.AddWithValue("@Ph2", txtPhone2.Text)
                .Parameters.AddWithValue("@Notes", txtNotes.Text)
                .Parameters.AddWithValue("@CardNo", txtCardNo.Text)
                .Parameters.AddWithValue("@Salary", Convert.ToDecimal(txtSalary.Text))
                .Parameters.AddWithValue("@CurrNo", cboCurrency.SelectedValue)
                .Parameters.AddWithValue("@Commission", nupCommission.Value.ToString)
                ' When nothing is selected, or the list is empty, ManTypeNo is saved as 0.
                .Parameters.AddWithValue("@ManTypeNo", IIf(cboTypeNo.SelectedValue Is Nothing, 0, IIf(cboTypeNo.Items.Count = 0, 0, cboTypeNo.SelectedValue)))
                .Parameters.AddWithValue("@PcUserId", txtWorkstation.Text)
                .Parameters.AddWithValue("@HiredDate", dtpHiredDate.Value.Date)
                ' An unchecked termination box stores NULL. FillTitle relies on that to treat the
                ' record as active.
                .Parameters.AddWithValue("@TermDate", IIf(ckTerminationDate.Checked, dtpTermDate.Value.Date, DBNull.Value))
                Dim pSqlBytes As New SqlTypes.SqlBytes
                ' With no picture, an empty SqlBytes instance is sent instead of the missing byte
                ' array.
                .Parameters.AddWithValue("@ManPicture", IIf(ImageByte Is Nothing, pSqlBytes, ImageByte))
                .Parameters.AddWithValue("@FinancialNo", txtFinancialNbr.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            cmd = Nothing

            ' Apostrophes are removed from the name before it goes into the log text.
            InsertLog(Me.Name, "New Salesman: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            DisableItems()
            FillTitle(rbtnActive.Checked)
            ' After the refill, this moves to the last row by ManNo. That row is the new record
            ' only if it has the highest number and passes the current active/inactive filter.
            objCurrencyManager.Position = objCurrencyManager.Count - 1 ' Move to the last record. 
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Works like btnNew but updates the current ManNo. While it is in Save mode, New is disabled
    ''' so the two edit modes never overlap.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False

            EnableItems()
        Else
            If ValidateControls() Then Exit Sub

            If txtName.Text.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtName.Focus()
                Exit Sub
            End If

            If CheckForDuplicateName() = True Then Exit Sub

            ' The position is saved here because FillTitle below creates a new CurrencyManager
            ' starting at row 0. It is restored after the refill.
            Dim Result As Integer = objCurrencyManager.Position

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "UPDATE SalesMen SET ManName = @Name, TitNo = @TitNo, Birth = @Birth, Address = @Address, Ph1 = @Ph1, Ph2 = @Ph2, " & _
                    "    Notes = @Notes, CardNo = @CardNo, Salary = @Salary, CurrNo = @CurrNo, Commission = @Commission, " & _
                    "    ManTypeNo = @ManTypeNo, PcUserId = @PcUserId, HiredDate = @HiredDate, TermDate = @TermDate, " & _
                    "    ManPicture = @ManPicture, FinancialNo = @FinancialNo WHERE ManNo = @No "
                .Parameters.AddWithValue("@No", txtNo.Text)
                .Parameters.AddWithValue("@Name", txtName.Text)
                .Parameters.AddWithValue("@TitNo", cboTitle.SelectedValue)
                .Parameters.AddWithValue("@Birth", txtDateOfBirth.Text)
                .Parameters.AddWithValue("@Address", txtAddress.Text)
                .Parameters.AddWithValue("@Ph1", txtPhone1.Text)
                .Parameters.AddWithValue("@Ph2", txtPhone2.Text)
                .Parameters.AddWithValue("@Notes", txtNotes.Text)
                .Parameters.AddWithValue("@CardNo", txtCardNo.Text)
                .Parameters.AddWithValue("@Salary", Convert.ToDecimal(txtSalary.Text))
                .Parameters.AddWithValue("@CurrNo", cboCurrency.SelectedValue)
                .Parameters.AddWithValue("@Commission", nupCommission.Value.ToString)
                .Parameters.AddWithValue("@ManTypeNo", IIf(cboTypeNo.SelectedValue Is Nothing, 0, IIf(cboTypeNo.Items.Count = 0, 0, cboTypeNo.SelectedValue)))
                .Parameters.AddWithValue("@PcUserId", txtWorkstation.Text)
                .Parameters.AddWithValue("@HiredDate", dtpHiredDate.Value.Date)
                .Parameters.AddWithValue("@TermDate", IIf(ckTerminationDate.Checked, dtpTermDate.Value.Date, DBNull.Value))
                Dim pSqlBytes As New SqlTypes.SqlBytes
                .Parameters.AddWithValue("@ManPicture", IIf(ImageByte Is Nothing, pSqlBytes, ImageByte))
                .Parameters.AddWithValue("@FinancialNo", txtFinancialNbr.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            cmd = Nothing

            InsertLog(Me.Name, "Edit Salesman: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            DisableItems()
            FillTitle(rbtnActive.Checked)
            objCurrencyManager.Position = Result
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Refuses to delete when other tables still reference this ManNo, then asks for confirmation.
    ''' After deleting, it refills and moves to the row before the deleted one, or to row 0 when the
    ''' first row was deleted.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckBeforeDelete("SalesMen", "ManNo") = True Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' This reads the manager of the current DV before the refill. After FillTitle,
            ' BindingContext(DV) returns the new manager, which is also objCurrencyManager.
            Dim intRowPosition As Integer = Me.BindingContext(DV).Position - 1
            If intRowPosition < 0 Then intRowPosition = 0

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM SalesMen WHERE ManNo = @No; "
                .Parameters.AddWithValue("@No", txtNo.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            cmd = Nothing

            InsertLog(Me.Name, "Delete Salesman: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            FillTitle(rbtnActive.Checked)
            Me.BindingContext(DV).Position = intRowPosition
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' With a "&amp;Cancel" caption, edits are discarded: both buttons are restored, error icons
    ''' are cleared and the current row is reloaded from the database at the same position.
    ''' Otherwise the form closes and removes its status-strip item.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Enabled = True
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                DisableItems()
                ' Passing True clears every error icon after the checks run, so marks left by a
                ' failed save do not stay on screen.
                ValidateControls(True)
                Dim intRowPosition As Integer = Me.BindingContext(DV).Position
                FillTitle(rbtnActive.Checked) 'fill the DataTable object    
                Me.BindingContext(DV).Position = intRowPosition
                ShowPosition()
            End If
        Else
            Me.Close()
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MEmp)
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared list dialog through globals. pFormName picks the active or inactive list
    ''' and pProdNumber passes the current ManNo. After the dialog closes, a non-empty pStrCode is
    ''' taken as a ManNo to jump to.
    ''' </summary>
    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        If rbtnActive.Checked Then
            pFormName = "SalesMenActive"
        Else
            pFormName = "SalesMenInactive"
        End If
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            FindSalesman(pStrCode)
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the given ManNo only while neither New nor Modify is in Save mode, so a pending
    ''' edit is never replaced. DataView.Find needs a sort key, hence setting Sort first. Find
    ''' returns -1 when no row matches.
    ''' </summary>
    Public Sub FindSalesman(ByVal intNo As String)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If intNo <> "" Then
                DV.Sort = "ManNo"
                objCurrencyManager.Position = DV.Find(intNo)
                ShowPosition()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a required field is missing. The sense is inverted, so callers exit on
    ''' True. The name is always required. With pBelbeNor, title and occupation (0 means none) plus
    ''' the SAP and license numbers are also required. Each field's error icon is set or cleared
    ''' individually.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnIsErrorFound As Boolean = False
        If txtName.Text.Length = 0 Then
            ErrorProvider1.SetError(txtName, "Name is required.")
            blnIsErrorFound = True
        Else
            ErrorProvider1.SetError(txtName, "")
        End If

        If pBelbeNor Then
            If cboTitle.SelectedValue = 0 Then
                ErrorProvider1.SetError(cboTitle, "Title is required.")
                blnIsErrorFound = True
            Else
                ErrorProvider1.SetError(cboTitle, "")
            End If

            If cboTypeNo.SelectedValue = 0 Then
                ErrorProvider1.SetError(cboTypeNo, "Occupation is required.")
                blnIsErrorFound = True
            Else
                ErrorProvider1.SetError(cboTypeNo, "")
            End If

            If txtFinancialNbr.Text.Length = 0 Then
                ErrorProvider1.SetError(txtFinancialNbr, "SAP No. is required.")
                blnIsErrorFound = True
            Else
                ErrorProvider1.SetError(txtFinancialNbr, "")
            End If

            If txtWorkstation.Text.Length = 0 Then
                ErrorProvider1.SetError(txtWorkstation, "License No is required.")
                blnIsErrorFound = True
            Else
                ErrorProvider1.SetError(txtWorkstation, "")
            End If
        End If

        If blnRemoveAll Then
            ErrorProvider1.SetError(cboTitle, "")
            ErrorProvider1.SetError(txtName, "")
            ErrorProvider1.SetError(cboTypeNo, "")
            ErrorProvider1.SetError(txtWorkstation, "")
            ErrorProvider1.SetError(txtFinancialNbr, "")
        End If

        Return blnIsErrorFound
    End Function
#End Region

#Region "Text Box"
    ''' <summary>
    ''' Turns Enter into Tab in these four boxes, so Enter moves to the next control instead of
    ''' being handled by the box.
    ''' </summary>
    Private Sub AllTxt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtCardNo.KeyDown, _
        txtPhone1.KeyDown, txtPhone2.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Name casing is normalised only while New or Modify is in Save mode, so browsing never
    ''' rewrites a stored name on screen.
    ''' </summary>
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtName.Text = ChangeTextToUpperLowerCase(txtName.Text)
        End If
    End Sub

    ''' <summary>
    ''' After a card swipe fills pStrLCard, finds the ManNo with that CardNo and jumps to it through
    ''' the sorted DataView.
    ''' </summary>
    Private Sub btnCardNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardNo.Click
        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()
        If pStrLCard <> "" Then
            Dim Result As Integer
            Dim cmd As New SqlCommand("SELECT ManNo FROM SalesMen WHERE CardNo = @CardNo", objConn)
            cmd.Parameters.AddWithValue("@CardNo", pStrLCard)
            objConn.Open()
            Result = cmd.ExecuteScalar()
            objConn.Close()

            DV.Sort = "ManNo"
            objCurrencyManager.Position = DV.Find(Result)
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Reformats the salary to two decimals, e.g. "1234.5" becomes "1,234.50" under a
    ''' comma-grouping culture. Any text CDec cannot read becomes "0.00", so the later
    ''' Convert.ToDecimal in a save receives a number.
    ''' </summary>
    Private Sub txtSalary_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalary.Leave
        Try
            txtSalary.Text = CDec(txtSalary.Text).ToString("n2")
        Catch ex As Exception
            txtSalary.Text = "0.00"
        End Try
    End Sub
#End Region

#Region "CheckBox"
    ''' <summary>
    ''' Shows the termination picker and the working-time label only when the box is checked and the
    ''' character at index 104 of pCurrentConfig is not 1.
    ''' </summary>
    Private Sub ckTerminationDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTerminationDate.CheckedChanged
        If ckTerminationDate.Checked AndAlso CDbl(pCurrentConfig.Substring(104, 1)) <> 1 Then
            dtpTermDate.Visible = True
            lblWorkingMonths.Visible = True
        Else
            dtpTermDate.Visible = False
            lblWorkingMonths.Visible = False
        End If
    End Sub
#End Region

#Region "DaeTimePicker"
    ''' <summary>
    ''' Shared by both pickers. Whenever either date changes and the termination box is checked, the
    ''' working-time label is recomputed from the hire date to the termination date.
    ''' </summary>
    Private Sub dtpHiredDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTermDate.ValueChanged, _
        dtpHiredDate.ValueChanged
        If ckTerminationDate.Checked Then
            lblWorkingMonths.Text = Y_M_D_Diff(dtpHiredDate.Value.Date, dtpTermDate.Value.Date)
        Else
            lblWorkingMonths.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Works from the hired and termination pickers, which overwrite d1 and d2 on entry. It
    ''' subtracts year, month and day parts, borrowing 30 days and 12 months. Example: 2020-03-20 to
    ''' 2021-02-10 gives y 1, m -1, d -10. Borrowing sets d to 20 and m to -2, then m to 10 and y to
    ''' 0, giving "10 months 20 days ". Equal or reversed dates give an empty string.
    ''' </summary>
    Private Function CalculateAgeToYearMonthDay(ByVal d1 As System.DateTime, ByVal d2 As System.DateTime) As String
        'd1 start date
        'd2 end date

        Dim txt As String = ""
        Dim d As Long = 0
        Dim m As Long = 0
        Dim y As Long = 0

        d1 = dtpHiredDate.Value.Date
        d2 = dtpTermDate.Value.Date
        If d1 >= d2 Then
            txt = ""
        Else
            'Years
            y = Year(d1)
            m = Month(d1)
            d = DateAndTime.Day(d1)
            y = Year(d2) - y

            'Months
            m = Month(d2) - m

            'Days
            d = DateAndTime.Day(d2) - d
            If Math.Sign(d) = -1 Then
                d = 30 - Math.Abs(d)
                m = m - 1
            End If
            If Math.Sign(m) = -1 Then
                m = 12 - Math.Abs(m)
                y = y - 1
            End If

            If y > 0 Then
                If y = 1 Then
                    txt = txt & y & " Year "
                Else
                    txt = txt & y & " Years "
                End If
            End If
            If m > 0 Then
                If m = 1 Then
                    txt = txt & m & " month "
                Else
                    txt = txt & m & " months "
                End If
            End If
            If d > 0 Then
                If d = 1 Then
                    txt = txt & d & " day "
                Else
                    txt = txt & d & " days "
                End If
            End If
        End If

        Return txt
    End Function

    ''' <summary>
    ''' Counts whole years, then whole months, then days by stepping forward from DateOne. Each
    ''' counter starts at -1 because its loop runs once more than the number of full steps that fit.
    ''' Example: 2020-01-15 to 2021-03-10 gives 1 year (to 2021-01-15), 1 month (to 2021-02-15) and
    ''' 23 days, shown as "1 Years 1 Months 23 Days ". Equal dates give an empty string.
    ''' </summary>
    Private Function Y_M_D_Diff(ByVal DateOne As Date, ByVal DateTwo As Date) As String
        'DateOne must be EQUAL to or LESS than DateTwo
        Dim Years As Integer
        Dim Months As Integer
        Dim Days As Integer

        Dim tDateOne As Date
        tDateOne = DateOne

        Years = -1
        Do While tDateOne <= DateTwo
            tDateOne = DateAdd("yyyy", 1, tDateOne)
            Years = Years + 1
        Loop

        ' Each stage restarts from DateOne plus the units already counted, rather than from the
        ' loop's overshot date.
        tDateOne = DateAdd("yyyy", Years, DateOne)
        Months = -1
        Do While tDateOne <= DateTwo
            tDateOne = DateAdd("m", 1, tDateOne)
            Months = Months + 1
        Loop

        tDateOne = DateAdd("m", Months, DateAdd("yyyy", Years, DateOne))
        Days = -1
        Do While tDateOne <= DateTwo
            tDateOne = DateAdd("d", 1, tDateOne)
            Days = Days + 1
        Loop

        Dim txt As String = ""
        If Years > 0 Then txt = txt & Years & " Years "
        If Months > 0 Then txt = txt & Months & " Months "
        If Days > 0 Then txt = txt & Days & " Days "

        Y_M_D_Diff = txt
    End Function
#End Region

#Region "Picture"
    ''' <summary>
    ''' Shows the bytes as an image and keeps them in ImageByte. If the bytes cannot be read as an
    ''' image, both are cleared, so a record without a usable picture saves without one. The stream
    ''' is left open because an Image made by Image.FromStream needs its stream for as long as it is
    ''' used.
    ''' </summary>
    Private Sub FillPicture(ByVal pPictureBox As PictureBox, ByVal pByte() As Byte)
        Try
            ImageByte = pByte
            Dim MS As New System.IO.MemoryStream(ImageByte)
            pPictureBox.Image = Image.FromStream(MS)
        Catch ex As Exception
            ImageByte = Nothing
            pPictureBox.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads a chosen image file. If it is taller or wider than the picture box, it is shrunk to
    ''' fit, and the full-size image is disposed when a new object was returned. The image is then
    ''' stored as bytes for the next save. If conversion fails, ImageByte is cleared and the box
    ''' keeps its previous image.
    ''' </summary>
    Private Sub btnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPicture.Click
        Dim pOpenFileDialog As New OpenFileDialog
        With pOpenFileDialog
            .Filter = "Picture files (*.jpg)|*.jpg| (*.jpeg)|*.jpeg| (*.jpe)|*.jpe| (*.jfif)|*.jfif| (*.gif)|*.gif| (*.bmp)|*.bmp | All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With
        ' A cancelled dialog leaves FileName empty, and VB treats an empty string as equal to
        ' Nothing, so this exits.
        If pOpenFileDialog.FileName = Nothing Then Exit Sub
        Dim pImgView As Image
        Try
            pImgView = Image.FromFile(pOpenFileDialog.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If pImgView.Size.Height > ManPicture.Size.Height Or pImgView.Size.Width > ManPicture.Size.Width Then
            Dim pOriginalImg As Image = pImgView
            pImgView = ResizeImage(pImgView, ManPicture.Size, True)
            If pOriginalImg IsNot pImgView Then pOriginalImg.Dispose()
        End If
        Try
            ImageByte = ConvertImageToByte(pImgView)
            ManPicture.Image = pImgView
        Catch ex As Exception
            ImageByte = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clearing ImageByte means the next save sends an empty SqlBytes for ManPicture.
    ''' </summary>
    Private Sub btnDelPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelPicture.Click
        ImageByte = Nothing
        ManPicture.Image = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Opens the shared Remarks dialog for this salesman. The invoice fields are zeroed because
    ''' these remarks belong to the salesman, not to an invoice.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = pConstSalesman
            .intSelectNo = txtNo.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' Choosing either radio button changes rbtnActive, so this one handler refills the list for
    ''' both. The check on pFormFinishLoading stops a refill while the form is still loading.
    ''' </summary>
    Private Sub rbdtnActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnActive.CheckedChanged
        If pFormFinishLoading Then
            FillTitle(rbtnActive.Checked)
            ShowPosition()
        End If
    End Sub

End Class
