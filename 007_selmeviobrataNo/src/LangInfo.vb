''' <summary>
''' Describes one language pack file: its full path, its culture name and that culture's display
''' name. The first two constructors turn a file path or a CultureInfo into a folder plus a culture
''' name and pass them to the third. The third builds the path and looks up the culture. Values are
''' fixed once the object is constructed.
''' </summary>
Public Class LangInfo

#Region "Private const/static/var"
    Private mLangName As String = ""
    Private mDisplayName As String = ""
    Private mLangFile As String = ""
#End Region

#Region "Construct&Distruct"
    Public Sub New(ByVal LanguageFile As String)
        Me.New(System.IO.Path.GetDirectoryName(LanguageFile), System.IO.Path.GetFileNameWithoutExtension(LanguageFile))
    End Sub

    Public Sub New(ByVal LangFolder As String, ByVal Language As System.Globalization.CultureInfo)
        Me.New(LangFolder, Language.Name)
    End Sub

    Public Sub New(ByVal LangFolder As String, ByVal LanguageName As String)
        Dim cultureInfo As System.Globalization.CultureInfo

        ' Appends a backslash only when one is missing, so both "C:\Lang" and "C:\Lang\" give the
        ' same file path.
        LangFolder = LangFolder & IIf(LangFolder.EndsWith("\"), "", "\")
        Dim LangFileName As String = LanguageName + ".lang"
        mLangFile = LangFolder + LangFileName
        ' Strips the ".lang" that was just appended, so LangName equals LanguageName, for example
        ' "en-US" becomes "en-US.lang" (10 chars), and Left 5 gives "en-US".
        mLangName = Microsoft.VisualBasic.Left(LangFileName, LangFileName.Length - ".lang".Length)

        ' The file's base name is used as the culture name, so the display name comes from the
        ' culture that name identifies.
        cultureInfo = System.Globalization.CultureInfo.GetCultureInfo(LanguageName)

        If Not cultureInfo Is Nothing Then
            mDisplayName = cultureInfo.DisplayName

        End If


    End Sub
#End Region

#Region "Public Property"
    Public ReadOnly Property LangName() As String
        Get
            Return mLangName
        End Get
    End Property

    Public ReadOnly Property LangDisplayName() As String
        Get
            Return mDisplayName
        End Get
    End Property

    Public ReadOnly Property LangFile() As String
        Get
            Return mLangFile

        End Get
    End Property
#End Region

End Class
