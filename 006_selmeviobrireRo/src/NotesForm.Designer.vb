<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NotesForm))
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.lvwList = New System.Windows.Forms.ListView
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.btn_export = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_update = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_ren = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_NoteTime = New System.Windows.Forms.Label
        Me.btn_savemodify = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_left = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.txt_Title = New System.Windows.Forms.TextBox
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_export, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_savemodify, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_left.SuspendLayout()
        Me.pnl_bgr_right.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btn_minimize.Location = New System.Drawing.Point(754, 2)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 0
        Me.btn_minimize.TabStop = False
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
        Me.btn_maximize.Location = New System.Drawing.Point(773, 2)
        Me.btn_maximize.MouseDownImage = My.Resources.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = My.Resources.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = My.Resources.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 1
        Me.btn_maximize.TabStop = False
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
        Me.btn_close.Location = New System.Drawing.Point(792, 2)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 2
        Me.btn_close.TabStop = False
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
        Me.lvwList.Size = New System.Drawing.Size(204, 456)
        Me.lvwList.TabIndex = 4
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Info
        Me.txtNotes.Location = New System.Drawing.Point(9, 52)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNotes.Size = New System.Drawing.Size(560, 401)
        Me.txtNotes.TabIndex = 5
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
        Me.btn_export.Location = New System.Drawing.Point(573, 525)
        Me.btn_export.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_export.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_export.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_export.Name = "btn_export"
        Me.btn_export.ndAutoSize = True
        Me.btn_export.ndGuiPositionData = "0,0,0,0"
        Me.btn_export.Size = New System.Drawing.Size(118, 34)
        Me.btn_export.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_export.TabIndex = 35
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
        Me.btn_delete.Location = New System.Drawing.Point(453, 525)
        Me.btn_delete.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_delete.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_delete.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 34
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
        Me.btn_update.Location = New System.Drawing.Point(693, 525)
        Me.btn_update.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_update.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_update.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_update.Name = "btn_update"
        Me.btn_update.ndAutoSize = True
        Me.btn_update.ndGuiPositionData = "0,0,0,0"
        Me.btn_update.Size = New System.Drawing.Size(118, 34)
        Me.btn_update.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_update.TabIndex = 33
        Me.btn_update.TabStop = False
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.Resources.button
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = "添加新备忘"
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(213, 525)
        Me.btn_add.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_add.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_add.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(118, 34)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 36
        Me.btn_add.TabStop = False
        '
        'btn_ren
        '
        Me.btn_ren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ren.BackColor = System.Drawing.Color.Transparent
        Me.btn_ren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ren.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_ren.Image = My.Resources.Resources.button
        Me.btn_ren.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_ren.LabelText = "重命名标题"
        Me.btn_ren.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ren.LabelTextColor = System.Drawing.Color.White
        Me.btn_ren.Location = New System.Drawing.Point(333, 525)
        Me.btn_ren.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_ren.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_ren.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_ren.Name = "btn_ren"
        Me.btn_ren.ndAutoSize = True
        Me.btn_ren.ndGuiPositionData = "0,0,0,0"
        Me.btn_ren.Size = New System.Drawing.Size(118, 34)
        Me.btn_ren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_ren.TabIndex = 37
        Me.btn_ren.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow.gif")
        '
        'lbl_NoteTime
        '
        Me.lbl_NoteTime.AutoSize = True
        Me.lbl_NoteTime.BackColor = System.Drawing.Color.Transparent
        Me.lbl_NoteTime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_NoteTime.Location = New System.Drawing.Point(7, 35)
        Me.lbl_NoteTime.Name = "lbl_NoteTime"
        Me.lbl_NoteTime.Size = New System.Drawing.Size(65, 12)
        Me.lbl_NoteTime.TabIndex = 38
        Me.lbl_NoteTime.Text = "2007-12-31"
        '
        'btn_savemodify
        '
        Me.btn_savemodify.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_savemodify.BackColor = System.Drawing.Color.Transparent
        Me.btn_savemodify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_savemodify.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_savemodify.Image = My.Resources.Resources.button
        Me.btn_savemodify.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_savemodify.LabelText = "保存修改"
        Me.btn_savemodify.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_savemodify.LabelTextColor = System.Drawing.Color.White
        Me.btn_savemodify.Location = New System.Drawing.Point(451, 12)
        Me.btn_savemodify.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_savemodify.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_savemodify.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_savemodify.Name = "btn_savemodify"
        Me.btn_savemodify.ndAutoSize = True
        Me.btn_savemodify.ndGuiPositionData = "0,0,0,0"
        Me.btn_savemodify.Size = New System.Drawing.Size(118, 34)
        Me.btn_savemodify.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_savemodify.TabIndex = 39
        Me.btn_savemodify.TabStop = False
        '
        'pnl_bgr_left
        '
        Me.pnl_bgr_left.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_left.BackColor = System.Drawing.Color.White
        Me.pnl_bgr_left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_left.Controls.Add(Me.lvwList)
        Me.pnl_bgr_left.Location = New System.Drawing.Point(12, 39)
        Me.pnl_bgr_left.Name = "pnl_bgr_left"
        Me.pnl_bgr_left.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.pnl_bgr_left.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_left.Size = New System.Drawing.Size(210, 462)
        Me.pnl_bgr_left.TabIndex = 48
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_right.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.txt_Title)
        Me.pnl_bgr_right.Controls.Add(Me.lbl_NoteTime)
        Me.pnl_bgr_right.Controls.Add(Me.txtNotes)
        Me.pnl_bgr_right.Controls.Add(Me.btn_savemodify)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(231, 39)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(577, 462)
        Me.pnl_bgr_right.TabIndex = 49
        '
        'txt_Title
        '
        Me.txt_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.txt_Title.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Title.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold)
        Me.txt_Title.Location = New System.Drawing.Point(9, 8)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(436, 22)
        Me.txt_Title.TabIndex = 40
        '
        'NotesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(820, 571)
        Me.Controls.Add(Me.pnl_bgr_right)
        Me.Controls.Add(Me.pnl_bgr_left)
        Me.Controls.Add(Me.btn_ren)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_delete)
        Me.Controls.Add(Me.btn_update)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "NotesForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_export, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_savemodify, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_left.ResumeLayout(False)
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btn_export As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_update As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_ren As selmevio.brataNo.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbl_NoteTime As System.Windows.Forms.Label
    Friend WithEvents btn_savemodify As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_bgr_left As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
End Class
