' Shows the PXL packages installed on a connected phone, installs and uninstalls them, and hosts a
' web page that offers package downloads and updates. On load, InitControls posts phone details
' and the installed-package list to the update site, then fills the list view from the plist files
' in the device's PXL DB folder. Download links clicked in the embedded browser are caught in
' Navigating or NewWindow, which turn the link into a package file name and pass it to
' InstallPXLFormWeb. Installing and uninstalling both drop a request plist at the device's
' PxlPickup path and poll until the device removes it, for about 30 seconds at most.
Imports System.IO
Imports System.Web
Imports selmevio.brataNo
Imports selmevio.iPhone

Public Class AppFormEx
    ''' <summary>
    ''' Device path where a request plist is dropped; InstallPxl and UnInstallPxl treat its
    ''' disappearance as the device having handled the request.
    ''' </summary>
    Private mstrPXL_PxlPickup As String = "/private/var/root/Media/PXL/Dropoff/PxlPickup"
    ''' <summary>
    ''' Device path the package file is copied to before the install request is dropped.
    ''' </summary>
    Private mstrPXL_AppPxl As String = "/private/var/root/Media/PXL/Dropoff/ndapp.pxl"
    ''' <summary>
    ''' Device folder scanned by LoadList and GetSoftInfo: each .plist describes one installed
    ''' package, and a .png named after the bundle identifier holds its icon. The trailing slash is
    ''' needed because file names are appended directly.
    ''' </summary>
    Private mstrPXL_DB As String = "/private/var/root/Media/PXL/DB/"
    ''' <summary>
    ''' Appended to a download link before it is fetched; it starts with "&amp;", so the link must
    ''' already carry a query string.
    ''' </summary>
    Private suffix As String = "&sign=YOUR_SIGN_KEY&return=fp"
    ''' <summary>
    ''' Form-post endpoint used by PostInfomation; SiteUrl supplies the base address, with a
    ''' fallback given here.
    ''' </summary>
    Private postUrl As String = SiteUrl("SoftSite", "http://updates.example/") & "iphone/soft/api/softupdate.php?method=post"
    ''' <summary>
    ''' Holds a Boolean as a string and is read back with CBool. After an update finishes it is set
    ''' True, so the next Navigating or NewWindow event uses an empty url, starts no download and
    ''' resets the flag.
    ''' </summary>
    Private updated As String = CStr(False)
    Private MyiPhone As iPhoneInterface
    Private iResource As Resource
#Region "new and dispose"
    ''' <summary>
    ''' Both references are kept for the form's lifetime, and every device and text lookup below
    ''' goes through them.
    ''' </summary>
    Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        ' 创建用于缓存文件和日志的文件夹
        CheckFolder()
    End Sub
#End Region
#Region "chrome"
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        ' The button images are swapped as well, so the button shows a restore icon while the
        ' window is maximized and a maximize icon otherwise.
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
#End Region
    ''' <summary>
    ''' Steps run in this order: centre and hide the progress panel, load or replace the web page,
    ''' set up the list columns, then fill the list. Because the title is set twice here,
    ''' "Application.Text" is the one that stays.
    ''' </summary>
    Protected Overrides Sub InitControls()
        ' 显示进度面板
        With pnlProgress
            ' Centres the panel with integer rounding. For example, a client width of 801 and a
            ' panel width of 300 give 250.5, which CInt rounds to even, so x = 250.
            .Location = New System.Drawing.Point(CInt((Me.ClientRectangle.Width - .Width) / 2), CInt((Me.ClientRectangle.Height - .Height) / 2))
            .Visible = False
            .BringToFront()
        End With

        Me.Text = iResource.GetString("Main.Item.WebResource")
        If My.Computer.Network.IsAvailable Then
            PostInfomation()
        Else
            ' The open document is cleared before DocumentText is assigned, so the offline message
            ' replaces any page already shown.
            If wbWebSite.Document IsNot Nothing Then
                wbWebSite.Document.OpenNew(False)
            End If
            wbWebSite.DocumentText = "<html><head></head><body bgcolor=#202020><br /><br /><div align=center style='color:white'>Cannot connect to our website.</div></body></html>"
        End If


        ' The wait form stays up while the columns are built and LoadList reads the device, and it
        ' closes only after that.
        Dim fWaiting As New WaitForm
        fWaiting.ShowAndSetText(iResource.GetString("Wait.Connect"))
        ' 初始化列表
        With lvwList
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .SmallImageList = ImageList1
            .Columns.Add(iResource.GetString("Application.Columns.1"), 160)
            .Columns.Add(iResource.GetString("Application.Columns.2"), 130)
        End With
        Me.Text = iResource.GetString("Application.Text")
        btn_add.Text = iResource.GetString("Application.InstallPXL")
        btn_delete.Text = iResource.GetString("Application.UnInstall")

        LoadList()
        fWaiting.Close()
    End Sub
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.Text = iResource.GetString("WebRes.Text")
        ' 状态栏
        lblSingleProgress.Text = iResource.GetString("WebRes.SingleProgress")
        ' 程序库
        btn_add.LabelText = iResource.GetString("Apps.Button.AddProgramme")
        btn_delete.LabelText = iResource.GetString("Apps.Button.Unstall")
        ' 检查程序库更新
        btn_CheckUpdate.LabelText = iResource.GetString("Apps.Button.CheckUpdate")
    End Sub
    ''' <summary>
    ''' Switches every interactive control together. The long device operations call
    ''' Application.DoEvents, so leaving these enabled would let the user start a second operation
    ''' in the middle of one.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled
        lvwList.Enabled = Enabled
        btn_add.Enabled = Enabled
        btn_delete.Enabled = Enabled
        btn_exit.Enabled = Enabled
        pnl_bgr.Enabled = Enabled
        btn_CheckUpdate.Enabled = Enabled
    End Sub
