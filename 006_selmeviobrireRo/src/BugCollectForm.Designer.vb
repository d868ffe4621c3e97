<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BugCollectForm
    Inherits selmevio.brataNo.GuiBaseForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.wbWebSite = New System.Windows.Forms.WebBrowser
        Me.btn_exit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr.SuspendLayout()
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
        Me.btn_close.Location = New System.Drawing.Point(713, 3)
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
        'btn_maximize
        '
        Me.btn_maximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_maximize.BackColor = System.Drawing.Color.Transparent
        Me.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_maximize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.Image = My.Resources.Resources.maximize
        Me.btn_maximize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.LabelText = ""
        Me.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_maximize.LabelTextColor = System.Drawing.Color.White
        Me.btn_maximize.Location = New System.Drawing.Point(694, 3)
        Me.btn_maximize.MouseDownImage = My.Resources.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = My.Resources.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = My.Resources.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 10
        Me.btn_maximize.TabStop = False
        '
        'btn_minimize
        '
        Me.btn_minimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_minimize.BackColor = System.Drawing.Color.Transparent
        Me.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_minimize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.Image = My.Resources.Resources.minimize
        Me.btn_minimize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.LabelText = ""
        Me.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_minimize.LabelTextColor = System.Drawing.Color.White
        Me.btn_minimize.Location = New System.Drawing.Point(675, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 9
        Me.btn_minimize.TabStop = False
        '
        'wbWebSite
        '
        Me.wbWebSite.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbWebSite.Location = New System.Drawing.Point(2, 2)
        Me.wbWebSite.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbWebSite.Name = "wbWebSite"
        Me.wbWebSite.Size = New System.Drawing.Size(699, 479)
        Me.wbWebSite.TabIndex = 26
        Me.wbWebSite.Url = New System.Uri("", System.UriKind.Relative)
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_exit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.Image = My.Resources.Resources.button
        Me.btn_exit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.LabelText = "关闭"
        Me.btn_exit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_exit.LabelTextColor = System.Drawing.Color.White
        Me.btn_exit.Location = New System.Drawing.Point(604, 552)
        Me.btn_exit.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_exit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_exit.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.ndAutoSize = True
        Me.btn_exit.ndGuiPositionData = "0,0,0,0"
        Me.btn_exit.Size = New System.Drawing.Size(118, 34)
        Me.btn_exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_exit.TabIndex = 39
        Me.btn_exit.TabStop = False
        '
        'pnl_bgr
        '
        Me.pnl_bgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.wbWebSite)
        Me.pnl_bgr.Location = New System.Drawing.Point(18, 42)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(703, 483)
        Me.pnl_bgr.TabIndex = 40
        '
        'BugCollectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(738, 597)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "BugCollectForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "网络资源"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wbWebSite As System.Windows.Forms.WebBrowser
    Friend WithEvents btn_exit As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
End Class
