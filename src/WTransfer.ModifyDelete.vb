Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

#Region "Modify and delete"
    ''' <summary>
    ''' Takes the saved transfer's stock movement back: the quantities return to the source
    ''' warehouse (the lines record WareNo1) and leave the destination intWareNo2. objConn must be
    ''' open; cmd carries @TrsNo and @TrsYear.
    ''' </summary>
    Private Sub ReverseTransferQty(ByVal cmd As SqlCommand, ByVal intWareNo1 As Integer, ByVal intWareNo2 As Integer)
        ' The three steps must run in this order. "+" is applied while the lines still carry their
        ' saved warehouse. The lines are then pointed at intWareNo2 for the "-" step. At the end
        ' they are set back to intWareNo1. Nothing wraps these steps in a transaction. A failed
        ' UPDATE is reported and the next step still runs.
        UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+", True)
        ' intWareNo2 is an Integer, so only a number can be concatenated into the SQL text.
        cmd.CommandText = "UPDATE TrsDetails SET WareNo = " & intWareNo2 & " WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show("Error T2/1 " & ex.Message)
        End Try
        UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "-", True)
        ' Puts the lines back on the source warehouse, the state the saved transfer's lines are
        ' stored in.
        cmd.CommandText = "UPDATE TrsDetails SET WareNo = " & intWareNo1 & " WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show("Error T2/2 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same button has two stages. With the text "&amp;Modify" it loads the saved transfer for
    ''' editing. With the text "&amp;Save" it checks the input, takes back the old stock movement,
    ''' rewrites the header and lines, applies the new movement and rebuilds the journal.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            ' A positive result from CheckInvoiceNetwork stops the edit before anything is copied.
            If CheckInvoiceNetwork("Transfer", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, "") > 0 Then Exit Sub
            ' Clears this station's working lines first, so the copy below does not mix with
            ' leftover lines.
            EmptyTrsDetailTemp()
            ' The saved lines are copied into this station's working lines.
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                ' The working lines are keyed by StationId. ProdNote goes into the Treatment
                ' column here and returns to ProdNote when the lines are saved.
                .CommandText = "INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, Treatment) " & _
                               "SELECT TrsNo, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, @StationId, Siz, Col, PriceId, ProdNote " & _
                               "FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
                .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
                .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)
                ' PcName & "Transfer" is the station key. The save step reuses the same value to
                ' find these lines again.
                .Parameters.AddWithValue("@StationId", PcName & "Transfer")
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error T2/3 " & ex.Message)
                End Try
                objConn.Close()
            End With
            ' The warehouses of the saved transfer, for taking its movement back at save time.
            WrNo1 = DTTitle.Rows(objCurrencyManager.Position)("WareNo1")
            WrNo2 = DTTitle.Rows(objCurrencyManager.Position)("WareNo2")

            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()
            ' The warehouse list is refilled before SelectedValue is set, so that value can be
            ' found in the list.
            FillandCboWare2(True)
            cboWare2.SelectedValue = WrNo2
            FillDetailsTemp()
            AddGrdDataRowNew()
            Exit Sub
        End If

        ' A date on or before pLockDate is refused. A date equal to the lock date is therefore
        ' rejected too.
        If txtTrsDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " + vbCrLf + _
            "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If
        ' A SelectedValue of 0 means no destination warehouse is chosen.
        If cboWare2.SelectedValue = 0 Then
            MsgBox("You need to select Warehouse!", MsgBoxStyle.Information, "Transfer")
            Exit Sub
        End If
        ' ValidateControls returns True when a batch number is missing, so True stops the save
        ' here.
        If ValidateControls(False) Then Exit Sub
        ' CDbl throws on non-numeric text. A zero item count stops the save before any database
        ' change.
        If CDbl(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
            Exit Sub
        End If

        ' All parameters are bound once. Every CommandText set on DBCmd below, and the UPDATEs in
        ' ReverseTransferQty, read from this one collection.
        Dim DBCmd As New SqlCommand
        With DBCmd
            .Connection = objConn
            With .Parameters
                .AddWithValue("@TrsNo", txtInvNo.Text)
                .AddWithValue("@TrsYear", txtInvYear.Text)
                .AddWithValue("@TrsDate", txtTrsDate.Value)
                .AddWithValue("@TrsLowRate", txtRate.Text)
                .AddWithValue("@TrsCurrency", cboCurrency.SelectedValue)
                .AddWithValue("@TrsTotal", Convert.ToDecimal(txtTotal.Text))
                .AddWithValue("@TrsTotalVat", Convert.ToDecimal(txtTotalVat.Text))
                .AddWithValue("@TrsTotalTtc", Convert.ToDecimal(txtTotalTtc.Text))
                .AddWithValue("@TrsTotalWithVat", Convert.ToDecimal(txtTotalWithVat.Text))
                .AddWithValue("@StationId", PcName & "Transfer")
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@WareNo1", cboWare1.SelectedValue)
                .AddWithValue("@WareNo2", cboWare2.SelectedValue)
                .AddWithValue("@TrsNote", txtNote.Text)
                ' TWareNo comes from the first row of pDTConfig.
                .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                .AddWithValue("@RequestEmpNo", cboEmp.SelectedValue)
                .AddWithValue("@OrderNo", txtOrderNo.Text)
            End With
            ' Opened here because ReverseTransferQty needs an open connection and does not open
            ' one itself.
            objConn.Open()
            ' Must run before the DELETE below, because the reversal works through the lines still
            ' stored in TrsDetails.
            ReverseTransferQty(DBCmd, WrNo1, WrNo2)

            ' This batch rewrites the header, removes the old lines, and stamps this station's
            ' working lines with the transfer number and year ready for the insert.
            .CommandText = "UPDATE TrsTitle SET TrsDate = @TrsDate, TrsCurrency = @TrsCurrency, TrsLowRate = @TrsLowRate, TrsTotal = @TrsTotal, EmpNo = @EmpNo, " & _
                           "WareNo1 = @WareNo1, WareNo2 = @WareNo2, TrsNote = @TrsNote, TrsTotalVat = @TrsTotalVat, TrsTotalTtc = @TrsTotalTtc, " & _
                           "TrsTotalWithVat = @TrsTotalWithVat, RequestEmpNo = @RequestEmpNo, OrderNo = @OrderNo WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; " & _
                           "DELETE FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; " & _
                           "UPDATE BillDetailsTemp SET BillNo = @TrsNo, BillYear = @TrsYear WHERE StationId = @StationId ; "
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error T2/4 " & ex.Message)
            End Try
            ' Confirm and return flags start at 0. The destination and TWareNo are written on
            ' every line from the parameters.
            .CommandText = "INSERT INTO TrsDetails (TrsNo, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, TrsConfirm, TrsReturn, " & _
                "PriceId, WareNo2, TWareNo, TInvNo, TInvYear, ProdNote) SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, " & _
                "StationId, Siz, Col, 0 AS TrsConfirm, 0 AS TrsReturn, PriceId, @WareNo2 AS WareNo2, @TWareNo AS TWareNo, BillNo AS TInvNo, BillYear AS TInvYear, " & _
                "Treatment AS ProdNote FROM BillDetailsTemp WHERE StationId = @StationId; "
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error T2/5 " & ex.Message)
            End Try

            ' The new lines move the stock as a new transfer does.
            UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "-", True)
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo2 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error T2/6 " & ex.Message)
            End Try
            UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+", True)
            ' Runs while the lines still point at the destination warehouse. The next batch then
            ' moves them back to @WareNo1.
            InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)
            ' The stored lines end up on the source warehouse, and this station's working lines
            ' are removed.
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; " & _
                           "DELETE FROM BillDetailsTemp WHERE StationId = @StationId "
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error T2/7 " & ex.Message)
            End Try
            ' Closed before SaveInvAsJournal, which opens objConn itself and would fail on an open
            ' connection.
            objConn.Close()
        End With
        ' Apostrophes are stripped from the warehouse names before they go into the log text.
        InsertLog(Me.Name, "Edit Warehouse Transfer: " + txtInvNo.Text + "/" + txtInvYear.Text + " Date: " + _
        txtTrsDate.Value.Date + " From: " + cboWare1.Text.Replace("'", "") + " To: " + cboWare2.Text.Replace("'", "") + " Total: " + txtTotalTtc.Text + "  " + cboCurrency.Text, False)
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)

        ' The position is kept because FillTitles reloads the list. It is restored afterwards so
        ' the edited transfer stays on screen.
        Dim intPosition As Integer = objCurrencyManager.Position
        btnModify.Text = "&Modify"
        btnModify.Image = My.Resources.Modif
        btnClose.Text = "&Close"
        btnNew.Enabled = True
        DisableButtons()
        FillandCboWare2(False)
        FillTitles()
        objCurrencyManager.Position = intPosition
        ShowPosition()
        FillDetails()
    End Sub

    ''' <summary>
    ''' Deletes the shown transfer. The order is: journal first, then the stock reversal, then the
    ''' header and lines.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckConnection() = False Then Exit Sub
        If objCurrencyManager.Count = 0 Then Exit Sub
        If CheckInvoiceNetwork("Transfer", "BillDetailsTemp", "BillNo", txtInvNo.Text, "BillYear", txtInvYear.Text, "") > 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' After the delete the form shows the previous record. The value is clamped to 0 so
        ' deleting the first record shows the new first one.
        Dim intPosition As Integer = objCurrencyManager.Position - 1
        If intPosition < 0 Then intPosition = 0

        ' Must run while the TrsTitle row still exists. The batch finds @JnvRef from that row, and
        ' once the row is gone the journal deletes match nothing. With True it only deletes.
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, True)
        Dim DBCmd As New SqlCommand
        With DBCmd
            .Connection = objConn
            .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
            .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)
            objConn.Open()
            ' The warehouses come from the header row on screen, read before the header is
            ' deleted.
            ReverseTransferQty(DBCmd, DTTitle.Rows(objCurrencyManager.Position)("WareNo1"), DTTitle.Rows(objCurrencyManager.Position)("WareNo2"))
            .CommandText = "DELETE FROM TrsTitle WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; " & _
                           "DELETE FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; "
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error T3/1 " & ex.Message)
            End Try
            objConn.Close()
        End With
        InsertLog(Me.Name, "Delete Warehouse Transfer: " + txtInvNo.Text + "/" + txtInvYear.Text + " Date: " + _
        txtTrsDate.Value.Date + " From: " + cboWare1.Text.Replace("'", "") + " To: " + cboWare2.Text.Replace("'", "") + " Total: " + txtTotalTtc.Text + "  " + cboCurrency.Text, False)

        FillTitles()
        ' When no transfers are left, the status strip entry is removed and the form closes
        ' instead of showing an empty record.
        If DTTitle.Rows.Count = 0 Then
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MTrs)
            Me.Close()
            Exit Sub
        End If
        objCurrencyManager.Position = intPosition
        ShowPosition()
        FillDetails()
    End Sub

    ''' <summary>
    ''' In edit mode the button reads "&amp;Cancel" and throws away the working lines. Otherwise it
    ''' closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' Clears the station's working lines. Nothing was written to TrsTitle or TrsDetails
            ' before saving, so the saved transfer stays as it was.
            EmptyTrsDetailTemp()
            ' True clears the batch error icon left from a failed save attempt.
            ValidateControls(True)
            btnClose.Text = "&Close"
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnNew.Enabled = True
            btnModify.Enabled = True
            DisableButtons()
            FillandCboWare2(False)
            ' When no saved transfer exists to show, the form closes.
            If DTTitle.Rows.Count = 0 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MTrs)
                Me.Close()
                Exit Sub
            End If
            ' Shows the current record again in place of the edited values.
            ShowPosition()
            FillDetails()
        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MTrs)
            Me.Close()
        End If
    End Sub
#End Region

#Region "Browse"
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' CurrencyManager keeps Position within 0 to Count-1, so the move buttons cannot go past
        ' either end.
        objCurrencyManager.Position = 0
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' Count-1 is the last record.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

    ''' <summary>
    ''' The shown transfer is set into pFormName and pProdNumber before the list dialog opens.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Transfer"
        pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        ' Val returns 0 for text that does not start with a number, so empty pInvNo and pInvYear
        ' give FindTransfer 0 and 0.
        FindTransfer(CInt(Val(pInvNo)), CInt(Val(pInvYear)))
    End Sub
#End Region

#Region "Header"
    ''' <summary>
    ''' A new currency takes its latest rate, and the working lines are priced again in it.
    ''' </summary>
    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        ' Only in edit mode. While browsing, the combo box changes with the record and must not
        ' reprice anything.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            lblLL1.Text = cboCurrency.Text
            lblLL2.Text = cboCurrency.Text
            lblLL3.Text = cboCurrency.Text
            ' The rate box is filled before UpdateCostSale and CalculateTotals run.
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            UpdateCostSale()
            CalculateTotals()
        End If
    End Sub

    ''' <summary>
    ''' Left and Right move focus to the neighbouring fields: the date to the left, the destination
    ''' warehouse to the right.
    ''' </summary>
    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Left Then
            txtTrsDate.Focus()
        ElseIf e.KeyCode = Keys.Right Then
            cboWare2.Focus()
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Typed characters are ignored; Enter moves on.
        e.Handled = True
        If e.KeyChar = Chr(Keys.Enter) Then cboWare2.Focus()
    End Sub

    ''' <summary>
    ''' Transfers are numbered per year, so a new transfer is numbered again for the date chosen.
    ''' </summary>
    Private Sub txtTrsDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrsDate.ValueChanged
        ' Only a new transfer is renumbered. An edited transfer keeps its number and year even if
        ' its date moves to another year.
        If btnNew.Text = "&Save" Then
            ' The next number is taken from TrsTitle for the year of the chosen date.
            txtInvNo.Text = FillInvAutoNbr("TrsTitle", "TrsNo", "TrsYear", txtTrsDate.Value.Year, objConn, "")
            txtInvYear.Text = txtTrsDate.Value.Year
        End If
    End Sub

    Private Sub txtTrsDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrsDate.KeyPress
        ' Enter skips the currency box when it is hidden or disabled and goes straight to the
        ' destination warehouse.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            If cboCurrency.Enabled And cboCurrency.Visible Then cboCurrency.Focus() Else cboWare2.Focus()
        End If
    End Sub
#End Region

End Class
