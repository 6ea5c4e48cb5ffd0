<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Episodes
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LstEpisodes = New System.Windows.Forms.ListBox()
        Me.ButOk = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.CustomPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.Label5)
        Me.CustomPanel1.Controls.Add(Me.LstEpisodes)
        Me.CustomPanel1.Controls.Add(Me.ButOk)
        Me.CustomPanel1.Controls.Add(Me.ButCancel)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(316, 342)
        Me.CustomPanel1.TabIndex = 102
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(62, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 18)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Select Episode To Play"
        '
        'LstEpisodes
        '
        Me.LstEpisodes.BackColor = System.Drawing.SystemColors.Window
        Me.LstEpisodes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LstEpisodes.FormattingEnabled = True
        Me.LstEpisodes.HorizontalScrollbar = True
        Me.LstEpisodes.ItemHeight = 16
        Me.LstEpisodes.Location = New System.Drawing.Point(13, 40)
        Me.LstEpisodes.Name = "LstEpisodes"
        Me.LstEpisodes.Size = New System.Drawing.Size(292, 260)
        Me.LstEpisodes.TabIndex = 0
        '
        'ButOk
        '
        Me.ButOk.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButOk.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButOk.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButOk.Location = New System.Drawing.Point(8, 306)
        Me.ButOk.Name = "ButOk"
        Me.ButOk.Size = New System.Drawing.Size(64, 26)
        Me.ButOk.TabIndex = 5
        Me.ButOk.Text = "OK"
        Me.ButOk.UseVisualStyleBackColor = False
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButCancel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButCancel.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButCancel.Location = New System.Drawing.Point(78, 306)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(66, 26)
        Me.ButCancel.TabIndex = 3
        Me.ButCancel.Text = "Cancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'Episodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(316, 341)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Episodes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Movie Selection"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LstEpisodes As System.Windows.Forms.ListBox
    Friend WithEvents ButOk As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
End Class
