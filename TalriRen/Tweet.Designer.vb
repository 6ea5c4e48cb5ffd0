<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tweet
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
        Me.TxtTweet = New System.Windows.Forms.TextBox()
        Me.ButTweet = New System.Windows.Forms.Button()
        Me.TxtCount = New System.Windows.Forms.TextBox()
        Me.LblTweet = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TxtTweet
        '
        Me.TxtTweet.BackColor = System.Drawing.Color.White
        Me.TxtTweet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTweet.ForeColor = System.Drawing.Color.Black
        Me.TxtTweet.Location = New System.Drawing.Point(3, 4)
        Me.TxtTweet.MaxLength = 140
        Me.TxtTweet.Multiline = True
        Me.TxtTweet.Name = "TxtTweet"
        Me.TxtTweet.Size = New System.Drawing.Size(345, 140)
        Me.TxtTweet.TabIndex = 150
        Me.TxtTweet.Text = "Recommended Movie"
        '
        'ButTweet
        '
        Me.ButTweet.AutoSize = True
        Me.ButTweet.BackgroundImage = My.Resources.Resources.ButTweet
        Me.ButTweet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTweet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButTweet.ForeColor = System.Drawing.Color.White
        Me.ButTweet.Location = New System.Drawing.Point(275, 150)
        Me.ButTweet.Name = "ButTweet"
        Me.ButTweet.Size = New System.Drawing.Size(73, 37)
        Me.ButTweet.TabIndex = 0
        Me.ButTweet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButTweet.UseVisualStyleBackColor = True
        '
        'TxtCount
        '
        Me.TxtCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCount.Location = New System.Drawing.Point(227, 158)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(42, 17)
        Me.TxtCount.TabIndex = 100
        Me.TxtCount.TabStop = False
        Me.TxtCount.Text = "140"
        Me.TxtCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTweet
        '
        Me.LblTweet.AutoSize = True
        Me.LblTweet.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTweet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTweet.Location = New System.Drawing.Point(0, 155)
        Me.LblTweet.Name = "LblTweet"
        Me.LblTweet.Size = New System.Drawing.Size(232, 23)
        Me.LblTweet.TabIndex = 1
        Me.LblTweet.Text = "Tweeting please wait..."
        Me.LblTweet.Visible = False
        '
        'Tweet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(351, 190)
        Me.Controls.Add(Me.LblTweet)
        Me.Controls.Add(Me.TxtCount)
        Me.Controls.Add(Me.ButTweet)
        Me.Controls.Add(Me.TxtTweet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tweet"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tweet Movie"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtTweet As System.Windows.Forms.TextBox
    Friend WithEvents ButTweet As System.Windows.Forms.Button
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents LblTweet As System.Windows.Forms.Label
End Class
