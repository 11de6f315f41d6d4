Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' One editor for the simple numbered lookup tables (warehouses, brands, countries, types, ...).
''' The caller sets pFormName and closes the default instance, so Load of the new instance picks
''' the table. Mode names and column prefixes are the ones SuppliersList uses, so its List button
''' can open SuppliersList in the same mode.
''' </summary>
Public Class Warehouse
    Dim DA As SqlDataAdapter
    ''' <summary>
    ''' DT is the one table kept for the form's life. FillDataSetAndView clears and refills it in
    ''' place, then builds a new DV over it.
    ''' </summary>
    Dim DT As New DataTable
    Dim DV As DataView
    ''' <summary>
    ''' This is the form's position over DV. The move buttons, ShowPosition and btnList read or set
    ''' its Position. Each reload replaces it, because BindingContext hands back a different manager
    ''' for each new DataView.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' Copied from pFormName once, in Load. It picks the table layout, is handed back to
    ''' SuppliersList by btnList, and the value "Generic" also turns on the interaction grid.
    ''' </summary>
    Dim strMode As String = ""
    ''' <summary>
    ''' Set only by SetTable, and joined directly into every SQL text the form builds, so they have
    ''' to be real table and column names.
    ''' </summary>
    Dim strTable As String = ""
    Dim strNo As String = ""
    Dim strName As String = ""
    ''' <summary>
    ''' Extra columns of the mode's table edited in txtExtra1-3, ckExtra and cboExtra. An empty
    ''' name means the control is not used in this mode.
    ''' </summary>
    Dim strExtra() As String = {"", "", ""}
    ''' <summary>
    ''' strCheck names the bit column bound to ckExtra, and strCombo the column stored from
    ''' cboExtra.SelectedValue. Both stay "" unless the mode in Load sets them, and every read and
    ''' save skips them while empty.
    ''' </summary>
    Dim strCheck As String = ""
    Dim strCombo As String = ""

#Region "Private Functions"

    ''' <summary>
    ''' Builds both column names from one prefix, so SetTable("Countries", "Count", ...) gives
    ''' CountNo and CountName. It must run before FillDataSetAndView, which reads these fields.
    ''' </summary>
    Private Sub SetTable(ByVal strTab As String, ByVal strPrefix As String, ByVal strTitle As String)
        strTable = strTab
        strNo = strPrefix & "No"
        strName = strPrefix & "Name"
        lblTitle.Text = strTitle
    End Sub

    ''' <summary>
    ''' intIndex 0 to 2 picks the slot together with its text box and label. Only slots passed here
    ''' get a column, so WeightVol, which uses 0 and 1, never loads or saves txtExtra3.
    ''' </summary>
    Private Sub SetExtra(ByVal intIndex As Integer, ByVal strColumn As String, ByVal strCaption As String)
        strExtra(intIndex) = strColumn
        ExtraLabel(intIndex).Text = strCaption : ExtraLabel(intIndex).Visible = True
        ExtraBox(intIndex).Visible = True
    End Sub

    ''' <summary>
    ''' Only records the column and shows the combo. The caller still has to fill cboExtra's items
    ''' so that SelectedValue can match the stored values.
    ''' </summary>
    Private Sub SetCombo(ByVal strColumn As String, ByVal strCaption As String)
        strCombo = strColumn
        lblCombo.Text = strCaption : lblCombo.Visible = True
        cboExtra.Visible = True
    End Sub

    ''' <summary>
    ''' A new array is built on each call just to map an index to its control. An index outside 0 to
    ''' 2 throws IndexOutOfRangeException.
    ''' </summary>
    Private Function ExtraBox(ByVal intIndex As Integer) As TextBox
        Return New TextBox() {txtExtra1, txtExtra2, txtExtra3}(intIndex)
    End Function

    Private Function ExtraLabel(ByVal intIndex As Integer) As Label
        Return New Label() {lblExtra1, lblExtra2, lblExtra3}(intIndex)
    End Function

    ''' <summary>
    ''' Zones stores WareNo, so the combo shows WareName and returns WareNo as SelectedValue. If the
    ''' fill fails, the combo is bound to an empty table.
    ''' </summary>
    Private Sub FillCboWarehouse()
        Dim DaCbo As New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareName", objConn)
        Dim DtCbo As New DataTable
        Try
            DaCbo.Fill(DtCbo)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboExtra
            .DataSource = DtCbo
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
    End Sub

    ''' <summary>
    ''' Reloads the mode's table and rebuilds the view. The position starts again at 0, so callers
    ''' restore it afterwards.
    ''' </summary>
    Private Sub FillDataSetAndView()
        ' The number and the name always come first, then the used extras in slot order, then the
        ' check and combo columns. Warehouse mode gives "WareNo, WareName, Region, ServerName,
        ' DatabaseName, Connected".
        Dim strColumns As String = strNo & ", " & strName
        For Each strCol As String In strExtra
            If strCol <> "" Then strColumns &= ", " & strCol
        Next
        If strCheck <> "" Then strColumns &= ", " & strCheck
        If strCombo <> "" Then strColumns &= ", " & strCombo

        DA = New SqlDataAdapter("SELECT " & strColumns & " FROM " & strTable & " ORDER BY " & strNo, objConn)
        DT.Clear()
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' The new view carries no Sort, so any sort btnList put on the old view is gone and rows
        ' follow the ORDER BY on the number.
        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' With no rows every record action is turned off, and btnNew, which this method never
        ' touches, is left as the way to add the first record.
        Dim blnHasRows As Boolean = (DT.Rows.Count <> 0)
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
        btnAddInteract.Enabled = blnHasRows
        btnDelInteract.Enabled = blnHasRows
    End Sub

    ''' <summary>
    ''' Copies the current view row into the fields. Extras, check and combo are read only when
    ''' their column is in use, since only those columns were selected.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            Dim DR As DataRowView = DV(objCurrencyManager.Position)
            txtNo.Text = DR(strNo).ToString
            txtName.Text = DR(strName).ToString
            For I As Integer = 0 To 2
                If strExtra(I) <> "" Then ExtraBox(I).Text = DR(strExtra(I)).ToString
            Next
            ' A NULL bit shows as unchecked.
            If strCheck <> "" Then ckExtra.Checked = (Not IsDBNull(DR(strCheck)) AndAlso CBool(DR(strCheck)))
            If strCombo <> "" Then
                ' A NULL foreign value clears the combo through SelectedIndex -1 rather than
                ' leaving the previous record's choice.
                If IsDBNull(DR(strCombo)) Then cboExtra.SelectedIndex = -1 Else cboExtra.SelectedValue = DR(strCombo)
            End If
        Else
            ' With no rows only the text boxes are cleared; ckExtra and cboExtra keep what they
            ' showed.
            txtNo.Text = "" : txtName.Text = ""
            txtExtra1.Text = "" : txtExtra2.Text = "" : txtExtra3.Text = ""
        End If
        ' The interaction grid follows the shown record. Outside Generic mode the call returns at
        ' once.
        FillGrdInteract()
        ' Position is zero-based, so the third of ten rows reads "3 of 10".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' Switches the fields between browsing and editing. The record moves and the list are off
    ''' while a record is being entered.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        ' btnNew and btnModify are left to the callers, since each one disables the other. On
        ' leaving edit mode every caller runs FillDataSetAndView next, which turns these buttons
        ' off again if the table is empty.
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnAddInteract.Enabled = Not blnEdit
        btnDelInteract.Enabled = Not blnEdit

        ' txtNo is not touched here. Its value comes only from FillInvAutoNbr in btnNew_Click or
        ' from the loaded row.
        txtName.ReadOnly = Not blnEdit
        txtExtra1.ReadOnly = Not blnEdit
        txtExtra2.ReadOnly = Not blnEdit
        txtExtra3.ReadOnly = Not blnEdit
        ckExtra.Enabled = blnEdit
        cboExtra.Enabled = blnEdit
        If blnEdit Then txtName.Focus()
    End Sub

    ''' <summary>
    ''' True, after telling the user, when the name is empty or another record of the table
    ''' already has it.
    ''' </summary>
    Private Function CheckForDuplicateName() As Boolean
        ' A name of only spaces counts as empty. True tells the caller to stop before saving.
        If txtName.Text.Trim.Length = 0 Then
            MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
            txtName.Focus()
            Return True
        End If

        Dim cmd As New SqlCommand
        Dim intCount As Integer = 0
        With cmd
            .Connection = objConn
            ' Leaving out the current number lets Modify keep a record's own name while still
            ' comparing it against every other record.
            .CommandText = "SELECT COUNT(*) FROM " & strTable & " WHERE " & strName & " = @Name AND " & strNo & " <> @No "
            .Parameters.AddWithValue("@Name", txtName.Text)
            .Parameters.AddWithValue("@No", txtNo.Text)
        End With
        objConn.Open()
        Try
            ' If the query fails, intCount stays 0 and the name is treated as free.
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        If intCount = 0 Then Return False
        MsgBox("Name Already Existing ", MsgBoxStyle.Information, "Attention!")
        txtName.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Inserts (blnNew) or updates the shown record with the name and the mode's extra columns.
    ''' An empty extra field is stored as NULL.
    ''' </summary>
    Private Sub SaveRecord(ByVal blnNew As Boolean)
        Dim cmd As New SqlCommand
        ' The three strings grow in step: strColumns and strValues feed the INSERT and strSet
        ' feeds the UPDATE. For tbPartners the UPDATE sets "PartName = @Name, PartShare =
        ' @Extra0".
        Dim strColumns As String = strName, strValues As String = "@Name", strSet As String = strName & " = @Name"
        ' @No is needed in both cases: as the new key for INSERT and in the WHERE for UPDATE.
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        cmd.Parameters.AddWithValue("@Name", txtName.Text.Trim)
        For I As Integer = 0 To 2
            If strExtra(I) <> "" Then
                strColumns &= ", " & strExtra(I) : strValues &= ", @Extra" & I : strSet &= ", " & strExtra(I) & " = @Extra" & I
                ' The trimmed text goes in as a string parameter, so a numeric column such as
                ' VolValue or PartShare depends on the server converting it. A blank box becomes
                ' NULL.
                cmd.Parameters.AddWithValue("@Extra" & I, IIf(ExtraBox(I).Text.Trim = "", DBNull.Value, ExtraBox(I).Text.Trim))
            End If
        Next
        If strCheck <> "" Then
            strColumns &= ", " & strCheck : strValues &= ", @Check" : strSet &= ", " & strCheck & " = @Check"
            cmd.Parameters.AddWithValue("@Check", ckExtra.Checked)
        End If
        If strCombo <> "" Then
            strColumns &= ", " & strCombo : strValues &= ", @Combo" : strSet &= ", " & strCombo & " = @Combo"
            ' With no item selected, SelectedValue is Nothing and NULL is stored.
            cmd.Parameters.AddWithValue("@Combo", IIf(cboExtra.SelectedValue Is Nothing, DBNull.Value, cboExtra.SelectedValue))
        End If

        With cmd
            .Connection = objConn
            If blnNew Then
                ' The number column is added only for INSERT. The UPDATE never changes a record's
                ' number.
                .CommandText = "INSERT INTO " & strTable & " (" & strNo & ", " & strColumns & ") VALUES (@No, " & strValues & ") "
            Else
                .CommandText = "UPDATE " & strTable & " SET " & strSet & " WHERE " & strNo & " = @No "
            End If
        End With
        ' A failed statement shows its message and the method returns normally, so the callers
        ' still go on to log and reload.
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
    End Sub

    ''' <summary>
    ''' Generic mode only: the generics the shown one interacts with (InterGen), as Sale and
    ''' Stock read them.
    ''' </summary>
    Private Sub FillGrdInteract()
        ' Only Generic mode has InterGen rows, so in other modes grdInteract is never bound.
        If strMode <> "Generic" Then Exit Sub
        Dim DaInter As New SqlDataAdapter, DtInter As New DataTable
        With DaInter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.InterNo AS No, b.PhgName AS Generic, a.LevelNo AS Level " & _
                               "FROM InterGen a INNER JOIN Generic b ON a.InterNo = b.PhgNo " & _
                               "WHERE a.GenerNo = @PhgNo ORDER BY b.PhgName "
                ' Before any number is shown, 0 is sent instead of an empty string.
                .Parameters.AddWithValue("@PhgNo", IIf(txtNo.Text = "", 0, txtNo.Text))
            End With
            Try
                .Fill(DtInter)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' "No" is hidden but stays in the data. btnDelInteract reads it to know which pair to
        ' remove.
        With grdInteract
            .DataSource = DtInter
            .Columns("No").Visible = False
            .Columns("Generic").Width = 280
        End With
    End Sub

    ''' <summary>
    ''' Interactions go both ways, so each pair is stored in both directions and removed together.
    ''' </summary>
    Private Sub SaveInteraction(ByVal strInterNo As String, ByVal blnDelete As Boolean)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The pair is deleted in both directions first, so adding an existing pair again
            ' replaces its level instead of adding duplicate rows. With blnDelete the batch ends
            ' after the delete.
            .CommandText = "DELETE FROM InterGen WHERE (GenerNo = @PhgNo AND InterNo = @InterNo) OR (GenerNo = @InterNo AND InterNo = @PhgNo); "
            If Not blnDelete Then
                .CommandText &= "INSERT INTO InterGen (GenerNo, InterNo, LevelNo) VALUES (@PhgNo, @InterNo, @LevelNo); " & _
                                "INSERT INTO InterGen (GenerNo, InterNo, LevelNo) VALUES (@InterNo, @PhgNo, @LevelNo); "
            End If
            .Parameters.AddWithValue("@PhgNo", txtNo.Text)
            .Parameters.AddWithValue("@InterNo", strInterNo)
            ' Both inserted rows get the same level from nupLevel. The value is also sent on
            ' delete, where the SQL does not use it.
            .Parameters.AddWithValue("@LevelNo", CInt(nupLevel.Value))
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' Reloads the grid so it shows the pair as it now stands.
        FillGrdInteract()
    End Sub

