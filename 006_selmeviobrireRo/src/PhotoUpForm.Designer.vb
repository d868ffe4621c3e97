<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoUpForm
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
    Me.components = New System.ComponentModel.Container
    Me.StepPanel1 = New System.Windows.Forms.Panel
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.StepPanel2 = New System.Windows.Forms.Panel
    Me.chkSubFolder = New System.Windows.Forms.CheckBox
    Me.btnBrowse = New System.Windows.Forms.Button
    Me.txtPicReadPath = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.StepPanel3 = New System.Windows.Forms.Panel
    Me.btnReSelect = New System.Windows.Forms.Button
    Me.btnSelectNone = New System.Windows.Forms.Button
    Me.btnSelectAll = New System.Windows.Forms.Button
    Me.PanelPictureStatus = New System.Windows.Forms.Panel
    Me.lblPictureStatus = New System.Windows.Forms.Label
    Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
    Me.StepPanel4 = New System.Windows.Forms.Panel
    Me.lblTotalProgress = New System.Windows.Forms.Label
    Me.lblSingleProgress = New System.Windows.Forms.Label
    Me.pgbTotal = New System.Windows.Forms.ProgressBar
    Me.pgbSingle = New System.Windows.Forms.ProgressBar
    Me.txtPicName2 = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.txtPicReadPath2 = New System.Windows.Forms.TextBox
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
    Me.StepPanel3.SuspendLayout()
    Me.PanelPictureStatus.SuspendLayout()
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
    Me.StepPanel1.Location = New System.Drawing.Point(104, 88)
    Me.StepPanel1.Name = "StepPanel1"
    Me.StepPanel1.Size = New System.Drawing.Size(435, 243)
    Me.StepPanel1.TabIndex = 11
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
    Me.Label2.Location = New System.Drawing.Point(3, 40)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(429, 126)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "此工具将帮助你将全分辨率的照片传入到 iPhone 的 Camera Roll 中。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "传入的照片将保持原有的尺寸和分辨率，这样 iPhone 就可以作为你的数码伴" & _
        "侣来存储你的照片，而不用担心用 iTunes 传入的照片分辨率被改变得问题。而且 iPhone " & _
        "有如此绚丽的屏幕，为什么不用它来显示旅行时拍摄的照片呢？而且8G的容量怎能就这样" & _
        "浪费？" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enjoy it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'StepPanel2
    '
    Me.StepPanel2.BackColor = System.Drawing.Color.White
    Me.StepPanel2.Controls.Add(Me.chkSubFolder)
    Me.StepPanel2.Controls.Add(Me.btnBrowse)
    Me.StepPanel2.Controls.Add(Me.txtPicReadPath)
    Me.StepPanel2.Controls.Add(Me.Label4)
    Me.StepPanel2.Location = New System.Drawing.Point(541, 88)
    Me.StepPanel2.Name = "StepPanel2"
    Me.StepPanel2.Size = New System.Drawing.Size(435, 243)
    Me.StepPanel2.TabIndex = 12
    '
    'chkSubFolder
    '
    Me.chkSubFolder.AutoSize = True
    Me.chkSubFolder.Location = New System.Drawing.Point(29, 138)
    Me.chkSubFolder.Name = "chkSubFolder"
    Me.chkSubFolder.Size = New System.Drawing.Size(96, 16)
    Me.chkSubFolder.TabIndex = 10
    Me.chkSubFolder.Text = "包含子文件夹"
    Me.chkSubFolder.UseVisualStyleBackColor = True
    '
    'btnBrowse
    '
    Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
    Me.btnBrowse.Location = New System.Drawing.Point(344, 98)
    Me.btnBrowse.Name = "btnBrowse"
    Me.btnBrowse.Size = New System.Drawing.Size(78, 23)
    Me.btnBrowse.TabIndex = 7
    Me.btnBrowse.Text = "浏览(&R)..."
    Me.btnBrowse.UseVisualStyleBackColor = False
    '
    'txtPicReadPath
    '
    Me.txtPicReadPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtPicReadPath.Location = New System.Drawing.Point(29, 100)
    Me.txtPicReadPath.Name = "txtPicReadPath"
    Me.txtPicReadPath.Size = New System.Drawing.Size(309, 21)
    Me.txtPicReadPath.TabIndex = 3
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.Label4.Location = New System.Drawing.Point(4, 75)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(208, 12)
    Me.Label4.TabIndex = 1
    Me.Label4.Text = "1. 选择要上传的照片所在的位置："
    '
    'StepPanel3
    '
    Me.StepPanel3.BackColor = System.Drawing.Color.White
    Me.StepPanel3.Controls.Add(Me.btnReSelect)
    Me.StepPanel3.Controls.Add(Me.btnSelectNone)
    Me.StepPanel3.Controls.Add(Me.btnSelectAll)
    Me.StepPanel3.Controls.Add(Me.PanelPictureStatus)
    Me.StepPanel3.Controls.Add(Me.FlowLayoutPanel1)
    Me.StepPanel3.Location = New System.Drawing.Point(104, 333)
    Me.StepPanel3.Name = "StepPanel3"
    Me.StepPanel3.Size = New System.Drawing.Size(435, 243)
    Me.StepPanel3.TabIndex = 13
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
    'StepPanel4
    '
    Me.StepPanel4.BackColor = System.Drawing.Color.White
    Me.StepPanel4.Controls.Add(Me.lblTotalProgress)
    Me.StepPanel4.Controls.Add(Me.lblSingleProgress)
    Me.StepPanel4.Controls.Add(Me.pgbTotal)
    Me.StepPanel4.Controls.Add(Me.pgbSingle)
    Me.StepPanel4.Controls.Add(Me.txtPicName2)
    Me.StepPanel4.Controls.Add(Me.Label6)
    Me.StepPanel4.Controls.Add(Me.txtPicReadPath2)
    Me.StepPanel4.Controls.Add(Me.picView)
    Me.StepPanel4.Controls.Add(Me.Label5)
    Me.StepPanel4.Location = New System.Drawing.Point(541, 333)
    Me.StepPanel4.Name = "StepPanel4"
    Me.StepPanel4.Size = New System.Drawing.Size(435, 243)
    Me.StepPanel4.TabIndex = 14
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
    'txtPicReadPath2
    '
    Me.txtPicReadPath2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtPicReadPath2.BackColor = System.Drawing.SystemColors.Info
    Me.txtPicReadPath2.Location = New System.Drawing.Point(2, 37)
    Me.txtPicReadPath2.Name = "txtPicReadPath2"
    Me.txtPicReadPath2.Size = New System.Drawing.Size(216, 21)
    Me.txtPicReadPath2.TabIndex = 3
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
    Me.StepPanel5.Location = New System.Drawing.Point(104, 582)
    Me.StepPanel5.Name = "StepPanel5"
    Me.StepPanel5.Size = New System.Drawing.Size(435, 140)
    Me.StepPanel5.TabIndex = 15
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
    Me.lblResult.Text = "已经上传 N 张照片。"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.Label11.Location = New System.Drawing.Point(3, 15)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(248, 16)
    Me.Label11.TabIndex = 0
    Me.Label11.Text = "照片从 Apple iPhone 中复制完成"
    '
    'lblTitle
    '
    Me.lblTitle.AutoSize = True
    Me.lblTitle.BackColor = System.Drawing.Color.White
    Me.lblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.lblTitle.Location = New System.Drawing.Point(91, 70)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(42, 16)
    Me.lblTitle.TabIndex = 18
    Me.lblTitle.Text = "标题"
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.White
    Me.PictureBox1.Location = New System.Drawing.Point(17, 56)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 19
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
    Me.btn_close.Location = New System.Drawing.Point(999, 3)
    Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
    Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
    Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
    Me.btn_close.Name = "btn_close"
    Me.btn_close.ndAutoSize = True
    Me.btn_close.ndGuiPositionData = "0,0,0,0"
    Me.btn_close.Size = New System.Drawing.Size(19, 19)
    Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btn_close.TabIndex = 23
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
    Me.btn_minimize.Location = New System.Drawing.Point(980, 3)
    Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
    Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
    Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
    Me.btn_minimize.Name = "btn_minimize"
    Me.btn_minimize.ndAutoSize = True
    Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
    Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
    Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btn_minimize.TabIndex = 22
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
    Me.NdPictureBox1.TabIndex = 27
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
    Me.btnExit.Location = New System.Drawing.Point(898, 707)
    Me.btnExit.MouseDownImage = My.Resources.Resources.button_d
    Me.btnExit.MouseHoverImage = My.Resources.Resources.button_h
    Me.btnExit.MouseLeaveImage = My.Resources.Resources.button
    Me.btnExit.Name = "btnExit"
    Me.btnExit.ndAutoSize = True
    Me.btnExit.ndGuiPositionData = "0,0,0,0"
    Me.btnExit.Size = New System.Drawing.Size(118, 34)
    Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btnExit.TabIndex = 47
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
    Me.btnNext.Location = New System.Drawing.Point(774, 707)
    Me.btnNext.MouseDownImage = My.Resources.Resources.button_d
    Me.btnNext.MouseHoverImage = My.Resources.Resources.button_h
    Me.btnNext.MouseLeaveImage = My.Resources.Resources.button
    Me.btnNext.Name = "btnNext"
    Me.btnNext.ndAutoSize = True
    Me.btnNext.ndGuiPositionData = "0,0,0,0"
    Me.btnNext.Size = New System.Drawing.Size(118, 34)
    Me.btnNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btnNext.TabIndex = 46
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
    Me.btnBefore.Location = New System.Drawing.Point(650, 707)
    Me.btnBefore.MouseDownImage = My.Resources.Resources.button_d
    Me.btnBefore.MouseHoverImage = My.Resources.Resources.button_h
    Me.btnBefore.MouseLeaveImage = My.Resources.Resources.button
    Me.btnBefore.Name = "btnBefore"
    Me.btnBefore.ndAutoSize = True
    Me.btnBefore.ndGuiPositionData = "0,0,0,0"
    Me.btnBefore.Size = New System.Drawing.Size(118, 34)
    Me.btnBefore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btnBefore.TabIndex = 45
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
    Me.btnFinish.Location = New System.Drawing.Point(526, 707)
    Me.btnFinish.MouseDownImage = My.Resources.Resources.button_d
    Me.btnFinish.MouseHoverImage = My.Resources.Resources.button_h
    Me.btnFinish.MouseLeaveImage = My.Resources.Resources.button
    Me.btnFinish.Name = "btnFinish"
    Me.btnFinish.ndAutoSize = True
    Me.btnFinish.ndGuiPositionData = "0,0,0,0"
    Me.btnFinish.Size = New System.Drawing.Size(118, 34)
    Me.btnFinish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.btnFinish.TabIndex = 44
    Me.btnFinish.TabStop = False
    '
    'PhotoUpForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.ClientSize = New System.Drawing.Size(1028, 753)
    Me.Controls.Add(Me.btnExit)
    Me.Controls.Add(Me.btnNext)
    Me.Controls.Add(Me.btnBefore)
    Me.Controls.Add(Me.btnFinish)
    Me.Controls.Add(Me.btn_close)
    Me.Controls.Add(Me.btn_minimize)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.StepPanel5)
    Me.Controls.Add(Me.StepPanel4)
    Me.Controls.Add(Me.StepPanel3)
    Me.Controls.Add(Me.StepPanel2)
    Me.Controls.Add(Me.StepPanel1)
    Me.Controls.Add(Me.NdPictureBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.KeyPreview = True
    Me.Name = "PhotoUpForm"
    Me.ndGuiBackground = My.Resources.Resources.bgr
    Me.ndGuiPositionData = "185,70,39,73"
    Me.Resizeable = True
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "iPhone Camera Tool"
    Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.StepPanel1.ResumeLayout(False)
    Me.StepPanel1.PerformLayout()
    Me.StepPanel2.ResumeLayout(False)
    Me.StepPanel2.PerformLayout()
    Me.StepPanel3.ResumeLayout(False)
    Me.PanelPictureStatus.ResumeLayout(False)
    Me.PanelPictureStatus.PerformLayout()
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StepPanel2 As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPicReadPath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepPanel3 As System.Windows.Forms.Panel
    Friend WithEvents btnReSelect As System.Windows.Forms.Button
    Friend WithEvents btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents PanelPictureStatus As System.Windows.Forms.Panel
    Friend WithEvents lblPictureStatus As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents StepPanel4 As System.Windows.Forms.Panel
    Friend WithEvents lblTotalProgress As System.Windows.Forms.Label
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents txtPicName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPicReadPath2 As System.Windows.Forms.TextBox
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StepPanel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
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
