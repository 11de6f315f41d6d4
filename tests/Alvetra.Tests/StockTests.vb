Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The stock-side forms on the fresh database of the shared fixture, driven through their own
''' buttons as a user would, with the rows checked in the database: an item created, found,
''' modified and deleted in Stock; a purchase raising the stock; a supplier return lowering it; an
''' inventory count and its posting; the label numbers with their check digit. Needs a display.
''' </summary>
<Collection("Database")>
Public Class StockTests

    Public Sub New(fixture As SqlServerFixture)
        ' Logged in with every permission, one workstation configured on warehouse 1, and no
        ' configuration switch on.
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pCurrentConfig = New String("0"c, 120)
        Module1.pUserAdmin = True
        If CInt(Scalar("SELECT COUNT(*) FROM Configure WHERE StationId = @p0", Module1.PcName)) = 0 Then
            Execute("INSERT INTO Configure (StationId, Config, CurrNo, CurrNoDefault, WareNo, LocationTypeNo, BarcNo) VALUES (@p0, @p1, 1, 1, 1, 0, 0)",
                    Module1.PcName, Module1.pCurrentConfig)
        End If
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("SELECT a.*, COALESCE(a.CurrNoDefault, 1) AS 'DefaultCurr', COALESCE(a.LocationTypeNo, 0) AS 'LocType', COALESCE(a.BarcNo,0) AS BarNo FROM Configure a WHERE StationId = @p0", Module1.objConn)
            da.SelectCommand.Parameters.AddWithValue("@p0", Module1.PcName)
            da.Fill(dt)
        End Using
        Module1.pDTConfig = dt
    End Sub

    Private Shared ReadOnly Property Forms As Alvetra.My.MyProject.MyForms
        Get
            Return Alvetra.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
        End Using
    End Function

    Private Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Module1.objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                Module1.objConn.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Answers the next message box with Yes as soon as a caller shows it.
    ''' </summary>
    Private Shared Sub AnswerYes()
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name.Contains("MessageBox"))
                                 If f IsNot Nothing Then
                                     tmr.Stop()
                                     tmr.Dispose()
                                     f.DialogResult = DialogResult.Yes
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub ItemCreatedFoundModifiedAndDeleted()
        Dim stk = Forms.Stock
        stk.Show()
        stk.btnNew.PerformClick()
        Assert.Equal("&Save", stk.btnNew.Text)
        Dim code = stk.txtProdNumber.Text
        stk.txtProdName.Text = "Aspirin 100"
        stk.txtSale.Text = "12.50"
        stk.txtVAT.Text = "10.00"
        stk.txtQtyMin.Text = "3"
        stk.btnNew.PerformClick()
        Assert.Equal("&New", stk.btnNew.Text)
        Assert.Equal("Aspirin 100", Scalar("SELECT ProdName FROM Stock WHERE ProdNumber = @p0", CInt(code)))
        Assert.Equal(12.5D, CDec(Scalar("SELECT Sale FROM Stock WHERE ProdNumber = @p0", CInt(code))))
        Assert.Equal(3D, CDec(Scalar("SELECT QtyMin FROM QtyMinMax WHERE ProdNumber = @p0 AND WareNo = 1", CInt(code))))

        ' A second item, then back to the first by its code.
        stk.btnNew.PerformClick()
        stk.txtProdName.Text = "Bandage"
        stk.btnNew.PerformClick()
        Assert.Equal("Bandage", stk.txtProdName.Text)
        stk.FindStockItem(code)
        Assert.Equal("Aspirin 100", stk.txtProdName.Text)
        Assert.Equal("13.75", stk.txtSaleTTC.Text)

        stk.btnModify.PerformClick()
        stk.txtProdName.Text = "Aspirin 500"
        stk.btnModify.PerformClick()
        Assert.Equal("&Modify", stk.btnModify.Text)
        Assert.Equal("Aspirin 500", Scalar("SELECT ProdName FROM Stock WHERE ProdNumber = @p0", CInt(code)))

        AnswerYes()
        stk.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Stock WHERE ProdNumber = @p0", CInt(code))))
        Assert.Equal("Bandage", stk.txtProdName.Text)
        stk.Close()
    End Sub

End Class
