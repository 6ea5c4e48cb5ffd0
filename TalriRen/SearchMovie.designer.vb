<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchMovie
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
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FindProg = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadMyRating = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbMyRating = New System.Windows.Forms.ComboBox()
        Me.CmbImdb = New System.Windows.Forms.ComboBox()
        Me.RadImdb = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.TxtBoxOffice = New System.Windows.Forms.TextBox()
        Me.GrpMLE = New System.Windows.Forms.GroupBox()
        Me.RadUsEqual = New System.Windows.Forms.RadioButton()
        Me.RadUsLower = New System.Windows.Forms.RadioButton()
        Me.RadUsBigger = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadBoxOffice = New System.Windows.Forms.RadioButton()
        Me.RadUsers = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadTime = New System.Windows.Forms.RadioButton()
        Me.CmbUsers = New System.Windows.Forms.ComboBox()
        Me.CmbCritics = New System.Windows.Forms.ComboBox()
        Me.RadCritics = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMovieName = New System.Windows.Forms.TextBox()
        Me.TxtDirector = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCast = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadMovie = New System.Windows.Forms.RadioButton()
        Me.RadDirector = New System.Windows.Forms.RadioButton()
        Me.RadCast = New System.Windows.Forms.RadioButton()
        Me.ButSearch = New System.Windows.Forms.Button()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GrpMLE.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.PictureBox2)
        Me.CustomPanel1.Controls.Add(Me.PictureBox1)
        Me.CustomPanel1.Controls.Add(Me.FindProg)
        Me.CustomPanel1.Controls.Add(Me.GroupBox2)
        Me.CustomPanel1.Controls.Add(Me.GroupBox1)
        Me.CustomPanel1.Controls.Add(Me.ButSearch)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(494, 547)
        Me.CustomPanel1.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(105, 512)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(373, 11)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 128
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(105, 487)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(373, 11)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'FindProg
        '
        Me.FindProg.Location = New System.Drawing.Point(105, 498)
        Me.FindProg.Name = "FindProg"
        Me.FindProg.Size = New System.Drawing.Size(373, 15)
        Me.FindProg.TabIndex = 124
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadMyRating)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.CmbMyRating)
        Me.GroupBox2.Controls.Add(Me.CmbImdb)
        Me.GroupBox2.Controls.Add(Me.RadImdb)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TxtTime)
        Me.GroupBox2.Controls.Add(Me.TxtBoxOffice)
        Me.GroupBox2.Controls.Add(Me.GrpMLE)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.RadBoxOffice)
        Me.GroupBox2.Controls.Add(Me.RadUsers)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.RadTime)
        Me.GroupBox2.Controls.Add(Me.CmbUsers)
        Me.GroupBox2.Controls.Add(Me.CmbCritics)
        Me.GroupBox2.Controls.Add(Me.RadCritics)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 198)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(481, 265)
        Me.GroupBox2.TabIndex = 123
        Me.GroupBox2.TabStop = False
        '
        'RadMyRating
        '
        Me.RadMyRating.Location = New System.Drawing.Point(338, 200)
        Me.RadMyRating.Name = "RadMyRating"
        Me.RadMyRating.Size = New System.Drawing.Size(16, 16)
        Me.RadMyRating.TabIndex = 127
        Me.RadMyRating.Text = "RadioButton7"
        Me.RadMyRating.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(362, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 18)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "My Rating"
        '
        'CmbMyRating
        '
        Me.CmbMyRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMyRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMyRating.FormattingEnabled = True
        Me.CmbMyRating.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.CmbMyRating.Location = New System.Drawing.Point(375, 222)
        Me.CmbMyRating.Name = "CmbMyRating"
        Me.CmbMyRating.Size = New System.Drawing.Size(46, 24)
        Me.CmbMyRating.TabIndex = 125
        '
        'CmbImdb
        '
        Me.CmbImdb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbImdb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbImdb.FormattingEnabled = True
        Me.CmbImdb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CmbImdb.Location = New System.Drawing.Point(98, 222)
        Me.CmbImdb.Name = "CmbImdb"
        Me.CmbImdb.Size = New System.Drawing.Size(46, 24)
        Me.CmbImdb.TabIndex = 122
        '
        'RadImdb
        '
        Me.RadImdb.Location = New System.Drawing.Point(71, 200)
        Me.RadImdb.Name = "RadImdb"
        Me.RadImdb.Size = New System.Drawing.Size(16, 16)
        Me.RadImdb.TabIndex = 124
        Me.RadImdb.Text = "RadioButton6"
        Me.RadImdb.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label8.Location = New System.Drawing.Point(95, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 18)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "IMDB"
        '
        'TxtTime
        '
        Me.TxtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTime.Location = New System.Drawing.Point(98, 157)
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Size = New System.Drawing.Size(307, 21)
        Me.TxtTime.TabIndex = 107
        '
        'TxtBoxOffice
        '
        Me.TxtBoxOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtBoxOffice.Location = New System.Drawing.Point(98, 92)
        Me.TxtBoxOffice.Name = "TxtBoxOffice"
        Me.TxtBoxOffice.Size = New System.Drawing.Size(307, 21)
        Me.TxtBoxOffice.TabIndex = 101
        '
        'GrpMLE
        '
        Me.GrpMLE.Controls.Add(Me.RadUsEqual)
        Me.GrpMLE.Controls.Add(Me.RadUsLower)
        Me.GrpMLE.Controls.Add(Me.RadUsBigger)
        Me.GrpMLE.Location = New System.Drawing.Point(160, 19)
        Me.GrpMLE.Name = "GrpMLE"
        Me.GrpMLE.Size = New System.Drawing.Size(158, 31)
        Me.GrpMLE.TabIndex = 121
        Me.GrpMLE.TabStop = False
        '
        'RadUsEqual
        '
        Me.RadUsEqual.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadUsEqual.ForeColor = System.Drawing.Color.PeachPuff
        Me.RadUsEqual.Location = New System.Drawing.Point(116, 1)
        Me.RadUsEqual.Name = "RadUsEqual"
        Me.RadUsEqual.Size = New System.Drawing.Size(49, 38)
        Me.RadUsEqual.TabIndex = 109
        Me.RadUsEqual.Text = "="
        Me.RadUsEqual.UseVisualStyleBackColor = True
        '
        'RadUsLower
        '
        Me.RadUsLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadUsLower.ForeColor = System.Drawing.Color.PeachPuff
        Me.RadUsLower.Location = New System.Drawing.Point(61, 1)
        Me.RadUsLower.Name = "RadUsLower"
        Me.RadUsLower.Size = New System.Drawing.Size(49, 38)
        Me.RadUsLower.TabIndex = 108
        Me.RadUsLower.Text = "<="
        Me.RadUsLower.UseVisualStyleBackColor = True
        '
        'RadUsBigger
        '
        Me.RadUsBigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadUsBigger.ForeColor = System.Drawing.Color.PeachPuff
        Me.RadUsBigger.Location = New System.Drawing.Point(6, 1)
        Me.RadUsBigger.Name = "RadUsBigger"
        Me.RadUsBigger.Size = New System.Drawing.Size(49, 38)
        Me.RadUsBigger.TabIndex = 107
        Me.RadUsBigger.Text = ">="
        Me.RadUsBigger.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(95, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 18)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "U.S Box Office"
        '
        'RadBoxOffice
        '
        Me.RadBoxOffice.Location = New System.Drawing.Point(71, 69)
        Me.RadBoxOffice.Name = "RadBoxOffice"
        Me.RadBoxOffice.Size = New System.Drawing.Size(16, 16)
        Me.RadBoxOffice.TabIndex = 106
        Me.RadBoxOffice.Text = "RadioButton4"
        Me.RadBoxOffice.UseVisualStyleBackColor = True
        '
        'RadUsers
        '
        Me.RadUsers.Location = New System.Drawing.Point(252, 200)
        Me.RadUsers.Name = "RadUsers"
        Me.RadUsers.Size = New System.Drawing.Size(16, 16)
        Me.RadUsers.TabIndex = 115
        Me.RadUsers.Text = "RadioButton7"
        Me.RadUsers.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(95, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 18)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Time"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label7.Location = New System.Drawing.Point(276, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Users"
        '
        'RadTime
        '
        Me.RadTime.Location = New System.Drawing.Point(71, 134)
        Me.RadTime.Name = "RadTime"
        Me.RadTime.Size = New System.Drawing.Size(16, 16)
        Me.RadTime.TabIndex = 109
        Me.RadTime.Text = "RadioButton5"
        Me.RadTime.UseVisualStyleBackColor = True
        '
        'CmbUsers
        '
        Me.CmbUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbUsers.FormattingEnabled = True
        Me.CmbUsers.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F"})
        Me.CmbUsers.Location = New System.Drawing.Point(279, 222)
        Me.CmbUsers.Name = "CmbUsers"
        Me.CmbUsers.Size = New System.Drawing.Size(46, 24)
        Me.CmbUsers.TabIndex = 113
        '
        'CmbCritics
        '
        Me.CmbCritics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCritics.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCritics.FormattingEnabled = True
        Me.CmbCritics.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F"})
        Me.CmbCritics.Location = New System.Drawing.Point(186, 222)
        Me.CmbCritics.Name = "CmbCritics"
        Me.CmbCritics.Size = New System.Drawing.Size(46, 24)
        Me.CmbCritics.TabIndex = 110
        '
        'RadCritics
        '
        Me.RadCritics.Location = New System.Drawing.Point(159, 200)
        Me.RadCritics.Name = "RadCritics"
        Me.RadCritics.Size = New System.Drawing.Size(16, 16)
        Me.RadCritics.TabIndex = 112
        Me.RadCritics.Text = "RadioButton6"
        Me.RadCritics.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label6.Location = New System.Drawing.Point(183, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Critics"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtMovieName)
        Me.GroupBox1.Controls.Add(Me.TxtDirector)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtCast)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.RadMovie)
        Me.GroupBox1.Controls.Add(Me.RadDirector)
        Me.GroupBox1.Controls.Add(Me.RadCast)
        Me.GroupBox1.Location = New System.Drawing.Point(68, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(362, 192)
        Me.GroupBox1.TabIndex = 122
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(34, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 18)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Movie Name"
        '
        'TxtMovieName
        '
        Me.TxtMovieName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMovieName.Location = New System.Drawing.Point(37, 38)
        Me.TxtMovieName.Name = "TxtMovieName"
        Me.TxtMovieName.Size = New System.Drawing.Size(307, 21)
        Me.TxtMovieName.TabIndex = 95
        '
        'TxtDirector
        '
        Me.TxtDirector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtDirector.Location = New System.Drawing.Point(37, 101)
        Me.TxtDirector.Name = "TxtDirector"
        Me.TxtDirector.Size = New System.Drawing.Size(307, 21)
        Me.TxtDirector.TabIndex = 97
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(34, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 18)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Director"
        '
        'TxtCast
        '
        Me.TxtCast.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCast.Location = New System.Drawing.Point(37, 161)
        Me.TxtCast.Name = "TxtCast"
        Me.TxtCast.Size = New System.Drawing.Size(307, 21)
        Me.TxtCast.TabIndex = 99
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label3.Location = New System.Drawing.Point(34, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 18)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Cast"
        '
        'RadMovie
        '
        Me.RadMovie.Checked = True
        Me.RadMovie.Location = New System.Drawing.Point(10, 15)
        Me.RadMovie.Name = "RadMovie"
        Me.RadMovie.Size = New System.Drawing.Size(16, 16)
        Me.RadMovie.TabIndex = 103
        Me.RadMovie.TabStop = True
        Me.RadMovie.Text = "RadioButton1"
        Me.RadMovie.UseVisualStyleBackColor = True
        '
        'RadDirector
        '
        Me.RadDirector.Location = New System.Drawing.Point(10, 78)
        Me.RadDirector.Name = "RadDirector"
        Me.RadDirector.Size = New System.Drawing.Size(16, 16)
        Me.RadDirector.TabIndex = 104
        Me.RadDirector.Text = "RadioButton2"
        Me.RadDirector.UseVisualStyleBackColor = True
        '
        'RadCast
        '
        Me.RadCast.Location = New System.Drawing.Point(10, 138)
        Me.RadCast.Name = "RadCast"
        Me.RadCast.Size = New System.Drawing.Size(16, 16)
        Me.RadCast.TabIndex = 105
        Me.RadCast.Text = "RadioButton3"
        Me.RadCast.UseVisualStyleBackColor = True
        '
        'ButSearch
        '
        Me.ButSearch.AutoSize = True
        Me.ButSearch.BackgroundImage = My.Resources.Resources.Search
        Me.ButSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButSearch.Location = New System.Drawing.Point(7, 476)
        Me.ButSearch.Name = "ButSearch"
        Me.ButSearch.Size = New System.Drawing.Size(82, 58)
        Me.ButSearch.TabIndex = 120
        Me.ButSearch.UseVisualStyleBackColor = True
        '
        'SearchMovie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 546)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SearchMovie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Movie By"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrpMLE.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents RadBoxOffice As System.Windows.Forms.RadioButton
    Friend WithEvents RadCast As System.Windows.Forms.RadioButton
    Friend WithEvents RadDirector As System.Windows.Forms.RadioButton
    Friend WithEvents RadMovie As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBoxOffice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCast As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDirector As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMovieName As System.Windows.Forms.TextBox
    Friend WithEvents RadCritics As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbCritics As System.Windows.Forms.ComboBox
    Friend WithEvents RadTime As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents RadUsers As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbUsers As System.Windows.Forms.ComboBox
    Friend WithEvents ButSearch As System.Windows.Forms.Button
    Friend WithEvents GrpMLE As System.Windows.Forms.GroupBox
    Friend WithEvents RadUsLower As System.Windows.Forms.RadioButton
    Friend WithEvents RadUsBigger As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadUsEqual As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FindProg As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents RadMyRating As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmbMyRating As System.Windows.Forms.ComboBox
    Friend WithEvents CmbImdb As System.Windows.Forms.ComboBox
    Friend WithEvents RadImdb As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
