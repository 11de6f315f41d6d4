' Lets the user count cash by denomination and saves or passes on the total. On load, the grid is
' filled with the L.L. and U.S. denominations from the Money table, each followed by an editable
' quantity column. Every edit recomputes both currency totals. Save then acts on the shared
' pFormName. "Close Shift" and "Close Cash" need a second user's password (pOtherUser) and write
' the L.L. total and its difference from the Cash form's figures through objConn. "DayStart"
' copies the total into the Cash form and recomputes that form's totals.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class Money
    ''' <summary>
    ''' DA and DT hold the denomination list that the grid binds to on load.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DA2 As New SqlDataAdapter
    Dim DA3 As New SqlDataAdapter
    Dim DA4 As New SqlDataAdapter
    Dim DA8 As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DT2 As New DataTable
    Dim DT3 As New DataTable
    Dim DT4 As New DataTable
    Dim DT8 As New DataTable

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Escape is routed through btnClose so that it closes the form the same way the button
        ' does, while all other keys keep their default handling.
        If keyData = Keys.Escape Then
            ' Close the Form
            btnClose.PerformClick()
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function
    Private Sub Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTotLL.Text = "0.00"
        txtTotUS.Text = "0.00"
        DT.Clear()
        ' The query returns zero in each Qty column so that every denomination starts with no
        ' count. The second quantity alias has a trailing space so that the two columns get
        ' different names.
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select Amount1 AS 'L.L.', 0 AS Qty, Amount2 AS 'U.S.' , 0 AS 'Qty '  FROM Money "
            End With
            .Fill(DT)
            grdMoney.DataSource = DT
            With grdMoney
                ' Column setup runs only when the Money table returned rows. Columns 0 and 2 are
                ' read-only denominations, and columns 1 and 3 are the quantities the user types.
                If .RowCount <> 0 Then
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    With .Columns(0)
                        .ReadOnly = True
                        .Width = 120
                        .DefaultCellStyle.Format = "n0"
                    End With
                    .Columns(1).Width = 50
                    With .Columns(2)
                        .ReadOnly = True
                        .Width = 120
                        .DefaultCellStyle.Format = "n0"
                    End With
                    .Columns(3).Width = 50
                End If
            End With
        End With
    End Sub

    Private Sub grdMoney_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMoney.CellValueChanged
        Dim T1 As Double = 0.0
        Dim T2 As Double = 0.0
        ' Each total is the sum of denomination times quantity, with a null quantity counted as 0.
        ' For example, 1,000 × 5 plus 5,000 × 2 gives 15,000, shown as "15,000.00".
        For i = 0 To grdMoney.RowCount - 1
            T1 += (grdMoney.Rows(i).Cells(0).Value * If(IsDBNull(grdMoney.Rows(i).Cells(1).Value), 0, grdMoney.Rows(i).Cells(1).Value))
            T2 += (grdMoney.Rows(i).Cells(2).Value * If(IsDBNull(grdMoney.Rows(i).Cells(3).Value), 0, grdMoney.Rows(i).Cells(3).Value))
        Next
        txtTotLL.Text = CDec(T1).ToString("n2")
        txtTotUS.Text = CDec(T2).ToString("n2")
    End Sub

    ''' <summary>
    ''' Handling this event with no code keeps the grid from showing its default error dialog when a
    ''' typed quantity can't be stored.
    ''' </summary>
    Private Sub grdMoney_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdMoney.DataError
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The L.L. cash Cash computes for the day (its total of currency 1; 0 when it has none), which
    ''' the count is compared with.
    ''' </summary>
    Private Function CashTotalLL() As Decimal
        ' Reads the Cash form's DTCashTot as it currently stands and adds only the rows whose
        ' CurrNo is 1.
        For Each DR As DataRow In Cash.DTCashTot.Select("CurrNo = 1")
            CashTotalLL += DR("Amount")
        Next
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Only the L.L. total is saved in each branch. The U.S. total is display only.
        If pFormName = "Close Shift" Then
            If txtTotLL.Text <> 0 Then
                ' The password dialog sets pOtherUser. A value of 0 means no second user
                ' confirmed, and then nothing is written.
                UserPassword.ShowDialog(Me)
                UserPassword.Dispose()
                If pOtherUser <> 0 Then
                    Dim cmd As New SqlCommand
                    With cmd
                        .Connection = objConn

                        .CommandText = "INSERT INTO CashMov (Type, Date, EmpNo1, EmpNo2, Amount, Differences, Description) " & _
                                       "VALUES('Shift', @Date, @EmpNo1, @EmpNo2, @Amount, @Diff, 'Close Shift') "
                        With .Parameters
                            .AddWithValue("@Date", Now)
                            .AddWithValue("@EmpNo1", pCurrentUser)
                            .AddWithValue("@EmpNo2", pOtherUser)
                            .AddWithValue("@Amount", Convert.ToDecimal(txtTotLL.Text))
                            ' The difference is the counted amount minus the cash Cash computes.
                            ' For example, 1,000,000 counted against 1,050,000 expected gives -50,000.
                            .AddWithValue("@Diff", Convert.ToDecimal(txtTotLL.Text) - CashTotalLL())
                        End With

                        ' The form closes only when the insert succeeds. On failure the message is
                        ' shown and the form stays open so the count can be saved again.
                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                            Me.Close()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        objConn.Close()
                    End With
                End If
            Else
                MsgBox("You Have To Add Amount First")
            End If
        ElseIf pFormName = "Close Cash" Then
            If txtTotLL.Text <> 0 Then
                UserPassword.ShowDialog(Me)
                UserPassword.Dispose()
                If pOtherUser <> 0 Then
                    Dim cmd As New SqlCommand
                    With cmd
                        .Connection = objConn

                        ' Both statements run as one batch with shared parameters. @Date1 is the
                        ' picker's date without its time, which matches the day's Cash row, while
                        ' @Date keeps the full value for the movement record.
                        .CommandText = "UPDATE Cash SET EndAmount = @Amount, Differences = @Diff, Closed = 1 WHERE Date = @Date1 ; " & _
                                       "INSERT INTO CashMov (Type, Date, EmpNo1, EmpNo2, Amount, Differences, Description) " & _
                                       "VALUES('Close Cash', @Date, @EmpNo1, @EmpNo2, @Amount, @Diff, 'Close Cash') "
                        With .Parameters
                            .AddWithValue("@Date1", Cash.DateTimePicker1.Value.Date)
                            .AddWithValue("@Date", Cash.DateTimePicker1.Value)
                            .AddWithValue("@EmpNo1", pCurrentUser)
                            .AddWithValue("@EmpNo2", pOtherUser)
                            .AddWithValue("@Amount", Convert.ToDecimal(txtTotLL.Text))
                            .AddWithValue("@Diff", Convert.ToDecimal(txtTotLL.Text) - CashTotalLL())
                        End With

                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                            Me.Close()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        objConn.Close()
                    End With
                End If
            Else
                MsgBox("You Have To Add Amount First")
            End If
        ElseIf pFormName = "DayStart" Then
            ' Sets the Cash form's start amount. Its cash total becomes start + sales + receipts,
            ' and its grand total becomes cash total + deposit − (withdrawal + payments + bank).
            ' For example, 100 + 50 + 25 = 175, and 175 + 10 − (20 + 5 + 15) = 145.
            If RbtnStart.Checked = True Then
                Cash.txtStartDay.Text = Me.txtTotLL.Text
                Cash.txtCashTot.Text = (Convert.ToDecimal(Cash.txtStartDay.Text) + Convert.ToDecimal(Cash.txtSales.Text) + Convert.ToDecimal(Cash.txtReceipts.Text)).ToString("n2")
                Cash.txtGrTotal.Text = ((Convert.ToDecimal(Cash.txtCashTot.Text) + Convert.ToDecimal(Cash.txtDeposit.Text)) - (Convert.ToDecimal(Cash.txtWithdrawal.Text) + Convert.ToDecimal(Cash.txtPayments.Text) + Convert.ToDecimal(Cash.txtBank.Text))).ToString("n2")
            End If
            ' The form closes even when RbtnStart is unchecked, so nothing is copied in that case.
            Me.Close()
        End If

    End Sub
End Class
