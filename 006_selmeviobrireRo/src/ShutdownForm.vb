''' <summary>
''' Lets the user send restart, reboot or shutdown commands to a device through the interface passed
''' in, and closes the form after each command. Shutdown takes two clicks: the first swaps the main
''' panel for a confirmation panel, and only that panel's button sends the command. The constructor
''' subscribes to the device's Connect and Disconnect events, and closing the form unsubscribes
''' them. These events enable or disable all command buttons to match the connection, switching to
''' the UI thread when needed.
''' </summary>
Public Class ShutdownForm
    Inherits selmevio.brataNo.GuiBaseForm

    Private MyiPhone As iPhone.iPhoneInterface
    Private iResource As brataNo.Resource

    Public Sub New(ByVal MyiPhone As iPhone.iPhoneInterface, ByVal iResource As brataNo.Resource)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()

        ' These subscriptions are undone in FormClosing; otherwise the device object would keep
        ' calling into a closed form.
        AddHandler MyiPhone.Connect, AddressOf myPhone_Connect
        AddHandler MyiPhone.Disconnect, AddressOf myPhone_Disconnect
    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        With pnl_Func1
            .Visible = True
        End With
        With pnl_Shutdown
            .Visible = False
            ' The confirmation panel takes the main panel's position, so toggling visibility looks
            ' like one panel replacing the other.
            .Location = pnl_Func1.Location
        End With
    End Sub
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.Text = iResource.GetString("Shutdown.Text")
        btn_restart.LabelText = iResource.GetString("Shutdown.Button.Abort")
        btn_reboot.LabelText = iResource.GetString("Shutdown.Button.Reboot")
        btn_shutdown.LabelText = iResource.GetString("Shutdown.Button.Shutdown")
        btn_shutdown_Confirm.LabelText = iResource.GetString("Shutdown.Button.Shutdown.Confirm")
    End Sub


    Private Sub btn_restart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_restart.Click
        MyiPhone.Restart()
        Me.Close()
    End Sub

    Private Sub btn_reboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reboot.Click
        MyiPhone.Reboot()
        Me.Close()
    End Sub

    Private Sub btn_shutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_shutdown.Click
        ' Nothing is sent to the device yet; only the confirm button calls Shutdown.
        pnl_Shutdown.Visible = True
        pnl_Func1.Visible = False
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub myPhone_Connect(ByVal sender As Object, ByVal e As selmevio.iPhone.NotificationMessage)
        ' Device events may arrive on another thread, and controls may only be changed on the
        ' thread that created them, so Invoke runs SetState there.
        If Me.InvokeRequired Then
            Me.Invoke(New SetStateDelegate(AddressOf SetState), True)
        Else
            SetState(True)
        End If
    End Sub

    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As selmevio.iPhone.NotificationMessage)
        If Me.InvokeRequired Then
            Me.Invoke(New SetStateDelegate(AddressOf SetState), False)
        Else
            SetState(False)
        End If
    End Sub

    Private Sub ShutdownForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler MyiPhone.Connect, AddressOf myPhone_Connect
        RemoveHandler MyiPhone.Disconnect, AddressOf myPhone_Disconnect
    End Sub

    Public Delegate Sub SetStateDelegate(ByVal state As Boolean)
    ''' <summary>
    ''' The close button is left out, so the form can still be dismissed while disconnected.
    ''' </summary>
    Private Sub SetState(ByVal state As Boolean)
        btn_restart.Enabled = state
        btn_reboot.Enabled = state
        btn_shutdown.Enabled = state
        btn_shutdown_Confirm.Enabled = state
    End Sub

    Private Sub btn_shutdown_Confirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_shutdown_Confirm.Click
        MyiPhone.Shutdown()
        Me.Close()
    End Sub

End Class
