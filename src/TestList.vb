' Shows stock items as a checkbox grid of tests, optionally filtered by type and brand, lets the
' user tick rows and type a result, and hands the table to LabTest.DTLabTestDetails on closing.
' Fillgrd binds DTTestList through DV, so grid edits land in the table that btnOk copies. Rows
' with Production false are child items, and ticking one also ticks the nearest row above it with
' Production true. FillingGrid and grdIsUpdateting stop the grid handlers from acting on the
' grid's own writes.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Public Class TestList

    ''' <summary>
    ''' Read only by Fillgrd at load, so set these before showing the form; zero means no filter on
    ''' that column.
    ''' </summary>
    Public intTypeNo As Integer = 0
    Public intBrandNo As Integer = 0

    ''' <summary>
    ''' Rebuilt over DTTestList after each successful query; the grid binds to it, so cell edits go
    ''' into DTTestList rows.
    ''' </summary>
    Dim DV As New DataView
    Dim DTTestList As New DataTable

    Private Const ColCboType As Integer = 4

    ''' <summary>
    ''' True while the grid is bound or a parent row is ticked in code, so CellDoubleClick and
    ''' CellValueChanged exit early instead of reacting to those writes.
    ''' </summary>
    Dim FillingGrid As Boolean = False
    ''' <summary>
    ''' While true, SelectParentItem returns at once; set around the Select writes in
    ''' grd_CellValueChanged.
    ''' </summary>
    Dim grdIsUpdateting As Boolean = False

    ''' <summary>
    ''' Escape runs the Close button, so it also hands back an empty table.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.btnClose.PerformClick()
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    Private Sub Fillgrd()
        FillingGrid = True

        Dim QueryAdapter As New SqlDataAdapter
        ' A fresh table each time, so columns and rows from an earlier fill cannot remain.
        DTTestList = New DataTable

        Dim strWhere As String = ""

        If intTypeNo <> 0 Then
            strWhere = "AND a.ProdType = @ProdType "
        End If

        If intBrandNo <> 0 Then
            strWhere &= "AND a.BrandNo = @BrandNo "
        End If

        With QueryAdapter
            .SelectCommand = New SqlCommand

            With .SelectCommand
                .Connection = objConn
                ' Select starts as bit 0 so the grid shows a checkbox; rows with Production = 0
                ' get six leading spaces to indent them. QuantityTypeName, TypeNo and Result are
                ' blank slots for user entry, and the LEFT JOINs keep items with no form or
                ' volume.
                .CommandText = "SELECT CONVERT(bit, 0) AS 'Select', a.ProdNumber AS Code, " & _
                        "       (CASE WHEN a.Production = 0 THEN '      ' + a.ProdName ELSE a.ProdName END) AS ProdName, '' AS QuantityTypeName, 0 AS TypeNo, " & _
                        "       NULL AS Result, c.VolName, b.FormName, a.ProdBarcode AS Barcode, a.ProdType, a.Sale, a.WSale, a.VAT, c.VolNo, a.Production, a.ProdParentNo FROM Stock a LEFT OUTER JOIN Form b ON a.DosageNo = b.FormNo             " & _
                        " LEFT OUTER JOIN WeightVol c ON a.WtVolNo = c.VolNo              " & _
                        " WHERE 1=1 " & strWhere & " ORDER BY Barcode "
                .Parameters.AddWithValue("@ProdType", intTypeNo)
                .Parameters.AddWithValue("@BrandNo", intBrandNo)
            End With

            ' Opening a connection that is already open throws, so it is closed first.
            objConn.Close()
            Dim sqlex As SqlException
            Try
                objConn.Open()
                .Fill(DTTestList)
                DV = New DataView(DTTestList)
            Catch ex As SqlException
                sqlex = ex
                MessageBox.Show(sqlex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        ' Columns are looked up by the query's aliases; renaming an alias leaves Columns(name) as
        ' Nothing and the next property access throws.
        With grd
            .DataSource = DV

            .Columns("Code").Visible = False
            .Columns("Barcode").Visible = False
            .Columns("ProdType").Visible = False
            .Columns("Sale").Visible = False
            .Columns("WSale").Visible = False
            .Columns("VAT").Visible = False
            .Columns("VolNo").Visible = False

            With .Columns("Select")
                .Width = 25
                .HeaderText = ""
            End With

            With .Columns("ProdName")
                .HeaderText = "Test Name"
                .Width = 300
                .ReadOnly = True
            End With

            With .Columns("VolName")
                .HeaderText = "Unit"
                .Width = 60
                .ReadOnly = True
            End With

            With .Columns("FormName")
                .HeaderText = "Normal-Values"
                .Width = 150
                .ReadOnly = True
            End With

            ' The only column made editable here, shown under the header "Result"; the numeric
            ' Result column stays hidden.
            With .Columns("QuantityTypeName")
                .HeaderText = "Result"
                .Width = 120
                .ReadOnly = False
            End With

            With .Columns("Result")
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("TypeNo")
                .HeaderText = "Type"
                .Visible = False
            End With

            With .Columns("Production")
                .Visible = False
            End With
            With .Columns("ProdParentNo")
                .Visible = False
            End With

            Dim C As Integer
            ' Sorting is disabled so rows keep query order, which the upward walk in
            ' SelectParentItem depends on.
            For C = 0 To .Columns.Count - 1
                .Columns(C).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        ' For 1234 rows this shows "Total Items: 1,234", with separators set by the current
        ' culture.
        lblTotItems.Text = "Total Items: " & CDec(grd.RowCount).ToString("n0")

        FillingGrid = False
    End Sub

    Private Sub AddCboType()
        Dim QueryAdapter As New SqlDataAdapter("SELECT 0 AS TypeNo, ' ' AS TypeName UNION ALL SELECT 1 AS TypeNo, 'Positive' AS TypeName UNION ALL SELECT 2 AS TypeNo, 'Negative' AS TypeName UNION ALL SELECT 3 AS TypeNo, 'Sensible' AS TypeName UNION ALL SELECT 4 AS TypeNo, 'Resistant' AS TypeName;", objConn)
        Dim DTQuery As New DataTable
    End Sub


    Private Sub StockList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSearch.SelectionStart = txtSearch.TextLength
        Fillgrd()
        AddCboType()
    End Sub

    ''' <summary>
    ''' Pending edits are accepted, then a copy is handed over, so LabTest gets its own table.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DTTestList.AcceptChanges()
        LabTest.DTLabTestDetails = Nothing
        LabTest.DTLabTestDetails = New DataTable
        LabTest.DTLabTestDetails = DTTestList.Copy
        LabTest.DTLabTestDetails.AcceptChanges()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copy then Clear hands back the same columns with no rows, not Nothing.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        LabTest.DTLabTestDetails = Nothing
        LabTest.DTLabTestDetails = New DataTable
        LabTest.DTLabTestDetails = DTTestList.Copy
        LabTest.DTLabTestDetails.Clear()
        LabTest.DTLabTestDetails.AcceptChanges()
        Me.Close()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick

        If FillingGrid = True Then Exit Sub
        If grd.RowCount = 0 Then Exit Sub

        ' The bit cell holds a Boolean, which VB's late-bound comparison turns into the string
        ' "True"; writing 1 or 0 stores True or False.
        If grd.CurrentRow.Cells("Select").Value = "True" Then
            grd.CurrentRow.Cells("Select").Value = 0
        Else
            grd.CurrentRow.Cells("Select").Value = 1
        End If

        SelectParentItem(grd.CurrentRow.Index)

        DTTestList.AcceptChanges()
    End Sub

    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub

    Private Sub grdStockList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress

    End Sub

    Private Sub grdStockList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown

    End Sub

    ''' <summary>
    ''' Arrow and page keys in the search box move the grid. Paging sends one Down or Up per fully
    ''' shown row, e.g. 15 rows give "{UP 15}".
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grd.Focus()
            SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.Next Then
            e.Handled = True
            grd.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe and {PGUP} as a 1.
            SendKeys.Send("{DOWN " & grd.DisplayedRowCount(False) & "}")
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            grd.Focus()
            SendKeys.Send("{UP}")
        ElseIf e.KeyCode = Keys.Prior Then
            e.Handled = True
            grd.Focus()
            SendKeys.Send("{UP " & grd.DisplayedRowCount(False) & "}")
        End If
    End Sub

    ''' <summary>
    ''' Changing the search mode clears the text and returns focus to the box.
    ''' </summary>
    Private Sub RbtnDesc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDesc.CheckedChanged
        txtSearch.Focus()
        txtSearch.Text = ""
    End Sub

    Private Sub RBtnStarting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnStarting.CheckedChanged, RBtnEnding.CheckedChanged, RBtnIncluding.CheckedChanged
        txtSearch.Focus()
        txtSearch.Text = ""
    End Sub

    Private Sub rBtnFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        If rBtnFilter.Checked = True Then
        Else
            ' Clearing and restoring the text raises TextChanged twice, ending with the same text
            ' as before.
            Dim strTemp As String = txtSearch.Text
            txtSearch.Text = ""
            txtSearch.Text = strTemp
        End If
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    ''' <summary>
    ''' Each write raises grd_CellValueChanged; AcceptChanges then marks every row unchanged.
    ''' </summary>
    Private Sub ckSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSelectAll.CheckedChanged
        Dim I As Integer

        For I = 0 To grd.Rows.Count - 1

            If ckSelectAll.Checked = True Then
                grd.Rows(I).Cells("Select").Value = 1
            Else
                grd.Rows(I).Cells("Select").Value = 0
            End If

        Next

        DTTestList.AcceptChanges()
    End Sub

    ''' <summary>
    ''' An edit to TypeNo, Result or QuantityTypeName ticks that row and reselects the edited cell.
    ''' The parent check below runs for the current row whatever column changed.
    ''' </summary>
    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged

        If FillingGrid = True Then Exit Sub
        If grd.RowCount = 0 Then Exit Sub

        With grd
            If .Columns(.CurrentCell.ColumnIndex).Name = "TypeNo" Then

                grdIsUpdateting = True

                DTTestList.AcceptChanges()
                grd.CurrentRow.Cells("Select").Value = 1
                grd.CurrentRow.Cells("TypeNo").Selected = True

                grdIsUpdateting = False

            ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "Result" Then

                grdIsUpdateting = True

                DTTestList.AcceptChanges()
                grd.CurrentRow.Cells("Select").Value = 1
                grd.CurrentRow.Cells("Result").Selected = True

                grdIsUpdateting = False

            ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "QuantityTypeName" Then

                grdIsUpdateting = True

                DTTestList.AcceptChanges()
                grd.CurrentRow.Cells("Select").Value = 1
                grd.CurrentRow.Cells("QuantityTypeName").Selected = True

                grdIsUpdateting = False

            End If

            SelectParentItem(grd.CurrentRow.Index)
        End With
    End Sub

    ''' <summary>
    ''' A ticked row with Production false makes the walk climb to the nearest row above with
    ''' Production true and tick it. With row 0 a parent and rows 1 and 2 children, ticking row 2
    ''' checks 2 and 1, stops at 0 and ticks it. With no such row above, the index reaches -1 and
    ''' nothing is ticked. Unticking a child leaves the parent as it is.
    ''' </summary>
    Private Sub SelectParentItem(ByVal intIndex As Integer)
        If grdIsUpdateting = True Then Exit Sub

        If grd.Rows(intIndex).Cells("Select").Value = "True" And grd.Rows(intIndex).Cells("Production").Value = "False" Then
            Do Until grd.Rows(intIndex).Cells("Production").Value = "True"
                intIndex -= 1
                If intIndex < 0 Then
                    Exit Do
                End If
            Loop

            If intIndex >= 0 Then
                ' Keeps the CellValueChanged raised by this write from starting another parent
                ' search.
                FillingGrid = True
                grd.Rows(intIndex).Cells("Select").Value = 1
                FillingGrid = False
            End If
        End If


    End Sub
End Class
