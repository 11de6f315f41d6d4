Imports System.Data.SqlClient

Partial Module Module1

#Region "Numbering"
    ''' <summary>
    ''' Next free number of a document: MAX(strNoColumn)+1 among the rows whose strGroupColumn holds
    ''' objGroupValue, narrowed by strExtraWhere (empty or beginning with AND). A table with no
    ''' grouping is called with ("0", 0), which gives "WHERE 0 = 0". The connection is opened here
    ''' when it is closed, and closed again afterwards.
    ''' </summary>
    Public Function FillInvAutoNbr(ByVal strTable As String, ByVal strNoColumn As String, ByVal strGroupColumn As String, ByVal objGroupValue As Object, ByVal conn As SqlConnection, ByVal strExtraWhere As String) As Integer
        Dim intNo As Integer = 0
        Dim blnOpened As Boolean = False
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = conn
            .CommandText = "SELECT COALESCE(MAX(" & strNoColumn & "),0)+1 AS AutoNbr FROM " & strTable & _
                           " WHERE " & strGroupColumn & " = @GroupValue " & strExtraWhere
            .Parameters.AddWithValue("@GroupValue", objGroupValue)
            Try
                If conn.State = ConnectionState.Closed Then
                    conn.Open()
                    blnOpened = True
                End If
                intNo = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            If blnOpened Then conn.Close()
        End With
        Return intNo
    End Function

    ''' <summary>
    ''' Next Checks.CheckId. objConn must be closed before the call.
    ''' </summary>
    Public Function FillCheckAutoNbr() As Integer
        Dim intId As Integer = 0
        Dim sqlCmd As New SqlCommand("SELECT COALESCE(MAX(CheckId),0)+1 AS CheckId FROM Checks", objConn)
        Try
            objConn.Open()
            intId = CInt(sqlCmd.ExecuteScalar)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        Return intId
    End Function

    ''' <summary>
    ''' Next Id of BillDetailsTemp, over every station. objConn must be closed before the call.
    ''' </summary>
    Public Function FillBillTmpAutoId() As Integer
        Dim intId As Integer = 0
        Dim sqlCmd As New SqlCommand("SELECT COALESCE(MAX(Id),0)+1 AS Id FROM BillDetailsTemp", objConn)
        Try
            objConn.Open()
            intId = CInt(sqlCmd.ExecuteScalar)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        Return intId
    End Function
#End Region

