' Shows and edits the payment terms of one invoice, identified by InvNo, InvYear and InvTypeNo. On
' load, the terms are read into DTDetails through DADetails and bound to grd. The Modify button
' switches the form into edit mode, where cell edits keep Percent with Amount and Date with Days
' in step, and refresh the totals label. Saving checks the descriptions, then replaces all stored
' terms of the invoice inside one transaction. The button's caption is the mode flag the grid
' handlers check, and UpdateGrid stops their own cell writes from re-entering the change handler.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing
Imports MultiLibrary

Public Class PayTerms

    ''' <summary>
    ''' The caller must set the invoice fields before the form loads, because the Load handler runs
    ''' FillDetails, which reads the key and InvDate.
    ''' </summary>
    Public InvNo As Integer
    Public InvYear As Integer
    Public InvTypeNo As Integer
    Public InvCurrNo As Integer
    ''' <summary>
    ''' An InvAmount of zero turns off the Percent/Amount conversion in grd_CellValueChanged, which
    ''' divides by it.
    ''' </summary>
    Public InvAmount As Decimal = 0
    Public InvDate As Date

    Dim DADetails As New SqlDataAdapter
    Dim DTDetails As New DataTable

    ''' <summary>
    ''' Cleared while a handler writes a cell itself, so the CellValueChanged and CellClick handlers
    ''' return at once instead of reacting to that write.
    ''' </summary>
    Dim UpdateGrid As Boolean = True
    ''' <summary>
    ''' Set only after a commit in SaveData; btnModify_Click stays in edit mode while it is False.
    ''' </summary>
    Dim SaveOk As Boolean = False

    Public Const PurchaseId = 1
    Public Const SaleId = 2

    ''' <summary>
    ''' Builds a fresh select command on each call and refills DTDetails. Days is not stored but
    ''' computed by the query as the day count from InvDate to each PayDate, negative for dates
    ''' before the invoice. A SqlException is only shown, and the table is left as the failed fill
    ''' left it.
    ''' </summary>
    Private Sub FillDetails()

        With DADetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT a.PayDesc AS Description, a.PayPer AS 'Percent', a.PayAmount AS Amount, " & _
                                "       a.CurrNo, b.CurrSymb AS Currency, a.PayDate AS Date, " & _
                                "datediff(day, @InvDate, a.PayDate) AS Days " & _
                                "FROM   PayTerms a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                                "WHERE  a.InvNo = @InvNo AND a.InvYear = @InvYear AND a.InvTypeNo = @InvTypeNo "
                .Parameters.AddWithValue("@InvNo", InvNo)
                .Parameters.AddWithValue("@InvYear", InvYear)
                .Parameters.AddWithValue("@InvTypeNo", InvTypeNo)
                .Parameters.AddWithValue("@InvDate", InvDate)
            End With

            ' Cleared first so a repeated fill does not append the same terms again.
            DTDetails.Clear()
            Try
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        Call CalculateTotals()
    End Sub

    Private Sub AddNewGrdRow()
        Dim newRow As DataRow

        DTDetails.AcceptChanges()

        newRow = DTDetails.NewRow()
        newRow("Description") = ""
        newRow("Percent") = 0
        ' A new row starts with today's date and the days from the invoice date; CurrNo comes
        ' from the invoice currency.
        newRow("Date") = Now.Date
        newRow("Days") = DateDiff(DateInterval.Day, InvDate, Now.Date)
        newRow("Amount") = 0
        newRow("CurrNo") = InvCurrNo
        newRow("Currency") = ""
        DTDetails.Rows.Add(newRow)

        ' Selects the Description cell of the grid's current row so entry starts in that column.
        grd.CurrentRow.Cells("Description").Selected = True
    End Sub

    ''' <summary>
    ''' Binds the grid to DTDetails and lays out columns by name, so it can run only after a fill
    ''' has created those columns.
    ''' </summary>
    Private Sub ArrangeColumns()
        With grd
            Dim w As Integer

            .DataSource = DTDetails

            ' The delete button column is named grdBtnDel, which grd_CellClick compares against.
            AlvetraClass.AddBtnColumns(grd, grd.ColumnCount, "grdBtnDel", "", "x", 20)

            ' Description takes the width left after 40 and the fixed columns: for a grid 600
            ' wide, 600 - 40 - 50 - 80 - 50 - 90 leaves 290.
            w = .Width - 40

            With .Columns("Percent")
                .HeaderText = "Percent%"
                .Width = 50
                w -= 50
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            With .Columns("Date")
                .Width = 80
                w -= 80
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "MM/dd/yyyy"
            End With

            With .Columns("Days")
                .Width = 50
                w -= 50
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n0"
            End With

            With .Columns("Amount")
                .Width = 90
                w -= 90
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"
            End With

            .Columns("Description").Width = w

            ' CurrNo and Currency stay in the table for saving but are hidden from the user.
            .Columns("CurrNo").Visible = False
            .Columns("Currency").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Sums Days, Percent and Amount over every row, with blank rows adding zero, and writes the
    ''' three totals into lblTotal. It runs after each fill and each handled cell change.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim i As Integer
        Dim days As Integer = 0
        Dim percent As Decimal = 0
        Dim amount As Decimal = 0

        With DTDetails
            For i = 0 To .Rows.Count - 1
                days += .Rows(i).Item("Days")
                percent += .Rows(i).Item("Percent")
                amount += .Rows(i).Item("Amount")
            Next
        End With

        lblTotal.Text = "Total             Percent: " & percent.ToString("n2") & "%              " & _
                        "Amount: " & amount.ToString("n2") & "             Days: " & days
    End Sub

    ''' <summary>
    ''' Stops at the first row with an empty Description, shows one message and returns False. An
    ''' empty table passes.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        Dim i As Integer
        Dim errorcontrol As Boolean = True

        With DTDetails
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Item("Description") = "" Then
                    MsgBox("Description can not be empty")
                    errorcontrol = False
                    Exit For
                End If
            Next
        End With

        Return errorcontrol
    End Function

    ''' <summary>
    ''' Replaces the stored terms instead of updating them. One transaction deletes every PayTerms
    ''' row for the invoice key, then inserts each row of DTDetails that has a Description. Days is
    ''' not written, because FillDetails derives it again from PayDate.
    ''' </summary>
    Private Sub SaveData()
        Dim i As Integer

        Dim DCpayterms As New SqlCommand
        Dim trans As SqlTransaction
        SaveOk = False

        ' Delete Payterms

        With DCpayterms
            .Connection = AlvetraClass.objConn
            AlvetraClass.objConn.Open()
            ' The delete and all inserts share this transaction, so nothing is committed until the
            ' last insert has run.
            trans = AlvetraClass.objConn.BeginTransaction()
            .Transaction = trans
            .CommandText = "DELETE FROM PayTerms " & _
                           "WHERE InvNo = @InvNo AND InvYear = @InvYear AND InvTypeNo = @InvTypeNo; "
            With .Parameters
                .AddWithValue("@InvNo", InvNo)
                .AddWithValue("@InvYear", InvYear)
                .AddWithValue("@InvTypeNo", InvTypeNo)
            End With

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
        End With

        With DTDetails
            .AcceptChanges()
            Dim DCitems As New SqlCommand
            For i = 0 To .Rows.Count - 1
                ' Rows with an empty Description are skipped.
                If .Rows(i).Item("Description") <> "" Then
                    With DCitems
                        .Connection = AlvetraClass.objConn
                        .Transaction = trans
                        .CommandText = "INSERT INTO PayTerms (InvNo, InvYear, InvTypeNo, PayDesc, PayPer, PayDate, " & _
                                       "PayAmount, CurrNo) " & _
                                       "              VALUES (@InvNo, @InvYear, @InvTypeNo, @PayDesc, @PayPer, @PayDate, " & _
                                       "@PayAmount, @CurrNo) "
                        With .Parameters
                            ' The one command is reused for every row, so its parameters are
                            ' cleared before each row's values are added.
                            .Clear()
                            .AddWithValue("@InvNo", InvNo)
                            .AddWithValue("@InvYear", InvYear)
                            .AddWithValue("@InvTypeNo", InvTypeNo)
                            .AddWithValue("@PayDesc", DTDetails.Rows(i).Item("Description"))
                            .AddWithValue("@PayPer", DTDetails.Rows(i).Item("Percent"))
                            .AddWithValue("@PayDate", DTDetails.Rows(i).Item("Date"))
                            .AddWithValue("@PayAmount", DTDetails.Rows(i).Item("Amount"))
                            .AddWithValue("@CurrNo", DTDetails.Rows(i).Item("CurrNo"))
                        End With

                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            ' A failed insert is reported and closing the connection rolls back
                            ' the whole save, so the stored terms are kept as they were.
                            MsgBox(ex.Message)
                            AlvetraClass.objConn.Close()
                            Exit Sub
                        End Try
                    End With
                End If
            Next
        End With

        ' SaveOk turns True only after the commit; any early exit above leaves it False.
        trans.Commit()
        AlvetraClass.objConn.Close()
        SaveOk = True
    End Sub

    ''' <summary>
    ''' The button caption doubles as the mode: "&amp;Modify" means read-only and "&amp;Save" means
    ''' editing. Entering edit mode unlocks the grid and adds a blank row. Leaving it requires
    ''' ValidateSave and a successful SaveData; otherwise the form stays in edit mode.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Resources.Save
            btnClose.Text = "&Cancel"
            grd.ReadOnly = False

            ' With no rows shown, the table is cleared before the first blank row is added.
            If grd.RowCount = 0 Then DTDetails.Clear()
            Call AddNewGrdRow()

        Else
            If Not ValidateSave() Then Exit Sub

            Call SaveData()
            If Not SaveOk Then Exit Sub

            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Resources.Modif
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            grd.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, keeps the DataGridView from showing its default
    ''' error dialog when a typed value cannot be stored in the bound column.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub

    Private Sub grd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown

        'when the user push ENTER or DownArrow:
        '       - if is the last row and has not null Description, add a new row

        If btnModify.Text = "&Save" AndAlso ((e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down)) Then

            With grd
                If .RowCount = 0 Then Exit Sub

                ' Requiring a Description on the last row means repeated Enter or Down on a blank
                ' last row adds nothing more.
                If .CurrentRow.Index = .RowCount - 1 AndAlso .CurrentRow.Cells("Description").Value <> "" Then
                    Call AddNewGrdRow()
                End If
            End With

        End If
    End Sub

    Private Sub grd_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick

        ' if grd-button Delete clicked...

        If btnModify.Text = "&Save" Then

            If Not UpdateGrid Then Exit Sub

            With grd
                If .RowCount = 0 Then Exit Sub

                ' Only a click in the grdBtnDel column deletes, and the table's changes are
                ' accepted afterwards.
                If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then
                    If Not .CurrentRow.IsNewRow Then RemoveRowInGrd(.CurrentRow)
                    DTDetails.AcceptChanges()
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Keeps the paired columns in step using InvAmount and InvDate. Each write to the partner cell
    ''' fires this handler again while the current cell is unchanged, so UpdateGrid is cleared
    ''' around the write. Without that guard, the Percent and Amount branches would keep recomputing
    ''' each other.
    ''' </summary>
    Private Sub grd_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged

        ' if % or Amount changed, update Amount o %

        If btnModify.Text = "&Save" Then

            If Not UpdateGrid Then Exit Sub

            With grd
                If .Columns(.CurrentCell.ColumnIndex).Name = "Percent" Then
                    If InvAmount <> 0 Then
                        UpdateGrid = False
                        ' Amount is Percent of InvAmount: with InvAmount 1000 and Percent 30, 1000
                        ' - (1000 * 70) / 100 gives 300.
                        .CurrentRow.Cells("Amount").Value = InvAmount - ((InvAmount * (100 - .CurrentRow.Cells("Percent").Value)) / 100)
                        UpdateGrid = True
                    End If

                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Amount" Then
                    If InvAmount <> 0 Then
                        UpdateGrid = False
                        ' This is the inverse: with InvAmount 1000 and Amount 250, 100 - ((1000 -
                        ' 250) * 100) / 1000 gives 25 percent.
                        .CurrentRow.Cells("Percent").Value = 100 - (((InvAmount - .CurrentRow.Cells("Amount").Value) * 100) / InvAmount)
                        UpdateGrid = True
                    End If

                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Date" Then
                    ' Date and Days are kept in step whatever InvAmount is.
                    UpdateGrid = False
                    ' Days counts from InvDate, so a date ten days after the invoice gives 10 and
                    ' one before it gives a negative number.
                    .CurrentRow.Cells("Days").Value = DateDiff(DateInterval.Day, InvDate, .CurrentRow.Cells("Date").Value)
                    UpdateGrid = True

                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Days" Then
                    UpdateGrid = False
                    ' This is the reverse: Days 30 sets Date to InvDate plus 30 days.
                    .CurrentRow.Cells("Date").Value = DateAdd(DateInterval.Day, .CurrentRow.Cells("Days").Value, InvDate)
                    UpdateGrid = True
                End If

                Call CalculateTotals()

            End With

        End If

    End Sub

    Private Sub PayTerms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillDetails()
        ' With no columns after the fill, as when the query failed, editing is disabled and the
        ' layout is skipped, since ArrangeColumns looks columns up by name.
        If DTDetails.Columns.Count = 0 Then
            btnModify.Enabled = False
            Exit Sub
        End If
        Call ArrangeColumns()
    End Sub

End Class
