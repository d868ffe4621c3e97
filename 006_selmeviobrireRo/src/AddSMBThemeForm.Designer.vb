<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddSMBThemeForm
    Inherits selmevio.brataNo.GuiBaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnl_Wallpaper = New selmevio.brataNo.ndPanel(Me.components)
        Me.pic_Dock = New System.Windows.Forms.PictureBox
        Me.tvwPC = New ExpTreeLib.ExpTree
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_exit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_OK = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_Wallpaper.SuspendLayout()
        CType(Me.pic_Dock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Wallpaper
        '
        Me.pnl_Wallpaper.BackColor = System.Drawing.SystemColors.Info
        Me.pnl_Wallpaper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_Wallpaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Wallpaper.Controls.Add(Me.pic_Dock)
        Me.pnl_Wallpaper.Location = New System.Drawing.Point(356, 43)
        Me.pnl_Wallpaper.Name = "pnl_Wallpaper"
        Me.pnl_Wallpaper.ndBackgroundImage = Nothing
        Me.pnl_Wallpaper.ndGuiPositionData = "0,0,0,0"
        Me.pnl_Wallpaper.Size = New System.Drawing.Size(253, 380)
        Me.pnl_Wallpaper.TabIndex = 50
        '
        'pic_Dock
        '
        Me.pic_Dock.BackColor = System.Drawing.Color.Transparent
        Me.pic_Dock.Location = New System.Drawing.Point(0, 308)
        Me.pic_Dock.Name = "pic_Dock"
        Me.pic_Dock.Size = New System.Drawing.Size(251, 70)
        Me.pic_Dock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_Dock.TabIndex = 52
        Me.pic_Dock.TabStop = False
        '
        'tvwPC
        '
        Me.tvwPC.AllowDrop = True
        Me.tvwPC.Cursor = System.Windows.Forms.Cursors.Default
        Me.tvwPC.Location = New System.Drawing.Point(12, 43)
        Me.tvwPC.Name = "tvwPC"
        Me.tvwPC.ShowRootLines = False
        Me.tvwPC.Size = New System.Drawing.Size(338, 379)
        Me.tvwPC.StartUpDirectory = ExpTreeLib.ExpTree.StartDir.Desktop
        Me.tvwPC.TabIndex = 51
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
        Me.btn_close.Location = New System.Drawing.Point(594, 5)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 54
        Me.btn_close.TabStop = False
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
        Me.btn_minimize.Location = New System.Drawing.Point(575, 5)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 53
        Me.btn_minimize.TabStop = False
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
        Me.btn_exit.Location = New System.Drawing.Point(490, 446)
        Me.btn_exit.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_exit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_exit.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.ndAutoSize = True
        Me.btn_exit.ndGuiPositionData = "0,0,0,0"
        Me.btn_exit.Size = New System.Drawing.Size(118, 34)
        Me.btn_exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_exit.TabIndex = 55
        Me.btn_exit.TabStop = False
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_OK.Image = My.Resources.Resources.button
        Me.btn_OK.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_OK.LabelText = "确认"
        Me.btn_OK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_OK.LabelTextColor = System.Drawing.Color.White
        Me.btn_OK.Location = New System.Drawing.Point(366, 446)
        Me.btn_OK.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_OK.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_OK.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.ndAutoSize = True
        Me.btn_OK.ndGuiPositionData = "0,0,0,0"
        Me.btn_OK.Size = New System.Drawing.Size(118, 34)
        Me.btn_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_OK.TabIndex = 56
        Me.btn_OK.TabStop = False
        '
        'AddSMBThemeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(621, 492)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.tvwPC)
        Me.Controls.Add(Me.pnl_Wallpaper)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AddSMBThemeForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.pnl_Wallpaper.ResumeLayout(False)
        CType(Me.pic_Dock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Wallpaper As selmevio.brataNo.ndPanel
    Friend WithEvents pic_Dock As System.Windows.Forms.PictureBox
    Friend WithEvents tvwPC As ExpTreeLib.ExpTree
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_exit As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_OK As selmevio.brataNo.ndPictureButton
End Class
