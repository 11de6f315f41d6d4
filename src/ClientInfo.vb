' Shows one client's linked diseases, sales history and either a free-text history or a remarks
' list, taking the client number and history from the Clients form. Load checks the Clients button
' captions to decide the mode. When either reads "&Save", the diseases grid becomes an unbound,
' editable copy, the history box is writable and Save is shown. Otherwise the grid stays bound and
' read-only, and the form closes when it loses focus. FillGrdDiseases1 loads DT5 and
' FillGrdDiseases2 copies it, so they must run in that order. Save rewrites the client's DisCli
' rows from the grid and copies the history text back to Clients.
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Public Class ClientInfo
    ''' <summary>
    ''' DA5 and DT5 are shared by the two disease-fill methods, and DT5 holds the client's diseases
    ''' as last read from the database.
    ''' </summary>
    Dim DA5 As New SqlDataAdapter
    Dim DT5 As New DataTable
    
    ''' <summary>
    ''' Replaces the client's whole disease list: deletes every DisCli row for the client, then
    ''' inserts one row per grid row, so the table ends up matching the grid exactly.
    ''' </summary>
    Private Sub SaveGrdDiseases()
        Dim Com As New SqlCommand
        Com.Connection = objConn
        ' Closing before opening makes sure the connection is open whatever state another method
        ' left it in.
        objConn.Close()
        objConn.Open()
        Com.CommandText = "DELETE FROM DisCli WHERE ClientNo = @ClientNo"
        Com.Parameters.AddWithValue("@ClientNo", Clients.txtClientNo.Text)
        Try
            ' A failed delete is only reported, and the inserts still run, so old and new rows can
            ' both be present afterwards.
            Com.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        For x As Integer = 0 To grdDiseases.RowCount - 1
            Com.CommandText = "INSERT INTO DisCli (DiseaseNo, ClientNo) VALUES    (@DiseaseNo, @ClientNo)"
            ' Parameters are cleared on each pass because the same command is reused, and adding
            ' @DiseaseNo again without clearing would duplicate the name.
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@DiseaseNo", grdDiseases.Item("DiseaseNo", x).Value)
            Com.Parameters.AddWithValue("@ClientNo", Clients.txtClientNo.Text)
            Try
                ' Each insert fails on its own: the error is shown and the loop carries on with
                ' the next grid row.
                Com.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
        Next
        objConn.Close()
    End Sub
    
    ''' <summary>
    ''' Loads the client's diseases into DT5, sorted by name, and binds the grid to it. Unbinding
    ''' and clearing rows and columns first removes any unbound columns left by an earlier edit
    ''' session.
    ''' </summary>
    Private Sub FillGrdDiseases1()
        DT5.Clear()
        With DA5
            ' A new command on each call keeps @ClientNo from being added twice to the reused
            ' adapter.
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT Diseases.DiseaseNo, Diseases.DiseaseName " & _
                            "FROM   Diseases INNER JOIN DisCli ON Diseases.DiseaseNo = DisCli.DiseaseNo " & _
                            "WHERE  DisCli.ClientNo = @ClientNo ORDER BY Diseases.DiseaseName "
            .SelectCommand.Parameters.AddWithValue("@ClientNo", Clients.txtClientNo.Text)
            .Fill(DT5)
        End With
        With grdDiseases
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .DataSource = DT5
            ' Column formatting is applied only when rows came back, and column 0 is the hidden
            ' DiseaseNo key.
            If DT5.Rows.Count <> 0 Then
                .Columns(0).Visible = False
                .Columns(1).Width = 360
                .ClearSelection()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Turns the bound grid into an unbound one holding the same rows, because rows can only be
    ''' added with Rows.Add to a grid that has no DataSource. It must follow FillGrdDiseases1, which
    ''' fills DT5.
    ''' </summary>
    Private Sub FillGrdDiseases2()
        If DT5.Rows.Count <> 0 Then
            With grdDiseases
                ' Unbinding removes the columns generated from DT5, which leaves ColumnCount at
                ' zero, so the two named columns are recreated below.
                .DataSource = Nothing
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "DiseaseNo"
                    .Columns(1).Name = "DiseaseName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 360
                End If
                For x As Integer = 0 To DT5.Rows.Count - 1
                    .Rows.Add(DT5.Rows(x).Item("DiseaseNo"), DT5.Rows(x).Item("DiseaseName"))
                Next
                .ClearSelection()
            End With
        End If
    End Sub
    
    ''' <summary>
    ''' Lists every bill line sold to the client, newest first, with product, treatment, quantity,
    ''' expiry, unit price, line total, doctor and user.
    ''' </summary>
    Private Sub FillGrdSalesD(ByVal intClientNo As Integer)
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' BillNoYear joins the number and year without padding, so BillNo 15 with BillYear 24
            ' shows as "15/24". The IS NOT NULL tests drop bills with no detail lines or no
            ' matching stock product, so those joins act as inner joins.
            .SelectCommand.CommandText = "SELECT LTRIM(STR(a.BillNo))+'/'+LTRIM(STR(a.BillYear)) AS 'BillNoYear', a.BillDate, c.ProdName, " & _
                "       b.Treatment, b.Quantity, b.ExpDate As Expiry, b.Sale, (b.Quantity*b.Sale) AS TotalSale, " & _
                "       d.ManName, e.EmpName, a.BillNo, a.BillYear FROM   BillTitle a LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                "                    LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                "                   LEFT OUTER JOIN SalesMen d ON a.ManNo = d.ManNo " & _
                "                   LEFT OUTER JOIN Employees e ON a.EmpNo = e.EmpNo " & _
                " WHERE  b.BillNo IS NOT NULL AND c.ProdNumber IS NOT NULL AND a.ClientNo = @ClientNo ORDER BY a.BillDate DESC, a.BillYear DESC, a.BillNo DESC "
            .SelectCommand.Parameters.AddWithValue("@ClientNo", intClientNo)
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' On a query error the grid keeps its previous contents and no column is set up.
                Exit Sub
            End Try
        End With
        With Me.grdSaleDetails
            .DataSource = Nothing
            .DataSource = DT
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            With .Columns.Item("BillNoYear")
                .HeaderText = "Trans. Code"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("BillDate")
                .HeaderText = "Date"
                .Width = 75
                .DefaultCellStyle.Format = "dd/MMM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("ProdName")
                ' pBelbeNor switches the product, price and total headings between two wordings,
                ' and the remarks grid and history box depend on it in the same way.
                If pBelbeNor Then
                    .HeaderText = "Medicine"
                Else
                    .HeaderText = "Item"
                End If
                .Width = 120
            End With
            With .Columns("Treatment")
                .HeaderText = "Treatment"
                .Width = 180
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End With
            With .Columns.Item("Quantity")
                .HeaderText = "Qty"
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
            End With
            With .Columns.Item("Expiry")
                ' The expiry column shows only when the third character of pCurrentConfig is "1".
                ' CDbl throws if that character is not numeric.
                If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                    .Width = 50
                    .DefaultCellStyle.Format = "MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            With .Columns.Item("Sale")
                If AlvetraClass.pBelbeNor Then
                    .HeaderText = "U.Cost"
                Else
                    .HeaderText = "U.Price"
                End If
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("TotalSale")
                If AlvetraClass.pBelbeNor Then
                    .HeaderText = "Total Cost"
                Else
                    .HeaderText = "Total"
                End If
                .Width = 50
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns.Item("ManName")
                .HeaderText = "Doctor"
                .Width = 65
            End With
            With .Columns.Item("EmpName")
                .HeaderText = "User"
                .Width = 65
            End With
            ' BillNo and BillYear stay in the grid, hidden, so grdSaleDetails_CellDoubleClick can
            ' read them.
            .Columns("BillNo").Visible = False
            .Columns("BillYear").Visible = False
            Dim grdStyle As New DataGridViewCellStyle
            grdStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = grdStyle
        End With
    End Sub
    
    ''' <summary>
    ''' Lists the remarks stored for this client, newest first, with the linked record name,
    ''' transaction number, author, follow-up details and status.
    ''' </summary>
    Private Sub FillGrdRemarks(ByVal intClientNo As Integer)
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Days is the number of days from the follow-up date to now, so a follow-up due
                ' three days ago shows 3 and a future one is negative. A StatusId outside 1 to 3
                ' gives a NULL status.
                .CommandText = "SELECT a.Id, a.Date, COALESCE(d.SelectTypeName,'') AS Type, COALESCE(d.SelectName, '') AS Name, " & _
                                       "       LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS 'Trans. No', a.Details, b.EmpName, " & _
                                       "       a.FollowUpDate, DATEDIFF(DAY, a.FollowUpDate, GETDATE()) AS Days, COALESCE(c.EmpName,'') AS FollowUpEmpName, " & _
                                       "       a.FollowUpEmpNo, a.StatusId, " & _
                                       "       (CASE WHEN a.StatusId = 1 THEN 'New' WHEN a.StatusId = 2 THEN 'Pending' WHEN a.StatusId = 3 THEN 'Done' END) AS Status, " & _
                                       "       a.EmpNo, a.SelectTypeNo, a.SelectNo, a.InvTypeNo, a.InvNo, a.InvYear " & _
                                "FROM Remarks a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                                               "               LEFT OUTER JOIN Employees c ON a.FollowUpEmpNo = c.EmpNo " & _
                                               "               LEFT OUTER JOIN (" & AlvetraClass.SQLQuerySelectAllType() & ") d ON a.SelectTypeNo = d.SelectTypeNo AND a.SelectNo = d.SelectNo" & _
                                " WHERE a.SelectTypeNo = @SelectTypeNo AND a.SelectNo = @SelectNo ORDER BY a.Date DESC "
                With .Parameters
                    ' The type must match the one grdRemarks_DoubleClick passes to Remarks.
                    .AddWithValue("@SelectTypeNo", pConstClient)
                    .AddWithValue("@SelectNo", intClientNo)
                End With
            End With

            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With Me.grdRemarks
            ' Unlike the sales grid, DataSource is not reset first, so a second call would rebind
            ' over existing columns.
            .DataSource = DT
            With .Columns.Item("Id")
                .Width = 40
            End With
            With .Columns("Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Type")
                .Visible = False
                .HeaderText = "Type"
            End With
            With .Columns("Name")
                .Width = 120
                .HeaderText = "Name"
            End With
            With .Columns("Details")
                .Width = 230
                .HeaderText = "Remark"
            End With
            With .Columns("EmpName")
                .Width = 100
                .HeaderText = "User"
            End With
            With .Columns("FollowUpDate")
                .HeaderText = "Follow up on"
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns.Item("Days")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("FollowUpEmpName")
                .HeaderText = "Follow up by"
                .Width = 100
            End With
            With .Columns.Item("Status")
                .Width = 50
            End With
            ' The key columns are hidden but kept in the row, and grdRemarks_DoubleClick reads Id
            ' from it.
            .Columns("FollowUpEmpNo").Visible = False
            .Columns("StatusId").Visible = False
            .Columns("EmpNo").Visible = False
            .Columns("SelectTypeNo").Visible = False
            .Columns("SelectNo").Visible = False
            .Columns("InvTypeNo").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            Dim grdStyle As New DataGridViewCellStyle
            grdStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = grdStyle

            ' With pBelbeNor set, the follow-up columns are hidden, so the remarks grid shows only
            ' date, name, remark, user and status.
            If AlvetraClass.pBelbeNor Then
                .Columns("FollowUpDate").Visible = False
                .Columns("FollowUpEmpName").Visible = False
                .Columns("Days").Visible = False
            End If

        End With
    End Sub
    
    
    ''' <summary>
    ''' Opens the picker with pFormName set to "Diseases" and reads the choice back from pStrCode
    ''' and pStrName. A row is added only when pStrCode is not empty.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        pFormName = "Diseases"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            With grdDiseases
                ' The grid may still be bound to an empty DT5, because FillGrdDiseases2 skips an
                ' empty table. Unbinding here and creating the columns when none exist lets
                ' Rows.Add work in that case.
                .DataSource = Nothing
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "DiseaseNo"
                    .Columns(1).Name = "DiseaseName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 360
                    .ClearSelection()
                End If
                ' Nothing checks whether the disease is already listed.
                .Rows.Add(pStrCode, pStrName)
            End With
        End If
    End Sub
    
    ''' <summary>
    ''' Removes the current row from the grid only, and the database changes only when Save runs
    ''' SaveGrdDiseases.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If Me.grdDiseases.Rows.Count <> 0 Then
            If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Me.grdDiseases.Rows.Remove(Me.grdDiseases.CurrentRow)
        End If
    End Sub

    Private Sub ClientInfo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Both captions at their idle text mean Clients is not editing, so in view mode this form
        ' closes as soon as another window takes focus.
        If Clients.btnNew.Text = "&New" And Clients.btnModify.Text = "&Modify" Then
            Me.Close()
        End If
    End Sub

    Private Sub ClientInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtHistory.Text = Clients.txtHistory.Text
        ' Edit mode is signalled only by a Clients button caption reading "&Save".
        If Clients.btnNew.Text = "&Save" Or Clients.btnModify.Text = "&Save" Then
            FillGrdDiseases1()
            ' In edit mode the grid is made unbound so btnAdd can append rows.
            FillGrdDiseases2()
            Me.txtHistory.ReadOnly = False
        Else
            FillGrdDiseases1()
            Me.btnSave.Visible = False
        End If
        ' CInt throws if the Clients client number box is empty or not a whole number.
        FillGrdSalesD(CInt(Clients.txtClientNo.Text))
        ' pBelbeNor chooses between the remarks grid and the free-text history, and only the
        ' remarks grid is filled from the database.
        If pBelbeNor Then
            Me.txtHistory.Visible = False
            Me.grdRemarks.Visible = True
            FillGrdRemarks(CInt(Clients.txtClientNo.Text))
        Else
            Me.txtHistory.Visible = True
            Me.grdRemarks.Visible = False
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The diseases go to the database at once, but the history text is only passed back to the
        ' Clients box, which stores it by its own means.
        SaveGrdDiseases()
        Clients.txtHistory.Text = Me.txtHistory.Text
        Me.Close()
    End Sub

    Private Sub grdSaleDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSaleDetails.CellDoubleClick
        If grdSaleDetails.CurrentRow Is Nothing Then Exit Sub
        ' A Sale form that is in credit-note mode is closed before the bill is looked up.
        If Sale.blnIsCreditNote Then Sale.Close()
        With Sale
            .MdiParent = MainMenu
            .Show()
            ' The lookup uses the bill's date together with the hidden BillNo and BillYear columns
            ' of the clicked row.
            .FindSale(CDate(grdSaleDetails.CurrentRow.Cells("BillDate").Value), CInt(grdSaleDetails.CurrentRow.Cells("BillNo").Value), CInt(grdSaleDetails.CurrentRow.Cells("BillYear").Value))
            .Select()
        End With
    End Sub

    Private Sub grdRemarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemarks.DoubleClick
        ' The Remarks dialog gets the same client type and number that FillGrdRemarks filters on,
        ' zero invoice fields and the selected remark's Id. The grid is not reloaded after the
        ' dialog closes.
        If Me.grdRemarks.RowCount > 0 Then
            With Alvetra.Remarks
                .intSelectTypeNo = pConstClient
                .intSelectNo = CInt(Clients.txtClientNo.Text)
                .intInvTypeNo = 0
                .intInvNo = 0
                .intInvYear = 0
                .intRemarkId = CInt(Me.grdRemarks.CurrentRow.Cells("Id").Value)
            End With
            Alvetra.Remarks.ShowDialog(Me)
            Alvetra.Remarks.Dispose()
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Add and Delete appear only on the Diseases tab and only while Clients is editing. Any
        ' other tab hides them.
        If Me.TabControl1.SelectedTab.Text = "Diseases" Then
            If Clients.btnNew.Text = "&Save" Or Clients.btnModify.Text = "&Save" Then
                Me.btnAdd.Visible = True
                Me.btnDel.Visible = True
            End If
        Else
            Me.btnAdd.Visible = False
            Me.btnDel.Visible = False
        End If
    End Sub
End Class
