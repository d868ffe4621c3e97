' Shows a feedback page inside an embedded browser, or a local offline notice when no network is
' available, on a borderless form. It supplies its own close, maximize/restore and minimize
' buttons. Button captions and the window title come from the Resource object passed to the
' constructor.
Imports selmevio.brataNo

Public Class BugCollectForm
    Inherits GuiBaseForm

    Dim MyiPhone As selmevio.iPhone.iPhoneInterface
    Dim iResource As Resource

    ''' <summary>
    ''' Only the resource object is kept here; SetInterface reads its strings later.
    ''' </summary>
    Public Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, ByVal iResource As selmevio.brataNo.Resource)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.iResource = iResource
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        ' Any state other than Normal, which in practice is Maximized, falls to the Else branch
        ' and restores the window. The button images always show what the next click will do.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            With btn_maximize
                .MouseLeaveImage = My.Resources.Resources.normal
                .MouseDownImage = My.Resources.Resources.normal_d
                .MouseHoverImage = My.Resources.Resources.normal_h
            End With
        Else
            Me.WindowState = FormWindowState.Normal
            With btn_maximize
                .MouseLeaveImage = My.Resources.Resources.maximize
                .MouseDownImage = My.Resources.Resources.maximize_d
                .MouseHoverImage = My.Resources.Resources.maximize_h
            End With
        End If
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub InitControls()
        If My.Computer.Network.IsAvailable Then
            ' The guestbook path is appended directly to the base URL from SiteUrl, so that base
            ' must end with a slash, as the default here does.
            wbWebSite.Url = New System.Uri(SiteUrl("FeedbackSite", "http://feedback.example/") & "iphone/soft/guestbook.php")
        Else
            ' Document is Nothing until a page has loaded; clearing it first stops the old page
            ' from lingering under the offline notice.
            If wbWebSite.Document IsNot Nothing Then wbWebSite.Document.OpenNew(False)
            wbWebSite.DocumentText = "<html><head></head><body bgcolor=#202020><br /><br /><div align=center style='color:white'>Cannot connect to our website.</div></body></html>"
        End If
    End Sub
    Protected Overrides Sub SetInterface()
        ' Base setup runs first, so these localized labels take precedence.
        MyBase.SetInterface()
        btn_exit.LabelText = iResource.GetString("BugCollect.Button.Close")
        Me.Text = iResource.GetString("BugCollect.Text")
    End Sub
    ''' <summary>
    ''' Closes the form exactly as the title-bar close button does.
    ''' </summary>
    Private Sub btn_exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub
End Class
