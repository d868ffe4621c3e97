<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoDownForm
    Inherits selmevio.brataNo.GuiBaseForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StepPanel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.StepPanel2 = New System.Windows.Forms.Panel
        Me.btnReSelect = New System.Windows.Forms.Button
        Me.btnSelectNone = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.PanelPictureStatus = New System.Windows.Forms.Panel
        Me.lblPictureStatus = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.StepPanel3 = New System.Windows.Forms.Panel
        Me.chkOnlyDelete = New System.Windows.Forms.CheckBox
        Me.chkUseOwnName = New System.Windows.Forms.CheckBox
        Me.chkDelPic = New System.Windows.Forms.CheckBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtPicSavePath = New System.Windows.Forms.TextBox
        Me.txtPicName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.StepPanel4 = New System.Windows.Forms.Panel
        Me.lblTotalProgress = New System.Windows.Forms.Label
        Me.lblSingleProgress = New System.Windows.Forms.Label
        Me.pgbTotal = New System.Windows.Forms.ProgressBar
        Me.pgbSingle = New System.Windows.Forms.ProgressBar
        Me.txtPicName2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPicSavePath2 = New System.Windows.Forms.TextBox
        Me.picView = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.StepPanel5 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblResult = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPictureBox1 = New selmevio.brataNo.ndPictureBox(Me.components)
        Me.btnExit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnNext = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnBefore = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnFinish = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.StepPanel1.SuspendLayout()
        Me.StepPanel2.SuspendLayout()
        Me.PanelPictureStatus.SuspendLayout()
        Me.StepPanel3.SuspendLayout()
        Me.StepPanel4.SuspendLayout()
        CType(Me.picView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StepPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NdPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StepPanel1
        '
        Me.StepPanel1.BackColor = System.Drawing.Color.White
        Me.StepPanel1.Controls.Add(Me.Label3)
        Me.StepPanel1.Controls.Add(Me.Label2)
        Me.StepPanel1.Location = New System.Drawing.Point(94, 102)
        Me.StepPanel1.Name = "StepPanel1"
        Me.StepPanel1.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 228)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(389, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "请将您的 iPhone 连接到您的计算机，准备好之后请按 [下一步] 继续。"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(429, 153)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "如果您同我一样正在使用 Windows 2003，您或许会发现在 Windows 2003 中无法使用系统的相机向导将 iPhone 的" & _
            "照片导入。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "不过现在，这个小工具可以帮助您在 Windows 2003 中从 Apple iP" & _
            "hone 中下载照片到您的电脑。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "当然，在其他 Windows 系统中这个工具同样有效。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Enjoy it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'StepPanel2
        '
        Me.StepPanel2.BackColor = System.Drawing.Color.White
        Me.StepPanel2.Controls.Add(Me.btnReSelect)
        Me.StepPanel2.Controls.Add(Me.btnSelectNone)
        Me.StepPanel2.Controls.Add(Me.btnSelectAll)
        Me.StepPanel2.Controls.Add(Me.PanelPictureStatus)
        Me.StepPanel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.StepPanel2.Location = New System.Drawing.Point(532, 102)
        Me.StepPanel2.Name = "StepPanel2"
        Me.StepPanel2.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel2.TabIndex = 7
        '
        'btnReSelect
        '
        Me.btnReSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnReSelect.FlatAppearance.BorderSize = 0
        Me.btnReSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnReSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReSelect.Image = My.Resources.Resources.DisSelect
        Me.btnReSelect.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnReSelect.Location = New System.Drawing.Point(376, 195)
        Me.btnReSelect.Name = "btnReSelect"
        Me.btnReSelect.Size = New System.Drawing.Size(59, 22)
        Me.btnReSelect.TabIndex = 14
        Me.btnReSelect.Text = "反选"
        Me.btnReSelect.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnReSelect.UseVisualStyleBackColor = False
        '
        'btnSelectNone
        '
        Me.btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectNone.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectNone.FlatAppearance.BorderSize = 0
        Me.btnSelectNone.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectNone.Image = My.Resources.Resources.Remove
        Me.btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectNone.Location = New System.Drawing.Point(311, 195)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectNone.TabIndex = 13
        Me.btnSelectNone.Text = "不选"
        Me.btnSelectNone.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectNone.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Image = My.Resources.Resources.SelectAll
        Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectAll.Location = New System.Drawing.Point(246, 195)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(59, 22)
        Me.btnSelectAll.TabIndex = 12
        Me.btnSelectAll.Text = "全选"
        Me.btnSelectAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'PanelPictureStatus
        '
        Me.PanelPictureStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPictureStatus.BackColor = System.Drawing.SystemColors.Info
        Me.PanelPictureStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPictureStatus.Controls.Add(Me.lblPictureStatus)
        Me.PanelPictureStatus.Location = New System.Drawing.Point(0, 220)
        Me.PanelPictureStatus.Name = "PanelPictureStatus"
        Me.PanelPictureStatus.Size = New System.Drawing.Size(435, 23)
        Me.PanelPictureStatus.TabIndex = 1
        '
        'lblPictureStatus
        '
        Me.lblPictureStatus.AutoSize = True
        Me.lblPictureStatus.Location = New System.Drawing.Point(3, 4)
        Me.lblPictureStatus.Name = "lblPictureStatus"
        Me.lblPictureStatus.Size = New System.Drawing.Size(0, 12)
        Me.lblPictureStatus.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.SystemColors.Info
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(435, 193)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'StepPanel3
        '
        Me.StepPanel3.BackColor = System.Drawing.Color.White
        Me.StepPanel3.Controls.Add(Me.chkOnlyDelete)
        Me.StepPanel3.Controls.Add(Me.chkUseOwnName)
        Me.StepPanel3.Controls.Add(Me.chkDelPic)
        Me.StepPanel3.Controls.Add(Me.btnBrowse)
        Me.StepPanel3.Controls.Add(Me.txtPicSavePath)
        Me.StepPanel3.Controls.Add(Me.txtPicName)
        Me.StepPanel3.Controls.Add(Me.Label4)
        Me.StepPanel3.Controls.Add(Me.Label1)
        Me.StepPanel3.Location = New System.Drawing.Point(94, 348)
        Me.StepPanel3.Name = "StepPanel3"
        Me.StepPanel3.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel3.TabIndex = 8
        '
        'chkOnlyDelete
        '
        Me.chkOnlyDelete.AutoSize = True
        Me.chkOnlyDelete.Location = New System.Drawing.Point(29, 207)
        Me.chkOnlyDelete.Name = "chkOnlyDelete"
        Me.chkOnlyDelete.Size = New System.Drawing.Size(216, 16)
        Me.chkOnlyDelete.TabIndex = 10
        Me.chkOnlyDelete.Text = "只删除 iPhone 上的照片，而不下载"
        Me.chkOnlyDelete.UseVisualStyleBackColor = True
        '
        'chkUseOwnName
        '
        Me.chkUseOwnName.AutoSize = True
        Me.chkUseOwnName.Checked = True
        Me.chkUseOwnName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseOwnName.Location = New System.Drawing.Point(29, 153)
        Me.chkUseOwnName.Name = "chkUseOwnName"
        Me.chkUseOwnName.Size = New System.Drawing.Size(180, 16)
        Me.chkUseOwnName.TabIndex = 9
        Me.chkUseOwnName.Text = "使用 iPhone 原始的照片名称"
        Me.chkUseOwnName.UseVisualStyleBackColor = True
        '
        'chkDelPic
        '
        Me.chkDelPic.AutoSize = True
        Me.chkDelPic.Location = New System.Drawing.Point(29, 180)
        Me.chkDelPic.Name = "chkDelPic"
        Me.chkDelPic.Size = New System.Drawing.Size(180, 16)
        Me.chkDelPic.TabIndex = 8
        Me.chkDelPic.Text = "下载照片之后从 iPhone 删除"
        Me.chkDelPic.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnBrowse.Location = New System.Drawing.Point(344, 114)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(78, 23)
        Me.btnBrowse.TabIndex = 7
        Me.btnBrowse.Text = "浏览(&R)..."
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtPicSavePath
        '
        Me.txtPicSavePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPicSavePath.Location = New System.Drawing.Point(29, 116)
        Me.txtPicSavePath.Name = "txtPicSavePath"
        Me.txtPicSavePath.Size = New System.Drawing.Size(309, 21)
        Me.txtPicSavePath.TabIndex = 3
        '
        'txtPicName
        '
        Me.txtPicName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPicName.Location = New System.Drawing.Point(29, 49)
        Me.txtPicName.Name = "txtPicName"
        Me.txtPicName.Size = New System.Drawing.Size(309, 21)
        Me.txtPicName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "2. 选择要储存这组照片的位置："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. 为这组照片输入名称："
        '
        'StepPanel4
        '
        Me.StepPanel4.BackColor = System.Drawing.Color.White
        Me.StepPanel4.Controls.Add(Me.lblTotalProgress)
        Me.StepPanel4.Controls.Add(Me.lblSingleProgress)
        Me.StepPanel4.Controls.Add(Me.pgbTotal)
        Me.StepPanel4.Controls.Add(Me.pgbSingle)
        Me.StepPanel4.Controls.Add(Me.txtPicName2)
        Me.StepPanel4.Controls.Add(Me.Label6)
        Me.StepPanel4.Controls.Add(Me.txtPicSavePath2)
        Me.StepPanel4.Controls.Add(Me.picView)
        Me.StepPanel4.Controls.Add(Me.Label5)
        Me.StepPanel4.Location = New System.Drawing.Point(532, 348)
        Me.StepPanel4.Name = "StepPanel4"
        Me.StepPanel4.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel4.TabIndex = 9
        '
        'lblTotalProgress
        '
        Me.lblTotalProgress.AutoSize = True
        Me.lblTotalProgress.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTotalProgress.Location = New System.Drawing.Point(0, 181)
        Me.lblTotalProgress.Name = "lblTotalProgress"
        Me.lblTotalProgress.Size = New System.Drawing.Size(57, 12)
        Me.lblTotalProgress.TabIndex = 8
        Me.lblTotalProgress.Text = "总体进度"
        '
        'lblSingleProgress
        '
        Me.lblSingleProgress.AutoSize = True
        Me.lblSingleProgress.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblSingleProgress.Location = New System.Drawing.Point(0, 131)
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.lblSingleProgress.Size = New System.Drawing.Size(57, 12)
        Me.lblSingleProgress.TabIndex = 8
        Me.lblSingleProgress.Text = "图片进度"
        '
        'pgbTotal
        '
        Me.pgbTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbTotal.BackColor = System.Drawing.Color.White
        Me.pgbTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.pgbTotal.Location = New System.Drawing.Point(2, 197)
        Me.pgbTotal.Name = "pgbTotal"
        Me.pgbTotal.Size = New System.Drawing.Size(216, 21)
        Me.pgbTotal.TabIndex = 7
        '
        'pgbSingle
        '
        Me.pgbSingle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbSingle.BackColor = System.Drawing.Color.White
        Me.pgbSingle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.pgbSingle.Location = New System.Drawing.Point(2, 148)
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Size = New System.Drawing.Size(216, 21)
        Me.pgbSingle.TabIndex = 6
        '
        'txtPicName2
        '
        Me.txtPicName2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPicName2.BackColor = System.Drawing.SystemColors.Info
        Me.txtPicName2.Location = New System.Drawing.Point(2, 87)
        Me.txtPicName2.Name = "txtPicName2"
        Me.txtPicName2.Size = New System.Drawing.Size(216, 21)
        Me.txtPicName2.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "照片："
        '
        'txtPicSavePath2
        '
        Me.txtPicSavePath2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPicSavePath2.BackColor = System.Drawing.SystemColors.Info
        Me.txtPicSavePath2.Location = New System.Drawing.Point(2, 37)
        Me.txtPicSavePath2.Name = "txtPicSavePath2"
        Me.txtPicSavePath2.Size = New System.Drawing.Size(216, 21)
        Me.txtPicSavePath2.TabIndex = 3
        '
        'picView
        '
        Me.picView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picView.Location = New System.Drawing.Point(240, 3)
        Me.picView.Name = "picView"
        Me.picView.Size = New System.Drawing.Size(194, 237)
        Me.picView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picView.TabIndex = 2
        Me.picView.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "位置："
        '
        'StepPanel5
        '
        Me.StepPanel5.BackColor = System.Drawing.Color.White
        Me.StepPanel5.Controls.Add(Me.Label9)
        Me.StepPanel5.Controls.Add(Me.lblResult)
        Me.StepPanel5.Controls.Add(Me.Label11)
        Me.StepPanel5.Location = New System.Drawing.Point(94, 594)
        Me.StepPanel5.Name = "StepPanel5"
        Me.StepPanel5.Size = New System.Drawing.Size(435, 140)
        Me.StepPanel5.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(281, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "请按 [完成] 来关闭这个向导，然后查看您的照片。"
        '
        'lblResult
        '
        Me.lblResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResult.Location = New System.Drawing.Point(3, 65)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(429, 38)
        Me.lblResult.TabIndex = 1
        Me.lblResult.Text = "已经下载 N 张照片。"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(248, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "照片从 Apple iPhone 中下载完成"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.White
        Me.lblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(91, 70)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(42, 16)
        Me.lblTitle.TabIndex = 21
        Me.lblTitle.Text = "标题"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(17, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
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
        Me.btn_close.Location = New System.Drawing.Point(963, 3)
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
        Me.btn_minimize.Location = New System.Drawing.Point(944, 3)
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
        'NdPictureBox1
        '
        Me.NdPictureBox1.BackgroundImage = My.Resources.Resources.bgr_left
        Me.NdPictureBox1.ErrorImage = Nothing
        Me.NdPictureBox1.Location = New System.Drawing.Point(11, 39)
        Me.NdPictureBox1.Name = "NdPictureBox1"
        Me.NdPictureBox1.ndGuiPositionData = "4,4,4,4"
        Me.NdPictureBox1.Size = New System.Drawing.Size(550, 313)
        Me.NdPictureBox1.TabIndex = 26
        Me.NdPictureBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.Image = My.Resources.Resources.button
        Me.btnExit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExit.LabelText = "取消"
        Me.btnExit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.LabelTextColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(863, 707)
        Me.btnExit.MouseDownImage = My.Resources.Resources.button_d
        Me.btnExit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnExit.MouseLeaveImage = My.Resources.Resources.button
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ndAutoSize = True
        Me.btnExit.ndGuiPositionData = "0,0,0,0"
        Me.btnExit.Size = New System.Drawing.Size(118, 34)
        Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnExit.TabIndex = 43
        Me.btnExit.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnNext.Image = My.Resources.Resources.button
        Me.btnNext.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnNext.LabelText = "下一步(&N) >"
        Me.btnNext.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNext.LabelTextColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(739, 707)
        Me.btnNext.MouseDownImage = My.Resources.Resources.button_d
        Me.btnNext.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnNext.MouseLeaveImage = My.Resources.Resources.button
        Me.btnNext.Name = "btnNext"
        Me.btnNext.ndAutoSize = True
        Me.btnNext.ndGuiPositionData = "0,0,0,0"
        Me.btnNext.Size = New System.Drawing.Size(118, 34)
        Me.btnNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnNext.TabIndex = 42
        Me.btnNext.TabStop = False
        '
        'btnBefore
        '
        Me.btnBefore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBefore.BackColor = System.Drawing.Color.Transparent
        Me.btnBefore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBefore.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnBefore.Image = My.Resources.Resources.button
        Me.btnBefore.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnBefore.LabelText = "< 上一步(&B)"
        Me.btnBefore.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnBefore.LabelTextColor = System.Drawing.Color.White
        Me.btnBefore.Location = New System.Drawing.Point(615, 707)
        Me.btnBefore.MouseDownImage = My.Resources.Resources.button_d
        Me.btnBefore.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnBefore.MouseLeaveImage = My.Resources.Resources.button
        Me.btnBefore.Name = "btnBefore"
        Me.btnBefore.ndAutoSize = True
        Me.btnBefore.ndGuiPositionData = "0,0,0,0"
        Me.btnBefore.Size = New System.Drawing.Size(118, 34)
        Me.btnBefore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnBefore.TabIndex = 41
        Me.btnBefore.TabStop = False
        '
        'btnFinish
        '
        Me.btnFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinish.BackColor = System.Drawing.Color.Transparent
        Me.btnFinish.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFinish.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnFinish.Image = My.Resources.Resources.button
        Me.btnFinish.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnFinish.LabelText = "完成(&F)"
        Me.btnFinish.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFinish.LabelTextColor = System.Drawing.Color.White
        Me.btnFinish.Location = New System.Drawing.Point(491, 707)
        Me.btnFinish.MouseDownImage = My.Resources.Resources.button_d
        Me.btnFinish.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnFinish.MouseLeaveImage = My.Resources.Resources.button
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.ndAutoSize = True
        Me.btnFinish.ndGuiPositionData = "0,0,0,0"
        Me.btnFinish.Size = New System.Drawing.Size(118, 34)
        Me.btnFinish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnFinish.TabIndex = 40
        Me.btnFinish.TabStop = False
        '
        'PhotoDownForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 753)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBefore)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.StepPanel5)
        Me.Controls.Add(Me.StepPanel4)
        Me.Controls.Add(Me.StepPanel3)
        Me.Controls.Add(Me.StepPanel2)
        Me.Controls.Add(Me.StepPanel1)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.NdPictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PhotoDownForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iPhone Camera Tool"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.StepPanel1.ResumeLayout(False)
        Me.StepPanel1.PerformLayout()
        Me.StepPanel2.ResumeLayout(False)
        Me.PanelPictureStatus.ResumeLayout(False)
        Me.PanelPictureStatus.PerformLayout()
        Me.StepPanel3.ResumeLayout(False)
        Me.StepPanel3.PerformLayout()
        Me.StepPanel4.ResumeLayout(False)
        Me.StepPanel4.PerformLayout()
        CType(Me.picView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StepPanel5.ResumeLayout(False)
        Me.StepPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NdPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBefore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFinish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StepPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StepPanel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PanelPictureStatus As System.Windows.Forms.Panel
    Friend WithEvents lblPictureStatus As System.Windows.Forms.Label
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents StepPanel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDelPic As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPicSavePath As System.Windows.Forms.TextBox
    Friend WithEvents txtPicName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepPanel4 As System.Windows.Forms.Panel
    Friend WithEvents txtPicName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPicSavePath2 As System.Windows.Forms.TextBox
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotalProgress As System.Windows.Forms.Label
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents StepPanel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkUseOwnName As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnlyDelete As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents NdPictureBox1 As selmevio.brataNo.ndPictureBox
    Friend WithEvents btnExit As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnNext As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnBefore As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnFinish As selmevio.brataNo.ndPictureButton
End Class
