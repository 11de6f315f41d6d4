' Sets up the Projects form as it opens: it fills the currency and lookup combo boxes, sets
' default currencies and their last rates, and moves the record binding to the last row before
' showing it. It also sends the Escape key to the Close button and gets the next free project
' number from tbProjects. Load runs its steps in a fixed order, and FormFinishLoad becomes True
' only after all of them have finished.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Math
Imports MultiLibrary.AlvetraClass
Partial Public Class Projects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that event handlers in this class can attach to
    ''' them through Handles clauses.
    ''' </summary>
    Friend WithEvents lblRevenue As System.Windows.Forms.Label
    Friend WithEvents lblRevenueTot As System.Windows.Forms.Label
    Friend WithEvents lblCostToDateTot As System.Windows.Forms.Label
    Friend WithEvents lblCommittedTot As System.Windows.Forms.Label
    Friend WithEvents lblEstimateTot As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnAllDates As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rBtnFromDates As System.Windows.Forms.RadioButton
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents txtProjectDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnClient As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtMobileNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CompleteProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents cboProjectStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grdProjectStatusDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtProjectNote As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblDueDays As System.Windows.Forms.Label
    Friend WithEvents lblStartDays As System.Windows.Forms.Label
    Friend WithEvents lblFinishDays As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grdPhases As System.Windows.Forms.DataGridView
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtEstimation As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents txtPhaseName As TextBox
    Friend WithEvents btnPhase As Button
    Friend WithEvents txtPhaseNo As TextBox
    Friend WithEvents ckBxProjectPhase As CheckBox

    Protected Overrides Function ProcessDialogKey _
        (ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Escape acts like a click on Close, and returning True stops further processing of the
        ' key; every other key goes to the base handling.
        If keyData = Keys.Escape Then
            btnClose.PerformClick()
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function


#Region "Form Load"
    Private Sub Projects_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

        ' The Projects menu item is added to the main menu's status strip and coloured blue while
        ' this form is open.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MProjects})
        MainMenu.MProjects.ForeColor = Color.Blue
        ' When the character at index 52 of the current configuration string is 1, the form is
        ' relabelled "Event" and the construction panel is hidden.
        If pCurrentConfig.Substring(52, 1) = 1 Then
            lblTitle.Text = "Event"
            PanelConstructionInfo.Visible = False
            rbtnAllProj.Text = "Event"
        End If
        ' Each of the three currency combos must be filled before its SelectedValue is set below,
        ' or the default currency has no item to match.
        FillCboCurrency(cboCurr, False)
        FillCboCurrency(cboCurrAnalysis, False)
        FillCboCurrency(cboCurrPartners, False)

        ' The default currency comes from the first row of pDTConfig and is then used to look up
        ' that currency's last rate.
        cboCurr.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        ' The last stored rate is shown with its decimals, so 1.2345 stays 1.2345.
        txtRate.Text = SelectLastRate(CType(cboCurr.SelectedValue, Integer)).ToString("#,##0.00####")
        cboCurrAnalysis.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        ' With the same format, 1234.5 shows as "1,234.50", and 0.123456789 is rounded to six
        ' decimals as "0.123457".
        txtRateAnalysis.Text = SelectLastRate(CType(cboCurrAnalysis.SelectedValue, Integer)).ToString("#,##0.00####")
        cboCurrPartners.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
        txtRatePartners.Text = SelectLastRate(CType(cboCurrPartners.SelectedValue, Integer)).ToString("#,##0.00####")

        ' Each of these combos starts on its first entry; setting index 0 on an empty combo
        ' throws.
        cboQty1.SelectedIndex = 0
        cboQty2.SelectedIndex = 0
        cboPrice1.SelectedIndex = 0
        cboPrice2.SelectedIndex = 0
        cboVat.SelectedIndex = 0
        cboTrsType.SelectedIndex = 0
        FillCboProjClass()
        FillCboProjType()
        FillCboProjStatus()
        FillCboPriority()
        FillCboCountry()
        FillCboBank()
        FillTitle()
        FillGrdEstDetails()
        ' The binding is moved to the last record, and ShowPosition then shows that record in the
        ' form.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        btnList.Visible = False
        DateTimePicker3.Value = Now.Date
        DateTimePicker4.Value = Now.Date

        ' This flag is set only after every earlier step has run, so it stays False while the
        ' combos and binding are still being set up.
        FormFinishLoad = True
    End Sub
#End Region
    ''' <summary>
    ''' Shows the next project number in txtProjectNo, computed as one more than the highest ProjNo
    ''' in tbProjects.
    ''' </summary>
    Private Sub GetAutoNumber()

        Dim sqlInsert As New SqlCommand
        Dim EX As SqlException

        With sqlInsert
            .Connection = objConn
            ' COALESCE makes an empty table give 1; if the highest ProjNo is 57, the result is 58.
            .CommandText = "SELECT COALESCE(MAX(ProjNo),0)+1 AS AutoNbr From tbProjects"

            ' On a SqlException the message is shown and txtProjectNo keeps its previous text.
            Try
                objConn.Open()
                txtProjectNo.Text = CType(.ExecuteScalar, String)
            Catch EX
                MsgBox(EX.Message)
            End Try
            ' Close sits outside the Try, so the shared connection is closed whether the query
            ' succeeds or fails.
            objConn.Close()
        End With
    End Sub

End Class
