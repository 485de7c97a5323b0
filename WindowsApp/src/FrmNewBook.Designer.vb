<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewBook))
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtfilename = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnSaveOptions = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnOpenBookRootPath = New System.Windows.Forms.Button
        Me.LblTmpDir = New System.Windows.Forms.Label
        Me.txtfilepath = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBoxOptions.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxOptions
        '
        Me.GroupBoxOptions.Controls.Add(Me.Label2)
        Me.GroupBoxOptions.Controls.Add(Me.txtfilename)
        Me.GroupBoxOptions.Controls.Add(Me.Label1)
        Me.GroupBoxOptions.Controls.Add(Me.PictureBox1)
        Me.GroupBoxOptions.Controls.Add(Me.BtnSaveOptions)
        Me.GroupBoxOptions.Controls.Add(Me.BtnCancel)
        Me.GroupBoxOptions.Controls.Add(Me.BtnOpenBookRootPath)
        Me.GroupBoxOptions.Controls.Add(Me.LblTmpDir)
        Me.GroupBoxOptions.Controls.Add(Me.txtfilepath)
        Me.GroupBoxOptions.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.Size = New System.Drawing.Size(459, 172)
        Me.GroupBoxOptions.TabIndex = 0
        Me.GroupBoxOptions.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = ".wbb"
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(64, 44)
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(136, 20)
        Me.txtfilename.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Filename:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(352, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 78)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'BtnSaveOptions
        '
        Me.BtnSaveOptions.Location = New System.Drawing.Point(372, 128)
        Me.BtnSaveOptions.Name = "BtnSaveOptions"
        Me.BtnSaveOptions.Size = New System.Drawing.Size(75, 23)
        Me.BtnSaveOptions.TabIndex = 5
        Me.BtnSaveOptions.Text = "OK"
        Me.BtnSaveOptions.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(291, 128)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOpenBookRootPath
        '
        Me.BtnOpenBookRootPath.Location = New System.Drawing.Point(303, 76)
        Me.BtnOpenBookRootPath.Name = "BtnOpenBookRootPath"
        Me.BtnOpenBookRootPath.Size = New System.Drawing.Size(33, 21)
        Me.BtnOpenBookRootPath.TabIndex = 3
        Me.BtnOpenBookRootPath.Text = "..."
        Me.BtnOpenBookRootPath.UseVisualStyleBackColor = True
        '
        'LblTmpDir
        '
        Me.LblTmpDir.AutoSize = True
        Me.LblTmpDir.Location = New System.Drawing.Point(6, 79)
        Me.LblTmpDir.Name = "LblTmpDir"
        Me.LblTmpDir.Size = New System.Drawing.Size(52, 13)
        Me.LblTmpDir.TabIndex = 1
        Me.LblTmpDir.Text = "Directory:"
        '
        'txtfilepath
        '
        Me.txtfilepath.Location = New System.Drawing.Point(64, 76)
        Me.txtfilepath.Name = "txtfilepath"
        Me.txtfilepath.Size = New System.Drawing.Size(233, 20)
        Me.txtfilepath.TabIndex = 1
        '
        'FrmNewBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(481, 195)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxOptions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNewBook"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Book..."
        Me.TopMost = True
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents LblTmpDir As System.Windows.Forms.Label
    Friend WithEvents txtfilepath As System.Windows.Forms.TextBox
    Friend WithEvents BtnOpenBookRootPath As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnSaveOptions As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
