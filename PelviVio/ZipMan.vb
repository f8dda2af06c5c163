' Compresses and decompresses byte arrays in gzip format using in-memory streams, returning
' Nothing when any step throws. Decompress wraps the input in a GZipStream and hands it to
' ExtractBytesFromStream. That method reads the stream in chunks into a growing array and then
' trims the array to the bytes actually read.
Imports System.IO.Compression
Public Class ZipMan

      ''' <summary>
      ''' Compresses the data into gzip format
      ''' </summary>
      ''' <param name="data">Uncompressed data</param>
      ''' <returns>gzip compressed data as a byte array</returns>
    Public Function Compress(ByVal data As Byte()) As Byte()
        Dim stream As System.IO.MemoryStream
        Dim gzipStream As System.IO.Compression.GZipStream
        Try
            stream = New System.IO.MemoryStream
            ' The True argument leaves the MemoryStream open when the gzip stream closes; closing
            ' the gzip stream first writes its remaining data and footer, so the buffer is
            ' complete before it is read back.
            gzipStream = New System.IO.Compression.GZipStream(stream, System.IO.Compression.CompressionMode.Compress, True)
            gzipStream.Write(data, 0, data.Length)
            gzipStream.Close()
            stream.Position = 0
            ' The array is sized from the stream length, so a 30-byte result gives upper bound 29
            ' and exactly 30 elements.
            Dim bytCompressed(stream.Length - 1) As Byte
            stream.Read(bytCompressed, 0, stream.Length)
            Return bytCompressed
        Catch Ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Decompresses the data from gzip format
    ''' </summary>
    ''' <param name="data">Compressed data</param>
    ''' <returns>Uncompressed data in byte array</returns>
    Public Function Decompress(ByVal data As Byte()) As Byte()
        Dim stream As System.IO.MemoryStream
        Dim gzipStream As System.IO.Stream = Nothing
        Try
            stream = New System.IO.MemoryStream(data)
            gzipStream = Nothing
            gzipStream = New System.IO.Compression.GZipStream(stream, System.IO.Compression.CompressionMode.Decompress)
            ' The compressed length serves as the chunk size for each read.
            Return ExtractBytesFromStream(gzipStream, data.Length)
        Catch Ex As Exception
            Return Nothing
        Finally
            If gzipStream IsNot Nothing Then gzipStream.Close()
        End Try
    End Function
    Public Function ExtractBytesFromStream(ByVal stream As System.IO.Stream, ByVal dataBlock As Integer) As Byte()
        Dim BytesPlaceHolder() As Byte = Nothing, BlockCount As Integer = 0
        Dim intBytesRead As Integer
        Try
            Do
                ' Grows the array to BlockCount + dataBlock + 1 elements so a full chunk fits at
                ' offset BlockCount. With dataBlock 100 and reads of 100, 60 and 0 bytes, the
                ' array grows to 101, 201 and then 261 elements before being trimmed to 160.
                ReDim Preserve BytesPlaceHolder(BlockCount + dataBlock)
                intBytesRead = stream.Read(BytesPlaceHolder, BlockCount, dataBlock)
                If intBytesRead = 0 Then Exit Do
                BlockCount += intBytesRead
            Loop
            ' Trims the array to the bytes read; when nothing was read, the upper bound of -1
            ' yields an empty array, which is also the result for zero-length input.
            ReDim Preserve BytesPlaceHolder(BlockCount - 1)
            Return BytesPlaceHolder
        Catch Ex As Exception
            Return Nothing
        End Try
    End Function

End Class
