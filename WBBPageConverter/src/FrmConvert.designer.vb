<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConvert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConvert))
        Me.ImageViewer = New AxSCRIBBLELib.AxImageViewer()
        CType(Me.ImageViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageViewer
        '
        Me.ImageViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewer.Enabled = True
        Me.ImageViewer.Location = New System.Drawing.Point(0, 0)
        Me.ImageViewer.Name = "ImageViewer"
        Me.ImageViewer.OcxState = CType(resources.GetObject("ImageViewer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageViewer.Size = New System.Drawing.Size(908, 733)
        Me.ImageViewer.TabIndex = 0
        '
        'FrmConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 733)
        Me.Controls.Add(Me.ImageViewer)
        Me.Name = "FrmConvert"
        Me.Text = "WBB Page Converter"
        CType(Me.ImageViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageViewer As AxSCRIBBLELib.AxImageViewer

End Class
