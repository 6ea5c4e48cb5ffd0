Partial Class Settings
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.CustomPanel2 = New TalriRen.CustomPanel()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabSettings = New System.Windows.Forms.TabPage()
        Me.LblAdding = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.ChkDefaultPlayer = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ChkProxy = New System.Windows.Forms.CheckBox()
        Me.ChkThumbnails = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ChkMoveWhenNotFound = New System.Windows.Forms.CheckBox()
        Me.ButBrowseGraphics = New System.Windows.Forms.Button()
        Me.TxtGraphics = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ChkCommandLine = New System.Windows.Forms.CheckBox()
        Me.TxtCommandLine = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ChkHideWhen = New System.Windows.Forms.CheckBox()
        Me.ButBrowseMv2 = New System.Windows.Forms.Button()
        Me.TxtMv2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButBrowse = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtWords = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LowRatingNum = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TopRatingNum = New System.Windows.Forms.NumericUpDown()
        Me.TabFinds = New System.Windows.Forms.TabPage()
        Me.ChkMD5 = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.ChkUserComments = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ChkDirectorInfo = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ChkPhotoStrips = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ChkFindQuotes = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RadGeneral = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.RadSpecific = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.RadFullPlot = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RadPlotSum = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadNYPlot = New System.Windows.Forms.RadioButton()
        Me.ChkSoundtrack = New System.Windows.Forms.CheckBox()
        Me.ChkCritics = New System.Windows.Forms.CheckBox()
        Me.ChkCastPics = New System.Windows.Forms.CheckBox()
        Me.ChkTrailers = New System.Windows.Forms.CheckBox()
        Me.ChkFindAll = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabVisual = New System.Windows.Forms.TabPage()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ChkPlayOnClick = New System.Windows.Forms.CheckBox()
        Me.TabFileTypes = New System.Windows.Forms.TabPage()
        Me.ChkFlv = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ChkM4v = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ChkM2ts = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ChkIso = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ChkRmvb = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ChkMvb = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ChkMov = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ChkMp4 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ChkWMV = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ChkMKV = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ChkMPG = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ChkAVI = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabColors = New System.Windows.Forms.TabPage()
        Me.ButBrowseBG = New System.Windows.Forms.Button()
        Me.TxtBGPath = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ButTitleBar = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.ButRight = New System.Windows.Forms.Button()
        Me.ButLeft = New System.Windows.Forms.Button()
        Me.CmbGradient = New System.Windows.Forms.ComboBox()
        Me.PanGrad = New TalriRen.CustomPanel()
        Me.LblRightGradient = New System.Windows.Forms.Label()
        Me.LblLeftGradient = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblGradient = New System.Windows.Forms.Label()
        Me.ChkGradient = New System.Windows.Forms.CheckBox()
        Me.ButCaptions = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButDefaults = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblCaptions = New System.Windows.Forms.Label()
        Me.LblTitleBar = New System.Windows.Forms.Label()
        Me.LblUsBoxOffice = New System.Windows.Forms.Label()
        Me.LblCriticsUsers = New System.Windows.Forms.Label()
        Me.LblParentalRating = New System.Windows.Forms.Label()
        Me.LblInformation = New System.Windows.Forms.Label()
        Me.LblFilmsGenre = New System.Windows.Forms.Label()
        Me.LblTitles = New System.Windows.Forms.Label()
        Me.LblAllBackgrounds = New System.Windows.Forms.Label()
        Me.ButUsBoxOffice = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ButCriticsUsers = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ButParentalRating = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ButInformation = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ButFilmsGenre = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ButTitles = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButAllBackgrounds = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ButRartingStars = New System.Windows.Forms.Button()
        Me.LblRatingStars = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.CustomPanel2.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabSettings.SuspendLayout
        CType(Me.LowRatingNum,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TopRatingNum,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabFinds.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.TabVisual.SuspendLayout
        Me.TabFileTypes.SuspendLayout
        Me.TabColors.SuspendLayout
        Me.CustomPanel1.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'CustomPanel2
        '
        Me.CustomPanel2.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel2.BackColor2 = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel2.BorderWidth = 2
        Me.CustomPanel2.Controls.Add(Me.ButSave)
        Me.CustomPanel2.Controls.Add(Me.TabControl1)
        Me.CustomPanel2.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Size = New System.Drawing.Size(566, 582)
        Me.CustomPanel2.TabIndex = 120
        '
        'ButSave
        '
        Me.ButSave.AutoSize = true
        Me.ButSave.BackgroundImage = My.Resources.Resources.Save
        Me.ButSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButSave.Location = New System.Drawing.Point(4, 511)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(82, 58)
        Me.ButSave.TabIndex = 119
        Me.ButSave.UseVisualStyleBackColor = true
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabSettings)
        Me.TabControl1.Controls.Add(Me.TabFinds)
        Me.TabControl1.Controls.Add(Me.TabVisual)
        Me.TabControl1.Controls.Add(Me.TabFileTypes)
        Me.TabControl1.Controls.Add(Me.TabColors)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 18)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(568, 505)
        Me.TabControl1.TabIndex = 111
        '
        'TabSettings
        '
        Me.TabSettings.BackColor = System.Drawing.Color.Black
        Me.TabSettings.Controls.Add(Me.LblAdding)
        Me.TabSettings.Controls.Add(Me.Label53)
        Me.TabSettings.Controls.Add(Me.ChkDefaultPlayer)
        Me.TabSettings.Controls.Add(Me.Label51)
        Me.TabSettings.Controls.Add(Me.Label49)
        Me.TabSettings.Controls.Add(Me.ChkProxy)
        Me.TabSettings.Controls.Add(Me.ChkThumbnails)
        Me.TabSettings.Controls.Add(Me.Label44)
        Me.TabSettings.Controls.Add(Me.ChkMoveWhenNotFound)
        Me.TabSettings.Controls.Add(Me.ButBrowseGraphics)
        Me.TabSettings.Controls.Add(Me.TxtGraphics)
        Me.TabSettings.Controls.Add(Me.Label43)
        Me.TabSettings.Controls.Add(Me.Label31)
        Me.TabSettings.Controls.Add(Me.ChkCommandLine)
        Me.TabSettings.Controls.Add(Me.TxtCommandLine)
        Me.TabSettings.Controls.Add(Me.Label30)
        Me.TabSettings.Controls.Add(Me.Label29)
        Me.TabSettings.Controls.Add(Me.ChkHideWhen)
        Me.TabSettings.Controls.Add(Me.ButBrowseMv2)
        Me.TabSettings.Controls.Add(Me.TxtMv2)
        Me.TabSettings.Controls.Add(Me.Label9)
        Me.TabSettings.Controls.Add(Me.ButBrowse)
        Me.TabSettings.Controls.Add(Me.Label5)
        Me.TabSettings.Controls.Add(Me.TxtWords)
        Me.TabSettings.Controls.Add(Me.Label4)
        Me.TabSettings.Controls.Add(Me.Label2)
        Me.TabSettings.Controls.Add(Me.LowRatingNum)
        Me.TabSettings.Controls.Add(Me.Label1)
        Me.TabSettings.Controls.Add(Me.TopRatingNum)
        Me.TabSettings.ForeColor = System.Drawing.Color.OrangeRed
        Me.TabSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSettings.Size = New System.Drawing.Size(560, 459)
        Me.TabSettings.TabIndex = 0
        Me.TabSettings.Text = "General"
        '
        'LblAdding
        '
        Me.LblAdding.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177,Byte))
        Me.LblAdding.ForeColor = System.Drawing.Color.White
        Me.LblAdding.Location = New System.Drawing.Point(-3, 180)
        Me.LblAdding.Name = "LblAdding"
        Me.LblAdding.Size = New System.Drawing.Size(567, 68)
        Me.LblAdding.TabIndex = 120
        Me.LblAdding.Text = "Collecting Movies..."
        Me.LblAdding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblAdding.Visible = false
        '
        'Label53
        '
        Me.Label53.AutoSize = true
        Me.Label53.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label53.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label53.Location = New System.Drawing.Point(43, 230)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(241, 18)
        Me.Label53.TabIndex = 153
        Me.Label53.Text = "Default Player Without Subtitles"
        '
        'ChkDefaultPlayer
        '
        Me.ChkDefaultPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkDefaultPlayer.ForeColor = System.Drawing.Color.White
        Me.ChkDefaultPlayer.Location = New System.Drawing.Point(8, 227)
        Me.ChkDefaultPlayer.Name = "ChkDefaultPlayer"
        Me.ChkDefaultPlayer.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkDefaultPlayer.Size = New System.Drawing.Size(35, 25)
        Me.ChkDefaultPlayer.TabIndex = 152
        Me.ChkDefaultPlayer.UseVisualStyleBackColor = true
        '
        'Label51
        '
        Me.Label51.AutoSize = true
        Me.Label51.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label51.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label51.Location = New System.Drawing.Point(46, 101)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(188, 18)
        Me.Label51.TabIndex = 151
        Me.Label51.Text = "Default View Thumbnails"
        '
        'Label49
        '
        Me.Label49.AutoSize = true
        Me.Label49.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label49.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label49.Location = New System.Drawing.Point(460, 431)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(84, 18)
        Me.Label49.TabIndex = 149
        Me.Label49.Text = "Use Proxy"
        '
        'ChkProxy
        '
        Me.ChkProxy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkProxy.ForeColor = System.Drawing.Color.White
        Me.ChkProxy.Location = New System.Drawing.Point(425, 429)
        Me.ChkProxy.Name = "ChkProxy"
        Me.ChkProxy.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkProxy.Size = New System.Drawing.Size(35, 25)
        Me.ChkProxy.TabIndex = 148
        Me.ChkProxy.UseVisualStyleBackColor = true
        '
        'ChkThumbnails
        '
        Me.ChkThumbnails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkThumbnails.ForeColor = System.Drawing.Color.White
        Me.ChkThumbnails.Location = New System.Drawing.Point(5, 98)
        Me.ChkThumbnails.Name = "ChkThumbnails"
        Me.ChkThumbnails.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkThumbnails.Size = New System.Drawing.Size(35, 25)
        Me.ChkThumbnails.TabIndex = 150
        Me.ChkThumbnails.UseVisualStyleBackColor = true
        '
        'Label44
        '
        Me.Label44.AutoSize = true
        Me.Label44.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label44.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label44.Location = New System.Drawing.Point(46, 78)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(290, 18)
        Me.Label44.TabIndex = 147
        Me.Label44.Text = "Move To Viewed When File Not Found"
        '
        'ChkMoveWhenNotFound
        '
        Me.ChkMoveWhenNotFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMoveWhenNotFound.ForeColor = System.Drawing.Color.White
        Me.ChkMoveWhenNotFound.Location = New System.Drawing.Point(5, 75)
        Me.ChkMoveWhenNotFound.Name = "ChkMoveWhenNotFound"
        Me.ChkMoveWhenNotFound.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkMoveWhenNotFound.Size = New System.Drawing.Size(35, 25)
        Me.ChkMoveWhenNotFound.TabIndex = 146
        Me.ChkMoveWhenNotFound.UseVisualStyleBackColor = true
        '
        'ButBrowseGraphics
        '
        Me.ButBrowseGraphics.BackColor = System.Drawing.Color.Black
        Me.ButBrowseGraphics.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButBrowseGraphics.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseGraphics.Location = New System.Drawing.Point(426, 198)
        Me.ButBrowseGraphics.Name = "ButBrowseGraphics"
        Me.ButBrowseGraphics.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseGraphics.TabIndex = 145
        Me.ButBrowseGraphics.Text = "Browse"
        Me.ButBrowseGraphics.UseVisualStyleBackColor = false
        '
        'TxtGraphics
        '
        Me.TxtGraphics.Location = New System.Drawing.Point(5, 198)
        Me.TxtGraphics.Name = "TxtGraphics"
        Me.TxtGraphics.Size = New System.Drawing.Size(415, 22)
        Me.TxtGraphics.TabIndex = 144
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label43.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label43.Location = New System.Drawing.Point(2, 177)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(397, 18)
        Me.Label43.TabIndex = 143
        Me.Label43.Text = "Save Graphics And Databases To (Empty=Default) :"
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label31.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label31.Location = New System.Drawing.Point(460, 337)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, 18)
        Me.Label31.TabIndex = 142
        Me.Label31.Text = "Enable"
        '
        'ChkCommandLine
        '
        Me.ChkCommandLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkCommandLine.ForeColor = System.Drawing.Color.White
        Me.ChkCommandLine.Location = New System.Drawing.Point(425, 334)
        Me.ChkCommandLine.Name = "ChkCommandLine"
        Me.ChkCommandLine.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkCommandLine.Size = New System.Drawing.Size(35, 25)
        Me.ChkCommandLine.TabIndex = 141
        Me.ChkCommandLine.UseVisualStyleBackColor = true
        '
        'TxtCommandLine
        '
        Me.TxtCommandLine.Enabled = false
        Me.TxtCommandLine.Location = New System.Drawing.Point(5, 335)
        Me.TxtCommandLine.Name = "TxtCommandLine"
        Me.TxtCommandLine.Size = New System.Drawing.Size(415, 22)
        Me.TxtCommandLine.TabIndex = 140
        Me.TxtCommandLine.Text = "C:\Program Files\VideoLAN\VLC\vlc.exe $f1 $f2 $s1 $s2"
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label30.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label30.Location = New System.Drawing.Point(2, 314)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(546, 18)
        Me.Label30.TabIndex = 139
        Me.Label30.Text = "Shell Command Line : Use $f1,$f2 For Movie Files-$s1,$s2 For Subtitles"
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label29.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label29.Location = New System.Drawing.Point(46, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(202, 18)
        Me.Label29.TabIndex = 138
        Me.Label29.Text = "Hide When Add To Viewed"
        '
        'ChkHideWhen
        '
        Me.ChkHideWhen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkHideWhen.ForeColor = System.Drawing.Color.White
        Me.ChkHideWhen.Location = New System.Drawing.Point(5, 52)
        Me.ChkHideWhen.Name = "ChkHideWhen"
        Me.ChkHideWhen.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkHideWhen.Size = New System.Drawing.Size(35, 25)
        Me.ChkHideWhen.TabIndex = 137
        Me.ChkHideWhen.UseVisualStyleBackColor = true
        '
        'ButBrowseMv2
        '
        Me.ButBrowseMv2.BackColor = System.Drawing.Color.Black
        Me.ButBrowseMv2.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButBrowseMv2.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseMv2.Location = New System.Drawing.Point(426, 283)
        Me.ButBrowseMv2.Name = "ButBrowseMv2"
        Me.ButBrowseMv2.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseMv2.TabIndex = 130
        Me.ButBrowseMv2.Text = "Browse"
        Me.ButBrowseMv2.UseVisualStyleBackColor = false
        '
        'TxtMv2
        '
        Me.TxtMv2.Location = New System.Drawing.Point(5, 283)
        Me.TxtMv2.Name = "TxtMv2"
        Me.TxtMv2.Size = New System.Drawing.Size(415, 22)
        Me.TxtMv2.TabIndex = 129
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(2, 262)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(348, 18)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Player Path (Mv2Player,BsPlayer,MediaPlayer)"
        '
        'ButBrowse
        '
        Me.ButBrowse.BackColor = System.Drawing.Color.Black
        Me.ButBrowse.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButBrowse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowse.Location = New System.Drawing.Point(5, 149)
        Me.ButBrowse.Name = "ButBrowse"
        Me.ButBrowse.Size = New System.Drawing.Size(110, 24)
        Me.ButBrowse.TabIndex = 121
        Me.ButBrowse.Text = "Add/Remove"
        Me.ButBrowse.UseVisualStyleBackColor = false
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(5, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 18)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "Movies Directories"
        '
        'TxtWords
        '
        Me.TxtWords.ForeColor = System.Drawing.Color.Black
        Me.TxtWords.Location = New System.Drawing.Point(4, 386)
        Me.TxtWords.Multiline = true
        Me.TxtWords.Name = "TxtWords"
        Me.TxtWords.Size = New System.Drawing.Size(416, 66)
        Me.TxtWords.TabIndex = 118
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(2, 365)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 18)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "Words To Cut Name From"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(5, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 18)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Low Rated Under"
        '
        'LowRatingNum
        '
        Me.LowRatingNum.BackColor = System.Drawing.Color.Black
        Me.LowRatingNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177,Byte))
        Me.LowRatingNum.ForeColor = System.Drawing.Color.OrangeRed
        Me.LowRatingNum.Location = New System.Drawing.Point(225, 26)
        Me.LowRatingNum.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.LowRatingNum.Name = "LowRatingNum"
        Me.LowRatingNum.Size = New System.Drawing.Size(35, 22)
        Me.LowRatingNum.TabIndex = 113
        Me.LowRatingNum.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!)
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 18)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Top Rated Above"
        '
        'TopRatingNum
        '
        Me.TopRatingNum.BackColor = System.Drawing.Color.Black
        Me.TopRatingNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177,Byte))
        Me.TopRatingNum.ForeColor = System.Drawing.Color.OrangeRed
        Me.TopRatingNum.Location = New System.Drawing.Point(225, 2)
        Me.TopRatingNum.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.TopRatingNum.Name = "TopRatingNum"
        Me.TopRatingNum.Size = New System.Drawing.Size(35, 22)
        Me.TopRatingNum.TabIndex = 111
        Me.TopRatingNum.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'TabFinds
        '
        Me.TabFinds.BackColor = System.Drawing.Color.Black
        Me.TabFinds.Controls.Add(Me.ChkMD5)
        Me.TabFinds.Controls.Add(Me.Label54)
        Me.TabFinds.Controls.Add(Me.ChkUserComments)
        Me.TabFinds.Controls.Add(Me.Label50)
        Me.TabFinds.Controls.Add(Me.ChkDirectorInfo)
        Me.TabFinds.Controls.Add(Me.Label48)
        Me.TabFinds.Controls.Add(Me.ChkPhotoStrips)
        Me.TabFinds.Controls.Add(Me.Label47)
        Me.TabFinds.Controls.Add(Me.ChkFindQuotes)
        Me.TabFinds.Controls.Add(Me.Label46)
        Me.TabFinds.Controls.Add(Me.Label28)
        Me.TabFinds.Controls.Add(Me.Label27)
        Me.TabFinds.Controls.Add(Me.GroupBox2)
        Me.TabFinds.Controls.Add(Me.GroupBox1)
        Me.TabFinds.Controls.Add(Me.ChkSoundtrack)
        Me.TabFinds.Controls.Add(Me.ChkCritics)
        Me.TabFinds.Controls.Add(Me.ChkCastPics)
        Me.TabFinds.Controls.Add(Me.ChkTrailers)
        Me.TabFinds.Controls.Add(Me.ChkFindAll)
        Me.TabFinds.Controls.Add(Me.Label37)
        Me.TabFinds.Controls.Add(Me.Label36)
        Me.TabFinds.Controls.Add(Me.Label35)
        Me.TabFinds.Controls.Add(Me.Label24)
        Me.TabFinds.Controls.Add(Me.Label3)
        Me.TabFinds.ForeColor = System.Drawing.Color.OrangeRed
        Me.TabFinds.Location = New System.Drawing.Point(4, 22)
        Me.TabFinds.Name = "TabFinds"
        Me.TabFinds.Size = New System.Drawing.Size(560, 459)
        Me.TabFinds.TabIndex = 3
        Me.TabFinds.Text = "Scan"
        '
        'ChkMD5
        '
        Me.ChkMD5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMD5.ForeColor = System.Drawing.Color.White
        Me.ChkMD5.Location = New System.Drawing.Point(9, 424)
        Me.ChkMD5.Name = "ChkMD5"
        Me.ChkMD5.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMD5.Size = New System.Drawing.Size(25, 25)
        Me.ChkMD5.TabIndex = 172
        Me.ChkMD5.UseVisualStyleBackColor = true
        '
        'Label54
        '
        Me.Label54.AutoSize = true
        Me.Label54.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label54.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label54.Location = New System.Drawing.Point(39, 426)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(117, 18)
        Me.Label54.TabIndex = 171
        Me.Label54.Text = "Use MD5 Hash"
        '
        'ChkUserComments
        '
        Me.ChkUserComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkUserComments.ForeColor = System.Drawing.Color.White
        Me.ChkUserComments.Location = New System.Drawing.Point(262, 283)
        Me.ChkUserComments.Name = "ChkUserComments"
        Me.ChkUserComments.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkUserComments.Size = New System.Drawing.Size(25, 25)
        Me.ChkUserComments.TabIndex = 170
        Me.ChkUserComments.UseVisualStyleBackColor = true
        '
        'Label50
        '
        Me.Label50.AutoSize = true
        Me.Label50.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label50.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label50.Location = New System.Drawing.Point(293, 285)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(165, 18)
        Me.Label50.TabIndex = 169
        Me.Label50.Text = "Find User Comments"
        '
        'ChkDirectorInfo
        '
        Me.ChkDirectorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkDirectorInfo.ForeColor = System.Drawing.Color.White
        Me.ChkDirectorInfo.Location = New System.Drawing.Point(262, 251)
        Me.ChkDirectorInfo.Name = "ChkDirectorInfo"
        Me.ChkDirectorInfo.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkDirectorInfo.Size = New System.Drawing.Size(25, 25)
        Me.ChkDirectorInfo.TabIndex = 168
        Me.ChkDirectorInfo.UseVisualStyleBackColor = true
        '
        'Label48
        '
        Me.Label48.AutoSize = true
        Me.Label48.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label48.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label48.Location = New System.Drawing.Point(293, 253)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(136, 18)
        Me.Label48.TabIndex = 167
        Me.Label48.Text = "Find Director Info"
        '
        'ChkPhotoStrips
        '
        Me.ChkPhotoStrips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkPhotoStrips.ForeColor = System.Drawing.Color.White
        Me.ChkPhotoStrips.Location = New System.Drawing.Point(8, 283)
        Me.ChkPhotoStrips.Name = "ChkPhotoStrips"
        Me.ChkPhotoStrips.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkPhotoStrips.Size = New System.Drawing.Size(25, 25)
        Me.ChkPhotoStrips.TabIndex = 166
        Me.ChkPhotoStrips.UseVisualStyleBackColor = true
        '
        'Label47
        '
        Me.Label47.AutoSize = true
        Me.Label47.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label47.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label47.Location = New System.Drawing.Point(38, 285)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(129, 18)
        Me.Label47.TabIndex = 165
        Me.Label47.Text = "Find PhotoStrips"
        '
        'ChkFindQuotes
        '
        Me.ChkFindQuotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkFindQuotes.ForeColor = System.Drawing.Color.White
        Me.ChkFindQuotes.Location = New System.Drawing.Point(8, 251)
        Me.ChkFindQuotes.Name = "ChkFindQuotes"
        Me.ChkFindQuotes.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkFindQuotes.Size = New System.Drawing.Size(25, 25)
        Me.ChkFindQuotes.TabIndex = 164
        Me.ChkFindQuotes.UseVisualStyleBackColor = true
        '
        'Label46
        '
        Me.Label46.AutoSize = true
        Me.Label46.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label46.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label46.Location = New System.Drawing.Point(39, 253)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(97, 18)
        Me.Label46.TabIndex = 163
        Me.Label46.Text = "Find Quotes"
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.Label28.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label28.Location = New System.Drawing.Point(236, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 23)
        Me.Label28.TabIndex = 162
        Me.Label28.Text = "Genre"
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label27.Location = New System.Drawing.Point(5, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 23)
        Me.Label27.TabIndex = 161
        Me.Label27.Text = "Plot"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.RadGeneral)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.RadSpecific)
        Me.GroupBox2.Location = New System.Drawing.Point(240, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(149, 99)
        Me.GroupBox2.TabIndex = 160
        Me.GroupBox2.TabStop = false
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label25.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label25.Location = New System.Drawing.Point(30, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(115, 18)
        Me.Label25.TabIndex = 131
        Me.Label25.Text = "General Genre"
        '
        'RadGeneral
        '
        Me.RadGeneral.AutoSize = true
        Me.RadGeneral.Location = New System.Drawing.Point(14, 20)
        Me.RadGeneral.Name = "RadGeneral"
        Me.RadGeneral.Size = New System.Drawing.Size(14, 13)
        Me.RadGeneral.TabIndex = 128
        Me.RadGeneral.UseVisualStyleBackColor = true
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label26.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label26.Location = New System.Drawing.Point(30, 42)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 18)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Specific Genre"
        '
        'RadSpecific
        '
        Me.RadSpecific.AutoSize = true
        Me.RadSpecific.Checked = true
        Me.RadSpecific.Location = New System.Drawing.Point(14, 45)
        Me.RadSpecific.Name = "RadSpecific"
        Me.RadSpecific.Size = New System.Drawing.Size(14, 13)
        Me.RadSpecific.TabIndex = 130
        Me.RadSpecific.TabStop = true
        Me.RadSpecific.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.RadFullPlot)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.RadPlotSum)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.RadNYPlot)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 99)
        Me.GroupBox1.TabIndex = 159
        Me.GroupBox1.TabStop = false
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label45.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label45.Location = New System.Drawing.Point(31, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 18)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Full Plot"
        '
        'RadFullPlot
        '
        Me.RadFullPlot.AutoSize = true
        Me.RadFullPlot.Checked = true
        Me.RadFullPlot.Location = New System.Drawing.Point(15, 18)
        Me.RadFullPlot.Name = "RadFullPlot"
        Me.RadFullPlot.Size = New System.Drawing.Size(14, 13)
        Me.RadFullPlot.TabIndex = 131
        Me.RadFullPlot.TabStop = true
        Me.RadFullPlot.UseVisualStyleBackColor = true
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label8.Location = New System.Drawing.Point(31, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 18)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Plot Summary"
        '
        'RadPlotSum
        '
        Me.RadPlotSum.AutoSize = true
        Me.RadPlotSum.Location = New System.Drawing.Point(15, 43)
        Me.RadPlotSum.Name = "RadPlotSum"
        Me.RadPlotSum.Size = New System.Drawing.Size(14, 13)
        Me.RadPlotSum.TabIndex = 124
        Me.RadPlotSum.UseVisualStyleBackColor = true
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label7.Location = New System.Drawing.Point(31, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 18)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "NY Plot"
        '
        'RadNYPlot
        '
        Me.RadNYPlot.AutoSize = true
        Me.RadNYPlot.Location = New System.Drawing.Point(15, 69)
        Me.RadNYPlot.Name = "RadNYPlot"
        Me.RadNYPlot.Size = New System.Drawing.Size(14, 13)
        Me.RadNYPlot.TabIndex = 126
        Me.RadNYPlot.UseVisualStyleBackColor = true
        '
        'ChkSoundtrack
        '
        Me.ChkSoundtrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkSoundtrack.ForeColor = System.Drawing.Color.White
        Me.ChkSoundtrack.Location = New System.Drawing.Point(8, 187)
        Me.ChkSoundtrack.Name = "ChkSoundtrack"
        Me.ChkSoundtrack.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkSoundtrack.Size = New System.Drawing.Size(25, 25)
        Me.ChkSoundtrack.TabIndex = 158
        Me.ChkSoundtrack.UseVisualStyleBackColor = true
        '
        'ChkCritics
        '
        Me.ChkCritics.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkCritics.ForeColor = System.Drawing.Color.White
        Me.ChkCritics.Location = New System.Drawing.Point(262, 218)
        Me.ChkCritics.Name = "ChkCritics"
        Me.ChkCritics.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkCritics.Size = New System.Drawing.Size(25, 25)
        Me.ChkCritics.TabIndex = 157
        Me.ChkCritics.UseVisualStyleBackColor = true
        '
        'ChkCastPics
        '
        Me.ChkCastPics.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkCastPics.ForeColor = System.Drawing.Color.White
        Me.ChkCastPics.Location = New System.Drawing.Point(8, 219)
        Me.ChkCastPics.Name = "ChkCastPics"
        Me.ChkCastPics.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkCastPics.Size = New System.Drawing.Size(25, 25)
        Me.ChkCastPics.TabIndex = 156
        Me.ChkCastPics.UseVisualStyleBackColor = true
        '
        'ChkTrailers
        '
        Me.ChkTrailers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkTrailers.ForeColor = System.Drawing.Color.White
        Me.ChkTrailers.Location = New System.Drawing.Point(262, 186)
        Me.ChkTrailers.Name = "ChkTrailers"
        Me.ChkTrailers.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkTrailers.Size = New System.Drawing.Size(25, 25)
        Me.ChkTrailers.TabIndex = 155
        Me.ChkTrailers.UseVisualStyleBackColor = true
        '
        'ChkFindAll
        '
        Me.ChkFindAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkFindAll.ForeColor = System.Drawing.Color.White
        Me.ChkFindAll.Location = New System.Drawing.Point(8, 156)
        Me.ChkFindAll.Name = "ChkFindAll"
        Me.ChkFindAll.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkFindAll.Size = New System.Drawing.Size(25, 25)
        Me.ChkFindAll.TabIndex = 154
        Me.ChkFindAll.UseVisualStyleBackColor = true
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label37.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label37.Location = New System.Drawing.Point(293, 220)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(179, 18)
        Me.Label37.TabIndex = 143
        Me.Label37.Text = "Find User/Critics Grade"
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label36.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label36.Location = New System.Drawing.Point(39, 221)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(111, 18)
        Me.Label36.TabIndex = 141
        Me.Label36.Text = "Find Cast Info"
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label35.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label35.Location = New System.Drawing.Point(293, 188)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(96, 18)
        Me.Label35.TabIndex = 139
        Me.Label35.Text = "Find Trailers"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label24.Location = New System.Drawing.Point(39, 189)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 18)
        Me.Label24.TabIndex = 136
        Me.Label24.Text = "Find Soundtrack"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label3.Location = New System.Drawing.Point(39, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(363, 18)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Scan All Movies - If true scans all movies 1 by 1"
        '
        'TabVisual
        '
        Me.TabVisual.BackColor = System.Drawing.Color.Black
        Me.TabVisual.Controls.Add(Me.Label52)
        Me.TabVisual.Controls.Add(Me.ChkPlayOnClick)
        Me.TabVisual.ForeColor = System.Drawing.Color.OrangeRed
        Me.TabVisual.Location = New System.Drawing.Point(4, 22)
        Me.TabVisual.Name = "TabVisual"
        Me.TabVisual.Size = New System.Drawing.Size(560, 459)
        Me.TabVisual.TabIndex = 4
        Me.TabVisual.Text = "Visual"
        '
        'Label52
        '
        Me.Label52.AutoSize = true
        Me.Label52.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label52.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label52.Location = New System.Drawing.Point(44, 17)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(202, 18)
        Me.Label52.TabIndex = 140
        Me.Label52.Text = "Click On Thumb Plays Film"
        '
        'ChkPlayOnClick
        '
        Me.ChkPlayOnClick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkPlayOnClick.ForeColor = System.Drawing.Color.White
        Me.ChkPlayOnClick.Location = New System.Drawing.Point(3, 14)
        Me.ChkPlayOnClick.Name = "ChkPlayOnClick"
        Me.ChkPlayOnClick.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkPlayOnClick.Size = New System.Drawing.Size(35, 25)
        Me.ChkPlayOnClick.TabIndex = 139
        Me.ChkPlayOnClick.UseVisualStyleBackColor = true
        '
        'TabFileTypes
        '
        Me.TabFileTypes.BackColor = System.Drawing.Color.Black
        Me.TabFileTypes.Controls.Add(Me.ChkFlv)
        Me.TabFileTypes.Controls.Add(Me.Label40)
        Me.TabFileTypes.Controls.Add(Me.ChkM4v)
        Me.TabFileTypes.Controls.Add(Me.Label55)
        Me.TabFileTypes.Controls.Add(Me.ChkM2ts)
        Me.TabFileTypes.Controls.Add(Me.Label42)
        Me.TabFileTypes.Controls.Add(Me.ChkIso)
        Me.TabFileTypes.Controls.Add(Me.Label41)
        Me.TabFileTypes.Controls.Add(Me.ChkRmvb)
        Me.TabFileTypes.Controls.Add(Me.Label39)
        Me.TabFileTypes.Controls.Add(Me.ChkMvb)
        Me.TabFileTypes.Controls.Add(Me.Label34)
        Me.TabFileTypes.Controls.Add(Me.ChkMov)
        Me.TabFileTypes.Controls.Add(Me.Label33)
        Me.TabFileTypes.Controls.Add(Me.ChkMp4)
        Me.TabFileTypes.Controls.Add(Me.Label32)
        Me.TabFileTypes.Controls.Add(Me.ChkWMV)
        Me.TabFileTypes.Controls.Add(Me.Label22)
        Me.TabFileTypes.Controls.Add(Me.ChkMKV)
        Me.TabFileTypes.Controls.Add(Me.Label20)
        Me.TabFileTypes.Controls.Add(Me.ChkMPG)
        Me.TabFileTypes.Controls.Add(Me.Label16)
        Me.TabFileTypes.Controls.Add(Me.ChkAVI)
        Me.TabFileTypes.Controls.Add(Me.Label6)
        Me.TabFileTypes.ForeColor = System.Drawing.Color.OrangeRed
        Me.TabFileTypes.Location = New System.Drawing.Point(4, 22)
        Me.TabFileTypes.Name = "TabFileTypes"
        Me.TabFileTypes.Size = New System.Drawing.Size(560, 459)
        Me.TabFileTypes.TabIndex = 2
        Me.TabFileTypes.Text = "File Types"
        '
        'ChkFlv
        '
        Me.ChkFlv.Checked = true
        Me.ChkFlv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFlv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkFlv.ForeColor = System.Drawing.Color.White
        Me.ChkFlv.Location = New System.Drawing.Point(12, 358)
        Me.ChkFlv.Name = "ChkFlv"
        Me.ChkFlv.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkFlv.Size = New System.Drawing.Size(25, 26)
        Me.ChkFlv.TabIndex = 175
        Me.ChkFlv.UseVisualStyleBackColor = true
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label40.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label40.Location = New System.Drawing.Point(43, 362)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 18)
        Me.Label40.TabIndex = 174
        Me.Label40.Text = "*.FLV"
        '
        'ChkM4v
        '
        Me.ChkM4v.Checked = true
        Me.ChkM4v.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkM4v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkM4v.ForeColor = System.Drawing.Color.White
        Me.ChkM4v.Location = New System.Drawing.Point(12, 326)
        Me.ChkM4v.Name = "ChkM4v"
        Me.ChkM4v.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkM4v.Size = New System.Drawing.Size(25, 26)
        Me.ChkM4v.TabIndex = 173
        Me.ChkM4v.UseVisualStyleBackColor = true
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label55.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label55.Location = New System.Drawing.Point(43, 330)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 18)
        Me.Label55.TabIndex = 172
        Me.Label55.Text = "*.M4V"
        '
        'ChkM2ts
        '
        Me.ChkM2ts.Checked = true
        Me.ChkM2ts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkM2ts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkM2ts.ForeColor = System.Drawing.Color.White
        Me.ChkM2ts.Location = New System.Drawing.Point(12, 296)
        Me.ChkM2ts.Name = "ChkM2ts"
        Me.ChkM2ts.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkM2ts.Size = New System.Drawing.Size(25, 26)
        Me.ChkM2ts.TabIndex = 171
        Me.ChkM2ts.UseVisualStyleBackColor = true
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label42.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label42.Location = New System.Drawing.Point(42, 300)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 18)
        Me.Label42.TabIndex = 170
        Me.Label42.Text = "*.M2TS"
        '
        'ChkIso
        '
        Me.ChkIso.Checked = true
        Me.ChkIso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkIso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkIso.ForeColor = System.Drawing.Color.White
        Me.ChkIso.Location = New System.Drawing.Point(12, 264)
        Me.ChkIso.Name = "ChkIso"
        Me.ChkIso.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkIso.Size = New System.Drawing.Size(25, 26)
        Me.ChkIso.TabIndex = 169
        Me.ChkIso.UseVisualStyleBackColor = true
        '
        'Label41
        '
        Me.Label41.AutoSize = true
        Me.Label41.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label41.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label41.Location = New System.Drawing.Point(42, 268)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 18)
        Me.Label41.TabIndex = 168
        Me.Label41.Text = "*.ISO"
        '
        'ChkRmvb
        '
        Me.ChkRmvb.Checked = true
        Me.ChkRmvb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRmvb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkRmvb.ForeColor = System.Drawing.Color.White
        Me.ChkRmvb.Location = New System.Drawing.Point(12, 232)
        Me.ChkRmvb.Name = "ChkRmvb"
        Me.ChkRmvb.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkRmvb.Size = New System.Drawing.Size(25, 26)
        Me.ChkRmvb.TabIndex = 167
        Me.ChkRmvb.UseVisualStyleBackColor = true
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label39.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label39.Location = New System.Drawing.Point(42, 236)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(66, 18)
        Me.Label39.TabIndex = 166
        Me.Label39.Text = "*.RMVB"
        '
        'ChkMvb
        '
        Me.ChkMvb.Checked = true
        Me.ChkMvb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMvb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMvb.ForeColor = System.Drawing.Color.White
        Me.ChkMvb.Location = New System.Drawing.Point(12, 200)
        Me.ChkMvb.Name = "ChkMvb"
        Me.ChkMvb.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMvb.Size = New System.Drawing.Size(25, 26)
        Me.ChkMvb.TabIndex = 165
        Me.ChkMvb.UseVisualStyleBackColor = true
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label34.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label34.Location = New System.Drawing.Point(42, 204)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 18)
        Me.Label34.TabIndex = 164
        Me.Label34.Text = "*.MVB"
        '
        'ChkMov
        '
        Me.ChkMov.Checked = true
        Me.ChkMov.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMov.ForeColor = System.Drawing.Color.White
        Me.ChkMov.Location = New System.Drawing.Point(12, 168)
        Me.ChkMov.Name = "ChkMov"
        Me.ChkMov.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMov.Size = New System.Drawing.Size(25, 26)
        Me.ChkMov.TabIndex = 163
        Me.ChkMov.UseVisualStyleBackColor = true
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label33.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label33.Location = New System.Drawing.Point(42, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 18)
        Me.Label33.TabIndex = 162
        Me.Label33.Text = "*.MOV"
        '
        'ChkMp4
        '
        Me.ChkMp4.Checked = true
        Me.ChkMp4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMp4.ForeColor = System.Drawing.Color.White
        Me.ChkMp4.Location = New System.Drawing.Point(12, 136)
        Me.ChkMp4.Name = "ChkMp4"
        Me.ChkMp4.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMp4.Size = New System.Drawing.Size(25, 26)
        Me.ChkMp4.TabIndex = 161
        Me.ChkMp4.UseVisualStyleBackColor = true
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label32.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label32.Location = New System.Drawing.Point(42, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(55, 18)
        Me.Label32.TabIndex = 160
        Me.Label32.Text = "*.MP4"
        '
        'ChkWMV
        '
        Me.ChkWMV.Checked = true
        Me.ChkWMV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkWMV.ForeColor = System.Drawing.Color.White
        Me.ChkWMV.Location = New System.Drawing.Point(12, 105)
        Me.ChkWMV.Name = "ChkWMV"
        Me.ChkWMV.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkWMV.Size = New System.Drawing.Size(25, 26)
        Me.ChkWMV.TabIndex = 159
        Me.ChkWMV.UseVisualStyleBackColor = true
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label22.Location = New System.Drawing.Point(42, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 18)
        Me.Label22.TabIndex = 158
        Me.Label22.Text = "*.WMV"
        '
        'ChkMKV
        '
        Me.ChkMKV.Checked = true
        Me.ChkMKV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMKV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMKV.ForeColor = System.Drawing.Color.White
        Me.ChkMKV.Location = New System.Drawing.Point(12, 73)
        Me.ChkMKV.Name = "ChkMKV"
        Me.ChkMKV.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMKV.Size = New System.Drawing.Size(25, 26)
        Me.ChkMKV.TabIndex = 157
        Me.ChkMKV.UseVisualStyleBackColor = true
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label20.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label20.Location = New System.Drawing.Point(42, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 18)
        Me.Label20.TabIndex = 156
        Me.Label20.Text = "*.MKV"
        '
        'ChkMPG
        '
        Me.ChkMPG.Checked = true
        Me.ChkMPG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMPG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkMPG.ForeColor = System.Drawing.Color.White
        Me.ChkMPG.Location = New System.Drawing.Point(12, 44)
        Me.ChkMPG.Name = "ChkMPG"
        Me.ChkMPG.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkMPG.Size = New System.Drawing.Size(25, 21)
        Me.ChkMPG.TabIndex = 155
        Me.ChkMPG.UseVisualStyleBackColor = true
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label16.Location = New System.Drawing.Point(42, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 18)
        Me.Label16.TabIndex = 154
        Me.Label16.Text = "*.MPG"
        '
        'ChkAVI
        '
        Me.ChkAVI.Checked = true
        Me.ChkAVI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAVI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkAVI.ForeColor = System.Drawing.Color.White
        Me.ChkAVI.Location = New System.Drawing.Point(12, 12)
        Me.ChkAVI.Name = "ChkAVI"
        Me.ChkAVI.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ChkAVI.Size = New System.Drawing.Size(25, 25)
        Me.ChkAVI.TabIndex = 153
        Me.ChkAVI.UseVisualStyleBackColor = true
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label6.Location = New System.Drawing.Point(42, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 18)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "*.AVI"
        '
        'TabColors
        '
        Me.TabColors.BackColor = System.Drawing.Color.Black
        Me.TabColors.Controls.Add(Me.ButRartingStars)
        Me.TabColors.Controls.Add(Me.ButBrowseBG)
        Me.TabColors.Controls.Add(Me.TxtBGPath)
        Me.TabColors.Controls.Add(Me.LblRatingStars)
        Me.TabColors.Controls.Add(Me.Label57)
        Me.TabColors.Controls.Add(Me.Label38)
        Me.TabColors.Controls.Add(Me.ButTitleBar)
        Me.TabColors.Controls.Add(Me.Label10)
        Me.TabColors.Controls.Add(Me.CustomPanel1)
        Me.TabColors.Controls.Add(Me.ButCaptions)
        Me.TabColors.Controls.Add(Me.Label14)
        Me.TabColors.Controls.Add(Me.ButDefaults)
        Me.TabColors.Controls.Add(Me.Panel1)
        Me.TabColors.Controls.Add(Me.ButUsBoxOffice)
        Me.TabColors.Controls.Add(Me.Label21)
        Me.TabColors.Controls.Add(Me.ButCriticsUsers)
        Me.TabColors.Controls.Add(Me.Label23)
        Me.TabColors.Controls.Add(Me.ButParentalRating)
        Me.TabColors.Controls.Add(Me.Label15)
        Me.TabColors.Controls.Add(Me.ButInformation)
        Me.TabColors.Controls.Add(Me.Label17)
        Me.TabColors.Controls.Add(Me.ButFilmsGenre)
        Me.TabColors.Controls.Add(Me.Label19)
        Me.TabColors.Controls.Add(Me.ButTitles)
        Me.TabColors.Controls.Add(Me.Label13)
        Me.TabColors.Controls.Add(Me.ButAllBackgrounds)
        Me.TabColors.Controls.Add(Me.Label11)
        Me.TabColors.ForeColor = System.Drawing.Color.OrangeRed
        Me.TabColors.Location = New System.Drawing.Point(4, 22)
        Me.TabColors.Name = "TabColors"
        Me.TabColors.Padding = New System.Windows.Forms.Padding(3)
        Me.TabColors.Size = New System.Drawing.Size(560, 479)
        Me.TabColors.TabIndex = 1
        Me.TabColors.Text = "Colors"
        '
        'ButBrowseBG
        '
        Me.ButBrowseBG.BackColor = System.Drawing.Color.Black
        Me.ButBrowseBG.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButBrowseBG.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseBG.Location = New System.Drawing.Point(431, 435)
        Me.ButBrowseBG.Name = "ButBrowseBG"
        Me.ButBrowseBG.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseBG.TabIndex = 155
        Me.ButBrowseBG.Text = "Browse"
        Me.ButBrowseBG.UseVisualStyleBackColor = false
        '
        'TxtBGPath
        '
        Me.TxtBGPath.Location = New System.Drawing.Point(10, 435)
        Me.TxtBGPath.Name = "TxtBGPath"
        Me.TxtBGPath.Size = New System.Drawing.Size(415, 22)
        Me.TxtBGPath.TabIndex = 154
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label38.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label38.Location = New System.Drawing.Point(7, 414)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(151, 18)
        Me.Label38.TabIndex = 153
        Me.Label38.Text = "Background Picture"
        '
        'ButTitleBar
        '
        Me.ButTitleBar.BackColor = System.Drawing.Color.Black
        Me.ButTitleBar.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButTitleBar.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButTitleBar.Location = New System.Drawing.Point(253, 44)
        Me.ButTitleBar.Name = "ButTitleBar"
        Me.ButTitleBar.Size = New System.Drawing.Size(56, 24)
        Me.ButTitleBar.TabIndex = 152
        Me.ButTitleBar.Text = "Pick"
        Me.ButTitleBar.UseVisualStyleBackColor = false
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label10.Location = New System.Drawing.Point(7, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 18)
        Me.Label10.TabIndex = 151
        Me.Label10.Text = "Title Bar"
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.InfoText
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.BorderColor = System.Drawing.SystemColors.Menu
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.ButRight)
        Me.CustomPanel1.Controls.Add(Me.ButLeft)
        Me.CustomPanel1.Controls.Add(Me.CmbGradient)
        Me.CustomPanel1.Controls.Add(Me.PanGrad)
        Me.CustomPanel1.Controls.Add(Me.LblRightGradient)
        Me.CustomPanel1.Controls.Add(Me.LblLeftGradient)
        Me.CustomPanel1.Controls.Add(Me.Label18)
        Me.CustomPanel1.Controls.Add(Me.Label12)
        Me.CustomPanel1.Controls.Add(Me.LblGradient)
        Me.CustomPanel1.Controls.Add(Me.ChkGradient)
        Me.CustomPanel1.Curvature = 15
        Me.CustomPanel1.Location = New System.Drawing.Point(349, 39)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(205, 245)
        Me.CustomPanel1.TabIndex = 150
        '
        'ButRight
        '
        Me.ButRight.BackColor = System.Drawing.Color.Black
        Me.ButRight.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButRight.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButRight.Location = New System.Drawing.Point(140, 102)
        Me.ButRight.Name = "ButRight"
        Me.ButRight.Size = New System.Drawing.Size(56, 24)
        Me.ButRight.TabIndex = 158
        Me.ButRight.Text = "Pick"
        Me.ButRight.UseVisualStyleBackColor = false
        '
        'ButLeft
        '
        Me.ButLeft.BackColor = System.Drawing.Color.Black
        Me.ButLeft.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButLeft.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButLeft.Location = New System.Drawing.Point(8, 102)
        Me.ButLeft.Name = "ButLeft"
        Me.ButLeft.Size = New System.Drawing.Size(56, 24)
        Me.ButLeft.TabIndex = 151
        Me.ButLeft.Text = "Pick"
        Me.ButLeft.UseVisualStyleBackColor = false
        '
        'CmbGradient
        '
        Me.CmbGradient.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmbGradient.FormattingEnabled = true
        Me.CmbGradient.ItemHeight = 14
        Me.CmbGradient.Items.AddRange(New Object() {"Horizontal", "Vertical", "ForwardDiagonal", "BackwardDiagonal"})
        Me.CmbGradient.Location = New System.Drawing.Point(20, 210)
        Me.CmbGradient.Name = "CmbGradient"
        Me.CmbGradient.Size = New System.Drawing.Size(166, 22)
        Me.CmbGradient.TabIndex = 157
        '
        'PanGrad
        '
        Me.PanGrad.BackColor = System.Drawing.Color.DimGray
        Me.PanGrad.BackColor2 = System.Drawing.Color.Silver
        Me.PanGrad.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.PanGrad.Location = New System.Drawing.Point(19, 132)
        Me.PanGrad.Name = "PanGrad"
        Me.PanGrad.Size = New System.Drawing.Size(167, 72)
        Me.PanGrad.TabIndex = 156
        '
        'LblRightGradient
        '
        Me.LblRightGradient.BackColor = System.Drawing.Color.Silver
        Me.LblRightGradient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRightGradient.Location = New System.Drawing.Point(156, 71)
        Me.LblRightGradient.Name = "LblRightGradient"
        Me.LblRightGradient.Size = New System.Drawing.Size(26, 25)
        Me.LblRightGradient.TabIndex = 155
        Me.LblRightGradient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLeftGradient
        '
        Me.LblLeftGradient.BackColor = System.Drawing.Color.DimGray
        Me.LblLeftGradient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblLeftGradient.Location = New System.Drawing.Point(20, 71)
        Me.LblLeftGradient.Name = "LblLeftGradient"
        Me.LblLeftGradient.Size = New System.Drawing.Size(26, 25)
        Me.LblLeftGradient.TabIndex = 154
        Me.LblLeftGradient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label18.Location = New System.Drawing.Point(155, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 18)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "To"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label12.Location = New System.Drawing.Point(11, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 18)
        Me.Label12.TabIndex = 152
        Me.Label12.Text = "From"
        '
        'LblGradient
        '
        Me.LblGradient.AutoSize = true
        Me.LblGradient.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblGradient.ForeColor = System.Drawing.Color.PeachPuff
        Me.LblGradient.Location = New System.Drawing.Point(35, 13)
        Me.LblGradient.Name = "LblGradient"
        Me.LblGradient.Size = New System.Drawing.Size(164, 18)
        Me.LblGradient.TabIndex = 151
        Me.LblGradient.Text = "Gradient Background"
        '
        'ChkGradient
        '
        Me.ChkGradient.AutoSize = true
        Me.ChkGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkGradient.ForeColor = System.Drawing.Color.White
        Me.ChkGradient.Location = New System.Drawing.Point(14, 17)
        Me.ChkGradient.Name = "ChkGradient"
        Me.ChkGradient.Size = New System.Drawing.Size(15, 14)
        Me.ChkGradient.TabIndex = 150
        Me.ChkGradient.UseVisualStyleBackColor = true
        '
        'ButCaptions
        '
        Me.ButCaptions.BackColor = System.Drawing.Color.Black
        Me.ButCaptions.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButCaptions.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCaptions.Location = New System.Drawing.Point(253, 336)
        Me.ButCaptions.Name = "ButCaptions"
        Me.ButCaptions.Size = New System.Drawing.Size(56, 24)
        Me.ButCaptions.TabIndex = 147
        Me.ButCaptions.Text = "Pick"
        Me.ButCaptions.UseVisualStyleBackColor = false
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label14.Location = New System.Drawing.Point(8, 339)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 18)
        Me.Label14.TabIndex = 146
        Me.Label14.Text = "Captions"
        '
        'ButDefaults
        '
        Me.ButDefaults.AutoSize = true
        Me.ButDefaults.BackgroundImage = My.Resources.Resources.Defaults
        Me.ButDefaults.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButDefaults.Location = New System.Drawing.Point(431, 312)
        Me.ButDefaults.Name = "ButDefaults"
        Me.ButDefaults.Size = New System.Drawing.Size(82, 58)
        Me.ButDefaults.TabIndex = 145
        Me.ButDefaults.UseVisualStyleBackColor = true
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.LblCaptions)
        Me.Panel1.Controls.Add(Me.LblTitleBar)
        Me.Panel1.Controls.Add(Me.LblUsBoxOffice)
        Me.Panel1.Controls.Add(Me.LblCriticsUsers)
        Me.Panel1.Controls.Add(Me.LblParentalRating)
        Me.Panel1.Controls.Add(Me.LblInformation)
        Me.Panel1.Controls.Add(Me.LblFilmsGenre)
        Me.Panel1.Controls.Add(Me.LblTitles)
        Me.Panel1.Controls.Add(Me.LblAllBackgrounds)
        Me.Panel1.Location = New System.Drawing.Point(142, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(98, 365)
        Me.Panel1.TabIndex = 144
        '
        'LblCaptions
        '
        Me.LblCaptions.BackColor = System.Drawing.Color.PeachPuff
        Me.LblCaptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCaptions.Location = New System.Drawing.Point(12, 298)
        Me.LblCaptions.Name = "LblCaptions"
        Me.LblCaptions.Size = New System.Drawing.Size(75, 24)
        Me.LblCaptions.TabIndex = 150
        Me.LblCaptions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTitleBar
        '
        Me.LblTitleBar.BackColor = System.Drawing.Color.Black
        Me.LblTitleBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTitleBar.Location = New System.Drawing.Point(12, 6)
        Me.LblTitleBar.Name = "LblTitleBar"
        Me.LblTitleBar.Size = New System.Drawing.Size(75, 24)
        Me.LblTitleBar.TabIndex = 153
        Me.LblTitleBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblUsBoxOffice
        '
        Me.LblUsBoxOffice.BackColor = System.Drawing.Color.YellowGreen
        Me.LblUsBoxOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblUsBoxOffice.Location = New System.Drawing.Point(12, 263)
        Me.LblUsBoxOffice.Name = "LblUsBoxOffice"
        Me.LblUsBoxOffice.Size = New System.Drawing.Size(75, 24)
        Me.LblUsBoxOffice.TabIndex = 149
        Me.LblUsBoxOffice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCriticsUsers
        '
        Me.LblCriticsUsers.BackColor = System.Drawing.Color.OrangeRed
        Me.LblCriticsUsers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCriticsUsers.Location = New System.Drawing.Point(12, 225)
        Me.LblCriticsUsers.Name = "LblCriticsUsers"
        Me.LblCriticsUsers.Size = New System.Drawing.Size(75, 24)
        Me.LblCriticsUsers.TabIndex = 148
        Me.LblCriticsUsers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblParentalRating
        '
        Me.LblParentalRating.BackColor = System.Drawing.Color.Orange
        Me.LblParentalRating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblParentalRating.Location = New System.Drawing.Point(12, 187)
        Me.LblParentalRating.Name = "LblParentalRating"
        Me.LblParentalRating.Size = New System.Drawing.Size(75, 24)
        Me.LblParentalRating.TabIndex = 147
        Me.LblParentalRating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInformation
        '
        Me.LblInformation.BackColor = System.Drawing.Color.White
        Me.LblInformation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblInformation.Location = New System.Drawing.Point(12, 148)
        Me.LblInformation.Name = "LblInformation"
        Me.LblInformation.Size = New System.Drawing.Size(75, 24)
        Me.LblInformation.TabIndex = 146
        Me.LblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblFilmsGenre
        '
        Me.LblFilmsGenre.BackColor = System.Drawing.Color.DarkOrange
        Me.LblFilmsGenre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFilmsGenre.Location = New System.Drawing.Point(12, 114)
        Me.LblFilmsGenre.Name = "LblFilmsGenre"
        Me.LblFilmsGenre.Size = New System.Drawing.Size(75, 24)
        Me.LblFilmsGenre.TabIndex = 145
        Me.LblFilmsGenre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTitles
        '
        Me.LblTitles.BackColor = System.Drawing.Color.Gold
        Me.LblTitles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTitles.Location = New System.Drawing.Point(12, 78)
        Me.LblTitles.Name = "LblTitles"
        Me.LblTitles.Size = New System.Drawing.Size(75, 24)
        Me.LblTitles.TabIndex = 144
        Me.LblTitles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAllBackgrounds
        '
        Me.LblAllBackgrounds.BackColor = System.Drawing.Color.Black
        Me.LblAllBackgrounds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblAllBackgrounds.Location = New System.Drawing.Point(12, 41)
        Me.LblAllBackgrounds.Name = "LblAllBackgrounds"
        Me.LblAllBackgrounds.Size = New System.Drawing.Size(75, 24)
        Me.LblAllBackgrounds.TabIndex = 143
        Me.LblAllBackgrounds.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButUsBoxOffice
        '
        Me.ButUsBoxOffice.BackColor = System.Drawing.Color.Black
        Me.ButUsBoxOffice.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButUsBoxOffice.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButUsBoxOffice.Location = New System.Drawing.Point(253, 301)
        Me.ButUsBoxOffice.Name = "ButUsBoxOffice"
        Me.ButUsBoxOffice.Size = New System.Drawing.Size(56, 24)
        Me.ButUsBoxOffice.TabIndex = 143
        Me.ButUsBoxOffice.Text = "Pick"
        Me.ButUsBoxOffice.UseVisualStyleBackColor = false
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label21.Location = New System.Drawing.Point(8, 304)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 18)
        Me.Label21.TabIndex = 142
        Me.Label21.Text = "U.S Box Office"
        '
        'ButCriticsUsers
        '
        Me.ButCriticsUsers.BackColor = System.Drawing.Color.Black
        Me.ButCriticsUsers.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButCriticsUsers.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCriticsUsers.Location = New System.Drawing.Point(253, 263)
        Me.ButCriticsUsers.Name = "ButCriticsUsers"
        Me.ButCriticsUsers.Size = New System.Drawing.Size(56, 24)
        Me.ButCriticsUsers.TabIndex = 140
        Me.ButCriticsUsers.Text = "Pick"
        Me.ButCriticsUsers.UseVisualStyleBackColor = false
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label23.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label23.Location = New System.Drawing.Point(8, 265)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(133, 18)
        Me.Label23.TabIndex = 139
        Me.Label23.Text = "Critics And Users"
        '
        'ButParentalRating
        '
        Me.ButParentalRating.BackColor = System.Drawing.Color.Black
        Me.ButParentalRating.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButParentalRating.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButParentalRating.Location = New System.Drawing.Point(253, 225)
        Me.ButParentalRating.Name = "ButParentalRating"
        Me.ButParentalRating.Size = New System.Drawing.Size(56, 24)
        Me.ButParentalRating.TabIndex = 137
        Me.ButParentalRating.Text = "Pick"
        Me.ButParentalRating.UseVisualStyleBackColor = false
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label15.Location = New System.Drawing.Point(9, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 18)
        Me.Label15.TabIndex = 136
        Me.Label15.Text = "Parental Rating"
        '
        'ButInformation
        '
        Me.ButInformation.BackColor = System.Drawing.Color.Black
        Me.ButInformation.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButInformation.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButInformation.Location = New System.Drawing.Point(253, 186)
        Me.ButInformation.Name = "ButInformation"
        Me.ButInformation.Size = New System.Drawing.Size(56, 24)
        Me.ButInformation.TabIndex = 134
        Me.ButInformation.Text = "Pick"
        Me.ButInformation.UseVisualStyleBackColor = false
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label17.Location = New System.Drawing.Point(8, 188)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 18)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "Information"
        '
        'ButFilmsGenre
        '
        Me.ButFilmsGenre.BackColor = System.Drawing.Color.Black
        Me.ButFilmsGenre.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButFilmsGenre.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButFilmsGenre.Location = New System.Drawing.Point(253, 152)
        Me.ButFilmsGenre.Name = "ButFilmsGenre"
        Me.ButFilmsGenre.Size = New System.Drawing.Size(56, 24)
        Me.ButFilmsGenre.TabIndex = 131
        Me.ButFilmsGenre.Text = "Pick"
        Me.ButFilmsGenre.UseVisualStyleBackColor = false
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label19.Location = New System.Drawing.Point(8, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 18)
        Me.Label19.TabIndex = 130
        Me.Label19.Text = "Films And Plot"
        '
        'ButTitles
        '
        Me.ButTitles.BackColor = System.Drawing.Color.Black
        Me.ButTitles.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButTitles.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButTitles.Location = New System.Drawing.Point(253, 116)
        Me.ButTitles.Name = "ButTitles"
        Me.ButTitles.Size = New System.Drawing.Size(56, 24)
        Me.ButTitles.TabIndex = 128
        Me.ButTitles.Text = "Pick"
        Me.ButTitles.UseVisualStyleBackColor = false
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label13.Location = New System.Drawing.Point(7, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 18)
        Me.Label13.TabIndex = 127
        Me.Label13.Text = "Titles"
        '
        'ButAllBackgrounds
        '
        Me.ButAllBackgrounds.BackColor = System.Drawing.Color.Black
        Me.ButAllBackgrounds.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButAllBackgrounds.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButAllBackgrounds.Location = New System.Drawing.Point(253, 79)
        Me.ButAllBackgrounds.Name = "ButAllBackgrounds"
        Me.ButAllBackgrounds.Size = New System.Drawing.Size(56, 24)
        Me.ButAllBackgrounds.TabIndex = 125
        Me.ButAllBackgrounds.Text = "Pick"
        Me.ButAllBackgrounds.UseVisualStyleBackColor = false
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label11.Location = New System.Drawing.Point(8, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 18)
        Me.Label11.TabIndex = 124
        Me.Label11.Text = "All BackGrounds"
        '
        'ButRartingStars
        '
        Me.ButRartingStars.BackColor = System.Drawing.Color.Black
        Me.ButRartingStars.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButRartingStars.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButRartingStars.Location = New System.Drawing.Point(253, 376)
        Me.ButRartingStars.Name = "ButRartingStars"
        Me.ButRartingStars.Size = New System.Drawing.Size(56, 24)
        Me.ButRartingStars.TabIndex = 157
        Me.ButRartingStars.Text = "Pick"
        Me.ButRartingStars.UseVisualStyleBackColor = false
        '
        'LblRatingStars
        '
        Me.LblRatingStars.BackColor = System.Drawing.Color.DodgerBlue
        Me.LblRatingStars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRatingStars.Location = New System.Drawing.Point(154, 374)
        Me.LblRatingStars.Name = "LblRatingStars"
        Me.LblRatingStars.Size = New System.Drawing.Size(75, 24)
        Me.LblRatingStars.TabIndex = 158
        Me.LblRatingStars.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = true
        Me.Label57.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label57.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label57.Location = New System.Drawing.Point(9, 376)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(98, 18)
        Me.Label57.TabIndex = 156
        Me.Label57.Text = "Rating Stars"
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(566, 576)
        Me.Controls.Add(Me.CustomPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Settings"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.CustomPanel2.ResumeLayout(false)
        Me.CustomPanel2.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabSettings.ResumeLayout(false)
        Me.TabSettings.PerformLayout
        CType(Me.LowRatingNum,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TopRatingNum,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabFinds.ResumeLayout(false)
        Me.TabFinds.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TabVisual.ResumeLayout(false)
        Me.TabVisual.PerformLayout
        Me.TabFileTypes.ResumeLayout(false)
        Me.TabFileTypes.PerformLayout
        Me.TabColors.ResumeLayout(false)
        Me.TabColors.PerformLayout
        Me.CustomPanel1.ResumeLayout(false)
        Me.CustomPanel1.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
