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
    Implements IDisposable

    ''' <summary>The callers this test used; disposed after it, so the next test builds its own.</summary>
    Private ReadOnly Used As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so this constructor runs before
    ''' each one. It resets the Module1 globals that the forms read: the station's option string and
    ''' Configure row, the current user and the security flags. Each test then starts from the same
    ''' settings, whatever an earlier test changed.
    ''' </summary>
    Public Sub New(fixture As SqlServerFixture)
        ' Every option off but quantities with decimals (68), with which Sale offers the units of
        ' a pack; the station's row as the start reads it.
        Dim config As Char() = New String("0"c, 200).ToCharArray()
        ' The index is zero-based, so this sets the 69th character.
        config(68) = "1"c
        ' This is set before the lookup because the INSERT below stores this same string as the
        ' new row's Config.
        Module1.pCurrentConfig = New String(config)
        ' The COALESCE calls give the Configure row defaults for empty columns. For example, a
        ' null CurrNoDefault comes back as DefaultCurr 1. The LEFT OUTER JOIN keeps the station's
        ' row even when its CurrNo has no Currencys match; CurrSymb and CurrName are then null.
        Dim sql = "SELECT a.*, COALESCE(a.CurrNoDefault, 1) AS 'DefaultCurr', b.CurrSymb, b.CurrName, COALESCE(a.LocationTypeNo, 0) AS 'LocType', " &
                  "COALESCE(a.CurrNoAccount,1) AS AccountCurrNo, COALESCE(a.BarcNo,0) AS BarNo FROM Configure a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE StationId = @p0"
        ' The row is inserted only when the station has none, so every later test reuses the row
        ' the first one made. Inserting it again would give the station two rows.
        If Run(sql, Module1.PcName).Rows.Count = 0 Then
            ' The values Configure gives a new station's first row.
            Run("INSERT INTO Configure (StationId, Config, WareNo, CurrNo, LaserPrinter, BarcodePrinter, ReceiptPrinter, LabelPrinter, DrawerPort, DisplayPort, " &
                "DisplayMsg1, DisplayMsg2, TextOnReceipt, RoundValue, RoundUpPer, RoundDownPer, CurrNoDefault, EventServerName, LocationTypeNo, CurrNoAccount, BarcNo) " &
                "VALUES (@p0, @p1, 1, 1, '', '', '', '', '', '', '', '', '', 0, 50, 50, 1, '', 0, 1, 0)", Module1.PcName, Module1.pCurrentConfig)
        End If
        ' The query runs again after any insert, so pDTConfig always holds the station's row in
        ' exactly the shape the program's start reads.
        Module1.pDTConfig = Run(sql, Module1.PcName)
        ' The tests act as user "1" with every one of the 200 security flags set to "1", so
        ' permission checks pass in the handlers.
        Module1.pCurrentUser = "1"
        Module1.pCurrentSecurity = New String("1"c, 200)
    End Sub

#Region "Helpers"

    Private Shared Function Run(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                ' AddWithValue infers the SQL type from each value's .NET type, so a Date, String
                ' or Integer argument goes over typed as such.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when there are no rows. A SQL NULL
    ''' comes back as DBNull.Value, not Nothing.
    ''' </summary>
    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        ' The values array is handed on as the ParamArray itself, not wrapped in a one-element
        ' array, so @p0 still means values(0).
        Dim dt = Run(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>Calls a handler or routine of a form as its own code does.</summary>
    Private Shared Sub Invoke(target As Object, name As String, ParamArray args() As Object)
        ' The method is found by name and by the runtime types of the arguments, so an overload
        ' that takes those types is picked and private handlers are reachable. An empty args array
        ' selects the parameterless routine, as with OpenOffersList. Every argument must be
        ' non-Nothing because GetType is called on each.
        Dim m = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic,
                                           Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing)
        Try
            m.Invoke(target, args)
        Catch ex As TargetInvocationException
            ' A reflected call wraps the handler's exception in a TargetInvocationException.
            ' Rethrowing the inner exception with its captured stack makes the test report the
            ' form's own exception and where it arose.
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the form itself as sender and EventArgs.Empty, the way a Click event calls a handler.
    ''' A handler that reads sender sees the form, not a button.
    ''' </summary>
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
        ''' <summary>
        ''' Holds the text of each message box, in the order the boxes appeared.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' Each step looks at one form and returns True once it has taken that form. Only the head
        ''' of the queue is ever tried, so expected forms are answered strictly in the order they
        ''' were queued.
        ''' </summary>
        Private ReadOnly Steps As New Queue(Of Func(Of Form, Boolean))
        Private ReadOnly Answers As New Queue(Of String)
        ''' <summary>
        ''' The time the driver was made; the 30-second limit in Tmr_Tick counts from here.
        ''' </summary>
        Private ReadOnly Started As Date = Now
        ''' <summary>
        ''' A WinForms Timer raises Tick through the UI thread's message loop, and ShowDialog's
        ''' modal loop keeps pumping that queue. This is how the driver reaches a dialog while the
        ''' test's own call is blocked in ShowDialog.
        ''' </summary>
        Private WithEvents Tmr As New Timer With {.Interval = 50}

        ''' <summary>
        ''' Holds the first exception raised inside a form; Finish throws it once the blocking call
        ''' has returned.
        ''' </summary>
        Private Failure As Exception

        Public Sub New()
            ' Mono hands an exception of a form's handler (a Load, say) to this event.
            AddHandler Application.ThreadException, AddressOf Unhandled
            ' The timer starts at construction, so the driver must exist before the call that
            ' shows the dialog. Each test's Using block opens before its Click or Invoke for this
            ' reason.
            Tmr.Start()
        End Sub

        Private Sub Unhandled(sender As Object, e As Threading.ThreadExceptionEventArgs)
            ' Only the first exception is kept; it is usually the cause of any later ones.
            If Failure Is Nothing Then Failure = e.Exception
        End Sub

        ''' <summary>
        ''' Queues a step for the next visible form of type T. The step's closure dequeues itself,
        ''' which is correct only because Tmr_Tick calls nothing but the head of the queue. If an
        ''' action leaves its form open, the next queued step of the same type would take that same
        ''' form on a later tick.
        ''' </summary>
        Public Sub OnForm(Of T As Form)(act As Action(Of T))
            Steps.Enqueue(Function(f)
                              ' Returning False leaves the step queued, and Tmr_Tick goes on to
                              ' the next open form.
                              If Not TypeOf f Is T Then Return False
                              ' The step is dequeued before the action runs. The next tick, which
                              ' can come while BeginInvoke is still pending, therefore cannot
                              ' start the same action twice.
                              Steps.Dequeue()
                              ' Run from the form's own message loop, not inside Tick: a dialog the
                              ' action opens then gets its ticks too.
                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                  Try
                                                                      act(CType(f, T))
                                                                  Catch ex As Exception
                                                                      If Failure Is Nothing Then Failure = ex
                                                                      ' Closing the form makes the blocked ShowDialog
                                                                      ' return, so the test reaches Finish, which then
                                                                      ' throws the recorded Failure.
                                                                      f.Close()
                                                                  End Try
                                                              End Sub))
                              ' True tells Tmr_Tick that a form was taken, which ends this tick.
                              Return True
                          End Function)
        End Sub

        ''' <summary>The caption of the button that answers the next message box.</summary>
        Public Sub Answer(caption As String)
            ' One caption is used per message box, in order. A box that comes with no caption
            ' queued is simply closed.
            Answers.Enqueue(caption)
        End Sub

        Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
            ' The visible forms are copied to a list first, because clicking or closing a form
            ' changes OpenForms during the loop.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                ' Message boxes are recognised by the name of their form's type, since no type
                ' reference to that form is available here.
                If f.GetType().Name = "MessageBoxForm" Then
                    ' The message is read from the first private String field whose name contains
                    ' "text". If there is no such field, Nothing is recorded.
                    Dim text = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic) _
                        .Where(Function(x) x.FieldType Is GetType(String) AndAlso x.Name.Contains("text")) _
                        .Select(Function(x) CStr(x.GetValue(f))).FirstOrDefault()
                    Messages.Add(text)
                    ' A caption is dequeued even when no button matches it, so an unmatched
                    ' caption is used up and that box just closes.
                    Dim caption = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                    ' Ampersands are removed because button captions carry mnemonic marks. For
                    ' example, "&Yes" matches the queued "Yes".
                    Dim btn = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) caption IsNot Nothing AndAlso b.Text.Replace("&", "") = caption)
                    If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
                    ' Only one message box is handled per tick; queued steps wait for a later
                    ' tick.
                    Return
                End If
                ' Only the head step is offered each form. When it takes one, the tick ends.
                If Steps.Count > 0 AndAlso Steps.Peek()(f) Then Return
            Next
            ' Once 30 seconds have passed since the driver was made, every modal form is closed on
            ' each tick, so the blocked call returns. Any steps still queued then make Finish
            ' fail.
            If (Now - Started).TotalSeconds > 30 Then
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                    f.Close()
                Next
            End If
        End Sub

        ''' <summary>Every expected form was answered, without a failed check.</summary>
        Public Sub Finish()
            ' The wrapping exception carries the full original trace in its message and keeps the
            ' original as InnerException.
            If Failure IsNot Nothing Then Throw New Exception("In a form: " & Failure.ToString, Failure)
            ' Any step left here belongs to a form that never appeared, which fails the test.
            Assert.Equal(0, Steps.Count)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The handler is removed and the timer stopped, so a finished driver neither records
            ' exceptions from nor touches the forms of later tests.
            RemoveHandler Application.ThreadException, AddressOf Unhandled
            Tmr.Stop()
            Tmr.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The program's My.Forms collection, whose properties hold each form's default instance.
    ''' </summary>
    Private Shared Function Forms() As Global.Alvetra.My.MyProject.MyForms
        Return Global.Alvetra.My.MyProject.Forms
    End Function

    ''' <summary>The caller's default instance, built afresh for this test (whatever an earlier test left).</summary>
    Private Function Caller(Of T As Form)() As T
        ' Each My.Forms property is named after its form type, so the form's type name finds the
        ' property.
        Dim prop = GetType(Global.Alvetra.My.MyProject.MyForms).GetProperty(GetType(T).Name)
        ' The generated My.Forms setter accepts only Nothing and disposes the instance it held.
        ' The getter below then builds a new form, free of an earlier test's state.
        prop.SetValue(Forms, Nothing)
        Dim f = CType(prop.GetValue(Forms), T)
        ' Only forms obtained here are disposed after the test. Forms reached straight through
        ' Forms, such as MainMenu and SaleList, are not.
        Used.Add(f)
        Return f
    End Function

    ''' <summary>
    ''' Forms already disposed, for example by Close after Show, are skipped.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Used.Where(Function(x) Not x.IsDisposed)
            f.Dispose()
        Next
    End Sub

