<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rename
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rename))
        Me.DsRenamed = New TalriRen.Renamed()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.ButRename = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMovieName = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ChkKeepInfo = New System.Windows.Forms.CheckBox()
        CType(Me.DsRenamed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DsRenamed
        '
        Me.DsRenamed.DataSetName = "Renamed"
        Me.DsRenamed.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BorderColor = System.Drawing.Color.White
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.ButRename)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.TxtMovieName)
        Me.CustomPanel1.Controls.Add(Me.Label29)
        Me.CustomPanel1.Controls.Add(Me.ChkKeepInfo)
        Me.CustomPanel1.Location = New System.Drawing.Point(-1, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(332, 132)
        Me.CustomPanel1.TabIndex = 99
        '
        'ButRename
        '
        Me.ButRename.AutoSize = True
        Me.ButRename.BackgroundImage = My.Resources.Resources.Rename
        Me.ButRename.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButRename.Location = New System.Drawing.Point(240, 64)
        Me.ButRename.Name = "ButRename"
        Me.ButRename.Size = New System.Drawing.Size(82, 58)
        Me.ButRename.TabIndex = 98
        Me.ButRename.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 18)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Movie Name"
        '
        'TxtMovieName
        '
        Me.TxtMovieName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMovieName.Location = New System.Drawing.Point(15, 38)
        Me.TxtMovieName.Name = "TxtMovieName"
        Me.TxtMovieName.Size = New System.Drawing.Size(307, 21)
        Me.TxtMovieName.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label29.Location = New System.Drawing.Point(256, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 14)
        Me.Label29.TabIndex = 140
        Me.Label29.Text = "Keep Info"
        '
        'ChkKeepInfo
        '
        Me.ChkKeepInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ChkKeepInfo.ForeColor = System.Drawing.Color.White
        Me.ChkKeepInfo.Location = New System.Drawing.Point(230, 16)
        Me.ChkKeepInfo.Name = "ChkKeepInfo"
        Me.ChkKeepInfo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ChkKeepInfo.Size = New System.Drawing.Size(35, 25)
        Me.ChkKeepInfo.TabIndex = 139
        Me.ChkKeepInfo.UseVisualStyleBackColor = True
        '
        'Rename
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(330, 131)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Rename"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rename"
        CType(Me.DsRenamed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtMovieName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButRename As System.Windows.Forms.Button

    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents DsRenamed As TalriRen.Renamed
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ChkKeepInfo As System.Windows.Forms.CheckBox
End Class
