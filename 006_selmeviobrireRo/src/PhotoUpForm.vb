' A five-step wizard form that copies JPEG files from a local folder onto a connected iPhone's
' camera folders. ShowStep moves the shared step index, swaps the visible step panel and the
' button state, loads thumbnails on entering step 3 and runs the upload on entering step 4. The
' upload saves each checked picture's image locally as a .THM file, copies it and the original
' file to Camera_100APPLE under the next free IMG_ number, then copies a small poster image to
' Camera_MISC. The local temp folder is deleted on step 1 and when the form closes. Closing asks
' for confirmation unless an allow flag is set, and during the upload a confirmed cancel only sets
' an abort flag that the copy loop checks between pictures.
Imports System.IO
Imports System.Text
Imports System.Timers
Imports System.windows.Forms
Imports System.Windows.Forms.ListView

Public Class PhotoUpForm

#Region "窗体功能"
    ''' <summary>
    ''' When True, FormClosing skips the confirmation prompt; it is set by Finish and by
    ''' UploadPictures after an abort.
    ''' </summary>
    Private mblnAllowClose As Boolean = False
    ''' <summary>
    ''' Set by FormClosing while step 4 is current; UploadPictures reads it before each picture and
    ''' then closes the form itself.
    ''' </summary>
    Private mblnAbortUpload As Boolean = False
    ''' <summary>
    ''' Current wizard step; ShowStep clamps it to the range 0 to mintStepCount.
    ''' </summary>
    Private mintStepIndex As Integer = 1
    Private mintStepCount As Integer = 5
    ''' <summary>
    ''' Step panels keyed by control name, filled in BeforeFormShow and walked by ShowPanel to show
    ''' exactly one of them.
    ''' </summary>
    Private mcolStepFrames As New Collection

    ''' <summary>
    ''' Local scratch folder for the .THM files and the poster image; ClearTempFolder deletes it
    ''' with all of its contents.
    ''' </summary>
    Private mstrTempPath As String = gstrTempFolder & "Camera\"

#End Region

#Region "WinSocket处理"
    ''' <summary>
    ''' Declared WithEvents so that MyiPhone_DataTransEvent receives per-file transfer progress.
    ''' </summary>
    Private WithEvents MyiPhone As selmevio.iPhone.iPhoneInterface
#End Region

#Region " 消息到达函数 "
    Private iResource As selmevio.brataNo.Resource

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before the phone interface and
    ''' the resource object are stored for later handlers.
    ''' </summary>
    Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, ByVal iResource As selmevio.brataNo.Resource)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        CheckFolder()
    End Sub
#End Region

