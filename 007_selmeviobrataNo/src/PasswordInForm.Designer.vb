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

    Friend WithEvents Label As System.Windows.Forms.Label
    Private WithEvents btnCancel As ndPictureButton
    Private WithEvents btnOK As ndPictureButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelPass1 As System.Windows.Forms.Label
#End Region

End Class
