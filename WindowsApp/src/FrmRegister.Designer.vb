<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRegister))
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.Txtemail = New System.Windows.Forms.TextBox
        Me.TxtKey = New System.Windows.Forms.TextBox
        Me.LblEmail = New System.Windows.Forms.Label
        Me.LblKey = New System.Windows.Forms.Label
        Me.BtnMakeKey = New System.Windows.Forms.Button
        Me.LblName = New System.Windows.Forms.Label
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.PctOk = New System.Windows.Forms.PictureBox
        Me.LblCodeError = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        CType(Me.PctOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(311, 136)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(99, 27)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Close"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Txtemail
        '
        Me.Txtemail.Location = New System.Drawing.Point(150, 53)
        Me.Txtemail.Name = "Txtemail"
        Me.Txtemail.Size = New System.Drawing.Size(260, 20)
        Me.Txtemail.TabIndex = 1
        '
        'TxtKey
        '
        Me.TxtKey.Location = New System.Drawing.Point(151, 94)
        Me.TxtKey.Name = "TxtKey"
        Me.TxtKey.Size = New System.Drawing.Size(211, 20)
        Me.TxtKey.TabIndex = 2
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.BackColor = System.Drawing.Color.Transparent
        Me.LblEmail.Location = New System.Drawing.Point(21, 56)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(35, 13)
        Me.LblEmail.TabIndex = 4
        Me.LblEmail.Text = "Email:"
        '
        'LblKey
        '
        Me.LblKey.AutoSize = True
        Me.LblKey.BackColor = System.Drawing.Color.Transparent
        Me.LblKey.Location = New System.Drawing.Point(21, 94)
        Me.LblKey.Name = "LblKey"
        Me.LblKey.Size = New System.Drawing.Size(68, 13)
        Me.LblKey.TabIndex = 5
        Me.LblKey.Text = "License Key:"
        '
        'BtnMakeKey
        '
        Me.BtnMakeKey.Location = New System.Drawing.Point(152, 136)
        Me.BtnMakeKey.Name = "BtnMakeKey"
        Me.BtnMakeKey.Size = New System.Drawing.Size(99, 27)
        Me.BtnMakeKey.TabIndex = 3
        Me.BtnMakeKey.Text = "Register"
        Me.BtnMakeKey.UseVisualStyleBackColor = True
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.BackColor = System.Drawing.Color.Transparent
        Me.LblName.Location = New System.Drawing.Point(21, 19)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(65, 13)
        Me.LblName.TabIndex = 7
        Me.LblName.Text = "Licensed to:"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(152, 16)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(258, 20)
        Me.TxtName.TabIndex = 0
        '
        'PctOk
        '
        Me.PctOk.BackColor = System.Drawing.Color.Transparent
        Me.PctOk.Image = CType(resources.GetObject("PctOk.Image"), System.Drawing.Image)
        Me.PctOk.Location = New System.Drawing.Point(382, 95)
        Me.PctOk.Name = "PctOk"
        Me.PctOk.Size = New System.Drawing.Size(16, 16)
        Me.PctOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PctOk.TabIndex = 10
        Me.PctOk.TabStop = False
        Me.PctOk.Visible = False
        '
        'LblCodeError
        '
        Me.LblCodeError.AutoSize = True
        Me.LblCodeError.BackColor = System.Drawing.Color.Transparent
        Me.LblCodeError.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCodeError.Location = New System.Drawing.Point(156, 181)
        Me.LblCodeError.Name = "LblCodeError"
        Me.LblCodeError.Size = New System.Drawing.Size(126, 13)
        Me.LblCodeError.TabIndex = 11
        Me.LblCodeError.Text = "Wrong registration code !"
        Me.LblCodeError.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(24, 127)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 78)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.LightBlue
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.PanelControl1.Controls.Add(Me.TxtKey)
        Me.PanelControl1.Controls.Add(Me.PictureBox1)
        Me.PanelControl1.Controls.Add(Me.BtnCancel)
        Me.PanelControl1.Controls.Add(Me.LblCodeError)
        Me.PanelControl1.Controls.Add(Me.Txtemail)
        Me.PanelControl1.Controls.Add(Me.PctOk)
        Me.PanelControl1.Controls.Add(Me.LblEmail)
        Me.PanelControl1.Controls.Add(Me.TxtName)
        Me.PanelControl1.Controls.Add(Me.LblKey)
        Me.PanelControl1.Controls.Add(Me.LblName)
        Me.PanelControl1.Controls.Add(Me.BtnMakeKey)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.SkinName = "Blue"
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(444, 228)
        Me.PanelControl1.TabIndex = 13
        '
        'FrmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 228)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registration Form"
        CType(Me.PctOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Txtemail As System.Windows.Forms.TextBox
    Friend WithEvents TxtKey As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents LblKey As System.Windows.Forms.Label
    Friend WithEvents BtnMakeKey As System.Windows.Forms.Button
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents PctOk As System.Windows.Forms.PictureBox
    Friend WithEvents LblCodeError As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
End Class
