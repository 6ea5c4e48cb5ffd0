' Computes a CRC-32 checksum over a stream using a lookup table. The constructor fills the
' 256-entry table from the reflected polynomial, and GetCrc32 reads the stream in 1024-byte
' chunks, folding each byte through that table.
Option Explicit On
Imports System.IO

Public Class CRC32
    Private crc32Table() As Int32
    Private Const BUFFER_SIZE As Int32 = 1024

    Public Function GetCrc32(ByRef stream As Stream) As Int32
        Dim crc32Result As Int32 = &HFFFFFFFF
        Dim buffer(BUFFER_SIZE) As Byte
        Dim readSize As Int32 = BUFFER_SIZE
        Dim count As Int32 = stream.Read(buffer, 0, readSize)
        Dim i As Int32
        Dim iLoop As Int32
        Do While (count > 0)
            For i = 0 To count - 1
                iLoop = ((crc32Result And &HFF) Xor buffer(i))
                ' Logical right shift by 8 on a signed Int32: dividing by 256 after clearing the
                ' low byte, then masking to 24 bits, keeps the sign bit from spreading into the
                ' result.
                crc32Result = ((crc32Result And &HFFFFFF00) \ &H100) And &HFFFFFF
                crc32Result = crc32Result Xor crc32Table(iLoop)
            Next i
            count = stream.Read(buffer, 0, readSize)
        Loop
        GetCrc32 = Not (crc32Result)
    End Function

    Public Sub New()
        Dim polynomial As Int32 = &HEDB88320
        Dim dwCrc32 As Int32
        ReDim crc32Table(256)
        Dim i, j As Int32
        For i = 0 To 255
            dwCrc32 = i
            For j = 8 To 1 Step -1
                If (dwCrc32 And 1) Then
                    ' Same unsigned-shift trick, here by one bit.
                    dwCrc32 = ((dwCrc32 And &HFFFFFFFE) \ &H2) And &H7FFFFFFF
                    dwCrc32 = dwCrc32 Xor polynomial
                Else
                    dwCrc32 = ((dwCrc32 And &HFFFFFFFE) \ &H2) And &H7FFFFFFF
                End If
            Next j
            crc32Table(i) = dwCrc32
        Next i
    End Sub

End Class
