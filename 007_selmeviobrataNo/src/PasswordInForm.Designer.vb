<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordInForm
#Region " Windows Form Designer generated code "

    Inherits GuiBaseForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label = New System.Windows.Forms.Label
        Me.LabelPass1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnOK = New ndPictureButton
        Me.btnCancel = New ndPictureButton
        Me.SuspendLayout()
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.Location = New System.Drawing.Point(20, 30)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(260, 24)
        '
        'LabelPass1
        '
        Me.LabelPass1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPass1.Location = New System.Drawing.Point(20, 62)
        Me.LabelPass1.Name = "LabelPass1"
        Me.LabelPass1.Size = New System.Drawing.Size(90, 20)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(115, 60)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = "*"c
        Me.TextBox1.Size = New System.Drawing.Size(165, 21)
        Me.TextBox1.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.LabelTextColor = System.Drawing.Color.Black
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.LabelTextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.LabelTextColor = System.Drawing.Color.Black
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        '
        'PasswordInForm
        '
        Me.ClientSize = New System.Drawing.Size(300, 140)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.LabelPass1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PasswordInForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label As System.Windows.Forms.Label
    Private WithEvents btnCancel As ndPictureButton
    Private WithEvents btnOK As ndPictureButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelPass1 As System.Windows.Forms.Label
#End Region

End Class
