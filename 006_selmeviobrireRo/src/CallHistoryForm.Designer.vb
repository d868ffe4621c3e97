<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallHistoryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CallHistoryForm))
        Me.lbl_Duration = New System.Windows.Forms.Label
        Me.lvwList = New System.Windows.Forms.ListView
        Me.序号 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.btn_update = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_export2txt = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr_leftbottom = New selmevio.brataNo.ndPanel(Me.components)
        Me.tvwFilter = New System.Windows.Forms.TreeView
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_export2excel = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_export2txt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr.SuspendLayout()
        Me.pnl_bgr_right.SuspendLayout()
        Me.pnl_bgr_leftbottom.SuspendLayout()
        CType(Me.btn_export2excel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Duration
        '
        Me.lbl_Duration.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Duration.AutoSize = True
        Me.lbl_Duration.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Duration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Duration.Location = New System.Drawing.Point(5, 5)
        Me.lbl_Duration.Name = "lbl_Duration"
        Me.lbl_Duration.Size = New System.Drawing.Size(53, 12)
        Me.lbl_Duration.TabIndex = 3
        Me.lbl_Duration.Text = "通话时长"
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.序号, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwList.GridLines = True
        Me.lvwList.Location = New System.Drawing.Point(1, 1)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(513, 326)
        Me.lvwList.TabIndex = 2
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        '序号
        '
        Me.序号.Text = "序号"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        '
        'btn_update
        '
        Me.btn_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_update.BackColor = System.Drawing.Color.Transparent
        Me.btn_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_update.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_update.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.LabelText = "更新到手机"
        Me.btn_update.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_update.LabelTextColor = System.Drawing.Color.White
        Me.btn_update.Location = New System.Drawing.Point(586, 415)
        Me.btn_update.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_update.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_update.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_update.Name = "btn_update"
        Me.btn_update.ndAutoSize = True
        Me.btn_update.ndGuiPositionData = "0,0,0,0"
        Me.btn_update.Size = New System.Drawing.Size(118, 34)
        Me.btn_update.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_update.TabIndex = 30
        Me.btn_update.TabStop = False
        '
        'btn_delete
        '
        Me.btn_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_delete.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.LabelText = "删除"
        Me.btn_delete.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_delete.LabelTextColor = System.Drawing.Color.White
        Me.btn_delete.Location = New System.Drawing.Point(215, 415)
        Me.btn_delete.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_delete.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_delete.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 31
        Me.btn_delete.TabStop = False
        '
        'btn_export2txt
        '
        Me.btn_export2txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_export2txt.BackColor = System.Drawing.Color.Transparent
        Me.btn_export2txt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_export2txt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export2txt.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_export2txt.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export2txt.LabelText = "汇出到文本"
        Me.btn_export2txt.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_export2txt.LabelTextColor = System.Drawing.Color.White
        Me.btn_export2txt.Location = New System.Drawing.Point(339, 415)
        Me.btn_export2txt.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_export2txt.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_export2txt.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_export2txt.Name = "btn_export2txt"
        Me.btn_export2txt.ndAutoSize = True
        Me.btn_export2txt.ndGuiPositionData = "0,0,0,0"
        Me.btn_export2txt.Size = New System.Drawing.Size(118, 34)
        Me.btn_export2txt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_export2txt.TabIndex = 32
        Me.btn_export2txt.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow.gif")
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
        Me.btn_close.Location = New System.Drawing.Point(688, 5)
        Me.btn_close.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 35
        Me.btn_close.TabStop = False
        '
        'btn_maximize
        '
        Me.btn_maximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_maximize.BackColor = System.Drawing.Color.Transparent
        Me.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_maximize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.Image = Global.selmevio.brireRo.My.Resources.Resources.maximize
        Me.btn_maximize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.LabelText = ""
        Me.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_maximize.LabelTextColor = System.Drawing.Color.White
        Me.btn_maximize.Location = New System.Drawing.Point(669, 5)
        Me.btn_maximize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 34
        Me.btn_maximize.TabStop = False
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
        Me.btn_minimize.Location = New System.Drawing.Point(650, 5)
        Me.btn_minimize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 33
        Me.btn_minimize.TabStop = False
        '
        'pnl_bgr
        '
        Me.pnl_bgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.lvwList)
        Me.pnl_bgr.Location = New System.Drawing.Point(188, 39)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_left
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(515, 328)
        Me.pnl_bgr.TabIndex = 48
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.lbl_Duration)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(188, 370)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(515, 22)
        Me.pnl_bgr_right.TabIndex = 49
        '
        'pnl_bgr_leftbottom
        '
        Me.pnl_bgr_leftbottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_leftbottom.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_leftbottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_leftbottom.Controls.Add(Me.tvwFilter)
        Me.pnl_bgr_leftbottom.Location = New System.Drawing.Point(12, 39)
        Me.pnl_bgr_leftbottom.Name = "pnl_bgr_leftbottom"
        Me.pnl_bgr_leftbottom.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_left
        Me.pnl_bgr_leftbottom.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_leftbottom.Size = New System.Drawing.Size(173, 353)
        Me.pnl_bgr_leftbottom.TabIndex = 78
        '
        'tvwFilter
        '
        Me.tvwFilter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwFilter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwFilter.Location = New System.Drawing.Point(3, 3)
        Me.tvwFilter.Name = "tvwFilter"
        Me.tvwFilter.Size = New System.Drawing.Size(167, 347)
        Me.tvwFilter.TabIndex = 79
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "iphone")
        Me.ImageList2.Images.SetKeyName(1, "FolderClose")
        Me.ImageList2.Images.SetKeyName(2, "FolderOpen")
        Me.ImageList2.Images.SetKeyName(3, "files")
        '
        'btn_export2excel
        '
        Me.btn_export2excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_export2excel.BackColor = System.Drawing.Color.Transparent
        Me.btn_export2excel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_export2excel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export2excel.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_export2excel.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_export2excel.LabelText = "汇出到Excel"
        Me.btn_export2excel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_export2excel.LabelTextColor = System.Drawing.Color.White
        Me.btn_export2excel.Location = New System.Drawing.Point(463, 415)
        Me.btn_export2excel.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btn_export2excel.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btn_export2excel.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btn_export2excel.Name = "btn_export2excel"
        Me.btn_export2excel.ndAutoSize = True
        Me.btn_export2excel.ndGuiPositionData = "0,0,0,0"
        Me.btn_export2excel.Size = New System.Drawing.Size(118, 34)
        Me.btn_export2excel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_export2excel.TabIndex = 79
        Me.btn_export2excel.TabStop = False
        '
        'CallHistoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(714, 461)
        Me.Controls.Add(Me.btn_export2excel)
        Me.Controls.Add(Me.pnl_bgr_leftbottom)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.btn_export2txt)
        Me.Controls.Add(Me.btn_delete)
        Me.Controls.Add(Me.btn_update)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "CallHistoryForm"
        Me.ndGuiBackground = Global.selmevio.brireRo.My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_export2txt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr.ResumeLayout(False)
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        Me.pnl_bgr_leftbottom.ResumeLayout(False)
        CType(Me.btn_export2excel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Duration As System.Windows.Forms.Label
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents 序号 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_update As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_export2txt As selmevio.brataNo.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr_leftbottom As selmevio.brataNo.ndPanel
    Friend WithEvents tvwFilter As System.Windows.Forms.TreeView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btn_export2excel As selmevio.brataNo.ndPictureButton
End Class
