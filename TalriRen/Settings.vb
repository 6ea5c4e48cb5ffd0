' Partial Windows Forms class for a settings dialog, declaring its labels, checkboxes, color
' dialog and rating button alongside assembly-visible change flags. The constructor builds the
' controls through InitializeComponent, and Dispose releases the component container before the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Settings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents ChkPlayOnClick As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents ChkDefaultPlayer As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMD5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents ChkM4v As System.Windows.Forms.CheckBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ChkFlv As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ButRartingStars As System.Windows.Forms.Button
    Friend WithEvents LblRatingStars As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

    Friend MDirectories As String
    ''' <summary>
    ''' Each Did flag starts False, so a flag reads True only if some other code sets it while the
    ''' form is in use.
    ''' </summary>
    Friend DidDirectoryChanged As Boolean = False
    Friend DidMoveWhenMovedChange As Boolean = False
    Friend DidGenreChange As Boolean = False
    Friend DidPlotChange As Boolean = False
    Friend DidDefualtViewChange As Boolean = False
    Private FirstLoad As Boolean = True
    ''' <summary>
    ''' VB runs field initializers before the constructor body, so C is already assigned when
    ''' InitializeComponent runs.
    ''' </summary>
    Private C As Colors = Colors.Instance()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False (finalizer path), managed components are left alone, and the
            ' Nothing check covers forms with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
