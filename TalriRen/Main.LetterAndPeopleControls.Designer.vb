Imports System.Windows.Forms

Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButK As System.Windows.Forms.Button
    Friend WithEvents ButJ As System.Windows.Forms.Button
    Friend WithEvents ButI As System.Windows.Forms.Button
    Friend WithEvents ButH As System.Windows.Forms.Button
    Friend WithEvents ButG As System.Windows.Forms.Button
    Friend WithEvents ButF As System.Windows.Forms.Button
    Friend WithEvents ButE As System.Windows.Forms.Button
    Friend WithEvents ButD As System.Windows.Forms.Button
    Friend WithEvents ButC As System.Windows.Forms.Button
    Friend WithEvents ButB As System.Windows.Forms.Button
    Friend WithEvents ButA As System.Windows.Forms.Button
    Friend WithEvents But09 As System.Windows.Forms.Button
    Friend WithEvents PCast1 As System.Windows.Forms.PictureBox
    Friend WithEvents PCast2 As System.Windows.Forms.PictureBox
    Friend WithEvents PCast3 As System.Windows.Forms.PictureBox
    Friend WithEvents GrpDirector As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBio As System.Windows.Forms.RichTextBox
    Friend WithEvents LblGrpDirector As System.Windows.Forms.Label
    Public WithEvents PicKnown4 As System.Windows.Forms.PictureBox
    Public WithEvents PicKnown3 As System.Windows.Forms.PictureBox
    Public WithEvents PicKnown2 As System.Windows.Forms.PictureBox
    Public WithEvents PicKnown1 As System.Windows.Forms.PictureBox
    Public WithEvents PicDirector As System.Windows.Forms.PictureBox
    Friend WithEvents ButGrpDirectorClose As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblMainCast1 As System.Windows.Forms.Label
    Friend WithEvents LblMainCast3 As System.Windows.Forms.Label
    Friend WithEvents LblMainCast2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSRestore As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicProgress As System.Windows.Forms.PictureBox
    Public WithEvents PicExComments As System.Windows.Forms.PictureBox
    Friend WithEvents ButTweet As System.Windows.Forms.Button
    Friend WithEvents TSShutdown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
End Class
