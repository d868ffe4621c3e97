<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoreForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RestoreForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lvwCustom = New System.Windows.Forms.ListView()
        Me.lvwDefault = New System.Windows.Forms.ListView()
        Me.lvwList = New System.Windows.Forms.ListView()
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.btnCancelCommand = New System.Windows.Forms.Button()
        Me.lblSingleProgress = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnReSelect = New System.Windows.Forms.Button()
        Me.btnSelectNone = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        Me.btnExit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnStart = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlProgress.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_right.SuspendLayout()
        Me.pnl_bgr.SuspendLayout()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "2. 自定义备份项目："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 12)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "1. 常用备份项目："
        '
        'lvwCustom
        '
        Me.lvwCustom.Location = New System.Drawing.Point(34, 197)
        Me.lvwCustom.Name = "lvwCustom"
        Me.lvwCustom.Size = New System.Drawing.Size(369, 128)
        Me.lvwCustom.TabIndex = 28
        Me.lvwCustom.UseCompatibleStateImageBehavior = False
        '
        'lvwDefault
        '
        Me.lvwDefault.Location = New System.Drawing.Point(34, 27)
        Me.lvwDefault.Name = "lvwDefault"
        Me.lvwDefault.Size = New System.Drawing.Size(369, 143)
        Me.lvwDefault.TabIndex = 29
        Me.lvwDefault.UseCompatibleStateImageBehavior = False
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwList.Location = New System.Drawing.Point(3, 3)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(139, 332)
        Me.lvwList.TabIndex = 32
        Me.lvwList.UseCompatibleStateImageBehavior = False
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImage = CType(resources.GetObject("pnlProgress.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.btnCancelCommand)
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Location = New System.Drawing.Point(800, 10)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(342, 184)
        Me.pnlProgress.TabIndex = 33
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.ToolStripMenuItem1, Me.mnuDel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 54)
        '
        'mnuOpen
        '
        Me.mnuOpen.Image = My.Resources.Resources.connected
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(162, 22)
        Me.mnuOpen.Text = "打开备份目录(&O)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        '
        'mnuDel
        '
        Me.mnuDel.Image = My.Resources.Resources.del
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Size = New System.Drawing.Size(162, 22)
        Me.mnuDel.Text = "删除(&D)"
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
        Me.btn_close.Location = New System.Drawing.Point(571, 4)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 25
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
        Me.btn_minimize.Location = New System.Drawing.Point(552, 4)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 24
        Me.btn_minimize.TabStop = False
        '
        'btnReSelect
        '
        Me.btnReSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnReSelect.FlatAppearance.BorderSize = 0
        Me.btnReSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReSelect.Image = My.Resources.Resources.DisSelect
        Me.btnReSelect.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnReSelect.Location = New System.Drawing.Point(344, 173)
        Me.btnReSelect.Name = "btnReSelect"
        Me.btnReSelect.Size = New System.Drawing.Size(59, 22)
        Me.btnReSelect.TabIndex = 36
        Me.btnReSelect.Text = "反选"
        Me.btnReSelect.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnReSelect.UseVisualStyleBackColor = False
        '
        'btnSelectNone
        '
        Me.btnSelectNone.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectNone.FlatAppearance.BorderSize = 0
        Me.btnSelectNone.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectNone.Image = My.Resources.Resources.Remove
        Me.btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectNone.Location = New System.Drawing.Point(279, 173)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectNone.TabIndex = 35
        Me.btnSelectNone.Text = "不选"
        Me.btnSelectNone.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectNone.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Image = My.Resources.Resources.SelectAll
        Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectAll.Location = New System.Drawing.Point(214, 173)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectAll.TabIndex = 34
        Me.btnSelectAll.Text = "全选"
        Me.btnSelectAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.Label4)
        Me.pnl_bgr_right.Controls.Add(Me.lvwDefault)
        Me.pnl_bgr_right.Controls.Add(Me.btnReSelect)
        Me.pnl_bgr_right.Controls.Add(Me.lvwCustom)
        Me.pnl_bgr_right.Controls.Add(Me.btnSelectNone)
        Me.pnl_bgr_right.Controls.Add(Me.Label1)
        Me.pnl_bgr_right.Controls.Add(Me.btnSelectAll)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(164, 41)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(421, 339)
        Me.pnl_bgr_right.TabIndex = 48
        '
        'pnl_bgr
        '
        Me.pnl_bgr.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.lvwList)
        Me.pnl_bgr.Location = New System.Drawing.Point(12, 41)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(146, 339)
        Me.pnl_bgr.TabIndex = 49
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.Image = My.Resources.Resources.button
        Me.btnExit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.LabelText = "离开"
        Me.btnExit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.LabelTextColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(467, 406)
        Me.btnExit.MouseDownImage = My.Resources.Resources.button_d
        Me.btnExit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnExit.MouseLeaveImage = My.Resources.Resources.button
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ndAutoSize = True
        Me.btnExit.ndGuiPositionData = "0,0,0,0"
        Me.btnExit.Size = New System.Drawing.Size(118, 34)
        Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnExit.TabIndex = 53
        Me.btnExit.TabStop = False
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnStart.Image = My.Resources.Resources.button
        Me.btnStart.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnStart.LabelText = "开始还原"
        Me.btnStart.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStart.LabelTextColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(343, 406)
        Me.btnStart.MouseDownImage = My.Resources.Resources.button_d
        Me.btnStart.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnStart.MouseLeaveImage = My.Resources.Resources.button
        Me.btnStart.Name = "btnStart"
        Me.btnStart.ndAutoSize = True
        Me.btnStart.ndGuiPositionData = "0,0,0,0"
        Me.btnStart.Size = New System.Drawing.Size(118, 34)
        Me.btnStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnStart.TabIndex = 52
        Me.btnStart.TabStop = False
        '
        'RestoreForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(598, 452)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "RestoreForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        Me.pnl_bgr.ResumeLayout(False)
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvwCustom As System.Windows.Forms.ListView
    Friend WithEvents lvwDefault As System.Windows.Forms.ListView
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents btnCancelCommand As System.Windows.Forms.Button
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
    Friend WithEvents btnExit As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnStart As selmevio.brataNo.ndPictureButton
End Class
