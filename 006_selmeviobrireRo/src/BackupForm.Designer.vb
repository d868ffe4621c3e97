<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupForm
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

    '注意 : 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupForm))
        Me.lvwDefault = New System.Windows.Forms.ListView()
        Me.lvwCustom = New System.Windows.Forms.ListView()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.btnCancelCommand = New System.Windows.Forms.Button()
        Me.lblSingleProgress = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txt_Title = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnReSelect = New System.Windows.Forms.Button()
        Me.btnSelectNone = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.btnStart = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnExit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlProgress.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_right.SuspendLayout()
        CType(Me.btnStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwDefault
        '
        Me.lvwDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDefault.Location = New System.Drawing.Point(35, 29)
        Me.lvwDefault.Name = "lvwDefault"
        Me.lvwDefault.Size = New System.Drawing.Size(477, 142)
        Me.lvwDefault.TabIndex = 1
        Me.lvwDefault.UseCompatibleStateImageBehavior = False
        '
        'lvwCustom
        '
        Me.lvwCustom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCustom.Location = New System.Drawing.Point(35, 199)
        Me.lvwCustom.Name = "lvwCustom"
        Me.lvwCustom.Size = New System.Drawing.Size(477, 111)
        Me.lvwCustom.TabIndex = 3
        Me.lvwCustom.UseCompatibleStateImageBehavior = False
        '
        'btn_remove
        '
        Me.btn_remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btn_remove.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.Image = Global.selmevio.brireRo.My.Resources.Resources.delete1
        Me.btn_remove.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_remove.Location = New System.Drawing.Point(453, 314)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(59, 22)
        Me.btn_remove.TabIndex = 5
        Me.btn_remove.Text = "移除"
        Me.btn_remove.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.FlatAppearance.BorderSize = 0
        Me.btn_add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btn_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add.Image = Global.selmevio.brireRo.My.Resources.Resources.AddNew
        Me.btn_add.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_add.Location = New System.Drawing.Point(388, 314)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(59, 22)
        Me.btn_add.TabIndex = 4
        Me.btn_add.Text = "添加"
        Me.btn_add.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_add.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1. 常用备份项目："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "2. 自定义备份项目："
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImage = CType(resources.GetObject("pnlProgress.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.btnCancelCommand)
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Location = New System.Drawing.Point(800, 200)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(342, 184)
        Me.pnlProgress.TabIndex = 9
        '
        'btnCancelCommand
        '
        Me.btnCancelCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelCommand.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelCommand.Location = New System.Drawing.Point(261, 103)
        Me.btnCancelCommand.Name = "btnCancelCommand"
        Me.btnCancelCommand.Size = New System.Drawing.Size(63, 21)
        Me.btnCancelCommand.TabIndex = 3
        Me.btnCancelCommand.Text = "放弃"
        Me.btnCancelCommand.UseVisualStyleBackColor = False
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
        'pnlSave
        '
        Me.pnlSave.BackColor = System.Drawing.Color.Transparent
        Me.pnlSave.BackgroundImage = CType(resources.GetObject("pnlSave.BackgroundImage"), System.Drawing.Image)
        Me.pnlSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSave.Controls.Add(Me.btnOK)
        Me.pnlSave.Controls.Add(Me.txt_Title)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Controls.Add(Me.Label2)
        Me.pnlSave.Location = New System.Drawing.Point(800, 10)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(342, 184)
        Me.pnlSave.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Location = New System.Drawing.Point(182, 105)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 21)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "确认"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txt_Title
        '
        Me.txt_Title.Location = New System.Drawing.Point(80, 70)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(234, 21)
        Me.txt_Title.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Location = New System.Drawing.Point(251, 105)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(63, 21)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "放弃"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(21, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "目录名称"
        '
        'btnReSelect
        '
        Me.btnReSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnReSelect.FlatAppearance.BorderSize = 0
        Me.btnReSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReSelect.Image = Global.selmevio.brireRo.My.Resources.Resources.DisSelect
        Me.btnReSelect.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnReSelect.Location = New System.Drawing.Point(453, 173)
        Me.btnReSelect.Name = "btnReSelect"
        Me.btnReSelect.Size = New System.Drawing.Size(59, 22)
        Me.btnReSelect.TabIndex = 17
        Me.btnReSelect.Text = "反选"
        Me.btnReSelect.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnReSelect.UseVisualStyleBackColor = False
        '
        'btnSelectNone
        '
        Me.btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectNone.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectNone.FlatAppearance.BorderSize = 0
        Me.btnSelectNone.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectNone.Image = Global.selmevio.brireRo.My.Resources.Resources.Remove
        Me.btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectNone.Location = New System.Drawing.Point(388, 173)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectNone.TabIndex = 16
        Me.btnSelectNone.Text = "不选"
        Me.btnSelectNone.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectNone.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Image = Global.selmevio.brireRo.My.Resources.Resources.SelectAll
        Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectAll.Location = New System.Drawing.Point(323, 173)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectAll.TabIndex = 15
        Me.btnSelectAll.Text = "全选"
        Me.btnSelectAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectAll.UseVisualStyleBackColor = False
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
        Me.btn_close.Location = New System.Drawing.Point(527, 4)
        Me.btn_close.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 14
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
        Me.btn_minimize.Location = New System.Drawing.Point(508, 4)
        Me.btn_minimize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 13
        Me.btn_minimize.TabStop = False
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_right.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.lvwDefault)
        Me.pnl_bgr_right.Controls.Add(Me.lvwCustom)
        Me.pnl_bgr_right.Controls.Add(Me.btn_add)
        Me.pnl_bgr_right.Controls.Add(Me.btnReSelect)
        Me.pnl_bgr_right.Controls.Add(Me.btn_remove)
        Me.pnl_bgr_right.Controls.Add(Me.btnSelectNone)
        Me.pnl_bgr_right.Controls.Add(Me.Label4)
        Me.pnl_bgr_right.Controls.Add(Me.btnSelectAll)
        Me.pnl_bgr_right.Controls.Add(Me.Label1)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(12, 38)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(530, 340)
        Me.pnl_bgr_right.TabIndex = 49
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnStart.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnStart.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnStart.LabelText = "开始备份"
        Me.btnStart.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStart.LabelTextColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(304, 401)
        Me.btnStart.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btnStart.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btnStart.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnStart.Name = "btnStart"
        Me.btnStart.ndAutoSize = True
        Me.btnStart.ndGuiPositionData = "0,0,0,0"
        Me.btnStart.Size = New System.Drawing.Size(118, 34)
        Me.btnStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnStart.TabIndex = 50
        Me.btnStart.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnExit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.LabelText = "离开"
        Me.btnExit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.LabelTextColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(428, 401)
        Me.btnExit.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.btnExit.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.btnExit.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ndAutoSize = True
        Me.btnExit.ndGuiPositionData = "0,0,0,0"
        Me.btnExit.Size = New System.Drawing.Size(118, 34)
        Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnExit.TabIndex = 51
        Me.btnExit.TabStop = False
        '
        'BackupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(554, 447)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.pnlSave)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "BackupForm"
        Me.ndGuiBackground = Global.selmevio.brireRo.My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.pnlSave.PerformLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        CType(Me.btnStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwDefault As System.Windows.Forms.ListView
    Friend WithEvents lvwCustom As System.Windows.Forms.ListView
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents btnCancelCommand As System.Windows.Forms.Button
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents btnStart As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnExit As selmevio.brataNo.ndPictureButton

End Class
