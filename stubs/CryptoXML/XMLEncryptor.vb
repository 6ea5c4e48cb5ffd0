' Stand-in for the CryptoXML library (encrypted DataSet files), which no package registry serves.
' Written from TalriRen's calls (DBHelper.SaveEncoded/LoadEncoded): only the members those use.

''' <summary>
''' Writes a DataSet as XML (no schema) encrypted with AES, and reads such a file back. The key comes
''' from the user name and password through PBKDF2 (Rfc2898DeriveBytes) with a random salt per file.
''' File layout: 16-byte salt, 16-byte IV, then the AES-CBC cipher text of the UTF-8 XML.
''' </summary>
Public Class XMLEncryptor
    Private Const Iterations As Integer = 10000
    Private ReadOnly _secret As String

    Public Sub New(ByVal user As String, ByVal password As String)
        _secret = user & ControlChars.NullChar & password
    End Sub

    ''' <summary>
    ''' Replaces the file at path. Errors (path, disk) are thrown to the caller.
    ''' </summary>
    Public Sub WriteEncryptedXML(ByVal ds As DataSet, ByVal path As String)
        Dim salt(15) As Byte
        Using rng As New RNGCryptoServiceProvider
            rng.GetBytes(salt)
        End Using
        Using aes As Aes = CreateAes(salt), file As New FileStream(path, FileMode.Create, FileAccess.Write)
            aes.GenerateIV()
            file.Write(salt, 0, salt.Length)
            file.Write(aes.IV, 0, aes.IV.Length)
            Using crypto As New CryptoStream(file, aes.CreateEncryptor(), CryptoStreamMode.Write)
                ds.WriteXml(crypto, XmlWriteMode.IgnoreSchema)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The DataSet in a file written by WriteEncryptedXML with the same user and password; Nothing
    ''' on any error (missing file, other credentials, damaged file).
    ''' </summary>
    Public Function ReadEncryptedXML(ByVal path As String) As DataSet
        Try
            Using file As New FileStream(path, FileMode.Open, FileAccess.Read)
                Dim salt(15) As Byte, iv(15) As Byte
                If file.Read(salt, 0, 16) <> 16 OrElse file.Read(iv, 0, 16) <> 16 Then Return Nothing
                Using aes As Aes = CreateAes(salt)
                    aes.IV = iv
                    Using crypto As New CryptoStream(file, aes.CreateDecryptor(), CryptoStreamMode.Read)
                        Dim ds As New DataSet
                        ds.ReadXml(crypto)
                        Return ds
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function CreateAes(ByVal salt As Byte()) As Aes
        Dim aes As Aes = Aes.Create()
        Using kdf As New Rfc2898DeriveBytes(_secret, salt, Iterations)
            aes.Key = kdf.GetBytes(32)
        End Using
        Return aes
    End Function
End Class
