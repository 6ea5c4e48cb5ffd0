<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Top10Progress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Top10Progress))
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ProgBarAll = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.LblSearching = New System.Windows.Forms.Label()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.PictureBox1)
        Me.CustomPanel1.Controls.Add(Me.PictureBox5)
        Me.CustomPanel1.Controls.Add(Me.ProgBarAll)
        Me.CustomPanel1.Controls.Add(Me.Label2)
        Me.CustomPanel1.Controls.Add(Me.LblTotal)
        Me.CustomPanel1.Controls.Add(Me.LblSearching)
        Me.CustomPanel1.Location = New System.Drawing.Point(-1, -1)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(323, 151)
        Me.CustomPanel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.TalriRen.My.Resources.Resources.StripesBlack
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(17, 81)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(294, 11)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 143
        Me.PictureBox1.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = Global.TalriRen.My.Resources.Resources.StripesBlack
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Location = New System.Drawing.Point(17, 109)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(294, 11)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 142
        Me.PictureBox5.TabStop = False
        '
        'ProgBarAll
        '
        Me.ProgBarAll.Location = New System.Drawing.Point(17, 92)
        Me.ProgBarAll.Name = "ProgBarAll"
        Me.ProgBarAll.Size = New System.Drawing.Size(294, 17)
        Me.ProgBarAll.Step = 1
        Me.ProgBarAll.TabIndex = 141
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 18)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Please Wait While Fetching Top 10 Movies"
        '
        'LblTotal
        '
        Me.LblTotal.AutoSize = True
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.White
        Me.LblTotal.Location = New System.Drawing.Point(4, 463)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(0, 13)
        Me.LblTotal.TabIndex = 134
        '
        'LblSearching
        '
        Me.LblSearching.AutoSize = True
        Me.LblSearching.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSearching.ForeColor = System.Drawing.Color.PeachPuff
        Me.LblSearching.Location = New System.Drawing.Point(14, 56)
        Me.LblSearching.Name = "LblSearching"
        Me.LblSearching.Size = New System.Drawing.Size(93, 18)
        Me.LblSearching.TabIndex = 121
        Me.LblSearching.Text = "Searching "
        '
        'Top10Progress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(322, 149)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Top10Progress"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Downloading Top 10 Movies"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTotal As Label
    Friend WithEvents LblSearching As Label
    Friend WithEvents ProgBarAll As ProgressBar
    Friend WithEvents Label2 As Label
    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
End Class
