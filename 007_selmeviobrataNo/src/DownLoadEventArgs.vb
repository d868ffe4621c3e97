''' <summary>
''' Carries one progress snapshot of a download: the requested URL, the local full path, the file
''' name, the total length taken from ContentLength (-1 when the server sends none) and the bytes
''' received so far. All values are set once in the constructor and are read-only. Http builds a new
''' instance after each chunk and passes it through ProgressChanged.
''' </summary>
Public Class DownLoadEventArgs

    Private m_RequestUrl As String
    Private m_FullFilePath As String
    Private m_FileName As String
    Private m_Length As Long
    Private m_ReceiveLength As Long

    Public ReadOnly Property RequestUrl() As String
        Get
            Return m_RequestUrl
        End Get
    End Property

    Public ReadOnly Property FullFilePath() As String
        Get
            Return m_FullFilePath
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return m_FileName
        End Get
    End Property

    Public ReadOnly Property Length() As Long
        Get
            Return m_Length
        End Get
    End Property

    Public ReadOnly Property ReceiveLength() As Long
        Get
            Return m_ReceiveLength
        End Get
    End Property

    Public Sub New(ByVal requestUrl As String, ByVal fullFilePath As String, ByVal fileName As String, ByVal length As Long, ByVal receiveLength As Long)
        m_RequestUrl = requestUrl
        m_FullFilePath = fullFilePath
        m_FileName = fileName
        m_Length = length
        m_ReceiveLength = receiveLength
    End Sub

End Class
