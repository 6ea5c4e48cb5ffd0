<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QRCode
#Region "Windows Form Designer generated code "
    Inherits System.Windows.Forms.Form
    'This call is required by the Windows Form Designer.

    Friend WithEvents QrCodeCtl As Gma.QrCodeNet.Demo.QrCodeControl
    Friend WithEvents LblImdb As System.Windows.Forms.LinkLabel
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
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
        Me.QrCodeCtl = New Gma.QrCodeNet.Demo.QrCodeControl()
        Me.LblImdb = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'QrCodeCtl
        '
        Me.QrCodeCtl.AutoSize = True
        Me.QrCodeCtl.Location = New System.Drawing.Point(2, 2)
        Me.QrCodeCtl.Name = "QrCodeCtl"
        Me.QrCodeCtl.Size = New System.Drawing.Size(260, 260)
        Me.QrCodeCtl.TabIndex = 0
        Me.QrCodeCtl.Text = "http://www.moviecatalog.example"
        '
        'LblImdb
        '
        Me.LblImdb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblImdb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblImdb.Location = New System.Drawing.Point(0, 274)
        Me.LblImdb.Name = "LblImdb"
        Me.LblImdb.Size = New System.Drawing.Size(296, 22)
        Me.LblImdb.TabIndex = 130
        Me.LblImdb.TabStop = True
        Me.LblImdb.Text = "http://www.moviecatalog.example"
        Me.LblImdb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QRCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 296)
        Me.Controls.Add(Me.LblImdb)
        Me.Controls.Add(Me.QrCodeCtl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "QRCode"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QRCode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
