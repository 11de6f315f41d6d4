Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Currencies and their exchange rates (Currencys, Rates), or the banks (Banks) when pFormName is
''' "Bank". In bank mode txtCurrNo and txtCurrName hold the bank's number and name, which the
''' Accounts form reads from this default instance.
''' </summary>
Public Class Currency
    ''' <summary>
    ''' Rebuilt on every FillDataSetAndView call, with a query on Banks or on Currencys depending on
    ''' blnBank.
    ''' </summary>
    Dim DA As SqlDataAdapter
    ''' <summary>
    ''' A single table reused across reloads. It is cleared before each fill so that rows do not
    ''' pile up.
    ''' </summary>
    Dim DT As New DataTable
    ''' <summary>
    ''' Recreated on each reload. btnList sorts it by CurrNo so that Find can locate a chosen
    ''' number.
    ''' </summary>
    Dim DV As DataView
    ''' <summary>
    ''' Its Position indexes DV and drives all navigation. A new manager is obtained after each
    ''' reload, so callers must set Position again afterwards.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' Set once in Currency_Load. Every query, save and delete branches on it.
    ''' </summary>
    Dim blnBank As Boolean = False

#Region "Private Functions"

    ''' <summary>
    ''' Loads the list for the current mode. The bank query aliases its columns to the currency
    ''' names so ShowPosition reads the same columns in both modes. CurrActive is forced to 1 there,
    ''' because banks have no such column.
    ''' </summary>
    Private Sub FillDataSetAndView()
        If blnBank Then
            DA = New SqlDataAdapter("SELECT BankNo AS CurrNo, BankName AS CurrName, Branch AS CurrSymb, CONVERT(bit, 1) AS CurrActive FROM Banks ORDER BY BankNo", objConn)
        Else
            DA = New SqlDataAdapter("SELECT CurrNo, CurrName, CurrSymb, CurrActive FROM Currencys ORDER BY CurrNo", objConn)
        End If
        ' Without this, a reload would append the query result to the rows already held.
        DT.Clear()
        Try
            ' On an SQL error the table stays empty, and the buttons below are then disabled.
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' With no rows, navigation, modify, delete, list, accounts and rate actions are all
        ' disabled, leaving btnNew to create the first record.
        Dim blnHasRows As Boolean = (DT.Rows.Count <> 0)
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
        btnAccounts.Enabled = blnHasRows
        btnAddRate.Enabled = blnHasRows
        btnDelRate.Enabled = blnHasRows
    End Sub

    ''' <summary>
    ''' Copies the row at the manager's position into the text boxes. On an empty list the position
    ''' is -1, so the label reads "0 of 0" and ckActive keeps its last state.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            Dim DR As DataRowView = DV(objCurrencyManager.Position)
            txtCurrNo.Text = DR("CurrNo").ToString
            txtCurrName.Text = DR("CurrName").ToString
            txtCurrSymb.Text = DR("CurrSymb").ToString
            ' A NULL flag is treated as inactive.
            ckActive.Checked = (Not IsDBNull(DR("CurrActive")) AndAlso CBool(DR("CurrActive")))
        Else
            txtCurrNo.Text = "" : txtCurrName.Text = "" : txtCurrSymb.Text = ""
        End If
        ' Must follow the text box updates, since the rate query reads txtCurrNo.
        FillGrdRates()
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' The rate history of the shown currency, newest first. The first row is the one
    ''' ViewLastDateRate, and so SelectLastRate, return.
    ''' </summary>
    Private Sub FillGrdRates()
        ' Banks have no rates, and the grid is hidden in bank mode.
        If blnBank Then Exit Sub
        Dim DaRates As New SqlDataAdapter, DtRates As New DataTable
        With DaRates
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT Id, DateRate AS Date, LowRate AS Low, HighRate AS High " & _
                               "FROM Rates WHERE CurrNo = @CurrNo ORDER BY DateRate DESC, Id DESC "
                ' An empty number is sent as 0 rather than as an empty string.
                .Parameters.AddWithValue("@CurrNo", IIf(txtCurrNo.Text = "", 0, txtCurrNo.Text))
            End With
            Try
                .Fill(DtRates)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With grdRates
            .DataSource = DtRates
            ' The Id column stays in the table, hidden, because btnDelRate reads it to delete a
            ' rate.
            .Columns("Id").Visible = False
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
    End Sub

    ''' <summary>
    ''' Switches between viewing and editing. btnNew and btnModify are set by the callers. txtCurrNo
    ''' is never made writable, because numbers come from FillInvAutoNbr.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnAccounts.Enabled = Not blnEdit
        btnAddRate.Enabled = Not blnEdit
        btnDelRate.Enabled = Not blnEdit

        txtCurrName.ReadOnly = Not blnEdit
        txtCurrSymb.ReadOnly = Not blnEdit
        ckActive.Enabled = blnEdit
        If blnEdit Then txtCurrName.Focus()
    End Sub

    ''' <summary>
    ''' True, after telling the user, when the name is empty or already used by another record.
    ''' </summary>
    Private Function CheckForDuplicateName() As Boolean
        ' The name is trimmed, so a name of only spaces counts as empty.
        If txtCurrName.Text.Trim.Length = 0 Then
            MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
            txtCurrName.Focus()
            Return True
        End If

        Dim cmd As New SqlCommand
        Dim intCount As Integer = 0
        With cmd
            .Connection = objConn
            If blnBank Then
                ' Excluding the record's own number lets an edit keep its unchanged name.
                .CommandText = "SELECT COUNT(*) FROM Banks WHERE BankName = @Name AND BankNo <> @No "
            Else
                .CommandText = "SELECT COUNT(*) FROM Currencys WHERE CurrName = @Name AND CurrNo <> @No "
            End If
            .Parameters.AddWithValue("@Name", txtCurrName.Text.Trim)
            .Parameters.AddWithValue("@No", txtCurrNo.Text)
        End With
        ' On an SQL error intCount stays 0, and the name is accepted.
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        If intCount = 0 Then Return False
        MsgBox("Name Already Existing ", MsgBoxStyle.Information, "Attention!")
        txtCurrName.Focus()
        Return True
    End Function

    Private Sub SaveRecord(ByVal blnNew As Boolean)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            If blnBank And blnNew Then
                .CommandText = "INSERT INTO Banks (BankNo, BankName, Branch) VALUES (@No, @Name, @Symb) "
            ElseIf blnBank Then
                .CommandText = "UPDATE Banks SET BankName = @Name, Branch = @Symb WHERE BankNo = @No "
            ElseIf blnNew Then
                .CommandText = "INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive) VALUES (@No, @Name, @Symb, @Active) "
            Else
                .CommandText = "UPDATE Currencys SET CurrName = @Name, CurrSymb = @Symb, CurrActive = @Active WHERE CurrNo = @No "
            End If
            .Parameters.AddWithValue("@No", txtCurrNo.Text)
            .Parameters.AddWithValue("@Name", txtCurrName.Text.Trim)
            .Parameters.AddWithValue("@Symb", txtCurrSymb.Text.Trim)
            .Parameters.AddWithValue("@Active", ckActive.Checked)
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()

        ' The currency lists other forms bind to are read again.
        If Not blnBank Then pLoadCurrency()
    End Sub

    ''' <summary>
    ''' Builds the text written to the log. Single quotes are removed from the name.
    ''' </summary>
    Private Function RecordName() As String
        Return IIf(blnBank, "Bank", "Currency") & ": " & txtCurrNo.Text & " Name: " & txtCurrName.Text.Replace("'", "")
    End Function

