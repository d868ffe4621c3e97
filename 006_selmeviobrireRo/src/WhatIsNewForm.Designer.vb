<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatIsNewForm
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
        Me.btn_exit = New selmevio.brataNo.ndPictureButton(Me.components)
        Me.NdPanel1 = New selmevio.brataNo.ndPanel(Me.components)
        Me.txt_Info = New System.Windows.Forms.TextBox
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NdPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_exit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.Image = My.Resources.Resources.button
        Me.btn_exit.LabelFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_exit.LabelText = "关闭"
        Me.btn_exit.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_exit.LabelTextColor = System.Drawing.Color.White
        Me.btn_exit.Location = New System.Drawing.Point(360, 361)
        Me.btn_exit.MouseDownImage = My.Resources.Resources.button_d
        Me.btn_exit.MouseHoverImage = My.Resources.Resources.button_h
        Me.btn_exit.MouseLeaveImage = My.Resources.Resources.button
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.ndAutoSize = True
        Me.btn_exit.ndGuiPositionData = "0,0,0,0"
        Me.btn_exit.Size = New System.Drawing.Size(118, 34)
        Me.btn_exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_exit.TabIndex = 43
        Me.btn_exit.TabStop = False
        '
        'NdPanel1
        '
        Me.NdPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.NdPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NdPanel1.Controls.Add(Me.txt_Info)
        Me.NdPanel1.Location = New System.Drawing.Point(12, 39)
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.ndBackgroundImage = My.Resources.Resources.bgr_left
        Me.NdPanel1.ndGuiPositionData = "4,4,4,4"
        Me.NdPanel1.Size = New System.Drawing.Size(466, 302)
        Me.NdPanel1.TabIndex = 44
        '
        'txt_Info
        '
        Me.txt_Info.BackColor = System.Drawing.Color.White
        Me.txt_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Info.Location = New System.Drawing.Point(9, 4)
        Me.txt_Info.Multiline = True
        Me.txt_Info.Name = "txt_Info"
        Me.txt_Info.ReadOnly = True
        Me.txt_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Info.Size = New System.Drawing.Size(453, 294)
        Me.txt_Info.TabIndex = 0
        '
        'WhatIsNewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(490, 407)
        Me.Controls.Add(Me.NdPanel1)
        Me.Controls.Add(Me.btn_exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "WhatIsNewForm"
        Me.ndGuiBackground = My.Resources.Resources.bgr
        Me.ndGuiPositionData = "185,70,39,73"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "What Is New"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer))
        CType(Me.btn_exit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NdPanel1.ResumeLayout(False)
        Me.NdPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_exit As selmevio.brataNo.ndPictureButton
    Friend WithEvents NdPanel1 As selmevio.brataNo.ndPanel
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox
End Class
