''' <summary>
''' Serializable bundle of one PersonDTO with its property and address entries.
''' </summary>
<Serializable()> _
Public Class ContactDTO
  Private m_person As PersonDTO
  Private m_propertyList As New List(Of PropertyDTO)
  Private m_addressList As New List(Of AddressDTO)
  Public Property Person() As PersonDTO
    Get
      Return m_person
    End Get
    Set(ByVal Value As PersonDTO)
      m_person = value
    End Set

  End Property

  ''' <summary>
  ''' Both lists exist from construction and cannot be replaced, so callers add entries to the
  ''' returned list; Person stays Nothing until it is set.
  ''' </summary>
  Public ReadOnly Property PropertyList() As List(Of PropertyDTO)
    Get
      Return m_propertyList
    End Get
  End Property

  Public ReadOnly Property AddressList() As List(Of AddressDTO)
    Get
      Return m_addressList
    End Get
  End Property
End Class
