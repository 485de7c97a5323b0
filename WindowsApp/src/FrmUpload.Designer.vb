<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpload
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
        Me.GroupBoxFtp = New System.Windows.Forms.GroupBox
        Me.LblFtpServer = New System.Windows.Forms.Label
        Me.TxtFtpServer = New System.Windows.Forms.TextBox
        Me.LblFtpPath = New System.Windows.Forms.Label
        Me.TxtFtpPath = New System.Windows.Forms.TextBox
        Me.LblFtpLogin = New System.Windows.Forms.Label
        Me.TxtFtpLogin = New System.Windows.Forms.TextBox
        Me.LblFtpPassword = New System.Windows.Forms.Label
        Me.TxtFtpPassword = New System.Windows.Forms.TextBox
        Me.LblStatus = New System.Windows.Forms.Label
        Me.BtnUpload = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBoxFtp.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxFtp
        '
        Me.GroupBoxFtp.Controls.Add(Me.LblFtpServer)
        Me.GroupBoxFtp.Controls.Add(Me.TxtFtpServer)
        Me.GroupBoxFtp.Controls.Add(Me.LblFtpPath)
        Me.GroupBoxFtp.Controls.Add(Me.TxtFtpPath)
        Me.GroupBoxFtp.Controls.Add(Me.LblFtpLogin)
        Me.GroupBoxFtp.Controls.Add(Me.TxtFtpLogin)
        Me.GroupBoxFtp.Controls.Add(Me.LblFtpPassword)
        Me.GroupBoxFtp.Controls.Add(Me.TxtFtpPassword)
        Me.GroupBoxFtp.Controls.Add(Me.LblStatus)
        Me.GroupBoxFtp.Controls.Add(Me.BtnUpload)
        Me.GroupBoxFtp.Controls.Add(Me.BtnCancel)
        Me.GroupBoxFtp.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxFtp.Name = "GroupBoxFtp"
        Me.GroupBoxFtp.Size = New System.Drawing.Size(380, 200)
        Me.GroupBoxFtp.TabIndex = 0
        Me.GroupBoxFtp.TabStop = False
        Me.GroupBoxFtp.Text = "FTP settings"
        '
        'LblFtpServer
        '
        Me.LblFtpServer.AutoSize = True
        Me.LblFtpServer.Location = New System.Drawing.Point(6, 25)
        Me.LblFtpServer.Name = "LblFtpServer"
        Me.LblFtpServer.Size = New System.Drawing.Size(41, 13)
        Me.LblFtpServer.TabIndex = 10
        Me.LblFtpServer.Text = "Server:"
        '
        'TxtFtpServer
        '
        Me.TxtFtpServer.Location = New System.Drawing.Point(90, 22)
        Me.TxtFtpServer.Name = "TxtFtpServer"
        Me.TxtFtpServer.Size = New System.Drawing.Size(280, 20)
        Me.TxtFtpServer.TabIndex = 0
        '
        'LblFtpPath
        '
        Me.LblFtpPath.AutoSize = True
        Me.LblFtpPath.Location = New System.Drawing.Point(6, 51)
        Me.LblFtpPath.Name = "LblFtpPath"
        Me.LblFtpPath.Size = New System.Drawing.Size(32, 13)
        Me.LblFtpPath.TabIndex = 11
        Me.LblFtpPath.Text = "Path:"
        '
        'TxtFtpPath
        '
        Me.TxtFtpPath.Location = New System.Drawing.Point(90, 48)
        Me.TxtFtpPath.Name = "TxtFtpPath"
        Me.TxtFtpPath.Size = New System.Drawing.Size(280, 20)
        Me.TxtFtpPath.TabIndex = 1
        '
        'LblFtpLogin
        '
        Me.LblFtpLogin.AutoSize = True
        Me.LblFtpLogin.Location = New System.Drawing.Point(6, 77)
        Me.LblFtpLogin.Name = "LblFtpLogin"
        Me.LblFtpLogin.Size = New System.Drawing.Size(36, 13)
        Me.LblFtpLogin.TabIndex = 12
        Me.LblFtpLogin.Text = "Login:"
        '
        'TxtFtpLogin
        '
        Me.TxtFtpLogin.Location = New System.Drawing.Point(90, 74)
        Me.TxtFtpLogin.Name = "TxtFtpLogin"
        Me.TxtFtpLogin.Size = New System.Drawing.Size(180, 20)
        Me.TxtFtpLogin.TabIndex = 2
        '
        'LblFtpPassword
        '
        Me.LblFtpPassword.AutoSize = True
        Me.LblFtpPassword.Location = New System.Drawing.Point(6, 103)
        Me.LblFtpPassword.Name = "LblFtpPassword"
        Me.LblFtpPassword.Size = New System.Drawing.Size(56, 13)
        Me.LblFtpPassword.TabIndex = 13
        Me.LblFtpPassword.Text = "Password:"
        '
        'TxtFtpPassword
        '
        Me.TxtFtpPassword.Location = New System.Drawing.Point(90, 100)
        Me.TxtFtpPassword.Name = "TxtFtpPassword"
        Me.TxtFtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtFtpPassword.Size = New System.Drawing.Size(180, 20)
        Me.TxtFtpPassword.TabIndex = 3
        '
        'LblStatus
        '
        Me.LblStatus.AutoEllipsis = True
        Me.LblStatus.Location = New System.Drawing.Point(6, 132)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(364, 17)
        Me.LblStatus.TabIndex = 14
        '
        'BtnUpload
        '
        Me.BtnUpload.Location = New System.Drawing.Point(295, 162)
        Me.BtnUpload.Name = "BtnUpload"
        Me.BtnUpload.Size = New System.Drawing.Size(75, 23)
        Me.BtnUpload.TabIndex = 4
        Me.BtnUpload.Text = "Upload"
        Me.BtnUpload.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(214, 162)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "Close"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(404, 224)
        Me.Controls.Add(Me.GroupBoxFtp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUpload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upload Webbook"
        Me.GroupBoxFtp.ResumeLayout(False)
        Me.GroupBoxFtp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxFtp As System.Windows.Forms.GroupBox
    Friend WithEvents LblFtpServer As System.Windows.Forms.Label
    Friend WithEvents TxtFtpServer As System.Windows.Forms.TextBox
    Friend WithEvents LblFtpPath As System.Windows.Forms.Label
    Friend WithEvents TxtFtpPath As System.Windows.Forms.TextBox
    Friend WithEvents LblFtpLogin As System.Windows.Forms.Label
    Friend WithEvents TxtFtpLogin As System.Windows.Forms.TextBox
    Friend WithEvents LblFtpPassword As System.Windows.Forms.Label
    Friend WithEvents TxtFtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents BtnUpload As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
