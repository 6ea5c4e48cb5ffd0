<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetYear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetYear))
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ChkKeepInfo = New System.Windows.Forms.CheckBox()
        Me.DsRenamed = New TalriRen.Renamed()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.DsRenamed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtYear
        '
        Me.TxtYear.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtYear.Location = New System.Drawing.Point(353, 17)
        Me.TxtYear.MaxLength = 4
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(92, 21)
        Me.TxtYear.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 18)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Movie Is Already In DB Please Provide Year :"
        '
        'ButSave
        '
        Me.ButSave.AutoSize = True
        Me.ButSave.BackgroundImage = Global.TalriRen.My.Resources.Resources.Save
        Me.ButSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButSave.Location = New System.Drawing.Point(358, 45)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(82, 58)
        Me.ButSave.TabIndex = 98
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.ButSave)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.TxtYear)
        Me.CustomPanel1.Controls.Add(Me.Label29)
        Me.CustomPanel1.Controls.Add(Me.ChkKeepInfo)
        Me.CustomPanel1.Location = New System.Drawing.Point(-1, -1)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(448, 109)
        Me.CustomPanel1.TabIndex = 99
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
        'DsRenamed
        '
        Me.DsRenamed.DataSetName = "Renamed"
        Me.DsRenamed.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GetYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(447, 108)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GetYear"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please Provide Movie Year"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.DsRenamed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents DsRenamed As Renamed
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ChkKeepInfo As System.Windows.Forms.CheckBox
End Class