#End Region

    <Fact>
    Public Sub DiscountAppliedToTheDiscountableLinesOfASale()
        ' Two lines of temporary sale 9401: one for a discountable product and one for a product
        ' marked not discountable that already carries a discount of 5. The temporary lines are
        ' keyed by the station name followed by the form name, here "Sale".
        Run("INSERT INTO Stock (ProdNumber, ProdName, ProdIsDisc) VALUES (9401, 'Disc item', 1), (9402, 'Net item', 0); " &
            "INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9401, 2026, 'Sale', 9401, 1, 0, 5, 10, 0, 1, 9401, @p0, 1, 1, 0, 0), (9401, 2026, 'Sale', 9402, 1, 5, 5, 10, 0, 1, 9402, @p0, 1, 1, 0, 0)",
            Module1.PcName & "Sale")
        ' The sale's number and year are set so the handler finds the two lines above.
        Dim sale = Caller(Of Sale)()
        sale.txtInvNo.Text = "9401" : sale.txtInvYear.Text = "2026"

        Using ui As New UiDriver
            ui.OnForm(Of Discounts)(Sub(d)
                                        d.nupDiscount.Value = 15
                                        d.btnSave.PerformClick()
                                    End Sub)
            Click(sale, "btnDiscExclude_Click")
            ui.Finish()
        End Using

        ' The discountable line takes the 15 from the dialog.
        Assert.Equal(15D, CDec(Scalar("SELECT Discount FROM BillDetailsTemp WHERE Id = 9401")))
        ' The excluded line's discount is expected to go from 5 to 0, and the chosen 15 is
        ' expected to stay in pStrDiscount.
        Assert.Equal(0D, CDec(Scalar("SELECT Discount FROM BillDetailsTemp WHERE Id = 9402")))
        Assert.Equal(15.0, Module1.pStrDiscount)
    End Sub

    ''' <summary>A sale being entered: its station's lines are this test's only.</summary>
    Private Function NewSale(no As Integer) As Sale
        ' Removes lines that other tests left for this station's Sale form, so the grid shows only
        ' this test's lines.
        Run("DELETE FROM BillDetailsTemp WHERE StationId = @p0", Module1.PcName & "Sale")
        Dim sale = Caller(Of Sale)()
        sale.txtInvNo.Text = no.ToString : sale.txtInvYear.Text = "2026"
        Return sale
    End Function

    <Fact>
    Public Sub TreatmentAddedToASaleLine()
        Run("INSERT INTO Stock (ProdNumber, ProdName, QtyMin) VALUES (9441, 'Syrup', 0)")
        Dim sale = NewSale(9441)
        Run("INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9441, 2026, 'Sale', 9441, 1, 0, 5, 10, 0, 1, 9441, @p0, 1, 1, 0, 0)", Module1.PcName & "Sale")
        ' Loads the grid from the temporary lines, and then gives the button the caption it has
        ' while a sale is being entered.
        sale.FillgrdDetails("BillDetailsTemp", False)
        sale.btnNew.Text = "&Save"
        ' The Qty cell of the only line is made current; this is the line the treatment goes to.
        sale.grdDetails.CurrentCell = sale.grdDetails.Rows(0).Cells("Qty")

        Using ui As New UiDriver
            ui.OnForm(Of Treatment)(Sub(d)
                                        d.nupQty.Value = 2
                                        d.txtTreatment.Text = "1 spoon 3 times a day"
                                        d.btnSave.PerformClick()
                                    End Sub)
            Click(sale, "btnTreatment_Click")
            ' Lets messages queued while the dialog closed run before the grid's current cell is
            ' checked.
            Application.DoEvents()
            ui.Finish()
            Assert.Empty(ui.Messages)
        End Using

        ' The line's treatment is kept where the sale is saved from, and the quantity goes to the
        ' Qty cell, which is current again.
        Assert.Equal("1 spoon 3 times a day", Scalar("SELECT Treatment FROM BillDetailsTemp WHERE Id = 9441"))
        Assert.Equal("Qty", sale.grdDetails.CurrentCell.OwningColumn.Name)
        ' The handler's carry-over fields, strTreatment and SaleNewQty, are expected to be cleared
        ' again once the line is updated.
        Assert.Equal("", sale.strTreatment)
        Assert.Equal(0, sale.SaleNewQty)
    End Sub

    <Fact>
    Public Sub OfferPickedIntoASaleTakesPaidAndFreeUnitsLotByLot()
        ' Two lots of the product: 3 units expiring in 2030 and 5 expiring in 2031. The offer
        ' gives 2 units free when 4 are bought, and CDiscount 5 is the ordinary discount.
        Run("INSERT INTO Stock (ProdNumber, ProdName, Sale, CDiscount, LastCost, Vat) VALUES (9411, 'Offer item', 10, 5, 6, 0); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9411, 3, '2030-01-01', 1, 1, 1, 10, 0, 10); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9411, 5, '2031-01-01', 1, 1, 1, 10, 0, 10); " &
            "INSERT INTO Offers (ProdNumber, Qty, Offer) VALUES (9411, 4, 2)")
        Dim sale = NewSale(9411)

        Using ui As New UiDriver
            ui.OnForm(Of OffersList)(Sub(d)
                                         ' Picks the offer row of this product among all the
                                         ' offers listed.
                                         Dim row = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = 9411)
                                         d.grd.CurrentCell = row.Cells("Code")
                                         d.btnOk.PerformClick()
                                     End Sub)
            ' OpenOffersList takes no arguments, so the empty argument list selects the
            ' parameterless routine.
            Invoke(sale, "OpenOffersList")
            ui.Finish()
        End Using

        ' 4 paid: 3 from the lot expiring first and 1 from the next; 2 free (discount 100) from
        ' what the next lot has left.
        Dim lines = Run("SELECT Quantity, Discount, YEAR(ExpDate) AS Y FROM BillDetailsTemp WHERE StationId = @p0 AND ProdNumber = 9411 ORDER BY Id", Module1.PcName & "Sale")
        ' Each line is compared as "quantity/discount/year" with two decimals, so the scale of the
        ' stored decimals does not matter. The paid lines carry the product's CDiscount of 5, and
        ' the 2031 lot gives up 1 paid and 2 free units of its 5.
        Assert.Equal({"3.00/5.00/2030", "1.00/5.00/2031", "2.00/100.00/2031"},
                     lines.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r(0)).ToString("0.00") & "/" & CDec(r(1)).ToString("0.00") & "/" & r(2)).ToArray())
    End Sub

    <Fact>
    Public Sub UnitsOfAPackSellAFractionOfIt()
        ' Units 12 makes the product a pack of 12 units.
        Run("INSERT INTO Stock (ProdNumber, ProdName, Units, QtyMin) VALUES (9421, 'Box of 12', 12, 0)")
        Dim sale = NewSale(9421)
        Run("INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, IsReturn) " &
            "VALUES (9421, 2026, 'Sale', 9421, 1, 0, 5, 10, 0, 1, 9421, @p0, 1, 1, 0, 0)", Module1.PcName & "Sale")
        sale.FillgrdDetails("BillDetailsTemp", False)
        sale.btnNew.Text = "&Save"
        sale.grdDetails.CurrentCell = sale.grdDetails.Rows(0).Cells("Qty")

        Using ui As New UiDriver
            ui.OnForm(Of Units)(Sub(d)
                                    ' The dialog is expected to cap the count at the pack's 12
                                    ' units.
                                    Assert.Equal(12D, d.NumericUpDown1.Maximum)
                                    d.NumericUpDown1.Value = 3
                                    d.btnSave.PerformClick()
                                End Sub)
            Invoke(sale, "SelectUnits")
            ui.Finish()
        End Using

        ' 3 units of a pack of 12 give 3 / 12 = 0.25 of a pack in the line's Qty.
        Assert.Equal(0.25D, CDec(sale.grdDetails.Rows(0).Cells("Qty").Value))
    End Sub

    <Fact>
    Public Sub ZoneAndBinSavedForAnItem()
        ' Zone 9431 belongs to warehouse 1, and bin 9431 is a separate table of its own.
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9431, 'Shelved item'); " &
            "INSERT INTO Zones (ZoneNo, ZoneName, WareNo) VALUES (9431, 'Cold room', 1); " &
            "INSERT INTO Bins (BinNo, BinName) VALUES (9431, 'B-07')")
        Dim stock = Caller(Of Stock)()
        stock.txtProdNumber.Text = "9431" : stock.txtProdName.Text = "Shelved item"

        Using ui As New UiDriver
            ui.OnForm(Of ZoneBin)(Sub(d)
                                      ' The combos are set by their key values, so each must be
                                      ' bound with WareNo, ZoneNo and BinNo as its value members.
                                      d.cboWare.SelectedValue = 1
                                      d.cboZone.SelectedValue = 9431
                                      d.cboBin.SelectedValue = 9431
                                      d.btnSave.PerformClick()
                                      ' After Save, the dialog's grid should list warehouse 1 with
                                      ' the zone's name; this is checked before the dialog is
                                      ' closed.
                                      Assert.Equal("Cold room", d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("WareNo").Value) = 1).Cells("Zone").Value)
                                      d.btnClose.PerformClick()
                                  End Sub)
            Click(stock, "btnZoneAndBin_Click")
            ui.Finish()
        End Using

        ' The product's row for warehouse 1 in ProdZone must hold both keys.
        Dim row = Run("SELECT ZoneNo, BinNo FROM ProdZone WHERE ProdNumber = 9431 AND WareNo = 1").Rows(0)
        Assert.Equal(9431, CInt(row("ZoneNo")))
        Assert.Equal(9431, CInt(row("BinNo")))
    End Sub

    <Fact>
    Public Sub TextNoteEditsALabTestLineAndCloseKeepsIt()
        ' A lab test line whose Treatment starts as "before".
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9451, 'Culture'); " &
            "INSERT INTO TestDetails (TestNo, TestYear, ProdNumber, Quantity, Cost, Sale, Discount, VAT, Treatment, OrderId) VALUES (9451, 2026, 9451, 1, 0, 20, 0, 0, 'before', 1)")
        Dim test = Caller(Of LabTest)()
        test.txtTestNo.Text = "9451" : test.txtTestYear.Text = "2026"
        ' Loads the lines and arranges the columns the way LabTest does for an open test, so the
        ' grdBtnStock and Treatment columns exist.
        Invoke(test, "FillTestDetails")
        Invoke(test, "ArrangeColumns")
        test.btnNew.Text = "&Save"
        ' The cell clicked is in the grdBtnStock column, so the CellClick handler opens TextNote
        ' on this line.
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
            ' Two clicks open TextNote twice, and the two queued steps answer them in order: the
            ' first saves "after", the second types "discarded" and closes.
            For i = 1 To 2
                Invoke(test, "grdDetails_CellClick", test.grdDetails, New DataGridViewCellEventArgs(test.grdDetails.CurrentCell.ColumnIndex, 0))
            Next
            ui.Finish()
        End Using

        ' The cell keeps what the first dialog saved; Close writes nothing back.
        Assert.Equal("after", test.grdDetails.Rows(0).Cells("Treatment").Value)
    End Sub

    <Fact>
    Public Sub DataCollectorPickedForTheInventoryImport()
        ' Each folder under Import counts as one data collector. CreateDirectory does nothing if
        ' the folder already exists, so a rerun still works.
        Dim import = Path.Combine(Application.StartupPath, "Data Collector", "Import")
        Directory.CreateDirectory(Path.Combine(import, "Scanner9461"))
        ' MainMenu's default instance is used as it stands, so this test does not dispose it.
        Dim menu = Forms.MainMenu

        Using ui As New UiDriver
            ui.OnForm(Of SelectDataCollector)(Sub(d)
                                                  Dim row = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Name").Value) = "Scanner9461")
                                                  d.grd.CurrentCell = row.Cells("Name")
                                                  d.btnOk.PerformClick()
                                              End Sub)
            ui.OnForm(Of SelectDataCollector)(Sub(d) d.btnClose.PerformClick())
            Click(menu, "ImportToolStripMenuItem_Click")
            ' OK puts the picked folder's name into pstrDataCollectorName.
            Assert.Equal("Scanner9461", menu.pstrDataCollectorName)
            Click(menu, "ImportToolStripMenuItem_Click")
            ' Close, on the second import, leaves the name empty.
            Assert.Equal("", menu.pstrDataCollectorName)
            ui.Finish()
            ' The chosen collector has no Inventory.sdf; Close is read as none chosen.
            Assert.Equal({"No data found to Import.", "No Data Collector Name Selected!"}, ui.Messages.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' The documents each caller lists, as "INSERT INTO table (its No, Year, ...)" of one document
    ''' with @p0 as its number.
    ''' </summary>
    Private Shared ReadOnly Documents As New Dictionary(Of String, String) From {
        {"Sale", "INSERT INTO BillTitle (BillNo, BillYear, IsReturn, BillDate, ClientName) VALUES (@p0, 2026, 0, '2026-03-01', 'Client')"},
        {"CreditNote", "INSERT INTO BillTitle (BillNo, BillYear, IsReturn, BillDate, ClientName) VALUES (@p0, 2026, 1, '2026-03-01', 'Client')"},
        {"Purchase", "INSERT INTO ComTitle (ComNo, ComYear, ComDate, ComRef, SupNo, EmpNo, ComCurrency, ComLowRate, ComPay, ComLimit, ComTotalTtc, ComTotalWithVat, ComTotalVat, ComTotal, " &
                     "ComGlobalDisc, ComTotalSale, ComType, ComExpTotInv, ComExpShipping, ComExpTravel, ComExpVat) VALUES (@p0, 2026, '2026-03-01', 'INV-1', 1, 1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 1, 0, 0, 0, 0)"},
        {"Return", "IF NOT EXISTS (SELECT SupNo FROM Suppliers WHERE SupNo = 1) INSERT INTO Suppliers (SupNo, SupName) VALUES (1, 'Supplier'); " &
                   "INSERT INTO RetTitle (RetNo, RetYear, RetDate, SupNo, EmpNo, RetCurrency, RetLowRate, RetGlobalDisc, RetRef, ComNo, ComYear, ComRef, Note, RetTotal, RetTotalTtc, RetTotalVat, RetTotalWithVat) " &
                   "VALUES (@p0, 2026, '2026-03-01', 1, 1, 1, 1, 0, '', 0, 0, '', '', 0, 0, 0, 0)"},
        {"Receipt", "INSERT INTO RecTitle (RecNo, RecYear, RecDate, ClientName) VALUES (@p0, 2026, '2026-03-01', 'Client')"},
        {"Payment", "INSERT INTO PayTitle (PayNo, PayYear, PayDate, PayTo) VALUES (@p0, 2026, '2026-03-01', 'Landlord')"},
        {"Expenses", "INSERT INTO ExpTitle (ExpNo, ExpYear, ExpDate, SelectName) VALUES (@p0, 2026, '2026-03-01', 'Power')"},
        {"BankInOut", "IF NOT EXISTS (SELECT BankNo FROM Banks WHERE BankNo = 9600) INSERT INTO Banks (BankNo, BankName, Branch) VALUES (9600, 'Doc Bank', 'Main'); " &
                      "IF NOT EXISTS (SELECT AccNo FROM BankAcc WHERE AccNo = 9600) INSERT INTO BankAcc (BankNo, AccNo, AccCurrency) VALUES (9600, 9600, 1); " &
                      "INSERT INTO Checks (CheckId, InOut, TrsNo, TrsYear, TrsRef, CheckDateSent, CheckDateValue, TrsAmount, BankNo, AccNo) VALUES (0, 'In', @p0, 2026, 'R', '2026-03-01', '2026-03-01', 100, 9600, 9600)"},
        {"Consignment", "INSERT INTO ConsTitle (ConsNo, ConsYear, ConsDate, WareNo1, WareNo2) VALUES (@p0, 2026, '2026-03-01', 1, 1)"},
        {"Delivery", "INSERT INTO DelTitle (DelNo, DelYear, DelDate, ClientName1) VALUES (@p0, 2026, '2026-03-01', 'Client')"},
        {"DeliveryNote", "INSERT INTO DeliveryNoteTitle (DeliveryNoteNo, DeliveryNoteYear, DeliveryNoteDate, ClientName) VALUES (@p0, 2026, '2026-03-01', 'Client')"},
        {"Inventory", "INSERT INTO InvTitle (InvNo, InvYear, InvDate, InvWareNo) VALUES (@p0, 2026, '2026-03-01', 1)"},
        {"Journal", "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef, JnvDate, JnvMonth, JnvReference, JnvRemark, JnvRate, JnvCurrNo, JnvType, Posted) VALUES (@p0, 2026, 7, '2026-03-01', 3, 'R', '', 1, 1, 1, 0)"},
        {"Test", "INSERT INTO TestTitle (TestNo, TestYear, TestDate, ClientName) VALUES (@p0, 2026, '2026-03-01', 'Patient')"}}

    ''' <summary>Where each caller's documents are kept: table and number column.</summary>
    Private Shared ReadOnly DocumentKeys As New Dictionary(Of String, String()) From {
        {"Sale", {"BillTitle", "BillNo"}},
        {"CreditNote", {"BillTitle", "BillNo"}},
        {"Purchase", {"ComTitle", "ComNo"}},
        {"Return", {"RetTitle", "RetNo"}},
        {"Receipt", {"RecTitle", "RecNo"}},
        {"Payment", {"PayTitle", "PayNo"}},
        {"Expenses", {"ExpTitle", "ExpNo"}},
        {"BankInOut", {"Checks", "TrsNo"}},
        {"Consignment", {"ConsTitle", "ConsNo"}},
        {"Delivery", {"DelTitle", "DelNo"}},
        {"DeliveryNote", {"DeliveryNoteTitle", "DeliveryNoteNo"}},
        {"Inventory", {"InvTitle", "InvNo"}},
        {"Journal", {"JnvTitle", "JnvNo"}},
        {"Test", {"TestTitle", "TestNo"}}}

    ''' <summary>
    ''' SaleList as each caller opens it: pFormName names the documents and pProdNumber the caller's
    ''' own ("No/Year", or "No" alone from DeliveryNote, Journal and LabTest), which is selected;
    ''' the document picked comes back in pInvNo/pInvYear, and Close gives Nothing.
    ''' </summary>
    <Theory>
    <InlineData("Sale", 9501, True)>
    <InlineData("CreditNote", 9503, True)>
    <InlineData("Purchase", 9505, True)>
    <InlineData("Return", 9507, True)>
    <InlineData("Receipt", 9509, True)>
    <InlineData("Payment", 9511, True)>
    <InlineData("Expenses", 9513, True)>
    <InlineData("BankInOut", 9515, True)>
    <InlineData("Consignment", 9517, True)>
    <InlineData("Delivery", 9519, True)>
    <InlineData("DeliveryNote", 9521, False)>
    <InlineData("Inventory", 9523, True)>
    <InlineData("Journal", 9525, False)>
    <InlineData("Test", 9527, False)>
    Public Sub SaleListReturnsThePickedDocumentToEachCallerType(mode As String, no As Integer, withYear As Boolean)
        ' Two documents are inserted: the caller's own, no, and the one to pick, no + 1. The
        ' InlineData numbers step by 2, so the pairs of different modes never overlap.
        Run(Documents(mode), no)
        Run(Documents(mode), no + 1)
        Module1.pFormName = mode
        ' For example, Sale 9501 gives "9501/2026", while Journal 9525 gives "9525" alone.
        Module1.pProdNumber = no & If(withYear, "/2026", "")
        ' Journal's default instance is rebuilt only in Journal mode, because picking a voucher is
        ' expected to set its JournalRef.
        Dim journal = If(mode = "Journal", Caller(Of Journal)(), Nothing)

        Using ui As New UiDriver
            ui.OnForm(Of SaleList)(Sub(d)
                                       ' SaleList must open with the caller's own document already
                                       ' selected.
                                       Assert.Equal(no, CInt(d.grd.CurrentRow.Cells("No").Value))
                                       d.grd.CurrentCell = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("No").Value) = no + 1).Cells("No")
                                       d.btnOk.PerformClick()
                                   End Sub)
            ui.OnForm(Of SaleList)(Sub(d) d.btnClose.PerformClick())
            ' The dialog is shown as a caller shows it. Disposing it afterwards makes the My.Forms
            ' getter build a new SaleList for the second showing.
            Forms.SaleList.ShowDialog()
            Forms.SaleList.Dispose()
            Assert.Equal(no + 1, CInt(Module1.pInvNo))
            Assert.Equal(2026, CInt(Module1.pInvYear))
            ' 7 is the JnvRef that the Journal entry of Documents inserts.
            If mode = "Journal" Then Assert.Equal(7, journal.JournalRef)

            Forms.SaleList.ShowDialog()
            Forms.SaleList.Dispose()
            ' Closing the dialog must clear both globals, which is how callers see that nothing
            ' was picked.
            Assert.Null(Module1.pInvNo)
            Assert.Null(Module1.pInvYear)
            ui.Finish()
        End Using
        ' The bare documents are taken away again, out of the way of the tests that open their forms.
        Run("DELETE FROM " & DocumentKeys(mode)(0) & " WHERE " & DocumentKeys(mode)(1) & " IN (@p0, @p1)", no, no + 1)
    End Sub

    <Fact>
    Public Sub SaleListBringsPurchaseToThePickedInvoice()
        Run(Documents("Purchase"), 9541)
        Run(Documents("Purchase"), 9542)
        Dim purchase = Caller(Of Purchase)()
        ' The purchase form is shown before the handler runs, so its Load has run as it would in
        ' the program.
        purchase.Show()

        Using ui As New UiDriver
            ui.OnForm(Of SaleList)(Sub(d)
                                       ' SaleList's title tells which documents it lists; for
                                       ' Purchase it is "Purchases".
                                       Assert.Equal("Purchases", d.lblTitle.Text)
                                       d.grd.CurrentCell = d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("No").Value) = 9541).Cells("No")
                                       d.btnOk.PerformClick()
                                   End Sub)
            Click(purchase, "btnViewList_Click")
            ui.Finish()
        End Using

        ' Picking invoice 9541 loads its number and year into the purchase form.
        Assert.Equal("9541", purchase.txtComNo.Text)
        Assert.Equal("2026", purchase.txtComYear.Text)
    End Sub

    <Fact>
    Public Sub SaleListClosedImportsNoPurchaseIntoATransfer()
        Dim transfer = Caller(Of WTransfer)()
        Using ui As New UiDriver
            ui.OnForm(Of SaleList)(Sub(d) d.btnClose.PerformClick())
            Click(transfer, "btnImportPurchase_Click")
            ui.Finish()
            ' Closing the list must bring up no message box and import nothing.
            Assert.Empty(ui.Messages)
        End Using
        Assert.Null(Module1.pInvNo)
    End Sub

    <Fact>
    Public Sub ReturnItemsTurnsTheTickedPurchaseLinesIntoANewReturn()
        ' Purchase 9561 has two lines: 5 of product 9561 at cost 3 and 2 of product 9562 at cost
        ' 7.
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9561, 'Returned item'), (9562, 'Kept item'); " &
            "INSERT INTO ComDetails (ComNo, ComYear, Id, ProdNumber, Quantity, Cost, Discount, Vat, Sale, WareNo, Siz, Col, ExpDate) VALUES " &
            "(9561, 2026, 1, 9561, 5, 3, 0, 0, 4, 1, 1, 1, '2030-01-01'), (9561, 2026, 2, 9562, 2, 7, 0, 0, 9, 1, 1, 1, NULL)")
        Run(Documents("Purchase"), 9561)
        ' The expected number of the new return is this year's highest RetNo plus 1, or 1 when
        ' there is none. It is read before the action, and the return carries the current year,
        ' not the purchase's 2026.
        Dim retNo = CInt(Scalar("SELECT COALESCE(MAX(RetNo),0)+1 FROM RetTitle WHERE RetYear = @p0", Now.Year))
        ' Returns opens as a child of the main window.
        Forms.MainMenu.Show()
        ' Returns is rebuilt before the handler runs, so the instance the handler fills is the one
        ' checked below.
        Dim returns = Caller(Of Returns)()
        Dim purchase = Caller(Of Purchase)()
        purchase.txtComNo.Text = "9561" : purchase.txtComYear.Text = "2026"
        purchase.txtSupNoHiden.Text = "1" : purchase.txtSupName.Text = "Supplier"
        ' pFormName is a shared global that other tests set; it is emptied so this test does not
        ' start from their value.
        Module1.pFormName = ""

        Using ui As New UiDriver
            ui.OnForm(Of ReturnItems)(Sub(d)
                                          ' Both purchase lines are offered for return.
                                          Assert.Equal(2, d.grd.RowCount)
                                          ' Only the first line is given a return quantity (2 of
                                          ' its 5); the other line keeps its default and is not
                                          ' returned.
                                          d.grd.Rows(0).Cells("Return Qty").Value = 2D
                                          d.btnOk.PerformClick()
                                      End Sub)
            Click(purchase, "btnReturn_Click")
            ui.Finish()
        End Using

        ' The ticked line, with its quantity and cost, as this station's next return.
        Dim lines = Run("SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, Cost FROM BillDetailsTemp WHERE StationId = @p0", Module1.PcName & "Return")
        Assert.Equal(1, lines.Rows.Count)
        ' Non-decimal numbers are turned into Integer and strings are kept as they are. The row
        ' then compares with the expected values however the columns are typed, for example
        ' {retNo, this year, "Out", 9561, 2, 3}.
        Assert.Equal({CObj(retNo), Now.Year, "Out", 9561, 2D, 3D}, lines.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, v, If(TypeOf v Is String, v, CObj(CInt(v))))).ToArray())
        ' Purchase then opens Returns on a new return of that number, showing the line.
        Assert.Equal("&Save", returns.btnNew.Text)
        Assert.Equal(retNo.ToString, returns.txtInvNo.Text)
        Assert.Equal("9561", returns.txtComNo.Text)
        ' Only the line with a real code is picked; empty grid rows, with a DBNull or 0 code, are
        ' skipped.
        Dim line = returns.grdDetails.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Not IsDBNull(r.Cells("Code").Value) AndAlso CInt(r.Cells("Code").Value) <> 0)
        Assert.Equal({9561D, 2D, 3D}, {CDec(line.Cells("Code").Value), CDec(line.Cells("Qty").Value), CDec(line.Cells("Cost").Value)})
    End Sub

    <Fact>
    Public Sub CompareOrderShowsWhatATransferMissesAndAddsToItsOrder()
        ' Order 9571 asks for 5 of A and 3 of B, while transfer 9571 carries 4 of A and 1 of C.
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9571, 'A'), (9572, 'B'), (9573, 'C'); " &
            "INSERT INTO Orders (OrderNo, ProdNumber, Qty) VALUES (9571, 9571, 5), (9571, 9572, 3); " &
            "INSERT INTO TrsDetails (TrsNo, TrsYear, Id, ProdNumber, Quantity) VALUES (9571, 2026, 1, 9571, 4), (9571, 2026, 2, 9573, 1)")
        Dim transfer = Caller(Of WTransfer)()
        transfer.txtInvNo.Text = "9571" : transfer.txtInvYear.Text = "2026" : transfer.txtOrderNo.Text = "9571"
        Dim shown As String = ""

        Using ui As New UiDriver
            ui.OnForm(Of CompareOrder)(Sub(d)
                                           ' Each grid row is joined into
                                           ' "code:ordered/transferred/missing/extra"; an empty
                                           ' cell adds nothing to the text.
                                           shown = String.Join(" ", d.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) _
                                               r.Cells("ProdNumber").Value & ":" & r.Cells("OrderQty").Value & "/" & r.Cells("TransferQty").Value & "/" & r.Cells("MissingQty").Value & "/" & r.Cells("ExtraQty").Value))
                                           d.btnClose.PerformClick()
                                       End Sub)
            Click(transfer, "btnCompareWithOrder_Click")
            ui.Finish()
        End Using

        ' Code:ordered/transferred/missing/extra
        Assert.Equal("9571:5/4/1/0 9572:3/0/3/0 9573:0/1/0/1", shown)
    End Sub

    ''' <summary>
    ''' Save All Transactions as Journal first puts the banks and their accounts into the chart of
    ''' accounts: account 12 of bank 94 goes under bank 94, not under bank 941.
    ''' </summary>
    <Fact>
    Public Sub SaveAllAsJournalPutsABankAccountUnderItsOwnBank()
        ' The chart of accounts is kept as it was, so the Finally block can restore it.
        Dim before = Run("SELECT AccId, SubAccNo, SubAccMap FROM ChartAcc")
        ' Bank number 941 begins with the digits of 94, which is the case the summary describes.
        ' Account 12 belongs only to bank 94.
        Run("INSERT INTO Banks (BankNo, BankName) VALUES (94, 'Bank 94'), (941, 'Bank 941'); " &
            "INSERT INTO BankAcc (BankNo, AccNo, AccNumber, AccCurrency) VALUES (94, 12, '94-12', 1)")
        ' Try/Finally restores the chart even when an assertion fails.
        Module1.pUserAdmin = True
        Try
            Using ui As New UiDriver
                ' "Yes" answers the confirmation; the "Done" box that follows has no caption
                ' queued and is closed.
                ui.Answer("Yes")
                Click(Caller(Of Configure)(), "btnSaveAllTrsAsJournal_Click")
                ui.Finish()
                Assert.Equal({"Are You Sure You Want To Save All Transactions AS Journal Voucher?", "Done"}, ui.Messages.ToArray())
            End Using
            ' The account's row (AccRef 59412) must have as its parent, SubAccNo, the AccId of the
            ' row with AccRef 494.
            Assert.Equal(Scalar("SELECT AccId FROM ChartAcc WHERE AccRef = 494"), Scalar("SELECT SubAccNo FROM ChartAcc WHERE AccRef = 59412"))
        Finally
            ' The chart as it was, for the accounting tests.
            Run("DELETE FROM ChartAcc WHERE AccId > @p0; DELETE FROM BankAcc WHERE BankNo = 94; DELETE FROM Banks WHERE BankNo IN (94, 941)",
                before.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("AccId"))).DefaultIfEmpty(0).Max())
            For Each r As DataRow In before.Rows
                ' Each old row's parent and map are written back, since the handler may have
                ' rewritten them.
                Run("UPDATE ChartAcc SET SubAccNo = @p1, SubAccMap = @p2 WHERE AccId = @p0", r("AccId"), r("SubAccNo"), r("SubAccMap"))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub UpdateSaleRenumbersASaleWithItsLinesSettlementsAndJournal()
        ' A sale and a credit note share number 9581 and differ only in IsReturn. The sale has a
        ' line, a settlement and a voucher whose JnvReference equals its BillRef.
        Run("INSERT INTO BillTitle (BillNo, BillYear, IsReturn, BillDate, BillRef) VALUES (9581, 2026, 0, '2026-03-01', '1-9581-2026'), (9581, 2026, 1, '2026-03-01', 'credit note'); " &
            "INSERT INTO BillDetails (BillNo, BillYear, IsReturn, Id, ProdNumber, Quantity) VALUES (9581, 2026, 0, 1, 1, 1); " &
            "INSERT INTO BillSettl (BillNo, BillYear, IsReturn, Type, Amount) VALUES (9581, 2026, 0, 1, 10); " &
            "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef, JnvReference) VALUES (9581, 2026, 202269581, '1-9581-2026'); " &
            "INSERT INTO JnvDetails (JnvNo, JnvYear, JnvRef, Id, AccId, Amount) VALUES (9581, 2026, 202269581, 1, 1, 10)")
        Module1.pUserAdmin = True
        Dim configure = Caller(Of Configure)()

        Using ui As New UiDriver
            ui.OnForm(Of UpdateSale)(Sub(d)
                                         ' Save and Close run in one action, so the modal
                                         ' UpdateSale returns to the handler.
                                         d.txtInvYear.Text = "2026" : d.txtOldNo.Text = "9581" : d.txtNewNo.Text = "9589"
                                         d.btnSave.PerformClick()
                                         d.btnClose.PerformClick()
                                     End Sub)
            ' "Yes" answers the confirmation that Save raises; the last box reports the result.
            ui.Answer("Yes")
            Click(configure, "btnChangeSaleNumber_Click")
            ui.Finish()
            Assert.Equal("Sale number changed", ui.Messages.Last())
        End Using

        ' The sale's BillRef is expected to follow its new number, from "1-9581-2026" to
        ' "1-9589-2026".
        Assert.Equal("1-9589-2026", Scalar("SELECT BillRef FROM BillTitle WHERE BillNo = 9589 AND BillYear = 2026 AND IsReturn = 0"))
        ' The credit note, with IsReturn 1, must keep its number and reference.
        Assert.Equal("credit note", Scalar("SELECT BillRef FROM BillTitle WHERE BillNo = 9581 AND BillYear = 2026 AND IsReturn = 1"))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BillDetails WHERE BillNo = 9589 AND BillYear = 2026")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BillSettl WHERE BillNo = 9589 AND BillYear = 2026")))
        ' The voucher's JnvRef is expected to change in both its title and its details, from
        ' 202269581 to 202269589.
        Assert.Equal(202269589L, CLng(Scalar("SELECT JnvRef FROM JnvTitle WHERE JnvNo = 9589 AND JnvYear = 2026")))
        Assert.Equal(202269589L, CLng(Scalar("SELECT JnvRef FROM JnvDetails WHERE JnvNo = 9589 AND JnvYear = 2026")))
        ' The one-sided voucher is taken away again, out of the way of the accounting tests.
        Run("DELETE FROM JnvDetails WHERE JnvNo = 9589; DELETE FROM JnvTitle WHERE JnvNo = 9589")
    End Sub

    <Fact>
    Public Sub CloseShiftCountsTheCashAndRecordsItWithTheConfirmingUser()
        ' A supervisor whose password is stored as the MD5 form that ConvertStringToMD5 gives. The
        ' Money rows are shown as the count grid, and a 2500 cash deposit is dated now.
        Run("INSERT INTO Employees (EmpNo, EmpName) VALUES (9591, 'Supervisor'); " &
            "INSERT INTO Security (EmpNo, UserName, Password) VALUES (9591, 'super9591', @p0); " &
            "INSERT INTO Money (Amount1, Amount2) VALUES (1000, 10), (500, 5); " &
            "INSERT INTO CashMov (Type, Date, Amount, CurrNo, WareNo, Description) VALUES ('Cash Deposit', @p1, 2500, 1, 1, 'float')",
            Module1.ConvertStringToMD5("pw9591"), Now)
        Dim cash = Caller(Of Cash)()
        ' Show runs Cash's Load, which fills grdTotal before it is read below.
        cash.Show()
        ' The day's cash in L.L., as Cash computes it.
        Dim expected = cash.grdTotal.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(r.Cells("CurrNo").Value) = 1).Sum(Function(r) CDec(r.Cells("Amount").Value))

        Using ui As New UiDriver
            ui.OnForm(Of CloseCashShift)(Sub(d)
                                             Assert.Equal("Close Shift", d.Text)
                                             Dim row = d.grdMoney.Rows.Cast(Of DataGridViewRow)().First(Function(r) CDec(r.Cells(0).Value) = 1000D)
                                             ' Entering 2 in the row of 1000 gives 2 × 1000, shown
                                             ' as "2,000.00".
                                             row.Cells(1).Value = 2
                                             Assert.Equal("2,000.00", d.txtTotLL.Text)
                                             ' Save and Close lie whole in the dialog, and Save takes a real click in its middle.
                                             Assert.True(d.ClientRectangle.Contains(d.btnSave.Bounds) AndAlso d.ClientRectangle.Contains(d.btnClose.Bounds))
                                             ClickOn(d.btnSave)
                                         End Sub)
            ui.OnForm(Of UserPassword)(Sub(d)
                                           ' The Confirm User dialog's OK and Close lie whole in it too.
                                           Assert.True(d.ClientRectangle.Contains(d.btnOK.Bounds) AndAlso d.ClientRectangle.Contains(d.btnClose.Bounds))
                                           d.txtUserName.Text = "super9591" : d.txtPassword.Text = "pw9591"
                                           ClickOn(d.btnOK)
                                       End Sub)
            Click(cash, "btnCloseShift_Click")
            ui.Finish()
        End Using
        cash.Close()

        Dim mov = Run("SELECT Amount, Differences, EmpNo2 FROM CashMov WHERE Type = 'Shift'").Rows(0)
        ' The shift records the counted 2000.
        Assert.Equal(2000D, CDec(mov("Amount")))
        ' The difference is counted minus expected; for example, if expected were 2500,
        ' Differences would be -500.
        Assert.Equal(2000D - expected, CDec(mov("Differences")))
        ' EmpNo2 holds the supervisor who confirmed, not the current user "1".
        Assert.Equal(9591, CInt(mov("EmpNo2")))
    End Sub

    <Fact>
    Public Sub AllChecksDepositsUndepositedChequesThenReturnsThem()
        ' Two incoming cheques, 250 and 80, both for warehouse 1 and neither returned.
        Run("INSERT INTO Banks (BankNo, BankName, Branch) VALUES (9601, 'Test Bank', 'Main'); " &
            "INSERT INTO BankAcc (BankNo, AccNo, AccCurrency) VALUES (9601, 9601, 1); " &
            "INSERT INTO Checks (CheckId, InOut, ToOrder, BankName, CheckNo, CheckDate, Amount, Currency, CheckReturn, WareNo) VALUES " &
            "(9601, 'In', 'Client A', 'Other Bank', 111, '2026-03-01', 250, 1, 0, 1), (9602, 'In', 'Client B', 'Other Bank', 222, '2026-03-02', 80, 1, 0, 1)")
        ' The latest bank transaction, the one BankInOut opens on.
        Run("INSERT INTO Checks (CheckId, InOut, TrsNo, TrsYear, TrsRef, CheckDateSent, CheckDateValue, TrsAmount, TrsRate, TrsCurrency, Amount, AmountRate, Currency, " &
            "BankNo, AccNo, FromCash, CheckReturn, PartNo, IsInterest, WareNo, ToOrder) VALUES (0, 'In', 9601, 2099, 'R', '2026-03-01', '2026-03-01', 5, 1, 1, 5, 1, 1, 9601, 9601, 0, 0, 1, 0, 1, 'Cash')")
        Dim bank = Caller(Of BankInOut)()
        bank.Show()
        ' The bank is chosen after Show, so the form's Load has bound cboBank.
        bank.cboBank.SelectedValue = 9601

        Using ui As New UiDriver
            ui.OnForm(Of AllChecks)(Sub(d)
                                        Assert.Equal("Undeposited Checks", d.lblTitle.Text)
                                        ' Only cheque 9601 is ticked; 9602 stays undeposited.
                                        d.grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("CheckId").Value) = 9601).Cells("Select").Value = True
                                        d.btnOk.PerformClick()
                                    End Sub)
            Click(bank, "btnNew_Click")
            Click(bank, "btnUndepChecks_Click")
            ui.Finish()
        End Using
        Dim row = bank.grdDetails.Rows(0)
        ' The first detail line is the deposit of cheque 9601 for 250.
        Assert.Equal({"Deposit", "Check", "In", "250.00", "9601"}, {row.Cells("Operation").Value, row.Cells("Type").Value, row.Cells("InOut").Value, CDec(row.Cells("Amount").Value).ToString("0.00"), CStr(row.Cells("CheckId").Value)})

        ' Saved, the cheque is in the bank; it is then offered to be recorded as returned.
        Using ui As New UiDriver
            ui.OnForm(Of AllChecks)(Sub(d)
                                        ' Only the deposited cheque 9601 is offered; 9602, never
                                        ' deposited, is not.
                                        Assert.Equal({9601}, d.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("CheckId").Value)).ToArray())
                                        d.btnClose.PerformClick()
                                    End Sub)
            Click(bank, "btnNew_Click")
            bank.RbtnAllDate.Checked = True
            Click(bank, "btnNew_Click")
            ' The deposit is saved by the earlier clicks before btnRetCheck lists the cheques,
            ' which is why 9601 appears.
            Click(bank, "btnRetCheck_Click")
            ui.Finish()
        End Using
        bank.Close()
        ' Removes the 2099 transaction row inserted for this test.
        Run("DELETE FROM Checks WHERE TrsYear = 2099")
    End Sub

End Class
