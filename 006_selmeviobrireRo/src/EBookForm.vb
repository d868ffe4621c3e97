' Implements a seven-step wizard that merges the text, UMD and HTML files the user picks into one
' book, can reflow the text into paragraphs, writes it as numbered HTML pages into a local folder,
' and uploads those pages to a category folder on the connected device. ShowStep drives the
' wizard: Back and Next shift mintStepIndex, and steps 4 and 6 are never left on screen, because
' they do their work and then move on by themselves. ConvertEBook fills the shared mobjBook
' buffer, which CreateBook later cuts into pages. CreateBook also replaces mstrSaveFolder with the
' book's folder, which UpEBook2iPhone and the Finish button then use. Upload progress arrives
' through the device's DataTransEvent, which is subscribed in InitControls and unsubscribed when a
' close is not cancelled.
Imports System.Text
Imports selmevio.brataNo
Imports selmevio.iPhone

Public Class EBookForm

    ''' <summary>
    ''' Button layouts applied by SetButtonStatus, one for each situation the wizard can be in.
    ''' </summary>
    Private Enum enmButtonStatus
        sdDisableAll = 0
        sdStepFirst = 1
        sdStepEnd = 2
        sdStepNormal = 3
        sdOnProgress = 4
    End Enum


    ''' <summary>
    ''' Set only by the Finish button, so that the confirmation prompt in MainForm_FormClosing is
    ''' skipped.
    ''' </summary>
    Private mblnAllowClose As Boolean = False

    ''' <summary>
    ''' Current wizard step, from 1 to mintStepCount; BeforeFormShow resets it to 1 each time the
    ''' form is shown.
    ''' </summary>
    Private mintStepIndex As Integer = 1
    Private mintStepCount As Integer = 7

    ''' <summary>
    ''' Step panels keyed by control name, collected in BeforeFormShow; ShowPanel shows one of them
    ''' and hides the rest.
    ''' </summary>
    Private mcolStepFrames As New Collection

    ''' <summary>
    ''' Starts as the default folder; CreateBook overwrites it with the per-book folder, so
    ''' returning to step 5 after a run shows that book folder as the save path.
    ''' </summary>
    Private mstrSaveFolder As String = gstrAppFolder & "EBooks"

    ''' <summary>
    ''' Combined text of every listed source file, rebuilt from empty on each ConvertEBook call.
    ''' </summary>
    Private mobjBook As New StringBuilder("")
    ''' <summary>
    ''' Never shown; FormatHtml writes HTML into its document and reads back the rendered text.
    ''' </summary>
    Private mobjWebBrowser As New Windows.Forms.WebBrowser

    Dim MyiPhone As iPhoneInterface
    Dim iResource As Resource

    '##############################################################################################
    '    ShowDialog 等函数在 Explorer 浏览打开时，会自动关闭，故此处改用 Form。
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        Me.InitializeComponent()

        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        CheckFolder()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        ' The resource text is a format string whose {0} receives a line break.
        Label2.Text = String.Format(iResource.GetString("Ebook.Info.Home"), vbCrLf)
        Label9.Text = iResource.GetString("Ebook.Info.ToolName")
        btnFinish.LabelText = iResource.GetString("Ebook.Button.Finish")
        btnBefore.LabelText = iResource.GetString("Ebook.Button.BeforeStep")
        btnNext.LabelText = iResource.GetString("Ebook.Button.NextStep")
        btnExit.LabelText = iResource.GetString("Ebook.Button.Cancel")
        lblTitle.Text = iResource.GetString("Ebook.Label.Title")
        chkTabs.Text = iResource.GetString("Ebook.CheckBox.2Character")
        chkAutoReset.Text = iResource.GetString("Ebook.CheckBox.Sign")
        Label6.Text = iResource.GetString("Ebook.Lable.6")
        Label7.Text = iResource.GetString("Ebook.Lable.7")
        chkSplit.Text = iResource.GetString("Ebook.CheckBox.AutoCut")
        Label1.Text = iResource.GetString("Ebook.Lable.Transfers")
        Label10.Text = iResource.GetString("Ebook.Lable.SelectClass")
        Label8.Text = iResource.GetString("Ebook.Lable.EbookName")
        btnBrowse.Text = iResource.GetString("Ebook.Button.Browse")
        Label5.Text = iResource.GetString("Ebook.Label.SavePath")
        Label3.Text = iResource.GetString("Ebook.Lable.CombineFile")
        btn_remove.Text = iResource.GetString("Ebook.Button.Remove")
        btn_add.Text = iResource.GetString("Ebook.Button.Add")
        Label4.Text = iResource.GetString("Ebook.Lable.UploadEbookPath")
        lblSingleProgress.Text = iResource.GetString("Ebook.SongleProg")
        Label11.Text = iResource.GetString("Ebook.Lable.PressFinish")
        lblResult.Text = iResource.GetString("Ebook.Label.Result")
        Label12.Text = iResource.GetString("Ebook.Label.Upload")
    End Sub

    ''' <summary>
    ''' Prepares the save folder and the file list, fixes the form's size and centres it, primes the
    ''' hidden browser and subscribes to transfer progress.
    ''' </summary>
    Protected Overrides Sub InitControls()
        MyBase.InitControls()

        If Not My.Computer.FileSystem.DirectoryExists(mstrSaveFolder) Then
            My.Computer.FileSystem.CreateDirectory(mstrSaveFolder)
        End If

        With Me.lvwFiles
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
            .Columns.Add(iResource.GetString("Ebook.Step2.FileName"), 100)
            ' The path column fills the remaining client width after the 100-pixel name column,
            ' less a 25-pixel margin.
            .Columns.Add(iResource.GetString("Ebook.Step2.FilePath"), Me.lvwFiles.ClientRectangle.Width - 125)
        End With

        Me.Size = New System.Drawing.Size(570, 420)
        ' Centres the form on the working area; for a 1920x1040 area the location is
        ' ((1920-570)/2, (1040-420)/2) = (675, 310).
        Me.Location = New System.Drawing.Point((My.Computer.Screen.WorkingArea.Width - Me.Width) / 2, (My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)

        ' Gives the hidden browser a document to load, which FormatHtml later reopens with
        ' Document.OpenNew.
        Me.mobjWebBrowser.DocumentText = ""

        Me.Text = iResource.GetString("Ebook.Text")

        ' Removing before adding keeps a single subscription if InitControls runs again; in VB,
        ' removing a handler that was never added does nothing.
        RemoveHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent
        AddHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent

    End Sub

    Protected Overrides Sub BeforeFormShow()
        MyBase.BeforeFormShow()
        Me.mcolStepFrames.Clear()
        Dim obj As Object
        ' Keeps only controls whose type is ndPanel and whose name starts with "steppanel",
        ' ignoring case, so "StepPanel3" qualifies.
        For Each obj In Me.m_colFormControls
            If obj.GetType.Name = "ndPanel" AndAlso Strings.Left(obj.name, 9).ToLower = "steppanel" Then
                Me.mcolStepFrames.Add(obj, obj.Name)
            End If
        Next

        Me.mintStepIndex = 1
        ShowStep()

    End Sub

#Region " Controls Event handler of Form EBook "

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        ShowStep(-1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShowStep(1)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' Opens the current save folder in the shell; after step 6 this is the book's own folder
        ' built by CreateBook.
        Process.Start(mstrSaveFolder)
        Me.mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unless Finish allowed the close, every close path (Cancel, the title-bar close button,
        ' the window itself) asks first; No is the default button and cancels the close.
        If Me.mblnAllowClose = False AndAlso MessageBox.Show(iResource.GetString("Ebook.Message.IsLeave"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' intStep is a delta: 0 redraws the current step, and 1 or -1 moves one step. Steps 3, 4 and 6
    ''' can call ShowStep again with the same sign, so the direction is kept. For example, Back from
    ''' step 5 lands on 4 with intStep -1, and step 4 passes straight on to 3. Next from 3 lands on
    ''' 4, which converts the files and moves on to 5.
    ''' </summary>
    Private Sub ShowStep(Optional ByVal intStep As Integer = 0)
        Me.mintStepIndex = Me.mintStepIndex + intStep
        If Me.mintStepIndex < 0 Then
            Me.mintStepIndex = 0
        ElseIf Me.mintStepIndex > Me.mintStepCount Then
            Me.mintStepIndex = Me.mintStepCount
        End If


        Select Case Me.mintStepIndex

            Case 1
                SetButtonStatus(enmButtonStatus.sdStepFirst)
                Me.lblTitle.Text = iResource.GetString("Ebook.Step1.Info")
                ShowPanel(Me.StepPanel1)

            Case 2
                SetButtonStatus(enmButtonStatus.sdStepNormal)
                Me.lblTitle.Text = iResource.GetString("Ebook.Step2.EbookSource")
                ShowPanel(Me.StepPanel2)

            Case 3
                ' Step 3 needs at least one source file; with an empty list the message is shown
                ' and the wizard falls back to step 2.
                If Me.lvwFiles.Items.Count = 0 Then
                    MessageBox.Show(iResource.GetString("Ebook.Step3.Message"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowStep(-1)
                Else
                    SetButtonStatus(enmButtonStatus.sdStepNormal)
                    Me.lblTitle.Text = iResource.GetString("Ebook.Step3.Selectiong")
                    ShowPanel(Me.StepPanel3)
                End If

            Case 4
                If intStep < 0 Then
                    ShowStep(-1)
                Else
                    Me.lblTitle.Text = iResource.GetString("Ebook.Step4.Info")
                    ' Panel 3 holds the conversion options, so it is locked while ConvertEBook
                    ' reads them.
                    Me.StepPanel3.Enabled = False
                    ConvertEBook()
                    ShowStep(1)
                    Me.StepPanel3.Enabled = True
                End If

            Case 5          '设置 Ebook 保存路径及名称
                SetButtonStatus(enmButtonStatus.sdStepNormal)
                Me.lblTitle.Text = iResource.GetString("Ebook.Step5.SaveEbook")

                With Me.cbo_Type
                    Dim strItem As String
                    Dim strPath As String

                    .Items.Clear()
                    ' The blank first entry means no category, so UpEBook2iPhone uses Books_Path
                    ' itself as the category folder.
                    .Items.Add("")

                    '本机预设的分类短语
                    strItem = iResource.GetString("Ebook.BookTypes")
                    ' The resource holds a comma-separated list; entries are trimmed and empty
                    ' ones skipped, so "A, B,,C" yields A, B and C.
                    For Each strPath In strItem.Split(CChar(","))
                        strPath = strPath.Trim()
                        If strPath.Length > 0 Then .Items.Add(strPath)
                    Next

                    'iPhone 中已有的分类
                    For Each strItem In MyiPhone.GetDirectories(MyiPhone.CommonFile.Books_Path)
                        ' FindString matches items that start with the given text, ignoring case,
                        ' so a device folder is skipped when an existing entry begins with its
                        ' name.
                        If .FindString(strItem) = -1 Then .Items.Add(strItem)
                    Next

                    .SelectedIndex = 0
                End With

                Me.txtSavePath.Text = mstrSaveFolder

                ShowPanel(Me.StepPanel4)

            Case 6
                If intStep < 0 Then
                    ShowStep(-1)
                Else
                    ' A blank title sends the user back to step 5 with the title box focused, and
                    ' nothing is written.
                    If Me.txt_booktitle.Text.Trim().Length = 0 Then
                        ShowStep(-1)
                        Me.txt_booktitle.Focus()
                        Exit Sub
                    End If
                    ' All buttons are disabled while the pages are written; during the upload only
                    ' Exit stays enabled.
                    SetButtonStatus(enmButtonStatus.sdDisableAll)
                    Me.lblTitle.Text = iResource.GetString("Ebook.Step6.Info1")
                    ShowPanel(Me.StepPanel5)

                    CreateBook()

                    SetButtonStatus(enmButtonStatus.sdOnProgress)
                    Me.lblTitle.Text = iResource.GetString("Ebook.Step6.Info2")

                    UpEBook2iPhone()
                    ShowStep(1)
                End If

            Case 7
                SetButtonStatus(enmButtonStatus.sdStepEnd)
                Me.lblTitle.Text = iResource.GetString("Ebook.Step7.Title")
                ' The format string takes the book title as {0} and a blank line as {1}.
                Me.lblResult.Text = String.Format(iResource.GetString("Ebook.Step7.Info"), Me.txt_booktitle.Text.Trim(), vbCrLf & vbCrLf)
                ShowPanel(Me.StepPanel6)

        End Select


    End Sub

    ''' <summary>
    ''' Objects are compared by reference, so only the passed panel becomes visible; it is then
    ''' given the fixed size and position of the content area, whatever its designer layout.
    ''' </summary>
    Private Sub ShowPanel(ByVal objPanel As Windows.Forms.Panel)
        Dim obj As ndPanel

        For Each obj In Me.mcolStepFrames
            If CObj(obj) Is CObj(objPanel) Then
                obj.Visible = True
            Else
                obj.Visible = False
            End If
        Next

        objPanel.Size = New System.Drawing.Size(450, 243)
        objPanel.Location = New System.Drawing.Point(94, 107)

    End Sub

    ''' <summary>
    ''' Finish is moved onto Next's spot first; each layout then shows exactly one of the two
    ''' buttons, so they appear to swap in place.
    ''' </summary>
    Private Sub SetButtonStatus(ByVal ButtonStatus As enmButtonStatus)
        Me.btnFinish.Location = Me.btnNext.Location
        Me.btnFinish.Size = Me.btnNext.Size

        Select Case ButtonStatus

            Case enmButtonStatus.sdDisableAll
                Me.btnBefore.Enabled = False
                Me.btnNext.Enabled = False
                Me.btnExit.Enabled = False
                Me.btnFinish.Visible = False
                Me.btnNext.Visible = True

            Case enmButtonStatus.sdStepFirst
                Me.btnBefore.Enabled = False
                Me.btnNext.Enabled = True
                Me.btnExit.Enabled = True
                Me.btnFinish.Visible = False
                Me.btnNext.Visible = True

            Case enmButtonStatus.sdStepEnd
                Me.btnBefore.Enabled = True
                Me.btnNext.Enabled = False
                Me.btnExit.Enabled = True
                Me.btnFinish.Visible = True
                Me.btnNext.Visible = False

            Case enmButtonStatus.sdStepNormal
                Me.btnBefore.Enabled = True
                Me.btnNext.Enabled = True
                Me.btnExit.Enabled = True
                Me.btnFinish.Visible = False
                Me.btnNext.Visible = True

            Case enmButtonStatus.sdOnProgress
                Me.btnBefore.Enabled = False
                Me.btnNext.Enabled = False
                Me.btnExit.Enabled = True
                Me.btnFinish.Visible = False
                Me.btnNext.Visible = True

        End Select
    End Sub

#Region "Step 1"
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Files are added in sorted path order. Each path is split at its last separator, so
    ''' "C:\Books\a.txt" becomes the name "a.txt" and the path "C:\Books\". A file whose name
    ''' FindItemWithText already finds in the list is reported and skipped, even if it sits in
    ''' another folder.
    ''' </summary>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim fd As OpenFileDialog = New OpenFileDialog
        Dim aryStr() As String
        Dim strFile As String
        Dim strPath As String
        Dim strName As String

        With fd
            ' The pattern after the bar also admits .html files, which FormatHtml handles like
            ' .htm.
            .Filter = iResource.GetString("Ebook.SupportFile") & "(*.txt;*.umd;*.htm)|*.txt;*.umd;*.htm;*.html"
            .CheckFileExists = True
            .Multiselect = True

            If .ShowDialog() = DialogResult.OK Then
                aryStr = .FileNames()
                Array.Sort(aryStr)

                For Each strFile In aryStr
                    strName = Mid(strFile, InStrRev(strFile, IO.Path.DirectorySeparatorChar) + 1)
                    strPath = Strings.Left(strFile, InStrRev(strFile, IO.Path.DirectorySeparatorChar))

                    If Me.lvwFiles.FindItemWithText(strName) Is Nothing Then
                        Me.lvwFiles.Items.Add(strName).SubItems.Add(strPath)
                    Else
                        MessageBox.Show(iResource.GetString("Ebook.Message.HavedAdd"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If

                Next
            End If
        End With
    End Sub

    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        Dim objItem As ListViewItem

        For Each objItem In Me.lvwFiles.SelectedItems
            objItem.Remove()
        Next
    End Sub

    ''' <summary>
    ''' List order is the order in which ConvertEBook joins the files. A clone is inserted above the
    ''' item; the original, pushed down to intIndex + 1, is then removed. For index 3 the clone goes
    ''' to 2 and the original, now at 4, is deleted.
    ''' </summary>
    Private Sub btn_moveup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_moveup.Click
        Dim intIndex As Integer

        If Me.lvwFiles.SelectedItems.Count <> 1 Then
            Exit Sub
        End If

        intIndex = Me.lvwFiles.SelectedItems(0).Index

        If intIndex > 0 Then
            Me.lvwFiles.Items.Insert(intIndex - 1, Me.lvwFiles.SelectedItems(0).Clone)
            Me.lvwFiles.Items.RemoveAt(intIndex + 1)
            Me.lvwFiles.Items.Item(intIndex - 1).Selected = True
        End If

        Me.lvwFiles.Select()

    End Sub

    ''' <summary>
    ''' The clone is inserted below the next item, and the original is then removed. In a list of
    ''' four with index 1, the clone goes to 3, item 1 is deleted, and the clone ends up at 2.
    ''' </summary>
    Private Sub btn_movedown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_movedown.Click
        Dim intIndex As Integer

        If Me.lvwFiles.SelectedItems.Count <> 1 Then
            Exit Sub
        End If

        intIndex = Me.lvwFiles.SelectedItems(0).Index

        If intIndex < Me.lvwFiles.Items.Count - 1 Then
            Me.lvwFiles.Items.Insert(intIndex + 2, Me.lvwFiles.SelectedItems(0).Clone)
            Me.lvwFiles.Items.RemoveAt(intIndex)
            Me.lvwFiles.Items.Item(intIndex + 1).Selected = True
        End If

        Me.lvwFiles.Select()

    End Sub

