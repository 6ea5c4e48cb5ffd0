' Stand-in for the encoding part of the QrCodeNet library, which no package registry serves; the
' encoding itself is done by the QRCoder package. TalriRen imports this namespace without using it.

Namespace Encoding

    ''' <summary>
    ''' Turns text into the module matrix of its QR code, quiet zone included: one row per line of
    ''' modules, True for a dark module.
    ''' </summary>
    Friend Module QrEncoder
        Friend Function Encode(ByVal text As String) As List(Of Collections.BitArray)
            Using generator As New QRCodeGenerator, data As QRCodeData = generator.CreateQrCode(text, QRCodeGenerator.ECCLevel.M)
                Return New List(Of Collections.BitArray)(data.ModuleMatrix)
            End Using
        End Function
    End Module

End Namespace
