<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.ButClear = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadDefault = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadCustom = New System.Windows.Forms.RadioButton()
        Me.ButRemove = New System.Windows.Forms.Button()
        Me.ButAdd = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LstReportFields = New System.Windows.Forms.ListBox()
        Me.LstFields = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RadHtml = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.RadText = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButBrowse = New System.Windows.Forms.Button()
        Me.TxtPath = New System.Windows.Forms.TextBox()
        Me.CustomPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CustomPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CustomPanel1.BorderWidth = 2
        Me.CustomPanel1.Controls.Add(Me.ButClear)
        Me.CustomPanel1.Controls.Add(Me.GroupBox1)
        Me.CustomPanel1.Controls.Add(Me.ButRemove)
        Me.CustomPanel1.Controls.Add(Me.ButAdd)
        Me.CustomPanel1.Controls.Add(Me.ButSave)
        Me.CustomPanel1.Controls.Add(Me.Label3)
        Me.CustomPanel1.Controls.Add(Me.Label2)
        Me.CustomPanel1.Controls.Add(Me.LstReportFields)
        Me.CustomPanel1.Controls.Add(Me.LstFields)
        Me.CustomPanel1.Controls.Add(Me.GroupBox2)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.TxtName)
        Me.CustomPanel1.Controls.Add(Me.Label9)
        Me.CustomPanel1.Controls.Add(Me.ButBrowse)
        Me.CustomPanel1.Controls.Add(Me.TxtPath)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(382, 422)
        Me.CustomPanel1.TabIndex = 0
        '
        'ButClear
        '
        Me.ButClear.Location = New System.Drawing.Point(149, 346)
        Me.ButClear.Name = "ButClear"
        Me.ButClear.Size = New System.Drawing.Size(82, 23)
        Me.ButClear.TabIndex = 169
        Me.ButClear.Text = "Clear"
        Me.ButClear.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.RadDefault)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.RadCustom)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 35)
        Me.GroupBox1.TabIndex = 168
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(25, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 18)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "Default Report"
        '
        'RadDefault
        '
        Me.RadDefault.AutoSize = True
        Me.RadDefault.Checked = True
        Me.RadDefault.Location = New System.Drawing.Point(9, 15)
        Me.RadDefault.Name = "RadDefault"
        Me.RadDefault.Size = New System.Drawing.Size(14, 13)
        Me.RadDefault.TabIndex = 128
        Me.RadDefault.TabStop = True
        Me.RadDefault.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(232, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "Custom Report"
        '
        'RadCustom
        '
        Me.RadCustom.AutoSize = True
        Me.RadCustom.Location = New System.Drawing.Point(217, 14)
        Me.RadCustom.Name = "RadCustom"
        Me.RadCustom.Size = New System.Drawing.Size(14, 13)
        Me.RadCustom.TabIndex = 130
        Me.RadCustom.UseVisualStyleBackColor = True
        '
        'ButRemove
        '
        Me.ButRemove.Location = New System.Drawing.Point(149, 311)
        Me.ButRemove.Name = "ButRemove"
        Me.ButRemove.Size = New System.Drawing.Size(82, 23)
        Me.ButRemove.TabIndex = 167
        Me.ButRemove.Text = "<--"
        Me.ButRemove.UseVisualStyleBackColor = True
        '
        'ButAdd
        '
        Me.ButAdd.Location = New System.Drawing.Point(149, 278)
        Me.ButAdd.Name = "ButAdd"
        Me.ButAdd.Size = New System.Drawing.Size(82, 23)
        Me.ButAdd.TabIndex = 166
        Me.ButAdd.Text = "-->"
        Me.ButAdd.UseVisualStyleBackColor = True
        '
        'ButSave
        '
        Me.ButSave.AutoSize = True
        Me.ButSave.BackgroundImage = My.Resources.Resources.Report
        Me.ButSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButSave.Location = New System.Drawing.Point(149, 206)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(82, 58)
        Me.ButSave.TabIndex = 134
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label3.Location = New System.Drawing.Point(247, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 18)
        Me.Label3.TabIndex = 165
        Me.Label3.Text = "Report Fields"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(7, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 18)
        Me.Label2.TabIndex = 164
        Me.Label2.Text = "Fields"
        '
        'LstReportFields
        '
        Me.LstReportFields.BackColor = System.Drawing.SystemColors.Window
        Me.LstReportFields.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LstReportFields.FormattingEnabled = True
        Me.LstReportFields.ItemHeight = 16
        Me.LstReportFields.Location = New System.Drawing.Point(250, 206)
        Me.LstReportFields.Name = "LstReportFields"
        Me.LstReportFields.Size = New System.Drawing.Size(120, 148)
        Me.LstReportFields.TabIndex = 163
        '
        'LstFields
        '
        Me.LstFields.BackColor = System.Drawing.SystemColors.Window
        Me.LstFields.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstFields.FormattingEnabled = True
        Me.LstFields.ItemHeight = 16
        Me.LstFields.Location = New System.Drawing.Point(10, 206)
        Me.LstFields.Name = "LstFields"
        Me.LstFields.Size = New System.Drawing.Size(120, 148)
        Me.LstFields.TabIndex = 162
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.RadHtml)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.RadText)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 376)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 36)
        Me.GroupBox2.TabIndex = 161
        Me.GroupBox2.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label25.Location = New System.Drawing.Point(30, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(109, 18)
        Me.Label25.TabIndex = 131
        Me.Label25.Text = "HTML Format"
        '
        'RadHtml
        '
        Me.RadHtml.AutoSize = True
        Me.RadHtml.Checked = True
        Me.RadHtml.Location = New System.Drawing.Point(14, 15)
        Me.RadHtml.Name = "RadHtml"
        Me.RadHtml.Size = New System.Drawing.Size(14, 13)
        Me.RadHtml.TabIndex = 128
        Me.RadHtml.TabStop = True
        Me.RadHtml.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label26.Location = New System.Drawing.Point(232, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 18)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "TEXT Format"
        '
        'RadText
        '
        Me.RadText.AutoSize = True
        Me.RadText.Location = New System.Drawing.Point(216, 13)
        Me.RadText.Name = "RadText"
        Me.RadText.Size = New System.Drawing.Size(14, 13)
        Me.RadText.TabIndex = 130
        Me.RadText.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(112, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 18)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Report File Name"
        '
        'TxtName
        '
        Me.TxtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtName.Location = New System.Drawing.Point(117, 36)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(124, 21)
        Me.TxtName.TabIndex = 0
        Me.TxtName.Text = "MyMovies"
        Me.TxtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(7, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 18)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "Report Path"
        '
        'ButBrowse
        '
        Me.ButBrowse.BackColor = System.Drawing.Color.Black
        Me.ButBrowse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButBrowse.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButBrowse.Location = New System.Drawing.Point(304, 117)
        Me.ButBrowse.Name = "ButBrowse"
        Me.ButBrowse.Size = New System.Drawing.Size(66, 22)
        Me.ButBrowse.TabIndex = 132
        Me.ButBrowse.Text = "Browse"
        Me.ButBrowse.UseVisualStyleBackColor = False
        '
        'TxtPath
        '
        Me.TxtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPath.Location = New System.Drawing.Point(10, 92)
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.Size = New System.Drawing.Size(360, 21)
        Me.TxtPath.TabIndex = 2
        '
        'Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(381, 422)
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Report"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButBrowse As System.Windows.Forms.Button
    Friend WithEvents TxtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents ButRemove As System.Windows.Forms.Button
    Friend WithEvents ButAdd As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LstReportFields As System.Windows.Forms.ListBox
    Friend WithEvents LstFields As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RadHtml As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents RadText As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadDefault As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadCustom As System.Windows.Forms.RadioButton
    Friend WithEvents ButClear As System.Windows.Forms.Button
End Class
