' Loads project records and lookup lists from SQL Server into a Windows form, using the shared
' connection on AlvetraClass. FillTitle fetches the ordered project numbers and binds a
' CurrencyManager over them for moving between records. FillDetails then reads one project by the
' number in txtProjectNo and pushes its columns into the controls, so the combo boxes need their
' lookup tables from the FillCbo procedures first for SelectedValue to find a match. GetDays turns
' the three date pickers into schedule labels, and FillCboBankAcc depends on a bank already
' selected in cboBank. A failed fill is shown in a message box and the method carries on with
' whatever rows the table holds.
Imports System.Data.SqlClient
Imports MultiLibrary
Partial Public Class Projects
    Inherits System.Windows.Forms.Form

#Region "# Declarations "

    ''' <summary>
    ''' View over DTTitle, rebuilt on every FillTitle call; objCurrencyManager tracks the current
    ''' project position within it.
    ''' </summary>
    Dim DVTitle As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Position manager over DTProjPics, replaced each time FillDTProjPics builds a new picture
    ''' table.
    ''' </summary>
    Dim PicCurrencyManager As CurrencyManager

    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectNo As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents txtFloors As System.Windows.Forms.TextBox
    Friend WithEvents txtBasements As System.Windows.Forms.TextBox
    Friend WithEvents txtParking As System.Windows.Forms.TextBox
    Friend WithEvents txtBlocks As System.Windows.Forms.TextBox
    Friend WithEvents txtStores As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFinishDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDeadLine As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents txtSpaceM2 As System.Windows.Forms.TextBox

#End Region

