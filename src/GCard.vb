Imports System.Data.SqlClient

''' <summary>
''' The gift-card register (GCard): each card's number and the Amount it was issued for. Sales and
''' receipts paid by gift card (settlement type 8) raise its PayAmount; what is left to spend is
''' Amount less PayAmount.
''' </summary>
Public Class GCard
    Dim DT As New DataTable
    Dim DV As DataView

    Private Sub GCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is always placed at the top-left corner, then the grid is loaded.
        Me.Location = New Point(0, 0)
        FillGrid()
    End Sub

    Private Sub FillGrid()
        ' NULL Amount or PayAmount counts as 0, so a card issued for 50 with no PayAmount shows
        ' Used 0.00 and Rest 50.00. This form only ever writes PayAmount as 0, on insert.
        Dim DA As New SqlDataAdapter("SELECT CardNo AS 'Card No', COALESCE(Amount, 0) AS Amount, COALESCE(PayAmount, 0) AS Used, " & _
                                     "       COALESCE(Amount, 0) - COALESCE(PayAmount, 0) AS Rest FROM GCard ORDER BY CardNo ", objConn)
        Try
            ' Clearing first makes a reload replace the rows instead of appending them. Fill opens
            ' and closes objConn itself when it is closed.
            DT.Clear() : DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' A new view is bound on every reload, and the column formatting below is then applied to
        ' the grid's columns.
        DV = New DataView(DT)
        grdCards.DataSource = DV
        For Each strName As String In New String() {"Amount", "Used", "Rest"}
            grdCards.Columns(strName).DefaultCellStyle.Format = "n2"
            grdCards.Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' With no cards there is nothing to modify or delete.
        btnModify.Enabled = DT.Rows.Count <> 0
        btnDelete.Enabled = DT.Rows.Count <> 0
        ShowPosition()
    End Sub

    Private Sub ShowPosition()
        ' The grid has no current row when it is empty. The boxes are blanked so that a card shown
        ' earlier does not stay on screen.
        If grdCards.CurrentRow Is Nothing Then
            txtCardNo.Text = "" : txtAmount.Text = "" : txtPayAmount.Text = "" : txtRest.Text = ""
            Exit Sub
        End If
        With grdCards.CurrentRow
            ' The cell names are the column aliases from FillGrid's query.
            txtCardNo.Text = .Cells("Card No").Value
            txtAmount.Text = CDec(.Cells("Amount").Value).ToString("n2")
            txtPayAmount.Text = CDec(.Cells("Used").Value).ToString("n2")
            txtRest.Text = CDec(.Cells("Rest").Value).ToString("n2")
        End With
    End Sub

    ''' <summary>
    ''' Selects the card's row in the list and shows it.
    ''' </summary>
    Private Sub FindCard(ByVal intCardNo As Integer)
        For Each row As DataGridViewRow In grdCards.Rows
            If row.Cells("Card No").Value = intCardNo Then
                ' Setting CurrentCell moves the current row and raises SelectionChanged.
                grdCards.CurrentCell = row.Cells(0)
                Exit For
            End If
        Next
        ' Runs whether or not a row matched, so the boxes always show whichever row is current.
        ShowPosition()
    End Sub

    Private Sub grdCards_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCards.SelectionChanged
        ' The button captions serve as the edit-mode flag. While either reads Save, moving in the
        ' grid must not overwrite the boxes being edited.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then ShowPosition()
    End Sub

    ''' <summary>
    ''' Used by both New and Modify. Only Amount becomes editable, the grid is locked so the edited
    ''' card stays current, and Close becomes Cancel.
    ''' </summary>
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        txtAmount.ReadOnly = Not blnEdit
        grdCards.Enabled = Not blnEdit
        btnDelete.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        ' The first click enters entry mode. The second click, with the caption Save, validates
        ' the input and inserts.
        If btnNew.Text = "&New" Then
            txtCardNo.Text = "" : txtAmount.Text = "0.00" : txtPayAmount.Text = "0.00" : txtRest.Text = "0.00"
            txtCardNo.ReadOnly = False
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableButtons(True)
            txtCardNo.Focus()
            Exit Sub
        End If
        ' IsNumeric accepts decimals, which CInt then rounds, so a Card No of 12.7 is stored as
        ' 13.
        If Not IsNumeric(txtCardNo.Text) OrElse Not IsNumeric(txtAmount.Text) Then
            MsgBox("Invalid Card No or Amount", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        Dim cmd As New SqlCommand("INSERT INTO GCard (CardNo, Amount, PayAmount) VALUES (@CardNo, @Amount, 0) ", objConn)
        cmd.Parameters.AddWithValue("@CardNo", CInt(txtCardNo.Text))
        cmd.Parameters.AddWithValue("@Amount", CDec(txtAmount.Text))
        ' On failure the form stays in Save mode with the typed values, so the entry can be
        ' corrected and saved again.
        If ExecuteCard(cmd) = False Then Exit Sub
        InsertLog(Me.Name, "New Gift Card: " & txtCardNo.Text & " Amount: " & txtAmount.Text, False)
        txtCardNo.ReadOnly = True
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        ' Same two-click pattern as New. Card No stays read-only here, so only Amount can change.
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If Not IsNumeric(txtAmount.Text) Then
            MsgBox("Invalid Amount", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        ' PayAmount is left as it is, so Rest shifts by exactly the change in Amount.
        Dim cmd As New SqlCommand("UPDATE GCard SET Amount = @Amount WHERE CardNo = @CardNo ", objConn)
        cmd.Parameters.AddWithValue("@CardNo", CInt(txtCardNo.Text))
        cmd.Parameters.AddWithValue("@Amount", CDec(txtAmount.Text))
        If ExecuteCard(cmd) = False Then Exit Sub
        InsertLog(Me.Name, "Modify Gift Card: " & txtCardNo.Text & " Amount: " & txtAmount.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The text is empty when no card is shown.
        If txtCardNo.Text = "" Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim cmd As New SqlCommand("DELETE FROM GCard WHERE CardNo = @CardNo ", objConn)
        cmd.Parameters.AddWithValue("@CardNo", CInt(txtCardNo.Text))
        If ExecuteCard(cmd) = False Then Exit Sub
        InsertLog(Me.Name, "Delete Gift Card: " & txtCardNo.Text & " Amount: " & txtAmount.Text, False)
        FillGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The caption reads Close only when no edit is pending. Otherwise it means Cancel: both
        ' buttons reset and the reload discards the typed values.
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        txtCardNo.ReadOnly = True
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub EndEdit()
        ' Val returns 0 for empty text, so cancelling a New before typing a number makes FindCard
        ' look for card 0.
        Dim intCardNo As Integer = Val(txtCardNo.Text)
        btnNew.Enabled = True
        EnableButtons(False)
        ' The reload must come before FindCard so that a newly inserted card is in the grid.
        FillGrid()
        FindCard(intCardNo)
    End Sub

    ''' <summary>
    ''' False when the statement fails, e.g. a card number already issued.
    ''' </summary>
    Private Function ExecuteCard(ByVal cmd As SqlCommand) As Boolean
        Dim blnDone As Boolean = False
        ' The connection is opened only for this one statement and closed afterwards, so
        ' FillGrid's adapter finds it closed again.
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            ' Reached only when the statement ran without a SqlException.
            blnDone = True
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        Return blnDone
    End Function

End Class