#Region "Logs, Rates, Currencies"
    ''' <summary>
    ''' Writes one row into Logs for the current user and this workstation. The details are stored
    ''' as they are given; the form name is not kept, since Logs has no column for it.
    ''' </summary>
    Public Sub InsertLog(ByVal strFormName As String, ByVal strDetails As String, ByVal blnX As Boolean, Optional ByVal strX As String = "", Optional ByVal intX As Integer = 0)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "INSERT INTO Logs (LogDate, LogDetails, UserId, StationId) VALUES (GETDATE(), @LogDetails, @UserId, @StationId)"
            .Parameters.AddWithValue("@LogDetails", strDetails)
            .Parameters.AddWithValue("@UserId", CInt(Val(pCurrentUser)))
            .Parameters.AddWithValue("@StationId", PcName)
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' The latest LowRate of the currency, or 1 when it has no rate.
    ''' </summary>
    Public Function SelectLastRate(ByVal intCurrNo As Integer) As Decimal
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT LowRate FROM ViewLastDateRate WHERE CurrNo = @CurrNo"
            .SelectCommand.Parameters.AddWithValue("@CurrNo", intCurrNo)
            Try
                .Fill(DT)
            Catch ex As SqlException
            End Try
        End With
        If DT.Rows.Count <> 0 AndAlso Not IsDBNull(DT.Rows(0).Item("LowRate")) Then
            Return CDec(DT.Rows(0).Item("LowRate"))
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Binds a currency combo (value CurrNo, text CurrSymb) to its own copy of the currency list.
    ''' blnActiveOnly limits it to the active currencies.
    ''' </summary>
    Public Sub FillCboCurrency(ByRef cbo As ComboBox, ByVal blnActiveOnly As Boolean)
        pLoadCurrency()
        pFillCboCurrency(cbo, IIf(blnActiveOnly, pDTCurrencyActive, pDTCurrency))
    End Sub

    ''' <summary>
    ''' False, after a message, when the database cannot be reached.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        Dim blnConnected As Boolean = False
        Try
            If objConn.State = ConnectionState.Closed Then
                objConn.Open()
                objConn.Close()
            End If
            blnConnected = True
        Catch ex As Exception
            objConn.Close()
            MsgBox("No connection with the database server!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Attention")
        End Try
        Return blnConnected
    End Function
#End Region

#Region "Grid Columns"
    ''' <summary>
    ''' Puts a combo column at intIndex in place of the bound column of the same name.
    ''' </summary>
    Public Sub AddComboBoxColumns(ByRef grd As DataGridView, ByVal intIndex As Integer, ByVal strDataPropertyName As String, ByVal strHeaderText As String, ByVal dt As DataTable, ByVal strValueMember As String, ByVal strDisplayMember As String, ByVal intWidth As Integer)
        Dim cboColumn As New DataGridViewComboBoxColumn
        With cboColumn
            .Name = strDataPropertyName
            .DataPropertyName = strDataPropertyName
            .HeaderText = strHeaderText
            .DataSource = dt
            .ValueMember = strValueMember
            .DisplayMember = strDisplayMember
            .Width = intWidth
        End With
        If grd.Columns.Contains(strDataPropertyName) Then grd.Columns.Remove(strDataPropertyName)
        If intIndex > grd.Columns.Count Then intIndex = grd.Columns.Count
        grd.Columns.Insert(intIndex, cboColumn)
    End Sub

    Public Sub AddBtnColumns(ByRef grd As DataGridView, ByVal intIndex As Integer, ByVal strName As String, ByVal strHeaderText As String, ByVal strText As String, ByVal intWidth As Integer, Optional ByVal objStyle As DataGridViewCellStyle = Nothing)
        Dim btnColumn As New DataGridViewButtonColumn
        With btnColumn
            .Name = strName
            .DataPropertyName = strName
            .HeaderText = strHeaderText
            .Text = strText
            .UseColumnTextForButtonValue = True
            .Width = intWidth
            If Not objStyle Is Nothing Then .DefaultCellStyle = objStyle
        End With
        If intIndex > grd.Columns.Count Then intIndex = grd.Columns.Count
        grd.Columns.Insert(intIndex, btnColumn)
    End Sub

    ''' <summary>
    ''' Sums the Debit and Credit columns of dt. With blnRunning the Balance column of each row gets
    ''' the running balance in row order (debit minus credit). The totals go into the text boxes
    ''' that are given.
    ''' </summary>
    Public Sub CalculateBalance(ByVal blnRunning As Boolean, ByRef dt As DataTable, ByVal txtDebit As TextBox, ByVal txtCredit As TextBox, ByVal txtBalance As TextBox)
        Dim decDebit As Decimal = 0
        Dim decCredit As Decimal = 0
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                If dr.RowState = DataRowState.Deleted Then Continue For
                Dim decRowDebit As Decimal = IIf(IsDBNull(dr.Item("Debit")), 0, dr.Item("Debit"))
                Dim decRowCredit As Decimal = IIf(IsDBNull(dr.Item("Credit")), 0, dr.Item("Credit"))
                decDebit += decRowDebit
                decCredit += decRowCredit
                If blnRunning Then dr.Item("Balance") = decDebit - decCredit
            Next
        End If
        If Not txtDebit Is Nothing Then txtDebit.Text = decDebit.ToString("n2")
        If Not txtCredit Is Nothing Then txtCredit.Text = decCredit.ToString("n2")
        If Not txtBalance Is Nothing Then txtBalance.Text = (decDebit - decCredit).ToString("n2")
    End Sub
#End Region

#Region "Modify and Delete Checks"
    ''' <summary>
    ''' How many lines of the document are open in the temporary table on another workstation,
    ''' with a message when there are any. In BillDetailsTemp only the stations of the same screen
    ''' (PcName followed by strFormName) count, because each screen numbers its own documents.
    ''' </summary>
    Public Function CheckInvoiceNetwork(ByVal strFormName As String, ByVal strTempTable As String, ByVal strNoColumn As String, ByVal objNo As Object, ByVal strYearColumn As String, ByVal objYear As Object, ByVal strExtraWhere As String) As Integer
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT StationId, COUNT(*) AS RCount FROM " & strTempTable & _
                               " WHERE " & strNoColumn & " = @No AND " & strYearColumn & " = @Year " & _
                               " AND StationId NOT IN (@PcName, @Station, @StationTemp) " & _
                               IIf(strTempTable.ToLower = "billdetailstemp", " AND StationId LIKE @StationLike ", "") & _
                               strExtraWhere & " GROUP BY StationId "
                .Parameters.AddWithValue("@No", objNo)
                .Parameters.AddWithValue("@Year", objYear)
                .Parameters.AddWithValue("@PcName", PcName)
                .Parameters.AddWithValue("@Station", PcName & strFormName)
                .Parameters.AddWithValue("@StationTemp", PcName & strFormName & "Temp")
                .Parameters.AddWithValue("@StationLike", "%" & strFormName & "%")
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        Dim intCount As Integer = 0
        For Each dr As DataRow In DT.Rows
            intCount += dr.Item("RCount")
        Next
        If intCount > 0 Then
            MsgBox("This " & strFormName & " is open on another workstation (" & DT.Rows(0).Item("StationId") & ")." & vbCrLf & _
                   "It can not be changed before it is closed there.", MsgBoxStyle.Information, "Attention")
        End If
        Return intCount
    End Function

    ''' <summary>
    ''' 0, after a message, when the document is settled in &lt;strPayPrefix&gt;Details (PayDetails
    ''' InvNo/InvYear/InvType, RecDetails BillNo/BillYear); 1 when it is not.
    ''' </summary>
    Public Function CheckInvoiceIfPaid(ByVal strAction As String, ByVal strPayPrefix As String, ByVal strInvPrefix As String, ByVal objNo As Object, ByVal objYear As Object, ByVal strInvType As String, ByVal strExtraWhere As String) As Integer
        Dim intCount As Integer = 0
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(*) FROM " & strPayPrefix & "Details " & _
                           "WHERE " & strInvPrefix & "No = @No AND " & strInvPrefix & "Year = @Year " & _
                           IIf(strInvType = "", "", " AND " & strInvPrefix & "Type = @InvType ") & strExtraWhere
            .Parameters.AddWithValue("@No", objNo)
            .Parameters.AddWithValue("@Year", objYear)
            .Parameters.AddWithValue("@InvType", strInvType)
            Try
                objConn.Open()
                intCount = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If intCount > 0 Then
            MsgBox("This document is already settled by " & IIf(strPayPrefix = "Rec", "a receipt", "a payment") & ", you can not " & strAction & " it!", MsgBoxStyle.Information, "Attention")
            Return 0
        End If
        Return 1
    End Function

    ''' <summary>
    ''' True, after a message, when the document is marked exported (&lt;strPrefix&gt;Title.ExprtAcc).
    ''' ExportQuickBook's Release clears the mark.
    ''' </summary>
    Public Function CheckIfExported(ByVal strPrefix As String, ByVal objNo As Object, ByVal objYear As Object) As Boolean
        Dim intCount As Integer = 0
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(*) FROM " & strPrefix & "Title " & _
                           "WHERE " & strPrefix & "No = @No AND " & strPrefix & "Year = @Year AND COALESCE(ExprtAcc,0) = 1 "
            .Parameters.AddWithValue("@No", objNo)
            .Parameters.AddWithValue("@Year", objYear)
            Try
                objConn.Open()
                intCount = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If intCount > 0 Then
            MsgBox("This document is already exported, release it before you change it!", MsgBoxStyle.Information, "Attention")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' False, after a message, when deleting the document would not put the stock back as it was
    ''' taken: a line whose stock row (product, expiry, warehouse, size, colour) is gone, or a line
    ''' that brought quantity in while the stock row now holds less than that.
    ''' </summary>
    Public Function CheckInvoiceForDifferentQtyInStock(ByVal strType As String, ByVal objNo As Object, ByVal objYear As Object, ByVal strAction As String) As Boolean
        Dim strView As String = ""
        Select Case strType.ToLower
            Case "purchase"
                strView = "SELECT ProdNumber, ExpDate, WareNo, Siz, Col, SUM(Quantity) AS QtyIn FROM ComDetails " & _
                          "WHERE ComNo = @No AND ComYear = @Year GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col"
            Case "return"
                strView = "SELECT ProdNumber, ExpDate, WareNo, Siz, Col, SUM(CASE WHEN RetType = 'In' THEN ABS(Quantity) ELSE 0 END) AS QtyIn FROM RetDetails " & _
                          "WHERE RetNo = @No AND RetYear = @Year GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col"
            Case Else
                strView = "SELECT ProdNumber, ExpDate, WareNo, Siz, Col, SUM(CASE WHEN Quantity < 0 THEN ABS(Quantity) ELSE 0 END) AS QtyIn FROM BillDetails " & _
                          "WHERE BillNo = @No AND BillYear = @Year GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col"
        End Select

        Dim intCount As Integer = 0
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "WITH vDoc AS (" & strView & "), " & _
                           "vItems AS (SELECT IteNo, IteExpdate, IteWare, IteSiz, IteCol, SUM(IteQty) AS IteQty FROM Items GROUP BY IteNo, IteExpdate, IteWare, IteSiz, IteCol) " & _
                           "SELECT COUNT(*) FROM vDoc a LEFT OUTER JOIN vItems b " & _
                           "     ON a.ProdNumber = b.IteNo AND COALESCE(a.ExpDate, 0) = COALESCE(b.IteExpdate, 0) " & _
                           "     AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol " & _
                           "WHERE b.IteNo IS NULL OR b.IteQty < a.QtyIn "
            .Parameters.AddWithValue("@No", objNo)
            .Parameters.AddWithValue("@Year", objYear)
            Try
                objConn.Open()
                intCount = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If intCount > 0 Then
            MsgBox("The quantities in stock are different from this " & strType & " (" & intCount & " item(s))," & vbCrLf & _
                   "you can not " & strAction & " it!", MsgBoxStyle.Information, "Attention")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 0, after a message, when a cheque settled by the document has already been deposited in a
    ''' bank transaction (Checks.TrsNo filled); 1 otherwise.
    ''' </summary>
    Public Function CheckIfChequeDeposited(ByVal strSettlTable As String, ByVal strNoColumn As String, ByVal strYearColumn As String, ByVal objNo As Object, ByVal objYear As Object) As Integer
        Dim intCount As Integer = 0
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(*) FROM " & strSettlTable & " a INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                           "WHERE a.CheckId <> 0 AND b.TrsNo IS NOT NULL " & _
                           "  AND a." & strNoColumn & " = @No AND a." & strYearColumn & " = @Year "
            .Parameters.AddWithValue("@No", objNo)
            .Parameters.AddWithValue("@Year", objYear)
            Try
                objConn.Open()
                intCount = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If intCount > 0 Then
            MsgBox("A cheque of this document is already deposited in the bank, you can not change it!", MsgBoxStyle.Information, "Attention")
            Return 0
        End If
        Return 1
    End Function
#End Region

#Region "Temporary Lines (BillDetailsTemp)"
    ' The lines of a Sale, Return or Transfer being entered are kept in BillDetailsTemp under the
    ' station PcName & strType. In modify mode PcName & strType & "Temp" holds the saved lines
    ' with their quantities negated, so that ViewSumQtyBillDTemp gives the document's own
    ' quantities back to the stock that is offered.

    ''' <summary>
    ''' Empties this station's lines of one screen ("AllBillTemp": of every screen).
    ''' </summary>
    Public Sub EmptyBillDetailTemp(ByVal strType As String, ByVal blnIsReturn As Boolean)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            If strType = "AllBillTemp" Then
                .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId LIKE @StationLike "
                .Parameters.AddWithValue("@StationLike", PcName & "%")
            Else
                .CommandText = "DELETE FROM BillDetailsTemp WHERE (StationId = @StationId OR StationId = @StationIdTemp) " & _
                               " AND COALESCE(IsReturn,0) = @IsReturn "
                .Parameters.AddWithValue("@StationId", PcName & strType)
                .Parameters.AddWithValue("@StationIdTemp", PcName & strType & "Temp")
                .Parameters.AddWithValue("@IsReturn", blnIsReturn)
            End If
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Entering Modify: copies the lines of &lt;strPrefix&gt;Details into this station's temporary
    ''' lines, and the same lines with negated quantities under the "Temp" station, which gives
    ''' their quantities back to the stock offered while the document is edited. The save puts the
    ''' stock itself right and empties both.
    ''' </summary>
    Public Sub UpdateQtyInModifyMode(ByVal strPrefix As String, ByVal objNo As Object, ByVal objYear As Object, ByVal strType As String, ByVal blnEmptyFirst As Boolean, ByVal blnCopyLines As Boolean, ByVal blnCopySaved As Boolean, ByVal blnShowErrors As Boolean)
        Dim strIsReturn As String = ""
        Dim strIsReturnWhere As String = ""
        Dim blnIsReturn As Boolean = False
        If strPrefix = "Bill" Then
            ' Invoices and credit notes are numbered apart, so the kind open in Sale decides.
            strIsReturn = ", IsReturn"
            strIsReturnWhere = " AND COALESCE(IsReturn,0) = @IsReturn "
            For Each frm As Sale In Application.OpenForms.OfType(Of Sale)()
                blnIsReturn = frm.blnIsCreditNote
            Next
        End If
        Dim strColumns As String = "BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId" & strIsReturn
        Dim strSelect As String = "SELECT " & strPrefix & "No, " & strPrefix & "Year, " & strPrefix & "Type, ProdNumber, {0}, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, {1}, Siz, Col, Treatment, PriceId" & strIsReturn & _
                                  " FROM " & strPrefix & "Details WHERE " & strPrefix & "No = @No AND " & strPrefix & "Year = @Year " & strIsReturnWhere

        Dim lsCommands As New List(Of String)
        If blnEmptyFirst Then lsCommands.Add("DELETE FROM BillDetailsTemp WHERE StationId = @StationId OR StationId = @StationIdTemp ")
        If blnCopyLines Then lsCommands.Add("INSERT INTO BillDetailsTemp (" & strColumns & ") " & String.Format(strSelect, "Quantity", "@StationId"))
        If blnCopySaved Then lsCommands.Add("INSERT INTO BillDetailsTemp (" & strColumns & ") " & String.Format(strSelect, "-Quantity", "@StationIdTemp"))

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .Parameters.AddWithValue("@No", objNo)
            .Parameters.AddWithValue("@Year", objYear)
            .Parameters.AddWithValue("@StationId", PcName & strType)
            .Parameters.AddWithValue("@StationIdTemp", PcName & strType & "Temp")
            .Parameters.AddWithValue("@IsReturn", blnIsReturn)
            objConn.Open()
            For Each strCommand As String In lsCommands
                .CommandText = strCommand
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    If blnShowErrors Then MsgBox(ex.Message)
                End Try
            Next
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Column strColumn of the temporary line behind the grid's current row, or Nothing.
    ''' </summary>
    Public Function pRetrieveOldValues(ByVal grd As DataGridView, ByVal strType As String, ByVal strColumn As String) As Object
        Dim DT As DataTable = GetTempLine(grd, PcName & strType)
        If DT.Rows.Count <> 0 AndAlso DT.Columns.Contains(strColumn) Then
            Return DT.Rows(0).Item(strColumn)
        End If
        Return Nothing
    End Function

    Private Function GetTempLine(ByVal grd As DataGridView, ByVal strStationId As String) As DataTable
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        If grd.CurrentRow Is Nothing Then Return DT
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT * FROM BillDetailsTemp WHERE ProdNumber = @Code AND Id = @Id AND StationId = @StationId "
                .Parameters.AddWithValue("@Code", Val(grd.CurrentRow.Cells("Code").Value & ""))
                .Parameters.AddWithValue("@Id", Val(grd.CurrentRow.Cells("Id").Value & ""))
                .Parameters.AddWithValue("@StationId", strStationId)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Deletes the temporary line behind the grid's current row, then the grid row.
    ''' </summary>
    Public Sub DeleteRecordInGrd(ByVal grd As DataGridView, ByVal strType As String)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "DELETE FROM BillDetailsTemp WHERE ProdNumber = @ProdNumber AND Id = @Id AND StationId = @StationId "
            .Parameters.AddWithValue("@ProdNumber", Val(grd.CurrentRow.Cells("Code").Value & ""))
            .Parameters.AddWithValue("@Id", Val(grd.CurrentRow.Cells("Id").Value & ""))
            .Parameters.AddWithValue("@StationId", PcName & strType)
            objConn.Open()
            Try
                .ExecuteNonQuery()
                RemoveRowInGrd(grd.CurrentRow)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Takes a row out of its grid as .NET's Rows.Remove does: on a bound grid the row's
    ''' DataRowView is deleted (Mono's Rows.Remove takes out only the grid row and leaves the data
    ''' row in the table); a row of an unbound grid is removed from the grid. A cell edit still
    ''' open is dropped first, as the row goes: Mono would end it into the row that moves up.
    ''' </summary>
    Public Sub RemoveRowInGrd(ByVal grdRow As DataGridViewRow)
        If TypeOf grdRow.DataBoundItem Is DataRowView Then
            grdRow.DataGridView.CancelEdit()
            CType(grdRow.DataBoundItem, DataRowView).Delete()
        Else
            grdRow.DataGridView.Rows.Remove(grdRow)
        End If
    End Sub

    ''' <summary>
    ''' Once the commit of the cell typed is over, where the cursor stayed on it, goes down to the
    ''' grid's last line, the blank one where the next is typed, in the column given: under Mono,
    ''' Return moves down only where a row was below before the commit, and the next value typed
    ''' replaced the line just entered.
    ''' </summary>
    Public Sub GoToNewLineAfterCommit(ByVal cellTyped As DataGridViewCell, ByVal strColumn As String)
        Dim grd As DataGridView = cellTyped.DataGridView
        grd.BeginInvoke(New MethodInvoker(Sub() If grd.CurrentCell Is cellTyped Then grd.CurrentCell = grd.Rows(grd.RowCount - 1).Cells(strColumn)))
    End Sub

    ''' <summary>
    ''' Sends the keys once the commit of the cell typed is over: sent inside it, under Mono they go
    ''' to the editing control that is closing and are lost.
    ''' </summary>
    Public Sub SendKeysAfterCommit(ByVal ctl As Control, ByVal strKeys As String)
        ctl.BeginInvoke(New MethodInvoker(Sub() SendKeys.Send(strKeys)))
    End Sub

    ''' <summary>
    ''' Once the key is over, puts the text into the cell as if it were typed there and entered, so
    ''' that the form's own lookup runs on it, then gives the grid the focus back on its last line,
    ''' where the next is typed: under Mono the key-downs of one SendKeys come before its characters
    ''' (the Enter sent after a word ended the edit on its first letter), and after a pick in the list
    ''' the lookup opens, the keys the form sends went to no window.
    ''' </summary>
    Public Sub EnterTextAfterKey(ByVal cell As DataGridViewCell, ByVal strText As String)
        Dim grd As DataGridView = cell.DataGridView
        grd.BeginInvoke(New MethodInvoker(Sub()
                                              cell.Value = strText
                                              grd.Focus()
                                              grd.CurrentCell = grd.Rows(grd.RowCount - 1).Cells(cell.ColumnIndex)
                                          End Sub))
    End Sub

    ''' <summary>
    ''' Once the list opened from a line has closed, gives the grid the focus back on the cell given:
    ''' under Mono the cursor stayed on the button clicked, where typing starts no edit.
    ''' </summary>
    Public Sub FocusCellAfterList(ByVal cell As DataGridViewCell)
        Dim grd As DataGridView = cell.DataGridView
        grd.BeginInvoke(New MethodInvoker(Sub()
                                              grd.Focus()
                                              grd.CurrentCell = cell
                                          End Sub))
    End Sub

    ''' <summary>
    ''' The Id of this station's line holding the stock row of pDTStockItems (row 0) with the same
    ''' direction (strTypeOut when pQtyOut, else strTypeIn), so that a repeated pick adds to it; 0
    ''' when there is none.
    ''' </summary>
    Public Function CheckExistItemInGrd(ByVal strType As String, ByVal strTypeOut As String, ByVal strTypeIn As String, ByVal objNo As Object, ByVal objYear As Object) As Integer
        Dim intId As Integer = 0
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT Id FROM BillDetailsTemp " & _
                           "WHERE BillNo = @BillNo AND BillYear = @BillYear AND BillType = @BillType " & _
                           "  AND ProdNumber = @ProdNumber AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                           "  AND VAT = @VAT AND WareNo = @WareNo AND StationId = @StationId " & _
                           "  AND COALESCE(Siz, 0) = COALESCE(@Siz, 0) AND COALESCE(Col, 0) = COALESCE(@Col, 0) AND PriceId = @PriceId "
            With .Parameters
                .AddWithValue("@BillNo", objNo)
                .AddWithValue("@BillYear", objYear)
                .AddWithValue("@BillType", IIf(pQtyOut, strTypeOut, strTypeIn))
                .AddWithValue("@ProdNumber", pDTStockItems.Rows(0).Item("ProdNumber"))
                .AddWithValue("@ExpDate", pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@VAT", pDTStockItems.Rows(0).Item("VAT"))
                .AddWithValue("@WareNo", pDTStockItems.Rows(0).Item("IteWare"))
                .AddWithValue("@StationId", PcName & strType)
                .AddWithValue("@Siz", pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", pDTStockItems.Rows(0).Item("IteCol"))
                .AddWithValue("@PriceId", pDTStockItems.Rows(0).Item("PriceId"))
            End With
            Try
                objConn.Open()
                intId = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        Return intId
    End Function

    ''' <summary>
    ''' Whether the line behind the grid's current row may be changed. Before an edit
    ''' (blnQtyChanged False): a new line always, a saved line only while its stock row still
    ''' exists. After its quantity was changed: an outgoing quantity must not be more than the
    ''' stock offered (stock less the temporary lines of every station, plus this line's own old
    ''' quantity); otherwise the old quantity is put back, after a message.
    ''' </summary>
    Public Function CheckQtyTempModifyDelete(ByVal grd As DataGridView, ByVal strType As String, ByVal blnDelete As Boolean, ByVal blnQtyChanged As Boolean) As Boolean
        Dim DTLine As DataTable = GetTempLine(grd, PcName & strType)
        If DTLine.Rows.Count = 0 Then Return True
        Dim drLine As DataRow = DTLine.Rows(0)

        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT (SELECT COUNT(*) FROM BillDetailsTemp WHERE Id = @Id AND StationId = @StationIdTemp) AS SavedLine, " & _
                               "       (SELECT COUNT(*) FROM Items WHERE IteNo = @ProdNumber AND COALESCE(IteExpdate, 0) = COALESCE(@ExpDate, 0) " & _
                               "          AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col AND PriceId = @PriceId) AS StockRow, " & _
                               "       (SELECT COALESCE(SUM(IteQty),0) FROM Items WHERE IteNo = @ProdNumber AND COALESCE(IteExpdate, 0) = COALESCE(@ExpDate, 0) " & _
                               "          AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col AND PriceId = @PriceId) " & _
                               "     - (SELECT COALESCE(SUM(Quantity),0) FROM BillDetailsTemp WHERE ProdNumber = @ProdNumber AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                               "          AND WareNo = @WareNo AND Siz = @Siz AND Col = @Col AND PriceId = @PriceId) AS QtyOffered "
                With .Parameters
                    .AddWithValue("@Id", drLine.Item("Id"))
                    .AddWithValue("@StationIdTemp", PcName & strType & "Temp")
                    .AddWithValue("@ProdNumber", drLine.Item("ProdNumber"))
                    .AddWithValue("@ExpDate", drLine.Item("ExpDate"))
                    .AddWithValue("@WareNo", drLine.Item("WareNo"))
                    .AddWithValue("@Siz", drLine.Item("Siz"))
                    .AddWithValue("@Col", drLine.Item("Col"))
                    .AddWithValue("@PriceId", drLine.Item("PriceId"))
                End With
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Return False
            End Try
        End With

        If Not blnQtyChanged Then
            Return DT.Rows(0).Item("SavedLine") = 0 Or DT.Rows(0).Item("StockRow") > 0
        End If

        Dim decNewQty As Decimal = Val(grd.CurrentRow.Cells("Qty").Value & "")
        Dim decOldQty As Decimal = IIf(IsDBNull(drLine.Item("Quantity")), 0, drLine.Item("Quantity"))
        If decNewQty <= 0 Or decNewQty <= decOldQty Then Return True
        If decNewQty <= CDec(DT.Rows(0).Item("QtyOffered")) + decOldQty Then Return True

        MsgBox("Quantity out of Stock", MsgBoxStyle.Information, "Attention")
        grd.CurrentRow.Cells("Qty").Value = decOldQty
        Return False
    End Function
#End Region

End Module
