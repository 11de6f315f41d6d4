' Maintains rows of a SQL Server Licenses table from a form: a filtered grid lists the records,
' and a detail panel shows the current row for browsing, adding, changing or deleting. A pair of
' connection radio buttons picks the local or the online connection string, and OnFormLoad reloads
' both lookup combos and the grid against it. The New and Modify buttons are two-state toggles
' kept in their Tag (0 = browsing, 1 = editing): the first click unlocks fields and the second
' writes to the database, relocks the form and refreshes the grid. While both Tags are 0, each
' grid row repaint copies the current row into the detail controls. Login and password are stored
' encrypted with a passphrase and decrypted by the grid query.
Imports MultiLibrary

Public Class Licenses
    ''' <summary>
    ''' One connection is shared by every query on the form, and OnFormLoad switches its connection
    ''' string. Adapter Fill calls open and close it on their own, while the insert, update and
    ''' delete paths open and close it explicitly around ExecuteNonQuery.
    ''' </summary>
    Dim LicensesConn As New SqlClient.SqlConnection
    ''' <summary>
    ''' These four strings act as a small clipboard: btnCopy fills them and btnPast writes them
    ''' back. Because they live on the form, online connection details survive moving to another
    ''' record and can be pasted into a new or modified license. They start empty.
    ''' </summary>
    Dim strOnlineServer As String = ""
    Dim strOnlineDatabase As String = ""
    Dim strOnlineDbUser As String = ""
    Dim strOnlineDbPass As String = ""
    ''' <summary>
    ''' The type list comes from a constant UNION query rather than a table, so it needs no schema.
    ''' Its numbers 1 and 2 must stay in step with the vType list inside FillGrd's query, or grid
    ''' names and combo values would disagree for the same TypeNo.
    ''' </summary>
    Private Sub FillCboType()
        Dim dts As New DataTable
        Dim cmd1 As New SqlClient.SqlDataAdapter("SELECT 1 AS TypeNo, 'Head Office' AS TypeName UNION ALL " & _
                                                 "SELECT 2 AS TypeNo, 'Branch' AS TypeName ", LicensesConn)
        Try
            cmd1.Fill(dts)
        Catch sqlEx As SqlClient.SqlException
            ' If the query fails, the error is shown and the empty table is still bound, leaving
            ' the combo with no items.
            MsgBox(sqlEx.Message)
        End Try
        With cboType
            .DataSource = dts
            .ValueMember = "TypeNo"
            .DisplayMember = "TypeName"
        End With
    End Sub
    ''' <summary>
    ''' Same constant-list approach as FillCboType, with four applications. AppNo 3 matters
    ''' elsewhere: btnNew_Click prefixes the type number to the activation key only for that value.
    ''' The list must match the vApp list in FillGrd.
    ''' </summary>
    Private Sub FillCboApplication()
        Dim dts As New DataTable
        Dim cmd1 As New SqlClient.SqlDataAdapter("SELECT 1 AS AppNo, 'Alvetra' AS AppName " & _
                                                 " UNION ALL SELECT 2 AS AppNo, 'Baladiah' AS AppName " & _
                                                 " UNION ALL SELECT 3 AS AppNo, 'Insurance' AS AppName " & _
                                                 " UNION ALL SELECT 4 AS AppNo, 'Delivery' AS AppName ", LicensesConn)
        Try
            cmd1.Fill(dts)
        Catch sqlEx As SqlClient.SqlException
            MsgBox(sqlEx.Message)
        End Try
        With cboApplication
            .DataSource = dts
            .ValueMember = "AppNo"
            .DisplayMember = "AppName"
        End With
    End Sub
    ''' <summary>
    ''' The grid is rebuilt from scratch on each call, with a new adapter and a new table. Each of
    ''' the six search boxes acts as a prefix filter, and all of them must match for a row to
    ''' appear.
    ''' </summary>
    Private Sub FillGrd()
        Dim dad As New SqlClient.SqlDataAdapter
        Dim dts As New DataTable

        With dad
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = LicensesConn
                ' The two CTEs repeat the combo lists so the names can be joined. LEFT JOIN keeps
                ' rows whose number has no match, leaving Application or Type null. Remaining
                ' counts days from now to ExpDate and is negative once the date has passed; an
                ' expiry 10 days ahead gives 10. COALESCE turns null columns into '' so that an
                ' empty search box, whose pattern is just '%', still matches rows with nulls.
                ' LoginName and Password are decrypted and converted back to varchar, the type the
                ' insert and update encrypt.
                .CommandText = "WITH vApp AS (SELECT 1 AS AppNo, 'Alvetra' AS AppName                UNION ALL               SELECT 2 AS AppNo, 'Baladiah' AS AppName                UNION ALL               SELECT 3 AS AppNo, 'Insurance' AS AppName                UNION ALL               SELECT 4 AS AppNo, 'Delivery' AS AppName)                   ,vType AS (SELECT 1 AS TypeNo, 'Head Office' AS TypeName                UNION ALL               SELECT 2 AS TypeNo, 'Branch' AS TypeName)                                                         SELECT a.IdNo, a.CodeNo, a.DBName, a.PcName, a.ExpDate, DateDiff(day,GETDATE(),a.ExpDate) AS Remaining, " & _
                       "       a.ExportData, a.ImportData, a.ActKey, a.RegKey, b.AppName AS Application, c.TypeName AS Type, a.CompName AS Company, " & _
                       "       a.CompAddress, a.InsDate, a.CompNote, a.AppNo, a.TypeNo, a.ServerName, a.DatabaseName, " & _
                       "       CONVERT(varchar(max), DecryptByPassPhrase(@EncryptPassPhrase, a.LoginName)) AS LoginName, " & _
                       "       CONVERT(varchar(max), DecryptByPassPhrase(@EncryptPassPhrase, a.Password)) AS Password, " & _
                       "       a.CreateDate, a.ConnectedDate, a.IsInactive, a.SQLQuery" & _
                       " FROM   Licenses a LEFT OUTER JOIN vApp b ON a.AppNo = b.AppNo " & _
                       "                  LEFT OUTER JOIN vType c ON a.TypeNo = c.TypeNo" & _
                       " WHERE COALESCE(a.CodeNo,'') LIKE @Code AND COALESCE(a.CompName,'') LIKE @Company" & _
                       " AND COALESCE(a.PcName,'') LIKE @Computer AND COALESCE(a.DBName,'') LIKE @LocalDB " & _
                       "      AND COALESCE(a.ServerName,'') LIKE @OnlineServer AND COALESCE(a.DatabaseName,'') LIKE @OnlineDB" & _
                       " ORDER BY a.IdNo "
                With .Parameters
                    .AddWithValue("@EncryptPassPhrase", AlvetraClass.pEncryptPassPhrase)
                    ' Appending % makes each filter a prefix match: typing 12 matches codes 12,
                    ' 120 and 1234. Any % or _ the user types is also read by LIKE as a wildcard.
                    .AddWithValue("@Code", txtSearchCode.Text & "%")
                    .AddWithValue("@Company", txtSearchCompany.Text & "%")
                    .AddWithValue("@Computer", txtSearchComputer.Text & "%")
                    .AddWithValue("@LocalDB", txtSearchLocalDatabase.Text & "%")
                    .AddWithValue("@OnlineServer", txtSearchOnlineServer.Text & "%")
                    .AddWithValue("@OnlineDB", txtSearchOnlineDatabase.Text & "%")

                End With
            End With
            Try
                .Fill(dts)
            Catch sqlEx As SqlClient.SqlException
                MsgBox(sqlEx.Message)
                ' On failure the grid keeps its previous data source and the count label keeps its
                ' old value.
                Exit Sub
            End Try
        End With
        With grd
            .DataSource = dts
            ' The joined name columns and the company text columns are hidden. The detail panel
            ' shows these values through the combos and text boxes that FillData fills.
            .Columns("Application").Visible = False
            .Columns("Type").Visible = False
            .Columns("Company").Visible = False
            .Columns("CompAddress").Visible = False
            .Columns("CompNote").Visible = False
        End With

        lblCount.Text = grd.RowCount
    End Sub

    Private Sub Licenses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call OnFormLoad()
    End Sub
    ''' <summary>
    ''' Runs at load and again whenever the connection radio changes. The connection string is set
    ''' first because every fill below uses it. The combos are filled before the grid so they
    ''' already hold their items when row painting makes FillData set their SelectedValue.
    ''' </summary>
    Private Sub OnFormLoad()
        If rbtnLocalConnection.Checked Then
            LicensesConn.ConnectionString = AlvetraClass.objConnConnString
        Else
            LicensesConn.ConnectionString = AlvetraClass.MyOnlineConnString
        End If
        Call FillCboType()
        Call FillCboApplication()
        Call FillGrd()
        Call Resizecolumns()
        ' Non-admin users cannot switch connection or delete. These locks come after the loads, so
        ' such a user stays on whichever connection the radio held at start.
        If Not AlvetraClass.pUserAdmin Then
            GroupBoxConnection.Enabled = False
            btnDelete.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns early when nothing is bound, as after a failed first load. Otherwise each name used
    ''' below must be a column of FillGrd's query.
    ''' </summary>
    Private Sub Resizecolumns()
        If grd.Columns.Count = 0 Then Return
        With grd
            .Columns("IdNo").Width = 30
            .Columns("IdNo").HeaderText = "Id"
            .Columns("CodeNo").Width = 50
            .Columns("CodeNo").HeaderText = "Code"
            .Columns("Company").Width = 100
            .Columns("Application").Width = 60
            .Columns("Type").Width = 65
            With .Columns("InsDate")
                .Width = 70
                .HeaderText = "Installed"
                ' The fixed dd/MM/yyyy pattern shows the day first whatever the machine's culture.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("ExpDate")
                .Width = 70
                .HeaderText = "Expired"
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Remaining")
                .HeaderText = "Remain"
                .Width = 60
                ' The n0 format gives group separators and no decimals; 1234 shows as 1,234 under
                ' an English culture.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("ActKey")
                .Width = 110
                .HeaderText = "Activation Key"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("RegKey")
                .Width = 110
                .HeaderText = "Registration Key"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("CompAddress")
                .Width = 100
                .HeaderText = "Address"
            End With
            With .Columns("CompNote")
                .Width = 150
                .HeaderText = "Note"
            End With
            With .Columns("PcName")
                .Width = 80
                .HeaderText = "Pc Name"
            End With
            With .Columns("DatabaseName")
                .Width = 80
                .HeaderText = "Database"
            End With
            With .Columns("ImportData")
                .Width = 50
                .HeaderText = "Import"
            End With
            With .Columns("ExportData")
                .Width = 50
                .HeaderText = "Export"
            End With

            ' AppNo and TypeNo stay in the table but are hidden, because FillData reads them to
            ' set the combo values.
            .Columns("AppNo").Visible = False
            .Columns("TypeNo").Visible = False

        End With
    End Sub

    ''' <summary>
    ''' First click (Tag 0) enters new-record mode. Second click (Tag 1) validates the code, derives
    ''' the keys, inserts the row and returns to browsing.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Tag = 0 Then
            btnCopy.Visible = True
            btnPast.Visible = True
            grbSearch.Enabled = False
            ' Disabling the grid and setting Tag to 1 stops RowPrePaint from calling FillData,
            ' which would otherwise overwrite the fields as they are typed.
            grd.Enabled = False
            btnNew.Tag = 1
            btnNew.Text = "&Save"
            txtCode.Enabled = True
            cboApplication.Enabled = True
            cboType.Enabled = True
            txtInsDate.Enabled = True
            txtExpDate.Enabled = True
            txtCompany.Enabled = True
            txtAddress.Enabled = True
            txtNote.Enabled = True
            txtPcName.Enabled = True
            txtDBName.Enabled = True
            btnCancel.Visible = True
            btnModify.Visible = False
            btnRefresh.Visible = False

            ' Answering Yes keeps the current row's values as a template for the new record, and
            ' No blanks them with both dates set to today. The inactive flag and the synch choice
            ' are reset either way.
            If MessageBox.Show("Would you like to keep the same data?", "New", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                txtCode.Text = ""
                txtCompany.Text = ""
                txtAddress.Text = ""
                txtNote.Text = ""
                txtPcName.Text = ""
                txtDBName.Text = ""
                txtInsDate.Value = Now.Date
                txtExpDate.Value = Now.Date
                txtOnlineServer.Text = ""
                txtOnlineDatabase.Text = ""
                txtLogin.Text = ""
                txtPassword.Text = ""
                txtSqlQuery.Text = ""
            End If
            ckInactive.Checked = False
            RbtnNone.Checked = True

            btnCheck.Visible = True
            txtOnlineServer.Enabled = True
            txtOnlineDatabase.Enabled = True
            txtLogin.Enabled = True
            txtPassword.Enabled = True
            txtSqlQuery.Enabled = True
            ckInactive.Enabled = True
            GroupBoxSynch.Enabled = True

            txtCode.Focus()
            ' The connection group is locked while editing, because switching connection runs
            ' OnFormLoad and reloads everything.
            GroupBoxConnection.Enabled = False
        Else
            ' The only validation is a non-empty code. txtCode_Leave has already turned
            ' non-numeric text into "".
            If txtCode.TextLength = 0 Then
                MsgBox("Code can not be empty", MsgBoxStyle.Information, "Attention")
                txtCode.Focus()
                Exit Sub
            End If

            Dim ActKey As String = ""
            Dim RegKey As String = ""
            Try
                ' Both keys come only from the code and the expiry date. If either derivation
                ' throws, the save stops and the form stays in edit mode with Tag still 1.
                ActKey = AlvetraClass.SerialNoToActivateKey(txtCode.Text)
                RegKey = AlvetraClass.DateToRegistrationKey(txtExpDate.Value.Date, txtCode.Text)
            Catch ex As Exception
                MsgBox("Error: ", MsgBoxStyle.Critical, "Attention")
                Exit Sub
            End Try
            ' Only for application 3 is the type number written in front of the activation key;
            ' for a Branch type and key ABC the stored key is 2ABC.
            If cboApplication.SelectedValue = 3 Then ActKey = cboType.SelectedValue & ActKey

            ' The new IdNo comes from a helper given the table and column names and the shared
            ' connection. It is shown in txtId and used as the key of the insert.
            txtId.Text = AlvetraClass.FillInvAutoNbr("Licenses", "IdNo", "0", 0, LicensesConn, "")

            Dim cmd1 As New SqlClient.SqlCommand
            With cmd1
                .Connection = LicensesConn
                ' Login and password are first copied into varchar(max) variables, so the text
                ' that is encrypted is varchar and not the nvarchar that AddWithValue sends for
                ' .NET strings. FillGrd converts the decrypted bytes back with
                ' CONVERT(varchar(max)), which reads them correctly only if they were varchar.
                .CommandText = "DECLARE @LoginName varchar(max), @Password varchar(max) SET @LoginName = @LoginName2 SET @Password = @Password2 " & _
                               " INSERT INTO Licenses (IdNo, CodeNo, AppNo, TypeNo, InsDate, ExpDate, PcName, DBName, ActKey, RegKey, CompName, CompAddress, CompNote, ServerName, DatabaseName, LoginName, Password, ExportData, ImportData, IsInactive, SQLQuery) " & _
                               "              VALUES (@IdNo, @CodeNo, @AppNo, @TypeNo, @InsDate, @ExpDate, @PcName, @DBName, @ActKey, @RegKey, @CompName, @CompAddress, @CompNote, @ServerName, @DatabaseName, EncryptByPassPhrase(@EncryptPassPhrase, @LoginName), EncryptByPassPhrase(@EncryptPassPhrase, @Password), @ExportData, @ImportData, @IsInactive, @SQLQuery) "
                With .Parameters
                    .AddWithValue("@IdNo", txtId.Text())
                    .AddWithValue("@CodeNo", txtCode.Text())
                    .AddWithValue("@AppNo", cboApplication.SelectedValue())
                    .AddWithValue("@TypeNo", cboType.SelectedValue())
                    .AddWithValue("@InsDate", txtInsDate.Value())
                    .AddWithValue("@ExpDate", txtExpDate.Value())
                    .AddWithValue("@PcName", txtPcName.Text())
                    .AddWithValue("@DBName", txtDBName.Text())
                    .AddWithValue("@ActKey", ActKey)
                    .AddWithValue("@RegKey", RegKey)
                    .AddWithValue("@CompName", txtCompany.Text())
                    .AddWithValue("@CompAddress", txtAddress.Text())
                    .AddWithValue("@CompNote", txtNote.Text())
                    .AddWithValue("@ServerName", txtOnlineServer.Text())
                    .AddWithValue("@DatabaseName", txtOnlineDatabase.Text())
                    .AddWithValue("@LoginName2", txtLogin.Text())
                    .AddWithValue("@Password2", txtPassword.Text())
                    ' CheckState is sent as its enum value: 0 for Unchecked and 1 for Checked.
                    .AddWithValue("@IsInactive", ckInactive.CheckState())
                    .AddWithValue("@SQLQuery", txtSqlQuery.Text())
                    ' New mode checks RbtnNone on entry, so one of these branches always supplies
                    ' both sync flags, and only one flag can be 1.
                    If RbtnExportData.Checked Then
                        .AddWithValue("@ExportData", 1)
                        .AddWithValue("@ImportData", 0)
                    ElseIf RbtnImportData.Checked Then
                        .AddWithValue("@ExportData", 0)
                        .AddWithValue("@ImportData", 1)
                    ElseIf RbtnNone.Checked Then
                        .AddWithValue("@ExportData", 0)
                        .AddWithValue("@ImportData", 0)
                    End If
                    .AddWithValue("@EncryptPassPhrase", AlvetraClass.pEncryptPassPhrase)
                End With

                ' A SQL error is only shown. The form still leaves edit mode below and reloads the
                ' grid.
                LicensesConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch sqlEx As SqlClient.SqlException
                    MsgBox(sqlEx.Message)
                End Try
                LicensesConn.Close()
            End With

            ' Browsing state is restored and the grid enabled before FillGrd, so the reloaded rows
            ' can drive FillData again.
            btnNew.Tag = 0
            btnNew.Text = "&New"
            txtCode.Enabled = False
            cboApplication.Enabled = False
            cboType.Enabled = False
            txtInsDate.Enabled = False
            txtExpDate.Enabled = False
            txtCompany.Enabled = False
            txtAddress.Enabled = False
            txtNote.Enabled = False
            txtPcName.Enabled = False
            txtDBName.Enabled = False
            btnCancel.Visible = False
            btnModify.Visible = True
            btnRefresh.Visible = True
            btnCheck.Visible = False
            grd.Enabled = True
            txtOnlineServer.Enabled = False
            txtOnlineDatabase.Enabled = False
            txtLogin.Enabled = False
            txtPassword.Enabled = False
            txtSqlQuery.Enabled = False
            ckInactive.Enabled = False
            GroupBoxSynch.Enabled = False
            GroupBoxConnection.Enabled = True
            btnCopy.Visible = False
            btnPast.Visible = False
            grbSearch.Enabled = True
            FillGrd()
        End If
    End Sub

    ''' <summary>
    ''' Same two-state toggle as btnNew_Click. Code, application, type and expiry stay locked here
    ''' because the stored keys were derived from them and the UPDATE does not rewrite them.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Tag = 0 Then
            btnCopy.Visible = True
            btnPast.Visible = True
            grbSearch.Enabled = False
            btnModify.Tag = 1
            btnModify.Text = "&Save"
            txtInsDate.Enabled = True
            txtCompany.Enabled = True
            txtAddress.Enabled = True
            txtNote.Enabled = True
            txtPcName.Enabled = True
            txtDBName.Enabled = True
            btnCancel.Visible = True
            btnNew.Visible = False
            btnRefresh.Visible = False
            grd.Enabled = False
            txtOnlineServer.Enabled = True
            txtOnlineDatabase.Enabled = True
            txtLogin.Enabled = True
            txtPassword.Enabled = True
            txtSqlQuery.Enabled = True
            ckInactive.Enabled = True
            GroupBoxSynch.Enabled = True
            GroupBoxConnection.Enabled = False

            ' Reloads the detail fields from the grid's current row one last time. From now on Tag
            ' = 1 keeps repaints from overwriting the edits.
            FillData()
        Else
            ' With no record loaded the click does nothing, and the form stays in edit mode.
            If txtId.Text.Length = 0 Then
                Exit Sub
            End If


            Dim cmd1 As New SqlClient.SqlCommand
            With cmd1
                .Connection = LicensesConn
                ' Login and password go through the same varchar copy as in the insert, so FillGrd
                ' can decrypt them the same way. Only the listed columns change; the keys, code
                ' and expiry keep their stored values.
                .CommandText = "DECLARE @LoginName varchar(max), @Password varchar(max) SET @LoginName = @LoginName2 SET @Password = @Password2 " & _
                               " UPDATE Licenses SET InsDate = @InsDate, PcName = @PcName, DBName = @DBName, CompName = @CompName, " & _
                               "    CompAddress = @CompAddress, CompNote = @CompNote, ServerName = @ServerName, DatabaseName = @DatabaseName, " & _
                               "    LoginName = EncryptByPassPhrase(@EncryptPassPhrase, @LoginName), " & _
                               "    Password = EncryptByPassPhrase(@EncryptPassPhrase, @Password), " & _
                               "    IsInactive = @IsInactive, SQLQuery = @SQLQuery, ExportData = @ExportData, ImportData = @ImportData" & _
                               " WHERE IdNo = @IdNo "
                With .Parameters
                    .AddWithValue("@IdNo", txtId.Text())
                    .AddWithValue("@CodeNo", txtCode.Text())
                    .AddWithValue("@AppNo", cboApplication.SelectedValue())
                    .AddWithValue("@TypeNo", cboType.SelectedValue())
                    .AddWithValue("@InsDate", txtInsDate.Value())
                    .AddWithValue("@ExpDate", txtExpDate.Value())
                    .AddWithValue("@PcName", txtPcName.Text())
                    .AddWithValue("@DBName", txtDBName.Text())
                    .AddWithValue("@CompName", txtCompany.Text())
                    .AddWithValue("@CompAddress", txtAddress.Text())
                    .AddWithValue("@CompNote", txtNote.Text())
                    .AddWithValue("@ServerName", txtOnlineServer.Text())
                    .AddWithValue("@DatabaseName", txtOnlineDatabase.Text())
                    .AddWithValue("@LoginName2", txtLogin.Text())
                    .AddWithValue("@Password2", txtPassword.Text())
                    .AddWithValue("@IsInactive", ckInactive.CheckState())
                    .AddWithValue("@SQLQuery", txtSqlQuery.Text())
                    If RbtnExportData.Checked Then
                        .AddWithValue("@ExportData", 1)
                        .AddWithValue("@ImportData", 0)
                    ElseIf RbtnImportData.Checked Then
                        .AddWithValue("@ExportData", 0)
                        .AddWithValue("@ImportData", 1)
                    ElseIf RbtnNone.Checked Then
                        .AddWithValue("@ExportData", 0)
                        .AddWithValue("@ImportData", 0)
                    End If
                    .AddWithValue("@EncryptPassPhrase", AlvetraClass.pEncryptPassPhrase)
                End With

                LicensesConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch sqlEx As SqlClient.SqlException
                    MsgBox(sqlEx.Message)
                End Try
                LicensesConn.Close()
            End With

            btnModify.Tag = 0
            btnModify.Text = "&Modify"
            txtCode.Enabled = False
            cboApplication.Enabled = False
            cboType.Enabled = False
            txtInsDate.Enabled = False
            txtExpDate.Enabled = False
            txtCompany.Enabled = False
            txtAddress.Enabled = False
            txtNote.Enabled = False
            txtPcName.Enabled = False
            txtDBName.Enabled = False
            btnCancel.Visible = False
            btnNew.Visible = True
            btnRefresh.Visible = True
            grd.Enabled = True
            txtOnlineServer.Enabled = False
            txtOnlineDatabase.Enabled = False
            txtLogin.Enabled = False
            txtPassword.Enabled = False
            txtSqlQuery.Enabled = False
            ckInactive.Enabled = False
            GroupBoxSynch.Enabled = False
            GroupBoxConnection.Enabled = True
            btnCopy.Visible = False
            btnPast.Visible = False
            grbSearch.Enabled = True
            FillGrd()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the record whose IdNo is in txtId, which is the row FillData last copied from the
    ''' grid, after confirmation. The grid is reloaded afterwards.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If txtId.Text.Length = 0 Then Exit Sub

        Dim cmd1 As New SqlClient.SqlCommand
        With cmd1
            .Connection = LicensesConn
            .CommandText = "DELETE FROM Licenses WHERE IdNo = @IdNo "
            .Parameters.AddWithValue("@IdNo", txtId.Text())

            LicensesConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlEx As SqlClient.SqlException
                MsgBox(sqlEx.Message)
            End Try
            LicensesConn.Close()
        End With
        FillGrd()
    End Sub

    ''' <summary>
    ''' Returns both toggles to browsing without writing anything. The fields are not reset here;
    ''' once both Tags are 0, the next row repaint lets FillData reload the current row into them.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MessageBox.Show("Are you sure you want to Cancel all changes?", "Cancel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            btnNew.Tag = 0
            btnNew.Text = "&New"
            btnNew.Visible = True
            btnModify.Tag = 0
            btnModify.Text = "&Modify"
            btnModify.Visible = True
            btnCancel.Visible = False
            btnRefresh.Visible = True
            grd.Enabled = True
            txtCode.Enabled = False
            cboApplication.Enabled = False
            cboType.Enabled = False
            txtInsDate.Enabled = False
            txtExpDate.Enabled = False
            txtCompany.Enabled = False
            txtAddress.Enabled = False
            txtNote.Enabled = False
            txtPcName.Enabled = False
            txtDBName.Enabled = False
            btnCheck.Visible = False
            txtOnlineServer.Enabled = False
            txtOnlineDatabase.Enabled = False
            txtLogin.Enabled = False
            txtPassword.Enabled = False
            txtSqlQuery.Enabled = False
            ckInactive.Enabled = False
            GroupBoxSynch.Enabled = False
            btnCopy.Visible = False
            btnPast.Visible = False
            grbSearch.Enabled = True
            GroupBoxConnection.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' RowPrePaint fires for every row painted, so FillData can run many times while browsing. It
    ''' always reads CurrentRow, so the result is the selected row whichever row is being painted.
    ''' The Tag check keeps edits in progress from being overwritten.
    ''' </summary>
    Private Sub grd_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grd.RowPrePaint
        If btnNew.Tag = 0 And btnModify.Tag = 0 Then
            FillData()
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid's current row into the detail controls and returns at once on an empty grid.
    ''' Null text cells come through ToString as "", so text boxes are blanked. The dates are parsed
    ''' back from their string form with CDate.
    ''' </summary>
    Private Sub FillData()
        With grd
            If .RowCount = 0 Then Exit Sub
            txtId.Text = .CurrentRow.Cells("IdNo").Value.ToString()
            txtCode.Text = .CurrentRow.Cells("CodeNo").Value.ToString()
            cboApplication.SelectedValue = .CurrentRow.Cells("AppNo").Value
            cboType.SelectedValue = .CurrentRow.Cells("TypeNo").Value
            txtInsDate.Value = CDate(.CurrentRow.Cells("InsDate").Value.ToString())
            txtExpDate.Value = CDate(.CurrentRow.Cells("ExpDate").Value.ToString())
            txtCompany.Text = .CurrentRow.Cells("Company").Value.ToString()
            txtAddress.Text = .CurrentRow.Cells("CompAddress").Value.ToString()
            txtNote.Text = .CurrentRow.Cells("CompNote").Value.ToString()
            txtPcName.Text = .CurrentRow.Cells("PcName").Value.ToString()
            txtDBName.Text = .CurrentRow.Cells("DBName").Value.ToString()
            txtOnlineServer.Text = .CurrentRow.Cells("ServerName").Value.ToString()
            txtOnlineDatabase.Text = .CurrentRow.Cells("DatabaseName").Value.ToString()
            txtLogin.Text = .CurrentRow.Cells("LoginName").Value.ToString()
            txtPassword.Text = .CurrentRow.Cells("Password").Value.ToString()
            txtSqlQuery.Text = .CurrentRow.Cells("SQLQuery").Value.ToString()

            ' Bit columns arrive as Boolean, whose ToString is "True". If both flags were set,
            ' Export wins.
            If .CurrentRow.Cells("ExportData").Value.ToString() = "True" Then
                RbtnExportData.Checked = True
            ElseIf .CurrentRow.Cells("ImportData").Value.ToString() = "True" Then
                RbtnImportData.Checked = True
            Else
                RbtnNone.Checked = True
            End If
            ' An empty ConnectedDate means the record was never connected, so only the
            ' registration age is shown. In that branch any error leaves the label with its
            ' previous text.
            If .CurrentRow.Cells("ConnectedDate").Value.ToString() <> "" Then
                lblLastAccess.Text = "Registered: " & AlvetraClass.GetCountDownHourMinuteSecond(CDate(.CurrentRow.Cells("CreateDate").Value.ToString())) & _
                    " Last Access: " & AlvetraClass.GetCountDownHourMinuteSecond(CDate(.CurrentRow.Cells("ConnectedDate").Value.ToString()))
            Else
                Try
                    lblLastAccess.Text = "Registered: " & AlvetraClass.GetCountDownHourMinuteSecond(CDate(.CurrentRow.Cells("CreateDate").Value.ToString())) & _
                    " Last Access: " & "N/A"
                Catch ex As Exception

                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Normalises the code to a whole number when focus leaves: "007" becomes "7" and "12.6" rounds
    ''' to "13". Text that is not numeric or is out of Integer range becomes "", which the save
    ''' check then rejects.
    ''' </summary>
    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        Try
            txtCode.Text = CInt(txtCode.Text)
        Catch ex As Exception
            txtCode.Text = ""
        End Try
    End Sub

    Private Sub txtExpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpDate.ValueChanged
        ' Counts whole days from today to the chosen expiry date; a date in the past gives a
        ' negative number.
        lblDays.Text = "Days " & DateDiff(DateInterval.Day, Now.Date, txtExpDate.Value.Date) & " Remaining "
    End Sub

    ''' <summary>
    ''' Clears every filter so each LIKE pattern is just '%' and every row is listed again.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        txtSearchCode.Text = ""
        txtSearchCompany.Text = ""
        txtSearchComputer.Text = ""
        txtSearchLocalDatabase.Text = ""
        txtSearchOnlineServer.Text = ""
        txtSearchOnlineDatabase.Text = ""
        FillGrd()
    End Sub

    ''' <summary>
    ''' Looks up existing licenses with the typed code and offers to copy the descriptive fields of
    ''' the first one (lowest IdNo) into the form. Expiry, online details and the sync flags are not
    ''' copied. If the query fails, the table stays empty and "not found" is shown as well.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim dad As New SqlClient.SqlDataAdapter
        Dim dts As New DataTable
        With dad
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = LicensesConn
                .CommandText = "SELECT * FROM Licenses WHERE CodeNo = @CodeNo ORDER BY IdNo "
                .Parameters.AddWithValue("@CodeNo", txtCode.Text)
            End With
            Try
                .Fill(dts)
            Catch sqlEx As SqlClient.SqlException
                MsgBox(sqlEx.Message)
            End Try
        End With

        If dts.Rows.Count = 0 Then
            MsgBox("Code can not be found!", MsgBoxStyle.Information, "Search")
        Else
            If MessageBox.Show("Code exists!. Would you like to copy old data?", "Copy", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                With dts.Rows(0)
                    txtInsDate.Value = CDate(.Item("InsDate"))
                    cboApplication.SelectedValue = .Item("AppNo")
                    cboType.SelectedValue = .Item("TypeNo")
                    txtCompany.Text = .Item("CompName")
                    txtAddress.Text = .Item("CompAddress")
                    txtNote.Text = .Item("CompNote")
                    txtPcName.Text = .Item("PcName")
                    txtDBName.Text = .Item("DBName")
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the online radio is handled. Checking either radio of the pair changes this one's
    ''' state, so every switch of connection fires exactly one reload.
    ''' </summary>
    Private Sub rbtnOnlineConnection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOnlineConnection.CheckedChanged
        Call OnFormLoad()
    End Sub

    ''' <summary>
    ''' Stores the four online connection fields in the form-level strings. The button is only
    ''' visible while a record is being added or modified.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        strOnlineServer = txtOnlineServer.Text
        strOnlineDatabase = txtOnlineDatabase.Text
        strOnlineDbUser = txtLogin.Text
        strOnlineDbPass = txtPassword.Text
    End Sub

    ''' <summary>
    ''' Writes the stored connection fields back into the boxes; before any copy they are empty
    ''' strings.
    ''' </summary>
    Private Sub btnPast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPast.Click
        txtOnlineServer.Text = strOnlineServer
        txtOnlineDatabase.Text = strOnlineDatabase
        txtLogin.Text = strOnlineDbUser
        txtPassword.Text = strOnlineDbPass
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        FillGrd()
    End Sub

    ''' <summary>
    ''' Double-clicking the label fills the query box with a sample query that counts the tables in
    ''' the target database's catalog.
    ''' </summary>
    Private Sub Label11_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label11.MouseDoubleClick
        txtSqlQuery.Text = "SELECT COUNT(*) FROM sys.tables "
    End Sub
End Class
