' Holds four border sizes in pixels and converts them to and from a comma-separated string, which
' is how ndCheckBox stores and exposes its layout. The string constructor and GetString use the
' same field order, Width1, Height1, Width2, Height2, so a value read with GetString builds an
' equal structure.
Imports System.ComponentModel
Public Structure ndGuiPositionStructure
#Region "Varible(s)"
    Private m_intWidth1 As Integer
    Private m_intHeight1 As Integer
    Private m_intWidth2 As Integer
    Private m_intHeight2 As Integer
#End Region

#Region "Public Method(s)"
    Public Sub New(ByVal Width1 As Integer, ByVal Height1 As Integer, ByVal Width2 As Integer, ByVal Height2 As Integer)
        m_intWidth1 = Width1
        m_intHeight1 = Height1
        m_intWidth2 = Width2
        m_intHeight2 = Height2
    End Sub
    Public Sub New(ByVal PointString As String)

        ' Each part is converted to Integer as it is assigned. Fewer than four parts, or a part
        ' that is not a number, throws, and the catch then sets all four sizes to zero so no
        ' partly parsed value remains. Parts after the fourth are ignored. Example: "5,4,5,4"
        ' gives Width1=5, Height1=4, Width2=5, Height2=4.
        Try
            Dim PointArray As Object
            PointArray = Split(PointString, ",")
            m_intWidth1 = PointArray(0)
            m_intHeight1 = PointArray(1)
            m_intWidth2 = PointArray(2)
            m_intHeight2 = PointArray(3)
        Catch ex As Exception
            m_intWidth1 = 0
            m_intHeight1 = 0
            m_intWidth2 = 0
            m_intHeight2 = 0
        End Try

    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Hidden from the property grid; this is the text form ndCheckBox passes through
    ''' ndGuiPositionData.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property GetString() As String
        Get
            Return CStr(m_intWidth1) & "," _
                & CStr(m_intHeight1) & "," _
                & CStr(m_intWidth2) & "," _
                & CStr(m_intHeight2)
        End Get
    End Property

    Public Property Width1() As Integer
        Get
            Return m_intWidth1
        End Get
        Set(ByVal Value As Integer)
            m_intWidth1 = Value
        End Set
    End Property
    Public Property Height1() As Integer
        Get
            Return m_intHeight1
        End Get
        Set(ByVal Value As Integer)
            m_intHeight1 = Value
        End Set
    End Property
    Public Property Width2() As Integer
        Get
            Return m_intWidth2
        End Get
        Set(ByVal Value As Integer)
            m_intWidth2 = Value
        End Set
    End Property
    Public Property Height2() As Integer
        Get
            Return m_intHeight2
        End Get
        Set(ByVal Value As Integer)
            m_intHeight2 = Value
        End Set
    End Property
#End Region

#Region "Public Method(s)"
    Public Overrides Function ToString() As String
        ' Labels run together with no separator, e.g. "Width1=5Height1=4Width2=5Height2=4".
        Return "Width1=" & CStr(Width1) & _
                "Height1=" & CStr(Height1) & _
                "Width2=" & CStr(Width2) & _
                "Height2=" & CStr(Height2)
    End Function
#End Region

End Structure