#Region "# Procedures "

    Private Sub FillTitle()
        Dim DaTitle As New SqlDataAdapter("SELECT ProjNo " & _
                                      "FROM tbProjects " & _
                                      "ORDER BY ProjNo", AlvetraClass.objConn)
        Try
            ' Clearing first keeps a refill from appending the same project numbers after the rows
            ' already loaded.
            DTTitle.Clear()
            DaTitle.Fill(DTTitle)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try
        ' A new view is made on each call, so the CurrencyManager taken from BindingContext next
        ' belongs to this view and not to one from an earlier fill.
        DVTitle = New DataView(DTTitle)
        objCurrencyManager = CType(BindingContext.Item(DVTitle), CurrencyManager)
        ' Buttons are only disabled here, when the table holds no project; nothing in this method
        ' turns them back on.
        If DTTitle.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The LEFT OUTER JOIN keeps the project row even when no client matches, leaving ClientName as
    ''' DBNull. COALESCE turns a missing priority or country into 0, and for the country that is the
    ''' value of the blank row FillCboCountry adds.
    ''' </summary>
    Private Sub FillDetails()
        Dim DaDetails As New SqlDataAdapter
        Dim DTDetails As New DataTable
        With DaDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT a.ProjName, a.Address, a.TypeNo, a.ClassNo, a.SpaceM2, a.nbrUnits, a.nbrFloors, a.nbrBlocks, " & _
                               "a.nbrBasement, a.nbrStore, " & _
                               "        a.nbrPark, a.StartDate, a.FinishDate, a.DeadLineDate, " & _
                               "a.ClientNo, b.ClientName, a.ProjectDetails, " & _
                               "       COALESCE(a.PriorityNo,0) AS PriorityNo, COALESCE(a.CountryNo,0) AS CountryNo, " & _
                               "a.Company, a.ContactName, " & _
                               "       a.Phone, a.Mobile, a.Email, a.Website, a.ProjectNotes " & _
                               "FROM tbProjects a LEFT OUTER JOIN " & _
                               "Clients b ON a.ClientNo = b.ClientNo " & _
                               "WHERE a.ProjNo = @ProjNo "
                ' The number is passed as the text box's string, not converted first.
                .Parameters.AddWithValue("@ProjNo", Me.txtProjectNo.Text)
            End With
        End With
        Try
            DaDetails.Fill(DTDetails)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try

        ' When no row comes back the controls keep whatever values they showed before.
        If DTDetails.Rows.Count <> 0 Then
            With DTDetails.Rows(0)
                ' The columns down to nbrPark are assigned as they come, while the client and
                ' contact columns go through ToString, which turns a DBNull into an empty string.
                txtProjectName.Text = .Item("ProjName")
                txtAddress.Text = .Item("Address")
                cboType.SelectedValue = .Item("TypeNo")
                cboClass.SelectedValue = .Item("ClassNo")
                txtSpaceM2.Text = .Item("SpaceM2")
                txtUnits.Text = .Item("nbrUnits")
                txtFloors.Text = .Item("nbrFloors")
                txtBlocks.Text = .Item("nbrBlocks")
                txtBasements.Text = .Item("nbrBasement")
                txtStores.Text = .Item("nbrStore")
                txtParking.Text = .Item("nbrPark")
                txtStartDate.Value = CType(.Item("StartDate"), Date)
                txtFinishDate.Value = CType(.Item("FinishDate"), Date)
                txtDeadLine.Value = CType(.Item("DeadLineDate"), Date)
                txtClientName.Text = .Item("ClientName").ToString
                txtClientNo.Text = .Item("ClientNo").ToString
                txtProjectDetails.Text = .Item("ProjectDetails").ToString
                cboPriority.SelectedValue = .Item("PriorityNo")
                cboCountry.SelectedValue = .Item("CountryNo")
                txtCompany.Text = .Item("Company").ToString
                txtContactPerson.Text = .Item("ContactName").ToString
                txtPhoneNumber.Text = .Item("Phone").ToString
                txtMobileNumber.Text = .Item("Mobile").ToString
                txtEmail.Text = .Item("Email").ToString
                txtWebsite.Text = .Item("Website").ToString
                txtProjectNote.Text = .Item("ProjectNotes").ToString
            End With
            ' Must run after the three pickers are set, because GetDays reads their values.
            GetDays()
            ' The text is converted to Integer here, so it has to hold a whole number for the
            ' phase and status grids to load.
            FillGrdPhases(CType(txtProjectNo.Text, Integer))
            FillGrdStatusDetails(CType(txtProjectNo.Text, Integer))
            ' The first row of the status grid is taken as the current status. With no status
            ' history, 0 is used. The project's own status is no change of the user's: no question.
            blnCboProjectStatusChanging = True
            If grdProjectStatusDetails.RowCount > 0 Then
                cboProjectStatus.SelectedValue = grdProjectStatusDetails.Rows(0).Cells("StatusNo").Value
            Else
                cboProjectStatus.SelectedValue = 0
            End If
            blnCboProjectStatusChanging = False
            ' Read back from the combo rather than the grid, so it holds what the combo accepted;
            ' if SelectedValue is Nothing, CType gives 0.
            IntCurrentStatus = CType(cboProjectStatus.SelectedValue, Integer)
        End If
    End Sub
    ''' <summary>
    ''' DateDiff by day gives the second date minus the first, in whole days. A finish date after
    ''' the start date counts the project as finished and compares the finish with the deadline;
    ''' otherwise today is measured against the start and the deadline.
    ''' </summary>
    Private Sub GetDays()
        Dim DaysDue As Integer
        Dim DaysGone As Integer
        Dim DaysLeft As Integer
        Dim DaysAll As Integer
        If txtFinishDate.Value.Date > txtStartDate.Value.Date Then
            ' Positive when the finish came before the deadline: finishing 3 days before it gives
            ' 3 and "Delivered early in 3 Days".
            DaysDue = CInt(DateDiff(DateInterval.Day, txtFinishDate.Value.Date, txtDeadLine.Value.Date))
            DaysGone = CInt(DateDiff(DateInterval.Day, txtStartDate.Value.Date, txtFinishDate.Value.Date))
            ' DaysGone here is the length of the finished project, start to finish.
            lblFinishDays.Text = "Finished in " & CStr(DaysGone) & " Days "
            lblFinishDays.ForeColor = Color.Green
            If DaysDue = 0 Then
                lblDueDays.Text = "Delivered on time"
                lblDueDays.ForeColor = Color.Green
            ElseIf DaysDue > 0 Then
                ' IIf drops the plural "s" when the count is exactly 1.
                lblDueDays.Text = "Delivered early in " & CStr(DaysDue) & " Day" & IIf(DaysDue = 1, "", "s") & ""
                lblDueDays.ForeColor = Color.Blue
            ElseIf DaysDue < 0 Then
                ' Math.Abs turns the negative gap into a count: finishing 2 days after the
                ' deadline gives -2 and "Delivered late in 2 Days".
                lblDueDays.Text = "Delivered late in " & CStr(Math.Abs(DaysDue)) & " Day" & IIf(Math.Abs(DaysDue) = 1, "", "s") & ""
                lblDueDays.ForeColor = Color.Red
            End If
            ' A finished project needs no elapsed-days text, so the start label is emptied.
            lblStartDays.Text = ""
        Else
            ' Example: started 10 days ago with the deadline 5 days away gives DaysGone 10,
            ' DaysLeft 5 and DaysAll 15, showing "5 Days To Go", "10 Days passed" and "Total Days
            ' 15".
            DaysGone = CInt(DateDiff(DateInterval.Day, txtStartDate.Value.Date, Now.Date))
            DaysLeft = CInt(DateDiff(DateInterval.Day, Now.Date, txtDeadLine.Value.Date))
            DaysAll = CInt(DateDiff(DateInterval.Day, txtStartDate.Value.Date, txtDeadLine.Value.Date))
            ' On the deadline day all three labels show the same text instead of counts.
            If DaysLeft = 0 Then
                lblDueDays.Text = " Today's Delivery"
                lblDueDays.ForeColor = Color.Green
                lblStartDays.Text = " Today's Delivery"
                lblStartDays.ForeColor = Color.Green
                lblFinishDays.Text = " Today's Delivery"
                lblFinishDays.ForeColor = Color.Green
            ElseIf DaysLeft > 0 Then
                lblDueDays.Text = CStr(DaysLeft) & " Day" & IIf(DaysLeft = 1, "", "s") & " To Go"
                lblDueDays.ForeColor = Color.Blue
                lblStartDays.Text = CStr(DaysGone) & " Day" & IIf(DaysGone = 1, "", "s") & " passed"
                lblStartDays.ForeColor = Color.Blue
                lblFinishDays.Text = "Total Days " & CStr(DaysAll)
                lblFinishDays.ForeColor = Color.Blue
            ElseIf DaysLeft < 0 Then
                lblDueDays.Text = CStr(Math.Abs(DaysLeft)) & " Day" & IIf(Math.Abs(DaysLeft) = 1, "", "s") & " late"
                lblDueDays.ForeColor = Color.Red
                lblStartDays.Text = CStr(DaysGone) & " Day" & IIf(DaysGone = 1, "", "s") & " passed"
                lblStartDays.ForeColor = Color.Red
                lblFinishDays.Text = "Total Days " & CStr(DaysAll)
                lblFinishDays.ForeColor = Color.Red
            End If
        End If
    End Sub
    ''' <summary>
    ''' Values are ordered by number; TypeNo is the key FillDetails matches through SelectedValue.
    ''' </summary>
    Private Sub FillCboProjType()
        Dim DaProjType As New SqlDataAdapter("SELECT TypeNo, TypeName " & _
                                            "FROM tbProjType " & _
                                            "ORDER BY TypeNo", AlvetraClass.objConn)
        Dim DTProjType As New DataTable
        Try
            DaProjType.Fill(DTProjType)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try
        With cboType
            .DataSource = DTProjType
            .ValueMember = "TypeNo"
            .DisplayMember = "TypeName"
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as the type list, keyed by ClassNo.
    ''' </summary>
    Private Sub FillCboProjClass()
        Dim DaProjClass As New SqlDataAdapter("SELECT ClassNo, ClassName " & _
                                            "FROM tbProjClass " & _
                                            "ORDER BY ClassNo", AlvetraClass.objConn)
        Dim DTProjClass As New DataTable
        Try
            DaProjClass.Fill(DTProjClass)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try
        With cboClass
            .DataSource = DTProjClass
            .ValueMember = "ClassNo"
            .DisplayMember = "ClassName"
        End With
    End Sub
    ''' <summary>
    ''' Lists every status; FillDetails then selects the one from the first row of the status grid.
    ''' </summary>
    Private Sub FillCboProjStatus()
        Dim DaProjStatus As New SqlDataAdapter("SELECT StatusNo, StatusName " & _
                                               "FROM ProjectStatus " & _
                                               "ORDER BY StatusNo", AlvetraClass.objConn)
        Dim DTProjStatus As New DataTable
        Try
            DaProjStatus.Fill(DTProjStatus)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try
        With cboProjectStatus
            .DataSource = DTProjStatus
            .ValueMember = "StatusNo"
            .DisplayMember = "StatusName"
        End With
    End Sub
    ''' <summary>
    ''' Loads the picture keys and size modes of one project into a fresh DTProjPics on each call.
    ''' </summary>
    Private Sub FillDTProjPics(ByVal intProjNo As Integer)
        Dim DaProjPics As New SqlDataAdapter
        With DaProjPics
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT PicMainId, PicSubId, PicSizeMode " & _
                                              "FROM tbProjPic " & _
                                              "WHERE ProjNo = @ProjNo "
                .Parameters.AddWithValue("@ProjNo", intProjNo)
            End With
        End With
        DTProjPics = New DataTable
        Try
            DaProjPics.Fill(DTProjPics)
        Catch Ex As SqlException
            MsgBox(Ex.Message)
        End Try
        ' Taken after the new table is assigned, so the manager tracks this project's pictures and
        ' not the previous table.
        PicCurrencyManager = CType(BindingContext.Item(DTProjPics), CurrencyManager)
    End Sub
    ''' <summary>
    ''' Unlike most fills here this catch takes any Exception, not only SqlException.
    ''' </summary>
    Private Sub FillCboPriority()
        Dim DaPriority As New SqlDataAdapter("SELECT PriorityNo, PriorityName " & _
                                             "FROM ProjectPriority " & _
                                             "ORDER BY PriorityNo ", AlvetraClass.objConn)
        Dim DTPriority As New DataTable
        Try
            DaPriority.Fill(DTPriority)
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
        With cboPriority
            .DataSource = DTPriority
            .DisplayMember = "PriorityName"
            .ValueMember = "PriorityNo"
        End With
    End Sub
    Private Sub FillCboCountry()
        ' The first SELECT adds a row with number 0 and a single-space name, so a project with no
        ' country (0 after COALESCE) still has a row to select. ORDER BY applies to the whole
        ' union, so that row is sorted by name with the rest.
        Dim DaCountry As New SqlDataAdapter("SELECT 0 CountNo, ' ' AS CountName " & _
                                            "UNION ALL " & _
                                            "SELECT CountNo, CountName " & _
                                            "FROM Countries " & _
                                            "ORDER BY CountName", AlvetraClass.objConn)
        Dim DTCountry As New DataTable
        Try
            DaCountry.Fill(DTCountry)
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
        With cboCountry
            .DataSource = DTCountry
            .DisplayMember = "CountName"
            .ValueMember = "CountNo"
        End With
    End Sub
    ''' <summary>
    ''' The inner join lists only banks that have at least one account. DISTINCT removes the repeats
    ''' the join makes: a bank with three accounts yields three joined rows but one entry.
    ''' </summary>
    Private Sub FillCboBank()
        Dim DaBank As New SqlDataAdapter
        Dim DTBank As New DataTable
        With DaBank
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT DISTINCT Banks.BankNo, Banks.BankName + ' ' + Banks.Branch AS Bank " & _
                               "FROM Banks INNER JOIN " & _
                               "BankAcc ON Banks.BankNo = BankAcc.BankNo " & _
                               "ORDER BY Bank "
            End With
            Try
                .Fill(DTBank)
            Catch Ex As SqlException
                MsgBox(Ex.Message)
            End Try
        End With
        With cboBank
            .DataSource = DTBank
            .ValueMember = "BankNo"
            .DisplayMember = "Bank"
        End With
        ' The account combo is shown only when at least one bank was listed.
        If DTBank.Rows.Count <> 0 Then
            cboAccount.Visible = True
        Else
            cboAccount.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the account combo with the accounts of the bank selected in cboBank, each labelled
    ''' with its currency symbol.
    ''' </summary>
    Private Sub FillCboBankAcc()
        Dim DaAccNumbers As New SqlDataAdapter
        Dim DTAccNumbers As New DataTable
        With DaAccNumbers
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT a.AccNo, a.AccNumber+' '+b.CurrSymb AS AccNumber " & _
                               "FROM   BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                               "WHERE  a.BankNo = @BankNo "
                ' SelectedItem is a row of DTBank, indexed by column name, so a bank must be
                ' selected before this runs.
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedItem("BankNo"))
            End With
            Try
                .Fill(DTAccNumbers)
            Catch Ex As SqlException
                MsgBox(Ex.Message)
            End Try
            ' Rebinding replaces the previous bank's accounts with this bank's list.
            With cboAccount
                .DataSource = DTAccNumbers
                .ValueMember = "AccNo"
                .DisplayMember = "AccNumber"
            End With
        End With
    End Sub

#End Region

End Class
