Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The post-all-as-journal button is usable only while automatic accounting is checked.
    ''' </summary>
    Private Sub ckAutoAccounting_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckAutoAccounting.CheckedChanged
        ' The handler runs only when the check state changes, so it does not set the button before
        ' the first change.
        If ckAutoAccounting.Checked = True Then
            btnSaveAllAsJournal.Enabled = True
        Else
            btnSaveAllAsJournal.Enabled = False
        End If
    End Sub

    Private Sub btnLabelConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLabelConfig.Click
        ' MdiParent is set before Show so the form opens inside the main window. Select brings it
        ' forward if it is already open.
        BarcodeCustom.MdiParent = MainMenu
        BarcodeCustom.Show()
        BarcodeCustom.Select()
    End Sub

    ''' <summary>
    ''' Opens the UpdateSale dialog only when the code matches the fixed value checked below. A
    ''' mismatch shows no message, so the click simply does nothing.
    ''' </summary>
    Private Sub btnChangeSaleNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChangeSaleNumber.Click
        ' Starts empty so the variable has a defined value. One of the two branches below always
        ' overwrites it before the comparison.
        Dim strUserInput As String = ""
        ' Admins skip the prompt by getting the same value the check below accepts.
        If AlvetraClass.pUserAdmin Then
            strUserInput = "1357924680"
        Else
            strUserInput = InputBox("Please enter security code to start the restore operation.", "Security Code")
        End If
        ' A cancelled InputBox returns an empty string and fails this check, so nothing happens.
        If strUserInput = "1357924680" Then
            ' ShowDialog(Me) makes this form the owner and blocks here until the dialog closes, so
            ' the Dispose below never runs while the dialog is still open.
            UpdateSale.ShowDialog(Me)
            ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
            ' dialog returns.
            UpdateSale.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Posting all transactions as journal vouchers passes three gates in order: a Yes/No
    ''' confirmation, then the security code (skipped for admins), then SaveAllTrsAsJournal. That
    ''' call runs directly on this thread.
    ''' </summary>
    Private Sub btnSaveAllTrsAsJournal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveAllTrsAsJournal.Click
        Dim strUserInput As String
        ' Answering No ends the handler at once, before any code prompt or button change.
        If MessageBox.Show("Are You Sure You Want To Save All Transactions AS Journal Voucher?", "Save All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            strUserInput = ""
            If AlvetraClass.pUserAdmin Then
                strUserInput = "1357924680"
            Else
                strUserInput = InputBox("Please enter security code to start the operation.", "Security Code")
            End If
            ' Unlike the renumbering button, a wrong or cancelled code here shows a message.
            If strUserInput = "1357924680" Then
                ' The start button stays disabled and the stop button is shown for the whole run.
                ' Both are restored once SaveAllTrsAsJournal returns.
                btnSaveAllTrsAsJournal.Enabled = False
                ' The stop button is enabled and shown only around the call below. The lines after
                ' the call disable and hide it again.
                btnStopSaveAllJournal.Enabled = True
                btnStopSaveAllJournal.Visible = True
                ' Tag is reset to 0 both before and after the run, so each run starts from 0.
                btnStopSaveAllJournal.Tag = 0
                ' Runs synchronously. If it throws, the restoring lines below are skipped, and the
                ' buttons stay in their running state with Tag still 0.
                SaveAllTrsAsJournal()
                btnSaveAllTrsAsJournal.Enabled = True
                btnStopSaveAllJournal.Enabled = False
                btnStopSaveAllJournal.Visible = False
                btnStopSaveAllJournal.Tag = 0
            Else
                ' Any mismatch reaches this line, including the empty string from a cancelled
                ' prompt. The buttons are not touched on this path.
                MsgBox("Invalid security code")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a sub-account to ChartAcc for each supplier, client, employee, bank, bank account and
    ''' partner that has none yet. It then links each bank account under its bank and recomputes
    ''' SubAccMap for every account. Returns True if the batch finishes without a SqlException, and
    ''' False after showing the error.
    ''' </summary>
    Private Function CreateAllThirdParty() As Boolean
        ' The work is one T-SQL batch run as a single command, in this order: read the parent
        ' accounts, insert the missing sub-accounts, set SubAccNo on bank-account rows, then
        ' update SubAccMap on the whole chart.
        Dim sqlSupdr As SqlCommand = New SqlCommand
        With sqlSupdr
            ' The command uses the shared connection, which this function opens just before
            ' ExecuteNonQuery and closes right after it.
            .Connection = AlvetraClass.objConn
            ' Timeout is 1000 seconds, because the batch reads every entity table and rewrites
            ' SubAccMap on the whole chart.
            .CommandTimeout = 1000
            ' Each entity kind's parent comes from the AccConfig debit or credit account of one
            ' TrsNo; for example, the credit account of TrsNo 1 is the supplier parent. The new
            ' AccNo is the parent AccNo followed by the entity number, so parent "401" and SupNo 7
            ' give "4017". AccRef is the type digit followed by the number, so supplier 7 gets 17
            ' and VAT supplier 7 gets 77. Rows whose AccNo already exists are skipped, so
            ' rerunning inserts only new entities. New AccIds continue from the old maximum (or
            ' from 1 on an empty chart), in TypeId order.
            .CommandText = "DECLARE @MxAccId int " & _
                                "DECLARE @SupAccNo varchar(100) DECLARE @SupSubAccId int DECLARE @SupAccTypeNo int " & _
                                " DECLARE @CliAccNo varchar(100) DECLARE @CliSubAccId int DECLARE @CliAccTypeNo int" & _
                                " DECLARE @CashAccNo varchar(100) DECLARE @CashSubAccId int DECLARE @CashAccTypeNo int " & _
                                " DECLARE @EmpAccNo varchar(100) DECLARE @EmpSubAccId int DECLARE @EmpAccTypeNo int " & _
                                " DECLARE @BankAccNo varchar(100) DECLARE @BankSubAccId int DECLARE @BankAccTypeNo int " & _
                                " DECLARE @PartAccNo varchar(100) DECLARE @PartSubAccId int DECLARE @PartAccTypeNo int " & _
                                " DECLARE @SupAccNoVAT varchar(100) DECLARE @SupSubAccIdVAT int DECLARE @SupAccTypeNoVAT int " & _
                                " DECLARE @CliAccNoVAT varchar(100) DECLARE @CliSubAccIdVAT int DECLARE @CliAccTypeNoVAT int " & _
                                " SELECT @MxAccId = MAX(AccId) FROM ChartAcc" & _
                                " SELECT @SupAccNo = AccNo, @SupSubAccId = AccId, @SupAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT CreditAccId FROM AccConfig WHERE TrsNo = 1); " & _
                                " SELECT @CliAccNo = AccNo, @CliSubAccId = AccId, @CliAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT DebitAccId FROM AccConfig WHERE TrsNo = 12); " & _
                                "SELECT @CashAccNo = AccNo, @CashSubAccId = AccId, @CashAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT DebitAccId FROM AccConfig WHERE TrsNo = 9); " & _
                                "SELECT @EmpAccNo = AccNo, @EmpSubAccId = AccId, @EmpAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT DebitAccId FROM AccConfig WHERE TrsNo = 19); " & _
                                "SELECT @BankAccNo = AccNo, @BankSubAccId = AccId, @BankAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT DebitAccId FROM AccConfig WHERE TrsNo = 18); " & _
                                "SELECT @PartAccNo = AccNo, @PartSubAccId = AccId, @PartAccTypeNo = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT CreditAccId FROM AccConfig WHERE TrsNo = 21); " & _
                                "SELECT @SupAccNoVAT = AccNo, @SupSubAccIdVAT = AccId, @SupAccTypeNoVAT = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT CreditAccId FROM AccConfig WHERE TrsNo = 3); " & _
                                " SELECT @CliAccNoVAT = AccNo, @CliSubAccIdVAT = AccId, @CliAccTypeNoVAT = AccTypeNo FROM ChartAcc WHERE AccId = (SELECT DebitAccId FROM AccConfig WHERE TrsNo = 14); " & _
                                " WITH vSupCliEmp AS ( " & _
                                "    SELECT 1 AS TypeId, @SupAccTypeNo AS AccTypeNo, @SupAccNo+LTRIM(STR(SupNo)) AS AccNo, " & _
                                "           SupName AS AccName, 1 AS IsSubAcc, @SupSubAccId AS SubAccNo, '' AS AccDesc, FinancialNo AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SupNo))) AS AccRef " & _
                                "    FROM Suppliers " & _
                                " UNION ALL " & _
                                "    SELECT 2 AS TypeId, (CASE WHEN ClientNo = 1 THEN @CashAccTypeNo ELSE @CliAccTypeNo END) AS AccTypeNo, (CASE WHEN ClientNo = 1 THEN @CashAccNo ELSE @CliAccNo END)+LTRIM(STR(ClientNo)) AS AccNo, " & _
                                "           ClientName AS AccName, 1 AS IsSubAcc, (CASE WHEN ClientNo = 1 THEN @CashSubAccId ELSE @CliSubAccId END) AS SubAccNo, '' AS AccDesc, FinancialNo AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                                "          GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(2))+LTRIM(STR(ClientNo))) AS AccRef " & _
                                "    FROM Clients " & _
                                "    WHERE ClientNo <> 1 " & _
                                " UNION ALL " & _
                                "    SELECT 3 AS TypeId, @EmpAccTypeNo AS AccTypeNo, @EmpAccNo+LTRIM(STR(EmpNo)) AS AccNo, " & _
                                "           EmpName AS AccName, 1 AS IsSubAcc, @EmpSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                                "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(3))+LTRIM(STR(EmpNo))) AS AccRef " & _
                                "    FROM Employees " & _
                                " UNION ALL " & _
                                "    SELECT 4 AS TypeId, @BankAccTypeNo AS AccTypeNo, @BankAccNo+LTRIM(STR(BankNo)) AS AccNo, " & _
                                "           BankName AS AccName, 1 AS IsSubAcc, @BankSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                                "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(BankNo))) AS AccRef " & _
                                "    FROM Banks " & _
                                " UNION ALL " & _
                                "    SELECT 5 AS TypeId, @BankAccTypeNo AS AccTypeNo, @BankAccNo+LTRIM(STR(BankNo))+LTRIM(STR(AccNo)) AS AccNo, " & _
                                "           AccNumber AS AccName, 1 AS IsSubAcc, @BankSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, AccCurrency AS AccCurrNo, " & _
                                "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef " & _
                                "    FROM BankAcc " & _
                                " UNION ALL " & _
                                "    SELECT 6 AS TypeId, @PartAccTypeNo AS AccTypeNo, @PartAccNo+LTRIM(STR(PartNo)) AS AccNo, " & _
                                "           PartName AS AccName, 1 AS IsSubAcc, @PartSubAccId AS SubAccNo, '' AS AccDesc, '' AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                                "           GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(6))+LTRIM(STR(PartNo))) AS AccRef " & _
                                "    FROM tbPartners " & _
                                "    WHERE PartNo <> 0 " & _
                                " UNION ALL " & _
                                "    SELECT 7 AS TypeId, @SupAccTypeNoVAT AS AccTypeNo, @SupAccNoVAT+LTRIM(STR(SupNo)) AS AccNo, " & _
                                "           SupName AS AccName, 1 AS IsSubAcc, @SupSubAccIdVAT AS SubAccNo, '' AS AccDesc, FinancialNo AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(7))+LTRIM(STR(SupNo))) AS AccRef " & _
                                "    FROM Suppliers " & _
                                " UNION ALL " & _
                                "    SELECT 8 AS TypeId, (CASE WHEN ClientNo = 1 THEN @CashAccTypeNo ELSE @CliAccTypeNoVAT END) AS AccTypeNo, (CASE WHEN ClientNo = 1 THEN @CashAccNo ELSE @CliAccNoVAT END)+LTRIM(STR(ClientNo)) AS AccNo, " & _
                                "           ClientName AS AccName, 1 AS IsSubAcc, (CASE WHEN ClientNo = 1 THEN @CashSubAccId ELSE @CliSubAccIdVAT END) AS SubAccNo, '' AS AccDesc, FinancialNo AS AccNote, 0.00 AS OpenBalance, 1 AS AccCurrNo, " & _
                                "          GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(8))+LTRIM(STR(ClientNo))) AS AccRef " & _
                                "    FROM Clients " & _
                                "    WHERE ClientNo <> 1) " & _
                                " INSERT INTO ChartAcc (AccId, AccTypeNo, AccNo, AccName, IsSubAcc, SubAccNo, AccDesc, AccNote, OpenBalance, AccCurrNo, OpenBalDate, AccInactive, SubAccMap, AccRef) " & _
                                "SELECT ROW_NUMBER() OVER (ORDER BY a.TypeId)+ COALESCE(@MxAccId,0) AS AccId, a.AccTypeNo, a.AccNo, a.AccName, a.IsSubAcc, a.SubAccNo, a.AccDesc, a.AccNote, a.OpenBalance, a.AccCurrNo, a.OpenBalDate, a.AccInactive, a.SubAccMap, a.AccRef " & _
                                "FROM vSupCliEmp a LEFT OUTER JOIN ChartAcc b ON a.AccNo = b.AccNo " & _
                                "WHERE b.AccId IS NULL; " & _
                                " UPDATE ChartAcc SET SubAccNo = b.SubAccNo " & _
                                "FROM ChartAcc a INNER JOIN " & _
                                "     (SELECT a.AccId, b.AccId AS SubAccNo " & _
                                "      FROM (SELECT a.AccId, a.AccRef, b.BankNo FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef, BankNo FROM BankAcc) b ON a.AccRef = b.AccRef) a " & _
                                "      INNER JOIN " & _
                                "           (SELECT a.AccId, a.AccRef FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(BankNo))) AS AccRef FROM Banks) b ON a.AccRef = b.AccRef) b " & _
                                "      ON CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(a.BankNo))) = b.AccRef) b ON a.AccId = b.AccId; " & _
                                " UPDATE ChartAcc SET SubAccMap = b.SubAccMap FROM ChartAcc a LEFT OUTER JOIN (SELECT AccId, dbo.fnGetAccIdTreeMap(AccId) AS SubAccMap FROM ChartAcc) b ON a.AccId = b.AccId; " & _
                                " "
            ' The shared connection must be closed on entry, since Open throws on a connection
            ' that is already open.
            AlvetraClass.objConn.Open()
            ' No explicit transaction is opened, so an error in a later statement does not undo
            ' rows that an earlier statement already inserted.
            Try
                .ExecuteNonQuery()
                ' Assigning to the function name sets the return value without leaving the
                ' function, so the connection is still closed below.
                CreateAllThirdParty = True
            Catch sException As SqlException
                ' LineNumber is the line inside the SQL batch where the error was raised. In that
                ' case the function returns False.
                MsgBox(sException.Message & ControlChars.NewLine & sException.LineNumber)
                CreateAllThirdParty = False
            End Try
            ' Reached after success and after a SqlException. Any other exception type skips this
            ' line and leaves the shared connection open.
            AlvetraClass.objConn.Close()
        End With
    End Function

End Class
