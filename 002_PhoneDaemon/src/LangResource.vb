' Holds one shared resource object, from which MainForm reads its title and menu texts by key.
Option Strict On
Imports System.Windows.Forms

Public Class LangResource

    Public Shared iResource As New selmevio.brataNo.Resource

End Class
