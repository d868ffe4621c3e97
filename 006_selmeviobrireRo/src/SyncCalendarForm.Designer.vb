<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyncCalendarForm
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
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.NdBtnSync = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPanel7 = New selmevio.brataNo.ndPanel(Me.components)
        Me.rBtnvCalendarToiPhone = New System.Windows.Forms.RadioButton
        Me.rBtniPhoneTovCalendar = New System.Windows.Forms.RadioButton
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NdBtnSync, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NdPanel7.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btn_close.Location = New System.Drawing.Point(265, 3)
        Me.btn_close.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 46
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
        Me.btn_minimize.Location = New System.Drawing.Point(244, 3)
        Me.btn_minimize.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 44
        Me.btn_minimize.TabStop = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(26, 51)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(149, 16)
        Me.RadioButton1.TabIndex = 47
        Me.RadioButton1.Text = "从outlook同步到iPhone"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(26, 23)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(149, 16)
        Me.RadioButton2.TabIndex = 48
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "从iPhone同步到outlook"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'NdBtnSync
        '
        Me.NdBtnSync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NdBtnSync.BackColor = System.Drawing.Color.Transparent
        Me.NdBtnSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NdBtnSync.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NdBtnSync.Image = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.NdBtnSync.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NdBtnSync.LabelText = "确定"
        Me.NdBtnSync.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NdBtnSync.LabelTextColor = System.Drawing.Color.White
        Me.NdBtnSync.Location = New System.Drawing.Point(86, 186)
        Me.NdBtnSync.MouseDownImage = Global.selmevio.brireRo.My.Resources.Resources.button_d
        Me.NdBtnSync.MouseHoverImage = Global.selmevio.brireRo.My.Resources.Resources.button_h
        Me.NdBtnSync.MouseLeaveImage = Global.selmevio.brireRo.My.Resources.Resources.button
        Me.NdBtnSync.Name = "NdBtnSync"
        Me.NdBtnSync.ndAutoSize = True
        Me.NdBtnSync.ndGuiPositionData = "0,0,0,0"
        Me.NdBtnSync.Size = New System.Drawing.Size(118, 34)
        Me.NdBtnSync.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NdBtnSync.TabIndex = 81
        Me.NdBtnSync.TabStop = False
        '
        'NdPanel7
        '
        Me.NdPanel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel7.Controls.Add(Me.rBtnvCalendarToiPhone)
        Me.NdPanel7.Controls.Add(Me.rBtniPhoneTovCalendar)
        Me.NdPanel7.Controls.Add(Me.RadioButton2)
        Me.NdPanel7.Controls.Add(Me.RadioButton1)
        Me.NdPanel7.Location = New System.Drawing.Point(12, 36)
        Me.NdPanel7.Name = "NdPanel7"
        Me.NdPanel7.ndBackgroundImage = Global.selmevio.brireRo.My.Resources.Resources.bgr_right
        Me.NdPanel7.ndGuiPositionData = "4,4,4,4"
        Me.NdPanel7.Size = New System.Drawing.Size(269, 144)
        Me.NdPanel7.TabIndex = 83
        '
        'rBtnvCalendarToiPhone
        '
        Me.rBtnvCalendarToiPhone.AutoSize = True
        Me.rBtnvCalendarToiPhone.BackColor = System.Drawing.Color.Transparent
        Me.rBtnvCalendarToiPhone.ForeColor = System.Drawing.Color.Black
        Me.rBtnvCalendarToiPhone.Location = New System.Drawing.Point(26, 107)
        Me.rBtnvCalendarToiPhone.Name = "rBtnvCalendarToiPhone"
        Me.rBtnvCalendarToiPhone.Size = New System.Drawing.Size(203, 16)
        Me.rBtnvCalendarToiPhone.TabIndex = 50
        Me.rBtnvCalendarToiPhone.Text = "从vCalendar文件(ics)导入iPhone"
        Me.rBtnvCalendarToiPhone.UseVisualStyleBackColor = False
        '
        'rBtniPhoneTovCalendar
        '
        Me.rBtniPhoneTovCalendar.AutoSize = True
        Me.rBtniPhoneTovCalendar.BackColor = System.Drawing.Color.Transparent
        Me.rBtniPhoneTovCalendar.ForeColor = System.Drawing.Color.Black
        Me.rBtniPhoneTovCalendar.Location = New System.Drawing.Point(26, 79)
        Me.rBtniPhoneTovCalendar.Name = "rBtniPhoneTovCalendar"
        Me.rBtniPhoneTovCalendar.Size = New System.Drawing.Size(215, 16)
        Me.rBtniPhoneTovCalendar.TabIndex = 49
        Me.rBtniPhoneTovCalendar.Text = "从iPhone导出到vCalendar文件(ics)"
        Me.rBtniPhoneTovCalendar.UseVisualStyleBackColor = False
        '
        'SyncCalendarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 230)
        Me.Controls.Add(Me.NdPanel7)
        Me.Controls.Add(Me.NdBtnSync)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SyncCalendarForm"
        Me.ndGuiBackground = Global.selmevio.brireRo.My.Resources.Resources.bgr_01
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyncCalendarForm"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NdBtnSync, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NdPanel7.ResumeLayout(False)
        Me.NdPanel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NdBtnSync As selmevio.brataNo.ndPictureButton
    Friend WithEvents NdPanel7 As selmevio.brataNo.ndPanel
    Friend WithEvents rBtnvCalendarToiPhone As System.Windows.Forms.RadioButton
    Friend WithEvents rBtniPhoneTovCalendar As System.Windows.Forms.RadioButton
End Class