#End Region

    Private Sub Warehouse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' pFormName must already hold the mode before this instance loads. Each Case sets the
        ' table, the column prefix and the title, plus any extra controls that mode edits.
        strMode = pFormName
        Select Case strMode
            Case "Countries"
                SetTable("Countries", "Count", "Countries")
                ' cboExtra's items come from FillCboCurrency, and the selected value is stored in
                ' CurrNo.
                SetCombo("CurrNo", "Currency :") : FillCboCurrency(cboExtra, False)
            ' Only the title depends on pBelbeNor. The table and columns are Brands either way.
            Case "Brands" : SetTable("Brands", "Brand", IIf(pBelbeNor, "Manufacturers", "Brands"))
            Case "Type" : SetTable("Type", "Type", "Type")
            Case "AccType" : SetTable("AccType", "Acc", "Accounts Type")
            Case "Diseases" : SetTable("Diseases", "Disease", "Diseases")
            Case "PayCat" : SetTable("PayCat", "Cat", "Payments Categories")
            Case "Form" : SetTable("Form", "Form", "Dosage Form")
            Case "WeightVol"
                SetTable("WeightVol", "Vol", "Weight and Volume")
                SetExtra(0, "VolValue", "Value :") : SetExtra(1, "VolCat", "Category :")
            Case "Warehouse"
                SetTable("Warehouse", "Ware", "Warehouse")
                SetExtra(0, "Region", "Region :") : SetExtra(1, "ServerName", "Server :") : SetExtra(2, "DatabaseName", "Database :")
                ' Warehouse is the only mode with the check box, so it is set up here directly
                ' rather than through a helper.
                strCheck = "Connected" : ckExtra.Text = "Connected" : ckExtra.Visible = True
            Case "ComPay" : SetTable("ComPay", "Pay", "Purchase Type")
            Case "ComLimit" : SetTable("ComLimit", "Limit", "Purchase Limit")
            Case "Family" : SetTable("Family", "Phf", "Therapeutic Family")
            Case "Generic"
                SetTable("Generic", "Phg", "Generic Name")
                ' Only Generic shows the interaction grid, the level picker and their buttons.
                lblInteract.Visible = True : grdInteract.Visible = True : lblLevel.Visible = True
                nupLevel.Visible = True : btnAddInteract.Visible = True : btnDelInteract.Visible = True
            Case "Sizes" : SetTable("Sizes", "Sz", "Sizes")
            Case "Colors" : SetTable("Colors", "Col", "Colors")
            Case "CTitle" : SetTable("CTitle", "Tit", "Titles")
            Case "Zones"
                SetTable("Zones", "Zone", "Zones")
                SetCombo("WareNo", "Warehouse :") : FillCboWarehouse()
            Case "Bins" : SetTable("Bins", "Bin", "Bins")
            Case "ServiceCategory" : SetTable("ServiceCategory", "ServiceCategory", "Service Category")
            Case "OfferDiscount"
                ' SuppliersList has no offers mode, so there is no list to open.
                SetTable("OfferDiscount", "OfferDiscount", "Offers")
                btnList.Visible = False
            Case "EmpType" : SetTable("EmpType", "Type", "Occupations")
            Case "tbProjType" : SetTable("tbProjType", "Type", "Project Type")
            Case "tbProjClass" : SetTable("tbProjClass", "Class", "Project Class")
            Case "tbPartners"
                SetTable("tbPartners", "Part", "Partners")
                SetExtra(0, "PartShare", "Share % :")
        End Select

        ' Centres the title in Panel1 after the mode has set its text.
        lblTitle.Location = New System.Drawing.Point(Panel1.Width / 2 - lblTitle.Width / 2, 0)

        ' Opens on the last row, which under ORDER BY on the number is the highest number.
        FillDataSetAndView()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

