Partial Public Class Barcode

    ''' <summary>
    ''' The label number (11 digits: product, month and year of expiry or size and colour, and the
    ''' price line) completed with its UPC-A check digit, 12 digits in all.
    ''' </summary>
    Private Function TranferToUPCABarcode(ByVal strCode As String) As String
        If strCode.Length <> 11 Or Not IsNumeric(strCode) Then Return strCode
        Return strCode & CheckDigit("0" & strCode)
    End Function

    ''' <summary>
    ''' The label number as EAN-13 (the UPC-A number with a leading 0 and the check digit), written
    ''' in the characters of the "Code EAN13" font: the first digit, the left half from the
    ''' character sets A and B that the first digit chooses, the centre guard "*", the right half
    ''' from set C and the end guard "+".
    ''' </summary>
    Private Function TransferToEAN13Barcode(ByVal strCode As String) As String
        If strCode.Length = 11 Then strCode = "0" & strCode
        If strCode.Length <> 12 Or Not IsNumeric(strCode) Then Return strCode
        strCode &= CheckDigit(strCode)

        ' For each first digit, which of the digits 2 to 6 of the left half use set A (the
        ' others use set B).
        Dim strSetA() As String = {"AAAAA", "ABABB", "ABBAB", "ABBBA", "BAABB", "BBAAB", "BBBAA", "BABAB", "BABBA", "BBABA"}
        Dim intFirst As Integer = Val(strCode.Substring(0, 1))
        Dim strBarcode As String = strCode.Substring(0, 1) & Chr(65 + Val(strCode.Substring(1, 1)))
        For i As Integer = 2 To 6
            If strSetA(intFirst).Substring(i - 2, 1) = "A" Then
                strBarcode &= Chr(65 + Val(strCode.Substring(i, 1)))
            Else
                strBarcode &= Chr(75 + Val(strCode.Substring(i, 1)))
            End If
        Next
        strBarcode &= "*"
        For i As Integer = 7 To 12
            strBarcode &= Chr(97 + Val(strCode.Substring(i, 1)))
        Next
        Return strBarcode & "+"
    End Function

    ''' <summary>
    ''' The EAN-13 check digit of 12 digits: odd places count once, even places three times, and
    ''' the digit brings the sum to a multiple of ten.
    ''' </summary>
    Private Function CheckDigit(ByVal strDigits As String) As String
        Dim intSum As Integer = 0
        For i As Integer = 0 To 11
            intSum += Val(strDigits.Substring(i, 1)) * IIf(i Mod 2 = 0, 1, 3)
        Next
        Return ((10 - intSum Mod 10) Mod 10).ToString
    End Function

End Class
