Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.OleDb

''' <summary>
''' Only works where both the sample database and the Jet OLE DB provider are reachable.
''' </summary>
Module ModExcel

    'Example of Transfer Function
    '*********************************************************
    ' Transfer product data from the Northwind database to 
    ' an excel spreadsheet
    Public Sub TransferProductsToExcel()
        ' Errors from either step are shown to the user and not rethrown.
        Try
            ' Acquire product data
            Dim data As DataSet = GetProductData()

            ' Transfer data to spreadsheet
            Const fileName As String = "C:\Output.xls"
            TransferToExcel(data, fileName)

            ' Communicate success
            MsgBox("Product data has been transferred to Excel.")
        Catch exp As Exception
            'If there is any error it will display with an message.
            MessageBox.Show(exp.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Gets product data in a DataSet
    Public Function GetProductData() As DataSet
        ' Used to get data from product table.
        Dim data As New DataSet

        'Creating connection by SqlConnection
        Dim conn As New SqlClient.SqlConnection("Integrated Security=SSPI;Persist Security Info=False;" & _
                                                   "Initial Catalog=Northwind;Data Source=(local)")

        'SQL Statement
        Dim sql As String = "SELECT ProductID, ProductName FROM Products"
        Dim adapter As New SqlClient.SqlDataAdapter(sql, conn)

        ' Stops the AcceptChanges from being called on Fill
        adapter.AcceptChangesDuringFill = False

        'Filling the dataset by using DataAdapter
        adapter.Fill(data)

        ' The filled table gets the default name "Table", which Update(DataSet) also uses.
        Return data
    End Function

    ' Transfer the data into the spreadsheet.
    Public Sub TransferToExcel(ByVal source As DataSet, ByVal fileName As String)

        ' Open connection to the spreadsheet
        'Connecting to Excel Sheet
        Dim conn As New OleDbConnection(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};" & _
        "Extended Properties={1}Excel 8.0;HDR=Yes{1}", fileName, Chr(34)))
        Dim cmd As New OleDbCommand(String.Empty, conn)
        Try
            ' If the spreadsheet already exists, remove it
            If System.IO.File.Exists(fileName) Then
                ' Deleting first means CREATE TABLE builds the Products sheet in a new workbook.
                System.IO.File.Delete(fileName)
            End If

            ' Open the excel sheet
            conn.Open()

            ' Create the sheet (just like you would do with any table)
            cmd.CommandText = "CREATE TABLE [Products] ([ID]  INT, [Name] VARCHAR(255))"
            cmd.ExecuteNonQuery()

            ' Create the parameterized INSERT command to insert the values
            cmd.CommandText = "INSERT INTO [Products] ([ID],[Name]) VALUES (?,?)"

            'Set the properties of the parameters
            With cmd.Parameters
                ' Jet binds "?" markers by position, so the parameters must stay in ID, Name
                ' order; the source columns map DataSet fields.
                .Add("@id", OleDbType.Integer, 0, "ProductID")
                .Add("@name", OleDbType.VarChar, 255, "ProductName")
            End With

            ' Transfer data. Insert a row into the spreadsheet for each product
            Dim adapter As New OleDbDataAdapter
            adapter.InsertCommand = cmd
            adapter.Update(source)
        Finally
            ' Don't forget to call your Dispose() - even if an exception was thrown
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub

End Module
