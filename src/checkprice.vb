' Looks up a scanned or typed code when Enter is pressed and shows the product's name and
' VAT-inclusive sale price with its currency symbol. The code is tried first as a Stock barcode,
' then in the Barcode table, then by its first six characters as a product number, and the first
' non-zero match selects the product. The shared objConn is opened for these lookups and closed in
' a Finally before the detail query runs.
Imports System.Data.SqlClient

Public Class CheckPrice

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCode.Text.Length = 0 Then Exit Sub

            Dim cmd As New SqlCommand
            Dim CatNumber As Integer

            With cmd

                .Connection = objConn
                .Parameters.AddWithValue("@Barcode", txtCode.Text)
                .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode "
                ' The Finally below closes the connection on every exit from this block, including
                ' the Exit Sub paths.
                objConn.Open()
                Try

                Try
                    ' CInt of Nothing is 0, so a code with no matching row leaves CatNumber at 0
                    ' and falls through to the next lookup.
                    CatNumber = CInt(.ExecuteScalar())
                Catch ex As SqlException
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End Try

                ' Second try looks in the Barcode table; a query error here is swallowed and
                ' leaves CatNumber at 0.
                If CatNumber = 0 Then
                    .CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "

                    Try
                        CatNumber = CInt(.ExecuteScalar())
                    Catch ex As SqlException

                    End Try
                End If

                If CatNumber = 0 Then
                    ' Last try reads the leading six characters as a product number, e.g.
                    ' 123456789 is looked up as ProdNumber 123456; codes shorter than six
                    ' characters are rejected outright.
                    If txtCode.Text.Length >= 6 Then
                        ' A separate parameter is needed because @Barcode is still on the command
                        ' with the full text.
                        .Parameters.AddWithValue("@Barcode2", txtCode.Text.Substring(0, 6))
                        .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdNumber = @Barcode2 "

                        Try
                            CatNumber = CInt(.ExecuteScalar())
                        Catch ex As SqlException

                        End Try
                    Else
                        MsgBox("Invalid Barcode!", MsgBoxStyle.Information, "Attention")
                        objConn.Close()
                        Exit Sub
                    End If
                End If

                Finally
                    objConn.Close()
                End Try

                ' When no lookup matched, the entered text stays in the box; it is cleared and
                ' refocused only after a product is found, ready for the next scan.
                If CatNumber = 0 Then

                    lblProdName.Text = ""
                    lblPriceTTC.Text = "Barcode does not exist in the Stock file!"

                Else
                    Dim da As New SqlDataAdapter
                    Dim dt As New DataTable

                    With da
                        ' Fill opens and closes objConn itself, since the connection is closed at
                        ' this point.
                        .SelectCommand = New SqlCommand

                        With .SelectCommand
                            .Connection = objConn
                            ' The LEFT OUTER JOIN keeps the product even without a matching
                            ' currency, in which case CurrSymb comes back null.
                            .CommandText = "SELECT a.ProdName, a.Sale, a.VAT, b.CurrSymb FROM Stock a LEFT OUTER JOIN Currencys b ON a.SaleCurr = b.CurrNo " & _
                                                   "WHERE ProdNumber = @ProdNumber "
                            .Parameters.AddWithValue("@ProdNumber", CatNumber)
                        End With

                        Try
                            .Fill(dt)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try

                    End With

                    If dt.Rows.Count > 0 Then
                        lblProdName.Text = dt.Rows(0).Item("ProdName")
                        ' Price TTC is Sale plus VAT with no discount, e.g. Sale 50 and VAT 20
                        ' give 50 × 1.20 = 60.00.
                        lblPriceTTC.Text = CDec(CDbl(dt.Rows(0).Item("Sale").ToString()) * ((CDbl(dt.Rows(0).Item("VAT").ToString()) / 100) + 1)).ToString("n2") & " " & dt.Rows(0).Item("CurrSymb") & " TTC"

                    Else
                        lblProdName.Text = ""
                        ' A product number matched, but the detail query returned no row.
                        lblPriceTTC.Text = "0.00"
                    End If

                    txtCode.Text = ""
                    txtCode.Focus()

                End If

            End With
        End If
    End Sub


End Class
