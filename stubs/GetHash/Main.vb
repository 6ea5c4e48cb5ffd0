' Stand-in for the GetHash library (a film-file hash), which no package registry serves. Written from
' TalriRen's call and the description beside it (google.vb GetNameFromFile).

''' <summary>
''' The 64-bit film-file hash looked up by content on the subtitles search: the file size plus the
''' sum of the file's first and last 64 KiB read as little-endian 64-bit words, overflow dropped.
''' </summary>
Public Class Main

    Private Const ChunkSize As Integer = 65536
    Private Const TwoTo64 As Decimal = 18446744073709551616D

    ''' <summary>
    ''' The hash as 8 bytes, most significant first, so that printing them in order as hex gives the
    ''' usual 16-digit form. A missing or unreadable file throws.
    ''' </summary>
    Public Shared Function ComputeHash(ByVal path As String) As Byte()
        Dim hash As ULong
        Using file As New FileStream(path, FileMode.Open, FileAccess.Read)
            hash = CULng(file.Length)
            hash = AddChunk(hash, file, 0)
            hash = AddChunk(hash, file, Math.Max(0, file.Length - ChunkSize))
        End Using
        Dim bytes As Byte() = BitConverter.GetBytes(hash)
        If BitConverter.IsLittleEndian Then Array.Reverse(bytes)
        Return bytes
    End Function

    ''' <summary>
    ''' Adds up to 64 KiB from offset as 64-bit words; a short tail is zero-padded.
    ''' </summary>
    Private Shared Function AddChunk(ByVal hash As ULong, ByVal file As FileStream, ByVal offset As Long) As ULong
        Dim buffer(ChunkSize - 1) As Byte
        file.Position = offset
        Dim count As Integer = 0
        Dim read As Integer
        Do
            read = file.Read(buffer, count, ChunkSize - count)
            count += read
        Loop While read > 0 AndAlso count < ChunkSize
        For i As Integer = 0 To count - 1 Step 8
            hash = CULng((CDec(hash) + BitConverter.ToUInt64(buffer, i)) Mod TwoTo64)
        Next
        Return hash
    End Function
End Class
