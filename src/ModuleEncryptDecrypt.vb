Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Module ModuleEncryptDecrypt
    Function EncryptString(ByVal strPasswordKey As String, ByVal strText As String) As String
        Dim encrypt As New Simple3Des(strPasswordKey)
        Dim strEncrypted As String = ""
        Try
            'encrypt the text
            strEncrypted = encrypt.EncryptData(strText)
        Catch ex As Exception

        End Try

        EncryptString = strEncrypted
    End Function
    Function DecryptString(ByVal strPasswordKey As String, ByVal strText As String) As String
        Dim strInput As String = strText
        Dim decrypt As New Simple3Des(strPasswordKey)
        Dim strDecrypted As String = ""
        Try
            'decrypt the text
            strDecrypted = decrypt.DecryptData(strInput)
        Catch ex As CryptographicException

        End Try

        DecryptString = strDecrypted
    End Function
    Public NotInheritable Class Simple3Des
        Private TripleDes As New TripleDESCryptoServiceProvider

        Private Function TruncateHash(ByVal key As String, _
                ByVal length As Integer) As Byte()

            Dim sha1 As New SHA1CryptoServiceProvider

            ' Hash the key.  
            Dim keyBytes() As Byte = _
                System.Text.Encoding.Unicode.GetBytes(key)
            Dim hash() As Byte = sha1.ComputeHash(keyBytes)

            ' Truncate or pad the hash.  
            ReDim Preserve hash(length - 1)
            Return hash
        End Function
        Sub New(ByVal key As String)
            ' Initialize the crypto provider.
            TripleDes.Key = TruncateHash(key, _
                TripleDes.KeySize \ 8)
            TripleDes.IV = TruncateHash("", _
                TripleDes.BlockSize \ 8)
        End Sub

        Public Function EncryptData( _
            ByVal plaintext As String) As String

            ' Convert the plaintext string to a byte array.  
            Dim plaintextBytes() As Byte = _
                System.Text.Encoding.Unicode.GetBytes(plaintext)

            ' Create the stream.  
            Dim ms As New System.IO.MemoryStream
            ' Create the encoder to write to the stream.  
            Using encryptor As ICryptoTransform = TripleDes.CreateEncryptor(), _
                encStream As New CryptoStream(ms, _
                encryptor, _
                System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
            encStream.FlushFinalBlock()

            ' Convert the encrypted stream to a printable string.
            Return Convert.ToBase64String(ms.ToArray)
            End Using
        End Function

        Public Function DecryptData( _
            ByVal encryptedtext As String) As String

            Try
                ' Convert the encrypted text string to a byte array. 
                Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

                ' Create the stream.  
                Dim ms As New System.IO.MemoryStream
                ' Create the decoder to write to the stream.  
                Using decryptor As ICryptoTransform = TripleDes.CreateDecryptor(), _
                    decStream As New CryptoStream(ms, _
                    decryptor, _
                    System.Security.Cryptography.CryptoStreamMode.Write)

                ' Use the crypto stream to write the byte array to the stream.  
                decStream.Write(encryptedBytes, 0, _
                    encryptedBytes.Length)
                decStream.FlushFinalBlock()

                ' Convert the plaintext stream to a string.
                Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
                End Using
            Catch
                Return Nothing
            End Try

        End Function
    End Class
End Module
