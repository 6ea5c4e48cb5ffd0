<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoundTrack
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SoundTrack))
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.Msg2 = New System.Windows.Forms.Label()
        Me.Wmp = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Msg = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.LblMovie = New System.Windows.Forms.Label()
        Me.Line = New System.Windows.Forms.Label()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.Wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.Msg2)
        Me.CustomPanel1.Controls.Add(Me.Wmp)
        Me.CustomPanel1.Controls.Add(Me.Msg)
        Me.CustomPanel1.Controls.Add(Me.ListBox1)
        Me.CustomPanel1.Controls.Add(Me.LblMovie)
        Me.CustomPanel1.Controls.Add(Me.Line)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(453, 425)
        Me.CustomPanel1.TabIndex = 100
        '
        'Msg2
        '
        Me.Msg2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Msg2.Location = New System.Drawing.Point(2, 403)
        Me.Msg2.Name = "Msg2"
        Me.Msg2.Size = New System.Drawing.Size(451, 21)
        Me.Msg2.TabIndex = 137
        Me.Msg2.Text = "Right Click For Copying Selected Track To Clipboard"
        Me.Msg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Wmp
        '
        Me.Wmp.Enabled = True
        Me.Wmp.Location = New System.Drawing.Point(12, 336)
        Me.Wmp.Name = "Wmp"
        Me.Wmp.OcxState = CType(resources.GetObject("Wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Wmp.Size = New System.Drawing.Size(427, 43)
        Me.Wmp.TabIndex = 136
        '
        'Msg
        '
        Me.Msg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg.ForeColor = System.Drawing.Color.OrangeRed
        Me.Msg.Location = New System.Drawing.Point(2, 382)
        Me.Msg.Name = "Msg"
        Me.Msg.Size = New System.Drawing.Size(451, 21)
        Me.Msg.TabIndex = 135
        Me.Msg.Text = "Double Click For Playing Selected Track"
        Me.Msg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.SystemColors.InfoText
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ListBox1.ForeColor = System.Drawing.Color.White
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(12, 50)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(427, 280)
        Me.ListBox1.TabIndex = 134
        '
        'LblMovie
        '
        Me.LblMovie.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMovie.ForeColor = System.Drawing.Color.PeachPuff
        Me.LblMovie.Location = New System.Drawing.Point(0, 9)
        Me.LblMovie.Name = "LblMovie"
        Me.LblMovie.Size = New System.Drawing.Size(450, 25)
        Me.LblMovie.TabIndex = 128
        Me.LblMovie.Text = "Movie Name"
        Me.LblMovie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Line
        '
        Me.Line.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line.ForeColor = System.Drawing.Color.OrangeRed
        Me.Line.Location = New System.Drawing.Point(-11, 19)
        Me.Line.Name = "Line"
        Me.Line.Size = New System.Drawing.Size(485, 28)
        Me.Line.TabIndex = 127
        Me.Line.Text = "                                                                                                       "
        Me.Line.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SoundTrack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 423)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SoundTrack"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CustomPanel1.ResumeLayout(False)
        CType(Me.Wmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents LblMovie As System.Windows.Forms.Label
    Friend WithEvents Line As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Msg As System.Windows.Forms.Label
    Friend WithEvents Wmp As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Msg2 As System.Windows.Forms.Label
End Class
