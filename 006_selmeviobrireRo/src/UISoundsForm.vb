' Lets the user replace the system interface sounds on a connected phone with local audio files.
' LoadList fills a tiled, grouped list whose item keys are fixed device file names. Clicking an
' item, or the choose button, opens a file picker, and picking a file shows the upload panel while
' the list and window buttons are locked. OK copies that file over the selected item's name in the
' sounds folder. Cancel, or a successful upload, hides the panel and unlocks the controls again.
Imports selmevio.brataNo
Imports selmevio.iPhone

Public Class UISoundsForm

    ''' <summary>
    ''' Device folder for the sounds, with a trailing slash because file names are appended to it by
    ''' plain concatenation.
    ''' </summary>
    Dim mstrUISounds As String = "/System/Library/Audio/UISounds/"
    Private MyiPhone As iPhoneInterface
    Private iResource As Resource


    ''' <summary>
    ''' Stores the device and string-resource objects that every other method here reads.
    ''' </summary>
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        PublicModule.CheckFolder()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        lbl_Info.Text = iResource.GetString("UISounds.Lable.ActionInfo")
        Me.btnPlay.Text = iResource.GetString("UISounds.Button.TryLeston")
        Me.btnOK.Text = iResource.GetString("UISounds.Button.OK")
        Me.btnChoose.Text = iResource.GetString("UISounds.Button.ReChoose")
        Me.btnCancel.Text = iResource.GetString("UISounds.Button.Cancel")
        Me.lblName.Text = iResource.GetString("UISounds.Label.RingName")
        Me.Text = iResource.GetString("UISounds.Text")
    End Sub

    ''' <summary>
    ''' LabelEdit lets the user rename an item's display text only; the upload target comes from the
    ''' item's Name key, so a rename never changes which device file is written.
    ''' </summary>
    Protected Overloads Overrides Sub InitControls()
        With lvwList
            .View = View.Tile
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = True
            .ShowItemToolTips = False
            .LargeImageList = ImageList1
        End With

        Me.pnlSounds.Visible = False

        ' Uses a different resource key from SetInterface's title, so the window title depends on
        ' which of the two runs last.
        Me.Text = iResource.GetString("UISounds.Text2")

        LoadList()
    End Sub

    ''' <summary>
    ''' Locks or unlocks the list together with the close and minimize buttons, so the selection
    ''' cannot change and the window cannot close while the panel is open; the panel's own buttons
    ''' are unaffected.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled
        lvwList.Enabled = Enabled
    End Sub
    Private Sub LoadList()
        lvwList.Items.Clear()
        Dim lvgGroup As ListViewGroup

        ' If the folder is missing on the device, the list stays empty, so nothing can be selected
        ' and no upload can start.
        If MyiPhone.Exists(mstrUISounds) = False Then Exit Sub

        lvgGroup = lvwList.Groups.Add("General", "General")
        ' Items.Add(key, text, image) sets the key as the item's Name, which btnOK_Click later
        ' uses as the device file name; image 0 comes from ImageList1.
        lvwList.Items.Add("lock.caf", "Phone lock", 0).Group = lvgGroup
        lvwList.Items.Add("unlock.caf", "Phone unlock", 0).Group = lvgGroup
        lvwList.Items.Add("beep-beep.caf", "Charging", 0).Group = lvgGroup

        lvwList.Items.Add("low_power.caf", iResource.GetString("UISounds.ListGroups.LowEnergy"), 0).Group = lvgGroup
        lvwList.Items.Add("alarm.caf", iResource.GetString("UISounds.ListGroups.CalendarAlarm"), 0).Group = lvgGroup
        lvwList.Items.Add("Tock.caf", iResource.GetString("UISounds.ListGroups.KeyBoardSound"), 0).Group = lvgGroup
        lvwList.Items.Add("photoShutter.caf", iResource.GetString("UISounds.ListGroups.PhoneSound"), 0).Group = lvgGroup

        lvgGroup = lvwList.Groups.Add("Mail", iResource.GetString("UISounds.ListGroups.Email"))
        lvwList.Items.Add("new-mail.caf", iResource.GetString("UISounds.ListGroups.NewEmail"), 0).Group = lvgGroup
        lvwList.Items.Add("mail-sent.caf", iResource.GetString("UISounds.ListGroups.EmailSend"), 0).Group = lvgGroup

        lvgGroup = lvwList.Groups.Add("SMS", iResource.GetString("UISounds.ListGroups.SMS"))
        ' Exact string match: only version "1.0.2" lists the single sms-received file, and every
        ' other version lists six numbered ones; both cases then add the received and sent message
        ' sounds.
        If MyiPhone.Version = "1.0.2" Then
            lvwList.Items.Add("sms-received.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm"), 0).Group = lvgGroup
        Else
            lvwList.Items.Add("sms-received1.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm1"), 0).Group = lvgGroup
            lvwList.Items.Add("sms-received2.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm2"), 0).Group = lvgGroup
            lvwList.Items.Add("sms-received3.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm3"), 0).Group = lvgGroup
            lvwList.Items.Add("sms-received4.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm4"), 0).Group = lvgGroup
            lvwList.Items.Add("sms-received5.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm5"), 0).Group = lvgGroup
            lvwList.Items.Add("sms-received6.caf", iResource.GetString("UISounds.ListGroups.SMSAlarm6"), 0).Group = lvgGroup
        End If

        lvwList.Items.Add("ReceivedMessage.caf", iResource.GetString("UISounds.ListGroups.ReceiveSMS"), 0).Group = lvgGroup
        lvwList.Items.Add("SentMessage.caf", iResource.GetString("UISounds.ListGroups.SMSSend"), 0).Group = lvgGroup


        lvgGroup = lvwList.Groups.Add("Phone", iResource.GetString("UISounds.ListGroups.Item"))
        lvwList.Items.Add("dtmf-0.caf", iResource.GetString("UISounds.ListGroups.Item0"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-1.caf", iResource.GetString("UISounds.ListGroups.Item1"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-2.caf", iResource.GetString("UISounds.ListGroups.Item2"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-3.caf", iResource.GetString("UISounds.ListGroups.Item3"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-4.caf", iResource.GetString("UISounds.ListGroups.Item4"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-5.caf", iResource.GetString("UISounds.ListGroups.Item5"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-6.caf", iResource.GetString("UISounds.ListGroups.Item6"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-7.caf", iResource.GetString("UISounds.ListGroups.Item7"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-8.caf", iResource.GetString("UISounds.ListGroups.Item8"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-9.caf", iResource.GetString("UISounds.ListGroups.Item9"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-pound.caf", iResource.GetString("UISounds.ListGroups.Item10"), 0).Group = lvgGroup
        lvwList.Items.Add("dtmf-star.caf", iResource.GetString("UISounds.ListGroups.Item11"), 0).Group = lvgGroup
        lvwList.Items.Add("Voicemail.caf", iResource.GetString("UISounds.ListGroups.Item12"), 0).Group = lvgGroup

    End Sub
#Region "控件初始化事件"
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region

#Region "控件点击"
    Private Sub btnChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChoose.Click
        ' Reuses the list click handler, so the picker reopens for the item that is still
        ' selected.
        lvwList_Click(lvwList, New EventArgs)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ControlsEnabled(True)
        Me.pnlSounds.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim waitForm As New WaitForm
        waitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))
        ControlsEnabled(False)
        ' Lets the wait form paint before the blocking device work below.
        Application.DoEvents()

        Try
            Dim strName, strFile, strExt, strTitle As String
            strFile = txt_File.Text
            ' Only the first selected item is used even though MultiSelect is on; with no
            ' selection this throws, and the Catch below reports it.
            strName = lvwList.SelectedItems.Item(0).Name
            strExt = System.IO.Path.GetExtension(strFile).ToLower
            strTitle = System.IO.Path.GetFileName(strFile)
            strTitle = Strings.Left(strTitle, strTitle.Length - strExt.Length)
            strExt = ".caf"

            waitForm.SetStatusText(iResource.GetString("Ringtone.WaitFormInfo3"))

            ' Creates the folder if it is missing, so the copy below has a target.
            If Not MyiPhone.Exists(mstrUISounds) Then MyiPhone.CreateDirectory(mstrUISounds)

            ' The local file is written under the item's key, whatever its own name; picking
            ' "x.aif" for the keyboard item writes /System/Library/Audio/UISounds/Tock.caf. If the
            ' copy returns False, no message appears and the panel stays open.
            If MyiPhone.CopyToPhone(strFile, mstrUISounds & strName) Then
                ' Reuses the cancel handler to hide the panel and unlock the controls after a
                ' successful copy.
                Call btnCancel_Click(btnCancel, New EventArgs)
                MessageBox.Show(iResource.GetString("UISounds.Message.RingUploadSuccess"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Exceptions are reported and swallowed, so the cleanup below still runs.
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' Reached on success, on a False copy result and after an exception, so the controls are
        ' never left locked.
        ControlsEnabled(True)
        waitForm.Close()
    End Sub
#End Region
#Region "列表内容点击"
    Private Sub lvwList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwList.Click
        ' Does nothing unless an item is selected, which keeps btnOK_Click's first-item lookup
        ' valid in normal use.
        If lvwList.SelectedItems.Count = 0 Then Exit Sub
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1

            ' The first filter also accepts .aiff, although its label shows only two extensions;
            ' the second filter allows any file.
            .Filter = iResource.GetString("Ringtone.FilesFilter") & "(*.aif;*.caf)|*.aif;*.aiff;*.caf|" & iResource.GetString("Files.AllFile") & "(*.*)|*.*"
            .CheckFileExists = True
            .Multiselect = False
            ' Cancelling the dialog leaves the panel and the lock state as they were.
            If DialogResult.OK = .ShowDialog() Then
                ControlsEnabled(False)
                Me.pnlSounds.Visible = True
                Me.txt_File.Text = .FileName
            End If
        End With
    End Sub
#End Region

#Region "窗体大小改变事件"
    Private Sub UISoundsForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the panel in the client area. For example, a 600x400 area and a 300x200 panel
        ' give (150, 100). The / operator yields a Double that is converted to Integer, so an odd
        ' gap such as 301/2 rounds to the even value 150.
        Me.pnlSounds.Location = New Point((Me.ClientRectangle.Width - Me.pnlSounds.Width) / 2, (Me.ClientRectangle.Height - Me.pnlSounds.Height) / 2)

    End Sub
#End Region
End Class
