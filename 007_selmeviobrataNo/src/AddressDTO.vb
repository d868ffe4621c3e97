''' <summary>
''' Serializable data carrier for one labelled postal address. It holds an identifier, two integer
''' codes, a label text, and the street, state, zip, city, country code and country strings. It has
''' no behaviour of its own: every property reads or writes its backing field directly, with no
''' validation or conversion. Any rule about which fields belong together is therefore up to the
''' code that fills it. ContactDTO keeps a list of these beside its PersonDTO.
''' </summary>
<Serializable()> _
Public Class AddressDTO
  ''' <summary>
  ''' Starts at -1 rather than 0, so a fresh instance reports -1 until UID is set.
  ''' </summary>
  Private m_UID As Integer = -1
  ''' <summary>
  ''' The integer codes start at 0 and the strings at Nothing until they are assigned.
  ''' </summary>
  Private m_property As Integer
  Private m_label As Integer
  Private m_labelText As String
  Private m_street As String
  Private m_state As String
  Private m_zip As String
  Private m_city As String
  Private m_countryCode As String
  Private m_country As String

  Public Sub New()

  End Sub

  Public Property UID() As Integer
    Get
      Return m_UID
    End Get
    Set(ByVal Value As Integer)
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
    Set(ByVal value As Integer)
      m_label = value
    End Set
  End Property

  Public Property LabelText() As String
    Get
      Return m_labelText
    End Get
    Set(ByVal value As String)
      m_labelText = value
    End Set
  End Property
  Public Property Street() As String
    Get
      Return m_street
    End Get
    Set(ByVal value As String)
      m_street = value
    End Set
  End Property
  Public Property State() As String
    Get
      Return m_state
    End Get
    Set(ByVal value As String)
      m_state = value
    End Set
  End Property

  Public Property Zip() As String
    Get
      Return m_zip
    End Get
    Set(ByVal value As String)
      m_zip = value
    End Set
  End Property
  Public Property City() As String
    Get
      Return m_city
    End Get
    Set(ByVal value As String)
      m_city = value
    End Set
  End Property
  Public Property CountryCode() As String
    Get
      Return m_countryCode
    End Get
    Set(ByVal value As String)
      m_countryCode = value
    End Set
  End Property
  Public Property Country() As String
    Get
      Return m_country
    End Get
    Set(ByVal value As String)
      m_country = value
    End Set
  End Property

End Class
