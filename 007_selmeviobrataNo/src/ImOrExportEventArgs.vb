''' <summary>
''' Holds one progress report for an import or export: a current position, a total, a status text
''' and a writable Cancel flag; the parameterless constructor keeps the field defaults of 0, 0, an
''' empty string and False, while the four-argument one sets all of them at once.
''' </summary>
Public Class ImOrExportEventArgs
    Inherits EventArgs
    Private m_current As Integer = 0
    Public Property Current() As Integer
        Get
            Return Me.m_current
        End Get
        Set(ByVal Value As Integer)
            Me.m_current = Value
        End Set
    End Property
    ''' <summary>
    ''' Current and Total are stored independently, with no check that Current stays within 0 to
    ''' Total.
    ''' </summary>
    Private m_total As Integer = 0
    Public Property Total() As Integer
        Get
            Return Me.m_total
        End Get
        Set(ByVal Value As Integer)
            Me.m_total = Value
        End Set
    End Property
    Private m_stateText As String = String.Empty
    Public Property StateText() As String
        Get
            Return Me.m_stateText
        End Get
        Set(ByVal Value As String)
            Me.m_stateText = Value
        End Set
    End Property
    Private m_cancel As Boolean = False
    Public Property Cancel() As Boolean
        Get
            Return Me.m_cancel
        End Get
        Set(ByVal Value As Boolean)
            Me.m_cancel = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal current As Integer, ByVal total As Integer, ByVal stateText As String, ByVal cancel As Boolean)
        MyBase.New()
        Me.m_current = current
        Me.m_total = total
        Me.m_stateText = stateText
        Me.m_cancel = cancel
    End Sub

End Class