#End Region


#Region "Step 4"
    ''' <summary>
    ''' The dialog opens at the current save path; only existing folders can be chosen.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim fb As Windows.Forms.FolderBrowserDialog = New Windows.Forms.FolderBrowserDialog

        With fb
            .Description = iResource.GetString("Ebook.Info.EbookSavePath")
            .ShowNewFolderButton = False
            .SelectedPath = Me.txtSavePath.Text

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtSavePath.Text = fb.SelectedPath
                Me.txtSavePath.Focus()
            End If
        End With

    End Sub
#End Region


#Region "Step 3"
    ''' <summary>
    ''' ConvertEBook reads chkTabs only when reflowing is on, so the two checkboxes are enabled
    ''' together.
    ''' </summary>
    Private Sub chkAutoReset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoReset.CheckedChanged
        Me.chkTabs.Enabled = Me.chkAutoReset.Checked
    End Sub

    Private Sub chkSplit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplit.CheckedChanged
        ' CreateBook reads the split count only when chkSplit is checked.
        Me.txtSplitLine.Enabled = Me.chkSplit.Checked
    End Sub
#End Region


#Region "Form Resize "

    Private Sub EBookForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Buttons are laid out right to left from the bottom-right corner with a 12-pixel margin;
        ' Finish always shares Next's position.
        Me.btnExit.Location = New System.Drawing.Point(Me.ClientRectangle.Width - Me.btnExit.Width - 12, Me.ClientRectangle.Height - 12 - Me.btnExit.Height)
        Me.btnNext.Location = New System.Drawing.Point(Me.btnExit.Left - Me.btnNext.Width - 30, Me.btnExit.Top)
        Me.btnFinish.Location = Me.btnNext.Location
        Me.btnBefore.Location = New System.Drawing.Point(Me.btnNext.Left - Me.btnBefore.Width - 10, Me.btnExit.Top)
    End Sub

