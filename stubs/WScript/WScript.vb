' Stand-in for the Windows Script Host shell object (ProgId "WScript.Shell"), which isn't here: VB's
' CreateObject("WScript.Shell") finds WshShell by its ProgId among the assemblies of the application folder.
' Only what the suite calls is here: CreateShortcut and the shortcut's properties and Save. Windows .lnk files
' can't be made without the shell, so Save writes the shortcut as a small text file at the given path
' ("[Shortcut]" then Key=Value lines), and CreateShortcut reads such a file back.

Imports System.Runtime.InteropServices

Namespace WScript

    <ProgId("WScript.Shell")> Public Class WshShell

        Public Function CreateShortcut(ByVal pathLink As String) As WshShortcut
            Return New WshShortcut(pathLink)
        End Function

    End Class

    Public Class WshShortcut

        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property WindowStyle As Integer = 1
        Public Property Description As String = ""
        Public Property IconLocation As String = ""

        Friend Sub New(ByVal pathLink As String)
            ' The shell's paths use "\", which is a plain character in a file name here.
            FullName = pathLink.Replace("\"c, Path.DirectorySeparatorChar)
            If Not File.Exists(FullName) Then Return
            For Each line As String In File.ReadAllLines(FullName)
                Dim i As Integer = line.IndexOf("="c)
                If i < 0 Then Continue For
                Dim p = [GetType]().GetProperty(line.Substring(0, i))
                If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(Me, Convert.ChangeType(line.Substring(i + 1), p.PropertyType))
            Next
        End Sub

        Public Sub Save()
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(FullName)))
            File.WriteAllLines(FullName, {"[Shortcut]", "TargetPath=" & TargetPath, "Arguments=" & Arguments,
                "WorkingDirectory=" & WorkingDirectory, "WindowStyle=" & WindowStyle, "Description=" & Description,
                "IconLocation=" & IconLocation})
        End Sub

    End Class

End Namespace
