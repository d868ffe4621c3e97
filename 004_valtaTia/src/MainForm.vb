Option Explicit On
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.ComponentModel

Public Class MainForm
    Private mblnCanClose As Boolean = False
    Private mblnClosing As Boolean = False
    Private mblnForceCodesUpdate As Boolean = False

    ''' <summary>
    ''' Adds a trailing backslash only when it is missing, so "C:\App" becomes "C:\App\" and later
    ''' concatenations form valid paths.
    ''' </summary>
    Private mstrAppFolder As String = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.EndsWith("\"), "", "\")
    ''' <summary>
    ''' Same rule as the program folder; the subfolder name already ends in a backslash.
    ''' </summary>
    Private mstrTempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp & IIf(My.Computer.FileSystem.SpecialDirectories.Temp.EndsWith("\"), "", "\") & "iPhone PC Suite\"
    Private mstrLocalUpdatePath As String = mstrAppFolder & "Updater\"
    Private mstrLocalUpdateFile As String = ""
    Private mstrPcSuite As String = mstrAppFolder & "iPhone PC Suite.exe"
    Private mstrIniFile As String = mstrAppFolder & "Update.ini"

    Private mstrUrl As String = ""

    ''' <summary>
    ''' Field initializers run in declaration order, so this must stay below mstrTempFolder, just as
    ''' the paths above rely on mstrAppFolder.
    ''' </summary>
    Private mstrUpdate As String = mstrTempFolder & "pcsuite.ini"
    Private mstrUpdaterStartWith As String = "AutoUpgrade.["
    Private mstrUpdaterEndWith As String = "].zip"
    Private mstrCodesStartWith As String = "Codes.["
    Private mstrCodesEndWith As String = "].zip"
    Private mstrCodesVersion As String = ""

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Resize, AddressOf MainForm_Resize
        AddHandler Me.Load, AddressOf MainForm_Load
        AddHandler Me.FormClosing, AddressOf MainForm_FormClosing
    End Sub

#Region "Controls"

    ''' <summary>
    ''' Both lines are needed to bring the form back from the tray, because making it visible alone
    ''' would leave it minimized.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub btn_UpdateLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateLater.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private WithEvents wbClient As New WebClient
    Private mblnDownloadCompleted As Boolean = False
    ''' <summary>
    ''' This event also fires after a failed or cancelled download, so the flag means finished, not
    ''' succeeded.
    ''' </summary>
    Private Sub wbClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles wbClient.DownloadFileCompleted
        mblnDownloadCompleted = True
    End Sub

#End Region

End Class
