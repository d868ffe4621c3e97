<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMSForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SMSForm))
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.wbSMS = New System.Windows.Forms.WebBrowser()
        Me.lvwList = New System.Windows.Forms.ListView()
        Me.btn_export = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_update = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSendSMS = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_left = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        Me.btn_Refresh = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_export, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSendSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_left.SuspendLayout()
        Me.pnl_bgr.SuspendLayout()
        CType(Me.btn_Refresh, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.btn_close.Location = New System.Drawing.Point(723, 3)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 8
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
        Me.btn_maximize.Location = New System.Drawing.Point(704, 3)
        Me.btn_maximize.MouseDownImage = My.Resources.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = My.Resources.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = My.Resources.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 7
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
        Me.btn_minimize.Location = New System.Drawing.Point(685, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 6
        Me.btn_minimize.TabStop = False
        '
        'wbSMS
        '
        Me.wbSMS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbSMS.Location = New System.Drawing.Point(4, 4)
        Me.wbSMS.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbSMS.Name = "wbSMS"
        Me.wbSMS.Size = New System.Drawing.Size(517, 402)
        Me.wbSMS.TabIndex = 10
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwList.Location = New System.Drawing.Point(3, 3)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(189, 405)
        Me.lvwList.TabIndex = 9
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'btn_export
        '
        Me.btn_export.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_export.BackColor = System.Drawing.Color.Transparent
        Me.btn_export.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_export.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export.Image = My.Resources.Resources.button
        Me.btn_export.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export.LabelText = "汇出"
        Me.btn_export.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_export.LabelTextColor = System.Drawing.Color.White
        Me.btn_export.Location = New System.Drawing.Point(505, 478)
        Me.btn_export.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_export.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_export.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_export.Name = "btn_export"
        Me.btn_export.ndAutoSize = True
        Me.btn_export.ndGuiPositionData = "0,0,0,0"
        Me.btn_export.Size = New System.Drawing.Size(118, 34)
        Me.btn_export.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_export.TabIndex = 38
        Me.btn_export.TabStop = False
        '
        'btn_delete
        '
        Me.btn_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.Image = My.Resources.Resources.button
        Me.btn_delete.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.LabelText = "删除"
        Me.btn_delete.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_delete.LabelTextColor = System.Drawing.Color.White
        Me.btn_delete.Location = New System.Drawing.Point(387, 478)
        Me.btn_delete.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_delete.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_delete.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 37
        Me.btn_delete.TabStop = False
        '
        'btn_update
        '
        Me.btn_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_update.BackColor = System.Drawing.Color.Transparent
        Me.btn_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_update.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.Image = My.Resources.Resources.button
        Me.btn_update.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.LabelText = "更新到手机"
        Me.btn_update.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_update.LabelTextColor = System.Drawing.Color.White
        Me.btn_update.Location = New System.Drawing.Point(623, 478)
        Me.btn_update.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_update.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_update.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_update.Name = "btn_update"
        Me.btn_update.ndAutoSize = True
        Me.btn_update.ndGuiPositionData = "0,0,0,0"
        Me.btn_update.Size = New System.Drawing.Size(118, 34)
        Me.btn_update.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_update.TabIndex = 36
        Me.btn_update.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "message.png")
        '
        'btnSendSMS
        '
        Me.btnSendSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendSMS.BackColor = System.Drawing.Color.Transparent
        Me.btnSendSMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendSMS.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSendSMS.Image = My.Resources.Resources.button
        Me.btnSendSMS.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSendSMS.LabelText = "回复短信"
        Me.btnSendSMS.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSendSMS.LabelTextColor = System.Drawing.Color.White
        Me.btnSendSMS.Location = New System.Drawing.Point(269, 478)
        Me.btnSendSMS.MouseDownImage = My.Resources.Resources.button_d
        Me.btnSendSMS.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnSendSMS.MouseLeaveImage = My.Resources.Resources.button
        Me.btnSendSMS.Name = "btnSendSMS"
        Me.btnSendSMS.ndAutoSize = True
        Me.btnSendSMS.ndGuiPositionData = "0,0,0,0"
        Me.btnSendSMS.Size = New System.Drawing.Size(118, 34)
        Me.btnSendSMS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnSendSMS.TabIndex = 39
        Me.btnSendSMS.TabStop = False
        '
        'pnl_bgr_left
        '
        Me.pnl_bgr_left.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_left.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_left.Controls.Add(Me.lvwList)
        Me.pnl_bgr_left.Location = New System.Drawing.Point(12, 41)
        Me.pnl_bgr_left.Name = "pnl_bgr_left"
        Me.pnl_bgr_left.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr_left.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_left.Size = New System.Drawing.Size(195, 411)
        Me.pnl_bgr_left.TabIndex = 48
        '
        'pnl_bgr
        '
        Me.pnl_bgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.wbSMS)
        Me.pnl_bgr.Location = New System.Drawing.Point(213, 41)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(525, 411)
        Me.pnl_bgr.TabIndex = 49
        '
        'btn_Refresh
        '
        Me.btn_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Refresh.BackColor = System.Drawing.Color.Transparent
        Me.btn_Refresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Refresh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Refresh.Image = My.Resources.Resources.button
        Me.btn_Refresh.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Refresh.LabelText = "刷新短信数据"
        Me.btn_Refresh.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Refresh.LabelTextColor = System.Drawing.Color.White
        Me.btn_Refresh.Location = New System.Drawing.Point(151, 478)
        Me.btn_Refresh.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_Refresh.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_Refresh.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.ndAutoSize = True
        Me.btn_Refresh.ndGuiPositionData = "0,0,0,0"
        Me.btn_Refresh.Size = New System.Drawing.Size(118, 34)
        Me.btn_Refresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Refresh.TabIndex = 50
        Me.btn_Refresh.TabStop = False
        '
        'SMSForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(750, 524)
        Me.Controls.Add(Me.btn_Refresh)
        Me.Controls.Add(Me.btn_update)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.pnl_bgr_left)
        Me.Controls.Add(Me.btnSendSMS)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_delete)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SMSForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_export, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSendSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_left.ResumeLayout(False)
        Me.pnl_bgr.ResumeLayout(False)
        CType(Me.btn_Refresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents wbSMS As System.Windows.Forms.WebBrowser
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents btn_export As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_update As selmevio.brataNo.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnSendSMS As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_bgr_left As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
    Friend WithEvents btn_Refresh As selmevio.brataNo.ndPictureButton
End Class
