<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoChooseForm
    Inherits selmevio.brataNo.GuiBaseForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_upload = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_down = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_upload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_down, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.BackColor = System.Drawing.Color.Transparent
        Me.btn_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.Image = My.Resources.Resources.close
        Me.btn_close.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.LabelText = ""
        Me.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.LabelTextColor = System.Drawing.Color.White
        Me.btn_close.Location = New System.Drawing.Point(243, 9)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 11
        Me.btn_close.TabStop = False
        '
        'btn_upload
        '
        Me.btn_upload.BackColor = System.Drawing.Color.Transparent
        Me.btn_upload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_upload.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_upload.Image = My.Resources.Resources.photo_upload
        Me.btn_upload.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_upload.LabelText = "#照片上传"
        Me.btn_upload.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_upload.LabelTextColor = System.Drawing.Color.White
        Me.btn_upload.Location = New System.Drawing.Point(147, 65)
        Me.btn_upload.MouseDownImage = My.Resources.Resources.photo_upload_d
        Me.btn_upload.MouseHoverImage = My.Resources.Resources.photo_upload_h
        Me.btn_upload.MouseLeaveImage = My.Resources.Resources.photo_upload
        Me.btn_upload.Name = "btn_upload"
        Me.btn_upload.ndAutoSize = True
        Me.btn_upload.ndGuiPositionData = "0,0,0,0"
        Me.btn_upload.Size = New System.Drawing.Size(60, 60)
        Me.btn_upload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_upload.TabIndex = 13
        Me.btn_upload.TabStop = False
        '
        'btn_down
        '
        Me.btn_down.BackColor = System.Drawing.Color.Transparent
        Me.btn_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_down.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_down.Image = My.Resources.Resources.photo_down
        Me.btn_down.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_down.LabelText = "#照片下载"
        Me.btn_down.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_down.LabelTextColor = System.Drawing.Color.White
        Me.btn_down.Location = New System.Drawing.Point(58, 65)
        Me.btn_down.MouseDownImage = My.Resources.Resources.photo_down_d
        Me.btn_down.MouseHoverImage = My.Resources.Resources.photo_down_h
        Me.btn_down.MouseLeaveImage = My.Resources.Resources.photo_down
        Me.btn_down.Name = "btn_down"
        Me.btn_down.ndAutoSize = True
        Me.btn_down.ndGuiPositionData = "0,0,0,0"
        Me.btn_down.Size = New System.Drawing.Size(60, 60)
        Me.btn_down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_down.TabIndex = 12
        Me.btn_down.TabStop = False
        '
        'PhotoChooseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(272, 173)
        Me.Controls.Add(Me.btn_upload)
        Me.Controls.Add(Me.btn_down)
        Me.Controls.Add(Me.btn_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PhotoChooseForm"
        Me.ndGuiBackground = My.Resources.Resources.Photo_bgr
        Me.ndGuiPositionData = "11,42,9,9"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "操作选择"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_upload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_down, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_upload As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_down As selmevio.brataNo.ndPictureButton
End Class
