<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TopTen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopTen))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TalriRenData1 = New TalriRen.TalriRenData()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.PicFilm1 = New System.Windows.Forms.PictureBox()
        Me.PicFilm6 = New System.Windows.Forms.PictureBox()
        Me.PicFilm10 = New System.Windows.Forms.PictureBox()
        Me.PicFilm8 = New System.Windows.Forms.PictureBox()
        Me.PicFilm4 = New System.Windows.Forms.PictureBox()
        Me.PicFilm2 = New System.Windows.Forms.PictureBox()
        Me.PicFilm5 = New System.Windows.Forms.PictureBox()
        Me.PicFilm7 = New System.Windows.Forms.PictureBox()
        Me.PicFilm9 = New System.Windows.Forms.PictureBox()
        Me.PicFilm3 = New System.Windows.Forms.PictureBox()
        Me.LblDirector = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicFiller = New System.Windows.Forms.PictureBox()
        Me.Web = New System.Windows.Forms.WebBrowser()
        Me.LblGenre = New System.Windows.Forms.Label()
        Me.PicStar10 = New System.Windows.Forms.PictureBox()
        Me.PicStar1 = New System.Windows.Forms.PictureBox()
        Me.PicStar7 = New System.Windows.Forms.PictureBox()
        Me.PicStar9 = New System.Windows.Forms.PictureBox()
        Me.PicStar8 = New System.Windows.Forms.PictureBox()
        Me.PicStar6 = New System.Windows.Forms.PictureBox()
        Me.PicStar5 = New System.Windows.Forms.PictureBox()
        Me.PicStar4 = New System.Windows.Forms.PictureBox()
        Me.PicStar3 = New System.Windows.Forms.PictureBox()
        Me.PicStar2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPlot = New System.Windows.Forms.TextBox()
        Me.LblHeader = New System.Windows.Forms.Label()
        Me.LblFilmName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MajorPic = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblRating = New System.Windows.Forms.Label()
        Me.LblCast = New System.Windows.Forms.Label()
        Me.LblParental = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblTime = New System.Windows.Forms.Label()
        CType(Me.TalriRenData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PicFilm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicFiller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MajorPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TalriRenData1
        '
        Me.TalriRenData1.DataSetName = "TalriRenData"
        Me.TalriRenData1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.Controls.Add(Me.PicFilm1)
        Me.CustomPanel1.Controls.Add(Me.PicFilm6)
        Me.CustomPanel1.Controls.Add(Me.PicFilm10)
        Me.CustomPanel1.Controls.Add(Me.PicFilm8)
        Me.CustomPanel1.Controls.Add(Me.PicFilm4)
        Me.CustomPanel1.Controls.Add(Me.PicFilm2)
        Me.CustomPanel1.Controls.Add(Me.PicFilm5)
        Me.CustomPanel1.Controls.Add(Me.PicFilm7)
        Me.CustomPanel1.Controls.Add(Me.PicFilm9)
        Me.CustomPanel1.Controls.Add(Me.PicFilm3)
        Me.CustomPanel1.Controls.Add(Me.LblDirector)
        Me.CustomPanel1.Controls.Add(Me.Panel1)
        Me.CustomPanel1.Controls.Add(Me.LblGenre)
        Me.CustomPanel1.Controls.Add(Me.PicStar10)
        Me.CustomPanel1.Controls.Add(Me.PicStar1)
        Me.CustomPanel1.Controls.Add(Me.PicStar7)
        Me.CustomPanel1.Controls.Add(Me.PicStar9)
        Me.CustomPanel1.Controls.Add(Me.PicStar8)
        Me.CustomPanel1.Controls.Add(Me.PicStar6)
        Me.CustomPanel1.Controls.Add(Me.PicStar5)
        Me.CustomPanel1.Controls.Add(Me.PicStar4)
        Me.CustomPanel1.Controls.Add(Me.PicStar3)
        Me.CustomPanel1.Controls.Add(Me.PicStar2)
        Me.CustomPanel1.Controls.Add(Me.Label3)
        Me.CustomPanel1.Controls.Add(Me.TxtPlot)
        Me.CustomPanel1.Controls.Add(Me.LblHeader)
        Me.CustomPanel1.Controls.Add(Me.LblFilmName)
        Me.CustomPanel1.Controls.Add(Me.Label4)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.Label5)
        Me.CustomPanel1.Controls.Add(Me.MajorPic)
        Me.CustomPanel1.Controls.Add(Me.Label10)
        Me.CustomPanel1.Controls.Add(Me.LblRating)
        Me.CustomPanel1.Controls.Add(Me.LblCast)
        Me.CustomPanel1.Controls.Add(Me.LblParental)
        Me.CustomPanel1.Controls.Add(Me.Label6)
        Me.CustomPanel1.Controls.Add(Me.LblTime)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(1258, 671)
        Me.CustomPanel1.TabIndex = 161
        '
        'PicFilm1
        '
        Me.PicFilm1.Location = New System.Drawing.Point(7, 42)
        Me.PicFilm1.Name = "PicFilm1"
        Me.PicFilm1.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm1.TabIndex = 127
        Me.PicFilm1.TabStop = False
        '
        'PicFilm6
        '
        Me.PicFilm6.Location = New System.Drawing.Point(627, 42)
        Me.PicFilm6.Name = "PicFilm6"
        Me.PicFilm6.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm6.TabIndex = 128
        Me.PicFilm6.TabStop = False
        '
        'PicFilm10
        '
        Me.PicFilm10.Location = New System.Drawing.Point(1123, 42)
        Me.PicFilm10.Name = "PicFilm10"
        Me.PicFilm10.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm10.TabIndex = 129
        Me.PicFilm10.TabStop = False
        '
        'PicFilm8
        '
        Me.PicFilm8.Location = New System.Drawing.Point(875, 42)
        Me.PicFilm8.Name = "PicFilm8"
        Me.PicFilm8.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm8.TabIndex = 130
        Me.PicFilm8.TabStop = False
        '
        'PicFilm4
        '
        Me.PicFilm4.Location = New System.Drawing.Point(379, 42)
        Me.PicFilm4.Name = "PicFilm4"
        Me.PicFilm4.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm4.TabIndex = 131
        Me.PicFilm4.TabStop = False
        '
        'PicFilm2
        '
        Me.PicFilm2.Location = New System.Drawing.Point(131, 42)
        Me.PicFilm2.Name = "PicFilm2"
        Me.PicFilm2.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm2.TabIndex = 132
        Me.PicFilm2.TabStop = False
        '
        'PicFilm5
        '
        Me.PicFilm5.Location = New System.Drawing.Point(503, 42)
        Me.PicFilm5.Name = "PicFilm5"
        Me.PicFilm5.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm5.TabIndex = 133
        Me.PicFilm5.TabStop = False
        '
        'PicFilm7
        '
        Me.PicFilm7.Location = New System.Drawing.Point(751, 42)
        Me.PicFilm7.Name = "PicFilm7"
        Me.PicFilm7.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm7.TabIndex = 134
        Me.PicFilm7.TabStop = False
        '
        'PicFilm9
        '
        Me.PicFilm9.Location = New System.Drawing.Point(999, 42)
        Me.PicFilm9.Name = "PicFilm9"
        Me.PicFilm9.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm9.TabIndex = 135
        Me.PicFilm9.TabStop = False
        '
        'PicFilm3
        '
        Me.PicFilm3.Location = New System.Drawing.Point(255, 42)
        Me.PicFilm3.Name = "PicFilm3"
        Me.PicFilm3.Size = New System.Drawing.Size(122, 165)
        Me.PicFilm3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm3.TabIndex = 136
        Me.PicFilm3.TabStop = False
        '
        'LblDirector
        '
        Me.LblDirector.AutoSize = True
        Me.LblDirector.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDirector.ForeColor = System.Drawing.Color.White
        Me.LblDirector.Location = New System.Drawing.Point(767, 558)
        Me.LblDirector.Name = "LblDirector"
        Me.LblDirector.Size = New System.Drawing.Size(0, 19)
        Me.LblDirector.TabIndex = 158
        Me.LblDirector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PicFiller)
        Me.Panel1.Controls.Add(Me.Web)
        Me.Panel1.Location = New System.Drawing.Point(902, 298)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(347, 233)
        Me.Panel1.TabIndex = 182
        '
        'PicFiller
        '
        Me.PicFiller.BackColor = System.Drawing.Color.Black
        Me.PicFiller.Location = New System.Drawing.Point(3, 3)
        Me.PicFiller.Name = "PicFiller"
        Me.PicFiller.Size = New System.Drawing.Size(340, 228)
        Me.PicFiller.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFiller.TabIndex = 168
        Me.PicFiller.TabStop = False
        '
        'Web
        '
        Me.Web.Location = New System.Drawing.Point(3, 3)
        Me.Web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web.Name = "Web"
        Me.Web.ScriptErrorsSuppressed = True
        Me.Web.ScrollBarsEnabled = False
        Me.Web.Size = New System.Drawing.Size(340, 228)
        Me.Web.TabIndex = 180
        Me.Web.Visible = False
        '
        'LblGenre
        '
        Me.LblGenre.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblGenre.ForeColor = System.Drawing.Color.White
        Me.LblGenre.Location = New System.Drawing.Point(905, 274)
        Me.LblGenre.Name = "LblGenre"
        Me.LblGenre.Size = New System.Drawing.Size(338, 18)
        Me.LblGenre.TabIndex = 155
        Me.LblGenre.Text = "GENRE"
        Me.LblGenre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicStar10
        '
        Me.PicStar10.Location = New System.Drawing.Point(1163, 541)
        Me.PicStar10.Name = "PicStar10"
        Me.PicStar10.Size = New System.Drawing.Size(22, 21)
        Me.PicStar10.TabIndex = 153
        Me.PicStar10.TabStop = False
        '
        'PicStar1
        '
        Me.PicStar1.Location = New System.Drawing.Point(965, 541)
        Me.PicStar1.Name = "PicStar1"
        Me.PicStar1.Size = New System.Drawing.Size(22, 21)
        Me.PicStar1.TabIndex = 152
        Me.PicStar1.TabStop = False
        '
        'PicStar7
        '
        Me.PicStar7.Location = New System.Drawing.Point(1097, 541)
        Me.PicStar7.Name = "PicStar7"
        Me.PicStar7.Size = New System.Drawing.Size(22, 21)
        Me.PicStar7.TabIndex = 149
        Me.PicStar7.TabStop = False
        '
        'PicStar9
        '
        Me.PicStar9.Location = New System.Drawing.Point(1141, 541)
        Me.PicStar9.Name = "PicStar9"
        Me.PicStar9.Size = New System.Drawing.Size(22, 21)
        Me.PicStar9.TabIndex = 151
        Me.PicStar9.TabStop = False
        '
        'PicStar8
        '
        Me.PicStar8.Location = New System.Drawing.Point(1119, 541)
        Me.PicStar8.Name = "PicStar8"
        Me.PicStar8.Size = New System.Drawing.Size(22, 21)
        Me.PicStar8.TabIndex = 150
        Me.PicStar8.TabStop = False
        '
        'PicStar6
        '
        Me.PicStar6.Location = New System.Drawing.Point(1075, 541)
        Me.PicStar6.Name = "PicStar6"
        Me.PicStar6.Size = New System.Drawing.Size(22, 21)
        Me.PicStar6.TabIndex = 148
        Me.PicStar6.TabStop = False
        '
        'PicStar5
        '
        Me.PicStar5.Location = New System.Drawing.Point(1053, 541)
        Me.PicStar5.Name = "PicStar5"
        Me.PicStar5.Size = New System.Drawing.Size(22, 21)
        Me.PicStar5.TabIndex = 147
        Me.PicStar5.TabStop = False
        '
        'PicStar4
        '
        Me.PicStar4.Location = New System.Drawing.Point(1031, 541)
        Me.PicStar4.Name = "PicStar4"
        Me.PicStar4.Size = New System.Drawing.Size(22, 21)
        Me.PicStar4.TabIndex = 146
        Me.PicStar4.TabStop = False
        '
        'PicStar3
        '
        Me.PicStar3.Location = New System.Drawing.Point(1009, 541)
        Me.PicStar3.Name = "PicStar3"
        Me.PicStar3.Size = New System.Drawing.Size(22, 21)
        Me.PicStar3.TabIndex = 145
        Me.PicStar3.TabStop = False
        '
        'PicStar2
        '
        Me.PicStar2.Location = New System.Drawing.Point(987, 541)
        Me.PicStar2.Name = "PicStar2"
        Me.PicStar2.Size = New System.Drawing.Size(22, 21)
        Me.PicStar2.TabIndex = 144
        Me.PicStar2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Location = New System.Drawing.Point(988, 565)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 25)
        Me.Label3.TabIndex = 181
        Me.Label3.Text = "Rating :"
        '
        'TxtPlot
        '
        Me.TxtPlot.BackColor = System.Drawing.SystemColors.WindowText
        Me.TxtPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtPlot.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPlot.Location = New System.Drawing.Point(289, 295)
        Me.TxtPlot.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtPlot.Multiline = True
        Me.TxtPlot.Name = "TxtPlot"
        Me.TxtPlot.ReadOnly = True
        Me.TxtPlot.Size = New System.Drawing.Size(606, 238)
        Me.TxtPlot.TabIndex = 177
        Me.TxtPlot.TabStop = False
        '
        'LblHeader
        '
        Me.LblHeader.Font = New System.Drawing.Font("Verdana", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblHeader.Location = New System.Drawing.Point(-2, 6)
        Me.LblHeader.Name = "LblHeader"
        Me.LblHeader.Size = New System.Drawing.Size(1260, 23)
        Me.LblHeader.TabIndex = 119
        Me.LblHeader.Text = "Newest 10 Movies For "
        Me.LblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblFilmName
        '
        Me.LblFilmName.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilmName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblFilmName.Location = New System.Drawing.Point(7, 234)
        Me.LblFilmName.Name = "LblFilmName"
        Me.LblFilmName.Size = New System.Drawing.Size(1252, 32)
        Me.LblFilmName.TabIndex = 160
        Me.LblFilmName.Text = "The impossible mission"
        Me.LblFilmName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(286, 274)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 18)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Plot :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(767, 540)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 18)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Director :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gold
        Me.Label5.Location = New System.Drawing.Point(286, 540)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 18)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "Cast :"
        '
        'MajorPic
        '
        Me.MajorPic.Location = New System.Drawing.Point(7, 276)
        Me.MajorPic.Name = "MajorPic"
        Me.MajorPic.Size = New System.Drawing.Size(274, 340)
        Me.MajorPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MajorPic.TabIndex = 125
        Me.MajorPic.TabStop = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label10.Location = New System.Drawing.Point(-8, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(1274, 29)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "                    _________________________________________________                                                                                 "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblRating
        '
        Me.LblRating.AutoSize = True
        Me.LblRating.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblRating.ForeColor = System.Drawing.Color.White
        Me.LblRating.Location = New System.Drawing.Point(1082, 566)
        Me.LblRating.Name = "LblRating"
        Me.LblRating.Size = New System.Drawing.Size(0, 25)
        Me.LblRating.TabIndex = 156
        '
        'LblCast
        '
        Me.LblCast.AutoSize = True
        Me.LblCast.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCast.ForeColor = System.Drawing.Color.White
        Me.LblCast.Location = New System.Drawing.Point(336, 541)
        Me.LblCast.Name = "LblCast"
        Me.LblCast.Size = New System.Drawing.Size(0, 19)
        Me.LblCast.TabIndex = 140
        '
        'LblParental
        '
        Me.LblParental.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblParental.ForeColor = System.Drawing.Color.Orange
        Me.LblParental.Location = New System.Drawing.Point(0, 631)
        Me.LblParental.Name = "LblParental"
        Me.LblParental.Size = New System.Drawing.Size(1258, 20)
        Me.LblParental.TabIndex = 143
        Me.LblParental.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Location = New System.Drawing.Point(744, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 18)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "Length :"
        '
        'LblTime
        '
        Me.LblTime.AutoSize = True
        Me.LblTime.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.ForeColor = System.Drawing.Color.White
        Me.LblTime.Location = New System.Drawing.Point(811, 274)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(87, 18)
        Me.LblTime.TabIndex = 142
        Me.LblTime.Text = "124 Minutes"
        '
        'TopTen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1258, 664)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TopTen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Movies"
        CType(Me.TalriRenData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.PicFilm1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicFiller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MajorPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblHeader As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents MajorPic As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents PicFilm3 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm9 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm7 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm5 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm2 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm4 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm8 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm10 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm6 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LblCast As System.Windows.Forms.Label
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblParental As System.Windows.Forms.Label
    Friend WithEvents PicStar10 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar7 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar9 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar8 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar6 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar3 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar2 As System.Windows.Forms.PictureBox
    Friend WithEvents LblGenre As System.Windows.Forms.Label
    Friend WithEvents LblRating As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDirector As System.Windows.Forms.Label
    Friend WithEvents LblFilmName As System.Windows.Forms.Label
    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents PicFiller As System.Windows.Forms.PictureBox
    Friend WithEvents TxtPlot As System.Windows.Forms.TextBox
    Public WithEvents Web As System.Windows.Forms.WebBrowser
    Friend WithEvents TalriRenData1 As TalriRenData
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
