<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMonitorSettings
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
        Me.PnlSettings = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.PctSaveAndExit = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Radio2560x1600 = New System.Windows.Forms.RadioButton
        Me.Radio1920x1200 = New System.Windows.Forms.RadioButton
        Me.Radio1680x1050 = New System.Windows.Forms.RadioButton
        Me.Radio1600x1200 = New System.Windows.Forms.RadioButton
        Me.Radio1400x1050 = New System.Windows.Forms.RadioButton
        Me.Radio1280x960 = New System.Windows.Forms.RadioButton
        Me.Radio800x600 = New System.Windows.Forms.RadioButton
        Me.Radio1024x768 = New System.Windows.Forms.RadioButton
        Me.LblTitle = New System.Windows.Forms.Label
        Me.PnlSettings.SuspendLayout()
        CType(Me.PctSaveAndExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlSettings
        '
        Me.PnlSettings.Controls.Add(Me.Label4)
        Me.PnlSettings.Controls.Add(Me.PctSaveAndExit)
        Me.PnlSettings.Controls.Add(Me.Label3)
        Me.PnlSettings.Controls.Add(Me.Label2)
        Me.PnlSettings.Controls.Add(Me.Radio2560x1600)
        Me.PnlSettings.Controls.Add(Me.Radio1920x1200)
        Me.PnlSettings.Controls.Add(Me.Radio1680x1050)
        Me.PnlSettings.Controls.Add(Me.Radio1600x1200)
        Me.PnlSettings.Controls.Add(Me.Radio1400x1050)
        Me.PnlSettings.Controls.Add(Me.Radio1280x960)
        Me.PnlSettings.Controls.Add(Me.Radio800x600)
        Me.PnlSettings.Controls.Add(Me.Radio1024x768)
        Me.PnlSettings.Controls.Add(Me.LblTitle)
        Me.PnlSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSettings.Location = New System.Drawing.Point(0, 0)
        Me.PnlSettings.Name = "PnlSettings"
        Me.PnlSettings.Size = New System.Drawing.Size(502, 401)
        Me.PnlSettings.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(326, 345)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 24)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Save && Exit"
        '
        'PctSaveAndExit
        '
        Me.PctSaveAndExit.Image = My.Resources.Resources.agt_action_success
        Me.PctSaveAndExit.Location = New System.Drawing.Point(358, 299)
        Me.PctSaveAndExit.Name = "PctSaveAndExit"
        Me.PctSaveAndExit.Size = New System.Drawing.Size(52, 57)
        Me.PctSaveAndExit.TabIndex = 13
        Me.PctSaveAndExit.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(292, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 27)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Widescreen 16:10"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.Location = New System.Drawing.Point(14, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(217, 27)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Standard Monitor 4:3"
        '
        'Radio2560x1600
        '
        Me.Radio2560x1600.AutoSize = True
        Me.Radio2560x1600.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio2560x1600.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio2560x1600.Location = New System.Drawing.Point(331, 235)
        Me.Radio2560x1600.Name = "Radio2560x1600"
        Me.Radio2560x1600.Size = New System.Drawing.Size(118, 26)
        Me.Radio2560x1600.TabIndex = 10
        Me.Radio2560x1600.TabStop = True
        Me.Radio2560x1600.Text = "2560 x 1600"
        Me.Radio2560x1600.UseVisualStyleBackColor = True
        '
        'Radio1920x1200
        '
        Me.Radio1920x1200.AutoSize = True
        Me.Radio1920x1200.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1920x1200.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1920x1200.Location = New System.Drawing.Point(331, 203)
        Me.Radio1920x1200.Name = "Radio1920x1200"
        Me.Radio1920x1200.Size = New System.Drawing.Size(118, 26)
        Me.Radio1920x1200.TabIndex = 9
        Me.Radio1920x1200.TabStop = True
        Me.Radio1920x1200.Text = "1920 x 1200"
        Me.Radio1920x1200.UseVisualStyleBackColor = True
        '
        'Radio1680x1050
        '
        Me.Radio1680x1050.AutoSize = True
        Me.Radio1680x1050.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1680x1050.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1680x1050.Location = New System.Drawing.Point(331, 171)
        Me.Radio1680x1050.Name = "Radio1680x1050"
        Me.Radio1680x1050.Size = New System.Drawing.Size(118, 26)
        Me.Radio1680x1050.TabIndex = 8
        Me.Radio1680x1050.TabStop = True
        Me.Radio1680x1050.Text = "1680 x 1050"
        Me.Radio1680x1050.UseVisualStyleBackColor = True
        '
        'Radio1600x1200
        '
        Me.Radio1600x1200.AutoSize = True
        Me.Radio1600x1200.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1600x1200.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1600x1200.Location = New System.Drawing.Point(64, 299)
        Me.Radio1600x1200.Name = "Radio1600x1200"
        Me.Radio1600x1200.Size = New System.Drawing.Size(118, 26)
        Me.Radio1600x1200.TabIndex = 7
        Me.Radio1600x1200.TabStop = True
        Me.Radio1600x1200.Text = "1600 x 1200"
        Me.Radio1600x1200.UseVisualStyleBackColor = True
        '
        'Radio1400x1050
        '
        Me.Radio1400x1050.AutoSize = True
        Me.Radio1400x1050.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1400x1050.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1400x1050.Location = New System.Drawing.Point(64, 267)
        Me.Radio1400x1050.Name = "Radio1400x1050"
        Me.Radio1400x1050.Size = New System.Drawing.Size(118, 26)
        Me.Radio1400x1050.TabIndex = 6
        Me.Radio1400x1050.TabStop = True
        Me.Radio1400x1050.Text = "1400 x 1050"
        Me.Radio1400x1050.UseVisualStyleBackColor = True
        '
        'Radio1280x960
        '
        Me.Radio1280x960.AutoSize = True
        Me.Radio1280x960.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1280x960.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1280x960.Location = New System.Drawing.Point(64, 235)
        Me.Radio1280x960.Name = "Radio1280x960"
        Me.Radio1280x960.Size = New System.Drawing.Size(109, 26)
        Me.Radio1280x960.TabIndex = 5
        Me.Radio1280x960.TabStop = True
        Me.Radio1280x960.Text = "1280 x 960"
        Me.Radio1280x960.UseVisualStyleBackColor = True
        '
        'Radio800x600
        '
        Me.Radio800x600.AutoSize = True
        Me.Radio800x600.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio800x600.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio800x600.Location = New System.Drawing.Point(64, 171)
        Me.Radio800x600.Name = "Radio800x600"
        Me.Radio800x600.Size = New System.Drawing.Size(100, 26)
        Me.Radio800x600.TabIndex = 4
        Me.Radio800x600.TabStop = True
        Me.Radio800x600.Text = "800 x 600"
        Me.Radio800x600.UseVisualStyleBackColor = True
        '
        'Radio1024x768
        '
        Me.Radio1024x768.AutoSize = True
        Me.Radio1024x768.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1024x768.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio1024x768.Location = New System.Drawing.Point(64, 203)
        Me.Radio1024x768.Name = "Radio1024x768"
        Me.Radio1024x768.Size = New System.Drawing.Size(109, 26)
        Me.Radio1024x768.TabIndex = 3
        Me.Radio1024x768.TabStop = True
        Me.Radio1024x768.Text = "1024 x 768"
        Me.Radio1024x768.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.BackColor = System.Drawing.Color.Transparent
        Me.LblTitle.Font = New System.Drawing.Font("Trebuchet MS", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblTitle.Location = New System.Drawing.Point(64, 32)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(375, 77)
        Me.LblTitle.TabIndex = 0
        Me.LblTitle.Text = "Current preview resolution 1024 x 768"
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmMonitorSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(502, 401)
        Me.Controls.Add(Me.PnlSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(295, 220)
        Me.Name = "FrmMonitorSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.PnlSettings.ResumeLayout(False)
        Me.PnlSettings.PerformLayout()
        CType(Me.PctSaveAndExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlSettings As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents Radio1024x768 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1280x960 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio800x600 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1400x1050 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Radio2560x1600 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1920x1200 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1680x1050 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio1600x1200 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PctSaveAndExit As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
