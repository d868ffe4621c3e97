' A dialog for entering a note title and body, either typed or loaded from a text file, with its
' labels taken from the Resource passed to the constructor. Callers read Title and Memo after the
' dialog returns OK. Saving needs both fields to be non-blank and sets a flag so the closing
' handler skips its prompt. Any other close while either field has text asks whether to discard
' it, and answering No keeps the form open.
Imports selmevio.brataNo

Public Class AddNoteForm
    Inherits GuiBaseForm
    Private mblnAllowClose As Boolean = False   '是否允许关闭窗体,用于判断提示
    Private iResource As Resource
    Public Sub New(ByVal iResource As Resource)
        MyBase.New()
        Me.InitializeComponent()
        Me.iResource = iResource
        Call CheckFolder()
    End Sub
    ''' <summary>
    ''' Calls the base version first, then replaces the texts with localized strings, so iResource
    ''' must already be set when this runs.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.Text = iResource.GetString("Notes.Add.Text")
        Label1.Text = iResource.GetString("Notes.Add.Title")
        Label2.Text = iResource.GetString("Notes.Add.Content")
        btnExit.LabelText = iResource.GetString("Notes.Add.Close")
        btnOK.LabelText = iResource.GetString("Notes.Add.Save")
        btn_Load.LabelText = iResource.GetString("Notes.Add.Load")
    End Sub
    ''' <summary>
    ''' Title and Memo read and write the text boxes directly, so values set before showing the form
    ''' prefill it.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me.txt_Title.Text
        End Get
        Set(ByVal value As String)
            Me.txt_Title.Text = value
        End Set
    End Property
    Public Property Memo() As String
        Get
            Return Me.txt_Memo.Text
        End Get
        Set(ByVal value As String)
            Me.txt_Memo.Text = value
        End Set
    End Property
    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Load.Click
        Using dlg As New OpenFileDialog
        With dlg
            ' Each filter is a label and pattern pair: text files first, then all files.
            .Filter = iResource.GetString("Files.Text") + "(*.txt)|*.txt|" + iResource.GetString("Files.AllFile") + "(*.*)|*.*"
            .CheckFileExists = True
            .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The reader's encoding comes from Common.CheckEncoding on the same chosen path.
                Using sr As New System.IO.StreamReader(.FileName, Common.CheckEncoding(.FileName))
                    ' Keeps only the text after the last path separator; with none InStrRev
                    ' gives 0 and the whole name is kept.
                    Dim strFileName As String = Mid(.FileName, InStrRev(.FileName, IO.Path.DirectorySeparatorChar) + 1)
                    ' Cuts at the last dot only, so "notes.v2.txt" gives "notes.v2"; a name with
                    ' no dot is kept whole, and ".txt" gives an empty title.
                    If strFileName.LastIndexOf(".") >= 0 Then
                        txt_Title.Text = strFileName.Substring(0, strFileName.LastIndexOf("."))
                    Else
                        txt_Title.Text = strFileName
                    End If
                    ' Loading replaces both fields rather than appending to them.
                    txt_Memo.Text = sr.ReadToEnd()
                End Using
            End If
        End With
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Whitespace-only counts as empty, and the title is checked first, so at most one message
        ' shows.
        If Me.txt_Title.Text.Trim().Length = 0 Then
            MessageBox.Show(iResource.GetString("Notes.Add.EnterTitle"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.txt_Memo.Text.Trim().Length = 0 Then
            MessageBox.Show(iResource.GetString("Notes.Add.EnterContent"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Must be set before DialogResult and Close, either of which may raise FormClosing, so it
        ' skips the discard prompt on a successful save.
        mblnAllowClose = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Like btn_close, this goes through FormClosing, so unsaved text still triggers the discard
    ''' prompt.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub AddNoteForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '在窗体中选择"确定"时不检查输入内容是否为空
        If mblnAllowClose = False Then
            ' Prompts only when either field has non-blank text. Button2 makes No the default
            ' answer, and No cancels the close.
            If Me.txt_Title.Text.Trim().Length > 0 OrElse Me.txt_Memo.Text.Trim().Length > 0 Then
                If System.Windows.Forms.MessageBox.Show(iResource.GetString("Notes.Add.IsDispose"), iResource.GetString("Message.Title.Info"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
End Class
