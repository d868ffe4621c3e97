<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.pic_Title = New System.Windows.Forms.PictureBox
        Me.pnl_Update = New System.Windows.Forms.Panel
        Me.lbl_LocalUpdate = New System.Windows.Forms.Label
        Me.btn_UpdateNow = New System.Windows.Forms.Button
        Me.btn_CodesUpdateNow = New System.Windows.Forms.Button
        Me.btn_UpdateLater = New System.Windows.Forms.Button
        Me.pnl_Download = New System.Windows.Forms.Panel
        Me.lblSingleProgress = New System.Windows.Forms.Label
        Me.pgbSingle = New System.Windows.Forms.ProgressBar
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.pic_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Update.SuspendLayout()
        Me.pnl_Download.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic_Title
        '
        Me.pic_Title.BackColor = System.Drawing.Color.White
        Me.pic_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.pic_Title.Image = Global.valtaTia.My.Resources.Resources.Launch
        Me.pic_Title.Location = New System.Drawing.Point(0, 0)
        Me.pic_Title.Name = "pic_Title"
        Me.pic_Title.Size = New System.Drawing.Size(384, 60)
        Me.pic_Title.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_Title.TabIndex = 0
        Me.pic_Title.TabStop = False
        '
        'pnl_Update
        '
        Me.pnl_Update.Controls.Add(Me.lbl_LocalUpdate)
        Me.pnl_Update.Controls.Add(Me.btn_UpdateNow)
        Me.pnl_Update.Controls.Add(Me.btn_CodesUpdateNow)
        Me.pnl_Update.Controls.Add(Me.btn_UpdateLater)
        Me.pnl_Update.Location = New System.Drawing.Point(0, 60)
        Me.pnl_Update.Name = "pnl_Update"
        Me.pnl_Update.Size = New System.Drawing.Size(384, 110)
        Me.pnl_Update.TabIndex = 1
        Me.pnl_Update.Visible = False
        '
        'lbl_LocalUpdate
        '
        Me.lbl_LocalUpdate.Location = New System.Drawing.Point(12, 10)
        Me.lbl_LocalUpdate.Name = "lbl_LocalUpdate"
        Me.lbl_LocalUpdate.Size = New System.Drawing.Size(360, 50)
        Me.lbl_LocalUpdate.TabIndex = 0
        '
        'btn_UpdateNow
        '
        Me.btn_UpdateNow.Location = New System.Drawing.Point(12, 70)
        Me.btn_UpdateNow.Name = "btn_UpdateNow"
        Me.btn_UpdateNow.Size = New System.Drawing.Size(112, 28)
        Me.btn_UpdateNow.TabIndex = 1
        Me.btn_UpdateNow.Text = "Update now"
        '
        'btn_CodesUpdateNow
        '
        Me.btn_CodesUpdateNow.Location = New System.Drawing.Point(136, 70)
        Me.btn_CodesUpdateNow.Name = "btn_CodesUpdateNow"
        Me.btn_CodesUpdateNow.Size = New System.Drawing.Size(112, 28)
        Me.btn_CodesUpdateNow.TabIndex = 2
        Me.btn_CodesUpdateNow.Text = "Update codes now"
        '
        'btn_UpdateLater
        '
        Me.btn_UpdateLater.Location = New System.Drawing.Point(260, 70)
        Me.btn_UpdateLater.Name = "btn_UpdateLater"
        Me.btn_UpdateLater.Size = New System.Drawing.Size(112, 28)
        Me.btn_UpdateLater.TabIndex = 3
        Me.btn_UpdateLater.Text = "Update later"
        '
        'pnl_Download
        '
        Me.pnl_Download.Controls.Add(Me.lblSingleProgress)
        Me.pnl_Download.Controls.Add(Me.pgbSingle)
        Me.pnl_Download.Controls.Add(Me.btn_Cancel)
        Me.pnl_Download.Location = New System.Drawing.Point(0, 60)
        Me.pnl_Download.Name = "pnl_Download"
        Me.pnl_Download.Size = New System.Drawing.Size(384, 110)
        Me.pnl_Download.TabIndex = 2
        Me.pnl_Download.Visible = False
        '
        'lblSingleProgress
        '
        Me.lblSingleProgress.Location = New System.Drawing.Point(12, 10)
        Me.lblSingleProgress.Name = "lblSingleProgress"
        Me.lblSingleProgress.Size = New System.Drawing.Size(360, 20)
        Me.lblSingleProgress.TabIndex = 0
        '
        'pgbSingle
        '
        Me.pgbSingle.Location = New System.Drawing.Point(12, 36)
        Me.pgbSingle.Name = "pgbSingle"
        Me.pgbSingle.Size = New System.Drawing.Size(360, 20)
        Me.pgbSingle.TabIndex = 1
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(260, 70)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(112, 28)
        Me.btn_Cancel.TabIndex = 2
        Me.btn_Cancel.Text = "Cancel"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "AutoUpgrade"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 170)
        Me.Controls.Add(Me.pnl_Download)
        Me.Controls.Add(Me.pnl_Update)
        Me.Controls.Add(Me.pic_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iPhone PC Suite Update"
        CType(Me.pic_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Update.ResumeLayout(False)
        Me.pnl_Download.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblSingleProgress As System.Windows.Forms.Label
    Friend WithEvents pgbSingle As System.Windows.Forms.ProgressBar
    Friend WithEvents pic_Title As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_Download As System.Windows.Forms.Panel
    Friend WithEvents pnl_Update As System.Windows.Forms.Panel
    Friend WithEvents lbl_LocalUpdate As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents btn_UpdateLater As System.Windows.Forms.Button
    Friend WithEvents btn_UpdateNow As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_CodesUpdateNow As System.Windows.Forms.Button

End Class
