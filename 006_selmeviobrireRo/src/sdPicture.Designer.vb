<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sdPicture
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkImage = New System.Windows.Forms.CheckBox
        Me.picImage = New System.Windows.Forms.PictureBox
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkImage
        '
        Me.chkImage.AutoSize = True
        Me.chkImage.BackColor = System.Drawing.Color.Transparent
        Me.chkImage.Location = New System.Drawing.Point(3, 3)
        Me.chkImage.Name = "chkImage"
        Me.chkImage.Size = New System.Drawing.Size(15, 14)
        Me.chkImage.TabIndex = 1
        Me.chkImage.UseVisualStyleBackColor = True
        '
        'picImage
        '
        Me.picImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picImage.Location = New System.Drawing.Point(5, 5)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(140, 140)
        Me.picImage.TabIndex = 0
        Me.picImage.TabStop = False
        '
        'sdPicture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.chkImage)
        Me.Controls.Add(Me.picImage)
        Me.Name = "sdPicture"
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkImage As System.Windows.Forms.CheckBox

End Class
