' WinApi wraps user32 calls that read the primary screen size and stretch a window over it.
' FormState saves a form's window state, border style, topmost flag and bounds, then makes the
' form borderless, topmost and full screen. Restore puts the saved values back, so Maximize must
' run before Restore for the values to be meaningful.
#Region "Usings"
Imports System.Runtime.InteropServices
#End Region

Namespace Org.Selrorix.WinForms

Public Class WinApi
  Public Declare Function GetSystemMetrics Lib "user32.dll" _
    Alias "GetSystemMetrics" (ByVal which As Integer) As Integer

  ''' <summary>
  ''' GetSystemMetrics indices for the screen width and height in pixels.
  ''' </summary>
  Private Const SM_CXSCREEN As Integer = 0
  Private Const SM_CYSCREEN As Integer = 1
  Public Shared ReadOnly Property ScreenX() As Integer
    Get
      Return WinApi.GetSystemMetrics(SM_CXSCREEN)
    End Get
  End Property
  Public Shared ReadOnly Property ScreenY() As Integer
    Get
      Return WinApi.GetSystemMetrics(SM_CYSCREEN)
    End Get
  End Property

#Region "SetWindowPos"
  Public Shared Sub SetWinFullScreen(ByVal hwnd As IntPtr)
    ' Sizes the window from 0,0 to the full screen width and height.
    WinApi.SetWindowPos(hwnd, m_hwnd_API_INTEROP_TOP_MOST, 0, 0, ScreenX, ScreenY, m_uFlags)
  End Sub

  Private Shared m_hwnd_API_INTEROP_TOP_MOST As IntPtr = IntPtr.Zero ' IntPtr.Zero = 0
  Private Const m_uFlags As Integer = 64
  <DllImport("user32.dll")> _
  Public Shared Sub SetWindowPos( _
             ByVal hwnd As IntPtr, ByVal hwndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal width As Integer, _
                                    ByVal height As Integer, ByVal flags As UInt32)
  End Sub

#End Region
End Class

Public Class FormState
  Private prevWindowState As FormWindowState
  Private prevFormBorderStyle As FormBorderStyle
  Private prevTopMost As Boolean
  Private prevBounds As Rectangle
  ''' <summary>
  ''' Stops a second Maximize from overwriting the saved state with the full-screen one; Restore
  ''' clears it.
  ''' </summary>
  Private boolMaximize As Boolean = False

#Region "Public Methods"
  Public Sub Maximize(ByVal targetForm As Form)
    If boolMaximize <> True Then
      boolMaximize = True

      Save(targetForm)

      targetForm.WindowState = FormWindowState.Maximized
      targetForm.FormBorderStyle = FormBorderStyle.None
      targetForm.TopMost = True
      WinApi.SetWinFullScreen(targetForm.Handle)
    End If
  End Sub

  Public Sub Save(ByVal targetForm As Form)
    'EDIT: to track the form's state
    prevWindowState = targetForm.WindowState
    prevFormBorderStyle = targetForm.FormBorderStyle
    prevTopMost = targetForm.TopMost
    prevBounds = targetForm.Bounds
  End Sub

  ''' <summary>
  ''' Without an earlier Save, the fields still hold their default values and those are applied.
  ''' </summary>
  Public Sub Restore(ByVal targetForm As Form)
    targetForm.WindowState = prevWindowState
    targetForm.FormBorderStyle = prevFormBorderStyle
    targetForm.TopMost = prevTopMost
    targetForm.Bounds = prevBounds
    boolMaximize = False
  End Sub
#End Region

End Class
End Namespace
