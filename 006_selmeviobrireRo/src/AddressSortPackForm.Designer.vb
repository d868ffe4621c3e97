<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressSortPackForm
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
        Me.components = New System.ComponentModel.Container()
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        Me.btn_Install = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_right.SuspendLayout()
        CType(Me.btn_Install, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.lbl_Info)
        Me.pnl_bgr_right.Controls.Add(Me.pgbSingle)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(12, 38)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(376, 89)
        Me.pnl_bgr_right.TabIndex = 1
        '
        'lbl_Info
        '
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info.Location = New System.Drawing.Point(8, 24)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Info.TabIndex = 10
        '
        'pgbSingle
        '
        Me.pgbSingle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbSingle.BackColor = System.Drawing.Color.White
        Me.pgbSingle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.pgbSingle.Location = New System.Drawing.Point(10, 44)
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Size = New System.Drawing.Size(358, 21)
        Me.pgbSingle.TabIndex = 9
        '
        'btn_Install
        '
        Me.btn_Install.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Install.BackColor = System.Drawing.Color.Transparent
        Me.btn_Install.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Install.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Install.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_Install.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Install.LabelText = "开始安装补丁"
        Me.btn_Install.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Install.LabelTextColor = System.Drawing.Color.White
        Me.btn_Install.Location = New System.Drawing.Point(144, 136)
        Me.btn_Install.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_Install.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_Install.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_Install.Name = "btn_Install"
        Me.btn_Install.ndAutoSize = True
        Me.btn_Install.ndGuiPositionData = "0,0,0,0"
        Me.btn_Install.Size = New System.Drawing.Size(118, 34)
        Me.btn_Install.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Install.TabIndex = 30
        Me.btn_Install.TabStop = False
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.BackColor = System.Drawing.Color.Transparent
        Me.btn_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.Image = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.LabelText = ""
        Me.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.LabelTextColor = System.Drawing.Color.White
        Me.btn_close.Location = New System.Drawing.Point(376, 4)
        Me.btn_close.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 32
        Me.btn_close.TabStop = False
        '
        'btn_minimize
        '
        Me.btn_minimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_minimize.BackColor = System.Drawing.Color.Transparent
        Me.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_minimize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.Image = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.LabelText = ""
        Me.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_minimize.LabelTextColor = System.Drawing.Color.White
        Me.btn_minimize.Location = New System.Drawing.Point(357, 4)
        Me.btn_minimize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 31
        Me.btn_minimize.TabStop = False
        '
        'AddressSortPackForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(403, 179)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.btn_Install)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AddressSortPackForm"
        Me.ndGuiBackground = Global.selmevio.brireRo.My.Resources.Resources.bgr_01
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "联络人中文排序补丁"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        CType(Me.btn_Install, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents btn_Install As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar

End Class
