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
    ''' Adds this system's separator only when it is missing, so "C:\App" becomes "C:\App\", later
    ''' concatenations form valid paths and a started program finds its libraries beside the path it is given.
    ''' </summary>
    Private mstrAppFolder As String = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar), "", IO.Path.DirectorySeparatorChar)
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
    Private mstrVersion As String = ""

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Resize, AddressOf MainForm_Resize
        AddHandler Me.Load, AddressOf MainForm_Load
        AddHandler Me.FormClosing, AddressOf MainForm_FormClosing
        AddHandler NotifyIcon1.DoubleClick, AddressOf NotifyIcon1_DoubleClick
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
        mobjDownloadResult = e
        mblnDownloadCompleted = True
    End Sub
    Private mobjDownloadResult As AsyncCompletedEventArgs

    Private Sub wbClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles wbClient.DownloadProgressChanged
        pgbSingle.Value = e.ProgressPercentage
        lblSingleProgress.Text = String.Format("{0}%  ({1:N0} / {2:N0} bytes)", e.ProgressPercentage, e.BytesReceived, e.TotalBytesToReceive)
    End Sub

    Private Sub btn_UpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateNow.Click
        Dim oIni As New IniClass
        If Not UpdateFrom(mstrUpdaterStartWith & mstrVersion & mstrUpdaterEndWith) Then Return
        oIni.SetIniSectionKey("Main", "Version", mstrVersion, mstrIniFile)
        ' Newer codes come along with the program.
        If mblnForceCodesUpdate Then btn_CodesUpdateNow_Click(sender, e) Else FinishUpdate()
    End Sub

    Private Sub btn_CodesUpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CodesUpdateNow.Click
        Dim oIni As New IniClass
        If Not UpdateFrom(mstrCodesStartWith & mstrCodesVersion & mstrCodesEndWith) Then Return
        oIni.SetIniSectionKey("Main", "CodesVersion", mstrCodesVersion, mstrIniFile)
        FinishUpdate()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        wbClient.CancelAsync()
    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Minimized, the form leaves the screen for the tray icon; a double-click on the icon brings
    ''' it back.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
            NotifyIcon1.Visible = True
        Else
            NotifyIcon1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the server from Update.ini, fetches pcsuite.ini into the temp folder and offers the
    ''' newer program or codes; with nothing newer it says so and closes.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oIni As New IniClass
        mstrUrl = oIni.GetIniSectionKey("Main", "Url", mstrIniFile)
        Try
            If Not My.Computer.FileSystem.DirectoryExists(mstrTempFolder) Then My.Computer.FileSystem.CreateDirectory(mstrTempFolder)
            wbClient.DownloadFile(mstrUrl & "pcsuite.ini", mstrUpdate)
        Catch ex As Exception
            MessageBox.Show("The update server can't be reached: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CloseForm()
            Return
        End Try

        mstrVersion = oIni.GetIniSectionKey("Main", "Version", mstrUpdate)
        mstrCodesVersion = oIni.GetIniSectionKey("Main", "CodesVersion", mstrUpdate)
        Dim sLocalVersion As String = oIni.GetIniSectionKey("Main", "Version", mstrIniFile)
        mblnForceCodesUpdate = IsNewer(mstrCodesVersion, oIni.GetIniSectionKey("Main", "CodesVersion", mstrIniFile))

        If IsNewer(mstrVersion, sLocalVersion) Then
            lbl_LocalUpdate.Text = String.Format("iPhone PC Suite {0} is available (you have {1}).", mstrVersion, sLocalVersion)
            btn_CodesUpdateNow.Enabled = mblnForceCodesUpdate
            pnl_Update.Visible = True
        ElseIf mblnForceCodesUpdate Then
            lbl_LocalUpdate.Text = String.Format("Codes {0} are available.", mstrCodesVersion)
            btn_UpdateNow.Enabled = False
            pnl_Update.Visible = True
        Else
            MessageBox.Show("iPhone PC Suite is up to date.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseForm()
        End If
    End Sub

    ''' <summary>
    ''' Closing during a download cancels it; the form closes once the download has stopped.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If Not mblnCanClose AndAlso wbClient.IsBusy Then
            e.Cancel = True
            mblnClosing = True
            wbClient.CancelAsync()
        End If
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Downloads the package into the Updater folder with progress and unzips it into the program
    ''' folder. False when it failed or was cancelled; the update panel is back then, or the form
    ''' closes when that was asked for meanwhile.
    ''' </summary>
    Private Function UpdateFrom(ByVal sFileName As String) As Boolean
        Dim sError As String = ""
        mstrLocalUpdateFile = mstrLocalUpdatePath & sFileName
        pnl_Update.Visible = False
        pnl_Download.Visible = True
        pgbSingle.Value = 0
        lblSingleProgress.Text = sFileName
        Try
            If Not My.Computer.FileSystem.DirectoryExists(mstrLocalUpdatePath) Then My.Computer.FileSystem.CreateDirectory(mstrLocalUpdatePath)
            mblnDownloadCompleted = False
            wbClient.DownloadFileAsync(New Uri(mstrUrl & sFileName), mstrLocalUpdateFile)
            Do Until mblnDownloadCompleted
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            ' A cancelled download also carries an error.
            If mobjDownloadResult.Cancelled Then
            ElseIf mobjDownloadResult.Error IsNot Nothing Then
                sError = mobjDownloadResult.Error.Message
            Else
                Dim oZip As New FastZip
                oZip.ExtractZip(mstrLocalUpdateFile, mstrAppFolder, Nothing)
                Return True
            End If
        Catch ex As Exception
            sError = ex.Message
        End Try

        If sError <> "" Then MessageBox.Show("The update failed: " & sError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        If mblnClosing Then
            CloseForm()
        Else
            pnl_Download.Visible = False
            pnl_Update.Visible = True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The suite shows what is new at its next start, which is now.
    ''' </summary>
    Private Sub FinishUpdate()
        Dim oIni As New IniClass
        oIni.SetIniSectionKey("Main", "ShowWhatIsNew", CStr(True), mstrIniFile)
        If My.Computer.FileSystem.FileExists(mstrPcSuite) Then Process.Start(mstrPcSuite)
        CloseForm()
    End Sub

    Private Sub CloseForm()
        mblnCanClose = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' A local version that can't be read counts as older; a server version that can't be read
    ''' offers nothing.
    ''' </summary>
    Private Function IsNewer(ByVal sVersion As String, ByVal sThanVersion As String) As Boolean
        Dim oVersion As Version = Nothing
        Dim oThanVersion As Version = Nothing
        If Not Version.TryParse(sVersion, oVersion) Then Return False
        Return Not Version.TryParse(sThanVersion, oThanVersion) OrElse oVersion > oThanVersion
    End Function

#End Region

End Class
