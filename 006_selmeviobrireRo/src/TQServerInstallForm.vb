' Writes a property list holding the version and GUID passed to the constructor into the temp
' folder, then copies it into the daemon folder on the phone when OK is pressed; Cancel and the
' close button both return DialogResult.Cancel. The phone, the resource and the folder are
' protected, so TQServerUpdateForm reuses this flow and only changes its texts. While the copy
' runs, the global gblnTQServerInstallStillOnProcess is raised. The Finally block lowers it again
' even when writing or copying throws.
Imports System.IO
Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Installs the helper daemon's Info.plist (Version, GUID) under /var/root/Media/ndDaemon/ on the
''' phone; OK returns DialogResult.OK once it is there. CheckTQServer opens it when the folder is
''' missing.
''' </summary>
Public Class TQServerInstallForm
    Inherits GuiBaseForm

    ''' <summary>
    ''' Ends in a slash because file names are appended to it directly.
    ''' </summary>
    Protected Const TQServerFolder As String = "/var/root/Media/ndDaemon/"
    Protected MyiPhone As iPhoneInterface
    Protected iResource As Resource
    Private mstrVersion As String
    Private mstrGuid As String

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource, ByVal version As String, ByVal guid As String)
        InitializeComponent()

        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        mstrVersion = version
        mstrGuid = guid
        CheckFolder()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.Text = iResource.GetString("TQServer.Install.Text")
        lblInfo.Text = iResource.GetString("TQServer.Install.Info")
        btnOK.Text = iResource.GetString("TQServer.Button.OK")
        btnExit.Text = iResource.GetString("TQServer.Button.Cancel")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sLocalInfo As String = gstrTempFolder & "Info.plist"

        gblnTQServerInstallStillOnProcess = True
        Try
            ' UTF8Encoding(False) writes no byte-order mark, so the file begins with the XML
            ' declaration. Append False replaces any earlier temp copy.
            Using tmpSW As New StreamWriter(sLocalInfo, False, New System.Text.UTF8Encoding(False))
                tmpSW.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & _
                    "<!DOCTYPE plist PUBLIC ""-//Apple//DTD PLIST 1.0//EN"" ""http://www.apple.com/DTDs/PropertyList-1.0.dtd"">" & vbLf & _
                    "<plist version=""1.0"">" & vbLf & "<dict>" & vbLf & _
                    vbTab & "<key>Version</key>" & vbLf & vbTab & "<string>" & mstrVersion & "</string>" & vbLf & _
                    vbTab & "<key>GUID</key>" & vbLf & vbTab & "<string>" & mstrGuid & "</string>" & vbLf & _
                    "</dict>" & vbLf & "</plist>" & vbLf)
            End Using

            ' The folder is created before the copy. Only the copy's result decides whether the
            ' dialog closes with OK.
            MyiPhone.CreateDirectory(TQServerFolder)
            If MyiPhone.CopyToPhone(sLocalInfo, TQServerFolder & "Info.plist") Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                ' On failure the form stays open, so OK can be tried again.
                MessageBox.Show(iResource.GetString("TQServer.Install.Error"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Finally
            gblnTQServerInstallStillOnProcess = False
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click, btn_close.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
