' Holds the application's process-wide settings behind one lazily created instance. These are the
' loaded language strings, the list of available language packs, and options kept in Option.ini or
' the Windows Run registry key. On creation it scans the LangPack folder beside the executable and
' picks a .lang file for the requested or installed UI culture. It parses that file's key=value
' lines into a lookup that GetString reads. Option properties read and write INI entries on every
' access rather than caching them. The autorun properties also start or close an external helper
' process.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class Resource

#Region "Private Const/Static/Var"
    ''' <summary>
    ''' The single instance returned by both GetInstance overloads, created once while mMutex is
    ''' held.
    ''' </summary>
    Private Shared pResource As Resource
    Private mcolLangPack As Collection = Nothing
    ''' <summary>
    ''' Maps lowercased keys to display strings for the current language; each LoadLanguagePack call
    ''' replaces it wholesale.
    ''' </summary>
    Private mcolLanguage As Collection = Nothing
    Private mstrCurrentLang As String = ""

    Private LacationName As String = "Option"
    ''' <summary>
    ''' Option.ini sits beside the executable; the IIf avoids a doubled backslash when the directory
    ''' already ends with one.
    ''' </summary>
    Private OptionIniFile As String = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.EndsWith("\"), "", "\") + "Option.ini"
    Private DEFAULT_TRUE As Integer = 1
    Private DEFAULT_FALSE As Integer = 0

#Region "Wizard Property"
    Private strStartUpHide As String = "StartUpHide"
#End Region

#Region "Main Property"
    Private WM_CLOSE As Integer = &H10
    Private strWindowTop As String = "WindowTop"
#End Region
    Public TopFormHashtable As New Hashtable

#Region "Message Property"
    Private strDisplayNewSMS As String = "DisplayNewSMS"
#End Region

    <DllImport("User32.dll")> _
    Private Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

    <DllImport("User32.dll")> _
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Unnamed, so it only serializes threads within this process around the lazy creation of
    ''' pResource.
    ''' </summary>
    Private Shared mMutex As New System.Threading.Mutex()

    ''' <summary>
    ''' Value name under the Run key that AutoRun writes and reads back.
    ''' </summary>
    Const StartUpRegistry_Name As String = "Panda PC Suite"

    Public MessageformHashtable As New Hashtable

#End Region


#Region "Constuct/Destruct"

    ''' <summary>
    ''' Uses the installed UI culture. The load result is discarded, so a failed load leaves
    ''' GetString returning empty strings.
    ''' </summary>
    Public Sub New()
        Me.LoadLanguagePackAuto(System.Windows.Forms.Application.StartupPath & "\LangPack", "", "")

    End Sub

    Private Sub New(ByVal strLangName As String)
        Me.LoadLanguagePackAuto(System.Windows.Forms.Application.StartupPath & "\LangPack", strLangName, "")

    End Sub

#End Region

#Region "Public Shared Property"
    Public Shared Function GetInstance() As Resource
        mMutex.WaitOne()
        Try

            If pResource Is Nothing Then
                pResource = New Resource()
            End If

        Finally

            mMutex.ReleaseMutex()
        End Try
        Return pResource
    End Function

    ''' <summary>
    ''' strLangName only matters for the call that creates the instance; later calls return the
    ''' existing instance in whatever language it loaded.
    ''' </summary>
    Public Shared Function GetInstance(ByVal strLangName As String) As Resource
        mMutex.WaitOne()
        Try

            If pResource Is Nothing Then
                pResource = New Resource(strLangName)
            End If

        Finally

            mMutex.ReleaseMutex()
        End Try
        Return pResource
    End Function

    Public ReadOnly Property CurrentLang() As String
        Get
            Return mstrCurrentLang
        End Get
    End Property

    Public ReadOnly Property LangPack() As Collection
        Get
            Return mcolLangPack
        End Get
    End Property
#End Region

#Region "Public Function"
    ''' <summary>
    ''' Chooses the file in this order: LangName if given, else the installed UI culture, then
    ''' en-US.lang, then zh-CN.lang. The last one is not checked for existence, so if none exist
    ''' LoadLanguagePack returns False with the message in pstrErrMsg.
    ''' </summary>
    Public Function LoadLanguagePackAuto(ByVal LangFileFolder As String, ByVal LangName As String, Optional ByRef pstrErrMsg As String = "") As Boolean
        Dim strFileName As String
        Dim pLang As LangInfo
        Dim strCurrentLanguage As String
        Dim strCurrentLangFile As String

        LangFileFolder = LangFileFolder & IIf(LangFileFolder.EndsWith("\"), "", "\")
        strCurrentLanguage = My.Computer.Info.InstalledUICulture.Name
        If LangName.Length > 0 Then
            strCurrentLanguage = LangName
        End If
        strCurrentLangFile = LangFileFolder + strCurrentLanguage + ".lang"
        If Not My.Computer.FileSystem.FileExists(strCurrentLangFile) Then
            strCurrentLangFile = LangFileFolder + "en-US.lang"
            If Not My.Computer.FileSystem.FileExists(strCurrentLangFile) Then
                strCurrentLangFile = LangFileFolder + "zh-CN.lang"
            End If
        End If

        ' Rebuilt on every call. If the folder is missing the list stays empty, but loading the
        ' chosen file is still attempted.
        mcolLangPack = New Collection

        If System.IO.Directory.Exists(LangFileFolder) Then

            For Each strFileName In My.Computer.FileSystem.GetFiles(LangFileFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.lang")
                pLang = New LangInfo(strFileName)

                ' Matches only the requested culture, so when a fallback file is loaded
                ' CurrentLang keeps its earlier value, which is empty on the first load.
                If System.IO.Path.GetFileNameWithoutExtension(strFileName) = strCurrentLanguage Then
                    mstrCurrentLang = pLang.LangName
                End If
                mcolLangPack.Add(pLang)

            Next

        End If

        Return Me.LoadLanguagePack(strCurrentLangFile, pstrErrMsg)


    End Function

    ''' <summary>
    ''' Any failure, including a missing file, is caught and becomes a False result with the
    ''' exception text in pstrErrMsg. mcolLanguage has already been reset by then, so earlier
    ''' strings are lost.
    ''' </summary>
    Public Function LoadLanguagePack(ByVal LangFile As String, Optional ByRef pstrErrMsg As String = "") As Boolean

        Dim bRtn As Boolean = False
        Try

            Dim iFile As IO.StreamReader = Nothing        ' 语言设置的文件对象
            Dim Line As String = Nothing                   ' 存储每行的字符串内容
            Dim sKey As String = ""                        ' 存储关键字
            Dim sValue As String = ""                      ' 存储对应的值
            Dim iPos As Integer = 0                        ' 分隔符的 位置
            mcolLanguage = New Collection          ' 创建对象集合
            If System.IO.File.Exists(LangFile) = True Then      ' 测试文件是否存在
                iFile = New IO.StreamReader(LangFile, Common.CheckEncoding(LangFile))           ' 初始化用到的对象
            Else
                Throw New Exception(LangFile + " is not exists!")
            End If


            Do
                Line = iFile.ReadLine
                If Line IsNot Nothing Then

                    ' Tabs are removed anywhere in the line, including inside values, not just at
                    ' the ends.
                    Line = Line.Trim.Replace(vbTab, "")
                    If (Line.Length = 0) Then
                        Continue Do
                    End If
                    ' Lines starting with ', ; or / are treated as comments.
                    If Microsoft.VisualBasic.Left(Line, 1) = "'" Then
                        Continue Do
                    End If
                    If Microsoft.VisualBasic.Left(Line, 1) = ";" Then
                        Continue Do
                    End If

                    If Microsoft.VisualBasic.Left(Line, 1) = "/" Then
                        Continue Do
                    End If


                    ' Splits at the first '=', so any later '=' stays in the value. For example
                    ' "Menu.File = Open=1" gives iPos 11, key "menu.file" and value "Open=1".
                    ' Lines without '=' are ignored.
                    iPos = InStr(Line, "=")
                    If iPos > 0 Then
                        sKey = Microsoft.VisualBasic.Left(Line, iPos - 1).ToLower.Trim
                        sValue = Microsoft.VisualBasic.LTrim(Mid(Line, iPos + 1))
                        ' \r\n is replaced before the single escapes, so "a\r\nb" yields one line
                        ' break rather than two.
                        sValue = sValue.Replace("\r\n", vbNewLine)
                        sValue = sValue.Replace("\r", vbNewLine)
                        sValue = sValue.Replace("\n", vbNewLine)
                        ' On duplicate keys the first occurrence wins.
                        If Not mcolLanguage.Contains(sKey) Then

                            mcolLanguage.Add(sValue, sKey)
                        End If
                    End If
                End If
            Loop Until Line Is Nothing
            iFile.Close()

            bRtn = True
        Catch ex As Exception
            pstrErrMsg = ex.Message
            bRtn = False
        End Try
        Return bRtn
    End Function

    ''' <summary>
    ''' Keys are compared lowercased, matching how LoadLanguagePack stores them. An unknown key, or
    ''' no pack loaded yet, yields an empty string.
    ''' </summary>
    Public Function GetString(ByVal sKey As String) As String
        Dim strValue As String = ""
        Try
            sKey = sKey.ToLower
            If mcolLanguage.Contains(sKey) Then
                strValue = mcolLanguage(sKey).ToString.Replace("\r\n", vbNewLine)

            Else

                strValue = ""
            End If
        Catch ex As Exception
            strValue = ""
        End Try
        Return strValue
    End Function
#End Region

#Region "Wizard Method"
    ''' <summary>
    ''' True when the Run value contains this executable's path, compared case-insensitively. The
    ''' quotes and any -hide switch added by the setter therefore don't affect the result.
    ''' </summary>
    Public Property AutoRun() As Boolean
        Get
            Dim pRegKey As RegistryKey
            Dim strAutoRun As String

            pRegKey = Registry.LocalMachine
            With pRegKey.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")

                ' CreateSubKey opens the key, creating it if absent. A missing value reads as an
                ' empty string and so as False.
                strAutoRun = DirectCast(.GetValue(StartUpRegistry_Name, String.Empty), String)
                .Close()
            End With
            pRegKey.Close()

            If strAutoRun.ToLower.IndexOf(System.Windows.Forms.Application.ExecutablePath.ToLower) <> -1 Then
                Return True
            Else
                Return False
            End If

        End Get
        Set(ByVal Value As Boolean)
            ' StartUpHide is read at this moment, so changing it later has no effect on the
            ' registry until AutoRun is set again.
            Dim autoRun As String
            autoRun = """" + System.Windows.Forms.Application.ExecutablePath + """"
            If Me.StartUpHide Then
                autoRun = autoRun + " -hide"
            End If
            Me.RunWhenStart(Value, StartUpRegistry_Name, autoRun)
        End Set
    End Property

    Public Property StartUpHide() As Boolean
        Get

            ' DEFAULT_TRUE is passed as the default for an absent entry; any nonzero value counts
            ' as True.
            Dim dwValue As Integer = IniClass.GetPrivateProfileInt(LacationName, strStartUpHide, DEFAULT_TRUE, OptionIniFile)
            Return (dwValue <> 0)
        End Get
        Set(ByVal Value As Boolean)
            IniClass.WritePrivateProfileString(LacationName, strStartUpHide, IIf(Value, "1", "0"), OptionIniFile)

        End Set
    End Property

    Public Property ActiveRun() As Boolean
        Get
            ' The helper is detected by its window title, not by process name.
            Dim ProberWnd As IntPtr = FindWindow(Nothing, "Prober.Active.Run.PriviZo")
            If ProberWnd <> 0 Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            Dim ProberWnd As IntPtr = FindWindow(Nothing, "Prober.Active.Run.PriviZo")
            Dim strProber As String = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.EndsWith("\"), "", "\") + "Prober.exe"
            ' Starts the helper hidden with -r only when no window is found. If Prober.exe is
            ' absent the user is told and the registry is left untouched.
            If Value = True Then
                If System.IO.File.Exists(strProber) Then
                    strProber = """" + strProber + """" + " -r"
                    If ProberWnd = 0 Then
                        Shell(strProber, AppWinStyle.Hide)
                    End If
                Else
                    MessageBox.Show(Resource.GetInstance.GetString("Active.Error"), Resource.GetInstance.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Property
                End If
            Else

                ' Asks the running helper to close by posting WM_CLOSE (&H10) to its window.
                PostMessage(ProberWnd, WM_CLOSE, 0, 0)

            End If
            ' When enabling, this registers the quoted path plus -r under Nd.Prober; when
            ' disabling, it removes that value.
            Call RunWhenStart(Value, "Nd.Prober", strProber)

        End Set
    End Property


#End Region


#Region "Main Window"

    ''' <summary>
    ''' Only forms open right now are changed; forms opened later keep their own TopMost.
    ''' </summary>
    Public Sub SetWindowTop(ByVal Type As Boolean)
        Dim frm As System.Windows.Forms.Form
        For Each frm In System.Windows.Forms.Application.OpenForms
            frm.TopMost = Type
        Next

    End Sub

    Public Property WindowTop() As Boolean
        Get
            ' DEFAULT_FALSE is passed, so an absent entry reads as not topmost.
            Dim dwValue As Integer = IniClass.GetPrivateProfileInt(LacationName, strWindowTop, DEFAULT_FALSE, OptionIniFile)
            Return (dwValue <> 0)
        End Get
        Set(ByVal Value As Boolean)
            IniClass.WritePrivateProfileString(LacationName, strWindowTop, IIf(Value, "1", "0"), OptionIniFile)
            ' Persists the setting first, then applies it to open windows immediately.
            SetWindowTop(Value)
        End Set
    End Property

#End Region

#Region "Message Method"
    Public Property DisplaynewSMS() As Boolean
        Get
            ' DEFAULT_TRUE is passed, so an absent entry reads as enabled.
            Dim dwValue As Integer = IniClass.GetPrivateProfileInt(LacationName, strDisplayNewSMS, DEFAULT_TRUE, OptionIniFile)
            Return (dwValue <> 0)
        End Get
        Set(ByVal Value As Boolean)
            IniClass.WritePrivateProfileString(LacationName, strDisplayNewSMS, IIf(Value, "1", "0"), OptionIniFile)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Writes or deletes a value under the HKLM Run key, which needs write access to HKLM.
    ''' CreateSubKey sits outside the Try, so a failure opening the key propagates instead of
    ''' returning False.
    ''' </summary>
    Private Function RunWhenStart(ByVal Started As Boolean, ByVal name As String, ByVal path As String) As Boolean
        Dim im As RegistryKey
        Dim runKey As RegistryKey

        im = Registry.LocalMachine
        runKey = im.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")

        If Started = True Then
            Try

                runKey.SetValue(name, path)

                im.Close()

            Catch Ex As Exception
                Return False
            Finally
                runKey.Close()
            End Try
        Else
            Try
                ' DeleteValue throws when the value does not exist, so disabling something never
                ' registered returns False.
                runKey.DeleteValue(name)

                im.Close()
            Catch Ex As Exception
                Return False
            Finally
                runKey.Close()
            End Try
        End If
        Return True

    End Function

End Class
