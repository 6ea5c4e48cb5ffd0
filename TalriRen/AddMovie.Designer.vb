<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddMovie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddMovie))
        Me.LstMovies = New System.Windows.Forms.ListBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog
        Me.CustomPanel1 = New TalriRen.CustomPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtVideoTsOnHd = New System.Windows.Forms.TextBox
        Me.ButBrowseHdVideoTs = New System.Windows.Forms.Button
        Me.ButFind = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.CmbDvdDrive = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ChkDvd = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButSCD2Browse = New System.Windows.Forms.Button
        Me.TxtMovieName = New System.Windows.Forms.TextBox
        Me.TxtSubsCd2Location = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtMovieCd1Location = New System.Windows.Forms.TextBox
        Me.ButSCD1Browse = New System.Windows.Forms.Button
        Me.ButCD1Browse = New System.Windows.Forms.Button
        Me.TxtSubsCd1Location = New System.Windows.Forms.TextBox
        Me.ButAdd = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButCD2Browse = New System.Windows.Forms.Button
        Me.TxtMovieCd2Location = New System.Windows.Forms.TextBox
        Me.CustomPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstMovies
        '
        Me.LstMovies.BackColor = System.Drawing.SystemColors.Window
        Me.LstMovies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LstMovies.FormattingEnabled = True
        Me.LstMovies.HorizontalScrollbar = True
        Me.LstMovies.ItemHeight = 15
        Me.LstMovies.Location = New System.Drawing.Point(414, 41)
        Me.LstMovies.Name = "LstMovies"
        Me.LstMovies.Size = New System.Drawing.Size(357, 289)
        Me.LstMovies.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label8.Location = New System.Drawing.Point(411, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 18)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Manual Search"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(467, 361)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(249, 39)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Enter movie name Press Find Select The Movie And Press Add"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog1"
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.Label10)
        Me.CustomPanel1.Controls.Add(Me.TxtVideoTsOnHd)
        Me.CustomPanel1.Controls.Add(Me.ButBrowseHdVideoTs)
        Me.CustomPanel1.Controls.Add(Me.ButFind)
        Me.CustomPanel1.Controls.Add(Me.Label7)
        Me.CustomPanel1.Controls.Add(Me.CmbDvdDrive)
        Me.CustomPanel1.Controls.Add(Me.Label6)
        Me.CustomPanel1.Controls.Add(Me.ChkDvd)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.ButSCD2Browse)
        Me.CustomPanel1.Controls.Add(Me.TxtMovieName)
        Me.CustomPanel1.Controls.Add(Me.TxtSubsCd2Location)
        Me.CustomPanel1.Controls.Add(Me.Label2)
        Me.CustomPanel1.Controls.Add(Me.Label4)
        Me.CustomPanel1.Controls.Add(Me.TxtMovieCd1Location)
        Me.CustomPanel1.Controls.Add(Me.ButSCD1Browse)
        Me.CustomPanel1.Controls.Add(Me.ButCD1Browse)
        Me.CustomPanel1.Controls.Add(Me.TxtSubsCd1Location)
        Me.CustomPanel1.Controls.Add(Me.ButAdd)
        Me.CustomPanel1.Controls.Add(Me.Label5)
        Me.CustomPanel1.Controls.Add(Me.Label3)
        Me.CustomPanel1.Controls.Add(Me.ButCD2Browse)
        Me.CustomPanel1.Controls.Add(Me.TxtMovieCd2Location)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(404, 415)
        Me.CustomPanel1.TabIndex = 107
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label10.Location = New System.Drawing.Point(14, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(266, 18)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "VIDEO_TS Directory On Hard Drive"
        '
        'TxtVideoTsOnHd
        '
        Me.TxtVideoTsOnHd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtVideoTsOnHd.Location = New System.Drawing.Point(17, 119)
        Me.TxtVideoTsOnHd.Name = "TxtVideoTsOnHd"
        Me.TxtVideoTsOnHd.Size = New System.Drawing.Size(307, 21)
        Me.TxtVideoTsOnHd.TabIndex = 115
        '
        'ButBrowseHdVideoTs
        '
        Me.ButBrowseHdVideoTs.BackColor = System.Drawing.Color.Black
        Me.ButBrowseHdVideoTs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowseHdVideoTs.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowseHdVideoTs.Location = New System.Drawing.Point(328, 118)
        Me.ButBrowseHdVideoTs.Name = "ButBrowseHdVideoTs"
        Me.ButBrowseHdVideoTs.Size = New System.Drawing.Size(62, 23)
        Me.ButBrowseHdVideoTs.TabIndex = 116
        Me.ButBrowseHdVideoTs.Text = "Browse"
        Me.ButBrowseHdVideoTs.UseVisualStyleBackColor = False
        '
        'ButFind
        '
        Me.ButFind.BackColor = System.Drawing.Color.Black
        Me.ButFind.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButFind.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButFind.Location = New System.Drawing.Point(329, 39)
        Me.ButFind.Name = "ButFind"
        Me.ButFind.Size = New System.Drawing.Size(62, 27)
        Me.ButFind.TabIndex = 113
        Me.ButFind.Text = "Find"
        Me.ButFind.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label7.Location = New System.Drawing.Point(192, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 18)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "DVD Drive"
        '
        'CmbDvdDrive
        '
        Me.CmbDvdDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDvdDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDvdDrive.FormattingEnabled = True
        Me.CmbDvdDrive.Location = New System.Drawing.Point(281, 69)
        Me.CmbDvdDrive.Name = "CmbDvdDrive"
        Me.CmbDvdDrive.Size = New System.Drawing.Size(46, 24)
        Me.CmbDvdDrive.TabIndex = 111
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label6.Location = New System.Drawing.Point(43, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "On DVD"
        '
        'ChkDvd
        '
        Me.ChkDvd.Location = New System.Drawing.Point(20, 70)
        Me.ChkDvd.Name = "ChkDvd"
        Me.ChkDvd.Size = New System.Drawing.Size(17, 22)
        Me.ChkDvd.TabIndex = 107
        Me.ChkDvd.Text = "CheckBox1"
        Me.ChkDvd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(17, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 18)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "Movie Name"
        '
        'ButSCD2Browse
        '
        Me.ButSCD2Browse.BackColor = System.Drawing.Color.Black
        Me.ButSCD2Browse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSCD2Browse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSCD2Browse.Location = New System.Drawing.Point(329, 321)
        Me.ButSCD2Browse.Name = "ButSCD2Browse"
        Me.ButSCD2Browse.Size = New System.Drawing.Size(62, 23)
        Me.ButSCD2Browse.TabIndex = 106
        Me.ButSCD2Browse.Text = "Browse"
        Me.ButSCD2Browse.UseVisualStyleBackColor = False
        '
        'TxtMovieName
        '
        Me.TxtMovieName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TxtMovieName.Location = New System.Drawing.Point(20, 42)
        Me.TxtMovieName.Name = "TxtMovieName"
        Me.TxtMovieName.Size = New System.Drawing.Size(307, 21)
        Me.TxtMovieName.TabIndex = 0
        '
        'TxtSubsCd2Location
        '
        Me.TxtSubsCd2Location.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSubsCd2Location.Location = New System.Drawing.Point(18, 322)
        Me.TxtSubsCd2Location.Name = "TxtSubsCd2Location"
        Me.TxtSubsCd2Location.Size = New System.Drawing.Size(307, 21)
        Me.TxtSubsCd2Location.TabIndex = 105
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(15, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 18)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Movie Location ( Optional )"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(15, 301)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(271, 18)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Sub Title CD 2 Location ( Optional )"
        '
        'TxtMovieCd1Location
        '
        Me.TxtMovieCd1Location.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMovieCd1Location.Location = New System.Drawing.Point(18, 166)
        Me.TxtMovieCd1Location.Name = "TxtMovieCd1Location"
        Me.TxtMovieCd1Location.Size = New System.Drawing.Size(307, 21)
        Me.TxtMovieCd1Location.TabIndex = 95
        '
        'ButSCD1Browse
        '
        Me.ButSCD1Browse.BackColor = System.Drawing.Color.Black
        Me.ButSCD1Browse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSCD1Browse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSCD1Browse.Location = New System.Drawing.Point(329, 267)
        Me.ButSCD1Browse.Name = "ButSCD1Browse"
        Me.ButSCD1Browse.Size = New System.Drawing.Size(62, 23)
        Me.ButSCD1Browse.TabIndex = 103
        Me.ButSCD1Browse.Text = "Browse"
        Me.ButSCD1Browse.UseVisualStyleBackColor = False
        '
        'ButCD1Browse
        '
        Me.ButCD1Browse.BackColor = System.Drawing.Color.Black
        Me.ButCD1Browse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCD1Browse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCD1Browse.Location = New System.Drawing.Point(329, 165)
        Me.ButCD1Browse.Name = "ButCD1Browse"
        Me.ButCD1Browse.Size = New System.Drawing.Size(62, 23)
        Me.ButCD1Browse.TabIndex = 96
        Me.ButCD1Browse.Text = "Browse"
        Me.ButCD1Browse.UseVisualStyleBackColor = False
        '
        'TxtSubsCd1Location
        '
        Me.TxtSubsCd1Location.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSubsCd1Location.Location = New System.Drawing.Point(18, 268)
        Me.TxtSubsCd1Location.Name = "TxtSubsCd1Location"
        Me.TxtSubsCd1Location.Size = New System.Drawing.Size(307, 21)
        Me.TxtSubsCd1Location.TabIndex = 102
        '
        'ButAdd
        '
        Me.ButAdd.AutoSize = True
        Me.ButAdd.BackgroundImage = My.Resources.Resources.Add1
        Me.ButAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButAdd.Location = New System.Drawing.Point(18, 350)
        Me.ButAdd.Name = "ButAdd"
        Me.ButAdd.Size = New System.Drawing.Size(80, 58)
        Me.ButAdd.TabIndex = 97
        Me.ButAdd.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(15, 247)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(229, 18)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "Sub Title Location ( Optional )"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label3.Location = New System.Drawing.Point(15, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(252, 18)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Movie CD 2 Location ( Optional )"
        '
        'ButCD2Browse
        '
        Me.ButCD2Browse.BackColor = System.Drawing.Color.Black
        Me.ButCD2Browse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCD2Browse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCD2Browse.Location = New System.Drawing.Point(329, 216)
        Me.ButCD2Browse.Name = "ButCD2Browse"
        Me.ButCD2Browse.Size = New System.Drawing.Size(62, 23)
        Me.ButCD2Browse.TabIndex = 100
        Me.ButCD2Browse.Text = "Browse"
        Me.ButCD2Browse.UseVisualStyleBackColor = False
        '
        'TxtMovieCd2Location
        '
        Me.TxtMovieCd2Location.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMovieCd2Location.Location = New System.Drawing.Point(18, 217)
        Me.TxtMovieCd2Location.Name = "TxtMovieCd2Location"
        Me.TxtMovieCd2Location.Size = New System.Drawing.Size(307, 21)
        Me.TxtMovieCd2Location.TabIndex = 99
        '
        'AddMovie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.ClientSize = New System.Drawing.Size(783, 415)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LstMovies)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddMovie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Movie Manually"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMovieName As System.Windows.Forms.TextBox
    Friend WithEvents TxtMovieCd1Location As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButCD1Browse As System.Windows.Forms.Button
    Friend WithEvents ButAdd As System.Windows.Forms.Button
    Friend WithEvents ButCD2Browse As System.Windows.Forms.Button
    Friend WithEvents TxtMovieCd2Location As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButSCD2Browse As System.Windows.Forms.Button
    Friend WithEvents TxtSubsCd2Location As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButSCD1Browse As System.Windows.Forms.Button
    Friend WithEvents TxtSubsCd1Location As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChkDvd As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbDvdDrive As System.Windows.Forms.ComboBox
    Friend WithEvents ButFind As System.Windows.Forms.Button
    Friend WithEvents LstMovies As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtVideoTsOnHd As System.Windows.Forms.TextBox
    Friend WithEvents ButBrowseHdVideoTs As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
End Class
