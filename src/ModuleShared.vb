''' <summary>
''' Loads currency and country lookup lists from the database into module-wide DataTables, then
''' binds copies of them to combo boxes that display a symbol or name and return the matching
''' number. The load routines must run before their tables are passed to the fill routines. A failed
''' query shows its message in a box and leaves a new, empty table.
''' </summary>
Module ModuleShared

    Public pDTCurrency As DataTable
    Public pDTCurrencyActive As DataTable
    Public pDTCountry As DataTable

    Public Sub pLoadCurrency()
        Dim adapCu As SqlClient.SqlDataAdapter
        adapCu = New SqlClient.SqlDataAdapter("SELECT CurrNo, CurrSymb FROM Currencys ORDER BY CurrNo;", objConn)
        pDTCurrency = New DataTable
        Try
            adapCu.Fill(pDTCurrency)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        ' Same columns and order as the full list, restricted to rows with CurrActive = 1.
        adapCu = New SqlClient.SqlDataAdapter("SELECT CurrNo, CurrSymb FROM Currencys WHERE CurrActive = 1 ORDER BY CurrNo;", objConn)
        pDTCurrencyActive = New DataTable
        Try
            adapCu.Fill(pDTCurrencyActive)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub pLoadCountry()
        Dim adapCountry As SqlClient.SqlDataAdapter
        ' The UNION adds a blank row numbered 0, so a country combo can show no selection.
        adapCountry = New SqlClient.SqlDataAdapter("SELECT 0 CountNo, ' ' AS CountName UNION ALL SELECT CountNo, CountName FROM Countries ORDER BY CountName", objConn)
        pDTCountry = New DataTable
        Try
            adapCountry.Fill(pDTCountry)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub pFillCboCurrency(ByRef pCbo As ComboBox, ByVal dt As DataTable)
        Try
            With pCbo
                ' Binding a copy gives each combo its own table, so choosing an item in one combo
                ' does not move others bound to the shared table.
                .DataSource = dt.Copy
                .DisplayMember = "CurrSymb"
                .ValueMember = "CurrNo"
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub pFillCboCountry(ByRef pCbo As ComboBox, ByVal dt As DataTable)
        Try
            With pCbo
                .DataSource = dt.Copy
                .DisplayMember = "CountName"
                ' A selected value of 0 means the blank entry added by pLoadCountry.
                .ValueMember = "CountNo"
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
