Imports System.IO

Partial Public Class Utils

#Region "Nested type: GraphicSet"

    Partial Friend NotInheritable Class GraphicSet
        ''' <summary>
        ''' Turns entries of the Fields list into ready-to-show picture boxes. Each GraphicN
        ''' property reads Fields(N) and builds the path
        ''' GraphicsPath\Graphics\&lt;value&gt;\&lt;value&gt;.jpg from the application setting. If
        ''' that file exists, the path goes to Statics.LoadWebImageToPictureBox; otherwise the box
        ''' gets the embedded niet image. The properties share no state except Fields and the
        ''' setting, so they can be read in any order, but Fields must be assigned first and hold at
        ''' least N+1 items. Nothing is cached, and every read creates and returns a new PictureBox.
        ''' </summary>
        Public Fields As ArrayList

        ''' <summary>
        ''' Reads Fields(3), the lowest index any property here uses; indices 0 to 2 are never read
        ''' in this class. For example, Fields(3) = "oak" with GraphicsPath "D:\Art" checks
        ''' D:\Art\Graphics\oak\oak.jpg, where both the folder and the file take the same value.
        ''' </summary>
        Friend ReadOnly Property Graphic3 As PictureBox
            Get
                ' A new control is made on every read, so the caller owns it and must place it on
                ' a form or dispose it. Reading Graphic3 twice gives two separate boxes.
                Dim pic As New PictureBox()
                ' File.Exists returns False instead of throwing for a missing file, an
                ' inaccessible location or a malformed path, so each of these cases falls through
                ' to the fallback image.
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(3)) & "\" & CStr(Fields(3)) & ".jpg") Then
                    ' The string built for the check is built again here, so the two expressions
                    ' must be edited together or the check would test a different file than the
                    ' one loaded.
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(3)) & "\" & CStr(Fields(3)) & ".jpg", True, True, "", False, False)
                Else
                    ' The image comes from the application's resources, so the box still shows
                    ' something when no file matches the value.
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(4), so Fields needs at least five items. With fewer, the ArrayList indexer
        ''' throws ArgumentOutOfRangeException before any file check, and no PictureBox is returned.
        ''' </summary>
        Friend ReadOnly Property Graphic4 As PictureBox
            Get
                Dim pic As New PictureBox()
                ' CStr converts whatever object is stored in the slot, so a numeric entry such as
                ' 42 gives the path GraphicsPath\Graphics\42\42.jpg.
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(4)) & "\" & CStr(Fields(4)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(4)) & "\" & CStr(Fields(4)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(5). If Fields was never assigned, the first index access throws
        ''' NullReferenceException, as in every property here.
        ''' </summary>
        Friend ReadOnly Property Graphic5 As PictureBox
            Get
                Dim pic As New PictureBox()
                ' Only the .jpg extension is tried; a file with the same name but another
                ' extension is not found, and the fallback is shown.
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(5)) & "\" & CStr(Fields(5)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(5)) & "\" & CStr(Fields(5)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(6) and needs seven items. Apart from the index, the body matches Graphic3,
        ''' so any change to the folder layout must be repeated in every property.
        ''' </summary>
        Friend ReadOnly Property Graphic6 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(6)) & "\" & CStr(Fields(6)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(6)) & "\" & CStr(Fields(6)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(7). Two slots with the same value give boxes showing the same file, because
        ''' the path depends only on the value, not on the index.
        ''' </summary>
        Friend ReadOnly Property Graphic7 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(7)) & "\" & CStr(Fields(7)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(7)) & "\" & CStr(Fields(7)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(8) and needs nine items. For example, Fields(8) = "tile" with GraphicsPath
        ''' "D:\Art" checks D:\Art\Graphics\tile\tile.jpg.
        ''' </summary>
        Friend ReadOnly Property Graphic8 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(8)) & "\" & CStr(Fields(8)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(8)) & "\" & CStr(Fields(8)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(9) and needs ten items. The else branch sets the niet resource whenever the
        ''' file is absent.
        ''' </summary>
        Friend ReadOnly Property Graphic9 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(9)) & "\" & CStr(Fields(9)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(9)) & "\" & CStr(Fields(9)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(10) and needs eleven items. GraphicsPath is read from My.Settings on every
        ''' access, so a setting changed at runtime applies to the next read without rebuilding the
        ''' GraphicSet.
        ''' </summary>
        Friend ReadOnly Property Graphic10 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(10)) & "\" & CStr(Fields(10)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(10)) & "\" & CStr(Fields(10)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(11) and needs twelve items. The path is plain concatenation, so a value
        ''' containing a backslash points into a subfolder: "a\b" checks Graphics\a\b\a\b.jpg.
        ''' </summary>
        Friend ReadOnly Property Graphic11 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(11)) & "\" & CStr(Fields(11)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(11)) & "\" & CStr(Fields(11)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(12) and needs thirteen items. Each read calls File.Exists again, so reading
        ''' the property in a loop repeats the disk check every time.
        ''' </summary>
        Friend ReadOnly Property Graphic12 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(12)) & "\" & CStr(Fields(12)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(12)) & "\" & CStr(Fields(12)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(13) and needs fourteen items. The returned box has no parent, so its size
        ''' and position stay at PictureBox defaults until the caller sets them.
        ''' </summary>
        Friend ReadOnly Property Graphic13 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(13)) & "\" & CStr(Fields(13)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(13)) & "\" & CStr(Fields(13)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(14) and needs fifteen items; the index inside CStr must match the
        ''' property's number in both the check and the load.
        ''' </summary>
        Friend ReadOnly Property Graphic14 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(14)) & "\" & CStr(Fields(14)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(14)) & "\" & CStr(Fields(14)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(15) and needs sixteen items. The entry is converted with CStr four times
        ''' per read, once for each place it appears in the two paths.
        ''' </summary>
        Friend ReadOnly Property Graphic15 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(15)) & "\" & CStr(Fields(15)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(15)) & "\" & CStr(Fields(15)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(16) and needs seventeen items; with exactly sixteen, this and every later
        ''' property throw while Graphic3 to Graphic15 still work.
        ''' </summary>
        Friend ReadOnly Property Graphic16 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(16)) & "\" & CStr(Fields(16)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(16)) & "\" & CStr(Fields(16)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(17) and needs eighteen items. For example, "oak" here checks the same file
        ''' as "oak" in Fields(3).
        ''' </summary>
        Friend ReadOnly Property Graphic17 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(17)) & "\" & CStr(Fields(17)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(17)) & "\" & CStr(Fields(17)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(18) and needs nineteen items. Whichever branch runs, the same local box is
        ''' returned.
        ''' </summary>
        Friend ReadOnly Property Graphic18 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(18)) & "\" & CStr(Fields(18)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(18)) & "\" & CStr(Fields(18)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(19) and needs twenty items; the fallback image is set directly on Image,
        ''' without going through the loader.
        ''' </summary>
        Friend ReadOnly Property Graphic19 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(19)) & "\" & CStr(Fields(19)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(19)) & "\" & CStr(Fields(19)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(20) and needs twenty-one items. Its result does not depend on any other
        ''' property or on earlier reads.
        ''' </summary>
        Friend ReadOnly Property Graphic20 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(20)) & "\" & CStr(Fields(20)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(20)) & "\" & CStr(Fields(20)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(21) and needs twenty-two items; the existence check and the load are two
        ''' separate steps on the same path.
        ''' </summary>
        Friend ReadOnly Property Graphic21 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(21)) & "\" & CStr(Fields(21)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(21)) & "\" & CStr(Fields(21)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(22) and needs twenty-three items; the loader receives the full local file
        ''' path built above.
        ''' </summary>
        Friend ReadOnly Property Graphic22 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(22)) & "\" & CStr(Fields(22)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(22)) & "\" & CStr(Fields(22)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(23) and needs twenty-four items. Like the others, it is read-only and never
        ''' changes Fields.
        ''' </summary>
        Friend ReadOnly Property Graphic23 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(23)) & "\" & CStr(Fields(23)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(23)) & "\" & CStr(Fields(23)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(24) and needs twenty-five items; the folder name and the file name are
        ''' always the same converted value.
        ''' </summary>
        Friend ReadOnly Property Graphic24 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(24)) & "\" & CStr(Fields(24)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(24)) & "\" & CStr(Fields(24)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(25) and needs twenty-six items, and it falls back to the niet resource
        ''' exactly as Graphic3 does.
        ''' </summary>
        Friend ReadOnly Property Graphic25 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(25)) & "\" & CStr(Fields(25)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(25)) & "\" & CStr(Fields(25)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(26) and needs twenty-seven items. Each call returns a new box that the
        ''' caller is responsible for.
        ''' </summary>
        Friend ReadOnly Property Graphic26 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(26)) & "\" & CStr(Fields(26)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(26)) & "\" & CStr(Fields(26)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(27) and needs twenty-eight items; the loader is given the same arguments as
        ''' in every other property.
        ''' </summary>
        Friend ReadOnly Property Graphic27 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(27)) & "\" & CStr(Fields(27)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(27)) & "\" & CStr(Fields(27)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(28) and needs twenty-nine items, using the same path layout and fallback as
        ''' the properties above.
        ''' </summary>
        Friend ReadOnly Property Graphic28 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(28)) & "\" & CStr(Fields(28)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(28)) & "\" & CStr(Fields(28)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

        ''' <summary>
        ''' Reads Fields(29), the highest index used, so a Fields list of thirty items serves every
        ''' property, and entries beyond index 29 are never read here.
        ''' </summary>
        Friend ReadOnly Property Graphic29 As PictureBox
            Get
                Dim pic As New PictureBox()
                If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(29)) & "\" & CStr(Fields(29)) & ".jpg") Then
                    Statics.LoadWebImageToPictureBox(pic, My.Settings.GraphicsPath & "\Graphics\" & CStr(Fields(29)) & "\" & CStr(Fields(29)) & ".jpg", True, True, "", False, False)
                Else
                    pic.Image = My.Resources.niet
                End If
                Return pic
            End Get
        End Property

    End Class
#End Region

End Class
