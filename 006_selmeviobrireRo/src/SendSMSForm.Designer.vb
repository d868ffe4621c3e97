<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendSMSForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_minimize As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_send As selmevio.brataNo.ndPictureButton
    Friend WithEvents txt_SMS As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents txt_To As System.Windows.Forms.TextBox
    Friend WithEvents btn_add As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_bgr_right As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_bgr_left As selmevio.brataNo.ndPanel
    Friend WithEvents txt_History As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_Exit As selmevio.brataNo.ndPictureButton


    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_minimize = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_send = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.txt_SMS = New System.Windows.Forms.TextBox()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.txt_To = New System.Windows.Forms.TextBox()
        Me.btn_add = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_bgr_right = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_bgr_left = New selmevio.brataNo.ndPanel(Me.components)
        Me.txt_History = New System.Windows.Forms.RichTextBox()
        Me.btn_Exit = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_send, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_bgr_right.SuspendLayout()
        Me.pnl_bgr_left.SuspendLayout()
        CType(Me.btn_Exit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.btn_close.Location = New System.Drawing.Point(498, 3)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 38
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
        Me.btn_minimize.Location = New System.Drawing.Point(479, 3)
        Me.btn_minimize.MouseDownImage = My.Resources.Resources.minimize_d
        Me.btn_minimize.MouseHoverImage = My.Resources.Resources.minimize_h
        Me.btn_minimize.MouseLeaveImage = My.Resources.Resources.minimize
        Me.btn_minimize.Name = "btn_minimize"
        Me.btn_minimize.ndAutoSize = True
        Me.btn_minimize.ndGuiPositionData = "0,0,0,0"
        Me.btn_minimize.Size = New System.Drawing.Size(19, 19)
        Me.btn_minimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_minimize.TabIndex = 36
        Me.btn_minimize.TabStop = False
        '
        'btn_send
        '
        Me.btn_send.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_send.BackColor = System.Drawing.Color.Transparent
        Me.btn_send.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_send.Enabled = False
        Me.btn_send.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_send.Image = My.Resources.Resources.button
        Me.btn_send.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_send.LabelText = "发送 Ctrl+Enter"
        Me.btn_send.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_send.LabelTextColor = System.Drawing.Color.White
        Me.btn_send.Location = New System.Drawing.Point(277, 401)
        Me.btn_send.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_send.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_send.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_send.Name = "btn_send"
        Me.btn_send.ndAutoSize = True
        Me.btn_send.ndGuiPositionData = "0,0,0,0"
        Me.btn_send.Size = New System.Drawing.Size(118, 34)
        Me.btn_send.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_send.TabIndex = 40
        Me.btn_send.TabStop = False
        '
        'txt_SMS
        '
        Me.txt_SMS.BackColor = System.Drawing.Color.White
        Me.txt_SMS.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt_SMS.Location = New System.Drawing.Point(5, 237)
        Me.txt_SMS.Multiline = True
        Me.txt_SMS.Name = "txt_SMS"
        Me.txt_SMS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_SMS.Size = New System.Drawing.Size(495, 98)
        Me.txt_SMS.TabIndex = 41
        '
        'lbl_Info
        '
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info.Location = New System.Drawing.Point(7, 9)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(53, 12)
        Me.lbl_Info.TabIndex = 42
        Me.lbl_Info.Text = "发送给："
        '
        'txt_To
        '
        Me.txt_To.BackColor = System.Drawing.Color.White
        Me.txt_To.Location = New System.Drawing.Point(61, 5)
        Me.txt_To.Name = "txt_To"
        Me.txt_To.Size = New System.Drawing.Size(404, 21)
        Me.txt_To.TabIndex = 43
        '
        'btn_add
        '
        Me.btn_add.BackColor = System.Drawing.Color.Transparent
        Me.btn_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_add.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.Image = My.Resources.Resources.collapse
        Me.btn_add.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_add.LabelText = ""
        Me.btn_add.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_add.LabelTextColor = System.Drawing.Color.White
        Me.btn_add.Location = New System.Drawing.Point(467, 3)
        Me.btn_add.MouseDownImage = My.Resources.Resources.collapse
        Me.btn_add.MouseHoverImage = My.Resources.Resources.collapse
        Me.btn_add.MouseLeaveImage = My.Resources.Resources.collapse
        Me.btn_add.Name = "btn_add"
        Me.btn_add.ndAutoSize = True
        Me.btn_add.ndGuiPositionData = "0,0,0,0"
        Me.btn_add.Size = New System.Drawing.Size(25, 25)
        Me.btn_add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_add.TabIndex = 45
        Me.btn_add.TabStop = False
        '
        'pnl_bgr_right
        '
        Me.pnl_bgr_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_right.Controls.Add(Me.txt_To)
        Me.pnl_bgr_right.Controls.Add(Me.btn_add)
        Me.pnl_bgr_right.Controls.Add(Me.lbl_Info)
        Me.pnl_bgr_right.Location = New System.Drawing.Point(5, 203)
        Me.pnl_bgr_right.Name = "pnl_bgr_right"
        Me.pnl_bgr_right.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.pnl_bgr_right.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_right.Size = New System.Drawing.Size(495, 31)
        Me.pnl_bgr_right.TabIndex = 50
        '
        'pnl_bgr_left
        '
        Me.pnl_bgr_left.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_bgr_left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_bgr_left.Controls.Add(Me.txt_History)
        Me.pnl_bgr_left.Controls.Add(Me.pnl_bgr_right)
        Me.pnl_bgr_left.Controls.Add(Me.txt_SMS)
        Me.pnl_bgr_left.Location = New System.Drawing.Point(10, 39)
        Me.pnl_bgr_left.Name = "pnl_bgr_left"
        Me.pnl_bgr_left.ndBackgroundImage = My.Resources.Resources.bgr_right
        Me.pnl_bgr_left.ndGuiPositionData = "4,4,4,4"
        Me.pnl_bgr_left.Size = New System.Drawing.Size(505, 340)
        Me.pnl_bgr_left.TabIndex = 51
        '
        'txt_History
        '
        Me.txt_History.BackColor = System.Drawing.Color.White
        Me.txt_History.Location = New System.Drawing.Point(5, 5)
        Me.txt_History.Name = "txt_History"
        Me.txt_History.ReadOnly = True
        Me.txt_History.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_History.Size = New System.Drawing.Size(495, 196)
        Me.txt_History.TabIndex = 52
        Me.txt_History.Text = ""
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_Exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Exit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Exit.Image = My.Resources.Resources.button
        Me.btn_Exit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_Exit.LabelText = "关闭"
        Me.btn_Exit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Exit.LabelTextColor = System.Drawing.Color.White
        Me.btn_Exit.Location = New System.Drawing.Point(397, 401)
        Me.btn_Exit.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_Exit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_Exit.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.ndAutoSize = True
        Me.btn_Exit.ndGuiPositionData = "0,0,0,0"
        Me.btn_Exit.Size = New System.Drawing.Size(118, 34)
        Me.btn_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Exit.TabIndex = 52
        Me.btn_Exit.TabStop = False
        '
        'SendSMSForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(527, 447)
        Me.Controls.Add(Me.btn_Exit)
        Me.Controls.Add(Me.btn_send)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_minimize)
        Me.Controls.Add(Me.pnl_bgr_left)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "SendSMSForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_minimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_send, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_bgr_right.ResumeLayout(False)
        Me.pnl_bgr_right.PerformLayout()
        Me.pnl_bgr_left.ResumeLayout(False)
        Me.pnl_bgr_left.PerformLayout()
        CType(Me.btn_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
