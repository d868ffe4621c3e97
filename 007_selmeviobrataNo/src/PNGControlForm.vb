Partial Class PNGControlForm

    Private mPNGForm As PNGForm

    Public Sub New()
        MyBase.New()

        ' Created before InitializeComponent so that handlers raised while the designer code
        ' sets properties, such as TextChanged, already find mPNGForm.
        mPNGForm = New PNGForm(Me)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub PNGControlForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Me.DesignMode Then
            ' Owned forms close with their owner; detaching first keeps mPNGForm.Close from
            ' closing this form again while it is already closing.
            Me.Owner = Nothing

            Me.Visible = False
            mPNGForm.Visible = False

            mPNGForm.Close()
        End If
    End Sub

    Private Sub PNGControlForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Needs a BackgroundImage set at design time; without one the size step below throws a
        ' NullReferenceException.
        If Not Me.DesignMode Then
            'Set the size of the form to be the size of the background image
            Me.Size = Me.BackgroundImage.Size

            'Transfer the background image to the PNGForm
            mPNGForm.SetPngBackground(Me.BackgroundImage)

            'Transfer the size and text from this dummy form to the real PNG Form
            mPNGForm.Location = Me.Location
            mPNGForm.Size = Me.Size
            mPNGForm.Text = Me.Text
            mPNGForm.Icon = Me.Icon

            'Hide this dummy form
            Me.Hide()

            'Now Set the Owner of this dummy form to be the PNGForm
            Me.Owner = mPNGForm

            'Set the background image of this dummy form to be nothing
            Me.BackgroundImage = Nothing

            'Set the transparency key for this form to be the back colour
            Me.TransparencyKey = Me.BackColor

            'Now we don't want this dummy form to appear in the taskbar so set that property
            Me.ShowInTaskbar = False

            'Show the PNGForm
            mPNGForm.Show()

            'Process all windows messages in the queue
            Application.DoEvents()
        End If
    End Sub

    Private Sub PNGControlForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Me.DesignMode Then
            'Has the form just been minimised?
            If Me.WindowState = FormWindowState.Minimized Then
                'Yup so hide this dummy form
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub PNGControlForm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        ' This form is kept out of the taskbar, so the caption is mirrored onto mPNGForm.
        mPNGForm.Text = Me.Text
    End Sub
End Class
