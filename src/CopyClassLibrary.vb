''' <summary>
''' Writes a byte array to a file path, keeping any existing file unless overwrite is requested.
''' </summary>
Module CopyClassLibrary
    'It creates a .dll file from embedded resourse to be Used as an class library
    Public Sub CopyClassLibraryFromResourses(ByVal strDLLfileName As String, ByVal strDLLfile As Byte(), Optional ByVal OverWriteTheDll As Boolean = False)
        If OverWriteTheDll = True Then
            Try
                ' Delete failures are swallowed, so a locked file stays and the existence check
                ' below then skips the write.
                My.Computer.FileSystem.DeleteFile(strDLLfileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Catch ex As Exception
            End Try
        End If
        If System.IO.File.Exists(strDLLfileName) = False Then
            Dim file As New System.IO.StreamWriter(strDLLfileName, False)
            ' The bytes go straight to the underlying stream, so no text encoding is applied.
            Dim writer As New System.IO.BinaryWriter(file.BaseStream)
            writer.Write(strDLLfile)
            writer.Close()
        End If
    End Sub

End Module
