<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Register))
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PanHelp = New TalriRen.CustomPanel()
        Me.ButHelpClose = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanRegister = New TalriRen.CustomPanel()
        Me.ButHelp = New System.Windows.Forms.Button()
        Me.ButClose = New System.Windows.Forms.Button()
        Me.ButRegister = New System.Windows.Forms.Button()
        Me.ButGenerate = New System.Windows.Forms.Button()
        Me.TxtLiberationKey = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtInstCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtUser = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanTrial = New TalriRen.CustomPanel()
        Me.LblDays = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtLicenseStatus = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtAppVersion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAppName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanThankYou = New TalriRen.CustomPanel()
        Me.ButThankClose = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CustomPanel1.SuspendLayout()
        Me.PanHelp.SuspendLayout()
        Me.PanRegister.SuspendLayout()
        Me.PanTrial.SuspendLayout()
        Me.PanThankYou.SuspendLayout()
        Me.SuspendLayout()
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.CustomPanel1.Controls.Add(Me.Label12)
        Me.CustomPanel1.Controls.Add(Me.PanHelp)
        Me.CustomPanel1.Controls.Add(Me.PanRegister)
        Me.CustomPanel1.Controls.Add(Me.PanTrial)
        Me.CustomPanel1.Controls.Add(Me.TxtLicenseStatus)
        Me.CustomPanel1.Controls.Add(Me.Label2)
        Me.CustomPanel1.Controls.Add(Me.TxtAppVersion)
        Me.CustomPanel1.Controls.Add(Me.Label1)
        Me.CustomPanel1.Controls.Add(Me.TxtAppName)
        Me.CustomPanel1.Controls.Add(Me.Label9)
        Me.CustomPanel1.Controls.Add(Me.PanThankYou)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(582, 495)
        Me.CustomPanel1.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Gold
        Me.Label12.Location = New System.Drawing.Point(170, 440)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(218, 16)
        Me.Label12.TabIndex = 179
        Me.Label12.Text = "TalriRen License Is Per Computer"
        '
        'PanHelp
        '
        Me.PanHelp.BackColor = System.Drawing.Color.Black
        Me.PanHelp.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.PanHelp.Controls.Add(Me.ButHelpClose)
        Me.PanHelp.Controls.Add(Me.Label15)
        Me.PanHelp.Controls.Add(Me.Label11)
        Me.PanHelp.Location = New System.Drawing.Point(0, 105)
        Me.PanHelp.Name = "PanHelp"
        Me.PanHelp.Size = New System.Drawing.Size(488, 204)
        Me.PanHelp.TabIndex = 174
        Me.PanHelp.Visible = False
        '
        'ButHelpClose
        '
        Me.ButHelpClose.BackColor = System.Drawing.Color.Black
        Me.ButHelpClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButHelpClose.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButHelpClose.Location = New System.Drawing.Point(205, 158)
        Me.ButHelpClose.Name = "ButHelpClose"
        Me.ButHelpClose.Size = New System.Drawing.Size(76, 39)
        Me.ButHelpClose.TabIndex = 178
        Me.ButHelpClose.Text = "Close"
        Me.ButHelpClose.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.Gold
        Me.Label15.Location = New System.Drawing.Point(189, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 16)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "How To Register ?"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Orange
        Me.Label11.Location = New System.Drawing.Point(12, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(464, 164)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = resources.GetString("Label11.Text")
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanRegister
        '
        Me.PanRegister.BackColor = System.Drawing.Color.Black
        Me.PanRegister.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.PanRegister.Controls.Add(Me.ButHelp)
        Me.PanRegister.Controls.Add(Me.ButClose)
        Me.PanRegister.Controls.Add(Me.ButRegister)
        Me.PanRegister.Controls.Add(Me.ButGenerate)
        Me.PanRegister.Controls.Add(Me.TxtLiberationKey)
        Me.PanRegister.Controls.Add(Me.Label6)
        Me.PanRegister.Controls.Add(Me.TxtInstCode)
        Me.PanRegister.Controls.Add(Me.Label5)
        Me.PanRegister.Controls.Add(Me.TxtUser)
        Me.PanRegister.Controls.Add(Me.Label4)
        Me.PanRegister.Controls.Add(Me.Label3)
        Me.PanRegister.Location = New System.Drawing.Point(0, 105)
        Me.PanRegister.Name = "PanRegister"
        Me.PanRegister.Size = New System.Drawing.Size(574, 314)
        Me.PanRegister.TabIndex = 174
        '
        'ButHelp
        '
        Me.ButHelp.BackColor = System.Drawing.Color.Black
        Me.ButHelp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButHelp.ForeColor = System.Drawing.Color.Orange
        Me.ButHelp.Location = New System.Drawing.Point(494, 92)
        Me.ButHelp.Name = "ButHelp"
        Me.ButHelp.Size = New System.Drawing.Size(76, 59)
        Me.ButHelp.TabIndex = 178
        Me.ButHelp.Text = "HELP"
        Me.ButHelp.UseVisualStyleBackColor = False
        '
        'ButClose
        '
        Me.ButClose.BackColor = System.Drawing.Color.Black
        Me.ButClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButClose.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButClose.Location = New System.Drawing.Point(494, 276)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(76, 39)
        Me.ButClose.TabIndex = 177
        Me.ButClose.Text = "Close"
        Me.ButClose.UseVisualStyleBackColor = False
        '
        'ButRegister
        '
        Me.ButRegister.BackColor = System.Drawing.Color.Black
        Me.ButRegister.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButRegister.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButRegister.Location = New System.Drawing.Point(494, 203)
        Me.ButRegister.Name = "ButRegister"
        Me.ButRegister.Size = New System.Drawing.Size(76, 59)
        Me.ButRegister.TabIndex = 176
        Me.ButRegister.Text = "REGISTER"
        Me.ButRegister.UseVisualStyleBackColor = False
        '
        'ButGenerate
        '
        Me.ButGenerate.BackColor = System.Drawing.Color.Black
        Me.ButGenerate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButGenerate.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButGenerate.Location = New System.Drawing.Point(494, 36)
        Me.ButGenerate.Name = "ButGenerate"
        Me.ButGenerate.Size = New System.Drawing.Size(76, 22)
        Me.ButGenerate.TabIndex = 175
        Me.ButGenerate.Text = "Generate"
        Me.ButGenerate.UseVisualStyleBackColor = False
        '
        'TxtLiberationKey
        '
        Me.TxtLiberationKey.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLiberationKey.Location = New System.Drawing.Point(8, 203)
        Me.TxtLiberationKey.Multiline = True
        Me.TxtLiberationKey.Name = "TxtLiberationKey"
        Me.TxtLiberationKey.Size = New System.Drawing.Size(480, 112)
        Me.TxtLiberationKey.TabIndex = 174
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label6.Location = New System.Drawing.Point(5, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 18)
        Me.Label6.TabIndex = 173
        Me.Label6.Text = "Liberation Key :"
        '
        'TxtInstCode
        '
        Me.TxtInstCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInstCode.Location = New System.Drawing.Point(8, 92)
        Me.TxtInstCode.Multiline = True
        Me.TxtInstCode.Name = "TxtInstCode"
        Me.TxtInstCode.Size = New System.Drawing.Size(480, 87)
        Me.TxtInstCode.TabIndex = 172
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label5.Location = New System.Drawing.Point(5, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 18)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = "Installation Code :"
        '
        'TxtUser
        '
        Me.TxtUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUser.Location = New System.Drawing.Point(114, 36)
        Me.TxtUser.Name = "TxtUser"
        Me.TxtUser.Size = New System.Drawing.Size(374, 22)
        Me.TxtUser.TabIndex = 170
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label4.Location = New System.Drawing.Point(5, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 18)
        Me.Label4.TabIndex = 169
        Me.Label4.Text = "User Name :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label3.Location = New System.Drawing.Point(190, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 23)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "REGISTERATION"
        '
        'PanTrial
        '
        Me.PanTrial.BackColor = System.Drawing.Color.Black
        Me.PanTrial.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.PanTrial.Controls.Add(Me.LblDays)
        Me.PanTrial.Controls.Add(Me.Label8)
        Me.PanTrial.Controls.Add(Me.Label7)
        Me.PanTrial.Location = New System.Drawing.Point(112, 10)
        Me.PanTrial.Name = "PanTrial"
        Me.PanTrial.Size = New System.Drawing.Size(338, 30)
        Me.PanTrial.TabIndex = 171
        '
        'LblDays
        '
        Me.LblDays.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDays.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblDays.Location = New System.Drawing.Point(119, 2)
        Me.LblDays.Name = "LblDays"
        Me.LblDays.Size = New System.Drawing.Size(32, 24)
        Me.LblDays.TabIndex = 173
        Me.LblDays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Gold
        Me.Label8.Location = New System.Drawing.Point(154, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(171, 16)
        Me.Label8.TabIndex = 172
        Me.Label8.Text = "Days Left To Try TalriRen."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(44, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 16)
        Me.Label7.TabIndex = 171
        Me.Label7.Text = "You Have "
        '
        'TxtLicenseStatus
        '
        Me.TxtLicenseStatus.Enabled = False
        Me.TxtLicenseStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLicenseStatus.Location = New System.Drawing.Point(157, 77)
        Me.TxtLicenseStatus.Name = "TxtLicenseStatus"
        Me.TxtLicenseStatus.Size = New System.Drawing.Size(358, 22)
        Me.TxtLicenseStatus.TabIndex = 155
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label2.Location = New System.Drawing.Point(24, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 18)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "License Status :"
        '
        'TxtAppVersion
        '
        Me.TxtAppVersion.Enabled = False
        Me.TxtAppVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAppVersion.Location = New System.Drawing.Point(369, 43)
        Me.TxtAppVersion.Name = "TxtAppVersion"
        Me.TxtAppVersion.Size = New System.Drawing.Size(146, 22)
        Me.TxtAppVersion.TabIndex = 153
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label1.Location = New System.Drawing.Point(288, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 18)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "Version :"
        '
        'TxtAppName
        '
        Me.TxtAppName.Enabled = False
        Me.TxtAppName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAppName.Location = New System.Drawing.Point(157, 43)
        Me.TxtAppName.Name = "TxtAppName"
        Me.TxtAppName.Size = New System.Drawing.Size(103, 22)
        Me.TxtAppName.TabIndex = 151
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label9.Location = New System.Drawing.Point(3, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 18)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Application Name :"
        '
        'PanThankYou
        '
        Me.PanThankYou.BackColor = System.Drawing.Color.Black
        Me.PanThankYou.BackColor2 = System.Drawing.SystemColors.ControlText
        Me.PanThankYou.Controls.Add(Me.ButThankClose)
        Me.PanThankYou.Controls.Add(Me.Label10)
        Me.PanThankYou.Location = New System.Drawing.Point(6, 105)
        Me.PanThankYou.Name = "PanThankYou"
        Me.PanThankYou.Size = New System.Drawing.Size(565, 138)
        Me.PanThankYou.TabIndex = 174
        Me.PanThankYou.Visible = False
        '
        'ButThankClose
        '
        Me.ButThankClose.BackColor = System.Drawing.Color.Black
        Me.ButThankClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButThankClose.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButThankClose.Location = New System.Drawing.Point(228, 92)
        Me.ButThankClose.Name = "ButThankClose"
        Me.ButThankClose.Size = New System.Drawing.Size(76, 39)
        Me.ButThankClose.TabIndex = 178
        Me.ButThankClose.Text = "Close"
        Me.ButThankClose.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label10.Location = New System.Drawing.Point(3, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(559, 64)
        Me.Label10.TabIndex = 173
        Me.Label10.Text = "THANK YOU"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me.CustomPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalriRen Registeration"
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        Me.PanHelp.ResumeLayout(False)
        Me.PanHelp.PerformLayout()
        Me.PanRegister.ResumeLayout(False)
        Me.PanRegister.PerformLayout()
        Me.PanTrial.ResumeLayout(False)
        Me.PanTrial.PerformLayout()
        Me.PanThankYou.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel1 As TalriRen.CustomPanel
    Friend WithEvents TxtLicenseStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtAppVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtAppName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanTrial As TalriRen.CustomPanel
    Friend WithEvents LblDays As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanRegister As TalriRen.CustomPanel
    Friend WithEvents PanThankYou As TalriRen.CustomPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ButClose As System.Windows.Forms.Button
    Friend WithEvents ButRegister As System.Windows.Forms.Button
    Friend WithEvents ButGenerate As System.Windows.Forms.Button
    Friend WithEvents TxtLiberationKey As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtInstCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButThankClose As System.Windows.Forms.Button
    Friend WithEvents PanHelp As TalriRen.CustomPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButHelp As System.Windows.Forms.Button
    Friend WithEvents ButHelpClose As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
