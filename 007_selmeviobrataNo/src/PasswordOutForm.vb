' Shows a dialog that asks for a new password twice, with the same skinned buttons and resource
' captions as the single-entry form plus a second prompt label. The caller shows the form and
' reads PassWord only after an OK result. OK succeeds only when both text boxes hold identical
' text, and Cancel or closing the window leaves PassWord empty.
Option Explicit On 
Option Strict On


Imports ResourceDll.Resource
Public Class PasswordOutForm
    Inherits GuiBaseForm

    Public PassWord As String = String.Empty

    ''' <summary>
    ''' Runs once per application, before the first instance is constructed.
    ''' </summary>
    Shared Sub New()
        PriviZo.Startup()
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ndGuiBackground = MyResourceDLL.GetImage("bgr_white")
        btnOK.MouseDownImage = MyResourceDLL.GetImage("button_d")
        btnOK.MouseHoverImage = MyResourceDLL.GetImage("button_h")
        btnOK.MouseLeaveImage = MyResourceDLL.GetImage("button")

        btnCancel.MouseDownImage = MyResourceDLL.GetImage("button_d")
        btnCancel.MouseHoverImage = MyResourceDLL.GetImage("button_h")
        btnCancel.MouseLeaveImage = MyResourceDLL.GetImage("button")

        Me.Text = Resource.GetInstance().GetString("PassWordForm.Text")
        Me.btnOK.LabelText = Resource.GetInstance().GetString("Common.Button.OK")
        Me.btnCancel.LabelText = Resource.GetInstance().GetString("Common.Button.Cancel")

        Me.LabelPass1.Text = Resource.GetInstance().GetString("PassWordForm.Label.Enter1")
        Me.LabelPass2.Text = Resource.GetInstance().GetString("PassWordForm.Label.Enter2")

        AddToControl(btnCancel)
        AddToControl(btnOK)

        ' Preset to Cancel, so a mismatch followed by closing the window, or a press of Cancel,
        ' never reports OK.
        MyBase.DialogResult = DialogResult.Cancel

    End Sub

    Public Sub SetText(ByVal strText As String)
        Label.Text() = strText
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The two entries must agree; otherwise the confirmation is cleared for another try.
        If TextBox1.Text <> TextBox2.Text Then
            ' Only the confirmation box is emptied: typing "abc" and then "abd" keeps "abc" in
            ' TextBox1 and leaves an empty TextBox2 with the focus, while the dialog stays open.
            TextBox2.Clear()
            TextBox2.Focus()
            Return
        End If
        ' Reached only when both entries match exactly, case included; two empty boxes also match
        ' and return OK with an empty string.
        PassWord = TextBox1.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


End Class
