<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorPicker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorPicker))
        Me.btnQuit = New System.Windows.Forms.Button
        Me.lblHtml = New System.Windows.Forms.Label
        Me.PctPreviewColor = New System.Windows.Forms.PictureBox

        Me.LblRGB = New System.Windows.Forms.Label
        CType(Me.PctPreviewColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnQuit
        '
        Me.btnQuit.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuit.Location = New System.Drawing.Point(119, 120)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnQuit.Size = New System.Drawing.Size(65, 21)
        Me.btnQuit.TabIndex = 13
        Me.btnQuit.Text = "&Cancel"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'lblHtml
        '
        Me.lblHtml.BackColor = System.Drawing.SystemColors.Control
        Me.lblHtml.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHtml.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHtml.Location = New System.Drawing.Point(10, 124)
        Me.lblHtml.Name = "lblHtml"
        Me.lblHtml.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHtml.Size = New System.Drawing.Size(73, 17)
        Me.lblHtml.TabIndex = 21
        Me.lblHtml.Text = "Html"
        '
        'PctPreviewColor
        '
        Me.PctPreviewColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PctPreviewColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PctPreviewColor.Location = New System.Drawing.Point(6, 8)
        Me.PctPreviewColor.Name = "PctPreviewColor"
        Me.PctPreviewColor.Size = New System.Drawing.Size(181, 81)
        Me.PctPreviewColor.TabIndex = 0
        Me.PctPreviewColor.TabStop = False
        '
        'LblRGB
        '
        Me.LblRGB.AutoSize = True
        Me.LblRGB.Location = New System.Drawing.Point(10, 102)
        Me.LblRGB.Name = "LblRGB"
        Me.LblRGB.Size = New System.Drawing.Size(30, 13)
        Me.LblRGB.TabIndex = 28
        Me.LblRGB.Text = "RGB"
        '
        'ColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(196, 150)
        Me.Controls.Add(Me.LblRGB)
        Me.Controls.Add(Me.lblHtml)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.PctPreviewColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ColorPicker"
        Me.Text = "Pick Color"
        Me.TopMost = True
        CType(Me.PctPreviewColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PctPreviewColor As System.Windows.Forms.PictureBox
    Public WithEvents btnQuit As System.Windows.Forms.Button
    Public WithEvents lblHtml As System.Windows.Forms.Label

    Friend WithEvents LblRGB As System.Windows.Forms.Label
End Class
