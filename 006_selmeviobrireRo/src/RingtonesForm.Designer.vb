<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RingtonesForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RingtonesForm))
        Me.lvwList = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_ren = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.lblSingleProgress = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        Me.btn_down = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_Check = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_ren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProgress.SuspendLayout()
        CType(Me.btn_down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.lvwList.GridLines = True
        Me.lvwList.Location = New System.Drawing.Point(17, 42)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(266, 273)
        Me.lvwList.TabIndex = 0
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Width = 200
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow.gif")
        '
        'btn_ren
        '
        Me.btn_ren.BackColor = System.Drawing.Color.Transparent
        Me.btn_ren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ren.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_ren.Image = My.Resources.Resources.button
        Me.btn_ren.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_ren.LabelText = "#重命名"
        Me.btn_ren.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ren.LabelTextColor = System.Drawing.Color.White
        Me.btn_ren.Location = New System.Drawing.Point(289, 82)
        Me.btn_ren.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_ren.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_ren.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_ren.Name = "btn_ren"
        Me.btn_ren.ndAutoSize = True
        Me.btn_ren.ndGuiPositionData = "0,0,0,0"
        Me.btn_ren.Size = New System.Drawing.Size(118, 34)
        Me.btn_ren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_ren.TabIndex = 32
        Me.btn_ren.TabStop = False
        '
        'btn_delete
        '
        Me.btn_delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.Image = My.Resources.Resources.button
        Me.btn_delete.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.LabelText = "#删除铃声"
        Me.btn_delete.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_delete.LabelTextColor = System.Drawing.Color.White
        Me.btn_delete.Location = New System.Drawing.Point(289, 122)
        Me.btn_delete.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_delete.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_delete.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 32
        Me.btn_delete.TabStop = False
        '
        'btn_add
        '
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.Resources.button
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = "#添加新铃声"
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(289, 42)
        Me.btn_add.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_add.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_add.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(118, 34)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 30
        Me.btn_add.TabStop = False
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
        Me.btn_close.Location = New System.Drawing.Point(393, 3)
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
        Me.btn_minimize.Location = New System.Drawing.Point(373, 3)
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
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImage = CType(resources.GetObject("pnlProgress.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Location = New System.Drawing.Point(502, 92)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(342, 184)
        Me.pnlProgress.TabIndex = 34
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
        'btn_down
        '
        Me.btn_down.BackColor = System.Drawing.Color.Transparent
        Me.btn_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_down.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_down.Image = My.Resources.Resources.button
        Me.btn_down.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_down.LabelText = "#铃声导出"
        Me.btn_down.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_down.LabelTextColor = System.Drawing.Color.White
        Me.btn_down.Location = New System.Drawing.Point(289, 241)
        Me.btn_down.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_down.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_down.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_down.Name = "btn_down"
        Me.btn_down.ndAutoSize = True
        Me.btn_down.ndGuiPositionData = "0,0,0,0"
        Me.btn_down.Size = New System.Drawing.Size(118, 34)
        Me.btn_down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_down.TabIndex = 35
        Me.btn_down.TabStop = False
        '
        'btn_Check
        '
        Me.btn_Check.BackColor = System.Drawing.Color.Transparent
        Me.btn_Check.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Check.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Check.Image = My.Resources.Resources.button
        Me.btn_Check.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Check.LabelText = "#核查MeCCA"
        Me.btn_Check.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Check.LabelTextColor = System.Drawing.Color.White
        Me.btn_Check.Location = New System.Drawing.Point(289, 281)
        Me.btn_Check.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_Check.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_Check.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_Check.Name = "btn_Check"
        Me.btn_Check.ndAutoSize = True
        Me.btn_Check.ndGuiPositionData = "0,0,0,0"
        Me.btn_Check.Size = New System.Drawing.Size(118, 34)
        Me.btn_Check.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Check.TabIndex = 36
        Me.btn_Check.TabStop = False
        '
        'RingtonesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(423, 385)
        Me.Controls.Add(Me.btn_Check)
        Me.Controls.Add(Me.btn_down)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.btn_ren)
        Me.Controls.Add(Me.btn_delete)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.lvwList)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "RingtonesForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_ren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        CType(Me.btn_down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Check, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_ren As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents btn_down As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_Check As selmevio.brataNo.ndPictureButton
End Class
