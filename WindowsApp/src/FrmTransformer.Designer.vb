<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransformer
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
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ChkWireBinding = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkGrayBorder = New DevExpress.XtraEditors.CheckEdit()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.ChkWireBinding.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkGrayBorder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(450, 514)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(218, 39)
        Me.SimpleButton1.TabIndex = 85
        Me.SimpleButton1.Text = "SimpleButton1"
        '
        'ChkWireBinding
        '
        Me.ChkWireBinding.Location = New System.Drawing.Point(479, 22)
        Me.ChkWireBinding.Name = "ChkWireBinding"
        Me.ChkWireBinding.Properties.Caption = "Wirebinding"
        Me.ChkWireBinding.Size = New System.Drawing.Size(147, 18)
        Me.ChkWireBinding.TabIndex = 86
        '
        'ChkGrayBorder
        '
        Me.ChkGrayBorder.Location = New System.Drawing.Point(480, 55)
        Me.ChkGrayBorder.Name = "ChkGrayBorder"
        Me.ChkGrayBorder.Properties.Caption = "Gray Border"
        Me.ChkGrayBorder.Size = New System.Drawing.Size(145, 18)
        Me.ChkGrayBorder.TabIndex = 87
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(478, 99)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 48)
        Me.Button1.TabIndex = 88
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmTransformer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 565)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ChkGrayBorder)
        Me.Controls.Add(Me.ChkWireBinding)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Name = "FrmTransformer"
        Me.Text = "Transformer"
        CType(Me.ChkWireBinding.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkGrayBorder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ChkWireBinding As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkGrayBorder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
