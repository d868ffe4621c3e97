' Stand-in for the outside folder tree control ExpTreeLib that AddSMBThemeForm uses: ExpTree shows
' the local file system's folders (the desktop, then each drive or file system root), loads a
' folder's subfolders when it is expanded and raises ExpTreeNodeSelected with the chosen CShItem.
' Written from that caller, with only the members it uses.
Namespace ExpTreeLib

    Public Class CShItem
        Private mstrPath As String

        Public Sub New(ByVal path As String)
            mstrPath = path
        End Sub

        Public ReadOnly Property Path() As String
            Get
                Return mstrPath
            End Get
        End Property
    End Class

    Public Class ExpTree
        Inherits TreeView

        Public Enum StartDir
            Desktop
        End Enum

        Public Event ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As CShItem)

        Public Sub New()
            LoadRoots()
        End Sub

        ''' <summary>Where the tree starts; the desktop is its one choice, loaded as the tree is made.</summary>
        Public Property StartUpDirectory As StartDir

        Public ReadOnly Property SelectedItem() As CShItem
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return CType(SelectedNode.Tag, CShItem)
            End Get
        End Property

        Private Sub LoadRoots()
            Nodes.Clear()
            Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            If Directory.Exists(desktop) Then AddFolder(Nodes, desktop, System.IO.Path.GetFileName(desktop))
            For Each drive As String In Directory.GetLogicalDrives()
                AddFolder(Nodes, drive, drive)
            Next
        End Sub

        Private Shared Sub AddFolder(ByVal parent As TreeNodeCollection, ByVal path As String, ByVal text As String)
            Dim node As TreeNode = parent.Add(text)
            node.Tag = New CShItem(path)
            ' A placeholder child makes the node expandable until its folders are read.
            node.Nodes.Add("")
        End Sub

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            Dim path As String = CType(e.Node.Tag, CShItem).Path
            e.Node.Nodes.Clear()
            Try
                Dim folders As String() = Directory.GetDirectories(path)
                Array.Sort(folders, StringComparer.OrdinalIgnoreCase)
                For Each folder As String In folders
                    AddFolder(e.Node.Nodes, folder, System.IO.Path.GetFileName(folder))
                Next
            Catch ex As Exception
                ' A folder that can't be read shows as empty.
            End Try
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent ExpTreeNodeSelected(CType(e.Node.Tag, CShItem).Path, CType(e.Node.Tag, CShItem))
        End Sub
    End Class

End Namespace
