<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShutdownForm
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
        Me.components = New System.ComponentModel.Container
        Me.btn_restart = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_reboot = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_shutdown = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.btn_close = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.pnl_Func1 = New selmevio.brataNo.ndPanel(Me.components)
        Me.pnl_Shutdown = New selmevio.brataNo.ndPanel(Me.components)
        Me.btn_shutdown_Confirm = New selmevio.brataNo.ndPictureButton(Me.components)
        CType(Me.btn_restart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_reboot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_shutdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Func1.SuspendLayout()
        Me.pnl_Shutdown.SuspendLayout()
        CType(Me.btn_shutdown_Confirm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_restart
        '
        Me.btn_restart.BackColor = System.Drawing.Color.Transparent
        Me.btn_restart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_restart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_restart.Image = My.Resources.Resources.restart
        Me.btn_restart.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_restart.LabelText = "#注销"
        Me.btn_restart.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_restart.LabelTextColor = System.Drawing.Color.White
        Me.btn_restart.Location = New System.Drawing.Point(13, 9)
        Me.btn_restart.MouseDownImage = My.Resources.Resources.restart_d
        Me.btn_restart.MouseHoverImage = My.Resources.Resources.restart_h
        Me.btn_restart.MouseLeaveImage = My.Resources.Resources.restart
        Me.btn_restart.Name = "btn_restart"
        Me.btn_restart.ndAutoSize = True
        Me.btn_restart.ndGuiPositionData = "0,0,0,0"
        Me.btn_restart.Size = New System.Drawing.Size(64, 76)
        Me.btn_restart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_restart.TabIndex = 0
        Me.btn_restart.TabStop = False
        '
        'btn_reboot
        '
        Me.btn_reboot.BackColor = System.Drawing.Color.Transparent
        Me.btn_reboot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_reboot.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_reboot.Image = My.Resources.Resources.reboot
        Me.btn_reboot.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_reboot.LabelText = "#重新启动"
        Me.btn_reboot.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_reboot.LabelTextColor = System.Drawing.Color.White
        Me.btn_reboot.Location = New System.Drawing.Point(104, 9)
        Me.btn_reboot.MouseDownImage = My.Resources.Resources.reboot_d
        Me.btn_reboot.MouseHoverImage = My.Resources.Resources.reboot_d
        Me.btn_reboot.MouseLeaveImage = My.Resources.Resources.reboot
        Me.btn_reboot.Name = "btn_reboot"
        Me.btn_reboot.ndAutoSize = True
        Me.btn_reboot.ndGuiPositionData = "0,0,0,0"
        Me.btn_reboot.Size = New System.Drawing.Size(64, 76)
        Me.btn_reboot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_reboot.TabIndex = 1
        Me.btn_reboot.TabStop = False
        '
        'btn_shutdown
        '
        Me.btn_shutdown.BackColor = System.Drawing.Color.Transparent
        Me.btn_shutdown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_shutdown.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_shutdown.Image = My.Resources.Resources.shutdown
        Me.btn_shutdown.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_shutdown.LabelText = "#关机"
        Me.btn_shutdown.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_shutdown.LabelTextColor = System.Drawing.Color.White
        Me.btn_shutdown.Location = New System.Drawing.Point(194, 9)
        Me.btn_shutdown.MouseDownImage = My.Resources.Resources.shutdown_d
        Me.btn_shutdown.MouseHoverImage = My.Resources.Resources.shutdown_h
        Me.btn_shutdown.MouseLeaveImage = My.Resources.Resources.shutdown
        Me.btn_shutdown.Name = "btn_shutdown"
        Me.btn_shutdown.ndAutoSize = True
        Me.btn_shutdown.ndGuiPositionData = "0,0,0,0"
        Me.btn_shutdown.Size = New System.Drawing.Size(64, 76)
        Me.btn_shutdown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_shutdown.TabIndex = 2
        Me.btn_shutdown.TabStop = False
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
        Me.btn_close.Location = New System.Drawing.Point(281, 10)
        Me.btn_close.MouseDownImage = My.Resources.Resources.close_d
        Me.btn_close.MouseHoverImage = My.Resources.Resources.close_h
        Me.btn_close.MouseLeaveImage = My.Resources.Resources.close
        Me.btn_close.Name = "btn_close"
        Me.btn_close.ndAutoSize = True
        Me.btn_close.ndGuiPositionData = "0,0,0,0"
        Me.btn_close.Size = New System.Drawing.Size(19, 19)
        Me.btn_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_close.TabIndex = 47
        Me.btn_close.TabStop = False
        '
        'pnl_Func1
        '
        Me.pnl_Func1.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Func1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_Func1.Controls.Add(Me.btn_restart)
        Me.pnl_Func1.Controls.Add(Me.btn_reboot)
        Me.pnl_Func1.Controls.Add(Me.btn_shutdown)
        Me.pnl_Func1.Location = New System.Drawing.Point(21, 45)
        Me.pnl_Func1.Name = "pnl_Func1"
        Me.pnl_Func1.ndBackgroundImage = Nothing
        Me.pnl_Func1.ndGuiPositionData = "0,0,0,0"
        Me.pnl_Func1.Size = New System.Drawing.Size(269, 98)
        Me.pnl_Func1.TabIndex = 48
        '
        'pnl_Shutdown
        '
        Me.pnl_Shutdown.BackColor = System.Drawing.Color.Transparent
        Me.pnl_Shutdown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnl_Shutdown.Controls.Add(Me.btn_shutdown_Confirm)
        Me.pnl_Shutdown.Location = New System.Drawing.Point(21, 149)
        Me.pnl_Shutdown.Name = "pnl_Shutdown"
        Me.pnl_Shutdown.ndBackgroundImage = Nothing
        Me.pnl_Shutdown.ndGuiPositionData = "0,0,0,0"
        Me.pnl_Shutdown.Size = New System.Drawing.Size(269, 98)
        Me.pnl_Shutdown.TabIndex = 48
        '
        'btn_shutdown_Confirm
        '
        Me.btn_shutdown_Confirm.BackColor = System.Drawing.Color.Transparent
        Me.btn_shutdown_Confirm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_shutdown_Confirm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_shutdown_Confirm.Image = My.Resources.Resources.shutdown
        Me.btn_shutdown_Confirm.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_shutdown_Confirm.LabelText = "#确认关机"
        Me.btn_shutdown_Confirm.LabelTextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_shutdown_Confirm.LabelTextColor = System.Drawing.Color.White
        Me.btn_shutdown_Confirm.Location = New System.Drawing.Point(104, 9)
        Me.btn_shutdown_Confirm.MouseDownImage = My.Resources.Resources.shutdown_d
        Me.btn_shutdown_Confirm.MouseHoverImage = My.Resources.Resources.shutdown_h
        Me.btn_shutdown_Confirm.MouseLeaveImage = My.Resources.Resources.shutdown
        Me.btn_shutdown_Confirm.Name = "btn_shutdown_Confirm"
        Me.btn_shutdown_Confirm.ndAutoSize = True
        Me.btn_shutdown_Confirm.ndGuiPositionData = "0,0,0,0"
        Me.btn_shutdown_Confirm.Size = New System.Drawing.Size(64, 76)
        Me.btn_shutdown_Confirm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_shutdown_Confirm.TabIndex = 2
        Me.btn_shutdown_Confirm.TabStop = False
        '
        'ShutdownForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 178)
        Me.Controls.Add(Me.pnl_Shutdown)
        Me.Controls.Add(Me.pnl_Func1)
        Me.Controls.Add(Me.btn_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "ShutdownForm"
        Me.ndGuiBackground = My.Resources.Resources.ShutdownBG
        Me.ndGuiPositionData = "11,42,9,9"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "关闭iphone"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_restart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_reboot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_shutdown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Func1.ResumeLayout(False)
        Me.pnl_Func1.PerformLayout()
        Me.pnl_Shutdown.ResumeLayout(False)
        Me.pnl_Shutdown.PerformLayout()
        CType(Me.btn_shutdown_Confirm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_restart As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_reboot As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_shutdown As selmevio.brataNo.ndPictureButton
    Friend WithEvents btn_close As selmevio.brataNo.ndPictureButton
    Friend WithEvents pnl_Func1 As selmevio.brataNo.ndPanel
    Friend WithEvents pnl_Shutdown As selmevio.brataNo.ndPanel
    Friend WithEvents btn_shutdown_Confirm As selmevio.brataNo.ndPictureButton
End Class
