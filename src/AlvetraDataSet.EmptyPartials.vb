Imports System.Data.SqlServerCe
Partial Class AlvetraDataSet
End Class

Partial Class AlvetraDataSet
    Inherits System.Data.DataSet
    Partial Class DTPayTermsDataTable
        Inherits DataTable

    End Class

    Partial Class DTListOfSalColExpDataTable
        Inherits DataTable

    End Class
    Partial Class DTGeneralLedgerDataTable
        Inherits DataTable

    End Class
End Class
