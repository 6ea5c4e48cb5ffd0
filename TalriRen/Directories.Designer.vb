<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Directories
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Directories))
        Me.LstDirectories = New System.Windows.Forms.ListBox()
        Me.ButAdd = New System.Windows.Forms.Button()
        Me.ButRemove = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.LblAdding = New System.Windows.Forms.Label()
        Me.CustomPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstDirectories
        '
        Me.LstDirectories.BackColor = System.Drawing.SystemColors.Window
        Me.LstDirectories.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LstDirectories.FormattingEnabled = True
        Me.LstDirectories.ItemHeight = 15
        Me.LstDirectories.Location = New System.Drawing.Point(8, 36)
        Me.LstDirectories.Name = "LstDirectories"
        Me.LstDirectories.Size = New System.Drawing.Size(268, 259)
        Me.LstDirectories.TabIndex = 0
        '
        'ButAdd
        '
        Me.ButAdd.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButAdd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButAdd.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButAdd.Location = New System.Drawing.Point(8, 306)
        Me.ButAdd.Name = "ButAdd"
        Me.ButAdd.Size = New System.Drawing.Size(66, 26)
        Me.ButAdd.TabIndex = 3
        Me.ButAdd.Text = "Add"
        Me.ButAdd.UseVisualStyleBackColor = False
        '
        'ButRemove
        '
        Me.ButRemove.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButRemove.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButRemove.Location = New System.Drawing.Point(80, 306)
        Me.ButRemove.Name = "ButRemove"
        Me.ButRemove.Size = New System.Drawing.Size(68, 26)
        Me.ButRemove.TabIndex = 4
        Me.ButRemove.Text = "Remove"
        Me.ButRemove.UseVisualStyleBackColor = False
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.SystemColors.ControlText
        Me.ButSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButSave.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSave.Location = New System.Drawing.Point(212, 306)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(64, 26)
        Me.ButSave.TabIndex = 5
        Me.ButSave.Text = "OK"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(5, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(271, 16)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Add All Movies And Subtitles Directories"
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.LblAdding)
        Me.CustomPanel1.Controls.Add(Me.Label5)
        Me.CustomPanel1.Controls.Add(Me.LstDirectories)
        Me.CustomPanel1.Controls.Add(Me.ButSave)
        Me.CustomPanel1.Controls.Add(Me.ButAdd)
        Me.CustomPanel1.Controls.Add(Me.ButRemove)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(282, 341)
        Me.CustomPanel1.TabIndex = 101
        '
        'LblAdding
        '
        Me.LblAdding.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblAdding.ForeColor = System.Drawing.Color.White
        Me.LblAdding.Location = New System.Drawing.Point(28, 144)
        Me.LblAdding.Name = "LblAdding"
        Me.LblAdding.Size = New System.Drawing.Size(226, 35)
        Me.LblAdding.TabIndex = 102
        Me.LblAdding.Text = "Collecting Movies..."
        Me.LblAdding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblAdding.Visible = False
        '
        'Directories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(282, 340)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Directories"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Directories"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LstDirectories As System.Windows.Forms.ListBox
    Friend WithEvents ButAdd As System.Windows.Forms.Button
    Friend WithEvents ButRemove As System.Windows.Forms.Button
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents LblAdding As System.Windows.Forms.Label
End Class
