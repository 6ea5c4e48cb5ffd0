''' <summary>
''' The start-up splash screen. Message closes it before it shows, so that an error report is
''' not hidden behind it.
''' </summary>
Public Class Splash
    Inherits System.Windows.Forms.Form
End Class