#Region " GuiBaseForm 标准操作部分 "

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.btnFinish.LabelText = iResource.GetString("PhotoUpload.Button.Finish")          ' 完成(&F)
        Me.btnBefore.LabelText = iResource.GetString("PhotoUpload.Button.BeforeStep")   ' < 上一步(&B)
        Me.btnNext.LabelText = iResource.GetString("PhotoUpload.Button.NextStep")         ' 下一步(&N) >
        Me.btnExit.LabelText = iResource.GetString("PhotoUpload.Button.Cancel")            ' 取消

        Me.Label3.Text = iResource.GetString("PhotoUpload.Label.3") '请将您的 iPhone 连接到您的计算机，准备好之后请按 [下一步] 继续。

        ' The resource text receives vbCrLf as argument {0}, so it can hold a line break.
        Me.Label2.Text = String.Format(iResource.GetString("PhotoUpload.Label.2"), vbCrLf)
        Me.chkSubFolder.Text = iResource.GetString("PhotoUpload.Check.IsContainSubFolder")
        Me.btnBrowse.Text = iResource.GetString("PhotoUpload.Button.Browse")
        Me.Label4.Text = iResource.GetString("PhotoUpload.Label.PhotoUploadPath")
        Me.btnReSelect.Text = iResource.GetString("PhotoUpload.Button.ReSelect")
        Me.btnSelectNone.Text = iResource.GetString("PhotoUpload.Button.SelectNone")
        Me.btnSelectAll.Text = iResource.GetString("PhotoUpload.Button.SelectAll")
        Me.lblTotalProgress.Text = iResource.GetString("PhotoUpload.Lable.TotalProgress")
        Me.lblSingleProgress.Text = iResource.GetString("PhotoUpload.Lable.SingleProgress")
        Me.Label6.Text = iResource.GetString("PhotoUpload.Lable.Photo")
        Me.Label5.Text = iResource.GetString("PhotoUpload.Lable.Position")
        Me.Label9.Text = iResource.GetString("PhotoUpload.Lable.9")
        Me.lblResult.Text = iResource.GetString("PhotoUpload.Lable.Result")
        Me.Label11.Text = iResource.GetString("PhotoUpload.Lable.CopyFileFromiPhone")
        Me.lblTitle.Text = iResource.GetString("PhotoUpload.Lable.Title")

    End Sub

    Protected Overrides Sub InitControls()
        MyBase.InitControls()
        Me.Size = New Size(570, 420)

        ' Centres the form in the working area, e.g. a width of 1920 gives (1920 - 570) / 2 = 675;
        ' the Double result is converted to Integer on assignment.
        Me.Location = New Point((My.Computer.Screen.WorkingArea.Width - Me.Width) / 2, (My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)

        Me.Text = iResource.GetString("PhotoUpload.Text")
    End Sub

    Protected Overrides Sub BeforeFormShow()
        MyBase.beforeformshow()

        ' The collection is cleared first because Collection.Add throws when a key is already
        ' present, which would happen if the form were shown again.
        mcolStepFrames.Clear()

        Dim objMemberControl
        For Each objMemberControl In m_colFormControls
            ' The type name must be exactly "Panel", so controls derived from Panel are not taken,
            ' while the name test ignores case.
            If objMemberControl.GetType.Name = "Panel" AndAlso LCase(Strings.Left(objMemberControl.name, 9)) = "steppanel" Then
                objMemberControl.Size = New Size(450, 243)
                objMemberControl.Location = New Point(94, 107)
                mcolStepFrames.Add(objMemberControl, objMemberControl.Name)
            End If
        Next

        ' Resetting to 1 and calling ShowStep with the default 0 renders step 1 without moving.
        mintStepIndex = 1
        Call ShowStep()

    End Sub

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        Call ShowStep(-1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call ShowStep(1)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt defaults to No. Choosing No cancels the close; choosing Yes lets the form close,
    ''' except on step 4, where the close is deferred to the upload loop.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnAllowClose Then
            If MessageBox.Show(iResource.GetString("PhotoUpload.Message.Abort"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                e.Cancel = True
            ElseIf mintStepIndex = 4 Then
                ' Step 4 is only current while the upload runs; the upload loop closes the form
                ' once the current copy has finished.
                mblnAbortUpload = True
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' intStep is the change to apply, and its sign tells the direction. Going Back from step 5
    ''' gives 4; case 4 sees a negative intStep and calls ShowStep(-1) again, which lands on 3 with
    ''' intStep = -1, so the thumbnail list is kept instead of being reloaded.
    ''' </summary>
    Private Sub ShowStep(Optional ByVal intStep As Integer = 0)
        mintStepIndex += intStep
        ' Out-of-range results are pinned: 5 + 1 stays 5, and 1 - 1 becomes 0, which matches no
        ' case, so the screen is left unchanged.
        If mintStepIndex <= 0 Then
            mintStepIndex = 0
        ElseIf mintStepIndex >= mintStepCount Then
            mintStepIndex = mintStepCount
        End If
        Select Case mintStepIndex
            Case 1
                Call SetButtonStatus(enmButtonStatus.sdStepFirst)
                Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step1.Welcome")
                ' Entering step 1 deletes any files left in the temp folder from an earlier run.
                ClearTempFolder()
                ShowPanel(Me.StepPanel1)
            Case 2
                Call SetButtonStatus(enmButtonStatus.sdStepNormal)
                Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step2.PhotoSource")
                ' The folder is reset to My Pictures only when moving forward, so coming back from
                ' step 3 keeps the folder the user browsed to.
                If intStep > 0 Then Me.txtPicReadPath.Text = My.Computer.FileSystem.SpecialDirectories.MyPictures
                ShowPanel(Me.StepPanel2)
            Case 3
                ' All buttons are disabled while the pictures load; LoadPictures enables them
                ' again when it finishes.
                Call SetButtonStatus(enmButtonStatus.sdDisableAll)
                ShowPanel(Me.StepPanel3)
                Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step3.SelectUploadPhote")
                ' Moving forward reloads the folder, while moving back keeps the existing
                ' thumbnails and their check marks and only restores the buttons.
                If intStep >= 0 Then
                    Call LoadPictures()
                Else
                    Call SetButtonStatus(enmButtonStatus.sdStepNormal)
                End If
                Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step3.LoadFinsh")
                Application.DoEvents()
            Case 4
                ' Step 4 cannot be stopped on while moving backwards; the recursive call passes
                ' through it to step 3.
                If intStep < 0 Then
                    ShowStep(-1)
                Else
                    ShowPanel(Me.StepPanel4)
                    Call SetButtonStatus(enmButtonStatus.sdOnProgress)
                    Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step4.UploadingPhoto")
                    ' The upload runs on the UI thread and calls ShowStep(1) itself to reach step
                    ' 5 when it is done, so this call returns only after that.
                    Call UploadPictures()
                End If
            Case 5
                Call SetButtonStatus(enmButtonStatus.sdStepEnd)
                Me.lblTitle.Text = iResource.GetString("PhotoUpload.Step5.Finish")
                ' The count reported is pgbTotal.Maximum, which LoadPictures or
                ' Picture_CheckedChanged set to the number of checked pictures; the doubled vbCrLf
                ' is argument {1}.
                Me.lblResult.Text = String.Format(iResource.GetString("PhotoUpload.Step5.Info"), pgbTotal.Maximum, vbCrLf & vbCrLf)
                ShowPanel(Me.StepPanel5)
        End Select
    End Sub

    ''' <summary>
    ''' Only panels in mcolStepFrames are toggled, and the panel shown is placed at y = 95 after its
    ''' visibility is set.
    ''' </summary>
    Private Sub ShowPanel(ByVal objPanel As Panel)
        Dim objTempPanel As Panel
        For Each objTempPanel In mcolStepFrames
            If objTempPanel Is objPanel Then
                objTempPanel.Visible = True
            Else
                objTempPanel.Visible = False
            End If
        Next
        objPanel.Size = New Size(450, 243)
        objPanel.Location = New Point(94, 95)
    End Sub

    Private Sub SetButtonStatus(ByVal ButtonStatus As enmButtonStatus)
        ' Finish is stacked on Next's position and size, so exactly one of the two is visible in
        ' each state.
        btnFinish.Location = btnNext.Location
        btnFinish.Size = btnNext.Size
        Select Case ButtonStatus
            Case enmButtonStatus.sdDisableAll
                btnBefore.Enabled = False
                btnNext.Enabled = False
                btnExit.Enabled = False
                btnFinish.Visible = False
                btnNext.Visible = True
            Case enmButtonStatus.sdStepFirst
                btnBefore.Enabled = False
                btnNext.Enabled = True
                btnExit.Enabled = True
                btnFinish.Visible = False
                btnNext.Visible = True
            Case enmButtonStatus.sdStepEnd
                btnBefore.Enabled = True
                btnNext.Enabled = False
                btnExit.Enabled = True
                btnFinish.Visible = True
                btnNext.Visible = False
            Case enmButtonStatus.sdStepNormal
                btnBefore.Enabled = True
                btnNext.Enabled = True
                btnExit.Enabled = True
                btnFinish.Visible = False
                btnNext.Visible = True
            ' Cancel stays enabled during the upload so that FormClosing can request an abort.
            Case enmButtonStatus.sdOnProgress
                btnBefore.Enabled = False
                btnNext.Enabled = False
                btnExit.Enabled = True
                btnFinish.Visible = False
                btnNext.Visible = True
        End Select

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim objControl
        For Each objControl In Me.FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then
                CType(objControl, sdPicture).Checked = True
            End If
        Next
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        Dim objControl
        For Each objControl In Me.FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then
                CType(objControl, sdPicture).Checked = False
            End If
        Next
    End Sub

    Private Sub btnReSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSelect.Click
        Dim objControl
        For Each objControl In Me.FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then
                CType(objControl, sdPicture).Checked = Not CType(objControl, sdPicture).Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnail list from the *.jpg files in txtPicReadPath. Each file becomes a
    ''' 75x75 sdPicture that starts checked and keeps its full path in Tag.
    ''' </summary>
    Private Sub LoadPictures()
        Dim intIndex As Integer = 0

        Me.picView.Image = Nothing
        ' Disposing a child control removes it from its parent's Controls, so index 0 moves on
        ' each pass and the loop ends. The image reference is read before the control is disposed
        ' so that the image can be released too.
        Do While Me.FlowLayoutPanel1.Controls.Count > 0
            Dim objOldControl As Control = Me.FlowLayoutPanel1.Controls(0)
            Dim objOldImage As System.Drawing.Image = Nothing
            If TypeName(objOldControl) = "sdPicture" Then objOldImage = CType(objOldControl, sdPicture).Image
            objOldControl.Dispose()
            If objOldImage IsNot Nothing Then objOldImage.Dispose()
        Loop

        Dim intSearchOption As Microsoft.VisualBasic.FileIO.SearchOption
        intSearchOption = IIf(Me.chkSubFolder.Checked, FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly)


        Dim objPhoto As sdPicture
        Dim strFileName As String
        Try
        ' One Try wraps the whole loop, so a missing folder or a file that fails to load stops the
        ' enumeration after a single message, and thumbnails added before that point stay in the
        ' list.
        For Each strFileName In My.Computer.FileSystem.GetFiles( _
                Me.txtPicReadPath.Text, intSearchOption, "*.jpg")
            intIndex += 1
            Me.lblPictureStatus.Text = iResource.GetString("PhotoUpload.PhotoIndex.Loding") & intIndex
            objPhoto = New sdPicture()
            With objPhoto
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Size = New System.Drawing.Size(75, 75)
                .SizeMode = PictureBoxSizeMode.StretchImage
                .Load(strFileName)
                .Checked = True
                .Tag = strFileName
            End With
            ' Removing the handler before adding it keeps it from being attached twice to the same
            ' picture.
            RemoveHandler objPhoto.CheckedChanged, AddressOf Picture_CheckedChanged
            AddHandler objPhoto.CheckedChanged, AddressOf Picture_CheckedChanged

            Me.FlowLayoutPanel1.Controls.Add(objPhoto)

            ' DoEvents repaints the list and the status label between files, and it also lets
            ' other queued clicks run during the load.
            System.Windows.Forms.Application.DoEvents()
        Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Call SetButtonStatus(enmButtonStatus.sdStepNormal)
        ' Next is enabled only when at least one file was enumerated.
        Me.btnNext.Enabled = intIndex > 0

        Me.pgbTotal.Maximum = intIndex
        ' Both counts are intIndex because every loaded picture starts checked.
        Me.lblPictureStatus.Text = String.Format(iResource.GetString("PhotoUpload.Upload.Info"), intIndex, intIndex)

    End Sub

    Private Sub UploadPictures()
        CheckTempFolder()

        Me.pgbTotal.Value = 0

        Me.txtPicReadPath2.Text = Me.txtPicReadPath.Text
        Application.DoEvents()

        ' Both phone folders are created when they are missing, before any copy or listing runs.
        If Not MyiPhone.Exists(MyiPhone.CommonFile.Camera_100APPLE) Then MyiPhone.CreateDirectory(MyiPhone.CommonFile.Camera_100APPLE)
        If Not MyiPhone.Exists(MyiPhone.CommonFile.Camera_MISC) Then MyiPhone.CreateDirectory(MyiPhone.CommonFile.Camera_MISC)

        Dim objPicture As sdPicture = Nothing
        Dim objControl
        For Each objControl In Me.FlowLayoutPanel1.Controls
            ' The flag is checked only between pictures, so a copy already in progress always
            ' finishes before the abort takes effect.
            If mblnAbortUpload Then Exit For
            If TypeName(objControl) = "sdPicture" Then
                If objControl.Checked Then
                    objPicture = CType(objControl, sdPicture)

                    ' The displayed name is the text after the last backslash in the stored path,
                    ' e.g. "C:\Pics\a.jpg" gives "a.jpg".
                    Dim strFiles() As String = (objPicture.Tag.ToString).Split("\")
                    If strFiles.Length > 0 Then
                        Dim strImageId As String

                        strImageId = strFiles(strFiles.Length - 1)

                        Me.picView.Image = objPicture.Image
                        Me.txtPicName2.Text = strImageId
                        Me.pgbTotal.Value += 1
                        Me.lblTotalProgress.Text = String.Format(iResource.GetString("PhotoUpload.Upload.LodingInfo"), pgbTotal.Value, pgbTotal.Maximum)

                        ' The name used on the phone comes from GetMaxImageId, which lists the
                        ' phone folder again for each picture, so consecutive uploads get
                        ' consecutive numbers once the previous JPG has been copied.
                        strImageId = GetMaxImageId()

                        Dim strjpgFile As String = mstrTempPath & strImageId & ".THM"

                        Dim strThmCopy As String = MyiPhone.CommonFile.Camera_100APPLE & "/" & strImageId & ".THM"
                        Dim strJpgCopy As String = MyiPhone.CommonFile.Camera_100APPLE & "/" & strImageId & ".JPG"


                        ' The separator replacement makes no change on Windows, where the
                        ' separator is already a backslash.
                        Call objPicture.Image.Save(strjpgFile.Replace("\"c, IO.Path.DirectorySeparatorChar))

                        MyiPhone.CopyToPhone(strjpgFile, strThmCopy)
                        ' The original local file is copied under the new IMG_ name with a .JPG
                        ' extension, alongside its .THM image.
                        MyiPhone.CopyToPhone(objPicture.Tag, strJpgCopy)

                    End If
                End If
            End If
        Next
        ' The allow flag is set before closing so that FormClosing does not prompt a second time;
        ' Return skips the poster image and step 5.
        If mblnAbortUpload Then
            mblnAllowClose = True
            Me.Close()
            Return
        End If
        ' objPicture holds the last checked picture, and a 55x55 version of its image is sent as
        ' Camera_MISC/PosterImage.jpg.
        If Not objPicture Is Nothing Then
            Dim strPhoneTempFile As String = mstrTempPath & "PosterImage.jpg"
            objPicture.GetMinPic(objPicture.Image, New System.Drawing.Size(55, 55)).Save(strPhoneTempFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
            If Not MyiPhone.Exists(MyiPhone.CommonFile.Camera_MISC) Then MyiPhone.CreateDirectory(MyiPhone.CommonFile.Camera_MISC)
            MyiPhone.CopyToPhone(strPhoneTempFile, MyiPhone.CommonFile.Camera_MISC & "/PosterImage.jpg")
        End If
        Call ShowStep(1)
    End Sub

    ''' <summary>
    ''' Finds the highest number among the "JPG" files in Camera_100APPLE and returns the next one.
    ''' For "IMG_0042.JPG" (length 12), Mid$ from position 5 for 12 - 8 = 4 characters gives "0042",
    ''' Val gives 42, and the result is "IMG_0043". An empty folder gives "IMG_0001", and names
    ''' whose middle part does not start with digits count as 0.
    ''' </summary>
    Private Function GetMaxImageId() As String
        Dim strImageIdBefor As String = "IMG_"
        Dim strImageId As String
        Dim intImageMaxId As Integer = 0
        Dim strFileName As String
        For Each strFileName In Me.MyiPhone.GetFiles(Me.MyiPhone.CommonFile.Camera_100APPLE)
            ' The comparison is case-sensitive, so files ending in ".jpg" are not counted.
            If GetFileExtName(strFileName) = "JPG" Then
                strImageId = Mid$(strFileName, 5, strFileName.Length - 8)
                If Val(strImageId) > intImageMaxId Then
                    intImageMaxId = Val(strImageId)
                End If
            End If
        Next
        intImageMaxId += 1

        strImageIdBefor += Format(intImageMaxId, "0000")

        Return strImageIdBefor
    End Function

    ''' <summary>
    ''' Recounts every thumbnail on each change and stores the checked count in pgbTotal.Maximum,
    ''' which then bounds the step 4 progress bar and is the figure shown on step 5.
    ''' </summary>
    Private Sub Picture_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intTotalIndex As Integer = 0
        Dim intCheckedIndex As Integer = 0
        Dim objControl
        For Each objControl In Me.FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then
                intTotalIndex += 1
                If CType(objControl, sdPicture).Checked Then
                    intCheckedIndex += 1
                End If
            End If
        Next

        Me.pgbTotal.Maximum = intCheckedIndex
        Me.lblPictureStatus.Text = String.Format(iResource.GetString("PhotoUpload.Upload.Info"), intCheckedIndex, intTotalIndex)

    End Sub

    ''' <summary>
    ''' Any error is shown in a message box and not rethrown, so the upload continues after it.
    ''' </summary>
    Private Sub CheckTempFolder()
        Try
            If Not My.Computer.FileSystem.DirectoryExists(mstrTempPath) Then My.Computer.FileSystem.CreateDirectory(mstrTempPath)
        Catch e As Exception
            MessageBox.Show(e.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the whole temp folder, not just its files; errors are shown and not rethrown.
    ''' </summary>
    Private Sub ClearTempFolder()
        Try
            If My.Computer.FileSystem.DirectoryExists(mstrTempPath) Then My.Computer.FileSystem.DeleteDirectory(mstrTempPath, _
                    FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch e As Exception
            MessageBox.Show(e.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text after the last dot, as is, without changing its case. Split always returns
    ''' at least one element, so a name with no dot returns the whole name.
    ''' </summary>
    Private Function GetFileExtName(ByVal file As String) As String
        Dim strArr() As String
        GetFileExtName = ""
        strArr = file.Split(".")
        If strArr.Length > 0 Then
            GetFileExtName = strArr(strArr.Length - 1)
        End If
    End Function

    Private Overloads Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Overloads Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The dialog opens at My Pictures, not at the folder currently in the text box, and Cancel
    ''' leaves the path unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim objFolderBrowserDialog As FolderBrowserDialog = New FolderBrowserDialog()
        With objFolderBrowserDialog
            .Description = iResource.GetString("PhotoUpload.PhotoSourceDirectory")
            .ShowNewFolderButton = False
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyPictures

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPicReadPath.Text = .SelectedPath
                Me.txtPicReadPath.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs after every completed close, including an aborted upload, so the temp folder never
    ''' outlives the form.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ClearTempFolder()
    End Sub

    ''' <summary>
    ''' Keeps the buttons in the bottom-right corner: Exit 12 pixels in from both edges, Next 30
    ''' pixels to the left of Exit, and Before 10 pixels to the left of Next, with Finish sharing
    ''' Next's place.
    ''' </summary>
    Private Sub PhotoUpForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.btnExit.Location = New Point(Me.ClientRectangle.Width - Me.btnExit.Width - 12, Me.ClientRectangle.Height - 12 - Me.btnExit.Height)
        Me.btnNext.Location = New Point(Me.btnExit.Left - Me.btnNext.Width - 30, Me.btnExit.Top)
        Me.btnFinish.Location = Me.btnNext.Location
        Me.btnBefore.Location = New Point(Me.btnNext.Left - Me.btnBefore.Width - 10, Me.btnExit.Top)
    End Sub

    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean) Handles MyiPhone.DataTransEvent
        Dim lname As String = Mid$(filename, InStrRev(filename, "\") + 1)
        ' A change in file size is taken as a new file, so the bar is reset before its value is
        ' set.
        If Me.pgbSingle.Maximum <> filesize Then
            Me.pgbSingle.Maximum = CInt(filesize)
            Me.pgbSingle.Value = 0
        End If

        ' The value is capped at filesize so that it never exceeds the bar's Maximum.
        Me.pgbSingle.Value = IIf(transsize > filesize, filesize, transsize)
        ' The "%" format multiplies by 100, e.g. 512 of 2048 bytes gives 0.25 and shows "25 %".
        Me.lblSingleProgress.Text = iResource.GetString("PhotoUpload.Lable.SingleProgress") & Format(Me.pgbSingle.Value / Me.pgbSingle.Maximum, "0 % " & "")

        ' Messages are pumped only when the value is a multiple of 24, which limits how often
        ' DoEvents runs during a transfer.
        If Me.pgbSingle.Value Mod 24 = 0 Then Application.DoEvents()
    End Sub

#End Region

    ''' <summary>
    ''' sdDisableAll takes the implicit value 0, and the other values follow it from 1 to 4.
    ''' </summary>
    Private Enum enmButtonStatus
        sdDisableAll
        sdStepFirst = 1
        sdStepEnd = 2
        sdStepNormal = 3
        sdOnProgress = 4
    End Enum

End Class
