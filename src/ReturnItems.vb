Imports System.Data.SqlClient

''' <summary>
''' Lines of a purchase (pIntComNo/pIntComYear) to send back to the supplier. The ticked lines
''' and their quantities become this station's return lines in BillDetailsTemp, numbered as the
''' next return, and pFormName "OpenNewReturn" tells Purchase to open Returns on them.
''' </summary>
Public Class ReturnItems

    ''' <summary>
    ''' The purchase to return from, read in Load, so both must be set before the form is shown.
    ''' </summary>
    Public pIntComNo As Integer
    Public pIntComYear As Integer

    ''' <summary>
    ''' DT is the grid's data source for the life of the form, and btnOk reads the ticks and
    ''' quantities back from it.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable

    Private Sub ReturnItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = "Return Items of Purchase " & pIntComNo & "/" & pIntComYear

        ' Every line starts unticked with Return Qty equal to the purchased quantity, so ticking a
        ' line unedited returns all of it. A line with no Stock row gets a null Description. The
        ' PriceId lookup takes the smallest match, or 0 when no lot matches, and treats two null
        ' expiries as equal.
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The lot's PriceId comes from Items, the lot a return takes its quantity from.
                .CommandText = "SELECT CONVERT(bit,0) AS 'Select', a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, " & _
                               "       a.Quantity AS 'Return Qty', a.ExpDate AS Expiry, a.Cost, a.Discount, a.Vat, a.Sale, a.WareNo, a.Siz, a.Col, " & _
                               "       COALESCE((SELECT MIN(c.PriceId) FROM Items c WHERE c.IteNo = a.ProdNumber AND c.IteWare = a.WareNo " & _
                               "                 AND COALESCE(c.IteExpdate,0) = COALESCE(a.ExpDate,0) AND c.IteSiz = a.Siz AND c.IteCol = a.Col),0) AS PriceId " & _
                               "FROM   ComDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE  a.ComNo = @ComNo AND a.ComYear = @ComYear " & _
                               "ORDER BY a.Id "
                .Parameters.AddWithValue("@ComNo", pIntComNo)
                .Parameters.AddWithValue("@ComYear", pIntComYear)
            End With
            ' On a SqlException the message is shown and the grid binds an empty table.
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With grd
            .DataSource = DT
            ' Columns are generated from DT at binding, so they exist only after DataSource is
            ' set. Only Select and Return Qty are left editable.
            For Each col As DataGridViewColumn In .Columns
                col.ReadOnly = True
            Next
            .Columns("Select").ReadOnly = False
            .Columns("Select").HeaderText = ""
            .Columns("Select").FillWeight = 20
            .Columns("Return Qty").ReadOnly = False
            .Columns("Description").FillWeight = 250
            .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
            .Columns("Cost").DefaultCellStyle.Format = "n2"
            ' These columns stay in DT although hidden, because btnOk copies them into the return
            ' lines.
            For Each strCol As String In New String() {"Discount", "Vat", "Sale", "WareNo", "Siz", "Col", "PriceId"}
                .Columns(strCol).Visible = False
            Next
        End With
        lblTotItems.Text = "Total Items: " & DT.Rows.Count.ToString("n0")
    End Sub

    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        ' Typing a return quantity ticks its line.
        If e.RowIndex >= 0 AndAlso grd.Columns(e.ColumnIndex).Name = "Return Qty" Then
            ' Setting Select raises CellValueChanged again, but for the Select column, so the name
            ' check stops it there.
            grd.Rows(e.RowIndex).Cells("Select").Value = True
        End If
    End Sub

    Private Sub grd_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.CurrentCellDirtyStateChanged
        ' A tick is committed at once instead of when the cell is left.
        If grd.IsCurrentCellDirty AndAlso grd.Columns(grd.CurrentCell.ColumnIndex).Name = "Select" Then
            grd.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' The empty handler keeps the grid from showing its own error dialog, for example when text
    ''' that is not a number is typed into Return Qty.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The ticks typed last are committed to the table before it is read.
        grd.EndEdit()
        Me.BindingContext(DT).EndCurrentEdit()
        Dim drSelected() As DataRow = DT.Select("[Select] = True")
        If drSelected.Length = 0 Then
            MsgBox("Please select the items to return", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        For Each dr As DataRow In drSelected
            ' Each ticked line needs a quantity above 0 and not above the purchased Qty: with Qty
            ' 5, 5 passes and 0 or 6 are refused. The first failing line stops the save before
            ' anything is written.
            If IsDBNull(dr("Return Qty")) OrElse dr("Return Qty") <= 0 OrElse dr("Return Qty") > dr("Qty") Then
                MsgBox("Return quantity of " & dr("Description") & " must be between 0 and " & CDec(dr("Qty")).ToString("n2"), MsgBoxStyle.Information, "Attention")
                Exit Sub
            End If
        Next

        ' The lines take the number Returns gives its new return, so Returns loads them as its
        ' own.
        Dim intRetYear As Integer = Now.Year
        Dim intRetNo As Integer = FillInvAutoNbr("RetTitle", "RetNo", "RetYear", intRetYear, objConn, "")

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The connection is opened here and closed on each way out below.
            objConn.Open()
            ' This station's earlier return lines are removed first, so the table holds only the
            ' lines of this return. The key PcName & "Return" keeps other stations' lines apart.
            .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId "
            .Parameters.AddWithValue("@StationId", PcName & "Return")
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try

            ' Each line is inserted in its own transaction. UPDLOCK and HOLDLOCK keep the read of
            ' MAX(Id) locked until commit, so two stations cannot take the same Id: with 41 as the
            ' highest Id, this line gets 42. XACT_ABORT rolls the statement back on any error.
            .CommandText = "SET XACT_ABORT ON DECLARE @IntId int " & _
                           "BEGIN BEGIN TRAN SET @IntId = (SELECT COALESCE(MAX(Id), 0)+1 AS Id From BillDetailsTemp WITH (UPDLOCK, HOLDLOCK)) " & _
                           "INSERT INTO BillDetailsTemp " & _
                           "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId) " & _
                           "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Quantity, @ExpDate, @Discount, @Cost, @Sale, @Vat, @WareNo, @IntId, @StationId, @Siz, @Col, @PriceId) " & _
                           "COMMIT TRAN END "
            For Each dr As DataRow In drSelected
                With .Parameters
                    ' The command is reused, so the previous line's parameters are dropped before
                    ' the new ones are added.
                    .Clear()
                    .AddWithValue("@BillNo", intRetNo)
                    .AddWithValue("@BillYear", intRetYear)
                    .AddWithValue("@BillType", "Out")
                    .AddWithValue("@ProdNumber", dr("Code"))
                    .AddWithValue("@Quantity", dr("Return Qty"))
                    .AddWithValue("@ExpDate", dr("Expiry"))
                    .AddWithValue("@Discount", dr("Discount"))
                    .AddWithValue("@Cost", dr("Cost"))
                    .AddWithValue("@Sale", dr("Sale"))
                    .AddWithValue("@Vat", dr("Vat"))
                    .AddWithValue("@WareNo", dr("WareNo"))
                    .AddWithValue("@StationId", PcName & "Return")
                    .AddWithValue("@Siz", dr("Siz"))
                    .AddWithValue("@Col", dr("Col"))
                    .AddWithValue("@PriceId", dr("PriceId"))
                End With
                ' A failure stops the loop, but lines already inserted stay in BillDetailsTemp,
                ' since each was committed on its own, and pFormName is left unchanged.
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
            Next
            objConn.Close()
        End With

        ' Reached only after every ticked line was written.
        pFormName = "OpenNewReturn"
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing this way writes nothing and leaves pFormName as it was.
        Me.Close()
    End Sub
End Class
