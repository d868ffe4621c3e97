<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EBookForm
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
        Me.StepPanel1 = New selmevio.brataNo.ndPanel(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.StepPanel3 = New selmevio.brataNo.ndPanel(Me.components)
        Me.chkTabs = New System.Windows.Forms.CheckBox()
        Me.chkAutoReset = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSplitLine = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkSplit = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StepPanel4 = New selmevio.brataNo.ndPanel(Me.components)
        Me.cbo_Type = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_booktitle = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSavePath = New System.Windows.Forms.TextBox()
        Me.StepPanel2 = New selmevio.brataNo.ndPanel(Me.components)
        Me.lvwFiles = New System.Windows.Forms.ListView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_movedown = New System.Windows.Forms.Button()
        Me.btn_moveup = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StepPanel5 = New selmevio.brataNo.ndPanel(Me.components)
        Me.lblSingleProgress = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        Me.StepPanel6 = New selmevio.brataNo.ndPanel(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPictureBox1 = New selmevio.brataNo.ndPictureBox(Me.components)
        Me.btnFinish = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnBefore = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnNext = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btnExit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.StepPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StepPanel3.SuspendLayout()
        Me.StepPanel4.SuspendLayout()
        Me.StepPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StepPanel5.SuspendLayout()
        Me.StepPanel6.SuspendLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NdPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StepPanel1
        '
        Me.StepPanel1.BackColor = System.Drawing.Color.White
        Me.StepPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel1.Controls.Add(Me.Label2)
        Me.StepPanel1.Controls.Add(Me.Label9)
        Me.StepPanel1.Location = New System.Drawing.Point(94, 107)
        Me.StepPanel1.Name = "StepPanel1"
        Me.StepPanel1.ndBackgroundImage = Nothing
        Me.StepPanel1.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel1.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(429, 101)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "这个工具将帮助你将 txt 文件及 umd 文件转换为适合 iPhone EBook 观看的 html 格式。同时支持中文" & _
            "文件名和文件夹的直接上传，再也不需要用一个难懂的英文名了。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "将电子书内容包含在 html 的 table" & _
            " 之后，将可以解决 EBook 中中文掉字的问题。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enjoy it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "iPhone EBook 辅助工具"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(17, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.White
        Me.lblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(91, 70)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(42, 16)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "标题"
        '
        'StepPanel3
        '
        Me.StepPanel3.BackColor = System.Drawing.Color.White
        Me.StepPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel3.Controls.Add(Me.chkTabs)
        Me.StepPanel3.Controls.Add(Me.chkAutoReset)
        Me.StepPanel3.Controls.Add(Me.Label6)
        Me.StepPanel3.Controls.Add(Me.txtSplitLine)
        Me.StepPanel3.Controls.Add(Me.Label7)
        Me.StepPanel3.Controls.Add(Me.chkSplit)
        Me.StepPanel3.Controls.Add(Me.Label1)
        Me.StepPanel3.Location = New System.Drawing.Point(94, 352)
        Me.StepPanel3.Name = "StepPanel3"
        Me.StepPanel3.ndBackgroundImage = Nothing
        Me.StepPanel3.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel3.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel3.TabIndex = 3
        '
        'chkTabs
        '
        Me.chkTabs.AutoSize = True
        Me.chkTabs.BackColor = System.Drawing.Color.Transparent
        Me.chkTabs.ForeColor = System.Drawing.Color.Black
        Me.chkTabs.Location = New System.Drawing.Point(45, 150)
        Me.chkTabs.Name = "chkTabs"
        Me.chkTabs.Size = New System.Drawing.Size(126, 16)
        Me.chkTabs.TabIndex = 2
        Me.chkTabs.Text = "段前缩进 2 个汉字"
        Me.chkTabs.UseVisualStyleBackColor = False
        '
        'chkAutoReset
        '
        Me.chkAutoReset.AutoSize = True
        Me.chkAutoReset.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoReset.ForeColor = System.Drawing.Color.Black
        Me.chkAutoReset.Location = New System.Drawing.Point(26, 128)
        Me.chkAutoReset.Name = "chkAutoReset"
        Me.chkAutoReset.Size = New System.Drawing.Size(96, 16)
        Me.chkAutoReset.TabIndex = 1
        Me.chkAutoReset.Text = "首字标点符号"
        Me.chkAutoReset.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(119, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "字分割成一个文件"
        '
        'txtSplitLine
        '
        Me.txtSplitLine.ForeColor = System.Drawing.Color.Black
        Me.txtSplitLine.Location = New System.Drawing.Point(65, 83)
        Me.txtSplitLine.Mask = "99999"
        Me.txtSplitLine.Name = "txtSplitLine"
        Me.txtSplitLine.Size = New System.Drawing.Size(47, 21)
        Me.txtSplitLine.TabIndex = 5
        Me.txtSplitLine.Text = "20000"
        Me.txtSplitLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(43, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "每"
        '
        'chkSplit
        '
        Me.chkSplit.AutoSize = True
        Me.chkSplit.BackColor = System.Drawing.Color.Transparent
        Me.chkSplit.Checked = True
        Me.chkSplit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSplit.ForeColor = System.Drawing.Color.Black
        Me.chkSplit.Location = New System.Drawing.Point(26, 59)
        Me.chkSplit.Name = "chkSplit"
        Me.chkSplit.Size = New System.Drawing.Size(120, 16)
        Me.chkSplit.TabIndex = 3
        Me.chkSplit.Text = "超长文件自动分割"
        Me.chkSplit.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "2. 转换选项："
        '
        'StepPanel4
        '
        Me.StepPanel4.BackColor = System.Drawing.Color.White
        Me.StepPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel4.Controls.Add(Me.cbo_Type)
        Me.StepPanel4.Controls.Add(Me.Label10)
        Me.StepPanel4.Controls.Add(Me.Label8)
        Me.StepPanel4.Controls.Add(Me.txt_booktitle)
        Me.StepPanel4.Controls.Add(Me.btnBrowse)
        Me.StepPanel4.Controls.Add(Me.Label5)
        Me.StepPanel4.Controls.Add(Me.txtSavePath)
        Me.StepPanel4.Location = New System.Drawing.Point(532, 352)
        Me.StepPanel4.Name = "StepPanel4"
        Me.StepPanel4.ndBackgroundImage = Nothing
        Me.StepPanel4.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel4.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel4.TabIndex = 4
        '
        'cbo_Type
        '
        Me.cbo_Type.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo_Type.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbo_Type.FormattingEnabled = True
        Me.cbo_Type.Location = New System.Drawing.Point(27, 191)
        Me.cbo_Type.Name = "cbo_Type"
        Me.cbo_Type.Size = New System.Drawing.Size(309, 20)
        Me.cbo_Type.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 12)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "5. 选择归属分类："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "4. 电子书名称："
        '
        'txt_booktitle
        '
        Me.txt_booktitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_booktitle.Location = New System.Drawing.Point(27, 120)
        Me.txt_booktitle.Name = "txt_booktitle"
        Me.txt_booktitle.Size = New System.Drawing.Size(309, 21)
        Me.txt_booktitle.TabIndex = 4
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnBrowse.Location = New System.Drawing.Point(342, 47)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(78, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "浏览(&R)..."
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "3. 选择要转换后的文件存储的位置："
        '
        'txtSavePath
        '
        Me.txtSavePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSavePath.Location = New System.Drawing.Point(27, 49)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.Size = New System.Drawing.Size(309, 21)
        Me.txtSavePath.TabIndex = 1
        '
        'StepPanel2
        '
        Me.StepPanel2.BackColor = System.Drawing.Color.White
        Me.StepPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel2.Controls.Add(Me.lvwFiles)
        Me.StepPanel2.Controls.Add(Me.GroupBox1)
        Me.StepPanel2.Controls.Add(Me.Label3)
        Me.StepPanel2.Controls.Add(Me.btn_remove)
        Me.StepPanel2.Controls.Add(Me.btn_add)
        Me.StepPanel2.Controls.Add(Me.Label4)
        Me.StepPanel2.Location = New System.Drawing.Point(532, 107)
        Me.StepPanel2.Name = "StepPanel2"
        Me.StepPanel2.ndBackgroundImage = Nothing
        Me.StepPanel2.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel2.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel2.TabIndex = 2
        '
        'lvwFiles
        '
        Me.lvwFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFiles.Location = New System.Drawing.Point(27, 44)
        Me.lvwFiles.Name = "lvwFiles"
        Me.lvwFiles.Size = New System.Drawing.Size(352, 124)
        Me.lvwFiles.TabIndex = 6
        Me.lvwFiles.UseCompatibleStateImageBehavior = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btn_movedown)
        Me.GroupBox1.Controls.Add(Me.btn_moveup)
        Me.GroupBox1.Location = New System.Drawing.Point(379, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(26, 130)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'btn_movedown
        '
        Me.btn_movedown.BackColor = System.Drawing.SystemColors.Control
        Me.btn_movedown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_movedown.Font = New System.Drawing.Font("Wingdings 3", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn_movedown.Location = New System.Drawing.Point(2, 68)
        Me.btn_movedown.Name = "btn_movedown"
        Me.btn_movedown.Size = New System.Drawing.Size(21, 59)
        Me.btn_movedown.TabIndex = 1
        Me.btn_movedown.Text = "q"
        Me.btn_movedown.UseVisualStyleBackColor = False
        '
        'btn_moveup
        '
        Me.btn_moveup.BackColor = System.Drawing.SystemColors.Control
        Me.btn_moveup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_moveup.Font = New System.Drawing.Font("Wingdings 3", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn_moveup.Location = New System.Drawing.Point(2, 8)
        Me.btn_moveup.Name = "btn_moveup"
        Me.btn_moveup.Size = New System.Drawing.Size(21, 59)
        Me.btn_moveup.TabIndex = 0
        Me.btn_moveup.Text = "p"
        Me.btn_moveup.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(25, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(341, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "您在上面上面选择的文件，将在后面转换中被合并成一个文件。"
        '
        'btn_remove
        '
        Me.btn_remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btn_remove.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.Image = My.Resources.Resources.delete1
        Me.btn_remove.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_remove.Location = New System.Drawing.Point(317, 174)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(59, 22)
        Me.btn_remove.TabIndex = 4
        Me.btn_remove.Text = "移除"
        Me.btn_remove.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.FlatAppearance.BorderSize = 0
        Me.btn_add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btn_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add.Image = My.Resources.Resources.AddNew
        Me.btn_add.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_add.Location = New System.Drawing.Point(252, 174)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(59, 22)
        Me.btn_add.TabIndex = 3
        Me.btn_add.Text = "添加"
        Me.btn_add.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_add.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(260, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1. 选择要转换和上传的电子书所在的位置："
        '
        'StepPanel5
        '
        Me.StepPanel5.BackColor = System.Drawing.Color.White
        Me.StepPanel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel5.Controls.Add(Me.lblSingleProgress)
        Me.StepPanel5.Controls.Add(Me.pgbSingle)
        Me.StepPanel5.Location = New System.Drawing.Point(94, 598)
        Me.StepPanel5.Name = "StepPanel5"
        Me.StepPanel5.ndBackgroundImage = Nothing
        Me.StepPanel5.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel5.Size = New System.Drawing.Size(435, 243)
        Me.StepPanel5.TabIndex = 5
        '
        'lblSingleProgress
        '
        Me.lblSingleProgress.AutoSize = True
        Me.lblSingleProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblSingleProgress.ForeColor = System.Drawing.Color.Black
        Me.lblSingleProgress.Location = New System.Drawing.Point(24, 62)
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.lblSingleProgress.Size = New System.Drawing.Size(53, 12)
        Me.lblSingleProgress.TabIndex = 0
        Me.lblSingleProgress.Text = "传送进度"
        '
        'pgbSingle
        '
        Me.pgbSingle.BackColor = System.Drawing.Color.White
        Me.pgbSingle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.pgbSingle.Location = New System.Drawing.Point(26, 77)
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Size = New System.Drawing.Size(376, 21)
        Me.pgbSingle.TabIndex = 1
        '
        'StepPanel6
        '
        Me.StepPanel6.BackColor = System.Drawing.Color.White
        Me.StepPanel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StepPanel6.Controls.Add(Me.Label11)
        Me.StepPanel6.Controls.Add(Me.lblResult)
        Me.StepPanel6.Controls.Add(Me.Label12)
        Me.StepPanel6.Location = New System.Drawing.Point(532, 598)
        Me.StepPanel6.Name = "StepPanel6"
        Me.StepPanel6.ndBackgroundImage = Nothing
        Me.StepPanel6.ndGuiPositionData = "4,4,4,4"
        Me.StepPanel6.Size = New System.Drawing.Size(435, 140)
        Me.StepPanel6.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(3, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(173, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "请按 [完成] 来关闭这个向导。"
        '
        'lblResult
        '
        Me.lblResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResult.BackColor = System.Drawing.Color.Transparent
        Me.lblResult.Location = New System.Drawing.Point(3, 65)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(429, 38)
        Me.lblResult.TabIndex = 1
        Me.lblResult.Text = "已经上传。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(376, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "您选择的电子书已经全部上传到 Apple iPhone 中。"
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
        Me.btn_close.Location = New System.Drawing.Point(1007, 3)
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
        Me.btn_minimize.Location = New System.Drawing.Point(988, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 10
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
        Me.NdPictureBox1.TabIndex = 18
        Me.NdPictureBox1.TabStop = False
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
        Me.btnFinish.Location = New System.Drawing.Point(532, 738)
        Me.btnFinish.MouseDownImage = My.Resources.Resources.button_d
        Me.btnFinish.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnFinish.MouseLeaveImage = My.Resources.Resources.button
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.ndAutoSize = True
        Me.btnFinish.ndGuiPositionData = "0,0,0,0"
        Me.btnFinish.Size = New System.Drawing.Size(118, 34)
        Me.btnFinish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnFinish.TabIndex = 36
        Me.btnFinish.TabStop = False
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
        Me.btnBefore.Location = New System.Drawing.Point(658, 734)
        Me.btnBefore.MouseDownImage = My.Resources.Resources.button_d
        Me.btnBefore.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnBefore.MouseLeaveImage = My.Resources.Resources.button
        Me.btnBefore.Name = "btnBefore"
        Me.btnBefore.ndAutoSize = True
        Me.btnBefore.ndGuiPositionData = "0,0,0,0"
        Me.btnBefore.Size = New System.Drawing.Size(118, 34)
        Me.btnBefore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnBefore.TabIndex = 37
        Me.btnBefore.TabStop = False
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
        Me.btnNext.Location = New System.Drawing.Point(782, 734)
        Me.btnNext.MouseDownImage = My.Resources.Resources.button_d
        Me.btnNext.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnNext.MouseLeaveImage = My.Resources.Resources.button
        Me.btnNext.Name = "btnNext"
        Me.btnNext.ndAutoSize = True
        Me.btnNext.ndGuiPositionData = "0,0,0,0"
        Me.btnNext.Size = New System.Drawing.Size(118, 34)
        Me.btnNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnNext.TabIndex = 38
        Me.btnNext.TabStop = False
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
        Me.btnExit.Location = New System.Drawing.Point(906, 734)
        Me.btnExit.MouseDownImage = My.Resources.Resources.button_d
        Me.btnExit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btnExit.MouseLeaveImage = My.Resources.Resources.button
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ndAutoSize = True
        Me.btnExit.ndGuiPositionData = "0,0,0,0"
        Me.btnExit.Size = New System.Drawing.Size(118, 34)
        Me.btnExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnExit.TabIndex = 39
        Me.btnExit.TabStop = False
        '
        'EBookForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1036, 780)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBefore)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.StepPanel3)
        Me.Controls.Add(Me.StepPanel4)
        Me.Controls.Add(Me.StepPanel2)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StepPanel1)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.StepPanel6)
        Me.Controls.Add(Me.StepPanel5)
        Me.Controls.Add(Me.NdPictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "EBookForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.StepPanel1.ResumeLayout(False)
        Me.StepPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StepPanel3.ResumeLayout(False)
        Me.StepPanel3.PerformLayout()
        Me.StepPanel4.ResumeLayout(False)
        Me.StepPanel4.PerformLayout()
        Me.StepPanel2.ResumeLayout(False)
        Me.StepPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.StepPanel5.ResumeLayout(False)
        Me.StepPanel5.PerformLayout()
        Me.StepPanel6.ResumeLayout(False)
        Me.StepPanel6.PerformLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NdPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFinish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBefore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents StepPanel1 As selmevio.brataNo.ndPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents StepPanel3 As selmevio.brataNo.ndPanel
    Friend WithEvents chkTabs As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoReset As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSplitLine As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkSplit As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StepPanel4 As selmevio.brataNo.ndPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_booktitle As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents StepPanel2 As selmevio.brataNo.ndPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_movedown As System.Windows.Forms.Button
    Friend WithEvents btn_moveup As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepPanel5 As selmevio.brataNo.ndPanel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents StepPanel6 As selmevio.brataNo.ndPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NdPictureBox1 As selmevio.brataNo.ndPictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbo_Type As System.Windows.Forms.ComboBox
    Friend WithEvents btnFinish As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnBefore As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnNext As selmevio.brataNo.ndPictureButton
    Friend WithEvents btnExit As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwFiles As System.Windows.Forms.ListView
End Class
