<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarForm
    Inherits selmevio.brataNo.GuiBaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarForm))
        Me.Calendar1 = New System.Windows.Forms.MonthCalendar()
        Me.btn_update = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_maximize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.lvwList = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_savemodify = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_delete = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_List = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_Month = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_Alert2 = New System.Windows.Forms.Label()
        Me.lbl_Alert = New System.Windows.Forms.Label()
        Me.txt_Note = New System.Windows.Forms.TextBox()
        Me.lbl_Note = New System.Windows.Forms.Label()
        Me.pnl_bgr_lefttop = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr_leftbottom = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr = New selmevio.brataNo.ndPanel(Me.components)
        Me.NdPanel5 = New selmevio.brataNo.ndPanel(Me.components)
        Me.NdPanel4 = New selmevio.brataNo.ndPanel(Me.components)
        Me.cbo_Alert2 = New System.Windows.Forms.ComboBox()
        Me.cbo_Alert = New System.Windows.Forms.ComboBox()
        Me.NdPanel3 = New selmevio.brataNo.ndPanel(Me.components)
        Me.chk_NeverEndRepeat = New selmevio.brataNo.ndCheckBox()
        Me.txt_EndRepeat = New System.Windows.Forms.MaskedTextBox()
        Me.cbo_Repeat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NdPanel2 = New selmevio.brataNo.ndPanel(Me.components)
        Me.chk_AllDay = New selmevio.brataNo.ndCheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Starts = New System.Windows.Forms.MaskedTextBox()
        Me.txt_Ends = New System.Windows.Forms.MaskedTextBox()
        Me.NdPanel1 = New selmevio.brataNo.ndPanel(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Title = New System.Windows.Forms.TextBox()
        Me.txt_Location = New System.Windows.Forms.TextBox()
        Me.NdPanel6 = New selmevio.brataNo.ndPanel(Me.components)
        Me.NdBtnSync = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.lblSingleProgress = New System.Windows.Forms.Label()
        Me.pgbSingle = New System.Windows.Forms.ProgressBar()
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_savemodify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Month, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_lefttop.SuspendLayout()
        Me.pnl_bgr_leftbottom.SuspendLayout()
        Me.pnl_bgr.SuspendLayout()
        Me.NdPanel5.SuspendLayout()
        Me.NdPanel4.SuspendLayout()
        Me.NdPanel3.SuspendLayout()
        Me.NdPanel2.SuspendLayout()
        Me.NdPanel1.SuspendLayout()
        Me.NdPanel6.SuspendLayout()
        CType(Me.NdBtnSync, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'Calendar1
        '
        Me.Calendar1.Location = New System.Drawing.Point(1, 1)
        Me.Calendar1.Name = "Calendar1"
        Me.Calendar1.ShowWeekNumbers = True
        Me.Calendar1.TabIndex = 0
        Me.Calendar1.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        '
        'btn_update
        '
        Me.btn_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_update.BackColor = System.Drawing.Color.Transparent
        Me.btn_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_update.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.Image = My.Resources.button
        Me.btn_update.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_update.LabelText = "更新到手机"
        Me.btn_update.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_update.LabelTextColor = System.Drawing.Color.White
        Me.btn_update.Location = New System.Drawing.Point(705, 558)
        Me.btn_update.MouseDownImage = My.Resources.button_d
        Me.btn_update.MouseHoverImage = My.Resources.button_h
        Me.btn_update.MouseLeaveImage = My.Resources.button
        Me.btn_update.Name = "btn_update"
        Me.btn_update.ndAutoSize = True
        Me.btn_update.ndGuiPositionData = "0,0,0,0"
        Me.btn_update.Size = New System.Drawing.Size(118, 34)
        Me.btn_update.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_update.TabIndex = 44
        Me.btn_update.TabStop = False
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.BackColor = System.Drawing.Color.Transparent
        Me.btn_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.Image = My.Resources.close
        Me.btn_close.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_close.LabelText = ""
        Me.btn_close.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.LabelTextColor = System.Drawing.Color.White
        Me.btn_close.Location = New System.Drawing.Point(808, 3)
        Me.btn_close.MouseDownImage = My.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 43
        Me.btn_close.TabStop = False
        '
        'btn_maximize
        '
        Me.btn_maximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_maximize.BackColor = System.Drawing.Color.Transparent
        Me.btn_maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_maximize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.Image = My.Resources.maximize
        Me.btn_maximize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_maximize.LabelText = ""
        Me.btn_maximize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_maximize.LabelTextColor = System.Drawing.Color.White
        Me.btn_maximize.Location = New System.Drawing.Point(789, 3)
        Me.btn_maximize.MouseDownImage = My.Resources.maximize_d
        Me.btn_maximize.MouseHoverImage = My.Resources.maximize_h
        Me.btn_maximize.MouseLeaveImage = My.Resources.maximize
        Me.btn_maximize.Name = "btn_maximize"
        Me.btn_maximize.ndAutoSize = True
        Me.btn_maximize.ndGuiPositionData = "0,0,0,0"
        Me.btn_maximize.Size = New System.Drawing.Size(19, 19)
        Me.btn_maximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_maximize.TabIndex = 42
        Me.btn_maximize.TabStop = False
        '
        'btn_minimize
        '
        Me.btn_minimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_minimize.BackColor = System.Drawing.Color.Transparent
        Me.btn_minimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_minimize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.Image = My.Resources.minimize
        Me.btn_minimize.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_minimize.LabelText = ""
        Me.btn_minimize.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_minimize.LabelTextColor = System.Drawing.Color.White
        Me.btn_minimize.Location = New System.Drawing.Point(770, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 41
        Me.btn_minimize.TabStop = False
        '
        'lvwList
        '
        Me.lvwList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwList.Location = New System.Drawing.Point(2, 2)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(305, 294)
        Me.lvwList.TabIndex = 47
        Me.lvwList.UseCompatibleStateImageBehavior = False
        Me.lvwList.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow.gif")
        '
        'btn_savemodify
        '
        Me.btn_savemodify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_savemodify.BackColor = System.Drawing.Color.Transparent
        Me.btn_savemodify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_savemodify.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_savemodify.Image = My.Resources.button
        Me.btn_savemodify.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_savemodify.LabelText = "保存修改"
        Me.btn_savemodify.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_savemodify.LabelTextColor = System.Drawing.Color.White
        Me.btn_savemodify.Location = New System.Drawing.Point(457, 558)
        Me.btn_savemodify.MouseDownImage = My.Resources.button_d
        Me.btn_savemodify.MouseHoverImage = My.Resources.button_h
        Me.btn_savemodify.MouseLeaveImage = My.Resources.button
        Me.btn_savemodify.Name = "btn_savemodify"
        Me.btn_savemodify.ndAutoSize = True
        Me.btn_savemodify.ndGuiPositionData = "0,0,0,0"
        Me.btn_savemodify.Size = New System.Drawing.Size(118, 34)
        Me.btn_savemodify.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_savemodify.TabIndex = 51
        Me.btn_savemodify.TabStop = False
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.button
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = "添加"
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(333, 558)
        Me.btn_add.MouseDownImage = My.Resources.button_d
        Me.btn_add.MouseHoverImage = My.Resources.button_h
        Me.btn_add.MouseLeaveImage = My.Resources.button
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(118, 34)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 50
        Me.btn_add.TabStop = False
        '
        'btn_delete
        '
        Me.btn_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.Image = My.Resources.button
        Me.btn_delete.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_delete.LabelText = "删除"
        Me.btn_delete.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_delete.LabelTextColor = System.Drawing.Color.White
        Me.btn_delete.Location = New System.Drawing.Point(581, 558)
        Me.btn_delete.MouseDownImage = My.Resources.button_d
        Me.btn_delete.MouseHoverImage = My.Resources.button_h
        Me.btn_delete.MouseLeaveImage = My.Resources.button
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.ndAutoSize = True
        Me.btn_delete.ndGuiPositionData = "0,0,0,0"
        Me.btn_delete.Size = New System.Drawing.Size(118, 34)
        Me.btn_delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_delete.TabIndex = 49
        Me.btn_delete.TabStop = False
        '
        'btn_List
        '
        Me.btn_List.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_List.BackColor = System.Drawing.Color.Transparent
        Me.btn_List.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_List.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_List.Image = My.Resources.button
        Me.btn_List.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_List.LabelText = "日程清单"
        Me.btn_List.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_List.LabelTextColor = System.Drawing.Color.White
        Me.btn_List.Location = New System.Drawing.Point(70, 303)
        Me.btn_List.MouseDownImage = My.Resources.button_d
        Me.btn_List.MouseHoverImage = My.Resources.button_h
        Me.btn_List.MouseLeaveImage = My.Resources.button
        Me.btn_List.Name = "btn_List"
        Me.btn_List.ndAutoSize = True
        Me.btn_List.ndGuiPositionData = "0,0,0,0"
        Me.btn_List.Size = New System.Drawing.Size(118, 34)
        Me.btn_List.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_List.TabIndex = 53
        Me.btn_List.TabStop = False
        '
        'btn_Month
        '
        Me.btn_Month.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Month.BackColor = System.Drawing.Color.Transparent
        Me.btn_Month.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Month.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Month.Image = My.Resources.button
        Me.btn_Month.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Month.LabelText = "按日期显示"
        Me.btn_Month.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Month.LabelTextColor = System.Drawing.Color.White
        Me.btn_Month.Location = New System.Drawing.Point(190, 303)
        Me.btn_Month.MouseDownImage = My.Resources.button_d
        Me.btn_Month.MouseHoverImage = My.Resources.button_h
        Me.btn_Month.MouseLeaveImage = My.Resources.button
        Me.btn_Month.Name = "btn_Month"
        Me.btn_Month.ndAutoSize = True
        Me.btn_Month.ndGuiPositionData = "0,0,0,0"
        Me.btn_Month.Size = New System.Drawing.Size(118, 34)
        Me.btn_Month.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Month.TabIndex = 54
        Me.btn_Month.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(15, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 17)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "到"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(15, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 17)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "从"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(15, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 17)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "重复"
        '
        'lbl_Alert2
        '
        Me.lbl_Alert2.AutoSize = True
        Me.lbl_Alert2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Alert2.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alert2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.lbl_Alert2.Location = New System.Drawing.Point(15, 44)
        Me.lbl_Alert2.Name = "lbl_Alert2"
        Me.lbl_Alert2.Size = New System.Drawing.Size(83, 17)
        Me.lbl_Alert2.TabIndex = 70
        Me.lbl_Alert2.Text = "第二次提醒"
        '
        'lbl_Alert
        '
        Me.lbl_Alert.AutoSize = True
        Me.lbl_Alert.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Alert.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.lbl_Alert.Location = New System.Drawing.Point(15, 14)
        Me.lbl_Alert.Name = "lbl_Alert"
        Me.lbl_Alert.Size = New System.Drawing.Size(38, 17)
        Me.lbl_Alert.TabIndex = 69
        Me.lbl_Alert.Text = "提醒"
        '
        'txt_Note
        '
        Me.txt_Note.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Note.Location = New System.Drawing.Point(119, 13)
        Me.txt_Note.Multiline = True
        Me.txt_Note.Name = "txt_Note"
        Me.txt_Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Note.Size = New System.Drawing.Size(309, 87)
        Me.txt_Note.TabIndex = 75
        '
        'lbl_Note
        '
        Me.lbl_Note.AutoSize = True
        Me.lbl_Note.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Note.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Note.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.lbl_Note.Location = New System.Drawing.Point(15, 13)
        Me.lbl_Note.Name = "lbl_Note"
        Me.lbl_Note.Size = New System.Drawing.Size(38, 17)
        Me.lbl_Note.TabIndex = 74
        Me.lbl_Note.Text = "备注"
        '
        'pnl_bgr_lefttop
        '
        Me.pnl_bgr_lefttop.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_lefttop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_lefttop.Controls.Add(Me.Calendar1)
        Me.pnl_bgr_lefttop.Location = New System.Drawing.Point(19, 38)
        Me.pnl_bgr_lefttop.Name = "pnl_bgr_lefttop"
        Me.pnl_bgr_lefttop.ndBackgroundImage = CType(resources.GetObject("pnl_bgr_lefttop.ndBackgroundImage"), System.Drawing.Image)
        Me.pnl_bgr_lefttop.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_lefttop.Size = New System.Drawing.Size(309, 152)
        Me.pnl_bgr_lefttop.TabIndex = 76
        '
        'pnl_bgr_leftbottom
        '
        Me.pnl_bgr_leftbottom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr_leftbottom.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_leftbottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_leftbottom.Controls.Add(Me.lvwList)
        Me.pnl_bgr_leftbottom.Location = New System.Drawing.Point(0, 0)
        Me.pnl_bgr_leftbottom.Name = "pnl_bgr_leftbottom"
        Me.pnl_bgr_leftbottom.ndBackgroundImage = My.Resources.bgr_left
        Me.pnl_bgr_leftbottom.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_leftbottom.Size = New System.Drawing.Size(309, 298)
        Me.pnl_bgr_leftbottom.TabIndex = 77
        '
        'pnl_bgr
        '
        Me.pnl_bgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_bgr.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr.Controls.Add(Me.NdPanel5)
        Me.pnl_bgr.Controls.Add(Me.NdPanel4)
        Me.pnl_bgr.Controls.Add(Me.NdPanel3)
        Me.pnl_bgr.Controls.Add(Me.NdPanel2)
        Me.pnl_bgr.Controls.Add(Me.NdPanel1)
        Me.pnl_bgr.Location = New System.Drawing.Point(339, 39)
        Me.pnl_bgr.Name = "pnl_bgr"
        Me.pnl_bgr.ndBackgroundImage = My.Resources.bgr_right
        Me.pnl_bgr.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr.Size = New System.Drawing.Size(481, 495)
        Me.pnl_bgr.TabIndex = 78
        '
        'NdPanel5
        '
        Me.NdPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdPanel5.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel5.Controls.Add(Me.txt_Note)
        Me.NdPanel5.Controls.Add(Me.lbl_Note)
        Me.NdPanel5.Location = New System.Drawing.Point(19, 371)
        Me.NdPanel5.Name = "NdPanel5"
        Me.NdPanel5.ndBackgroundImage = CType(resources.GetObject("NdPanel5.ndBackgroundImage"), System.Drawing.Image)
        Me.NdPanel5.ndGuiPositionData = "13,13,13,13"
        Me.NdPanel5.Size = New System.Drawing.Size(443, 113)
        Me.NdPanel5.TabIndex = 82
        '
        'NdPanel4
        '
        Me.NdPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdPanel4.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel4.Controls.Add(Me.cbo_Alert2)
        Me.NdPanel4.Controls.Add(Me.cbo_Alert)
        Me.NdPanel4.Controls.Add(Me.lbl_Alert)
        Me.NdPanel4.Controls.Add(Me.lbl_Alert2)
        Me.NdPanel4.Location = New System.Drawing.Point(19, 292)
        Me.NdPanel4.Name = "NdPanel4"
        Me.NdPanel4.ndBackgroundImage = CType(resources.GetObject("NdPanel4.ndBackgroundImage"), System.Drawing.Image)
        Me.NdPanel4.ndGuiPositionData = "13,13,13,13"
        Me.NdPanel4.Size = New System.Drawing.Size(443, 73)
        Me.NdPanel4.TabIndex = 81
        '
        'cbo_Alert2
        '
        Me.cbo_Alert2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_Alert2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Alert2.FormattingEnabled = True
        Me.cbo_Alert2.Location = New System.Drawing.Point(119, 42)
        Me.cbo_Alert2.Name = "cbo_Alert2"
        Me.cbo_Alert2.Size = New System.Drawing.Size(309, 20)
        Me.cbo_Alert2.TabIndex = 80
        '
        'cbo_Alert
        '
        Me.cbo_Alert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_Alert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Alert.FormattingEnabled = True
        Me.cbo_Alert.Location = New System.Drawing.Point(119, 12)
        Me.cbo_Alert.Name = "cbo_Alert"
        Me.cbo_Alert.Size = New System.Drawing.Size(309, 20)
        Me.cbo_Alert.TabIndex = 79
        '
        'NdPanel3
        '
        Me.NdPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdPanel3.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel3.Controls.Add(Me.chk_NeverEndRepeat)
        Me.NdPanel3.Controls.Add(Me.txt_EndRepeat)
        Me.NdPanel3.Controls.Add(Me.cbo_Repeat)
        Me.NdPanel3.Controls.Add(Me.Label6)
        Me.NdPanel3.Controls.Add(Me.Label3)
        Me.NdPanel3.Location = New System.Drawing.Point(19, 213)
        Me.NdPanel3.Name = "NdPanel3"
        Me.NdPanel3.ndBackgroundImage = CType(resources.GetObject("NdPanel3.ndBackgroundImage"), System.Drawing.Image)
        Me.NdPanel3.ndGuiPositionData = "13,13,13,13"
        Me.NdPanel3.Size = New System.Drawing.Size(443, 73)
        Me.NdPanel3.TabIndex = 80
        '
        'chk_NeverEndRepeat
        '
        Me.chk_NeverEndRepeat.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_NeverEndRepeat.AutoSize = True
        Me.chk_NeverEndRepeat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_NeverEndRepeat.Location = New System.Drawing.Point(334, 37)
        Me.chk_NeverEndRepeat.Name = "chk_NeverEndRepeat"
        Me.chk_NeverEndRepeat.ndCheckedImage = CType(resources.GetObject("chk_NeverEndRepeat.ndCheckedImage"), System.Drawing.Image)
        Me.chk_NeverEndRepeat.ndGuiPositionData = "0,0,0,0"
        Me.chk_NeverEndRepeat.ndUnCheckImage = CType(resources.GetObject("chk_NeverEndRepeat.ndUnCheckImage"), System.Drawing.Image)
        Me.chk_NeverEndRepeat.Size = New System.Drawing.Size(94, 27)
        Me.chk_NeverEndRepeat.TabIndex = 81
        Me.chk_NeverEndRepeat.Text = "NdCheckBox1"
        Me.chk_NeverEndRepeat.UseVisualStyleBackColor = True
        '
        'txt_EndRepeat
        '
        Me.txt_EndRepeat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_EndRepeat.Culture = New System.Globalization.CultureInfo("")
        Me.txt_EndRepeat.Enabled = False
        Me.txt_EndRepeat.Location = New System.Drawing.Point(119, 40)
        Me.txt_EndRepeat.Mask = "0000-00-00"
        Me.txt_EndRepeat.Name = "txt_EndRepeat"
        Me.txt_EndRepeat.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txt_EndRepeat.Size = New System.Drawing.Size(209, 21)
        Me.txt_EndRepeat.TabIndex = 80
        '
        'cbo_Repeat
        '
        Me.cbo_Repeat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_Repeat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Repeat.FormattingEnabled = True
        Me.cbo_Repeat.Location = New System.Drawing.Point(119, 13)
        Me.cbo_Repeat.Name = "cbo_Repeat"
        Me.cbo_Repeat.Size = New System.Drawing.Size(309, 20)
        Me.cbo_Repeat.TabIndex = 78
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "结束"
        '
        'NdPanel2
        '
        Me.NdPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdPanel2.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel2.Controls.Add(Me.chk_AllDay)
        Me.NdPanel2.Controls.Add(Me.Label7)
        Me.NdPanel2.Controls.Add(Me.txt_Starts)
        Me.NdPanel2.Controls.Add(Me.txt_Ends)
        Me.NdPanel2.Controls.Add(Me.Label5)
        Me.NdPanel2.Controls.Add(Me.Label4)
        Me.NdPanel2.Location = New System.Drawing.Point(19, 104)
        Me.NdPanel2.Name = "NdPanel2"
        Me.NdPanel2.ndBackgroundImage = CType(resources.GetObject("NdPanel2.ndBackgroundImage"), System.Drawing.Image)
        Me.NdPanel2.ndGuiPositionData = "13,13,13,13"
        Me.NdPanel2.Size = New System.Drawing.Size(443, 103)
        Me.NdPanel2.TabIndex = 79
        '
        'chk_AllDay
        '
        Me.chk_AllDay.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_AllDay.AutoSize = True
        Me.chk_AllDay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_AllDay.Location = New System.Drawing.Point(119, 68)
        Me.chk_AllDay.Name = "chk_AllDay"
        Me.chk_AllDay.ndCheckedImage = CType(resources.GetObject("chk_AllDay.ndCheckedImage"), System.Drawing.Image)
        Me.chk_AllDay.ndGuiPositionData = "0,0,0,0"
        Me.chk_AllDay.ndUnCheckImage = CType(resources.GetObject("chk_AllDay.ndUnCheckImage"), System.Drawing.Image)
        Me.chk_AllDay.Size = New System.Drawing.Size(94, 27)
        Me.chk_AllDay.TabIndex = 82
        Me.chk_AllDay.Text = "NdCheckBox2"
        Me.chk_AllDay.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(15, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 17)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "全天"
        '
        'txt_Starts
        '
        Me.txt_Starts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Starts.Culture = New System.Globalization.CultureInfo("")
        Me.txt_Starts.Location = New System.Drawing.Point(119, 11)
        Me.txt_Starts.Mask = "0000-00-00 90:00"
        Me.txt_Starts.Name = "txt_Starts"
        Me.txt_Starts.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txt_Starts.Size = New System.Drawing.Size(309, 21)
        Me.txt_Starts.TabIndex = 80
        '
        'txt_Ends
        '
        Me.txt_Ends.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Ends.Culture = New System.Globalization.CultureInfo("")
        Me.txt_Ends.Location = New System.Drawing.Point(119, 41)
        Me.txt_Ends.Mask = "0000-00-00 90:00"
        Me.txt_Ends.Name = "txt_Ends"
        Me.txt_Ends.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txt_Ends.Size = New System.Drawing.Size(309, 21)
        Me.txt_Ends.TabIndex = 79
        '
        'NdPanel1
        '
        Me.NdPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdPanel1.BackColor = System.Drawing.Color.Transparent
        Me.NdPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel1.Controls.Add(Me.Label1)
        Me.NdPanel1.Controls.Add(Me.Label2)
        Me.NdPanel1.Controls.Add(Me.txt_Title)
        Me.NdPanel1.Controls.Add(Me.txt_Location)
        Me.NdPanel1.Location = New System.Drawing.Point(19, 15)
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.ndBackgroundImage = My.Resources.bgr_list
        Me.NdPanel1.ndGuiPositionData = "13,13,13,13"
        Me.NdPanel1.Size = New System.Drawing.Size(443, 83)
        Me.NdPanel1.TabIndex = 78
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(15, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "标题"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 17)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "说明"
        '
        'txt_Title
        '
        Me.txt_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Title.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.txt_Title.ForeColor = System.Drawing.Color.Blue
        Me.txt_Title.Location = New System.Drawing.Point(119, 15)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(309, 21)
        Me.txt_Title.TabIndex = 61
        '
        'txt_Location
        '
        Me.txt_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Location.Location = New System.Drawing.Point(119, 47)
        Me.txt_Location.Name = "txt_Location"
        Me.txt_Location.Size = New System.Drawing.Size(309, 21)
        Me.txt_Location.TabIndex = 60
        '
        'NdPanel6
        '
        Me.NdPanel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NdPanel6.BackColor = System.Drawing.SystemColors.Control
        Me.NdPanel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel6.Controls.Add(Me.pnl_bgr_leftbottom)
        Me.NdPanel6.Controls.Add(Me.btn_Month)
        Me.NdPanel6.Controls.Add(Me.btn_List)
        Me.NdPanel6.Location = New System.Drawing.Point(19, 196)
        Me.NdPanel6.Name = "NdPanel6"
        Me.NdPanel6.ndBackgroundImage = CType(resources.GetObject("NdPanel6.ndBackgroundImage"), System.Drawing.Image)
        Me.NdPanel6.ndGuiPositionData = "4,4,4,4"
        Me.NdPanel6.Size = New System.Drawing.Size(309, 338)
        Me.NdPanel6.TabIndex = 79
        '
        'NdBtnSync
        '
        Me.NdBtnSync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdBtnSync.BackColor = System.Drawing.Color.Transparent
        Me.NdBtnSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NdBtnSync.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NdBtnSync.Image = My.Resources.button
        Me.NdBtnSync.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NdBtnSync.LabelText = "导入/导出"
        Me.NdBtnSync.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NdBtnSync.LabelTextColor = System.Drawing.Color.White
        Me.NdBtnSync.Location = New System.Drawing.Point(209, 558)
        Me.NdBtnSync.MouseDownImage = My.Resources.button_d
        Me.NdBtnSync.MouseHoverImage = My.Resources.button_h
        Me.NdBtnSync.MouseLeaveImage = My.Resources.button
        Me.NdBtnSync.Name = "NdBtnSync"
        Me.NdBtnSync.ndAutoSize = True
        Me.NdBtnSync.ndGuiPositionData = "0,0,0,0"
        Me.NdBtnSync.Size = New System.Drawing.Size(118, 34)
        Me.NdBtnSync.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NdBtnSync.TabIndex = 80
        Me.NdBtnSync.TabStop = False
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.Transparent
        Me.pnlProgress.BackgroundImage = CType(resources.GetObject("pnlProgress.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.lblSingleProgress)
        Me.pnlProgress.Controls.Add(Me.pgbSingle)
        Me.pnlProgress.Location = New System.Drawing.Point(900, 210)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(342, 184)
        Me.pnlProgress.TabIndex = 81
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
        'CalendarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 604)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.NdBtnSync)
        Me.Controls.Add(Me.NdPanel6)
        Me.Controls.Add(Me.pnl_bgr)
        Me.Controls.Add(Me.pnl_bgr_lefttop)
        Me.Controls.Add(Me.btn_savemodify)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.btn_update)
        Me.Controls.Add(Me.btn_delete)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_maximize)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "CalendarForm"
        Me.ndGuiBackground = My.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.Resizeable = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalendarForm"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_update, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_maximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_savemodify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_delete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Month, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_lefttop.ResumeLayout(False)
        Me.pnl_bgr_leftbottom.ResumeLayout(False)
        Me.pnl_bgr.ResumeLayout(False)
        Me.NdPanel5.ResumeLayout(False)
        Me.NdPanel5.PerformLayout()
        Me.NdPanel4.ResumeLayout(False)
        Me.NdPanel4.PerformLayout()
        Me.NdPanel3.ResumeLayout(False)
        Me.NdPanel3.PerformLayout()
        Me.NdPanel2.ResumeLayout(False)
        Me.NdPanel2.PerformLayout()
        Me.NdPanel1.ResumeLayout(False)
        Me.NdPanel1.PerformLayout()
        Me.NdPanel6.ResumeLayout(False)
        Me.NdPanel6.PerformLayout()
        CType(Me.NdBtnSync, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Calendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents btn_update As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_maximize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_savemodify As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_delete As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_List As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_Month As selmevio.brataNo.ndPictureButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Alert2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Alert As System.Windows.Forms.Label
    Friend WithEvents txt_Note As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Note As System.Windows.Forms.Label
    Friend WithEvents pnl_bgr_lefttop As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr_leftbottom As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr As selmevio.brataNo.ndPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NdPanel1 As selmevio.brataNo.ndPanel
    Friend WithEvents NdPanel4 As selmevio.brataNo.ndPanel
    Friend WithEvents NdPanel3 As selmevio.brataNo.ndPanel
    Friend WithEvents NdPanel2 As selmevio.brataNo.ndPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents txt_Location As System.Windows.Forms.TextBox
    Friend WithEvents NdPanel5 As selmevio.brataNo.ndPanel
    Friend WithEvents txt_Ends As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_EndRepeat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbo_Repeat As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Starts As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbo_Alert2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_Alert As System.Windows.Forms.ComboBox
    Friend WithEvents NdPanel6 As selmevio.brataNo.ndPanel
    Friend WithEvents chk_NeverEndRepeat As selmevio.brataNo.ndCheckBox
    Friend WithEvents chk_AllDay As selmevio.brataNo.ndCheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NdBtnSync As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar

End Class
