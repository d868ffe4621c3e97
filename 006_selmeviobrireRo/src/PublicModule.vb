' Shared application state and helpers: the folder paths every other routine builds on, device
' clock conversion, plist value lookup and the install-or-upgrade check for the TQ Server package
' on the connected device. The path fields are initialised once from the application folder and
' the system temp folder, so CheckFolder should run before anything writes to the backup or temp
' folders. CheckTQServer downloads a plist into the temp folder, reads it with SearchXmlByKey, and
' then hands off to an install or update dialog. CheckWhatIsNew reads History.txt and a flag in
' Update.ini, then clears the flag so the notes show only once.
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.IO
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.SQLite

Imports selmevio.iPhone
Imports selmevio.brataNo

Public Module PublicModule

    ''' <summary>
    ''' The IIf guarantees one trailing backslash, so every path below can be built by plain
    ''' concatenation.
    ''' </summary>
    Public gstrAppFolder As String = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.EndsWith("\"), "", "\")
    Public gstrBackupFolder As String = gstrAppFolder & "Backup\"
    Public gstrTempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp & IIf(My.Computer.FileSystem.SpecialDirectories.Temp.EndsWith("\"), "", "\") & "iPhone PC Suite\"
    Public gstrUpdater As String = gstrAppFolder & "AutoUpgrade.exe"
    Public gstrNewUpdater As String = gstrAppFolder & "Updater\AutoUpgrade.exe"

    Public gstrPhoneDaemon As String = gstrAppFolder & "PhoneDaemon.exe"

    ''' <summary>
    ''' While True, CheckTQServer skips every check and returns True; nothing in this module sets
    ''' it.
    ''' </summary>
    Public gblnTQServerInstallStillOnProcess As Boolean = False 'TQ Server 有无安装正在进行
	
    ''' <summary>
    ''' 检查文件夹结构
    ''' </summary>
    ''' <remarks></remarks>
    Public Function CheckFolder() As Boolean
        ' Creates only the folders that are missing; any exception from either create yields False
        ' instead of propagating.
        Dim result As Boolean = False
        Try
            If Not My.Computer.FileSystem.DirectoryExists(gstrBackupFolder) Then My.Computer.FileSystem.CreateDirectory(gstrBackupFolder)
            If Not My.Computer.FileSystem.DirectoryExists(gstrTempFolder) Then My.Computer.FileSystem.CreateDirectory(gstrTempFolder)
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 获取手机时间（基时：Jan 1, 2001 (standard time is GMT+8)）
    ''' </summary>
    Public Function GetPhoneTime(ByVal date_time As DateTime) As Integer
        ' Uses 2001-01-01 08:00 as the zero point, so 2001-01-01 09:00 gives 3600.
        Return GetPhoneTime(date_time, CDate("2001-01-01 08:00"))
    End Function

    ''' <summary>
    ''' 获取手机时间（标准时间是GMT+8)
    ''' </summary>
    Public Function GetPhoneTime(ByVal date_time As DateTime, ByVal standard_time As DateTime) As Integer
        ' Whole seconds from standard_time to date_time; dates before standard_time give negative
        ' values.
        Return DateDiff(DateInterval.Second, standard_time, date_time)
    End Function

    ''' <summary>
    ''' 获取电脑时间（基时：Jan 1, 2001 (standard time is GMT+8)）
    ''' </summary>
    Public Function GetPcTime(ByVal date_integer As Integer) As DateTime
        ' Inverse of the one-argument GetPhoneTime: 3600 gives 2001-01-01 09:00.
        Return GetPcTime(date_integer, CDate("2001-01-01 08:00"))
    End Function

    ''' <summary>
    ''' 获取电脑时间（标准时间是GMT+8）
    ''' </summary>
    Public Function GetPcTime(ByVal date_integer As Integer, ByVal standard_time As DateTime) As DateTime
        ' Adds date_integer seconds to standard_time; pass the same base used by GetPhoneTime to
        ' round-trip a value.
        Return DateAdd(DateInterval.Second, date_integer, standard_time)
    End Function

    ''' <summary>
    ''' 从XML中读取指定的"KEY"，相当于"_IniFileRead"，按KEY取值
    ''' </summary>
    ''' <param name="xmlText"></param>
    ''' <param name="xmlKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchXmlByKey(ByVal xmlText As String, ByVal xmlKey As String) As String
        ' Empty result means the key or a following <string>…</string> pair was not found.
        Dim result As String = ""
        Dim sPosition1 As Integer = 0
        Dim sPosition2 As Integer = 0

        '位置作用域锁定
        sPosition1 = InStr(xmlText, xmlKey)
        If sPosition1 > 0 Then
            ' Searches from the key onward, so "<key>Version</key><string>0.0.5</string>" yields
            ' "0.0.5"; a non-string value type after the key makes it pick up the next <string>
            ' further on.
            sPosition2 = InStr(sPosition1, xmlText, "<string>")
            If sPosition2 > sPosition1 Then
                sPosition2 = sPosition2 + "<string>".Length
                sPosition1 = InStr(sPosition2, xmlText, "</string>")
                ' sPosition2 now points just past "<string>", so the substring length excludes
                ' both tags.
                If sPosition1 > sPosition2 Then result = Mid(xmlText, sPosition2, sPosition1 - sPosition2)
            End If
        End If

        ' The value is trimmed, so whitespace inside the tags is dropped.
        Return result.Trim
    End Function

    ''' <summary>
    ''' 检查并安装TQ Server（必须是iPhone连接时才有功能）
    ''' </summary>
    ''' <param name="MyiPhone"></param>
    ''' <param name="iResource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckTQServer(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource) As Boolean
        ' Starts True, so a disconnected device or an install already in progress counts as
        ' success.
        Dim result As Boolean = True
        Dim sPath_TQDIR As String = "/var/root/Media/ndDaemon/"
        Dim sPath_TQDIR_Info As String = sPath_TQDIR & "Info.plist"
        Dim sCurrentVersion As String = "0.0.6"
        ' Random GUID used only for a fresh install; an existing install's GUID replaces it below.
        Dim sCurrentGuid As String = Guid.NewGuid.ToString("N").ToUpper

        If MyiPhone.IsConnected AndAlso gblnTQServerInstallStillOnProcess = False Then
            '检查环境(检查是否越狱了)
            If Not MyiPhone.Exists("Applications") Then
                ' The absence of "Applications" on the device is treated as the environment not
                ' being usable; the user is warned and the check fails.
                MessageBox.Show(iResource.GetString("Message.MustZiPhoneFix"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            '检查TQ Server
            If MyiPhone.Exists(sPath_TQDIR) Then
                ' A leftover Info.plist.done is renamed back to Info.plist before the version is
                ' read.
                If MyiPhone.Exists(sPath_TQDIR_Info & ".done") Then MyiPhone.Rename(sPath_TQDIR_Info & ".done", sPath_TQDIR_Info)
                Dim sVersion As String = ""
                ' The plist is read only if it exists and the download succeeds; otherwise
                ' sVersion stays empty.
                If MyiPhone.Exists(sPath_TQDIR_Info) AndAlso MyiPhone.DownFromPhone(sPath_TQDIR_Info, gstrTempFolder & "Info.plist") Then
                    Dim sText As String = ""

                    '读入版本信息
                    Using tmpSR As New StreamReader(gstrTempFolder & "Info.plist", Common.CheckEncoding(gstrTempFolder & "Info.plist"))
                        sText = tmpSR.ReadToEnd
                    End Using

                    '读取参数
                    sVersion = SearchXmlByKey(sText, "Version")
                    ' If the plist has no GUID entry, sCurrentGuid becomes an empty string and the
                    ' update form receives that.
                    sCurrentGuid = SearchXmlByKey(sText, "GUID")
                End If

                ' Versions are compared as numbers after the dots are removed: "0.0.5" becomes 5
                ' and "0.0.6" becomes 6, so 5 < 6 prompts an update; an empty version gives 0 and
                ' also prompts.
                If Val(sVersion.Replace(".", "")) < Val(sCurrentVersion.Replace(".", "")) Then
                    '提示升级
                    Dim tmpForm As New TQServerUpdateForm(MyiPhone, iResource, sCurrentVersion, sCurrentGuid)
                    ' The result is True only if the user's dialog ends with OK.
                    result = tmpForm.ShowDialog = DialogResult.OK
                Else
                    result = True
                End If
            Else
                '安装TQ Server
                Dim tmpForm As New TQServerInstallForm(MyiPhone, iResource, sCurrentVersion, sCurrentGuid)
                ' No package folder on the device, so the install dialog runs with the fresh GUID.
                result = tmpForm.ShowDialog = DialogResult.OK
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' 号码的格式化处理
    ''' </summary>
    ''' <param name="number"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NumberFormat(ByVal number As String) As String
        ' Strips spaces, plus signs, hyphens and parentheses: "+1 (555) 010-2000" becomes
        ' "15550102000".
        number = number.Replace(" ", "")
        number = number.Replace("+", "")
        number = number.Replace("-", "")
        number = number.Replace("(", "")
        number = number.Replace(")", "")
        Return number
    End Function

    ''' <summary>
    ''' A site's base address: the key in Update.ini [Main] when it is set, else the given address.
    ''' </summary>
    Public Function SiteUrl(ByVal key As String, ByVal url As String) As String
        ' An empty key value in Update.ini falls back to the supplied url.
        Dim sUrl As String = New IniClass().GetIniSectionKey("Main", key, gstrAppFolder & "Update.ini")
        Return IIf(sUrl.Length > 0, sUrl, url)
    End Function

    Public Function NetworkIsAvailable() As Boolean
        Return My.Computer.Network.IsAvailable
    End Function

    Public Sub CheckWhatIsNew(ByVal iResource As Resource)
        Dim oIni As New IniClass
        ' History.txt may hold a literal backslash-r-backslash-n sequence, which is turned into a
        ' real line break.
        Dim sText As String = GetWhatIsNew.TrimEnd.Replace("\r\n", ControlChars.CrLf)
        Dim ShowWhatIsNew As Boolean = True

        '是否显示更新信息
        Try
            ' The ini text is converted to Boolean; a value that does not convert (for example,
            ' when the key is absent) raises an exception, and the notes are then shown.
            ShowWhatIsNew = oIni.GetIniSectionKey("Main", "ShowWhatIsNew", gstrAppFolder & "Update.ini")
        Catch ex As Exception
            ShowWhatIsNew = True
        End Try
        If ShowWhatIsNew = True AndAlso sText.Length > 0 Then
            Application.DoEvents()
            Dim tmpForm As New WhatIsNewForm()
            tmpForm.btn_exit.LabelText = iResource.GetString("WebRes.Button.Close")
            tmpForm.txt_Info.Text = sText
            tmpForm.ShowDialog()
            ' Written only after the dialog closes, so the notes appear once until the flag is set
            ' back to True.
            oIni.SetIniSectionKey("Main", "ShowWhatIsNew", CStr(False), gstrAppFolder & "Update.ini")
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when History.txt is missing, which suppresses the dialog in
    ''' CheckWhatIsNew.
    ''' </summary>
    Private Function GetWhatIsNew() As String
        Dim result As String = ""
        Dim sPath As String = gstrAppFolder & "History.txt"
        If My.Computer.FileSystem.FileExists(gstrAppFolder & "History.txt") Then
            Using tmpSR As New StreamReader(sPath, Common.CheckEncoding(sPath))
                result = tmpSR.ReadToEnd
            End Using
        End If
        Return result
    End Function

    ''' <summary>
    ''' 字符串转为数字（"123abc000def"转为"123"（左开始））
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CInteger(ByVal value As String) As Integer
        ' Val reads leading numeric characters and stops at the first other character, so
        ' "123abc000def" gives 123 and "abc" gives 0.
        Return Val(value)
    End Function

End Module
