' Gathers unrelated helpers on the partial Utils class. They highlight a letter button on the main
' form, read the browser command from the registry, guess from a title or path whether a file is a
' series episode, and encrypt or decrypt strings with Rijndael using a fixed key and IV that
' Encrypt and Decrypt must share to round-trip. The nested ActorImageSaver holds a list of Actor
' objects and writes their pictures as JPEG files under the Graphics\Actors folder, passing each
' target path through a folder check first. The Actors list is the only shared state and must be
' set before any save method runs.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Partial Public Class Utils
    ''' <summary>
    ''' Turns one alphabet button on Main gold and leaves every other button's colour as it was, so
    ''' any reset must happen elsewhere; input longer than one character matches no case and changes
    ''' nothing.
    ''' </summary>
    Public Sub HighLightLetter(Letter As String)
        Try
            ' ToUpper uses the current culture; a Nothing argument throws here and the empty Catch
            ' below swallows it, so the call simply does nothing.
            Select Case Letter.ToUpper
                ' All ten digits share the single But09 button.
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Main.But09.ForeColor = Color.Gold
                Case "A"
                    Main.ButA.ForeColor = Color.Gold
                Case "B"
                    Main.ButB.ForeColor = Color.Gold
                Case "C"
                    Main.ButC.ForeColor = Color.Gold
                Case "D"
                    Main.ButD.ForeColor = Color.Gold
                Case "E"
                    Main.ButE.ForeColor = Color.Gold
                Case "F"
                    Main.ButF.ForeColor = Color.Gold
                Case "G"
                    Main.ButG.ForeColor = Color.Gold
                Case "H"
                    Main.ButH.ForeColor = Color.Gold
                Case "I"
                    Main.ButI.ForeColor = Color.Gold
                Case "J"
                    Main.ButJ.ForeColor = Color.Gold
                Case "K"
                    Main.ButK.ForeColor = Color.Gold
                Case "L"
                    Main.ButL.ForeColor = Color.Gold
                Case "M"
                    Main.ButM.ForeColor = Color.Gold
                Case "N"
                    Main.ButN.ForeColor = Color.Gold
                Case "O"
                    Main.ButO.ForeColor = Color.Gold
                Case "P"
                    Main.ButP.ForeColor = Color.Gold
                Case "Q"
                    Main.ButQ.ForeColor = Color.Gold
                Case "R"
                    Main.ButR.ForeColor = Color.Gold
                Case "S"
                    Main.ButS.ForeColor = Color.Gold
                Case "T"
                    Main.ButT.ForeColor = Color.Gold
                Case "U"
                    Main.ButU.ForeColor = Color.Gold
                Case "V"
                    Main.ButV.ForeColor = Color.Gold
                Case "W"
                    Main.ButW.ForeColor = Color.Gold
                Case "X"
                    Main.ButX.ForeColor = Color.Gold
                Case "Y"
                    Main.ButY.ForeColor = Color.Gold
                Case "Z"
                    Main.ButZ.ForeColor = Color.Gold
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the lower-cased executable path from the HTTP open command in HKEY_CLASSES_ROOT;
    ''' there is no Catch, so a missing key makes key Nothing and the NullReferenceException reaches
    ''' the caller after Finally runs.
    ''' </summary>
    Friend Function GetDefaultBrowser() As String
        Dim browser As String = String.Empty
        Dim key As RegistryKey = Nothing
        Dim quote As String = Chr(34)
        Try
            key = My.Computer.Registry.ClassesRoot.OpenSubKey _
          ("HTTP\shell\open\command", False)
            'trim off quotes
            browser = key.GetValue(Nothing).ToString.ToLower.Replace(quote, "")
            ' Example: a command of "c:\dir\app.exe" -- "%1" becomes c:\dir\app.exe -- %1 after
            ' quote removal, does not end in exe, and is cut to c:\dir\app.exe; if no ".exe"
            ' occurs, LastIndexOf returns -1 and only the first three characters remain.
            If Not browser.EndsWith("exe") Then
                'get rid of everything after the ".exe"
                browser = browser.Substring(0, browser.LastIndexOf(".exe") + 4)
            End If
        Finally
            ' Closes the registry handle whether or not reading the value failed.
            If Not key Is Nothing Then
                key.Close()
            End If
        End Try
        Return browser
    End Function

    ''' <summary>
    ''' Guesses from a title or file path whether the item is a TV episode, testing known phrases
    ''' and show names in order and finally an SxxEyy pattern; the first branch that returns
    ''' decides, and a Nothing name throws.
    ''' </summary>
    Public Function CheckIfSeries(Name As String) As Boolean
        ' Prefix tests are repeated on GetFileNameWithoutExtension because Name may be a full
        ' path, where StartsWith on the whole string would see the drive or folder instead of the
        ' title.
        If Name.ToLower.Contains(" season ") OrElse Name.ToLower.Contains(" episode ") OrElse Name.ToLower.StartsWith("bones ") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.StartsWith("bones ") Then
            ' A name containing "star wars" is not rejected here; it falls through to the checks
            ' below and can still return True through one of them, such as the SxxEyy pattern.
            If Name.ToLower.Contains("star wars") Then
            Else
                Return True
            End If
        End If

        If Name.ToLower.Contains("buffy the vampire slayer") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.Contains("buffy the vampire slayer") Then
            Return True
        ElseIf Name.ToLower.Contains("the big bang theory") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.Contains("the big bang theory") Then
            Return True
        ElseIf Name.ToLower.StartsWith("angel ") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.StartsWith("angel ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("alias ") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.StartsWith("alias ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("family guy ") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.StartsWith("family guy ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("avatar") AndAlso Name.ToLower.Contains("ep") OrElse Name.ToLower.Contains("last airbender") Then
            Return True
        ElseIf Name.ToLower.StartsWith("animaniacs ") AndAlso Name.ToLower.Contains("ep") OrElse Name.ToLower.Contains("animaniacs ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("american dad ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("burn notice ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("how i met your mother ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("prison break ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("lost 1") OrElse Name.ToLower.StartsWith("lost 2") OrElse Name.ToLower.StartsWith("lost 3") OrElse Name.ToLower.StartsWith("lost 4") OrElse Name.ToLower.StartsWith("lost 5") OrElse Name.ToLower.StartsWith("lost 6") Then
            Return True
        ElseIf Name.ToLower.StartsWith("two & a half men ") OrElse Name.ToLower.StartsWith("two and a half men ") Then
            Return True
        ElseIf Name.ToLower.Contains("tom ") AndAlso Name.ToLower.Contains("jerry") Then
            Return True
        ElseIf Name.ToLower.StartsWith("24 day ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("band of brothers ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("spartacus gods of the arena ") Then
            Return True
        ElseIf Name.ToLower.StartsWith("heroes") Then
            Return True
        ElseIf Name.ToLower.StartsWith("gilmore girls") Then
            Return True
        ElseIf Name.ToLower.StartsWith("thomas & friends") Then
            Return True
        ElseIf Name.ToLower.StartsWith("all in the family") Then
            Return True
        ElseIf Name.ToLower.StartsWith("british gangsters faces of") Then
            Return True
        ElseIf Name.ToLower.StartsWith("cathouse the series") Then
            Return True
        ElseIf Name.ToLower.StartsWith("futurama") Then
            Return True
        ElseIf Name.ToLower.StartsWith("veggietales") Then
            Return True
        ElseIf Name.ToLower.StartsWith("the lost room") Then
            Return True
        ElseIf Name.ToLower.Contains("s") AndAlso Name.ToLower.Contains("e") OrElse System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.Contains("s") AndAlso System.IO.Path.GetFileNameWithoutExtension(Name).ToLower.Contains("e") Then
            Dim MatchData As Match
            Try
                ' Example: "show.s01e05.mkv" matches "s01e05" and returns True, while "Some Movie"
                ' has s and e but no digits after them and returns False; one- or two-digit season
                ' and episode numbers are accepted, with IgnoreCase covering upper and lower case.
                Dim MatchExpression As New Regex("[S|s][0-9]{1,2}[E|e][0-9]{1,2}", RegexOptions.IgnoreCase)
                MatchData = MatchExpression.Match(Name)
                If MatchData.Success Then
                    If Not String.IsNullOrEmpty(MatchData.Value) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        ElseIf Name.ToLower.Contains(" episode") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the Base64 text of the plaintext's UTF-8 bytes encrypted in CBC mode with PKCS7
    ''' padding, or Nothing if anything throws.
    ''' </summary>
    Public Function Encrypt(ByVal plainText As String) As String
        ' ASCII gives one byte per character, so this literal must be 32 characters for a 256-bit
        ' key and the IV literal 16 for the 128-bit block, and both must match Decrypt exactly.
        Dim CryptKey As String = "YOUR_32_CHARACTER_ENCRYPTION_KEY"
        Dim CryptIV As String = "YOUR_16_CHAR_IV_"

        Dim EncryptionKeyBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(CryptKey)
        Dim IVBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(CryptIV)

        Try
            Dim rm As New System.Security.Cryptography.RijndaelManaged()
            rm.Key = EncryptionKeyBytes
            rm.IV = IVBytes
            rm.Mode = System.Security.Cryptography.CipherMode.CBC
            Dim EncryptedByteArray() As Byte
            ' The key and IV are passed straight to CreateEncryptor, so the encryptor uses those
            ' bytes whatever the BlockSize and KeySize assignments do to the object's own Key and
            ' IV.
            Using aes As System.Security.Cryptography.RijndaelManaged = rm
                aes.BlockSize = 128
                aes.KeySize = 256

                Using encryptedStream As New System.IO.MemoryStream()
                    Using cs As New System.Security.Cryptography.CryptoStream(encryptedStream, aes.CreateEncryptor(EncryptionKeyBytes, IVBytes), System.Security.Cryptography.CryptoStreamMode.Write)
                        Using sw As New StreamWriter(cs)
                            sw.Write(plainText)
                        End Using
                        ' This runs only after the StreamWriter's End Using has disposed the
                        ' CryptoStream, which writes the final padded block; reading earlier would
                        ' lose it. Example: 5 bytes of text pad to one 16-byte block, giving 24
                        ' Base64 characters, and 20 bytes pad to 32, giving 44.
                        EncryptedByteArray = encryptedStream.ToArray()
                    End Using
                End Using
            End Using

            Return Convert.ToBase64String(EncryptedByteArray)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses Encrypt with the same key, IV, mode and padding; invalid Base64, a wrong key or
    ''' broken padding all throw inside the Try and yield Nothing.
    ''' </summary>
    Public Function Decrypt(ByVal cipherText As String) As String
        Dim CryptKey As String = "YOUR_32_CHARACTER_ENCRYPTION_KEY"
        Dim CryptIV As String = "YOUR_16_CHAR_IV_"

        Dim EncryptionKeyBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(CryptKey)
        Dim IVBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(CryptIV)

        Try
            Dim rm As New System.Security.Cryptography.RijndaelManaged
            rm.Key = EncryptionKeyBytes
            rm.IV = IVBytes
            rm.Mode = System.Security.Cryptography.CipherMode.CBC
            Using aes As System.Security.Cryptography.RijndaelManaged = rm
                aes.BlockSize = 128
                aes.KeySize = 256
                Using input As New MemoryStream(Convert.FromBase64String(cipherText))
                    Using cs As CryptoStream = New CryptoStream(input, aes.CreateDecryptor(EncryptionKeyBytes, IVBytes), System.Security.Cryptography.CryptoStreamMode.Read)
                        ' Returning from inside the Using blocks still disposes the CryptoStream,
                        ' the input stream and the Rijndael object before the method exits.
                        Return New StreamReader(cs).ReadToEnd()
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Partial Friend NotInheritable Class ActorImageSaver
        ''' <summary>
        ''' Holds Actor objects cast with CType in each save method; any other element type throws
        ''' an InvalidCastException that the empty Catch blocks swallow.
        ''' </summary>
        Public Actors As ArrayList

        ''' <summary>
        ''' Shares the other saver's list object rather than copying its elements; with Nothing,
        ''' Actors stays Nothing and every save method fails quietly at Actors.Count.
        ''' </summary>
        Public Sub New(other As Utils.ActorImageSaver)
            If other IsNot Nothing Then
                Actors = other.Actors
            End If
        End Sub

        ''' <summary>
        ''' Normalises both paths with GetFullPath and accepts fileName only if it lies inside the
        ''' actors folder; the thrown IOException is swallowed by the callers' Catch, so a rejected
        ''' name saves nothing.
        ''' </summary>
        Private Shared Function ResolveActorPicturePath(fileName As String) As String
            Dim actorsFolder As String = System.IO.Path.GetFullPath(My.Settings.GraphicsPath & "\Graphics\Actors\")
            Dim fullPath As String = System.IO.Path.GetFullPath(fileName)
            ' The folder string ends in a backslash, so a sibling such as Actors2 fails the prefix
            ' test, and an actor name like ..\x resolves one level up and is rejected.
            If Not fullPath.StartsWith(actorsFolder, StringComparison.OrdinalIgnoreCase) Then
                Throw New IOException("Actor picture path is outside the actors folder.")
            End If
            Return fullPath
        End Function

        ''' <summary>
        ''' Saves the first actor's picture as Graphics\Actors\&lt;ActorName&gt;.jpg; without an
        ''' actor or a picture URL nothing happens, and any load or save error is silently dropped.
        ''' </summary>
        Friend Sub SaveFirstActorPicture()
            Dim imageLoaded As Boolean
            Try
                ' The Count guard stops Actors(0) from throwing on an empty list.
                If Actors.Count > 0 Then
                    If Not String.IsNullOrEmpty(CType(Actors(0), Actor).ActorPic) Then
                        Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(0), Actor).ActorName & ".jpg")
                        Using picBox As New PictureBox
                            ' imageLoaded is filled in by the loader but never read afterwards;
                            ' success is judged only by whether picBox.Image can be copied below.
                            Statics.LoadWebImageToPictureBox(picBox, CType(Actors(0), Actor).ActorPic, False, imageLoaded, "", False, True)
                            ' Writes a new Bitmap copied from the loaded image; if nothing was
                            ' loaded, src is Nothing, the Bitmap constructor throws and no file is
                            ' written.
                            Using src As Image = picBox.Image, bm As New Bitmap(src)
                                bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                bm.Dispose()
                            End Using
                        End Using
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as SaveFirstActorPicture for the second actor, guarded by Count &gt; 1, saving to
        ''' &lt;ActorName&gt;.jpg.
        ''' </summary>
        Friend Sub SaveSecondActorPicture()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 1 Then
                    If Not String.IsNullOrEmpty(CType(Actors(1), Actor).ActorPic) Then
                        Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(1), Actor).ActorName & ".jpg")
                        Using picBox As New PictureBox
                            Statics.LoadWebImageToPictureBox(picBox, CType(Actors(1), Actor).ActorPic, False, imageLoaded, "", False, True)
                            Using src As Image = picBox.Image, bm As New Bitmap(src)
                                bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                bm.Dispose()
                            End Using
                        End Using
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as SaveFirstActorPicture for the third actor, guarded by Count &gt; 2.
        ''' </summary>
        Friend Sub SaveThirdActorPicture()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 2 Then
                    If Not String.IsNullOrEmpty(CType(Actors(2), Actor).ActorPic) Then
                        Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(2), Actor).ActorName & ".jpg")
                        Using picBox As New PictureBox
                            Statics.LoadWebImageToPictureBox(picBox, CType(Actors(2), Actor).ActorPic, False, imageLoaded, "", False, True)
                            Using src As Image = picBox.Image, bm As New Bitmap(src)
                                bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                bm.Dispose()
                            End Using
                        End Using
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Saves the first actor's first known-for image with a numeric suffix, so an actor named
        ''' Actor gives Actor1.jpg; the last loader argument is False here, where the actor-picture
        ''' savers pass True.
        ''' </summary>
        Friend Sub SaveKnownForPicture1()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 0 Then
                    If CType(Actors(0), Actor).ActorKnown.Count > 0 Then
                        If Not String.IsNullOrEmpty(CStr(CType(Actors(0), Actor).ActorKnown.Item(0))) Then
                            ' The suffix 1 to 4 keeps the known-for files from overwriting the
                            ' actor's own picture, <ActorName>.jpg.
                            Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(0), Actor).ActorName &
                                                     1.ToString() & ".jpg")
                            Using picBox As New PictureBox
                                Statics.LoadWebImageToPictureBox(picBox, CStr(CType(Actors(0), Actor).ActorKnown.Item(0)), False, imageLoaded, "", False, False)
                                Using src As Image = picBox.Image, bm As New Bitmap(src)
                                    bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                    bm.Dispose()
                                End Using
                            End Using
                        End If
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as SaveKnownForPicture1 for ActorKnown item 1, needing at least two entries and
        ''' saving &lt;ActorName&gt;2.jpg.
        ''' </summary>
        Friend Sub SaveKnownForPicture2()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 0 Then
                    If CType(Actors(0), Actor).ActorKnown.Count > 1 Then
                        If Not String.IsNullOrEmpty(CStr(CType(Actors(0), Actor).ActorKnown.Item(1))) Then
                            Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(0), Actor).ActorName &
                                                     2.ToString() & ".jpg")
                            Using picBox As New PictureBox
                                Statics.LoadWebImageToPictureBox(picBox, CStr(CType(Actors(0), Actor).ActorKnown.Item(1)), False, imageLoaded, "", False, False)
                                Using src As Image = picBox.Image, bm As New Bitmap(src)
                                    bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                    bm.Dispose()
                                End Using
                            End Using
                        End If
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as SaveKnownForPicture1 for ActorKnown item 2, needing at least three entries and
        ''' saving &lt;ActorName&gt;3.jpg.
        ''' </summary>
        Friend Sub SaveKnownForPicture3()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 0 Then
                    If CType(Actors(0), Actor).ActorKnown.Count > 2 Then
                        If Not String.IsNullOrEmpty(CStr(CType(Actors(0), Actor).ActorKnown.Item(2))) Then
                            Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(0), Actor).ActorName &
                                                     3.ToString() & ".jpg")
                            Using picBox As New PictureBox
                                Statics.LoadWebImageToPictureBox(picBox, CStr(CType(Actors(0), Actor).ActorKnown.Item(2)), False, imageLoaded, "", False, False)
                                Using src As Image = picBox.Image, bm As New Bitmap(src)
                                    bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                    bm.Dispose()
                                End Using
                            End Using
                        End If
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Same as SaveKnownForPicture1 for ActorKnown item 3, needing at least four entries and
        ''' saving &lt;ActorName&gt;4.jpg.
        ''' </summary>
        Friend Sub SaveKnownForPicture4()
            Dim imageLoaded As Boolean
            Try
                If Actors.Count > 0 Then
                    If CType(Actors(0), Actor).ActorKnown.Count > 3 Then
                        If Not String.IsNullOrEmpty(CStr(CType(Actors(0), Actor).ActorKnown.Item(3))) Then
                            Dim fileName As String = ResolveActorPicturePath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Actors(0), Actor).ActorName &
                                                     4.ToString() & ".jpg")
                            Using picBox As New PictureBox
                                Statics.LoadWebImageToPictureBox(picBox, CStr(CType(Actors(0), Actor).ActorKnown.Item(3)), False, imageLoaded, "", False, False)
                                Using src As Image = picBox.Image, bm As New Bitmap(src)
                                    bm.Save(fileName, Imaging.ImageFormat.Jpeg)
                                    bm.Dispose()
                                End Using
                            End Using
                        End If
                    End If
                End If
            Catch
            End Try
        End Sub
    End Class

End Class
