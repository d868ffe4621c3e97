<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppFormEx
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppFormEx))
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPanel1 = New selmevio.brataNo.ndPanel(Me.components)
        Me.lvwList = New System.Windows.Forms.ListView
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.txt_Description = New System.Windows.Forms.TextBox
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        Me.wbWebSite = New System.Windows.Forms.WebBrowser
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.lblSingleProgress = New System.Windows.Forms.Label
        Me.pgbSingle = New System.Windows.Forms.ProgressBar
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_exit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPanel2 = New selmevio.brataNo.ndPanel(Me.components)
        Me.btn_CheckUpdate = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NdPanel1.SuspendLayout()
        Me.pnl_bgr_right.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr.SuspendLayout()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProgress.SuspendLayout()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NdPanel2.SuspendLayout()
        CType(Me.btn_CheckUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.btn_close.Location = New System.Drawing.Point(928, 5)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 7
        Me.btn_close.TabStop = False
        '
        'btn_minimize
        '
        Me.btn_minimize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_minimize.BackColor = System.Drawing.Color.Transparent
        Me.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_minimize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.Image = My.Resources.Resources.minimize
        Me.btn_minimize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.LabelText = ""
        Me.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_minimize.LabelTextColor = System.Drawing.Color.White
        Me.btn_minimize.Location = New System.Drawing.Point(886, 5)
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
        'NdPanel1
        '
        Me.NdPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NdPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel1.Controls.Add(Me.lvwList)
        Me.NdPanel1.Location = New System.Drawing.Point(10, 33)
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.NdPanel1.ndGuiPositionData = "4,4,4,4"
        Me.NdPanel1.Size = New System.Drawing.Size(313, 401)
        Me.NdPanel1.TabIndex = 9
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwList.Location = New System.Drawing.Point(2, 1)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(309, 397)
        Me.lvwList.TabIndex = 0
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.txt_Description)
        Me.pnl_bgr_right.Controls.Add(Me.picIcon)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(0, 0)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(313, 99)
        Me.pnl_bgr_right.TabIndex = 8
        '
        'txt_Description
        '
        Me.txt_Description.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Description.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.txt_Description.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Description.Location = New System.Drawing.Point(82, 12)
        Me.txt_Description.Multiline = True
        Me.txt_Description.Name = "txt_Description"
        Me.txt_Description.ReadOnly = True
        Me.txt_Description.Size = New System.Drawing.Size(218, 75)
        Me.txt_Description.TabIndex = 0
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Location = New System.Drawing.Point(12, 19)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(60, 60)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 27
        Me.picIcon.TabStop = False
        '
        'pnl_bgr
        '
        Me.pnl_bgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.wbWebSite)
        Me.pnl_bgr.Location = New System.Drawing.Point(327, 33)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(616, 546)
        Me.pnl_bgr.TabIndex = 42
        '
        'wbWebSite
        '
        Me.wbWebSite.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbWebSite.Location = New System.Drawing.Point(2, 2)
        Me.wbWebSite.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbWebSite.Name = "wbWebSite"
        Me.wbWebSite.Size = New System.Drawing.Size(612, 542)
        Me.wbWebSite.TabIndex = 26
        Me.wbWebSite.Url = New System.Uri("", System.UriKind.Relative)
        '
        'btn_delete
        '
        Me.btn_delete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.btn_delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.Image = My.Resources.Resources.button
        Me.btn_delete.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.LabelText = "卸载"
        Me.btn_delete.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_delete.LabelTextColor = System.Drawing.Color.White
        Me.btn_delete.Location = New System.Drawing.Point(192, 104)
        Me.btn_delete.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_delete.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_delete.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 44
        Me.btn_delete.TabStop = False
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.Resources.button
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = "添加新程序"
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(74, 104)
        Me.btn_add.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_add.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_add.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(118, 34)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 43
        Me.btn_add.TabStop = False
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImage = CType(resources.GetObject("pnlProgress.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Location = New System.Drawing.Point(353, 238)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(342, 184)
        Me.pnlProgress.TabIndex = 45
        '
        'lblSingleProgress
        '
        Me.lblSingleProgress.AutoSize = True
        Me.lblSingleProgress.ForeColor = System.Drawing.Color.White
        Me.lblSingleProgress.Location = New System.Drawing.Point(12, 63)
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.lblSingleProgress.Size = New System.Drawing.Size(53, 12)
        Me.lblSingleProgress.TabIndex = 0
        Me.lblSingleProgress.Text = "传送进度"
        '
        'pgbSingle
        '
        Me.pgbSingle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbSingle.BackColor = System.Drawing.Color.White
        Me.pgbSingle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.pgbSingle.Location = New System.Drawing.Point(14, 82)
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Size = New System.Drawing.Size(310, 15)
        Me.pgbSingle.TabIndex = 1
        '
        'btn_maximize
        '
        Me.btn_maximize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_maximize.BackColor = System.Drawing.Color.Transparent
        Me.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_maximize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.Image = My.Resources.Resources.maximize
        Me.btn_maximize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.LabelText = ""
        Me.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_maximize.LabelTextColor = System.Drawing.Color.White
        Me.btn_maximize.Location = New System.Drawing.Point(907, 5)
        Me.btn_maximize.MouseDownImage = My.Resources.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = My.Resources.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = My.Resources.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 46
        Me.btn_maximize.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow.gif")
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_exit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.Image = My.Resources.Resources.button
        Me.btn_exit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.LabelText = "关闭"
        Me.btn_exit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_exit.LabelTextColor = System.Drawing.Color.White
        Me.btn_exit.Location = New System.Drawing.Point(828, 599)
        Me.btn_exit.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_exit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_exit.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.ndAutoSize = True
        Me.btn_exit.ndGuiPositionData = "0,0,0,0"
        Me.btn_exit.Size = New System.Drawing.Size(118, 34)
        Me.btn_exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_exit.TabIndex = 47
        Me.btn_exit.TabStop = False
        '
        'NdPanel2
        '
        Me.NdPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NdPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel2.Controls.Add(Me.btn_delete)
        Me.NdPanel2.Controls.Add(Me.btn_add)
        Me.NdPanel2.Controls.Add(Me.pnl_bgr_right)
        Me.NdPanel2.Location = New System.Drawing.Point(10, 437)
        Me.NdPanel2.Name = "NdPanel2"
        Me.NdPanel2.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.NdPanel2.ndGuiPositionData = "4,4,4,4"
        Me.NdPanel2.Size = New System.Drawing.Size(313, 142)
        Me.NdPanel2.TabIndex = 48
        '
        'btn_CheckUpdate
        '
        Me.btn_CheckUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.btn_CheckUpdate.BackColor = System.Drawing.Color.Transparent
        Me.btn_CheckUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_CheckUpdate.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_CheckUpdate.Image = My.Resources.Resources.button
        Me.btn_CheckUpdate.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_CheckUpdate.LabelText = "检查程序更新"
        Me.btn_CheckUpdate.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_CheckUpdate.LabelTextColor = System.Drawing.Color.White
        Me.btn_CheckUpdate.Location = New System.Drawing.Point(704, 599)
        Me.btn_CheckUpdate.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_CheckUpdate.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_CheckUpdate.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_CheckUpdate.Name = "btn_CheckUpdate"
        Me.btn_CheckUpdate.ndAutoSize = True
        Me.btn_CheckUpdate.ndGuiPositionData = "0,0,0,0"
        Me.btn_CheckUpdate.Size = New System.Drawing.Size(118, 34)
        Me.btn_CheckUpdate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_CheckUpdate.TabIndex = 49
        Me.btn_CheckUpdate.TabStop = False
        '
        'AppFormEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(952, 645)
        Me.Controls.Add(Me.btn_CheckUpdate)
        Me.Controls.Add(Me.NdPanel2)
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.NdPanel1)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "AppFormEx"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NdPanel1.ResumeLayout(False)
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr.ResumeLayout(False)
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NdPanel2.ResumeLayout(False)
        Me.NdPanel2.PerformLayout()
        CType(Me.btn_CheckUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents NdPanel1 As selmevio.brataNo.ndPanel
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents txt_Description As System.Windows.Forms.TextBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
    Friend WithEvents wbWebSite As System.Windows.Forms.WebBrowser
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_exit As selmevio.brataNo.ndPictureButton
    Friend WithEvents NdPanel2 As selmevio.brataNo.ndPanel
    Friend WithEvents btn_CheckUpdate As selmevio.brataNo.ndPictureButton
End Class
