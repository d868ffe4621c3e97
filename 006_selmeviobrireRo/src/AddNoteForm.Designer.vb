<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNoteForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Title = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Memo = New System.Windows.Forms.TextBox()
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.btnExit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnOK = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_Load = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_right.SuspendLayout()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Load, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "标题"
        '
        'txt_Title
        '
        Me.txt_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Title.Location = New System.Drawing.Point(48, 16)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(429, 21)
        Me.txt_Title.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "内容"
        '
        'txt_Memo
        '
        Me.txt_Memo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Memo.Location = New System.Drawing.Point(48, 43)
        Me.txt_Memo.Multiline = True
        Me.txt_Memo.Name = "txt_Memo"
        Me.txt_Memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Memo.Size = New System.Drawing.Size(429, 255)
        Me.txt_Memo.TabIndex = 24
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
        Me.btn_close.Location = New System.Drawing.Point(489, 5)
        Me.btn_close.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 22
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
        Me.btn_minimize.Location = New System.Drawing.Point(470, 5)
        Me.btn_minimize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 21
        Me.btn_minimize.TabStop = False
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.txt_Title)
        Me.pnl_bgr_right.Controls.Add(Me.Label1)
        Me.pnl_bgr_right.Controls.Add(Me.Label2)
        Me.pnl_bgr_right.Controls.Add(Me.txt_Memo)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(13, 38)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(489, 315)
        Me.pnl_bgr_right.TabIndex = 51
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnExit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.LabelText = "关闭"
        Me.btnExit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.LabelTextColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(390, 373)
        Me.btnExit.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btnExit.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btnExit.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ndAutoSize = True
        Me.btnExit.ndGuiPositionData = "0,0,0,0"
        Me.btnExit.Size = New System.Drawing.Size(118, 34)
        Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnExit.TabIndex = 53
        Me.btnExit.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnOK.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnOK.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnOK.LabelText = "保存"
        Me.btnOK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.LabelTextColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(272, 373)
        Me.btnOK.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btnOK.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btnOK.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnOK.Name = "btnOK"
        Me.btnOK.ndAutoSize = True
        Me.btnOK.ndGuiPositionData = "0,0,0,0"
        Me.btnOK.Size = New System.Drawing.Size(118, 34)
        Me.btnOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnOK.TabIndex = 54
        Me.btnOK.TabStop = False
        '
        'btn_Load
        '
        Me.btn_Load.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Load.BackColor = System.Drawing.Color.Transparent
        Me.btn_Load.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Load.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Load.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_Load.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Load.LabelText = "从文件载入"
        Me.btn_Load.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Load.LabelTextColor = System.Drawing.Color.White
        Me.btn_Load.Location = New System.Drawing.Point(154, 373)
        Me.btn_Load.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_Load.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_Load.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.ndAutoSize = True
        Me.btn_Load.ndGuiPositionData = "0,0,0,0"
        Me.btn_Load.Size = New System.Drawing.Size(118, 34)
        Me.btn_Load.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Load.TabIndex = 55
        Me.btn_Load.TabStop = False
        '
        'AddNoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(514, 419)
        Me.Controls.Add(Me.btn_Load)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AddNoteForm"
        Me.ndGuiBackground = Global.selmevio.brireRo.My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "添加备忘录"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Load, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Memo As System.Windows.Forms.TextBox
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents btnExit As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnOK As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_Load As selmevio.brataNo.ndPictureButton
End Class
