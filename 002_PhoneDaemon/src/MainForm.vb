Partial Public Class MainForm

    ''' <summary>
    ''' Adds a backslash only when it is missing, so file names can be appended directly.
    ''' </summary>
    Private mstrAppFolder As String = My.Application.Info.DirectoryPath & _
                                    IIf(My.Application.Info.DirectoryPath.EndsWith("\"), "", "\")
    ''' <summary>
    ''' For example, C:\Suite becomes C:\Suite\iphone pc suite.exe.
    ''' </summary>
    Private mstriPhonePCSuite As String = mstrAppFolder & "iphone pc suite.exe"
    Private mstrUpdater As String = mstrAppFolder & "AutoUpgrade.exe"
    Private mstrAutoRun As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private mstrAppKey As String = "PhoneDaemon"
    Private MyiPhone As selmevio.iPhone.iPhoneInterface
    Private msg As selmevio.brataNo.WMMessager
    Public Sub New()

        'We must call InitializeComponent first because we have design time dependencies.
        InitializeComponent()
        'Now, we can call our initialize functions to finish our startup process.
        InitLanguagePack()

        ' Get the WMMessager
        msg = New selmevio.brataNo.WMMessager(Me, String.Empty)
        AddHandler msg.OnMessage, AddressOf msg_OnMessage

        AddHandler Me.Load, AddressOf MainForm_Load

    End Sub

    Private Sub mnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Exit.Click
        Me.Close()
    End Sub

    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Hides the form on each paint so only the tray icon stays visible.
        Me.Visible = False
    End Sub

End Class