#End Region


#End Region

    ''' <summary>
    ''' Reads each listed file in list order and appends its text, optionally reflowed, to mobjBook.
    ''' The first file's name without its extension becomes the proposed title:
    ''' "C:\Books\Story.part1.txt" has the extension ".txt", taken from the last dot, and gives
    ''' "Story.part1".
    ''' </summary>
    Private Sub ConvertEBook()
        Dim objItem As ListViewItem
        Dim objBook As StringBuilder
        Dim strFile As String
        Dim strExt As String
        Dim strName As String = ""
        Dim objUmd As UMDFile

        mobjBook = New StringBuilder("")

        For Each objItem In Me.lvwFiles.Items
            strFile = objItem.SubItems(1).Text + objItem.Text
            objBook = New StringBuilder("")

            strExt = Mid(strFile, InStrRev(strFile, ".")).ToLower()
            If strName.Length = 0 Then
                strName = Mid(strFile, InStrRev(strFile, IO.Path.DirectorySeparatorChar) + 1)
                strName = Strings.Left(strName, strName.Length - strExt.Length)
            End If

            ' The extension is compared in lower case; anything but ".umd", ".htm" or ".html"
            ' is read as plain text.
            If strExt = ".umd" Then
                ' A UMD file contributes the content of each chapter, one line per chapter.
                objUmd = New UMDFile()
                objUmd.Read(strFile)
                For Each chapt As Chapter In objUmd.Chapters
                    objBook.AppendLine(chapt.Content)
                Next
            ElseIf strExt = ".htm" OrElse strExt = ".html" Then
                objBook.Append(FormatHtml(strFile))
            Else
                Using sr As IO.StreamReader = New IO.StreamReader(strFile, Common.CheckEncoding(strFile))
                    objBook.Append(sr.ReadToEnd())
                End Using
            End If

            ' Reflow: paragraph breaks are marked with a NUL character, every remaining CRLF is
            ' then removed so wrapped lines join, and the marks become blank lines. For example,
            ' "第一句。" CRLF "第二句" becomes "第一句。" NUL "第二句", and then "第一句。", a blank line, and the
            ' next paragraph indented by two ideographic spaces.
            If Me.chkAutoReset.Checked Then
                ' Two half-width spaces are turned into one ideographic space (U+3000), so
                ' indented lines can be spotted by the patterns below.
                objBook.Replace("  ", ChrW(&H3000))                                       '将两个半角空格替换为一个全角空格

                ' A line starting with "Vol" is kept as its own paragraph.
                objBook.Replace(vbCrLf & "Vol", vbNullChar & "Vol")                      '替换 vol 行

                ' The two-space patterns run before the one-space ones; otherwise the shorter
                ' pattern would leave a stray U+3000 at the start of the paragraph.
                objBook.Replace(vbCrLf & vbCrLf & ChrW(&H3000) & ChrW(&H3000), vbNullChar)
                objBook.Replace(vbCrLf & vbCrLf & ChrW(&H3000), vbNullChar)

                objBook.Replace(vbCrLf & vbCrLf, vbNullChar)

                objBook.Replace(vbCrLf & ChrW(&H3000) & ChrW(&H3000), vbNullChar)
                objBook.Replace(vbCrLf & ChrW(&H3000), vbNullChar)

                ' An ideographic space after sentence-ending punctuation is treated as the start
                ' of a new paragraph.
                objBook.Replace("。" & ChrW(&H3000), "。" & vbNullChar)              '大类转换行后，空格转为替代符作标记
                objBook.Replace("？" & ChrW(&H3000), "？" & vbNullChar)
                objBook.Replace("！" & ChrW(&H3000), "！" & vbNullChar)
                objBook.Replace("…" & ChrW(&H3000), "…" & vbNullChar)
                objBook.Replace("章" & ChrW(&H3000), "章" & vbNullChar)
                objBook.Replace("」" & ChrW(&H3000), "」" & vbNullChar)
                objBook.Replace("』" & ChrW(&H3000), "』" & vbNullChar)
                objBook.Replace("】" & ChrW(&H3000), "】" & vbNullChar)
                objBook.Replace("》" & ChrW(&H3000), "》" & vbNullChar)
                objBook.Replace("." & ChrW(&H3000), "." & vbNullChar)
                objBook.Replace("?" & ChrW(&H3000), "?" & vbNullChar)
                objBook.Replace("!" & ChrW(&H3000), "!" & vbNullChar)
                objBook.Replace("]" & ChrW(&H3000), "]" & vbNullChar)
                objBook.Replace("}" & ChrW(&H3000), "}" & vbNullChar)
                objBook.Replace(">" & ChrW(&H3000), ">" & vbNullChar)

                ' A line that ends in sentence-ending punctuation ends a paragraph; any other line
                ' end is a wrapped line and is joined below.
                objBook.Replace("。" & vbCrLf, "。" & vbNullChar)                    '大类转换行
                objBook.Replace("？" & vbCrLf, "？" & vbNullChar)
                objBook.Replace("！" & vbCrLf, "！" & vbNullChar)
                objBook.Replace("…" & vbCrLf, "…" & vbNullChar)
                objBook.Replace("章" & vbCrLf, "章" & vbNullChar)
                objBook.Replace("." & vbCrLf, "." & vbNullChar)
                objBook.Replace("?" & vbCrLf, "?" & vbNullChar)
                objBook.Replace("!" & vbCrLf, "!" & vbNullChar)
                objBook.Replace("..." & vbCrLf, "..." & vbNullChar)

                ' Same as above for a line with one trailing space after the punctuation; the
                ' space is dropped.
                objBook.Replace("。 " & vbCrLf, "。" & vbNullChar)
                objBook.Replace("？ " & vbCrLf, "？" & vbNullChar)
                objBook.Replace("！ " & vbCrLf, "！" & vbNullChar)
                objBook.Replace("… " & vbCrLf, "…" & vbNullChar)
                objBook.Replace("章 " & vbCrLf, "章" & vbNullChar)
                objBook.Replace(". " & vbCrLf, "." & vbNullChar)
                objBook.Replace("? " & vbCrLf, "?" & vbNullChar)
                objBook.Replace("! " & vbCrLf, "!" & vbNullChar)
                objBook.Replace("... " & vbCrLf, "..." & vbNullChar)

                ' Covers bare CR line ends after punctuation.
                objBook.Replace("。" & vbCr, "。" & vbNullChar)
                objBook.Replace("？" & vbCr, "？" & vbNullChar)
                objBook.Replace("！" & vbCr, "！" & vbNullChar)
                objBook.Replace("…" & vbCr, "…" & vbNullChar)
                objBook.Replace("章" & vbCr, "章" & vbNullChar)
                objBook.Replace("." & vbCr, "." & vbNullChar)
                objBook.Replace("?" & vbCr, "?" & vbNullChar)
                objBook.Replace("!" & vbCr, "!" & vbNullChar)
                objBook.Replace("..." & vbCr, "..." & vbNullChar)

                objBook.Replace(vbCrLf, "")

                If Me.chkTabs.Checked Then
                    ' Each marker becomes a blank line, with a two-character ideographic indent if
                    ' chkTabs is checked.
                    objBook.Replace(vbNullChar, vbCrLf & vbCrLf & ChrW(&H3000) & ChrW(&H3000))      '完成后缩进 2 个汉字
                Else
                    objBook.Replace(vbNullChar, vbCrLf & vbCrLf)
                End If
            End If

            ' Trailing whitespace is trimmed and two line breaks are added, and AppendLine adds a
            ' third, so consecutive files are separated by blank lines.
            mobjBook.AppendLine(objBook.ToString().TrimEnd() & vbCrLf & vbCrLf)

        Next

        ' Overwrites any title the user typed earlier with the one derived from the first file.
        Me.txt_booktitle.Text = strName
    End Sub

    ''' <summary>
    ''' Recreates the book folder under the save path and copies mobjBook into it character by
    ''' character: CR becomes CRLF, LF is dropped, and every other character is counted. When
    ''' splitting is on and the count reaches the limit, the page ends at the next CR or
    ''' sentence-ending mark and is written as the next numbered page; whatever is left forms the
    ''' last page.
    ''' </summary>
    Private Sub CreateBook()
        Dim lngIndex As Long = 0
        Dim lngLine As Long = 0
        Dim dblSplit As Double

        Dim intBook As Integer = 1

        Dim strFileName As String = ""
        Dim strBook As StringBuilder = New StringBuilder("")

        Dim chrBook As Char

        Dim strTemplete As String = "<html><head><title></title></head><body><table><br />%s</table></body></html>"

        Me.mstrSaveFolder = Me.txtSavePath.Text
        ' "D:\Out" with the title "My Book" gives "D:\Out\My Book\"; if the path already ends in a
        ' backslash, none is added.
        Me.mstrSaveFolder = Me.mstrSaveFolder & IIf(Me.mstrSaveFolder.EndsWith("\"), "", "\") & Me.txt_booktitle.Text.Trim() & "\"

        If My.Computer.FileSystem.DirectoryExists(Me.mstrSaveFolder) Then
            ' An earlier folder with the same title is deleted with all its contents, so
            ' UpEBook2iPhone, which uploads every .htm under the folder, cannot pick up old pages.
            My.Computer.FileSystem.DeleteDirectory(Me.mstrSaveFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If

        My.Computer.FileSystem.CreateDirectory(Me.mstrSaveFolder)

        Me.pgbSingle.Maximum = Me.mobjBook.Length

        Do
            ' The body runs before the length test; ConvertEBook leaves at least its appended line
            ' breaks in mobjBook for every listed file, and step 3 guarantees at least one file.
            chrBook = Me.mobjBook(lngIndex)
            If chrBook = vbCr Then
                strBook.Append(vbCrLf)
            ElseIf chrBook = vbLf Then
            Else
                strBook.Append(chrBook)
                lngLine += 1
            End If

            ' A split count that does not parse turns splitting off. With 3000, once 3000
            ' characters have been counted the page ends at the next CR, "。", "？", "." or "?".
            If Me.chkSplit.Checked AndAlso Double.TryParse(txtSplitLine.Text, dblSplit) AndAlso lngLine >= dblSplit Then
                If chrBook = vbCr OrElse chrBook = "。"c OrElse chrBook = "？"c OrElse chrBook = "."c OrElse chrBook = "?"c Then
                    ' The "000" format pads the number to three digits: NO.001.htm, NO.002.htm,
                    ' and so on.
                    strFileName = "NO." & intBook.ToString("000") & ".htm"
                    intBook += 1
                    Using sr As IO.StreamWriter = New IO.StreamWriter(Me.mstrSaveFolder & strFileName, False, Encoding.UTF8)
                        sr.Write(strTemplete.Replace("%s", strBook.ToString().Replace(vbCrLf, "<br />")).Trim(ControlChars.Cr))
                        strBook = New StringBuilder("")
                        lngLine = 0
                    End Using
                End If
            End If

            lngIndex += 1
            ' Every 1024 characters the progress bar and label are refreshed and pending messages
            ' are processed, so the window keeps repainting; the "## %" format scales the
            ' fraction, so 0.5 shows as "50 %".
            If lngIndex Mod 1024 = 0 Then
                Me.pgbSingle.Value = lngIndex
                Me.lblSingleProgress.Text = iResource.GetString("Ebook.SingleProgress") & Format(Me.pgbSingle.Value / Me.pgbSingle.Maximum, "## %")
                Application.DoEvents()
            End If
        Loop While lngIndex < Me.mobjBook.Length

        ' The final page is always written, even if the last cut left nothing behind.
        strFileName = "NO." & intBook.ToString("000") & ".htm"
        Using sr As IO.StreamWriter = New IO.StreamWriter(Me.mstrSaveFolder & strFileName, False, Encoding.UTF8)
            sr.Write(strTemplete.Replace("%s", strBook.ToString().Replace(vbCrLf, "<br />")))
        End Using
    End Sub

    ''' <summary>
    ''' Ensures the category folder exists under Books_Path, recreates the book folder inside it,
    ''' and copies every .htm under mstrSaveFolder into it by file name. With the category "Novel"
    ''' and the title "T", pages go to Books_Path &amp; "Novel/T/NO.001.htm".
    ''' </summary>
    Private Sub UpEBook2iPhone()
        Dim strFile As String
        Dim strName As String

        Dim strClass As String = Me.cbo_Type.Text.Trim()
        Dim strBook As String = Me.txt_booktitle.Text.Trim()

        '确保安装目录已经存在
        strClass = Me.MyiPhone.CommonFile.Books_Path & strClass
        If Not MyiPhone.Exists(strClass) Then MyiPhone.CreateDirectory(strClass)

        '重新建立书籍目录
        strBook = strClass & "/" & strBook
        If MyiPhone.Exists(strBook) Then MyiPhone.DeleteDirectory(strBook, True)

        MyiPhone.CreateDirectory(strBook)

        '上传文件
        For Each strFile In My.Computer.FileSystem.GetFiles(mstrSaveFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.htm")
            strName = Mid(strFile, InStrRev(strFile, IO.Path.DirectorySeparatorChar) + 1)
            MyiPhone.CopyToPhone(strFile, strBook & "/" & strName)
        Next

    End Sub

    Private Function FormatHtml(ByVal file As String) As String
        FormatHtml = ""

        Try
            Me.mobjWebBrowser.Document.OpenNew(False)
            ' Stops script errors in the loaded page from showing dialogs.
            Me.mobjWebBrowser.ScriptErrorsSuppressed = True
            Using sr As IO.StreamReader = New IO.StreamReader(file, Common.CheckEncoding(file))
                Me.mobjWebBrowser.Document.Write(sr.ReadToEnd())
            End Using

            ' Takes the text the body renders. The replace is a single pass, so three CRLFs in a
            ' row become two. Any exception makes the file contribute an empty string.
            FormatHtml = Me.mobjWebBrowser.Document.Body.OuterText.Replace(vbCrLf & vbCrLf, vbCrLf)
        Catch ex As Exception
            FormatHtml = ""
        End Try
    End Function

    ' Handlers run in the order they are declared, so MainForm_FormClosing has already decided
    ' e.Cancel here.
    Private Sub EBookForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not e.Cancel Then RemoveHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent
    End Sub

    ''' <summary>
    ''' Reports upload progress for one file at a time. The bar's maximum is reset whenever the
    ''' reported file size changes, and the value is capped at the file size. The label shows the
    ''' name after the last backslash, the percentage, and the speed divided by 1024, so a speed of
    ''' 51200 shows as "50.00 KB/s".
    ''' </summary>
    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean)
        Dim strName As String = Mid(filename, InStrRev(filename, "\") + 1)

        If Me.pgbSingle.Maximum <> filesize Then
            Me.pgbSingle.Maximum = filesize
            Me.pgbSingle.Value = 0
        End If

        Me.pgbSingle.Value = IIf(transsize > filesize, filesize, transsize)

        Me.lblSingleProgress.Text = strName & " -> " & Format(Me.pgbSingle.Value / Me.pgbSingle.Maximum, "0 % ") & "(" & Format(speed / 1024, "0.00 KB/s") & ")"
        ' Messages are processed only when the value is a multiple of 24, which limits how often
        ' DoEvents runs during a transfer.
        If Me.pgbSingle.Value Mod 24 = 0 Then Application.DoEvents()

    End Sub

    Private Sub lvwFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwFiles.KeyDown

        ' Ctrl+A selects every item and scrolls through them.
        If e.Control AndAlso e.KeyCode = Keys.A Then            'Ctrl + A
            Dim lsiCurrent As ListViewItem

            For Each lsiCurrent In Me.lvwFiles.Items
                lsiCurrent.Selected = True
                lsiCurrent.EnsureVisible()
            Next

        ElseIf Not e.Alt AndAlso Not e.Shift AndAlso e.KeyCode = Keys.Delete Then
            Dim lsiCurrent As ListViewItem

            For Each lsiCurrent In Me.lvwFiles.SelectedItems
                lsiCurrent.Remove()
            Next
        End If

    End Sub

End Class