#Region "List"
    ''' <summary>
    ''' Each plist in the DB folder becomes one row. The text is the package name, the sub-item is
    ''' the version, Tag holds the bundle identifier (used for the icon and for uninstall), and the
    ''' tooltip holds the description and URL. If no device is connected or the folder is missing,
    ''' the list stays empty.
    ''' </summary>
    Private Function LoadList() As Boolean
        lvwList.Items.Clear()

        If MyiPhone.IsConnected AndAlso MyiPhone.Exists(mstrPXL_DB) Then
            Dim Files As String()
            Dim PxlDescription As String  '描述
            Dim PxlDownloadURL As String  '下载地址
            Dim PxlPackageName As String '包名
            Dim PxlPackageVersion As String '包版本
            Dim PxlBundleIdentifier As String
            Dim PxlXmlFileContent As String  'XML内容
            Dim itlist As ListViewItem

            Files = MyiPhone.GetFiles(mstrPXL_DB)
            For Each DBFile As String In Files
                ' 如果是plist，则下载并读取包配置信息
                If DBFile.EndsWith(".plist") Then
                    ' 下载文件
                    If MyiPhone.DownFromPhone(mstrPXL_DB & DBFile, gstrTempFolder & DBFile) Then
                        ' 读取文件内容
                        PxlXmlFileContent = ""
                        Using objText As StreamReader = New StreamReader(gstrTempFolder & DBFile, System.Text.Encoding.UTF8)
                            PxlXmlFileContent = objText.ReadToEnd
                        End Using

                        PxlPackageName = SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageName")
                        PxlPackageVersion = SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageVersion")
                        PxlDescription = SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageDesc")
                        PxlDownloadURL = SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageURL")
                        PxlBundleIdentifier = SearchXmlByKey(PxlXmlFileContent, "CFBundleIdentifier")

                        itlist = lvwList.Items.Add(PxlPackageName, 0)
                        itlist.SubItems.Add(PxlPackageVersion)
                        itlist.Tag = PxlBundleIdentifier
                        itlist.ToolTipText = PxlDescription & vbCrLf & PxlDownloadURL
                    End If
                End If
            Next

            If lvwList.Items.Count > 0 Then
                ' Selecting the first row raises SelectedIndexChanged, which loads its icon and
                ' description.
                lvwList.Items(0).Selected = True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Example: a link ending "down.php?f_id=7&amp;f_name=com.x.app&amp;cmd=update" is matched, cut
    ''' to "f_name=com.x.app&amp;cmd=update", marked as an update and stripped to "com.x.app.pxl".
    ''' The original, still-encoded url gets the suffix and is downloaded, and the browser's own
    ''' navigation is cancelled.
    ''' </summary>
    Private Sub wbWebSite_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wbWebSite.Navigating
        ' While updated is set, the url is empty and cannot match, so this one navigation goes
        ' ahead normally and the flag is cleared.
        Dim url As String = IIf(CBool(updated), String.Empty, e.Url.OriginalString)
        If CBool(updated) Then
            updated = CStr(False)
        End If
        Dim pxlName As String = ""
        Dim index As Integer
        Dim isUpdate As Boolean
        ' Matching uses a lower-cased copy of the decoded url, but the substring comes from the
        ' decoded text itself, so the package name keeps its case.
        Dim decodedUrl As Object = HttpUtility.UrlDecode(url)

        ''判断是更新还是下载
        index = decodedUrl.ToLower.IndexOf("down.php?f_id=")
        isUpdate = False
        If index <> -1 Then
            ' The search starts at the down.php position, so an "f_name=" earlier in the url is
            ' ignored.
            index = decodedUrl.ToLower.IndexOf("f_name=", index)
            pxlName = decodedUrl.Substring(index, decodedUrl.Length - index)
            If pxlName.IndexOf("&cmd=update") > 0 Then
                isUpdate = True
                pxlName = pxlName.Replace("&cmd=update", String.Empty)
            End If
            pxlName = pxlName.Replace("f_name=", String.Empty) & ".pxl"
            url &= suffix
            InstallPXLFormWeb(url, pxlName, isUpdate)
            ' Cancelling keeps the browser from opening the download link itself.
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Parses the link the same way as Navigating, but this event gives no url, so it reads the
    ''' href of the element that has focus. Cancelling stops the new window from opening. Any change
    ''' to the link format must be made in both handlers.
    ''' </summary>
    Private Sub wbWebSite_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles wbWebSite.NewWindow
        Dim url As String = IIf(CBool(updated), String.Empty, sender.Document.ActiveElement.GetAttribute("href"))
        If CBool(updated) Then
            updated = CStr(False)
        End If
        Dim pxlName As String = ""
        Dim index As Integer
        Dim isUpdate As Boolean
        Dim decodedUrl As Object = HttpUtility.UrlDecode(url)

        ''判断是更新还是下载
        index = decodedUrl.ToLower.IndexOf("down.php?f_id=")
        isUpdate = False
        If index <> -1 Then
            index = decodedUrl.ToLower.IndexOf("f_name=", index)
            pxlName = decodedUrl.Substring(index, decodedUrl.Length - index)
            If pxlName.IndexOf("&cmd=update") > 0 Then
                isUpdate = True
                pxlName = pxlName.Replace("&cmd=update", String.Empty)
            End If
            pxlName = pxlName.Replace("f_name=", String.Empty) & ".pxl"
            url &= suffix
            InstallPXLFormWeb(url, pxlName, isUpdate)
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' The icon is fetched from the DB folder under the row's bundle identifier plus ".png". It is
    ''' saved to one shared temp name, app.png, which is overwritten on each selection. The
    ''' description shown is the tooltip text set in LoadList.
    ''' </summary>
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        Dim itlist As ListViewItem

        If lvwList.SelectedItems.Count > 0 Then
            itlist = lvwList.SelectedItems(0)

            ' 下载图片
            If MyiPhone.DownFromPhone(mstrPXL_DB & itlist.Tag & ".png", gstrTempFolder & "app.png") Then
                ' Backslashes are changed to the platform separator before the image is loaded
                ' from the temp path.
                picIcon.Load((gstrTempFolder & "app.png").Replace("\"c, IO.Path.DirectorySeparatorChar))
            End If

            ' 获取介绍文字
            txt_Description.Text = itlist.ToolTipText
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Uses the same centring formula as InitControls, so the progress panel stays centred after a
    ''' resize.
    ''' </summary>
    Private Sub AppFormEx_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' 显示进度面板
        With pnlProgress
            .Location = New System.Drawing.Point(CInt((Me.ClientRectangle.Width - .Width) / 2), CInt((Me.ClientRectangle.Height - .Height) / 2))
            .BringToFront()
        End With
    End Sub
    ''' <summary>
    ''' Post数据会返回我们一个新的链接地址，我们用程序判断更新还是下载，然后触发浏览器的new window事件程序会把url地址的事件抛出来，再抛出到，浏览器的new window事件程序中。
    ''' </summary>
    ''' <param name="repost">当导航到url后 ，浏览器使用的post数据返回url地址,这时候要重新发post数据</param>
    ''' <remarks></remarks>
    Private Sub PostInfomation(Optional ByVal repost As Boolean = False)
        ' An empty target makes the post load into this same browser control, and the header marks
        ' the body as form-encoded.
        Dim target As String = String.Empty
        Dim headers As String = "content-type:application/x-www-form-urlencoded" & vbCrLf
        Dim postdata As String = GetPhoneData() & "&" & GetSoftInfo()
        ' postdata already ends in "&": GetSoftInfo ends each entry with one, and with no entries
        ' the separator added above is the last character. So "repost=1" joins as its own field.
        If repost Then
            postdata &= "repost=1"
        End If
        
        ' The body is sent as UTF-8 bytes, which matches the charset=utf-8 field in GetPhoneData.
        Dim post As Object = System.Text.Encoding.UTF8.GetBytes(postdata)
        Me.wbWebSite.Navigate(Me.postUrl, target, post, headers)

    End Sub
#Region "Post Data"
    ''' <summary>
    ''' 获取手机相关数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPhoneData() As String
        Dim post As String = "utpversion={0}&cmd={1}&source={2}&sourceversion={3}&phone={4}&iccid={5}&fwversion={6}&return={7}&charset={8}"
        Return String.Format(post, "1.0.0", "checkupdate", "iphonepcsuite", My.Application.Info.Version.ToString(4), "iphone", Me.MyiPhone.ICCID, Me.MyiPhone.Version, "none", "utf-8")
    End Function
    ''' <summary>
    ''' Builds indexed array fields such as softinfo[0][name]=...&amp;softinfo[1][name]=..., where
    ''' the index counts only plists that were actually read. Every value is URL-encoded, and each
    ''' entry ends with "&amp;". Returns an empty string when no device or DB folder is present.
    ''' </summary>
    Private Function GetSoftInfo() As String
        Dim index As Integer
        Dim PxlXmlFileContent As String  'XML内容
        Dim post As String = "softinfo[{0}][name]={1}&softinfo[{0}][identifier]={2}&softinfo[{0}][officialsite]={3}&softinfo[{0}][version]={4}&softinfo[{0}][format]={5}"
        Dim result As New Text.StringBuilder
        Dim Files As String()

        index = 0
        If MyiPhone.IsConnected AndAlso MyiPhone.Exists(mstrPXL_DB) Then
            Files = MyiPhone.GetFiles(mstrPXL_DB)
            For Each DBFile As String In Files
                ' 如果是plist，则下载并读取包配置信息
                If DBFile.EndsWith(".plist") Then
                    ' 下载文件
                    If Not (System.IO.File.Exists(gstrTempFolder & DBFile) OrElse MyiPhone.DownFromPhone(mstrPXL_DB & DBFile, gstrTempFolder & DBFile)) Then
                        Continue For
                    End If
                    ' 读取文件内容
                    PxlXmlFileContent = ""
                    Using objText As StreamReader = New StreamReader(gstrTempFolder & DBFile, System.Text.Encoding.UTF8)
                        PxlXmlFileContent = objText.ReadToEnd
                    End Using

                    result.Append(String.Format(post, index, HttpUtility.UrlEncode(SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageName")), HttpUtility.UrlEncode(SearchXmlByKey(PxlXmlFileContent, "CFBundleIdentifier")), HttpUtility.UrlEncode(SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageURL")), HttpUtility.UrlEncode(SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageVersion")), HttpUtility.UrlEncode(SearchXmlByKey(PxlXmlFileContent, "RDPxlPackageFormat"))))
                    result.Append("&")
                    index += 1
                End If
            Next
            Return result.ToString
        Else
            Return String.Empty
        End If
    End Function
#End Region
    ''' <summary>
    ''' 下载并安装PXL文件
    ''' </summary>
    ''' <param name="url">下载PXL的地址</param>
    ''' <param name="fileName">PXL名称</param>
    ''' <param name="isUpdate">是升级还是下载</param>
    ''' <remarks></remarks>
    Private Sub InstallPXLFormWeb(ByVal url As String, ByVal fileName As String, ByVal isUpdate As Boolean)
        ' Needs both a network and a device, and rejects names containing invalid file-name
        ' characters, because fileName comes from the web link and is joined to the temp folder
        ' path. If any check fails, control falls through to re-enabling the controls.
        If Http.IsConnected AndAlso MyiPhone.IsConnected AndAlso fileName.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) < 0 Then
            Dim path As String = gstrTempFolder & fileName
            If isUpdate Then
                If MessageBox.Show(iResource.GetString("WebRes.Update.Confirm").Replace("%s", fileName), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    pnlProgress.Visible = True
                    ControlsEnabled(False)
                    ' Lets the progress panel and the disabled controls repaint before the
                    ' download blocks the UI thread.
                    Application.DoEvents()
                    lblSingleProgress.Text = iResource.GetString("WebRes.Downloading") & fileName
                    ' The download reports progress to pgbSingle. Success is judged only by
                    ' whether the file exists afterwards.
                    Http.DownLoadFile(url, path, pgbSingle)
                    If My.Computer.FileSystem.FileExists(path) Then
                        lblSingleProgress.Text = iResource.GetString("WebRes.BeginUpdate") & fileName
                        ' The site names the package file after its bundle identifier, which the uninstall request takes.
                        If UnInstallPxl(IO.Path.GetFileNameWithoutExtension(fileName)) Then
                            lblSingleProgress.Text = iResource.GetString("WebRes.BeginInstall") & fileName
                            ' The new package is installed only after the old one was removed; if
                            ' the uninstall fails, the download stays in the temp folder and
                            ' nothing is installed.
                            If InstallPxl(path) Then
                                lblSingleProgress.Text = iResource.GetString("WebRes.FinishInstallRestart")
                                LoadList()
                                ''更新完之后，再次刷新信息
                                PostInfomation()
                                ''设置更新之后标置之为True，用来触发事件，进行页面跳转
                                updated = CStr(True)
                            End If
                        End If
                    End If
                End If
            ElseIf MessageBox.Show(iResource.GetString("WebRes.Down.Confirm").Replace("%s", fileName), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                pnlProgress.Visible = True
                ControlsEnabled(False)
                Application.DoEvents()
                lblSingleProgress.Text = iResource.GetString("WebRes.Downloading") & fileName
                Http.DownLoadFile(url, path, pgbSingle)
                If My.Computer.FileSystem.FileExists(path) Then
                    lblSingleProgress.Text = iResource.GetString("WebRes.BeginInstall") & fileName
                    If InstallPxl(path) Then
                        lblSingleProgress.Text = iResource.GetString("WebRes.FinishInstallRestart")
                        LoadList()
                    End If
                End If
            End If
        End If
        ' Runs on every path, including a declined confirmation or a failed check, so the form
        ' never stays disabled.
        ControlsEnabled(True)
        pnlProgress.Visible = False

    End Sub
#Region "Install or UnInstall PXL package"
    ''' <summary>
    ''' Copies the package to the drop-off path, writes the install request template to temp.plist,
    ''' then copies that to PxlPickup. It then polls every 100 ms until the device removes the
    ''' request. Returns True only if the request is gone; any exception is shown to the user and
    ''' gives False.
    ''' </summary>
    Private Function InstallPxl(ByVal PxlFile As String) As Boolean
        Dim result As Boolean = False
        Dim t As Double

        Try
            If MyiPhone.CopyToPhone(PxlFile, mstrPXL_AppPxl) Then
                Using iWriter As StreamWriter = New StreamWriter(gstrTempFolder & "temp.plist", False, System.Text.Encoding.UTF8)
                    iWriter.Write(My.Resources.Resources.PxlPickup_install)
                End Using
                If MyiPhone.CopyToPhone(gstrTempFolder & "temp.plist", mstrPXL_PxlPickup) Then
                    t = Microsoft.VisualBasic.Timer
                    Do
                        Threading.Thread.Sleep(100)
                        Application.DoEvents()
                    Loop While (MyiPhone.Exists(mstrPXL_PxlPickup) AndAlso (Microsoft.VisualBasic.Timer - t) <= 30)
                    result = Not MyiPhone.Exists(mstrPXL_PxlPickup)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Uses the same drop-and-poll protocol as InstallPxl, but with the uninstall template, where
    ''' %s is replaced by the package's bundle identifier, and no package file is copied.
    ''' </summary>
    Private Function UnInstallPxl(ByVal package As String) As Boolean
        Dim result As Boolean = False
        Dim t As Double

        Try
            Using iWriter As StreamWriter = New StreamWriter(gstrTempFolder & "temp.plist", False, System.Text.Encoding.UTF8)
                iWriter.Write(My.Resources.Resources.PxlPickup_uninstall.Replace("%s", package))
            End Using

            If MyiPhone.CopyToPhone(gstrTempFolder & "temp.plist", mstrPXL_PxlPickup) Then
                t = Microsoft.VisualBasic.Timer
                Do
                    Threading.Thread.Sleep(100)
                    Application.DoEvents()
                Loop While (MyiPhone.Exists(mstrPXL_PxlPickup) AndAlso (Microsoft.VisualBasic.Timer - t) <= 30)
                result = Not MyiPhone.Exists(mstrPXL_PxlPickup)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function
#End Region
    ''' <summary>
    ''' Installs a PXL chosen from local disk. The list reloads only on success, while the controls
    ''' are re-enabled and the wait form closed in either case.
    ''' </summary>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim OpenFileDialog As New OpenFileDialog
        With OpenFileDialog
            .Filter = "PXL files(*.pxl)|*.pxl|" & iResource.GetString("Files.AllFile") & "(*.*)|*.*"
            .CheckFileExists = True
            .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fWaiting As New WaitForm
                fWaiting.ShowAndSetText(iResource.GetString("Wait.Connect"))
                ControlsEnabled(False)
                Application.DoEvents()
                fWaiting.SetStatusText(iResource.GetString("Application.Install.Wait"))
                If InstallPxl(.FileName) Then
                    fWaiting.SetStatusText(iResource.GetString("Application.Install.Finish"))
                    LoadList()
                End If
                ControlsEnabled(True)
                fWaiting.Close()
            End If
        End With

    End Sub
    ''' <summary>
    ''' One selected row gets a confirmation naming the package and version; several rows get a
    ''' generic question. Both default to No.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If lvwList.SelectedItems.Count > 0 Then
            If lvwList.SelectedItems.Count = 1 Then
                If MessageBox.Show(iResource.GetString("Application.UnInstall.Question1").Replace("%s", lvwList.SelectedItems(0).Text & " - " & lvwList.SelectedItems(0).SubItems(1).Text), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim fWaiting As New WaitForm
                    fWaiting.ShowAndSetText(iResource.GetString("Wait.Connect"))
                    ControlsEnabled(False)
                    Application.DoEvents()
                    fWaiting.SetStatusText(iResource.GetString("Application.UnInstall.Wait"))
                    ' Tag holds the bundle identifier stored by LoadList.
                    If UnInstallPxl(lvwList.SelectedItems(0).Tag) Then
                        fWaiting.SetStatusText(iResource.GetString("Application.UnInstall.Finish"))
                        LoadList()
                    End If
                    ControlsEnabled(True)
                    fWaiting.Close()
                End If
            Else
                If MessageBox.Show(iResource.GetString("Application.UnInstall.Question2"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim fWaiting As New WaitForm
                    fWaiting.ShowAndSetText(iResource.GetString("Wait.Connect"))
                    ControlsEnabled(False)
                    Application.DoEvents()
                    Dim aItem As ListViewItem
                    For Each aItem In lvwList.SelectedItems
                        fWaiting.SetStatusText(iResource.GetString("Application.UnInstall.Label") & aItem.Text)
                        ' After a failed uninstall, the request left on the device is deleted
                        ' before the loop goes on to the next package. The list is reloaded once,
                        ' after all selected packages have been tried.
                        If Not UnInstallPxl(aItem.Tag) Then
                            MessageBox.Show(iResource.GetString("Application.UnInstall.Error").Replace("%s", aItem.Text), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            If MyiPhone.Exists(mstrPXL_PxlPickup) Then
                                MyiPhone.DeleteFile(mstrPXL_PxlPickup)
                            End If
                        End If
                    Next

                    LoadList()
                    ControlsEnabled(True)
                    fWaiting.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Posts again with repost=1, so the site returns its update page for the current package list.
    ''' </summary>
    Private Sub btn_CheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CheckUpdate.Click
        ''检查更新
        PostInfomation(True)
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

End Class
