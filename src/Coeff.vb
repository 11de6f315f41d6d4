Imports System.Data.SqlClient

''' <summary>
''' Price change by coefficient (Stock > Change Price > Coefficient): the sale and wholesale prices
''' of every product, or of one product type, are multiplied by the coefficient typed (1.10 raises
''' them by 10 %, 0.9 lowers them by 10 %). Each change is kept in Coeff with its date, type and
''' user; the list shows them, the latest first.
''' </summary>
Public Class Coeff

    ''' <summary>
    ''' The type list is a union of a made-up "All" row with TypeNo 0 and the real types. The whole
    ''' union is sorted by TypeNo, so "All" heads the list unless some type number is 0 or lower. On
    ''' a query error the combo binds to an empty table.
    ''' </summary>
    Private Sub Coeff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' The 0 given to "All" is the same value the save's WHERE clause treats as every product.
        Dim DA As New SqlDataAdapter("SELECT 0 AS TypeNo, 'All' AS TypeName UNION ALL SELECT TypeNo, TypeName FROM [Type] ORDER BY TypeNo ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboType
            .DataSource = DT
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
        FillGrid()
    End Sub

    Private Sub FillGrid()
        ' The left joins keep a change whose TypeNo 0 has no Type row, and COALESCE shows it as
        ' "All". A change whose employee is not found still appears, with an empty user. Sorting
        ' by Id descending puts the latest change first.
        Dim DA As New SqlDataAdapter("SELECT a.CoeffDate AS Date, a.Coeff AS Coefficient, COALESCE(b.TypeName, 'All') AS Type, c.EmpName AS 'User' " & _
                                     "FROM Coeff a LEFT OUTER JOIN [Type] b ON a.TypeNo = b.TypeNo LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo " & _
                                     "ORDER BY a.Id DESC ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        grdCoeff.DataSource = DT
        grdCoeff.Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
        grdCoeff.Columns("Coefficient").DefaultCellStyle.Format = "n4"
    End Sub

    ''' <summary>
    ''' The button's caption holds the mode. "&amp;New" opens editing; any other caption means the
    ''' click is a save.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        If btnNew.Text = "&New" Then
            txtCoeff.Text = "1"
            txtCoeff.ReadOnly = False
            cboType.Enabled = True
            ' Selecting value 0 picks the "All" row, so a new change starts out covering every
            ' product.
            cboType.SelectedValue = 0
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            txtCoeff.Focus()
            Exit Sub
        End If
        ' IsNumeric runs first so that CDec never meets text it cannot convert. Zero and negatives
        ' are rejected. For example, 1.10 turns a Sale of 20.00 into 22.00.
        If Not IsNumeric(txtCoeff.Text) OrElse CDec(txtCoeff.Text) <= 0 Then
            MsgBox("Invalid Coefficient", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        If MessageBox.Show("Are You Sure You Want To Multiply The Prices of " & cboType.Text & " by " & txtCoeff.Text & "?", "Coefficient", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' One batch both updates the prices and records the change. When @TypeNo = 0 the WHERE is
        ' true for every Stock row.
        Dim cmd As New SqlCommand("UPDATE Stock SET Sale = Sale * @Coeff, WSale = WSale * @Coeff WHERE @TypeNo = 0 OR ProdType = @TypeNo; " & _
                                  "INSERT INTO Coeff (Coeff, CoeffDate, EmpNo, TypeNo) VALUES (@Coeff, GETDATE(), @EmpNo, @TypeNo); ", objConn)
        cmd.Parameters.AddWithValue("@Coeff", CDec(txtCoeff.Text))
        cmd.Parameters.AddWithValue("@TypeNo", cboType.SelectedValue)
        ' Val turns a non-numeric pCurrentUser into 0.
        cmd.Parameters.AddWithValue("@EmpNo", Val(pCurrentUser))
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Change Price by Coefficient: " & txtCoeff.Text & " Type: " & cboType.Text.Replace("'", ""), False)
        EndEdit()
        FillGrid()
    End Sub

    ''' <summary>
    ''' Returns the form to view mode. Cancel also comes here.
    ''' </summary>
    Private Sub EndEdit()
        txtCoeff.ReadOnly = True
        cboType.Enabled = False
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnClose.Text = "&Close"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
        Else
            EndEdit()
        End If
    End Sub

End Class
