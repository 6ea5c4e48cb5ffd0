<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Share
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Share))
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LblFilmName = New System.Windows.Forms.Label()
        Me.LblRating = New System.Windows.Forms.Label()
        Me.LblCast = New System.Windows.Forms.Label()
        Me.LblDirector = New System.Windows.Forms.Label()
        Me.LblGenre = New System.Windows.Forms.Label()
        Me.PicFilm = New System.Windows.Forms.PictureBox()
        Me.ButShare = New System.Windows.Forms.Button()
        Me.TxtShare = New System.Windows.Forms.TextBox()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.White
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.White
        Me.CustomPanel1.BorderColor = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.PictureBox1)
        Me.CustomPanel1.Controls.Add(Me.LblFilmName)
        Me.CustomPanel1.Controls.Add(Me.LblRating)
        Me.CustomPanel1.Controls.Add(Me.LblCast)
        Me.CustomPanel1.Controls.Add(Me.LblDirector)
        Me.CustomPanel1.Controls.Add(Me.LblGenre)
        Me.CustomPanel1.Controls.Add(Me.PicFilm)
        Me.CustomPanel1.Controls.Add(Me.ButShare)
        Me.CustomPanel1.Controls.Add(Me.TxtShare)
        Me.CustomPanel1.Location = New System.Drawing.Point(-3, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(474, 222)
        Me.CustomPanel1.TabIndex = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.TalriRen.My.Resources.Resources.Status
        Me.PictureBox1.Location = New System.Drawing.Point(21, 160)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(441, 21)
        Me.PictureBox1.TabIndex = 135
        Me.PictureBox1.TabStop = False
        '
        'LblFilmName
        '
        Me.LblFilmName.AutoSize = True
        Me.LblFilmName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblFilmName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblFilmName.Location = New System.Drawing.Point(117, 51)
        Me.LblFilmName.Name = "LblFilmName"
        Me.LblFilmName.Size = New System.Drawing.Size(16, 13)
        Me.LblFilmName.TabIndex = 134
        Me.LblFilmName.Text = "jjj"
        '
        'LblRating
        '
        Me.LblRating.AutoSize = True
        Me.LblRating.ForeColor = System.Drawing.Color.Black
        Me.LblRating.Location = New System.Drawing.Point(117, 68)
        Me.LblRating.Name = "LblRating"
        Me.LblRating.Size = New System.Drawing.Size(13, 13)
        Me.LblRating.TabIndex = 133
        Me.LblRating.Text = "jjj"
        '
        'LblCast
        '
        Me.LblCast.AutoSize = True
        Me.LblCast.ForeColor = System.Drawing.Color.Black
        Me.LblCast.Location = New System.Drawing.Point(117, 117)
        Me.LblCast.Name = "LblCast"
        Me.LblCast.Size = New System.Drawing.Size(13, 13)
        Me.LblCast.TabIndex = 132
        Me.LblCast.Text = "jjj"
        '
        'LblDirector
        '
        Me.LblDirector.AutoSize = True
        Me.LblDirector.ForeColor = System.Drawing.Color.Black
        Me.LblDirector.Location = New System.Drawing.Point(117, 103)
        Me.LblDirector.Name = "LblDirector"
        Me.LblDirector.Size = New System.Drawing.Size(13, 13)
        Me.LblDirector.TabIndex = 131
        Me.LblDirector.Text = "jjj"
        '
        'LblGenre
        '
        Me.LblGenre.AutoSize = True
        Me.LblGenre.ForeColor = System.Drawing.Color.Black
        Me.LblGenre.Location = New System.Drawing.Point(117, 89)
        Me.LblGenre.Name = "LblGenre"
        Me.LblGenre.Size = New System.Drawing.Size(13, 13)
        Me.LblGenre.TabIndex = 130
        Me.LblGenre.Text = "jjj"
        '
        'PicFilm
        '
        Me.PicFilm.Location = New System.Drawing.Point(21, 51)
        Me.PicFilm.Name = "PicFilm"
        Me.PicFilm.Size = New System.Drawing.Size(82, 103)
        Me.PicFilm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm.TabIndex = 128
        Me.PicFilm.TabStop = False
        '
        'ButShare
        '
        Me.ButShare.AutoSize = True
        Me.ButShare.BackgroundImage = Global.TalriRen.My.Resources.Resources.Share
        Me.ButShare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButShare.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButShare.ForeColor = System.Drawing.Color.White
        Me.ButShare.Location = New System.Drawing.Point(371, 188)
        Me.ButShare.Name = "ButShare"
        Me.ButShare.Size = New System.Drawing.Size(93, 28)
        Me.ButShare.TabIndex = 98
        Me.ButShare.Text = "Share"
        Me.ButShare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButShare.UseVisualStyleBackColor = True
        '
        'TxtShare
        '
        Me.TxtShare.BackColor = System.Drawing.Color.White
        Me.TxtShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtShare.ForeColor = System.Drawing.Color.Silver
        Me.TxtShare.Location = New System.Drawing.Point(21, 3)
        Me.TxtShare.Multiline = True
        Me.TxtShare.Name = "TxtShare"
        Me.TxtShare.Size = New System.Drawing.Size(441, 42)
        Me.TxtShare.TabIndex = 4
        Me.TxtShare.Text = "I saw this movie and I would like to recommend it..."
        '
        'Share
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 221)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Share"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Share Movie On Facebook"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents ButShare As System.Windows.Forms.Button
    Friend WithEvents TxtShare As System.Windows.Forms.TextBox
    Public WithEvents PicFilm As System.Windows.Forms.PictureBox
    Friend WithEvents LblRating As System.Windows.Forms.Label
    Friend WithEvents LblCast As System.Windows.Forms.Label
    Friend WithEvents LblDirector As System.Windows.Forms.Label
    Friend WithEvents LblGenre As System.Windows.Forms.Label
    Friend WithEvents LblFilmName As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
