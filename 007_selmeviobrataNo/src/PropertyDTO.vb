''' <summary>
''' Serializable data carrier for one labelled contact property, the entry type of
''' ContactDTO.PropertyList. It holds an identifier, two integer codes, a label text and the value
''' string, each passed straight through to its field.
''' </summary>
<Serializable()> _
Public Class PropertyDTO
  ''' <summary>
  ''' Starts at -1, the same default as AddressDTO.UID.
  ''' </summary>
  Private m_UID As Integer = -1
  Private m_property As Integer
  Private m_label As Integer
  Private m_labelText As String
  Private m_value As String

  Public Sub New()

  End Sub
  Public Property UID() As Integer
    Get
      Return m_UID
    End Get
    Set(ByVal value As Integer)
      m_UID = value
    End Set
  End Property

  Public Property NdProperty() As Integer
    Get
      Return m_property
    End Get
    Set(ByVal value As Integer)
      m_property = value
    End Set
  End Property

  Public Property Label() As Integer
    Get
      Return m_label
    End Get
    Set(ByVal Value As Integer)
      m_label = value
    End Set
  End Property

  Public Property LabelText() As String
    Get
      Return m_labelText
    End Get
    Set(ByVal Value As String)
      m_labelText = value
    End Set
  End Property

  Public Property Value() As String
    Get
      Return m_value
    End Get
    Set(ByVal InValue As String)
      m_value = InValue
    End Set
  End Property
End Class
