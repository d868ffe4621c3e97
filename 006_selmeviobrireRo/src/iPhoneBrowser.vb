' Shows the iPhone's file system as a tree that is filled one folder at a time, and lets the user
' pick a path. InitControls builds a single root node and lists the top level. Selecting a node
' reads the full path stored in its Tag. If that path is a directory, LoadPhoneList lists it under
' the node. Node keys and Tags hold the same path, so a path string can always be turned back into
' its node.
Imports selmevio.iPhone
Imports selmevio.brataNo


Public Class iPhoneBrowser

    Inherits selmevio.brataNo.GuiBaseForm

    ''' <summary>
    ''' Supplies directory and file listings and the directory check. It is set once in the
    ''' constructor and used by every listing.
    ''' </summary>
    Private MyiPhone As iPhoneInterface
    Private iResource As Resource

    Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        '这个调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        CheckFolder()
    End Sub

    Protected Overrides Sub InitControls()
        With tvwPhone
            .Nodes.Clear()
            .FullRowSelect = True
            .LabelEdit = False
            .ShowLines = True
            .ShowRootLines = False
            .ShowPlusMinus = True
            .HideSelection = False

            .ImageList = ImageList1
            .SelectedImageIndex = 2       '节点被选中的时候，显示文件夹打开的图标 
            ' Only the root is keyed "root" rather than by a path. Its selected image is forced to
            ' 0 so it keeps its own icon when selected.
            .Nodes.Add("root", "[iPhone]", 0).SelectedImageIndex = 0
            .SelectedNode = SelectNodeByKey("root", tvwPhone)
        End With

        LoadPhoneList("")
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        btnExit.LabelText = iResource.GetString("Browser.Button.Abort")
        btnOK.LabelText = iResource.GetString("Browser.Button.Comfirm")
        Me.Text = iResource.GetString("Browser.Text")
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub LoadPhoneList(ByVal path As String)
        Dim Node As TreeNode
        Dim iNode As TreeNode
        Dim sDirectory As String
        Dim sFile As String
        Dim sName As String

        ' An empty path stands for the device root, whose node key is "root" instead of a path.
        If path = "" Then
            Node = SelectNodeByKey("root", tvwPhone)
        Else
            Node = SelectNodeByKey(path, tvwPhone)
        End If

        If Not (Node Is Nothing) Then
            ' Old children are cleared first, so selecting the same folder again reloads it
            ' without duplicate nodes.
            Node.Nodes.Clear()
            For Each sDirectory In MyiPhone.GetDirectories(path)
                sName = Mid(sDirectory, InStrRev(sDirectory, "/") + 1)
                ' Key and Tag are the parent path plus "/" plus the name. For example, "DCIM" at
                ' the root gives "/DCIM", and its child "100APPLE" gives "/DCIM/100APPLE".
                iNode = Node.Nodes.Add(path & "/" & sDirectory, sDirectory, 1)
                iNode.Tag = path & "/" & sDirectory
            Next
            For Each sFile In MyiPhone.GetFiles(path)
                ' Files use image 3 in both states and get no further loading.
                iNode = Node.Nodes.Add(path & "/" & sFile, sFile, 3)
                iNode.SelectedImageIndex = 3
                iNode.Tag = path & "/" & sFile
            Next
            Node.Expand()
        End If

        txt_Path.Text = path
    End Sub

    Private Function SelectNodeByKey(ByVal NodeKey As String, ByVal objTreeView As TreeView) As TreeNode
        Dim MyNode() As TreeNode
        ' Searches the whole tree and returns the first match, or Nothing if no node has that key.
        MyNode = objTreeView.Nodes.Find(NodeKey, True)
        If MyNode.Length > 0 Then
            Return MyNode(0)
        End If
        Return Nothing
    End Function


    Private Sub tvwPhone_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwPhone.AfterSelect
        Dim path As String

        ' Appending "" turns the root's missing Tag into an empty string.
        path = e.Node.Tag & ""
        If MyiPhone.IsDirectory(path) Then
            LoadPhoneList(path)
        End If
        Me.txt_Path.Text = path
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only this button returns OK. The Exit and close buttons leave the default result.
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub
End Class
