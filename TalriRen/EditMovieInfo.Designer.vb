Partial Class EditMovieInfo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.PicProgress = New System.Windows.Forms.PictureBox()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.CmbUsers = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbCritics = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PicFilm = New System.Windows.Forms.PictureBox()
        Me.TxtGenericGenre = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtParental = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtPicPath = New System.Windows.Forms.TextBox()
        Me.TxtTrailer = New System.Windows.Forms.TextBox()
        Me.ButBrowse = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPlotSummary = New System.Windows.Forms.TextBox()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtPlot = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtGenre = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtRating = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUsBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtCountry = New System.Windows.Forms.TextBox()
        Me.TabDirector = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtDKnown4 = New System.Windows.Forms.TextBox()
        Me.TxtDKnown3 = New System.Windows.Forms.TextBox()
        Me.TxtDKnown2 = New System.Windows.Forms.TextBox()
        Me.TxtDKnown1 = New System.Windows.Forms.TextBox()
        Me.ButBrowseDKnown4 = New System.Windows.Forms.Button()
        Me.ButBrowseDKnown3 = New System.Windows.Forms.Button()
        Me.ButBrowseDKnown2 = New System.Windows.Forms.Button()
        Me.ButBrowseDKnown1 = New System.Windows.Forms.Button()
        Me.PicDKnown4 = New System.Windows.Forms.PictureBox()
        Me.PicDKnown3 = New System.Windows.Forms.PictureBox()
        Me.PicDKnown2 = New System.Windows.Forms.PictureBox()
        Me.PicDKnown1 = New System.Windows.Forms.PictureBox()
        Me.TxtDBio = New System.Windows.Forms.TextBox()
        Me.ButBrowseDPic = New System.Windows.Forms.Button()
        Me.PicDirector = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDirector = New System.Windows.Forms.TextBox()
        Me.TabCast = New System.Windows.Forms.TabPage()
        Me.TxtCKnown4 = New System.Windows.Forms.TextBox()
        Me.TxtCKnown3 = New System.Windows.Forms.TextBox()
        Me.TxtCKnown2 = New System.Windows.Forms.TextBox()
        Me.TxtCKnown1 = New System.Windows.Forms.TextBox()
        Me.BrowsePCKnown4 = New System.Windows.Forms.Button()
        Me.BrowsePCKnown3 = New System.Windows.Forms.Button()
        Me.BrowsePCKnown2 = New System.Windows.Forms.Button()
        Me.BrowsePCKnown1 = New System.Windows.Forms.Button()
        Me.PicCKnown4 = New System.Windows.Forms.PictureBox()
        Me.PicCKnown3 = New System.Windows.Forms.PictureBox()
        Me.PicCKnown2 = New System.Windows.Forms.PictureBox()
        Me.PicCKnown1 = New System.Windows.Forms.PictureBox()
        Me.TxtCastBio = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BrowseCast3 = New System.Windows.Forms.Button()
        Me.TxtCast = New System.Windows.Forms.TextBox()
        Me.PicCast3 = New System.Windows.Forms.PictureBox()
        Me.PicCast1 = New System.Windows.Forms.PictureBox()
        Me.BrowseCast2 = New System.Windows.Forms.Button()
        Me.BrowseCast1 = New System.Windows.Forms.Button()
        Me.PicCast2 = New System.Windows.Forms.PictureBox()
        Me.TabPhotoStrip = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtRec5 = New System.Windows.Forms.TextBox()
        Me.BrowseRec5 = New System.Windows.Forms.Button()
        Me.PicRec5 = New System.Windows.Forms.PictureBox()
        Me.TxtRec4 = New System.Windows.Forms.TextBox()
        Me.TxtRec3 = New System.Windows.Forms.TextBox()
        Me.TxtRec2 = New System.Windows.Forms.TextBox()
        Me.TxtRec1 = New System.Windows.Forms.TextBox()
        Me.BrowseRec4 = New System.Windows.Forms.Button()
        Me.BrowseRec3 = New System.Windows.Forms.Button()
        Me.BrowseRec2 = New System.Windows.Forms.Button()
        Me.BrowseRec1 = New System.Windows.Forms.Button()
        Me.PicRec4 = New System.Windows.Forms.PictureBox()
        Me.PicRec3 = New System.Windows.Forms.PictureBox()
        Me.PicRec2 = New System.Windows.Forms.PictureBox()
        Me.PicRec1 = New System.Windows.Forms.PictureBox()
        Me.PicPhotostrip1 = New System.Windows.Forms.PictureBox()
        Me.BrowsePhotoStrip4 = New System.Windows.Forms.Button()
        Me.BrowsePhotoStrip1 = New System.Windows.Forms.Button()
        Me.BrowsePhotoStrip3 = New System.Windows.Forms.Button()
        Me.BrowsePhotoStrip2 = New System.Windows.Forms.Button()
        Me.PicPhotostrip4 = New System.Windows.Forms.PictureBox()
        Me.PicPhotostrip2 = New System.Windows.Forms.PictureBox()
        Me.PicPhotostrip3 = New System.Windows.Forms.PictureBox()
        Me.TabQuote = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TxtQuote = New System.Windows.Forms.TextBox()
        Me.TabPaths = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtVideoTsOnHd = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ButBrowseVideoTs = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtSub2 = New System.Windows.Forms.TextBox()
        Me.ButCd1 = New System.Windows.Forms.Button()
        Me.ButSubCd2 = New System.Windows.Forms.Button()
        Me.TxtCd1 = New System.Windows.Forms.TextBox()
        Me.TxtSub1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ButSubCd1 = New System.Windows.Forms.Button()
        Me.ButCd2 = New System.Windows.Forms.Button()
        Me.TxtCd2 = New System.Windows.Forms.TextBox()
        Me.LblHeader = New System.Windows.Forms.Label()
        Me.ButSave = New System.Windows.Forms.Button()
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDirector.SuspendLayout()
        CType(Me.PicDKnown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDKnown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDKnown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDKnown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDirector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCast.SuspendLayout()
        CType(Me.PicCKnown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCKnown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCKnown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCKnown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPhotoStrip.SuspendLayout()
        CType(Me.PicRec5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPhotostrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPhotostrip4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPhotostrip2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPhotostrip3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabQuote.SuspendLayout()
        Me.TabPaths.SuspendLayout()
        Me.SuspendLayout()
        '
        'OFD
        '
        Me.OFD.Title = "Poster Picture File"
        '
        'PicProgress
        '
        Me.PicProgress.Image = My.Resources.Resources.loadinfo
        Me.PicProgress.Location = New System.Drawing.Point(357, 201)
        Me.PicProgress.Name = "PicProgress"
        Me.PicProgress.Size = New System.Drawing.Size(48, 48)
        Me.PicProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicProgress.TabIndex = 104
        Me.PicProgress.TabStop = False
        Me.PicProgress.Visible = False
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.TabControl1)
        Me.CustomPanel1.Controls.Add(Me.LblHeader)
        Me.CustomPanel1.Controls.Add(Me.ButSave)
        Me.CustomPanel1.Location = New System.Drawing.Point(-1, -1)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(777, 525)
        Me.CustomPanel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGeneral)
        Me.TabControl1.Controls.Add(Me.TabDirector)
        Me.TabControl1.Controls.Add(Me.TabCast)
        Me.TabControl1.Controls.Add(Me.TabPhotoStrip)
        Me.TabControl1.Controls.Add(Me.TabQuote)
        Me.TabControl1.Controls.Add(Me.TabPaths)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(6, 26)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 433)
        Me.TabControl1.TabIndex = 224
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.Black
        Me.TabGeneral.Controls.Add(Me.CmbUsers)
        Me.TabGeneral.Controls.Add(Me.Label27)
        Me.TabGeneral.Controls.Add(Me.CmbCritics)
        Me.TabGeneral.Controls.Add(Me.Label26)
        Me.TabGeneral.Controls.Add(Me.PicFilm)
        Me.TabGeneral.Controls.Add(Me.TxtGenericGenre)
        Me.TabGeneral.Controls.Add(Me.Label9)
        Me.TabGeneral.Controls.Add(Me.TxtParental)
        Me.TabGeneral.Controls.Add(Me.Label12)
        Me.TabGeneral.Controls.Add(Me.Label11)
        Me.TabGeneral.Controls.Add(Me.TxtPicPath)
        Me.TabGeneral.Controls.Add(Me.TxtTrailer)
        Me.TabGeneral.Controls.Add(Me.ButBrowse)
        Me.TabGeneral.Controls.Add(Me.Label6)
        Me.TabGeneral.Controls.Add(Me.Label19)
        Me.TabGeneral.Controls.Add(Me.TxtPlotSummary)
        Me.TabGeneral.Controls.Add(Me.TxtYear)
        Me.TabGeneral.Controls.Add(Me.Label10)
        Me.TabGeneral.Controls.Add(Me.Label13)
        Me.TabGeneral.Controls.Add(Me.TxtPlot)
        Me.TabGeneral.Controls.Add(Me.Label3)
        Me.TabGeneral.Controls.Add(Me.TxtTime)
        Me.TabGeneral.Controls.Add(Me.Label4)
        Me.TabGeneral.Controls.Add(Me.TxtGenre)
        Me.TabGeneral.Controls.Add(Me.Label8)
        Me.TabGeneral.Controls.Add(Me.TxtRating)
        Me.TabGeneral.Controls.Add(Me.Label7)
        Me.TabGeneral.Controls.Add(Me.TxtUsBox)
        Me.TabGeneral.Controls.Add(Me.Label5)
        Me.TabGeneral.Controls.Add(Me.TxtCountry)
        Me.TabGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabGeneral.Location = New System.Drawing.Point(4, 27)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabGeneral.Size = New System.Drawing.Size(757, 402)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        '
        'CmbUsers
        '
        Me.CmbUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUsers.FormattingEnabled = True
        Me.CmbUsers.Items.AddRange(New Object() {"", "A", "A-", "B+", "B", "B-", "C+", "C", "C-", "D+", "D", "D-", "F+", "F"})
        Me.CmbUsers.Location = New System.Drawing.Point(700, 274)
        Me.CmbUsers.Name = "CmbUsers"
        Me.CmbUsers.Size = New System.Drawing.Size(45, 24)
        Me.CmbUsers.TabIndex = 208
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label27.Location = New System.Drawing.Point(683, 276)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 18)
        Me.Label27.TabIndex = 207
        Me.Label27.Text = "U"
        '
        'CmbCritics
        '
        Me.CmbCritics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCritics.FormattingEnabled = True
        Me.CmbCritics.Items.AddRange(New Object() {"", "A", "A-", "B+", "B", "B-", "C+", "C", "C-", "D+", "D", "D-", "F+", "F"})
        Me.CmbCritics.Location = New System.Drawing.Point(637, 274)
        Me.CmbCritics.Name = "CmbCritics"
        Me.CmbCritics.Size = New System.Drawing.Size(45, 24)
        Me.CmbCritics.TabIndex = 206
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label26.Location = New System.Drawing.Point(618, 276)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 18)
        Me.Label26.TabIndex = 205
        Me.Label26.Text = "C"
        '
        'PicFilm
        '
        Me.PicFilm.Image = My.Resources.Resources.NoCast
        Me.PicFilm.Location = New System.Drawing.Point(627, 11)
        Me.PicFilm.Name = "PicFilm"
        Me.PicFilm.Size = New System.Drawing.Size(119, 160)
        Me.PicFilm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm.TabIndex = 144
        Me.PicFilm.TabStop = False
        '
        'TxtGenericGenre
        '
        Me.TxtGenericGenre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGenericGenre.Location = New System.Drawing.Point(576, 214)
        Me.TxtGenericGenre.Name = "TxtGenericGenre"
        Me.TxtGenericGenre.Size = New System.Drawing.Size(170, 22)
        Me.TxtGenericGenre.TabIndex = 201
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(3, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 18)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Poster Path"
        '
        'TxtParental
        '
        Me.TxtParental.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtParental.Location = New System.Drawing.Point(182, 370)
        Me.TxtParental.Name = "TxtParental"
        Me.TxtParental.Size = New System.Drawing.Size(564, 22)
        Me.TxtParental.TabIndex = 166
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label12.Location = New System.Drawing.Point(459, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 18)
        Me.Label12.TabIndex = 202
        Me.Label12.Text = "Generic Genre"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label11.Location = New System.Drawing.Point(4, 370)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 18)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "Parental Rating"
        '
        'TxtPicPath
        '
        Me.TxtPicPath.Enabled = False
        Me.TxtPicPath.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPicPath.Location = New System.Drawing.Point(3, 31)
        Me.TxtPicPath.Name = "TxtPicPath"
        Me.TxtPicPath.Size = New System.Drawing.Size(618, 22)
        Me.TxtPicPath.TabIndex = 146
        '
        'TxtTrailer
        '
        Me.TxtTrailer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTrailer.Location = New System.Drawing.Point(182, 342)
        Me.TxtTrailer.Name = "TxtTrailer"
        Me.TxtTrailer.Size = New System.Drawing.Size(564, 22)
        Me.TxtTrailer.TabIndex = 160
        '
        'ButBrowse
        '
        Me.ButBrowse.BackColor = System.Drawing.Color.Black
        Me.ButBrowse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowse.Location = New System.Drawing.Point(3, 58)
        Me.ButBrowse.Name = "ButBrowse"
        Me.ButBrowse.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowse.TabIndex = 147
        Me.ButBrowse.Text = "Browse"
        Me.ButBrowse.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label6.Location = New System.Drawing.Point(6, 342)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 18)
        Me.Label6.TabIndex = 161
        Me.Label6.Text = "Trailer (YouTube Link)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label19.Location = New System.Drawing.Point(6, 90)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 18)
        Me.Label19.TabIndex = 204
        Me.Label19.Text = "Plot Summary"
        '
        'TxtPlotSummary
        '
        Me.TxtPlotSummary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlotSummary.Location = New System.Drawing.Point(9, 115)
        Me.TxtPlotSummary.Multiline = True
        Me.TxtPlotSummary.Name = "TxtPlotSummary"
        Me.TxtPlotSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtPlotSummary.Size = New System.Drawing.Size(430, 45)
        Me.TxtPlotSummary.TabIndex = 203
        '
        'TxtYear
        '
        Me.TxtYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtYear.Location = New System.Drawing.Point(576, 116)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(41, 22)
        Me.TxtYear.TabIndex = 196
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label10.Location = New System.Drawing.Point(6, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 18)
        Me.Label10.TabIndex = 165
        Me.Label10.Text = "Plot"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label13.Location = New System.Drawing.Point(459, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 18)
        Me.Label13.TabIndex = 197
        Me.Label13.Text = "Year"
        '
        'TxtPlot
        '
        Me.TxtPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlot.Location = New System.Drawing.Point(9, 185)
        Me.TxtPlot.Multiline = True
        Me.TxtPlot.Name = "TxtPlot"
        Me.TxtPlot.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtPlot.Size = New System.Drawing.Size(430, 138)
        Me.TxtPlot.TabIndex = 164
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label3.Location = New System.Drawing.Point(459, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 18)
        Me.Label3.TabIndex = 153
        Me.Label3.Text = "Time"
        '
        'TxtTime
        '
        Me.TxtTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTime.Location = New System.Drawing.Point(576, 148)
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Size = New System.Drawing.Size(41, 22)
        Me.TxtTime.TabIndex = 152
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(459, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 18)
        Me.Label4.TabIndex = 155
        Me.Label4.Text = "Genre"
        '
        'TxtGenre
        '
        Me.TxtGenre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGenre.Location = New System.Drawing.Point(576, 182)
        Me.TxtGenre.Name = "TxtGenre"
        Me.TxtGenre.Size = New System.Drawing.Size(170, 22)
        Me.TxtGenre.TabIndex = 154
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label8.Location = New System.Drawing.Point(459, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 18)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "Rating"
        '
        'TxtRating
        '
        Me.TxtRating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRating.Location = New System.Drawing.Point(576, 275)
        Me.TxtRating.Name = "TxtRating"
        Me.TxtRating.Size = New System.Drawing.Size(41, 22)
        Me.TxtRating.TabIndex = 156
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label7.Location = New System.Drawing.Point(459, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 18)
        Me.Label7.TabIndex = 159
        Me.Label7.Text = "U.S Box Office"
        '
        'TxtUsBox
        '
        Me.TxtUsBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsBox.Location = New System.Drawing.Point(576, 245)
        Me.TxtUsBox.Name = "TxtUsBox"
        Me.TxtUsBox.Size = New System.Drawing.Size(170, 22)
        Me.TxtUsBox.TabIndex = 158
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(459, 303)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 18)
        Me.Label5.TabIndex = 163
        Me.Label5.Text = "Country"
        '
        'TxtCountry
        '
        Me.TxtCountry.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCountry.Location = New System.Drawing.Point(576, 304)
        Me.TxtCountry.Name = "TxtCountry"
        Me.TxtCountry.Size = New System.Drawing.Size(170, 22)
        Me.TxtCountry.TabIndex = 162
        '
        'TabDirector
        '
        Me.TabDirector.BackColor = System.Drawing.Color.Black
        Me.TabDirector.Controls.Add(Me.Label23)
        Me.TabDirector.Controls.Add(Me.TxtDKnown4)
        Me.TabDirector.Controls.Add(Me.TxtDKnown3)
        Me.TabDirector.Controls.Add(Me.TxtDKnown2)
        Me.TabDirector.Controls.Add(Me.TxtDKnown1)
        Me.TabDirector.Controls.Add(Me.ButBrowseDKnown4)
        Me.TabDirector.Controls.Add(Me.ButBrowseDKnown3)
        Me.TabDirector.Controls.Add(Me.ButBrowseDKnown2)
        Me.TabDirector.Controls.Add(Me.ButBrowseDKnown1)
        Me.TabDirector.Controls.Add(Me.PicDKnown4)
        Me.TabDirector.Controls.Add(Me.PicDKnown3)
        Me.TabDirector.Controls.Add(Me.PicDKnown2)
        Me.TabDirector.Controls.Add(Me.PicDKnown1)
        Me.TabDirector.Controls.Add(Me.TxtDBio)
        Me.TabDirector.Controls.Add(Me.ButBrowseDPic)
        Me.TabDirector.Controls.Add(Me.PicDirector)
        Me.TabDirector.Controls.Add(Me.Label2)
        Me.TabDirector.Controls.Add(Me.TxtDirector)
        Me.TabDirector.Location = New System.Drawing.Point(4, 27)
        Me.TabDirector.Name = "TabDirector"
        Me.TabDirector.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabDirector.Size = New System.Drawing.Size(757, 402)
        Me.TabDirector.TabIndex = 1
        Me.TabDirector.Text = "Director"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label23.Location = New System.Drawing.Point(271, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 18)
        Me.Label23.TabIndex = 226
        Me.Label23.Text = "Biography"
        '
        'TxtDKnown4
        '
        Me.TxtDKnown4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDKnown4.Location = New System.Drawing.Point(614, 318)
        Me.TxtDKnown4.Multiline = True
        Me.TxtDKnown4.Name = "TxtDKnown4"
        Me.TxtDKnown4.Size = New System.Drawing.Size(90, 43)
        Me.TxtDKnown4.TabIndex = 179
        Me.TxtDKnown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtDKnown3
        '
        Me.TxtDKnown3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDKnown3.Location = New System.Drawing.Point(498, 318)
        Me.TxtDKnown3.Multiline = True
        Me.TxtDKnown3.Name = "TxtDKnown3"
        Me.TxtDKnown3.Size = New System.Drawing.Size(90, 43)
        Me.TxtDKnown3.TabIndex = 178
        Me.TxtDKnown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtDKnown2
        '
        Me.TxtDKnown2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDKnown2.Location = New System.Drawing.Point(386, 318)
        Me.TxtDKnown2.Multiline = True
        Me.TxtDKnown2.Name = "TxtDKnown2"
        Me.TxtDKnown2.Size = New System.Drawing.Size(90, 43)
        Me.TxtDKnown2.TabIndex = 177
        Me.TxtDKnown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtDKnown1
        '
        Me.TxtDKnown1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDKnown1.Location = New System.Drawing.Point(274, 318)
        Me.TxtDKnown1.Multiline = True
        Me.TxtDKnown1.Name = "TxtDKnown1"
        Me.TxtDKnown1.Size = New System.Drawing.Size(90, 43)
        Me.TxtDKnown1.TabIndex = 176
        Me.TxtDKnown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButBrowseDKnown4
        '
        Me.ButBrowseDKnown4.BackColor = System.Drawing.Color.Black
        Me.ButBrowseDKnown4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseDKnown4.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseDKnown4.Location = New System.Drawing.Point(625, 367)
        Me.ButBrowseDKnown4.Name = "ButBrowseDKnown4"
        Me.ButBrowseDKnown4.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseDKnown4.TabIndex = 175
        Me.ButBrowseDKnown4.Text = "Browse"
        Me.ButBrowseDKnown4.UseVisualStyleBackColor = False
        '
        'ButBrowseDKnown3
        '
        Me.ButBrowseDKnown3.BackColor = System.Drawing.Color.Black
        Me.ButBrowseDKnown3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseDKnown3.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseDKnown3.Location = New System.Drawing.Point(509, 367)
        Me.ButBrowseDKnown3.Name = "ButBrowseDKnown3"
        Me.ButBrowseDKnown3.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseDKnown3.TabIndex = 174
        Me.ButBrowseDKnown3.Text = "Browse"
        Me.ButBrowseDKnown3.UseVisualStyleBackColor = False
        '
        'ButBrowseDKnown2
        '
        Me.ButBrowseDKnown2.BackColor = System.Drawing.Color.Black
        Me.ButBrowseDKnown2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseDKnown2.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseDKnown2.Location = New System.Drawing.Point(397, 367)
        Me.ButBrowseDKnown2.Name = "ButBrowseDKnown2"
        Me.ButBrowseDKnown2.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseDKnown2.TabIndex = 173
        Me.ButBrowseDKnown2.Text = "Browse"
        Me.ButBrowseDKnown2.UseVisualStyleBackColor = False
        '
        'ButBrowseDKnown1
        '
        Me.ButBrowseDKnown1.BackColor = System.Drawing.Color.Black
        Me.ButBrowseDKnown1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseDKnown1.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseDKnown1.Location = New System.Drawing.Point(285, 367)
        Me.ButBrowseDKnown1.Name = "ButBrowseDKnown1"
        Me.ButBrowseDKnown1.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseDKnown1.TabIndex = 172
        Me.ButBrowseDKnown1.Text = "Browse"
        Me.ButBrowseDKnown1.UseVisualStyleBackColor = False
        '
        'PicDKnown4
        '
        Me.PicDKnown4.Image = My.Resources.Resources.NoCast
        Me.PicDKnown4.Location = New System.Drawing.Point(614, 188)
        Me.PicDKnown4.Name = "PicDKnown4"
        Me.PicDKnown4.Size = New System.Drawing.Size(90, 124)
        Me.PicDKnown4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDKnown4.TabIndex = 171
        Me.PicDKnown4.TabStop = False
        '
        'PicDKnown3
        '
        Me.PicDKnown3.Image = My.Resources.Resources.NoCast
        Me.PicDKnown3.Location = New System.Drawing.Point(498, 188)
        Me.PicDKnown3.Name = "PicDKnown3"
        Me.PicDKnown3.Size = New System.Drawing.Size(90, 124)
        Me.PicDKnown3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDKnown3.TabIndex = 170
        Me.PicDKnown3.TabStop = False
        '
        'PicDKnown2
        '
        Me.PicDKnown2.Image = My.Resources.Resources.NoCast
        Me.PicDKnown2.Location = New System.Drawing.Point(386, 188)
        Me.PicDKnown2.Name = "PicDKnown2"
        Me.PicDKnown2.Size = New System.Drawing.Size(90, 124)
        Me.PicDKnown2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDKnown2.TabIndex = 169
        Me.PicDKnown2.TabStop = False
        '
        'PicDKnown1
        '
        Me.PicDKnown1.Image = My.Resources.Resources.NoCast
        Me.PicDKnown1.Location = New System.Drawing.Point(274, 188)
        Me.PicDKnown1.Name = "PicDKnown1"
        Me.PicDKnown1.Size = New System.Drawing.Size(90, 124)
        Me.PicDKnown1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDKnown1.TabIndex = 168
        Me.PicDKnown1.TabStop = False
        '
        'TxtDBio
        '
        Me.TxtDBio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDBio.Location = New System.Drawing.Point(274, 44)
        Me.TxtDBio.Multiline = True
        Me.TxtDBio.Name = "TxtDBio"
        Me.TxtDBio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDBio.Size = New System.Drawing.Size(430, 138)
        Me.TxtDBio.TabIndex = 166
        '
        'ButBrowseDPic
        '
        Me.ButBrowseDPic.BackColor = System.Drawing.Color.Black
        Me.ButBrowseDPic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseDPic.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseDPic.Location = New System.Drawing.Point(96, 243)
        Me.ButBrowseDPic.Name = "ButBrowseDPic"
        Me.ButBrowseDPic.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowseDPic.TabIndex = 153
        Me.ButBrowseDPic.Text = "Browse"
        Me.ButBrowseDPic.UseVisualStyleBackColor = False
        '
        'PicDirector
        '
        Me.PicDirector.Image = My.Resources.Resources.NoCast
        Me.PicDirector.Location = New System.Drawing.Point(66, 72)
        Me.PicDirector.Name = "PicDirector"
        Me.PicDirector.Size = New System.Drawing.Size(131, 165)
        Me.PicDirector.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDirector.TabIndex = 150
        Me.PicDirector.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(50, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 18)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Director"
        '
        'TxtDirector
        '
        Me.TxtDirector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDirector.Location = New System.Drawing.Point(53, 44)
        Me.TxtDirector.Name = "TxtDirector"
        Me.TxtDirector.Size = New System.Drawing.Size(160, 22)
        Me.TxtDirector.TabIndex = 148
        '
        'TabCast
        '
        Me.TabCast.BackColor = System.Drawing.Color.Black
        Me.TabCast.Controls.Add(Me.TxtCKnown4)
        Me.TabCast.Controls.Add(Me.TxtCKnown3)
        Me.TabCast.Controls.Add(Me.TxtCKnown2)
        Me.TabCast.Controls.Add(Me.TxtCKnown1)
        Me.TabCast.Controls.Add(Me.BrowsePCKnown4)
        Me.TabCast.Controls.Add(Me.BrowsePCKnown3)
        Me.TabCast.Controls.Add(Me.BrowsePCKnown2)
        Me.TabCast.Controls.Add(Me.BrowsePCKnown1)
        Me.TabCast.Controls.Add(Me.PicCKnown4)
        Me.TabCast.Controls.Add(Me.PicCKnown3)
        Me.TabCast.Controls.Add(Me.PicCKnown2)
        Me.TabCast.Controls.Add(Me.PicCKnown1)
        Me.TabCast.Controls.Add(Me.TxtCastBio)
        Me.TabCast.Controls.Add(Me.Label22)
        Me.TabCast.Controls.Add(Me.Label1)
        Me.TabCast.Controls.Add(Me.BrowseCast3)
        Me.TabCast.Controls.Add(Me.TxtCast)
        Me.TabCast.Controls.Add(Me.PicCast3)
        Me.TabCast.Controls.Add(Me.PicCast1)
        Me.TabCast.Controls.Add(Me.BrowseCast2)
        Me.TabCast.Controls.Add(Me.BrowseCast1)
        Me.TabCast.Controls.Add(Me.PicCast2)
        Me.TabCast.Location = New System.Drawing.Point(4, 27)
        Me.TabCast.Name = "TabCast"
        Me.TabCast.Size = New System.Drawing.Size(757, 402)
        Me.TabCast.TabIndex = 2
        Me.TabCast.Text = "Cast"
        '
        'TxtCKnown4
        '
        Me.TxtCKnown4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCKnown4.Location = New System.Drawing.Point(649, 316)
        Me.TxtCKnown4.Multiline = True
        Me.TxtCKnown4.Name = "TxtCKnown4"
        Me.TxtCKnown4.Size = New System.Drawing.Size(90, 43)
        Me.TxtCKnown4.TabIndex = 240
        Me.TxtCKnown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCKnown3
        '
        Me.TxtCKnown3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCKnown3.Location = New System.Drawing.Point(533, 316)
        Me.TxtCKnown3.Multiline = True
        Me.TxtCKnown3.Name = "TxtCKnown3"
        Me.TxtCKnown3.Size = New System.Drawing.Size(90, 43)
        Me.TxtCKnown3.TabIndex = 239
        Me.TxtCKnown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCKnown2
        '
        Me.TxtCKnown2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCKnown2.Location = New System.Drawing.Point(421, 316)
        Me.TxtCKnown2.Multiline = True
        Me.TxtCKnown2.Name = "TxtCKnown2"
        Me.TxtCKnown2.Size = New System.Drawing.Size(90, 43)
        Me.TxtCKnown2.TabIndex = 238
        Me.TxtCKnown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCKnown1
        '
        Me.TxtCKnown1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCKnown1.Location = New System.Drawing.Point(309, 316)
        Me.TxtCKnown1.Multiline = True
        Me.TxtCKnown1.Name = "TxtCKnown1"
        Me.TxtCKnown1.Size = New System.Drawing.Size(90, 43)
        Me.TxtCKnown1.TabIndex = 237
        Me.TxtCKnown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BrowsePCKnown4
        '
        Me.BrowsePCKnown4.BackColor = System.Drawing.Color.Black
        Me.BrowsePCKnown4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePCKnown4.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePCKnown4.Location = New System.Drawing.Point(660, 365)
        Me.BrowsePCKnown4.Name = "BrowsePCKnown4"
        Me.BrowsePCKnown4.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePCKnown4.TabIndex = 236
        Me.BrowsePCKnown4.Text = "Browse"
        Me.BrowsePCKnown4.UseVisualStyleBackColor = False
        '
        'BrowsePCKnown3
        '
        Me.BrowsePCKnown3.BackColor = System.Drawing.Color.Black
        Me.BrowsePCKnown3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePCKnown3.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePCKnown3.Location = New System.Drawing.Point(544, 365)
        Me.BrowsePCKnown3.Name = "BrowsePCKnown3"
        Me.BrowsePCKnown3.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePCKnown3.TabIndex = 235
        Me.BrowsePCKnown3.Text = "Browse"
        Me.BrowsePCKnown3.UseVisualStyleBackColor = False
        '
        'BrowsePCKnown2
        '
        Me.BrowsePCKnown2.BackColor = System.Drawing.Color.Black
        Me.BrowsePCKnown2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePCKnown2.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePCKnown2.Location = New System.Drawing.Point(432, 365)
        Me.BrowsePCKnown2.Name = "BrowsePCKnown2"
        Me.BrowsePCKnown2.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePCKnown2.TabIndex = 234
        Me.BrowsePCKnown2.Text = "Browse"
        Me.BrowsePCKnown2.UseVisualStyleBackColor = False
        '
        'BrowsePCKnown1
        '
        Me.BrowsePCKnown1.BackColor = System.Drawing.Color.Black
        Me.BrowsePCKnown1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePCKnown1.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePCKnown1.Location = New System.Drawing.Point(320, 365)
        Me.BrowsePCKnown1.Name = "BrowsePCKnown1"
        Me.BrowsePCKnown1.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePCKnown1.TabIndex = 233
        Me.BrowsePCKnown1.Text = "Browse"
        Me.BrowsePCKnown1.UseVisualStyleBackColor = False
        '
        'PicCKnown4
        '
        Me.PicCKnown4.Image = My.Resources.Resources.NoCast
        Me.PicCKnown4.Location = New System.Drawing.Point(649, 186)
        Me.PicCKnown4.Name = "PicCKnown4"
        Me.PicCKnown4.Size = New System.Drawing.Size(90, 124)
        Me.PicCKnown4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCKnown4.TabIndex = 232
        Me.PicCKnown4.TabStop = False
        '
        'PicCKnown3
        '
        Me.PicCKnown3.Image = My.Resources.Resources.NoCast
        Me.PicCKnown3.Location = New System.Drawing.Point(533, 186)
        Me.PicCKnown3.Name = "PicCKnown3"
        Me.PicCKnown3.Size = New System.Drawing.Size(90, 124)
        Me.PicCKnown3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCKnown3.TabIndex = 231
        Me.PicCKnown3.TabStop = False
        '
        'PicCKnown2
        '
        Me.PicCKnown2.Image = My.Resources.Resources.NoCast
        Me.PicCKnown2.Location = New System.Drawing.Point(421, 186)
        Me.PicCKnown2.Name = "PicCKnown2"
        Me.PicCKnown2.Size = New System.Drawing.Size(90, 124)
        Me.PicCKnown2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCKnown2.TabIndex = 230
        Me.PicCKnown2.TabStop = False
        '
        'PicCKnown1
        '
        Me.PicCKnown1.Image = My.Resources.Resources.NoCast
        Me.PicCKnown1.Location = New System.Drawing.Point(309, 186)
        Me.PicCKnown1.Name = "PicCKnown1"
        Me.PicCKnown1.Size = New System.Drawing.Size(90, 124)
        Me.PicCKnown1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCKnown1.TabIndex = 229
        Me.PicCKnown1.TabStop = False
        '
        'TxtCastBio
        '
        Me.TxtCastBio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCastBio.Location = New System.Drawing.Point(309, 37)
        Me.TxtCastBio.Multiline = True
        Me.TxtCastBio.Name = "TxtCastBio"
        Me.TxtCastBio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCastBio.Size = New System.Drawing.Size(430, 138)
        Me.TxtCastBio.TabIndex = 228
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label22.Location = New System.Drawing.Point(306, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 18)
        Me.Label22.TabIndex = 225
        Me.Label22.Text = "Biography"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 18)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "Cast"
        '
        'BrowseCast3
        '
        Me.BrowseCast3.BackColor = System.Drawing.Color.Black
        Me.BrowseCast3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseCast3.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseCast3.Location = New System.Drawing.Point(220, 178)
        Me.BrowseCast3.Name = "BrowseCast3"
        Me.BrowseCast3.Size = New System.Drawing.Size(61, 22)
        Me.BrowseCast3.TabIndex = 223
        Me.BrowseCast3.Text = "Browse"
        Me.BrowseCast3.UseVisualStyleBackColor = False
        '
        'TxtCast
        '
        Me.TxtCast.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCast.Location = New System.Drawing.Point(18, 37)
        Me.TxtCast.Multiline = True
        Me.TxtCast.Name = "TxtCast"
        Me.TxtCast.Size = New System.Drawing.Size(262, 56)
        Me.TxtCast.TabIndex = 150
        '
        'PicCast3
        '
        Me.PicCast3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCast3.Image = My.Resources.Resources.NoCast
        Me.PicCast3.Location = New System.Drawing.Point(222, 99)
        Me.PicCast3.Name = "PicCast3"
        Me.PicCast3.Size = New System.Drawing.Size(58, 73)
        Me.PicCast3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast3.TabIndex = 222
        Me.PicCast3.TabStop = False
        '
        'PicCast1
        '
        Me.PicCast1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCast1.Image = My.Resources.Resources.NoCast
        Me.PicCast1.Location = New System.Drawing.Point(18, 99)
        Me.PicCast1.Name = "PicCast1"
        Me.PicCast1.Size = New System.Drawing.Size(58, 73)
        Me.PicCast1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast1.TabIndex = 216
        Me.PicCast1.TabStop = False
        '
        'BrowseCast2
        '
        Me.BrowseCast2.BackColor = System.Drawing.Color.Black
        Me.BrowseCast2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseCast2.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseCast2.Location = New System.Drawing.Point(118, 178)
        Me.BrowseCast2.Name = "BrowseCast2"
        Me.BrowseCast2.Size = New System.Drawing.Size(61, 22)
        Me.BrowseCast2.TabIndex = 221
        Me.BrowseCast2.Text = "Browse"
        Me.BrowseCast2.UseVisualStyleBackColor = False
        '
        'BrowseCast1
        '
        Me.BrowseCast1.BackColor = System.Drawing.Color.Black
        Me.BrowseCast1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseCast1.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseCast1.Location = New System.Drawing.Point(16, 178)
        Me.BrowseCast1.Name = "BrowseCast1"
        Me.BrowseCast1.Size = New System.Drawing.Size(61, 22)
        Me.BrowseCast1.TabIndex = 219
        Me.BrowseCast1.Text = "Browse"
        Me.BrowseCast1.UseVisualStyleBackColor = False
        '
        'PicCast2
        '
        Me.PicCast2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCast2.Image = My.Resources.Resources.NoCast
        Me.PicCast2.Location = New System.Drawing.Point(120, 99)
        Me.PicCast2.Name = "PicCast2"
        Me.PicCast2.Size = New System.Drawing.Size(58, 73)
        Me.PicCast2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast2.TabIndex = 220
        Me.PicCast2.TabStop = False
        '
        'TabPhotoStrip
        '
        Me.TabPhotoStrip.BackColor = System.Drawing.Color.Black
        Me.TabPhotoStrip.Controls.Add(Me.Label25)
        Me.TabPhotoStrip.Controls.Add(Me.Label24)
        Me.TabPhotoStrip.Controls.Add(Me.TxtRec5)
        Me.TabPhotoStrip.Controls.Add(Me.BrowseRec5)
        Me.TabPhotoStrip.Controls.Add(Me.PicRec5)
        Me.TabPhotoStrip.Controls.Add(Me.TxtRec4)
        Me.TabPhotoStrip.Controls.Add(Me.TxtRec3)
        Me.TabPhotoStrip.Controls.Add(Me.TxtRec2)
        Me.TabPhotoStrip.Controls.Add(Me.TxtRec1)
        Me.TabPhotoStrip.Controls.Add(Me.BrowseRec4)
        Me.TabPhotoStrip.Controls.Add(Me.BrowseRec3)
        Me.TabPhotoStrip.Controls.Add(Me.BrowseRec2)
        Me.TabPhotoStrip.Controls.Add(Me.BrowseRec1)
        Me.TabPhotoStrip.Controls.Add(Me.PicRec4)
        Me.TabPhotoStrip.Controls.Add(Me.PicRec3)
        Me.TabPhotoStrip.Controls.Add(Me.PicRec2)
        Me.TabPhotoStrip.Controls.Add(Me.PicRec1)
        Me.TabPhotoStrip.Controls.Add(Me.PicPhotostrip1)
        Me.TabPhotoStrip.Controls.Add(Me.BrowsePhotoStrip4)
        Me.TabPhotoStrip.Controls.Add(Me.BrowsePhotoStrip1)
        Me.TabPhotoStrip.Controls.Add(Me.BrowsePhotoStrip3)
        Me.TabPhotoStrip.Controls.Add(Me.BrowsePhotoStrip2)
        Me.TabPhotoStrip.Controls.Add(Me.PicPhotostrip4)
        Me.TabPhotoStrip.Controls.Add(Me.PicPhotostrip2)
        Me.TabPhotoStrip.Controls.Add(Me.PicPhotostrip3)
        Me.TabPhotoStrip.Location = New System.Drawing.Point(4, 27)
        Me.TabPhotoStrip.Name = "TabPhotoStrip"
        Me.TabPhotoStrip.Size = New System.Drawing.Size(757, 402)
        Me.TabPhotoStrip.TabIndex = 3
        Me.TabPhotoStrip.Text = "Photostrips"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label25.Location = New System.Drawing.Point(28, 236)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 18)
        Me.Label25.TabIndex = 232
        Me.Label25.Text = "Recommended"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label24.Location = New System.Drawing.Point(28, 66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 18)
        Me.Label24.TabIndex = 231
        Me.Label24.Text = "Photostrip"
        '
        'TxtRec5
        '
        Me.TxtRec5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec5.Location = New System.Drawing.Point(619, 310)
        Me.TxtRec5.Multiline = True
        Me.TxtRec5.Name = "TxtRec5"
        Me.TxtRec5.Size = New System.Drawing.Size(90, 43)
        Me.TxtRec5.TabIndex = 230
        Me.TxtRec5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BrowseRec5
        '
        Me.BrowseRec5.BackColor = System.Drawing.Color.Black
        Me.BrowseRec5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseRec5.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseRec5.Location = New System.Drawing.Point(630, 359)
        Me.BrowseRec5.Name = "BrowseRec5"
        Me.BrowseRec5.Size = New System.Drawing.Size(66, 22)
        Me.BrowseRec5.TabIndex = 229
        Me.BrowseRec5.Text = "Browse"
        Me.BrowseRec5.UseVisualStyleBackColor = False
        '
        'PicRec5
        '
        Me.PicRec5.Image = My.Resources.Resources.NoCast
        Me.PicRec5.Location = New System.Drawing.Point(619, 180)
        Me.PicRec5.Name = "PicRec5"
        Me.PicRec5.Size = New System.Drawing.Size(90, 124)
        Me.PicRec5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec5.TabIndex = 228
        Me.PicRec5.TabStop = False
        '
        'TxtRec4
        '
        Me.TxtRec4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec4.Location = New System.Drawing.Point(504, 310)
        Me.TxtRec4.Multiline = True
        Me.TxtRec4.Name = "TxtRec4"
        Me.TxtRec4.Size = New System.Drawing.Size(90, 43)
        Me.TxtRec4.TabIndex = 227
        Me.TxtRec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec3
        '
        Me.TxtRec3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec3.Location = New System.Drawing.Point(388, 310)
        Me.TxtRec3.Multiline = True
        Me.TxtRec3.Name = "TxtRec3"
        Me.TxtRec3.Size = New System.Drawing.Size(90, 43)
        Me.TxtRec3.TabIndex = 226
        Me.TxtRec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec2
        '
        Me.TxtRec2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec2.Location = New System.Drawing.Point(276, 310)
        Me.TxtRec2.Multiline = True
        Me.TxtRec2.Name = "TxtRec2"
        Me.TxtRec2.Size = New System.Drawing.Size(90, 43)
        Me.TxtRec2.TabIndex = 225
        Me.TxtRec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec1
        '
        Me.TxtRec1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec1.Location = New System.Drawing.Point(164, 310)
        Me.TxtRec1.Multiline = True
        Me.TxtRec1.Name = "TxtRec1"
        Me.TxtRec1.Size = New System.Drawing.Size(90, 43)
        Me.TxtRec1.TabIndex = 224
        Me.TxtRec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BrowseRec4
        '
        Me.BrowseRec4.BackColor = System.Drawing.Color.Black
        Me.BrowseRec4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseRec4.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseRec4.Location = New System.Drawing.Point(515, 359)
        Me.BrowseRec4.Name = "BrowseRec4"
        Me.BrowseRec4.Size = New System.Drawing.Size(66, 22)
        Me.BrowseRec4.TabIndex = 223
        Me.BrowseRec4.Text = "Browse"
        Me.BrowseRec4.UseVisualStyleBackColor = False
        '
        'BrowseRec3
        '
        Me.BrowseRec3.BackColor = System.Drawing.Color.Black
        Me.BrowseRec3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseRec3.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseRec3.Location = New System.Drawing.Point(399, 359)
        Me.BrowseRec3.Name = "BrowseRec3"
        Me.BrowseRec3.Size = New System.Drawing.Size(66, 22)
        Me.BrowseRec3.TabIndex = 222
        Me.BrowseRec3.Text = "Browse"
        Me.BrowseRec3.UseVisualStyleBackColor = False
        '
        'BrowseRec2
        '
        Me.BrowseRec2.BackColor = System.Drawing.Color.Black
        Me.BrowseRec2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseRec2.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseRec2.Location = New System.Drawing.Point(287, 359)
        Me.BrowseRec2.Name = "BrowseRec2"
        Me.BrowseRec2.Size = New System.Drawing.Size(66, 22)
        Me.BrowseRec2.TabIndex = 221
        Me.BrowseRec2.Text = "Browse"
        Me.BrowseRec2.UseVisualStyleBackColor = False
        '
        'BrowseRec1
        '
        Me.BrowseRec1.BackColor = System.Drawing.Color.Black
        Me.BrowseRec1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseRec1.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowseRec1.Location = New System.Drawing.Point(175, 359)
        Me.BrowseRec1.Name = "BrowseRec1"
        Me.BrowseRec1.Size = New System.Drawing.Size(66, 22)
        Me.BrowseRec1.TabIndex = 220
        Me.BrowseRec1.Text = "Browse"
        Me.BrowseRec1.UseVisualStyleBackColor = False
        '
        'PicRec4
        '
        Me.PicRec4.Image = My.Resources.Resources.NoCast
        Me.PicRec4.Location = New System.Drawing.Point(504, 180)
        Me.PicRec4.Name = "PicRec4"
        Me.PicRec4.Size = New System.Drawing.Size(90, 124)
        Me.PicRec4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec4.TabIndex = 219
        Me.PicRec4.TabStop = False
        '
        'PicRec3
        '
        Me.PicRec3.Image = My.Resources.Resources.NoCast
        Me.PicRec3.Location = New System.Drawing.Point(388, 180)
        Me.PicRec3.Name = "PicRec3"
        Me.PicRec3.Size = New System.Drawing.Size(90, 124)
        Me.PicRec3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec3.TabIndex = 218
        Me.PicRec3.TabStop = False
        '
        'PicRec2
        '
        Me.PicRec2.Image = My.Resources.Resources.NoCast
        Me.PicRec2.Location = New System.Drawing.Point(276, 180)
        Me.PicRec2.Name = "PicRec2"
        Me.PicRec2.Size = New System.Drawing.Size(90, 124)
        Me.PicRec2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec2.TabIndex = 217
        Me.PicRec2.TabStop = False
        '
        'PicRec1
        '
        Me.PicRec1.Image = My.Resources.Resources.NoCast
        Me.PicRec1.Location = New System.Drawing.Point(164, 180)
        Me.PicRec1.Name = "PicRec1"
        Me.PicRec1.Size = New System.Drawing.Size(90, 124)
        Me.PicRec1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec1.TabIndex = 216
        Me.PicRec1.TabStop = False
        '
        'PicPhotostrip1
        '
        Me.PicPhotostrip1.Image = My.Resources.Resources.NoCast
        Me.PicPhotostrip1.Location = New System.Drawing.Point(140, 35)
        Me.PicPhotostrip1.Name = "PicPhotostrip1"
        Me.PicPhotostrip1.Size = New System.Drawing.Size(142, 81)
        Me.PicPhotostrip1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPhotostrip1.TabIndex = 206
        Me.PicPhotostrip1.TabStop = False
        '
        'BrowsePhotoStrip4
        '
        Me.BrowsePhotoStrip4.BackColor = System.Drawing.Color.Black
        Me.BrowsePhotoStrip4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePhotoStrip4.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePhotoStrip4.Location = New System.Drawing.Point(620, 119)
        Me.BrowsePhotoStrip4.Name = "BrowsePhotoStrip4"
        Me.BrowsePhotoStrip4.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePhotoStrip4.TabIndex = 215
        Me.BrowsePhotoStrip4.Text = "Browse"
        Me.BrowsePhotoStrip4.UseVisualStyleBackColor = False
        '
        'BrowsePhotoStrip1
        '
        Me.BrowsePhotoStrip1.BackColor = System.Drawing.Color.Black
        Me.BrowsePhotoStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePhotoStrip1.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePhotoStrip1.Location = New System.Drawing.Point(175, 119)
        Me.BrowsePhotoStrip1.Name = "BrowsePhotoStrip1"
        Me.BrowsePhotoStrip1.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePhotoStrip1.TabIndex = 209
        Me.BrowsePhotoStrip1.Text = "Browse"
        Me.BrowsePhotoStrip1.UseVisualStyleBackColor = False
        '
        'BrowsePhotoStrip3
        '
        Me.BrowsePhotoStrip3.BackColor = System.Drawing.Color.Black
        Me.BrowsePhotoStrip3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePhotoStrip3.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePhotoStrip3.Location = New System.Drawing.Point(472, 119)
        Me.BrowsePhotoStrip3.Name = "BrowsePhotoStrip3"
        Me.BrowsePhotoStrip3.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePhotoStrip3.TabIndex = 214
        Me.BrowsePhotoStrip3.Text = "Browse"
        Me.BrowsePhotoStrip3.UseVisualStyleBackColor = False
        '
        'BrowsePhotoStrip2
        '
        Me.BrowsePhotoStrip2.BackColor = System.Drawing.Color.Black
        Me.BrowsePhotoStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowsePhotoStrip2.ForeColor = System.Drawing.Color.OrangeRed
        Me.BrowsePhotoStrip2.Location = New System.Drawing.Point(321, 119)
        Me.BrowsePhotoStrip2.Name = "BrowsePhotoStrip2"
        Me.BrowsePhotoStrip2.Size = New System.Drawing.Size(66, 22)
        Me.BrowsePhotoStrip2.TabIndex = 210
        Me.BrowsePhotoStrip2.Text = "Browse"
        Me.BrowsePhotoStrip2.UseVisualStyleBackColor = False
        '
        'PicPhotostrip4
        '
        Me.PicPhotostrip4.Image = My.Resources.Resources.NoCast
        Me.PicPhotostrip4.Location = New System.Drawing.Point(585, 35)
        Me.PicPhotostrip4.Name = "PicPhotostrip4"
        Me.PicPhotostrip4.Size = New System.Drawing.Size(142, 81)
        Me.PicPhotostrip4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPhotostrip4.TabIndex = 213
        Me.PicPhotostrip4.TabStop = False
        '
        'PicPhotostrip2
        '
        Me.PicPhotostrip2.Image = My.Resources.Resources.NoCast
        Me.PicPhotostrip2.Location = New System.Drawing.Point(288, 35)
        Me.PicPhotostrip2.Name = "PicPhotostrip2"
        Me.PicPhotostrip2.Size = New System.Drawing.Size(142, 81)
        Me.PicPhotostrip2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPhotostrip2.TabIndex = 211
        Me.PicPhotostrip2.TabStop = False
        '
        'PicPhotostrip3
        '
        Me.PicPhotostrip3.Image = My.Resources.Resources.NoCast
        Me.PicPhotostrip3.Location = New System.Drawing.Point(436, 35)
        Me.PicPhotostrip3.Name = "PicPhotostrip3"
        Me.PicPhotostrip3.Size = New System.Drawing.Size(142, 81)
        Me.PicPhotostrip3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPhotostrip3.TabIndex = 212
        Me.PicPhotostrip3.TabStop = False
        '
        'TabQuote
        '
        Me.TabQuote.BackColor = System.Drawing.Color.Black
        Me.TabQuote.Controls.Add(Me.Label21)
        Me.TabQuote.Controls.Add(Me.Label20)
        Me.TabQuote.Controls.Add(Me.TxtComments)
        Me.TabQuote.Controls.Add(Me.TxtQuote)
        Me.TabQuote.Location = New System.Drawing.Point(4, 27)
        Me.TabQuote.Name = "TabQuote"
        Me.TabQuote.Size = New System.Drawing.Size(757, 402)
        Me.TabQuote.TabIndex = 4
        Me.TabQuote.Text = "Quotes & Comments"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label21.Location = New System.Drawing.Point(12, 216)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(91, 18)
        Me.Label21.TabIndex = 170
        Me.Label21.Text = "Comments"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label20.Location = New System.Drawing.Point(12, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 18)
        Me.Label20.TabIndex = 169
        Me.Label20.Text = "Quotes"
        '
        'TxtComments
        '
        Me.TxtComments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComments.Location = New System.Drawing.Point(15, 237)
        Me.TxtComments.Multiline = True
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(725, 123)
        Me.TxtComments.TabIndex = 168
        '
        'TxtQuote
        '
        Me.TxtQuote.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQuote.Location = New System.Drawing.Point(15, 27)
        Me.TxtQuote.Multiline = True
        Me.TxtQuote.Name = "TxtQuote"
        Me.TxtQuote.Size = New System.Drawing.Size(725, 179)
        Me.TxtQuote.TabIndex = 167
        '
        'TabPaths
        '
        Me.TabPaths.BackColor = System.Drawing.Color.Black
        Me.TabPaths.Controls.Add(Me.Label18)
        Me.TabPaths.Controls.Add(Me.Label16)
        Me.TabPaths.Controls.Add(Me.TxtVideoTsOnHd)
        Me.TabPaths.Controls.Add(Me.Label15)
        Me.TabPaths.Controls.Add(Me.ButBrowseVideoTs)
        Me.TabPaths.Controls.Add(Me.Label14)
        Me.TabPaths.Controls.Add(Me.TxtSub2)
        Me.TabPaths.Controls.Add(Me.ButCd1)
        Me.TabPaths.Controls.Add(Me.ButSubCd2)
        Me.TabPaths.Controls.Add(Me.TxtCd1)
        Me.TabPaths.Controls.Add(Me.TxtSub1)
        Me.TabPaths.Controls.Add(Me.Label17)
        Me.TabPaths.Controls.Add(Me.ButSubCd1)
        Me.TabPaths.Controls.Add(Me.ButCd2)
        Me.TabPaths.Controls.Add(Me.TxtCd2)
        Me.TabPaths.Location = New System.Drawing.Point(4, 27)
        Me.TabPaths.Name = "TabPaths"
        Me.TabPaths.Size = New System.Drawing.Size(757, 402)
        Me.TabPaths.TabIndex = 5
        Me.TabPaths.Text = "Paths"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label18.Location = New System.Drawing.Point(83, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(152, 18)
        Me.Label18.TabIndex = 198
        Me.Label18.Text = "VIDEO_TS Location"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label16.Location = New System.Drawing.Point(83, 181)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(162, 18)
        Me.Label16.TabIndex = 175
        Me.Label16.Text = "Movie CD 2 Location"
        '
        'TxtVideoTsOnHd
        '
        Me.TxtVideoTsOnHd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVideoTsOnHd.Location = New System.Drawing.Point(269, 126)
        Me.TxtVideoTsOnHd.Name = "TxtVideoTsOnHd"
        Me.TxtVideoTsOnHd.Size = New System.Drawing.Size(325, 22)
        Me.TxtVideoTsOnHd.TabIndex = 199
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label15.Location = New System.Drawing.Point(83, 208)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 18)
        Me.Label15.TabIndex = 178
        Me.Label15.Text = "Sub Title Location"
        '
        'ButBrowseVideoTs
        '
        Me.ButBrowseVideoTs.BackColor = System.Drawing.Color.Black
        Me.ButBrowseVideoTs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseVideoTs.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseVideoTs.Location = New System.Drawing.Point(599, 125)
        Me.ButBrowseVideoTs.Name = "ButBrowseVideoTs"
        Me.ButBrowseVideoTs.Size = New System.Drawing.Size(62, 23)
        Me.ButBrowseVideoTs.TabIndex = 200
        Me.ButBrowseVideoTs.Text = "Browse"
        Me.ButBrowseVideoTs.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label14.Location = New System.Drawing.Point(82, 235)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(181, 18)
        Me.Label14.TabIndex = 181
        Me.Label14.Text = "Sub Title CD 2 Location"
        '
        'TxtSub2
        '
        Me.TxtSub2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSub2.Location = New System.Drawing.Point(269, 235)
        Me.TxtSub2.Name = "TxtSub2"
        Me.TxtSub2.Size = New System.Drawing.Size(325, 22)
        Me.TxtSub2.TabIndex = 194
        '
        'ButCd1
        '
        Me.ButCd1.BackColor = System.Drawing.Color.Black
        Me.ButCd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCd1.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCd1.Location = New System.Drawing.Point(599, 152)
        Me.ButCd1.Name = "ButCd1"
        Me.ButCd1.Size = New System.Drawing.Size(62, 23)
        Me.ButCd1.TabIndex = 186
        Me.ButCd1.Text = "Browse"
        Me.ButCd1.UseVisualStyleBackColor = False
        '
        'ButSubCd2
        '
        Me.ButSubCd2.BackColor = System.Drawing.Color.Black
        Me.ButSubCd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSubCd2.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSubCd2.Location = New System.Drawing.Point(599, 234)
        Me.ButSubCd2.Name = "ButSubCd2"
        Me.ButSubCd2.Size = New System.Drawing.Size(62, 23)
        Me.ButSubCd2.TabIndex = 195
        Me.ButSubCd2.Text = "Browse"
        Me.ButSubCd2.UseVisualStyleBackColor = False
        '
        'TxtCd1
        '
        Me.TxtCd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCd1.Location = New System.Drawing.Point(269, 153)
        Me.TxtCd1.Name = "TxtCd1"
        Me.TxtCd1.Size = New System.Drawing.Size(325, 22)
        Me.TxtCd1.TabIndex = 185
        '
        'TxtSub1
        '
        Me.TxtSub1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSub1.Location = New System.Drawing.Point(269, 208)
        Me.TxtSub1.Name = "TxtSub1"
        Me.TxtSub1.Size = New System.Drawing.Size(325, 22)
        Me.TxtSub1.TabIndex = 191
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label17.Location = New System.Drawing.Point(83, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 18)
        Me.Label17.TabIndex = 184
        Me.Label17.Text = "Movie Location"
        '
        'ButSubCd1
        '
        Me.ButSubCd1.BackColor = System.Drawing.Color.Black
        Me.ButSubCd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSubCd1.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSubCd1.Location = New System.Drawing.Point(599, 207)
        Me.ButSubCd1.Name = "ButSubCd1"
        Me.ButSubCd1.Size = New System.Drawing.Size(62, 23)
        Me.ButSubCd1.TabIndex = 192
        Me.ButSubCd1.Text = "Browse"
        Me.ButSubCd1.UseVisualStyleBackColor = False
        '
        'ButCd2
        '
        Me.ButCd2.BackColor = System.Drawing.Color.Black
        Me.ButCd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCd2.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCd2.Location = New System.Drawing.Point(599, 179)
        Me.ButCd2.Name = "ButCd2"
        Me.ButCd2.Size = New System.Drawing.Size(62, 23)
        Me.ButCd2.TabIndex = 189
        Me.ButCd2.Text = "Browse"
        Me.ButCd2.UseVisualStyleBackColor = False
        '
        'TxtCd2
        '
        Me.TxtCd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCd2.Location = New System.Drawing.Point(269, 180)
        Me.TxtCd2.Name = "TxtCd2"
        Me.TxtCd2.Size = New System.Drawing.Size(325, 22)
        Me.TxtCd2.TabIndex = 188
        '
        'LblHeader
        '
        Me.LblHeader.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblHeader.Location = New System.Drawing.Point(6, 0)
        Me.LblHeader.Name = "LblHeader"
        Me.LblHeader.Size = New System.Drawing.Size(765, 23)
        Me.LblHeader.TabIndex = 171
        Me.LblHeader.Text = "AVATAR"
        Me.LblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButSave
        '
        Me.ButSave.AutoSize = True
        Me.ButSave.BackgroundImage = My.Resources.Resources.Save
        Me.ButSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButSave.Location = New System.Drawing.Point(690, 462)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(82, 58)
        Me.ButSave.TabIndex = 170
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'EditMovieInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(775, 524)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.PicProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "EditMovieInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Movie Information"
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDirector.ResumeLayout(False)
        Me.TabDirector.PerformLayout()
        CType(Me.PicDKnown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDKnown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDKnown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDKnown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDirector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCast.ResumeLayout(False)
        Me.TabCast.PerformLayout()
        CType(Me.PicCKnown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCKnown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCKnown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCKnown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPhotoStrip.ResumeLayout(False)
        Me.TabPhotoStrip.PerformLayout()
        CType(Me.PicRec5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPhotostrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPhotostrip4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPhotostrip2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPhotostrip3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabQuote.ResumeLayout(False)
        Me.TabQuote.PerformLayout()
        Me.TabPaths.ResumeLayout(False)
        Me.TabPaths.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
