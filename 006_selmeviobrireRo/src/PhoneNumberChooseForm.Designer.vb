<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhoneNumberChooseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhoneNumberChooseForm))
        Me.btn_OK = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_Cancel = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.lvwList = New System.Windows.Forms.ListView
        Me.lvwSelect = New System.Windows.Forms.ListView
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_remove = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.txt_Search = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Sort = New System.Windows.Forms.Button
        Me.NdPanel1 = New selmevio.brataNo.ndPanel(Me.components)
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_remove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NdPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btn_OK.Location = New System.Drawing.Point(384, 404)
        Me.btn_OK.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_OK.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_OK.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.ndAutoSize = True
        Me.btn_OK.ndGuiPositionData = "0,0,0,0"
        Me.btn_OK.Size = New System.Drawing.Size(118, 34)
        Me.btn_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_OK.TabIndex = 43
        Me.btn_OK.TabStop = False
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
        Me.btn_close.Location = New System.Drawing.Point(599, 3)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 42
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
        Me.btn_minimize.Location = New System.Drawing.Point(580, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 41
        Me.btn_minimize.TabStop = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Cancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Cancel.Image = My.Resources.Resources.button
        Me.btn_Cancel.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Cancel.LabelText = "放弃"
        Me.btn_Cancel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Cancel.LabelTextColor = System.Drawing.Color.White
        Me.btn_Cancel.Location = New System.Drawing.Point(503, 404)
        Me.btn_Cancel.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_Cancel.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_Cancel.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.ndAutoSize = True
        Me.btn_Cancel.ndGuiPositionData = "0,0,0,0"
        Me.btn_Cancel.Size = New System.Drawing.Size(118, 34)
        Me.btn_Cancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Cancel.TabIndex = 43
        Me.btn_Cancel.TabStop = False
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BackColor = System.Drawing.Color.White
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwList.Location = New System.Drawing.Point(16, 43)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(231, 311)
        Me.lvwList.TabIndex = 45
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'lvwSelect
        '
        Me.lvwSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwSelect.BackColor = System.Drawing.Color.White
        Me.lvwSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSelect.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSelect.Location = New System.Drawing.Point(377, 43)
        Me.lvwSelect.Name = "lvwSelect"
        Me.lvwSelect.Size = New System.Drawing.Size(231, 336)
        Me.lvwSelect.TabIndex = 46
        Me.lvwSelect.UseCompatibleStateImageBehavior = False
        Me.lvwSelect.View = System.Windows.Forms.View.Details
        '
        'btn_add
        '
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.Resources.button
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = "添加"
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(253, 133)
        Me.btn_add.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_add.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_add.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(118, 34)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 47
        Me.btn_add.TabStop = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_remove.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_remove.Image = My.Resources.Resources.button
        Me.btn_remove.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_remove.LabelText = "移除"
        Me.btn_remove.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_remove.LabelTextColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(254, 194)
        Me.btn_remove.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_remove.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_remove.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.ndAutoSize = True
        Me.btn_remove.ndGuiPositionData = "0,0,0,0"
        Me.btn_remove.Size = New System.Drawing.Size(118, 34)
        Me.btn_remove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_remove.TabIndex = 48
        Me.btn_remove.TabStop = False
        '
        'txt_Search
        '
        Me.txt_Search.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Search.BackColor = System.Drawing.Color.White
        Me.txt_Search.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Search.Location = New System.Drawing.Point(24, 4)
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Size = New System.Drawing.Size(112, 14)
        Me.txt_Search.TabIndex = 49
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "contact")
        '
        'btn_Sort
        '
        Me.btn_Sort.Location = New System.Drawing.Point(164, 358)
        Me.btn_Sort.Name = "btn_Sort"
        Me.btn_Sort.Size = New System.Drawing.Size(83, 21)
        Me.btn_Sort.TabIndex = 50
        Me.btn_Sort.Text = "姓 <--> 名"
        Me.btn_Sort.UseVisualStyleBackColor = True
        '
        'NdPanel1
        '
        Me.NdPanel1.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel1.Controls.Add(Me.txt_Search)
        Me.NdPanel1.Location = New System.Drawing.Point(16, 357)
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.ndBackgroundImage = My.Resources.Resources.Search
        Me.NdPanel1.ndGuiPositionData = "30,0,30,0"
        Me.NdPanel1.Size = New System.Drawing.Size(146, 21)
        Me.NdPanel1.TabIndex = 51
        '
        'PhoneNumberChooseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(628, 449)
        Me.Controls.Add(Me.NdPanel1)
        Me.Controls.Add(Me.btn_Sort)
        Me.Controls.Add(Me.btn_remove)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.lvwSelect)
        Me.Controls.Add(Me.lvwList)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "PhoneNumberChooseForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "添加联系人"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_remove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NdPanel1.ResumeLayout(False)
        Me.NdPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_Cancel As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents lvwSelect As System.Windows.Forms.ListView
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_remove As selmevio.brataNo.ndPictureButton
    Friend WithEvents txt_Search As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Sort As System.Windows.Forms.Button
    Friend WithEvents NdPanel1 As selmevio.brataNo.ndPanel
End Class
