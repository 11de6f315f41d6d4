' This partial form class runs the project record screen's editing, navigation and picture
' handling against the shared connection objConn. The New and Modify buttons each switch between
' starting entry and saving, and the caption "&Save" on either button serves as the edit-mode flag
' that the Leave, Close and tab handlers read. A save checks the name, writes tbProjects with a
' parameterized command, logs the action, calls SaveProjPictures, then returns to view mode
' through NewModifyViewMode("Save"). Record navigation moves objCurrencyManager and then calls
' ShowPosition to refresh the controls. Picture handlers add or remove rows in DTProjPics in
' memory while a record is being edited.
Imports MultiLibrary.LibraryClass

Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

#Region "Navigation"
    ''' <summary>
    ''' The button's caption picks the branch. "&amp;New" clears the form for a new project, and any
    ''' other caption runs the save path.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        If btnNew.Text = "&New" Then
            ' GetAutoNumber is called again just before the INSERT, so whatever it produces is
            ' refreshed at save time and does not come only from when entry began.
            GetAutoNumber()
            txtName.Text = ""
            txtAddress.Text = ""
            ' Both guards are needed because setting SelectedIndex to 0 on an empty combo throws
            ' ArgumentOutOfRangeException.
            If cboType.Items.Count > 0 Then cboType.SelectedIndex = 0
            If cboClass.Items.Count > 0 Then cboClass.SelectedIndex = 0
            ' The numeric boxes start at "0" so that the CInt and CDec conversions in the save
            ' path succeed if the user never touches them. txtBlocks is left blank because it is
            ' sent as plain text.
            txtUnits.Text = "0"
            txtFloors.Text = "0"
            txtBlocks.Text = ""
            txtBasements.Text = "0"
            txtStores.Text = "0"
            txtParking.Text = "0"
            txtStartDate.Value = Now.Date
            txtFinishDate.Value = Now.Date
            txtDeadLine.Value = Now.Date
            txtSpaceM2.Text = "0.00"
            btnRemarks.Visible = False
            NewModifyViewMode("New")
            ' DTProjPics is cleared so that pictures of the previously displayed project are not
            ' carried into the new one when SaveProjPictures runs.
            DTProjPics.Clear()

            txtName.Focus()

        Else
            ' Validation happens before any database work. On failure the caret goes to the end of
            ' the name and the handler returns, so the form stays in entry mode.
            If txtName.Text.Length = 0 Then
                Dim Msg As String
                Msg = "Name can not be empty "
                MessageBox.Show(Msg, "Attention!")
                txtName.Focus()
                txtName.SelectionStart = txtName.TextLength
                Return
            End If

            ' CheckForDuplicateName also returns True when its query fails. A database error
            ' therefore blocks the save just as a real duplicate does.
            If CheckForDuplicateName("tbProjects", "ProjName", "ProjNo") = True Then
                Dim Msg As String
                Msg = "Name already existing"
                MessageBox.Show(Msg, "Attention!")
                txtName.Focus()
                txtName.SelectionStart = txtName.TextLength
                Return
            End If

            GetAutoNumber()
            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' All conversions run while parameters are added, before the connection opens.
                ' Non-numeric text in a CInt or CDec field raises InvalidCastException out of this
                ' handler, and no row is written.
                .CommandText = "INSERT INTO tbProjects (ProjNo, ProjName, Address, TypeNo, ClassNo, nbrUnits, nbrFloors, nbrBlocks, nbrBasement, nbrStore, nbrPark, StartDate, FinishDate, DeadLineDate, SpaceM2)                 VALUES (@ProjNo, @ProjName, @Address, @TypeNo, @ClassNo, @nbrUnits, @nbrFloors, @nbrBlocks, @nbrBasement, @nbrStore, @nbrPark, @StartDate, @FinishDate, @DeadLineDate, @SpaceM2) "
                With .Parameters
                    .AddWithValue("@ProjNo", txtNo.Text)
                    .AddWithValue("@ProjName", txtName.Text)
                    .AddWithValue("@Address", txtAddress.Text)
                    ' When the combo has no selected value, 0 is stored as the type number. The
                    ' class number below follows the same rule.
                    .AddWithValue("@TypeNo", IIf(cboType.SelectedValue = Nothing, 0, cboType.SelectedValue))
                    .AddWithValue("@ClassNo", IIf(cboClass.SelectedValue = Nothing, 0, cboClass.SelectedValue))
                    .AddWithValue("@nbrUnits", CInt(txtUnits.Text))
                    .AddWithValue("@nbrFloors", CInt(txtFloors.Text))
                    .AddWithValue("@nbrBlocks", txtBlocks.Text)
                    .AddWithValue("@nbrBasement", CInt(txtBasements.Text))
                    .AddWithValue("@nbrStore", CInt(txtStores.Text))
                    .AddWithValue("@nbrPark", CInt(txtParking.Text))
                    .AddWithValue("@StartDate", txtStartDate.Value.Date)
                    .AddWithValue("@FinishDate", txtFinishDate.Value.Date)
                    .AddWithValue("@DeadLineDate", txtDeadLine.Value.Date)
                    .AddWithValue("@SpaceM2", CDec(txtSpaceM2.Text))

                End With
                objConn.Open()
                Try
                    ' Only SqlException is caught. After it the message is shown and the save
                    ' stops.
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Return
                End Try
                objConn.Close()
            End With

            ' Logging, saving pictures and the mode switch happen only after a successful INSERT,
            ' because the SqlException branch returns before reaching them.
            InsertLog(Me.Name, "New Project: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            SaveProjPictures()

            NewModifyViewMode("Save")
            btnRemarks.Visible = True

            ' The new project is appended to DTTitle with only its number in column 0 instead of
            ' reloading the list. The position is then set to the last row. For example, 10 rows
            ' become 11 and the position becomes 10, so ShowPosition displays the new record.
            Dim objrow As DataRow
            objrow = DTTitle.NewRow
            objrow.Item(0) = txtNo.Text
            DTTitle.Rows.Add(objrow)

            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()

            ' FillCompanyData is called after every successful insert and update.
            Company.FillCompanyData()
        End If

    End Sub
    ''' <summary>
    ''' This uses the same caption toggle as New, with "&amp;Modify" entering edit mode. No new
    ''' number is fetched, because the existing txtNo value identifies the row to update.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            NewModifyViewMode("Modify")
            btnRemarks.Visible = False

        Else
            If txtName.Text.Length = 0 Then
                Dim Msg As String
                Msg = " Name can not be empty "
                MessageBox.Show(Msg, "Attention!")
                txtName.Focus()
                txtName.SelectionStart = txtName.TextLength
                Return
            End If

            If CheckForDuplicateName("tbProjects", "ProjName", "ProjNo") = True Then
                Dim Msg As String
                Msg = "Name already existing"
                MessageBox.Show(Msg, "Attention!")
                txtName.Focus()
                txtName.SelectionStart = txtName.TextLength
                Return
            End If

            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' One batch updates the project and removes every tbProjPic row for this ProjNo,
                ' using the shared @ProjNo parameter. This happens before SaveProjPictures is
                ' called below.
                .CommandText = "UPDATE tbProjects SET ProjName = @ProjName, Address = @Address, TypeNo = @TypeNo, ClassNo = @ClassNo, nbrUnits = @nbrUnits,     nbrFloors = @nbrFloors, nbrBlocks = @nbrBlocks, nbrBasement = @nbrBasement, nbrStore = @nbrStore,     nbrPark = @nbrPark, StartDate = @StartDate, FinishDate = @FinishDate, DeadLineDate = @DeadLineDate, SpaceM2 = @SpaceM2 WHERE ProjNo = @ProjNo; " & _
                    " DELETE FROM tbProjPic WHERE ProjNo = @ProjNo; "
                With .Parameters
                    .AddWithValue("@ProjNo", txtNo.Text)
                    .AddWithValue("@ProjName", txtName.Text)
                    .AddWithValue("@Address", txtAddress.Text)
                    .AddWithValue("@TypeNo", IIf(cboType.SelectedValue = Nothing, 0, cboType.SelectedValue))
                    .AddWithValue("@ClassNo", IIf(cboClass.SelectedValue = Nothing, 0, cboClass.SelectedValue))
                    .AddWithValue("@nbrUnits", CInt(txtUnits.Text))
                    .AddWithValue("@nbrFloors", CInt(txtFloors.Text))
                    .AddWithValue("@nbrBlocks", txtBlocks.Text)
                    .AddWithValue("@nbrBasement", CInt(txtBasements.Text))
                    .AddWithValue("@nbrStore", CInt(txtStores.Text))
                    .AddWithValue("@nbrPark", CInt(txtParking.Text))
                    .AddWithValue("@StartDate", txtStartDate.Value.Date)
                    .AddWithValue("@FinishDate", txtFinishDate.Value.Date)
                    .AddWithValue("@DeadLineDate", txtDeadLine.Value.Date)
                    .AddWithValue("@SpaceM2", CDec(txtSpaceM2.Text))
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Return
                End Try
                objConn.Close()
            End With

            InsertLog(Me.Name, "Edit Project: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            SaveProjPictures()

            btnRemarks.Visible = True

            NewModifyViewMode("Save")
            ' The record stays at the same position after an update, so only ShowPosition is
            ' needed to redisplay it.
            ShowPosition()
            Company.FillCompanyData()
        End If

    End Sub

    ''' <summary>
    ''' After the confirmation, the target position is one before the current record and is clamped
    ''' at 0. Deleting the record at position 3 shows position 2 afterwards. Deleting at position 0
    ''' stays at 0, which becomes the former second record once the list is refilled.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim curpos As Integer = BindingContext(DVTitle).Position - 1
            If curpos < 0 Then curpos = 0
            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' Both deletes run as one batch keyed on the same @ProjNo value.
                .CommandText = "DELETE FROM tbProjects WHERE ProjNo = @ProjNo; " & _
                                        "DELETE FROM tbProjPic WHERE ProjNo = @ProjNo; "
                .Parameters.AddWithValue("@ProjNo", txtNo.Text)
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Return
                End Try
                objConn.Close()
            End With

            InsertLog(Me.Name, "Delete Project: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            ' FillTitle reloads the list after the delete. If no projects remain there is nothing
            ' to display, so the form closes instead of positioning.
            FillTitle()

            If DVTitle.Count = 0 Then
                Me.Close()
                Exit Sub
            End If

            BindingContext(DVTitle).Position = curpos
            ShowPosition()

        End If
    End Sub

    ''' <summary>
    ''' Counts rows that have the same name but a different number, so the record being edited never
    ''' counts as its own duplicate. For example, editing ProjNo 7 named "Tower" while ProjNo 9 is
    ''' also "Tower" gives a count of 1 and returns True. Table and column names are joined into the
    ''' SQL text, and only the name and number values are parameters. A SqlException returns True
    ''' after showing the message.
    ''' </summary>
    Private Function CheckForDuplicateName(ByVal strTableName As String, ByVal strColName As String, ByVal strColNo As String) As Boolean
        Dim objCmd As New SqlCommand
        Dim intNoRows As Integer
        intNoRows = 0
        With objCmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(" & strColNo & ") AS NoCount From " & strTableName & " WHERE " & strColName & " = @Name And " & strColNo & " <> @No "
            .Parameters.AddWithValue("@Name", txtName.Text)
            .Parameters.AddWithValue("@No", txtNo.Text)
            Try
                objConn.Open()
                intNoRows = .ExecuteScalar
                If intNoRows > 0 Then CheckForDuplicateName = True Else CheckForDuplicateName = False
            Catch ex As SqlException
                CheckForDuplicateName = True
                objConn.Close()
                MsgBox(ex.Message)
            End Try
        End With
        objConn.Close()
    End Function

    Private Function CheckForDelete() As Boolean

    End Function

    ''' <summary>
    ''' CurrencyManager keeps Position within 0 to Count-1. Previous on the first record or Next on
    ''' the last record leaves the position unchanged.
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
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

#End Region

    ''' <summary>
    ''' While a record is being edited this button reads "&amp;Cancel". The button that shows
    ''' "&amp;Save" tells which mode is being cancelled. Cancelling New jumps to the last record,
    ''' since no row was added. Cancelling Modify calls ShowPosition, which redisplays the stored
    ''' record and drops unsaved edits in the controls. Otherwise the form removes its item from
    ''' MainMenu's status strip and closes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                NewModifyViewMode("Save")
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()
                btnRemarks.Visible = True
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                NewModifyViewMode("Save")
                ShowPosition()
                btnRemarks.Visible = True
            End If
        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MProjects)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Case normalization runs only in entry mode, so simply viewing a record never changes the
    ''' text of its name.
    ''' </summary>
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtName.Text = ChangeTextToUpperLowerCase(txtName.Text)
        End If
    End Sub
    ''' <summary>
    ''' Enter is swallowed and replaced by a Tab keystroke, which moves focus to the next control.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The handler works through sender, so one handler can serve several number boxes. CInt rounds
    ''' to even: "2.5" becomes 2 and "3.5" becomes 4. Text that cannot be converted becomes "0", so
    ''' the later CInt at save time succeeds.
    ''' </summary>
    Private Sub txtUnits_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                CType(sender, TextBox).Text = CInt(CType(sender, TextBox).Text)
            Catch ex As Exception
                CType(sender, TextBox).Text = CInt(0)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Formatting with "n2" shows two decimals and group separators, for example "1234.5" becomes
    ''' "1,234.50" under a comma-grouping culture. CDec in the save path parses this back under the
    ''' same culture. Invalid text becomes "0.00".
    ''' </summary>
    Private Sub txtMsquare_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                CType(sender, TextBox).Text = CDec(CType(sender, TextBox).Text).ToString("n2")
            Catch ex As Exception
                CType(sender, TextBox).Text = "0.00"
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Reads the chosen file's bytes and inserts them into Pics under a new id from
    ''' Pictures.GetPictureAutoNumber. It then adds that id to DTProjPics. The dialog's FileName can
    ''' still be read after Dispose. If the user cancels, FileName is empty, and a VB string
    ''' comparison with Nothing treats "" as equal, so the handler exits.
    ''' </summary>
    Private Sub btnBrowsImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsImage.Click

        Dim OpenFileDailog As New OpenFileDialog
        Dim particularFile As FileStream
        Dim particularReader As BinaryReader
        Dim vb As Byte()
        With OpenFileDailog
            .Filter = "Picture files (*.jpg)|*.jpg| (*.jpeg)|*.jpeg| (*.jpe)|*.jpe| (*.jfif)|*.jfif| (*.gif)|*.gif| (*.bmp)|*.bmp | All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With

        If OpenFileDailog.FileName = Nothing Then Exit Sub

        particularFile = New FileStream(OpenFileDailog.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        particularReader = New BinaryReader(particularFile)

        Dim picId As Integer = 0
        Dim picName As String = ""
        Try

            ' ReadBytes takes an Integer count, so the Long length is converted implicitly. A file
            ' longer than Integer.MaxValue bytes overflows here, and the outer Catch handles it.
            vb = particularReader.ReadBytes(particularReader.BaseStream.Length)

            picId = Pictures.GetPictureAutoNumber()
            '2. provide here your picture name 
            picName = IO.Path.GetFileNameWithoutExtension(OpenFileDailog.FileName)

            '1.change your table name on the insert sql command
            '2.change you your data column names here

            Dim objCmd As New SqlCommand
            With objCmd
                .Connection = objConn
                ' The SQL uses NULL when there are no bytes, and the @Image parameter is added
                ' only when vb has a value, so the command text and the parameters always match.
                .CommandText = "INSERT INTO Pics (PicId, PicName, PicData)               VALUES (@PicId, @PicName, " & IIf(vb Is Nothing, "NULL", "@Image") & ")"

                With .Parameters
                    .AddWithValue("@PicId", picId)
                    .AddWithValue("@PicName", picName)
                    If vb IsNot Nothing Then .AddWithValue("@Image", vb)
                End With

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    ' Resetting picId to 0 makes the check below skip adding a row for a failed
                    ' insert.
                    picId = 0
                End Try
                objConn.Close()
            End With


        Catch ex As Exception

            vb = Nothing
        End Try

        particularReader = Nothing
        particularFile.Close()
        particularFile = Nothing

        ' Only the in-memory DTProjPics list gets the new row. PerformClick on btnLastPic then
        ' moves the picture view to it.
        If picId <> 0 Then

            Dim objrow As DataRow
            objrow = DTProjPics.NewRow
            objrow.Item(0) = picId       'Auto Serial
            objrow.Item(1) = picId
            objrow.Item(2) = 5          'type pic 
            DTProjPics.Rows.Add(objrow)
            btnLastPic.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' The position is taken before the delete and moved one back, with a minimum of 0.
    ''' AcceptChanges removes the deleted row from the table at once, so Rows.Count and the indices
    ''' shift immediately. Only DTProjPics changes here, and the Pics row stays in the database.
    ''' </summary>
    Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        Dim curpos As Integer = BindingContext(DTProjPics).Position - 1
        If curpos < 0 Then curpos = 0
        '2. please change here ifcondition and datatable and position variable

        If DTProjPics.Rows.Count <> 0 Then
            DTProjPics.Rows(BindingContext(DTProjPics).Position).Delete()
            DTProjPics.AcceptChanges()
            Pic1.Image = Nothing

        End If
        PicCurrencyManager.Position = curpos
        ShowPicture()

    End Sub

    ''' <summary>
    ''' The picker form receives its inputs through pFormName and pProdNumber and returns its choice
    ''' in pStrCode. A non-empty code is added to DTProjPics in the same three-column layout that
    ''' the browse handler uses.
    ''' </summary>
    Private Sub btnAddNewPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewPic.Click

        pFormName = "Pictures"
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then

            Dim objrow As DataRow
            objrow = DTProjPics.NewRow
            objrow.Item(0) = pStrCode       'Auto Serial
            objrow.Item(1) = pStrCode       'No
            objrow.Item(2) = 5          'type pic 
            DTProjPics.Rows.Add(objrow)
            btnLastPic.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' Picture navigation is shown only when the tab titled exactly "Photo" is selected. The add,
    ''' browse and clear buttons also require entry mode, so pictures cannot be changed while only
    ''' viewing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        '1.Please check here the name of Tab name after ("TabPage?.Text cause it may be 1 or 2 or 3 - 2.) also the name of Pictures related buttons on this 'select... sub

        If TabControl1.SelectedTab.Text = "Photo" Then
            btnFirstPic.Visible = True
            btnPreviousPic.Visible = True
            btnNextPic.Visible = True
            btnLastPic.Visible = True
            txtPicPosition.Visible = True
            If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                btnAddNewPic.Visible = True
                btnBrowsImage.Visible = True
                btnClearImage.Visible = True
            Else
                btnAddNewPic.Visible = False
                btnBrowsImage.Visible = False
                btnClearImage.Visible = False
            End If
        Else
            btnFirstPic.Visible = False
            btnPreviousPic.Visible = False
            btnNextPic.Visible = False
            btnLastPic.Visible = False
            txtPicPosition.Visible = False
            btnAddNewPic.Visible = False
            btnBrowsImage.Visible = False
            btnClearImage.Visible = False
        End If

    End Sub

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrdEstDetails()
    End Sub

    ''' <summary>
    ''' Unchecking disables the picker button and clears both the number and the name. Checking
    ''' enables the button and, when OpenList is True, opens the picker immediately through
    ''' PerformClick. The supplier, brand, form, weight/volume and employee handlers below follow
    ''' the same pattern.
    ''' </summary>
    Private Sub ckBxTyp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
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

    Private Sub ckBxEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ckBxEmp.Checked = False Then
            btnEmp.Enabled = False
            txtEmpNo.Text = ""
            txtEmp.Text = ""
        Else
            btnEmp.Enabled = True
            If OpenList = True Then btnEmp.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Both quantity boxes are reset to "0" whether the filter is switched on or off, so no stale
    ''' range survives a toggle.
    ''' </summary>
    Private Sub ckBxQty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxQty.CheckedChanged

        If ckBxQty.Checked = False Then
            txtQty1.Enabled = False
            txtQty2.Enabled = False
            cboQty1.Enabled = False
            cboQty2.Enabled = False

        Else
            txtQty1.Enabled = True
            txtQty2.Enabled = True
            cboQty1.Enabled = True
            cboQty2.Enabled = True
        End If
        txtQty1.Text = "0"
        txtQty2.Text = "0"
    End Sub

    ''' <summary>
    ''' Both price boxes go back to "0" on every toggle, in the same way as the quantity filter.
    ''' </summary>
    Private Sub ckBxPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxPrice.CheckedChanged
        'there is another check box for price with vat
        If ckBxPrice.Checked = False Then
            txtPrice1.Enabled = False
            txtPrice2.Enabled = False
            cboPrice1.Enabled = False
            cboPrice2.Enabled = False
        Else
            txtPrice1.Enabled = True
            txtPrice2.Enabled = True
            cboPrice1.Enabled = True
            cboPrice2.Enabled = True
        End If
        txtPrice1.Text = "0"
        txtPrice2.Text = "0"
    End Sub

    ''' <summary>
    ''' The VAT combo is enabled only while its checkbox is checked.
    ''' </summary>
    Private Sub ckBxVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ckBxVAT.Checked = False Then
            cboVat.Enabled = False
        Else
            cboVat.Enabled = True
        End If
    End Sub

End Class
