<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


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
