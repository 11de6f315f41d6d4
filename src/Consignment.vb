' Declares the adapters, datasets and tables that the consignment form's members share, with the
' currency and warehouse adapters ordered by number on the shared AlvetraClass connection.
Imports Alvetra.Common_Operations
Imports MultiLibrary
Partial Public Class Consignment
    Dim DA7 As New SqlClient.SqlDataAdapter("SELECT * FROM Currencys ORDER BY CurrNo; ", AlvetraClass.objConn)
    Dim DA8 As New SqlClient.SqlDataAdapter("SELECT * FROM Warehouse ORDER BY WareNo;", AlvetraClass.objConn)
    ''' <summary>
    ''' Gives the next Id: with no rows COALESCE turns the missing maximum into 0, so 1 results; a
    ''' maximum of 5 gives 6.
    ''' </summary>
    Dim DA9 As New SqlClient.SqlDataAdapter("SELECT COALESCE(MAX(Id), 0)+1 AS Id From BillDetailsTemp;", AlvetraClass.objConn)
    Dim DA, DA1, DA2, DA5, DA10, DA11, DA13, DA15, DA20, DA21, DA22, DA50, DA51, DA52 As New SqlClient.SqlDataAdapter
    Dim DS, DS1, DS2, DS5, DS8, DS9, DS11, DS20 As New DataSet
    Dim DT7, DT8, DT10, DT13, DT15, DT20, DT21, DT22, DT50, DT51, DTA1, DTA2 As New DataTable

    Dim objCurrencyManager As CurrencyManager
    Dim DV As DataView
    Dim TotalRest As Decimal = 0
    Dim UpdateDataGridView As Boolean = True
    Dim Code As String = ""
    Dim StrSql As String = " "
    Dim PrgsBar = MainMenu.ToolStripProgressBar1

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
