Imports System.Data.SqlClient

''' <summary>
''' Document picker shared by the document forms. pFormName chooses the documents listed and
''' pProdNumber holds the caller's current document as "No/Year" (or "No"), which is selected on
''' opening. The chosen document goes back in pInvNo and pInvYear (and Journal.JournalRef for
''' journal vouchers); Close leaves both Nothing, which the callers' Find routines skip.
''' </summary>
Public Class SaleList

    ''' <summary>
    ''' Holds the whole result of the load query; the grid is bound through DV rather than to DT
    ''' directly, so the search box can filter it.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    ''' <summary>
    ''' Stays Nothing when pFormName matches no case, and txtSearch_TextChanged checks for that
    ''' before filtering.
    ''' </summary>
    Dim DV As DataView

    Private Sub SaleList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so a form closed without a selection, by any means, hands back
        ' Nothing rather than the previous pick.
        pInvNo = Nothing : pInvYear = Nothing

        Dim strSql As String = ""
        ' Every query aliases its columns to No, Year, Date and Name, plus Reference, Total or Ref
        ' where it has them. The grid setup, the search filter and SelectDocument address those
        ' names. Inventory has no Total, and only Journal has Ref.
        Select Case pFormName
            Case "Sale", "CreditNote"
                If pFormName = "Sale" Then lblTitle.Text = "Sales" Else lblTitle.Text = "Credit Notes"
                ' COALESCE treats a NULL IsReturn as 0, so old rows without the flag are listed as
                ' sales, never as credit notes.
                strSql = "SELECT BillNo AS No, BillYear AS Year, BillDate AS Date, ClientName AS Name, BillRef AS Reference, BillTotalTtc AS Total " & _
                         "FROM BillTitle WHERE COALESCE(IsReturn,0) = @IsReturn "
            Case "Purchase"
                lblTitle.Text = "Purchases"
                strSql = "SELECT a.ComNo AS No, a.ComYear AS Year, a.ComDate AS Date, b.SupName AS Name, a.ComRef AS Reference, a.ComTotalTtc AS Total " & _
                         "FROM ComTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo "
            Case "Return"
                lblTitle.Text = "Returns"
                strSql = "SELECT a.RetNo AS No, a.RetYear AS Year, a.RetDate AS Date, b.SupName AS Name, a.RetRef AS Reference, a.RetTotalTtc AS Total " & _
                         "FROM RetTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo "
            Case "Receipt"
                lblTitle.Text = "Receipts"
                strSql = "SELECT RecNo AS No, RecYear AS Year, RecDate AS Date, ClientName AS Name, RecReference AS Reference, RecTotal AS Total " & _
                         "FROM RecTitle "
            Case "Payment"
                lblTitle.Text = "Payments"
                strSql = "SELECT PayNo AS No, PayYear AS Year, PayDate AS Date, PayTo AS Name, PayReference AS Reference, PayTotal AS Total " & _
                         "FROM PayTitle "
            Case "Expenses"
                lblTitle.Text = "Expenses"
                strSql = "SELECT ExpNo AS No, ExpYear AS Year, ExpDate AS Date, SelectName AS Name, ExpReference AS Reference, ExpTotal AS Total " & _
                         "FROM ExpTitle "
            Case "BankInOut"
                lblTitle.Text = "Bank Transactions"
                ' One transaction spans several Checks rows, so rows are grouped by number and
                ' year, amounts are summed, and MAX picks one date, bank and reference. Rows whose
                ' TrsNo or TrsYear is 0 or NULL are left out.
                strSql = "SELECT a.TrsNo AS No, a.TrsYear AS Year, MAX(a.CheckDateSent) AS Date, MAX(b.BankName) AS Name, MAX(a.TrsRef) AS Reference, SUM(a.TrsAmount) AS Total " & _
                         "FROM Checks a LEFT OUTER JOIN Banks b ON a.BankNo = b.BankNo " & _
                         "WHERE COALESCE(a.TrsNo,0) <> 0 AND COALESCE(a.TrsYear,0) <> 0 " & _
                         "GROUP BY a.TrsNo, a.TrsYear "
            Case "Consignment"
                lblTitle.Text = "Consignments"
                strSql = "SELECT a.ConsNo AS No, a.ConsYear AS Year, a.ConsDate AS Date, b.WareName AS Name, '' AS Reference, a.ConsTotal AS Total " & _
                         "FROM ConsTitle a LEFT OUTER JOIN Warehouse b ON a.WareNo2 = b.WareNo "
            Case "Delivery"
                lblTitle.Text = "Deliveries"
                strSql = "SELECT DelNo AS No, DelYear AS Year, DelDate AS Date, ClientName1 AS Name, DelReference AS Reference, TotalTHT AS Total " & _
                         "FROM DelTitle "
            Case "DeliveryNote"
                lblTitle.Text = "Delivery Notes"
                strSql = "SELECT DeliveryNoteNo AS No, DeliveryNoteYear AS Year, DeliveryNoteDate AS Date, ClientName AS Name, Remarks AS Reference, DeliveryNoteTotalTtc AS Total " & _
                         "FROM DeliveryNoteTitle "
            Case "Inventory"
                lblTitle.Text = "Inventories"
                strSql = "SELECT a.InvNo AS No, a.InvYear AS Year, a.InvDate AS Date, b.WareName AS Name, a.InvRef AS Reference " & _
                         "FROM InvTitle a LEFT OUTER JOIN Warehouse b ON a.InvWareNo = b.WareNo "
            Case "Journal"
                lblTitle.Text = "Journal Vouchers"
                strSql = "SELECT JnvNo AS No, JnvYear AS Year, COALESCE(JnvRef,0) AS Ref, JnvDate AS Date, JnvRemark AS Name, JnvReference AS Reference " & _
                         "FROM JnvTitle "
            Case "Proforma"
                lblTitle.Text = "Proformas"
                strSql = "SELECT ProformaNo AS No, ProformaYear AS Year, ProformaDate AS Date, ClientName AS Name, Remarks AS Reference, ProformaTotalTtc AS Total " & _
                         "FROM ProformaTitle "
            Case "Transfer"
                lblTitle.Text = "Transfers"
                strSql = "SELECT a.TrsNo AS No, a.TrsYear AS Year, a.TrsDate AS Date, b.WareName AS Name, a.TrsRef AS Reference, a.TrsTotal AS Total " & _
                         "FROM TrsTitle a LEFT OUTER JOIN Warehouse b ON a.WareNo2 = b.WareNo "
            Case "Test"
                lblTitle.Text = "Tests"
                strSql = "SELECT TestNo AS No, TestYear AS Year, TestDate AS Date, ClientName AS Name, InvRef AS Reference, TestTotalTtc AS Total " & _
                         "FROM TestTitle "
            Case "Orders"
                lblTitle.Text = "Orders"
                ' Orders have no year column, so the year comes from the latest line date. Name
                ' shows the target warehouse with an "Internal: " prefix when IsInternal is 1, and
                ' the supplier otherwise. Total is the summed quantity, not an amount.
                strSql = "SELECT a.OrderNo AS No, YEAR(MAX(a.Date)) AS Year, MAX(a.Date) AS Date, MAX(CASE WHEN COALESCE(a.IsInternal,0) = 1 THEN 'Internal: ' + c.WareName ELSE b.SupName END) AS Name, '' AS Reference, SUM(a.Qty) AS Total " & _
                         "FROM Orders a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo LEFT OUTER JOIN Warehouse c ON a.TWareNo = c.WareNo " & _
                         "GROUP BY a.OrderNo "
        End Select
        ' An unknown form name leaves strSql empty, so the grid stays unbound and DV stays
        ' Nothing.
        If strSql = "" Then Exit Sub

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Each query ends in a space, so the ORDER BY can be appended. Newest first is the
                ' order SelectCurrentDocument relies on when only a number is given.
                .CommandText = strSql & "ORDER BY Year DESC, No DESC "
                ' Added for every form, but only the Sale and CreditNote queries reference it.
                ' Credit notes get 1 and all other forms get 0.
                .Parameters.AddWithValue("@IsReturn", IIf(pFormName = "CreditNote", 1, 0))
            End With
            Try
                ' On a SqlException, only the message is shown; DT keeps whatever it held before.
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        DV = New DataView(DT)
        With grd
            .DataSource = DV
            ' No, Year and Date appear in every query, so they are sized unconditionally. The
            ' optional Ref and Total columns are checked with Contains first.
            .Columns("No").FillWeight = 40
            .Columns("Year").FillWeight = 40
            With .Columns("Date")
                .FillWeight = 60
                .DefaultCellStyle.Format = "dd/MM/yyyy"
            End With
            If .Columns.Contains("Ref") Then .Columns("Ref").FillWeight = 30
            If .Columns.Contains("Total") Then
                With .Columns("Total")
                    .FillWeight = 70
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
        End With
        ' Counted after binding, and refreshed again after each filter change.
        lblTotItems.Text = "Total Items: " & grd.RowCount.ToString("n0")

        SelectCurrentDocument()
    End Sub

    ''' <summary>
    ''' Selects the caller's document, given as "No/Year" or as "No" alone (then the latest year
    ''' with that number, since the list runs newest first).
    ''' </summary>
    Private Sub SelectCurrentDocument()
        ' Empty or Nothing means the caller had no current document, so nothing is preselected.
        If pProdNumber Is Nothing OrElse pProdNumber = "" Then Exit Sub
        ' A value with no slash gives a single part. The year test is then skipped, and the first
        ' matching number wins.
        Dim strParts() As String = pProdNumber.Split("/"c)
        For i As Integer = 0 To grd.RowCount - 1
            ' Both sides are compared as text, so the number must be written exactly as the grid
            ' shows it.
            If grd.Rows(i).Cells("No").Value.ToString = strParts(0) AndAlso _
               (strParts.Length < 2 OrElse grd.Rows(i).Cells("Year").Value.ToString = strParts(1)) Then
                ' Setting CurrentCell both selects the row and makes it the row SelectDocument
                ' will read if the user confirms straight away.
                grd.CurrentCell = grd.Rows(i).Cells("No")
                Exit For
            End If
        Next
    End Sub

    Private Sub SelectDocument()
        ' No current row means the list is empty or filtered to nothing. The form stays open and
        ' the outputs stay Nothing.
        If grd.CurrentRow Is Nothing Then Exit Sub
        pInvNo = grd.CurrentRow.Cells("No").Value
        pInvYear = grd.CurrentRow.Cells("Year").Value
        ' Guarded by form name because the Ref column exists only in the Journal query.
        If pFormName = "Journal" Then Journal.JournalRef = grd.CurrentRow.Cells("Ref").Value
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SelectDocument()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the header row gives index -1 and is ignored.
        If e.RowIndex >= 0 Then SelectDocument()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' OK, double-click and Enter all end in SelectDocument, which closes the form.
        If e.KeyCode = Keys.Enter Then e.Handled = True : SelectDocument()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If DV Is Nothing Then Exit Sub
        ' Single quotes are doubled so that a name such as O'Brien still forms a valid filter
        ' literal.
        Dim strText As String = txtSearch.Text.Replace("'", "''")
        ' A wildcard or bracket typed inside the text makes the filter invalid; it is ignored and the
        ' previous filter stays.
        Try
            ' No is numeric, so it is converted to text and matched as a prefix. Name and
            ' Reference match anywhere. Typing 12 keeps No 12, 120 and 125, plus any name or
            ' reference containing 12.
            DV.RowFilter = "CONVERT(No, 'System.String') LIKE '" & strText & "%' OR Name LIKE '%" & strText & "%' OR Reference LIKE '%" & strText & "%'"
        Catch ex As Exception
        End Try
        ' Updated even when the filter was rejected, so it reflects the rows actually shown.
        lblTotItems.Text = "Total Items: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Clears any value that SelectDocument has not set, so the caller sees no selection.
        pInvNo = Nothing : pInvYear = Nothing
        Me.Close()
    End Sub
End Class
