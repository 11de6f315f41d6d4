' Moves data from FoxPro DBF files into SQL Server in three user-driven stages, each started by
' its own button. The first stage copies the DBF files and their optional FPT memo files from a
' chosen folder into SoftDbfData under the startup path. The second stage reads each DBF through
' ODBC and shows it in grdResult. ExportToSQL then builds a staging table named with the prefix
' "Soft" from that grid's column types and cell values, and adds a NewCode identity column to it.
' MigrateData then clears the application's tables and fills them from the staging tables, using
' NewCode as the new keys. These steps share objConn, grdResult and ProgressBar1, so they must run
' in order: copy, import, migrate, and finally clear.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SqlClient.SqlBulkCopy
Imports MultiLibrary.AlvetraClass
Imports System.Data.Odbc


''' <summary>
''' Staging tables are named "Soft" plus the DBF name, with the year-specific ITM1, SUP1, CUS1 and
''' EXPIRY1 names collapsed. MigrateData addresses them by those names, so the two must stay in
''' step.
''' </summary>
Public Class ImportSoftData

#Region "Copy Files"
    ''' <summary>
    ''' Copy Files From External Devide
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyFiles.Click
        ' The year becomes part of the three year-specific file names; for example, entering 24
        ' makes the code look for ITM124.dbf, SUP124.dbf and CUS124.dbf. Cancelling the InputBox
        ' returns an empty string, which the next check treats as no year.
        Dim strYear As String = InputBox("Please enter Year.", "Copy data", Now.Year)

        ' Only an empty entry is rejected; any other text, digits or not, is put into the file
        ' names as typed.
        If strYear.Length = 0 Then
            MsgBox("No Year has been selected!")
            Exit Sub
        End If
        ' These flags only hold the FileExists result for each optional memo file just before it
        ' is copied.
        Dim blnGPS As Boolean
        Dim blnMADEin As Boolean
        Dim blnMarque As Boolean
        Dim blnSpecial As Boolean
        Dim blnClasse As Boolean
        Dim blnNSSF As Boolean
        Dim blnLabo As Boolean
        Dim blnDoctor As Boolean
        Dim blnSupp As Boolean
        Dim blnCus As Boolean
        Dim blnActif As Boolean
        Dim blnCurr As Boolean
        Dim blnExp As Boolean
        Dim blnFam As Boolean

        Dim FoldBrowse As FolderBrowserDialog
        FoldBrowse = New FolderBrowserDialog()
        Dim Res As System.Windows.Forms.DialogResult

        ' If the folder dialog is cancelled, the handler does nothing and shows no message.
        Res = FoldBrowse.ShowDialog()

        Dim strExtDeviceFolderPath As String = ""
        Dim strFolderPath As String = ""
        If Res = Windows.Forms.DialogResult.OK Then
            strExtDeviceFolderPath = FoldBrowse.SelectedPath
            ' The destination is fixed, and btnImportSoftData_Click reads from the same path, so
            ' the two must stay identical.
            strFolderPath = Application.StartupPath & "\SoftDbfData"
            Try

                Dim blnFolderExists As Boolean = My.Computer.FileSystem.DirectoryExists(strFolderPath)

                ' The folder is created on first use; later runs overwrite its files in place.
                If blnFolderExists = False Then
                    My.Computer.FileSystem.CreateDirectory(strFolderPath)
                End If
                ' Every .dbf in this block is required. If one is missing, CopyFile throws, the
                ' Catch shows the message, and the files copied before it stay in place while
                ' later ones are skipped. The True argument overwrites copies left by an earlier
                ' run. Only ITM1, SUP1 and CUS1 carry the year; EXPIRY1 and the lookup tables have
                ' fixed names.
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\ITM1" & strYear & ".dbf"), (strFolderPath & "\ITM1" & strYear & ".dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SUP1" & strYear & ".dbf"), (strFolderPath & "\SUP1" & strYear & ".dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\CUS1" & strYear & ".dbf"), (strFolderPath & "\CUS1" & strYear & ".dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Category.dbf"), (strFolderPath & "\Category.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Currency.dbf"), (strFolderPath & "\Currency.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Actif.dbf"), (strFolderPath & "\Actif.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\CLASSE.dbf"), (strFolderPath & "\CLASSE.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\DOCTOR.dbf"), (strFolderPath & "\DOCTOR.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\FAMILY.dbf"), (strFolderPath & "\FAMILY.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\LABO.dbf"), (strFolderPath & "\LABO.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Madein.dbf"), (strFolderPath & "\Madein.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\MARQUE.dbf"), (strFolderPath & "\MARQUE.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SPECIAL.dbf"), (strFolderPath & "\SPECIAL.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\EXPIRY1.dbf"), (strFolderPath & "\EXPIRY1.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SPECIAL.dbf"), (strFolderPath & "\SPECIAL.dbf"), True)
                My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\NSSF.dbf"), (strFolderPath & "\NSSF.dbf"), True)

                ' FPT files hold FoxPro memo fields for the matching DBF. They are optional, so
                ' each is copied only when FileExists finds it, and a missing one never stops the
                ' copy.
                blnGPS = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\ITM1" & strYear & ".fpt")
                If blnGPS Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\ITM1" & strYear & ".fpt"), (strFolderPath & "\ITM1" & strYear & ".fpt"), True)
                End If
                blnSupp = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\SUP1" & strYear & ".fpt")
                If blnSupp Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SUP1" & strYear & ".fpt"), (strFolderPath & "\SUP1" & strYear & ".fpt"), True)
                End If
                blnCus = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\CUS1" & strYear & ".fpt")
                If blnCus Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\CUS1" & strYear & ".fpt"), (strFolderPath & "\CUS1" & strYear & ".fpt"), True)
                End If
                blnCurr = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\Category.fpt")
                If blnCurr Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Category.fpt"), (strFolderPath & "\Category.fpt"), True)
                End If
                blnCurr = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\Currency.fpt")
                If blnCurr Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Currency.fpt"), (strFolderPath & "\Currency.fpt"), True)
                End If
                blnActif = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\Actif.fpt")
                If blnActif Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Actif.fpt"), (strFolderPath & "\Actif.fpt"), True)
                End If
                blnClasse = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\CLASSE.fpt")
                If blnClasse Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\CLASSE.fpt"), (strFolderPath & "\CLASSE.fpt"), True)
                End If
                blnDoctor = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\DOCTOR.fpt")
                If blnDoctor Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\DOCTOR.fpt"), (strFolderPath & "\DOCTOR.fpt"), True)
                End If
                blnFam = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\FAMILY.fpt")
                If blnFam Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\FAMILY.fpt"), (strFolderPath & "\FAMILY.fpt"), True)
                End If
                blnLabo = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\LABO.fpt")
                If blnLabo Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\LABO.fpt"), (strFolderPath & "\LABO.fpt"), True)
                End If
                blnMADEin = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\Madein.fpt")
                If blnMADEin Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\Madein.fpt"), (strFolderPath & "\Madein.fpt"), True)
                End If
                blnMarque = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\MARQUE.fpt")
                If blnMarque Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\MARQUE.fpt"), (strFolderPath & "\MARQUE.fpt"), True)
                End If
                blnSpecial = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\SPECIAL.fpt")
                If blnSpecial Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SPECIAL.fpt"), (strFolderPath & "\SPECIAL.fpt"), True)
                End If
                blnExp = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\EXPIRY1.fpt")
                If blnExp Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\EXPIRY1.fpt"), (strFolderPath & "\EXPIRY1.fpt"), True)
                End If
                blnSpecial = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\SPECIAL.fpt")
                If blnSpecial Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\SPECIAL.fpt"), (strFolderPath & "\SPECIAL.fpt"), True)
                End If
                blnNSSF = My.Computer.FileSystem.FileExists(strExtDeviceFolderPath & "\NSSF.fpt")
                If blnNSSF Then
                    My.Computer.FileSystem.CopyFile((strExtDeviceFolderPath & "\NSSF.fpt"), (strFolderPath & "\NSSF.fpt"), True)
                End If
                ' This message is reached only when every required .dbf copied without an
                ' exception.
                MsgBox("Copy Data Complete", MsgBoxStyle.Information, Title:="Complete")

            Catch ex As Exception
                ' Any exception, such as a missing file or a denied path, ends the copy here.
                ' Nothing already copied is undone.
                MsgBox(ex.Message)
            End Try

        End If

    End Sub
#End Region

#Region "Import Data"

    ''' <summary>
    ''' Import Data from DBF into SQL Server Temp Tables
    ''' </summary>
    ''' <param name="strfolderPath"></param>
    ''' <remarks></remarks>
    Private Sub ImportDataFromDBFFolder(ByVal strfolderPath As String)
        ' blnError is passed ByRef to SelectDBFData, which sets it when ODBC cannot read a table.
        Dim blnError As Boolean = False
        Dim dirInfo As New System.IO.DirectoryInfo(strfolderPath)
        ' Each DBF goes into its own staging table, so the order in which GetFiles returns the
        ' files has no effect on the result.
        Dim Files() As System.IO.FileInfo = dirInfo.GetFiles()
        Dim Foundfile As System.IO.FileInfo
        Dim strTableName As String
        For Each Foundfile In Files
            ' The extension is lowercased before the comparison, so ".DBF" is matched as well.
            If Foundfile.Extension.ToLower = ".dbf" Then
                ' The table name is the file name without ".dbf", lowercased; for example,
                ' ITM124.dbf becomes itm124, which is what the ODBC SELECT and the renaming in
                ' SelectDBFData expect.
                strTableName = Foundfile.Name.Replace(".dbf", "").ToLower
                SelectDBFData(strfolderPath, strTableName, blnError)
                ' The loop stops at the first unreadable table. Staging tables already written to
                ' SQL Server for earlier files stay as they are.
                If blnError Then
                    Exit For
                End If
            End If
        Next
        ' Only ODBC read failures set blnError. A SQL error during the export is shown by
        ' ExecuteQuery's own message box and does not change which message appears here.
        If blnError Then
            MsgBox("Error while import Data!, Operation Cancelled.")
        Else
            MsgBox("Import Data Complete!")
        End If
    End Sub

    ''' <summary>
    ''' Select and Save DBF Data into SQL Server Database
    ''' </summary>
    ''' <param name="strfolderPath"></param>
    ''' <param name="strTableName"></param>
    ''' <param name="blnError"></param>
    ''' <remarks></remarks>
    Private Sub SelectDBFData(ByVal strfolderPath As String, ByVal strTableName As String, Optional ByRef blnError As Boolean = False)
        ' With sourcetype=DBF, the FoxPro ODBC driver treats the folder as a database and each
        ' .dbf file in it as a table, which is why a plain table name works in the SELECT below.
        ' deleted=Yes hides records marked as deleted in the DBF.
        Dim objConDBF As New OdbcConnection("Dsn=Microsoft Visual FoxPro Driver;sourcedb=" & _
       strfolderPath & ";sourcetype=DBF;exclusive=No;backgroundfetch=Yes;collate=Machine;null=Yes;deleted=Yes")

        Dim objDad As New OdbcDataAdapter
        Dim dtbl As New DataTable
        With objDad
            .SelectCommand = New OdbcCommand
            With .SelectCommand
                .Connection = objConDBF
                ' The table name comes straight from the file name found in the folder.
                .CommandText = "SELECT * FROM " & strTableName
            End With
            Try
                ' Fill opens the closed ODBC connection itself and closes it again afterwards.
                ' Only an OdbcException is caught here; any other exception type goes back up to
                ' the caller.
                .Fill(dtbl)
            Catch objEx As OdbcException
                MsgBox("Error Reading data from table: " & strTableName & vbCrLf & vbCrLf & objEx.Message)
                blnError = True
                Exit Sub
            End Try
        End With

        ' The grid is the only way the data reaches ExportToSQL. Clearing DataSource first makes
        ' the new table's columns replace the previous table's columns instead of mixing with
        ' them.
        grdResult.DataSource = Nothing
        grdResult.DataSource = dtbl
        dtbl.Dispose()
        ' The year-specific names collapse to fixed staging names, so MigrateData can refer to
        ' them without the year. For example, itm124 becomes ITM and then SoftITM, and expiry1
        ' becomes Expiry and then SoftExpiry. Every other name keeps its lowercase form, so
        ' category becomes Softcategory.
        If strTableName.ToUpper.StartsWith("ITM1") Then
            strTableName = "ITM"
        ElseIf strTableName.ToUpper.StartsWith("SUP1") Then
            strTableName = "SUP"
        ElseIf strTableName.ToUpper.StartsWith("EXPIRY1") Then
            strTableName = "Expiry"
        ElseIf strTableName.ToUpper.StartsWith("CUS1") Then
            strTableName = "Cus"
        End If
        ' A DBF with no rows creates no staging table. Any staging table of that name left by an
        ' earlier import is then kept unchanged, and MigrateData steps guarded by IF EXISTS use
        ' whatever is there.
        If grdResult.Rows.Count > 0 Then
            ' Rows are sent to SQL Server in batches of about 100 INSERT statements per command.
            ExportToSQL(grdResult, strfolderPath, "Soft" & strTableName, 100)
        End If

    End Sub

    ''' <summary>
    ''' Create Table Structure
    ''' </summary>
    ''' <param name="grd"></param>
    ''' <param name="strTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateTableStructure(ByVal grd As DataGridView, ByVal strTableName As String) As String
        ' Builds a CREATE TABLE statement from the grid's columns. The SQL type of each column is
        ' chosen from the CLR type name of the column's ValueType.
        Dim strCreateTableStructure As String = ""
        Dim Type As String = "SQLSERVER"

        ' The table name is bracket-quoted, so names are used exactly as given.
        strCreateTableStructure = "Create Table " & QuoteIdentifier(strTableName) & " ( "
        Dim ColName As String
        Dim ColType As String
        For C As Integer = 0 To grd.ColumnCount - 1
            ColName = QuoteIdentifier(grd.Columns(C).Name)
            ' ValueType.Name is the short CLR name, for example "Int32", "Decimal" or "Byte[]".
            ' Every integer type, as well as Single and Byte, becomes int; Double becomes float;
            ' Decimal becomes Decimal(18,4); Boolean becomes bit; and DateTime keeps DateTime.
            ' Strings and the remaining listed types become nvarchar(max). A type name not listed
            ' adds no column definition.
            ColType = grd.Columns(C).ValueType.Name
            Select Case ColType
                Case "String"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1000) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "Int16"
                    strCreateTableStructure &= ColName & " int NULL ,"
                Case "Int64"
                    strCreateTableStructure &= ColName & " int NULL ,"
                Case "Int32"
                    strCreateTableStructure &= ColName & " int NULL ,"
                Case "Double"
                    strCreateTableStructure &= ColName & " float NULL ,"
                Case "Decimal"
                    strCreateTableStructure &= ColName & " Decimal(18,4) NULL ,"
                Case "Single"
                    strCreateTableStructure &= ColName & " int NULL ,"
                Case "Byte"
                    strCreateTableStructure &= ColName & " int NULL ,"
                Case "Byte[]"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "Boolean"
                    strCreateTableStructure &= ColName & " bit NULL ,"
                Case "DateTime"
                    strCreateTableStructure &= ColName & " DateTime NULL ,"
                Case "DateTimeOffset"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If

                Case "SqlGeography"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "SqlGeometry"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "SqlHierarchyId"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "Object"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "TimeSpan"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
                Case "Guid"
                    If Type = "MySQL" Then
                        strCreateTableStructure &= ColName & " varchar(1500) NULL ,"
                    ElseIf Type = "SQLSERVER" Then
                        strCreateTableStructure &= ColName & " nvarchar(max) NULL ,"
                    End If
            End Select
        Next
        ' Each column fragment ends in a comma, so the last character is cut off. For example,
        ' "Create Table [SoftX] ( [a] int NULL ,[b] float NULL ," loses its final comma, and " );
        ' " is then appended.
        strCreateTableStructure = strCreateTableStructure.Substring(0, strCreateTableStructure.Length - 1)
        strCreateTableStructure &= " ); "

        Return strCreateTableStructure
    End Function

    ''' <summary>
    ''' A closing bracket inside the name is doubled, so the whole name stays one identifier; for
    ''' example, a]b becomes [a]]b].
    ''' </summary>
    Private Function QuoteIdentifier(ByVal strName As String) As String
        Return "[" & strName.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Export Table
    ''' </summary>
    ''' <param name="grd"></param>
    ''' <param name="strfolderPath"></param>
    ''' <param name="strTableName"></param>
    ''' <param name="intRowsToCopy"></param>
    ''' <remarks></remarks>
    Private Sub ExportToSQL(ByVal grd As DataGridView, ByVal strfolderPath As String, ByVal strTableName As String, Optional ByVal intRowsToCopy As Integer = 100)

        ' An empty table name returns before the connection is opened.
        If strTableName.Length = 0 Then
            Exit Sub
        End If
        Dim strInsertData As String = ""
        Dim countAddedRows As Integer = 1
        Dim maxRowsforAddingCount As Integer = intRowsToCopy
        ' Drops any previous staging table of the same name, so each import rebuilds it from
        ' scratch. OBJECT_ID receives the bracketed name inside an N'' literal, so single quotes
        ' are doubled. For example, SoftITM gives OBJECT_ID(N'[SoftITM]'). Type U restricts the
        ' check to user tables. The DROP and the CREATE run together as one command.
        Dim strQuery As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'" & QuoteIdentifier(strTableName).Replace("'", "''") & "') AND type in (N'U')) BEGIN DROP TABLE " & QuoteIdentifier(strTableName) & " END;"
        strQuery &= CreateTableStructure(grd, strTableName) & ""
        ' objConn must be closed on entry, because Open on an already open SqlConnection throws;
        ' the Finally below closes it again.
        objConn.Open()
        Try

        ' If the DROP or CREATE fails, ExecuteQuery only shows a message, and the row loop still
        ' runs.
        ExecuteQuery(strQuery, strTableName, 0, 0)

        ' The progress range is the last row index, so the bar tracks the row number within this
        ' table.
        With ProgressBar1
            .Minimum = 0
            .Maximum = grd.RowCount - 1
            .Value = 0
        End With

        For Rw As Integer = 0 To grd.RowCount - 1

            Dim strInsertExecuteLine As String = ""
            Dim strFields As String = ""

            For cl As Integer = 0 To grd.ColumnCount - 1

                ' Each column is classified for every row. blnIsString decides whether a value is
                ' wrapped in quotes, and blnIsBlob sends Byte[] columns down the hex path.
                ' DateTime counts as a string, so it is quoted. A type that falls into Case Else
                ' is written unquoted.
                Dim FldType As Type = grd.Columns(cl).ValueType
                Dim blnIsString As Boolean = False
                Dim blnIsBlob As Boolean = False
                Select Case FldType.Name
                    Case "String"
                        blnIsString = True
                    Case "Int16"
                        blnIsString = False
                    Case "Int64"
                        blnIsString = False
                    Case "Int32"
                        blnIsString = False
                    Case "Double"
                        blnIsString = False
                    Case "Decimal"
                        blnIsString = False

                    Case "Single"
                        blnIsString = False
                    Case "Byte"
                        blnIsString = False
                    Case "Byte[]"
                        blnIsBlob = True
                    Case "Boolean"
                        blnIsString = False
                    Case "DateTime"
                        blnIsString = True
                    Case "DateTimeOffset"
                        blnIsString = True
                    Case "SqlGeography"
                        blnIsString = True
                    Case "SqlGeometry"
                        blnIsString = True
                    Case "SqlHierarchyId"
                        blnIsString = True
                    Case "Object"
                        blnIsString = True
                    Case "TimeSpan"
                        blnIsString = True
                    Case "Guid"
                        blnIsString = True
                    Case Else

                End Select

                Dim value As String = ""

                'Adding Single Quutes to Data From String fields or Dates
                If blnIsBlob Then
                    Dim strValue As String = ""
                    ' IIf evaluates both of its branches, but reading the cell twice has no side
                    ' effect. DBNull becomes Nothing, and the next check turns it into NULL.
                    Dim bytValue() As Byte = CType(IIf(grd.Rows(Rw).Cells(cl).Value Is DBNull.Value, Nothing, grd.Rows(Rw).Cells(cl).Value), Byte())
                    If bytValue Is Nothing Then
                        strValue = "NULL"
                    ElseIf bytValue.Length = 0 Then
                        strValue = "NULL"
                    Else
                        ' A non-empty byte array is written unquoted as a 0x literal built from
                        ' FormatBytes; a null or empty array gives SQL NULL.
                        strValue = String.Format("0x{0:X2}", FormatBytes(bytValue))
                    End If
                    value = strValue

                Else
                    ' Invariant culture makes numbers use a dot as the decimal separator whatever
                    ' the machine's culture, so Decimal 12.5 is written as 12.5, never 12,5.
                    ' DBNull becomes the unquoted word NULL.
                    value = CStr(IIf(grd.Rows(Rw).Cells(cl).Value Is DBNull.Value, "NULL", Convert.ToString(grd.Rows(Rw).Cells(cl).Value, System.Globalization.CultureInfo.InvariantCulture)))
                    If TypeOf grd.Rows(Rw).Cells(cl).Value Is DateTime Then
                        ' The "s" pattern produces yyyy-MM-ddTHH:mm:ss. SQL Server reads this ISO
                        ' form for datetime the same way under any language setting.
                        value = CDate(grd.Rows(Rw).Cells(cl).Value).ToString("s", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    ' String values have their single quotes doubled and their trailing spaces
                    ' trimmed, since FoxPro character fields are padded with spaces. For example,
                    ' "O'Neil   " becomes 'O''Neil'. The text "NULL" from a DBNull is left
                    ' unquoted. Convert.ToString turns Booleans into True or False, which are
                    ' quoted so that SQL Server converts the strings to bit.
                    If blnIsString And value <> "NULL" Then
                        If value.Contains("'") Then
                            value = value.Replace("'", "''").TrimEnd(" ")
                        End If
                        value = "'" & value.TrimEnd(" ") & "'"
                    Else
                        If value = "True" Or value = "False" Then
                            value = "'" & value.TrimEnd(" ") & "'"
                        End If
                    End If
                End If


                'Adding Values line
                strInsertExecuteLine &= value & ","
                'Adding Field line
                strFields &= QuoteIdentifier(grd.Columns(cl).Name) & ","
                ' Lets the form repaint and the progress bar update while the loops run.
                Application.DoEvents()
            Next
            ' The column list is written out explicitly, and the trailing comma is removed from
            ' both the field list and the value list before the statement is closed.
            strFields = "INSERT INTO " & QuoteIdentifier(strTableName) & " (" & strFields.Remove(strFields.Length - 1) & ") VALUES (" & strInsertExecuteLine.Remove(strInsertExecuteLine.Length - 1) & "); "
            strInsertData &= strFields

            ' Rows are flushed when Rw reaches the threshold, which then moves up by
            ' intRowsToCopy. With 100, the first command holds rows 0 to 100 (101 inserts) and is
            ' sent at Rw 100; the next holds rows 101 to 200. The row range shown in an error
            ' message is Rw minus intRowsToCopy to Rw, for example 0 and 100.
            If Rw = maxRowsforAddingCount Then
                maxRowsforAddingCount += intRowsToCopy
                countAddedRows += 1
                ExecuteQuery(strInsertData, strTableName, Rw - intRowsToCopy, Rw)
                strInsertData = ""
                ' The bar jumps to the next threshold but is capped at Maximum, so a short last
                ' batch cannot push Value out of range.
                If ProgressBar1.Maximum > maxRowsforAddingCount Then
                    ProgressBar1.Value = maxRowsforAddingCount
                Else
                    ProgressBar1.Value = ProgressBar1.Maximum
                End If
            End If
            Application.DoEvents()
        Next
        ' Sends the rows left over after the last full batch. Its error message names the range 0
        ' to RowCount.
        If strInsertData.Length > 0 Then ExecuteQuery(strInsertData, strTableName, 0, grd.RowCount)
        strInsertData = ""
        ' The identity column is added only after every row is in place, so SQL Server numbers the
        ' existing rows starting at 1. MigrateData uses NewCode as the new key for each lookup and
        ' item.
        ExecuteQuery("ALTER TABLE " & QuoteIdentifier(strTableName) & " ADD NewCode int identity(1,1) NOT NULL;", strTableName, 0, grd.RowCount)
        Finally
            objConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each call builds a new SqlCommand on the shared objConn, which the caller must already have
    ''' opened. A SqlException is shown and swallowed, so the caller carries on with its next step.
    ''' Any other exception goes back up to the caller.
    ''' </summary>
    Private Sub ExecuteQuery(ByVal strQueryText As String, ByVal strTableName As String, ByVal intRow As Integer, ByVal intRow2 As Integer)
        Dim objcmdAddData As New SqlCommand
        With objcmdAddData
            .Connection = objConn
            .CommandText = strQueryText
            Try
                .ExecuteNonQuery()
            Catch objEx As SqlException
                MsgBox("Error while import data of table: " & strTableName & " at row between " & intRow & " and " & intRow2 & vbCrLf & vbCrLf & objEx.Message)
            End Try
        End With
    End Sub


#End Region

#Region "Migrate Data"

    ''' <summary>
    ''' Migrate Imported Data into Main Database Tables
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MigrateData()

        ' MigrateData has 17 steps, and each one adds 1 to Value, so the bar reaches Maximum
        ' exactly when the last step finishes.
        With ProgressBar1
            .Minimum = 0
            .Maximum = 17
            .Value = 0

        End With

        ' Close is a no-op on a closed SqlConnection, so closing and then opening leaves objConn
        ' open whatever its earlier state.
        objConn.Close()
        objConn.Open()

        'Nvarchar InitCap Method Cuaght from the Internet
        Dim strCreateFunction1 As String = "IF NOT EXISTS (SELECT * FROM sys.objects WHERE name = 'fnInitCap' AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')) BEGIN execute dbo.sp_executesql @statement1 = N'  " _
        & vbTab & "CREATE FUNCTION dbo.fnInitCap ( @InputString varchar(4000) )  " _
        & vbTab & "RETURNS VARCHAR(4000) " _
        & vbTab & "AS " _
        & vbTab & "BEGIN  " _
        & vbTab & "DECLARE @Index          INT " _
        & vbTab & "DECLARE @Char           CHAR(1) " _
        & vbTab & "DECLARE @PrevChar       CHAR(1) " _
        & vbTab & "DECLARE @OutputString   VARCHAR(255)  " _
        & vbTab & "SET @OutputString = LOWER(@InputString) " _
        & vbTab & "SET @Index = 1  " _
        & vbTab & "WHILE @Index <= LEN(@InputString) " _
        & vbTab & "BEGIN " _
        & vbTab & vbTab & "SET @Char     = SUBSTRING(@InputString, @Index, 1) " _
        & vbTab & vbTab & "SET @PrevChar = CASE WHEN @Index = 1 THEN '' '' " _
        & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " ELSE SUBSTRING(@InputString, @Index - 1, 1) " _
        & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "END  " _
        & vbTab & vbTab & "IF @PrevChar IN ('' '', '';'', '':'', ''!'', ''?'', '','', ''.'', ''_'', ''-'', ''/'', ''&'', '''''''', ''('') " _
        & vbTab & vbTab & "BEGIN " _
        & vbTab & vbTab & vbTab & "IF @PrevChar != '''''''' OR UPPER(@Char) != ''S'' " _
        & vbTab & vbTab & vbTab & vbTab & "SET @OutputString = STUFF(@OutputString, @Index, 1, UPPER(@Char)) " _
        & vbTab & vbTab & "END  " _
        & vbTab & vbTab & "SET @Index = @Index + 1 " _
        & vbTab & "END  " _
        & vbTab & "RETURN @OutputString " _
        & vbTab & "END' END; "
        ' Creates dbo.fnInitCap only when it is missing. CREATE FUNCTION must be the first
        ' statement in its batch, so it runs through sp_executesql, and every quote inside its
        ' body is doubled. The function lowercases the text and then capitalizes each character
        ' that follows a space or punctuation, except an s after an apostrophe. For example,
        ' "JOHN'S PHARMA-PLUS" becomes "John's Pharma-Plus". The output variable is VARCHAR(255),
        ' so longer results are cut at 255 characters.
        ExecuteQuery(strCreateFunction1, "fnInitCap", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()


        'Remove Duplicates  for Softcategory (COnverting Weight and Volumes)
        Dim strRemoveDuplicate2 As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftCategory') AND type in (N'U')) BEGIN " _
        & "DELETE FROM SoftCategory WHERE NewCode IN  " _
        & "(SELECT NewCode FROM SoftCategory  WHERE NewCode NOT IN (SELECT MIN(NewCode) FROM SoftCategory GROUP BY cat_cod) AND cat_cod IN ( " _
        & vbTab & "   SELECT cat_cod " _
        & vbTab & "   FROM SoftCategory " _
        & vbTab & "   GROUP BY cat_cod  " _
        & vbTab & "   HAVING COUNT(*) > 1)) " _
        & "END; "
        ' Keeps one row per cat_cod, the one with the lowest NewCode; for example, cat_cod 5 with
        ' NewCode 3 and 8 loses row 8. The later LEFT JOIN on cat_cod would otherwise repeat a
        ' Stock row for each duplicate.
        ExecuteQuery(strRemoveDuplicate2, "RemoveCategoryDuplicate", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Items to Stock Table
        Dim strMigrateItm As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftItm') AND type in (N'U')) BEGIN DELETE FROM Stock; INSERT INTO Stock (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, " _
                    & "                   CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, " _
                    & "                   PrintBarc, Units, ProdPicture1, ProdIsDisc) " _
                    & " SELECT a.NewCode+100000 AS ProdNumber, " _
                    & "        LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(itm_nam),'è','e'),'é','e')))  AS ProdName, " _
                    & "        (CASE WHEN itm_para = 0 THEN 1 ELSE 2 END) AS ProdType, COALESCE(b.NewCode,0) AS SupNo, COALESCE(c.NewCode,0) AS CountryNo, COALESCE(d.NewCode,0) AS BrandNo, " _
                    & "         COALESCE(e.NewCode,0) AS DosageNo, COALESCE(f.NewCode,0) AS WtVolNo, 0 AS InsideNo, COALESCE(itm_cnss,0) AS NSSF, " _
                    & "               (CASE WHEN itm_cur = 1 THEN COALESCE(itm_cstll,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) ELSE COALESCE(itm_cstus,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) END) AS AvgCost, itm_cur AS AvgCostCurr, " _
                    & "               (CASE WHEN itm_cur = 1 THEN COALESCE(itm_prcll,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) ELSE COALESCE(itm_prcus,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) END) AS LastCost, itm_cur AS LastCostCurr, " _
                    & "                      COALESCE(itm_mrg,0.00) AS Discount, 0.00 AS CDiscount, COALESCE(itm_tvaprc,0.00) AS Vat, COALESCE(itm_prcll,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) AS Sale, 1 AS SaleCurr, " _
                    & "        COALESCE(itm_min,1) AS QtyMin, 0 AS QtyAvg, COALESCE(itm_max,1) AS QtyMax, COALESCE(itm_bar,'') AS ProdBarcode, COALESCE(itm_dte,GETDATE()) AS IntroDate, " _
                    & "        COALESCE(itm_prcll,0.00)/(1+(COALESCE(itm_tvaprc,0.00)/100)) AS WSale, 1 AS WSaleCurr, " _
                    & "        NULL AS Contra, NULL AS ContraName, '' AS ProdLocation, NULL AS ZoneNo, NULL AS BinNo, 0 AS Production, 1 AS PrintBarc, " _
                    & "        0 AS Units, NULL AS ProdPicture1, (CASE WHEN itm_disc = 1 THEN 0 ELSE 1 END) AS ProdIsDisc " _
                    & " FROM SoftItm a LEFT OUTER JOIN SoftMarque b ON a.itm_mrq = b.mrq_cod " _
                    & " " & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN SoftMadein c ON itm_mad = mad_cod " _
                    & " " & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN SoftLabo d ON itm_lab = lab_cod " _
                    & " " & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN SoftFamily e ON itm_fam = fam_cod " _
                    & " " & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN SoftCategory f ON itm_cat = cat_cod " _
                    & "END; "
        ' Replaces Stock from SoftItm. ProdNumber is NewCode+100000, so NewCode 7 gives 100007,
        ' the same offset the Items step uses. Costs and prices are divided by 1+VAT/100, so
        ' itm_prcll 110 with itm_tvaprc 10 gives 100. itm_cur 1 selects the columns ending in ll,
        ' and any other value selects those ending in us. Lookup numbers are the joined tables'
        ' NewCode, or 0 when nothing matches. ProdType 1 or 2 refers to the two Type rows. Names
        ' are passed through fnInitCap, and è and é are replaced with e.
        ExecuteQuery(strMigrateItm, "Migrate Stock", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Fill Type Table
        Dim strMigrateItemType As String = "DELETE FROM Type; " _
                & "INSERT INTO Type (TypeNo, TypeName, ItemTypeNo) VALUES(1,'Medicals',1); " _
                & "INSERT INTO Type (TypeNo, TypeName, ItemTypeNo) VALUES(2,'Para Medicals',1); "
        ' Runs unconditionally and writes the two fixed types that the ProdType values in Stock
        ' refer to.
        ExecuteQuery(strMigrateItemType, "Migrate Type", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Suppliers to Suppliers Table
        Dim strMigratesupp As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftMarque') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Suppliers; " _
                 & "INSERT INTO Suppliers (SupNo, SupName, Address, Remarks, Drugstore, MaxLimit, Days, TypeNo) " _
                 & "SELECT DISTINCT a.NewCode AS SupNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(a.mrq_nam),'è','e'),'é','e'))) AS SupName, CONVERT(nvarchar(max), b.supp_adr) AS Address, " _
                        & "        CONVERT(nvarchar(max), b.supp_cont) AS Remarks, (CASE WHEN COALESCE(b.supp_agent,0) = 0 THEN 1 ELSE 0 END) AS Drugstore, " _
                        & "        0.00 AS MaxLimit, 0 AS Days, 0 AS TypeNo " _
                        & "                    FROM SoftMarque a LEFT OUTER JOIN SoftSup b ON a.mrq_supp = b.Supp_cod " _
                        & "END; "
        ' Suppliers are built from SoftMarque rows, so SupNo is SoftMarque.NewCode, the same value
        ' Stock.SupNo took from its SoftMarque join. SoftSup only supplies the address and
        ' contact, and Drugstore is 1 when supp_agent is 0 or missing.
        ExecuteQuery(strMigratesupp, "Migrate Suppliers", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Laboratoired to Brand Table
        Dim strMigrateLabo As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftLabo') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Brands; " _
                 & "INSERT INTO Brands (BrandNo, BrandName, ManufNo) " _
                 & "                     SELECT NewCode AS BrandNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(lab_nam),'è','e'),'é','e'))) AS BrandName, 0 AS ManufNo FROM SoftLabo " _
                 & "END; "
        ' BrandNo is SoftLabo.NewCode, the value Stock.BrandNo took through its SoftLabo join.
        ExecuteQuery(strMigrateLabo, "Migrate Brands", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Family to Form Table
        Dim strMigrateFam As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftFamily') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Form; " _
                 & "INSERT INTO Form (FormNo, FormName) " _
                 & "                     SELECT NewCode AS FormNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(fam_nam),'è','e'),'é','e'))) AS FormName FROM SoftFamily " _
                 & "END; "
        ' FormNo is SoftFamily.NewCode, matching the DosageNo written to Stock.
        ExecuteQuery(strMigrateFam, "Migrate Form", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Category to WeightVol Table
        Dim strMigrateFWtVol As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftCategory') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM WeightVol; " _
                 & "INSERT INTO WeightVol (VolNo, VolName, VolValue, VolCat) " _
                 & "                     SELECT NewCode AS FormNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(cat_nam),'è','e'),'é','e'))) AS FormName, 1.00 AS VolValue, 1 AS VolCat FROM SoftCategory " _
                 & "END; "
        ' Runs after the duplicate removal, so each cat_cod appears once, and VolNo matches the
        ' WtVolNo in Stock.
        ExecuteQuery(strMigrateFWtVol, "Migrate WeightVol", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()


        'Import Soft Madein to Countries Table
        Dim strMigrateMadein As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftMadein') AND type in (N'U')) BEGIN " _
         & "DELETE FROM Countries; " _
         & "INSERT INTO Countries (CountNo, CountName, CurrNo) SELECT NewCode AS CountNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(mad_nam),'è','e'),'é','e'))) AS CounName, 0 AS CurrNo FROM SoftMadein " _
         & "END; "
        ' CountNo is SoftMadein.NewCode, matching the CountryNo in Stock.
        ExecuteQuery(strMigrateMadein, "Migrate Countries", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Actif to Generic Table
        Dim strMigrateactif As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftActif') AND type in (N'U')) BEGIN " _
                & "DELETE FROM Generic; " _
                & "INSERT INTO Generic (PhgNo, PhgName, PhfNo) " _
                & "SELECT a.NewCode AS PhgNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(act_nam),'è','e'),'é','e'))) AS PhgName, COALESCE(b.NewCode,0) AS PhgNo FROM  " _
                & " SoftActif a LEFT OUTER JOIN SoftClasse b ON a.act_cla = b.cla_cod " _
                & "END; "
        ' PhfNo is the NewCode of the SoftClasse row named by act_cla, or 0 when there is none;
        ' the Family step below writes the same NewCode as PhfNo.
        ExecuteQuery(strMigrateactif, "Migrate Generic", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Classe to Family Table
        Dim strMigrateClass As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftClasse') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Family; " _
                 & "INSERT INTO Family (PhfNo, PhfName) " _
                 & "SELECT NewCode AS PhfNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(cla_nam),'è','e'),'é','e'))) AS PhfName FROM SoftClasse " _
                 & "END; "
        ' PhfNo is SoftClasse.NewCode, the value the Generic rows above point to.
        ExecuteQuery(strMigrateClass, "Migrate Family", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft expire to Items Table
        Dim strMigrateItems As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftExpiry') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Items; " _
                 & "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " _
                 & "SELECT b.NewCode+100000 AS IteNo, SUM(a.exp_qty) AS IteQty, " _
                 & " (CASE WHEN Year(a.exp_dte) < 2000 THEN NULL ELSE LTRIM(STR(MONTH(a.exp_dte)))+'/01/'+LTRIM(STR(Year(a.exp_dte))) END) AS IteExpdate, 1 AS IteWare, " _
                 & "1 AS IteSiz, 1 AS IteCol, COALESCE(itm_prcll,0.00) AS Price, 0 AS PriceId, COALESCE(itm_prcll,0.00) AS PriceNew " _
                 & "FROM SoftExpiry a LEFT OUTER JOIN SoftItm b ON a.Exp_cod = b.itm_cod WHERE b.NewCode IS NOT NULL " _
                 & "GROUP BY b.NewCode, (CASE WHEN Year(a.exp_dte) < 2000 THEN NULL ELSE LTRIM(STR(MONTH(a.exp_dte)))+'/01/'+LTRIM(STR(Year(a.exp_dte))) END), COALESCE(itm_prcll,0.00) " _
                 & "END; "
        ' Sums expiry quantities per item, expiry month and price. IteNo is NewCode+100000, so it
        ' lines up with Stock.ProdNumber. The expiry date becomes the first of its month as text;
        ' for example, month 3 of year Y gives '3/01/Y'. Years before 2000 give NULL. Expiry rows
        ' whose code matches no SoftItm row are dropped.
        ExecuteQuery(strMigrateItems, "Migrate Items", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Soft Customer to Clients Table
        Dim strMigrateClient As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftCus') AND type in (N'U')) BEGIN " _
                 & "DELETE FROM Clients WHERE ClientNo <> 1 " _
                 & "INSERT INTO Clients (ClientNo, ClientName, Title, OrgNo, Birth, BldGrp, Discount, MaxLimit, Days, Address, Remarks, Email) " _
                 & " SELECT NewCode+1 AS ClientNo, LTRIM(RTRIM(REPLACE(REPLACE(dbo.fnInitCap(cus_nam),'è','e'),'é','e'))) AS ClientName, cus_att AS Title, 0 AS OrgNo, NULL AS Birth, NULL AS BldGrp, 0.00 AS Discount, " _
                        & "        0.00 AS MaxLimit, 0 AS Days, cus_adr AS Address, cus_cont AS Remarks, cus_email AS Email " _
                        & "                      FROM   SoftCus " _
                        & "END; "
        ' Client 1 is kept. Customers get NewCode+1, so the first imported customer becomes 2 and
        ' never collides with it. The PBalance step uses the same +1 offset.
        ExecuteQuery(strMigrateClient, "Migrate Clients", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Balances of Customers and Suppliers into PBalance
        Dim strMigratePBalanceClient As String = "IF EXISTS (SELECT * FROM sys.objects WHERE (object_id = OBJECT_ID(N'SoftCus') OR object_id = OBJECT_ID(N'SoftSup')) AND type in (N'U')) BEGIN " _
         & "DELETE FROM PBalance; " _
         & " IF OBJECT_ID(N'SoftCus', N'U') IS NOT NULL INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate) " _
         & "SELECT 1 AS SelectType, NewCode+1 AS SelectNo, cus_last AS Date, ((cus_balll+cus_salll)-cus_paill) AS Amount, cus_cur AS CurrNo, " _
         & "       ROW_NUMBER() OVER (ORDER BY cus_last)+(SELECT COALESCE(MAX(Id),0) FROM PBalance) AS Id, (CASE WHEN cus_cur = 1 THEN 1 ELSE 1500 END) AS LowRate" _
         & " FROM   SoftCus WHERE ((cus_balll+cus_salll)-cus_paill) <> 0 " _
         & " IF OBJECT_ID(N'SoftSup', N'U') IS NOT NULL INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate) " _
         & " SELECT 3 AS SelectType, COALESCE(b.NewCode,0) AS SelectNo, a.supp_last AS Date, " _
                & "       (CASE WHEN a.supp_cur = 1 THEN (a.supp_balll-(a.supp_balll*2)+(a.supp_prcll-a.supp_paill)) ELSE (a.supp_balus-(a.supp_balus*2)+(a.supp_prcus-a.supp_paius)) END) AS Amount, supp_cur AS CurrNo, " _
                & "       ROW_NUMBER() OVER (ORDER BY a.supp_last)+(SELECT COALESCE(MAX(Id),0) FROM PBalance) AS Id, (CASE WHEN a.supp_cur = 1 THEN 1 ELSE 1500 END) AS LowRate " _
                & " FROM   SoftSup a LEFT OUTER JOIN (SELECT mrq_supp, MIN(NewCode) AS NewCode FROM SoftMarque GROUP BY mrq_supp) b" _
                & " ON a.Supp_cod = b.mrq_supp WHERE (CASE WHEN a.supp_cur = 1 THEN ((a.supp_balll+a.supp_prcll)-a.supp_paill) ELSE ((a.supp_balus+a.supp_prcus)-a.supp_paius) END) <> 0 " _
         & "END; "
        ' Customer balances (type 1) use the same NewCode+1 as Clients; the amount is
        ' balll+salll-paill, so 100+50-30 gives 120, and zero balances are skipped. Supplier
        ' balances (type 3) point to the lowest SoftMarque NewCode for that supplier, matching
        ' Suppliers.SupNo. With supp_cur 1, the amount is -balll+prcll-paill, so 100, 40 and 10
        ' give -70. Ids continue after the current maximum, so supplier rows follow the customer
        ' rows. LowRate is 1 for currency 1 and 1500 otherwise.
        ExecuteQuery(strMigratePBalanceClient, "Migrate PBalance", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import Items in Inventory Table
        Dim strMigrateInventory As String = "DELETE FROM Inventory; DELETE FROM InvTitle; DELETE FROM InvDetails; DELETE FROM InvItems; " _
        & " " _
        & "INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo) " _
        & "                VALUES(1, 'First Time Inventory ' + LTRIM(STR(YEAR(GETDATE()))), 1, 1); " _
        & " " _
        & "DECLARE @counter nvarchar(10) " _
        & "DECLARE @IntCount int " _
        & "DECLARE @IntDays int " _
        & "DECLARE @IntAddDays int " _
        & " " _
        & "SET @IntCount = 1 " _
        & "SET @IntDays = 1 " _
        & "SET @IntAddDays = 0 " _
        & "SET @counter=Ascii('A') " _
        & " " _
        & "WHILE @counter<=Ascii('Z') " _
        & "BEGIN " _
        & "	INSERT INTO InvTitle (InvNo, InvYear, InventoryNo, InvWareNo, InvRef, InvDate, InvCurrency, InvLowRate, EmpNo) " _
        & "               VALUES(@IntCount, YEAR(GETDATE()), 1, 1, 'Letter ' +CHAR(@counter), DATEADD(DAY,@IntAddDays, convert(datetime, getdate())), 1, 1.00, 1) " _
        & " 	INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId) " _
        & " 	SELECT @IntCount AS InvNo, YEAR(GETDATE()) AS InvYear, a.IteNo AS ProdNumber, a.IteQty AS Quantity, a.IteExpdate AS ExpDate, " _
        & " 			   b.Discount, 0.00 AS CDiscount, b.LastCost AS Cost, b.Sale, b.Vat, a.IteWare AS WareNo, " _
        & " 			   ROW_NUMBER() OVER(ORDER BY b.ProdName) AS Id, LTRIM(CONVERT(varchar(200),SERVERPROPERTY('MachineName'))) AS StationId, " _
        & " 			   a.IteSiz AS Siz, a.IteCol AS Col, 0.00 AS Initial, 0 AS VolNo, 0 AS PriceId" _
        & " 	FROM Items a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdNumber" _
        & " 	WHERE a.IteQty > 0 AND substring(b.ProdName,1,1) = CHAR(@counter)  " _
        & " 	SET @counter = @counter+1" _
        & "		SET @IntCount = @IntCount+1	   " _
        & "     SET @IntDays = @IntDays+1	" _
        & "		 	    IF @IntDays >= 5 " _
        & " 			BEGIN " _
        & " 				SET @IntAddDays = @IntAddDays+1 " _
        & " 				SET @IntDays = 1 " _
        & " 			END	" _
        & "    	END " _
        & "         " _
        & "INSERT INTO InvTitle (InvNo, InvYear, InventoryNo, InvWareNo, InvRef, InvDate, InvCurrency, InvLowRate, EmpNo) " _
        & "               VALUES(@IntCount, YEAR(GETDATE()), 1, 1, 'Letter 0-9', DATEADD(DAY,@IntAddDays, convert(datetime, getdate())), 1, 1.00, 1) " _
        & "" _
        & " 	INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId) " _
        & " 	SELECT @IntCount AS InvNo, YEAR(GETDATE()) AS InvYear, a.IteNo AS ProdNumber, a.IteQty AS Quantity, a.IteExpdate AS ExpDate, " _
        & " 			   b.Discount, 0.00 AS CDiscount, b.LastCost AS Cost, b.Sale, b.Vat, a.IteWare AS WareNo, " _
        & " 			   ROW_NUMBER() OVER(ORDER BY b.ProdName) AS Id, LTRIM(CONVERT(varchar(200),SERVERPROPERTY('MachineName'))) AS StationId, " _
        & " 			   a.IteSiz AS Siz, a.IteCol AS Col, 0.00 AS Initial, 0 AS VolNo, 0 AS PriceId" _
        & " 	FROM Items a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdNumber" _
        & " 	WHERE a.IteQty > 0 AND substring(b.ProdName,1,1) NOT like '[a-zA-Z]' "
        ' Runs unconditionally. It rebuilds inventory 1 with one InvTitle per initial letter A to
        ' Z (InvNo 1 to 26) and a 27th title for names that do not start with a letter. Every four
        ' titles the date moves on a day: A to D get today, E to H get today plus 1, and Y, Z and
        ' the 27th get plus 6. Only items with a quantity above 0 are listed, and Id is numbered
        ' by product name within each title.
        ExecuteQuery(strMigrateInventory, "Migrate Inventory", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Import NSSF (Prescription) into Proforma Tables
        Dim strMsg As String = "Please enter the Last Date for NSSF Prescription"
        Dim strTitle As String = "Migrate data"
        ' The default date is year-month-day without padding. Cancelling or clearing the box
        ' closes objConn and ends the migration before the NSSF and cleanup steps, while the 15
        ' steps already run stay applied.
        Dim strValue As String = InputBox(strMsg, strTitle, Now.Year & "-" & Now.Month & "-" & Now.Day)
        If strValue.Length = 0 Then
            MsgBox("No Date Specified for NSSF Prescription has been selected!")
            objConn.Close()
            Exit Sub
        End If

        Dim strMigratePrescription As String = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftNSSF') AND type in (N'U')) BEGIN " _
                & "DELETE FROM ProformaConfig; " _
                & "DELETE FROM ProformaSkip; " _
                & "DELETE FROM ProformaTitle; " _
                 & "DELETE FROM ProformaDetails; " _
                & " INSERT INTO ProformaSkip (ProfNo, ProfYear, ProfDate, ProfUsed) " _
                & " SELECT NSSFNo AS ProfNo, YEAR(NSSFDate) AS ProfYear, NSSFDate AS ProfDate, Used AS ProfUsed FROM SoftNSSF WHERE NSSFDate >= '" & strValue.Replace("'", "''") & "' " _
                & " END; "
        ' Clears the four Proforma tables and copies only the SoftNSSF rows dated on or after the
        ' entered value into ProformaSkip. The text is put into the SQL as a literal with its
        ' quotes doubled, and SQL Server converts it for the comparison.
        ExecuteQuery(strMigratePrescription, "Migrate NSSF Prescription", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        'Delete all Non Related Old Tables' Data
        Dim strDeleteOtherData As String = "DELETE FROM Barcode; " _
                 & " DELETE FROM ComTitle; DELETE FROM ComDetails; " _
                 & " DELETE FROM RetTitle; DELETE FROM RetDetails; " _
                 & " DELETE FROM BillTitle; DELETE FROM BillDetails; DELETE FROM BillSettl; " _
                 & " DELETE FROM RecTitle; DELETE FROM RecDetails; DELETE FROM RecSettl; " _
                 & " DELETE FROM PayTitle; DELETE FROM PayDetails; DELETE FROM PaySettl; " _
                 & " DELETE FROM ExpTitle; DELETE FROM ExpDetails; DELETE FROM ExpSettl; " _
                & " DELETE FROM JnvTitle; DELETE FROM JnvDetails; " _
                & " DELETE FROM Orders; DELETE FROM PriceHistory; DELETE FROM ChartAcc; DELETE FROM QtyMinMax; DELETE FROM QuickAccConfig DELETE FROM Employees; DELETE FROM Security; DELETE FROM Coeff; DELETE FROM BankAcc; DELETE FROM Banks; DELETE FROM Checks; DELETE FROM TrsTitle; DELETE FROM TrsDetails; "
        ' Runs only when a date was given, since the empty-date path exits first. Clears the
        ' transaction, account and user tables in one command.
        ExecuteQuery(strDeleteOtherData, "DELETE Other Tables", 0, 0)
        ProgressBar1.Value += 1
        Application.DoEvents()

        objConn.Close()
        MsgBox("Data Migration Complete!", MsgBoxStyle.Information, Title:="Complete")
    End Sub

    Private Sub btnImportSoftData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportSoftData.Click
        ' The bar stays visible for the whole import, and ExportToSQL resets its range for each
        ' table.
        ProgressBar1.Visible = True
        Dim strFolderName As String = Application.StartupPath & "\SoftDbfData"
        ' Reads the same folder that btnCopyFiles_Click fills.
        ImportDataFromDBFFolder(strFolderName)
        ProgressBar1.Visible = False
    End Sub

    Private Sub btnMigrateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMigrateData.Click
        ProgressBar1.Visible = True
        ' Migration reads the Soft staging tables, so the import has to run first. Steps guarded
        ' by IF EXISTS skip tables that are absent.
        MigrateData()
        ProgressBar1.Visible = False
    End Sub

    Private Sub btnClearTempData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTempData.Click
        ' Drops every staging table and fnInitCap in one command. ExecuteQuery swallows any
        ' SqlException, so the completion message appears either way. MigrateData recreates
        ' fnInitCap when it is missing.
        objConn.Open()
        Dim strDropSoftTables As String = "DROP Table SoftActif; DROP Table SoftCategory; DROP Table SoftClasse; DROP Table SoftMadein; DROP Table SoftCurrency; DROP Table SoftCus; DROP Table SoftExpiry; " _
        & "DROP Table SoftFamily; DROP Table SoftItm; DROP Table SoftLabo; DROP Table SoftMarque; DROP Table SoftSup; " _
        & "DROP Table SoftDoctor; DROP Table SoftSpecial; DROP Table SoftNSSF; " _
        & "DROP FUNCTION dbo.fnInitCap; "
        ExecuteQuery(strDropSoftTables, "Clear Temp Data Complete!", 0, 0)
        objConn.Close()
        MsgBox("Clear Temp Data Complete!", MsgBoxStyle.Information, Title:="Complete")
    End Sub
#End Region


End Class
