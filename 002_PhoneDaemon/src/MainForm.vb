Partial Public Class MainForm

    ''' <summary>
    ''' Adds this system's separator only when it is missing, so file names can be appended directly
    ''' and a started program finds its libraries beside the path it is given.
    ''' </summary>
    Private mstrAppFolder As String = My.Application.Info.DirectoryPath & _
                                    IIf(My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar), "", IO.Path.DirectorySeparatorChar)
    ''' <summary>
    ''' For example, C:\Suite becomes C:\Suite\iPhone PC Suite.exe.
    ''' </summary>
    Private mstriPhonePCSuite As String = mstrAppFolder & "iPhone PC Suite.exe"
    Private mstrUpdater As String = mstrAppFolder & "AutoUpgrade.exe"
    Private mstrAutoRun As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private mstrAppKey As String = "PhoneDaemon"
    Private MyiPhone As selmevio.iPhone.iPhoneInterface
    Private msg As selmevio.brataNo.WMMessager
    ''' <summary>
    ''' The suite copy started here; under Mono other programs are listed under the runtime's name.
    ''' </summary>
    Private mSuite As Process
    Public Sub New()

        'We must call InitializeComponent first because we have design time dependencies.
        InitializeComponent()
        'Now, we can call our initialize functions to finish our startup process.
        InitLanguagePack()

        ' Get the WMMessager
        Try
            msg = New selmevio.brataNo.WMMessager(Me, String.Empty)
            AddHandler msg.OnMessage, AddressOf msg_OnMessage
        Catch ex As EntryPointNotFoundException
            ' User32 is Windows only: without it no peer window messages arrive.
        End Try

        AddHandler Me.Load, AddressOf MainForm_Load

    End Sub

    Private Sub InitLanguagePack()
        With LangResource.iResource
            Me.Text = .GetString("PhoneDaemon.Text")
            NotifyIcon1.Text = Me.Text
            mnu_iPhonePCSuite.Text = .GetString("PhoneDaemon.Menu.iPhonePCSuite")
            mnu_CheckUpdate.Text = .GetString("PhoneDaemon.Menu.CheckUpdate")
            mnu_AutoRun.Text = .GetString("PhoneDaemon.Menu.AutoRun")
            mnu_Exit.Text = .GetString("PhoneDaemon.Menu.Exit")
        End With
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyiPhone = New selmevio.iPhone.iPhoneInterface
        AddHandler MyiPhone.Connect, AddressOf MyiPhone_Connect

        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(mstrAutoRun)
            mnu_AutoRun.Checked = key IsNot Nothing AndAlso key.GetValue(mstrAppKey) IsNot Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Text sent by a peer window is shown from the tray icon.
    ''' </summary>
    Private Sub msg_OnMessage(ByVal sender As Object, ByVal e As selmevio.brataNo.WMMessager.WindowsMessageEventArgs)
        NotifyIcon1.ShowBalloonTip(3000, Me.Text, e.Data, ToolTipIcon.Info)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The handle is created inside the WMMessager constructor, before msg is set.
        If msg IsNot Nothing Then
            msg.ProcessMsg(m)
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Raised on the phone's own thread; only a process is started here.
    ''' </summary>
    Private Sub MyiPhone_Connect(ByVal sender As Object, ByVal e As selmevio.iPhone.NotificationMessage)
        If Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(mstriPhonePCSuite)).Length = 0 _
            AndAlso (mSuite Is Nothing OrElse mSuite.HasExited) Then
            mSuite = Process.Start(mstriPhonePCSuite)
        End If
    End Sub

    Private Sub mnu_iPhonePCSuite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_iPhonePCSuite.Click
        mSuite = Process.Start(mstriPhonePCSuite)
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        mnu_iPhonePCSuite.PerformClick()
    End Sub

    Private Sub mnu_CheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CheckUpdate.Click
        Process.Start(mstrUpdater)
    End Sub

    ''' <summary>
    ''' Writes or removes this program's value under the current user's Run key.
    ''' </summary>
    Private Sub mnu_AutoRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AutoRun.Click
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(mstrAutoRun)
            If mnu_AutoRun.Checked Then
                key.DeleteValue(mstrAppKey, False)
            Else
                key.SetValue(mstrAppKey, """" & Application.ExecutablePath & """")
            End If
        End Using
        mnu_AutoRun.Checked = Not mnu_AutoRun.Checked
    End Sub

    Private Sub mnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Exit.Click
        Me.Close()
    End Sub

    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Hides the form on each paint so only the tray icon stays visible.
        Me.Visible = False
    End Sub

End Class
