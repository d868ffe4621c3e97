Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Upgrades the helper daemon's Info.plist to the current version, keeping the phone's GUID.
''' CheckTQServer opens it when the phone's version is missing or older.
''' </summary>
Public Class TQServerUpdateForm
    Inherits TQServerInstallForm

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource, ByVal version As String, ByVal guid As String)
        MyBase.New(MyiPhone, iResource, version, guid)
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        Me.Text = iResource.GetString("TQServer.Update.Text")
        lblInfo.Text = iResource.GetString("TQServer.Update.Info")
    End Sub

End Class
