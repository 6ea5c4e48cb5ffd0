<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Hidden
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
    Me.ButSave = New System.Windows.Forms.Button()
    Me.ButUnHide = New System.Windows.Forms.Button()
    Me.CustomPanel1 = New CustomPanel()
    Me.LstHidden = New System.Windows.Forms.ListBox()
    Me.CustomPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ButSave
    '
    Me.ButSave.BackColor = System.Drawing.SystemColors.ControlText
    Me.ButSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.ButSave.ForeColor = System.Drawing.Color.OrangeRed
    Me.ButSave.Location = New System.Drawing.Point(212, 298)
    Me.ButSave.Name = "ButSave"
    Me.ButSave.Size = New System.Drawing.Size(64, 26)
    Me.ButSave.TabIndex = 5
    Me.ButSave.Text = "OK"
    Me.ButSave.UseVisualStyleBackColor = False
    '
    'ButUnHide
    '
    Me.ButUnHide.BackColor = System.Drawing.SystemColors.ControlText
    Me.ButUnHide.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.ButUnHide.ForeColor = System.Drawing.Color.OrangeRed
    Me.ButUnHide.Location = New System.Drawing.Point(8, 298)
    Me.ButUnHide.Name = "ButUnHide"
    Me.ButUnHide.Size = New System.Drawing.Size(66, 26)
    Me.ButUnHide.TabIndex = 3
    Me.ButUnHide.Text = "Unhide"
    Me.ButUnHide.UseVisualStyleBackColor = False
    '
    'CustomPanel1
    '
    Me.CustomPanel1.BackColor = System.Drawing.Color.Black
    Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
    Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.CustomPanel1.BorderWidth = 2
    Me.CustomPanel1.Controls.Add(Me.LstHidden)
    Me.CustomPanel1.Controls.Add(Me.ButSave)
    Me.CustomPanel1.Controls.Add(Me.ButUnHide)
    Me.CustomPanel1.Location = New System.Drawing.Point(-1, 0)
    Me.CustomPanel1.Name = "CustomPanel1"
    Me.CustomPanel1.Size = New System.Drawing.Size(280, 329)
    Me.CustomPanel1.TabIndex = 102
    '
    'LstHidden
    '
    Me.LstHidden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LstHidden.FormattingEnabled = True
    Me.LstHidden.ItemHeight = 15
    Me.LstHidden.Location = New System.Drawing.Point(8, 18)
    Me.LstHidden.Name = "LstHidden"
    Me.LstHidden.Size = New System.Drawing.Size(268, 274)
    Me.LstHidden.TabIndex = 0
    '
    'Hidden
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(281, 328)
    Me.Controls.Add(Me.CustomPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Name = "Hidden"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Hidden"
    Me.CustomPanel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ButSave As System.Windows.Forms.Button
  Friend WithEvents ButUnHide As System.Windows.Forms.Button
  Friend WithEvents CustomPanel1 As CustomPanel
  Friend WithEvents LstHidden As System.Windows.Forms.ListBox
End Class
