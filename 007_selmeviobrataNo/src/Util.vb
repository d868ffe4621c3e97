' Creates a desktop shortcut through the late-bound WScript.Shell COM object and reports success
' as a Boolean instead of throwing.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class Util

    Public Enum WindowStyle
        ''' <summary>
        ''' These values are the show-window codes that the shortcut's WindowStyle property accepts.
        ''' </summary>
        Normal = 1
        Minimized = 7
        Maximized = 3
    End Enum

    ''' <summary>
    ''' Appends .lnk when it is missing and falls back to the target's own icon when none is given.
    ''' Any failure, including a missing COM object, is turned into False.
    ''' </summary>
    Public Shared Function CreateShortCut(ByVal linkName As String, ByVal targetFile As String, ByVal targetDirectory As String, Optional ByVal winStyle As Util.WindowStyle = Util.WindowStyle.Normal, Optional ByVal description As String = "", Optional ByVal icon As String = Nothing) As Boolean
        Try
            Dim shell As Object = Nothing
            Dim shortCut As Object = Nothing
            shell = CreateObject("WScript.shell")
            shortCut = shell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop + "\" + _
                                                IIf(linkName.EndsWith(".lnk"), linkName, linkName + ".lnk"))
            shortCut.TargetPath = targetFile
            shortCut.WorkingDirectory = targetDirectory
            shortCut.WindowStyle = winStyle
            shortCut.Description = description
            shortCut.IconLocation = IIf(String.IsNullOrEmpty(icon), targetFile, icon)
            shortCut.Save()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
