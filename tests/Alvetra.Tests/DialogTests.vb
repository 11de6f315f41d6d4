Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports Alvetra

''' <summary>
''' The small dialogs and document pickers, each opened by its caller as the program does (the
''' callers' default instances and handlers) on the shared test database. A UI driver answers the
''' modal dialog and any message box from a timer, since ShowDialog blocks the test. Rows are
''' numbered 94xx/95xx so no other test meets them.
''' </summary>
<Collection("Database")>
Public Class DialogTests

    Public Sub New(fixture As SqlServerFixture)
        ' This station's configuration as the start reads it: every option off but quantities
        ' with decimals (68), with which Sale offers the units of a pack.
        Dim sql = "SELECT a.*, COALESCE(a.CurrNoDefault, 1) AS 'DefaultCurr', b.CurrSymb, b.CurrName, COALESCE(a.LocationTypeNo, 0) AS 'LocType', " &
                  "COALESCE(a.CurrNoAccount,1) AS AccountCurrNo, COALESCE(a.BarcNo,0) AS BarNo FROM Configure a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE StationId = @p0"
        If Run(sql, Module1.PcName).Rows.Count = 0 Then
            Run("INSERT INTO Configure (StationId, Config, WareNo, CurrNo, CurrNoDefault, LocationTypeNo, CurrNoAccount, BarcNo) VALUES (@p0, @p1, 1, 1, 1, 0, 1, 0)",
                Module1.PcName, New String("0"c, 68) & "1" & New String("0"c, 51))
        End If
        Module1.pDTConfig = Run(sql, Module1.PcName)
        Module1.pCurrentConfig = Module1.pDTConfig.Rows(0)("Config")
        Module1.pCurrentUser = "1"
    End Sub

#Region "Helpers"

    Private Shared Function Run(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Run(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>Calls a handler or routine of a form as its own code does.</summary>
    Private Shared Sub Invoke(target As Object, name As String, ParamArray args() As Object)
        Dim m = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic,
                                           Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing)
        Try
            m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Private Shared Sub Click(target As Object, handler As String)
        Invoke(target, handler, target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Answers the modal forms a handler opens: each expected form, in order, gets its action when
    ''' it is shown; message boxes are recorded in Messages and closed (with the queued answer when
    ''' one is given). Anything still open after the time limit is closed, so a test never hangs.
    ''' </summary>
    Private Class UiDriver
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly Steps As New Queue(Of Func(Of Form, Boolean))
        Private ReadOnly Answers As New Queue(Of String)
        Private ReadOnly Started As Date = Now
        Private WithEvents Tmr As New Timer With {.Interval = 50}

        Public Sub New()
            Tmr.Start()
        End Sub

        Private Failure As Exception

        Public Sub OnForm(Of T As Form)(act As Action(Of T))
            Steps.Enqueue(Function(f)
                              If Not TypeOf f Is T Then Return False
                              Steps.Dequeue()
                              Try
                                  act(CType(f, T))
                              Catch ex As Exception
                                  If Failure Is Nothing Then Failure = ex
                                  f.Close()
                              End Try
                              Return True
                          End Function)
        End Sub

        ''' <summary>The caption of the button that answers the next message box.</summary>
        Public Sub Answer(caption As String)
            Answers.Enqueue(caption)
        End Sub

        Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                If f.GetType().Name = "MessageBoxForm" Then
                    Dim text = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic) _
                        .Where(Function(x) x.FieldType Is GetType(String) AndAlso x.Name.Contains("text")) _
                        .Select(Function(x) CStr(x.GetValue(f))).FirstOrDefault()
                    Messages.Add(text)
                    Dim caption = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                    Dim btn = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) caption IsNot Nothing AndAlso b.Text.Replace("&", "") = caption)
                    If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
                    Return
                End If
                If Steps.Count > 0 AndAlso Steps.Peek()(f) Then Return
            Next
            If (Now - Started).TotalSeconds > 30 Then
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                    f.Close()
                Next
            End If
        End Sub

        ''' <summary>Every expected form was answered, without a failed check.</summary>
        Public Sub Finish()
            If Failure IsNot Nothing Then Throw New Exception("In the dialog: " & Failure.Message, Failure)
            Assert.Equal(0, Steps.Count)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Tmr.Stop()
            Tmr.Dispose()
        End Sub
    End Class

    Private Shared Function Forms() As Global.Alvetra.My.MyProject.MyForms
        Return Global.Alvetra.My.MyProject.Forms
    End Function

#End Region

    <Fact>
    Public Sub DiscountAppliedToTheDiscountableLinesOfASale()
        Run("INSERT INTO Stock (ProdNumber, ProdName, ProdIsDisc) VALUES (9401, 'Disc item', 1), (9402, 'Net item', 0); " &
            "INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9401, 2026, 'Sale', 9401, 1, 0, 5, 10, 0, 1, 9401, @p0, 1, 1, 0, 0), (9401, 2026, 'Sale', 9402, 1, 5, 5, 10, 0, 1, 9402, @p0, 1, 1, 0, 0)",
            Module1.PcName & "Sale")
        Dim sale = Forms.Sale
        sale.txtInvNo.Text = "9401" : sale.txtInvYear.Text = "2026"

        Using ui As New UiDriver
            ui.OnForm(Of Discounts)(Sub(d)
                                        d.nupDiscount.Value = 15
                                        d.btnSave.PerformClick()
                                    End Sub)
            Click(sale, "btnDiscExclude_Click")
            ui.Finish()
        End Using

        Assert.Equal(15D, CDec(Scalar("SELECT Discount FROM BillDetailsTemp WHERE Id = 9401")))
        Assert.Equal(0D, CDec(Scalar("SELECT Discount FROM BillDetailsTemp WHERE Id = 9402")))
        Assert.Equal(15.0, Module1.pStrDiscount)
    End Sub

    ''' <summary>A sale being entered: its station's lines are this test's only.</summary>
    Private Shared Function NewSale(no As Integer) As Sale
        Run("DELETE FROM BillDetailsTemp WHERE StationId = @p0", Module1.PcName & "Sale")
        Dim sale = Forms.Sale
        sale.txtInvNo.Text = no.ToString : sale.txtInvYear.Text = "2026"
        Return sale
    End Function

    <Fact>
    Public Sub TreatmentAddedToASaleLine()
        Run("INSERT INTO Stock (ProdNumber, ProdName, QtyMin) VALUES (9441, 'Syrup', 0)")
        Dim sale = NewSale(9441)
        Run("INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9441, 2026, 'Sale', 9441, 1, 0, 5, 10, 0, 1, 9441, @p0, 1, 1, 0, 0)", Module1.PcName & "Sale")
        sale.FillgrdDetails("BillDetailsTemp", False)
        sale.btnNew.Text = "&Save"
        sale.grdDetails.CurrentCell = sale.grdDetails.Rows(0).Cells("Qty")

        Using ui As New UiDriver
            ui.OnForm(Of Treatment)(Sub(d)
                                        d.nupQty.Value = 2
                                        d.txtTreatment.Text = "1 spoon 3 times a day"
                                        d.btnSave.PerformClick()
                                    End Sub)
            Click(sale, "btnTreatment_Click")
            Application.DoEvents()
            ui.Finish()
            Assert.Empty(ui.Messages)
        End Using

        ' The line's treatment is kept where the sale is saved from, and the quantity goes to the
        ' Qty cell, which is current again.
        Assert.Equal("1 spoon 3 times a day", Scalar("SELECT Treatment FROM BillDetailsTemp WHERE Id = 9441"))
        Assert.Equal("Qty", sale.grdDetails.CurrentCell.OwningColumn.Name)
        Assert.Equal("", sale.strTreatment)
        Assert.Equal(0, sale.SaleNewQty)
    End Sub

    <Fact>
    Public Sub OfferPickedIntoASaleTakesPaidAndFreeUnitsLotByLot()
        Run("INSERT INTO Stock (ProdNumber, ProdName, Sale, CDiscount, LastCost, Vat) VALUES (9411, 'Offer item', 10, 5, 6, 0); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9411, 3, '2030-01-01', 1, 1, 1, 10, 0, 10); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9411, 5, '2031-01-01', 1, 1, 1, 10, 0, 10); " &
            "INSERT INTO Offers (ProdNumber, Qty, Offer) VALUES (9411, 4, 2)")
        Dim sale = NewSale(9411)

        Using ui As New UiDriver
            ui.OnForm(Of OffersList)(Sub(d)
                                         Dim row = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = 9411)
                                         d.grd.CurrentCell = row.Cells("Code")
                                         d.btnOk.PerformClick()
                                     End Sub)
            Invoke(sale, "OpenOffersList")
            ui.Finish()
        End Using

        ' 4 paid: 3 from the lot expiring first and 1 from the next; 2 free (discount 100) from
        ' what the next lot has left.
        Dim lines = Run("SELECT Quantity, Discount, YEAR(ExpDate) AS Y FROM BillDetailsTemp WHERE StationId = @p0 AND ProdNumber = 9411 ORDER BY Id", Module1.PcName & "Sale")
        Assert.Equal({"3.00/5.00/2030", "1.00/5.00/2031", "2.00/100.00/2031"},
                     lines.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r(0)).ToString("0.00") & "/" & CDec(r(1)).ToString("0.00") & "/" & r(2)).ToArray())
    End Sub

    <Fact>
    Public Sub UnitsOfAPackSellAFractionOfIt()
        Run("INSERT INTO Stock (ProdNumber, ProdName, Units, QtyMin) VALUES (9421, 'Box of 12', 12, 0)")
        Dim sale = NewSale(9421)
        Run("INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9421, 2026, 'Sale', 9421, 1, 0, 5, 10, 0, 1, 9421, @p0, 1, 1, 0, 0)", Module1.PcName & "Sale")
        sale.FillgrdDetails("BillDetailsTemp", False)
        sale.btnNew.Text = "&Save"
        sale.grdDetails.CurrentCell = sale.grdDetails.Rows(0).Cells("Qty")

        Using ui As New UiDriver
            ui.OnForm(Of Units)(Sub(d)
                                    Assert.Equal(12D, d.NumericUpDown1.Maximum)
                                    d.NumericUpDown1.Value = 3
                                    d.btnSave.PerformClick()
                                End Sub)
            Invoke(sale, "SelectUnits")
            ui.Finish()
        End Using

        Assert.Equal(0.25D, CDec(sale.grdDetails.Rows(0).Cells("Qty").Value))
    End Sub

    <Fact>
    Public Sub ZoneAndBinSavedForAnItem()
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9431, 'Shelved item'); " &
            "INSERT INTO Zones (ZoneNo, ZoneName, WareNo) VALUES (9431, 'Cold room', 1); " &
            "INSERT INTO Bins (BinNo, BinName) VALUES (9431, 'B-07')")
        Dim stock = Forms.Stock
        stock.txtProdNumber.Text = "9431" : stock.txtProdName.Text = "Shelved item"

        Using ui As New UiDriver
            ui.OnForm(Of ZoneBin)(Sub(d)
                                      d.cboWare.SelectedValue = 1
                                      d.cboZone.SelectedValue = 9431
                                      d.cboBin.SelectedValue = 9431
                                      d.btnSave.PerformClick()
                                      Assert.Equal("Cold room", d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("WareNo").Value) = 1).Cells("Zone").Value)
                                      d.btnClose.PerformClick()
                                  End Sub)
            Click(stock, "btnZoneAndBin_Click")
            ui.Finish()
        End Using

        Dim row = Run("SELECT ZoneNo, BinNo FROM ProdZone WHERE ProdNumber = 9431 AND WareNo = 1").Rows(0)
        Assert.Equal(9431, CInt(row("ZoneNo")))
        Assert.Equal(9431, CInt(row("BinNo")))
    End Sub

    <Fact>
    Public Sub TextNoteEditsALabTestLineAndCloseKeepsIt()
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9451, 'Culture'); " &
            "INSERT INTO TestDetails (TestNo, TestYear, ProdNumber, Quantity, Cost, Sale, Discount, VAT, Treatment, OrderId) VALUES (9451, 2026, 9451, 1, 0, 20, 0, 0, 'before', 1)")
        Dim test = Forms.LabTest
        test.txtTestNo.Text = "9451" : test.txtTestYear.Text = "2026"
        Invoke(test, "FillTestDetails")
        Invoke(test, "ArrangeColumns")
        test.btnNew.Text = "&Save"
        test.grdDetails.CurrentCell = test.grdDetails.Rows(0).Cells("grdBtnStock")

        Using ui As New UiDriver
            ui.OnForm(Of TextNote)(Sub(d)
                                       Assert.Equal("before", d.txtNote.Text)
                                       d.txtNote.Text = "after"
                                       d.btnSave.PerformClick()
                                   End Sub)
            ui.OnForm(Of TextNote)(Sub(d)
                                       d.txtNote.Text = "discarded"
                                       d.btnClose.PerformClick()
                                   End Sub)
            For i = 1 To 2
                Invoke(test, "grdDetails_CellClick", test.grdDetails, New DataGridViewCellEventArgs(test.grdDetails.CurrentCell.ColumnIndex, 0))
            Next
            ui.Finish()
        End Using

        Assert.Equal("after", test.grdDetails.Rows(0).Cells("Treatment").Value)
    End Sub

    <Fact>
    Public Sub DataCollectorPickedForTheInventoryImport()
        Dim import = Path.Combine(Application.StartupPath, "Data Collector", "Import")
        Directory.CreateDirectory(Path.Combine(import, "Scanner9461"))
        Dim menu = Forms.MainMenu

        Using ui As New UiDriver
            ui.OnForm(Of SelectDataCollector)(Sub(d)
                                                  Dim row = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Name").Value) = "Scanner9461")
                                                  d.grd.CurrentCell = row.Cells("Name")
                                                  d.btnOk.PerformClick()
                                              End Sub)
            ui.OnForm(Of SelectDataCollector)(Sub(d) d.btnClose.PerformClick())
            Click(menu, "ImportToolStripMenuItem_Click")
            Assert.Equal("Scanner9461", menu.pstrDataCollectorName)
            Click(menu, "ImportToolStripMenuItem_Click")
            Assert.Equal("", menu.pstrDataCollectorName)
            ui.Finish()
            ' The chosen collector has no Inventory.sdf; Close is read as none chosen.
            Assert.Equal({"No data found to Import.", "No Data Collector Name Selected!"}, ui.Messages.ToArray())
        End Using
    End Sub

End Class
