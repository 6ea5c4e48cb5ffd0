<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.TxtAbout = New System.Windows.Forms.TextBox()
        Me.ButOk = New System.Windows.Forms.Button()
        Me.ButEmail = New System.Windows.Forms.Button()
        Me.ButUpdates = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicFilm1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WebLike = New System.Windows.Forms.WebBrowser()
        Me.ButFollow = New System.Windows.Forms.Button()
        CType(Me.PicFilm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtAbout
        '
        Me.TxtAbout.BackColor = System.Drawing.SystemColors.WindowText
        Me.TxtAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtAbout.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtAbout.ForeColor = System.Drawing.Color.Gold
        Me.TxtAbout.Location = New System.Drawing.Point(164, 172)
        Me.TxtAbout.Multiline = True
        Me.TxtAbout.Name = "TxtAbout"
        Me.TxtAbout.ReadOnly = True
        Me.TxtAbout.Size = New System.Drawing.Size(242, 141)
        Me.TxtAbout.TabIndex = 1
        Me.TxtAbout.TabStop = False
        Me.TxtAbout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButOk
        '
        Me.ButOk.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButOk.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButOk.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButOk.Location = New System.Drawing.Point(164, 320)
        Me.ButOk.Name = "ButOk"
        Me.ButOk.Size = New System.Drawing.Size(46, 26)
        Me.ButOk.TabIndex = 2
        Me.ButOk.Text = "OK"
        Me.ButOk.UseVisualStyleBackColor = False
        '
        'ButEmail
        '
        Me.ButEmail.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButEmail.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButEmail.Location = New System.Drawing.Point(216, 320)
        Me.ButEmail.Name = "ButEmail"
        Me.ButEmail.Size = New System.Drawing.Size(104, 26)
        Me.ButEmail.TabIndex = 3
        Me.ButEmail.Text = "E-Mail Author"
        Me.ButEmail.UseVisualStyleBackColor = False
        '
        'ButUpdates
        '
        Me.ButUpdates.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButUpdates.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButUpdates.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButUpdates.Location = New System.Drawing.Point(326, 320)
        Me.ButUpdates.Name = "ButUpdates"
        Me.ButUpdates.Size = New System.Drawing.Size(80, 26)
        Me.ButUpdates.TabIndex = 4
        Me.ButUpdates.Text = "Register"
        Me.ButUpdates.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(313, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "V5.5"
        '
        'PicFilm1
        '
        Me.PicFilm1.Image = My.Resources.Resources.TalriRenWeb
        Me.PicFilm1.Location = New System.Drawing.Point(10, 7)
        Me.PicFilm1.Name = "PicFilm1"
        Me.PicFilm1.Size = New System.Drawing.Size(106, 106)
        Me.PicFilm1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFilm1.TabIndex = 128
        Me.PicFilm1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Gold
        Me.LinkLabel1.Location = New System.Drawing.Point(1, 116)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(124, 13)
        Me.LinkLabel1.TabIndex = 129
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.talriren.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.PicFilm1)
        Me.Panel1.Location = New System.Drawing.Point(27, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(131, 136)
        Me.Panel1.TabIndex = 130
        '
        'WebLike
        '
        Me.WebLike.Location = New System.Drawing.Point(32, 323)
        Me.WebLike.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebLike.Name = "WebLike"
        Me.WebLike.ScrollBarsEnabled = False
        Me.WebLike.Size = New System.Drawing.Size(46, 21)
        Me.WebLike.TabIndex = 131
        Me.WebLike.Url = New System.Uri("", System.UriKind.Relative)
        '
        'ButFollow
        '
        Me.ButFollow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButFollow.Image = My.Resources.Resources.Follow
        Me.ButFollow.Location = New System.Drawing.Point(83, 320)
        Me.ButFollow.Name = "ButFollow"
        Me.ButFollow.Size = New System.Drawing.Size(64, 26)
        Me.ButFollow.TabIndex = 132
        Me.ButFollow.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = My.Resources.Resources.AboutFormRed
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(418, 364)
        Me.Controls.Add(Me.ButFollow)
        Me.Controls.Add(Me.WebLike)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButUpdates)
        Me.Controls.Add(Me.ButEmail)
        Me.Controls.Add(Me.ButOk)
        Me.Controls.Add(Me.TxtAbout)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.PicFilm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtAbout As System.Windows.Forms.TextBox
    Friend WithEvents ButOk As System.Windows.Forms.Button
    Friend WithEvents ButEmail As System.Windows.Forms.Button
    Friend WithEvents ButUpdates As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PicFilm1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents WebLike As System.Windows.Forms.WebBrowser
    Friend WithEvents ButFollow As System.Windows.Forms.Button
End Class
