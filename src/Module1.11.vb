Partial Module Module1

    ''' <summary>
    ''' Joins the AccId cells of an account list grid with commas for an IN clause, so 4 and 17
    ''' give "4,17". An empty list gives "". CustomReport and AccStatement report on such a list.
    ''' </summary>
    Public Function fnGetAccountsId(ByVal grdAccounts As DataGridView) As String
        Dim pConditionId As String = ""
        For i As Integer = 0 To grdAccounts.RowCount - 1
            pConditionId &= "," & grdAccounts.Rows(i).Cells("AccId").Value
        Next
        If Not pConditionId = "" Then
            pConditionId = pConditionId.Substring(1, pConditionId.Length - 1)
        End If
        Return pConditionId
    End Function

End Module
