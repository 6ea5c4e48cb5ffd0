' Stand-in for the MediaInfo32/MediaInfo64 wrappers of the MediaInfo native library, which no
' package registry serves. Written from TalriRen's calls (Main.PlayAndMenus.vb, frame counts before playing):
' only New, Open and Get_. The native library is called through its narrow-string (UTF-8) entry
' points; MediaInfoWrapper.dll.config maps "MediaInfo.dll" to libmediainfo.so.0 under Mono.

''' <summary>
''' The MediaInfo library's entry points, shared by MediaInfo32 and MediaInfo64.
''' </summary>
Friend Module NativeMethods
    <DllImport("MediaInfo.dll", CharSet:=CharSet.Ansi)>
    Friend Function MediaInfoA_New() As IntPtr
    End Function

    <DllImport("MediaInfo.dll", CharSet:=CharSet.Ansi)>
    Friend Function MediaInfoA_Open(ByVal handle As IntPtr, ByVal fileName As String) As IntPtr
    End Function

    <DllImport("MediaInfo.dll", CharSet:=CharSet.Ansi)>
    Friend Function MediaInfoA_Get(ByVal handle As IntPtr, ByVal streamKind As UInteger, ByVal streamNumber As IntPtr, ByVal parameter As String, ByVal kindOfInfo As UInteger, ByVal kindOfSearch As UInteger) As IntPtr
    End Function

    <DllImport("MediaInfo.dll", CharSet:=CharSet.Ansi)>
    Friend Sub MediaInfoA_Delete(ByVal handle As IntPtr)
    End Sub
End Module

''' <summary>
''' One media file opened with the MediaInfo library. The stream kind and info kinds are the
''' library's numbers (TalriRen's StreamKind and InfoKind enums carry them).
''' </summary>
Public Class MediaInfo32
    Private _handle As IntPtr

    Public Sub New()
        _handle = MediaInfoA_New()
    End Sub

    ''' <summary>
    ''' Returns 1 when the file was opened and read, 0 otherwise.
    ''' </summary>
    Public Function Open(ByVal fileName As String) As Integer
        Return CInt(MediaInfoA_Open(_handle, fileName))
    End Function

    ''' <summary>
    ''' A field of a stream, for example Get_(1 (video), 0, "FrameCount", 1 (text), 0 (name)); an
    ''' empty string when the file or field is missing.
    ''' </summary>
    Public Function Get_(ByVal streamKind As UInteger, ByVal streamNumber As Integer, ByVal parameter As String, ByVal kindOfInfo As UInteger, ByVal kindOfSearch As UInteger) As String
        Return Marshal.PtrToStringAnsi(MediaInfoA_Get(_handle, streamKind, New IntPtr(streamNumber), parameter, kindOfInfo, kindOfSearch))
    End Function

    Protected Overrides Sub Finalize()
        ' Zero when the library could not be loaded in New.
        If _handle <> IntPtr.Zero Then MediaInfoA_Delete(_handle)
        MyBase.Finalize()
    End Sub
End Class

''' <summary>
''' The same as MediaInfo32, for callers that pick the class by the machine's word size; both use the
''' MediaInfo library that matches the running process.
''' </summary>
Public Class MediaInfo64
    Inherits MediaInfo32
End Class
