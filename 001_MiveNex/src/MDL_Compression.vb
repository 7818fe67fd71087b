Option Compare Text
Imports System.IO
Imports System.IO.Compression
Module MDL_Compression

    ' Compresses a file to gzip
    Public Sub Compress(ByVal fileToCompress As String)
        ' Errors are caught and discarded, so a caller cannot tell whether a .gz file was written.
        Try
            Using originalFileStream As FileStream = File.OpenRead(fileToCompress)

                ' Hidden files and names ending in gz are skipped; Option Compare Text makes the
                ' gz test case-insensitive, so .GZ is skipped too.
                If (File.GetAttributes(fileToCompress) And FileAttributes.Hidden) <> FileAttributes.Hidden And
                                        fileToCompress.Split(".").Last <> "gz" Then

                    ' File.Create overwrites any existing .gz file of the same name.
                    Using compressedFileStream As FileStream = File.Create(fileToCompress + ".gz")
                        Using compressionStream As New System.IO.Compression.GZipStream(compressedFileStream, CompressionMode.Compress)
                            originalFileStream.CopyTo(compressionStream)
                        End Using
                    End Using

                End If

            End Using
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Decompress(fileToDecompress As String)
        Try
            Using originalFileStream As FileStream = File.OpenRead(fileToDecompress)
                ' Drops only the last extension, so data.csv.gz becomes data.csv; a name with no
                ' dot throws here and the error is swallowed below.
                Dim currentFileName As String = fileToDecompress.Remove(fileToDecompress.LastIndexOf("."))
                Using decompressedFileStream As FileStream = File.Create(currentFileName)
                    Using decompressionStream As System.IO.Compression.GZipStream = New System.IO.Compression.GZipStream(originalFileStream, CompressionMode.Decompress)
                        decompressionStream.CopyTo(decompressedFileStream)
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Module
