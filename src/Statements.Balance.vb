Imports System.Data.SqlClient

Partial Public Class Statements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the balance brought forward into the empty statement table, before Fill adds the rows
    ''' of the period: the statement's own query (DA for DT, DA2 for DT2) is run for the dates
    ''' before the From date and its debits and credits become one "Previous Balance" row dated the
    ''' day before, debit or credit as the balance falls. With All Dates, or nothing before the
    ''' period, the table stays empty.
    ''' </summary>
    Private Sub FillBalance(ByRef dt As DataTable)
        If RbtnAllDate.Checked Then Exit Sub
        Dim cmd As SqlCommand = IIf(dt Is DT2, DA2.SelectCommand, DA.SelectCommand).Clone()
        cmd.Parameters("@Date1").Value = CDate("1900-01-01")
        cmd.Parameters("@Date2").Value = DateTimePicker1.Value.Date.AddDays(-1)
        Dim dtBefore As New DataTable
        Try
            Dim DABefore As New SqlDataAdapter(cmd)
            DABefore.Fill(dtBefore)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If dtBefore.Rows.Count = 0 Then Exit Sub

        Dim decDebit As Decimal = 0, decCredit As Decimal = 0
        For Each DR As DataRow In dtBefore.Rows
            If Not IsDBNull(DR("Debit")) Then decDebit += DR("Debit")
            If Not IsDBNull(DR("Credit")) Then decCredit += DR("Credit")
        Next
        For Each DC As DataColumn In dtBefore.Columns
            dt.Columns.Add(DC.ColumnName, DC.DataType)
        Next
        Dim objRow As DataRow = dt.NewRow
        For Each DC As DataColumn In dt.Columns
            Select Case DC.ColumnName
                Case "Type", "Invoice" : objRow(DC) = "Previous Balance"
                Case "InvType" : objRow(DC) = "A PB"
                Case "Date" : objRow(DC) = DateTimePicker1.Value.Date.AddDays(-1)
                Case "Debit" : objRow(DC) = IIf(decDebit - decCredit > 0, decDebit - decCredit, 0)
                Case "Credit" : objRow(DC) = IIf(decDebit - decCredit < 0, decCredit - decDebit, 0)
                Case "CurrNo", "Currency" : objRow(DC) = dtBefore.Rows(0)(DC.ColumnName)
                Case Else
                    If DC.DataType Is GetType(String) Then objRow(DC) = "" Else objRow(DC) = 0
            End Select
        Next
        dt.Rows.Add(objRow)
    End Sub

    ''' <summary>
    ''' Credit lines (no debit) red, the others blue, as the account statements colour them.
    ''' </summary>
    Private Sub FillColors(ByVal grd As DataGridView)
        If Not grd.Columns.Contains("Debit") Then Exit Sub
        For i As Integer = 0 To grd.RowCount - 1
            If grd.Rows(i).Cells("Debit").Value = 0 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next
    End Sub

End Class
