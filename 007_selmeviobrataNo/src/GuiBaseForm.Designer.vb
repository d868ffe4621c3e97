<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GuiBaseForm
    Inherits System.Windows.Forms.Form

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

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GuiBaseForm))
        Me.btn_close = New brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.BackColor = System.Drawing.Color.Transparent
        Me.btn_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.LabelText = ""
        Me.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.LabelTextColor = System.Drawing.Color.White
        Me.btn_close.Location = New System.Drawing.Point(371, 6)
        Me.btn_close.MouseDownImage = CType(resources.GetObject("btn_close.MouseDownImage"), System.Drawing.Image)
        Me.btn_close.MouseHoverImage = CType(resources.GetObject("btn_close.MouseHoverImage"), System.Drawing.Image)
        Me.btn_close.MouseLeaveImage = CType(resources.GetObject("btn_close.MouseLeaveImage"), System.Drawing.Image)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 38
        Me.btn_close.TabStop = False
        '
        'btn_maximize
        '
        Me.btn_maximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_maximize.BackColor = System.Drawing.Color.Transparent
        Me.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_maximize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.Image = CType(resources.GetObject("btn_maximize.Image"), System.Drawing.Image)
        Me.btn_maximize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.LabelText = ""
        Me.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_maximize.LabelTextColor = System.Drawing.Color.White
        Me.btn_maximize.Location = New System.Drawing.Point(346, 6)
        Me.btn_maximize.MouseDownImage = CType(resources.GetObject("btn_maximize.MouseDownImage"), System.Drawing.Image)
        Me.btn_maximize.MouseHoverImage = CType(resources.GetObject("btn_maximize.MouseHoverImage"), System.Drawing.Image)
        Me.btn_maximize.MouseLeaveImage = CType(resources.GetObject("btn_maximize.MouseLeaveImage"), System.Drawing.Image)
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 37
        Me.btn_maximize.TabStop = False
        '
        'btn_minimize
        '
        Me.btn_minimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_minimize.BackColor = System.Drawing.Color.Transparent
        Me.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_minimize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.Image = CType(resources.GetObject("btn_minimize.Image"), System.Drawing.Image)
        Me.btn_minimize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.LabelText = ""
        Me.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_minimize.LabelTextColor = System.Drawing.Color.White
        Me.btn_minimize.Location = New System.Drawing.Point(321, 6)
        Me.btn_minimize.MouseDownImage = CType(resources.GetObject("btn_minimize.MouseDownImage"), System.Drawing.Image)
        Me.btn_minimize.MouseHoverImage = CType(resources.GetObject("btn_minimize.MouseHoverImage"), System.Drawing.Image)
        Me.btn_minimize.MouseLeaveImage = CType(resources.GetObject("btn_minimize.MouseLeaveImage"), System.Drawing.Image)
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 36
        Me.btn_minimize.TabStop = False
        '
        'GuiBaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 304)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GuiBaseForm"
        Me.Text = "GuiBaseForm"
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn_close As ndPictureButton
    Protected WithEvents btn_maximize As ndPictureButton
    Protected WithEvents btn_minimize As ndPictureButton
End Class
