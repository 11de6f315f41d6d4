Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Zone and bin of the current Stock item in each warehouse (ProdZone, one row per item and
''' warehouse). The item is the one Stock shows; a warehouse saved with neither zone nor bin
''' loses its row.
''' </summary>
Public Class ZoneBin

    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DA1 As New SqlDataAdapter
    Dim DT1 As New DataTable
    Dim DA2 As New SqlDataAdapter
    Dim DT2 As New DataTable
    Dim DA3 As New SqlDataAdapter
    Dim DT3 As New DataTable

    Dim FormFinishLoading As Boolean = False

    Private Sub ZoneBin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = Stock.txtProdNumber.Text & " - " & Stock.txtProdName.Text

        With DA1
            .SelectCommand = New SqlCommand("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo ", objConn)
            Try
                .Fill(DT1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboWare
            .DataSource = DT1
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

        With DA3
            .SelectCommand = New SqlCommand("SELECT 0 AS BinNo, '' AS BinName UNION ALL SELECT BinNo, BinName FROM Bins ORDER BY BinName ", objConn)
            Try
                .Fill(DT3)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboBin
            .DataSource = DT3
            .DisplayMember = "BinName"
            .ValueMember = "BinNo"
        End With

        FillGrd()
        FormFinishLoading = True
        FillCboZone()
        ShowWarehouseZoneBin()
    End Sub

    Private Sub FillGrd()
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.WareNo, a.WareName AS Warehouse, COALESCE(b.ZoneNo,0) AS ZoneNo, COALESCE(c.ZoneName,'') AS Zone, " & _
                               "       COALESCE(b.BinNo,0) AS BinNo, COALESCE(d.BinName,'') AS Bin " & _
                               "FROM   Warehouse a LEFT OUTER JOIN ProdZone b ON a.WareNo = b.WareNo AND b.ProdNumber = @ProdNumber " & _
                               "       LEFT OUTER JOIN Zones c ON b.ZoneNo = c.ZoneNo " & _
                               "       LEFT OUTER JOIN Bins d ON b.BinNo = d.BinNo " & _
                               "ORDER BY a.WareNo "
                .Parameters.AddWithValue("@ProdNumber", Stock.txtProdNumber.Text)
            End With
            DT.Clear()
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With grd
            .DataSource = DT
            .Columns("WareNo").Visible = False
            .Columns("ZoneNo").Visible = False
            .Columns("BinNo").Visible = False
        End With
    End Sub

    Private Sub FillCboZone()
        If Not FormFinishLoading Or cboWare.SelectedIndex < 0 Then Exit Sub
        DT2 = New DataTable
        With DA2
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT 0 AS ZoneNo, '' AS ZoneName UNION ALL " & _
                               "SELECT ZoneNo, ZoneName FROM Zones WHERE WareNo = @WareNo ORDER BY ZoneName "
                .Parameters.AddWithValue("@WareNo", cboWare.SelectedValue)
            End With
            Try
                .Fill(DT2)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboZone
            .DataSource = DT2
            .DisplayMember = "ZoneName"
            .ValueMember = "ZoneNo"
        End With
    End Sub

    ''' <summary>
    ''' Puts the saved zone and bin of the chosen warehouse in the combos.
    ''' </summary>
    Private Sub ShowWarehouseZoneBin()
        If Not FormFinishLoading Or cboWare.SelectedIndex < 0 Then Exit Sub
        Dim dr() As DataRow = DT.Select("WareNo = " & CInt(cboWare.SelectedValue))
        If dr.Length > 0 Then
            cboZone.SelectedValue = dr(0)("ZoneNo")
            cboBin.SelectedValue = dr(0)("BinNo")
        End If
    End Sub

    Private Sub cboWare_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWare.SelectionChangeCommitted
        FillCboZone()
        ShowWarehouseZoneBin()
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        If e.RowIndex < 0 Then Exit Sub
        cboWare.SelectedValue = grd.Rows(e.RowIndex).Cells("WareNo").Value
        FillCboZone()
        ShowWarehouseZoneBin()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Stock.txtProdNumber.Text = "" Or cboWare.SelectedIndex < 0 Then Exit Sub
        Dim intZoneNo As Integer = IIf(cboZone.SelectedIndex < 0, 0, cboZone.SelectedValue)
        Dim intBinNo As Integer = IIf(cboBin.SelectedIndex < 0, 0, cboBin.SelectedValue)

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "DELETE FROM ProdZone WHERE ProdNumber = @ProdNumber AND WareNo = @WareNo; "
            If intZoneNo <> 0 Or intBinNo <> 0 Then
                .CommandText += "INSERT INTO ProdZone (ProdNumber, WareNo, ZoneNo, BinNo) VALUES (@ProdNumber, @WareNo, @ZoneNo, @BinNo); "
            End If
            .Parameters.AddWithValue("@ProdNumber", Stock.txtProdNumber.Text)
            .Parameters.AddWithValue("@WareNo", cboWare.SelectedValue)
            .Parameters.AddWithValue("@ZoneNo", intZoneNo)
            .Parameters.AddWithValue("@BinNo", intBinNo)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        FillGrd()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
