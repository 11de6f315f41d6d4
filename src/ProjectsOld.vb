' Loads project records and lookup lists from a SQL database into this form's controls.
' Projects_Load fills the currency, type, class and bank combo boxes, then loads the project
' numbers and binds them through a CurrencyManager that it moves to the last record before calling
' ShowPosition. Each Fill routine runs its own query over the shared connection objConn and shows
' any SqlException in a message box instead of rethrowing, so a failed query leaves an empty table
' bound to its control. FillDetails, FillDTProjPics and FillCboBankAcc load data that depends on
' the current project number or the selected bank.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass


Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
    Friend WithEvents cboVat As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents txtFloors As System.Windows.Forms.TextBox
    Friend WithEvents txtStores As System.Windows.Forms.TextBox
    Friend WithEvents txtBasements As System.Windows.Forms.TextBox
    Friend WithEvents txtParking As System.Windows.Forms.TextBox
    Friend WithEvents txtBlocks As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFinishDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDeadLine As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtSpaceM2 As System.Windows.Forms.TextBox
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowsImage As System.Windows.Forms.Button
    Friend WithEvents btnClearImage As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents btnAddNewPic As System.Windows.Forms.Button

    ''' <summary>
    ''' DVTitle wraps DTTitle and is the list objCurrencyManager is bound to, so record navigation
    ''' walks project numbers in ascending ProjNo order.
    ''' </summary>
    Dim DVTitle As DataView
    Dim DTTitle As DataTable
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' FillDTProjPics replaces DTProjPics with a new table on every call, so PicCurrencyManager
    ''' must be fetched again each time to follow the new instance.
    ''' </summary>
    Dim DTProjPics As DataTable
    Dim PicCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Set True only as the last step of Projects_Load, after every fill and the initial
    ''' positioning have run.
    ''' </summary>
    Dim FormFinishLoad As Boolean

    ''' <summary>
    ''' Escape acts like a click on btnClose and returns True so the key counts as handled; every
    ''' other key gets the default dialog-key processing.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then btnClose.PerformClick() : Return True Else Return MyBase.ProcessDialogKey(keyData)

    End Function

    Private Sub Projects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MProjects})
        MainMenu.MProjects.ForeColor = System.Drawing.Color.Blue

        ' The character at offset 52 of pCurrentConfig acts as a flag; when it is 1 the form is
        ' relabelled for events and Panel2 is hidden. Substring throws if the string is shorter
        ' than 53 characters.
        If pCurrentConfig.Substring(52, 1) = 1 Then  'check if Event sub system is active
            lblTitle.Text = "Event"
            Panel2.Visible = False
            rbtnAllProj.Text = "Event"
        End If

        ' Each of the three currency combos starts on the default currency from the first
        ' pDTConfig row, and its rate box shows the last rate in "n2" format. For example, 1507.5
        ' displays as 1,507.50 under a culture that uses comma grouping.
        FillCboCurrency(cboCurr, False)
        FillCboCurrency(cboCurrAnalysis, False)
        FillCboCurrency(cboCurrPartners, False)
        cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        txtRate.Text = CDec(SelectLastRate(cboCurr.SelectedValue)).ToString("n2")

        cboCurrAnalysis.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        txtRateAnalysis.Text = CDec(SelectLastRate(cboCurrAnalysis.SelectedValue)).ToString("n2")

        cboCurrPartners.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        txtRatePartners.Text = CDec(SelectLastRate(cboCurrPartners.SelectedValue)).ToString("n2")

        ' Setting index 0 requires these combos to already hold items, or an
        ' ArgumentOutOfRangeException is raised.
        cboQty1.SelectedIndex = 0
        cboQty2.SelectedIndex = 0
        cboPrice1.SelectedIndex = 0
        cboPrice2.SelectedIndex = 0

        cboVat.SelectedIndex = 0
        cboTrsType.SelectedIndex = 0

        ' Type and class combos are bound before FillTitle and ShowPosition, so their
        ' SelectedValue can match TypeNo and ClassNo when a record is displayed.
        FillCboProjClass()
        FillCboProjType()
        FillCboBank()
        FillTitle()
        FillGrdEstDetails()
        FillGrdPartners()
        ' FillTitle sorts ascending, so this selects the highest ProjNo; it must follow FillTitle,
        ' which creates objCurrencyManager.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        btnList.Visible = False

        DateTimePicker3.Value = Now.Date
        DateTimePicker4.Value = Now.Date

        FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' The next number is the highest ProjNo plus one, and COALESCE makes it 1 on an empty table.
    ''' For example, a maximum of 41 gives 42.
    ''' </summary>
    Private Sub GetAutoNumber()
        Dim objCommand As New SqlCommand
        With objCommand
            .Connection = objConn
            .CommandText = "SELECT COALESCE(MAX(ProjNo),0)+1 AS AutoNbr From tbProjects"
        End With
        Try
            ' ExecuteScalar needs an open connection, unlike the adapters' Fill calls. Close sits
            ' outside the Try so it also runs after a SqlException.
            objConn.Open()
            Me.txtNo.Text = objCommand.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        objCommand = Nothing
    End Sub

    Private Sub FillTitle()

        Dim objDataAdapter As New SqlDataAdapter("SELECT ProjNo FROM tbProjects ORDER BY ProjNo", objConn)

        Try
            ' Clearing first stops a refill from appending a second copy of every row.
            DTTitle.Clear()
            objDataAdapter.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' A new view and a new CurrencyManager are made on each call, so code holding the old
        ' manager must read objCurrencyManager again after a refresh.
        DVTitle = New DataView(DTTitle)
        objCurrencyManager = Me.BindingContext(DVTitle)

        ' With no projects, editing and navigation buttons are disabled; nothing here re-enables
        ' them when rows do exist.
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

    Private Sub FillDetails()

        Dim objDataAdapter As New SqlDataAdapter
        Dim DT As New DataTable
        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ProjName, Address, TypeNo, ClassNo, SpaceM2, nbrUnits, nbrFloors," & _
                 " nbrBlocks, nbrBasement, nbrStore, nbrPark, StartDate, FinishDate, DeadLineDate" & _
                 " FROM tbProjects WHERE ProjNo = @ProjNo "
                ' The query is keyed on the text currently in txtNo, so that box must hold the
                ' wanted project number before this runs.
                .Parameters.AddWithValue("@ProjNo", txtNo.Text)
            End With
        End With

        Try
            objDataAdapter.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' When no row matches, every field keeps whatever value it showed before.
        If DT.Rows.Count <> 0 Then
            With DT.Rows(0)
                Me.txtName.Text = .Item("ProjName")
                Me.txtAddress.Text = .Item("Address")
                Me.cboType.SelectedValue = .Item("TypeNo")
                Me.cboClass.SelectedValue = .Item("ClassNo")
                Me.txtSpaceM2.Text = .Item("SpaceM2")
                Me.txtUnits.Text = .Item("nbrUnits")
                Me.txtFloors.Text = .Item("nbrFloors")
                Me.txtBlocks.Text = .Item("nbrBlocks")
                Me.txtBasements.Text = .Item("nbrBasement")
                Me.txtStores.Text = .Item("nbrStore")
                Me.txtParking.Text = .Item("nbrPark")
                Me.txtStartDate.Value = CDate(.Item("StartDate"))
                Me.txtFinishDate.Value = CDate(.Item("FinishDate"))
                Me.txtDeadLine.Value = CDate(.Item("DeadLineDate"))
            End With
        End If

    End Sub

    Private Sub FillCboProjType()
        Dim objDataAdapter As New SqlDataAdapter("SELECT TypeNo, TypeName FROM tbProjType ORDER BY TypeNo", objConn)
        Dim DT As New DataTable

        Try
            objDataAdapter.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With Me.cboType
            ' DataSource is set before ValueMember and DisplayMember; ValueMember TypeNo is what
            ' FillDetails matches through SelectedValue.
            .DataSource = DT
            .ValueMember = "TypeNo"
            .DisplayMember = "TypeName"
        End With
    End Sub

    Private Sub FillCboProjClass()

        Dim objDataAdapter As New SqlDataAdapter("SELECT ClassNo, ClassName FROM tbProjClass ORDER BY ClassNo", objConn)
        Dim DT As New DataTable

        Try
            objDataAdapter.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With Me.cboClass
            ' ClassNo as ValueMember lets FillDetails select the class by its stored number.
            .DataSource = DT
            .ValueMember = "ClassNo"
            .DisplayMember = "ClassName"
        End With
    End Sub


    Private Sub FillDTProjPics(ByVal intProjNo As Integer)

        Dim objDataAdapter As New SqlDataAdapter
        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT PicMainId, PicSubId, PicSizeMode FROM tbProjPic WHERE ProjNo = @ProjNo "
                .Parameters.AddWithValue("@ProjNo", intProjNo)
            End With
        End With

        ' A fresh table on each call discards the previous project's picture rows instead of
        ' merging with them.
        DTProjPics = New DataTable
        Try
            objDataAdapter.Fill(DTProjPics)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        PicCurrencyManager = Me.BindingContext(DTProjPics)
    End Sub

    Private Sub FillCboBank()

        Dim objDataAdapter As New SqlDataAdapter
        Dim DT As New DataTable

        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The INNER JOIN keeps only banks with at least one account, and DISTINCT
                ' collapses the repeats a bank with several accounts would produce. The shown text
                ' is name and branch joined by a space.
                .CommandText = "SELECT DISTINCT Banks.BankNo, Banks.BankName + ' ' + Banks.Branch AS Bank FROM Banks INNER JOIN BankAcc ON Banks.BankNo = BankAcc.BankNo ORDER BY Bank "
            End With
        End With

        Try
            objDataAdapter.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        objDataAdapter = Nothing

        With Me.cboBank
            .DataSource = DT
            .ValueMember = "BankNo"
            .DisplayMember = "Bank"
        End With

        ' The account combo is shown only when at least one bank with accounts exists.
        If DT.Rows.Count <> 0 Then
            cboAccount.Visible = True
        Else : cboAccount.Visible = False
        End If
    End Sub

    Private Sub FillCboBankAcc()
        Dim objDataAdapter As New SqlDataAdapter
        Dim DT As New DataTable

        With objDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Each account is shown as its number followed by its currency symbol, taken from
                ' Currencys through AccCurrency.
                .CommandText = "SELECT a.AccNo, a.AccNumber+' '+b.CurrSymb AS AccNumber " & _
                                "FROM   BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                                "WHERE  a.BankNo = @BankNo "
                ' SelectedItem is a DataRowView indexed by column name, so a bank must be
                ' selected; with no selection it is Nothing and the lookup throws.
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedItem("BankNo"))
            End With
        End With

        Try
            objDataAdapter.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        With Me.cboAccount
            .DataSource = DT
            .ValueMember = "AccNo"
            .DisplayMember = "AccNumber"
        End With
        objDataAdapter = Nothing
    End Sub

End Class
