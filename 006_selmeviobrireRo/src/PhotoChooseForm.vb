' Lets the user pick between downloading and uploading photos, then opens the matching photo form
' and closes itself. The phone interface and resource object given to the constructor are kept in
' fields and handed unchanged to whichever form is opened, and the same resource object supplies
' the form's texts.
Imports selmevio.iPhone
Imports selmevio.brataNo

Public Class PhotoChooseForm
    Inherits GuiBaseForm

    Private WithEvents MyiPhone As iPhoneInterface

    Private iResource As Resource

    ''' <summary>
    ''' Both arguments are stored in fields before CheckFolder runs, so code reached from that call
    ''' can already use them.
    ''' </summary>
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        CheckFolder()

    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        ' The captions and window title are read from resource keys under "PhotoChoose.", after
        ' the base class has applied its own interface settings.
        btn_down.LabelText = iResource.GetString("PhotoChoose.Choose1")
        btn_upload.LabelText = iResource.GetString("PhotoChoose.Choose2")

        Me.Text = iResource.GetString("PhotoChoose.Text")

    End Sub

    Private Sub btn_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_down.Click
        ' The new form is shown before this one closes, so the phone interface passes on without a
        ' gap.
        Dim child As New PhotoDownForm(MyiPhone, iResource)
        child.Show()

        Me.Close()

    End Sub

    Private Sub btn_upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_upload.Click
        Dim child As New PhotoUpForm(MyiPhone, iResource)
        child.Show()

        Me.Close()
    End Sub

End Class
