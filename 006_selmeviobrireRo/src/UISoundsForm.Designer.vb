<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UISoundsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UISoundsForm))
        Me.lvwList = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_Info = New System.Windows.Forms.Label
        Me.pnlSounds = New System.Windows.Forms.Panel
        Me.btnPlay = New System.Windows.Forms.Button
        Me.txt_File = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnChoose = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblName = New System.Windows.Forms.Label
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlSounds.SuspendLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BackgroundImageTiled = True
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwList.GridLines = True
        Me.lvwList.Location = New System.Drawing.Point(12, 39)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(456, 294)
        Me.lvwList.TabIndex = 35
        Me.lvwList.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "caf")
        '
        'lbl_Info
        '
        Me.lbl_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Info.Location = New System.Drawing.Point(271, 361)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(197, 12)
        Me.lbl_Info.TabIndex = 37
        Me.lbl_Info.Text = "单击上面的图标选择新的声音！！！"
        '
        'pnlSounds
        '
        Me.pnlSounds.BackColor = System.Drawing.Color.Transparent
        Me.pnlSounds.BackgroundImage = CType(resources.GetObject("pnlSounds.BackgroundImage"), System.Drawing.Image)
        Me.pnlSounds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSounds.Controls.Add(Me.btnPlay)
        Me.pnlSounds.Controls.Add(Me.txt_File)
        Me.pnlSounds.Controls.Add(Me.btnOK)
        Me.pnlSounds.Controls.Add(Me.btnChoose)
        Me.pnlSounds.Controls.Add(Me.btnCancel)
        Me.pnlSounds.Controls.Add(Me.lblName)
        Me.pnlSounds.Location = New System.Drawing.Point(61, 105)
        Me.pnlSounds.Name = "pnlSounds"
        Me.pnlSounds.Size = New System.Drawing.Size(342, 184)
        Me.pnlSounds.TabIndex = 38
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlay.BackColor = System.Drawing.SystemColors.Control
        Me.btnPlay.Location = New System.Drawing.Point(52, 135)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(63, 21)
        Me.btnPlay.TabIndex = 5
        Me.btnPlay.Text = "试听"
        Me.btnPlay.UseVisualStyleBackColor = False
        Me.btnPlay.Visible = False
        '
        'txt_File
        '
        Me.txt_File.BackColor = System.Drawing.SystemColors.Info
        Me.txt_File.Location = New System.Drawing.Point(14, 72)
        Me.txt_File.Name = "txt_File"
        Me.txt_File.ReadOnly = True
        Me.txt_File.Size = New System.Drawing.Size(310, 21)
        Me.txt_File.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Location = New System.Drawing.Point(196, 98)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 21)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "确认"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnChoose
        '
        Me.btnChoose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChoose.BackColor = System.Drawing.SystemColors.Control
        Me.btnChoose.Location = New System.Drawing.Point(131, 98)
        Me.btnChoose.Name = "btnChoose"
        Me.btnChoose.Size = New System.Drawing.Size(63, 21)
        Me.btnChoose.TabIndex = 2
        Me.btnChoose.Text = "重选"
        Me.btnChoose.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Location = New System.Drawing.Point(261, 98)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(63, 21)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "放弃"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(12, 57)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(65, 12)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "铃声名称："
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
        Me.btn_close.Location = New System.Drawing.Point(450, 3)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 34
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
        Me.btn_minimize.Location = New System.Drawing.Point(431, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 33
        Me.btn_minimize.TabStop = False
        '
        'UISoundsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(482, 401)
        Me.Controls.Add(Me.pnlSounds)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.lvwList)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "UISoundsForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UISounds 修改"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.pnlSounds.ResumeLayout(False)
        Me.pnlSounds.PerformLayout()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents pnlSounds As System.Windows.Forms.Panel
    Friend WithEvents txt_File As System.Windows.Forms.TextBox
    Friend WithEvents btnChoose As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
