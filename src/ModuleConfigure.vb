Imports Microsoft.Office.Interop
''' <summary>
''' Gathers shared helpers: loading label text from the Interface table into an Interfacee object,
''' copying a DataGridView into a new Excel workbook through COM interop and saving it where the
''' user chooses, warning about low free space on drive C, and keeping ChartAcc sub-accounts in step
''' with rows of another table. The database routines share objConn. SaveSupCliEmpAsAccount opens
''' and closes it itself, so the connection must be closed when it is called, or Open throws. Excel
''' objects are created, filled, closed and then released in that order, so the Excel process can
''' end.
''' </summary>
Module ModuleConfigure
    ''' <summary>
    ''' The local of the same name inside FillInterfaceConfigure shadows this field, so the field
    ''' changes only when a caller assigns the function's result to it.
    ''' </summary>
    Public pInterface As Interfacee
    ''' <summary>
    ''' Reads every Interface row and copies InterfaceText into the property whose name equals
    ''' InterfaceName. Names matching no property are ignored, and if a name appears twice the later
    ''' row wins. On a SqlException the message is shown and dt stays empty, so the loop does not
    ''' run and an Interfacee with no properties set is returned.
    ''' </summary>
    Function FillInterfaceConfigure() As Interfacee
        Dim dt As New DataTable
        ' REPLACE strips spaces on the server, so a stored name like "Item Code" still matches
        ' "ItemCode" below.
        Dim da As New SqlClient.SqlDataAdapter("SELECT InterfaceNo, REPLACE(InterfaceName, ' ','') AS InterfaceName, InterfaceText FROM Interface ", objConn)
        Try
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Dim pInterface As New Interfacee
        ' Each row is tested against every name rather than stopping at the first match; at most
        ' one test can be true per row.
        For pCnt = 0 To dt.Rows.Count - 1
            With pInterface
                ' ToString turns a DBNull InterfaceText into an empty string instead of failing
                ' the assignment.
                If dt.Rows(pCnt)("InterfaceName") = "ItemCode" Then .ItemCode = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemDescription" Then .ItemDescription = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemBarcode" Then .ItemBarcode = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemUnits" Then .ItemUnits = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemPiece" Then .ItemPiece = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemWebsite" Then .ItemWebsite = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemType" Then .ItemType = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemSupplier" Then .ItemSupplier = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemCountry" Then .ItemCountry = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemBrand" Then .ItemBrand = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemForm" Then .ItemForm = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemWeightVol" Then .ItemWeightVol = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemZone" Then .ItemZone = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemBin" Then .ItemBin = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemDate" Then .ItemDate = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemMoreInfo" Then .ItemMoreInfo = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemAlternative" Then .ItemAlternative = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemFamily" Then .ItemFamily = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemGeneric" Then .ItemGeneric = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemOrganizations" Then .ItemOrganizations = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemParent" Then .ItemParent = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemMainItem" Then .ItemMainItem = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "ItemSubItem" Then .ItemSubItem = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuProforma" Then .MenuProforma = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuCountries" Then .MenuCountries = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuBrands" Then .MenuBrands = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuForms" Then .MenuForms = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuMoreInformation" Then .MenuMoreInformation = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuTypes" Then .MenuTypes = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuWeightVol" Then .MenuWeightVol = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuFamily" Then .MenuFamily = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuGeneric" Then .MenuGeneric = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuDiseases" Then .MenuDiseases = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuFormulas" Then .MenuFormulas = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuOrganizations" Then .MenuOrganizations = dt.Rows(pCnt)("InterfaceText").ToString
                If dt.Rows(pCnt)("InterfaceName") = "MenuSalesman" Then .MenuSalesman = dt.Rows(pCnt)("InterfaceText").ToString
            End With
        Next

        Return pInterface
    End Function
    ''' <summary>
    ''' Writes the header texts into row 1 and each grid cell into the row below. Grid row 0, column
    ''' 2 becomes Excel row 2, column 3 (C2). The workbook is then saved to the chosen path or
    ''' discarded.
    ''' </summary>
    Sub ExportDatagridviewToExcel(ByVal DataGridView1 As DataGridView)
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim xlexcel As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = xlexcel.Workbooks.Add(misValue)
        ' The first sheet is found by name, and Excel matches sheet names without regard to case.
        Dim xlWorkSheet As Excel.Worksheet = xlWorkBook.Sheets("sheet1")

        Dim i As Integer
        Dim j As Integer

        ' Columns form the outer loop. Each cell assignment is a separate COM call, so large grids
        ' export slowly.
        For i = 1 To DataGridView1.ColumnCount
            xlWorkSheet.Cells(1, i) = DataGridView1.Columns(i - 1).HeaderText

            For j = 1 To DataGridView1.RowCount
                ' Null database values and empty grid cells are both written as an empty string,
                ' so no blank cell causes an error.
                If DataGridView1(i - 1, j - 1).Value Is DBNull.Value Or DataGridView1(i - 1, j - 1).Value Is Nothing Then
                    xlWorkSheet.Cells(j + 1, i) = ""
                Else
                    xlWorkSheet.Cells(j + 1, i) = DataGridView1(i - 1, j - 1).Value.ToString()
                End If
            Next
        Next

        Dim saveFilePicker As New System.Windows.Forms.SaveFileDialog()
        saveFilePicker.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so the dialog opens on "All files (*.*)" rather than the xlsx
        ' filter.
        saveFilePicker.FilterIndex = 2
        If saveFilePicker.ShowDialog() = DialogResult.OK Then
            ' Saving through the worksheet saves its whole workbook under the chosen name.
            xlWorkSheet.SaveAs(saveFilePicker.FileName)
            ' The workbook is closed and Excel quit before the COM references are released.
            xlWorkBook.Close()
            xlexcel.Quit()
            releaseObject(xlexcel)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
            MsgBox("Export Successful.")
        Else
            ' Close(False) discards the unsaved workbook without Excel asking whether to save it.
            xlWorkBook.Close(False)
            xlexcel.Quit()
            releaseObject(xlexcel)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End If
    End Sub
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's hold on the COM object. Setting obj to Nothing
    ''' clears only this ByVal copy, not the caller's variable. GC.Collect in Finally runs whether
    ''' or not the release threw.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Returns a warning string for admins and an empty string otherwise. Non-admins get a message
    ''' box instead when free space is low.
    ''' </summary>
    Function ChechHardDiskSpace()
        Dim pErrMsg = ""
        Dim pDrive As IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo("C:\")
        Dim Avaiable As Long = pDrive.AvailableFreeSpace
        Dim Total As Long = pDrive.TotalSize
        ' "/" yields a Double that is rounded on assignment to Integer. For example, 23 GB free of
        ' 500 GB gives 4.6, which rounds to 5 and raises no warning, while 20 GB gives 4 and does.
        Dim MyPercent As Integer = (Avaiable * 100) / Total
        If MyPercent < 5 Then
            ' pUserAdmin decides whether the warning is returned to the caller or shown directly
            ' in a message box.
            If pUserAdmin Then
                pErrMsg = "Attention you have only " & MyPercent & "% hard disk free space "
            Else
                MsgBox("Attention you have only " & MyPercent & "% hard disk free space " & vbLf & "Please contact your system Administrator !", MsgBoxStyle.Critical, "Attention")
            End If
        End If
        Return pErrMsg
    End Function
    ''' <summary>
    ''' Sends one SQL batch that finds the parent account and reads the source row's number and
    ''' name. It updates the ChartAcc row tied to that source row, or inserts one if none exists. It
    ''' then rebuilds the row's SubAccMap and, when pDelete is set, may remove it. The link is
    ''' AccRef, made of pAccRefNo, the bank number and the row number. For example, pAccRefNo 2 with
    ''' no bank and number 15 gives AccRef 215. A BankAcc row with pAccRefNo 5, BankNo 3 and AccNo 7
    ''' gives 537.
    ''' </summary>
    Public Sub SaveSupCliEmpAsAccount(ByVal pTblName As String, ByVal pColNo As String, _
                                ByVal pColName As String, ByVal pAccRefNo As Integer, _
                                ByVal pAccTrsNo As Integer, ByVal pAccConfigColName As String, _
                                ByVal strNo As Integer, ByVal pFinancialNbr As String, _
                                Optional ByVal pDelete As Boolean = False, _
                                Optional ByVal pBankNo As String = "", Optional ByVal pMainAccNo As String = "")
        'The goal is to record each supplier, customer, employee into a ChartAcc with sub acc = main acc
        'The SubAccNo is the main acc Id
        If CDbl(pCurrentConfig.Substring(91, 1)) <> 1 Then
            ' Leaves the database untouched unless the configuration character at zero-based index
            ' 91 is 1.
            Exit Sub
        End If

        Dim objCmd As New SqlClient.SqlCommand
        With objCmd
            .Connection = objConn
            ' The parent comes from the AccConfig column for pAccTrsNo, or from pMainAccNo (with
            ' apostrophes removed) when given. The new AccNo is the parent AccNo plus the bank
            ' number plus the row number, e.g. parent 401 and number 15 give 40115. UPDATE runs
            ' before INSERT. On a first call the update matches nothing and the LEFT JOIN check
            ' inserts the row. Later calls update it, and the insert finds a match and adds
            ' nothing. The new AccId is MAX(AccId)+1. For BankAcc, each bank account is
            ' re-parented under the account whose AccRef is 4 followed by its BankNo. SubAccMap is
            ' recomputed after the insert so new rows get it. The optional delete runs only when
            ' JnvDetails has no rows for AccRef '1'+number and ExpDetails has none for this
            ' account.
            .CommandText = "DECLARE @strNo int " & _
                "DECLARE @strName nvarchar(max) " & _
                "DECLARE @AccNo varchar(max) " & _
                "DECLARE @SubAccId int " & _
                "DECLARE @AccTypeNo int " & _
                "DECLARE @RefTypeNo varchar(50) " & _
                " " & _
                "SET @strNo = " & strNo & " " & _
                "SET @RefTypeNo = '" & pAccRefNo & "'+@BankNo " & _
                "SELECT @AccNo = AccNo+@BankNo, @SubAccId = AccId, @AccTypeNo = AccTypeNo FROM ChartAcc " & _
                IIf(pMainAccNo = "", " WHERE AccId = (SELECT " & pAccConfigColName & " FROM AccConfig WHERE TrsNo = " & pAccTrsNo & ")", " WHERE AccNo = '" & pMainAccNo.Replace("'", "") & "'") & _
                "; " & _
                "SELECT @strNo = " & pColNo & ", @strName = " & pColName & " FROM " & pTblName & " WHERE " & pColNo & " = @strNo " & _
                IIf(pTblName = "BankAcc", "AND BankNo = @BankNo", "") & " " & _
                "UPDATE ChartAcc SET AccTypeNo = @AccTypeNo, AccNo = @AccNo+LTRIM(STR(@strNo)), AccName = @strName, SubAccNo = @SubAccId " & _
                "WHERE AccRef = CONVERT(bigint,@RefTypeNo+LTRIM(STR(@strNo))) " & _
                " " & _
                "INSERT INTO ChartAcc (AccId, AccTypeNo, AccNo, AccName, IsSubAcc, SubAccNo, AccDesc, AccNote, " & _
                "OpenBalance, AccCurrNo, OpenBalDate, AccInactive, SubAccMap, AccRef) " & _
                " " & _
                "SELECT (SELECT (MAX(AccId)+1) AS MxNo FROM ChartAcc) AS AccId, @AccTypeNo AS AccTypeNo, @AccNo+LTRIM(STR(a." & pColNo & ")) AS AccNo, " & _
                "       a." & pColName & " AS AccName, 1 AS IsSubAcc, @SubAccId AS SubAccNo, '' AS AccDesc, @FinancialNbr AS AccNote, 0.00 AS OpenBalance, " & _
                "       1 AS AccCurrNo, GETDATE() AS OpenBalDate, 0 AS AccInactive, '' AS SubAccMap, CONVERT(bigint,LTRIM(STR(@RefTypeNo))+LTRIM(STR(a." & pColNo & "))) AS AccRef " & _
                "FROM " & pTblName & " a LEFT OUTER JOIN ChartAcc b ON @RefTypeNo+LTRIM(STR(a." & pColNo & ")) = b.AccRef " & _
                "WHERE b.AccId IS NULL AND a." & pColNo & " = @strNo " & _
                IIf(pTblName = "BankAcc", "AND a.BankNo = @BankNo", "") & _
                " " & _
                IIf(pTblName = "BankAcc", "UPDATE ChartAcc SET SubAccNo = b.SubAccNo " & _
                "FROM ChartAcc a INNER JOIN " & _
                "     (SELECT a.AccId, b.AccId AS SubAccNo " & _
                "      FROM (SELECT a.AccId, a.AccRef, b.BankNo FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef, BankNo FROM BankAcc) b ON a.AccRef = b.AccRef) a " & _
                "      INNER JOIN " & _
                "           (SELECT a.AccId, a.AccRef FROM ChartAcc a INNER JOIN (SELECT CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(BankNo))) AS AccRef FROM Banks) b ON a.AccRef = b.AccRef) b " & _
                "      ON CONVERT(bigint,LTRIM(STR(4))+LTRIM(STR(a.BankNo))) = b.AccRef) b ON a.AccId = b.AccId; ", "") & " " & _
                "UPDATE ChartAcc SET SubAccMap = b.SubAccMap " & _
                "FROM ChartAcc a LEFT OUTER JOIN (SELECT AccId, dbo.fnGetAccIdTreeMap(AccId) AS SubAccMap FROM ChartAcc) b ON a.AccId = b.AccId " & _
                "WHERE AccRef = CONVERT(bigint,@RefTypeNo+LTRIM(STR(@strNo))) " & _
                " " & _
                IIf(pDelete, "IF (SELECT SUM(CountAcc) " & _
                    "    FROM (SELECT Count(AccId) CountAcc FROM JnvDetails " & _
                    "          WHERE AccId = (SELECT AccId FROM ChartAcc WHERE AccRef = CONVERT(bigint,'1'+LTRIM(STR(@strNo)))) " & _
                    "       UNION ALL " & _
                    "          SELECT Count(AccId) CountAcc " & _
                    "          FROM ExpDetails WHERE AccId = (SELECT AccId FROM ChartAcc WHERE AccRef = CONVERT(bigint,@RefTypeNo+LTRIM(STR(@strNo))))) a " & _
                    "    ) = 0 DELETE FROM ChartAcc WHERE AccRef = CONVERT(bigint,@RefTypeNo+LTRIM(STR(@strNo))) ", "")
            ' Nothing becomes an empty string because in SQL a NULL @BankNo would turn every
            ' concatenated AccNo and AccRef into NULL.
            .Parameters.AddWithValue("@BankNo", If(pBankNo, ""))
            .Parameters.AddWithValue("@FinancialNbr", If(pFinancialNbr, ""))
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            ' The connection is closed after the batch, also when a SqlException was caught and
            ' shown.
            objConn.Close()
        End With
    End Sub
End Module
