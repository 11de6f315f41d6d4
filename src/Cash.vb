' Windows form that shows one day's cash position per currency and records cash deposits and
' withdrawals in CashMov. Load binds the currency and warehouse lists. The Fill methods then query
' sales and receipt settlements, CashMov, PaySettl, Checks and CashStartEnd for the date in
' DateTimePicker1; each rebuilds a warehouse filter and binds its own grid. FillGrdTotalCash
' combines all those flows into one balance per currency and takes its date and label from the
' StrDate and StrSQL fields, which callers set first. SelectPrevEndDateAmount walks forward over
' days missing from CashStartEnd, writing each day's closing amounts and the next day's opening
' amounts from those totals. Changing the date or warehouse, and every write, reloads the grids.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class Cash

  ''' <summary>
  ''' DA14 and DA18 carry fixed queries and are reused on each Fill; the other adapters get a new
  ''' SelectCommand each time a grid is loaded.
  ''' </summary>
  Dim DA14 As New SqlDataAdapter("SELECT * FROM Currencys ORDER BY CurrNo; ", objConn)
  Dim DA18 As New SqlDataAdapter("SELECT * FROM Warehouse ORDER BY WareNo;", objConn)

  Dim DA, DA2, DA3, DA4 As New SqlDataAdapter
  Dim DA7, DA8 As New SqlDataAdapter
  Dim DA10, DA11, DA12, DA13 As New SqlDataAdapter
  Dim DT, DT2, DT3, DT4 As New DataTable
  Dim DT7, DT8 As New DataTable
  Dim DT10, DT11, DT12, DT13 As New DataTable
  Dim StartShift As Double = 0
  ''' <summary>
  ''' StrDate and StrSQL are inputs to FillGrdTotalCash: the day to total and the text placed in its
  ''' Type column. FillGrdCash sets them to the picker date and "Total Cash";
  ''' SelectPrevEndDateAmount sets a past day and "Cash".
  ''' </summary>
  Dim StrDate, StrLastDate As Date
  Dim StrSQL As String = ""
  ''' <summary>
  ''' DTCashTot is replaced by a new table on every FillGrdTotalCash call, so it holds only the
  ''' latest totals; grdTotal and SelectPrevEndDateAmount both read it.
  ''' </summary>
  Public DTCashTot As DataTable
  ''' <summary>
  ''' DefaultWareNo comes from the first row of pDTConfig in Load. It is the warehouse preselected
  ''' in cboWare and the WareNo written on every CashStartEnd and CashMov insert in this form,
  ''' whatever warehouse is selected.
  ''' </summary>
  Public DefaultWareNo As Integer = 0
  ''' <summary>
  ''' Escape is sent through btnClose so the status-strip item is removed exactly as a button click
  ''' would remove it; other keys keep the base handling.
  ''' </summary>
  Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
    If keyData = Keys.Escape Then
      btnClose.PerformClick()
    Else
      Return MyBase.ProcessDialogKey(keyData)
    End If
  End Function

  ''' <summary>
  ''' Binds the warehouse list only when pLocType is 2 or 3, the same condition under which every
  ''' Fill method may build a warehouse filter.
  ''' </summary>
  Private Sub FillCboWare()
    If pLocType = 2 Or pLocType = 3 Then
      lblWare.Visible = True
      cboWare.Visible = True
      Dim DT18 As New DataTable
      DA18.Fill(DT18)

      ' Fewer than two warehouse rows shows a message, closes the form and opens the warehouse
      ' menu item; execution continues after Close, so the list below is still bound.
      If DT18.Rows.Count < 2 Then
        MsgBox("You Have To Add Warehouse Before Using Cash")
        Close()
        MainMenu.WarehouseToolStripMenuItem.PerformClick()
      End If
      ' The extra row with WareNo 0 is the "All Warehouses" choice, appended after the rows
      ' ordered by WareNo; the Fill methods treat a selected value of 0 under pLocType 3 as no
      ' warehouse filter.
      If DT18.Rows.Count <> 0 Then
        Dim RowWare As DataRow = DT18.NewRow
        RowWare(0) = "0"
        RowWare(1) = "All Warehouses"
        DT18.Rows.Add(RowWare)
      End If
      With cboWare
        .DataSource = DT18
        .DisplayMember = "WareName"
        .ValueMember = "WareNo"
      End With
      cboWare.Visible = True
      ' Binding and this selection raise SelectedValueChanged, whose handler reloads all grids for
      ' the chosen warehouse.
      cboWare.SelectedValue = DefaultWareNo
    End If
  End Sub

  ''' <summary>
  ''' Load order matters: DefaultWareNo must be read before FillCboWare selects it. The grids are
  ''' filled before the start-of-day rows are written, and grdCash is filled again afterwards so the
  ''' new rows show.
  ''' </summary>
  Private Sub Cash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Location = New Point(0, 0)
    MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MCash})
    MainMenu.MCash.ForeColor = Color.Blue
    cboWD.SelectedIndex = 0
    txtAmount.Text = "0.00"

    ' For pLocType 2 or 3 the add panel and both closing buttons are hidden, and the start-of-day
    ' insert and gap filling below are skipped as well.
    If pLocType = 2 Or pLocType = 3 Then
      PanelAdd.Visible = False
      btnCloseCash.Visible = False
      btnCloseShift.Visible = False
    End If

    Dim DT14 As New DataTable
    DA14.Fill(DT14)
    With cboCurrency
      .DataSource = DT14
      .DisplayMember = "CurrSymb"
      .ValueMember = "CurrNo"
    End With

    If pDTConfig.Rows.Count <> 0 Then
      DefaultWareNo = CInt(pDTConfig.Rows(0).Item("WareNo"))
    End If
    FillCboWare()
    FillGrdCash()
    FillGrdCCD()
    FillGrdChecks()
    FillGrdCashMov()

    ' Copies the closing rows (Type 2) of the latest date in CashStartEnd as opening rows (Type 1)
    ' for the picker date. The subquery's HAVING returns no row when that latest date is already
    ' today, so the comparison matches nothing and nothing is inserted. Example: latest date is
    ' yesterday with two Type 2 rows, one per currency; two Type 1 rows with DefaultWareNo are
    ' inserted for the picker date.
    Dim cmd As New SqlCommand
    With cmd
      .Connection = objConn
      .CommandText = "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " &
                    "SELECT @Date AS Date, 1 AS Type, Amount, CurrNo, @WareNo AS WareNo " &
                    "FROM   CashStartEnd " &
                    "WHERE Type = 2 AND Date = (SELECT MAX(Date) AS LastDate " &
                    "FROM CashStartEnd " &
                    "HAVING MAX(Date) <> @TodayDate) "
      .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
      .Parameters.AddWithValue("@TodayDate", Now.Date)
      .Parameters.AddWithValue("@WareNo", DefaultWareNo)

      ' The connection is opened even when the insert is skipped and closed after it; an insert
      ' failure is only shown in a message box.
      objConn.Open()
      Try
        If Not (pLocType = 2 Or pLocType = 3) Then
          .ExecuteNonQuery()
        End If
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
      objConn.Close()
    End With

    ' When the insert above wrote rows, MAX(Date) is now the picker date, which is the starting
    ' day SelectPrevEndDateAmount sees. FillGrdCash runs again so rows written by either step
    ' appear.
    If Not (pLocType = 2 Or pLocType = 3) Then
      SelectPrevEndDateAmount()
      FillGrdCash()
    End If

    ' A pCurrentConfig character at a fixed position equal to 0 hides the checks grid, and another
    ' position does the same for the credit-card grid; both grids are still filled above.
    If CDbl(pCurrentConfig.Substring(79, 1)) = 0 Then
      lblChecks.Visible = False ' Checks
      grdCheks.Visible = False
    End If

    If CDbl(pCurrentConfig.Substring(24, 1)) = 0 Then
      lblCreditCard.Visible = False
      grdCCD.Visible = False
    End If

  End Sub

  Private Sub FillGrdCash()

    Dim ToTypeP As String
    ToTypeP = ""
    Dim ToColS, ToColR, ToColP, ToColC As String
    ToColS = ""
    ToColR = ""
    ToColP = "" : ToColC = ""
    Dim WareS, WareR, WareP, WareC, WareDP, WareW As String
    WareS = "" : WareR = "" : WareP = "" : WareC = ""
    WareDP = "" : WareW = ""
    ' The warehouse fragments are set only for pLocType 2, or pLocType 3 with a real warehouse
    ' chosen (value not 0). Each ToCol piece adds the warehouse column to a GROUP BY so the
    ' matching Ware piece can test it in HAVING, which may only use grouped columns. Example:
    ' warehouse 4 adds ", BillTitle.TWareNo" to the grouping and "AND BillTitle.TWareNo = 4" to
    ' the HAVING.
    If (pLocType = 2) Or (pLocType = 3 And cboWare.SelectedValue <> 0) Then
      ToTypeP = " AND WareNo = " & cboWare.SelectedValue
      ToColS = " , BillTitle.TWareNo "
      WareS = " AND BillTitle.TWareNo = " & cboWare.SelectedValue
      ToColR = " , RecTitle.TWareNo "
      WareR = " AND RecTitle.TWareNo = " & cboWare.SelectedValue
      ToColP = " , PayTitle.TWareNo "
      WareP = " AND PayTitle.TWareNo = " & cboWare.SelectedValue
      ToColC = " , CashMov.WareNo "
      WareC = " AND CashMov.WareNo = " & cboWare.SelectedValue
      WareDP = " , Checks.WareNo "
      WareW = " AND Checks.WareNo = " & cboWare.SelectedValue
    End If

    ' DT12 is cleared once here and every Fill below appends to it, so the grid shows all six
    ' results stacked in query order.
    DT12.Clear()
    With DA12
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
        ' Start-of-day rows with a zero amount are left out.
        .CommandText = "SELECT 'Cash Start of Day' AS Type, Amount, Currencys.CurrSymb AS Currency " &
                       "FROM   CashStartEnd INNER JOIN Currencys ON CashStartEnd.CurrNo = Currencys.CurrNo " &
                       "WHERE  Type = 1 AND Date = @Date AND Amount <> 0 " & ToTypeP
      End With
      .Fill(DT12)

      With .SelectCommand
        ' Per currency, this nets settlements of type 2 against type 3, each summed over BillSettl
        ' and RecSettl for bills and receipts dated @Date. Dates are cut to the day with CONVERT
        ' style 112 (yyyymmdd) before comparing. FULL OUTER JOINs with COALESCE keep a currency
        ' that appears on only one side and count the missing side as 0. Example: type 2 bills 500
        ' and receipts 200, plus type 3 bills 50, all in currency 1, give one Cash row of 650.
        .CommandText = "WITH " &
        "ViewPaidS AS ( " &
        "SELECT   SUM(COALESCE(BillSettl.Amount, 0)) AS Amount, BillSettl.CurrNo " &
        "FROM     BillTitle INNER JOIN BillSettl ON BillTitle.BillNo = BillSettl.BillNo AND BillTitle.BillYear = BillSettl.BillYear " &
        "GROUP BY BillSettl.Type, CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime), BillSettl.CurrNo " & ToColS & " " &
        "HAVING   (BillSettl.Type = 2) AND (CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date) " & WareS & "), " &
        "ViewReturnS AS ( " &
        "SELECT   SUM(COALESCE(BillSettl.Amount, 0)) AS Amount, BillSettl.CurrNo " &
        "FROM     BillTitle INNER JOIN BillSettl ON BillTitle.BillNo = BillSettl.BillNo AND BillTitle.BillYear = BillSettl.BillYear " &
        "GROUP BY BillSettl.Type, CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime), BillSettl.CurrNo " & ToColS & " " &
        "HAVING   (BillSettl.Type = 3) AND (CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date) " & WareS & "), " &
        "ViewPaidR AS ( " &
        "SELECT   SUM(COALESCE(RecSettl.Amount, 0)) AS Amount, RecSettl.CurrNo " &
        "FROM     RecTitle INNER JOIN RecSettl ON RecTitle.RecNo = RecSettl.RecNo AND RecTitle.RecYear = RecSettl.RecYear " &
        "GROUP BY RecSettl.Type, CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime), RecSettl.CurrNo " & ToColR & " " &
        "HAVING   (RecSettl.Type = 2) AND (CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date) " & WareR & "), " &
        "ViewReturnR AS ( " &
        "SELECT   SUM(COALESCE(RecSettl.Amount, 0)) AS Amount, RecSettl.CurrNo " &
        "FROM     RecTitle INNER JOIN RecSettl ON RecTitle.RecNo = RecSettl.RecNo AND RecTitle.RecYear = RecSettl.RecYear " &
        "GROUP BY RecSettl.Type, CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime), RecSettl.CurrNo " & ToColR & " " &
        "HAVING   (RecSettl.Type = 3) AND (CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date) " & WareR & "), " &
        "ViewAllPaid AS ( " &
        "SELECT   COALESCE(ViewPaidS.Amount, 0) + COALESCE(ViewPaidR.Amount, 0) AS Amount, COALESCE(ViewPaidS.CurrNo, ViewPaidR.CurrNo) AS CurrNo " &
        "FROM     ViewPaidS FULL OUTER JOIN ViewPaidR ON ViewPaidS.CurrNo = ViewPaidR.CurrNo), " &
        "ViewAllRet  AS ( " &
        "SELECT   COALESCE(ViewReturnS.Amount, 0) + COALESCE(ViewReturnR.Amount, 0) AS Amount, COALESCE(ViewReturnS.CurrNo, ViewReturnR.CurrNo) AS CurrNo " &
        "FROM     ViewReturnS FULL OUTER JOIN ViewReturnR ON ViewReturnS.CurrNo = ViewReturnR.CurrNo) " &
        "SELECT 'Cash' AS Type, COALESCE(ViewAllPaid.Amount, 0) - COALESCE(ViewAllRet.Amount, 0) AS Amount, COALESCE(Currencys.CurrSymb, Currencys_1.CurrSymb) AS Currency " &
        "FROM   Currencys RIGHT OUTER JOIN ViewAllPaid ON Currencys.CurrNo = ViewAllPaid.CurrNo " &
        "       FULL OUTER JOIN ViewAllRet LEFT OUTER JOIN Currencys AS Currencys_1 " &
        "       ON ViewAllRet.CurrNo = Currencys_1.CurrNo ON ViewAllPaid.CurrNo = ViewAllRet.CurrNo "
      End With
      .Fill(DT12)

      ' CashMov rows of the day are summed per currency, for deposits here and withdrawals in the
      ' next query; the Type column comes from CashMov itself.
      .SelectCommand.CommandText = "SELECT   CashMov.Type, SUM(CashMov.Amount) AS Amount, Currencys.CurrSymb AS Currency " &
       "FROM     CashMov INNER JOIN Currencys ON CashMov.CurrNo = Currencys.CurrNo " &
       "GROUP BY CashMov.Type, Currencys.CurrSymb, CAST(CONVERT(char(8), Date, 112) AS DateTime) " & ToColC & " " &
       "HAVING   Type = 'Cash Deposit' AND CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date " & WareC
      .Fill(DT12)

      .SelectCommand.CommandText = "SELECT   CashMov.Type, SUM(CashMov.Amount) AS Amount, Currencys.CurrSymb AS Currency " &
        "FROM     CashMov INNER JOIN Currencys ON CashMov.CurrNo = Currencys.CurrNo " &
        "GROUP BY CashMov.Type, Currencys.CurrSymb, CAST(CONVERT(char(8), Date, 112) AS DateTime) " & ToColC & " " &
        "HAVING   Type = 'Cash Withdrawal' AND CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date " & WareC
      .Fill(DT12)


      ' Only PaySettl rows with Type 1 and FromCash 1 count as cash payments.
      .SelectCommand.CommandText = "SELECT   'Cash Payments' AS Type, SUM(COALESCE(PaySettl.Amount, 0)) AS Amount, Currencys.CurrSymb AS Currency " &
                                   "FROM     PayTitle INNER JOIN PaySettl ON PayTitle.PayNo = PaySettl.PayNo AND PayTitle.PayYear = PaySettl.PayYear " &
                                   "         INNER JOIN Currencys ON PaySettl.CurrNo = Currencys.CurrNo " &
                                   "GROUP BY PaySettl.Type, CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime), PaySettl.CurrNo, PaySettl.FromCash, Currencys.CurrSymb " & ToColP & " " &
                                   "HAVING   (PaySettl.Type = 1) AND (PaySettl.FromCash = 1) AND (CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime) = @Date) " & WareP
      .Fill(DT12)

      ' Checks counted here are incoming ('In') checks with CheckId 0 and FromCash 1 whose
      ' CheckDateSent is @Date. Because the HAVING fixes every other grouped value, this leaves
      ' one group per currency.
      .SelectCommand.CommandText = "SELECT   'Sent To Bank' AS Type, SUM(COALESCE(Checks.Amount, 0)) AS Amount, Currencys.CurrSymb AS Currency " &
                                   "FROM     Checks INNER JOIN Currencys ON Checks.Currency = Currencys.CurrNo " &
                                   "GROUP BY Checks.CheckId, Checks.InOut, CAST(CONVERT(char(8), Checks.CheckDateSent, 112) AS DateTime), Currencys.CurrNo, Checks.FromCash, Currencys.CurrSymb " & WareDP & " " &
                                   "HAVING   (CheckId = 0) AND (Checks.InOut = 'In') AND (Checks.FromCash = 1) AND (CAST(CONVERT(char(8), Checks.CheckDateSent, 112) AS DateTime) = @Date) " & WareW
      .Fill(DT12)

      ' Column positions follow the SELECT lists, which all return Type, Amount and Currency in
      ' that order so the six results can share one table.
      With grdCash
        .DataSource = DT12
        .Columns(0).Width = 100
        .Columns(1).DefaultCellStyle.Format = "n"
        .Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        .Columns(1).Width = 100
        .Columns(2).Width = 60
      End With

    End With
    ' StrDate and StrSQL are reset on every call because SelectPrevEndDateAmount changes them for
    ' past days.
    StrDate = DateTimePicker1.Value.Date
    StrSQL = "Total Cash"
    FillGrdTotalCash()
  End Sub

  ''' <summary>
  ''' Computes the closing balance per currency for StrDate in one query: net settlements, plus
  ''' deposits less withdrawals and Close Cash rows (with their Differences), less cash payments and
  ''' bank checks, plus start-of-day amounts. Each stage FULL OUTER JOINs the next, so a currency
  ''' seen in any source survives, and zero totals are dropped. Example: settlements 650, deposits
  ''' 100, withdrawals 80 with difference 5, payments 120, bank 0, start 300 give 650 + 15 − 120 − 0
  ''' + 300 = 845.
  ''' </summary>
  Private Sub FillGrdTotalCash()
    Dim WareS, WareR, WareP, WareC, WareDP, WareW As String
    WareS = "" : WareR = "" : WareP = "" : WareC = ""
    WareDP = "" : WareW = ""
    Dim ToColS, ToColR, ToColP, ToColC As String
    ToColS = ""
    ToColR = ""
    ToColP = "" : ToColC = ""
    Dim ToTypeP As Object
    ToTypeP = ""
    ' Same warehouse fragments as FillGrdCash, plus ToTypeP, which filters CashStartEnd by its
    ' WareNo for the start-of-day part.
    If (pLocType = 2) Or (pLocType = 3 And cboWare.SelectedValue <> 0) Then
      ToTypeP = " AND WareNo = " & cboWare.SelectedValue
      ToColS = " , BillTitle.TWareNo "
      WareS = " AND BillTitle.TWareNo = " & cboWare.SelectedValue
      ToColR = " , RecTitle.TWareNo "
      WareR = " AND RecTitle.TWareNo = " & cboWare.SelectedValue
      ToColP = " , PayTitle.TWareNo "
      WareP = " AND PayTitle.TWareNo = " & cboWare.SelectedValue
      ToColC = " , CashMov.WareNo "
      WareC = " AND CashMov.WareNo = " & cboWare.SelectedValue
      WareDP = " , Checks.WareNo "
      WareW = " AND Checks.WareNo = " & cboWare.SelectedValue
    End If

    ' A fresh table on each call; grdTotal is rebound to it below.
    DTCashTot = New DataTable
    DTCashTot.Clear()
    With DA
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        ' StrDate is passed as a parameter, while the StrSQL label is put into the query text as
        ' the literal value of the Type column.
        .Parameters.AddWithValue("@Date", StrDate)
        .CommandText = "WITH " _
                      & "ViewPaidS AS ( " _
                      & "SELECT   SUM(COALESCE(BillSettl.Amount, 0)) AS Amount, BillSettl.CurrNo " _
                      & "FROM     BillTitle INNER JOIN BillSettl ON BillTitle.BillNo = BillSettl.BillNo AND BillTitle.BillYear = BillSettl.BillYear " _
                      & "GROUP BY BillSettl.Type, CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime), BillSettl.CurrNo " & ToColS & " " _
                      & "HAVING   (BillSettl.Type = 2) AND (CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date) " & WareS & "), " _
                      & "ViewReturnS AS ( " _
                      & "SELECT   SUM(COALESCE(BillSettl.Amount, 0)) AS Amount, BillSettl.CurrNo " _
                      & "FROM     BillTitle INNER JOIN BillSettl ON BillTitle.BillNo = BillSettl.BillNo AND BillTitle.BillYear = BillSettl.BillYear " _
                      & "GROUP BY BillSettl.Type, CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime), BillSettl.CurrNo " & ToColS & " " _
                      & "HAVING   (BillSettl.Type = 3) AND (CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date) " & WareS & "), " _
                      & "ViewPaidR AS ( " _
                      & "SELECT   SUM(COALESCE(RecSettl.Amount, 0)) AS Amount, RecSettl.CurrNo " _
                      & "FROM     RecTitle INNER JOIN RecSettl ON RecTitle.RecNo = RecSettl.RecNo AND RecTitle.RecYear = RecSettl.RecYear " _
                      & "GROUP BY RecSettl.Type, CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime), RecSettl.CurrNo " & ToColR & " " _
                      & "HAVING   (RecSettl.Type = 2) AND (CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date) " & WareR & "), " _
                      & "ViewReturnR AS ( " _
                      & "SELECT   SUM(COALESCE(RecSettl.Amount, 0)) AS Amount, RecSettl.CurrNo " _
                      & "FROM     RecTitle INNER JOIN RecSettl ON RecTitle.RecNo = RecSettl.RecNo AND RecTitle.RecYear = RecSettl.RecYear " _
                      & "GROUP BY RecSettl.Type, CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime), RecSettl.CurrNo " & ToColR & " " _
                      & "HAVING   (RecSettl.Type = 3) AND (CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date) " & WareR & "), " _
                      & "ViewAllPaid AS ( " _
                      & "SELECT   COALESCE(ViewPaidS.Amount, 0) + COALESCE(ViewPaidR.Amount, 0) AS Amount, COALESCE(ViewPaidS.CurrNo, ViewPaidR.CurrNo) AS CurrNo " _
                      & "FROM     ViewPaidS FULL OUTER JOIN ViewPaidR ON ViewPaidS.CurrNo = ViewPaidR.CurrNo), " _
                      & "ViewAllRet AS ( " _
                      & "SELECT   COALESCE(ViewReturnS.Amount, 0) + COALESCE(ViewReturnR.Amount, 0) AS Amount, COALESCE(ViewReturnS.CurrNo, ViewReturnR.CurrNo) AS CurrNo " _
                      & "FROM     ViewReturnS FULL OUTER JOIN ViewReturnR ON ViewReturnS.CurrNo = ViewReturnR.CurrNo), " _
                      & "ViewAllSRT AS ( " _
                      & "SELECT   COALESCE(ViewAllPaid.Amount, 0) - COALESCE(ViewAllRet.Amount, 0) AS Amount, COALESCE(ViewAllPaid.CurrNo, ViewAllRet.CurrNo) AS CurrNo " _
                      & "FROM     ViewAllPaid FULL OUTER JOIN ViewAllRet ON ViewAllPaid.CurrNo = ViewAllRet.CurrNo), " _
                      & "ViewCashD AS ( " _
                      & "SELECT   SUM(CashMov.Amount) AS Amount, CashMov.CurrNo " _
                      & "FROM     CashMov " _
                      & "GROUP BY Type, CAST(CONVERT(char(8), Date, 112) AS DateTime), CashMov.CurrNo " & ToColC & " " _
                      & "HAVING   Type = 'Cash Deposit' AND CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date " & WareC & "), " _
                      & "ViewCashW AS ( " _
                      & "SELECT   SUM(COALESCE(CashMov.Amount,0) + COALESCE(CashMov.Differences,0)) AS Amount, CashMov.CurrNo " _
                      & "FROM     CashMov " _
                      & "WHERE Type IN ('Cash Withdrawal','Close Cash') " _
                      & "GROUP BY CAST(CONVERT(char(8), Date, 112) AS DateTime), CashMov.CurrNo " & ToColC & " " _
                      & "HAVING    CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date " & WareC & "), " _
                      & "ViewCashDW AS ( " _
                      & "SELECT   COALESCE(ViewCashD.Amount, 0) - COALESCE(ViewCashW.Amount, 0) AS Amount, COALESCE(ViewCashD.CurrNo, ViewCashW.CurrNo) AS CurrNo " _
                      & "FROM     ViewCashD FULL OUTER JOIN ViewCashW ON ViewCashD.CurrNo = ViewCashW.CurrNo), " _
                      & "ViewPay AS ( " _
                      & "SELECT   SUM(COALESCE(PaySettl.Amount, 0)) AS Amount, PaySettl.CurrNo " _
                      & "FROM     PayTitle INNER JOIN PaySettl ON PayTitle.PayNo = PaySettl.PayNo AND PayTitle.PayYear = PaySettl.PayYear " _
                      & "GROUP BY PaySettl.Type, CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime), PaySettl.CurrNo, PaySettl.FromCash " & ToColP & " " _
                      & "HAVING   (PaySettl.Type = 1) AND (PaySettl.FromCash = 1) AND (CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime) = @Date) " & WareP & "), " _
                      & "ViewBank  AS ( " _
                      & "SELECT   SUM(COALESCE(Amount, 0)) AS Amount, Currency AS CurrNo " _
                      & "FROM     Checks " _
                      & "GROUP BY CheckId, InOut, CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime), Currency, FromCash " & WareDP & " " _
                      & "HAVING   (CheckId = 0) AND (InOut = 'In') AND (FromCash = 1) AND (CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) = @Date) " & WareW & "), " _
                      & "ViewAllSrtDw AS ( " _
                      & "SELECT   COALESCE(ViewAllSRT.Amount, 0) + COALESCE(ViewCashDW.Amount, 0) AS Amount, COALESCE(ViewAllSRT.CurrNo, ViewCashDW.CurrNo) AS CurrNo " _
                      & "FROM     ViewAllSRT FULL OUTER JOIN ViewCashDW ON ViewAllSRT.CurrNo = ViewCashDW.CurrNo), " _
                      & "ViewAllSrtDwPay AS ( " _
                      & "SELECT   COALESCE(ViewAllSrtDw.Amount, 0) - COALESCE(ViewPay.Amount, 0) AS Amount, COALESCE(ViewAllSrtDw.CurrNo, ViewPay.CurrNo) AS CurrNo " _
                      & "FROM     ViewAllSrtDw FULL OUTER JOIN ViewPay ON ViewAllSrtDw.CurrNo = ViewPay.CurrNo), " _
                      & "ViewAllSrtDwPayBnk AS ( " _
                      & "SELECT   COALESCE(ViewAllSrtDwPay.Amount, 0) - COALESCE(ViewBank.Amount, 0) AS Amount, COALESCE(ViewAllSrtDwPay.CurrNo, ViewBank.CurrNo) AS CurrNo " _
                      & "FROM     ViewAllSrtDwPay FULL OUTER JOIN ViewBank ON ViewAllSrtDwPay.CurrNo = ViewBank.CurrNo), " _
                      & "ViewStartDay AS ( " _
                      & "SELECT   SUM(COALESCE(CashStartEnd.Amount,0)) AS Amount, Currencys.CurrNo " _
                      & "FROM     CashStartEnd INNER JOIN Currencys ON CashStartEnd.CurrNo = Currencys.CurrNo " _
                      & "WHERE    CAST(CONVERT(char(8), CashStartEnd.Date, 112) AS DateTime) = @Date AND CashStartEnd.Type = 1 " & ToTypeP & " " _
                      & "GROUP BY Currencys.CurrNo), " _
                      & "ViewAllSrtDwPayBnkSDay AS ( " _
                      & "SELECT   COALESCE(ViewAllSrtDwPayBnk.Amount, 0) + COALESCE(ViewStartDay.Amount, 0) AS Amount, COALESCE(ViewAllSrtDwPayBnk.CurrNo, ViewStartDay.CurrNo) AS CurrNo " _
                      & "FROM     ViewAllSrtDwPayBnk FULL OUTER JOIN ViewStartDay ON ViewAllSrtDwPayBnk.CurrNo = ViewStartDay.CurrNo) " _
                      & "SELECT '" & StrSQL & "' AS Type, ViewAllSrtDwPayBnkSDay.Amount, Currencys.CurrSymb AS Currency, Currencys.CurrNo " _
                      & "FROM   ViewAllSrtDwPayBnkSDay INNER JOIN Currencys ON ViewAllSrtDwPayBnkSDay.CurrNo = Currencys.CurrNo " _
                      & "WHERE  Amount <> 0 " _
                      & "Order BY Currencys.CurrNo "
      End With
      ' A query error is shown, and the grid is then bound to the empty table, so callers see zero
      ' rows.
      Try
        .Fill(DTCashTot)
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
      ' Column 3 is the hidden CurrNo, which btnAdd reads by name to match the selected currency.
      With grdTotal
        .DataSource = DTCashTot
        .Columns(0).Width = 100
        .Columns(1).DefaultCellStyle.Format = "n"
        .Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        .Columns(1).Width = 100
        .Columns(2).Width = 60
        .Columns(3).Visible = False
      End With
    End With
  End Sub

  Private Sub FillGrdChecks()
    Dim WareS, WareR As String
    WareS = "" : WareR = ""

    If (pLocType = 2) Or (pLocType = 3 And cboWare.SelectedValue <> 0) Then
      ' Under a warehouse filter both the document's TWareNo and the check's WareNo must equal the
      ' selected warehouse.
      WareS = " AND BillTitle.TWareNo = " & cboWare.SelectedValue & " AND Checks.WareNo = " & cboWare.SelectedValue
      WareR = " AND RecTitle.TWareNo = " & cboWare.SelectedValue & " AND Checks.WareNo = " & cboWare.SelectedValue
    End If


    DT13.Clear()
    With DA13
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
        .CommandText = "SELECT Checks.ToOrder AS 'Check From', Checks.BankName AS Bank, Checks.CheckDate AS Date, " _
      & "BillSettl.Amount, Currencys.CurrSymb AS Currency " _
      & "FROM   Checks INNER JOIN " _
      & "       BillSettl ON Checks.CheckId = BillSettl.CheckId INNER JOIN " _
      & "       BillTitle ON BillSettl.BillNo = BillTitle.BillNo AND " _
      & "   BillSettl.BillYear = BillTitle.BillYear AND " _
      & "   Checks.WareNo      = BillTitle.TWareNo INNER JOIN " _
      & "       Currencys ON Checks.Currency = Currencys.CurrNo " _
      & "WHERE (BillSettl.Type = 5) AND " _
      & "(CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date) " _
      & "       AND Checks.TrsNo IS NULL AND Checks.TrsYear IS NULL " & WareS
      End With
      ' Only SqlException is caught; the second query still runs after a failed first one, and the
      ' grid shows whatever was loaded.
      Try
        .Fill(DT13)
      Catch ex As SqlException
        MsgBox(ex.Message)
      End Try

      ' The SelectCommand and its @Date parameter are kept; only the text changes.
      With .SelectCommand
        .Connection = objConn
        .CommandText = "SELECT Checks.ToOrder AS 'Check From', Checks.BankName AS Bank, Checks.CheckDate AS Date, " _
      & "RecSettl.Amount, Currencys.CurrSymb AS Currency " _
      & "FROM   Checks INNER JOIN " _
      & "       RecSettl ON Checks.CheckId = RecSettl.CheckId INNER JOIN " _
      & "       RecTitle ON RecSettl.RecNo = RecTitle.RecNo AND " _
      & "   RecSettl.RecYear = RecTitle.RecYear AND " _
      & "   Checks.WareNo      = RecTitle.TWareNo INNER JOIN " _
      & "       Currencys ON Checks.Currency = Currencys.CurrNo " _
      & "WHERE (RecSettl.Type = 5) AND " _
      & "(CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date) " _
      & "       AND Checks.TrsNo IS NULL AND Checks.TrsYear IS NULL " & WareR

      End With
      Try
        .Fill(DT13)
      Catch ex As SqlException
        MsgBox(ex.Message)
      End Try

      With grdCheks
        .DataSource = DT13
        .Columns(0).Width = 100
        .Columns(1).Width = 100
        .Columns(2).Width = 70
        ' Column 2 is the check date, shown as day/month/year.
        .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
        .Columns(3).DefaultCellStyle.Format = "n"
        .Columns(3).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        .Columns(3).Width = 80
        .Columns(4).Width = 60
      End With
    End With
  End Sub

  Private Sub FillGrdCCD()
    Dim WareS, WareR As String
    WareS = "" : WareR = ""
    If (pLocType = 2) Or (pLocType = 3 And cboWare.SelectedValue <> 0) Then
      WareS = " AND BillTitle.TWareNo = " & cboWare.SelectedValue
      WareR = " AND RecTitle.TWareNo = " & cboWare.SelectedValue
    End If

    DT11.Clear()
    With DA11
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
        .CommandText = "SELECT BillSettl.Amount, Currencys.CurrSymb AS Currency " _
                     & "FROM   BillSettl INNER JOIN " _
                     & "BillTitle ON BillSettl.BillNo = BillTitle.BillNo AND BillSettl.BillYear = BillTitle.BillYear INNER JOIN " _
                     & "Currencys ON BillSettl.CurrNo = Currencys.CurrNo " _
                     & "WHERE (BillSettl.Type = 6) AND " _
                     & "CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) = @Date " & WareS
      End With
      .Fill(DT11)

      With .SelectCommand
        .Connection = objConn
        .CommandText = "SELECT RecSettl.Amount, Currencys.CurrSymb AS Currency " _
                     & "FROM   RecSettl INNER JOIN " _
                     & "RecTitle ON RecSettl.RecNo = RecTitle.RecNo AND RecSettl.RecYear = RecTitle.RecYear INNER JOIN " _
                     & "Currencys ON RecSettl.CurrNo = Currencys.CurrNo " _
                     & "WHERE (RecSettl.Type = 6) AND " _
                     & "CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) = @Date " & WareR
      End With
      .Fill(DT11)
    End With
    With grdCCD
      .DataSource = DT11
      .Columns(0).DefaultCellStyle.Format = "n"
      .Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
      .Columns(0).Width = 100
      .Columns(1).Width = 60
    End With
  End Sub

  ''' <summary>
  ''' Lists every CashMov row of the picker date with both employees and the currency, in time
  ''' order. The INNER JOINs on Employees for EmpNo1 and EmpNo2 leave out a movement whose employee
  ''' number has no Employees row. The column aliases here are the names the delete handler reads
  ''' from grdShift.
  ''' </summary>
  Private Sub FillGrdCashMov()
    Dim WareC As String = ""
    If (pLocType = 2) Or (pLocType = 3 And cboWare.SelectedValue <> 0) Then
      WareC = " AND CashMov.WareNo = " & cboWare.SelectedValue
    End If
    DT7.Clear()
    With DA7
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .CommandText = "SELECT CashMov.Type AS 'Transaction', CashMov.Date AS 'Date and Time', Employees.EmpName AS Employee, " _
                      & "       Employees_1.EmpName AS Receipient, CashMov.Amount, CashMov.Differences, Currencys.CurrSymb AS Currency, CashMov.Description FROM   CashMov INNER JOIN Employees ON CashMov.EmpNo1 = Employees.EmpNo INNER JOIN " _
                      & "       Employees AS Employees_1 ON CashMov.EmpNo2 = Employees_1.EmpNo " _
                      & "       INNER JOIN Currencys ON CashMov.CurrNo = Currencys.CurrNo " _
                      & "WHERE  CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date " & WareC & " ORDER BY CashMov.Date "
        ' The parameter is added after the text; order does not matter because it is bound by name
        ' when Fill runs.
        .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
      End With
      .Fill(DT7)
      grdShift.DataSource = DT7
    End With
    ' Widths and number formats are set by position only when rows came back. Positions follow the
    ' SELECT list: Transaction, Date and Time, Employee, Receipient, Amount, Differences,
    ' Currency, Description.
    If DT7.Rows.Count <> 0 Then
      With grdShift
        .Columns(0).Width = 100
        .Columns(1).Width = 120
        .Columns(2).Width = 70
        .Columns(3).Width = 70
        With .Columns(4)
          .Width = 100
          .DefaultCellStyle.Format = "n2"
          .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        End With
        With .Columns(5)
          .Width = 100
          .DefaultCellStyle.Format = "n2"
          .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        End With
        .Columns(6).Width = 60
        .Columns(7).Width = 285
      End With
    End If
  End Sub

  ''' <summary>
  ''' Removes the status-strip item that Load added, then closes the form.
  ''' </summary>
  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    MainMenu.StatusStrip1.Items.Remove(MainMenu.MCash)
    Close()
  End Sub

  ''' <summary>
  ''' Resets the entry fields and reloads all four grids; grdTotal is refreshed through FillGrdCash.
  ''' </summary>
  Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
    cboWD.SelectedIndex = 0
    txtAmount.Text = "0.00"
    FillGrdCash() : FillGrdCCD() : FillGrdChecks()
    FillGrdCashMov()
  End Sub

  ''' <summary>
  ''' Normalises the typed amount to two decimals with grouping, e.g. "1234.5" becomes "1,234.50"
  ''' under a culture using comma grouping. Anything that cannot convert becomes "0.00", so btnAdd's
  ''' CDbl normally gets a number.
  ''' </summary>
  Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
    Try
      txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
    Catch ex As Exception
      txtAmount.Text = "0.00"
    End Try
  End Sub

  ''' <summary>
  ''' Adds one CashMov row after the amount checks and a second user's confirmation. A withdrawal
  ''' must be strictly below grdTotal's balance for the selected currency: with 100.00 on hand,
  ''' 99.99 passes but 100.00 is refused, and a currency missing from grdTotal is refused too. Other
  ''' types skip that check.
  ''' </summary>
  Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
    If CDbl(txtAmount.Text) = 0 Then
      MsgBox("You Have To Add Amount First")
      txtAmount.Select()
      Exit Sub
    End If
    If CDbl(txtAmount.Text) < 0 Then
      MsgBox("Amount Can Not Be Less Than Zero")
      Exit Sub
    End If

    Dim ExistAmount As Boolean = False

    ' ExistAmount stays False unless a grdTotal row with the same CurrNo holds a larger balance.
    If cboWD.SelectedItem = "Cash Withdrawal" Then
      If grdTotal.RowCount <> 0 Then
        For i = 0 To grdTotal.RowCount - 1
          If cboCurrency.SelectedValue = grdTotal.Rows(i).Cells("CurrNo").Value Then
            If Convert.ToDecimal(txtAmount.Text) < grdTotal.Rows(i).Cells("Amount").Value Then
              ExistAmount = True
              Exit For
            End If
          End If
        Next
      End If
    Else
      ExistAmount = True
    End If

    If ExistAmount = True Then

      ' pOtherUser is read after the UserPassword dialog closes. A value of 0 aborts without
      ' writing; otherwise that number is stored as EmpNo2 beside the current user as EmpNo1.
      UserPassword.ShowDialog(Me) : UserPassword.Dispose()
      If pOtherUser = 0 Then
        Exit Sub
      Else
        Dim cmd As New SqlCommand ' Insert into CashMov
        With cmd
          .Connection = objConn
          .CommandText = "INSERT INTO CashMov (Type, Date, EmpNo1, EmpNo2, Amount, CurrNo, Differences, Description, WareNo) " _
                          & "VALUES(@Type, @Date, @EmpNo1, @EmpNo2, @Amount, @CurrNo, @Diff, @Desc, @WareNo) "
          .Parameters.AddWithValue("@Type", cboWD.SelectedItem)
          ' Stores the picker value with its time part; the delete handler matches on that exact
          ' date and time.
          .Parameters.AddWithValue("@Date", DateTimePicker1.Value)
          .Parameters.AddWithValue("@EmpNo1", pCurrentUser)
          .Parameters.AddWithValue("@EmpNo2", pOtherUser)
          .Parameters.AddWithValue("@Amount", Convert.ToDecimal(txtAmount.Text))
          .Parameters.AddWithValue("@CurrNo", cboCurrency.SelectedItem.item("CurrNo"))
          ' Differences is written as 0 here; FillGrdTotalCash adds Differences only for
          ' withdrawal and Close Cash rows.
          .Parameters.AddWithValue("@Diff", 0)
          .Parameters.AddWithValue("@Desc", txtDescription.Text)
          ' The warehouse is DefaultWareNo, not the one selected in cboWare.
          .Parameters.AddWithValue("@WareNo", DefaultWareNo)
          objConn.Open()
          Try
            .ExecuteNonQuery()
          Catch ex As SqlException
            MessageBox.Show(ex.Message)
          End Try
          objConn.Close()
        End With

        ' Reloads the movement, cash and total grids so the new row and the new balance show.
        FillGrdCashMov() : FillGrdCash() : FillGrdTotalCash()
        cboWD.SelectedIndex = 0
        ' Sets "0"; txtAmount_Leave reformats it the next time the box is left.
        txtAmount.Text = 0
        txtDescription.Text = ""
      End If
    Else
      MsgBox("Amount Not Exist In The Cash")
    End If
  End Sub

  ''' <summary>
  ''' An empty grdTotal means no currency has a non-zero balance, so there is nothing to close.
  ''' </summary>
  Private Sub btnCloseShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseShift.Click
    If grdTotal.RowCount = 0 Then
      MsgBox("You Don't Have Cash To Close Shift")
      Exit Sub
    End If
    ' pFormName is set before CloseCashShift opens; the Close Cash button below opens the same
    ' dialog with a different value.
    pFormName = "Close Shift"
    CloseCashShift.ShowDialog(Me) : CloseCashShift.Dispose()
    FillGrdCashMov() : FillGrdCash() : FillGrdTotalCash()
  End Sub

  Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
    ' Opens the Money dialog with pFormName set to "DayStart"; the grids are not reloaded
    ' afterwards.
    pFormName = "DayStart"
    Money.ShowDialog() : Money.Dispose()
  End Sub

  Private Sub btnCloseCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseCash.Click
    If grdTotal.RowCount = 0 Then
      MsgBox("You Don't Have Cash To Close Cash")
      Exit Sub
    End If
    pFormName = "Close Cash"
    CloseCashShift.ShowDialog(Me) : CloseCashShift.Dispose()
    FillGrdCashMov() : FillGrdCash() : FillGrdTotalCash()
  End Sub

  ''' <summary>
  ''' Deletion goes ahead only outside pLocType 2 and 3, when the grid has rows, when the
  ''' pCurrentSecurity character at a fixed position is 1, and when the user confirms.
  ''' </summary>
  Private Sub grdShift_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdShift.CellDoubleClick
    If (pLocType = 2) Or (pLocType = 3) Then Exit Sub
    If grdShift.RowCount = 0 Then Exit Sub
    If CDbl(pCurrentSecurity.Substring(94, 1)) <> 1 Then Exit Sub ' Cash Movements
    If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

    Dim cmd As New SqlCommand ' Delete from CashMov
    With cmd
      .Connection = objConn
      ' Rows are matched by type, date and time, amount, differences, description and currency,
      ' with no key or warehouse condition. Only one CashMov row equal in those fields is removed.
      .CommandText = "DELETE TOP (1) FROM CashMov " &
        "WHERE Type = @Type AND CAST(CONVERT(char(8), Date, 112) AS DateTime) = @Date  " &
        " AND Amount = @Amount AND Differences = @Differences AND Description LIKE @Description " &
        " AND Date = @DateTime AND CurrNo IN (SELECT CurrNo FROM Currencys WHERE CurrSymb = @Currency) "
      ' Values come from grdShift's current row by the column aliases of FillGrdCashMov, so
      ' renaming those aliases breaks this lookup.
      .Parameters.AddWithValue("@Type", grdShift.CurrentRow.Cells("Transaction").Value)
      .Parameters.AddWithValue("@Date", DateTimePicker1.Value.Date)
      .Parameters.AddWithValue("@Amount", grdShift.CurrentRow.Cells("Amount").Value)
      .Parameters.AddWithValue("@Differences", grdShift.CurrentRow.Cells("Differences").Value)
      ' Used as a LIKE pattern, a description containing % or _ matches more widely than the exact
      ' text.
      .Parameters.AddWithValue("@Description", grdShift.CurrentRow.Cells("Description").Value)
      .Parameters.AddWithValue("@DateTime", grdShift.CurrentRow.Cells("Date and Time").Value)
      .Parameters.AddWithValue("@Currency", grdShift.CurrentRow.Cells("Currency").Value)
      objConn.Open()
      Try
        .ExecuteNonQuery()
      Catch ex As SqlException
        MessageBox.Show(ex.Message)
      End Try
      objConn.Close()
    End With
    FillGrdCashMov() : FillGrdCash() : FillGrdTotalCash()
  End Sub

  ''' <summary>
  ''' Fills the days missing from CashStartEnd between its latest date and today. D is a recursive
  ''' CTE listing that latest date and each following day while the day is before GETDATE() minus
  ''' one day; MAXRECURSION 30000 lets it span that many days. Row 0 is the stored latest date, so
  ''' the loop starts at 1. Example: latest date three days ago, run during the day, gives four
  ''' rows. Days −2, −1 and today are then processed in ascending order, so each opening uses the
  ''' closing just written for the day before.
  ''' </summary>
  Private Sub SelectPrevEndDateAmount()
    Dim DARel As New SqlDataAdapter
    Dim DARel2 As New SqlDataAdapter
    Dim DTRel As New DataTable
    Dim DTRel2 As New DataTable
    DTRel.Clear()
    With DARel
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .CommandText = "WITH D AS ( " _
                     & "    SELECT (SELECT CAST(MAX(Date) AS Datetime) AS MaxDate FROM CashStartEnd) AS MaxDate " _
                     & "    UNION ALL " _
                     & "    SELECT MaxDate + 1 AS Date " _
                     & "    FROM  D " _
                     & "    WHERE (MaxDate < CAST(GETDATE() AS datetime)-1)) " _
                     & "Select CAST(CONVERT(char(8), MaxDate, 112) AS DateTime) AS MaxDate " _
                     & "            FROM D " _
                     & "            WHERE  MaxDate IS NOT NULL " _
                     & "            OPTION (MAXRECURSION 30000) "
      End With
      .Fill(DTRel)
    End With

    ' No rows means MAX(Date) was NULL, so CashStartEnd is empty. A single zero opening row for
    ' today with currency number 1 is written unless today already has one, and the method ends.
    If DTRel.Rows.Count = 0 Then

      Dim cmd1 As New SqlCommand
      With cmd1
        .Connection = objConn
        .Parameters.Clear()
        .Parameters.AddWithValue("@TodayDate", Now.Date)
        .CommandText = "IF NOT EXISTS (SELECT Date From CashStartEnd WHERE Date = @TodayDate) " &
                     "BEGIN " &
                     "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo)" &
                     "VALUES(CAST(CONVERT(char(8), GETDATE(), 112) AS DateTime), 1, 0, 1, " & DefaultWareNo & ") " &
                     "END "
        objConn.Open()
        Try
          .ExecuteNonQuery()
        Catch ex As Exception
          MsgBox(ex.Message)
        End Try
        objConn.Close()
      End With
      Exit Sub
    End If

    ' One connection stays open for the whole loop; the Fill inside FillGrdTotalCash leaves it
    ' open too, since Fill does not close a connection it found open.
    objConn.Open()
    For C = 1 To DTRel.Rows.Count - 1
      With DARel2
        .SelectCommand = New SqlCommand
        With .SelectCommand
          .Connection = objConn
          .Parameters.Clear()
          .Parameters.AddWithValue("@Date", DTRel.Rows(C).Item("MaxDate"))
          ' Looks for closing rows (Type 2) on the day before the processed day.
          .CommandText = "SELECT Date, Type, Amount, CurrNo FROM   CashStartEnd " &
                         "WHERE  CAST(CONVERT(char(8), Date, 112) AS DateTime) = DATEADD(dd, -1, @Date) AND Type = 2 "
        End With
        DTRel2.Clear()
        .Fill(DTRel2)
      End With
      ' With no closing rows, FillGrdTotalCash totals the day before under the label "Cash". Each
      ' non-zero currency then becomes a closing row for that day and an opening row for the
      ' processed day. Example: a total of 845 in currency 1 inserts Type 2 of 845 on the day
      ' before and Type 1 of 845 on the processed day.
      If DTRel2.Rows.Count = 0 Then
        StrDate = DateAdd(DateInterval.Day, -1, CDate(DTRel.Rows(C).Item("MaxDate")))
        StrSQL = "Cash"
        ' This rebinds grdTotal to a past day's totals; Load calls FillGrdCash afterwards, which
        ' restores the picker date and the "Total Cash" label.
        FillGrdTotalCash()
        If DTCashTot.Rows.Count <> 0 Then
          For i = 0 To DTCashTot.Rows.Count - 1
            Dim cmdT8 As New SqlCommand
            With cmdT8
              .Connection = objConn
              With .Parameters
                .Clear()
                .AddWithValue("@Date", DTRel.Rows(C).Item("MaxDate"))
                .AddWithValue("@Amount", DTCashTot.Rows(i).Item("Amount"))
                .AddWithValue("@CurrNo", DTCashTot.Rows(i).Item("CurrNo"))
                .AddWithValue("@WareNo", DefaultWareNo)
              End With
              .CommandText = "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " _
                & "VALUES(DATEADD(dd, -1, @Date), 2, @Amount, @CurrNo, @WareNo); " _
                & "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " _
                & "VALUES(@Date, 1, @Amount, @CurrNo, @WareNo); "
              Try
                .ExecuteNonQuery()
              Catch ex As Exception
                MsgBox("Error On Insert 1 " & ex.Message)
              End Try
            End With
          Next
        Else
          ' When every currency totals 0, zero rows with currency number 1 are written for both
          ' days, so each day still appears in CashStartEnd.
          Dim cmdT8 As New SqlCommand
          With cmdT8
            .Connection = objConn
            With .Parameters
              .Clear()
              .AddWithValue("@Date", DTRel.Rows(C).Item("MaxDate"))
            End With
            .CommandText = "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " _
                & "VALUES(DATEADD(dd, -1, @Date), 2, 0, 1, " & DefaultWareNo & "); " _
                & "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " _
                & "VALUES(@Date, 1, 0, 1, " & DefaultWareNo & "); "
            Try
              .ExecuteNonQuery()
            Catch ex As Exception
              MsgBox("Error On Insert 2 " & ex.Message)
            End Try
          End With
        End If

      Else
        ' Closing rows already exist, so they are copied as opening rows of the processed day; a
        ' SqlException here is ignored.
        Dim cmd1 As New SqlCommand
        With cmd1
          .Connection = objConn
          .Parameters.Clear()
          .Parameters.AddWithValue("@Date", DTRel.Rows(C).Item("MaxDate"))
          .CommandText = "INSERT INTO CashStartEnd (Date, Type, Amount, CurrNo, WareNo) " _
                       & "SELECT @Date AS Date, 1 AS Type, Amount, CurrNo, " & DefaultWareNo & " AS WareNo " _
                       & "FROM   CashStartEnd " _
                       & "WHERE  CAST(CONVERT(char(8), Date, 112) AS DateTime) = DATEADD(dd, -1, @Date) AND Type = 2 "
          Try
            .ExecuteNonQuery()
          Catch ex As SqlException
          End Try
        End With
      End If
    Next
    objConn.Close()
  End Sub

  Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
    ' Changing the picker value raises ValueChanged, which reloads the grids; the Next button
    ' works the same way.
    DateTimePicker1.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value.Date)
  End Sub

  Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
    DateTimePicker1.Value = DateAdd(DateInterval.Day, 1, DateTimePicker1.Value.Date)
  End Sub

  ''' <summary>
  ''' Also raised while FillCboWare binds and selects the list during Load, so the grids can be
  ''' filled more than once there; any exception is discarded.
  ''' </summary>
  Private Sub cboWare_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboWare.SelectedValueChanged
    Try
      cboWD.SelectedIndex = 0
      txtAmount.Text = "0.00"
      FillGrdCash()
      FillGrdCCD()
      FillGrdChecks()
      FillGrdCashMov()
    Catch ex As Exception

    End Try

  End Sub
End Class
