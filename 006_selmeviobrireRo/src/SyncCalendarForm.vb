' Shows a dialog where the user picks a calendar sync direction: between the phone and Outlook, or
' between the phone and a vCalendar file. The constructor sets the result to Cancel, and only the
' sync button changes it to OK. If the registry has no Outlook application path, the constructor
' disables the Outlook choices. After the dialog closes, the caller reads IsSyncOutlook to learn
' which option was checked.
Imports selmevio.brataNo
Imports selmevio.iPhone
Imports Microsoft.Win32
Partial Public Class SyncCalendarForm
    Inherits GuiBaseForm

    Private MyiPhone As iPhoneInterface
    Private iResource As Resource

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' Closing by any other route therefore reports Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()

        '查看注册表实现查找功能
        Dim regKey As RegistryKey = Nothing
        Try
            ' A missing App Paths entry for OUTLOOK.EXE is treated as no Outlook, so the
            ' iPhone-to-vCalendar option is preselected instead.
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE")
            If regKey Is Nothing Then
                RadioButton1.Enabled = False
                RadioButton2.Enabled = False
                rBtniPhoneTovCalendar.Checked = True
            End If
        Finally
            ' Runs even if OpenSubKey throws, so an opened key is always closed.
            If Not (regKey Is Nothing) Then
                regKey.Close()
            End If
        End Try
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.RadioButton1.Text = iResource.GetString("SyncCalendar.OutlookToIPhone")
        Me.RadioButton2.Text = iResource.GetString("SyncCalendar.IPhoneToOutlook")
        Me.NdBtnSync.LabelText = iResource.GetString("SyncCalendar.Button.Comfirm")
        Me.rBtnvCalendarToiPhone.Text = iResource.GetString("SyncCalendar.vCalToiPhone")
        Me.rBtniPhoneTovCalendar.Text = iResource.GetString("SyncCalendar.iPhoneTovCal")
        Me.Text = iResource.GetString("SyncCalendar.Text")
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub NdBtnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NdBtnSync.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns 1 for RadioButton2, 2 for RadioButton1, 3 for iPhone-to-vCalendar and 4 for
    ''' vCalendar-to-iPhone, or 0 if none is checked.
    ''' </summary>
    Public ReadOnly Property IsSyncOutlook() As Integer
        Get
            If Me.RadioButton2.Checked Then
                Return 1
            ElseIf Me.RadioButton1.Checked Then
                Return 2
            ElseIf Me.rBtniPhoneTovCalendar.Checked Then
                Return 3
            ElseIf Me.rBtnvCalendarToiPhone.Checked Then
                Return 4
            End If
            Return 0
        End Get
    End Property
End Class
