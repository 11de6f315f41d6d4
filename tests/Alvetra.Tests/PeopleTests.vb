Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The people and security forms on the fresh database of the shared fixture, each shown and
''' driven through its own buttons as a user would, with the rows checked in the database: a user
''' made in Security logs in and sees only his menus, a client and a supplier are created, found and
''' modified, Sale's "add client" gets the new number back, the company name reaches the main menu,
''' and a card read through CardSwipe finds its employee. Needs a display.
''' </summary>
<Collection("Database")>
Public Class PeopleTests

    Public Sub New(fixture As SqlServerFixture)
        ' Logged in with every permission and no configuration switch on.
        Module1.pCurrentSecurity = Forms.Security.strDefaultSecurity
        Module1.pCurrentConfig = New String("0"c, 120)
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

    ''' <summary>
    ''' Runs act on the dialog of type T as soon as a caller's ShowDialog shows it.
    ''' </summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                 If f IsNot Nothing AndAlso f.Visible Then
                                     tmr.Stop()
                                     tmr.Dispose()
                                     act(f)
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Function NewEmployee(name As String, Optional card As String = "") As Integer
        Dim emp = Forms.Employees
        emp.Show()
        emp.btnNew.PerformClick()
        emp.txtName.Text = name
        emp.txtCardNo.Text = card
        emp.btnNew.PerformClick()
        Assert.Equal("&New", emp.btnNew.Text)
        Return CInt(emp.txtNo.Text)
    End Function

    <Fact>
    Public Sub UserMadeInSecurityLogsInWithOnlyHisMenus()
        Dim empNo = NewEmployee("Nora Login")
        Forms.Employees.Close()
        Assert.Equal("Nora Login", Scalar("SELECT EmpName FROM Employees WHERE EmpNo = @p0", empNo))

        Dim sec = Forms.Security
        sec.Show()
        sec.btnNew.PerformClick()
        sec.cboEmployee.SelectedValue = empNo
        sec.txtUserName.Text = "nora"
        sec.txtPassword.Text = "s3cret"
        sec.txtConfirmPassword.Text = "s3cret"
        sec.clbSecurity.SetItemChecked(61, False) ' Suppliers
        sec.btnNew.PerformClick()
        sec.Close()
        Assert.Equal(Module1.ConvertStringToMD5("s3cret"), Scalar("SELECT Password FROM Security WHERE UserName = 'nora'"))

        Dim menu = Forms.MainMenu
        Assert.True(menu.ResetUserSecurity("nora", "s3cret", False))
        Assert.Equal(empNo, CInt(Module1.pCurrentUser))
        Assert.False(menu.SuppliersToolStripMenuItem1.Enabled)
        Assert.True(menu.ClientsFileToolStripMenuItem.Enabled)
        Assert.True(menu.SecurityToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub ClientCreatedFoundAndModified()
        Dim cli = Forms.Clients
        cli.Show()
        cli.btnNew.PerformClick()
        cli.txtName.Text = "Rita"
        cli.txtPhone1.Text = "555-0101"
        cli.btnNew.PerformClick()
        Dim no = cli.txtClientNo.Text
        Assert.Equal("555-0101", Scalar("SELECT Ph1 FROM Clients WHERE ClientNo = @p0", CInt(no)))

        cli.btnMoveFirst.PerformClick()
        Assert.Equal("1", cli.txtClientNo.Text)
        cli.FindClient(no)
        Assert.Equal("Rita", cli.txtName.Text)

        cli.btnModify.PerformClick()
        cli.txtPhone1.Text = "555-0199"
        cli.btnModify.PerformClick()
        Assert.Equal("555-0199", Scalar("SELECT Ph1 FROM Clients WHERE ClientNo = @p0", CInt(no)))
        Assert.Equal(no, cli.txtClientNo.Text)
        cli.Close()
    End Sub

    <Fact>
    Public Sub NewClientFromASaleComesBackInPStrCode()
        Dim cli = Forms.Clients
        cli.OpenNewClient = True
        cli.Show()
        Assert.Equal("&Save", cli.btnNew.Text)
        cli.txtName.Text = "Walk In"
        cli.btnNew.PerformClick()
        Assert.True(cli.IsDisposed)
        Assert.Equal("Walk In", Scalar("SELECT ClientName FROM Clients WHERE ClientNo = @p0", CInt(Module1.pStrCode)))
    End Sub

    <Fact>
    Public Sub SupplierCreatedFoundAndModified()
        Module1.pFormName = "Suppliers"
        Dim sup = Forms.Suppliers
        sup.Show()
        sup.btnNew.PerformClick()
        sup.txtName.Text = "Acme Supplies"
        sup.txtContact.Text = "Sam"
        sup.btnNew.PerformClick()
        Dim no = sup.txtNo.Text
        Assert.Equal(0, CInt(Scalar("SELECT TypeNo FROM Suppliers WHERE SupNo = @p0 AND SupName = 'Acme Supplies'", CInt(no))))

        sup.FindSupp(no)
        Assert.Equal("Sam", sup.txtContact.Text)
        sup.btnModify.PerformClick()
        sup.txtContact.Text = "Samira"
        sup.btnModify.PerformClick()
        Assert.Equal("Samira", Scalar("SELECT Contact FROM Suppliers WHERE SupNo = @p0", CInt(no)))
        sup.Close()
    End Sub

    <Fact>
    Public Sub CompanyNameShownByFillCompanyData()
        Dim comp = Forms.Company
        comp.Show()
        comp.btnModify.PerformClick()
        comp.txtName.Text = "Alvetra Test Co"
        comp.btnModify.PerformClick()
        comp.Close()

        ' As at every start: ReconfigureSoftware calls it on a Company that is not shown.
        Forms.MainMenu.ToolStripTxtYear.Text = ""
        Forms.Company.FillCompanyData()
        Assert.Equal("Alvetra Test Co", Forms.MainMenu.ToolStripTxtYear.Text)
        Assert.Equal("Alvetra Test Co", Module1.pDTCompany.Rows(0)("Name"))
    End Sub

    <Fact>
    Public Sub CardReadThroughCardSwipeFindsItsEmployee()
        NewEmployee("Carl Card", "4242")
        NewEmployee("Dana NoCard")
        Dim emp = Forms.Employees

        WhenShown(Of CardSwipe)(Sub(f)
                                    f.txtCode.Text = "4242"
                                    f.btnOk.PerformClick()
                                End Sub)
        emp.btnCardNo.PerformClick()
        Assert.Equal("4242", Module1.pStrLCard)
        Assert.Equal("Carl Card", emp.txtName.Text)

        ' Cancelled, it hands back "", which every caller takes as no card.
        WhenShown(Of CardSwipe)(Sub(f)
                                    f.txtCode.Text = "999"
                                    f.btnCancel.PerformClick()
                                End Sub)
        emp.btnCardNo.PerformClick()
        Assert.Equal("", Module1.pStrLCard)
        Assert.Equal("Carl Card", emp.txtName.Text)
        emp.Close()
    End Sub

    ''' <summary>
    ''' A salesman saved without a picture is shown again and modified; given a picture, he is shown
    ''' with it when Salesman is opened again and a Modify keeps it (COALESCE(ManPicture, '') reads bytes).
    ''' </summary>
    <Fact>
    Public Sub SalesmanWithAndWithoutPictureSavedAndModified()
        Dim man = Forms.SalesMen
        man.Show()
        man.btnNew.PerformClick()
        man.txtName.Text = "Sami Picture"
        man.btnNew.PerformClick()
        Dim no = CInt(man.txtNo.Text)
        man.btnModify.PerformClick()
        man.txtPhone1.Text = "555-0303"
        man.btnModify.PerformClick()
        Assert.Equal("555-0303", Scalar("SELECT Ph1 FROM SalesMen WHERE ManNo = @p0", no))
        man.Close()

        Dim bytes As Byte()
        Using bmp As New Bitmap(40, 30), ms As New IO.MemoryStream
            bmp.Save(ms, Imaging.ImageFormat.Bmp)
            bytes = ms.ToArray()
        End Using
        Scalar("UPDATE SalesMen SET ManPicture = @p1 WHERE ManNo = @p0", no, bytes)
        man = Forms.SalesMen
        man.Show()
        man.btnMoveLast.PerformClick()
        Assert.Equal(New Size(40, 30), man.ManPicture.Image.Size)
        man.btnModify.PerformClick()
        man.btnModify.PerformClick()
        Assert.Equal(bytes, Scalar("SELECT ManPicture FROM SalesMen WHERE ManNo = @p0", no))
        man.Close()
    End Sub

    ''' <summary>Attendance > In and Out: a card swiped twice in a day checks its employee in, then out.</summary>
    <Fact>
    Public Sub CardSwipedTwiceChecksInThenOut()
        Dim empNo = NewEmployee("Ina Punch", "9601")
        Forms.Employees.Close()
        For Each punch In {"Check In", "Check Out"}
            WhenShown(Of CardSwipe)(Sub(f)
                                        f.txtCode.Text = "9601"
                                        f.btnOk.PerformClick()
                                    End Sub)
            WhenShown(Of TimeInOut)(Sub(f) If f.btnCheckIn.Enabled Then f.btnCheckIn.PerformClick() Else f.btnCheckOut.PerformClick())
            Assert.StartsWith("Your " & punch & " Time is ", OutsideRun.Answering(Sub() Forms.MainMenu.EnterTimeToolStripMenuItem.PerformClick()).Single())
            Assert.True(Forms.MainMenu.Visible)
        Next
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM EmpTime WHERE EmpNo = @p0 AND EndTime IS NOT NULL", empNo)))
    End Sub

End Class
