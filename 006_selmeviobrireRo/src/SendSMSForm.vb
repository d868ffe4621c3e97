' Lets the user type or pick phone numbers and a message, then sends it by placing a request file
' in a folder on the connected phone and polling that folder for one report file per number. A
' local copy of the phone's address book, opened as SQLite in InitControls, turns numbers into
' contact names for the window title, the progress label and the history box. Both text boxes show
' gray placeholder texts loaded in SetInterface, and the TextChanged handlers keep the send button
' disabled while either box is blank or still shows its placeholder. IsSendSMS tells the caller
' afterwards whether any message went out.
Imports System.Text
Imports System.IO
Imports selmevio.brataNo
Imports selmevio.iPhone
Imports Finisar.SQLite

Public Class SendSMSForm
    Inherits selmevio.brataNo.GuiBaseForm

#Region "成员变量"

    ' 是否发出了短信
    Private mblnIsSendSMS As Boolean = False

    ''' <summary>
    ''' Folder on the phone that receives the request file and is polled for the report files named
    ''' after it; file names are appended directly, so it must keep its trailing slash.
    ''' </summary>
    Private mstrSendSmsPath As String = "/var/root/Media/ndDaemon/sms/"
    ''' <summary>
    ''' Local copy of the phone's address book; CreateConnection downloads it only when no file
    ''' exists here, so an existing copy is reused as it is.
    ''' </summary>
    Private mstrAddressTempDB As String = gstrTempFolder & "AddressBook.sqlitedb"
    ''' <summary>
    ''' Stays Nothing when the phone is not connected or the download fails, and GetCallMan then
    ''' returns the number it was given.
    ''' </summary>
    Private mcnnAddress As Finisar.SQLite.SQLiteConnection = Nothing


    ''' <summary>
    ''' Placeholder texts shown in gray in txt_To and txt_SMS; they are filled from resources in
    ''' SetInterface, and the handlers compare them trimmed and case-insensitively to tell a
    ''' placeholder from real input.
    ''' </summary>
    Dim emptyNumber As String = String.Empty
    Dim emptyContent As String = String.Empty

#End Region

    Dim MyiPhone As iPhoneInterface
    Dim iResource As selmevio.brataNo.Resource
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        '检测目录
        CheckFolder()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

#Region "窗体事件处理"

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        '按钮的文字
        btn_send.LabelText = iResource.GetString("SendSMS.Button.Send")
        lbl_Info.Text = iResource.GetString("SendSMS.Button.PersonSendTo")
        btn_Exit.LabelText = iResource.GetString("SendSMS.Button.Close")

        ' A box gets its placeholder only while it is empty, so text already in it is kept.
        emptyNumber = iResource.GetString("SendSMS.Message.EmptyNumber")
        emptyContent = iResource.GetString("SendSMS.Message.EmptyContent")
        If txt_To.Text.Length = 0 Then
            txt_To.Text = emptyNumber
            txt_To.ForeColor = Color.LightGray
        End If
        If txt_SMS.Text.Length = 0 Then
            txt_SMS.Text = emptyContent
            txt_SMS.ForeColor = Color.LightGray
        End If
        Me.Text = iResource.GetString("SendSMS.Text")
    End Sub

    Protected Overrides Sub InitControls()
        ' The result is ignored here; without a connection, numbers are shown without names.
        CreateConnection()
    End Sub

    ''' <summary>
    ''' 禁止所有控件
    ''' </summary>
    ''' <param name="Enabled"></param>
    ''' <remarks></remarks>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        Me.btn_close.Enabled = Enabled
        Me.btn_minimize.Enabled = Enabled

        Me.txt_To.Enabled = Enabled
        Me.txt_SMS.Enabled = Enabled
        Me.btn_send.Enabled = Enabled
        Me.btn_Exit.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' 创建与SQLite的连接
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateConnection() As Boolean
        If MyiPhone.IsConnected = False Then
            Return False
        End If

        If My.Computer.FileSystem.FileExists(mstrAddressTempDB) = False Then
            If MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, mstrAddressTempDB) = False Then
                Return False
            End If
        End If

        ' Version=3 selects the SQLite 3 file format for the Finisar provider.
        Dim strConnectionString As String = "Data Source=" & mstrAddressTempDB & ";Version=3"
        mcnnAddress = SQLiteClass.GetSQLiteConnection(strConnectionString)

        Return True
    End Function

    ''' <summary>
    ''' 发送到...
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property SendTo() As String
        Get
            ' Returns the trimmed text as it stands, which is the placeholder when nothing was
            ' entered.
            Return txt_To.Text.Trim
        End Get
        Set(ByVal Value As String)
            txt_To.Text = NumberFormat(Value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' 判断在发送短信的过程中，是否成功发送了短信
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property IsSendSMS() As Boolean
        Get
            Return mblnIsSendSMS
        End Get
    End Property

    ''' <summary>
    ''' 更新txt_History的历史
    ''' </summary>
    ''' <param name="text">更新的文本</param>
    ''' <param name="textcolor">文本的颜色</param>
    ''' <param name="bold">值为TRUE时为粗体,为FALSE或者不写时为细体</param>
    ''' <param name="newLine">值为TRUE或者不写时换行,为FALSE时不换行</param>
    ''' <remarks></remarks>
    Private Sub AddText2History(ByVal text As String, ByVal textcolor As System.Drawing.Color, Optional ByVal bold As Boolean = False, Optional ByVal newLine As Boolean = True)
        With Me.txt_History
            ' Collapsing the selection at the end makes the colour and font set next apply only to
            ' the appended text, and ScrollToCaret keeps the newest entry visible.
            .SelectionStart = .TextLength
            .SelectionLength = 0
            .SelectionColor = textcolor
            .SelectionFont = New System.Drawing.Font(.Font, IIf(bold = True, FontStyle.Bold, FontStyle.Regular))
            .AppendText(text & IIf(newLine = True, vbCrLf, ""))
            .ScrollToCaret()
        End With
    End Sub

    ''' <summary>
    ''' 获取联系人的名字
    ''' </summary>
    ''' <param name="tel">电话号码</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCallMan(ByVal tel As String) As String
        GetCallMan = tel

        If IsNothing(mcnnAddress) OrElse mcnnAddress.State <> ConnectionState.Open Then
            Exit Function
        End If
        If tel.Trim.Length = 0 Then
            Exit Function
        End If

        Dim sql As String
        Dim dt As DataTable
        Dim error_info As String = ""
        Dim sql_return As String = ""
        ' The pattern has only a leading wildcard, so any stored value ending with the given
        ' digits matches: for tel 12345, a value "+86 12345" matches. Single quotes are doubled so
        ' they stay inside the SQL literal.
        sql = "SELECT first,last from abperson left join abmultivalue on abperson.rowid=abmultivalue.record_id where abmultivalue.value like '%" & Replace(tel, "'", "''") & "'"

        dt = SQLiteClass.ExecuteSQL(sql, mcnnAddress, error_info)
        If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
            ' Only the first matching row is used, with the last name placed before the first name
            ' and no separator.
            GetCallMan = dt.Rows(0)("last").ToString() & dt.Rows(0)("first").ToString()
        End If
    End Function

#Region "按钮事件处理"

    ''' <summary>
    ''' 发送短信
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        Dim to_nums() As String
        ' The trimmed input is formatted and then split on commas, and each resulting entry counts
        ' as one recipient that must produce one report.
        Dim to_nums_string As String = PublicModule.NumberFormat(txt_To.Text.Trim)
        ' A number given twice is sent to once, as its reports would share one file name.
        to_nums_string = String.Join(",", to_nums_string.Split(",").Distinct())
        to_nums = to_nums_string.Split(",")
        ' A new GUID without hyphens makes the request name unique per send, and every report file
        ' for this send starts with this name followed by a dot.
        Dim filename As String = "send." & Guid.NewGuid.ToString("N")
        ' Trailing whitespace and line breaks are removed so the body ends on its last visible
        ' character.
        Dim content As String = txt_SMS.Text.TrimEnd().TrimEnd(ControlChars.Cr)
        Dim notSend As String = ""            '未发送成功的号码列表

        ' The request is written locally in UTF-8 as a <to> line with the comma-separated numbers,
        ' an empty line, then the message body; the Using block closes the file before it is
        ' copied.
        Using xml As New StreamWriter(gstrTempFolder & filename, False, System.Text.Encoding.UTF8)
            xml.WriteLine("<to>%s</to>".Replace("%s", to_nums_string))
            xml.WriteLine("")
            xml.WriteLine(content)
        End Using

        ' If the phone is gone or the copy fails, the handler ends here with no message and the
        ' controls unchanged.
        If MyiPhone.IsConnected AndAlso MyiPhone.CopyToPhone(gstrTempFolder & filename, mstrSendSmsPath & filename) Then
            ' Controls are disabled because DoEvents in the loop below still processes clicks,
            ' which could otherwise start a second send or close the form while it polls.
            Call ControlsEnabled(False)
            Me.txt_To.Visible = False
            Me.btn_add.Visible = False
            Me.lbl_Info.Text = iResource.GetString("SendSMS.Sending")

            ' ready send sms
            Dim numOfSend As Integer = 0
            ' This loop ends when the count of ".S" and ".F" reports reaches the number of
            ' comma-separated entries in to_nums, or when the phone is gone. Failures count too, so
            ' the loop waits for one report per entry.
            Do
                For Each f As String In MyiPhone.GetFiles(mstrSendSmsPath)
                    If f.StartsWith(filename & ".") Then
                        ' Report names have the form send.<guid>.<number>.<status>, so point(2) is
                        ' the number: for send.<guid>.12345.S it is 12345.
                        Dim point() As String = f.Split(".")
                        If f.EndsWith(".P") Then    'progress
                            ' The label shows the count of reports already seen plus one, e.g. 2 /
                            ' 3 after one report for three recipients. .P files are not deleted,
                            ' so they are read again on each pass.
                            Me.lbl_Info.Text = GetCallMan(point(2)) & "(" & point(2) & ") " & _
                                                iResource.GetString("SendSMS.CurrentSending") & " " & _
                                                numOfSend + 1 & " / " & to_nums.Length
                        ElseIf f.EndsWith(".S") Then    'success
                            ' 发送成功过一条短信,在关闭窗体时可以告诉调用者发送过短信
                            mblnIsSendSMS = True

                            ' 更新Send SMS History
                            AddText2History(GetCallMan(point(2)) & "(" & point(2) & ") " & _
                            Now().ToString("yyy-MM-dd HH:mm:ss") & "：", Color.Green, True)
                            AddText2History(content, Color.Blue)

                            numOfSend += 1
                            ' Deleting the report keeps it from being counted again on the next
                            ' pass.
                            MyiPhone.DeleteFile(mstrSendSmsPath & f)
                        ElseIf f.EndsWith(".F") Then    'failure
                            ' Failed numbers are collected one per line for the message box shown
                            ' after the loop.
                            notSend &= point(2) & vbCrLf

                            ' 更新Send SMS History
                            AddText2History(GetCallMan(point(2)) & "(" & point(2) & ") " & _
                            Now().ToString("yyy-MM-dd HH:mm:ss") & "：", Color.Green, True)
                            AddText2History(iResource.GetString("SendSMS.SendFailure"), Color.Blue)

                            numOfSend += 1
                            MyiPhone.DeleteFile(mstrSendSmsPath & f)
                        End If
                    End If
                Next
                ' The pause and DoEvents keep the form painting and the history box updating while
                ' the loop waits.
                System.Threading.Thread.Sleep(100)
                System.Windows.Forms.Application.DoEvents()
            Loop While numOfSend < to_nums.Length AndAlso MyiPhone.IsConnected
            ' Restores the label, the number box and the add button that were hidden for the
            ' duration of the send.
            Me.lbl_Info.Text = iResource.GetString("SendSMS.Button.PersonSendTo")
            Me.txt_To.Visible = True
            Me.btn_add.Visible = True
            Call ControlsEnabled(True)

            'report error
            If notSend.Length > 0 Then
                ' Shown whenever any entry failed, even if others succeeded, and the message text
                ' is then kept.
                MessageBox.Show(iResource.GetString("SendSMS.Message.ErrorPhoneNums") & vbCrLf & vbCrLf & notSend, _
                iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ElseIf numOfSend = to_nums.Length Then
                ' The message is cleared only when every entry succeeded, so a failed or cut-off
                ' send can be retried with the same text.
                txt_SMS.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' 添加联系人
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim PhoneNumberChooseForm As New PhoneNumberChooseForm(MyiPhone, iResource)
        ' The chooser starts from the current text, and a blank result leaves txt_To as it was;
        ' black text marks the box as holding real input rather than the placeholder.
        PhoneNumberChooseForm.Numbers = txt_To.Text

        If PhoneNumberChooseForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If PhoneNumberChooseForm.Numbers.Trim.Length <> 0 Then
                txt_To.Text = PhoneNumberChooseForm.Numbers
                txt_To.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' 按下CTRL+ENTER键执行发送
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_SMS_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_SMS.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.Enter Then
            ' These checks mirror the ones that enable btn_send, so Ctrl+Enter cannot send what
            ' the button would refuse.
            If txt_SMS.Text.Trim.ToLower = emptyContent.Trim.ToLower Then
                Exit Sub
            End If
            If txt_To.Text.Trim.ToLower = emptyNumber.Trim.ToLower Then
                Exit Sub
            End If
            If txt_SMS.Text.Trim.Length = 0 Then
                Exit Sub
            End If
            If txt_To.Text.Trim.Length = 0 Then
                Exit Sub
            End If
            btn_send_Click(btn_send, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' 关闭窗口
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The connection is closed only when it is open; one that was never created or is already
        ' closed is left alone.
        If IsNothing(mcnnAddress) = False AndAlso mcnnAddress.State = ConnectionState.Open Then
            mcnnAddress.Close()
            mcnnAddress.Dispose()
        End If
    End Sub

#End Region

#Region "文本框事件处理"

    Private Sub txt_SMS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SMS.TextChanged
        ' Send is enabled only when both boxes hold real text that is neither blank nor their
        ' placeholder.
        If txt_SMS.Text.Trim.ToLower = emptyContent.Trim.ToLower OrElse txt_To.Text.Trim.ToLower = emptyNumber.Trim.ToLower _
            OrElse txt_SMS.Text.Trim.Length = 0 OrElse txt_To.Text.Trim.Length = 0 Then
            Me.btn_send.Enabled = False
        Else
            Me.btn_send.Enabled = True
        End If
    End Sub

    Private Sub txt_To_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_To.TextChanged
        ' With no real recipients, the title falls back to the resource text and no names are
        ' looked up.
        If txt_To.Text.Trim.ToLower = emptyNumber.Trim.ToLower OrElse txt_To.Text.Trim.Length = 0 Then
            Me.btn_send.Enabled = False
            Me.Text = iResource.GetString("SendSMS.Text")
            Exit Sub
        End If

        If txt_SMS.Text.Trim.ToLower = emptyContent.Trim.ToLower OrElse txt_SMS.Text.Trim.Length = 0 Then
            Me.btn_send.Enabled = False
        Else
            Me.btn_send.Enabled = True
        End If

        Dim recipients As String = String.Empty
        Dim s As String = txt_To.Text
        Dim name As String = String.Empty

        ' Each comma-separated entry is looked up, so the title shows a name where one is found
        ' and the number itself otherwise.
        For Each i As String In s.Split(",")
            name &= GetCallMan(i) & ","
        Next
        recipients = name.TrimEnd(",")
        ' Titles longer than 18 characters are cut, so a 25-character list becomes its first 18
        ' characters followed by " ...".
        If recipients.Length > 18 Then
            recipients = recipients.Substring(0, 18) & " ..."
        End If
        Me.Text = recipients
    End Sub

    Private Sub txt_To_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_To.Enter
        Me.txt_To.ForeColor = Color.Black
        ' Entering the box clears only the placeholder, not real text, and switches the colour to
        ' black.
        If txt_To.Text.Trim.ToLower = emptyNumber.Trim.ToLower Then
            Me.txt_To.Text = String.Empty
        End If
    End Sub

    Private Sub txt_To_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_To.Leave
        ' Leaving a blank box puts the gray placeholder back, and txt_To_TextChanged then disables
        ' send.
        If Me.txt_To.Text.Trim = String.Empty Then
            Me.txt_To.ForeColor = Color.LightGray
            Me.txt_To.Text = emptyNumber
        End If
    End Sub

    Private Sub txt_SMS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SMS.Enter
        Me.txt_SMS.ForeColor = Color.Black
        ' Same placeholder handling as txt_To_Enter, applied to the message box.
        If txt_SMS.Text.Trim.ToLower = emptyContent.Trim.ToLower Then
            Me.txt_SMS.Text = String.Empty
        End If
    End Sub

    Private Sub txt_SMS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SMS.Leave
        ' Restoring the placeholder makes txt_SMS_TextChanged disable send again.
        If Me.txt_SMS.Text.Trim = String.Empty Then
            Me.txt_SMS.ForeColor = Color.LightGray
            Me.txt_SMS.Text = emptyContent
        End If
    End Sub

#End Region

End Class
