Partial Class Main
  Inherits System.Windows.Forms.Form

  Friend WithEvents PicStrip3 As System.Windows.Forms.PictureBox
  Friend WithEvents PicStrip2 As System.Windows.Forms.PictureBox
  Friend WithEvents PicStrip1 As System.Windows.Forms.PictureBox
  Friend WithEvents PicLarge As System.Windows.Forms.PictureBox
  Friend WithEvents PicQRCode As System.Windows.Forms.PictureBox
  Friend WithEvents ButExpand As System.Windows.Forms.Button
  Friend WithEvents LblPhotoStrip As System.Windows.Forms.Label
  Friend WithEvents TxtPlot As System.Windows.Forms.RichTextBox
  Friend WithEvents TxtQuote As System.Windows.Forms.RichTextBox
  Friend WithEvents GrpQuote As System.Windows.Forms.GroupBox
  Friend WithEvents TxtBigQuote As System.Windows.Forms.RichTextBox
  Friend WithEvents Timer3 As System.Windows.Forms.Timer
  Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents OpenFileLocation As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ButZ As System.Windows.Forms.Button
  Friend WithEvents ButY As System.Windows.Forms.Button
  Friend WithEvents ButX As System.Windows.Forms.Button
  Friend WithEvents ButW As System.Windows.Forms.Button
  Friend WithEvents ButV As System.Windows.Forms.Button
  Friend WithEvents ButU As System.Windows.Forms.Button
  Friend WithEvents ButT As System.Windows.Forms.Button
  Friend WithEvents ButS As System.Windows.Forms.Button
  Friend WithEvents ButR As System.Windows.Forms.Button
  Friend WithEvents ButQ As System.Windows.Forms.Button
  Friend WithEvents ButP As System.Windows.Forms.Button
  Friend WithEvents ButO As System.Windows.Forms.Button
  Friend WithEvents ButN As System.Windows.Forms.Button
  Friend WithEvents ButM As System.Windows.Forms.Button
  Friend WithEvents ButL As System.Windows.Forms.Button

End Class
