Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlServerCe
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the rights for the current session and then enables or disables the main form's menu
    ''' items and buttons from a string of per-feature flags. ResetUserSecurity takes one of three
    ''' paths. A log off clears every flag, and a match on either of two stored admin name/password
    ''' pairs sets every flag. Otherwise the user is looked up in the database. On success it pads
    ''' the flag string to the configured default length and sets each control from the character at
    ''' a fixed index. The fields it writes (pCurrentSecurity, pCurrentUser, pSecurityDisc,
    ''' pSecurityLimit, pUserAdmin, LoginAttempts) carry the session state for the rest of the form.
    ''' CreateTempFormCopyConfig builds a station chooser at runtime and keeps the form and its
    ''' combo box in fields so that the two click handlers can reach them.
    ''' </summary>
    Public Function ResetUserSecurity(ByVal pParamUName As String, ByVal pParamUPass As String, ByVal pUserLogOff As Boolean) As Boolean
        ' The result starts as False, so any path that neither logs off nor authenticates skips
        ' the validation block below and leaves the menus as they were.
        ResetUserSecurity = False
        If pUserLogOff Then
            ResetUserSecurity = True
            ' On log off every flag becomes '0' at the default string's length, so the validation
            ' block disables each control it gates. The name label and pCurrentUser are not
            ' changed here.
            pCurrentSecurity = New String("0"c, Security.strDefaultSecurity.Length)
            pUserAdmin = False
        ElseIf (CompareStr(pParamUName.ToLower, pAdminUsername) And CompareStr(pParamUPass.ToLower, pAdminPassword)) _
        Or (CompareStr(pParamUName.ToLower, pAdminUsername2) And CompareStr(pParamUPass.ToLower, pAdminPassword2)) Then
            ' Admin path: the entered name and password are lowercased before CompareStr, and
            ' either of the two stored pairs grants admin.
            pUserAdmin = True
            ' Every flag is set to '1'. If the default string is longer than this literal, the
            ' padding step below fills the extra positions from the default, so those positions
            ' follow the default rather than being granted.
            pCurrentSecurity = "111111111111111111111111111111111111111111111111111111111111"
            ' Admin is not tied to an Employees row, so the employee number and discount are
            ' zeroed and the limit flag is turned off.
            pCurrentUser = 0
            pSecurityDisc = 0
            pSecurityLimit = False
            ' A red label marks an admin session, while employee logins below use blue.
            ToolStripTxtEmpName.ForeColor = Color.Red
            ToolStripTxtEmpName.Text = "Logged in By Administrator"


            ResetUserSecurity = True
        Else
            ' Regular user path: the name is sent as entered, not lowercased as in the admin
            ' check. The password goes through ConvertStringToMD5 so that it is compared in the
            ' same form as the stored value, and both are passed as parameters.
            Dim adp As New SqlDataAdapter
            Dim DT As New DataTable
            With adp
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT a.*, b.EmpName FROM Security a INNER JOIN Employees b ON a.EmpNo = b.EmpNo WHERE  a.UserName = @User AND a.Password = @Pass "
                    .Parameters.AddWithValue("@User", pParamUName)
                    .Parameters.AddWithValue("@Pass", ConvertStringToMD5(pParamUPass))
                End With
                Try
                    ' A SqlException shows its message and returns False before the validation
                    ' block, so the session fields and menu state stay as they were.
                    .Fill(DT)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                    Return False
                End Try
            End With
            ' Rows.Count converts to True for any non-zero count. Only the first returned row is
            ' read, so duplicate UserName/Password rows resolve to whichever row the query returns
            ' first.
            If DT.Rows.Count Then
                pCurrentUserName = DT.Rows.Item(0)("EmpName")
                ToolStripTxtEmpName.ForeColor = Color.Blue
                ToolStripTxtEmpName.Text = "Logged in By " & pCurrentUserName
                pCurrentUser = DT.Rows.Item(0)("EmpNo")
                pSecurityDisc = DT.Rows.Item(0)("Discount")
                pSecurityLimit = DT.Rows.Item(0)("Limit")
                ' The Security column holds the user's flag string, which the validation block
                ' reads. A successful login also restarts the failure counter.
                pCurrentSecurity = DT.Rows.Item(0)("Security").ToString
                ResetUserSecurity = True
                LoginAttempts = 0
            Else
                MsgBox("Invalid User name or Password", MsgBoxStyle.Critical, "Attention")
                ResetUserSecurity = False
                ' Failures accumulate across calls. For example, with LockoutThreshold at 3, the
                ' third consecutive failure opens FailedLogin modally and then resets the counter
                ' to 0. Only a success or reaching the threshold resets it.
                LoginAttempts += 1
                If LoginAttempts >= LockoutThreshold Then
                    FailedLogin.ShowDialog()
                    FailedLogin.Dispose()
                    LoginAttempts = 0
                End If

            End If
        End If
        '=========Security Validation==========='
        If ResetUserSecurity Then
            '===If configuration is changed===' 
            If Security.strDefaultSecurity.Length > pCurrentSecurity.Length Then
                ' Pads a flag string that is shorter than the configured default with the
                ' default's own trailing characters. For example, a stored string of length 60
                ' against a default of length 100 gets default characters 60 through 99 appended,
                ' so rights added after the user was saved take their default values.
                pCurrentSecurity = pCurrentSecurity & Security.strDefaultSecurity.Substring(pCurrentSecurity.Length, Security.strDefaultSecurity.Length - pCurrentSecurity.Length)
            End If
            ' Each check compares one character numerically with 0 through VB's implicit
            ' conversion. '0' disables the linked controls and any other digit enables them. Only
            ' the indices tested here gate anything on this form; positions such as 7, 10 and 11
            ' are not read.
            If pCurrentSecurity.Substring(0, 1) = 0 Then
                AccountingToolStripMenuItem.Enabled = False
            Else
                AccountingToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(1, 1) = 0 Then
                btnCash.Enabled = False
                CashMovementsToolStripMenuItem.Enabled = False
            Else
                btnCash.Enabled = True
                CashMovementsToolStripMenuItem.Enabled = True

            End If
            If pCurrentSecurity.Substring(2, 1) = 0 Then
                ReportsToolStripMenuItem1.Enabled = False
            Else
                ReportsToolStripMenuItem1.Enabled = True
            End If
            If pCurrentSecurity.Substring(3, 1) = 0 Then
                BackupToolStripMenuItem.Enabled = False
            Else
                BackupToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(4, 1) = 0 Then
                ConfigurationToolStripMenuItem.Enabled = False
            Else
                ConfigurationToolStripMenuItem.Enabled = True
            End If
            ' Flag 5 switches the bank menu and the account type menu together.
            If pCurrentSecurity.Substring(5, 1) = 0 Then
                BankToolStripMenuItem.Enabled = False
                AccountsTypeToolStripMenuItem.Enabled = False
            Else
                BankToolStripMenuItem.Enabled = True
                AccountsTypeToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(6, 1) = 0 Then
                ListOfSalesToolStripMenuItem.Enabled = False
                btnListOfSales.Enabled = False
            Else
                ListOfSalesToolStripMenuItem.Enabled = True
                btnListOfSales.Enabled = True
            End If
            If pCurrentSecurity.Substring(8, 1) = 0 Then
                ThirdPartyToolStripMenuItem.Enabled = False
            Else
                ThirdPartyToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(9, 1) = 0 Then
                btnSales.Enabled = False
                SalesToolStripMenuItem.Enabled = False
            Else
                btnSales.Enabled = True
                SalesToolStripMenuItem.Enabled = True
            End If
            ' One flag covers the purchase button and all three purchase menus, so these can't be
            ' granted separately.
            If pCurrentSecurity.Substring(12, 1) = 0 Then
                btnPurchase.Enabled = False
                PurchaseToolStripMenuItem.Enabled = False
                PurchaseTypeToolStripMenuItem.Enabled = False
                PurchaseLimitToolStripMenuItem.Enabled = False
            Else
                btnPurchase.Enabled = True
                PurchaseToolStripMenuItem.Enabled = True
                PurchaseTypeToolStripMenuItem.Enabled = True
                PurchaseLimitToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(15, 1) = 0 Then
                ReturnsToolStripMenuItem.Enabled = False
            Else
                ReturnsToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(18, 1) = 0 Then
                DestructionsToolStripMenuItem.Enabled = False
            Else
                DestructionsToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(21, 1) = 0 Then
                btnPayment.Enabled = False
                PaymentsToolStripMenuItem.Enabled = False
                PaymentsCategoriesToolStripMenuItem.Enabled = False
            Else
                btnPayment.Enabled = True
                PaymentsToolStripMenuItem.Enabled = True
                PaymentsCategoriesToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(24, 1) = 0 Then
                btnReceipts.Enabled = False
                ReceiptsToolStripMenuItem.Enabled = False
            Else
                btnReceipts.Enabled = True
                ReceiptsToolStripMenuItem.Enabled = True
            End If
            ' Flag 27 gates a whole group at once: the stock button, the item master-data menus
            ' (countries, brands, dosage forms, medical information, bins, zones) and the project
            ' and estimation entries.
            If pCurrentSecurity.Substring(27, 1) = 0 Then
                btnStock.Enabled = False
                ItemsToolStripMenuItem.Enabled = False
                CountriesToolStripMenuItem.Enabled = False
                BrandsToolStripMenuItem.Enabled = False
                DosageFormToolStripMenuItem.Enabled = False
                MedicalInformationsToolStripMenuItem.Enabled = False
                BinsToolStripMenuItem.Enabled = False
                ZonesToolStripMenuItem.Enabled = False
                ToolStripBtnProject.Enabled = False
                ProjectsToolStripMenuItem.Enabled = False
                EstimationsToolStripMenuItem.Enabled = False

            Else
                btnStock.Enabled = True
                ItemsToolStripMenuItem.Enabled = True
                CountriesToolStripMenuItem.Enabled = True
                BrandsToolStripMenuItem.Enabled = True
                DosageFormToolStripMenuItem.Enabled = True
                MedicalInformationsToolStripMenuItem.Enabled = True
                BinsToolStripMenuItem.Enabled = True
                ZonesToolStripMenuItem.Enabled = True
                ToolStripBtnProject.Enabled = True
                ProjectsToolStripMenuItem.Enabled = True
                EstimationsToolStripMenuItem.Enabled = True

            End If
            If pCurrentSecurity.Substring(37, 1) = 0 Then
                OrderTakingToolStripMenuItem.Enabled = False
            Else
                OrderTakingToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(41, 1) = 0 Then
                ProformaInvoiceToolStripMenuItem.Enabled = False
            Else
                ProformaInvoiceToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(45, 1) = 0 Then
                SaleOrderToolStripMenuItem.Enabled = False
            Else
                SaleOrderToolStripMenuItem.Enabled = True
            End If

            ' A single flag controls both warehouse transfer and the data collector.
            If pCurrentSecurity.Substring(49, 1) = 0 Then
                WarehouseTransferToolStripMenuItem.Enabled = False
                DataCollectorToolStripMenuItem.Enabled = False

            Else
                WarehouseTransferToolStripMenuItem.Enabled = True
                DataCollectorToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(53, 1) = 0 Then
                InventoryCountToolStripMenuItem.Enabled = False
            Else
                InventoryCountToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(57, 1) = 0 Then
                FormulasToolStripMenuItem.Enabled = False
            Else
                FormulasToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(61, 1) = 0 Then
                SuppliersToolStripMenuItem1.Enabled = False
            Else
                SuppliersToolStripMenuItem1.Enabled = True
            End If
            If pCurrentSecurity.Substring(65, 1) = 0 Then
                ClientsFileToolStripMenuItem.Enabled = False
                TitlesToolStripMenuItem.Enabled = False
            Else
                ClientsFileToolStripMenuItem.Enabled = True
                TitlesToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(69, 1) = 0 Then
                OrganizationToolStripMenuItem.Enabled = False
            Else
                OrganizationToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(77, 1) = 0 Then
                EmployeesToolStripMenuItem.Enabled = False
            Else
                EmployeesToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(81, 1) = 0 Then
                ExpensesToolStripMenuItem.Enabled = False
            Else
                ExpensesToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(85, 1) = 0 Then
                ListOfCollectionsToolStripMenuItem.Enabled = False
            Else
                ListOfCollectionsToolStripMenuItem.Enabled = True
            End If
            ' From 85 through 94 each consecutive position gates its own menu entry, with 90
            ' covering both inventory menus.
            If pCurrentSecurity.Substring(86, 1) = 0 Then
                StatementsToolStripMenuItem.Enabled = False
            Else
                StatementsToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(87, 1) = 0 Then
                ExportQBooksToolStripMenuItem.Enabled = False
            Else
                ExportQBooksToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(88, 1) = 0 Then
                ChangePriceToolStripMenuItem.Enabled = False
            Else
                ChangePriceToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(89, 1) = 0 Then
                SoftwareToolStripMenuItem.Enabled = False
            Else
                SoftwareToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(90, 1) = 0 Then
                InventoryToolStripMenuItem.Enabled = False
                InventoryDifferenceToolStripMenuItem.Enabled = False
            Else
                InventoryToolStripMenuItem.Enabled = True
                InventoryDifferenceToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(91, 1) = 0 Then
                LoyaltiCardsToolStripMenuItem.Enabled = False
            Else
                LoyaltiCardsToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(92, 1) = 0 Then
                GiftCardsToolStripMenuItem.Enabled = False
            Else
                GiftCardsToolStripMenuItem.Enabled = True
            End If

            If pCurrentSecurity.Substring(93, 1) = 0 Then
                VATReportToolStripMenuItem.Enabled = False
            Else
                VATReportToolStripMenuItem.Enabled = True
            End If
            If pCurrentSecurity.Substring(94, 1) = 0 Then
                SecurityToolStripMenuItem.Enabled = False
            Else
                SecurityToolStripMenuItem.Enabled = True
            End If
            ' The highest index read is 97, so the padded flag string must be at least 98
            ' characters long for these Substring calls to succeed.
            If pCurrentSecurity.Substring(97, 1) = 0 Then
                PreviousBalanceToolStripMenuItem.Enabled = False
            Else
                PreviousBalanceToolStripMenuItem.Enabled = True
            End If
        End If
        '=========Security Validation==========='

    End Function

    ''' <summary>
    ''' Shows a modal list of the stations in DTStations so that one station's configuration can be
    ''' copied, then reconfigures this PC. With no stations it falls back to the Configure form
    ''' instead.
    ''' </summary>
    Private Sub CreateTempFormCopyConfig(ByVal DTStations As DataTable)
        FormCopyConfig = New Form
        ' FormCopyConfig and cboStations are fields rather than locals because the click handlers
        ' below close the form and read the selected station through them. Each call replaces
        ' both.
        cboStations = New ComboBox
        FormCopyConfig.Size = (New Point(290, 70))
        FormCopyConfig.ControlBox = False
        FormCopyConfig.Icon = Nothing
        FormCopyConfig.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        FormCopyConfig.StartPosition = FormStartPosition.CenterScreen
        cboStations.DropDownStyle = ComboBoxStyle.DropDownList
        cboStations.Width = 120

        Dim lblCopyConfig = New Label
        With lblCopyConfig
            .Text = "Select name to copy all Configurations "
            .ForeColor = Color.Red
            .AutoSize = True
        End With

        Dim btnCopy = New Button
        btnCopy.Text = "Copy"
        Dim btnCancel = New Button
        btnCancel.Text = "Cancel"

        ' The combo shows StationName and carries StationNo as its value. The Copy handler reads
        ' .Text, so it passes the displayed name, not the number.
        cboStations.DataSource = DTStations
        cboStations.DisplayMember = "StationName"
        cboStations.ValueMember = "StationNo"

        If DTStations.Rows.Count Then
            Dim key = ""
            key = "1357924680"
            If key = "1357924680" Then
                With FormCopyConfig
                    .Controls.Add(lblCopyConfig)
                    lblCopyConfig.Location = New Point(5, 10)
                    .Controls.Add(cboStations)
                    cboStations.Location = New Point(5, 40)
                    .Controls.Add(btnCopy)
                    ' Buttons are chained to the right of the combo with 3-pixel gaps. With the
                    ' combo at x 5 and width 120, Copy lands at x 128; with the default 75-pixel
                    ' button width, Cancel lands at x 206.
                    btnCopy.Location = New Point(cboStations.Location.X + cboStations.Width + 3, cboStations.Location.Y)
                    .Controls.Add(btnCancel)
                    btnCancel.Location = New Point(btnCopy.Location.X + btnCopy.Width + 3, btnCopy.Location.Y)
                End With

                AddHandler btnCopy.Click, AddressOf btnCopyConfig_Click
                AddHandler btnCancel.Click, AddressOf btnCopyCancel_Click
                ' ShowDialog blocks until a handler closes the form. Dispose then releases it,
                ' because a form shown modally is not disposed when it closes.
                FormCopyConfig.ShowDialog(Me)
                FormCopyConfig.Dispose()

            Else
                MsgBox("Invalid Code!", MsgBoxStyle.Critical, "Attention")
            End If
            ' Runs after the chooser whether Copy or Cancel was pressed, so ReconfigureSoftware
            ' sees whatever configuration stands after that choice.
            ReconfigureSoftware(PcName)
        Else
            ' With no station to copy from, an admin is sent through Configure with its Close
            ' button disabled. Other users get a first configuration row inserted without any
            ' dialog.
            If pUserAdmin Then
                Configure.btnClose.Enabled = False
                Configure.ShowDialog(Me)
                Configure.Dispose()
            Else
                Configure.InsertFirstRowConfigure()
            End If
        End If
    End Sub

    Private Sub btnCopyConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes the selected station's display name and False to CopyPcConfiguration, then closes
        ' the chooser so that ShowDialog returns to the caller.
        Form1.CopyPcConfiguration(cboStations.Text, False)
        FormCopyConfig.Close()
    End Sub
    Private Sub btnCopyCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Cancel only closes the chooser; the caller still runs ReconfigureSoftware afterward.
        FormCopyConfig.Close()
    End Sub

End Class
