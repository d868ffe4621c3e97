' Lets the user pick a theme folder from a shell folder tree, and previews that folder's
' Wallpaper.png and Dock.png each time a node is selected. SetInterface fills the title and button
' captions from the Resource passed to the constructor. Confirming sets DialogResult to OK and
' stores the tree's selected path, which callers read through SelectedPath once the dialog has
' closed.
Imports selmevio.brataNo
Imports selmevio.iPhone

Public Class AddSMBThemeForm
    Inherits GuiBaseForm

    ''' <summary>
    ''' Stays empty unless the confirm button was used, so read it only after an OK result.
    ''' </summary>
    Private mstrSelectedPath As String = ""
    Private MyiPhone As iPhoneInterface

    Private iResource As Resource

    Public ReadOnly Property SelectedPath() As String
        Get
            Return mstrSelectedPath
        End Get
    End Property

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        InitializeComponent()

        Me.iResource = iResource
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.Text = iResource.GetString("AddSMBTheme.Text")
        btn_exit.LabelText = iResource.GetString("AddSMBTheme.Button.Close")
        btn_OK.LabelText = iResource.GetString("AddSMBTheme.Button.Confirm")
    End Sub

#Region "Gui Functions"
    Private Sub tvwPC_ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As ExpTreeLib.CShItem) Handles tvwPC.ExpTreeNodeSelected
        Dim SelectedPath As String

        SelectedPath = Item.Path
        ' Append the separator only when missing, so "C:\Themes\Blue" becomes "C:\Themes\Blue\"
        ' while a drive root such as "C:\" is left as is.
        SelectedPath = SelectedPath & IIf(SelectedPath.EndsWith(IO.Path.DirectorySeparatorChar), "", IO.Path.DirectorySeparatorChar)

        Dim strThemeWallpaper As String = SelectedPath & "Wallpaper.png"
        Dim strThemeDock As String = SelectedPath & "Dock.png"

        ' Cleared first, so a folder without a wallpaper shows no image rather than the previous
        ' folder's image.
        pnl_Wallpaper.BackgroundImage = Nothing
        If My.Computer.FileSystem.FileExists(strThemeWallpaper) Then
            Try
                ' Image.FromFile keeps the file open until the image is disposed. The clone
                ' outlives the Using block, so the file is released while the preview stays.
                Using iImage As Image = Image.FromFile(strThemeWallpaper)
                    pnl_Wallpaper.BackgroundImage = CType(iImage.Clone(), Image)
                End Using
            Catch ex As Exception

            End Try
        End If

        pic_Dock.Image = Nothing
        If My.Computer.FileSystem.FileExists(strThemeDock) Then
            Try
                Using iImage As Image = Image.FromFile(strThemeDock)
                    pic_Dock.Image = CType(iImage.Clone(), Image)
                End Using
            Catch ex As Exception

            End Try
        End If

    End Sub
#End Region

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = DialogResult.OK
        ' Stored as the tree reports it, without the trailing separator that was added for the
        ' preview lookup.
        mstrSelectedPath = Me.tvwPC.SelectedItem.Path
        Me.Close()
    End Sub
End Class
