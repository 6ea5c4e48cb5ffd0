' Downloads cast and director images from web addresses and writes them as JPEG files under the
' Graphics folder of My.Settings.GraphicsPath, in one subfolder for actors and one for directors.
' DownloadSaveCast starts one background task per image: three portraits through ActorImageSaver,
' and up to four known-for images for each of the first three actors. It then polls once a second
' until the known-for tasks finish. DownloadSaveDirector writes the director's own picture, using
' a bundled placeholder for "no-profile" addresses, then fills four numbered gallery slots in
' parallel, with another placeholder wherever an address is missing or fails. Every path built in
' this file goes through PathInFolder, which refuses names that resolve outside their folder; both
' methods are Async Sub and swallow all exceptions, so callers can neither await them nor learn
' whether any file was written.
Imports WatTmdb.V3
Imports System.IO

Partial Public Class Utils

    ''' <summary>
    ''' Only list indexes 0 to 2 and known-for entries 0 to 3 are read, so any further actors or
    ''' images are ignored. Known-for entry j (0-based) of an actor is saved as
    ''' &lt;ActorName&gt;&lt;j+1&gt;.jpg; for example, ActorKnown(2) of "Ann" becomes Ann3.jpg.
    ''' Because this is an Async Sub, the caller gets control back at the first Await and cannot
    ''' observe completion.
    ''' </summary>
    Public Async Sub DownloadSaveCast(Actors As ArrayList)
        Try

            ' The folder must exist before any task starts, because every task saves straight into
            ' it and PathInFolder only checks paths; it creates no directories.
            If Not Directory.Exists(My.Settings.GraphicsPath + "\Graphics\Actors") Then
                Directory.CreateDirectory(My.Settings.GraphicsPath + "\Graphics\Actors")
            End If

            ' The three actors' portraits, <ActorName>.jpg, from their ActorPic.
            Dim portraits As New ActorImageSaver(Nothing) With {.Actors = Actors}
            Dim t4 = Task.Run(AddressOf portraits.SaveFirstActorPicture)
            Dim t5 = Task.Run(AddressOf portraits.SaveSecondActorPicture)
            Dim t9 = Task.Run(AddressOf portraits.SaveThirdActorPicture)

            ' The first actor has no Count guard. An empty list or a short ActorKnown makes the
            ' index throw inside the task, the task's own Catch swallows it, and that file is
            ' simply not written. Actors(0) is typed Object, so ActorKnown and ActorName are
            ' resolved by late binding.
            Dim t1 = New Task(Sub()
                                  Try
                                      If Not String.IsNullOrEmpty(Actors(0).ActorKnown(0)) Then
                                          ' ActorName + "1" concatenates, giving for example
                                          ' Ann1.jpg. A name containing ..\ that resolves outside
                                          ' the Actors folder makes PathInFolder throw, and the
                                          ' Catch skips this image.
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + Actors(0).ActorName + 1.ToString + ".jpg")
                                          ' The Using disposes the downloaded Image after the
                                          ' copy. The Bitmap copy is what gets written, always as
                                          ' JPEG whatever format was downloaded.
                                          Using src As Image = Statics.LoadWebImage(Actors(0).ActorKnown(0)), bmp As New Bitmap(src)
                                              bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                              bmp.Dispose()
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t1.Start()

            ' Same steps as t1 for the second known-for entry, saved with the suffix 2.
            Dim t6 = New Task(Sub()
                                  Try
                                      If Not String.IsNullOrEmpty(Actors(0).ActorKnown(1)) Then
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + Actors(0).ActorName + 2.ToString + ".jpg")
                                          Using src As Image = Statics.LoadWebImage(Actors(0).ActorKnown(1)), bmp As New Bitmap(src)
                                              bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                              bmp.Dispose()
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t6.Start()

            Dim t11 = New Task(Sub()
                                   Try
                                       If Not String.IsNullOrEmpty(Actors(0).ActorKnown(2)) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + Actors(0).ActorName + 3.ToString + ".jpg")
                                           Using src As Image = Statics.LoadWebImage(Actors(0).ActorKnown(2)), bmp As New Bitmap(src)
                                               bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                               bmp.Dispose()
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t11.Start()
            Dim t16 = New Task(Sub()
                                   Try
                                       If Not String.IsNullOrEmpty(Actors(0).ActorKnown(3)) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + Actors(0).ActorName + 4.ToString + ".jpg")
                                           Using src As Image = Statics.LoadWebImage(Actors(0).ActorKnown(3)), bmp As New Bitmap(src)
                                               bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                               bmp.Dispose()
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t16.Start()


            ' Later actors are guarded. AndAlso checks Actors.Count and ActorKnown.Count before
            ' any indexing and stops at the first false test, so a short list skips the download
            ' without an exception. CType fixes the element as Actor, so a non-Actor element
            ' throws InvalidCastException into the Catch.
            Dim t2 = New Task(Sub()
                                  Try
                                      If Actors.Count > 1 AndAlso CType(Actors(1), Actor).ActorKnown.Count > 0 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(1), Actor).ActorKnown(0))) Then
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(1), Actor).ActorName + 1.ToString + ".jpg")
                                          Using ImgActor As New PictureBox
                                              ' These tasks download into a throwaway PictureBox
                                              ' rather than through LoadWebImage, then read the
                                              ' result back from its Image property.
                                              Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(1), Actor).ActorKnown(0)), False, False, "", False, False)
                                              ' If the load leaves ImgActor.Image as Nothing, New
                                              ' Bitmap throws and the Catch skips this file.
                                              ' Otherwise the inner Using disposes the image after
                                              ' the copy and the outer Using disposes the
                                              ' PictureBox.
                                              Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                  bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                  bmp.Dispose()
                                              End Using
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t2.Start()
            Dim t7 = New Task(Sub()
                                  Try
                                      ' ActorKnown.Count > 1 means at least two entries must exist
                                      ' before index 1 is read.
                                      If Actors.Count > 1 AndAlso CType(Actors(1), Actor).ActorKnown.Count > 1 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(1), Actor).ActorKnown(1))) Then
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(1), Actor).ActorName + 2.ToString + ".jpg")
                                          Using ImgActor As New PictureBox
                                              Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(1), Actor).ActorKnown(1)), False, False, "", False, False)
                                              Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                  bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                  bmp.Dispose()
                                              End Using
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t7.Start()
            Dim t12 = New Task(Sub()
                                   Try
                                       If Actors.Count > 1 AndAlso CType(Actors(1), Actor).ActorKnown.Count > 2 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(1), Actor).ActorKnown(2))) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(1), Actor).ActorName + 3.ToString + ".jpg")
                                           Using ImgActor As New PictureBox
                                               Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(1), Actor).ActorKnown(2)), False, False, "", False, False)
                                               Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                   bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                   bmp.Dispose()
                                               End Using
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t12.Start()
            Dim t17 = New Task(Sub()
                                   Try
                                       ' Worked case: an actor with three known-for addresses
                                       ' passes the tests for indexes 0 to 2 and fails this Count
                                       ' > 3 test, so only files 1 to 3 are written for it.
                                       If Actors.Count > 1 AndAlso CType(Actors(1), Actor).ActorKnown.Count > 3 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(1), Actor).ActorKnown(3))) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(1), Actor).ActorName + 4.ToString + ".jpg")
                                           Using ImgActor As New PictureBox
                                               Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(1), Actor).ActorKnown(3)), False, False, "", False, False)
                                               Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                   bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                   bmp.Dispose()
                                               End Using
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t17.Start()


            ' Actors.Count > 2 requires at least three actors. With only two, all four of the
            ' third actor's tasks do nothing and complete at once.
            Dim t3 = New Task(Sub()
                                  Try
                                      If Actors.Count > 2 AndAlso CType(Actors(2), Actor).ActorKnown.Count > 0 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(2), Actor).ActorKnown(0))) Then
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(2), Actor).ActorName + 1.ToString + ".jpg")
                                          Using ImgActor As New PictureBox
                                              Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(2), Actor).ActorKnown(0)), False, False, "", False, False)
                                              Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                  bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                  bmp.Dispose()
                                              End Using
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t3.Start()
            Dim t8 = New Task(Sub()
                                  Try
                                      If Actors.Count > 2 AndAlso CType(Actors(2), Actor).ActorKnown.Count > 1 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(2), Actor).ActorKnown(1))) Then
                                          Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(2), Actor).ActorName + 2.ToString + ".jpg")
                                          Using ImgActor As New PictureBox
                                              Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(2), Actor).ActorKnown(1)), False, False, "", False, False)
                                              Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                  bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                  bmp.Dispose()
                                              End Using
                                          End Using

                                      End If

                                  Catch ex As Exception
                                  End Try
                              End Sub)
            t8.Start()
            Dim t13 = New Task(Sub()
                                   Try
                                       If Actors.Count > 2 AndAlso CType(Actors(2), Actor).ActorKnown.Count > 2 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(2), Actor).ActorKnown(2))) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(2), Actor).ActorName + 3.ToString + ".jpg")
                                           Using ImgActor As New PictureBox
                                               Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(2), Actor).ActorKnown(2)), False, False, "", False, False)
                                               Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                   bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                   bmp.Dispose()
                                               End Using
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t13.Start()
            Dim t18 = New Task(Sub()
                                   Try
                                       If Actors.Count > 2 AndAlso CType(Actors(2), Actor).ActorKnown.Count > 3 AndAlso Not String.IsNullOrEmpty(CStr(CType(Actors(2), Actor).ActorKnown(3))) Then
                                           Dim Info = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Actors", My.Settings.GraphicsPath + "\Graphics\Actors\" + CType(Actors(2), Actor).ActorName + 4.ToString + ".jpg")
                                           Using ImgActor As New PictureBox
                                               Statics.LoadWebImageToPictureBox(ImgActor, CStr(CType(Actors(2), Actor).ActorKnown(3)), False, False, "", False, False)
                                               Using src As Image = ImgActor.Image, bmp As New Bitmap(src)
                                                   bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                   bmp.Dispose()
                                               End Using
                                           End Using

                                       End If

                                   Catch ex As Exception
                                   End Try
                               End Sub)
            t18.Start()


            ' The condition lists the twelve known-for tasks but not t4, t5 or t9, so the method's
            ' continuation does not wait on the portraits. Each listed task catches its own
            ' exceptions, so each one reaches IsCompleted.
            While Not t1.IsCompleted OrElse Not t2.IsCompleted OrElse Not t3.IsCompleted OrElse Not t6.IsCompleted OrElse Not t7.IsCompleted OrElse Not t8.IsCompleted _
                OrElse Not t11.IsCompleted OrElse Not t12.IsCompleted OrElse Not t13.IsCompleted OrElse Not t16.IsCompleted OrElse Not t17.IsCompleted OrElse Not t18.IsCompleted

                ' Task.Delay releases the thread between checks. Up to about one second can pass
                ' after the last task ends before the method returns.
                Await Task.Delay(1000)
            End While


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes &lt;DirectorName&gt;.jpg and, when DirectorPics is given, four gallery files
    ''' &lt;DirectorName&gt;1.jpg to &lt;DirectorName&gt;4.jpg. A Nothing DirectorPic throws at
    ''' Contains; the outer Catch swallows it, and neither the main picture nor the gallery is
    ''' written.
    ''' </summary>
    Public Async Sub DownloadSaveDirector(DirectorName As String, DirectorPic As String, DirectorPics As ArrayList)
        Try

            If Not Directory.Exists(My.Settings.GraphicsPath + "\Graphics\Directors") Then
                Directory.CreateDirectory(My.Settings.GraphicsPath + "\Graphics\Directors")
            End If
            Dim Imgdirector As New PictureBox

            ' The path is computed before any branch. A DirectorName that PathInFolder rejects
            ' therefore throws here, and the outer Catch ends the method before anything is
            ' written, gallery included.
            Dim Info As String = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Directors", My.Settings.GraphicsPath + "\Graphics\Directors\" + DirectorName + ".jpg")
            ' An address containing "no-profile" counts as having no picture. The NoDirector
            ' resource is written instead so that the file still exists.
            If DirectorPic.Contains("no-profile") Then
                Using bmp As New Bitmap(My.Resources.NoDirector)
                    bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            Else
                ' An empty address writes no main picture and leaves any earlier file in place. A
                ' failed download is swallowed by the inner Catch, so the gallery step below still
                ' runs.
                If Not String.IsNullOrEmpty(DirectorPic) Then
                    Try
                        Statics.LoadWebImageToPictureBox(Imgdirector, DirectorPic, False, False, "", False, False)
                        Using src As Image = Imgdirector.Image, bmp As New Bitmap(src)
                            bmp.Save(Info, System.Drawing.Imaging.ImageFormat.Jpeg)
                            bmp.Dispose()
                        End Using

                    Catch ex As Exception
                    Finally
                        ' The Finally disposes this PictureBox whether the save succeeded or
                        ' failed.
                        Imgdirector.Dispose()
                    End Try
                End If

            End If
            ' Nothing here means no gallery files are written. Any list, even an empty one,
            ' produces a file in all four slots, because missing entries get the placeholder.
            If Not DirectorPics Is Nothing Then


                ' Parallel.For runs i from 0 to 3 (the upper bound is exclusive), possibly at the
                ' same time, and returns only when every iteration has ended. Slot i reads
                ' DirectorPics(i) and writes <DirectorName><i+1>.jpg. For example, with two
                ' addresses, files 1 and 2 come from the web and files 3 and 4 get the NoCast
                ' placeholder.
                Dim Result = Parallel.For(0, 4, Sub(i)
                                                    Dim Pic As String = String.Empty
                                                    Dim ImgDir As PictureBox
                                                    ' The path is chosen outside the Try. A rejected
                                                    ' DirectorName therefore fails the iteration,
                                                    ' Parallel.For rethrows it as an AggregateException,
                                                    ' and the outer Catch ends the method.
                                                    Select Case i
                                                        Case 0
                                                            Pic = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Directors", My.Settings.GraphicsPath + "\Graphics\Directors\" + DirectorName + "1.jpg")
                                                        Case 1
                                                            Pic = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Directors", My.Settings.GraphicsPath + "\Graphics\Directors\" + DirectorName + "2.jpg")
                                                        Case 2
                                                            Pic = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Directors", My.Settings.GraphicsPath + "\Graphics\Directors\" + DirectorName + "3.jpg")
                                                        Case 3
                                                            Pic = PathInFolder(My.Settings.GraphicsPath + "\Graphics\Directors", My.Settings.GraphicsPath + "\Graphics\Directors\" + DirectorName + "4.jpg")
                                                    End Select
                                                    ImgDir = New PictureBox()
                                                    Try
                                                        ' Count - 1 >= i tests that index i exists. A
                                                        ' Nothing element makes ToString throw, and the
                                                        ' Catch turns that slot into a placeholder.
                                                        If DirectorPics.Count - 1 >= i AndAlso Not String.IsNullOrEmpty(DirectorPics(i).ToString) Then

                                                            ' The PictureBox created above is replaced by a
                                                            ' fresh one before the load. The Finally disposes
                                                            ' whichever instance ImgDir holds at the end.
                                                            ImgDir.Dispose()
                                                            ImgDir = New PictureBox()
                                                            Statics.LoadWebImageToPictureBox(ImgDir, DirectorPics(i).ToString, False, False, "", False, False)

                                                            Using src As Image = ImgDir.Image, bmp As New Bitmap(src)
                                                                bmp.Save(Pic, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                                bmp.Dispose()
                                                            End Using

                                                        Else
                                                            ' A missing or empty address writes the NoCast
                                                            ' resource so that the slot still has a file.
                                                            ImgDir.Dispose()
                                                            ImgDir = New PictureBox
                                                            ImgDir.Image = My.Resources.NoCast
                                                            Using bmp As New Bitmap(ImgDir.Image)
                                                                bmp.Save(Pic, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                                bmp.Dispose()
                                                            End Using

                                                        End If
                                                    Catch ex As Exception
                                                        ' Any failure while downloading or saving falls back
                                                        ' to the NoCast placeholder. If writing the
                                                        ' placeholder also fails, the exception leaves the
                                                        ' iteration, and Parallel.For rethrows it to the
                                                        ' outer Catch after the Finally runs.
                                                        ImgDir.Dispose()
                                                        ImgDir = New PictureBox
                                                        ImgDir.Image = My.Resources.NoCast
                                                        Using bmp As New Bitmap(ImgDir.Image)
                                                            bmp.Save(Pic, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                            bmp.Dispose()
                                                        End Using

                                                    Finally
                                                        ImgDir.Dispose()
                                                    End Try
                                                End Sub)

                ' Parallel.For has already returned with all iterations finished, and no iteration
                ' calls Break, so IsCompleted is True and this loop does not wait.
                While Not Result.IsCompleted
                    Await Task.Delay(1000)
                End While

            End If



        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns a path for saving only when its fully resolved form lies inside folder; otherwise it
    ''' throws UnauthorizedAccessException. Every caller in this file lets that exception end the
    ''' current image, or the whole method, through an empty Catch.
    ''' </summary>
    Private Shared Function PathInFolder(folder As String, filePath As String) As String
        ' Trimming trailing separators and then adding exactly one makes "C:\G\Actors" and
        ' "C:\G\Actors\" give the same root. It also stops a sibling such as C:\G\ActorsOld\x.jpg
        ' from passing the prefix test.
        Dim root As String = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) + Path.DirectorySeparatorChar
        ' GetFullPath resolves . and .. first, so "Actors\..\x.jpg" becomes a file directly in
        ' Graphics and fails. A path equal to the folder itself also fails, because the root ends
        ' with a separator. The comparison ignores case.
        If Not Path.GetFullPath(filePath).StartsWith(root, StringComparison.OrdinalIgnoreCase) Then
            Throw New UnauthorizedAccessException(filePath)
        End If
        ' The unresolved path is returned (with the system's separators), not the full one; the
        ' check only decides whether it may be used.
        Return SystemPath(filePath)
    End Function

End Class
