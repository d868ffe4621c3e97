''' <summary>
''' Holds two width and height pairs and converts them to and from a comma-separated string of four
''' integers. GetString writes the format the string constructor reads, so a value can be saved and
''' rebuilt; ToString gives a labelled form the constructor does not parse.
''' </summary>
Public Structure ndGuiSplitStructure
    Private m_intWidth1 As Integer
    Private m_intHeight1 As Integer
    Private m_intWidth2 As Integer
    Private m_intHeight2 As Integer

    Public Sub New(ByVal Width1 As Integer, ByVal Height1 As Integer, ByVal Width2 As Integer, ByVal Height2 As Integer)
        m_intWidth1 = Width1
        m_intHeight1 = Height1
        m_intWidth2 = Width2
        m_intHeight2 = Height2
    End Sub

    Public Sub New(ByVal PointString As String)
        Dim parts As Object
        Try
            ' Parts convert late-bound to Integer; fewer than four parts or a non-numeric part,
            ' such as "10,20" or "10,x,30,40", throws and all four fields become 0, while parts
            ' beyond the fourth are ignored.
            parts = Split(PointString, ",")
            m_intWidth1 = parts(0)
            m_intHeight1 = parts(1)
            m_intWidth2 = parts(2)
            m_intHeight2 = parts(3)
        Catch ex As Exception
            m_intWidth1 = 0
            m_intHeight1 = 0
            m_intWidth2 = 0
            m_intHeight2 = 0
        End Try
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GetString() As String
        Get
            Return m_intWidth1 & "," & m_intHeight1 & "," & m_intWidth2 & "," & m_intHeight2
        End Get
    End Property

    Public Property Width1() As Integer
        Get
            Return m_intWidth1
        End Get
        Set(ByVal value As Integer)
            m_intWidth1 = value
        End Set
    End Property

    Public Property Height1() As Integer
        Get
            Return m_intHeight1
        End Get
        Set(ByVal value As Integer)
            m_intHeight1 = value
        End Set
    End Property

    Public Property Width2() As Integer
        Get
            Return m_intWidth2
        End Get
        Set(ByVal value As Integer)
            m_intWidth2 = value
        End Set
    End Property

    Public Property Height2() As Integer
        Get
            Return m_intHeight2
        End Get
        Set(ByVal value As Integer)
            m_intHeight2 = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' Pairs are joined with no separator, for example Width1=10Height1=20Width2=30Height2=40.
        Return "Width1=" & Width1 & "Height1=" & Height1 & "Width2=" & Width2 & "Height2=" & Height2
    End Function
End Structure
