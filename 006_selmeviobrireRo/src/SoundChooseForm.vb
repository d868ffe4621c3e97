' Lets the user pick one of two sound categories and opens the matching modal form. The
' constructor keeps the device interface and resource object and then calls CheckFolder.
' SetInterface fills captions from resource strings. OK opens a UISoundsForm or RingtonesForm,
' handing on the same interface and resource, and then closes this dialog.
Imports selmevio.iPhone
Imports selmevio.brataNo

Public Class SoundChooseForm
    Inherits GuiBaseForm
    Private WithEvents MyiPhone As iPhoneInterface
    Private iResource As Resource

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        Call CheckFolder()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        btnOK.Text = iResource.GetString("SoundChoose.Button.OK")
        btnExit.Text = iResource.GetString("SoundChoose.Button.Cancel")

        ' rbChoose2 is the ringtones option and rbChoose1 the UI sounds option, matching the
        ' branches in btnOK_Click.
        rbChoose2.Text = iResource.GetString("SoundChoose.rb.Ringtones")
        rbChoose1.Text = iResource.GetString("SoundChoose.rb.UISounds")

        Me.Text = iResource.GetString("SoundChoose.Text")
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Form As System.Windows.Forms.Form = Nothing

        If rbChoose1.Checked Then
            Form = New UISoundsForm(MyiPhone, iResource)
        ElseIf rbChoose2.Checked Then
            Form = New RingtonesForm(MyiPhone, iResource)
        End If

        ' If neither option is checked, no form opens, but the dialog still closes.
        If Form IsNot Nothing Then
            Form.ShowDialog()
            ' ShowDialog blocks until the child form closes, so disposing here happens only after
            ' the user is done with it.
            Form.Dispose()
        End If

        Me.Close()
    End Sub

End Class
