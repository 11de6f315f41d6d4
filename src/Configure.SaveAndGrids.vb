' Loads, edits and saves the station configuration form: the Configure and ProductionConfig rows,
' six account-mapping grids, the email settings and the password policy. Each FillGrd* method
' creates a data adapter with a SqlCommandBuilder and a dataset, fills them and binds the grid.
' btnSave_Click later pushes those same datasets back through the same adapters, so the grids must
' be filled before a save. Saving runs in a fixed order: the main update, then the grid adapters,
' then email, then password policy. A failure in either of the first two stops the save and leaves
' the form open. Several handlers only enable, show or normalise inputs so that the values read at
' save time are valid.
Option Explicit On
Imports MultiLibrary.AlvetraClass

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves everything on the form, then asks MainMenu to reconfigure for PcName and closes the
    ''' form.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '----------------Update Configure---------------
        GetAllChBxStatus()
        ' GetAllChBxStatus runs first, before pCurrentConfig and the other form values are read
        ' into parameters below.
        Dim objUpdtConfig As New SqlClient.SqlCommand
        With objUpdtConfig
            .Connection = objConn
            ' One batch runs two UPDATE statements. The Configure row is chosen by StationId. The
            ' ProductionConfig statement has no WHERE, so it writes every row of that table. The
            ' printer and port assignments are placed in the SET list only when PcName matches
            ' this computer's name, ignoring case, so editing another station leaves its device
            ' settings untouched.
            .CommandText = "UPDATE Configure " & _
            "SET   Config = @Config, WareNo = @WareNo, CurrNo = @CurrNo,  " & _
                   (IIf(PcName.ToLower = My.Computer.Name.ToLower = True, _
            "      LaserPrinter = @LaserPrinter, BarcodePrinter = @BarcodePrinter, " & _
            "      ReceiptPrinter = @ReceiptPrinter, LabelPrinter = @LabelPrinter, " & _
            "      DrawerPort = @DrawerPort, DisplayPort = @DisplayPort, ", " ")) & _
            "      DisplayMsg1 = @DisplayMsg1, DisplayMsg2 = @DisplayMsg2, TextOnReceipt = @TextOnReceipt, " & _
            "      RoundValue = @RoundValue, RoundUpPer = @RoundUpPer, RoundDownPer = @RoundDownPer, CurrNoDefault = @CurrNoDefault, " & _
            "      EventServerName = @EventServerName, LocationTypeNo = @LocationTypeNo, CurrNoAccount = @CurrNoAccount, BarcNo = @BarcNo " & _
            "WHERE StationId = @StationId; " & _
            "UPDATE ProductionConfig " & _
            "SET    FProfitPercent = @FProfitPercent, AutoSale = @AutoSale, ClientNo = @ClientNo, Credit = @Credit, SalePrice = @SalePrice, " & _
            "       SpecialDisc = @SpecialDisc, AutoPurchase = @AutoPurchase, ISupNo = @ISupNo, ITypeNo = @ITypeNo, IVolNo = @IVolNo, " & _
            "       FSupNo = @FSupNo, FTypeNo = @FTypeNo, FVolNo = @FVolNo, DBName = @DBName, IWareNo = @IWareNo "

            .Parameters.AddWithValue("@Config", pCurrentConfig)
            .Parameters.AddWithValue("@WareNo", cboWare.SelectedValue)
            .Parameters.AddWithValue("@CurrNo", cboCurrSettl.SelectedValue)
            ' An unselected combo box returns Nothing, which is replaced with an empty string so
            ' the parameter still carries a value.
            .Parameters.AddWithValue("@LaserPrinter", IIf(cboLaserPrinter.SelectedValue Is Nothing, "", cboLaserPrinter.SelectedValue))
            .Parameters.AddWithValue("@BarcodePrinter", IIf(cboBarcodePrinter.SelectedValue Is Nothing, "", cboBarcodePrinter.SelectedValue))
            .Parameters.AddWithValue("@ReceiptPrinter", IIf(cboReceiptPrinter.SelectedValue Is Nothing, "", cboReceiptPrinter.SelectedValue))
            .Parameters.AddWithValue("@LabelPrinter", IIf(cboLabelPrinter.SelectedValue Is Nothing, "", cboLabelPrinter.SelectedValue))
            .Parameters.AddWithValue("@DrawerPort", IIf(cboDrwSerialPort.SelectedValue Is Nothing, "", cboDrwSerialPort.SelectedValue))
            .Parameters.AddWithValue("@DisplayPort", IIf(cboDspSerialPort.SelectedValue Is Nothing, "", cboDspSerialPort.SelectedValue))
            .Parameters.AddWithValue("@DisplayMsg1", txtMsg1.Text)
            .Parameters.AddWithValue("@DisplayMsg2", txtMsg2.Text)
            .Parameters.AddWithValue("@TextOnReceipt", txtOnReceipt.Text)
            ' txtRoundValue_Leave has already normalised this text to a number, for example "abc"
            ' becomes "0.00", so the conversion here gets valid input.
            .Parameters.AddWithValue("@RoundValue", CDec(txtRoundValue.Text))
            .Parameters.AddWithValue("@RoundUpPer", nupRoundUp.Value)
            .Parameters.AddWithValue("@RoundDownPer", nupRoundDown.Value)
            ' PcName is the key that picks which station's Configure row is updated.
            .Parameters.AddWithValue("@StationId", PcName)
            .Parameters.AddWithValue("@FProfitPercent", NupProdProfitPer.Value)
            ' The CheckState enum is stored as its numeric value, and FillAndBindProductionConfig
            ' casts it back with CType to CheckState.
            .Parameters.AddWithValue("@AutoSale", CkProdAutoSale.CheckState)
            .Parameters.AddWithValue("@ClientNo", txtProdClientNo.Text)
            .Parameters.AddWithValue("@Credit", CkProdCredit.CheckState)
            .Parameters.AddWithValue("@SalePrice", cboProdSalePrice.SelectedValue)
            .Parameters.AddWithValue("@SpecialDisc", NupProdSpecialDisc.Value)
            .Parameters.AddWithValue("@AutoPurchase", CkProdAutoPurchase.CheckState)
            .Parameters.AddWithValue("@FSupNo", txtProdFSupNo.Text)
            .Parameters.AddWithValue("@FTypeNo", txtProdFTypeNo.Text)
            .Parameters.AddWithValue("@FVolNo", txtProdFVolNo.Text)
            .Parameters.AddWithValue("@ISupNo", txtProdISupNo.Text)
            .Parameters.AddWithValue("@ITypeNo", txtProdITypeNo.Text)
            .Parameters.AddWithValue("@IVolNo", txtProdIVolNo.Text)
            .Parameters.AddWithValue("@IWareNo", txtProdIWareNo.Text)
            .Parameters.AddWithValue("@DBName", txtProdDataBaseName.Text)
            .Parameters.AddWithValue("@CurrNoDefault", cboCurrDefault.SelectedValue)
            .Parameters.AddWithValue("@EventServerName", IIf(cboLinkedServerName.SelectedValue Is Nothing, "", cboLinkedServerName.SelectedValue))
            .Parameters.AddWithValue("@LocationTypeNo", cboAppType.SelectedValue)
            .Parameters.AddWithValue("@CurrNoAccount", cboAcc2ndCurr.SelectedValue)
            .Parameters.AddWithValue("@BarcNo", cboBarcode.SelectedValue)

            ' The shared objConn is opened only around each ExecuteNonQuery and closed right
            ' after.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                ' A SQL error is shown and the save stops, leaving the form open with its entries.
                MessageBox.Show(ex.Message)
                ' The Close further down is skipped by Exit Sub, so the connection has to be
                ' closed here.
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        ' Each adapter's insert, update and delete commands come from the SqlCommandBuilder
        ' created in its FillGrd* method, and only the rows changed in the grids are sent.
        Try
            DAInvAccConfig.Update(DSInvAccConfig, "QuickInvAccConfig")
            DASettlAccConfig.Update(DSSettlAccConfig, "QuickSettlAccConfig")
            DATypeAccConfig.Update(DSTypeAccConfig, "QuickTypeAccConfig")
            DABankAccConfig.Update(DSBankAccConfig, "QuickBankAccConfig")
            DAPartAccConfig.Update(DSPartAccConfig, "QuickPartAccConfig")
            DAAccConfig.Update(DSAccConfig, "AccConfig")
        Catch ex As Exception
            ' By this point the Configure and ProductionConfig update has already been committed.
            ' Adapters later in the list are not attempted, the email and password settings are
            ' not saved, and the form stays open.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        '----------------Update EmailConfig---------------
        Dim objUpdtEmailConfig As New SqlClient.SqlCommand
        With objUpdtEmailConfig
            .Connection = objConn
            ' This UPDATE has no WHERE clause and applies to every EmailConfig row.
            ' FillEmailConfig inserts a blank row when the table is empty, so there is always a
            ' row for it to update.
            .CommandText = "UPDATE EmailConfig " & _
            "SET EmailName = @EmailName, EmailAddress = @EmailAddress, ServerName = @ServerName," & _
                       "                        PortNumber = @PortNumber, UserName = @UserName, Password = @Password, EmailAdmin = @EmailAdmin, EmailIsSSL = @EmailIsSSL "
            .Parameters.AddWithValue("@EmailName", txtEmailName.Text)
            .Parameters.AddWithValue("@EmailAddress", txtEmailAddress.Text)
            .Parameters.AddWithValue("@ServerName", txtEmailServerName.Text)
            .Parameters.AddWithValue("@PortNumber", txtEmailPortNumber.Text)
            .Parameters.AddWithValue("@UserName", txtEmailUserName.Text)
            .Parameters.AddWithValue("@Password", txtEmailPassword.Text)
            .Parameters.AddWithValue("@EmailAdmin", txtEmailAdmin.Text)
            .Parameters.AddWithValue("@EmailIsSSL", ckEmailSSL.CheckState)

            objConn.Open()
            Try
                ' An email save error is shown, but the save goes on to the password policy and
                ' the form still closes.
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        ' Reloads the email fields from the database after the update.
        FillEmailConfig()

        '----------------Update PasswordConfig---------------
        Dim objUpdtPasswordConfig As New SqlClient.SqlCommand
        With objUpdtPasswordConfig
            .Connection = objConn
            ' Like the email update, this writes the password policy to every PasswordConfig row.
            .CommandText = "UPDATE PasswordConfig " & _
                            "SET MinimumAge = @MinimumAge, MaximumAge = @MaximumAge, MinimumLength = @MinimumLength," & _
                                       "                        LockoutThreshold = @LockoutThreshold, LockoutDuration = @LockoutDuration"
            .Parameters.AddWithValue("@MinimumAge", nupMinimumAge.Value)
            .Parameters.AddWithValue("@MaximumAge", nupMaximumAge.Value)
            .Parameters.AddWithValue("@MinimumLength", nupMinimumLength.Value)
            .Parameters.AddWithValue("@LockoutThreshold", nupLockoutThreshold.Value)
            .Parameters.AddWithValue("@LockoutDuration", nupLockoutDuration.Value)

            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        '----------------Close after saving---------------
        MainMenu.ReconfigureSoftware(PcName)
        ' The form closes whether or not the email and password updates succeeded.
        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes without saving. Edits made in the grids stay in the datasets and are never sent
        ' to the database.
        Me.Close()
    End Sub

    Private Sub FillGrdInvAccConfig()
        ' The aliased columns are display names only. The command builder maps them back to the
        ' base columns when it generates the update commands.
        DAInvAccConfig = New SqlClient.SqlDataAdapter("SELECT Id, InvTypeNo, InvTypeName AS 'Invoice Type', AccId, AccNo AS 'Export to', AccName " & _
        "FROM QuickAccConfig ", objConn)
        DSInvAccConfig = New DataSet
        ' The builder attaches itself to the adapter. That lets the later DAInvAccConfig.Update in
        ' btnSave_Click work without any hand-written SQL.
        Dim cmInvAccConfig As New SqlClient.SqlCommandBuilder(DAInvAccConfig)
        ' AddWithKey loads primary-key information into the table. The builder needs it to produce
        ' UPDATE and DELETE commands that target single rows.
        DAInvAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DAInvAccConfig.Fill(DSInvAccConfig, "QuickInvAccConfig")

        With grdInvAccConfig
            ' The data source is cleared first so the grid rebuilds its columns from the new table
            ' before the column settings below are applied.
            .DataSource = Nothing
            .DataSource = DSInvAccConfig.Tables("QuickInvAccConfig")

            ' Hidden columns stay in the bound table and are still saved. Only the account columns
            ' are left visible and editable.
            .Columns("Id").Visible = False
            .Columns("InvTypeNo").Visible = False
            .Columns("Invoice Type").ReadOnly = True
            .Columns("Invoice Type").Width = 120
            .Columns("Export to").Width = 120
            .Columns("AccName").Width = 120
            .Columns("AccName").Visible = False
        End With
    End Sub

    Private Sub FillGrdSettlAccConfig()
        ' Rows with TypeNo 2 and 3 are left out of the query, so those settlement types cannot be
        ' edited here.
        DASettlAccConfig = New SqlClient.SqlDataAdapter("SELECT TypeNo, TypeName AS 'Type', AccId, AccIdPay, AccNo AS 'Export to', AccName " & _
                                                        "FROM SettlType WHERE TypeNo NOT IN (2, 3)", objConn)
        DSSettlAccConfig = New DataSet
        Dim cmSettlAccConfig As New SqlClient.SqlCommandBuilder(DASettlAccConfig)
        DASettlAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DASettlAccConfig.Fill(DSSettlAccConfig, "QuickSettlAccConfig")

        With grdSettlAccConfig
            .DataSource = Nothing
            .DataSource = DSSettlAccConfig.Tables("QuickSettlAccConfig")

            .Columns("TypeNo").Visible = False
            .Columns("Type").ReadOnly = True
            .Columns("Type").Width = 120
            .Columns("Export to").Width = 120
            .Columns("AccName").Width = 160
            .Columns("AccName").Visible = False
            ' Only the AccId and AccIdPay columns remain visible for editing; the account number
            ' and name columns are hidden.
            .Columns("Export to").Visible = False
        End With
    End Sub

    Private Sub FillGrdTypeAccConfig()
        DATypeAccConfig = New SqlClient.SqlDataAdapter("SELECT TypeNo, TypeName AS 'Item Type', TypeProfit AS 'Profit%', SaleAccId, CostAccId, StockAccId, TaxInAccId, TaxOutAccId, " & _
        "       CostAccNo AS 'Cost Acc. No', CostAccName AS 'Cost Acc. Name', " & _
        "       SaleAccNo AS 'Sale Acc. No', SaleAccName AS 'Sale Acc. Name', " & _
        "       CostGoodsSoldNo AS 'Cost Goods No', CostGoodsSoldName AS 'Cost Goods Name' " & _
        "FROM Type ", objConn)
        DSTypeAccConfig = New DataSet
        Dim cmTypeAccConfig As New SqlClient.SqlCommandBuilder(DATypeAccConfig)
        DATypeAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DATypeAccConfig.Fill(DSTypeAccConfig, "QuickTypeAccConfig")

        With grdTypeAccConfig
            .DataSource = Nothing
            .DataSource = DSTypeAccConfig.Tables("QuickTypeAccConfig")

            .Columns("TypeNo").Visible = False
            .Columns("Item Type").ReadOnly = True
            .Columns("Item Type").Width = 120
            ' For example, a stored profit of 12.5 shows as 12.50, and a DBNull profit shows as 0.
            With .Columns("Profit%")
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Cost Acc. No").Width = 80
            .Columns("Cost Acc. Name").Width = 80
            .Columns("Cost Acc. Name").Visible = False
            .Columns("Sale Acc. No").Width = 80
            .Columns("Sale Acc. Name").Width = 80
            .Columns("Sale Acc. Name").Visible = False
            .Columns("Cost Goods No").Width = 90
            .Columns("Cost Goods Name").Width = 80
            .Columns("Cost Goods Name").Visible = False
        End With
    End Sub

    Private Sub FillGrdBankAccConfig()
        ' Only the account number and AccId are visible. The other bank-account columns are kept
        ' in the table so the command builder's updates still cover the full row.
        DABankAccConfig = New SqlClient.SqlDataAdapter("SELECT BankNo, AccNo, AccNumber AS 'Account Nbr', AccDescription, AccDate, AccCurrency, AccNote, AccId " & _
        "FROM BankAcc ", objConn)
        DSBankAccConfig = New DataSet
        Dim cmBankAccConfig As New SqlClient.SqlCommandBuilder(DABankAccConfig)
        DABankAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DABankAccConfig.Fill(DSBankAccConfig, "QuickBankAccConfig")

        With grdBankAccConfig
            .DataSource = Nothing
            .DataSource = DSBankAccConfig.Tables("QuickBankAccConfig")

            .Columns("BankNo").Visible = False
            .Columns("AccNo").Visible = False
            .Columns("Account Nbr").ReadOnly = True
            .Columns("Account Nbr").Width = 140
            .Columns("AccDescription").Visible = False
            .Columns("AccDate").Visible = False
            .Columns("AccCurrency").Visible = False
            .Columns("AccNote").Visible = False
        End With
    End Sub

    Private Sub FillGrdPartAccConfig()
        ' Filling this adapter guarantees a partner with PartNo 0 exists by inserting it when it
        ' is missing, so the grid always lists it.
        DAPartAccConfig = New SqlClient.SqlDataAdapter("IF NOT EXISTS (SELECT * FROM tbPartners WHERE PartNo = 0) BEGIN INSERT INTO tbPartners (PartNo, PartName, PartShare) VALUES (0, 'Petty Cash', 0); END; " & _
                                                       "SELECT PartNo, PartName AS 'Name', PartShare, AccId " & _
                                                       "FROM tbPartners ", objConn)
        DSPartAccConfig = New DataSet
        Dim cmPartAccConfig As New SqlClient.SqlCommandBuilder(DAPartAccConfig)
        DAPartAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DAPartAccConfig.Fill(DSPartAccConfig, "QuickPartAccConfig")

        With grdPartAccConfig
            .DataSource = Nothing
            .DataSource = DSPartAccConfig.Tables("QuickPartAccConfig")

            .Columns("PartNo").Visible = False
            .Columns("PartShare").Visible = False
            .Columns("Name").ReadOnly = True
            .Columns("Name").Width = 200
        End With
    End Sub

    Private Sub FillGrdAccConfig()
        ' Account details for each transaction kind are mapped here. The TrsNo key is hidden and
        ' the Name column is read-only, so only the debit account, credit account and details can
        ' be changed.
        DAAccConfig = New SqlClient.SqlDataAdapter("SELECT TrsNo, TrsName AS 'Name', DebitAccId, CreditAccId, AccDetails AS Details " & _
        "FROM AccConfig  ", objConn)
        DSAccConfig = New DataSet
        Dim cmAccConfig As New SqlClient.SqlCommandBuilder(DAAccConfig)
        DAAccConfig.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DAAccConfig.Fill(DSAccConfig, "AccConfig")

        With grdAccConfig
            .DataSource = Nothing
            .DataSource = DSAccConfig.Tables("AccConfig")

            .Columns("TrsNo").Visible = False
            .Columns("Name").ReadOnly = True
            .Columns("Name").Width = 200
            .Columns("Details").Width = 50
        End With
    End Sub

    Private Sub FillAndBindProductionConfig()
        ' Only the first row of ProductionConfig is used, so the table must hold at least one row
        ' before the form loads.
        DAProduction = New SqlClient.SqlDataAdapter("SELECT * FROM ProductionConfig ", objConn)
        DAProduction.Fill(DTProduction)
        With DTProduction
            NupProdProfitPer.Value = CDec(.Rows(0).Item("FProfitPercent"))

            txtProdFSupNo.Text = .Rows(0).Item("FSupNo").ToString
            txtProdFTypeNo.Text = .Rows(0).Item("FTypeNo").ToString
            txtProdFVolNo.Text = .Rows(0).Item("FVolNo").ToString

            ' Reverses the numeric storage used in btnSave_Click. A stored 1 becomes
            ' CheckState.Checked, and 0 becomes Unchecked.
            CkProdAutoSale.CheckState = CType(.Rows(0).Item("AutoSale"), CheckState)
            txtProdClientNo.Text = .Rows(0).Item("ClientNo").ToString
            CkProdCredit.CheckState = CType(.Rows(0).Item("Credit"), CheckState)
            cboProdSalePrice.SelectedValue = .Rows(0).Item("SalePrice").ToString
            NupProdSpecialDisc.Value = CDec(.Rows(0).Item("SpecialDisc"))

            CkProdAutoPurchase.CheckState = CType(.Rows(0).Item("AutoPurchase"), CheckState)
            txtProdISupNo.Text = .Rows(0).Item("ISupNo").ToString
            txtProdITypeNo.Text = .Rows(0).Item("ITypeNo").ToString
            txtProdIVolNo.Text = .Rows(0).Item("IVolNo").ToString
            txtProdIWareNo.Text = .Rows(0).Item("IWareNo").ToString
            txtProdDataBaseName.Text = .Rows(0).Item("DBName").ToString
        End With
    End Sub

    Private Sub FillEmailConfig()
        ' The batch inserts a blank row, with EmailIsSSL set to 0, when the table is empty, and
        ' then returns the rows in both cases. So a successful fill yields at least one row.
        Dim sDA As New SqlClient.SqlDataAdapter("IF NOT EXISTS (SELECT * FROM EmailConfig) BEGIN INSERT INTO EmailConfig (EmailName, EmailAddress, ServerName, PortNumber, UserName, Password, EmailAdmin, EmailIsSSL) VALUES('','','','','','','',0) SELECT * FROM EmailConfig END ELSE BEGIN SELECT * FROM EmailConfig END  ", objConn)
        Dim sDT As New DataTable
        Try
            sDA.Fill(sDT)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        With sDT
            If .Rows.Count > 0 Then
                txtEmailName.Text = CType(.Rows(0).Item("EmailName"), String)
                txtEmailAddress.Text = CType(.Rows(0).Item("EmailAddress"), String)
                txtEmailServerName.Text = CType(.Rows(0).Item("ServerName"), String)
                txtEmailPortNumber.Text = CType(.Rows(0).Item("PortNumber"), String)
                txtEmailUserName.Text = CType(.Rows(0).Item("UserName"), String)
                txtEmailPassword.Text = CType(.Rows(0).Item("Password"), String)
                txtEmailAdmin.Text = .Rows(0).Item("EmailAdmin").ToString
                ' The bit value is turned into text and then into a Boolean. For example, 1
                ' becomes "True", which becomes True.
                ckEmailSSL.Checked = CType(.Rows(0).Item("EmailIsSSL").ToString, Boolean)
            End If
        End With
    End Sub

    Private Sub txtRoundValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundValue.Leave
        Try
            ' Reformats the entry to two decimals, for example "12.5" becomes "12.50". Any text
            ' that can't be converted becomes "0.00", which keeps the CDec in btnSave_Click from
            ' failing.
            txtRoundValue.Text = CDec(txtRoundValue.Text).ToString("n2")
        Catch ex As Exception
            txtRoundValue.Text = "0.00"
        End Try
    End Sub

    Private Sub ckRoundNbrs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRoundNbrs.CheckedChanged
        ' The rounding inputs are only enabled or disabled here. Their current values are still
        ' saved either way.
        If ckRoundNbrs.Checked Then
            txtRoundValue.Enabled = True
            nupRoundUp.Enabled = True
            nupRoundDown.Enabled = True
            ckAutoIncrement.Enabled = True
        Else
            txtRoundValue.Enabled = False
            nupRoundUp.Enabled = False
            nupRoundDown.Enabled = False
            ckAutoIncrement.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' With ckAutoIncrement checked, the two percentages are kept summing to 100. Setting Up to 30
    ''' makes Down 70. Down's handler then sets Up to 100 - 70 = 30, which is unchanged, so no
    ''' further ValueChanged fires and the exchange stops.
    ''' </summary>
    Private Sub nupRoundUp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupRoundUp.ValueChanged
        If ckAutoIncrement.Checked Then
            nupRoundDown.Value = 100 - nupRoundUp.Value
        End If
    End Sub

    Private Sub nupRoundDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupRoundDown.ValueChanged
        If ckAutoIncrement.Checked Then
            nupRoundUp.Value = 100 - nupRoundDown.Value
        End If
    End Sub

    Private Sub txtProdClientNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdClientNo.Leave
        Try
            ' Keeps the client number an integer. "007" becomes "7", and anything that can't be
            ' converted becomes "1".
            txtProdClientNo.Text = CStr(CType(txtProdClientNo.Text, Integer))
        Catch ex As Exception
            txtProdClientNo.Text = CStr(1)
        End Try
    End Sub

    Private Sub txtProdSupNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProdISupNo.Leave
        Try
            ' Applies the same integer normalisation to the purchase supplier number, falling back
            ' to "1".
            txtProdISupNo.Text = CStr(CType(txtProdISupNo.Text, Integer))
        Catch ex As Exception
            txtProdISupNo.Text = CStr(1)
        End Try
    End Sub

    Private Sub CkProdAutoSale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkProdAutoSale.CheckedChanged
        ' Turning off automatic sale only disables these inputs. btnSave_Click still saves their
        ' values.
        If CkProdAutoSale.Checked Then
            txtProdClientNo.Enabled = True
            CkProdCredit.Enabled = True
            cboProdSalePrice.Enabled = True
            NupProdSpecialDisc.Enabled = True
        Else
            txtProdClientNo.Enabled = False
            CkProdCredit.Enabled = False
            cboProdSalePrice.Enabled = False
            NupProdSpecialDisc.Enabled = False
        End If
    End Sub

    Private Sub CkProdAutoPurchase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkProdAutoPurchase.CheckedChanged
        ' Turning off automatic purchase only disables these inputs. btnSave_Click still saves
        ' their values.
        If CkProdAutoPurchase.Checked Then
            txtProdISupNo.Enabled = True
            txtProdITypeNo.Enabled = True
            txtProdIVolNo.Enabled = True
            txtProdIWareNo.Enabled = True
            txtProdDataBaseName.Enabled = True
        Else
            txtProdISupNo.Enabled = False
            txtProdITypeNo.Enabled = False
            txtProdIVolNo.Enabled = False
            txtProdIWareNo.Enabled = False
            txtProdDataBaseName.Enabled = False
        End If
    End Sub

    Private Sub ckProduction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckProduction.CheckedChanged
        ' This checkbox controls only visibility. The formula inputs inside the group are saved
        ' whether or not it is shown.
        If ckProduction.Checked Then
            grpProdFormula.Visible = True
        Else
            grpProdFormula.Visible = False
        End If
    End Sub

    Private Sub ckLabConnPharmacy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLabConnPharmacy.CheckedChanged
        ' The sales and purchase groups are shown or hidden together. Their values are saved
        ' whether they are visible or not.
        If ckLabConnPharmacy.Checked Then
            grpProdSales.Visible = True
            grpProdPurchases.Visible = True
        Else
            grpProdSales.Visible = False
            grpProdPurchases.Visible = False
        End If
    End Sub

    Private Sub ProfConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfConfig.Click
        ' Disposing the default instance after the dialog closes means the next click gets a
        ' freshly created ProformaConfig form.
        ProformaConfig.ShowDialog(Me)
        ProformaConfig.Dispose()
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog when a cell value,
    ''' such as text typed into Profit%, can't be converted. Such input is rejected without any
    ''' message.
    ''' </summary>
    Private Sub grdTypeAccConfig_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdTypeAccConfig.DataError

    End Sub

End Class