#End Region

    Private Sub Currency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set before FillDataSetAndView, which chooses its query from it.
        blnBank = (pFormName = "Bank")
        If blnBank Then
            lblTitle.Text = "Banks"
            lblCurrSymb.Text = "Branch :"
            txtCurrSymb.Width = txtCurrName.Width
            ckActive.Visible = False
            btnAccounts.Visible = True
            grdRates.Visible = False
            For Each ctl As Control In New Control() {lblDateRate, dtpDateRate, lblLowRate, txtLowRate, lblHighRate, txtHighRate, btnAddRate, btnDelRate}
                ctl.Visible = False
            Next
        End If
        ' Centres the title. For example, a panel 400 wide and a label 100 wide give x = 150.
        lblTitle.Location = New System.Drawing.Point(Panel1.Width / 2 - lblTitle.Width / 2, 0)
        ' New rates default to today's date.
        dtpDateRate.Value = Now.Date

        FillDataSetAndView()
        ' Starts at the first row, so the first record is shown on opening.
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

#Region "Buttons"

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The button caption is the mode flag: "&New" means browsing and "&Save" means a new
        ' record is being edited.
        If btnNew.Text = "&New" Then
            txtCurrNo.Text = FillInvAutoNbr(IIf(blnBank, "Banks", "Currencys"), IIf(blnBank, "BankNo", "CurrNo"), "0", 0, objConn, "")
            txtCurrName.Text = "" : txtCurrSymb.Text = ""
            ckActive.Checked = True
            ' A record not yet saved has no rates to show.
            grdRates.DataSource = Nothing
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If CheckForDuplicateName() Then Exit Sub

            txtCurrNo.Text = FillInvAutoNbr(IIf(blnBank, "Banks", "Currencys"), IIf(blnBank, "BankNo", "CurrNo"), "0", 0, objConn, "")
            SaveRecord(True)
            InsertLog(Me.Name, "New " & RecordName(), False)

            btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            FillDataSetAndView()
            ' Jumps to the last row, where the ORDER BY on the number puts the new record when its
            ' number is the highest.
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

            ' Captured before the reload, because FillDataSetAndView replaces the manager.
            Dim intPos As Integer = objCurrencyManager.Position
            SaveRecord(False)
            InsertLog(Me.Name, "Edit " & RecordName(), False)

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
            ' Steps back one row after the delete. Deleting the row at position 3 shows position
            ' 2, and deleting row 0 stays at 0.
            Dim intPos As Integer = objCurrencyManager.Position - 1
            If intPos < 0 Then intPos = 0

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                If blnBank Then
                    .CommandText = "DELETE FROM Banks WHERE BankNo = @No "
                Else
                    ' The currency's rates are removed in the same batch, before the currency
                    ' itself.
                    .CommandText = "DELETE FROM Rates WHERE CurrNo = @No; DELETE FROM Currencys WHERE CurrNo = @No "
                End If
                .Parameters.AddWithValue("@No", txtCurrNo.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            ' Reloads the currency lists that other forms bind to.
            If Not blnBank Then pLoadCurrency()

            ' Has to run before ShowPosition, while the text boxes still hold the deleted record.
            InsertLog(Me.Name, "Delete " & RecordName(), False)

            FillDataSetAndView()
            objCurrencyManager.Position = intPos
            ShowPosition()
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' pFormName and pProdNumber pass the request to SuppliersList, and pStrCode carries back
        ' the choice. blnBank was already fixed at load, so overwriting pFormName here does not
        ' change the mode.
        pFormName = IIf(blnBank, "Banks", "Currencys")
        pProdNumber = txtCurrNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            ' DataView.Find needs the view sorted on the searched column.
            DV.Sort = "CurrNo"
            objCurrencyManager.Position = DV.Find(pStrCode)
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancelling reloads from the database, which discards the edits, and then restores the
        ' current position.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile : btnNew.Enabled = True
                btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif : btnModify.Enabled = True
                btnClose.Text = "&Close"
                EnableItems(False)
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
        ' CurrencyManager keeps Position within 0 to Count - 1, so Previous on the first row stays
        ' there.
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

    ''' <summary>
    ''' Opens the shown bank's accounts. Accounts reads the bank from txtCurrNo and txtCurrName.
    ''' </summary>
    Private Sub btnAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccounts.Click
        ' A new bank not yet numbered has no accounts to open.
        If txtCurrNo.Text = "" Then Exit Sub
        ' Closing first makes the default Accounts instance load again for the bank now shown,
        ' instead of keeping an earlier one.
        Accounts.Close()
        Accounts.MdiParent = Me.MdiParent
        Accounts.Show()
        Accounts.Select()
    End Sub

    Private Sub btnAddRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRate.Click
        If txtCurrNo.Text = "" Then Exit Sub
        ' The low rate is required. The high rate is optional.
        If Not IsNumeric(txtLowRate.Text) Then
            MessageBox.Show("Rate Must Be a Number", "Attention!")
            txtLowRate.Focus()
            Exit Sub
        End If
        ' A missing high rate takes the low rate.
        If Not IsNumeric(txtHighRate.Text) Then txtHighRate.Text = txtLowRate.Text

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (@CurrNo, @DateRate, @LowRate, @HighRate) "
            .Parameters.AddWithValue("@CurrNo", txtCurrNo.Text)
            ' .Date drops the time part, so rates store a calendar day.
            .Parameters.AddWithValue("@DateRate", dtpDateRate.Value.Date)
            ' CDec parses with the current culture's number format.
            .Parameters.AddWithValue("@LowRate", CDec(txtLowRate.Text))
            .Parameters.AddWithValue("@HighRate", CDec(txtHighRate.Text))
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        InsertLog(Me.Name, "New Rate " & txtCurrSymb.Text & ": " & txtLowRate.Text & " Date: " & dtpDateRate.Value.Date, False)
        ' The inputs are cleared, and the grid is reloaded so the new rate appears in date order.
        txtLowRate.Text = "" : txtHighRate.Text = ""
        FillGrdRates()
    End Sub

    Private Sub btnDelRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelRate.Click
        ' With no rate selected there is nothing to delete.
        If grdRates.CurrentRow Is Nothing Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Rate?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM Rates WHERE Id = @Id "
                ' Deletes by the hidden Id, so only the selected rate goes even when several share
                ' a date.
                .Parameters.AddWithValue("@Id", grdRates.CurrentRow.Cells("Id").Value)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            FillGrdRates()
        End If
    End Sub

#End Region

End Class
