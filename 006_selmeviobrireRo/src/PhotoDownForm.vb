''' <summary>
''' A five-step wizard that lists the photos in the phone's camera folder as thumbnails and then
''' copies the checked ones to a local folder, deletes them from the phone, or both. ShowStep drives
''' the flow and calls LoadPictures on step 2 and DownloadPictures on step 4, which moves on to step
''' 5 by itself when it finishes. Each thumbnail's Tag holds the device path of its JPG, and that
''' path is read later for download and deletion. The flags mblnDownloading, mblnCancelDownload and
''' mblnAllowClose are shared by the download loop, the FormClosing confirmation and the transfer
''' progress event, so a close request during a download stops it cleanly. Thumbnails are kept in a
''' temp folder that is cleared on step 1 and when the form closes.
''' </summary>
Public Class PhotoDownForm
    Inherits selmevio.brataNo.GuiBaseForm

    ''' <summary>
    ''' When True, FormClosing lets the form close without asking; Finish sets it, and so does the
    ''' cancel path at the end of DownloadPictures.
    ''' </summary>
    Private mblnAllowClose As Boolean = False
    ''' <summary>
    ''' True only while the DownloadPictures loop runs, so FormClosing defers the close instead of
    ''' closing at once.
    ''' </summary>
    Private mblnDownloading As Boolean = False
    ''' <summary>
    ''' Set by FormClosing; the download loop reads it before each picture and the transfer event
    ''' passes it back to the phone interface as blnCancel.
    ''' </summary>
    Private mblnCancelDownload As Boolean = False
    ''' <summary>
    ''' One-based wizard position; ShowStep keeps it within 1..mintStepCount, which matches its five
    ''' cases.
    ''' </summary>
    Private mintStepIndex As Integer = 1
    Private mintStepCount As Integer = 5
    ''' <summary>
    ''' Step panels keyed by control name; filled in BeforeFormShow and walked by ShowPanel to hide
    ''' every panel but one.
    ''' </summary>
    Private mcolStepFrames As New Collection
    ''' <summary>
    ''' Ends with a backslash so thumbnail file names can be appended directly.
    ''' </summary>
    Private mstrTempPath As String = gstrTempFolder & "Camera\"

    ''' <summary>
    ''' Declared WithEvents so MyiPhone_DataTransEvent receives transfer progress.
    ''' </summary>
    Private WithEvents MyiPhone As selmevio.iPhone.iPhoneInterface
    Private iResource As selmevio.brataNo.Resource

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, _
                   ByVal iResource As selmevio.brataNo.Resource)

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        '检查临时文件夹及文件
        CheckFolder()
    End Sub

#End Region