#Region "Buttons"

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The caption is the state. "&New" starts a record and "&Save" commits it; btnModify and
        ' btnClose switch in the same way.
        If btnNew.Text = "&New" Then
            txtNo.Text = FillInvAutoNbr(strTable, strNo, "0", 0, objConn, "")
            txtName.Text = ""
            txtExtra1.Text = "" : txtExtra2.Text = "" : txtExtra3.Text = ""
            ckExtra.Checked = False
            ' cboExtra has no items in modes without a combo, and setting index 0 on an empty list
            ' would throw.
            If cboExtra.Items.Count <> 0 Then cboExtra.SelectedIndex = 0
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            ' Turning Modify off keeps New and Modify from being in edit mode at once.
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If CheckForDuplicateName() Then Exit Sub

            ' The number is taken again just before the insert, so it reflects rows saved since
            ' editing began.
            txtNo.Text = FillInvAutoNbr(strTable, strNo, "0", 0, objConn, "")
            SaveRecord(True)
            ' Single quotes are stripped only from the logged text; the saved name keeps them.
            InsertLog(Me.Name, "New " & lblTitle.Text & ": " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            ' After the reload the form moves to the last row, where the new record sits when its
            ' number is the highest.
            FillDataSetAndView()
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If CheckForDuplicateName() Then Exit Sub

            ' Saved before the reload resets the position. The row keeps its place because its
            ' number, the sort key, is never edited.
            Dim intPos As Integer = objCurrencyManager.Position
            SaveRecord(False)
            InsertLog(Me.Name, "Edit " & lblTitle.Text & ": " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
            btnNew.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            FillDataSetAndView()
            objCurrencyManager.Position = intPos
            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Aims at the row before the deleted one. Deleting position 4 shows position 3 after
            ' the reload, while deleting position 0 stays at 0, which is then the old second row.
            Dim intPos As Integer = objCurrencyManager.Position - 1
            If intPos < 0 Then intPos = 0

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM " & strTable & " WHERE " & strNo & " = @No; "
                ' Deleting a generic also removes its interaction rows in both directions.
                If strMode = "Generic" Then .CommandText &= "DELETE FROM InterGen WHERE GenerNo = @No OR InterNo = @No; "
                .Parameters.AddWithValue("@No", txtNo.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()

            InsertLog(Me.Name, "Delete " & lblTitle.Text & ": " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            FillDataSetAndView()
            objCurrencyManager.Position = intPos
            ShowPosition()
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' pFormName and pProdNumber pass the mode and the current number to SuppliersList.
        ' Afterwards pStrCode is read as the picked number, with "" meaning there is nothing to
        ' move to.
        pFormName = strMode
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the default instance means the next ShowDialog builds a new one, whose Load
        ' reads pFormName again.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            ' DataView.Find needs the view sorted on the searched column. Sorting by the number
            ' keeps the same row order as the query's ORDER BY.
            DV.Sort = strNo
            objCurrencyManager.Position = DV.Find(pStrCode)
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile : btnNew.Enabled = True
                btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif : btnModify.Enabled = True
                btnClose.Text = "&Close"
                EnableItems(False)
                ' Reloading from the database throws away whatever was typed in the fields. During
                ' New the position never moved, so the record shown before comes back.
                Dim intPos As Integer = objCurrencyManager.Position
                FillDataSetAndView()
                objCurrencyManager.Position = intPos
                ShowPosition()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within the list, so Previous on the first row and Next on
        ' the last leave it in place.
        objCurrencyManager.Position -= 1 : ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1 : ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0 : ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1 : ShowPosition()
    End Sub

    Private Sub btnAddInteract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddInteract.Click
        ' Needs a shown generic to attach the pair to.
        If txtNo.Text = "" Then Exit Sub
        ' Opens SuppliersList in Generic mode with no current number; the pick comes back in
        ' pStrCode.
        pFormName = "Generic"
        pProdNumber = ""
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        ' Choosing the shown generic itself is ignored, so no generic is paired with itself.
        If pStrCode <> "" And pStrCode <> txtNo.Text Then SaveInteraction(pStrCode, False)
    End Sub

    Private Sub btnDelInteract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelInteract.Click
        ' With no selected grid row there is no pair to remove.
        If grdInteract.CurrentRow Is Nothing Then Exit Sub
        SaveInteraction(grdInteract.CurrentRow.Cells("No").Value.ToString, True)
    End Sub

#End Region

End Class