#Region " 窗体初始化 "
    '初始化窗口标题
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        Me.Size = New Size(570, 420)
        '定位窗口
        Me.Location = New Point((My.Computer.Screen.WorkingArea.Width - Me.Width) / 2, (My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)
        Me.Text = iResource.GetString("PhotoDown.Text")

    End Sub

    '窗体显示之前进行初始化
    Protected Overrides Sub BeforeFormShow()
        MyBase.BeforeFormShow()
        Dim objControl As Object
        mcolStepFrames.Clear()
        ' Collects every Panel whose name starts with "steppanel" in any letter case;
        ' Collection.Add throws if two panels share a name, because the name is the key.
        For Each objControl In m_colFormControls
            If objControl.GetType.Name = "Panel" AndAlso Strings.Left(CStr(objControl.name), 9).ToLower = "steppanel" Then
                objControl.Size = New Size(450, 243)
                objControl.Location = New Point(94, 107)
                mcolStepFrames.Add(objControl, CStr(objControl.Name))
            End If
        Next
        ' Restarting at step 1 also clears the temp folder through ShowStep.
        mintStepIndex = 1
        ShowStep()
    End Sub
#End Region

#Region " 设置界面文字 "

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Label3.Text = iResource.GetString("PhotoDown.FristSetp")
        ' The resource text marks line breaks with %s, and each one becomes a real newline here.
        Label2.Text = iResource.GetString("PhotoDown.SecondSetp").Replace("%s", vbNewLine)
        btnExit.LabelText = iResource.GetString("PhotoDown.Cancel")
        btnNext.LabelText = iResource.GetString("PhotoDown.NextStep")
        btnBefore.LabelText = iResource.GetString("PhotoDown.BeforeStep")
        btnFinish.LabelText = iResource.GetString("PhotoDown.Finish.Test")
        btnReSelect.Text = iResource.GetString("PhotoDown.ReSelect")
        btnSelectNone.Text = iResource.GetString("PhotoDown.SelectNone")
        btnSelectAll.Text = iResource.GetString("PhotoDown.SelectAll")
        chkOnlyDelete.Text = iResource.GetString("PhotoDown.DeleteNoDownload")
        chkUseOwnName.Text = iResource.GetString("PhotoDown.UseOwnName")
        chkDelPic.Text = iResource.GetString("PhotoDown.DeleteAfterDownload")
        btnBrowse.Text = iResource.GetString("PhotoDown.Browse")
        Label4.Text = iResource.GetString("PhotoDown.SelectStorePath")
        Label1.Text = iResource.GetString("PhotoDown.EnterName")
        lblTotalProgress.Text = iResource.GetString("PhotoDown.TotalProgress")
        lblSingleProgress.Text = iResource.GetString("PhotoDown.SingleProgress")
        Label6.Text = iResource.GetString("PhotoDown.Photo")
        Label5.Text = iResource.GetString("PhotoDown.Position")
        Label9.Text = iResource.GetString("PhotoDown.Finish.Label")
        lblResult.Text = iResource.GetString("PhotoDown.Result.Text")
        Label11.Text = iResource.GetString("PhotoDown.FinishDownload.Tip")

    End Sub
#End Region

#Region " 界面操作 "

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnBefore.Click
        ShowStep(-1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnNext.Click
        ShowStep(1)
    End Sub

    '完成
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnFinish.Click
        ' The save folder is opened in the shell only when files were copied there and the folder
        ' exists.
        If chkOnlyDelete.Checked = False Then
            If My.Computer.FileSystem.DirectoryExists(txtPicSavePath.Text) = True Then
                Process.Start(txtPicSavePath.Text)
            End If
        End If
        ' Set before Close so FormClosing does not ask for confirmation.
        mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnExit.Click
        ' Goes through FormClosing, which asks first and, during a download, only requests
        ' cancellation.
        Me.Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No keeps the form open. Yes during a download sets the cancel flag and keeps
        ' the form open until the loop ends. Yes at any other time lets it close.
        If mblnAllowClose = False Then
            If MessageBox.Show(iResource.GetString("PhotoDown.IsAbortAction"), _
                iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            ElseIf mblnDownloading Then
                ' The transfer is stopped first; DownloadPictures closes the form once its loop ends.
                mblnCancelDownload = True
                e.Cancel = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Moves by intStep and clamps the index to 1..mintStepCount; intStep 0 just redisplays the
    ''' current step. Going back from step 5 lands on 4, which then steps back again to 3, so the
    ''' download step is never rerun by going back.
    ''' </summary>
    Private Sub ShowStep(Optional ByVal intStep As Integer = 0)
        '上一步、下一步
        mintStepIndex = mintStepIndex + intStep
        ' Example: at step 5, intStep 1 gives 6, which is clamped back to 5.
        If mintStepIndex <= 1 Then
            mintStepIndex = 1
        ElseIf mintStepIndex >= mintStepCount Then
            mintStepIndex = mintStepCount
        End If
        Select Case mintStepIndex
            Case 1 '第一步
                SetButtonStatus(enmButtonStatus.sdStepNormal)
                lblTitle.Text = iResource.GetString("PhotoDown.Step1.Welcome")
                ' Removes thumbnails from any earlier pass before the list is reloaded on step 2.
                ClearTempFolder()
                ShowPanel(StepPanel1)
            Case 2 '选择要下载的图片
                ' Buttons stay disabled while thumbnails load, and DoEvents lets the panel and
                ' title paint before the blocking load starts.
                SetButtonStatus(enmButtonStatus.sdDisableAll)
                ShowPanel(StepPanel2)
                lblTitle.Text = iResource.GetString("PhotoDown.Step2.IndexLoding")
                Application.DoEvents()
                ' The list is rebuilt only when moving forward or redisplaying, so coming back
                ' from step 3 keeps the user's check marks.
                If intStep >= 0 Then LoadPictures()
                SetButtonStatus(enmButtonStatus.sdStepNormal)
                ' Overrides the Next state set by sdStepNormal: with no thumbnails there is
                ' nothing to go on to.
                btnNext.Enabled = (FlowLayoutPanel1.Controls.Count > 0)
                lblTitle.Text = iResource.GetString("PhotoDown.Step2.SelectPhoto")
            Case 3 '完善文件名称及保存路径
                SetButtonStatus(enmButtonStatus.sdStepNormal)
                lblTitle.Text = iResource.GetString("PhotoDown.Step3.Title")
                ' Every entry to step 3 resets the prefix and the path to the Pictures folder plus
                ' today's date in yyyy-MM-dd form, replacing any earlier Browse choice.
                txtPicName.Text = "IMG_"
                txtPicSavePath.Text = My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & Now.ToString("yyyy-MM-dd")
                ShowPanel(StepPanel3)
            Case 4 '正在下载照片
                If intStep < 0 Then
                    ShowStep(-1)
                Else
                    ShowPanel(StepPanel4)
                    SetButtonStatus(enmButtonStatus.sdOnProgress)
                    ' %s in the title becomes the delete or download word, depending on
                    ' chkOnlyDelete.
                    lblTitle.Text = iResource.GetString("PhotoDown.Step4.State").Replace("%s", CStr(IIf(chkOnlyDelete.Checked, iResource.GetString("PhotoDown.Step4.Delete"), iResource.GetString("PhotoDown.Step4.Download"))))
                    ' Runs synchronously; on normal completion it calls ShowStep(1) itself, which
                    ' brings the wizard to step 5.
                    DownloadPictures()
                End If
            Case 5 '下载完成
                SetButtonStatus(enmButtonStatus.sdStepEnd)
                lblTitle.Text = iResource.GetString("PhotoDown.Step5.Finish")
                ' The count reported is pgbTotal.Maximum, which LoadPictures sets to the number
                ' loaded and Picture_CheckedChanged resets to the number checked.
                Dim strResult As String = iResource.GetString("PhotoDown.Step5.Result").Replace("%s1", CStr(IIf(chkOnlyDelete.Checked, iResource.GetString("PhotoDown.Step4.Delete"), iResource.GetString("PhotoDown.Step4.Download")) & " " & pgbTotal.Maximum & " "))
                lblResult.Text = strResult.Replace("%s2", vbNewLine & vbNewLine & " ")
                ShowPanel(StepPanel5)
        End Select

    End Sub

    ''' <summary>
    ''' Only panels registered in mcolStepFrames are hidden, and the given panel is re-sized and
    ''' moved into place each time it is shown.
    ''' </summary>
    Private Sub ShowPanel(ByVal objPanel As Panel)
        Dim objFrame As Panel
        For Each objFrame In mcolStepFrames
            If objFrame Is objPanel Then
                objFrame.Visible = True
            Else
                objFrame.Visible = False
            End If
        Next
        objPanel.Size = New Size(450, 243)
        objPanel.Location = New Point(94, 95)
    End Sub

    Private Enum enmButtonStatus As Integer
        sdDisableAll
        sdStepFirst
        sdStepEnd
        sdStepNormal
        sdOnProgress
    End Enum
    Private Sub SetButtonStatus(ByVal ButtonStatus As enmButtonStatus)
        ' Finish sits on top of Next, so each state shows exactly one of the two in the same spot.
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
            Case enmButtonStatus.sdOnProgress
                btnBefore.Enabled = False
                btnNext.Enabled = False
                ' Exit stays enabled during a transfer so the user can reach the FormClosing path
                ' that cancels it.
                btnExit.Enabled = True
                btnFinish.Visible = False
                btnNext.Visible = True
        End Select
    End Sub


#End Region

    '加载所要导入的图片
    Private Sub LoadPictures()
        Dim strPictures() As String
        Dim intPicCount As Integer = 0
        ' The temp folder must exist before thumbnails are copied into it.
        CheckTempFolder()

        Dim objOld As Control
        ' Disposing a control removes it from its parent, so index 0 always holds the next old
        ' thumbnail and the loop ends when the panel is empty. The image is disposed first to free
        ' its resources.
        Do While FlowLayoutPanel1.Controls.Count > 0
            objOld = FlowLayoutPanel1.Controls(0)
            If TypeOf objOld Is sdPicture AndAlso CType(objOld, sdPicture).Image IsNot Nothing Then CType(objOld, sdPicture).Image.Dispose()
            objOld.Dispose()
        Loop
        btnSelectAll.Enabled = False
        btnReSelect.Enabled = False
        btnSelectNone.Enabled = False

        '图片列表
        strPictures = MyiPhone.GetFiles(MyiPhone.CommonFile.Camera_100APPLE)
        Dim strFile As String
        Dim strSource As String
        Dim objSDPicture As sdPicture
        For Each strFile In strPictures
            ' Only .THM entries produce thumbnails, and each is paired with the JPG of the same
            ' base name, e.g. IMG_0001.THM gives IMG_0001.JPG. The comparison is case-sensitive.
            If GetFileExtName(strFile) = "THM" Then
                strSource = Strings.Left(strFile, strFile.Length - 4) & ".JPG"
                intPicCount = intPicCount + 1
                lblPictureStatus.Text = iResource.GetString("PhotoDown.PhotoSendState") & intPicCount
                '下载到本地文件夹
                MyiPhone.DownFromPhone(MyiPhone.CommonFile.Camera_100APPLE & "/" & strFile, mstrTempPath & strFile)
                objSDPicture = New sdPicture()
                With objSDPicture
                    .BorderStyle = Windows.Forms.BorderStyle.None
                    .Size = New Size(75, 75)
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    .Load(mstrTempPath & strFile)
                    ' Every thumbnail starts checked, so the loaded count equals the checked count
                    ' at the end.
                    .Checked = True
                    ' The device path of the full JPG; DownloadPictures reads it to copy the photo
                    ' and to derive the .THM path for deletion.
                    .Tag = MyiPhone.CommonFile.Camera_100APPLE & "/" & strSource
                    ' Removing first keeps the handler from being attached twice; on a new control
                    ' the removal does nothing.
                    RemoveHandler objSDPicture.CheckedChanged, AddressOf Picture_CheckedChanged
                    AddHandler objSDPicture.CheckedChanged, AddressOf Picture_CheckedChanged
                    FlowLayoutPanel1.Controls.Add(objSDPicture)
                    ' Lets each thumbnail appear as soon as it arrives instead of all at the end.
                    Application.DoEvents()
                End With
            End If
        Next
        btnSelectAll.Enabled = True
        btnReSelect.Enabled = True
        btnSelectNone.Enabled = True
        btnNext.Enabled = (intPicCount > 0)
        ' The maximum doubles as the number of photos to process; Picture_CheckedChanged later
        ' keeps it equal to the checked count.
        pgbTotal.Maximum = intPicCount
        lblPictureStatus.Text = String.Format(iResource.GetString("PhotoDown.PictureStatus"), intPicCount, intPicCount)
    End Sub

    '当照片列表中的状态发生改变的时候
    Private Sub Picture_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'sdPicture
        Dim objControl As Object
        ' Recounts from scratch on every change, so the label and the progress maximum always
        ' match the panel's current state.
        Dim intCheckedCount As Integer = 0
        Dim intCount As Integer = 0
        For Each objControl In FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then
                intCount = intCount + 1
                If CType(objControl, sdPicture).Checked = True Then intCheckedCount = intCheckedCount + 1
            End If
        Next
        ' The total progress bar counts one step per checked picture in DownloadPictures, so its
        ' maximum tracks the checked count.
        pgbTotal.Maximum = intCheckedCount
        lblPictureStatus.Text = String.Format(iResource.GetString("PhotoDown.PictureStatus"), intCheckedCount, intCount)
    End Sub

    Private Sub DownloadPictures()
        Application.DoEvents()


        Dim strExDir As String = txtPicSavePath.Text
        ' Appends a trailing backslash if one is missing, e.g. "C:\Pics" becomes "C:\Pics\".
        strExDir = strExDir & IIf(Strings.Right(strExDir, 1) = "\", "", "\")

        ' The local folder is created only when files will be written to it.
        If chkOnlyDelete.Checked = False AndAlso _
            My.Computer.FileSystem.DirectoryExists(strExDir) = False Then
            My.Computer.FileSystem.CreateDirectory(strExDir)
        End If

        '检测iPhone上的文件夹
        If MyiPhone.Exists(MyiPhone.CommonFile.Camera_100APPLE) = False Then
            MyiPhone.CreateDirectory(MyiPhone.CommonFile.Camera_100APPLE)
        End If
        If MyiPhone.Exists(MyiPhone.CommonFile.Camera_MISC) = False Then
            MyiPhone.CreateDirectory(MyiPhone.CommonFile.Camera_MISC)
        End If

        pgbTotal.Value = 0
        mblnDownloading = True
        ' Shows the destination on the progress panel.
        txtPicSavePath2.Text = txtPicSavePath.Text
        Dim objControl As Object
        Dim objSDPicture As sdPicture
        Dim strTHM() As String
        Dim strTmp As String
        For Each objControl In FlowLayoutPanel1.Controls
            ' Cancellation is checked between pictures; a transfer already running is stopped
            ' through blnCancel in the progress event.
            If mblnCancelDownload Then Exit For
            If TypeName(objControl) = "sdPicture" Then
                objSDPicture = CType(objControl, sdPicture)
                If objSDPicture.Checked = True Then
                    ' The last "/" segment is the JPG's file name, e.g. ".../IMG_0001.JPG" gives
                    ' "IMG_0001.JPG".
                    strTHM = objSDPicture.Tag.ToString.Split(New Char() {"/"c})
                    If strTHM.Length > 0 Then
                        strTmp = strTHM(strTHM.Length - 1)
                        ' The preview swaps ".JPG" for ".THM" to reuse the thumbnail copied to the
                        ' temp folder by LoadPictures.
                        picView.Load((mstrTempPath & Strings.Left(strTmp, strTmp.Length - 4) & ".THM").Replace("\"c, IO.Path.DirectorySeparatorChar))
                        If chkOnlyDelete.Checked = False AndAlso chkUseOwnName.Checked = False Then
                            ' The counter is read before the increment below, so with prefix IMG_
                            ' the first file becomes IMG_0000.JPG, the next IMG_0001.JPG.
                            ' Otherwise the device name is kept.
                            strTmp = txtPicName.Text & Format(pgbTotal.Value, "0000") & ".JPG"
                        End If
                        txtPicName2.Text = strTmp
                        strTmp = strExDir & strTmp
                        pgbTotal.Value += 1
                        lblTotalProgress.Text = String.Format(iResource.GetString("PhotoDown.TotalProgress.Current"), IIf(chkOnlyDelete.Checked, iResource.GetString("PhotoDown.Step4.Delete"), iResource.GetString("PhotoDown.Step4.Download")), pgbTotal.Value, pgbTotal.Maximum)
                        If chkOnlyDelete.Checked = False Then MyiPhone.DownFromPhone(CStr(objSDPicture.Tag), strTmp)
                        ' Deletion is skipped once cancellation is requested, so a photo whose
                        ' copy was cut short stays on the device. The .THM is deleted first, then
                        ' the JPG.
                        If Not mblnCancelDownload AndAlso (chkOnlyDelete.Checked OrElse chkDelPic.Checked) Then
                            ' Removes ".JPG" from the Tag path and adds ".THM" to reach the paired
                            ' thumbnail on the device.
                            MyiPhone.DeleteFile(Strings.Left(CType(objSDPicture.Tag, String), objSDPicture.Tag.ToString.Length - 4) & ".THM")
                            MyiPhone.DeleteFile(CStr(objSDPicture.Tag))
                        End If
                    End If
                End If
            End If
        Next
        mblnDownloading = False
        ' After a cancel, mblnAllowClose lets the form close without a second prompt, and the
        ' finish step is skipped.
        If mblnCancelDownload Then
            mblnAllowClose = True
            Me.Close()
            Exit Sub
        End If

        '--删除PosterImage.jpg
        DeletePosterImage()
        '完成
        ShowStep(1)

    End Sub

    Private Sub DeletePosterImage()
        Dim strFile() As String = MyiPhone.GetFiles(MyiPhone.CommonFile.Camera_100APPLE)
        ' PosterImage.jpg is removed only when the camera folder has no files left.
        If strFile.Length = 0 AndAlso _
            MyiPhone.Exists(MyiPhone.CommonFile.Camera_MISC & "/PosterImage.jpg") Then
            MyiPhone.DeleteFile(MyiPhone.CommonFile.Camera_MISC & "/PosterImage.jpg")
        End If
    End Sub

    '检查临时文件夹，不存在则新建文件夹
    Private Sub CheckTempFolder()
        Try
            If My.Computer.FileSystem.DirectoryExists(mstrTempPath) = False Then
                My.Computer.FileSystem.CreateDirectory(mstrTempPath)
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so loading goes on and the thumbnail copies
            ' that follow may fail.
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '清空临时文件夹
    Private Sub ClearTempFolder()
        Try
            If My.Computer.FileSystem.DirectoryExists(mstrTempPath) = True Then
                ' Errors are swallowed, so a folder that cannot be deleted does not stop step 1 or
                ' the closing of the form.
                My.Computer.FileSystem.DeleteDirectory(mstrTempPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        Catch ex As Exception
        End Try
    End Sub

    '获取文件名后缀
    Private Function GetFileExtName(ByVal file As String) As String
        ' Returns the text after the last dot: "IMG_0001.THM" gives "THM", and a name with no dot
        ' is returned whole.
        Dim strResult As String = ""
        Dim strList() As String = file.Split(New Char() {"."c})
        If strList.Length > 0 Then
            strResult = strList(strList.Length - 1)
        End If
        Return strResult
    End Function

    '全选，不选，反选
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim objControl As Object
        For Each objControl In FlowLayoutPanel1.Controls
            ' Sets each thumbnail's Checked state; the checked count and progress maximum are
            ' recomputed in Picture_CheckedChanged.
            If TypeName(objControl) = "sdPicture" Then CType(objControl, sdPicture).Checked = True
        Next
    End Sub
    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        Dim objControl As Object
        For Each objControl In FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then CType(objControl, sdPicture).Checked = False
        Next
    End Sub
    Private Sub btnReSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSelect.Click
        Dim objControl As Object
        For Each objControl In FlowLayoutPanel1.Controls
            If TypeName(objControl) = "sdPicture" Then CType(objControl, sdPicture).Checked = Not CType(objControl, sdPicture).Checked
        Next
    End Sub


    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btn_close.Click
        ' Goes through the same FormClosing confirmation as Exit.
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub chkOnlyDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkOnlyDelete.CheckedChanged
        ' Delete-only writes nothing locally, so the naming and destination inputs are disabled.
        txtPicName.Enabled = Not chkOnlyDelete.Checked
        txtPicSavePath.Enabled = Not chkOnlyDelete.Checked
        chkUseOwnName.Enabled = Not chkOnlyDelete.Checked
        chkDelPic.Enabled = Not chkOnlyDelete.Checked
        btnBrowse.Enabled = Not chkOnlyDelete.Checked
    End Sub

    Private Sub chkUseOwnName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkUseOwnName.CheckedChanged
        ' With the device's own names the prefix is not used.
        txtPicName.Enabled = Not chkUseOwnName.Checked
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnBrowse.Click
        Dim fdgFolder As New FolderBrowserDialog
        fdgFolder.Description = iResource.GetString("PhotoDown.SelectPhotoSavePath")
        fdgFolder.SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyPictures
        If fdgFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPicSavePath.Text = fdgFolder.SelectedPath
            ' A date subfolder is added under the chosen folder, matching the default set on step
            ' 3.
            txtPicSavePath.Text &= IIf(Strings.Right(txtPicSavePath.Text, 1) = "\", "", "\") & Now.ToString("yyyy-MM-dd")
            txtPicSavePath.Focus()
        End If
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Removes the thumbnail copies whichever way the form closed.
        ClearTempFolder()
    End Sub

    Private Sub PhotoDownForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Exit sits 12 pixels from the bottom-right corner, Next 30 pixels left of it, and Before
        ' 10 pixels left of Next; Finish shares Next's spot.
        btnExit.Location = New Point(Me.ClientRectangle.Width - btnExit.Width - 12, Me.ClientRectangle.Height - 12 - btnExit.Height)
        btnNext.Location = New Point(btnExit.Left - btnNext.Width - 30, btnExit.Top)
        btnFinish.Location = btnNext.Location
        btnBefore.Location = New Point(btnNext.Left - btnBefore.Width - 10, btnExit.Top)
    End Sub

    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean) Handles MyiPhone.DataTransEvent
        Dim strSource As String
        ' Setting the ByRef flag tells the phone interface to stop the current transfer.
        If mblnCancelDownload Then blnCancel = True
        strSource = Mid(filename, InStrRev(filename, "\") + 1)
        ' The bar is reset only when the size changes, which is taken as the start of a new file.
        If pgbSingle.Maximum <> filesize Then
            pgbSingle.Maximum = CInt(filesize)
            pgbSingle.Value = 0
        End If
        ' Capped at filesize so Value never goes past Maximum.
        pgbSingle.Value = CInt(IIf(transsize > filesize, filesize, transsize))
        ' The "%" format multiplies by 100, e.g. 512 of 1024 bytes shows "50 % ".
        lblSingleProgress.Text = iResource.GetString("PhotoDown.PhoneFinishProgss") & Format(pgbSingle.Value / pgbSingle.Maximum, "0 % ")
        ' Messages are pumped only when Value is a multiple of 24, e.g. at 48, to keep the form
        ' responsive and let an Exit click set the cancel flag mid-transfer.
        If (pgbSingle.Value Mod 24) = 0 Then
            Application.DoEvents()
        End If
    End Sub
End Class
